' Stands in for Microsoft Excel ("Excel.Application", reached late-bound through CreateObject) for
' the Excel exports in Girissifre (Exele_Cevir, Exele_Cevirmah3, Exele_Cevirisprog,
' Exele_Cevirnakli). Each sheet keeps its cells and their settings, and SaveAs writes the cells'
' values as plain text: one row a line, the values of a row separated by tabs.
Namespace Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks(Me)
        Public ReadOnly Property ActiveWindow As New Window
        Public Property ActiveSheet As Worksheet
        Friend ActiveWorkbook As Workbook

        Public ReadOnly Property Windows As Windows
            Get
                Return New Windows With {.Application = Me}
            End Get
        End Property

        Public Function Worksheets(ByVal Index As Integer) As Worksheet
            Return ActiveWorkbook.Sheets(Index - 1)
        End Function

        ' A new sheet's active cell is A1.
        Public ReadOnly Property ActiveCell As Range
            Get
                Return ActiveSheet.Cells(1, 1)
            End Get
        End Property

        Public Function Cells(ByVal Row As Integer, ByVal Column As Integer) As Range
            Return ActiveSheet.Cells(Row, Column)
        End Function

        Public Function Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Return ActiveSheet.Range(Cell1, Cell2)
        End Function

        Public Function Columns(ByVal Index As Object) As Range
            Return ActiveSheet.Range(Index)
        End Function

        Public Function Rows(ByVal Index As Object) As Range
            Return ActiveSheet.Range(Index)
        End Function

        Public Sub Quit()
            Workbooks.Close()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly app As Application

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        ' A new workbook has one sheet and becomes the active one.
        Public Function Add() As Workbook
            app.ActiveWorkbook = New Workbook
            app.ActiveWorkbook.Sheets.Add(New Worksheet(app))
            app.ActiveSheet = app.ActiveWorkbook.Sheets(0)
            Return app.ActiveWorkbook
        End Function

        Public Sub Close()
            app.ActiveWorkbook = Nothing
            app.ActiveSheet = Nothing
        End Sub
    End Class

    Public Class Workbook
        Friend ReadOnly Sheets As New List(Of Worksheet)
    End Class

    Public Class Worksheet
        Private ReadOnly app As Application
        ' Every cell, column, row or block asked for, by its corners, so its settings stay.
        Private ReadOnly areas As New Dictionary(Of String, Range)
        Public ReadOnly Property PageSetup As New PageSetup

        Friend Sub New(ByVal app As Application)
            Me.app = app
        End Sub

        Public Sub Activate()
            app.ActiveSheet = Me
        End Sub

        Public Function Cells(ByVal Row As Integer, ByVal Column As Integer) As Range
            Return Area(Row, Column, Row, Column)
        End Function

        ' Cell1 is an address ("A1", "$E:$E", "D:DM", "2") or a cell, with Cell2 the far corner.
        Public Function Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            If TypeOf Cell1 Is Range Then
                Return Area(CType(Cell1, Range).Row, CType(Cell1, Range).Column, CType(Cell2, Range).Row, CType(Cell2, Range).Column)
            End If
            Dim parts() As String = CStr(Cell1).Replace("$", "").Split(":"c)
            Dim first() As Integer = Corner(parts(0))
            Dim last() As Integer = Corner(parts(parts.Length - 1))
            Return Area(first(0), first(1), last(0), last(1))
        End Function

        ' Row and column of an address part such as "B3", "DM" or "2"; 0 stands for all.
        Private Shared Function Corner(ByVal part As String) As Integer()
            Dim row As Integer = 0
            Dim column As Integer = 0
            For Each ch As Char In part.ToUpperInvariant()
                If Char.IsDigit(ch) Then
                    row = row * 10 + AscW(ch) - AscW("0"c)
                Else
                    column = column * 26 + AscW(ch) - AscW("A"c) + 1
                End If
            Next
            Return New Integer() {row, column}
        End Function

        Private Function Area(ByVal row1 As Integer, ByVal column1 As Integer, ByVal row2 As Integer, ByVal column2 As Integer) As Range
            Dim key As String = row1 & "," & column1 & ":" & row2 & "," & column2
            If Not areas.ContainsKey(key) Then areas(key) = New Range(Me, row1, column1)
            Return areas(key)
        End Function

        Public Sub SaveAs(ByVal Filename As String)
            Dim values As New Dictionary(Of String, String)
            Dim lastRow As Integer = 0
            Dim lastColumn As Integer = 0
            For Each a As KeyValuePair(Of String, Range) In areas
                If a.Value.Value Is Nothing Then Continue For
                values(a.Key.Split(":"c)(0)) = a.Value.Value.ToString()
                lastRow = Math.Max(lastRow, a.Value.Row)
                lastColumn = Math.Max(lastColumn, a.Value.Column)
            Next
            Dim lines As New List(Of String)
            For r As Integer = 1 To lastRow
                Dim line As New List(Of String)
                For c As Integer = 1 To lastColumn
                    line.Add(If(values.ContainsKey(r & "," & c), values(r & "," & c), ""))
                Next
                lines.Add(String.Join(vbTab, line))
            Next
            System.IO.File.WriteAllLines(Filename, lines)
        End Sub
    End Class

    ' A cell, or a block of cells, whole columns or whole rows; Row and Column are its first
    ' corner (0 for all rows or all columns). Value is kept for a single cell.
    Public Class Range
        Public ReadOnly Property Worksheet As Worksheet
        Friend ReadOnly Row As Integer
        Friend ReadOnly Column As Integer
        Public Property Value As Object
        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders
        Public Property HorizontalAlignment As Integer
        Public Property VerticalAlignment As Integer
        Public Property Orientation As Integer
        Public Property ColumnWidth As Single
        Public Property RowHeight As Single
        Public Property WrapText As Boolean
        Public Property NumberFormat As String
        Public Property MergeCells As Boolean

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer)
            Worksheet = sheet
            Me.Row = row
            Me.Column = column
        End Sub

        Public Sub Merge()
            MergeCells = True
        End Sub
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Single
        Public Property Bold As Boolean
    End Class

    Public Class Borders
        Public Property LineStyle As Integer
    End Class

    Public Class PageSetup
        Public Property Orientation As Integer
        Public Property LeftMargin As Single
        Public Property RightMargin As Single
        Public Property TopMargin As Single
        Public Property BottomMargin As Single
        Public Property PrintTitleRows As String
        Public Property PrintTitleColumns As String
    End Class

    Public Class Windows
        Public Property Application As Application
    End Class

    Public Class Window
        Public Property DisplayGridlines As Boolean = True
    End Class

End Namespace
