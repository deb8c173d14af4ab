' Copies grid text into a new Excel workbook through late-bound COM automation, then formats it,
' saves it as an .xlsx file and reports the outcome in a message box. Form1's progress bar tracks
' the copy. Because On Error Resume Next covers the whole routine, failing steps are skipped
' silently, and only the save's error is checked.
Imports System.Data.SQLite
Partial Module Girissifre
    Public Sub Exele_Cevirnakli(ByVal dosya_yaz As String, ByVal colon As Byte, ByVal satir As Integer, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid)

        On Error Resume Next
        ' Dir returns an empty string when the folder is missing, so it is created here before
        ' SaveAs writes into it.
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Sifre_reg.isinadi, FileAttribute.Directory) = "" Then
            MkDir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Sifre_reg.isinadi)
        End If
        Form1.Show()
        ' The bar runs from 1 to yz1 + 2: each copied row sets it to J + 1, and the end sets it to
        ' the maximum.
        Form1.ProgressBar1.Maximum = yz1 + 2
        xl = CreateObject("Excel.Application")
        xl.Workbooks.add
        xl.Worksheets(1).Activate()
        xl.Windows.Application.ActiveWindow.DisplayGridlines = False
        xl.Columns("A").ColumnWidth = 17
        xl.Columns("B").ColumnWidth = 40
        xl.Columns("C").ColumnWidth = 17
        xl.Columns("D").ColumnWidth = 20

        For i = 1 To yz1
            xl.cells(i, 1).Borders.LineStyle = 1
            xl.cells(i, 2).Borders.LineStyle = 1
            xl.cells(i, 3).Borders.LineStyle = 1
            xl.cells(i, 4).Borders.LineStyle = 1
        Next

        For i2 = 1 To yz1 Step 15
            ' The layout repeats every 15 rows. For the block starting at row 1, B1:D1 is merged,
            ' rows 4, 10 and 15 are merged across A:D, and rows 11–14 are merged across A:C. The
            ' next block starts at row 16.
            xl.ActiveSheet.Range(xl.Cells(i2, 2), xl.Cells(i2, 4)).MergeCells = True
            xl.ActiveSheet.Range(xl.Cells(i2 + 3, 1), xl.Cells(i2 + 3, 4)).MergeCells = True
            xl.ActiveSheet.Range(xl.Cells(i2 + 9, 1), xl.Cells(i2 + 9, 4)).MergeCells = True
            xl.ActiveSheet.Range(xl.Cells(i2 + 10, 1), xl.Cells(i2 + 10, 3)).MergeCells = True
            xl.ActiveSheet.Range(xl.Cells(i2 + 11, 1), xl.Cells(i2 + 11, 3)).MergeCells = True
            xl.ActiveSheet.Range(xl.Cells(i2 + 12, 1), xl.Cells(i2 + 12, 3)).MergeCells = True
            xl.ActiveSheet.Range(xl.Cells(i2 + 13, 1), xl.Cells(i2 + 13, 3)).MergeCells = True
            xl.ActiveSheet.Range(xl.Cells(i2 + 14, 1), xl.Cells(i2 + 14, 4)).MergeCells = True
        Next

        For J = 1 To yz1
            Form1.ProgressBar1.Value = J + 1
            For K As Byte = 1 To colon
                ' Both indexes start at 1, so grid row 0 and column 0 are never copied.
                xl.cells(J, K).value = msflex.TextMatrix(J, K)
                xl.cells(J, K).font.size = 9
                xl.cells(J, K).font.name = "Arial"
                xl.cells(J, K).VerticalAlignment = 2
                xl.cells(J, K).HorizontalAlignment = 3
            Next
        Next
        xl.ActiveSheet.Range("$B:$B").WrapText = True
        xl.Worksheets(1).PageSetup.Orientation = 1
        xl.Worksheets(1).PageSetup.LeftMargin = 22
        xl.Worksheets(1).PageSetup.RightMargin = 10
        xl.Worksheets(1).PageSetup.TopMargin = 35
        xl.Worksheets(1).PageSetup.BottomMargin = 35
        Form1.ProgressBar1.Value = yz1 + 2
        Form1.Close()
        ' Clearing Err here means the number read after SaveAs reflects only the save.
        Err.Clear()
        xl.ActiveCell.Worksheet.SaveAs(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Sifre_reg.isinadi & "\" & dosya_yaz & ".xlsx")
        Dim kayitHata As Integer = Err.Number
        Dim kayitHataMetni As String = Err.Description
        ' Closing and quitting Excel, then dropping the reference and collecting, lets the Excel
        ' process end even when the save failed.
        xl.Workbooks.Close
        xl.Quit
        xl = Nothing
        GC.Collect()
        If kayitHata = 0 Then
            MsgBox("'Belgeler'in içindeki: " & Sifre_reg.isinadi & " Klasörü içine kaydedildi.", MsgBoxStyle.Information, "Exel Belgesi Oluştur")
        Else
            MsgBox("Excel belgesi kaydedilemedi: " & kayitHataMetni, MsgBoxStyle.Critical, "Exel Belgesi Oluştur")
        End If
    End Sub

End Module
