' Rebuilds the form's main grid AxMSFlexGrid1 for two combined views and writes single pages to
' disk. Each view handler checks the network link in a KULLANICI setup, then calls Sonkaydet,
' which saves whichever page is active before the grid is rebuilt. A page is active when its
' button is disabled. Saved pages are files under galrotiadosyayolu\Galrotia
' Dosyalar\DosyaAdlari\isinadi holding one grid's Clip text; the handlers paste them into helper
' grids AxMSFlexGrid2, 3 and 4 and then merge those into AxMSFlexGrid1. The Kaydet_ methods do the
' reverse and reset galrotiadosyayolu to galrotiadosya1 after every attempt.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a labelled 6-column, 21-row sheet. Data is loaded only if both input files exist: the
    ''' saved kumukesinhesap sheet and the two input pages go into helper grids, and then
    ''' Hakkumukesfissayfam and Hakbirimkesfishesap run.
    ''' </summary>
    Private Sub Kumulatifkesinhesap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Kumulatifkesinhesap.Click

        ' If Agbag leaves bagyokdevam False, the handler stops before anything is saved or
        ' changed.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If

        ' Sonkaydet must run while the previous page is still in AxMSFlexGrid1 and its button is
        ' still disabled, because it uses both to decide what to save; the Clear below would
        ' otherwise lose it.
        Sonkaydet()
        Dugme_Kullan()

        ' The Geri_Al_*, Al_* and Top_R arrays are recreated with two slots (upper bound 1) and
        ' both counters set to -1, discarding entries recorded for the previous page.
        Geri_Al_Yazi = New String(1) {}

        Geri_Al_Row = New Integer(1) {}
        Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {}
        Al_Col = New Integer(1) {}
        Top_R = New Integer(1) {}
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' From here on every runtime error is skipped and execution resumes at the next statement,
        ' so a failed file read or grid call leaves the sheet partly filled rather than raising.
        On Error Resume Next

        ' The grid spans left 2 plus width 1070, ending at 1072, so the panels placed at 1073 sit
        ' just to its right.
        Me.Width = 1306
        panel1.Left = 1073
        Panel2.Left = 1073
        Panel3.Left = 1073
        Calis_Kitap.Left = 1121
        Ana_Sayfam.Left = 1121

        ' The title is appended to, not replacing, textBox1's text, and it uses the combo texts
        ' before their indexes are moved below.
        textBox1.Text += comboBox1.Text + " ve " + comboBox2.Text + " Hakediş Kesin Hesap Fişi"
        Text1_yazibuyuk(textBox1, True)

        ' Both combos jump to their last item; an empty list gives index -1, which clears the
        ' selection. The file names built below use these new texts.
        comboBox1.SelectedIndex = comboBox1.Items.Count - 1
        ComboBox3.SelectedIndex = ComboBox3.Items.Count - 1

        With AxMSFlexGrid1
            .Clear()
            .Cols = 6
            .Rows = 21
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070

            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            ' With free merging, neighbouring cells with identical text join when their row or
            ' column has merging on. That is why row 11 repeats one heading in columns 2 and 3 and
            ' why the blanks below are a single space rather than empty.
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeFree
            .TextMatrix(1, 1) = "  İşin Adı:"
            .TextMatrix(2, 1) = "  Yüklenici:"
            .TextMatrix(3, 1) = " Sözleşme Bedeli:"
            .TextMatrix(4, 1) = " Ek Söz.Bedeli:"
            .TextMatrix(5, 1) = " Toplam Söz.Bedeli:"
            .TextMatrix(6, 1) = "  İşin Biteceği Tarih:"
            .TextMatrix(7, 1) = "  İşin Bittiği Tarih:"
            .TextMatrix(8, 1) = "  1.Süre Uzatımı:"
            .TextMatrix(9, 1) = "  2.Süre Uzatımı:"
            .TextMatrix(1, 3) = "Geçici Kabul İtibar Tarihi:"
            .TextMatrix(2, 3) = "Geçici Kabul Tarihi:         "
            .TextMatrix(3, 3) = "Bu Hakediş Tutarı:         "
            .TextMatrix(4, 3) = "Fiyat Farkı Tutarı:            "
            .TextMatrix(5, 3) = "Önceki Hakediş Tutarı:  "
            .TextMatrix(6, 3) = "Toplam Hakediş Tutarı:  "
            ' The percentage is read from Sifre_reg.kdv each time the sheet is built.
            .TextMatrix(7, 3) = "% " + CStr(Sifre_reg.kdv) + " KDV si:                   "
            .TextMatrix(8, 3) = "Tahakkuk Tutarı:             "
            .TextMatrix(9, 3) = "Kesintiler:                      "
            .TextMatrix(10, 3) = "Yüklenicinin Alacağı:        "
            .TextMatrix(11, 2) = "                            Hakedişlerle Kesilmemiş Olan Kesintiler"
            .TextMatrix(11, 3) = "                            Hakedişlerle Kesilmemiş Olan Kesintiler"
            .TextMatrix(12, 2) = "1.Geçici ve kesin Kabulde tespit edilen Nefaset:"
            .TextMatrix(13, 2) = "2.Gecikme Cezası:"
            .TextMatrix(14, 2) = "3.İdare Makinesi Kiraları:"
            .TextMatrix(15, 2) = "4.Teknik Personel Cezaları:"
            .TextMatrix(16, 2) = "5.Avans Bakiyesi:"
            .TextMatrix(17, 2) = "6.Sair Kesintiler (işçi alacakları, vergiler v.s.):"
            .TextMatrix(18, 2) = "       Kesintiler Toplamı:"
            .TextMatrix(1, 5) = "AÇIKLAMALAR"
            .TextMatrix(11, 4) = "AÇIKLAMALAR"

            .TextMatrix(1, 0) = "245" : .TextMatrix(2, 0) = "245"
            For k As Byte = 3 To 10
                .TextMatrix(k, 0) = "25"
            Next
            For k As Byte = 12 To 17
                .TextMatrix(k, 0) = "4"
            Next
            .TextMatrix(20, 0) = "1"

            For k As Byte = 1 To 5
                ' The same text in columns 1 to 5 lets MergeRow(19) show it as one line across the
                ' grid; row 20 gets a space in every column so it merges into one block, 1900
                ' high.
                .TextMatrix(19, k) = "                                YÜKLENİCİ                                                                                                                  YAPI DENETİM GÖREVLİLERİ"
                .TextMatrix(20, k) = " "
            Next
            For k As Byte = 11 To 18
                .TextMatrix(k, 1) = " " : .TextMatrix(k, 5) = " "
            Next

            .MergeRow(11) = True : .MergeRow(12) = True : .MergeRow(13) = True : .MergeRow(14) = True
            .MergeRow(15) = True : .MergeRow(16) = True : .MergeRow(17) = True : .MergeRow(18) = True
            .MergeRow(19) = True : .MergeRow(20) = True

            .MergeCol(1) = True : .MergeCol(5) = True
            .RowHeightMin = 600
            .ColWidth(0) = 10
            .ColWidth(1) = 2300 : .ColWidth(2) = 5600 : .ColWidth(3) = 2700
            .ColWidth(4) = 2500 : .ColWidth(5) = 2580
            .ColAlignment(1) = 1
            .ColAlignment(2) = 1
            .ColAlignment(3) = 4
            .ColAlignment(4) = 4
            .ColAlignment(5) = 4
            ' Covers rows 2 to 19 (Rows - 2); rows 0, 1 and 20 are then set separately.
            For k As Integer = 2 To .Rows - 2
                .RowHeight(k) = 470
            Next
            .RowHeight(0) = 10
            .RowHeight(1) = 600
            .RowHeight(20) = 1900

        End With

        ' Dir returns an empty string for a missing file. If either the birimarkasayfa file for
        ' comboBox1 or the goturarkasayfa file for ComboBox3 is missing, the grid stays as the
        ' bare labelled template.
        If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "birimarkasayfa" & comboBox1.Text, vbNormal) = "" And Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturarkasayfa" & ComboBox3.Text, vbNormal) = "" Then

            Dim Yazi2 As String = ""
            With AxMSFlexGrid3
                .Clear()
                .Cols = 6
                .Rows = 21
                If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kumukesinhesap", vbNormal) = "" Then
                    FileOpen(121, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kumukesinhesap", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                    ' Input reads one field per call and the loop keeps only the last. A file
                    ' written by a single Write call, as the Kaydet_ methods below do, holds one
                    ' field: the whole Clip text.
                    Do While Not EOF(121)
                        Input(121, Yazi2)
                    Loop
                    ' Selecting from cell (1,1) to the last row and column and assigning Clip
                    ' pastes tab-separated columns and CR-separated rows across that range. This
                    ' is the inverse of how the Kaydet_ methods read a grid.
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = Yazi2
                    FileClose(121)
                    Hakbirimkesfissayfames()
                End If
                ' If there is no saved sheet or it is blank, the value cell beside İşin Adı (row
                ' 1, column 2) is seeded from Sifre_reg.asisinadi.
                If Trim(Yazi2) = "" Then
                    AxMSFlexGrid1.TextMatrix(1, 2) = Sifre_reg.asisinadi
                End If
            End With

            ' AxMSFlexGrid2 and AxMSFlexGrid4 are 4 by 26 and receive the birimarkasayfa and
            ' goturarkasayfa files named from the combo texts set above.
            With AxMSFlexGrid2
                .Clear()
                .Cols = 4
                .Rows = 26

                Dim Yazi As String = ""
                If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "birimarkasayfa" & comboBox1.Text, vbNormal) = "" Then
                    FileOpen(112, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "birimarkasayfa" & comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                    Do While Not EOF(112)
                        Input(112, Yazi)
                    Loop
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = Yazi
                    FileClose(112)
                End If

            End With

            With AxMSFlexGrid4
                .Clear()
                .Cols = 4
                .Rows = 26

                Dim Yazi3 As String = ""
                If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturarkasayfa" & ComboBox3.Text, vbNormal) = "" Then
                    FileOpen(118, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturarkasayfa" & ComboBox3.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                    Do While Not EOF(118)
                        Input(118, Yazi3)
                    Loop
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = Yazi3
                    FileClose(118)
                End If
            End With

            ' These calls come after all three helper grids are loaded, so any data they take from
            ' those grids is already in place.
            Hakkumukesfissayfam()
            Hakbirimkesfishesap()
            With AxMSFlexGrid1
                ' semisye(1) selects the ImageList index: TL or blank gives 0, $ gives 1, € gives
                ' 2. Any other symbol leaves simgesay at its previous value.
                If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
                    Girissifre.simgesay = 0
                ElseIf semisye(1) = "$" Then
                    Girissifre.simgesay = 1
                ElseIf semisye(1) = "€" Then
                    Girissifre.simgesay = 2
                End If
                ' A cell gets the image only when Val is non-zero. For example, "1500,25" gives
                ' Val 1500 and gets the image, while "0" or text starting with a letter gets none.
                For k As Byte = 3 To 10
                    If Val(.TextMatrix(k, 4)) <> 0 Then
                        .Row = k : .Col = 4
                        .CellPicture = imageList1.Images(Girissifre.simgesay)
                        .CellPictureAlignment = 7
                    End If
                Next
            End With

        End If

        AxMSFlexGrid1.Visible = True

        ' Disabling the button marks this sheet as active. Sonkaydet later saves it with
        ' Kaydet_kumukesinhesap, but only when comboBox2 or ComboBox4 reads KESİN.
        Kumulatifkesinhesap.Enabled = False
        Kumulatifkesinhesap.BackColor = Color.LightGray

    End Sub

    ''' <summary>
    ''' Builds an 11-column, 200-row table from two saved files: birimhesapozet rows keep their row
    ''' numbers, and goturhesapozet rows are appended after the last filled row. Unlike the other
    ''' view, it leaves the Geri_Al buffers alone and also disables Toolgerial and Toolilerigit.
    ''' </summary>
    Private Sub Kumalatifozet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Kumalatifozet.Click

        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If

        Sonkaydet()
        Dugme_Kullan()

        ' Errors are skipped from here on, including writes past row 199 in the append loop below.
        On Error Resume Next

        Me.Width = 1306
        panel1.Left = 1073
        Panel2.Left = 1073
        Panel3.Left = 1073
        Calis_Kitap.Left = 1121
        Ana_Sayfam.Left = 1121

        textBox1.Text += " /işine ait hakediş özeti"
        Text1_yazibuyuk(textBox1, True)

        With AxMSFlexGrid1
            .Clear()
            .Cols = 11
            .Rows = 200
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070

            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            ' Merging is switched off explicitly because the other view leaves this same grid in
            ' free-merge mode.
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever

            .TextMatrix(0, 1) = "Hakediş Tarihi"
            .TextMatrix(0, 2) = "Hakediş No"
            .TextMatrix(0, 3) = "Hakediş Tutarı (Kümülatif) (a)"
            .TextMatrix(0, 4) = "Bir Önceki Hakediş Tutarı (Kümülatif) (b)"
            .TextMatrix(0, 5) = "Uygulama Ayları Hakediş Tutarı c=a-b"
            .TextMatrix(0, 6) = "Avans Kesintisi (d)"
            .TextMatrix(0, 7) = "Uygulama Ayları Fiyat Farkına Esas Tutar An=c-d"
            .TextMatrix(0, 8) = "Dönem Fiyat Farkı Katsayısı"
            .TextMatrix(0, 9) = "Dönem Fiyat Farkı Tutarı F=AnxBx(Pn-1)"
            .TextMatrix(0, 10) = "Toplam Hakediş Tutarı c + F"

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 600
            .ColWidth(0) = 10
            .ColWidth(1) = 1540 : .ColWidth(2) = 1340 : .ColWidth(3) = 1680 : .ColWidth(4) = 1680
            .ColWidth(5) = 1680 : .ColWidth(6) = 1680 : .ColWidth(7) = 1680 : .ColWidth(8) = 1000
            .ColWidth(9) = 1700 : .ColWidth(10) = 1700

            .ColAlignment(1) = 4 : .ColAlignment(2) = 4 : .ColAlignment(3) = 4 : .ColAlignment(4) = 4
            .ColAlignment(5) = 4 : .ColAlignment(6) = 4 : .ColAlignment(7) = 4 : .ColAlignment(8) = 4
            .ColAlignment(9) = 4 : .ColAlignment(10) = 4

            .RowHeight(0) = 740

            For r As Integer = 1 To .Rows - 1
                .RowHeight(r) = 500
            Next
        End With

        Dim Yazi As String = ""
        With AxMSFlexGrid2
            .Clear()
            .Cols = 11
            .Rows = 200
            If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "birimhesapozet", vbNormal) = "" Then
                FileOpen(113, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "birimhesapozet", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                Do While Not EOF(113)
                    Input(113, Yazi)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Yazi
                FileClose(113)
            End If

        End With
        With AxMSFlexGrid4
            .Clear()
            .Cols = 11
            .Rows = 200
            Yazi = ""
            If Not Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturhesapozet", vbNormal) = "" Then
                FileOpen(120, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturhesapozet", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                Do While Not EOF(120)
                    Input(120, Yazi)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Yazi
                FileClose(120)
            End If
        End With

        ' A row is copied only when its column 2 is non-blank, and it keeps its row number. So a
        ' blank row 3 in birimhesapozet leaves row 3 of the table empty.
        For k As Integer = 1 To AxMSFlexGrid2.Rows - 1
            If Not Trim(AxMSFlexGrid2.TextMatrix(k, 2)) = "" Then
                For r As Byte = 1 To AxMSFlexGrid2.Cols - 1
                    AxMSFlexGrid1.TextMatrix(k, r) = AxMSFlexGrid2.TextMatrix(k, r)
                Next
            End If
        Next

        Dim sat As Integer
        ' Scans upward for the last row with any non-blank cell in columns 1 to 10, and the GoTo
        ' exits with sat on that row. If every row is blank, the loop ends with sat = FixedRows -
        ' 1 = 0, so appending starts at row 1.
        For sat = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For r As Byte = 1 To AxMSFlexGrid1.Cols - 1
                If Not Trim(AxMSFlexGrid1.TextMatrix(sat, r)) = "" Then GoTo SatirBulundu
            Next
        Next
SatirBulundu:

        ' Each goturhesapozet row with a non-blank column 2 goes into the next row. For example,
        ' if the birim rows end at 5, the first two such rows land in rows 6 and 7.
        For k As Integer = 1 To AxMSFlexGrid4.Rows - 1
            If Not Trim(AxMSFlexGrid4.TextMatrix(k, 2)) = "" Then
                sat += 1
                For r As Byte = 1 To AxMSFlexGrid4.Cols - 1
                    AxMSFlexGrid1.TextMatrix(sat, r) = AxMSFlexGrid4.TextMatrix(k, r)
                Next
            End If
        Next

        AxMSFlexGrid1.Visible = True
        ' Topunun(2) holds the TopRow Sonkaydet stored when this view was last left, so the table
        ' scrolls back to it; a value of 0 or less falls back to row 1.
        If Topunun(2) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(2)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If

        Kumalatifozet.Enabled = False
        Kumalatifozet.BackColor = Color.LightGray
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub


    ''' <summary>
    ''' Acts only when OtamatikKaydetmeMenu is checked, and saves the page of the first disabled
    ''' button in the order tested here. Several pages run a Hak... routine before their Kaydet_
    ''' call, so the grid is updated before it is written. The KESİN checks skip saving the
    ''' kesin-hesap pages otherwise.
    ''' </summary>
    Public Sub Sonkaydet()

        If OtamatikKaydetmeMenu.Checked Then
            If Birim_hakicsayfa.Enabled = False Then
                Hakbirimicsyhesap()
                Kaydet_birimicsayfa()
            ElseIf Birim_Hakapak.Enabled = False Then
                Kaydet_birimkapak()
            ElseIf Birim_Malfiyfark.Enabled = False Then
                Hakbirimmalfarkhesap()
                Kaydet_birimfiyfark()
            ElseIf Birim_Hakarkasayfa.Enabled = False Then
                Hakbirimarkahesap()
                Kaydet_birimarkasayfa()
            ElseIf Birim_Kesinhesapfisi.Enabled = False Then
                If comboBox2.Text = "KESİN" Then
                    Kaydet_birimkesinhesap()
                End If
            ElseIf Birim_Hakedisozeti.Enabled = False Then
                ' For the summary pages, the current TopRow is kept in Topunun(0), (1) or (2) so
                ' the view can scroll back later. Kumalatifozet stores only that position and
                ' writes no file.
                Topunun(0) = AxMSFlexGrid1.TopRow
                Kaydet_birimhesapozet()
            ElseIf Gotur_Hakicsayfa.Enabled = False Then
                Hakbirimicsyhesap()
                Kaydet_goturicsayfa()
            ElseIf Gotur_hakkapak.Enabled = False Then
                Kaydet_goturkapak()
            ElseIf Gotur_Malzmfiyfark.Enabled = False Then
                Hakbirimmalfarkhesap()
                Kaydet_goturfiyfark()
            ElseIf Gotur_hakarkakap.Enabled = False Then
                Hakbirimarkahesap()
                Kaydet_goturarkasayfa()
            ElseIf Gotur_kesinhesap.Enabled = False Then
                If ComboBox4.Text = "KESİN" Then
                    Kaydet_goturkesinhesap()
                End If
            ElseIf Gotur_hakozet.Enabled = False Then
                Topunun(1) = AxMSFlexGrid1.TopRow
                Kaydet_goturhesapozet()
            ElseIf Kumulatifkesinhesap.Enabled = False Then
                If comboBox2.Text = "KESİN" Or ComboBox4.Text = "KESİN" Then
                    Kaydet_kumukesinhesap()
                End If
            ElseIf Kumalatifozet.Enabled = False Then
                Topunun(2) = AxMSFlexGrid1.TopRow
            End If
        End If
    End Sub


    ''' <summary>
    ''' Writes AxMSFlexGrid1 from row 1 and column 1 to the last cell as one quoted string into a
    ''' file named birimicsayfa plus haknobir, with 0 treated as 1. For example, haknobir 0 gives
    ''' birimicsayfa1 and 4 gives birimicsayfa4. Output mode replaces any earlier file.
    ''' </summary>
    Public Sub Kaydet_birimicsayfa()
        Dim yazi As Object
        Dim Adi As String = "birimicsayfa"
        If haknobir = 0 Then Adi += "1" Else Adi += (haknobir).ToString
        ' Nothing is written unless Baglantinasil returns 3 or more.
        If Not Ag_baglanti.Baglantinasil() >= 3 Then Exit Sub

        ' Any failure from here jumps to KayitHatasi, which reports Err.Description, closes file
        ' 47 and still resets galrotiadosyayolu.
        On Error GoTo KayitHatasi

        With AxMSFlexGrid1
            FileOpen(47, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Adi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1 : .Row = 1
            .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            ' Clip returns the selected range as tab-separated columns and CR-separated rows, the
            ' format the loaders paste back with the same selection.
            yazi = .Clip
            Write(47, yazi)
            FileClose(47)
        End With
        ' This runs only after a save was attempted. The early exit above leaves galrotiadosyayolu
        ' unchanged.
        galrotiadosyayolu = galrotiadosya1
        Exit Sub
KayitHatasi:
        MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        FileClose(47)
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Same save as Kaydet_birimicsayfa, but it uses file number 56 and a name starting birimkapak;
    ''' haknobir 0 again maps to 1.
    ''' </summary>
    Public Sub Kaydet_birimkapak()
        Dim yazi As Object
        Dim Adi As String = "birimkapak"
        If haknobir = 0 Then Adi += "1" Else Adi += (haknobir).ToString

        If Not Ag_baglanti.Baglantinasil() >= 3 Then Exit Sub

        On Error GoTo KayitHatasi
        With AxMSFlexGrid1
            FileOpen(56, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Adi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1 : .Row = 1
            .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            yazi = .Clip
            Write(56, yazi)
            FileClose(56)
        End With
        ' As in Kaydet_birimicsayfa, the path is reset after a save attempt, on success here and
        ' in KayitHatasi on failure.
        galrotiadosyayolu = galrotiadosya1
        Exit Sub
KayitHatasi:
        MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        FileClose(56)
        galrotiadosyayolu = galrotiadosya1
    End Sub

End Class
