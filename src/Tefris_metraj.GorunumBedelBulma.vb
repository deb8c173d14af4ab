' Menu handlers on the Tefris_metraj form that change how AxMSFlexGrid1 looks and build the two
' approximate-cost pages. Column text is hidden or shown by recoloring cells rather than by
' deleting values, and font and text color choices are kept in My.Settings. The two builder
' handlers run in the same order: save, check the guards, widen the layout, load purris.met into
' AxMSFlexGrid2, derive AxMSFlexGrid4 from it, copy that into AxMSFlexGrid1, trim the rows, reload
' AxMSFlexGrid4 from a second file, then merge and calculate. They also set the shared yuzdesat
' row, which PozOranlarigizMenu_Click later reads for the total line.
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Configuration.ConfigurationSettings
Imports System.Data.SQLite


Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides or shows the poz number column by making its text the same color as the background, or
    ''' restoring the normal color; the Checked state is read as it stands when the handler runs.
    ''' </summary>
    Private Sub PozNGizleMenu_Click(sender As Object, e As EventArgs) Handles PozNGizleMenu.Click
        ' Any error from a grid call is skipped so the loop does not stop halfway; the handlers
        ' below that use this form behave the same way.
        On Error Resume Next
        With AxMSFlexGrid1

            ' The poz column is 1 when Tarifler is disabled and 2 otherwise, so Col and ColSel
            ' both select that single column.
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

                ' Each pass moves Row and RowSel to one row so that CellForeColor applies only to
                ' that cell.
                For kze1 As Integer = 1 To (.Rows - 1)
                    ' When Mahal3 is disabled, row 1 keeps its current color and is neither
                    ' restored nor hidden.
                    If Mahal3.Enabled = False And kze1 = 1 Then
                        GoTo sonraki1

                    End If

                    .Row = kze1
                    .RowSel = kze1
                    .CellForeColor = .ForeColor

sonraki1:
                Next
            ElseIf PozNGizleMenu.Checked = True Then
                If Tarifler.Enabled = False Then
                    .Col = 1
                    .ColSel = 1

                    ' Step 2 visits rows 1, 3, 5 and so on, so in this branch only the odd rows
                    ' are hidden and the even rows keep their color.
                    For kze1 As Integer = 1 To (.Rows - 1) Step 2

                        .Row = kze1
                        .RowSel = kze1
                        .CellForeColor = .BackColorFixed

                    Next
                Else
                    .Col = 2
                    .ColSel = 2

                    For kze1 As Integer = 1 To (.Rows - 1)
                        If Mahal3.Enabled = False And kze1 = 1 Then
                            GoTo sonraki2

                        End If

                        .Row = kze1
                        .RowSel = kze1
                        ' Under Mahal3 the text takes the fixed-area back color, and otherwise the
                        ' normal cell back color, so it blends into whichever background that page
                        ' uses.
                        If Mahal3.Enabled = False Then
                            .CellForeColor = .BackColorFixed
                        Else
                            .CellForeColor = .BackColor
                        End If

