' Handles the electrical quantity form's view and cost menu commands. Display toggles hide or
' reveal cells in AxMSFlexGrid1 by recoloring their text. Font and color choices are saved to
' My.Settings and then reapplied to the text boxes and grid. The two cost commands rebuild
' AxMSFlexGrid1 from files in the job folder: amounts come from purelk.met through AxMSFlexGrid2
' and AxMSFlexGrid4, saved percentages are merged in, and hesaplamalar computes the result. They
' set yuzdesat, the last row that holds an amount, which the percentage toggle later uses as its
' total row.
Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides or shows one column without deleting its text. Hiding paints the text in a background
    ''' color, and showing repaints it in the grid's ForeColor. The column is 1 when Tarifler is
    ''' disabled and 2 otherwise. When Mahal3 is disabled, row 1 is left untouched in both
    ''' directions.
    ''' </summary>
    Private Sub PozNGizleMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PozNGizleMenu.Click
        On Error Resume Next
        Dim i As Integer
        With AxMSFlexGrid1
            If PozNGizleMenu.Checked = False Then
                If Tarifler.Enabled = False Then
                    .Col = 1
                Else
                    .Col = 2
                End If
                If Tarifler.Enabled = False Then
                    .ColSel = 1
                Else
                    .ColSel = 2
                End If

                ' Setting Row and RowSel to the same index narrows the selection to one cell, so
                ' CellForeColor recolors only that cell.
                For i = 1 To .Rows - 1
                    If Mahal3.Enabled = False And i = 1 Then
                        Continue For
                    End If
                    .Row = i
                    .RowSel = i
                    .CellForeColor = .ForeColor
                Next
            ElseIf PozNGizleMenu.Checked = True Then
                If Tarifler.Enabled = False Then
                    .Col = 1
                    .ColSel = 1
                    ' In this layout only odd rows (1, 3, 5, ...) are hidden, and even rows keep
                    ' their color.
                    For i = 1 To .Rows - 1 Step 2
                        .Row = i
                        .RowSel = i
                        .CellForeColor = .BackColorFixed
                    Next
                Else
                    .Col = 2
                    .ColSel = 2
                    For i = 1 To .Rows - 1

                        If Mahal3.Enabled = False And i = 1 Then
                            Continue For
                        End If
                        .Row = i
                        .RowSel = i
                        ' With Mahal3 disabled the text takes the fixed-area background color;
                        ' otherwise it takes the normal cell background.
                        If Mahal3.Enabled = False Then
                            .CellForeColor = .BackColorFixed
                        Else
                            .CellForeColor = .BackColor
                        End If
                    Next
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the title from the job name on every click rather than appending to it, so repeated
    ''' clicks never stack suffixes. The unchecked state adds the electrical share of the whole,
    ''' sem(2) / tem * 100. For example, 30,000 / 200,000 * 100 gives 15.
    ''' </summary>
    Private Sub GenelOrangizMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenelOrangizMenu.Click
        On Error Resume Next
        If GenelOrangizMenu.Checked = False Then
            textBox1.Text = ""
            textBox1.Text = Sifre_reg.asisinadi
            textBox1.Text = textBox1.Text & "/elektrik pursantajı "
            textBox1.Text = textBox1.Text & " /elektrik imalatları yüzdesi= "
            ' If this expression fails, On Error Resume Next skips the line and the title ends
            ' after the label text.
            textBox1.Text = textBox1.Text & (sem(2) / tem * 100).ToString
        ElseIf GenelOrangizMenu.Checked = True Then
            textBox1.Text = ""
            textBox1.Text = Sifre_reg.asisinadi
            textBox1.Text = textBox1.Text & "/elektrik pursantajı "
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides percentage column 5, but only on rows whose column 2 is non-empty; blank rows
    ''' are left alone. The total row is yuzdesat, which the cost commands below set.
    ''' </summary>
    Private Sub PozOranlarigizMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PozOranlarigizMenu.Click
        On Error Resume Next
        Dim i As Integer
        With AxMSFlexGrid1
            If PozOranlarigizMenu.Checked = False Then
                .Col = 5
                .ColSel = 5
                For i = 1 To .Rows - 1
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        .Row = i
                        .RowSel = i
                        .CellForeColor = .ForeColor
                    End If
                Next
                ' The leading spaces push the label to the right in column 3, which is
                ' left-aligned.
                .TextMatrix(yuzdesat, 3) = "                               GENEL TOPLAM="
                If GruplaraOranMenu.Checked = True Then
                    ' The percentage is taken against sem(2) for the per-trade table and against
                    ' tem for the overall one. For example, 40,000 / 160,000 * 100 = 25. If CDbl
                    ' fails on empty or non-numeric text, On Error Resume Next skips this
                    ' assignment and the cell keeps its old text.
                    .TextMatrix(yuzdesat, 5) = CDbl(AxMSFlexGrid4.TextMatrix(yuzdesat, 7)) / sem(2) * 100
                Else
                    ' If neither GruplaraOranMenu nor GeneleOranMenu is checked, column 5 of the
                    ' total row keeps whatever it held.
                    If GeneleOranMenu.Checked = True Then
                        .TextMatrix(yuzdesat, 5) = CDbl(AxMSFlexGrid4.TextMatrix(yuzdesat, 7)) / tem * 100
                    End If
                End If

            ElseIf PozOranlarigizMenu.Checked = True Then
                .Col = 5
                .ColSel = 5
                For i = 1 To .Rows - 1
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        .Row = i
                        .RowSel = i
                        .CellForeColor = .BackColor
                    End If
                Next
                ' Clearing the label and the total leaves no visible summary while the column is
                ' hidden.
                .TextMatrix(yuzdesat, 3) = ""
                .TextMatrix(yuzdesat, 5) = ""
                .TextMatrix(yuzdesat, 5) = ""
            End If
        End With
    End Sub
    ''' <summary>
    ''' Lets the user pick a font, saves it and applies it to the text boxes and grid. The grid is
    ''' re-laid out only when the font size actually changed.
    ''' </summary>
    Private Sub YaziTipleriMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YaziTipleriMenu.Click
        On Error Resume Next
        Dim Mfont As Boolean
        FontDialog1.Font = My.Settings.fonttipi
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            ' A size above 11.3 is rejected silently even after OK, so nothing is saved or
            ' applied. A size of exactly 11.3 passes.
            If FontDialog1.Font.Size > 11.3 Then Exit Sub
            My.Settings.fonttipi = FontDialog1.Font
            My.Settings.Save()
            Fonksiyonlar.Text1_yazibuyuk(textBox1, False)
            TextBox5.Font = FontDialog1.Font
            TextBox2.Font = FontDialog1.Font
            ' This comparison must run before the next line replaces the grid font; otherwise the
            ' sizes would always match and Mfont would stay False.
            If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then Mfont = True
            AxMSFlexGrid1.Font = TextBox5.Font
            If Mfont = True Then
                ' Only the first branch whose button is disabled runs, and each branch re-lays out
                ' a different grid arrangement.
                If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                    Dim Row_select As Integer = 11
                    Fonksiyonlar.Hep_sec(AxMSFlexGrid1, Row_select)
                    Fonksiyonlar.Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
                    ' Fonts up to 10 points get rows of 500 twips, and larger ones get 600. For
                    ' example, changing from 9 to 11 points sets every data row to 600.
                    If TextBox5.Font.Size <= 10 Then
                        For kze = 1 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For kze = 1 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 600
                        Next
                    End If

                ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Or Pursantaj.Enabled = False Then
                    Fonksiyonlar.Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                ElseIf Mahal3.Enabled = False Then
                    If TextBox5.Font.Size <= 10 Then
                        ' Starts at row 2, which matches the row-1 skip used for this layout in
                        ' PozNGizleMenu_Click.
                        For kze = 2 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For kze = 2 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 600
                        Next
                    End If

                ElseIf Mahal1.Enabled = False Then
                    Dim Row_select As Integer = 3
                    Fonksiyonlar.Hep_sec(AxMSFlexGrid1, Row_select)
                    Dim colsayi() As Integer = {2, 3}
                    Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, colsayi)
                ElseIf Mahal2.Enabled = False Then
                    Dim Row_select As Integer = 4
                    Fonksiyonlar.Hep_sec(AxMSFlexGrid1, Row_select)
                    Dim colsayi() As Integer = {3, 4}
                    Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, colsayi)
                ElseIf Tarifler.Enabled = False Then
                    Dim Row_select As Integer = 2
                    Fonksiyonlar.Hep_sec(AxMSFlexGrid1, Row_select)
                    Dim colsayi() As Integer = {2, 2}
                    Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, colsayi)
                End If
            End If
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Saves the chosen color and applies it to the text boxes and to both normal and fixed grid
    ''' text. The toggles above restore hidden cells with the grid's ForeColor, so they pick up this
    ''' color too.
    ''' </summary>
    Private Sub YaziRengiMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YaziRengiMenu.Click
        On Error Resume Next
        ColorDialog1.Color = My.Settings.Colorrengi
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            My.Settings.Colorrengi = ColorDialog1.Color
            My.Settings.Save()
            textBox1.ForeColor = ColorDialog1.Color
            TextBox5.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Opens the help window at a fixed character offset. Select with length 0 only places the
    ''' caret, and ScrollToCaret brings that spot into view.
    ''' </summary>
    Private Sub IcindekilerMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(13000, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub
    Private Sub HakkindaMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HakkindaMenu.Click
        Call Ag_baglanti.Yardimhakkinda()
    End Sub
    ''' <summary>
    ''' Builds the cost table against the overall total. It checks state, lays out a 7-column grid,
    ''' fills amounts from purelk.met, merges saved percentages from ihalelk.met and runs Hesapihal.
    ''' </summary>
    Private Sub GeneleOranlaBulMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneleOranlaBulMenu.Click
        ' Sonkaydet saves first. When it sets Fonksiyonlar.geridonus the command is abandoned, and
        ' the flag is reset here so it does not block the next command.
        Sonkaydet()
        If Fonksiyonlar.geridonus = True Then
            Fonksiyonlar.geridonus = False
            Exit Sub
        End If

        ' When kesifguncel is set, the command stops and highlights Metrajicmali instead of
        ' building from the saved totals.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        ' The = operator binds tighter than Or, so this test is true when either comparison form
        ' is visible.
        If Mukayeseli.Visible Or Birimfiyatmukayeseli.Visible = True Then
            MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", MsgBoxStyle.Information, "Bilgi")
            Exit Sub
        End If
        Dugme_Kullan()
        ' Only the KULLANICI role checks the network. If Agbag leaves bagyokdevam False, the
        ' command ends before anything is changed.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' This comes after the guards, so errors in the checks above still raise. From here on, a
        ' failing statement is skipped.
        On Error Resume Next
        ' Widens the form and moves the side panels past the grid's right edge, which is 2 + 765 =
        ' 767.
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 723
        Panel5.Left = 828
        label1.Left = 837

        Calismakitap.Left = 893
        Anasayfa.Left = 893
        textBox1.Text = textBox1.Text & " /Tahmini Yaklaşık Maliyeti"
        With AxMSFlexGrid1
            .Clear()
            .Cols = 7
            ' The grid starts with 525 rows and is trimmed further down to the last row that holds
            ' an amount.
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                İMALATIN ADI"
            .TextMatrix(0, 4) = "TUTARI"
            .TextMatrix(0, 5) = "YÜZDESİNİ GİRİN"
            .TextMatrix(0, 6) = "Yaklaşık Maliyet"
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 450

            .ColAlignment(1) = 4

            .ColWidth(2) = 1450
            .ColAlignment(2) = 4
            .ColWidth(3) = 4200
            .ColAlignment(3) = 1
            .ColWidth(4) = 1600
            .ColAlignment(4) = 4
            .ColWidth(5) = 1700
            .ColAlignment(5) = 4
            .ColWidth(6) = 1700
            .ColAlignment(6) = 4

            Dim Read_data As String = ""
            kze = 0
            Fonksiyonlar.Text1_yazibuyuk(textBox1, False)
            Read_data = ""
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purelk.met") <> "" Then
                FileOpen(40, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purelk.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                ' Each Input overwrites Read_data, so after the loop it holds only the last field
                ' in the file, which is then pasted whole.
                Do Until EOF(40)
                    Input(40, Read_data)
                Loop
                ' Clip pastes tab- and CR-separated text into the selection, starting at row 1,
                ' column 0 and spanning all columns to the last row.
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sifre_reg.Sayi_Yazi(Read_data)
                FileClose(40)
            End If

            ' Goturubirimyerles fills AxMSFlexGrid4 from AxMSFlexGrid2, and column 7 of the result
            ' supplies each row's amount in column 4.
            Fonksiyonlar.Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
            yuzdesat = 1
            For i = 1 To AxMSFlexGrid4.Rows - 1
                .TextMatrix(i, 1) = AxMSFlexGrid4.TextMatrix(i, 1)
                .TextMatrix(i, 2) = AxMSFlexGrid4.TextMatrix(i, 2)
                .TextMatrix(i, 3) = AxMSFlexGrid4.TextMatrix(i, 3)
                .TextMatrix(i, 4) = AxMSFlexGrid4.TextMatrix(i, 7)
                ' yuzdesat ends on the last row that holds an amount, not on the number of such
                ' rows. Amounts in rows 1 to 12 with nothing after give 12, even if row 7 is
                ' blank. With no amounts it stays 1.
                If Trim(AxMSFlexGrid4.TextMatrix(i, 7)) <> "" Then
                    yuzdesat = i
                End If
            Next
            ' Man_sirakoyilk runs before the grid is trimmed, so it still sees all 525 rows.
            Fonksiyonlar.Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            ' Keeps the header plus rows up to yuzdesat; for example, 12 gives 13 rows.
            .Rows = yuzdesat + 1
            ' AxMSFlexGrid4 is reused as a buffer for the saved percentages, so its amount data is
            ' discarded here after being copied into column 4.
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 7
            Read_data = ""
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ihalelk.met") <> "" Then
                FileOpen(126, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ihalelk.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do Until EOF(126)
                    Input(126, Read_data)
                Loop
                ' Unlike purelk.met, this text is pasted exactly as read and starts at column 1.
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Read_data
                FileClose(126)
            End If
            ' Merges the saved percentages into AxMSFlexGrid1 with arguments 5 and 0. Column 5 is
            ' the "YÜZDESİNİ GİRİN" column of this layout.
            Fonksiyonlar.Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 0)
            .Visible = True
            .TopRow = 1
        End With
        ' Hesapihal runs only after the grid is filled and trimmed. The menu item and tools are
        ' then disabled, so the command cannot be run again from them.
        hesaplamalar.Hesapihal(AxMSFlexGrid1)
        GeneleOranlaBulMenu.Enabled = False
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
        WordBelgesineDonMenu.Enabled = False
    End Sub
    ''' <summary>
    ''' Follows the same flow as GeneleOranlaBulMenu_Click, but against per-trade totals. It uses a
    ''' 9-column grid with a second amount and percentage pair, reads ihalbranselk.met and computes
    ''' with Hesapihalbrans.
    ''' </summary>
    Private Sub IslereOranlaBulMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IslereOranlaBulMenu.Click
        Sonkaydet()
        If Fonksiyonlar.geridonus = True Then
            Fonksiyonlar.geridonus = False
            Exit Sub
        End If


        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        If Mukayeseli.Visible Or Birimfiyatmukayeseli.Visible = True Then
            MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", MsgBoxStyle.Information, "Bilgi")
            Exit Sub
        End If
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        On Error Resume Next
        ' The form is wider to fit the 1070-wide grid, and the panels move right to match.
        Me.Width = 1306
        panel1.Left = 1074
        panel2.Left = 1074
        Panel3.Left = 1074
        Panel4.Left = 969
        Panel5.Left = 1074
        label1.Left = 1083

        Calismakitap.Left = 1139
        Anasayfa.Left = 1139
        textBox1.Text = textBox1.Text & " /Tahmini Yaklaşık Maliyeti"
        With AxMSFlexGrid1
            .Clear()
            .Cols = 9
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .FixedCols = 1
            .FixedRows = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                İMALATIN ADI"
            .TextMatrix(0, 4) = "TUTARI"
            .TextMatrix(0, 5) = "YÜZDESİNİ GİRİN"
            .TextMatrix(0, 6) = "ELEKTRİK İŞLERİ TUTARI"

            .TextMatrix(0, 7) = "ELEKTRİK İŞLERİ YÜZDESİNİ GİRİN"

            .TextMatrix(0, 8) = "Yaklaşık Maliyet"
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 500

            .ColAlignment(1) = 4

            .ColWidth(2) = 1500
            .ColAlignment(2) = 4
            .ColWidth(3) = 4670
            .ColAlignment(3) = 1
            .ColWidth(4) = 1600
            .ColAlignment(4) = 4
            .ColWidth(5) = 1900
            .ColAlignment(5) = 4
            .ColWidth(6) = 1800
            .ColAlignment(6) = 4
            .ColWidth(7) = 1900
            .ColAlignment(7) = 4
            .ColWidth(8) = 1800
            .ColAlignment(8) = 4
            Dim Read_data As String = ""
            kze = 0
            Fonksiyonlar.Text1_yazibuyuk(textBox1, False)
            Read_data = ""
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purelk.met") <> "" Then
                ' Err is cleared so the check inside the loop only sees read errors. Under On
                ' Error Resume Next a failing Input raises nothing, so leaving on the first error
                ' keeps the loop from repeating the failing read.
                Err.Clear()
                FileOpen(40, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purelk.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do Until EOF(40)
                    Input(40, Read_data)
                    If Err.Number <> 0 Then Exit Do
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sifre_reg.Sayi_Yazi(Read_data)
                FileClose(40)
            End If
            Fonksiyonlar.Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
            yuzdesat = 1
            For i = 1 To AxMSFlexGrid4.Rows - 1
                .TextMatrix(i, 1) = AxMSFlexGrid4.TextMatrix(i, 1)
                .TextMatrix(i, 2) = AxMSFlexGrid4.TextMatrix(i, 2)
                .TextMatrix(i, 3) = AxMSFlexGrid4.TextMatrix(i, 3)
                .TextMatrix(i, 4) = AxMSFlexGrid4.TextMatrix(i, 7)
                If Trim(AxMSFlexGrid4.TextMatrix(i, 7)) <> "" Then
                    yuzdesat = i
                End If
            Next
            Fonksiyonlar.Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            ' The grid is trimmed to yuzdesat the same way as in the overall version.
            .Rows = yuzdesat + 1
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            ' This buffer has nine columns here, against seven for ihalelk.met, so the branch
            ' file's extra columns fit.
            AxMSFlexGrid4.Cols = 9
            Read_data = ""
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ihalbranselk.met") <> "" Then
                FileOpen(127, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ihalbranselk.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)

                Do Until EOF(127)
                    Input(127, Read_data)
                Loop
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Read_data
                FileClose(127)
            End If
            ' Arguments 5 and 7 match the two percentage columns of this layout.
            Fonksiyonlar.Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 7)
            .Visible = True
            .TopRow = 1
        End With
        hesaplamalar.Hesapihalbrans(AxMSFlexGrid1)
        IslereOranlaBulMenu.Enabled = False
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
        WordBelgesineDonMenu.Enabled = False
    End Sub
End Class
