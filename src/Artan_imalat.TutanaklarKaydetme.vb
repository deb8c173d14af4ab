' Lays out and saves the form's tutanak views on AxMSFlexGrid1. Each view handler first lets
' Sonkaydet save whichever view is active, then empties the undo and redo buffers and rebuilds the
' grid as a repeated page template. It then loads a saved .met file into the grid through the Clip
' property, restores the scroll row and disables its own button. That disabled button is the
' shared marker of the active view: Sonkaydet checks the buttons in a fixed order and calls the
' matching Kaydet_ routine, which writes the grid range back with Write as one string. Three other
' handlers save and then hand over to the Yazi_editoru form.
Imports MSFlexGridLib
Imports System.Data.SqlClient
Imports AxMSFlexGridLib
Imports System.Data.OleDb
Imports System.Security.AccessControl

Partial Public Class Artan_imalat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the price tutanak (analysis) view as 80 page blocks of 28 rows, each with an item
    ''' table, a profit row, a total row and three full-width text rows, then fills it from
    ''' fiyattutanagi.met.
    ''' </summary>
    Private Sub Fiyat_tutanagi_Click(sender As Object, e As EventArgs) Handles Fiyat_tutanagi.Click
        ' Sonkaydet has to run before Dugme_Kullan and before the grid is cleared, because it
        ' finds the active view by its disabled button and saves the grid that is still on screen.
        Sonkaydet()
        Dugme_Kullan()
        ' For the "KULLANICI" setting, Agbag sets bagyokdevam; when it is False the handler
        ' returns and the current view stays as it is.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' The undo and redo history belongs to the previous view's cells, so both buffers are
        ' emptied and their counters set to -1.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on any runtime error is skipped and the next statement runs, so a missing or
        ' malformed file leaves a partly filled grid instead of stopping the handler.
        On Error Resume Next
        textBox1.Text += " /fiyat tutanağı (analiz)"
        Text1_yazibuyuk(textBox1, True)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            ' 2240 rows hold exactly 80 blocks of 28: the last block starts at row 2213, and its
            ' row satir+26 is 2239, the final row.
            .Rows = 2240
            .FixedRows = 1
            .FixedCols = 1
            .Height = Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .MergeCells = MergeCellsSettings.flexMergeRestrictRows
            .GridLines = GridLineSettings.flexGridFlat
            .GridLinesFixed = GridLineSettings.flexGridFlat
            ' Each block starts at satir. Row satir is the title and satir+1 the column headings.
            ' Rows satir+2 to satir+21 hold items, satir+22 the profit and overhead line and
            ' satir+23 the total. Rows satir+24 to satir+26 hold reasons, definition and
            ' approvers, and satir+27 (the next block's satir-1) is a thin spacer.
            For satir = 1 To .Rows - 1 Step 28
                .TextMatrix(satir + 1, 1) = "SN"
                .TextMatrix(satir + 1, 2) = "RAYİÇ NO"
                .TextMatrix(satir + 1, 3) = "                      İMALATIN ADI"
                .TextMatrix(satir + 1, 4) = "BİRİM"
                .TextMatrix(satir + 1, 5) = "MİKTAR"
                .TextMatrix(satir + 1, 6) = "BİRİM FİYAT"
                .TextMatrix(satir + 1, 7) = "TUTARI"
                .TextMatrix(satir + 22, 3) = "müteahhit karı ve genel giderler"
                .TextMatrix(satir + 22, 4) = "%"
                .TextMatrix(satir + 22, 6) = "= "
                .TextMatrix(satir + 23, 3) = "TOPLAM "
                .TextMatrix(satir + 23, 6) = "="
                Fixed_yazibuyuk(AxMSFlexGrid1, satir + 1)
                Dim sutun As Byte = 1
                ' The same text goes into columns 1 to 7 so that, with merging on for the row, the
                ' cells join into one wide cell; column 0 gets the "m" marker.
                Do
                    .TextMatrix(satir, sutun) = "Analiz No ve Adı"
                    .TextMatrix(satir, 0) = "m"
                    .TextMatrix(satir + 24, sutun) = "Gerekçesi"
                    .TextMatrix(satir + 24, 0) = "m"
                    .TextMatrix(satir + 25, sutun) = "Tanımı"
                    .TextMatrix(satir + 25, 0) = "m"
                    .TextMatrix(satir + 26, sutun) = "Onaylayanlar"
                    .TextMatrix(satir + 26, 0) = "m"
                    sutun += 1
                Loop Until sutun = 8
            Next
            .RowHeightMin = 400
            For satir = 1 To .Rows - 1
                .RowHeight(satir) = 400
            Next
            ' Row 0 and column 0 are kept 10 twips wide, so the fixed row and column that hold the
            ' markers are barely visible.
            .RowHeight(0) = 10
            .ColWidth(0) = 10
            .ColWidth(1) = 500
            .ColAlignment(1) = 1
            .ColWidth(2) = 1410
            .ColAlignment(2) = 4
            .ColWidth(3) = 4200
            .ColAlignment(3) = 1
            .ColWidth(4) = 700
            .ColAlignment(4) = 4
            .ColWidth(5) = 1400
            .ColAlignment(5) = 4
            .ColWidth(6) = 1400
            .ColAlignment(6) = 4
            .ColWidth(7) = 1500
            .ColAlignment(7) = 4
            ' For satir=1, satir-1 is fixed row 0; for later blocks it is the last row of the
            ' previous block, which becomes the thin separator.
            For satir = 1 To .Rows - 1 Step 28
                .RowHeight(satir - 1) = 10
                .RowHeight(satir) = 600
                .RowHeight(satir + 1) = 400
                .RowHeight(satir + 25) = 3200
                .RowHeight(satir + 26) = 1800
                .MergeRow(satir - 1) = True
                .MergeRow(satir) = True

                Dim sayac As Byte
                ' Item rows and the two total rows stay unmerged, so each column remains a
                ' separate cell even when neighbours hold equal values.
                For sayac = 1 To 23
                    .MergeRow(satir + sayac) = False
                Next
                .MergeRow(satir + 24) = True
                .MergeRow(satir + 25) = True
                .MergeRow(satir + 26) = True
            Next

            Dim imza As String = ""
            ' The saved text starts at cell (1,1) and runs to the last cell, the same range
            ' Kaydet_fiyattutanak writes, so rows and columns line up with the template.
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\fiyattutanagi.met") <> "" Then
                FileOpen(88, galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\fiyattutanagi.met", OpenMode.Input, OpenAccess.Read)
                ' The whole file is read as one text and the quotes and the comma that Write added
                ' around it are removed, and the quotes it doubled are made single again, so quotes
                ' inside cells stay part of the text.
                imza = InputString(88, CInt(LOF(88)))
                If imza.StartsWith("""") Then imza = imza.Substring(1)
                imza = imza.TrimEnd(ControlChars.Cr, ControlChars.Lf, ","c)
                If imza.EndsWith("""") Then imza = imza.Substring(0, imza.Length - 1)
                imza = imza.Replace("""""", """")
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                ' Assigning Clip spreads the text over the selection, with tabs between cells and
                ' carriage returns between rows; cells it does not reach keep the template text.
                .Clip = imza
                FileClose(88)
            End If
            ' Fiyattuthesap runs after loading, so it sees the saved values and not just the empty
            ' template.
            Fiyattuthesap()

            ' Topunun(1) is the scroll row that Sonkaydet stored when this view was last left; 0
            ' means none was stored.
            If Topunun(1) > 0 Then
                .TopRow = Topunun(1)
            Else
                .TopRow = 1
            End If

            ' Disabling this button marks the view as active, and Sonkaydet relies on that to
            ' choose Kaydet_fiyattutanak.
            Fiyat_tutanagi.Enabled = False
            Fiyat_tutanagi.BackColor = Color.LightGray
            .Visible = True
        End With
        ' AxMSFlexGrid2 is cleared and given the same row count as the main grid and one more
        ' column.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 2240
        AxMSFlexGrid2.Cols = 9
        Toolkaydet.Enabled = True
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        WordBelgesineDonMenu.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds the market price research tutanak as 20 blocks of 20 rows in a wider layout, filled
    ''' from arastirmatutanagi.met.
    ''' </summary>
    Private Sub Piyasafiyat_tutanagi_Click(sender As Object, e As EventArgs) Handles Piyasafiyat_tutanagi.Click
        Sonkaydet()
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        On Error Resume Next
        ' The form is widened and the panels, labels, tree and buttons are moved right to make
        ' room for the 1070-wide grid.
        Me.Width = 1306
        Panel2.Left = 1072
        Panel3.Left = 1072
        Panel4.Left = 1072
        Panel5.Left = 970
        Label2.Left = 1104
        Label4.Left = 1087
        TreeView1.Left = 537
        Calisma_Kitap.Left = 1135
        Ana_Sayfa.Left = 1135
        textBox1.Text += " /piyasa fiyat araştırma tutanağı"
        Text1_yazibuyuk(textBox1, True)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 7
            ' 400 rows hold exactly 20 blocks of 20: the last block starts at 381, and its row
            ' satir+18 is 399.
            .Rows = 400
            .FixedRows = 1
            .FixedCols = 1
            .Height = Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .MergeCells = MergeCellsSettings.flexMergeRestrictRows
            .GridLines = GridLineSettings.flexGridFlat
            .GridLinesFixed = GridLineSettings.flexGridFlat
            ' Rows satir to satir+2 are heading fields and satir+3 the offers title. Rows satir+4
            ' to satir+8 form the offers table, numbered 1 to 4. Rows satir+9 and satir+10 give
            ' the chosen firm's title and headings, and satir+11 to satir+14 its numbered rows.
            ' Rows satir+15 and satir+16 hold the legal text, satir+17 the officials title and
            ' satir+18 the signature area.
            For satir = 1 To .Rows - 1 Step 20
                ' The label goes into both column 1 and column 2 so that the merge joins them into
                ' one label cell.
                .TextMatrix(satir, 2) = "İdarenin Adı"
                .TextMatrix(satir + 1, 2) = "Yapılan İşin Adı"
                .TextMatrix(satir + 2, 2) = "Onay Tarih ve Nosu"
                .TextMatrix(satir, 1) = "İdarenin Adı"
                .TextMatrix(satir + 1, 1) = "Yapılan İşin Adı"
                .TextMatrix(satir + 2, 1) = "Onay Tarih ve Nosu"
                .TextMatrix(satir + 4, 2) = "                Mal/Hizmet/Yapım İşi"
                .TextMatrix(satir + 5, 1) = "1"
                .TextMatrix(satir + 6, 1) = "2"
                .TextMatrix(satir + 7, 1) = "3"
                .TextMatrix(satir + 8, 1) = "4"
            Next
            For satir = 1 To .Rows - 1 Step 20
                Dim sutun As Byte
                For sutun = 3 To 6
                    ' Columns 3 to 6 of the heading rows each get a single space; being equal in a
                    ' merged row, they join into one entry cell beside the label.
                    .TextMatrix(satir, sutun) = " "
                    .TextMatrix(satir + 1, sutun) = " "
                    .TextMatrix(satir + 2, sutun) = " "
                    ' Produces "1inci..." through "4inci..." in columns 3 to 6, since sutun - 2
                    ' runs from 1 to 4.
                    .TextMatrix(satir + 4, sutun) = sutun - 2 & "inci" & "............................"
                Next
            Next
            For satir = 1 To .Rows - 1 Step 20
                Dim sutun As Byte
                For sutun = 1 To 6
                    .TextMatrix(satir + 3, sutun) = "Kişi/Firmalar ve Fiyat Teklifleri"
                    .TextMatrix(satir + 9, sutun) = "Uygun Görülen Kişi/Firma"
                    ' satir-1 gets a space in every column, so the spacer row merges into one
                    ' strip; for satir=1 that row is fixed row 0.
                    .TextMatrix(satir - 1, sutun) = " "
                    ' The sentence is split over rows satir+15 and satir+16, each repeated in all
                    ' six columns so that each row merges into one line across the page.
                    .TextMatrix(satir + 15, sutun) = "4734 sayılı Kamu İhale Kanununun 22 Maddesi uyarınca doğrudan temin usulüyle yapılacak alımlara ilişkin yapılan piyasa araştırmasında firma veya kişilerce"
                    .TextMatrix(satir + 16, sutun) = "teklif edilen fiyatlar tarafımızca değerlendirilerek yukarıda adı ve adresleri belirtilen firma veya kişilerden alım yapılması uygun görülmüştür. ......./......./......."
                    .TextMatrix(satir + 17, sutun) = "Piyasa Fiyat Araştırması Görevlileri"
                    .TextMatrix(satir + 18, sutun) = " "
                Next
            Next
            For satir = 1 To .Rows - 1 Step 20
                .TextMatrix(satir + 10, 2) = "                Mal/Hizmet/Yapım İşi"
                .TextMatrix(satir + 10, 3) = "                     Adı"
                .TextMatrix(satir + 10, 4) = "                      Adresi"
                .TextMatrix(satir + 10, 5) = "                     Telefon"
                .TextMatrix(satir + 10, 6) = "               Teklif Ettiği Fiyat"
                .TextMatrix(satir + 11, 1) = "1"
                .TextMatrix(satir + 12, 1) = "2"
                .TextMatrix(satir + 13, 1) = "3"
                .TextMatrix(satir + 14, 1) = "4"
            Next

            ' Merged rows get a marker in column 0, "ma" for the three heading rows and "m" for
            ' the others. The table rows satir+4 to satir+8 and satir+11 to satir+14 stay
            ' unmerged, so each offer cell is separate.
            For satir = 1 To .Rows - 1 Step 20
                .MergeRow(satir - 1) = True
                .TextMatrix(satir - 1, 0) = "m"
                .MergeRow(satir) = True
                .TextMatrix(satir, 0) = "ma"
                .MergeRow(satir + 1) = True
                .TextMatrix(satir + 1, 0) = "ma"
                .MergeRow(satir + 2) = True
                .TextMatrix(satir + 2, 0) = "ma"
                .MergeRow(satir + 3) = True
                .TextMatrix(satir + 3, 0) = "m"
                Dim sayac As Byte
                For sayac = 4 To 8
                    .MergeRow(satir + sayac) = False
                Next
                .MergeRow(satir + 9) = True
                .TextMatrix(satir + 9, 0) = "m"
                .MergeRow(satir + 10) = True
                .TextMatrix(satir + 10, 0) = "m"
                For sayac = 11 To 14
                    .MergeRow(satir + sayac) = False
                Next
                .MergeRow(satir + 15) = True
                .TextMatrix(satir + 15, 0) = "m"
                .MergeRow(satir + 16) = True
                .TextMatrix(satir + 16, 0) = "m"
                .MergeRow(satir + 17) = True
                .TextMatrix(satir + 17, 0) = "m"
                .MergeRow(satir + 18) = True
                .TextMatrix(satir + 18, 0) = "m"
            Next


            .RowHeightMin = 470
            For satir = 1 To .Rows - 1
                .RowHeight(satir) = 470
            Next
            .ColWidth(0) = 10
            .ColWidth(1) = 600
            .ColAlignment(1) = 4

            ' After the uniform 470 height, the spacer row is made thin and row satir+18 is made
            ' tall enough for signatures.
            For satir = 1 To .Rows - 1 Step 20
                .RowHeight(satir - 1) = 20
                .RowHeight(satir + 18) = 2480
            Next
            .ColWidth(2) = 3500
            .ColAlignment(2) = 1
            .ColWidth(3) = 2900
            .ColAlignment(3) = 1
            .ColWidth(4) = 2900
            .ColAlignment(4) = 1
            .ColWidth(5) = 2900
            .ColAlignment(5) = 1
            .ColWidth(6) = 2900
            .ColAlignment(6) = 1
            Dim imza As String = ""
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\arastirmatutanagi.met") <> "" Then
                ' Clears any error skipped earlier, so the check inside the loop reacts only to
                ' errors from reading this file.
                Err.Clear()
                FileOpen(90, galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\arastirmatutanagi.met", OpenMode.Input, OpenAccess.Read)
                ' Each Input call reads one Write-delimited field into imza and replaces the
                ' previous value, so imza ends with the last field read; an error ends the loop
                ' with what was read so far.
                Do While Not EOF(90)
                    Input(90, imza)
                    If Err.Number <> 0 Then Exit Do
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = imza
                FileClose(90)
            End If
            ' Topunun(2) is the scroll row stored by Sonkaydet for this view; 0 falls back to the
            ' first row.
            If Topunun(2) > 0 Then
                .TopRow = Topunun(2)
            Else
                .TopRow = 1
            End If
            .Visible = True
            ' Disabling this button marks the view as the one Sonkaydet saves with
            ' Kaydet_piyasatutanak.
            Piyasafiyat_tutanagi.Enabled = False
            Piyasafiyat_tutanagi.BackColor = Color.LightGray
        End With
        AxMSFlexGrid2.Clear()
        ' AxMSFlexGrid2 is sized to match this view's 400 rows and 7 columns.
        AxMSFlexGrid2.Rows = 400
        AxMSFlexGrid2.Cols = 7
        Toolkaydet.Enabled = True
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        WordBelgesineDonMenu.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves the current view, locks the menus, toolbar and this button, minimizes the form and
    ''' opens Yazi_editoru with the caption "EK İMALAT OLURU".
    ''' </summary>
    Private Sub Ekimalat_oluru_Click(sender As Object, e As EventArgs) Handles Ekimalat_oluru.Click
        Sonkaydet()
        On Error Resume Next
        Dugme_Kullan()
        Ekimalat_oluru.Enabled = False
        Ekimalat_oluru.BackColor = Color.LightGray
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        ToolStrip1.Enabled = False
        BulMenu.Enabled = False
        WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()
        ' The caption is set before Ilk_acilis runs; the three editor handlers differ only in this
        ' caption and in the button they disable.
        Yazi_editoru.Text = "EK İMALAT OLURU"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub

    ''' <summary>
    ''' Follows the same sequence as Ekimalat_oluru_Click, with the caption "GEREKÇE RAPORU".
    ''' </summary>
    Private Sub Gerekce_Raporu_Click(sender As Object, e As EventArgs) Handles Gerekce_Raporu.Click
        Sonkaydet()
        On Error Resume Next
        Dugme_Kullan()
        Gerekce_Raporu.Enabled = False
        Gerekce_Raporu.BackColor = Color.LightGray
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        ToolStrip1.Enabled = False
        BulMenu.Enabled = False
        WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()
        Yazi_editoru.Text = "GEREKÇE RAPORU"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub

    ''' <summary>
    ''' Follows the same sequence again, with the caption "RAPOR".
    ''' </summary>
    Private Sub Yazieditor_Click(sender As Object, e As EventArgs) Handles Yazieditor.Click
        Sonkaydet()
        On Error Resume Next
        Dugme_Kullan()
        Yazieditor.Enabled = False
        Yazieditor.BackColor = Color.LightGray
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        ToolStrip1.Enabled = False
        BulMenu.Enabled = False
        WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()
        Yazi_editoru.Text = "RAPOR"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub

    ''' <summary>
    ''' Saves the view on screen, but only when automatic saving is checked. Each view handler
    ''' disables its own button, so the first disabled button found names the active view. If more
    ''' than one button is disabled, the order of these checks decides which save runs.
    ''' </summary>
    Sub Sonkaydet()
        If OtamatikKaydetmeAcikMenu.Checked = True Then
            If Anahtartes_artis.Enabled = False Then
                Kaydet_anahtar()
                Exit Sub
            End If
            If Birimfiyat_artis.Enabled = False Then
                Kaydet_birimfiyat()
                Exit Sub
            End If
            ' For the table and offer views, only the scroll row is stored here; no file is
            ' written for them.
            If Artanimalat_tablo.Enabled = False Then
                Topunun(0) = AxMSFlexGrid1.TopRow
                Exit Sub
            End If
            If Artanimalatfiyatteklif.Enabled = False Then
                Topunun(3) = AxMSFlexGrid1.TopRow
                Exit Sub
            End If
            ' The stored row is what Fiyat_tutanagi_Click restores the next time the view opens.
            If Fiyat_tutanagi.Enabled = False Then
                Topunun(1) = AxMSFlexGrid1.TopRow
                Kaydet_fiyattutanak()
                Exit Sub
            End If
            If Piyasafiyat_tutanagi.Enabled = False Then
                Topunun(2) = AxMSFlexGrid1.TopRow
                Kaydet_piyasatutanak()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid from row 12 to the end into anahtaricmal.met. When cell (11,3) is numeric,
    ''' it also rewrites records 27 and 32 of icsonins.met.
    ''' </summary>
    Sub Kaydet_anahtar()
        ' A Baglantinasil result below 3 skips the save and also the path reset at the end.
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        ' x is an untyped holder for the Clip text, and Write stores it in quotes as one field.
        Dim x
        With AxMSFlexGrid1
            FileOpen(84, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\anahtaricmal.met", OpenMode.Output, OpenAccess.Write)
            ' The saved range starts at row 12, so rows 1 to 11 are not stored in this file.
            .Col = 1
            .Row = 12
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            x = .Clip
            Write(84, x)
            FileClose(84)
            If bagyokdevam = True Then
                If IsNumeric(.TextMatrix(11, 3)) Then
                    ' Both files are random access with 200-byte records; the old file is read
                    ' record by record while a fresh copy is built.
                    FileOpen(23, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                    FileOpen(24, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                    kayitno = 1
                    ' Records 1 to 50 are copied one by one. Karsilasma is reset to a space first,
                    ' so records past the end of the old file are written as a space.
                    Do
                        Karsilasma = " "
                        If Not EOF(23) Then FileGet(23, Karsilasma, kayitno, False)
                        ' Record 27 takes the trimmed value of cell (11,3), which is also kept in
                        ' ilksozbed; record 32 takes cell (10,3) untrimmed, or "0" when it is
                        ' blank.
                        If kayitno = 27 Then
                            If Trim(.TextMatrix(11, 3)) <> "" Then
                                FilePut(24, Trim(.TextMatrix(11, 3)), kayitno, False)
                                ilksozbed = Trim(.TextMatrix(11, 3))
                            Else
                                FilePut(24, 0.ToString, kayitno, False)
                            End If
                        ElseIf kayitno = 32 Then
                            If Trim(.TextMatrix(10, 3)) <> "" Then
                                FilePut(24, .TextMatrix(10, 3), kayitno, False)
                            Else
                                FilePut(24, 0.ToString, kayitno, False)
                            End If
                        Else
                            FilePut(24, Karsilasma, kayitno, False)
                        End If
                        kayitno += 1
                    Loop Until kayitno = 51
                    ' Both files are closed before the old file is deleted and the copy is renamed
                    ' to its name, so the copy replaces icsonins.met.
                    FileClose(23)
                    FileClose(24)
                    Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins.met")
                    Rename(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins1.met", galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins.met")
                End If
            End If
        End With
        ' Restores the project path after writing, so later file access starts from galrotiadosya1.
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Uses the same save pattern as Kaydet_anahtar, writing the grid from row 11 to the end into
    ''' birimfiyaticmal.met.
    ''' </summary>
    Sub Kaydet_birimfiyat()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        Dim x

        With AxMSFlexGrid1
            FileOpen(86, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\birimfiyaticmal.met", OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 11
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            x = .Clip
            Write(86, x)
            FileClose(86)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Writes the whole grid from (1,1) as one quoted string, replacing the file's previous
    ''' contents. Fiyat_tutanagi_Click reads it back over the same range after stripping the quotes.
    ''' </summary>
    Sub Kaydet_fiyattutanak()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        Dim x

        With AxMSFlexGrid1
            FileOpen(88, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\fiyattutanagi.met", OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            x = .Clip
            Write(88, x)
            FileClose(88)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

End Class
