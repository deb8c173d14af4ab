' Turns the main grid AxMSFlexGrid1 into summary listings, saves it to disk, and handles the menu,
' toolbar and mouse events for preview, print, export, search, fonts and colours. The form knows
' which of eight views is showing by which button is disabled: the detail buttons Insaat, Tesisat,
' Elektrik and Tefris, and the summary buttons Insaat_icmal through Tefris_icmal. Before a view is
' left, Sonkaydet stores the grid's TopRow in Topunun at that view's index 0–7 and, for summary
' views, writes the grid to a .met file. Opening a summary view later restores its scroll position
' from the same slot. Most handlers switch on On Error Resume Next, so a failing step is skipped
' instead of raised.
Partial Class Analiz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid as the electrical summary: 8 columns, 1000 rows, header in row 0.
    ''' Sonkaydet has to run first because it finds the view being left by which button is still
    ''' disabled. Once Elektrik_icmal is disabled further down, that test would point at this view
    ''' instead.
    ''' </summary>
    Private Sub Elektrik_icmal_Click(sender As Object, e As EventArgs) Handles Elektrik_icmal.Click

        Sonkaydet()
        Dugme_Kullan()
        ' When bilgisayar_sec is "KULLANICI", Agbag runs. If it leaves bagyokdevam False, the
        ' handler returns and the grid is untouched.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' From here on, errors are ignored, so a failing grid call or helper leaves a partly built
        ' grid and the handler keeps going.
        On Error Resume Next

        TextBox1.Text = TextBox1.Text + " /elektrik analiz girdileri listesi"
        Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8

            .Rows = 1000
            .FixedCols = 1
            .FixedRows = 1

            ' The height follows the form's height minus 145, so the grid fills the space below
            ' its fixed Top of 98.
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765

            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "RAYİÇ NO"
            ' Column 3 is left-aligned (ColAlignment 1), so the leading spaces push its header
            ' toward the middle of the 4000-twip column.
            .TextMatrix(0, 3) = "                        İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİMİ"
            .TextMatrix(0, 5) = "B.FİYAT"
            .TextMatrix(0, 6) = "TOPLAM MİKTAR"
            .TextMatrix(0, 7) = "TOPLAM FİYAT"

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500

            ' A 10-twip width makes the fixed column 0 almost invisible, so the visible table
            ' starts at SN in column 1.
            .ColWidth(0) = 10

            .ColWidth(1) = 500
            ' Alignment 4 centres a column. Only column 3, the long item name, is left-aligned.
            .ColAlignment(1) = 4
            .ColWidth(2) = 1500
            .ColAlignment(2) = 4
            .ColWidth(3) = 4000
            .ColAlignment(3) = 1
            .ColWidth(4) = 800
            .ColAlignment(4) = 4
            .ColWidth(5) = 1300
            .ColAlignment(5) = 4
            .ColWidth(6) = 1500
            .ColAlignment(6) = 4
            .ColWidth(7) = 1500
            .ColAlignment(7) = 4

            ' Data row height follows TextBox1's font size: 500 twips at 10 points or less, 600
            ' above. The two tests cover every size, so each of rows 1–999 gets one of the two
            ' values.
            If (TextBox1.Font.Size <= 10) Then
                For j = 1 To .Rows - 1

                    .RowHeight(j) = 500

                Next
            ElseIf (TextBox1.Font.Size > 10) Then
                For j = 1 To .Rows - 1

                    .RowHeight(j) = 600
                Next
            End If

            ' AxMSFlexGrid2 and AxMSFlexGrid4 are cleared and resized before Icmaliskalelk and
            ' Icmalanaelk run, so those calls start from empty grids of 9×525 and 10×6000.
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Cols = 9

            AxMSFlexGrid2.Rows = 525

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Cols = 10
            AxMSFlexGrid4.Rows = 6000
            Icmaliskalelk()
            Icmalanaelk(AxMSFlexGrid4)
            listele()
            Elektrik_icmal.Enabled = False
            Elektrik_icmal.BackColor = Color.LightGray
            .Visible = True
            ' Topunun(6) is the slot Sonkaydet fills while this summary is showing. If the user
            ' left at TopRow 240, returning scrolls to 240. A stored 0 means no position was kept,
            ' so the list starts at row 1.
            If Topunun(6) > 0 Then .TopRow = Topunun(6) Else .TopRow = 1
        End With
    End Sub
    ''' <summary>
    ''' Builds the same 8-column layout as the electrical summary for the tefriş-peyzaj summary. It
    ''' uses Icmaliskaltefris and Icmalanatefris, disables Tefris_icmal and restores scroll slot 7.
    ''' </summary>
    Private Sub Tefris_icmal_Click(sender As Object, e As EventArgs) Handles Tefris_icmal.Click
        Sonkaydet()
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        On Error Resume Next

        TextBox1.Text = TextBox1.Text + " /tefriş-peyzaj analiz girdileri listesi"
        Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8

            .Rows = 1000
            .FixedCols = 1
            .FixedRows = 1

            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765


            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "RAYİÇ NO"
            .TextMatrix(0, 3) = "                        İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİMİ"
            .TextMatrix(0, 5) = "B.FİYAT"
            .TextMatrix(0, 6) = "TOPLAM MİKTAR"
            .TextMatrix(0, 7) = "TOPLAM FİYAT"

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500

            .ColWidth(0) = 10

            .ColWidth(1) = 500
            .ColAlignment(1) = 4
            .ColWidth(2) = 1500
            .ColAlignment(2) = 4
            .ColWidth(3) = 4000
            .ColAlignment(3) = 1
            .ColWidth(4) = 800
            .ColAlignment(4) = 4
            .ColWidth(5) = 1300
            .ColAlignment(5) = 4
            .ColWidth(6) = 1500
            .ColAlignment(6) = 4
            .ColWidth(7) = 1500
            .ColAlignment(7) = 4

            If (TextBox1.Font.Size <= 10) Then
                For j = 1 To .Rows - 1

                    .RowHeight(j) = 500
                Next
            ElseIf (TextBox1.Font.Size > 10) Then
                For j = 1 To .Rows - 1

                    .RowHeight(j) = 600
                Next
            End If

            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Cols = 9

            AxMSFlexGrid2.Rows = 525

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Cols = 10
            AxMSFlexGrid4.Rows = 6000
            Icmaliskaltefris()
            Icmalanatefris(AxMSFlexGrid4)
            listele()
            Tefris_icmal.Enabled = False
            Tefris_icmal.BackColor = Color.LightGray
            .Visible = True
            ' Slot 7 is filled by Sonkaydet while Tefris_icmal is the disabled button.
            If Topunun(7) > 0 Then .TopRow = Topunun(7) Else .TopRow = 1
        End With

    End Sub

    ''' <summary>
    ''' Checks the buttons in a fixed order and acts on the first disabled one. It stores the grid's
    ''' TopRow in that view's Topunun slot (detail views 0–3, summaries 4–7). Only summary views are
    ''' also written to disk, before their position is stored. If no button is disabled, nothing
    ''' happens. If several are disabled, only the earliest in this order counts.
    ''' </summary>
    Public Sub Sonkaydet()
        If Insaat.Enabled = False Then
            Topunun(0) = AxMSFlexGrid1.TopRow
        ElseIf Tesisat.Enabled = False Then
            Topunun(1) = AxMSFlexGrid1.TopRow
        ElseIf Elektrik.Enabled = False Then
            Topunun(2) = AxMSFlexGrid1.TopRow
        ElseIf Tefris.Enabled = False Then
            Topunun(3) = AxMSFlexGrid1.TopRow
        ElseIf Insaat_icmal.Enabled = False Then
            Kaydet_insaatanaliz()
            Topunun(4) = AxMSFlexGrid1.TopRow
        ElseIf Tesisat_icmal.Enabled = False Then
            Kaydet_tesisatanaliz()
            Topunun(5) = AxMSFlexGrid1.TopRow
        ElseIf Elektrik_icmal.Enabled = False Then
            Kaydet_elkanaliz()
            Topunun(6) = AxMSFlexGrid1.TopRow
        ElseIf Tefris_icmal.Enabled = False Then
            Kaydet_tefanaliz()
            Topunun(7) = AxMSFlexGrid1.TopRow
        End If
    End Sub
    ''' <summary>
    ''' Writes every non-fixed cell of the grid to analizins.met in the work's folder, replacing any
    ''' existing file because of OpenMode.Output. When Baglantinasil returns less than 3, nothing is
    ''' written and galrotiadosyayolu is left as it was.
    ''' </summary>
    Public Sub Kaydet_insaatanaliz()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            ' The path is galrotiadosyayolu, then "Galrotia Dosyalar", then DosyaAdlari, then
            ' isinadi. The four save routines use file numbers 136 to 139, one each.
            FileOpen(136, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\analizins.met", OpenMode.Output, OpenAccess.Write) ' Open file.
            ' Selecting from cell (1,1) to (Rows-1, Cols-1) leaves header row 0 and fixed column 0
            ' out of Clip. Blank trailing rows up to row 999 are still included.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1     ' Extend selection.
            .RowSel = .Rows - 1
            ' Clip returns the selected cells as one string, with tabs between columns and
            ' carriage returns between rows.
            ' Write stores the text in quotes, as one field.
            Write(136, .Clip) ' Yaz dosyaya
            FileClose(136) ' Close file.
        End With
        ' The folder path is set back to galrotiadosya1 after every save attempt, including a
        ' failed write, since errors are skipped.
        galrotiadosyayolu = galrotiadosya1

    End Sub
    ''' <summary>
    ''' Works the same way as Kaydet_insaatanaliz for the installation summary: file analiztes.met,
    ''' file number 137, same Baglantinasil gate and path reset.
    ''' </summary>
    Public Sub Kaydet_tesisatanaliz()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(137, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\analiztes.met", OpenMode.Output, OpenAccess.Write) ' Open file.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1     ' Extend selection.
            .RowSel = .Rows - 1
            Write(137, .Clip) ' Write to file.
            FileClose(137) ' Close file.
        End With
        galrotiadosyayolu = galrotiadosya1

    End Sub
    ''' <summary>
    ''' Works the same way as Kaydet_insaatanaliz for the electrical summary: file analizelk.met,
    ''' file number 138.
    ''' </summary>
    Public Sub Kaydet_elkanaliz()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(138, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\analizelk.met", OpenMode.Output, OpenAccess.Write) ' Open file.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1     ' Extend selection.
            .RowSel = .Rows - 1
            Write(138, .Clip) ' Write to file.
            FileClose(138) ' Close file.
        End With
        galrotiadosyayolu = galrotiadosya1

    End Sub
    ''' <summary>
    ''' Works the same way as Kaydet_insaatanaliz for the tefriş summary: file analizris.met, file
    ''' number 139.
    ''' </summary>
    Public Sub Kaydet_tefanaliz()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(139, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\analizris.met", OpenMode.Output, OpenAccess.Write) ' Open file.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1     ' Extend selection.
            .RowSel = .Rows - 1
            Write(139, .Clip) ' Write to file.
            FileClose(139) ' Close file.
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Scans upward from the last row for the last row that has text in any column from 1 on. yz1
    ''' is not declared here, so the row found stays in that shared variable.
    ''' </summary>
    Private Sub OnizlemeMenu_Click(sender As Object, e As EventArgs) Handles OnizlemeMenu.Click
        On Error Resume Next
        Dim k As Integer = AxMSFlexGrid1.Rows - 1
        Dim i As Byte
        ' If the grid has 1000 rows and row 37 is the last filled one, the scan stops with yz1 =
        ' 37. If every row is blank, the loop ends with yz1 one below FixedRows, that is 0.
        For yz1 = k To AxMSFlexGrid1.FixedRows Step -1
            For i = 1 To AxMSFlexGrid1.Cols - 1
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, i)) <> "" Then GoTo Bulundu
            Next i
        Next yz1
Bulundu:

        dikeymi = True
        celpic = False
        On_izleme_grid.Show()
        On_izleme_grid.BringToFront()
        ' Detail views pass 9 to Flexizle and summary views pass 8. If no view button is disabled,
        ' the preview form is still shown but Flexizle is not called.
        If Insaat.Enabled = False Or Tesisat.Enabled = False Or Elektrik.Enabled = False Or Tefris.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 9, 0, 0)
        ElseIf Insaat_icmal.Enabled = False Or Tesisat_icmal.Enabled = False Or Elektrik_icmal.Enabled = False Or Tefris_icmal.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 8, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same upward scan as the preview. Here an empty grid (yz1 below 1) ends the handler
    ''' before anything is printed.
    ''' </summary>
    Private Sub YazdirMenu_Click(sender As Object, e As EventArgs) Handles YazdirMenu.Click
        On Error Resume Next
        Dim k As Integer = AxMSFlexGrid1.Rows - 1
        Dim i As Byte
        For yz1 = k To AxMSFlexGrid1.FixedRows Step -1
            For i = 1 To AxMSFlexGrid1.Cols - 1
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, i)) <> "" Then GoTo Bulundu
            Next i
        Next yz1
Bulundu:
        If yz1 < 1 Then Exit Sub
        dikeymi = True
        celpic = False
        If Insaat.Enabled = False Or Tesisat.Enabled = False Or Elektrik.Enabled = False Or Tefris.Enabled = False Then
            ' Detail views pass 9 to FlexGridPrint and summary views pass 8, together with
            ' AxMSFlexGrid3.
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)
        ElseIf Insaat_icmal.Enabled = False Or Tesisat_icmal.Enabled = False Or Elektrik_icmal.Enabled = False Or Tefris_icmal.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' Shows the search panel and puts the cursor in its text box. The search itself runs from
    ''' Bulbutton.
    ''' </summary>
    Private Sub BulMenu_Click(sender As Object, e As EventArgs) Handles BulMenu.Click
        Panel5.Visible = True
        Bultext.Focus()
    End Sub
    ''' <summary>
    ''' Sonkaydet runs before the form closes, so the current position and any summary file are kept
    ''' before leaving.
    ''' </summary>
    Private Sub CalismaKitaplariMenu_Click(sender As Object, e As EventArgs) Handles CalismaKitaplariMenu.Click
        Sonkaydet()
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub
    ''' <summary>
    ''' Saves the current view, then closes this form and Calisma_kitaplari before showing Galrotia.
    ''' </summary>
    Private Sub AnasayfaMenu_Click(sender As Object, e As EventArgs) Handles AnasayfaMenu.Click
        Sonkaydet()
        Me.Close()
        Calisma_kitaplari.Close()
        Galrotia.Show()
    End Sub
    Private Sub KopyalaMenu_Click(sender As Object, e As EventArgs) Handles KopyalaMenu.Click
        Yazı_kopyala(AxMSFlexGrid1)
    End Sub
    ''' <summary>
    ''' Detail views pass Cols-2 to Hep_sec and summary views pass Cols-1. For the 8-column summary
    ''' grid, that is 7.
    ''' </summary>
    Private Sub HepsinisecMenu_Click(sender As Object, e As EventArgs) Handles HepsinisecMenu.Click
        If Insaat.Enabled = False Or Tesisat.Enabled = False Or Elektrik.Enabled = False Or Tefris.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 2)
        ElseIf Insaat_icmal.Enabled = False Or Tesisat_icmal.Enabled = False Or Elektrik_icmal.Enabled = False Or Tefris_icmal.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
        End If

    End Sub
    ''' <summary>
    ''' Exports through Girissifre.Exele_Cevir with a name for each view: 8 for detail views, 7 for
    ''' summaries, and the last filled row in yz1. Each button is tested on its own so the name
    ''' matches the view. If none is disabled, nothing is exported.
    ''' </summary>
    Private Sub WordBelgesineDonMenu_Click(sender As Object, e As EventArgs) Handles WordBelgesineDonMenu.Click
        On Error Resume Next
        Dim k As Integer = AxMSFlexGrid1.Rows - 1
        Dim i As Integer
        For yz1 = k To AxMSFlexGrid1.FixedRows Step -1
            For i = 1 To AxMSFlexGrid1.Cols - 1
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, i)) <> "" Then GoTo Bulundu
            Next i
        Next yz1
Bulundu:
        If Insaat.Enabled = False Then
            Girissifre.Exele_Cevir("inşaat_analizi", 8, yz1, AxMSFlexGrid1)
        ElseIf Tesisat.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_analizi", 8, yz1, AxMSFlexGrid1)
        ElseIf Elektrik.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_analizi", 8, yz1, AxMSFlexGrid1)
        ElseIf Tefris.Enabled = False Then
            Girissifre.Exele_Cevir("tefriş_analizi", 8, yz1, AxMSFlexGrid1)
        ElseIf Insaat_icmal.Enabled = False Then
            Girissifre.Exele_Cevir("inşaat_analiz_icmali", 7, yz1, AxMSFlexGrid1)

        ElseIf Tesisat_icmal.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_analiz_icmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Elektrik_icmal.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_analiz_icmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Tefris_icmal.Enabled = False Then
            Girissifre.Exele_Cevir("tefriş_analiz_icmali", 7, yz1, AxMSFlexGrid1)
        End If
    End Sub
    ''' <summary>
    ''' Fonts larger than 11.3 points are dropped without a message, and the saved setting stays as
    ''' it was. Otherwise the font is saved and applied to the text boxes and the grid.
    ''' </summary>
    Private Sub YazitipleriMenu_Click(sender As Object, e As EventArgs) Handles YazitipleriMenu.Click
        On Error Resume Next
        FontDialog1.Font = My.Settings.fonttipi
        Dim deger As Boolean
        If FontDialog1.ShowDialog() = DialogResult.OK Then
            If FontDialog1.Font.Size > 11.3 Then Exit Sub
            My.Settings.fonttipi = Me.FontDialog1.Font
            My.Settings.Save()
            Text1_yazibuyuk(TextBox1, False)
            TextBox2.Font = Me.FontDialog1.Font
            TextBox5.Font = Me.FontDialog1.Font
            ' This comparison must come before the grid font is replaced. Afterwards both sizes
            ' would be equal and the row heights would never be redone.
            If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then deger = True
            AxMSFlexGrid1.Font = TextBox5.Font
            If deger = True Then
                ' These are the same 500/600-twip rules used when a summary grid is built, so the
                ' rows stay in step with the new font size.
                If (TextBox1.Font.Size <= 10) Then
                    For j = 1 To AxMSFlexGrid1.Rows - 1

                        AxMSFlexGrid1.RowHeight(j) = 500
                    Next
                ElseIf (TextBox1.Font.Size > 10) Then
                    For j = 1 To AxMSFlexGrid1.Rows - 1

                        AxMSFlexGrid1.RowHeight(j) = 600
                    Next
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' The chosen colour is saved in the settings and applied to the text boxes and to both the
    ''' normal and the fixed-cell text of the grid.
    ''' </summary>
    Private Sub YazirengiMenu_Click(sender As Object, e As EventArgs) Handles YazirengiMenu.Click
        On Error Resume Next
        ColorDialog1.Color = My.Settings.Colorrengi
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            My.Settings.Colorrengi = ColorDialog1.Color
            My.Settings.Save()
            TextBox1.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color

            TextBox5.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color


        End If
    End Sub

    ''' <summary>
    ''' Opens the help form, sets the caret at a fixed character position in RichTextBox1 and
    ''' scrolls there, so the help opens at that point rather than at the top.
    ''' </summary>
    Private Sub IcindekilerMenu_Click(sender As Object, e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next

        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(52650, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub
    Private Sub HakkindaMenu_Click(sender As Object, e As EventArgs) Handles HakkindaMenu.Click
        Yardimhakkinda()
    End Sub
    ''' <summary>
    ''' The toolbar and context-menu handlers below forward to the matching menu handlers with the
    ''' same sender and arguments, so both paths behave identically.
    ''' </summary>
    Private Sub Toolbul_Click(sender As Object, e As EventArgs) Handles Toolbul.Click
        BulMenu_Click(sender, e)
    End Sub
    Private Sub Toolonizleme_Click(sender As Object, e As EventArgs) Handles Toolonizleme.Click
        OnizlemeMenu_Click(sender, e)
    End Sub
    Private Sub Toolyazdir_Click(sender As Object, e As EventArgs) Handles Toolyazdir.Click
        YazdirMenu_Click(sender, e)
    End Sub
    Private Sub Toolyardim_Click(sender As Object, e As EventArgs) Handles Toolyardim.Click
        IcindekilerMenu_Click(sender, e)
    End Sub
    Private Sub Menukopyala_Click(sender As Object, e As EventArgs) Handles Menukopyala.Click
        KopyalaMenu_Click(sender, e)
    End Sub
    Private Sub Menuhepsinisec_Click(sender As Object, e As EventArgs) Handles Menuhepsinisec.Click
        HepsinisecMenu_Click(sender, e)
    End Sub

#Region "Kelime bul"
    Private Sub Bulbutton_Click(sender As Object, e As EventArgs) Handles Bulbutton.Click
        Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, {2, 3})


    End Sub

    Private Sub Cikbutton_Click(sender As Object, e As EventArgs) Handles Cikbutton.Click
        Panel5.Visible = False
        a12 = 0
        a13 = 0
    End Sub
#End Region
    ''' <summary>
    ''' The form's wheel delta is passed to Ortatekerim with its sign, positive when scrolling up
    ''' and negative when scrolling down.
    ''' </summary>
    Private Sub Analiz_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub
    Private Sub AxMSFlexGrid1_MouseDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        ' Button value 2 is the right mouse button. MousePosition is in screen coordinates, which
        ' is what ContextMenuStrip.Show(x, y) expects.
        If (e.button = 2) Then
            contextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

End Class
