''' <summary>
''' Prints the table forms' grids. Each page is built in the form's hidden scratch grid and drawn
''' from its Picture under the title, the way On_izleme_grid.Flexizle and Onizileri build the
''' preview of the same pages: rows 1 to yz1, columns up to colson, a page break once the rows
''' reach 1030 pixels (portrait) or 740 (landscape), the heading rows again on later pages, and
''' three column slices for the 118 and 101 column grids.
''' </summary>
Module Flexyazdir

    ''' <summary>
    ''' The page images waiting for the printer, and the index of the next one.
    ''' </summary>
    Private sayfalar As New List(Of Bitmap)
    Private siradaki As Integer

    Sub FlexGridPrint(ByVal ynform As Form, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid, ByVal scratch As AxMSFlexGridLib.AxMSFlexGrid, ByVal yntext As TextBox, ByVal colson As Byte, ByVal mergemi As Byte, ByVal hangi As Byte)
        Try
            ' The heading wraps at the title box's width, 980 in landscape, as in the preview.
            Dim genislik As Integer = yntext.Width
            If Sifre_reg.dikeymi = False Then genislik = 980
            sayfalar = Sayfala(ynform, msflex, scratch, colson, mergemi, hangi, yntext.Text, yntext.Font, yntext.ForeColor, genislik, 34)
            Yazdir()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Yazdırma")
        End Try
    End Sub

    ''' <summary>
    ''' Prints the analysis grid of the data bank with the item's number and name, its unit and
    ''' prices, and its description above the grid.
    ''' </summary>
    Sub FlexGridPrintanaliz(ByVal ynform As Form, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid, ByVal scratch As AxMSFlexGridLib.AxMSFlexGrid, ByVal yz4 As String, ByVal yz5 As String, ByVal yz6 As String)
        Try
            Dim baslik As String = yz4 & vbCrLf & yz5 & vbCrLf & yz6
            Dim genislik As Integer = 740
            If Sifre_reg.dikeymi = False Then genislik = 1046
            ' The heading takes as many lines as its text needs, plus the rule under it.
            Dim baslikyuk As Integer
            Using g As Graphics = ynform.CreateGraphics
                baslikyuk = CInt(g.MeasureString(baslik, ynform.Font, genislik).Height) + 4
            End Using
            sayfalar = Sayfala(ynform, msflex, scratch, CByte(msflex.Cols), 0, 0, baslik, ynform.Font, ynform.ForeColor, genislik, baslikyuk)
            Yazdir()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Yazdırma")
        End Try
    End Sub

    ''' <summary>
    ''' Builds every page of rows 1 to yz1 in scratch and returns their images. baslikyuk is the
    ''' height of the heading strip; with 34 the grid may take 1030 or 740 pixels as in Flexizle.
    ''' </summary>
    Private Function Sayfala(ByVal ynform As Form, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid, ByVal scratch As AxMSFlexGridLib.AxMSFlexGrid, ByVal colson As Byte, ByVal mergemi As Byte, ByVal hangi As Byte, ByVal baslik As String, ByVal yazi As Font, ByVal renk As Color, ByVal genislik As Integer, ByVal baslikyuk As Integer) As List(Of Bitmap)
        Dim liste As New List(Of Bitmap)
        Dim gwidth As Integer = 740
        Dim sinir As Integer = 1030 + 34 - baslikyuk
        If Sifre_reg.dikeymi = False Then
            gwidth = 1046
            sinir = 740 + 34 - baslikyuk
        End If
        Dim ad As String = ynform.Name
        Dim metraj As Boolean = (ad = "Insaat_metraj" Or ad = "Tesisat_metraj" Or ad = "Elektrik_metraj" Or ad = "Tefris_metraj")
        ' The scratch grid is also the forms' paste grid, so its size is given back at the end.
        Dim eskisatir As Integer = scratch.Rows, eskisutun As Integer = scratch.Cols
        Dim eskisabitsatir As Integer = scratch.FixedRows, eskisabitsutun As Integer = scratch.FixedCols

        With scratch
            .Clear()
            .Rows = 60
            .Cols = colson
            ' A 118-column grid always gets two fixed rows, whatever the source has.
            If colson = 118 Then
                .FixedRows = 2
            Else
                .FixedRows = msflex.FixedRows
            End If
            .FixedCols = msflex.FixedCols
            .BackColor = msflex.BackColor
            .BackColorFixed = msflex.BackColorFixed
            .Font = msflex.Font
            .ForeColor = msflex.ForeColor
            .ForeColorFixed = msflex.ForeColorFixed
            .GridLinesFixed = msflex.GridLinesFixed
            .GridLines = msflex.GridLines
            If (ad = "Hakedis_kapak" Or metraj) And mergemi = 5 Then
                .MergeCells = 1
            ElseIf mergemi > 0 Then
                .MergeCells = 2
            Else
                .MergeCells = 0
            End If
            For i As Integer = 0 To colson - 1
                .ColWidth(i) = msflex.ColWidth(i)
                .ColAlignment(i) = msflex.ColAlignment(i)
            Next
        End With

        ' Up to four source columns whose heading text has the background's colour hold working
        ' values and are left empty. The heading cell is row 2 for 118-column grids and row 1
        ' otherwise, and Hakedis_kapak is never scanned.
        Dim gizle As New List(Of Integer)
        If ad <> "Hakedis_kapak" Then
            For ii As Integer = 1 To msflex.Cols - 1
                If msflex.Cols = 118 Then
                    msflex.Row = 2
                    msflex.RowSel = 2
                Else
                    msflex.Row = 1
                    msflex.RowSel = 1
                End If
                msflex.Col = ii
                msflex.ColSel = ii
                If msflex.CellForeColor = msflex.BackColor Or msflex.CellForeColor = msflex.BackColorFixed Then
                    If gizle.Count < 4 Then gizle.Add(ii)
                End If
            Next
        End If

        ' Rows repeated under the heading on every page after the first.
        Dim tekrar As New List(Of Integer)
        If msflex.Cols = 118 Then
            tekrar.Add(1)
        ElseIf msflex.Cols = 101 Then
            tekrar.AddRange(New Integer() {1, 2, 3, 4, 5})
        End If
        ' The column slices of the wide grids, chosen through LeftCol.
        Dim dilimler As Integer() = {scratch.FixedCols}
        If colson = 118 Then
            dilimler = New Integer() {4, 42, 80}
        ElseIf colson = 101 Then
            dilimler = New Integer() {5, 37, 69}
        End If

        Dim ynirow As Integer = 1
        Dim ilk As Boolean = True
        Do While ynirow <= yz1
            ' The source rows of this page, in order: the heading row, the repeated rows, then as
            ' many body rows as the page height allows (at least one).
            Dim satirlar As New List(Of Integer)
            satirlar.Add(0)
            Dim topcol As Long = msflex.RowHeight(0)
            If Not ilk Then
                For Each r As Integer In tekrar
                    satirlar.Add(r)
                    topcol += msflex.RowHeight(r)
                Next
            End If
            Dim govde As Integer = 0
            Do While ynirow <= yz1
                If govde > 0 And ConvertTwipsToPixel(ynform, topcol + msflex.RowHeight(ynirow), False) > sinir Then Exit Do
                topcol += msflex.RowHeight(ynirow)
                satirlar.Add(ynirow)
                ynirow += 1
                govde += 1
            Loop

            With scratch
                .Clear()
                .Rows = satirlar.Count
                For k As Integer = 0 To .Rows - 1
                    .MergeRow(k) = False
                Next
                For i As Integer = 0 To .Cols - 1
                    .MergeCol(i) = False
                Next
                For k As Integer = 0 To satirlar.Count - 1
                    Dim r As Integer = satirlar(k)
                    .RowHeight(k) = msflex.RowHeight(r)
                    If k = 0 Then
                        For i As Integer = 0 To colson - 1
                            .TextMatrix(0, i) = msflex.TextMatrix(0, i)
                        Next
                        Continue For
                    End If
                    For i As Integer = 1 To colson - 1
                        If gizle.Contains(i) Then
                            ' In a 3-column grid the first such column is left empty only on even
                            ' rows.
                            If Not (msflex.Cols = 3 And i = gizle(0) And r Mod 2 = 1) Then Continue For
                        End If
                        ' Column 5 of the 6-column metraj grids is left empty wherever its text
                        ' has the background's colour.
                        If i = 5 And colson = 6 And metraj Then
                            msflex.Row = r
                            msflex.Col = 5
                            If msflex.CellForeColor = msflex.BackColor Or msflex.CellForeColor = msflex.BackColorFixed Then Continue For
                        End If
                        ' Row 1 of the 118-column metraj grids shows the headings' pictures from
                        ' column 4 on.
                        If colson = 118 And r = 1 And i >= 4 And metraj Then
                            .TextMatrix(k, i) = ""
                            Resim(scratch, msflex, k, r, i, 1)
                            Continue For
                        End If
                        .TextMatrix(k, i) = msflex.TextMatrix(r, i)
                        If Sifre_reg.celpic = True Then
                            If i = msflex.Cols - 1 And (ad = "Icmal" Or ad = "Artan_imalat") Then
                                Resim(scratch, msflex, k, r, i, 1)
                            ElseIf i = msflex.Cols - 1 And (metraj Or (ad = "Hakedis_kapak" And colson = 4)) Then
                                Resim(scratch, msflex, k, r, i, 7)
                            ElseIf i = msflex.Cols - 2 And ad = "Hakedis_kapak" And colson = 6 Then
                                Resim(scratch, msflex, k, r, i, 7)
                            End If
                        End If
                    Next
                Next
                If hangi < 100 Then
                    Fixed_yazibuyuk(scratch, hangi)
                End If
                For Each k As Integer In Birlesen(ad, metraj, mergemi, ilk, False)
                    If k < .Rows Then .MergeRow(k) = True
                Next
                For Each i As Integer In Birlesen(ad, metraj, mergemi, ilk, True)
                    If i < .Cols Then .MergeCol(i) = True
                Next
            End With

            Dim hheight As Integer = CInt(ConvertTwipsToPixel(ynform, topcol, False)) + baslikyuk
            For Each sol As Integer In dilimler
                scratch.LeftCol = sol
                liste.Add(Sayfa(scratch.Picture, gwidth, hheight, baslik, yazi, renk, genislik, baslikyuk))
            Next
            ilk = False
        Loop
        scratch.Rows = eskisatir
        scratch.Cols = eskisutun
        scratch.FixedRows = eskisabitsatir
        scratch.FixedCols = eskisabitsutun
        Return liste
    End Function

    ''' <summary>
    ''' Copies the picture of source cell (r, i) into page cell (k, i). CellPicture acts on the
    ''' current cell, so Row and Col are set on both grids first.
    ''' </summary>
    Private Sub Resim(ByVal scratch As AxMSFlexGridLib.AxMSFlexGrid, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid, ByVal k As Integer, ByVal r As Integer, ByVal i As Integer, ByVal hiza As Short)
        scratch.Row = k
        scratch.Col = i
        msflex.Row = r
        msflex.Col = i
        scratch.CellPicture = msflex.CellPicture
        scratch.CellPictureAlignment = hiza
    End Sub

    ''' <summary>
    ''' The page rows (or, with sutun, the columns) that Flexizle merges for each form and mergemi.
    ''' Later pages keep only the three cases Onizileri sets again.
    ''' </summary>
    Private Function Birlesen(ByVal ad As String, ByVal metraj As Boolean, ByVal mergemi As Byte, ByVal ilk As Boolean, ByVal sutun As Boolean) As Integer()
        If sutun Then
            If ilk And mergemi = 5 And ad = "Hakedis_kapak" Then Return New Integer() {1, 5}
            If ilk And mergemi = 5 And metraj Then Return New Integer() {5, 6}
            Return New Integer() {}
        End If
        If ad = "Icmal" And mergemi = 1 Then Return New Integer() {1, 2, 3, 4, 5}
        If ad = "Artan_imalat" And mergemi = 2 Then Return New Integer() {0, 1, 2, 3, 4, 10, 11, 16, 17, 18, 19}
        If (ad = "Birimfiy_teklifhakedis" Or ad = "Insaat_metraj") And mergemi = 1 Then Return New Integer() {1, 4, 10, 11, 12, 13, 14, 15, 16, 19, 25, 26, 27, 28, 29, 30}
        If Not ilk Then Return New Integer() {}
        If ad = "Icmal" And mergemi = 2 Then Return New Integer() {1}
        If ad = "Artan_imalat" And mergemi = 1 Then Return New Integer() {0, 1, 25, 26, 27}
        If ad = "Hakedis_kapak" And mergemi = 1 Then Return New Integer() {15, 16, 17, 18, 19, 20, 21}
        If ad = "Hakedis_kapak" And mergemi = 2 Then Return New Integer() {0, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16}
        If ad = "Hakedis_kapak" And mergemi = 3 Then Return New Integer() {0, 1, 2, 4, 9, 10, 19, 20, 21}
        If ad = "Hakedis_kapak" And mergemi = 4 Then Return New Integer() {5, 10, 23, 24, 25}
        If ad = "Hakedis_kapak" And mergemi = 5 Then Return New Integer() {11, 12, 13, 14, 15, 16, 17, 18, 19, 20}
        Return New Integer() {}
    End Function

    ''' <summary>
    ''' Draws one page as Flexizle draws the preview: the heading at the top, a rule under it,
    ''' and the grid's picture below, at one pixel for one pixel.
    ''' </summary>
    Private Function Sayfa(ByVal resim As Image, ByVal gwidth As Integer, ByVal hheight As Integer, ByVal baslik As String, ByVal yazi As Font, ByVal renk As Color, ByVal genislik As Integer, ByVal baslikyuk As Integer) As Bitmap
        Dim bm As New Bitmap(gwidth, hheight)
        Using g As Graphics = Graphics.FromImage(bm)
            g.Clear(Color.White)
            Using brush As New SolidBrush(renk), yeni As New Font(yazi.Name, yazi.Size)
                g.DrawString(baslik, yeni, brush, New RectangleF(0, 0, Math.Min(genislik, gwidth), baslikyuk - 2))
            End Using
            g.DrawLine(Pens.Black, 0, baslikyuk - 2, gwidth - 1, baslikyuk - 2)
            If resim IsNot Nothing Then
                g.DrawImage(resim, New Rectangle(0, baslikyuk, gwidth, hheight - baslikyuk), New Rectangle(0, 0, gwidth, hheight - baslikyuk), GraphicsUnit.Pixel)
            End If
        End Using
        Return bm
    End Function

    ''' <summary>
    ''' Asks for the printer and prints the pages, portrait or landscape as dikeymi says.
    ''' </summary>
    Private Sub Yazdir()
        If sayfalar.Count = 0 Then Exit Sub
        Using belge As New System.Drawing.Printing.PrintDocument, pencere As New PrintDialog
            belge.DocumentName = "GALROTIA"
            pencere.Document = belge
            pencere.UseEXDialog = True
            If pencere.ShowDialog() <> DialogResult.OK Then Exit Sub
            belge.DefaultPageSettings.Landscape = Not Sifre_reg.dikeymi
            siradaki = 0
            AddHandler belge.PrintPage, AddressOf Sayfa_yaz
            belge.Print()
        End Using
    End Sub

    ''' <summary>
    ''' Puts one page image on the paper. The image is in screen pixels (96 to the inch) and the
    ''' page in hundredths of an inch; it is shrunk only when the paper is too small for the
    ''' 740 by 1080 (or 1046 by 774) page of the preview, and centred across the paper.
    ''' </summary>
    Private Sub Sayfa_yaz(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim bm As Bitmap = sayfalar(siradaki)
        Dim sayfaboy As Single = 1080
        If Sifre_reg.dikeymi = False Then sayfaboy = 774
        ' PaperSize is given upright, so it is turned for landscape here (Mono's PageBounds stays
        ' upright in landscape).
        Dim en As Single = e.PageSettings.PaperSize.Width
        Dim boy As Single = e.PageSettings.PaperSize.Height
        If e.PageSettings.Landscape Then
            en = e.PageSettings.PaperSize.Height
            boy = e.PageSettings.PaperSize.Width
        End If
        Dim olcek As Single = 100.0! / 96.0!
        olcek = Math.Min(olcek, (en - 2 * e.PageSettings.HardMarginX) / bm.Width)
        olcek = Math.Min(olcek, (boy - 2 * e.PageSettings.HardMarginY) / sayfaboy)
        Dim x As Single = (en - bm.Width * olcek) / 2 - e.PageSettings.HardMarginX
        Dim y As Single = (boy - sayfaboy * olcek) / 2 - e.PageSettings.HardMarginY
        e.Graphics.DrawImage(bm, x, y, bm.Width * olcek, bm.Height * olcek)
        siradaki += 1
        e.HasMorePages = siradaki < sayfalar.Count
    End Sub

End Module
