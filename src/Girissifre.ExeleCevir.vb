' Exports the rows of an MSFlexGrid to a new Excel workbook through late-bound COM automation and
' saves it as an .xlsx file under the user's Documents folder. The report name dosya_yaz chooses
' the sheet layout, by exact match or by its ending: column widths, text formatting, header row
' height, wrapping and page orientation. The same name also becomes the saved file name. The sub
' relies on shared module state: isinadi names the target folder, asisinadi supplies the title
' text, yz1 is the last grid row index to copy, and xl holds the Excel application. The order is
' fixed: create the folder, show the progress form, start Excel, apply the layout, write the
' title, copy the cells, set up printing, save, shut Excel down, then report the result.
Imports System
Imports System.Data.SqlClient
Imports System.Data.SQLite
Partial Module Girissifre

    Public Sub Exele_Cevir(ByVal dosya_yaz As String, ByVal colon As Byte, ByVal satir As Integer, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid)
        ' Any failing COM or file step is skipped and the sub carries on. If Excel cannot be
        ' started or the save fails, an error message is shown instead of the success message.
        On Error Resume Next
        ' Dir with vbDirectory returns an empty string when the folder does not exist, so the
        ' per-job folder under Documents is created only once; SaveAs below writes into it.
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi, vbDirectory) = "" Then MkDir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi)
        ' The progress bar gets yz1 + 2 steps. The loop raises it to at most yz1 + 1, and the
        ' final assignment after the loop fills it to the maximum; for example, yz1 = 3 gives
        ' Maximum 5, loop values 1 to 4, then 5.
        Form1.Show()
        Form1.ProgressBar1.Maximum = yz1 + 2
        ' Excel is started late-bound, so every member call below is resolved at run time; a
        ' misspelt member only fails when it runs, and On Error Resume Next then skips it
        ' silently.
        xl = CreateObject("Excel.Application")
        xl.Workbooks.add()
        xl.worksheets(1).Activate()
        xl.Windows.Application.ActiveWindow.DisplayGridlines = False
        ' Branches are tested in order and the first match wins. Plain names must match exactly,
        ' while hakediş-style names are matched on their last N characters with Right, so any
        ' prefix is allowed; for example, "X_birimfiyathakediş_inşaat_demirmetraj" ends in the
        ' 37-character suffix and takes this layout.
        If dosya_yaz = "insaat_demirmetraj" Or Microsoft.VisualBasic.Right(dosya_yaz, 37) = "_birimfiyathakediş_inşaat_demirmetraj" Then
            With xl
                .Columns("A").ColumnWidth = 3
                .Columns("B").ColumnWidth = 8
                .Columns("C").ColumnWidth = 23
                .Columns("D").ColumnWidth = 4
                .Columns("E").ColumnWidth = 6.5
                .Columns("F").ColumnWidth = 6
                .Columns("G").ColumnWidth = 6
                .Columns("H").ColumnWidth = 6
                .Columns("I").ColumnWidth = 6.5
                .Columns("J").ColumnWidth = 10.5
                .Columns("K").ColumnWidth = 11.5
            End With
        ElseIf dosya_yaz = "insaat_metrajicmali" Or dosya_yaz = "insaat_birimfiyat_metrajicmali" Or dosya_yaz = "insaat_goturubedel_metrajicmali" Or dosya_yaz = "elektrik_metrajicmali" Or dosya_yaz = "elektrik_birimfiyat_metrajicmali" Or dosya_yaz = "elektrik_goturubedel_metrajicmali" Or dosya_yaz = "tefris_metrajicmali" Or dosya_yaz = "tefris_birimfiyat_metrajicmali" Or dosya_yaz = "tefris_goturubedel_metrajicmali" Or dosya_yaz = "tesisat_metrajicmali" Or dosya_yaz = "tesisat_birimfiyat_metrajicmali" Or dosya_yaz = "tesisat_goturubedel_metrajicmali" Then
            ' The metrajicmali variants and the tekliffiyat variants in the next branch use
            ' identical widths, so a width change for one of these report groups must be made in
            ' both branches.
            With xl
                .Columns("A").ColumnWidth = 4
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 32
                .Columns("D").ColumnWidth = 10.5
                .Columns("E").ColumnWidth = 8
                .Columns("F").ColumnWidth = 12.5
                .Columns("G").ColumnWidth = 12.5
            End With
        ElseIf dosya_yaz = "insaat_tekliffiyat_metrajicmali" Or dosya_yaz = "elektrik_tekliffiyat_metrajicmali" Or dosya_yaz = "tefris_tekliffiyat_metrajicmali" Or dosya_yaz = "tesisat_tekliffiyat_metrajicmali" Then
            With xl
                .Columns("A").ColumnWidth = 4
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 32
                .Columns("D").ColumnWidth = 10.5
                .Columns("E").ColumnWidth = 8
                .Columns("F").ColumnWidth = 12.5
                .Columns("G").ColumnWidth = 12.5
            End With
        ElseIf dosya_yaz = "insaat_pursantaj" Or dosya_yaz = "elektrik_pursantaj" Or dosya_yaz = "tefris_pursantaj" Or dosya_yaz = "tesisat_pursantaj" Then
            With xl
                .Columns("A").ColumnWidth = 5
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 40
                .Columns("D").ColumnWidth = 8
                .Columns("E").ColumnWidth = 26
                ' The "@" number format makes Excel keep column E values as text instead of
                ' converting them to numbers or dates. It is set before the data is written, which
                ' is needed for it to affect the stored values.
                .ActiveSheet.Range("$E:$E").numberformat = "@"
            End With
        ElseIf dosya_yaz = "insaat_goturubedel_mukayeseli" Or dosya_yaz = "insaat_birimfiyat_mukayeseli" Or dosya_yaz = "elektrik_goturubedel_mukayeseli" Or dosya_yaz = "elektrik_birimfiyat_mukayeseli" Or dosya_yaz = "tefris_goturubedel_mukayeseli" Or dosya_yaz = "tefris_birimfiyat_mukayeseli" Or dosya_yaz = "tesisat_goturubedel_mukayeseli" Or dosya_yaz = "tesisat_birimfiyat_mukayeseli" Then
            With xl
                .Columns("A").ColumnWidth = 4
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 24
                .Columns("D").ColumnWidth = 12
                .Columns("E").ColumnWidth = 6
                .Columns("F").ColumnWidth = 12
                .Columns("G").ColumnWidth = 12
                .Columns("H").ColumnWidth = 13
                .Columns("I").ColumnWidth = 12
                .Columns("J").ColumnWidth = 13
                .Columns("K").ColumnWidth = 12
            End With

        ElseIf Microsoft.VisualBasic.Right(dosya_yaz, 25) = "_hakediş_inşaat_pursantaj" Or Microsoft.VisualBasic.Right(dosya_yaz, 26) = "_hakediş_tesisat_pursantaj" Or Microsoft.VisualBasic.Right(dosya_yaz, 27) = "_hakediş_elektrik_pursantaj" Or Microsoft.VisualBasic.Right(dosya_yaz, 25) = "_hakediş_tefriş_pursantaj" Then
            With xl
                .Columns("A").ColumnWidth = 4
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 32
                .Columns("D").ColumnWidth = 6
                .Columns("E").ColumnWidth = 16
                .Columns("F").ColumnWidth = 10
                .Columns("G").ColumnWidth = 12
                ' Row 2 receives grid row 0, which is the bold header row, so these layouts make
                ' it taller and wrap the multi-line value columns.
                .Rows(2).RowHeight = 34
                .ActiveSheet.Range("$E:$E").numberformat = "@"
                .ActiveSheet.Range("$F:$F").WrapText = True
                .ActiveSheet.Range("$G:$G").WrapText = True
            End With

        ElseIf Microsoft.VisualBasic.Right(dosya_yaz, 34) = "_hakediş_inşaat_goturu_yeşildefter" Or Microsoft.VisualBasic.Right(dosya_yaz, 35) = "_hakediş_tesisat_goturu_yeşildefter" Or Microsoft.VisualBasic.Right(dosya_yaz, 36) = "_hakediş_elektrik_goturu_yeşildefter" Or Microsoft.VisualBasic.Right(dosya_yaz, 34) = "_hakediş_tefriş_goturu_yeşildefter" Or Microsoft.VisualBasic.Right(dosya_yaz, 37) = "_birimfiyathakediş_inşaat_yeşildefter" Or Microsoft.VisualBasic.Right(dosya_yaz, 38) = "_birimfiyathakediş_tesisat_yeşildefter" Or Microsoft.VisualBasic.Right(dosya_yaz, 39) = "_birimfiyathakediş_elektrik_yeşildefter" Or Microsoft.VisualBasic.Right(dosya_yaz, 37) = "_birimfiyathakediş_tefriş_yeşildefter" Then
            With xl
                .Columns("A").ColumnWidth = 4
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 32
                .Columns("D").ColumnWidth = 12
                .Columns("E").ColumnWidth = 7
                .Columns("F").ColumnWidth = 12
                .Columns("G").ColumnWidth = 12
                .Rows(2).RowHeight = 34
                .ActiveSheet.Range("$D:$D").WrapText = True
                .ActiveSheet.Range("$F:$F").WrapText = True
                .ActiveSheet.Range("$G:$G").WrapText = True
            End With
        ElseIf Microsoft.VisualBasic.Right(dosya_yaz, 35) = "_hakediş_inşaat_goturu_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 36) = "_hakediş_tesisat_goturu_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 38) = "_hakediş_elektirik_goturu_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 35) = "_hakediş_tefriş_goturu_yapılanişler" Then
            With xl
                .Columns("A").ColumnWidth = 3
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 24
                .Columns("D").ColumnWidth = 6
                .Columns("E").ColumnWidth = 10
                .Columns("F").ColumnWidth = 12
                .Columns("G").ColumnWidth = 10
                .Columns("H").ColumnWidth = 12
                .Columns("I").ColumnWidth = 10
                .Columns("J").ColumnWidth = 12
                .Columns("K").ColumnWidth = 10
                .Columns("L").ColumnWidth = 12
                .Rows(2).RowHeight = 34
                .ActiveSheet.Range("$E:$E").WrapText = True
                .ActiveSheet.Range("$F:$F").WrapText = True
                .ActiveSheet.Range("$G:$G").WrapText = True
                .ActiveSheet.Range("$H:$H").WrapText = True
                .ActiveSheet.Range("$I:$I").WrapText = True
                .ActiveSheet.Range("$J:$J").WrapText = True
                .ActiveSheet.Range("$K:$K").WrapText = True
                .ActiveSheet.Range("$L:$L").WrapText = True
            End With
        ElseIf Microsoft.VisualBasic.Right(dosya_yaz, 38) = "_birimfiyathakediş_inşaat_yapilanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 39) = "_birimfiyathakediş_tesisat_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 40) = "_birimfiyathakediş_elektrik_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 38) = "_birimfiyathakediş_tefriş_yapılanişler" Then
            With xl
                .Columns("A").ColumnWidth = 4
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 26
                .Columns("D").ColumnWidth = 6
                .Columns("E").ColumnWidth = 12
                .Columns("F").ColumnWidth = 12
                .Columns("G").ColumnWidth = 12
                .Columns("H").ColumnWidth = 12
                .Columns("I").ColumnWidth = 12
                .Columns("J").ColumnWidth = 12
                .Columns("K").ColumnWidth = 12
                .Rows(2).RowHeight = 34
                .ActiveSheet.Range("$E:$E").WrapText = True
                .ActiveSheet.Range("$F:$F").WrapText = True
                .ActiveSheet.Range("$G:$G").WrapText = True
                .ActiveSheet.Range("$H:$H").WrapText = True
                .ActiveSheet.Range("$I:$I").WrapText = True
                .ActiveSheet.Range("$J:$J").WrapText = True
                .ActiveSheet.Range("$K:$K").WrapText = True

            End With

        ElseIf dosya_yaz = "inşaat_analizi" Or dosya_yaz = "tesisat_analizi" Or dosya_yaz = "elektrik_analizi" Or dosya_yaz = "tefriş_analizi" Then
            With xl
                .Columns("A").ColumnWidth = 4
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 26
                .Columns("D").ColumnWidth = 6
                .Columns("E").ColumnWidth = 10
                .Columns("F").ColumnWidth = 10
                .Columns("G").ColumnWidth = 12
                .Columns("H").ColumnWidth = 12
            End With
        ElseIf dosya_yaz = "inşaat_analiz_icmali" Or dosya_yaz = "tesisat_analiz_icmali" Or dosya_yaz = "elektrik_analiz_icmali" Or dosya_yaz = "tefriş_analiz_icmali" Then
            With xl
                .Columns("A").ColumnWidth = 4
                .Columns("B").ColumnWidth = 12
                .Columns("C").ColumnWidth = 30
                .Columns("D").ColumnWidth = 7
                .Columns("E").ColumnWidth = 12.5
                .Columns("F").ColumnWidth = 12.5
                .Columns("G").ColumnWidth = 12.5
            End With
        ElseIf Microsoft.VisualBasic.Right(dosya_yaz, 26) = "_birimfiyathakediş_ihzarat" Then

            ' Of the suffix-matched branches, only the ihzarat layout and the revizehesap layout
            ' below are keyed on a single suffix each.
            With xl
                .Columns("A").ColumnWidth = 3
                .Columns("B").ColumnWidth = 10
                .Columns("C").ColumnWidth = 24
                .Columns("D").ColumnWidth = 5
                .Columns("E").ColumnWidth = 10
                .Columns("F").ColumnWidth = 10
                .Columns("G").ColumnWidth = 10
                .Columns("H").ColumnWidth = 10
                .Columns("I").ColumnWidth = 10
                .Rows(2).RowHeight = 34
                .ActiveSheet.Range("$E:$E").WrapText = True
                .ActiveSheet.Range("$F:$F").WrapText = True
                .ActiveSheet.Range("$G:$G").WrapText = True
                .ActiveSheet.Range("$H:$H").WrapText = True
                .ActiveSheet.Range("$I:$I").WrapText = True
            End With
        ElseIf Microsoft.VisualBasic.Right(dosya_yaz, 30) = "_birimfiyathakediş_revizehesap" Then

            With xl
                .Columns("A").ColumnWidth = 3
                .Columns("B").ColumnWidth = 10
                .Columns("C").ColumnWidth = 24
                .Columns("D").ColumnWidth = 5
                .Columns("E").ColumnWidth = 12
                .Columns("F").ColumnWidth = 10
                .Columns("G").ColumnWidth = 10
                .Columns("H").ColumnWidth = 12
                .Columns("I").ColumnWidth = 10
                .Columns("J").ColumnWidth = 12
                .Columns("K").ColumnWidth = 12
                .Columns("L").ColumnWidth = 12
                .Rows(2).RowHeight = 30
                .ActiveSheet.Range("$E:$E").WrapText = True
                .ActiveSheet.Range("$F:$F").WrapText = True
                .ActiveSheet.Range("$G:$G").WrapText = True
                .ActiveSheet.Range("$H:$H").WrapText = True
                .ActiveSheet.Range("$I:$I").WrapText = True
                .ActiveSheet.Range("$J:$J").WrapText = True
                .ActiveSheet.Range("$K:$K").WrapText = True
                .ActiveSheet.Range("$L:$L").WrapText = True
            End With
        Else
            ' Any name that matches none of the branches above gets this default eleven-column
            ' layout, so a misspelt report name still exports but uses these widths.
            With xl
                .Columns("A").ColumnWidth = 3
                .Columns("B").ColumnWidth = 8
                .Columns("C").ColumnWidth = 23
                .Columns("D").ColumnWidth = 4
                .Columns("E").ColumnWidth = 4
                .Columns("F").ColumnWidth = 7
                .Columns("G").ColumnWidth = 7
                .Columns("H").ColumnWidth = 7
                .Columns("I").ColumnWidth = 9
                .Columns("J").ColumnWidth = 9
                .Columns("K").ColumnWidth = 10
            End With

        End If

        ' The title goes in row 1 at the last exported column, then row 1 is merged from column A
        ' to that column. This keeps the data grid starting at row 2.
        xl.cells(1, colon).value = Trim(asisinadi)
        xl.cells(1, colon).font.size = 8
        xl.cells(1, colon).font.name = "Arial"
        xl.cells(1, colon).VerticalAlignment = 2
        xl.Range(xl.Cells(1, 1), xl.Cells(1, colon)).Merge()

        xl.Rows(1).RowHeight = 30
        ' Row 2 is bold because it receives grid row 0, the grid's header row.
        xl.Rows("2").Font.Bold = True
        'DOLDURMA.......................
        For i = 0 To yz1
            ' Grid rows 0 to yz1 map to sheet rows 2 to yz1 + 2, and grid columns 1 to colon map
            ' to sheet columns A onward. Grid column 0 is never copied; for example, yz1 = 3 and
            ' colon = 7 fill A2:G5.
            Form1.ProgressBar1.Value = i + 1
            For y As Byte = 1 To colon
                ' Cells are written one at a time through COM, each with its own border, font and
                ' alignment calls, so export time grows with rows × columns. The progress bar is
                ' updated once per row.
                xl.cells(i + 2, y).value = msflex.TextMatrix(i, y)
                xl.cells(i + 2, y).Borders.LineStyle = 1
                xl.cells(i + 2, y).font.size = 8
                xl.cells(i + 2, y).font.name = "Arial"
                xl.cells(i + 2, y).VerticalAlignment = 2
                ' Column C is given a different horizontal alignment code from every other column;
                ' in these layouts it is the wide description column.
                If y = 3 Then
                    xl.cells(i + 2, y).HorizontalAlignment = 2
                Else
                    xl.cells(i + 2, y).HorizontalAlignment = 3
                End If
            Next
        Next
        'DOLDURMA.......................
        xl.ActiveSheet.Range("$B:$B").WrapText = True
        ' Wrapping on B and C is applied after the data is written and to every layout, on top of
        ' any wrapping the chosen branch already set.
        xl.ActiveSheet.Range("$C:$C").WrapText = True

        ' Landscape (2) is used for the comparison (mukayeseli), yapılanişler and revizehesap
        ' reports, which are the wide layouts with eleven or twelve columns; every other report
        ' prints portrait (1). A new wide layout needs its name added here as well as in the width
        ' branches.
        If dosya_yaz = "insaat_goturubedel_mukayeseli" Or dosya_yaz = "insaat_birimfiyat_mukayeseli" Or dosya_yaz = "elektrik_goturubedel_mukayeseli" Or dosya_yaz = "elektrik_birimfiyat_mukayeseli" Or dosya_yaz = "tefris_goturubedel_mukayeseli" Or dosya_yaz = "tefris_birimfiyat_mukayeseli" Or dosya_yaz = "tesisat_goturubedel_mukayeseli" Or dosya_yaz = "tesisat_birimfiyat_mukayeseli" Or Microsoft.VisualBasic.Right(dosya_yaz, 35) = "_hakediş_inşaat_goturu_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 36) = "_hakediş_tesisat_goturu_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 38) = "_hakediş_elektirik_goturu_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 35) = "_hakediş_tefriş_goturu_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 38) = "_birimfiyathakediş_inşaat_yapilanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 39) = "_birimfiyathakediş_tesisat_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 40) = "_birimfiyathakediş_elektrik_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 38) = "_birimfiyathakediş_tefriş_yapılanişler" Or Microsoft.VisualBasic.Right(dosya_yaz, 30) = "_birimfiyathakediş_revizehesap" Then
            xl.Worksheets(1).PageSetup.Orientation = 2
        Else
            xl.Worksheets(1).PageSetup.Orientation = 1
        End If

        ' Margins are in points.
        xl.Worksheets(1).PageSetup.LeftMargin = 22
        xl.Worksheets(1).PageSetup.RightMargin = 10
        xl.Worksheets(1).PageSetup.TopMargin = 35
        xl.Worksheets(1).PageSetup.BottomMargin = 35
        ' Repeats the merged title row at the top of every printed page.
        xl.ActiveSheet.pagesetup.PrintTitleRows = "$1:$1"

        Form1.ProgressBar1.Value = yz1 + 2
        ' The progress form is closed before saving, so a save error message does not appear
        ' behind it.
        Form1.Close()
        ' Errors from earlier statements were skipped but left in Err. Clearing it here means the
        ' check after SaveAs reflects only the save.
        Err.Clear()
        ' The file is saved as Documents\isinadi\dosya_yaz.xlsx, so dosya_yaz must be usable as a
        ' file name. Exporting the same report again targets the same path.
        xl.ActiveCell.Worksheet.SaveAs(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi & "\" & dosya_yaz & ".xlsx")
        ' Err is read immediately after the save because the Close and Quit calls that follow
        ' could overwrite it.
        Dim kayitBasarisiz As Boolean = (Err.Number <> 0)
        Dim kayitHatasi As String = Err.Description

        ' The workbook has just been saved, so it is closed and Excel is quit before the reference
        ' is dropped. Skipping this would leave the Excel instance running in the background.
        xl.Workbooks.Close()
        xl.Quit()
        xl = Nothing

        ' Forcing a collection lets the runtime release the COM wrappers still referring to Excel,
        ' so the Excel process can end now rather than at some later collection.
        GC.Collect()
        ' Excel has already been shut down by this point, so the message box reports the outcome
        ' without leaving the workbook open in the background.
        If kayitBasarisiz Then
            MsgBox(kayitHatasi, MsgBoxStyle.Critical, "Exel Belgesi Oluştur")
        Else
            ' The success message names only the folder inside Documents, not the file name.
            MsgBox("'Belgeler'in içindeki: " & isinadi & " Klasörü içine kaydedildi.", MsgBoxStyle.Information, "Exel Belgesi Oluştur")
        End If
    End Sub

End Module
