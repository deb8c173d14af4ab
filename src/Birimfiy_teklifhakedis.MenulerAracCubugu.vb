' Menu, toolbar and grid handlers for a form built around AxMSFlexGrid1. The sheet currently shown
' is marked by its sheet menu item being disabled, so most handlers test those Enabled flags in a
' fixed order, and the first disabled one picks the branch. Export, undo, redo and font changes
' call shared helpers in Girissifre, Fonksiyonlar and hesaplamalar with a different set of
' arguments for each sheet, so the column numbers here must match each sheet's grid layout. Font
' and text colour choices are saved to My.Settings and applied to the grid and the editor text
' boxes together. Cell edits are typed into the floating TextBox5 and written back in LeaveCell,
' which recalculates the sheet and appends the previous text, with the cell position and scroll
' state, to form-level undo arrays.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the last used row and hands the grid to Girissifre.Exele_Cevir under a name built from
    ''' comboBox1.Text plus a sheet suffix. yz1 is a form-level field, not a local, so the value
    ''' computed here stays set after the handler returns.
    ''' </summary>
    Private Sub WordBelgesineDonMenu_Click(sender As Object, e As EventArgs) Handles WordBelgesineDonMenu.Click
        ' Any failing grid access or export call is skipped and execution moves on to the next
        ' statement, so a failed export ends silently.
        On Error Resume Next
        Dim son_satir, ilk_satir As Integer
        Dim kk As Integer

        son_satir = AxMSFlexGrid1.Rows - 1
        ilk_satir = AxMSFlexGrid1.FixedRows

        yz1 = son_satir
        ' Scans upward from the bottom row and stops at the first row with any non-blank cell in
        ' columns 1 to Cols-2. Column 0 and the last column are ignored. Example: Rows=20,
        ' FixedRows=1, rows 15 to 19 blank and row 14 has text in column 3 gives yz1=14. If every
        ' data row is blank, yz1 ends at FixedRows-1.
        Do While yz1 >= ilk_satir
            For kk = 1 To AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, kk)) <> "" Then
                    Exit For
                End If
            Next kk
            ' kk stays within Cols-2 only when Exit For fired. A full pass leaves kk at Cols-1, so
            ' the loop then moves up one row.
            If kk <= AxMSFlexGrid1.Cols - 2 Then
                Exit Do
            End If
            yz1 = yz1 - 1
        Loop


        ' The first disabled sheet item wins. The integer argument differs by sheet (11 for the
        ' metraj, form and icmal sheets, 9 for ihzarat, 7 for yeşil defter, 12 for revize) and is
        ' passed to the helper as is.
        If Insaat_metraj.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_inşaat_metraj", 11, yz1, AxMSFlexGrid1)

        ElseIf Tesisatmetraj.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_tesisat_metraj", 11, yz1, AxMSFlexGrid1)

        ElseIf Elektrikmetraj.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_elektrik_metraj", 11, yz1, AxMSFlexGrid1)

        ElseIf Tefrismetraj.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_tefriş_metraj", 11, yz1, AxMSFlexGrid1)

        ElseIf Insaatmetrajformu.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_inşaat_metrajform", 11, yz1, AxMSFlexGrid1)

        ElseIf tesisatmetrajformu.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_tesisat_metrajform", 11, yz1, AxMSFlexGrid1)

        ElseIf Elektrikmetrajformu.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_elektrik_metrajform", 11, yz1, AxMSFlexGrid1)

        ElseIf Tefrismetrajform.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_tefriş_metrajform", 11, yz1, AxMSFlexGrid1)

        ElseIf Demirmetraj.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_inşaat_demirmetraj", 11, yz1, AxMSFlexGrid1)

        ElseIf Ihzaraat.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_ihzarat", 9, yz1, AxMSFlexGrid1)

        ElseIf Insaatyesildefter.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_inşaat_yeşildefter", 7, yz1, AxMSFlexGrid1)

        ElseIf Tesisatyesildefter.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_tesisat_yeşildefter", 7, yz1, AxMSFlexGrid1)

        ElseIf Elektrikyesildefter.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_elektrik_yeşildefter", 7, yz1, AxMSFlexGrid1)

        ElseIf Tefrisyesildefter.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_tefriş_yeşildefter", 7, yz1, AxMSFlexGrid1)

        ElseIf Insaatmetrajicmali.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_inşaat_yapilanişler", 11, yz1, AxMSFlexGrid1)

        ElseIf Tesisatmetrajicmali.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_tesisat_yapılanişler", 11, yz1, AxMSFlexGrid1)

        ElseIf Elektrikmetrajicmali.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_elektrik_yapılanişler", 11, yz1, AxMSFlexGrid1)

        ElseIf Tefrismetrajicmali.Enabled = False Then
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_tefriş_yapılanişler", 11, yz1, AxMSFlexGrid1)


        ElseIf Nakliyeler.Enabled = False Then
            ' The nakliye sheet uses its own last-row rule: the last row whose column 4 is
            ' numeric, plus one. This overwrites the yz1 found above. Example: numbers in column 4
            ' on rows 1 to 8 and text below gives son_satir_yaz=8 and yz1=9. With no numeric cell,
            ' yz1 becomes FixedRows.
            Dim son_satir_yaz, ilk_satir_yaz As Integer

            son_satir_yaz = AxMSFlexGrid1.Rows - 1
            ilk_satir_yaz = AxMSFlexGrid1.FixedRows

            Do While son_satir_yaz >= ilk_satir_yaz
                If IsNumeric(AxMSFlexGrid1.TextMatrix(son_satir_yaz, 4)) = True Then
                    Exit Do
                Else
                    son_satir_yaz = son_satir_yaz - 1
                End If
            Loop

            yz1 = son_satir_yaz + 1

            Girissifre.Exele_Cevirnakli(comboBox1.Text & "_birimfiyathakediş_nakliyeler", 4, yz1, AxMSFlexGrid1)

        ElseIf Revizehesap.Enabled = False Then
            ' Revize uses the yz1 from the general blank-row scan at the top.
            Girissifre.Exele_Cevir(comboBox1.Text & "_birimfiyathakediş_revizehesap", 12, yz1, AxMSFlexGrid1)

        End If

    End Sub

    Private Sub yaziTipleriMenu_Click(sender As Object, e As EventArgs) Handles yaziTipleriMenu.Click
        On Error Resume Next
        Dim kontrol As Boolean
        ' The dialog opens on the saved font, not the grid's current font.
        FontDialog1.Font = My.Settings.Hakedisfont
        If FontDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A size above 11.3 is rejected before anything is saved, so settings, text boxes and
            ' grid all keep their old font.
            If FontDialog1.Font.Size > 11.3 Then
                Exit Sub
            End If

            My.Settings.Hakedisfont = FontDialog1.Font
            My.Settings.Save()

            Fonksiyonlar.Text1_yazibuyuk(textBox1, True)
            TextBox5.Font = FontDialog1.Font
            TextBox2.Font = FontDialog1.Font
            ' This must run before the grid font is replaced below. Otherwise the sizes would
            ' always match and the row re-layout would never happen.
            If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then
                kontrol = True
            End If

            AxMSFlexGrid1.Font = TextBox5.Font

            If kontrol = True Then
                ' Metraj-type sheets re-run Hep_sec with 11 and Saydirmetkes after a size change.
                ' The nakliye sheet is in neither branch, so its rows are not re-laid out.
                If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or Tefrismetrajform.Enabled = False Or Demirmetraj.Enabled = False Then
                    Fonksiyonlar.Hep_sec(AxMSFlexGrid1, 11)
                    Fonksiyonlar.Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)

                ElseIf Insaatyesildefter.Enabled = False Or Tesisatyesildefter.Enabled = False Or Elektrikyesildefter.Enabled = False Or Tefrisyesildefter.Enabled = False Or Insaatmetrajicmali.Enabled = False Or Tesisatmetrajicmali.Enabled = False Or Elektrikmetrajicmali.Enabled = False Or Tefrismetrajicmali.Enabled = False Or Ihzaraat.Enabled = False Or Revizehesap.Enabled = False Then
                    ' Other sheets get a fixed height for every row from 1 down: 500 twips for
                    ' sizes up to 10 and 600 above. Row 0 keeps its own height.
                    If TextBox5.Font.Size <= 10 Then
                        For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(i) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(i) = 600
                        Next
                    End If
                End If
            End If

        End If

    End Sub

    Private Sub yaziRengiMenu_Click(sender As Object, e As EventArgs) Handles yaziRengiMenu.Click
        On Error Resume Next

        ColorDialog1.Color = My.Settings.Hakedisyazirengi

        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The colour is persisted first, then applied to all three text boxes and to both
            ' normal and fixed grid cells, so headers and editor match the data.
            My.Settings.Hakedisyazirengi = ColorDialog1.Color
            My.Settings.Save()

            textBox1.ForeColor = ColorDialog1.Color
            TextBox5.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color

        End If

    End Sub

    Private Sub IcindekilerMenu_Click(sender As Object, e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next

        ' Ekranacik runs after Show, then the help text is moved to character offset 35500 with an
        ' empty selection, and ScrollToCaret brings that point into view.
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(35500, 0)

        Galrotia_yardim.RichTextBox1.ScrollToCaret()

    End Sub

    Private Sub hakkindaMenu_Click(sender As Object, e As EventArgs) Handles hakkindaMenu.Click
        Ag_baglanti.Yardimhakkinda()

    End Sub

    ''' <summary>
    ''' Toolbar buttons forward to the matching menu handlers with the same sender and arguments, so
    ''' both paths behave the same.
    ''' </summary>
    Private Sub Toolkaydet_Click(sender As Object, e As EventArgs) Handles Toolkaydet.Click
        kaydetMenu_Click(sender, e)

    End Sub

    Private Sub Toolbul_Click(sender As Object, e As EventArgs) Handles Toolbul.Click
        bulMenu_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Unlike most handlers here, this one has no On Error Resume Next, so an exception from a
    ''' helper propagates. Yeşil defter, icmal and revize sheets fall through every branch and do
    ''' nothing.
    ''' </summary>
    Private Sub Toolgerial_Click(sender As Object, e As EventArgs) Handles Toolgerial.Click

        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or Tefrismetrajform.Enabled = False Or Demirmetraj.Enabled = False Then
            Fonksiyonlar.Men_gerialmak(AxMSFlexGrid1)
            Fonksiyonlar.Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)

            ' Demirmetraj is also in the condition above, so this nested test picks its column set
            ' (5, 9, 10, 10 with Metraj_topladem). The other metraj sheets use 4, 8, 9, 10 with
            ' Metraj_topla. These are the same sets LeaveCell passes to Yerhesap.
            If Demirmetraj.Enabled = False Then
                hesaplamalar.Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
                hesaplamalar.Metraj_topladem(AxMSFlexGrid1)
            Else
                hesaplamalar.Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                hesaplamalar.Metraj_topla(AxMSFlexGrid1)
            End If

        ElseIf Ihzaraat.Enabled = False Then
            ' After undo, ihzarat and nakliye are recomputed by their own routines rather than by
            ' the metraj helpers.
            Fonksiyonlar.Men_gerialmak(AxMSFlexGrid1)
            Ihzaratkalemleriiki()

        ElseIf Nakliyeler.Enabled = False Then
            Fonksiyonlar.Men_gerialmak(AxMSFlexGrid1)
            Nakliyehesap()

        End If

    End Sub

    ''' <summary>
    ''' Mirrors the undo handler: same sheet tests and the same recalculation after stepping
    ''' forward.
    ''' </summary>
    Private Sub Toolilerigit_Click(sender As Object, e As EventArgs) Handles Toolilerigit.Click
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or Tefrismetrajform.Enabled = False Or Demirmetraj.Enabled = False Then
            Fonksiyonlar.Men_ileri(AxMSFlexGrid1)
            Fonksiyonlar.Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)

            If Demirmetraj.Enabled = False Then
                hesaplamalar.Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
                hesaplamalar.Metraj_topladem(AxMSFlexGrid1)
            Else
                hesaplamalar.Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                hesaplamalar.Metraj_topla(AxMSFlexGrid1)
            End If

        ElseIf Ihzaraat.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Ihzaratkalemleriiki()

        ElseIf Nakliyeler.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Nakliyehesap()

        End If

    End Sub

    Private Sub Toolonizleme_Click(sender As Object, e As EventArgs) Handles Toolonizleme.Click
        OnizlemeMenu_Click(sender, e)

    End Sub

    Private Sub Toolyazdir_Click(sender As Object, e As EventArgs) Handles Toolyazdir.Click
        yazdirMenu_Click(sender, e)

    End Sub

    Private Sub Toolpozekle_Click(sender As Object, e As EventArgs) Handles Toolpozekle.Click
        PozEkleMenu_Click(sender, e)

    End Sub

    Private Sub Toolyardim_Click(sender As Object, e As EventArgs) Handles Toolyardim.Click
        IcindekilerMenu_Click(sender, e)

    End Sub

    ''' <summary>
    ''' Every first-level drop-down item under each top-level menu is turned back on. Then,
    ''' depending on which sheet item is disabled, the edit commands that do not apply to that sheet
    ''' are turned off again. Items nested deeper are not touched.
    ''' </summary>
    Private Sub menuStrip1_Click(sender As Object, e As EventArgs) Handles menuStrip1.Click
        On Error Resume Next

        For Each t As ToolStripMenuItem In menuStrip1.Items
            For i As Integer = 0 To t.DropDownItems.Count - 1
                t.DropDownItems.Item(i).Enabled = True
            Next
        Next

        ' Yeşil defter, icmal and revize sheets lose every editing command, including cut, paste,
        ' delete and row operations.
        If Insaatyesildefter.Enabled = False Or Insaatmetrajicmali.Enabled = False Or Tesisatyesildefter.Enabled = False Or Tesisatmetrajicmali.Enabled = False Or Elektrikyesildefter.Enabled = False Or Elektrikmetrajicmali.Enabled = False Or Tefrisyesildefter.Enabled = False Or Tefrismetrajicmali.Enabled = False Or Revizehesap.Enabled = False Then
            kesMenu.Enabled = False
            yapistirMenu.Enabled = False
            exeldenYapistirMenu.Enabled = False
            silMenu.Enabled = False
            satirSilMenu.Enabled = False
            satirEkleMenu.Enabled = False
            satirKopyalaMenu.Enabled = False
            PozEkleMenu.Enabled = False
            hatalariDuzeltMenu.Enabled = False
            MetrajHepYukMenu.Enabled = False

        ElseIf Ihzaraat.Enabled = False Then
            satirSilMenu.Enabled = False
            satirEkleMenu.Enabled = False
            hatalariDuzeltMenu.Enabled = False
            MetrajHepYukMenu.Enabled = False

        ElseIf Nakliyeler.Enabled = False Then
            exeldenYapistirMenu.Enabled = False
            satirSilMenu.Enabled = False
            satirEkleMenu.Enabled = False
            satirKopyalaMenu.Enabled = False
            hepsiniSecMenu.Enabled = False
            hatalariDuzeltMenu.Enabled = False
            MetrajHepYukMenu.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Context-menu entries forward to the main menu handlers, so enablement and behaviour stay
    ''' defined in one place.
    ''' </summary>
    Private Sub Menukes_Click(sender As Object, e As EventArgs) Handles Menukes.Click
        kesMenu_Click(sender, e)

    End Sub

    Private Sub Menukopyala_Click(sender As Object, e As EventArgs) Handles Menukopyala.Click
        kopyalaMenu_Click(sender, e)

    End Sub

    Private Sub Menuyapistir_Click(sender As Object, e As EventArgs) Handles Menuyapistir.Click
        yapistirMenu_Click(sender, e)

    End Sub

    Private Sub Menuexeldenyapistir_Click(sender As Object, e As EventArgs) Handles Menuexeldenyapistir.Click
        exeldenYapistirMenu_Click(sender, e)

    End Sub

    Private Sub Menusil_Click(sender As Object, e As EventArgs) Handles Menusil.Click
        silMenu_Click(sender, e)

    End Sub

    Private Sub Menuteksatirsil_Click(sender As Object, e As EventArgs) Handles Menuteksatirsil.Click
        tekSatirMenu_Click(sender, e)

    End Sub

    Private Sub Menutumbosatir_Click(sender As Object, e As EventArgs) Handles Menutumbosatir.Click
        tumBosSatirlarMenu_Click(sender, e)

    End Sub

    Private Sub Menuteksatirekle_Click(sender As Object, e As EventArgs) Handles Menuteksatirekle.Click
        tekSatirekleMenu_Click(sender, e)

    End Sub

    Private Sub Menusatirekle10_Click(sender As Object, e As EventArgs) Handles Menusatirekle10.Click
        satirekle10Menu_Click(sender, e)

    End Sub

    Private Sub Menusatirekle20_Click(sender As Object, e As EventArgs) Handles Menusatirekle20.Click
        satirekle20Menu_Click(sender, e)

    End Sub

    Private Sub Menusatirkopyala_Click(sender As Object, e As EventArgs) Handles Menusatirkopyala.Click
        satirKopyalaMenu_Click(sender, e)

    End Sub

    Private Sub Menuhepsinisec_Click(sender As Object, e As EventArgs) Handles Menuhepsinisec.Click
        hepsiniSecMenu_Click(sender, e)

    End Sub

    Private Sub Menupozekle_Click(sender As Object, e As EventArgs) Handles Menupozekle.Click
        PozEkleMenu_Click(sender, e)

    End Sub

    Private Sub Birimfiy_teklifhakedis_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        ' The raw wheel delta (in WinForms one notch is usually ±120) is passed on to Ortatekerim
        ' to scroll the grid.
        Ortatekerim(AxMSFlexGrid1, e.Delta)

    End Sub

    Private Sub ComboBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox3.KeyDown
        ' Escape hides both picker combos and the buttons shown with them, without writing
        ' anything to the grid.
        If e.KeyCode = Keys.Escape Then
            ComboBox3.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            metrajiylabir.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If

    End Sub

    Private Sub ComboBox4_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            ComboBox3.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            metrajiylabir.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If

    End Sub

    Private Sub ComboBox5_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            ComboBox3.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            metrajiylabir.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If
    End Sub

    Private Sub ComboBox6_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            ComboBox3.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            metrajiylabir.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If
    End Sub

    Private Sub ComboBox7_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox7.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox3.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            metrajiylabir.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' LeaveCell fires before the grid changes its active cell, so .Row, .Col and .Text below still
    ''' refer to the cell being left.
    ''' </summary>
    Private Sub AxMSFlexGrid1_LeaveCell(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.LeaveCell
        On Error Resume Next
        ' Read-only sheets never commit editor text or record undo steps.
        If Insaatyesildefter.Enabled = False Or Tesisatyesildefter.Enabled = False Or Elektrikyesildefter.Enabled = False Or Tefrisyesildefter.Enabled = False Or Insaatmetrajicmali.Enabled = False Or Tesisatmetrajicmali.Enabled = False Or Elektrikmetrajicmali.Enabled = False Or Tefrismetrajicmali.Enabled = False Or Revizehesap.Enabled = False Then
            Exit Sub

        End If

        ' ikidefa gates the commit and is cleared at once, so each edit is written back and
        ' recorded only once per set.
        If ikidefa = True Then
            ikidefa = False
            Dim ek As Integer

            With AxMSFlexGrid1
                If Ihzaraat.Enabled = False Then
                    ' Editor text is committed only while TextBox5 is visible. Hiding it
                    ' afterwards keeps a later LeaveCell from writing it again.
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                    End If

                    Ihzaratkalemleriiki()

                ElseIf Nakliyeler.Enabled = False Then
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                    End If

                    ' Both yes/no combos write the same evethayirsec value into the cell before
                    ' the nakliye totals are recomputed.
                    If ComboBox8.Visible = True Then
                        .Text = evethayirsec
                        ComboBox8.Visible = False
                    End If

                    If ComboBox9.Visible = True Then
                        .Text = evethayirsec
                        ComboBox9.Visible = False
                    End If

                    Nakliyehesap()

                ElseIf Demirmetraj.Enabled = False Then
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text

                        ' Auto-fit height for rows whose column 1 is filled. The row is reset to
                        ' 500, then column 3's text is laid out in TextBox2 at that column's pixel
                        ' width. GetLineFromCharIndex at the end gives the zero-based index of the
                        ' last wrapped line.
                        If Trim(.TextMatrix(.Row, 1)) <> "" Then
                            .RowHeight(.Row) = 500
                            TextBox2.Width = ConvertTwipsToPixel(Me, .ColWidth(3), True)
                            TextBox2.Text = .TextMatrix(.Row, 3)
                            TextBox2.SelectionStart = Len(TextBox2.Text)

                            ek = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart)
                            If ek > 0 Then
                                ' Example: ek=2 with a font height of 16 gives 3*16*17 = 816. A
                                ' single line (ek=0) keeps the 500 reset above.
                                .RowHeight(.Row) = (ek + 1) * .Font.Height * 17
                            End If
                        End If
                        ' Demirhesap always runs after a commit. Totals are redone only when the
                        ' edited column is past 4.
                        Demirhesap()
                        If .Col > 4 Then
                            Yerhesap(AxMSFlexGrid1, 5, 9, 10, 10)
                            Metraj_topladem(AxMSFlexGrid1)
                        End If
                        TextBox5.Visible = False
                    End If
                Else
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text

                        If Trim(.TextMatrix(.Row, 1)) <> "" Then
                            .RowHeight(.Row) = 500
                            TextBox2.Width = ConvertTwipsToPixel(Me, .ColWidth(3), True)
                            TextBox2.Text = .TextMatrix(.Row, 3)
                            TextBox2.SelectionStart = Len(TextBox2.Text)

                            ek = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart)
                            If ek > 0 Then
                                .RowHeight(.Row) = (ek + 1) * .Font.Height * 17
                            End If

                        End If

                        ' For other metraj sheets, only edits right of column 3 trigger the 4, 8,
                        ' 9, 10 recalculation and totals.
                        If .Col > 3 Then
                            Yerhesap(AxMSFlexGrid1, 4, 8, 9, 10)
                            Metraj_topla(AxMSFlexGrid1)
                        End If

                        TextBox5.Visible = False
                    End If
                End If

                ' An undo entry is recorded only if the text held in giridyazim differs from the
                ' cell's new text. Recording resets ileri_Sayac to -1, which drops any pending
                ' redo steps.
                If giridyazim <> .Text Then
                    ileri_Sayac = -1
                    Geri_Al_Sayac = Geri_Al_Sayac + 1
                    ' All six arrays are grown together by one slot, tested only against
                    ' Geri_Al_Yazi, so they must always keep equal lengths. Example: Count=10
                    ' (indices 0 to 9) and a counter of 10 grows each array to indices 0 to 10.
                    If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                        ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi, 1) + 1)
                        ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row, 1) + 1)
                        ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col, 1) + 1)
                        ReDim Preserve Al_Row(UBound(Al_Row, 1) + 1)
                        ReDim Preserve Al_Col(UBound(Al_Col, 1) + 1)
                        ReDim Preserve Top_R(UBound(Top_R, 1) + 1)
                    End If
                    ' The entry stores the cell, the selection extent and TopRow, so an undo can
                    ' restore the scroll position as well as the text.
                    Geri_Al_Row(Geri_Al_Sayac) = .Row
                    Geri_Al_Col(Geri_Al_Sayac) = .Col
                    Al_Row(Geri_Al_Sayac) = .RowSel
                    Al_Col(Geri_Al_Sayac) = .ColSel
                    Top_R(Geri_Al_Sayac) = .TopRow

                    Geri_Al_Yazi(Geri_Al_Sayac) = giridyazim
                    ' giridyazim is cleared after use, so a later LeaveCell with no new edit text
                    ' still records an entry whenever the cell is not empty.
                    giridyazim = ""
                End If
            End With

        End If

    End Sub

End Class
