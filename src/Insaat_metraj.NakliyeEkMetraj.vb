' Three button handlers turn the shared AxMSFlexGrid1 into a different worksheet view.
' NakliyeHes_Click builds a repeating 15-row template and loads saved values into helper grids.
' Ekmetraj1_Click and Ekmetraj2_Click each build a 13-column table and fill it from their own .met
' file. Every handler first calls Sonkaydet, honours the geridonus flag, runs the network check in
' KULLANICI mode, resets the undo/redo buffers and re-lays out the form. Saved files are read from
' a per-job folder built from galrotiadosyayolu, DosyaAdlari and isinadi, and the scroll position
' is restored from a per-sheet slot in Topunun.
Imports MSFlexGridLib.MergeCellsSettings
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the 15-row-block sheet. AxMSFlexGrid2 and AxMSFlexGrid4 serve as helper grids:
    ''' AxMSFlexGrid2 is filled twice, so when the handler ends it holds the sayikelime1 (purins)
    ''' data, not the nakliyehesap data.
    ''' </summary>
    Private Sub NakliyeHes_Click(sender As Object, e As EventArgs) Handles NakliyeHes.Click
        Sonkaydet()
        Dim j As Integer
        ' geridonus is read only after Sonkaydet returns. It is cleared here so that it cancels
        ' just this one click.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        ' Unlike the Ekmetraj handlers, this sheet will not open while kesifguncel is set. Only
        ' the Metrajicmali button is tinted Aqua, and the grid and layout are left untouched.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        ' In KULLANICI mode, Ag_baglanti.Agbag must leave bagyokdevam True; otherwise the handler
        ' stops before any layout or grid change.
        If bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' ReDim without Preserve discards all undo history, leaving each buffer with two empty
        ' slots (indices 0 and 1). Both counters at -1 mean there is nothing to undo or redo on
        ' the new sheet.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1
        ' From here on, every runtime error is ignored and execution moves to the next statement.
        ' A bad index or a failed file read therefore leaves the grids partly filled instead of
        ' raising an error.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        TextBox1.Text = TextBox1.Text & " /Nakliye Hesapları"
        Text1_yazibuyuk(TextBox1, True)
        ' Data rows 1 to 2250 form 150 blocks of 15 rows each. Row 0 is the fixed row and is later
        ' shrunk to 10 twips.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 5
            .Rows = 2251
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .MergeCells = 2
            .GridLines = 1
            .GridLinesFixed = 1
            .RowHeightMin = 600
            ' Sets a base height on every data row. The template loop below then overrides the
            ' heights at block offsets 1, 3, 8, 9 and 14.
            For kze = 1 To .Rows - 1
                .RowHeight(kze) = 480
            Next
            ' Next adds 1 and the kze = kze + 14 at the bottom adds 14, so kze steps 1, 16, 31 …
            ' 2236. The last block covers rows 2236–2250, which is exactly the last row. j numbers
            ' the blocks 1 to 150. If .Rows is not of the form 15n+1, the offsets run past the
            ' final row.
            For kze = 1 To .Rows - 1
                j = j + 1
                .TextMatrix(kze, 1) = "NAK.ANALİZİ- " & j
                ' The same text is written to columns 2 to 4 so that, once MergeRow is set on
                ' offset 0 below, the equal cells merge into one span.
                .TextMatrix(kze, 2) = "İNŞAAT KALEMLERİ YAKLAŞIK MALİYET NAKLİYE ANALİZİ                             "
                .TextMatrix(kze, 3) = "İNŞAAT KALEMLERİ YAKLAŞIK MALİYET NAKLİYE ANALİZİ                             "
                .TextMatrix(kze, 4) = "İNŞAAT KALEMLERİ YAKLAŞIK MALİYET NAKLİYE ANALİZİ                             "
                ' Column 0 is later shrunk to 10 twips, but it still receives a marker per row:
                ' "m" on offsets 1–2, "ma" on 4–7 and "mam" on 8.
                .TextMatrix(kze + 1, 0) = "m"
                .TextMatrix(kze + 1, 1) = "Malzeme Adı:"
                .TextMatrix(kze + 1, 3) = "Ölçü birimi:"
                .RowHeight(kze + 1) = 800
                .TextMatrix(kze + 2, 0) = "m"
                .TextMatrix(kze + 2, 1) = "Rayiçno:"
                .TextMatrix(kze + 2, 3) = "Malzeme Miktarı:"
                .TextMatrix(kze + 3, 1) = " "
                .TextMatrix(kze + 3, 2) = " "
                .TextMatrix(kze + 3, 3) = " "
                .TextMatrix(kze + 3, 4) = " "
                .RowHeight(kze + 3) = 400
                .TextMatrix(kze + 4, 0) = "ma"
                .TextMatrix(kze + 4, 1) = "G= M. Yoğunluk:"
                .TextMatrix(kze + 4, 3) = "Nerden taşınacağı:"
                ' CellBackColor applies to the current cell, so .Col and .Row are set first.
                ' Column 4 of offsets 4 to 6 and column 2 of offset 8 are tinted AntiqueWhite.
                .Col = 4 : .Row = kze + 4
                .CellBackColor = Color.AntiqueWhite
                .TextMatrix(kze + 5, 0) = "ma"
                .TextMatrix(kze + 5, 1) = "M= Mesafe(metre):"
                .TextMatrix(kze + 5, 3) = "Pls.boru-kaneletmi:"
                .Col = 4 : .Row = kze + 5
                .CellBackColor = Color.AntiqueWhite
                .TextMatrix(kze + 6, 0) = "ma"
                .TextMatrix(kze + 6, 1) = "K= Katsayısı:"
                .TextMatrix(kze + 6, 3) = "Kazı malzemesimi:"
                .Col = 4 : .Row = kze + 6
                .CellBackColor = Color.AntiqueWhite
                .TextMatrix(kze + 7, 0) = "ma"
                .TextMatrix(kze + 7, 1) = "A= Zorluk katsayısı:"
                .TextMatrix(kze + 7, 3) = "F= Formül:"
                .TextMatrix(kze + 8, 0) = "mam"
                .TextMatrix(kze + 8, 1) = "Yük.+ Boş.+ İstif:"
                .RowHeight(kze + 8) = 700
                .Col = 2 : .Row = kze + 8
                .CellBackColor = Color.AntiqueWhite
                .TextMatrix(kze + 9, 1) = " "
                .TextMatrix(kze + 9, 2) = " "
                .TextMatrix(kze + 9, 3) = " "
                .TextMatrix(kze + 9, 4) = " "
                .RowHeight(kze + 9) = 400
                ' The Byte loop writes only columns 1 to 3. Column 4 of offsets 10 to 13 stays
                ' empty, so it does not merge with the repeated text.
                For s As Byte = 1 To 3
                    .TextMatrix(kze + 10, s) = "Birim Formül Sonucu + Yükleme Boşaltma İstif =   "
                    .TextMatrix(kze + 11, s) = "Birim Sonuç x Malzeme Miktarı =   "
                    .TextMatrix(kze + 12, s) = "% 25 Müteahhit Karı ve Genel Giderler =   "
                    .TextMatrix(kze + 13, s) = "GENEL TOPLAM =   "
                Next
                .TextMatrix(kze + 14, 1) = " "
                .TextMatrix(kze + 14, 2) = " "
                .TextMatrix(kze + 14, 3) = " "
                .TextMatrix(kze + 14, 4) = " "
                .RowHeight(kze + 14) = 600
                kze = kze + 14
            Next
            ' Row 0 and column 0 are kept but shrunk to 10 twips. Alignment 7 centres column 1
            ' vertically and right-aligns it; alignment 4 centres the other columns.
            .RowHeight(0) = 10
            .ColWidth(0) = 10
            .ColWidth(1) = 2200 : .ColAlignment(1) = 7
            .ColWidth(2) = 4200 : .ColAlignment(2) = 4
            .ColWidth(3) = 2100 : .ColAlignment(3) = 4
            .ColWidth(4) = 2600 : .ColAlignment(4) = 4

            ' Uses the same 15-row stride as the template loop. With MergeCells = 2, only equal
            ' neighbouring cells in a flagged row merge, which is why offsets 0, 3, 9 and 14 hold
            ' identical or single-space text.
            For kze = 1 To .Rows - 1
                .MergeRow(kze) = True
                .MergeRow(kze + 3) = True
                .MergeRow(kze + 9) = True
                .MergeRow(kze + 10) = True
                .MergeRow(kze + 11) = True
                .MergeRow(kze + 12) = True
                .MergeRow(kze + 13) = True
                .MergeRow(kze + 14) = True
                kze = kze + 14
            Next
            Dim sayikelime As String = "", sayikelime1 As String = "", sayikelime2 As String = "", sayikelime3 As String = ""
            ' When Mukayeseli is visible, each "muk" file is used only if Dir finds it; otherwise
            ' the base name is used. When Mukayeseli is hidden, the base names are always used.
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "nakliyehesapmuk.met") <> "" Then
                    sayikelime = "nakliyehesapmuk.met"
                Else
                    sayikelime = "nakliyehesap.met"
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsmuk.met") <> "" Then
                    sayikelime1 = "purinsmuk.met"
                Else
                    sayikelime1 = "purins.met"
                End If
            Else
                sayikelime = "nakliyehesap.met"
                sayikelime1 = "purins.met"
            End If
            With AxMSFlexGrid2
                .Clear()
                .Rows = 2251
                .Cols = 5
                ' Only the last value read survives, because sayikelime3 is overwritten on every
                ' Input. .Clip then spreads that string over the selection from row 1, column 1,
                ' with tabs separating columns and carriage returns separating rows.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sayikelime) <> "" Then
                    FileOpen(135, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sayikelime, OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(135)
                        Input(135, sayikelime3)
                    Loop
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = sayikelime3
                    FileClose(135)
                End If
            End With

            ' analizins.met is pasted into columns 1 to 7 of AxMSFlexGrid4. The combo list below
            ' is built from that content.
            With AxMSFlexGrid4
                .Clear()
                .Rows = 1000
                .Cols = 8
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "analizins.met") <> "" Then
                    FileOpen(136, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "analizins.met", OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(136)
                        Input(136, sayikelime2)
                    Loop
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = sayikelime2
                    FileClose(136)
                End If
            End With
            ComboBox10.Items.Clear()
            ' Rows with an empty column 2 are skipped, and so are rows whose column 4 is "sa" or
            ' "saat" in any letter case. The GoTo only jumps to Next. Each remaining row becomes
            ' one entry, e.g. a row with A, B, m3 and 12 in columns 2, 3, 4 and 6 gives "A - B -
            ' m3 - 12".
            For satir As Integer = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.TextMatrix(satir, 2)) <> "" Then
                    If String.Compare(Trim(AxMSFlexGrid4.TextMatrix(satir, 4)), "sa", StringComparison.CurrentCultureIgnoreCase) = 0 Or String.Compare(Trim(AxMSFlexGrid4.TextMatrix(satir, 4)), "saat", StringComparison.CurrentCultureIgnoreCase) = 0 Then
                        GoTo atlaa
                    Else
                        ComboBox10.Items.Add(AxMSFlexGrid4.TextMatrix(satir, 2) & " - " & AxMSFlexGrid4.TextMatrix(satir, 3) & " - " & AxMSFlexGrid4.TextMatrix(satir, 4) & " - " & AxMSFlexGrid4.TextMatrix(satir, 6))
                    End If
                End If
atlaa:
            Next

            ' This is still inside the outer With, so it scrolls AxMSFlexGrid1 to the value saved
            ' in Topunun(16). A value of zero or less falls back to row 1.
            If Topunun(16) > 0 Then
                .TopRow = Topunun(16)
            Else
                .TopRow = 1
            End If
            ' These are called while AxMSFlexGrid2 holds the nakliyehesap data and AxMSFlexGrid4
            ' holds the analizins data. AxMSFlexGrid2 is cleared and refilled right after, so any
            ' use of its earlier content must stay before this point.
            Nakliyehaktar()
            Nakliyehesap()
            AxMSFlexGrid1.Visible = True
            sayikelime2 = ""

            ' The grid is resized to 525 x 9 and refilled from sayikelime1, starting at column 0
            ' instead of 1. The text is passed through Sayi_Yazi before it is pasted.
            With AxMSFlexGrid2
                .Clear()
                .Rows = 525
                .Cols = 9

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sayikelime1) <> "" Then
                    FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sayikelime1, OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(4)
                        Input(4, sayikelime2)
                    Loop
                    .Col = 0
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = Sayi_Yazi(sayikelime2)
                    FileClose(4)
                End If
            End With
        End With
        ' The active sheet's button is disabled and greyed out. Undo, redo and Toolpozekle are
        ' enabled for this sheet.
        NakliyeHes.Enabled = False
        NakliyeHes.BackColor = Color.LightGray
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True
    End Sub
    ''' <summary>
    ''' Uses the same preamble as NakliyeHes_Click but without the kesifguncel check. It builds a
    ''' 13-column table with 4299 data rows and fills it from ek1ins.met or its "muk" variant.
    ''' </summary>
    Private Sub Ekmetraj1_Click(sender As Object, e As EventArgs) Handles Ekmetraj1.Click

        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        TextBox1.Text = TextBox1.Text & " /inşaat ek metraj 1 cetveli"
        Text1_yazibuyuk(TextBox1, False)
        ' Columns 1 to 12 get headings. Column 0 is shrunk to 10 twips, and Fixed_yazibuyuk is
        ' applied to row 0.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 13
            .Rows = 4300
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1 : .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "AD."
            .TextMatrix(0, 5) = "BEN"
            .TextMatrix(0, 6) = "EN"
            .TextMatrix(0, 7) = "BOY"
            .TextMatrix(0, 8) = "YÜK"
            .TextMatrix(0, 9) = "MİNHA"
            .TextMatrix(0, 10) = "TUTAR"
            .TextMatrix(0, 11) = "TOPLAM"
            .TextMatrix(0, 12) = "SATIR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .RowHeight(0) = 350
            .ColWidth(0) = 10
            .ColWidth(1) = 400 : .ColAlignment(1) = 4
            .ColWidth(2) = 1000 : .ColAlignment(2) = 4
            .ColWidth(3) = 3000 : .ColAlignment(3) = 1
            .ColWidth(4) = 500 : .ColAlignment(4) = 4
            .ColWidth(5) = 500 : .ColAlignment(5) = 4
            .ColWidth(6) = 860 : .ColAlignment(6) = 4
            .ColWidth(7) = 860 : .ColAlignment(7) = 4
            .ColWidth(8) = 860 : .ColAlignment(8) = 4
            .ColWidth(9) = 1013 : .ColAlignment(9) = 4
            .ColWidth(10) = 1013 : .ColAlignment(10) = 4
            .ColWidth(11) = 1100 : .ColAlignment(11) = 4
            .ColWidth(12) = 700 : .ColAlignment(12) = 4
            Dim sayikelime As String = ""
            Dim sayikelime1 As String
            ' The "muk" file is chosen only when Mukayeseli is visible and the file exists.
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1insmuk.met") <> "" Then
                    sayikelime1 = "ek1insmuk.met"
                Else
                    sayikelime1 = "ek1ins.met"
                End If
            Else
                sayikelime1 = "ek1ins.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sayikelime1) <> "" Then
                ' Err is cleared first so that the check after FileOpen reflects only that call.
                ' Under On Error Resume Next, a failed open would otherwise pass silently. On
                ' failure the handler stops, leaving the grid with headings only and Ekmetraj1
                ' still enabled.
                Err.Clear()
                FileOpen(69, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sayikelime1, OpenMode.Input, OpenAccess.Read)
                If Err.Number <> 0 Then
                    MsgBox("Kayıtlı dosya açılamadı: " & sayikelime1, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If
                Do While Not EOF(69)
                    Input(69, sayikelime)
                Loop
                ' ColSel = Cols - 2 limits the paste to columns 1 to 11, so column 12 is not
                ' filled from the file. Saydirmetraj then runs on the loaded grid.
                .Row = 1
                .Col = 1
                .RowSel = .Rows - 1
                .ColSel = .Cols - 2
                .Clip = sayikelime
                FileClose(69)
            End If
            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
            AxMSFlexGrid1.Visible = True
            ' Restores the scroll row kept for this sheet in Topunun(8); zero or less means row 1.
            If Topunun(8) > 0 Then
                .TopRow = Topunun(8)
            Else
                .TopRow = 1
            End If
        End With

        Ekmetraj1.Enabled = False
        Ekmetraj1.BackColor = Color.LightGray
        ' Page navigation tools are disabled on this sheet. AxMSFlexGrid2 is emptied and resized
        ' to 9 x 4300, which drops whatever the previous sheet left in it.
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 9
        AxMSFlexGrid2.Rows = 4300

    End Sub
    ''' <summary>
    ''' Follows the same steps as Ekmetraj1_Click. Only the file names (ek2ins.met, ek2insmuk.met),
    ''' file number 72, the title suffix and the scroll slot Topunun(9) differ, so a change to one
    ''' handler usually needs the same change here.
    ''' </summary>
    Private Sub Ekmetraj2_Click(sender As Object, e As EventArgs) Handles Ekmetraj2.Click

        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1
        On Error Resume Next

        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        TextBox1.Text = TextBox1.Text & " /inşaat ek metraj 2 cetveli"
        Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1
            .Clear()
            .Cols = 13
            .Rows = 4300
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1 : .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "AD."
            .TextMatrix(0, 5) = "BEN"
            .TextMatrix(0, 6) = "EN"
            .TextMatrix(0, 7) = "BOY"
            .TextMatrix(0, 8) = "YÜK"
            .TextMatrix(0, 9) = "MİNHA"
            .TextMatrix(0, 10) = "TUTAR"
            .TextMatrix(0, 11) = "TOPLAM"
            .TextMatrix(0, 12) = "SATIR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .RowHeight(0) = 350
            .ColWidth(0) = 10
            .ColWidth(1) = 400 : .ColAlignment(1) = 4
            .ColWidth(2) = 1000 : .ColAlignment(2) = 4
            .ColWidth(3) = 3000 : .ColAlignment(3) = 1
            .ColWidth(4) = 500 : .ColAlignment(4) = 4
            .ColWidth(5) = 500 : .ColAlignment(5) = 4
            .ColWidth(6) = 860 : .ColAlignment(6) = 4
            .ColWidth(7) = 860 : .ColAlignment(7) = 4
            .ColWidth(8) = 860 : .ColAlignment(8) = 4
            .ColWidth(9) = 1013 : .ColAlignment(9) = 4
            .ColWidth(10) = 1013 : .ColAlignment(10) = 4
            .ColWidth(11) = 1100 : .ColAlignment(11) = 4
            .ColWidth(12) = 700 : .ColAlignment(12) = 4

            Dim sayikelime As String = ""
            Dim sayikelime1 As String

            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek2insmuk.met") <> "" Then
                    sayikelime1 = "ek2insmuk.met"
                Else
                    sayikelime1 = "ek2ins.met"
                End If
            Else
                sayikelime1 = "ek2ins.met"
            End If

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sayikelime1) <> "" Then
                ' Same open-failure handling as the first ek sheet: the message names the file,
                ' and Saydirmetraj is never reached.
                Err.Clear()
                FileOpen(72, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sayikelime1, OpenMode.Input, OpenAccess.Read)
                If Err.Number <> 0 Then
                    MsgBox("Kayıtlı dosya açılamadı: " & sayikelime1, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If
                Do While Not EOF(72)
                    Input(72, sayikelime)
                Loop
                .Row = 1
                .Col = 1
                .RowSel = .Rows - 1
                .ColSel = .Cols - 2
                .Clip = sayikelime
                FileClose(72)
            End If
            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
            AxMSFlexGrid1.Visible = True

            ' Slot 9 belongs to this sheet, alongside slot 8 for Ekmetraj1 and slot 16 for
            ' NakliyeHes.
            If Topunun(9) > 0 Then
                .TopRow = Topunun(9)
            Else
                .TopRow = 1
            End If

        End With

        Ekmetraj2.Enabled = False
        Ekmetraj2.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False

        ' AxMSFlexGrid2 is reset to an empty 9 x 4300 grid, so no helper data from the previous
        ' sheet remains.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 9
        AxMSFlexGrid2.Rows = 4300

    End Sub

End Class
