' Builds two printable pages for a lump-sum (Götürü Bedel) progress-payment job on the shared
' AxMSFlexGrid1: the final account sheet and the payment summary table. Both click handlers follow
' the same steps. They check the network link on a KULLANICI workstation, call Sonkaydet and
' Dugme_Kullan, widen the form and lay out AxMSFlexGrid1. They then fill helper grids by pasting
' text files from the job folder (galrotiadosyayolu, DosyaAdlari, isinadi) through the grid Clip
' property. Most file names end with the payment number from ComboBox3, so the combo boxes must be
' set before a click. Helper routines then fill and compute the page, and the pressed button is
' greyed out and disabled.
Imports System.IO.Ports
Imports System.Text.Encoding
Imports System.Security.AccessControl
Imports System.Management
Imports System.Data.SQLite

Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Final-account page. Columns 1 and 3 hold labels and columns 2 and 4 their values. Rows 11–18
    ''' list deductions not taken in earlier payments, and rows 19–20 form the signature block.
    ''' Stored data is loaded only when this payment's goturarkasayfa file exists; otherwise only
    ''' the empty template is shown.
    ''' </summary>
    Private Sub Gotur_kesinhesap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gotur_kesinhesap.Click
        ' On a KULLANICI workstation Agbag sets bagyokdevam, and False ends the handler before
        ' anything is saved or redrawn.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' Sonkaydet and Dugme_Kullan run before the grid is cleared below, so anything they read
        ' from the current page still sees it.
        Sonkaydet()
        Dugme_Kullan()
        ' The Geri_Al and Al arrays shrink to indices 0..1 and both counters go to -1, dropping
        ' history gathered on the previous page layout.
        ReDim Geri_Al_Yazi(1) : ReDim Geri_Al_Row(1) : ReDim Geri_Al_Col(1) : ReDim Al_Row(1) : ReDim Al_Col(1) : ReDim Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1
        ' From here on, any runtime error is skipped and the next statement runs. A failed file
        ' open or grid call leaves that part of the page blank instead of stopping the handler.
        On Error Resume Next
        With Me
            .Width = 1306
            panel1.Left = 1073 : Panel2.Left = 1073 : Panel3.Left = 1073
            Calis_Kitap.Left = 1121 : Ana_Sayfam.Left = 1121
            ' The title is appended, not replaced. With ComboBox3 "3" and ComboBox4 "4" the suffix
            ' reads "3 ve 4 Hakediş Kesin Hesap Fişi (Götürü Bedel)".
            Me.textBox1.Text += Me.ComboBox3.Text + " ve " + Me.ComboBox4.Text + " Hakediş Kesin Hesap Fişi (Götürü Bedel)"
        End With
        Call Text1_yazibuyuk(textBox1, True)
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
            ' flexMergeFree lets neighbouring cells with equal text merge in any row or column
            ' flagged by MergeRow/MergeCol below; the filler text written later depends on this.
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
            .TextMatrix(7, 3) = "% " & kdv & " KDV si:                   "
            .TextMatrix(8, 3) = "Tahakkuk Tutarı:             "
            .TextMatrix(9, 3) = "Kesintiler:                      "
            .TextMatrix(10, 3) = "Yüklenicinin Alacağı:        "
            ' The same heading goes in columns 2 and 3, so merged row 11 shows it once across both
            ' cells.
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
            ' Column 0 is only 10 twips wide, so these per-row values are stored in the grid
            ' rather than shown.
            .TextMatrix(1, 0) = "245"
            .TextMatrix(2, 0) = "245"
            For r As Byte = 3 To 10 : .TextMatrix(r, 0) = "25" : Next
            For r As Byte = 12 To 17 : .TextMatrix(r, 0) = "4" : Next
            .TextMatrix(20, 0) = "1"
            For r As Byte = 1 To 5
                ' Identical text in all five columns makes row 19 merge into one caption across
                ' the sheet. The single spaces in row 20 make it merge into one tall blank area,
                ' 1900 twips high.
                .TextMatrix(19, r) = "                                YÜKLENİCİ                                                                                                                  YAPI DENETİM GÖREVLİLERİ"
                .TextMatrix(20, r) = " "
            Next
            ' A single space in columns 1 and 5 of rows 11–18 makes those cells equal. With
            ' MergeCol(1) and MergeCol(5) set, they collapse into two blank vertical strips on
            ' either side of the deduction list.
            For r As Byte = 11 To 18
                .TextMatrix(r, 1) = " "
                .TextMatrix(r, 5) = " "
            Next
            .MergeRow(11) = True
            .MergeRow(12) = True
            .MergeRow(13) = True
            .MergeRow(14) = True
            .MergeRow(15) = True
            .MergeRow(16) = True
            .MergeRow(17) = True
            .MergeRow(18) = True
            .MergeRow(19) = True
            .MergeRow(20) = True
            .MergeCol(1) = True
            .MergeCol(5) = True
            .RowHeightMin = 600
            .ColWidth(0) = 10
            .ColWidth(1) = 2300
            .ColWidth(2) = 5600
            .ColWidth(3) = 2700
            .ColWidth(4) = 2500
            .ColWidth(5) = 2580
            ' Alignment 1 is left-centre and 4 is centre-centre, so label columns 1–2 read
            ' left-aligned and the rest are centred.
            .ColAlignment(1) = 1
            .ColAlignment(2) = 1
            .ColAlignment(3) = 4
            .ColAlignment(4) = 4
            .ColAlignment(5) = 4
            ' Rows 2 to Rows-2 (19) get the common height; rows 0, 1 and 20 are set individually
            ' just after.
            For r As Integer = 2 To .Rows - 2
                .RowHeight(r) = 470 : Next
            .RowHeight(0) = 10
            .RowHeight(1) = 600
            .RowHeight(20) = 1900
        End With
        ' Saved data is read only when this payment's back page exists; otherwise AxMSFlexGrid1
        ' keeps just the blank template.
        If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturarkasayfa" + Me.ComboBox3.Text) <> "" Then
            Dim öncekisayfamakine As String = ""
            ' Grid3 is cleared and sized to match Grid1 (6×21) even when no stored final account
            ' file exists.
            With AxMSFlexGrid3
                .Clear()
                .Cols = 6
                .Rows = 21
                If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturkesinhesap") <> "" Then
                    ' Err is cleared so the loop test sees only errors from this open and its
                    ' reads; a failed FileOpen ends the loop instead of polling EOF on an unopened
                    ' file number.
                    Err.Clear()
                    FileOpen(119, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturkesinhesap", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                    Do While Err.Number = 0 AndAlso Not EOF(119)
                        ' Each Input overwrites öncekisayfamakine, so after the loop it holds the
                        ' last field read, and that is what gets pasted.
                        Input(119, öncekisayfamakine) ' Okunur
                    Loop
                    ' Selecting from cell (1,1) to the last cell and assigning Clip pastes
                    ' tab-separated columns and carriage-return-separated rows, starting at row 1,
                    ' column 1.
                    .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                    .Clip = öncekisayfamakine
                    FileClose(119)
                    Call Hakbirimkesfissayfames()

                End If
            End With
            ' An empty result means no stored final account was read. The job name then goes into
            ' the İşin Adı cell, and this payment's cover file (goturkapak) is pasted into Grid2
            ' as source data.
            If Trim(öncekisayfamakine) = "" Then
                AxMSFlexGrid1.TextMatrix(1, 2) = asisinadi
                With AxMSFlexGrid2
                    .Clear()
                    .Cols = 5
                    .Rows = 29
                    Dim öncekisayfadegisken As String = ""
                    If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturkapak" + Me.ComboBox3.Text) <> "" Then
                        FileOpen(116, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturkapak" + Me.ComboBox3.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                        Do Until EOF(116)
                            Input(116, öncekisayfadegisken) ' Okunur
                        Loop
                        .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                        .Clip = öncekisayfadegisken
                        FileClose(116)
                    End If
                End With
            End If


            ' In this handler the back page goes into Grid4; the summary handler pastes the same
            ' file into Grid2.
            With AxMSFlexGrid4
                .Clear()
                .Cols = 4
                .Rows = 26
                Dim öncekisayfadegisken As String = ""
                If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturarkasayfa" + Me.ComboBox3.Text) <> "" Then
                    FileOpen(118, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturarkasayfa" + Me.ComboBox3.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                    Do Until EOF(118)
                        Input(118, öncekisayfadegisken) ' Okunur
                    Loop
                    .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                    .Clip = öncekisayfadegisken
                    FileClose(118)
                End If
            End With
            ' Hakbirimkesfissayfam gets True when no stored final account was read and False when
            ' one was pasted into Grid3.
            If Trim(öncekisayfamakine) = "" Then
                Call Hakbirimkesfissayfam(True)
            Else
                Call Hakbirimkesfissayfam(False)
            End If
            ' Hakbirimkesfishesap is called only after every helper grid has been loaded and the
            ' page routine has run.
            Call Hakbirimkesfishesap()
            With AxMSFlexGrid1
                ' The currency text in semisye(0) picks the imageList1 index: "TL" or blank gives
                ' 0, "$" gives 1 and "€" gives 2. Any other text leaves Girissifre.simgesay at its
                ' previous value.
                If semisye(0) = "TL" Or Trim(semisye(0)) = "" Then
                    Girissifre.simgesay = 0
                ElseIf semisye(0) = "$" Then
                    Girissifre.simgesay = 1
                ElseIf semisye(0) = "€" Then
                    Girissifre.simgesay = 2
                End If
                ' Only amount cells in column 4 of rows 3–10 whose Val is non-zero get the
                ' currency picture, placed right-centre by alignment 7. A cell holding "0", or
                ' text without a leading number, gets none.
                For r As Byte = 3 To 10
                    If Val(.TextMatrix(r, 4)) <> 0 Then
                        .Row = r
                        .Col = 4
                        .CellPicture = imageList1.Images(Girissifre.simgesay)

                        .CellPictureAlignment = 7
                    End If
                Next
            End With
        End If
        ' This runs on both paths, so the grid is shown and the button disabled even when no saved
        ' data was found.
        AxMSFlexGrid1.Visible = True
        Gotur_kesinhesap.Enabled = False : Gotur_kesinhesap.BackColor = Color.LightGray
    End Sub
    ''' <summary>
    ''' Payment summary page with one row per payment. The column headers give its formulas: c=a-b
    ''' for the period amount, An=c-d for the price-difference base, and c+F for the total. Unlike
    ''' the final-account handler, this one leaves the undo buffers untouched.
    ''' </summary>
    Private Sub Gotur_hakozet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Gotur_hakozet.Click
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        Sonkaydet()
        Dugme_Kullan()
        On Error Resume Next
        With Me
            .Width = 1306
            panel1.Left = 1073 : Panel2.Left = 1073 : Panel3.Left = 1073
            Calis_Kitap.Left = 1121 : Ana_Sayfam.Left = 1121
            Me.textBox1.Text += " /işine ait " + Me.ComboBox3.Text + " ve " + Me.ComboBox4.Text + " hakediş özeti (Götürü Bedel)"
        End With
        Call Text1_yazibuyuk(textBox1, True)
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
            ' Merging is turned off so equal amounts in neighbouring rows stay in separate cells
            ' of the table.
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
            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 600
            .ColWidth(0) = 10
            .ColWidth(1) = 1540
            .ColWidth(2) = 1340
            .ColWidth(3) = 1680
            .ColWidth(4) = 1680
            .ColWidth(5) = 1680
            .ColWidth(6) = 1680
            .ColWidth(7) = 1680
            .ColWidth(8) = 1000
            .ColWidth(9) = 1700
            .ColWidth(10) = 1700
            .ColAlignment(1) = 4
            .ColAlignment(2) = 4
            .ColAlignment(3) = 4
            .ColAlignment(4) = 4
            .ColAlignment(5) = 4
            .ColAlignment(6) = 4
            .ColAlignment(7) = 4
            .ColAlignment(8) = 4
            .ColAlignment(9) = 4
            .ColAlignment(10) = 4
            .RowHeight(0) = 740
            ' All 199 data rows get the same height, so a long summary scrolls evenly.
            For r As Integer = 1 To .Rows - 1
                .RowHeight(r) = 500
            Next
            Dim öncekisayfadegisken As String = ""
            ' The summary file carries no payment number; one file per job is pasted from row 1
            ' whatever ComboBox3 holds.
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturhesapozet") <> "" Then
                FileOpen(120, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturhesapozet", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                Do Until EOF(120)
                    Input(120, öncekisayfadegisken) ' Okunur
                Loop
                .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                .Clip = öncekisayfadegisken
                FileClose(120)
            End If
        End With
        With AxMSFlexGrid2
            .Clear()
            .Cols = 4
            .Rows = 26
            Dim öncekisayfadegisken As String = ""
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturarkasayfa" + Me.ComboBox3.Text) <> "" Then
                FileOpen(118, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturarkasayfa" + Me.ComboBox3.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                Do Until EOF(118)
                    Input(118, öncekisayfadegisken) ' Okunur
                Loop
                .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                .Clip = öncekisayfadegisken
                FileClose(118)
            End If
        End With
        With AxMSFlexGrid4
            .Clear() : .Cols = 5 : .Rows = 40
            Dim öncekisayfa As String = ""
            ' Grid4 receives the current payment's price-difference file from row 1 and, below,
            ' the previous payment's file from row 20.
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturfiyatfark" + Me.ComboBox3.Text) <> "" Then
                FileOpen(117, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturfiyatfark" + Me.ComboBox3.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                Do Until EOF(117)
                    Input(117, öncekisayfa) ' Okunur
                Loop
                .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                .Clip = öncekisayfa
                FileClose(117)
            End If
            öncekisayfa = ""
            ' With ComboBox3 "3", eski is 2 and goturfiyatfark2 is pasted from row 20, while "1"
            ' gives goturfiyatfark0. Zero, negative or non-numeric text skips this step.
            If Val(Me.ComboBox3.Text) > 0 Then
                Dim eski As Byte = CByte(Val(Me.ComboBox3.Text) - 1)
                If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturfiyatfark" + eski.ToString) <> "" Then
                    FileOpen(117, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\goturfiyatfark" + eski.ToString, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                    Do Until EOF(117)
                        Input(117, öncekisayfa) ' Okunur
                    Loop
                    .Col = 1 : .Row = 20 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                    .Clip = öncekisayfa
                    FileClose(117)
                End If
            End If
        End With
        Gotur_hakozet.Enabled = False : Gotur_hakozet.BackColor = Color.LightGray
        ' Hakbirimozetsayfam runs after Grid1, Grid2 and Grid4 are all loaded, and after the
        ' button is disabled.
        Call Hakbirimozetsayfam()
        AxMSFlexGrid1.Visible = True
        ' The scroll position is restored from Topunun(1). A value of zero or less falls back to
        ' the first data row.
        If Topunun(1) > 0 Then AxMSFlexGrid1.TopRow = Topunun(1) Else AxMSFlexGrid1.TopRow = 1
    End Sub


End Class
