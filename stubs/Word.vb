' Stands in for Microsoft Word ("Word.Application", reached late-bound through CreateObject) for
' the Word exports in Girissifre.Worda_Cevir and Yazi_editoru. It keeps the typed text and the
' tables, and SaveAs writes them as plain text: one paragraph or table row a line, the cells of a
' row separated by tabs.
Namespace Word

    Public Class Application
        Public ReadOnly Property Documents As New Documents(Me)
        Public Property ActiveDocument As Document

        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument.Selection
            End Get
        End Property

        ''' <summary>
        ''' Unlike Word's Quit, which ends the application, this only drops the active document; a
        ''' document and its Parts stay reachable through any reference still held.
        ''' </summary>
        Public Sub Quit()
            ActiveDocument = Nothing
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Function Add() As Document
            app.ActiveDocument = New Document(app)
            Return app.ActiveDocument
        End Function
    End Class

    Public Class Document
        Private ReadOnly app As Application
        ' Each item is a paragraph (String) or a Table, in document order. A new document has one
        ' empty paragraph, and typing always goes into the last paragraph.
        Friend ReadOnly Parts As New List(Of Object) From {""}
        Public ReadOnly Property Tables As New Tables(Me)
        Public ReadOnly Property PageSetup As New PageSetup
        Public ReadOnly Property ActiveWindow As New Window
        Friend ReadOnly Selection As Selection

        Friend Sub New(ByVal app As Application)
            Me.app = app
            Selection = New Selection(Me)
        End Sub

        Public Function Range() As Range
            Return New Range With {.Tables = Tables}
        End Function

        Public Sub SaveAs(ByVal FileName As String)
            Dim lines As New List(Of String)
            For Each part As Object In Parts
                If TypeOf part Is Table Then
                    For Each r As Row In CType(part, Table).RowList
                        lines.Add(String.Join(vbTab, r.Cells.List.ConvertAll(Function(c) c.Range.Text)))
                    Next
                Else
                    lines.Add(part)
                End If
            Next
            System.IO.File.WriteAllLines(FileName, lines)
        End Sub

        Public Sub Close()
            If app.ActiveDocument Is Me Then app.ActiveDocument = Nothing
        End Sub
    End Class

    Public Class Selection
        Private ReadOnly doc As Document

        Friend Sub New(ByVal doc As Document)
            Me.doc = doc
        End Sub

        Public ReadOnly Property Font As New Font

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return doc.PageSetup
            End Get
        End Property

        ' The insertion point: the last paragraph.
        Public ReadOnly Property Range As Range
            Get
                Return New Range With {.Start = doc.Parts.Count - 1}
            End Get
        End Property

        Public Sub TypeText(ByVal Text As String)
            If TypeOf doc.Parts(doc.Parts.Count - 1) Is Table Then doc.Parts.Add("")
            doc.Parts(doc.Parts.Count - 1) &= Text
        End Sub

        Public Sub TypeParagraph()
            doc.Parts.Add("")
        End Sub

        ' Typing always goes at the end of this document, so moving there changes nothing.
        Public Sub EndKey(ByVal Unit As Integer)
        End Sub

        ' Pastes the clipboard's text; RTF (as Yazi_editoru puts there) is turned into plain text.
        Public Sub Paste()
            Dim box As New System.Windows.Forms.RichTextBox
            If System.Windows.Forms.Clipboard.ContainsText(System.Windows.Forms.TextDataFormat.Rtf) Then
                box.Rtf = System.Windows.Forms.Clipboard.GetText(System.Windows.Forms.TextDataFormat.Rtf)
            Else
                box.Text = System.Windows.Forms.Clipboard.GetText()
            End If
            TypeText(box.Text)
        End Sub
    End Class

    Public Class Range
        Friend Start As Integer
        Friend Text As String = ""
        Public Property Tables As Tables
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Paragraphs As New Paragraphs

        ''' <summary>
        ''' Only this Range object's Text grows: ranges from Document.Range, Selection.Range and
        ''' Row.Range are not tied to Parts, so text inserted there never reaches SaveAs, whereas
        ''' Word puts it into the document.
        ''' </summary>
        Public Sub InsertAfter(ByVal Text As String)
            Me.Text &= Text
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly doc As Document

        Friend Sub New(ByVal doc As Document)
            Me.doc = doc
        End Sub

        ' The table takes the place of the paragraph at the range, as Word puts a table into an
        ' empty paragraph; a paragraph always follows it.
        Public Function Add(ByVal Range As Range, ByVal NumRows As Integer, ByVal NumColumns As Integer) As Table
            Dim t As New Table(NumRows, NumColumns)
            Dim at As Integer = Range.Start
            If doc.Parts(at).Equals("") Then doc.Parts(at) = t Else at += 1 : doc.Parts.Insert(at, t)
            If at = doc.Parts.Count - 1 Then doc.Parts.Add("")
            Return t
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Table
            Get
                Return doc.Parts.FindAll(Function(p) TypeOf p Is Table)(Index - 1)
            End Get
        End Property
    End Class

    Public Class Table
        Friend ReadOnly RowList As New List(Of Row)
        Public ReadOnly Property Columns As New Columns
        Public ReadOnly Property Borders As New Borders

        Friend Sub New(ByVal numRows As Integer, ByVal numColumns As Integer)
            For r As Integer = 1 To numRows
                Dim row As New Row(Me)
                For c As Integer = 1 To numColumns
                    row.Cells.List.Add(New Cell(Me))
                Next
                RowList.Add(row)
            Next
            For c As Integer = 1 To numColumns
                Columns.List.Add(New Column)
            Next
        End Sub

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows(RowList)
            End Get
        End Property

        Public Function Cell(ByVal Row As Integer, ByVal Column As Integer) As Cell
            Return RowList(Row - 1).Cells.List(Column - 1)
        End Function
    End Class

    Public Class Rows
        Private ReadOnly list As List(Of Row)

        Friend Sub New(ByVal list As List(Of Row))
            Me.list = list
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Row
            Get
                Return list(Index - 1)
            End Get
        End Property
    End Class

    Public Class Row
        Private ReadOnly table As Table
        Public ReadOnly Property Range As New Range
        Public ReadOnly Property Cells As New Cells

        Friend Sub New(ByVal table As Table)
            Me.table = table
        End Sub

        Public Sub Delete()
            table.RowList.Remove(Me)
        End Sub
    End Class

    Public Class Cells
        Friend ReadOnly List As New List(Of Cell)
        Public ReadOnly Property Shading As New Shading
    End Class

    Public Class Cell
        Private ReadOnly table As Table
        ''' <summary>
        ''' Text here is only what was set or inserted; Word's Cell.Range.Text also ends with the
        ''' end-of-cell mark, which this stub never adds.
        ''' </summary>
        Public ReadOnly Property Range As New Range

        Friend Sub New(ByVal table As Table)
            Me.table = table
        End Sub

        ' The cells from this one to MergeTo become one: their text joins this cell's. Cells of
        ' this cell's row leave the row, as in Word; those of other rows are left empty.
        Public Sub Merge(ByVal MergeTo As Cell)
            Dim r1 As Integer = table.RowList.FindIndex(Function(r) r.Cells.List.Contains(Me))
            Dim r2 As Integer = table.RowList.FindIndex(Function(r) r.Cells.List.Contains(MergeTo))
            Dim c1 As Integer = table.RowList(r1).Cells.List.IndexOf(Me)
            Dim c2 As Integer = table.RowList(r2).Cells.List.IndexOf(MergeTo)
            For r As Integer = r1 To r2
                Dim cells As List(Of Cell) = table.RowList(r).Cells.List
                For c As Integer = c1 To c2
                    If cells(c) IsNot Me And cells(c).Range.Text <> "" Then Range.Text = Trim(Range.Text & " " & cells(c).Range.Text)
                Next
                For c As Integer = c2 To c1 Step -1
                    If cells(c) Is Me Then Continue For
                    If r = r1 Then cells.RemoveAt(c) Else cells(c).Range.Text = ""
                Next
            Next
        End Sub
    End Class

    Public Class Columns
        Friend ReadOnly List As New List(Of Column)

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Column
            Get
                Return List(Index - 1)
            End Get
        End Property
    End Class

    Public Class Column
        Friend Width As Single

        ''' <summary>
        ''' RulerStyle is ignored and the width is only stored; Word may also resize neighbouring
        ''' columns by it, and nothing here reads Width.
        ''' </summary>
        Public Sub SetWidth(ByVal ColumnWidth As Single, ByVal RulerStyle As Integer)
            Width = ColumnWidth
        End Sub
    End Class

    Public Class Borders
        Public Property OutsideLineStyle As Integer
        Public Property InsideLineStyle As Integer
        Public Property Enable As Boolean = True
    End Class

    Public Class Shading
        Public Property BackgroundPatternColorIndex As Integer
    End Class

    Public Class Paragraphs
        Public Property Alignment As Integer
    End Class

    ''' <summary>
    ''' Font, like Borders, Shading, Paragraphs and PageSetup, only stores values; unlike in Word,
    ''' none of them changes the text SaveAs writes.
    ''' </summary>
    Public Class Font
        Public Property Name As String
        Public Property Size As Single
    End Class

    Public Class PageSetup
        Public Property Orientation As Integer
        Public Property LeftMargin As Single
        Public Property RightMargin As Single
        Public Property TopMargin As Single
        Public Property BottomMargin As Single
    End Class

    Public Class Window
        Public ReadOnly Property View As New View
    End Class

    Public Class View
        Public Property Type As Integer
    End Class

End Namespace
