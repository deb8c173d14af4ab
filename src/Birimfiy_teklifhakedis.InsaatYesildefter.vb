' Loads the construction quantity records of the payment chosen in comboBox1 into AxMSFlexGrid1,
' loads the previous payment's records into AxMSFlexGrid3, fills AxMSFlexGrid4 from a unit file,
' and then calls Yesildefterkalemleri. The Insaatyesildefter click handler lays out the grid, then
' picks the unit file and the contract amount from the comparison state. For each payment it reads
' three saved random-access files, from the ksteklifhakins, ksteklifhakinsfr and ksteklifhakinsdm
' families, in that order. Current-payment sections are stacked in AxMSFlexGrid1, each starting
' below the last non-blank row, while previous-payment sections go to fixed bands of AxMSFlexGrid3
' at offsets 0, 525 and 1050. Every section shares the counters kze and yaz1, so each one resets
' them before it reads.
Partial Public Class Birimfiy_teklifhakedis
    Inherits Form

    Private Sub Insaatyesildefter_Click(sender As Object, e As EventArgs) Handles Insaatyesildefter.Click
        Sonkaydet()
        Dugme_Kullan()
        ' When bilgisayar_sec is "KULLANICI", Agbag runs first, and the load is abandoned if
        ' bagyokdevam is left False.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' From here on, any runtime error is skipped and the next line runs, so an out-of-range
        ' cell write does not stop the load. Past this payment's item file, a saved file that
        ' can't be opened or read is reported and ends the load.
        On Error Resume Next
        ' The form is widened to 1060 and the side panels are moved right so they clear the
        ' 765-wide grid placed below.
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        Dim ilksozb As Double
        ' Of the eight columns, column 0 is a 10-wide stub; the file reads below write only
        ' columns 1, 2, 3 and 7, and column 1 gets a running row number.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "İmalatın Toplam Miktarı")
            .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "Bir Önceki Hakediş Miktarı")
            .set_TextMatrix(0, 7, "Gerçekleşen Hakediş Miktarı")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            ' Data rows get 500 twips at font size 10 or less and 600 above it; the header row is
            ' set back to 500 either way.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 500)
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 600)
                Next
            End If
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            ' Alignment 4 centres text both ways; column 3 uses 1, which is left-aligned and
            ' vertically centred.
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1400)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3950)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 1560)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 650)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1550)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1560)
            .set_ColAlignment(7, 4)
        End With
        Dim pozno, purno, purinsad, miktar, purinsbir As String
        Dim yaz1 As Integer
        pozno = ""
        purno = ""
        purinsad = ""
        miktar = ""
        purinsbir = ""
        kze = 0
        ' Example: with comparison on, mukno 3 and comboBox1 "2", 3 > 2 picks purinsbir.met with
        ' birmiki False; with mukno 2 it picks purinsbirmuk.met with birmiki True. With mukno 0
        ' and a negative hakno, purinsbir stays empty and birmiki keeps its earlier value.
        If mukayeselimi = False Then
            purinsbir = "purinsbir.met"
            birmiki = False
        Else
            If mukno = 0 Then
                If hakno = 0 Then
                    purinsbir = "purinsbirmuk.met"
                    birmiki = True
                ElseIf hakno > 0 Then
                    purinsbir = "purinsbir.met"
                    birmiki = False
                End If
            Else
                If mukno > Val(comboBox1.Text) Then
                    purinsbir = "purinsbir.met"
                    birmiki = False
                Else
                    purinsbir = "purinsbirmuk.met"
                    birmiki = True
                End If
            End If
        End If
        ' birmiki selects the amount shown: ilksozbed goes with purinsbir.met and sonsozbed with
        ' the comparison file.
        If birmiki = False Then
            ilksozb = ilksozbed
        Else
            ilksozb = sonsozbed
        End If
        ' The text is appended to textBox1, not replaced. The amount uses the current culture's
        ' separators, so 1234567.5 shows as 1,234,567.5 under an English culture.
        textBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " inşaat hakediş metraj icmali(birim fiyat) /sözleşme bedeli:" _
      & ilksozb.ToString("###,###,##0.##")
        Text1_yazibuyuk(textBox1, True)
        ' AxMSFlexGrid3 holds the previous payment in three 525-row bands, one per file family,
        ' across its 1575 rows.
        AxMSFlexGrid3.Clear()
        AxMSFlexGrid3.Rows = 1575
        AxMSFlexGrid3.Cols = 5

        'ilksüre açılıyor satır sayısı tespit için
        Dim ks As String = "ksteklifhakins"
        ' The file name is the prefix plus the payment number, so "3" gives ksteklifhakins3.
        ks = ks & comboBox1.Text
        ' A missing file skips the section with no message and leaves those rows blank.
        If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ks) = "" Then
            Err.Clear()
            FileOpen(55, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" _
                     & isinadi & "\" & ks, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            ' If the open fails, the loop is skipped but FileClose still runs. The loop itself
            ' does not test Err.
            If Err.Number = 0 Then
            ' Each grid row takes four 1500-byte records in the order pozno, purno, purinsad,
            ' miktar, so row n reads records 4n-3 to 4n; row 3 reads records 9 to 12.
            Do Until EOF(55)
                yaz1 = yaz1 + 1
                kze += 1
                FileGet(55, pozno, kze)
                ' Column 1 shows the counter yaz1 rather than pozno.
                AxMSFlexGrid1.set_TextMatrix(yaz1, 1, yaz1)
                kze += 1
                FileGet(55, purno, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 2, purno)
                kze += 1
                FileGet(55, purinsad, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 3, purinsad)
                kze += 1
                FileGet(55, miktar, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 7, miktar)
            Loop
            End If
            FileClose(55)
        End If
        pozno = ""
        purno = ""
        purinsad = ""
        miktar = ""
        kze = 0
        yaz1 = 0
        ks = "ksteklifhakins"
        ' The previous payment is Val(comboBox1.Text) - 1, so "3" opens ksteklifhakins2 and "1"
        ' opens ksteklifhakins0.
        ks = ks & (Val(comboBox1.Text) - 1).ToString
        If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ks) = "" Then
            Err.Clear()
            FileOpen(55, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" _
                     & isinadi & "\" & ks, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            ' Here any read or write error ends the loop, and the line after the loop reports it
            ' and leaves.
            Do Until Err.Number <> 0 OrElse EOF(55)
                yaz1 = yaz1 + 1
                kze += 1
                FileGet(55, pozno, kze)
                ' AxMSFlexGrid3 keeps all four values, pozno included, in columns 1 to 4.
                AxMSFlexGrid3.set_TextMatrix(yaz1, 1, pozno)
                kze += 1
                FileGet(55, purno, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 2, purno)
                kze += 1
                FileGet(55, purinsad, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 3, purinsad)
                kze += 1
                FileGet(55, miktar, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 4, miktar)
            Loop
            If Err.Number <> 0 Then FileClose(55) : MsgBox("Kayıtlı dosya okunamadı: " & ks, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            FileClose(55)
        End If
        ' The scan runs up from the bottom row and stops at the first row with any non-blank cell
        ' in columns 1 to 7; the GoTo leaves both loops with yz1 on that row. If every row is
        ' blank, yz1 ends at 0.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For yaz2 As Byte = 1 To (AxMSFlexGrid1.Cols - 1)
                If Not Trim(AxMSFlexGrid1.get_TextMatrix(yz1, yaz2)) = "" Then GoTo isimtam
            Next
        Next
isimtam:
        pozno = ""
        purno = ""
        purinsad = ""
        miktar = ""
        kze = 0
        ' The fr section continues after the last filled row. If the first section filled rows 1
        ' to 40, fr rows start at 41 and column 1 numbers them 41, 42 and so on.
        yaz1 = yz1

        ks = "ksteklifhakinsfr"
        ks = ks & comboBox1.Text
        If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ks) = "" Then
            Err.Clear()
            FileOpen(57, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" _
                     & isinadi & "\" & ks, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            Do Until Err.Number <> 0 OrElse EOF(57)
                yaz1 = yaz1 + 1
                kze += 1
                FileGet(57, pozno, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 1, yaz1)
                kze += 1
                FileGet(57, purno, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 2, purno)
                kze += 1
                FileGet(57, purinsad, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 3, purinsad)
                kze += 1
                FileGet(57, miktar, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 7, miktar)
            Loop
            If Err.Number <> 0 Then FileClose(57) : MsgBox("Kayıtlı dosya okunamadı: " & ks, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            FileClose(57)
        End If

        pozno = ""
        purno = ""
        purinsad = ""
        miktar = ""
        kze = 0
        ' The previous payment's fr band starts at AxMSFlexGrid3 row 526, after the 525 rows kept
        ' for the first band.
        yaz1 = 525
        ks = "ksteklifhakinsfr"
        ks = ks & (Val(comboBox1.Text) - 1).ToString
        If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ks) = "" Then
            Err.Clear()
            FileOpen(57, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" _
                     & isinadi & "\" & ks, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            Do Until Err.Number <> 0 OrElse EOF(57)
                yaz1 = yaz1 + 1
                kze += 1
                FileGet(57, pozno, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 1, pozno)
                kze += 1
                FileGet(57, purno, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 2, purno)
                kze += 1
                FileGet(57, purinsad, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 3, purinsad)
                kze += 1
                FileGet(57, miktar, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 4, miktar)
            Loop
            If Err.Number <> 0 Then FileClose(57) : MsgBox("Kayıtlı dosya okunamadı: " & ks, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            FileClose(57)
        End If
        ' Scanning again places the dm section after the fr rows, or after the first section when
        ' fr added nothing.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For yaz2 As Byte = 1 To (AxMSFlexGrid1.Cols - 1)
                If Not Trim(AxMSFlexGrid1.get_TextMatrix(yz1, yaz2)) = "" Then GoTo dmisimtam
            Next
        Next
dmisimtam:
        pozno = ""
        purno = ""
        purinsad = ""
        miktar = ""
        kze = 0
        ' ikinci dm açılıyor satır sayısı tespit için (daha sonra eklendiğinden birden sonra oluyor)
        yaz1 = yz1

        ks = "ksteklifhakinsdm"
        ks = ks & comboBox1.Text
        If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ks) = "" Then
            Err.Clear()
            FileOpen(58, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" _
                     & isinadi & "\" & ks, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            Do Until Err.Number <> 0 OrElse EOF(58)
                yaz1 = yaz1 + 1
                kze += 1
                FileGet(58, pozno, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 1, yaz1)
                kze += 1
                FileGet(58, purno, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 2, purno)
                kze += 1
                FileGet(58, purinsad, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 3, purinsad)
                kze += 1
                FileGet(58, miktar, kze)
                AxMSFlexGrid1.set_TextMatrix(yaz1, 7, miktar)
            Loop
            If Err.Number <> 0 Then FileClose(58) : MsgBox("Kayıtlı dosya okunamadı: " & ks, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            FileClose(58)
        End If

        pozno = ""
        purno = ""
        purinsad = ""
        miktar = ""
        kze = 0
        ' The dm band starts at row 1051 and can reach row 1574, the last row of AxMSFlexGrid3.
        yaz1 = 1050
        ks = "ksteklifhakinsdm"
        ks = ks & (Val(comboBox1.Text) - 1).ToString
        If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ks) = "" Then
            Err.Clear()
            FileOpen(58, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" _
                     & isinadi & "\" & ks, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            Do Until Err.Number <> 0 OrElse EOF(58)
                yaz1 = yaz1 + 1
                kze += 1
                FileGet(58, pozno, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 1, pozno)
                kze += 1
                FileGet(58, purno, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 2, purno)
                kze += 1
                FileGet(58, purinsad, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 3, purinsad)
                kze += 1
                FileGet(58, miktar, kze)
                AxMSFlexGrid3.set_TextMatrix(yaz1, 4, miktar)
            Loop
            If Err.Number <> 0 Then FileClose(58) : MsgBox("Kayıtlı dosya okunamadı: " & ks, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            FileClose(58)
        End If
        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 9
        pozno = ""
        ' The unit file chosen earlier is read as sequential text, unlike the random-access files
        ' above.
        If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purinsbir) = "" Then
            Err.Clear()
            FileOpen(111, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purinsbir, OpenMode.Input, OpenAccess.Read)
            ' Each Input overwrites pozno, so only the last field read is left when the loop ends.
            Do Until Err.Number <> 0 OrElse EOF(111)
                Input(111, pozno)
            Loop
            If Err.Number <> 0 Then FileClose(111) : MsgBox("Kayıtlı dosya okunamadı: " & purinsbir, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            ' Selecting rows 1 to 524 and columns 1 to 8 before setting Clip makes the pasted text
            ' fill that block from cell (1,1), with tabs splitting columns and carriage returns
            ' splitting rows.
            AxMSFlexGrid4.Col = 1
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid4.Clip = Sayi_Yazi(pozno)
            FileClose(111)
        End If
        ' Yesildefterkalemleri runs only after all three grids are filled; any early Exit Sub
        ' above skips it.
        Yesildefterkalemleri()

        ' A positive Topunun(2) becomes the grid's first visible row; otherwise the view starts at
        ' row 1.
        If Topunun(2) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(2)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        ' The button and Toolkaydet are disabled only after a full load; an early exit leaves them
        ' unchanged.
        Insaatyesildefter.Enabled = False
        Insaatyesildefter.BackColor = Color.LightGray
        Toolkaydet.Enabled = False
        AxMSFlexGrid1.Visible = True
    End Sub

End Class
