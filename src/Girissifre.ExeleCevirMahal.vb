' Exports the contents of an MSFlexGrid to a new Excel workbook through late-bound COM automation,
' showing progress on Form1 while it runs. Each grid cell goes to the matching sheet cell, with
' fonts, borders, alignment and row heights set as it goes. The header row is rotated vertically.
' Page layout and print titles are set next, and the workbook is saved as .xlsx in a folder under
' My Documents named by isinadi.
Partial Module Girissifre

    Public Sub Exele_Cevirmah3(ByVal dosya_yaz As String, ByVal colon As Byte, ByVal satir As Integer, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid)
        ' A failing step is skipped and the rest still run; the saved message is shown only if the save succeeds.
        On Error Resume Next
        ' Creates the target folder if it is missing, so the later SaveAs has somewhere to write.
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi, FileAttribute.Directory) = "" Then MkDir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi)
        Form1.Show()
        ' The bar runs to yz1 + 2: the loop fills it to yz1 + 1 and the final step tops it off.
        Form1.ProgressBar1.Maximum = yz1 + 2
        xl = CreateObject("Excel.Application")
        xl.Workbooks.add
        xl.worksheets(1).Activate()
        xl.Windows.Application.ActiveWindow.DisplayGridlines = False
        xl.Columns("A").ColumnWidth = 3
        xl.Columns("B").ColumnWidth = 10
        xl.Columns("C").ColumnWidth = 28

        xl.Range("D:DM").ColumnWidth = 3
        xl.ActiveSheet.Range("$B:$B").WrapText = True
        xl.ActiveSheet.Range("$C:$C").WrapText = True

        ' The loop counter replaces the passed satir value; the row count comes from yz1.
        For satir = 1 To yz1
            Form1.ProgressBar1.Value = satir + 1
            For sutun As Byte = 1 To colon
                ' Header cells past column C take their text from grid row 0 and are rotated 90
                ' degrees to fit the narrow columns.
                If satir = 1 And sutun > 3 Then
                    xl.cells(satir, sutun).value = msflex.TextMatrix(satir - 1, sutun)
                    xl.cells(satir, sutun).Borders.LineStyle = 1
                    xl.cells(satir, sutun).font.size = 9
                    xl.cells(satir, sutun).font.name = "Arial"
                    xl.cells(satir, sutun).VerticalAlignment = 2
                    xl.cells(satir, sutun).Orientation = 90
                Else
                    xl.cells(satir, sutun).value = msflex.TextMatrix(satir, sutun)
                    xl.cells(satir, sutun).Borders.LineStyle = 1
                    xl.cells(satir, sutun).font.size = 9
                    xl.cells(satir, sutun).font.name = "Arial"
                    xl.cells(satir, sutun).VerticalAlignment = 2
                End If

                If sutun = 3 Then
                    xl.cells(satir, sutun).HorizontalAlignment = 2
                Else
                    xl.cells(satir, sutun).HorizontalAlignment = 3
                End If

            Next

            ' The tall first row gives room for the rotated header text.
            If satir = 1 Then xl.Rows(satir).RowHeight = 150 Else If satir > 1 Then xl.Rows(satir).RowHeight = 25
        Next


        xl.Worksheets(1).PageSetup.Orientation = 2
        xl.Worksheets(1).PageSetup.LeftMargin = 22
        xl.Worksheets(1).PageSetup.RightMargin = 10

        xl.Worksheets(1).PageSetup.TopMargin = 22
        xl.Worksheets(1).PageSetup.BottomMargin = 22

        ' Row 1 and columns A to C repeat on every printed page.
        xl.ActiveSheet.pagesetup.PrintTitleRows = "$1:$1"
        xl.ActiveSheet.pagesetup.PrintTitleColumns = "$A:$C"
        Form1.ProgressBar1.Value = yz1 + 2
        Form1.Close()
        ' Clearing first means the value read next reflects only the SaveAs call, and it is read
        ' before Close and Quit can change it.
        Err.Clear()
        xl.ActiveCell.Worksheet.SaveAs(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi & "\" & dosya_yaz & ".xlsx")
        Dim kayitHatasi As Integer = Err.Number
        xl.Workbooks.Close
        xl.Quit
        ' Dropping the reference and collecting releases the COM object so the Excel process can
        ' exit.
        xl = Nothing
        GC.Collect()
        If kayitHatasi = 0 Then
            MsgBox("'Belgeler'in içindeki: " & isinadi & " Klasörü içine kaydedildi.", MsgBoxStyle.Information, "Exel Belgesi Oluştur")
        Else
            MsgBox("Exel belgesi kaydedilemedi.", MsgBoxStyle.Critical, "Exel Belgesi Oluştur")
        End If
    End Sub
End Module
