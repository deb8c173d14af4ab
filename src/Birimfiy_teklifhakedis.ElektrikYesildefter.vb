' Loads the electric green-ledger view for the chosen payment. After saving and an optional
' network check, it lays out AxMSFlexGrid1 as an eight-column quantity table and fills it from
' this payment's item file, then appends the rows of its form file after the last filled row. The
' previous payment's item and form files go into the two halves of AxMSFlexGrid3. A quantity file,
' picked from the comparison flags, is pasted into AxMSFlexGrid4 before Yesildefterkalemleri runs.
' The button and Toolkaydet are then disabled and the grid is shown at a stored scroll position.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saving and button handling come first. In "KULLANICI" mode, Agbag must leave bagyokdevam
    ''' True, or nothing is loaded.
    ''' </summary>
    Private Sub Elektrikyesildefter_Click(sender As Object, e As EventArgs) Handles Elektrikyesildefter.Click
        Dim yz As Integer
        Sonkaydet()
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        ' From here on, any runtime error skips to the next statement, so a short record file
        ' leaves the grids partly filled instead of stopping. Past this payment's item file, a
        ' saved file that can't be opened or read is reported and ends the load.
        On Error Resume Next
        ' Widening the form to 1060 and moving the panels right keeps them clear of the 765-wide
        ' grid placed at Left 2.
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        Dim sozbedel As Double
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            ' 525 rows matches AxMSFlexGrid4 and the 525 offset used later in AxMSFlexGrid3.
            ' Writes past row 524 raise errors that On Error Resume Next skips, so those rows are
            ' dropped.
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat '&H1
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "İmalatın Toplam Miktarı"
            .TextMatrix(0, 5) = "BİRİM"
            .TextMatrix(0, 6) = "Bir Önceki Hakediş Miktarı"
            .TextMatrix(0, 7) = "Gerçekleşen Hakediş Miktarı"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500

            ' Text in TextBox5 above 10 points gets 600-twip data rows instead of 500. The header
            ' row stays at 500 either way.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 600
                Next
            End If
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            ' Alignment 4 centers cell text. Column 3, the item name, uses 1 to left-align it.
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 3950
            .ColAlignment(3) = 1
            .ColWidth(4) = 1560
            .ColAlignment(4) = 4
            .ColWidth(5) = 650
            .ColAlignment(5) = 4
            .ColWidth(6) = 1550
            .ColAlignment(6) = 4
            .ColWidth(7) = 1560
            .ColAlignment(7) = 4
            Dim p0, sn, poz, imi, mik, mk As String
            sn = "" : poz = "" : imi = "" : mik = "" : mk = ""
            kze = 0
            ' Picks the quantity file and birmiki. With comparison and a nonzero mukno, the
            ' comparison file applies from payment mukno onward. For example, mukno 3 gives
            ' purelkbir.met for payment 2 and purelkbirmuk.met for payments 3 and 4. If mukno is 0
            ' and hakno is negative, mk stays empty and birmiki keeps its earlier value.
            If mukayeselimi = False Then
                mk = "purelkbir.met"
                birmiki = False
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        mk = "purelkbirmuk.met"
                        birmiki = True
                    ElseIf hakno > 0 Then
                        mk = "purelkbir.met"
                        birmiki = False
                    End If
                Else
                    If mukno > Val(comboBox1.Text) Then
                        mk = "purelkbir.met"
                        birmiki = False
                    Else
                        mk = "purelkbirmuk.met"
                        birmiki = True
                    End If
                End If
            End If
            ' The base list pairs with the original contract amount ilksozbed; the comparison list
            ' pairs with sonsozbed.
            If birmiki = False Then
                sozbedel = ilksozbed
            Else
                sozbedel = sonsozbed
            End If
            ' The text is appended, not assigned, so it extends whatever textBox1 already holds.
            ' For example, 1234567.5 shows as 1,234,567.5 where comma is the group separator.
            textBox1.Text += " /" + comboBox1.Text + " ve " + comboBox2.Text + " elektrik hakediş metraj icmali(birim fiyat) /sözleşme bedeli:" + sozbedel.ToString("###,###,##0.##")
            Text1_yazibuyuk(textBox1, True)

            AxMSFlexGrid3.Clear()
            ' 1050 rows make two 525-row blocks. Rows 1 to 525 take the previous item file and
            ' rows 526 to 1050 the previous form file.
            AxMSFlexGrid3.Rows = 1050
            AxMSFlexGrid3.Cols = 5
            '*************
            '  Hakediş
            '*************
            p0 = "ksteklifhakelk" + comboBox1.Text
            Dim px As Byte

            ' Each grid row comes from four consecutive 1500-byte records: sequence number, item
            ' code, name and quantity. Row n therefore reads records 4n-3 to 4n, so row 2 reads
            ' records 5 to 8. Column 1 gets the row number, not the stored sequence number, and
            ' the quantity goes to column 7.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + p0, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(78, galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + p0, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                If Err.Number = 0 Then
                Do While Not EOF(78)

                    yz += 1
                    kze += 1
                    FileGet(78, sn, kze)
                    .TextMatrix(yz, 1) = yz
                    kze += 1
                    FileGet(78, poz, kze)
                    .TextMatrix(yz, 2) = poz
                    kze += 1
                    FileGet(78, imi, kze)
                    .TextMatrix(yz, 3) = imi
                    kze += 1
                    FileGet(78, mik, kze)
                    .TextMatrix(yz, 7) = mik
                Loop
                FileClose(78)
                End If
            End If
            ' The counters are reset so the next file starts at record 1 and grid row 1.
            sn = "" : poz = "" : imi = "" : mik = ""
            kze = 0 : yz = 0
            '***********
            '  OnceMuk
            '***********
            p0 = "ksteklifhakelk"
            ' For example, "3" in comboBox1 gives "ksteklifhakelk2". A blank or non-numeric entry
            ' gives Val 0 and the suffix "-1".
            p0 += (Val(comboBox1.Text) - 1R).ToString

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + p0, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(78, galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + p0, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                ' Testing Err in the loop condition stops reading at the first failed open or
                ' read. Here the stored sequence number is kept in column 1 and the quantity goes
                ' to column 4.
                Do While Err.Number = 0 AndAlso Not EOF(78)

                    yz += 1
                    kze += 1
                    FileGet(78, sn, kze)
                    AxMSFlexGrid3.TextMatrix(yz, 1) = sn
                    kze += 1
                    FileGet(78, poz, kze)
                    AxMSFlexGrid3.TextMatrix(yz, 2) = poz
                    kze += 1
                    FileGet(78, imi, kze)
                    AxMSFlexGrid3.TextMatrix(yz, 3) = imi
                    kze += 1
                    FileGet(78, mik, kze)
                    AxMSFlexGrid3.TextMatrix(yz, 4) = mik
                Loop
                If Err.Number <> 0 Then FileClose(78) : MsgBox("Kayıtlı dosya okunamadı: " & p0, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(78)
            End If

            With AxMSFlexGrid1
                ' Scans from the bottom row up over columns 1 to 7 for the last row holding any
                ' non-blank text, and GoTo leaves both loops with yz1 on that row. On an empty
                ' grid the loop ends with yz1 at 0, so the form rows start at row 1.
                For yz1 = .Rows - 1 To .FixedRows Step -1
                    For px = 1 To CByte(.Cols - 1)
                        If Trim(.TextMatrix(yz1, px)) <> "" Then
                            GoTo SatirBulundu
                        End If
                    Next
                Next
SatirBulundu:
            End With
            sn = "" : poz = "" : imi = "" : mik = ""
            ' Setting yz to the last filled row makes the form rows follow the item rows directly.
            kze = 0 : yz = yz1

            '*************
            '  Form
            '*************
            p0 = "ksteklifhakelkform" + comboBox1.Text
            ' The layout matches the item file, but numbering continues. With 12 item rows, the
            ' first form row lands in row 13 and is numbered 13.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + p0, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(96, galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + p0, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                Do While Err.Number = 0 AndAlso Not EOF(96)
                    yz += 1
                    kze += 1
                    FileGet(96, sn, kze)
                    AxMSFlexGrid1.TextMatrix(yz, 1) = yz
                    kze += 1
                    FileGet(96, poz, kze)
                    AxMSFlexGrid1.TextMatrix(yz, 2) = poz
                    kze += 1
                    FileGet(96, imi, kze)
                    AxMSFlexGrid1.TextMatrix(yz, 3) = imi
                    kze += 1
                    FileGet(96, mik, kze)
                    AxMSFlexGrid1.TextMatrix(yz, 7) = mik
                Loop
                If Err.Number <> 0 Then FileClose(96) : MsgBox("Kayıtlı dosya okunamadı: " & p0, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(96)

            End If
            sn = "" : poz = "" : imi = "" : mik = ""
            ' Starting at 525 means the first increment puts the previous form file at row 526,
            ' the second block of AxMSFlexGrid3.
            kze = 0 : yz = 525
            p0 = "ksteklifhakelkform"
            p0 += (Val(comboBox1.Text) - 1R).ToString

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + p0, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(96, galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + p0, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                Do While Err.Number = 0 AndAlso Not EOF(96)

                    yz += 1
                    kze += 1
                    FileGet(96, sn, kze)
                    AxMSFlexGrid3.TextMatrix(yz, 1) = sn
                    kze += 1
                    FileGet(96, poz, kze)
                    AxMSFlexGrid3.TextMatrix(yz, 2) = poz
                    kze += 1
                    FileGet(96, imi, kze)
                    AxMSFlexGrid3.TextMatrix(yz, 3) = imi
                    kze += 1
                    FileGet(96, mik, kze)
                    AxMSFlexGrid3.TextMatrix(yz, 4) = mik
                Loop
                If Err.Number <> 0 Then FileClose(96) : MsgBox("Kayıtlı dosya okunamadı: " & p0, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(96)
            End If
            '******************
            ' Kalemler
            '*****************

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9

            p0 = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + mk, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(59, galrotiadosyayolu & "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + mk, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                ' Each Input overwrites p0, so only the last field read from the file is kept for
                ' the paste.
                Do While Err.Number = 0 AndAlso Not EOF(59)
                    Input(59, p0)
                Loop
                If Err.Number <> 0 Then FileClose(59) : MsgBox("Kayıtlı dosya okunamadı: " & mk, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                ' Selecting from cell (1,1) to the last cell before setting Clip makes the text
                ' fill the grid from the first data cell. Clip splits columns on tabs and rows on
                ' carriage returns.
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Sayi_Yazi(p0)
                FileClose(59)
            End If
            ' Runs only after AxMSFlexGrid1, AxMSFlexGrid3 and AxMSFlexGrid4 have been filled.
            Yesildefterkalemleri()
            ' Disabling the button blocks a second load, which would append the title again and
            ' re-read every file into the grids.
            Elektrikyesildefter.Enabled = False
            Elektrikyesildefter.BackColor = Color.LightGray
            Toolkaydet.Enabled = False
            .Visible = True
            ' Topunun(12) holds the stored top row. A value of 0 or less falls back to the first
            ' data row.
            If Topunun(12) > 0 Then
                .TopRow = Topunun(12)
            Else
                .TopRow = 1
            End If
        End With
    End Sub
End Class
