' Stand-in for the ActiveX grid AxMSFlexGridLib.AxMSFlexGrid (Microsoft FlexGrid Control,
' MSFLXGRD.OCX, in its Windows Forms AxHost wrapper) and its event argument classes. A plain
' Windows Forms control that keeps the cells, draws them and raises the grid's events, with only
' the members the program calls. Widths, heights and positions are in twips (1440 per inch).
' An index out of range throws.
Namespace AxMSFlexGridLib

    ''' <summary>
    ''' The cells and the indexed properties. One VB class can't declare the property
    ''' TextMatrix(r, c) and a method get_TextMatrix (BC31060), so the properties live here and
    ''' AxMSFlexGrid adds the get_/set_ methods with Shadows.
    ''' </summary>
    Public MustInherit Class AxMSFlexGridBase
        Inherits Control

        Protected Class GridCell
            Public Text As String = ""
            Public ForeColor, BackColor As Color
            Public Bold As Boolean
            Public FontSize As Single
            Public Picture As Image
            Public PictureAlignment As Integer
        End Class

        Protected Class GridRow
            Public Cells As New List(Of GridCell)
            Public Height As Integer = -1
            Public Merge As Boolean
        End Class

        Protected Shared ReadOnly Dpi As Single = ScreenDpi()
        Protected Rws As New List(Of GridRow)
        ' Per column: width (-1 = default), alignment (9 = general), merge flag.
        Protected ColW As New List(Of Integer), ColA As New List(Of Integer), ColM As New List(Of Boolean)
        Protected FRows As Integer = 1, FCols As Integer = 1, TopR As Integer = 1, LeftC As Integer = 1, MinH As Integer
        ' Height in twips of a row not given one, from the font (Font.Height is slow to ask).
        Private fontH As Integer = -1

        Private Shared Function ScreenDpi() As Single
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    Return g.DpiX
                End Using
            Catch
                Return 96
            End Try
        End Function

        Protected Shared Function Px(twips As Integer) As Integer
            Return CInt(Math.Floor(twips * Dpi / 1440.0))
        End Function

        Protected Shared Function Twips(pixels As Integer) As Integer
            Return CInt(pixels * 1440.0 / Dpi)
        End Function

        ''' <summary>Width of column i (vertical = False) or height of row i, in pixels.</summary>
        Protected Function Extent(i As Integer, vertical As Boolean) As Integer
            Return Px(If(vertical, RowHeight(i), ColWidth(i)))
        End Function

        ''' <summary>Pixels of rows (or columns) a to b.</summary>
        Protected Function SumSize(a As Integer, b As Integer, vertical As Boolean) As Integer
            Dim s As Integer = 0
            For i As Integer = a To b : s += Extent(i, vertical) : Next
            Return s
        End Function

        ''' <summary>
        ''' Pixel offset of row (or column) n from the control's edge: the fixed ones first, then
        ''' the scrolled ones from TopRow (or LeftCol); those scrolled away get negative offsets.
        ''' </summary>
        Protected Function Offset(n As Integer, vertical As Boolean) As Integer
            Dim f As Integer = If(vertical, FRows, FCols), first As Integer = If(vertical, TopR, LeftC)
            If n <= f Then Return SumSize(0, n - 1, vertical)
            Return SumSize(0, f - 1, vertical) + SumSize(first, n - 1, vertical) - SumSize(n, first - 1, vertical)
        End Function

        Public Property TextMatrix(row As Integer, col As Integer) As String
            Get
                Return Rws(row).Cells(col).Text
            End Get
            Set(value As String)
                Rws(row).Cells(col).Text = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property ColWidth(col As Integer) As Integer
            Get
                Return If(ColW(col) < 0, 960, ColW(col))
            End Get
            Set(value As Integer)
                ColW(col) = value
                Invalidate()
            End Set
        End Property

        ''' <summary>A row not given a height is as high as the font needs, at least RowHeightMin.</summary>
        Public Property RowHeight(row As Integer) As Integer
            Get
                If Rws(row).Height >= 0 Then Return Rws(row).Height
                If fontH < 0 Then fontH = Twips(Font.Height + 3)
                Return Math.Max(MinH, fontH)
            End Get
            Set(value As Integer)
                Rws(row).Height = value
                Invalidate()
            End Set
        End Property

        ''' <summary>AlignmentSettings: 0-8 = (left, centre, right) x 3 + (top, centre, bottom); 9 = general.</summary>
        Public Property ColAlignment(col As Integer) As Integer
            Get
                Return ColA(col)
            End Get
            Set(value As Integer)
                ColA(col) = value
                Invalidate()
            End Set
        End Property

        Public Property MergeRow(row As Integer) As Boolean
            Get
                Return Rws(row).Merge
            End Get
            Set(value As Boolean)
                Rws(row).Merge = value
                Invalidate()
            End Set
        End Property

        Public Property MergeCol(col As Integer) As Boolean
            Get
                Return ColM(col)
            End Get
            Set(value As Boolean)
                ColM(col) = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            fontH = -1
            MyBase.OnFontChanged(e)
        End Sub

        Public ReadOnly Property ColPos(col As Integer) As Integer
            Get
                If col < 0 OrElse col >= ColW.Count Then Throw New ArgumentOutOfRangeException("col")
                Return Twips(Offset(col, False))
            End Get
        End Property

        Public ReadOnly Property RowPos(row As Integer) As Integer
            Get
                If row < 0 OrElse row >= Rws.Count Then Throw New ArgumentOutOfRangeException("row")
                Return Twips(Offset(row, True))
            End Get
        End Property
    End Class

    Public Class AxMSFlexGrid
        Inherits AxMSFlexGridBase
        Implements System.ComponentModel.ISupportInitialize

        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        ''' <summary>Raised before the current cell changes, also when code sets Row or Col.</summary>
        Public Event LeaveCell As EventHandler
        ''' <summary>Raised when TopRow or LeftCol changes.</summary>
        Public Event Scroll As EventHandler
        Public Event KeyDownEvent(sender As Object, e As DMSFlexGridEvents_KeyDownEvent)
        Public Event MouseDownEvent(sender As Object, e As DMSFlexGridEvents_MouseDownEvent)

        Private rowV, colV, rowSelV, colSelV As Integer
        Private mergeV As MSFlexGridLib.MergeCellsSettings
        Private linesV As MSFlexGridLib.GridLineSettings = MSFlexGridLib.GridLineSettings.flexGridFlat
        Private linesFixedV As MSFlexGridLib.GridLineSettings = MSFlexGridLib.GridLineSettings.flexGridFlat
        Private foreFixedV As Color = SystemColors.ControlText, backFixedV As Color = SystemColors.Control
        Private ocx As AxHost.State
        Private ReadOnly vbar As New VScrollBar, hbar As New HScrollBar
        Private dragging As Boolean
        ' Size of the cell area beside the scroll bars, set by Measure.
        Private areaW, areaH As Integer

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            MyBase.BackColor = SystemColors.Window
            MyBase.ForeColor = SystemColors.WindowText
            vbar.Visible = False
            hbar.Visible = False
            AddHandler vbar.Scroll, Sub(s, e) TopRow = e.NewValue
            AddHandler hbar.Scroll, Sub(s, e) LeftCol = e.NewValue
            Controls.Add(vbar)
            Controls.Add(hbar)
            Cols = 2
            Rows = 2
            rowV = 1 : colV = 1 : rowSelV = 1 : colSelV = 1
        End Sub

        Public Property OcxState As AxHost.State
            Get
                Return ocx
            End Get
            Set(value As AxHost.State)
                ocx = value
            End Set
        End Property

        ''' <summary>
        ''' Empty here, as is EndInit, and OcxState is only stored and never applied to the grid,
        ''' unlike the AxHost wrapper, where EndInit finishes setting up the ActiveX control and
        ''' OcxState carries the properties saved by the designer into it.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' ---- the method forms of the indexed properties ----

        Public Shadows Function get_TextMatrix(row As Integer, col As Integer) As String
            Return TextMatrix(row, col)
        End Function

        Public Shadows Sub set_TextMatrix(row As Integer, col As Integer, value As String)
            TextMatrix(row, col) = value
        End Sub

        Public Shadows Function get_ColWidth(col As Integer) As Integer
            Return ColWidth(col)
        End Function

        Public Shadows Sub set_ColWidth(col As Integer, value As Integer)
            ColWidth(col) = value
        End Sub

        Public Shadows Sub set_RowHeight(row As Integer, value As Integer)
            RowHeight(row) = value
        End Sub

        Public Shadows Sub set_ColAlignment(col As Integer, value As Integer)
            ColAlignment(col) = value
        End Sub

        Public Shadows Sub set_MergeRow(row As Integer, value As Boolean)
            MergeRow(row) = value
        End Sub

        Public Shadows Sub set_MergeCol(col As Integer, value As Boolean)
            MergeCol(col) = value
        End Sub

        ' ---- size and position ----

        Public Property Rows As Integer
            Get
                Return Rws.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Rows")
                While Rws.Count > value
                    Rws.RemoveAt(Rws.Count - 1)
                End While
                While Rws.Count < value
                    Rws.Add(NewRow())
                End While
                FRows = Math.Min(FRows, value)
                Fit()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return ColW.Count
            End Get
            Set(value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Cols")
                While ColW.Count > value
                    ColW.RemoveAt(value) : ColA.RemoveAt(value) : ColM.RemoveAt(value)
                    For Each r As GridRow In Rws : r.Cells.RemoveAt(value) : Next
                End While
                While ColW.Count < value
                    ColW.Add(-1) : ColA.Add(9) : ColM.Add(False)
                    For Each r As GridRow In Rws : r.Cells.Add(New GridCell) : Next
                End While
                FCols = Math.Min(FCols, value)
                Fit()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return FRows
            End Get
            Set(value As Integer)
                If value < 0 OrElse value > Rws.Count Then Throw New ArgumentOutOfRangeException("FixedRows")
                FRows = value
                If rowV < value AndAlso value < Rws.Count Then rowV = value : rowSelV = value
                Fit()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return FCols
            End Get
            Set(value As Integer)
                If value < 0 OrElse value > ColW.Count Then Throw New ArgumentOutOfRangeException("FixedCols")
                FCols = value
                If colV < value AndAlso value < ColW.Count Then colV = value : colSelV = value
                Fit()
            End Set
        End Property

        Public Property Row As Integer
            Get
                Return rowV
            End Get
            Set(value As Integer)
                MoveTo(value, colV)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return colV
            End Get
            Set(value As Integer)
                MoveTo(rowV, value)
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return rowSelV
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Rws.Count Then Throw New ArgumentOutOfRangeException("RowSel")
                rowSelV = value
                Invalidate()
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return colSelV
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= ColW.Count Then Throw New ArgumentOutOfRangeException("ColSel")
                colSelV = value
                Invalidate()
            End Set
        End Property

        Public Property TopRow As Integer
            Get
                Return TopR
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Rws.Count Then Throw New ArgumentOutOfRangeException("TopRow")
                ScrollTo(value, True)
            End Set
        End Property

        Public Property LeftCol As Integer
            Get
                Return LeftC
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= ColW.Count Then Throw New ArgumentOutOfRangeException("LeftCol")
                ScrollTo(value, False)
            End Set
        End Property

        Public Property RowHeightMin As Integer
            Get
                Return MinH
            End Get
            Set(value As Integer)
                MinH = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Left edge of the current cell in twips, from the control's edge, after scrolling.</summary>
        Public ReadOnly Property CellLeft As Integer
            Get
                Return ColPos(colV)
            End Get
        End Property

        Public ReadOnly Property CellTop As Integer
            Get
                Return RowPos(rowV)
            End Get
        End Property

        Public ReadOnly Property CellWidth As Integer
            Get
                Return Twips(Extent(colV, False))
            End Get
        End Property

        Public ReadOnly Property CellHeight As Integer
            Get
                Return Twips(Extent(rowV, True))
            End Get
        End Property

        ' ---- the current cell ----

        ''' <summary>The text of the current cell (Row, Col).</summary>
        Public Overrides Property Text As String
            Get
                If Rws Is Nothing OrElse Rws.Count = 0 OrElse ColW.Count = 0 Then Return ""
                Return TextMatrix(rowV, colV)
            End Get
            Set(value As String)
                If Rws IsNot Nothing Then TextMatrix(rowV, colV) = value
            End Set
        End Property

        Private Function Cur() As GridCell
            Return Rws(rowV).Cells(colV)
        End Function

        Private Function IsFixed(r As Integer, c As Integer) As Boolean
            Return r < FRows OrElse c < FCols
        End Function

        Public Property CellForeColor As Color
            Get
                If Not Cur().ForeColor.IsEmpty Then Return Cur().ForeColor
                Return If(IsFixed(rowV, colV), foreFixedV, ForeColor)
            End Get
            Set(value As Color)
                Cur().ForeColor = value
                Invalidate()
            End Set
        End Property

        Public Property CellBackColor As Color
            Get
                If Not Cur().BackColor.IsEmpty Then Return Cur().BackColor
                Return If(IsFixed(rowV, colV), backFixedV, BackColor)
            End Get
            Set(value As Color)
                Cur().BackColor = value
                Invalidate()
            End Set
        End Property

        Public Property CellFontBold As Boolean
            Get
                Return Cur().Bold
            End Get
            Set(value As Boolean)
                Cur().Bold = value
                Invalidate()
            End Set
        End Property

        Public Property CellFontSize As Single
            Get
                Return If(Cur().FontSize > 0, Cur().FontSize, Font.Size)
            End Get
            Set(value As Single)
                Cur().FontSize = value
                Invalidate()
            End Set
        End Property

        Public Property CellPicture As Image
            Get
                Return Cur().Picture
            End Get
            Set(value As Image)
                Cur().Picture = value
                Invalidate()
            End Set
        End Property

        ''' <summary>PictureAlignmentSettings, laid out like AlignmentSettings (1 = left centre, 7 = right centre).</summary>
        Public Property CellPictureAlignment As Integer
            Get
                Return Cur().PictureAlignment
            End Get
            Set(value As Integer)
                Cur().PictureAlignment = value
                Invalidate()
            End Set
        End Property

        ' ---- whole grid look ----

        Public Property ForeColorFixed As Color
            Get
                Return foreFixedV
            End Get
            Set(value As Color)
                foreFixedV = value
                Invalidate()
            End Set
        End Property

        Public Property BackColorFixed As Color
            Get
                Return backFixedV
            End Get
            Set(value As Color)
                backFixedV = value
                Invalidate()
            End Set
        End Property

        Public Property FontSize As Single
            Get
                Return Font.Size
            End Get
            Set(value As Single)
                Font = New Font(Font.FontFamily, value, Font.Style)
            End Set
        End Property

        Public Property GridLines As MSFlexGridLib.GridLineSettings
            Get
                Return linesV
            End Get
            Set(value As MSFlexGridLib.GridLineSettings)
                linesV = value
                Invalidate()
            End Set
        End Property

        Public Property GridLinesFixed As MSFlexGridLib.GridLineSettings
            Get
                Return linesFixedV
            End Get
            Set(value As MSFlexGridLib.GridLineSettings)
                linesFixedV = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' 0 = never. Otherwise equal neighbours merge across the rows marked by MergeRow and down
        ''' the columns marked by MergeCol; with flexMergeRestrictColumns a cell merges down only
        ''' where the cell to its left (if its column merges too) does.
        ''' </summary>
        Public Property MergeCells As MSFlexGridLib.MergeCellsSettings
            Get
                Return mergeV
            End Get
            Set(value As MSFlexGridLib.MergeCellsSettings)
                mergeV = value
                Invalidate()
            End Set
        End Property

        ' ---- whole grid contents ----

        ''' <summary>The selection Row..RowSel x Col..ColSel as text: tab between cells, CR between rows.</summary>
        Public Property Clip As String
            Get
                Dim sb As New System.Text.StringBuilder
                Dim r1 As Integer = Math.Min(rowV, rowSelV)
                For r As Integer = r1 To Math.Max(rowV, rowSelV)
                    If r > r1 Then sb.Append(vbCr)
                    For c As Integer = Math.Min(colV, colSelV) To Math.Max(colV, colSelV)
                        If c > Math.Min(colV, colSelV) Then sb.Append(vbTab)
                        sb.Append(Rws(r).Cells(c).Text)
                    Next
                Next
                Return sb.ToString()
            End Get
            Set(value As String)
                Dim r1 As Integer = Math.Min(rowV, rowSelV), c1 As Integer = Math.Min(colV, colSelV)
                Dim lines() As String = If(value, "").Split(ChrW(13))
                For i As Integer = 0 To Math.Min(lines.Length, Math.Abs(rowSelV - rowV) + 1) - 1
                    Dim parts() As String = lines(i).Split(ChrW(9))
                    For j As Integer = 0 To Math.Min(parts.Length, Math.Abs(colSelV - colV) + 1) - 1
                        Rws(r1 + i).Cells(c1 + j).Text = parts(j)
                    Next
                Next
                Invalidate()
            End Set
        End Property

        ''' <summary>Empties every cell's text and look; sizes, widths and heights stay.</summary>
        Public Sub Clear()
            For Each r As GridRow In Rws
                For c As Integer = 0 To r.Cells.Count - 1
                    r.Cells(c) = New GridCell
                Next
            Next
            Invalidate()
        End Sub

        ''' <summary>Inserts a row at index; item gives its cells from column 0, tab separated.</summary>
        Public Sub AddItem(item As String, index As Integer)
            ' The index is required here. The wrapper also has AddItem with the item alone, which
            ' adds the row at the end.
            If index < 0 OrElse index > Rws.Count Then Throw New ArgumentOutOfRangeException("index")
            Dim nr As GridRow = NewRow()
            Dim parts() As String = If(item, "").Split(ChrW(9))
            For c As Integer = 0 To Math.Min(parts.Length, ColW.Count) - 1
                nr.Cells(c).Text = parts(c)
            Next
            Rws.Insert(index, nr)
            Fit()
        End Sub

        ''' <summary>Removes a non-fixed row; the last non-fixed row can't be removed.</summary>
        Public Sub RemoveItem(index As Integer)
            If index < FRows OrElse index >= Rws.Count OrElse Rws.Count <= FRows + 1 Then Throw New ArgumentOutOfRangeException("index")
            Rws.RemoveAt(index)
            Fit()
        End Sub

        ''' <summary>
        ''' Sorts the rows Row..RowSel, keyed on the columns Col..ColSel from left to right.
        ''' 1/2 generic (numbers as numbers) ascending/descending, 3/4 numeric, 5/6 text ignoring
        ''' case, 7/8 text with case. Equal rows keep their order.
        ''' </summary>
        Public WriteOnly Property Sort As Integer
            Set(value As Integer)
                ' Any value outside 1 to 8 does nothing here. That includes 9, flexSortCustom,
                ' which in the ActiveX grid sorts by raising a Compare event for each pair of
                ' rows; this stub has no such event.
                If value < 1 OrElse value > 8 Then Return
                Dim r1 As Integer = Math.Min(rowV, rowSelV), n As Integer = Math.Abs(rowSelV - rowV) + 1
                Dim c1 As Integer = Math.Min(colV, colSelV), c2 As Integer = Math.Max(colV, colSelV)
                Dim cmp As Comparison(Of GridRow) =
                    Function(a As GridRow, b As GridRow) As Integer
                        For c As Integer = c1 To c2
                            Dim d As Integer = CompareText(a.Cells(c).Text, b.Cells(c).Text, value)
                            If d <> 0 Then Return If(value Mod 2 = 0, -d, d)
                        Next
                        Return 0
                    End Function
                Dim sorted As List(Of GridRow) = System.Linq.Enumerable.ToList(System.Linq.Enumerable.OrderBy(Rws.GetRange(r1, n), Function(x As GridRow) x, Comparer(Of GridRow).Create(cmp)))
                For i As Integer = 0 To n - 1
                    Rws(r1 + i) = sorted(i)
                Next
                Invalidate()
            End Set
        End Property

        Private Shared Function CompareText(a As String, b As String, how As Integer) As Integer
            Select Case how
                Case 1, 2
                    If IsNumeric(a) AndAlso IsNumeric(b) Then Return CDbl(a).CompareTo(CDbl(b))
                    Return String.Compare(a, b)
                Case 3, 4
                    Return If(IsNumeric(a), CDbl(a), 0).CompareTo(If(IsNumeric(b), CDbl(b), 0))
                Case 5, 6
                    Return String.Compare(a, b, True)
                Case Else
                    Return String.Compare(a, b, False)
            End Select
        End Function

        ''' <summary>An image of the grid from TopRow and LeftCol to the last row and column, with its looks, drawn off screen.</summary>
        Public ReadOnly Property Picture As Image
            Get
                Dim w As Integer = SumSize(0, FCols - 1, False) + SumSize(LeftC, ColW.Count - 1, False)
                Dim h As Integer = SumSize(0, FRows - 1, True) + SumSize(TopR, Rws.Count - 1, True)
                Dim bmp As New Bitmap(Math.Max(1, w), Math.Max(1, h))
                Using g As Graphics = Graphics.FromImage(bmp)
                    Draw(g, w, h, False)
                End Using
                Return bmp
            End Get
        End Property

        ' ---- keeping things in range ----

        Private Function NewRow() As GridRow
            Dim r As New GridRow
            For c As Integer = 1 To ColW.Count
                r.Cells.Add(New GridCell)
            Next
            Return r
        End Function

        Private Sub Fit()
            rowV = Math.Max(0, Math.Min(rowV, Rws.Count - 1))
            rowSelV = Math.Max(0, Math.Min(rowSelV, Rws.Count - 1))
            colV = Math.Max(0, Math.Min(colV, ColW.Count - 1))
            colSelV = Math.Max(0, Math.Min(colSelV, ColW.Count - 1))
            TopR = Math.Max(FRows, Math.Min(TopR, MaxFirst(True)))
            LeftC = Math.Max(FCols, Math.Min(LeftC, MaxFirst(False)))
            Invalidate()
        End Sub

        Private Sub MoveTo(r As Integer, c As Integer)
            If r < 0 OrElse r >= Rws.Count Then Throw New ArgumentOutOfRangeException("Row")
            If c < 0 OrElse c >= ColW.Count Then Throw New ArgumentOutOfRangeException("Col")
            If r <> rowV OrElse c <> colV Then RaiseEvent LeaveCell(Me, EventArgs.Empty)
            rowV = r : colV = c : rowSelV = r : colSelV = c
            Invalidate()
        End Sub

        Private Sub ScrollTo(value As Integer, vertical As Boolean)
            value = Math.Max(If(vertical, FRows, FCols), Math.Min(value, MaxFirst(vertical)))
            If value = If(vertical, TopR, LeftC) Then Return
            If vertical Then TopR = value Else LeftC = value
            Invalidate()
            RaiseEvent Scroll(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Works out which scroll bars are needed and the size of the cell area beside them.</summary>
        Private Sub Measure(ByRef needV As Boolean, ByRef needH As Boolean)
            Dim w As Integer = ClientSize.Width, h As Integer = ClientSize.Height
            Dim totW As Integer = SumSize(0, ColW.Count - 1, False), totH As Integer = SumSize(0, Rws.Count - 1, True)
            needV = totH > h
            needH = totW > w
            If needV AndAlso Not needH Then needH = totW > w - vbar.Width
            If needH AndAlso Not needV Then needV = totH > h - hbar.Height
            areaW = w - If(needV, vbar.Width, 0)
            areaH = h - If(needH, hbar.Height, 0)
        End Sub

        ''' <summary>Pixels left for the scrolled rows (or columns) beside the fixed ones.</summary>
        Private Function Room(vertical As Boolean) As Integer
            Dim nv, nh As Boolean
            Measure(nv, nh)
            Return If(vertical, areaH, areaW) - SumSize(0, If(vertical, FRows, FCols) - 1, vertical)
        End Function

        ''' <summary>The largest TopRow (or LeftCol) that still fills the cell area down to the last row.</summary>
        Private Function MaxFirst(vertical As Boolean) As Integer
            Dim f As Integer = If(vertical, FRows, FCols), first As Integer = If(vertical, Rws.Count, ColW.Count) - 1
            If first <= f Then Return f
            Dim left As Integer = Room(vertical) - Extent(first, vertical)
            While first - 1 >= f AndAlso Extent(first - 1, vertical) <= left
                first -= 1
                left -= Extent(first, vertical)
            End While
            Return first
        End Function

        ''' <summary>How many scrolled rows (or columns) fit from TopRow (or LeftCol), at least 1.</summary>
        Private Function PageSize(vertical As Boolean) As Integer
            Dim left As Integer = Room(vertical), n As Integer = 0, i As Integer = If(vertical, TopR, LeftC)
            While i < If(vertical, Rws.Count, ColW.Count) AndAlso Extent(i, vertical) <= left
                left -= Extent(i, vertical)
                i += 1 : n += 1
            End While
            Return Math.Max(1, n)
        End Function

        ''' <summary>Scrolls so that cell (r, c) is in view.</summary>
        Private Sub ShowCell(r As Integer, c As Integer)
            For Each vertical As Boolean In {True, False}
                Dim i As Integer = If(vertical, r, c), f As Integer = If(vertical, TopR, LeftC)
                If i < If(vertical, FRows, FCols) Then Continue For
                If i < f Then
                    f = i
                Else
                    Dim space As Integer = Room(vertical)
                    While f < i AndAlso SumSize(f, i, vertical) > space
                        f += 1
                    End While
                End If
                ScrollTo(f, vertical)
            Next
        End Sub

        ' ---- drawing ----

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim needV, needH As Boolean
            Measure(needV, needH)
            TopR = Math.Max(FRows, Math.Min(TopR, MaxFirst(True)))
            LeftC = Math.Max(FCols, Math.Min(LeftC, MaxFirst(False)))
            SetBar(vbar, needV, FRows, MaxFirst(True), TopR, PageSize(True), New Rectangle(areaW, 0, vbar.Width, areaH))
            SetBar(hbar, needH, FCols, MaxFirst(False), LeftC, PageSize(False), New Rectangle(0, areaH, areaW, hbar.Height))
            e.Graphics.Clear(Color.Gray)
            Draw(e.Graphics, areaW, areaH, True)
        End Sub

        Private Shared Sub SetBar(bar As ScrollBar, show As Boolean, min As Integer, max As Integer, value As Integer, page As Integer, bounds As Rectangle)
            bar.Visible = show
            If Not show Then Return
            bar.Bounds = bounds
            bar.Minimum = min
            bar.Maximum = max + page - 1
            bar.LargeChange = page
            bar.Value = value
        End Sub

        ''' <summary>Draws the cells into a w x h area: the scrolled part, then the fixed rows, the fixed columns and their corner.</summary>
        Private Sub Draw(g As Graphics, w As Integer, h As Integer, live As Boolean)
            Dim fw As Integer = SumSize(0, FCols - 1, False), fh As Integer = SumSize(0, FRows - 1, True)
            Dim nr As Integer = Rws.Count - 1, nc As Integer = ColW.Count - 1
            DrawPart(g, FRows, nr, TopR, FCols, nc, LeftC, New Rectangle(fw, fh, w - fw, h - fh), live)
            DrawPart(g, 0, FRows - 1, 0, FCols, nc, LeftC, New Rectangle(fw, 0, w - fw, fh), live)
            DrawPart(g, FRows, nr, TopR, 0, FCols - 1, 0, New Rectangle(0, fh, fw, h - fh), live)
            DrawPart(g, 0, FRows - 1, 0, 0, FCols - 1, 0, New Rectangle(0, 0, fw, fh), live)
        End Sub

        ''' <summary>Draws rows r1..r2 x columns c1..c2 from rFirst/cFirst into the clip rectangle; merged blocks once each.</summary>
        Private Sub DrawPart(g As Graphics, r1 As Integer, r2 As Integer, rFirst As Integer, c1 As Integer, c2 As Integer, cFirst As Integer, clip As Rectangle, live As Boolean)
            If clip.Width <= 0 OrElse clip.Height <= 0 Then Return
            g.SetClip(clip)
            Dim done As New HashSet(Of Long)
            Dim y As Integer = clip.Y
            For r As Integer = rFirst To r2
                If y >= clip.Bottom Then Exit For
                Dim x As Integer = clip.X
                For c As Integer = cFirst To c2
                    If x >= clip.Right Then Exit For
                    Dim mr1, mr2, mc1, mc2 As Integer
                    Span(r, c, r1, r2, c1, c2, mr1, mr2, mc1, mc2)
                    If done.Add(CLng(mr1) * 100000 + mc1) Then
                        Dim rect As New Rectangle(x - SumSize(mc1, c - 1, False), y - SumSize(mr1, r - 1, True),
                                                  SumSize(mc1, mc2, False), SumSize(mr1, mr2, True))
                        Dim isCur As Boolean = rowV >= mr1 AndAlso rowV <= mr2 AndAlso colV >= mc1 AndAlso colV <= mc2
                        Dim isSel As Boolean = live AndAlso Not isCur AndAlso mr1 >= FRows AndAlso mc1 >= FCols AndAlso
                            mr2 >= Math.Min(rowV, rowSelV) AndAlso mr1 <= Math.Max(rowV, rowSelV) AndAlso
                            mc2 >= Math.Min(colV, colSelV) AndAlso mc1 <= Math.Max(colV, colSelV)
                        DrawCell(g, mr1, mc1, rect, isSel, live AndAlso isCur AndAlso Focused)
                    End If
                    x += Extent(c, False)
                Next
                y += Extent(r, True)
            Next
            g.ResetClip()
        End Sub

        ''' <summary>The block of equal merged cells that (r, c) belongs to, inside its part of the grid.</summary>
        Private Sub Span(r As Integer, c As Integer, r1 As Integer, r2 As Integer, c1 As Integer, c2 As Integer,
                         ByRef mr1 As Integer, ByRef mr2 As Integer, ByRef mc1 As Integer, ByRef mc2 As Integer)
            mr1 = r : mr2 = r : mc1 = c : mc2 = c
            If mergeV = 0 Then Return
            If Rws(r).Merge Then
                While mc1 > c1 AndAlso Same(r, mc1 - 1, r, c) : mc1 -= 1 : End While
                While mc2 < c2 AndAlso Same(r, mc2 + 1, r, c) : mc2 += 1 : End While
                If mc1 < mc2 Then Return
            End If
            While mr1 > r1 AndAlso JoinsAbove(mr1, c, c1, c2) : mr1 -= 1 : End While
            While mr2 < r2 AndAlso JoinsAbove(mr2 + 1, c, c1, c2) : mr2 += 1 : End While
        End Sub

        Private Function Same(ra As Integer, ca As Integer, rb As Integer, cb As Integer) As Boolean
            Return Rws(ra).Cells(ca).Text = Rws(rb).Cells(cb).Text
        End Function

        Private Function InRowSpan(r As Integer, c As Integer, c1 As Integer, c2 As Integer) As Boolean
            Return Rws(r).Merge AndAlso ((c > c1 AndAlso Same(r, c - 1, r, c)) OrElse (c < c2 AndAlso Same(r, c + 1, r, c)))
        End Function

        ''' <summary>True when (r, c) merges with the cell above it.</summary>
        Private Function JoinsAbove(r As Integer, c As Integer, c1 As Integer, c2 As Integer) As Boolean
            If Not ColM(c) OrElse Not Same(r - 1, c, r, c) OrElse InRowSpan(r, c, c1, c2) OrElse InRowSpan(r - 1, c, c1, c2) Then Return False
            ' Only flexMergeRestrictColumns gets a restriction here. flexMergeRestrictRows and
            ' flexMergeRestrictAll merge the same way as flexMergeFree, unlike the ActiveX grid,
            ' where they restrict merging too.
            If mergeV = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictColumns AndAlso c > c1 AndAlso ColM(c - 1) Then Return JoinsAbove(r, c - 1, c1, c2)
            Return True
        End Function

        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, rect As Rectangle, isSel As Boolean, focusRect As Boolean)
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
            Dim cell As GridCell = Rws(r).Cells(c), fixed As Boolean = IsFixed(r, c)
            Dim back As Color = If(cell.BackColor.IsEmpty, If(fixed, backFixedV, BackColor), cell.BackColor)
            Dim fore As Color = If(cell.ForeColor.IsEmpty, If(fixed, foreFixedV, ForeColor), cell.ForeColor)
            If isSel Then back = SystemColors.Highlight : fore = SystemColors.HighlightText
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            If cell.Picture IsNot Nothing Then
                Dim a As Integer = cell.PictureAlignment, s As System.Drawing.Size = cell.Picture.Size
                If a >= 0 AndAlso a <= 8 Then
                    g.DrawImage(cell.Picture, rect.X + (rect.Width - s.Width) * (a \ 3) \ 2, rect.Y + (rect.Height - s.Height) * (a Mod 3) \ 2, s.Width, s.Height)
                Else
                    g.DrawImage(cell.Picture, rect)
                End If
            End If
            If cell.Text <> "" Then
                Dim f As Font = Font
                If cell.Bold OrElse cell.FontSize > 0 Then f = New Font(Font.FontFamily, If(cell.FontSize > 0, cell.FontSize, Font.Size), If(cell.Bold, FontStyle.Bold, Font.Style))
                Dim a As Integer = ColA(c)
                If a < 0 OrElse a > 8 Then a = If(IsNumeric(cell.Text), 7, 1)
                Using sf As New StringFormat(StringFormatFlags.NoWrap), b As New SolidBrush(fore)
                    sf.Alignment = CType(a \ 3, StringAlignment)
                    sf.LineAlignment = CType(a Mod 3, StringAlignment)
                    g.DrawString(cell.Text, f, b, New RectangleF(rect.X + 2, rect.Y, rect.Width - 4, rect.Height), sf)
                End Using
                If f IsNot Font Then f.Dispose()
            End If
            If (If(fixed, linesFixedV, linesV)) <> 0 Then
                Using p As New Pen(If(fixed, Color.Gray, Color.Silver))
                    g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                    g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
                End Using
            End If
            If focusRect Then ControlPaint.DrawFocusRectangle(g, rect)
        End Sub

        ' ---- mouse and keys ----

        ''' <summary>The row (or column) at pixel pos, or -1 past the last one.</summary>
        Private Function HitTest(pos As Integer, vertical As Boolean) As Integer
            Dim edge As Integer = 0, f As Integer = If(vertical, FRows, FCols)
            For i As Integer = 0 To If(vertical, Rws.Count, ColW.Count) - 1
                If i = f Then i = If(vertical, TopR, LeftC)
                edge += Extent(i, vertical)
                If pos < edge Then Return i
            Next
            Return -1
        End Function

        Private Function HitCell(p As Point, ByRef r As Integer, ByRef c As Integer) As Boolean
            Dim nv, nh As Boolean
            Measure(nv, nh)
            If p.X < 0 OrElse p.Y < 0 OrElse p.X >= areaW OrElse p.Y >= areaH Then Return False
            r = HitTest(p.Y, True)
            c = HitTest(p.X, False)
            ' A click on a fixed row or column selects nothing here. In the ActiveX grid, with
            ' AllowBigSelection at its default of True, such a click selects the whole column or
            ' row.
            Return r >= FRows AndAlso c >= FCols
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim r, c As Integer
            If e.Button = MouseButtons.Left AndAlso HitCell(e.Location, r, c) Then
                If (ModifierKeys And Keys.Shift) <> 0 Then
                    rowSelV = r : colSelV = c
                    Invalidate()
                Else
                    MoveTo(r, c)
                    dragging = True
                End If
            End If
            Dim button As Short = If(e.Button = MouseButtons.Left, 1S, If(e.Button = MouseButtons.Right, 2S, If(e.Button = MouseButtons.Middle, 4S, 0S)))
            RaiseEvent MouseDownEvent(Me, New DMSFlexGridEvents_MouseDownEvent(button))
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not dragging OrElse e.Button <> MouseButtons.Left Then Return
            Dim fw As Integer = SumSize(0, FCols - 1, False), fh As Integer = SumSize(0, FRows - 1, True)
            Dim nv, nh As Boolean
            Measure(nv, nh)
            ' Past an edge the grid scrolls one row or column per move.
            If e.Y >= areaH Then ScrollTo(TopR + 1, True) Else If e.Y < fh Then ScrollTo(TopR - 1, True)
            If e.X >= areaW Then ScrollTo(LeftC + 1, False) Else If e.X < fw Then ScrollTo(LeftC - 1, False)
            Dim r As Integer = HitTest(Math.Max(fh, Math.Min(e.Y, areaH - 1)), True)
            Dim c As Integer = HitTest(Math.Max(fw, Math.Min(e.X, areaW - 1)), False)
            If r >= FRows AndAlso c >= FCols AndAlso (r <> rowSelV OrElse c <> colSelV) Then
                rowSelV = r : colSelV = c
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            dragging = False
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button = MouseButtons.Left Then RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            If (keyData And Keys.Alt) = 0 AndAlso (keyData And Keys.KeyCode) <> Keys.Tab Then Return True
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Raises KeyDownEvent, then the arrow and page keys move the current cell (with Shift, the selection's end).</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            RaiseEvent KeyDownEvent(Me, New DMSFlexGridEvents_KeyDownEvent(CShort(e.KeyCode)))
            Dim r As Integer = If(e.Shift, rowSelV, rowV), c As Integer = If(e.Shift, colSelV, colV)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= PageSize(True)
                Case Keys.PageDown : r += PageSize(True)
                Case Else : Return
            End Select
            r = Math.Max(FRows, Math.Min(r, Rws.Count - 1))
            c = Math.Max(FCols, Math.Min(c, ColW.Count - 1))
            If r < FRows OrElse c < FCols Then Return
            If e.Shift Then
                rowSelV = r : colSelV = c
                Invalidate()
            Else
                MoveTo(r, c)
            End If
            ShowCell(r, c)
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
    End Class

    Public Class DMSFlexGridEvents_KeyDownEvent
        ''' <summary>
        ''' The wrapper's key-down argument also has a shift field giving the state of Shift, Ctrl
        ''' and Alt. Here only the key code is passed.
        ''' </summary>
        Public keyCode As Short

        Public Sub New(keyCode As Short)
            Me.keyCode = keyCode
        End Sub
    End Class

    ''' <summary>button: 1 = left, 2 = right, 4 = middle.</summary>
    Public Class DMSFlexGridEvents_MouseDownEvent
        ''' <summary>
        ''' The wrapper's mouse-down argument also carries shift, x and y. Here only the button is
        ''' given, so a handler can't learn where the press was.
        ''' </summary>
        Public button As Short

        Public Sub New(button As Short)
            Me.button = button
        End Sub
    End Class

End Namespace
