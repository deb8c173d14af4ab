' Copies the contents of an MSFlexGrid into a new Excel workbook through late-bound COM
' automation, then formats it and saves it as .xlsx in a folder under My Documents named by
' isinadi. Rows 1 to yz1 and columns 1 to colon are copied. In rows 1–4, from column 5 onward,
' runs of equal adjacent values become merged cells. Row 5 from column 5 onward is merged as one
' block after the loop. A progress form runs during the copy, and only a save error is shown to
' the user.
Imports AxMSFlexGridLib
Partial Module Girissifre
    Sub Exele_Cevirisprog(ByVal dosya_yaz As String, ByVal colon As Byte, ByVal satir As Integer, ByVal msflex As AxMSFlexGrid)
        On Error Resume Next
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi, FileAttribute.Directory) = "" Then
            MkDir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi)
        End If
        Form1.Show()
        ' The row loop sets values 2 to yz1+1, and the final step fills the bar at yz1+2.
        Form1.ProgressBar1.Maximum = yz1 + 2
        xl = CreateObject("Excel.Application")
        xl.Workbooks.add
        xl.worksheets(1).Activate()
        xl.Windows.Application.ActiveWindow.DisplayGridlines = False
        xl.Columns("A").ColumnWidth = 3
        xl.Columns("B").ColumnWidth = 10
        xl.Columns("C").ColumnWidth = 28
        xl.Columns("D").ColumnWidth = 5
        xl.Range("E:CV").ColumnWidth = 3
        xl.ActiveSheet.Range("$B:$B").WrapText = True
        xl.ActiveSheet.Range("$C:$C").WrapText = True
        Dim col, row As Integer
        For row = 1 To yz1
            col = 5
            Form1.ProgressBar1.Value = row + 1
            For i As Byte = 1 To colon
                xl.cells(row, i).Borders.LineStyle = 1
                If row < 5 And i > 5 Then
                    ' col marks where the current run started. For example, if columns 5–7 hold
                    ' "A", "A", "B": i=6 matches and nothing happens. At i=7 the value differs, so
                    ' E:F is merged, G gets "B" and col becomes 7. At the last column, a value
                    ' equal to the one at col merges col through colon.
                    If msflex.TextMatrix(row, i - 1) <> msflex.TextMatrix(row, i) Or i = colon And msflex.TextMatrix(row, col) = msflex.TextMatrix(row, colon) Then
                        If i = colon And msflex.TextMatrix(row, col) = msflex.TextMatrix(row, colon) Then
                            xl.ActiveSheet.Range(xl.Cells(row, col), xl.Cells(row, i)).MergeCells = True
                        Else
                            xl.cells(row, i).value = msflex.TextMatrix(row, i)
                            xl.ActiveSheet.Range(xl.Cells(row, col), xl.Cells(row, i - 1)).MergeCells = True
                        End If
                        col = i
                        xl.cells(row, i).font.size = 9
                        xl.cells(row, i).font.name = "Arial"
                        xl.cells(row, i).VerticalAlignment = 2
                    End If
                ElseIf Not (row = 5 And i > 4) Then
                    xl.cells(row, i).value = msflex.TextMatrix(row, i)
                    xl.cells(row, i).font.size = 9
                    xl.cells(row, i).font.name = "Arial"
                    xl.cells(row, i).VerticalAlignment = 2
                End If
                If i = 3 Then
                    xl.cells(row, i).HorizontalAlignment = 2
                Else
                    xl.cells(row, i).HorizontalAlignment = 3
                End If
            Next
            xl.Rows(row).RowHeight = 25
        Next
        xl.ActiveSheet.Range(xl.Cells(5, 5), xl.Cells(5, colon)).MergeCells = True
        xl.Worksheets(1).PageSetup.Orientation = 2
        xl.Worksheets(1).PageSetup.LeftMargin = 22
        xl.Worksheets(1).PageSetup.RightMargin = 10
        xl.Worksheets(1).PageSetup.TopMargin = 22
        xl.Worksheets(1).PageSetup.BottomMargin = 22
        ' Rows 1–5 and columns A–D repeat on every printed page.
        xl.ActiveSheet.pagesetup.PrintTitleRows = "$1:$5"
        xl.ActiveSheet.pagesetup.PrintTitleColumns = "$A:$D"
        Form1.ProgressBar1.Value = yz1 + 2
        Form1.Close()
        ' With Resume Next, earlier failures leave Err set, so clearing it here ensures kayitHata
        ' reflects only SaveAs.
        Err.Clear()
        xl.ActiveCell.Worksheet.SaveAs(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi & "\" & dosya_yaz & ".xlsx") ' Kaydedileceği adres, dosyanın adı ve uzantısı yazılır.
        ' The error is captured before Close and Quit can overwrite Err.
        Dim kayitHata As String = If(Err.Number <> 0, Err.Description, "")
        xl.Workbooks.Close() ' Kapatılacağı bellirtilir
        xl.Quit() ' bazı uzntı probleleri ynaşaır için bunu yazma mecburiyetindeyiz.
        xl = Nothing
        GC.Collect()
        If kayitHata <> "" Then
            MsgBox(kayitHata, MsgBoxStyle.Critical, "Exel Belgesi Oluştur")
        Else
            MsgBox("'Belgeler'in içindeki: " & isinadi & " Klasörü içine kaydedildi.", MsgBoxStyle.Information, "Exel Belgesi Oluştur")
        End If
    End Sub
End Module
