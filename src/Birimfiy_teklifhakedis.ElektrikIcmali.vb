' Builds an electrical quantity summary on the form's main grid, with columns headed for unit
' price and for total, previous and current quantities and amounts. The click handler saves first
' and may run a network check. It then lays out AxMSFlexGrid1 and picks a summary file and a
' contract amount from the comparison and payment numbers. Four random-access files come next: the
' current number's item and extra-form records go into AxMSFlexGrid1, and the previous number's go
' into AxMSFlexGrid3. A sequential file is pasted into AxMSFlexGrid4, and Icmal_kalemleri runs
' once all grids are filled.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub Elektrikmetrajicmali_Click(sender As Object, e As EventArgs) Handles Elektrikmetrajicmali.Click
        Dim dsy As Integer

        ' Sonkaydet and Dugme_Kullan run before any check, so they run even when the Agbag result
        ' below ends the handler.
        Sonkaydet()

        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then
            ' Agbag is expected to set bagyokdevam; when it comes back False nothing is loaded and
            ' the grids keep their old content.
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If

        ' From here on, a runtime error skips to the next statement and shows no message. A
        ' missing cell leaves the grids partly filled; a saved file that can't be opened or read
        ' is reported and ends the load. Errors in Sonkaydet or Agbag above still surface.
        On Error Resume Next

        ' Fixed pixel positions place the side panels to the right of the 1070-wide grid laid out
        ' below.
        Width = 1306
        panel1.Left = 1073
        Panel2.Left = 969
        calis_kitap.Left = 1075
        Ana_sayfaam.Left = 1186

        With AxMSFlexGrid1
            .Clear()
            .Cols = 12
            ' 525 rows are one header row plus 524 data rows. Items and form items share these
            ' rows, and writes past row 524 fail silently under On Error Resume Next.
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat


            .TextMatrix(0, 1) = "S.N"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİM"
            .TextMatrix(0, 5) = "Teklif Birim Fiyat"
            .TextMatrix(0, 6) = "Toplam İmalat Miktarı"
            .TextMatrix(0, 7) = "Bir Önceki Hak.İmalat Miktarı"
            .TextMatrix(0, 8) = "Bu Hakediş İmalat Miktarı"
            .TextMatrix(0, 9) = "Toplam İmalat Tutarı"
            .TextMatrix(0, 10) = "Bir Önceki Hakediş Tutarı"
            .TextMatrix(0, 11) = "Bu Hakediş Tutarı"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500

            ' A font size of 10 or less gives rows of 500; anything larger gives 600. The header
            ' row is then set to 700 in either case.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 600
                Next
            End If

            .RowHeight(0) = 700


            ' A width of 10 all but hides the fixed column. Alignment 4 centres a column's text,
            ' and 1 left-aligns the item-name column.
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4

            .ColWidth(2) = 1450
            .ColAlignment(2) = 4

            .ColWidth(3) = 3450
            .ColAlignment(3) = 1

            .ColWidth(4) = 650
            .ColAlignment(4) = 4

            .ColWidth(5) = 1300
            .ColAlignment(5) = 4

            .ColWidth(6) = 1400
            .ColAlignment(6) = 4

            .ColWidth(7) = 1400
            .ColAlignment(7) = 4

            .ColWidth(8) = 1400
            .ColAlignment(8) = 4

            .ColWidth(9) = 1400
            .ColAlignment(9) = 4

            .ColWidth(10) = 1400
            .ColAlignment(10) = 4

            .ColWidth(11) = 1400
            .ColAlignment(11) = 4

            Dim okunanyaz1, okunanyaz2, okunanyaz3, okunanyaz4, okn As String
            Dim toplasozbed As Double


            okunanyaz1 = "" : okunanyaz2 = "" : okunanyaz3 = "" : okunanyaz4 = "" : okn = ""
            ' kze is the record number for FileGet. It is reset before each file because every
            ' file's records start at 1.
            kze = 0

            ' Sets the summary file okn and birmiki, which later chooses the contract amount. For
            ' example, with mukno = 3, comboBox1 "2" gives purelkbir.met (3 > 2) and comboBox1 "3"
            ' gives purelkbirmuk.met. When mukno = 0 the choice rests on hakno instead.
            If mukayeselimi = False Then
                okn = "purelkbir.met"
                birmiki = False
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        okn = "purelkbirmuk.met"
                        birmiki = True
                    Else
                        ' A negative hakno matches neither branch, so okn stays as set above and
                        ' birmiki keeps whatever value it already held.
                        If hakno > 0 Then
                            okn = "purelkbir.met"
                            birmiki = False
                        End If
                    End If
                Else
                    If mukno > Val(comboBox1.Text) Then
                        okn = "purelkbir.met"
                        birmiki = False
                    Else
                        okn = "purelkbirmuk.met"
                        birmiki = True
                    End If
                End If
            End If

            If birmiki = False Then
                toplasozbed = ilksozbed
            Else
                toplasozbed = sonsozbed
            End If

            ' The text is appended rather than assigned. The format puts group separators in and
            ' drops trailing zero decimals, so 1234567.5 shows as 1,234,567.5 with the current
            ' culture's separators.
            textBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " elektrik hakediş metraj icmali(birim fiyat) /sözleşme bedeli:" & toplasozbed.ToString("###,###,##0.##")
            Text1_yazibuyuk(textBox1, True)

            ' Inside this nested With, a leading dot means AxMSFlexGrid3, so writes to
            ' AxMSFlexGrid1 must name it. Rows 1 to 525 hold previous items and rows from 526 hold
            ' previous form items, hence the 1050 rows.
            With AxMSFlexGrid3
                .Clear()
                .Rows = 1050
                .Cols = 5
                Dim str_teklif As String
                str_teklif = "ksteklifhakelk"
                str_teklif = str_teklif & comboBox1.Text

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str_teklif, FileAttribute.Normal) <> "" Then
                    ' Clearing here drops any error already ignored during the grid setup. Without
                    ' it, that error would stop the loop and raise the "could not read" message at
                    ' once.
                    Err.Clear()
                    FileOpen(78, (galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str_teklif), OpenMode.Random, OpenAccess.Read, , 1500)

                    ' Each grid row uses four consecutive 1500-byte records, so row 2 reads
                    ' records 5 to 8. The first record is read but not shown: column 1 gets the
                    ' running row number and the fourth record goes to column 8.
                    Do While Err.Number = 0 AndAlso Not EOF(78)
                        dsy = dsy + 1
                        kze = kze + 1
                        FileGet(78, okunanyaz1, kze)
                        AxMSFlexGrid1.TextMatrix(dsy, 1) = dsy
                        kze = kze + 1
                        FileGet(78, okunanyaz2, kze)
                        AxMSFlexGrid1.TextMatrix(dsy, 2) = okunanyaz2

                        kze = kze + 1
                        FileGet(78, okunanyaz3, kze)
                        AxMSFlexGrid1.TextMatrix(dsy, 3) = okunanyaz3
                        kze = kze + 1
                        FileGet(78, okunanyaz4, kze)
                        AxMSFlexGrid1.TextMatrix(dsy, 8) = okunanyaz4

                    Loop
                    ' A failed open or read closes the file and leaves the handler, so none of the
                    ' later files are loaded.
                    If Err.Number <> 0 Then FileClose(78) : MsgBox("Kayıtlı dosya okunamadı: " & str_teklif, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    FileClose(78)
                End If

                okunanyaz1 = "" : okunanyaz2 = "" : okunanyaz3 = "" : okunanyaz4 = ""
                kze = 0 : dsy = 0

                str_teklif = "ksteklifhakelk"
                ' The previous number is the selected one minus one: "3" gives ksteklifhakelk2.
                str_teklif = str_teklif & (Val(comboBox1.Text) - 1).ToString

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str_teklif, FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(78, (galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str_teklif), OpenMode.Random, OpenAccess.Read, , 1500)

                    Do While Err.Number = 0 AndAlso Not EOF(78)
                        dsy = dsy + 1
                        kze = kze + 1
                        FileGet(78, okunanyaz1, kze)
                        .TextMatrix(dsy, 1) = okunanyaz1
                        kze = kze + 1
                        FileGet(78, okunanyaz2, kze)
                        .TextMatrix(dsy, 2) = okunanyaz2

                        kze = kze + 1
                        FileGet(78, okunanyaz3, kze)
                        .TextMatrix(dsy, 3) = okunanyaz3
                        kze = kze + 1
                        FileGet(78, okunanyaz4, kze)
                        .TextMatrix(dsy, 4) = okunanyaz4


                    Loop
                    If Err.Number <> 0 Then FileClose(78) : MsgBox("Kayıtlı dosya okunamadı: " & str_teklif, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    FileClose(78)
                End If

                Dim ksw As Byte

                ' Scans from the bottom for the last row with any non-blank cell in columns 1 to
                ' 11. If every row is blank, the loop ends with yz1 at 0.
                For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
                    For ksw = 1 To AxMSFlexGrid1.Cols - 1
                        If Trim(AxMSFlexGrid1.TextMatrix(yz1, ksw)) <> "" Then
                            GoTo satirbulundu
                        End If
                    Next
                Next
satirbulundu:

                okunanyaz1 = "" : okunanyaz2 = "" : okunanyaz3 = "" : okunanyaz4 = ""
                ' Starting from the last filled row makes the form items follow the items, and
                ' their numbering in column 1 carries on.
                kze = 0 : dsy = yz1
                str_teklif = "ksteklifhakelkform"
                str_teklif = str_teklif & comboBox1.Text

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str_teklif, FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(96, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str_teklif, OpenMode.Random, OpenAccess.Read, , 1500)

                    Do While Err.Number = 0 AndAlso Not EOF(96)
                        dsy = dsy + 1
                        kze = kze + 1
                        FileGet(96, okunanyaz1, kze)
                        AxMSFlexGrid1.TextMatrix(dsy, 1) = dsy
                        kze = kze + 1
                        FileGet(96, okunanyaz2, kze)
                        AxMSFlexGrid1.TextMatrix(dsy, 2) = okunanyaz2

                        kze = kze + 1
                        FileGet(96, okunanyaz3, kze)
                        AxMSFlexGrid1.TextMatrix(dsy, 3) = okunanyaz3
                        kze = kze + 1
                        FileGet(96, okunanyaz4, kze)
                        AxMSFlexGrid1.TextMatrix(dsy, 8) = okunanyaz4
                    Loop
                    If Err.Number <> 0 Then FileClose(96) : MsgBox("Kayıtlı dosya okunamadı: " & str_teklif, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    FileClose(96)
                End If

                okunanyaz1 = "" : okunanyaz2 = "" : okunanyaz3 = "" : okunanyaz4 = ""
                ' Starting at 525 makes the first previous form item land in row 526, so it cannot
                ' overwrite previous items in the rows above.
                kze = 0 : dsy = 525
                str_teklif = "ksteklifhakelkform"
                str_teklif = str_teklif & (Val(comboBox1.Text) - 1).ToString

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str_teklif, FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(96, (galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str_teklif), OpenMode.Random, OpenAccess.Read, , 1500)

                    Do While Err.Number = 0 AndAlso Not EOF(96)
                        dsy = dsy + 1
                        kze = kze + 1
                        FileGet(96, okunanyaz1, kze)
                        .TextMatrix(dsy, 1) = okunanyaz1
                        kze = kze + 1
                        FileGet(96, okunanyaz2, kze)
                        .TextMatrix(dsy, 2) = okunanyaz2

                        kze = kze + 1
                        FileGet(96, okunanyaz3, kze)
                        .TextMatrix(dsy, 3) = okunanyaz3
                        kze = kze + 1
                        FileGet(96, okunanyaz4, kze)
                        .TextMatrix(dsy, 4) = okunanyaz4

                    Loop
                    If Err.Number <> 0 Then FileClose(96) : MsgBox("Kayıtlı dosya okunamadı: " & str_teklif, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    FileClose(96)
                End If
            End With

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9

            okunanyaz1 = ""

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & okn, FileAttribute.Normal) <> "" Then
                Err.Clear()
                ' okn is read as a sequential comma-delimited text file, unlike the random-access
                ' files above.
                FileOpen(59, (galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & okn), OpenMode.Input, OpenAccess.Read)

                ' Each Input overwrites okunanyaz1, so only the last field in the file is kept.
                Do While Err.Number = 0 AndAlso Not EOF(59)
                    Input(59, okunanyaz1)
                Loop
                If Err.Number <> 0 Then FileClose(59) : MsgBox("Kayıtlı dosya okunamadı: " & okn, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                ' Selecting the whole data area lets Clip spread the Sayi_Yazi result over the
                ' cells from row 1, column 1. Tabs in the text separate columns and carriage
                ' returns separate rows.
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Sayi_Yazi(okunanyaz1)
                FileClose(59)
            End If

        End With


        ' Icmal_kalemleri is called only after all three grids are loaded.
        Icmal_kalemleri()
        ' With the button disabled, a second click can't append the title to textBox1 again or
        ' reload the grids.
        Elektrikmetrajicmali.Enabled = False
        Elektrikmetrajicmali.BackColor = Color.LightGray
        AxMSFlexGrid1.Visible = True

        ' A stored position in Topunun(13) above zero brings back the earlier scroll row;
        ' otherwise the grid opens at its first data row.
        If Topunun(13) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(13)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If

    End Sub
End Class
