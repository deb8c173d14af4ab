' Menu handlers for the installation form: view toggles, font and colour settings, help, and two
' builders of a cost-estimate table in AxMSFlexGrid1. The view toggles hide or show grid text by
' changing its colour, so the cell contents stay in place. Which page is on screen is read from
' the Enabled state of navigation controls such as Tarifler, Mahal3 or Metraj: a disabled control
' marks the current page. The two estimate builders read saved .met files from the project folder
' into the helper grids AxMSFlexGrid2 and AxMSFlexGrid4, copy rows into AxMSFlexGrid1, then load
' saved percentages and recalculate. Both builders set the shared row index yuzdesat, which
' PozOranlarigizMenu_Click later uses to place its total row.
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

#Region "Menu Tespitler"
    ''' <summary>
    ''' Unchecked, the position-number column gets its ForeColor back. Checked, its text is painted
    ''' in a background colour, so it disappears while the text stays.
    ''' </summary>
    Private Sub PozNGizleMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PozNGizleMenu.Click
        ' Any property set that fails, such as a column index beyond Cols, is skipped silently and
        ' the loop goes on.
        On Error Resume Next
        Dim nesne As AxMSFlexGridLib.AxMSFlexGrid
        Dim i As Integer
        'EKRAN ÖZELLİKLERİ MENU (POZ ve ORANLARI GİZLEone

        nesne = AxMSFlexGrid1
        If Not PozNGizleMenu.Checked Then
            ' tik yok ise 
            ' birimfiyat dergisinde ise
            If Tarifler.Enabled = False Then
                ' A disabled Tarifler means that page is shown, where the target column is 1; on
                ' every other page it is column 2.
                nesne.Col = 1
            Else
                nesne.Col = 2
            End If
            If Tarifler.Enabled = False Then
                nesne.ColSel = 1
            Else
                nesne.ColSel = 2
            End If
            ' Row 0 is the fixed header and is never touched. On the Mahal3 page row 1 is also
            ' left alone, because the Then branch is empty.
            For i = 1 To nesne.Rows - 1
                If Mahal3.Enabled = False And i = 1 Then
                Else
                    nesne.Row = i
                    ' Row and RowSel both point at i, so the selection is the single cell in the
                    ' chosen column.
                    nesne.RowSel = i
                    nesne.CellForeColor = nesne.ForeColor
                End If
            Next i
        ElseIf PozNGizleMenu.Checked Then      ' tik var ise 
            If Tarifler.Enabled = False Then 'birim fiyat ta
                nesne.Col = 1
                nesne.ColSel = 1
                ' Step 2 recolours only odd rows. With 7 rows, i takes 1, 3 and 5, and rows 2, 4
                ' and 6 keep their colour.
                For i = 1 To nesne.Rows - 1 Step 2
                    nesne.Row = i
                    nesne.RowSel = i
                    nesne.CellForeColor = nesne.BackColorFixed
                Next i
            Else
                nesne.Col = 2
                nesne.ColSel = 2
                For i = 1 To nesne.Rows - 1
                    If Mahal3.Enabled = False And i = 1 Then
                    Else
                        nesne.Row = i
                        nesne.RowSel = i


                        ' On the Mahal3 page the text takes BackColorFixed; on other pages it
                        ' takes BackColor.
                        If Mahal3.Enabled = False Then
                            nesne.CellForeColor = nesne.BackColorFixed
                        Else
                            nesne.CellForeColor = nesne.BackColor
                        End If
                    End If
                Next i
            End If
        End If
        ' Only the local reference is released; AxMSFlexGrid1 itself is unchanged.
        nesne = Nothing 'kaldırmak için 
    End Sub

    ''' <summary>
    ''' Rebuilds the textBox1 title from asisinadi. Only when the item is unchecked does it append
    ''' the share sem(1) / tem * 100: for example, sem(1) = 50000 and tem = 200000 give 25. If that
    ''' last line fails, it is skipped and the title ends without a number.
    ''' </summary>
    Private Sub GenelOrangizMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles genelOrangizMenu.Click
        On Error Resume Next

        If Not genelOrangizMenu.Checked Then ' tik yok ise 
            textBox1.Text = ""
            textBox1.Text = asisinadi
            textBox1.Text = (textBox1.Text) + "/tesisat pursantajı "
            textBox1.Text = (textBox1.Text) + " /tesisat imalatları yüzdesi= "
            textBox1.Text = (textBox1.Text) + ((sem(1) / tem * 100).ToString)
        ElseIf genelOrangizMenu.Checked Then ' tik var ise
            textBox1.Text = ""
            textBox1.Text = asisinadi
            textBox1.Text = (textBox1.Text) + "/tesisat pursantajı "
        End If

    End Sub

    ''' <summary>
    ''' Toggles the percentage column 5 and the total line in row yuzdesat. Unchecked restores the
    ''' text colour and writes the GENEL TOPLAM label and its percentage. Checked paints column 5 in
    ''' BackColor and blanks the label and value cells.
    ''' </summary>
    Private Sub PozOranlarigizMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PozOranlarigizMenu.Click
        On Error Resume Next
        Dim nesne As AxMSFlexGridLib.AxMSFlexGrid
        Dim i As Integer
        'EKRAN ÖZELLİKLERİ MENU (POZ ve ORANLAR GİZLE)

        nesne = AxMSFlexGrid1
        If Not PozOranlarigizMenu.Checked Then 'ORANlar  tik yok ise
            nesne.Col = 5
            nesne.ColSel = 5
            For i = 1 To nesne.Rows - 1
                ' Rows whose column 2 is blank or only spaces keep their current colour.
                If Trim(nesne.TextMatrix(i, 2)) <> "" Then 'bu kod olacak
                    nesne.Row = i
                    nesne.RowSel = i
                    nesne.CellForeColor = nesne.ForeColor
                End If
            Next i
            ' yuzdesat is the shared row index set by the estimate builders: the last row whose
            ' amount was not blank.
            nesne.TextMatrix(yuzdesat, 3) = "                               GENEL TOPLAM="
            If GruplaraOranMenu.Checked Then
                ' In per-trade mode the total is divided by sem(1), and in general mode by tem.
                ' For example, 40000 over 200000 times 100 gives 20. An empty cell makes CDbl
                ' fail, the line is skipped, and column 5 keeps its old text.
                nesne.TextMatrix(yuzdesat, 5) = "" & (CDbl(AxMSFlexGrid4.TextMatrix(yuzdesat, 7)) / sem(1)) * 100
            ElseIf GeneleOranMenu.Checked Then
                nesne.TextMatrix(yuzdesat, 5) = "" & (CDbl(AxMSFlexGrid4.TextMatrix(yuzdesat, 7)) / tem) * 100
            End If
        ElseIf PozOranlarigizMenu.Checked Then 'ORANLAR  tik var ise
            nesne.Col = 5
            nesne.ColSel = 5
            For i = 1 To nesne.Rows - 1
                If Trim(nesne.TextMatrix(i, 2)) <> "" Then 'bu kod olacak
                    nesne.Row = i
                    nesne.RowSel = i
                    nesne.CellForeColor = nesne.BackColor
                End If
            Next i
            ' Clearing the cells, not just recolouring them, removes the label and value until the
            ' item is unchecked again.
            nesne.TextMatrix(yuzdesat, 3) = ""
            nesne.TextMatrix(yuzdesat, 5) = ""
            nesne.TextMatrix(yuzdesat, 5) = ""
        End If
        nesne = Nothing 'kaldırmak için 
    End Sub

    ''' <summary>
    ''' Lets the user pick a font, saves it in My.Settings and applies it to the text boxes and the
    ''' grid. If the size changed, the rows of the current page are laid out again.
    ''' </summary>
    Private Sub YaziTipleriMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YaziTipleriMenu.Click
        On Error Resume Next
        Dim ayni As Boolean
        FontDialog1.Font = My.Settings.fonttipi
        If (FontDialog1.ShowDialog() = DialogResult.OK) Then
            'Ayarların tekrar yüklenmesi
            If FontDialog1.Font.Size > 11.3 Then GoTo cık
            ' To get here the size must be 11.3 or less. A 12-point choice jumped to cık, so
            ' nothing was saved or applied.
            My.Settings.fonttipi = FontDialog1.Font
            My.Settings.Save()
            Text1_yazibuyuk(textBox1, False)
            TextBox5.Font = FontDialog1.Font
            TextBox2.Font = FontDialog1.Font
            ' This check must come before the next line overwrites the grid font. ayni ends True
            ' only when the new size differs from the grid's old size.
            If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then ayni = True
            AxMSFlexGrid1.Font = TextBox5.Font
            If ayni = True Then  ' font büyülüğü değiştiği zaman
                ' The first disabled control in this chain picks the branch, so its order decides
                ' which relayout runs when several controls are disabled.
                If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 11)
                    Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
                    ' Sizes up to 10 get rows of height 500 and larger sizes get 600; for example,
                    ' 10.5 gives 600.
                    If TextBox5.Font.Size <= 10 Then
                        ' kze is a class member shared with other methods, not a local variable.
                        ' After this loop it holds the value Rows.
                        For kze = 1 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For kze = 1 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 600
                        Next
                    End If
                ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Or Pursantaj.Enabled = False Then
                    Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                ElseIf Mahal3.Enabled = False Then
                    If TextBox5.Font.Size <= 10 Then
                        ' The Mahal3 layout starts at row 2, so row 1 keeps its height.
                        For kze = 2 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For kze = 2 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 600
                        Next
                    End If
                ElseIf Mahal1.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 3)
                    ' Each page passes its own pair of numbers to Sonbuyukkes and its own column
                    ' to Hep_sec: 3 and {2, 3} here, 4 and {3, 4} for Mahal2, 2 and {2, 2} for
                    ' Tarifler.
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
        ' Exit Sub keeps the normal path out of the cık label, which is only the exit for
        ' oversized fonts.
        Exit Sub
