' Two button handlers rebuild AxMSFlexGrid1 as one of two lump-sum (Götürü Bedel) payment pages:
' the summary sheet with four work categories, the A total, the B deductions and the C net amount,
' or the cover page with contract details. On a "KULLANICI" setup each handler first calls Agbag
' and stops if bagyokdevam is False. It then calls Sonkaydet and Dugme_Kullan, resets the Geri_Al_
' and Al_ arrays and their counters, and lays out the grid. Saved text files under
' galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi, named with the period number from
' ComboBox3, are pasted through Clip into the staging grids AxMSFlexGrid2 and AxMSFlexGrid3. From
' there AxMSFlexGrid3 is copied cell by cell into AxMSFlexGrid1, and the calculation routines are
' called. Each handler greys out its own button only after it finishes without error.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    Private Sub Gotur_Hakicsayfa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gotur_Hakicsayfa.Click

        ' When Agbag leaves bagyokdevam False, the handler returns before anything is saved or
        ' redrawn.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        ' Sonkaydet runs before the grid is cleared, so it runs while the previous page is still
        ' in AxMSFlexGrid1.
        Sonkaydet()
        Dugme_Kullan()

        ' Each array is shrunk to two elements and both counters go to -1, so no entry recorded
        ' for the previous page layout is kept once the grid is rebuilt.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' From here to the end of the handler an error, such as an unreadable file, a bad path or
        ' an out-of-range grid index, stops the handler and is reported.
        On Error GoTo Icmal_Hata
        ' The form is widened to 1060, and the panels and buttons are moved to 827 and 875 so they
        ' sit right of the 765-wide grid placed at Left 2.
        Me.Width = 1060
        Me.panel1.Left = 827
        Me.Panel2.Left = 827
        Me.Panel3.Left = 827
        Me.Calis_Kitap.Left = 875
        Me.Ana_Sayfam.Left = 875

        ' The title is appended to whatever textBox1 already holds; the cover handler resets the
        ' box instead.
        textBox1.Text &= " /işine ait " & ComboBox3.Text & " ve " & ComboBox4.Text & " hakediş icmali (Götürü Bedel)"
        Call Text1_yazibuyuk(textBox1, True)

        ' HAKEDİŞ ÖZET TABLOSU
        With AxMSFlexGrid1
            .Clear()
            ' Row layout: 1–13 hold items, 14 the A total, 15–21 the deduction block B and the net
            ' amount C; column 0 is only 10 wide, and columns 3–5 hold a, b and a+b.
            .Cols = 6
            .Rows = 22
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeFree
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "İŞİN CİNSİ"
            .TextMatrix(0, 3) = "İŞ TUTARI (a)"
            .TextMatrix(0, 4) = "FİYAT FARKI TUTARI (b)"
            .TextMatrix(0, 5) = "TOPLAM (a+b)"
            .TextMatrix(1, 1) = "1"
            .TextMatrix(1, 2) = "İNŞAAT İŞLERİ="
            .TextMatrix(2, 1) = "2"
            .TextMatrix(2, 2) = "TESİSAT İŞLERİ="
            .TextMatrix(3, 1) = "3"
            .TextMatrix(3, 2) = "ELEKTRİK İŞLERİ="
            .TextMatrix(4, 1) = "4"
            .TextMatrix(4, 2) = "TEFRİŞ İŞLERİ="
            ' Column 0 gets a code per row: "4" for rows 1–4, "1" for rows 5–13 and "2" for rows
            ' 17–18. Fixed_yazibuyuk is given the grid and 0 after these are set.
            .TextMatrix(1, 0) = "4"
            .TextMatrix(2, 0) = "4"
            .TextMatrix(3, 0) = "4"
            .TextMatrix(4, 0) = "4"
            .TextMatrix(5, 0) = "1"
            .TextMatrix(6, 0) = "1"
            .TextMatrix(7, 0) = "1"
            .TextMatrix(8, 0) = "1"
            .TextMatrix(9, 0) = "1"
            .TextMatrix(10, 0) = "1"
            .TextMatrix(11, 0) = "1"
            .TextMatrix(12, 0) = "1"
            .TextMatrix(13, 0) = "1"
            .TextMatrix(14, 1) = "A"
            .TextMatrix(14, 2) = "Toplam="
            .TextMatrix(17, 0) = "2"
            .TextMatrix(18, 0) = "2"
            .TextMatrix(19, 1) = "B"
            .TextMatrix(21, 1) = "C"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            ' With flexMergeFree, adjacent cells merge only in rows whose MergeRow is True and
            ' only when their texts are identical. The loop therefore writes one string into each
            ' column that should form a single cell: columns 1–5 for rows 15, 16 and 20, and
            ' columns 2–4 for rows 17, 18, 19 and 21.
            Dim gsit As Byte
            For gsit = 1 To .Cols - 1
                .TextMatrix(15, gsit) = "  "
                .TextMatrix(16, gsit) = "Hakediş İçeriğinden Yapılan Kesintiler                                                                    "
                .TextMatrix(20, gsit) = "  "
                If gsit > 1 And gsit < 5 Then
                    .TextMatrix(17, gsit) = "       Bir önceki Hakedişten Yapılan Kesinti="
                    .TextMatrix(18, gsit) = "Bu Hakedişten Yapılan Kesinti=        "
                    .TextMatrix(19, gsit) = "Toplam Kesinti Tutarı=           "
                    .TextMatrix(21, gsit) = "Toplam Hakediş Tutarı: (A - B)="
                End If
            Next gsit
            ' Only rows 15–21 may merge, so rows 1–14 keep separate cells even where neighbouring
            ' amount cells are both empty.
            .MergeRow(15) = True
            .MergeRow(16) = True
            .MergeRow(17) = True
            .MergeRow(18) = True
            .MergeRow(19) = True
            .MergeRow(20) = True
            .MergeRow(21) = True
            ' Heights and widths are in twips; every row, fixed row 0 included, is set to 600.
            .RowHeightMin = 600
            .ColWidth(0) = 10
            .ColWidth(1) = 600
            .ColWidth(2) = 3520
            .ColWidth(3) = 2330
            .ColWidth(4) = 2330
            .ColWidth(5) = 2330
            ' Alignment 4 is flexAlignCenterCenter.
            .ColAlignment(1) = 4
            .ColAlignment(2) = 4
            .ColAlignment(3) = 4
            .ColAlignment(4) = 4
            .ColAlignment(5) = 4

            Dim gsit1 As Integer
            For gsit1 = 0 To .Rows - 1
                .RowHeight(gsit1) = 600
            Next gsit1
        End With

        '****************** sistem yuklenme
        With AxMSFlexGrid2
            .Clear()
            ' The staging grid holds four 13-column blocks: insaatgoturicmal from row 1,
            ' tesisatgoturicmal from 525, elektrikgoturicmal from 1050 and tefrisgoturicmal from
            ' 1575, which leaves the last block 125 rows (1575–1699).
            .Rows = 1700
            .Cols = 13

            Dim icerik_yaz As String
            Dim dosyax As String

            icerik_yaz = ""
            dosyax = "insaatgoturicmal"
            dosyax = dosyax & ComboBox3.Text
            ' For period 3 the name is insaatgoturicmal3; a missing file leaves its block empty
            ' and does not raise an error.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyax, FileAttribute.Normal) <> "" Then
                FileOpen(105, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyax, OpenMode.Input, OpenAccess.Read)
                ' Each Input call overwrites icerik_yaz, so the text pasted below is the last
                ' field read from the file.
                Do Until EOF(105)
                    Input(105, icerik_yaz)
                Loop
                ' Assigning Clip fills the selected range from its top-left cell, splitting the
                ' text on tabs into columns and on carriage returns into rows.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = icerik_yaz
                FileClose(105)
            End If

            icerik_yaz = ""
            dosyax = "tesisatgoturicmal"
            dosyax = dosyax & ComboBox3.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyax, FileAttribute.Normal) <> "" Then
                FileOpen(106, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyax, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(106)
                    Input(106, icerik_yaz)
                Loop
                ' Blocks are pasted in order and each selection runs to the last row. An insaat
                ' block longer than 524 rows therefore reaches row 525, where the tesisat paste
                ' overwrites it if that file exists.
                .Col = 1
                .Row = 525
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = icerik_yaz
                FileClose(106)
            End If

            icerik_yaz = ""
            dosyax = "elektrikgoturicmal"
            dosyax = dosyax & ComboBox3.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyax, FileAttribute.Normal) <> "" Then
                FileOpen(108, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyax, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(108)
                    Input(108, icerik_yaz)
                Loop
                .Col = 1
                .Row = 1050
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = icerik_yaz
                FileClose(108)
            End If

            icerik_yaz = ""
            dosyax = "tefrisgoturicmal"
            dosyax = dosyax & ComboBox3.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyax, FileAttribute.Normal) <> "" Then
                FileOpen(109, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyax, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(109)
                    Input(109, icerik_yaz)
                Loop
                .Col = 1
                .Row = 1575
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = icerik_yaz
                FileClose(109)
            End If

            ' Called once all four blocks are in place, whether or not each file existed.
            Hakgoturicsayfahesap()

        End With

        With AxMSFlexGrid3
            .Clear()
            ' This grid has the same 6 by 22 shape as the summary grid, so each saved cell is
            ' copied to the same row and column of AxMSFlexGrid1.
            .Cols = 6
            .Rows = 22
            Dim icerik_yaz, dosya As String
            icerik_yaz = ""
            dosya = "goturicsayfa"
            dosya = dosya & ComboBox3.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, FileAttribute.Normal) <> "" Then
                FileOpen(115, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(115)
                    Input(115, icerik_yaz)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = icerik_yaz
                FileClose(115)
            End If

            ' Rows 1–13 always take column 4 from the saved sheet, and rows 5–13 also take columns
            ' 1–4. Rows 1–4 keep the SN and category labels written above, and no row takes column
            ' 5 here.
            Dim git, git1 As Byte
            For git = 1 To 13
                AxMSFlexGrid1.TextMatrix(git, 4) = .TextMatrix(git, 4)
                If git > 4 Then
                    For git1 = 1 To 4
                        AxMSFlexGrid1.TextMatrix(git, git1) = .TextMatrix(git, git1)
                    Next git1
                End If
            Next git

            Dim git2 As Byte
            ' Rows 17 and 18 take columns 2–4 only when the saved column 2 is non-blank, so an
            ' empty saved row keeps the default label in those columns, e.g. "Bir önceki
            ' Hakedişten Yapılan Kesinti=" in row 17; column 5 of both rows is copied in every
            ' case.
            For git2 = 2 To 4
                If Trim(.TextMatrix(17, 2)) <> "" Then
                    AxMSFlexGrid1.TextMatrix(17, git2) = .TextMatrix(17, git2)
                End If
                If Trim(.TextMatrix(18, 2)) <> "" Then
                    AxMSFlexGrid1.TextMatrix(18, git2) = .TextMatrix(18, git2)
                End If
            Next git2
            AxMSFlexGrid1.TextMatrix(17, 5) = .TextMatrix(17, 5)
            AxMSFlexGrid1.TextMatrix(18, 5) = .TextMatrix(18, 5)
        End With

        ' Hakbirimicsyhesap runs after the saved values have been copied into AxMSFlexGrid1.
        Hakbirimicsyhesap()

        AxMSFlexGrid1.Visible = True

        ' This line is reached only on success; after an error the button stays enabled, so the
        ' page can be requested again.
        Gotur_Hakicsayfa.Enabled = False
        Gotur_Hakicsayfa.BackColor = Color.LightGray
        Exit Sub

Icmal_Hata:
        ' Closes every file number this handler opens, since the error can occur between a
        ' FileOpen and its FileClose.
        FileClose(105, 106, 108, 109, 115)
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)

    End Sub

    ''' <summary>
    ''' Builds the cover page from this period's goturkapak file, or else from the previous period's
    ''' file with the period cells refreshed, or else from asisinadi, ilksozbed, isbaslama, issure
    ''' and isbitim.
    ''' </summary>
    Private Sub Gotur_hakkapak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gotur_hakkapak.Click
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        Sonkaydet()
        Dugme_Kullan()

        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        On Error GoTo Kapak_Hata
        Me.Width = 1060
        Me.panel1.Left = 827
        Me.Panel2.Left = 827
        Me.Panel3.Left = 827
        Me.Calis_Kitap.Left = 875
        Me.Ana_Sayfam.Left = 875

        ' The caption is reset here, not appended to as on the summary page.
        textBox1.Text = " "

        With AxMSFlexGrid1
            .Clear()
            ' Row 0 is the title, rows 1–3 hold date, number and year in column 3, rows 4–15 pair
            ' a column-1 label with a value spanning columns 2–4, and rows 17–27 form two
            ' four-column tables.
            .Cols = 5
            .Rows = 29
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridNone
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeFree
            .TextMatrix(0, 2) = "YAPIM İŞLERİ HAKEDİŞ RAPORU (GÖTÜRÜ BEDEL)"
            .TextMatrix(0, 3) = "YAPIM İŞLERİ HAKEDİŞ RAPORU (GÖTÜRÜ BEDEL)"
            .TextMatrix(0, 4) = "YAPIM İŞLERİ HAKEDİŞ RAPORU (GÖTÜRÜ BEDEL)"
            .TextMatrix(1, 2) = "                                  Tarihi:"
            .TextMatrix(2, 2) = "                                No.su:"
            .TextMatrix(3, 2) = "                   Uygulama Yılı:"
            .TextMatrix(4, 1) = "Yapılan İşin Adı :"
            .TextMatrix(5, 1) = "Yapılan İşin Etüt/Proje Nosu:"
            .TextMatrix(6, 1) = "Yüklenici Adı/Ticari Ünvanı:"
            .TextMatrix(7, 1) = "Sözleşme Bedeli :"
            .TextMatrix(8, 1) = "İhale Tarihi :"
            .TextMatrix(9, 1) = "İhale Karar Tarihi ve No.su:"
            .TextMatrix(10, 1) = "Sözleşme Tarihi ve No.su:"
            .TextMatrix(11, 1) = "İşyeri Teslim Tarihi :"
            .TextMatrix(12, 1) = "Sözleşmeye göre işin Süresi:"
            .TextMatrix(13, 1) = "Sözleşmeye göre iş Bitim Tarihi:"
            .TextMatrix(14, 1) = "Verilen Avanslar Toplamı:"
            .TextMatrix(15, 1) = "Mahsubu Yapılan Avansın Toplamı:"
            .TextMatrix(17, 1) = "      Sözleşme Bedeli :"
            .TextMatrix(17, 2) = "Sözleşme Artış Tarih/No:"
            .TextMatrix(17, 3) = "  Ek Sözleşme Bedeli :"
            .TextMatrix(17, 4) = "Toplam Sözleşme Bedeli:"
            .TextMatrix(22, 1) = "Süre Uzatım Kararının:"
            .TextMatrix(23, 1) = "             Tarihi :"
            .TextMatrix(23, 2) = "             Sayısı :"
            .TextMatrix(23, 3) = "        Verilen Süre :"
            .TextMatrix(23, 4) = "     İş Bitim Tarihi :"

            .TextMatrix(1, 0) = "3"
            .TextMatrix(2, 0) = "3"
            .TextMatrix(3, 0) = "3"

            ' Columns 2–4 of rows 4–15 get the same blank so that, with MergeRow True below, each
            ' row shows one value cell; column 1 keeps its separate label because its text
            ' differs.
            Dim gsit, gsit1, gsit2, gsit3 As Byte
            For gsit = 1 To .Cols - 1
                For gsit1 = 4 To 15
                    .TextMatrix(gsit1, 0) = "2"
                    If gsit > 1 Then
                        .TextMatrix(gsit1, gsit) = " "
                    End If
                Next gsit1
                .TextMatrix(16, gsit) = " "

                ' Rows 18–21 and 24–27 get identical dotted placeholders in every column, so
                ' MergeRow must stay False there or each row would collapse into one cell.
                For gsit2 = 18 To 21
                    .TextMatrix(gsit2, gsit) = "            ...................."
                    .TextMatrix(gsit2, 0) = "1"
                    .MergeRow(gsit2) = False
                Next gsit2
                .MergeRow(22) = False
                .MergeRow(23) = False
                For gsit3 = 24 To 27
                    .TextMatrix(gsit3, gsit) = "            ...................."
                    .TextMatrix(gsit3, 0) = "1"
                    .MergeRow(gsit3) = False
                Next gsit3
            Next gsit

            ' Row 0 merges the three identical title cells, and row 16 becomes a blank spacer
            ' across all columns.
            .MergeRow(0) = True
            .MergeRow(4) = True
            .MergeRow(5) = True
            .MergeRow(6) = True
            .MergeRow(7) = True
            .MergeRow(8) = True
            .MergeRow(9) = True
            .MergeRow(10) = True
            .MergeRow(11) = True
            .MergeRow(12) = True
            .MergeRow(13) = True
            .MergeRow(14) = True
            .MergeRow(15) = True
            .MergeRow(16) = True

            .RowHeightMin = 480
            .ColWidth(0) = 10
            .ColWidth(1) = 2770
            .ColWidth(2) = 2770
            .ColWidth(3) = 2770
            .ColWidth(4) = 2770

            ' Alignment 1 is flexAlignLeftCenter.
            .ColAlignment(1) = 1
            .ColAlignment(2) = 1
            .ColAlignment(3) = 1
            .ColAlignment(4) = 1

            Dim gsit5 As Integer
            ' Rows 4–15 are 600 twips high and every other row 480.
            For gsit5 = 0 To .Rows - 1
                If gsit5 > 3 And gsit5 < 16 Then
                    .RowHeight(gsit5) = 600
                Else
                    .RowHeight(gsit5) = 480
                End If
            Next gsit5
        End With

        With AxMSFlexGrid2
            .Clear()
            .Cols = 5
            .Rows = 29
            Dim icerik_yaz, dosya As String
            icerik_yaz = ""

            dosya = "goturkapak"
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya & ComboBox3.Text, FileAttribute.Normal) <> "" Then
                FileOpen(116, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya & ComboBox3.Text, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(116)
                    Input(116, icerik_yaz)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = icerik_yaz
                FileClose(116)

                ' Hakbirimkapaksayfam runs here only when this period's file exists.
                Hakbirimkapaksayfam()
            End If

            ' A blank result, from a missing or empty file, falls back to the previous period when
            ' the period is above 1: for period 3, say is 2 and goturkapak2 is read. Because say
            ' is a Byte, a period above 256 overflows and the error handler reports it.
            If Trim(icerik_yaz) = "" And Val(ComboBox3.Text) > 1 Then
                Dim say As Byte = Val(ComboBox3.Text) - 1
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya & say.ToString, FileAttribute.Normal) <> "" Then
                    FileOpen(116, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya & say.ToString, OpenMode.Input, OpenAccess.Read)
                    Do Until EOF(116)
                        Input(116, icerik_yaz)
                    Loop
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = icerik_yaz
                    FileClose(116)
                    Hakbirimkapaksayfam()
                    ' These writes follow Hakbirimkapaksayfam, so the date cell ends up cleared
                    ' and the number and year cells show the current period.
                    AxMSFlexGrid1.TextMatrix(1, 3) = ""
                    AxMSFlexGrid1.TextMatrix(2, 3) = ComboBox3.Text & " ve " & ComboBox4.Text
                    AxMSFlexGrid1.TextMatrix(3, 3) = Year(Now()).ToString
                End If
            End If
            ' If neither file gave text, the page is filled from the contract values, each written
            ' into columns 2, 3 and 4 so the identical texts merge across the row.
            If Trim(icerik_yaz) = "" Then
                AxMSFlexGrid1.TextMatrix(2, 3) = ComboBox3.Text & " ve " & ComboBox4.Text
                AxMSFlexGrid1.TextMatrix(3, 3) = Year(Now()).ToString
                AxMSFlexGrid1.TextMatrix(4, 2) = asisinadi
                AxMSFlexGrid1.TextMatrix(4, 3) = asisinadi
                AxMSFlexGrid1.TextMatrix(4, 4) = asisinadi
                ' The format groups thousands and shows up to two decimals with at least one
                ' integer digit, e.g. 1234567.5 gives 1,234,567.5 where comma grouping applies;
                ' separators follow the current culture.
                AxMSFlexGrid1.TextMatrix(7, 2) = ilksozbed.ToString("###,###,##0.##")
                AxMSFlexGrid1.TextMatrix(7, 3) = ilksozbed.ToString("###,###,##0.##")
                AxMSFlexGrid1.TextMatrix(7, 4) = ilksozbed.ToString("###,###,##0.##")
                AxMSFlexGrid1.TextMatrix(11, 2) = "   " & isbaslama
                AxMSFlexGrid1.TextMatrix(11, 3) = "   " & isbaslama
                AxMSFlexGrid1.TextMatrix(11, 4) = "   " & isbaslama
                AxMSFlexGrid1.TextMatrix(12, 2) = "   " & issure & " gün"
                AxMSFlexGrid1.TextMatrix(12, 3) = "   " & issure & " gün"
                AxMSFlexGrid1.TextMatrix(12, 4) = "   " & issure & " gün"
                AxMSFlexGrid1.TextMatrix(13, 2) = "   " & isbitim
                AxMSFlexGrid1.TextMatrix(13, 3) = "   " & isbitim
                AxMSFlexGrid1.TextMatrix(13, 4) = "   " & isbitim
            End If
        End With

        ' Runs whichever source filled the page. Row 18 is filled only when sonsozbed is positive
        ' and column 4 holds no number, so a loaded number is kept while the dotted placeholder is
        ' replaced. E.g. ilksozbed 1000000 and sonsozbed 1200000 give 1,000,000, 200,000 and
        ' 1,200,000 in columns 1, 3 and 4.
        If sonsozbed > 0 And IsNumeric(AxMSFlexGrid1.TextMatrix(18, 4)) = False Then
            AxMSFlexGrid1.TextMatrix(18, 4) = sonsozbed.ToString("###,###,##0.##")
            AxMSFlexGrid1.TextMatrix(18, 3) = (sonsozbed - ilksozbed).ToString("###,###,##0.##")
            AxMSFlexGrid1.TextMatrix(18, 1) = ilksozbed.ToString("###,###,##0.##")
        End If

        AxMSFlexGrid1.Visible = True

        ' As in the summary handler, the button is disabled only after an error-free run.
        Gotur_hakkapak.Enabled = False
        Gotur_hakkapak.BackColor = Color.LightGray
        Exit Sub

Kapak_Hata:
        ' File number 116 serves both the current and the previous period's file, so it is the
        ' only one to close.
        FileClose(116)
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

End Class