sonraki2:
                    Next

                End If

            End If

        End With

    End Sub
    ''' <summary>
    ''' Rebuilds the title in textBox1 from asisinadi and adds the overall percentage only when the
    ''' menu is unchecked.
    ''' </summary>
    Private Sub GenelOrangizMenu_Click(sender As Object, e As EventArgs) Handles GenelOrangizMenu.Click

        On Error Resume Next
        If GenelOrangizMenu.Checked = False Then
            textBox1.Text = ""
            textBox1.Text = asisinadi
            textBox1.Text += "/tefriş pursantajı "
            textBox1.Text += " /tefriş imalatları yüzdesi= "
            ' The figure is sem(3) as a share of tem, for example 25000 / 100000 * 100 = 25. If
            ' this line raises an error, it is skipped and the title is left without the figure.
            textBox1.Text += (sem(3) / tem * 100).ToString
        ElseIf GenelOrangizMenu.Checked = True Then
            textBox1.Text = ""
            textBox1.Text = asisinadi
            textBox1.Text += "/tefriş pursantajı "

        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the percentage column 5 and the GENEL TOPLAM line, which is written at row
    ''' yuzdesat as set by the builder handlers.
    ''' </summary>
    Private Sub PozOranlarigizMenu_Click(sender As Object, e As EventArgs) Handles PozOranlarigizMenu.Click
        On Error Resume Next
        With AxMSFlexGrid1
            If PozOranlarigizMenu.Checked = False Then
                .Col = 5
                .ColSel = 5

                For kze1 As Integer = 1 To (.Rows - 1)
                    ' Only rows that have a poz number in column 2 are recolored; blank separator
                    ' rows are left alone.
                    If Trim(.TextMatrix(kze1, 2)) <> "" Then
                        .Row = kze1
                        .RowSel = kze1
                        .CellForeColor = .ForeColor
                    End If
                Next
                .TextMatrix(yuzdesat, 3) = "                               GENEL TOPLAM="

                If GruplaraOranMenu.Checked = True Then
                    ' The total is AxMSFlexGrid4 column 7 at row yuzdesat divided by the group
                    ' base sem(3), for example 40000 / 160000 * 100 = 25. If neither ratio menu is
                    ' checked, column 5 is left unchanged.
                    .TextMatrix(yuzdesat, 5) = AxMSFlexGrid4.TextMatrix(yuzdesat, 7) / sem(3) * 100

                ElseIf GeneleOranMenu.Checked = True Then
                    .TextMatrix(yuzdesat, 5) = AxMSFlexGrid4.TextMatrix(yuzdesat, 7) / tem * 100

                End If

            ElseIf PozOranlarigizMenu.Checked = True Then
                .Col = 5
                .ColSel = 5

                For kze1 As Integer = 1 To (.Rows - 1)
                    If Trim(.TextMatrix(kze1, 2)) <> "" Then
                        .Row = kze1
                        .RowSel = kze1
                        .CellForeColor = .BackColor
                    End If
                Next
                ' Hiding clears the label and the total instead of recoloring them, so they are
                ' recomputed the next time the total is shown.
                .TextMatrix(yuzdesat, 3) = ""
                .TextMatrix(yuzdesat, 5) = ""
                .TextMatrix(yuzdesat, 5) = ""
            End If
        End With
    End Sub
    ''' <summary>
    ''' Lets the user pick a font, saves it and applies it to the text boxes and the grid, then
    ''' re-lays out the grid only when the size actually changed.
    ''' </summary>
    Private Sub YaziTipleriMenu_Click(sender As Object, e As EventArgs) Handles YaziTipleriMenu.Click
        On Error Resume Next
        Dim yazitipiaynimi As Boolean
        FontDialog1.Font = My.Settings.fonttipi

        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Sizes above 11.3 points are dropped without a message and nothing is saved, so every
            ' size used below is at most 11.3.
            If FontDialog1.Font.Size > 11.3 Then

                Exit Sub
            End If
            My.Settings.fonttipi = FontDialog1.Font
            My.Settings.Save()
            Text1_yazibuyuk(textBox1, False)
            TextBox5.Font = FontDialog1.Font
            TextBox2.Font = FontDialog1.Font
            ' The flag is set only when the new size differs from the grid's current size, which
            ' is compared before the grid font is replaced on the next line.
            If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then

                yazitipiaynimi = True
            End If

            AxMSFlexGrid1.Font = TextBox5.Font
            If yazitipiaynimi = True Then
                ' The disabled page control is taken as the page now shown, and the first match in
                ' this ElseIf chain decides the re-layout, so the order of the chain matters.
                If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 11)
                    Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)

                ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
                    ' Row height depends on the point size: 9 pt gives 500 and 11 pt gives 600;
                    ' with the 11.3 limit, only sizes from just above 10 up to 11.3 reach 600.
                    If TextBox5.Font.Size <= 10 Then
                        For kze = 1 To (AxMSFlexGrid1.Rows - 1)
                            AxMSFlexGrid1.RowHeight(kze) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For kze = 1 To (AxMSFlexGrid1.Rows - 1)
                            AxMSFlexGrid1.RowHeight(kze) = 600
                        Next
                    End If
                ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False _
                        Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Or Pursantaj.Enabled = False Then
                    Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)

                ElseIf Mahal3.Enabled = False Then
                    If TextBox5.Font.Size <= 10 Then
                        ' Under Mahal3 the loop starts at row 2, so row 1 keeps its own height.
                        For kze = 2 To (AxMSFlexGrid1.Rows - 1)
                            AxMSFlexGrid1.RowHeight(kze) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For kze = 2 To (AxMSFlexGrid1.Rows - 1)
                            AxMSFlexGrid1.RowHeight(kze) = 600
                        Next
                    End If
                ElseIf Mahal1.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 3)
                    Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})
                ElseIf Mahal2.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 4)
                    Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})
                ElseIf Tarifler.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 2)
                    Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the chosen text color and applies it to the three text boxes and to both the normal
    ''' and fixed grid text colors.
    ''' </summary>
    Private Sub YaziRengiMenu_Click(sender As Object, e As EventArgs) Handles YaziRengiMenu.Click
        On Error Resume Next
        ColorDialog1.Color = My.Settings.Colorrengi
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.Colorrengi = ColorDialog1.Color
            My.Settings.Save()
            textBox1.ForeColor = ColorDialog1.Color
            TextBox5.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            ' PozNGizleMenu_Click restores hidden cells with the grid's ForeColor, so after this
            ' change they come back in the new color.
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Opens the help window and scrolls it to character offset 13000 by placing an empty selection
    ''' there before ScrollToCaret.
    ''' </summary>
    Private Sub IcindekilerMenu_Click(sender As Object, e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(13000, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub
    Private Sub HakkindaMenu_Click(sender As Object, e As EventArgs) Handles HakkindaMenu.Click
        Yardimhakkinda()

    End Sub

    ''' <summary>
    ''' Builds the approximate-cost page where each item's amount is set against a percentage of the
    ''' overall total, with a 7-column layout.
    ''' </summary>
    Private Sub GeneleOranlaBulMenu_Click(sender As Object, e As EventArgs) Handles GeneleOranlaBulMenu.Click
        ' Sonkaydet sets geridonus to stop this page from opening; the flag is reset here so that
        ' the next click starts fresh.
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If


        ' If measurement data changed and has not been carried into the METRAJ İCMALİ page, the
        ' user is sent there first, and that button is highlighted in aqua.
        If kesifguncel = True Then

            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical + vbOKOnly, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        If Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
            MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", vbInformation + vbOKOnly, "Bilgi")
            Exit Sub
        End If

        Dugme_Kullan()
        ' Only the KULLANICI mode runs the Agbag check, and the page is left unbuilt when
        ' bagyokdevam comes back False.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' Errors are suppressed only from here on, so any failure in the guards above still
        ' surfaces.
        On Error Resume Next
        Dim tutar As String
        Dim budosyayolu As String
        ' The form is widened and the right-side panels moved so they clear the wider grid; the
        ' other builder uses the same offsets shifted by 246.
        Me.Width = 1060
        panel1.Left = 827
        panel2.Left = 827
        Panel3.Left = 827
        Panel4.Left = 723
        Panel5.Left = 827
        TreeView1.Left = 290
        label1.Left = 841
        Calismakitap.Left = 880
        Anasayfa.Left = 880

        ' The suffix is appended to the existing title, and the menu is disabled at the end so one
        ' session does not append it twice.
        textBox1.Text += " /Tahmini Yaklaşık Maliyeti"
        With AxMSFlexGrid1
            .Clear()
            .Cols = 7
            ' 525 rows is the working capacity; the grid is trimmed to the real row count once the
            ' data is copied in.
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
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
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
            tutar = ""
            kze = 0

            Text1_yazibuyuk(textBox1, False)
            tutar = ""
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9

            ' Dir returns an empty string when the file is absent, and then AxMSFlexGrid2 stays
            ' empty after its Clear.
            budosyayolu = galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purris.met"
            If Dir(budosyayolu, FileAttribute.Normal) <> "" Then
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purris.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                ' Each Input overwrites tutar, so only the last field read from the file is kept
                ' and then pasted.
                While Not EOF(64)
                    Input(64, tutar)
                End While
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                ' Setting Clip pastes the text into the selection from row 1, column 0 to the last
                ' cell, with tabs splitting columns and line breaks splitting rows.
                AxMSFlexGrid2.Clip = Sayi_Yazi(tutar)
                FileClose(64)
            End If


            Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
            yuzdesat = 1
            ' Columns 1 to 3 are copied across one to one, and the amount in AxMSFlexGrid4 column
            ' 7 becomes the TUTARI column 4.
            For kze1 As Integer = 1 To (AxMSFlexGrid4.Rows - 1)
                .TextMatrix(kze1, 1) = AxMSFlexGrid4.TextMatrix(kze1, 1)
                .TextMatrix(kze1, 2) = AxMSFlexGrid4.TextMatrix(kze1, 2)
                .TextMatrix(kze1, 3) = AxMSFlexGrid4.TextMatrix(kze1, 3)
                .TextMatrix(kze1, 4) = AxMSFlexGrid4.TextMatrix(kze1, 7)
                If Trim(AxMSFlexGrid4.TextMatrix(kze1, 7)) <> "" Then

                    ' yuzdesat ends as the last row with an amount and stays 1 if there are none;
                    ' PozOranlarigizMenu_Click writes its total on this row.
                    yuzdesat = kze1
                End If
            Next

            Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)

            ' If row 12 is the last filled row, Rows becomes 13, which keeps rows 0 through 12 and
            ' drops the empty tail.
            .Rows = yuzdesat + 1

            ' AxMSFlexGrid4 is reused to hold ihalris.met, so the data derived above is discarded
            ' once it has been copied.
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 7

            tutar = ""

            budosyayolu = galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalris.met"
            If Dir(budosyayolu, FileAttribute.Normal) <> "" Then

                FileOpen(132, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalris.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)

                While Not EOF(132)
                    Input(132, tutar)
                End While
                ' Unlike the first file, this paste starts at column 1.
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = tutar
                FileClose(132)
            End If

            ' Merges the loaded data into AxMSFlexGrid1 using column numbers 5 and 0, and
            ' Hesapihal then calculates over the result.
            Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 0)
            .Visible = True
            .TopRow = 1
        End With

        Hesapihal(AxMSFlexGrid1)
        ' The builder and the navigation and editing tools are disabled while this page is shown,
        ' and other handlers read that disabled state to tell which page is active.
        GeneleOranlaBulMenu.Enabled = False
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False
        toolgerial.Enabled = False
        toolilerigit.Enabled = False
        WordBelgesineDonMenu.Enabled = False
    End Sub

    ''' <summary>
    ''' Builds the same page with two extra columns, the furnishing-work amount and its percentage,
    ''' which widens the layout to 9 columns.
    ''' </summary>
    Private Sub IslereOranlaBulMenu_Click(sender As Object, e As EventArgs) Handles IslereOranlaBulMenu.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If


        If kesifguncel = True Then

            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical + vbOKOnly, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        If Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
            MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", vbInformation + vbOKOnly, "Bilgi")
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        On Error Resume Next
        Dim tutar As String
        Dim budosyayolu As String
        ' Every right-side panel moves 246 further right, which matches the width added to the
        ' form (1306 − 1060).
        Me.Width = 1306
        panel1.Left = 1073
        panel2.Left = 1073
        Panel3.Left = 1073
        Panel4.Left = 969
        Panel5.Left = 1073
        TreeView1.Left = 536
        label1.Left = 1087
        Calismakitap.Left = 1126
        Anasayfa.Left = 1126

        textBox1.Text += " /Tahmini Yaklaşık Maliyeti"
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
            .TextMatrix(0, 6) = "TEFRİŞ İŞLERİ TUTARI"

            .TextMatrix(0, 7) = "TEFRİŞ İŞLERİ YÜZDESİNİ GİRİN"
            .TextMatrix(0, 8) = "Yaklaşık Maliyet"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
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
            tutar = ""
            kze = 0

            Text1_yazibuyuk(textBox1, False)
            tutar = ""
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            budosyayolu = galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purris.met"
            If Dir(budosyayolu, FileAttribute.Normal) <> "" Then
                ' Err is cleared first so that the check inside the loop sees only errors raised
                ' by Input.
                Err.Clear()
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purris.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                While Not EOF(64)
                    Input(64, tutar)
                    ' With On Error Resume Next active, a failed Input would otherwise keep the
                    ' loop going, so the loop ends as soon as an error is recorded.
                    If Err.Number <> 0 Then Exit While
                End While
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(tutar)
                FileClose(64)
            End If

            Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
            yuzdesat = 1
            For kze1 As Integer = 1 To (AxMSFlexGrid4.Rows - 1)
                .TextMatrix(kze1, 1) = AxMSFlexGrid4.TextMatrix(kze1, 1)
                .TextMatrix(kze1, 2) = AxMSFlexGrid4.TextMatrix(kze1, 2)
                .TextMatrix(kze1, 3) = AxMSFlexGrid4.TextMatrix(kze1, 3)
                .TextMatrix(kze1, 4) = AxMSFlexGrid4.TextMatrix(kze1, 7)
                If Trim(AxMSFlexGrid4.TextMatrix(kze1, 7)) <> "" Then

                    yuzdesat = kze1
                End If
            Next

            Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)

            .Rows = yuzdesat + 1

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            ' This time 9 columns are kept, so the 7-column paste that follows has room for the
            ' two furnishing columns.
            AxMSFlexGrid4.Cols = 9

            tutar = ""

            budosyayolu = galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalbransris.met"
            If Dir(budosyayolu, FileAttribute.Normal) <> "" Then
                FileOpen(133, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalbransris.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                While Not EOF(133)
                    Input(133, tutar)
                End While
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = tutar
                FileClose(133)

            End If


            ' Passing 7 here, where the other builder passes 0, brings in the furnishing
            ' percentage column as well as column 5.
            Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 7)
            .Visible = True
            .TopRow = 1
        End With

        ' Hesapihalbrans is the calculation paired with this 9-column layout, in the same way that
        ' Hesapihal is paired with the 7-column page.
        Hesapihalbrans(AxMSFlexGrid1)
        IslereOranlaBulMenu.Enabled = False
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False
        toolgerial.Enabled = False
        toolilerigit.Enabled = False
        WordBelgesineDonMenu.Enabled = False
    End Sub
End Class