cık:
    End Sub

    ''' <summary>
    ''' Saves the chosen colour in My.Settings and applies it to the three text boxes and to both
    ''' the normal and fixed text of the grid.
    ''' </summary>
    Private Sub YaziRengiMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YaziRengiMenu.Click
        On Error Resume Next
        ColorDialog1.Color = My.Settings.Colorrengi
        If (ColorDialog1.ShowDialog() = DialogResult.OK) Then
            'Ayarların tekrar yüklenmesi
            My.Settings.Colorrengi = ColorDialog1.Color
            My.Settings.Save()
            textBox1.ForeColor = ColorDialog1.Color
            TextBox5.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color
        End If
    End Sub

    Private Sub IcindekilerMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        ' Shows the help window, then moves a zero-length selection to character offset 13000 so
        ' that ScrollToCaret brings that spot into view.
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(13000, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub HakkindaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HakkindaMenu.Click
        ' The work is handed to Ag_baglanti.Yardimhakkinda.
        Ag_baglanti.Yardimhakkinda()
    End Sub
#End Region
#Region "İHALE BEDELİ"


    ''' <summary>
    ''' Builds the general estimate table. Sonkaydet runs first, and a set geridonus flag or pending
    ''' metraj changes stop the build. The form then widens and AxMSFlexGrid1 becomes a 7-column
    ''' table filled from purtes.met. The saved percentages from ihaltes.met go into column 5 and
    ''' Hesapihal calculates. Afterwards navigation and this menu item are disabled.
    ''' </summary>
    Private Sub GeneleOranlaBulMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GeneleOranlaBulMenu.Click
        Dim dosyano As Integer
        Dim kaynak As String
        Sonkaydet()
        If geridonus = True Then
            ' The flag is reset before leaving so that the next click starts fresh.
            geridonus = False
            Exit Sub
        Else
            ' A set kesifguncel stops the build. The message sends the user to the METRAJ İCMALİ
            ' page, and its button is coloured Aqua as a marker.
            If kesifguncel = True Then
                MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
                Metrajicmali.BackColor = Color.Aqua
                Exit Sub
            ElseIf Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
                MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", MsgBoxStyle.Information, "Bilgi")
                Exit Sub
            Else
                Dugme_Kullan()
                ' Only in "KULLANICI" mode does Agbag run, and a False bagyokdevam after it ends
                ' the handler.
                If bilgisayar_sec = "KULLANICI" Then
                    Agbag()
                    If bagyokdevam = False Then
                        Exit Sub
                    End If
                End If
                ' Placed after the early checks, so only the steps from here on skip failing lines
                ' silently.
                On Error Resume Next

                ' These widths and offsets fit the 765-wide grid. The per-trade builder uses 1306
                ' and moves each control 246 further (1074 - 828 = 246) for its 1070-wide grid.
                Me.Width = 1060
                panel1.Left = 828
                panel2.Left = 828
                Panel3.Left = 828
                Panel4.Left = 723
                Panel5.Left = 828
                TreeView1.Left = 291
                label1.Left = 848
                Calismakitap.Left = 888
                Anasayfa.Left = 888
                textBox1.Text = (textBox1.Text) + " /Tahmini Yaklaşık Maliyeti"
                With AxMSFlexGrid1
                    .Clear()
                    ' Column 0 is a 10-wide fixed strip. Columns 1 to 6 hold number, position,
                    ' name, amount, entered percentage and approximate cost. The 525 rows are an
                    ' upper bound, cut down later.
                    .Cols = 7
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
                    ' ColAlignment 4 centres cell text both ways; 1 (column 3) aligns it left,
                    ' vertically centred.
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
                End With
                Dim bir3 As String = ""
                Dim i As Integer
                ' The shared counter kze is reset before the rebuild.
                kze = 0
                Text1_yazibuyuk(textBox1, False)

                bir3 = ""
                AxMSFlexGrid2.Clear()
                AxMSFlexGrid2.Rows = 525
                AxMSFlexGrid2.Cols = 9

                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                AxMSFlexGrid4.Cols = 9
                dosyano = 12


                kaynak = galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtes.met"
                ' Dir$ returns an empty string when the file is missing. The load is then skipped
                ' and AxMSFlexGrid2 stays cleared.
                If Dir$(kaynak) <> "" Then
                    FileOpen(dosyano, kaynak, OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(dosyano) 'dosyanın sonuna kadar devam et
                        ' Each Input overwrites bir3, so only the last field read from the file
                        ' reaches the grid.
                        Input(dosyano, bir3) 'giris matrise alınıor
                    Loop
                    AxMSFlexGrid2.Col = 0
                    AxMSFlexGrid2.Row = 1
                    AxMSFlexGrid2.ColSel = (AxMSFlexGrid2.Cols - 1)
                    AxMSFlexGrid2.RowSel = (AxMSFlexGrid2.Rows - 1)
                    ' Clip pastes tab-separated columns and CR-separated rows into the block
                    ' selected from row 1, column 0. The text goes through Sayi_Yazi first.
                    AxMSFlexGrid2.Clip = Sayi_Yazi(bir3)
                    FileClose(dosyano)
                End If
                ' After this call, columns 1 to 3 and 7 of AxMSFlexGrid4 are read as number,
                ' position, name and amount.
                Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
                yuzdesat = 1
                ' yuzdesat ends on the last row with a non-blank amount. If amounts fill rows 1 to
                ' 37, it is 37 and the grid is cut to 38 rows. With no amounts it stays 1.
                For i = 1 To (AxMSFlexGrid4.Rows - 1)
                    AxMSFlexGrid1.TextMatrix(i, 1) = AxMSFlexGrid4.TextMatrix(i, 1)
                    AxMSFlexGrid1.TextMatrix(i, 2) = AxMSFlexGrid4.TextMatrix(i, 2)
                    AxMSFlexGrid1.TextMatrix(i, 3) = AxMSFlexGrid4.TextMatrix(i, 3)
                    AxMSFlexGrid1.TextMatrix(i, 4) = AxMSFlexGrid4.TextMatrix(i, 7)
                    If Trim(AxMSFlexGrid4.TextMatrix(i, 7)) <> "" Then yuzdesat = i
                Next i
                ' Man_sirakoyilk runs while the grid still has all 525 rows; the cut comes after
                ' it.
                Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                With AxMSFlexGrid1
                    .Rows = (yuzdesat + 1)

                End With
                ' AxMSFlexGrid4 is reused for the saved percentages, with 7 columns here and 9 in
                ' the per-trade builder.
                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                AxMSFlexGrid4.Cols = 7
                bir3 = ""

                kaynak = galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihaltes.met"
                dosyano = 129
                If Dir$(kaynak) <> "" Then
                    FileOpen(dosyano, kaynak, OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(dosyano) 'dosyanın sonuna kadar devam et
                        Input(dosyano, bir3) 'giris matrise alınıor
                    Loop
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    AxMSFlexGrid4.ColSel = (AxMSFlexGrid4.Cols - 1)
                    AxMSFlexGrid4.RowSel = (AxMSFlexGrid4.Rows - 1)
                    ' This paste starts at column 1 and uses the file text as read, without
                    ' Sayi_Yazi.
                    AxMSFlexGrid4.Clip = bir3
                    FileClose(dosyano)
                End If

                ' Saved percentages go into column 5 of the grid, which is the "YÜZDESİNİ GİRİN"
                ' column in this layout.
                Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 0)
                AxMSFlexGrid1.Visible = True
                AxMSFlexGrid1.TopRow = 1

                ' Hesapihal runs only after the amounts and percentages are both in place.
                Hesapihal(AxMSFlexGrid1)



                ' Each line disables its control, so this build cannot be started again from this
                ' page.
                If GeneleOranlaBulMenu.Enabled = True Then GeneleOranlaBulMenu.Enabled = False
                If Toolsayfageri.Enabled = True Then Toolsayfageri.Enabled = False
                If Toolsayfaileri.Enabled = True Then Toolsayfaileri.Enabled = False
                If Toolpozekle.Enabled = True Then Toolpozekle.Enabled = False
                If Toolgerial.Enabled = True Then Toolgerial.Enabled = False
                If Toolilerigit.Enabled = True Then Toolilerigit.Enabled = False
                WordBelgesineDonMenu.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds the per-trade estimate in the same order as the general one, with a 9-column grid.
    ''' That grid has a second amount and percentage pair in columns 6 and 7. It loads
    ''' ihalbranstes.met and calculates with Hesapihalbrans.
    ''' </summary>
    Private Sub IslereOranlaBulMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IslereOranlaBulMenu.Click
        Dim dosyano As Integer
        Dim kaynak As String
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        Else
            If kesifguncel = True Then
                MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
                Metrajicmali.BackColor = Color.Aqua
                Exit Sub
            ElseIf Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
                MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", MsgBoxStyle.Information, "Bilgi")
                Exit Sub
            Else
                Dugme_Kullan()
                If bilgisayar_sec = "KULLANICI" Then
                    Agbag()
                    If bagyokdevam = False Then
                        Exit Sub
                    End If
                End If
                On Error Resume Next
                Me.Width = 1306
                panel1.Left = 1074
                panel2.Left = 1074
                Panel3.Left = 1074
                Panel4.Left = 969
                Panel5.Left = 1074
                TreeView1.Left = 537
                label1.Left = 1094
                Calismakitap.Left = 1134
                Anasayfa.Left = 1134
                textBox1.Text = (textBox1.Text) + " /Tahmini Yaklaşık Maliyeti"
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
                    .TextMatrix(0, 6) = "TESİSAT İŞLERİ TUTARI"
                    .TextMatrix(0, 7) = "TESİSAT İŞLERİ YÜZDESİNİ GİRİN"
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
                End With
                Dim bir3 As String
                bir3 = ""
                Dim i As Integer
                kze = 0
                Text1_yazibuyuk(textBox1, False)
                bir3 = ""

                AxMSFlexGrid2.Clear()
                AxMSFlexGrid2.Rows = 525
                AxMSFlexGrid2.Cols = 9
                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                AxMSFlexGrid4.Cols = 9
                dosyano = 12
                kaynak = galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtes.met"


                If Dir$(kaynak) <> "" Then
                    ' With errors being skipped, Err.Clear makes the check in the loop react only
                    ' to this read. The first failing Input ends the loop with whatever bir3
                    ' holds.
                    Err.Clear()
                    FileOpen(dosyano, kaynak, OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(dosyano) 'dosyanın sonuna kadar devam et
                        Input(dosyano, bir3) 'giris matrise alınıor
                        If Err.Number <> 0 Then Exit Do
                    Loop
                    AxMSFlexGrid2.Col = 0
                    AxMSFlexGrid2.Row = 1
                    AxMSFlexGrid2.ColSel = (AxMSFlexGrid2.Cols - 1)
                    AxMSFlexGrid2.RowSel = (AxMSFlexGrid2.Rows - 1)
                    AxMSFlexGrid2.Clip = Sayi_Yazi(bir3)
                    FileClose(dosyano)
                End If
                Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
                yuzdesat = 1
                For i = 1 To (AxMSFlexGrid4.Rows - 1)
                    AxMSFlexGrid1.TextMatrix(i, 1) = AxMSFlexGrid4.TextMatrix(i, 1)
                    AxMSFlexGrid1.TextMatrix(i, 2) = AxMSFlexGrid4.TextMatrix(i, 2)
                    AxMSFlexGrid1.TextMatrix(i, 3) = AxMSFlexGrid4.TextMatrix(i, 3)
                    AxMSFlexGrid1.TextMatrix(i, 4) = AxMSFlexGrid4.TextMatrix(i, 7)
                    If Trim(AxMSFlexGrid4.TextMatrix(i, 7)) <> "" Then yuzdesat = i
                Next i
                Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                With AxMSFlexGrid1
                    .Rows = yuzdesat + 1

                End With
                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                AxMSFlexGrid4.Cols = 9
                bir3 = ""
                ' The per-trade percentages come from their own file, ihalbranstes.met, on file
                ' number 130.
                kaynak = galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalbranstes.met"
                dosyano = 130
                If Dir$(kaynak) <> "" Then
                    FileOpen(dosyano, kaynak, OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(dosyano) 'dosyanın sonuna kadar devam et
                        Input(dosyano, bir3) 'giris matrise alınıor
                    Loop
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    AxMSFlexGrid4.ColSel = (AxMSFlexGrid4.Cols - 1)
                    AxMSFlexGrid4.RowSel = (AxMSFlexGrid4.Rows - 1)
                    AxMSFlexGrid4.Clip = bir3
                    FileClose(dosyano)
                End If
                ' Saved values go into both entry columns, 5 and 7, which carry the "YÜZDESİNİ
                ' GİRİN" headers here.
                Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 7)
                AxMSFlexGrid1.Visible = True
                AxMSFlexGrid1.TopRow = 1

                ' Hesapihalbrans is the per-trade counterpart of Hesapihal and runs after both
                ' entry columns are loaded.
                Hesapihalbrans(AxMSFlexGrid1)


                ' As in the general builder, this menu item and navigation are disabled once the
                ' table is built.
                If IslereOranlaBulMenu.Enabled = True Then IslereOranlaBulMenu.Enabled = False
                If Toolsayfageri.Enabled = True Then Toolsayfageri.Enabled = False
                If Toolsayfaileri.Enabled = True Then Toolsayfaileri.Enabled = False
                If Toolpozekle.Enabled = True Then Toolpozekle.Enabled = False
                If Toolgerial.Enabled = True Then Toolgerial.Enabled = False
                If Toolilerigit.Enabled = True Then Toolilerigit.Enabled = False
                WordBelgesineDonMenu.Enabled = False
            End If
        End If
    End Sub
#End Region
End Class
