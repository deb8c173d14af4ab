' Handles the menus, toolbar, context menu and in-place grid editing for a form that shows one of
' several pages in AxMSFlexGrid1. The current page is never stored in a variable: whichever page
' button (Birim_*, Gotur_*, Kumulatif*) is disabled marks the page on screen, and nearly every
' handler branches on that. A double-click opens TextBox5 over the cell, sets ikidefa and saves
' the old text in giridyazim. LeaveCell then writes the text back, reruns that page's calculation
' and pushes an undo record into parallel arrays, which the undo and redo buttons replay. Other
' handlers pass the grid to Girissifre.Worda_Cevir, save font and colour to My.Settings, and open
' help or web pages.
Imports System.Management
Imports System.Data.SQLite
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the document name and the numeric argument from the active page and hands the grid to
    ''' Girissifre.Worda_Cevir. Fonksiyonlar.yz1 is shared state that the call reads as its row
    ''' count.
    ''' </summary>
    Private Sub WordBelgesineDonMenu_Click(sender As Object, e As EventArgs) Handles WordBelgesineDonMenu.Click
        On Error Resume Next
        Dim y, j, i As Integer
        ' Scans upward from the last row to the first non-fixed row and stops at the first row
        ' with non-blank text in any column from 1 on; column 0 is ignored. Example: Rows = 30,
        ' FixedRows = 1 and the last filled row is 12 gives yz1 = 12. If every row is blank, yz1
        ' ends at FixedRows - 1.
        y = AxMSFlexGrid1.Rows - 1
        j = AxMSFlexGrid1.FixedRows
        Fonksiyonlar.yz1 = y
        Do While Fonksiyonlar.yz1 >= j
            For i = 1 To AxMSFlexGrid1.Cols - 1
                If Trim(AxMSFlexGrid1.TextMatrix(Fonksiyonlar.yz1, i)) <> "" Then Exit Do
            Next
            Fonksiyonlar.yz1 -= 1
        Loop
        ' Most branches overwrite the scanned yz1 with a fixed value per page. Only the three
        ' summary (özet) pages keep the scanned count, because their grids have no fixed length.
        If Birim_hakicsayfa.Enabled = False Then
            Fonksiyonlar.yz1 = 21
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox1.Text & "_Birimfiyat_Hakediş_içsayfa", 5, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Birim_Hakapak.Enabled = False Then
            Fonksiyonlar.yz1 = 28
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox1.Text & "_Birimfiyat_Hakediş_kapak", 4, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Birim_Malfiyfark.Enabled = False Then
            Fonksiyonlar.yz1 = 21
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox1.Text & "_Birimfiyat_Hakediş_fiyatfarkı", 4, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Birim_Hakarkasayfa.Enabled = False Then
            Fonksiyonlar.yz1 = 25
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox1.Text & "_Birimfiyat_Hakediş_arkasayfa", 3, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Birim_Kesinhesapfisi.Enabled = False Then
            Fonksiyonlar.yz1 = 20
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox1.Text & "_Birimfiyat_Hakediş_hesapfişi", 5, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, True)
        ElseIf Birim_Hakedisozeti.Enabled = False Then
            ' The summary and account-sheet (hesapfişi) pages pass True as the last argument, and
            ' the other pages pass False.
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox1.Text & "_Birimfiyat_Hakediş_özet", 10, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, True)
        ElseIf Gotur_Hakicsayfa.Enabled = False Then
            Fonksiyonlar.yz1 = 21
            ' The Götürü pages build the document name from ComboBox3. The Birimfiyat and
            ' cumulative pages use ComboBox1.
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox3.Text & "_Götürü_Hakediş_içsayfa", 5, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Gotur_hakkapak.Enabled = False Then
            Fonksiyonlar.yz1 = 28
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox3.Text & "_Götürü_Hakediş_kapak", 4, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Gotur_Malzmfiyfark.Enabled = False Then
            Fonksiyonlar.yz1 = 21
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox3.Text & "_Götürü_Hakediş_fiyatfarkı", 4, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Gotur_hakarkakap.Enabled = False Then
            Fonksiyonlar.yz1 = 25
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox3.Text & "_Götürü_Hakediş_arkasayfa", 3, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Gotur_kesinhesap.Enabled = False Then
            Fonksiyonlar.yz1 = 20
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox3.Text & "_Götürü_Hakediş_hesapfişi", 5, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, True)
        ElseIf Gotur_hakozet.Enabled = False Then
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox3.Text & "_Götürü_Hakediş_özet", 10, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, True)
        ElseIf Kumulatifkesinhesap.Enabled = False Then
            Fonksiyonlar.yz1 = 20
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox1.Text & "_Hakediş_kümülatif_hesapfişi", 5, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, True)
        ElseIf Kumalatifozet.Enabled = False Then
            Girissifre.Worda_Cevir(TextBox1.Text, ComboBox1.Text & "_Hakediş_kümülatif_özet", 10, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, True)
        End If
    End Sub

    Private Sub YaziTipleriMenu_Click(sender As Object, e As EventArgs) Handles YaziTipleriMenu.Click
        On Error Resume Next
        ' Opens the dialog with the saved font preselected. No change is made if the dialog is
        ' cancelled.
        FontDialog1.Font = My.Settings.Hakedisfont
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A chosen size above 11.3 points is dropped without a message. Nothing is saved and
            ' no control changes.
            If FontDialog1.Font.Size > 11.3 Then Exit Sub
            My.Settings.Hakedisfont = FontDialog1.Font
            My.Settings.Save()
            ' The grid takes TextBox5's font once TextBox5 is set, so the editor overlay and the
            ' cells always match.
            Fonksiyonlar.Text1_yazibuyuk(TextBox1, True)
            TextBox5.Font = FontDialog1.Font
            TextBox2.Font = FontDialog1.Font
            AxMSFlexGrid1.Font = TextBox5.Font
        End If
    End Sub
    Private Sub ZeminRengiMenu_Click(sender As Object, e As EventArgs) Handles ZeminRengiMenu.Click
        On Error Resume Next
        ' Despite the menu name, the chosen colour goes to ForeColor on the text boxes and the
        ' grid, and to ForeColorFixed on the fixed cells. It is saved in My.Settings first so it
        ' applies on the next load.
        ColorDialog1.Color = My.Settings.Hakedisyazirengi
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.Hakedisyazirengi = ColorDialog1.Color
            My.Settings.Save()
            TextBox1.ForeColor = ColorDialog1.Color
            TextBox5.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Shows the help form, moves the caret to character offset 40000 in its rich text and scrolls
    ''' there, so the help opens at that position instead of the top.
    ''' </summary>
    Private Sub IcindekilerMenu_Click(sender As Object, e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(40000, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub HakkindaMenu_Click(sender As Object, e As EventArgs) Handles HakkindaMenu.Click
        Ag_baglanti.Yardimhakkinda()
    End Sub

    ''' <summary>
    ''' Hands a fixed address to Process.Start, so the page opens in the system's default handler.
    ''' On Error Resume Next hides any failure to launch.
    ''' </summary>
    Private Sub TuikVerileriMenu_Click(sender As Object, e As EventArgs) Handles TuikVerileriMenu.Click
        On Error Resume Next
        Dim site As String
        site = "https://data.tuik.gov.tr/Kategori/GetKategori?p=enflasyon-ve-fiyat-106"
        Process.Start(site)
    End Sub

    Private Sub AkaryakitVerileriMenu_Click(sender As Object, e As EventArgs) Handles AkaryakitVerileriMenu.Click
        On Error Resume Next
        Dim site As String
        site = "https://www.epdk.gov.tr/Detay/Icerik/3-0-158/akaryak%C4%B1tfiyat"
        Process.Start(site)
    End Sub

#Region "Bağlantı menu işlemleri"
    ''' <summary>
    ''' Each context-menu and toolbar handler here just forwards to the matching main-menu handler,
    ''' so both routes share one implementation.
    ''' </summary>
    Private Sub Menukes_Click(sender As Object, e As EventArgs) Handles Menukes.Click
        KesMenu_Click(sender, e)
    End Sub

    Private Sub Menukopyala_Click(sender As Object, e As EventArgs) Handles Menukopyala.Click
        KopyalaMenu_Click(sender, e)
    End Sub

    Private Sub Menuyapistir_Click(sender As Object, e As EventArgs) Handles Menuyapistir.Click
        YapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menusil_Click(sender As Object, e As EventArgs) Handles Menusil.Click
        SilMenu_Click(sender, e)
    End Sub

    Private Sub Menuhepsinisec_Click(sender As Object, e As EventArgs) Handles Menuhepsinisec.Click
        HepsinisecMenu_Click(sender, e)
    End Sub

    Private Sub Toolkaydet_Click(sender As Object, e As EventArgs) Handles Toolkaydet.Click
        KaydetMenu_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Undo: Men_gerialmak restores the previous entry from the undo arrays. The active page's
    ''' calculation then runs again so that derived cells match the restored value.
    ''' </summary>
    Private Sub Toolgerial_Click(sender As Object, e As EventArgs) Handles Toolgerial.Click
        If Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Hakbirimicsyhesap()
        ElseIf Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False Then
            ' The cover page (kapak) has no recalculation step after an undo.
            Men_gerialmak(AxMSFlexGrid1)
        ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Hakbirimmalfarkhesap()
        ElseIf Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            ' On the back page (arka sayfa), Hakparabirim runs after Hakbirimarkahesap, the same
            ' order used in LeaveCell.
            Hakbirimarkahesap()
            Hakparabirim()
        ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Hakbirimkesfishesap()
        End If
    End Sub
    ''' <summary>
    ''' Redo mirrors the undo handler branch for branch. Men_ileri goes forward through the same
    ''' arrays, and the same recalculation follows.
    ''' </summary>
    Private Sub Toolilerigit_Click(sender As Object, e As EventArgs) Handles Toolilerigit.Click
        If Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Hakbirimicsyhesap()
        ElseIf Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
        ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Hakbirimmalfarkhesap()
        ElseIf Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Hakbirimarkahesap()
            Hakparabirim()
        ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Hakbirimkesfishesap()
        End If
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

    ''' <summary>
    ''' On the summary pages the grid is read-only, so only Copy and Select All are offered. On
    ''' every other page all five items are enabled.
    ''' </summary>
    Private Sub contextMenuStrip1_Opening(sender As Object, e As ComponentModel.CancelEventArgs) Handles contextMenuStrip1.Opening
        On Error Resume Next
        If Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then
            Menukes.Enabled = False
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = False
            Menusil.Enabled = False
            Menuhepsinisec.Enabled = True
        Else
            Menukes.Enabled = True
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = True
            Menusil.Enabled = True
            Menuhepsinisec.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Every drop-down item is enabled again first, so states left by an earlier click or another
    ''' page never carry over. The checks below then disable items.
    ''' </summary>
    Private Sub menuStrip1_Click(sender As Object, e As EventArgs) Handles menuStrip1.Click
        On Error Resume Next
        For Each TopLevel As ToolStripMenuItem In menuStrip1.Items
            For i = 0 To TopLevel.DropDownItems.Count - 1
                TopLevel.DropDownItems(i).Enabled = True
            Next
        Next
        ' On any editable page the handler leaves everything enabled and stops here.
        If Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False Or Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False Or Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Or Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False Or Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then Exit Sub
        ' On a summary page, items that would change cells are disabled, but Copy and the other
        ' items stay available.
        If Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then
            KesMenu.Enabled = False
            YapistirMenu.Enabled = False
            SilMenu.Enabled = False
        Else
            DuzenMenu.Enabled = False
            AraclarMenu.Enabled = False
            GorunumMenu.Enabled = False
            KaydetMenu.Enabled = False
            OnizlemeMenu.Enabled = False
            YazdirMenu.Enabled = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Hands the wheel delta to Ortatekerim so the grid scrolls even when the wheel event reaches
    ''' the form.
    ''' </summary>
    Private Sub Hakedis_kapak_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub

    ''' <summary>
    ''' Commits an edit that a double-click started. It does nothing unless ikidefa is True, and
    ''' summary pages are read-only.
    ''' </summary>
    Private Sub AxMSFlexGrid1_LeaveCell(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.LeaveCell
        If Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then Exit Sub
        On Error Resume Next
        AxMSFlexGrid1.BackColor = Color.White
        With AxMSFlexGrid1
            Dim satir As Integer
            ' satir, sutun1 and sutun record the affected range (row, first column, last column)
            ' for the undo record. As Byte, the columns can hold 0 to 255.
            Dim sutun1, sutun As Byte
            ' ikidefa is cleared first so that a later LeaveCell without a new double-click cannot
            ' write TextBox5 into another cell.
            If ikidefa = True Then
                ikidefa = False
                If Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False Then
                    If TextBox5.Visible = True Then
                        ' On the inner page, rows 17 and 18 to the left of column 5 are treated as
                        ' one span. The same text goes into columns 2 to 4, matching the selection
                        ' made on double-click.
                        If (.Row = 17 Or .Row = 18) And .Col < 5 Then
                            ' An empty entry is stored as a single space before it is copied
                            ' across the span.
                            If TextBox5.Text = "" Then TextBox5.Text = " "
                            For i = 2 To 4
                                .TextMatrix(.Row, i) = TextBox5.Text
                            Next
                            satir = .Row
                            sutun1 = 2
                            sutun = 4
                        Else
                            ' Otherwise only the current cell gets the text, and the undo range
                            ' comes from the grid's own selection.
                            .Text = TextBox5.Text
                            satir = .RowSel
                            sutun1 = .Col
                            sutun = .ColSel
                        End If
                        ' The inner page is recalculated only when an edit was actually committed.
                        ' The price-difference and back pages recalculate even when TextBox5 was
                        ' not visible.
                        Hakbirimicsyhesap()
                        TextBox5.Visible = False
                    End If
                ElseIf (Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False) And .Col >= Val(.TextMatrix(.Row, 0)) Then
                    If TextBox5.Visible = True Then
                        If Val(.TextMatrix(.Row, 0)) = 2 Then
                            If TextBox5.Text = "" Then TextBox5.Text = " "
                            For i = 2 To 4
                                .TextMatrix(.Row, i) = TextBox5.Text
                            Next
                            satir = .Row
                            sutun1 = 2
                            sutun = 4
                        Else
                            .Text = TextBox5.Text
                            satir = .RowSel
                            sutun1 = .Col
                            sutun = .ColSel
                        End If
                        TextBox5.Visible = False
                    End If
                ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        satir = .RowSel
                        sutun1 = .Col
                        sutun = .ColSel
                        TextBox5.Visible = False
                    End If
                    Hakbirimmalfarkhesap()
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Col >= Val(.TextMatrix(.Row, 0)) Then
                    If TextBox5.Visible = True Then
                        If .Row = 24 Then
                            If TextBox5.Text = "" Then TextBox5.Text = " "
                            For i = 1 To 3
                                .TextMatrix(.Row, i) = TextBox5.Text
                            Next
                            satir = .Row
                            sutun1 = 1
                            sutun = 3
                        ElseIf .Row = 25 And (.Col = 1 Or .Col = 2) Then
                            If TextBox5.Text = "" Then TextBox5.Text = " "
                            For i = 1 To 2
                                .TextMatrix(.Row, i) = TextBox5.Text
                            Next
                            satir = .Row
                            sutun1 = 1
                            sutun = 2
                        Else
                            .Text = TextBox5.Text
                            satir = .RowSel
                            sutun1 = .Col
                            sutun = .ColSel
                        End If
                        TextBox5.Visible = False
                    End If
                    Hakbirimarkahesap()
                    Hakparabirim()
                ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
                    If TextBox5.Visible = True Then
                        If Val(.TextMatrix(.Row, 0)) = 1 And .Col >= 1 Then
                            If TextBox5.Text = "" Then TextBox5.Text = " "
                            For i = 1 To 5
                                .TextMatrix(.Row, i) = TextBox5.Text
                            Next
                            satir = .Row
                            sutun1 = 1
                            sutun = 5
                        Else
                            .Text = TextBox5.Text
                            satir = .RowSel
                            sutun1 = .Col
                            sutun = .ColSel
                        End If
                        TextBox5.Visible = False
                    End If
                    Hakbirimkesfishesap()
                End If
                ' An undo entry is pushed only when the text saved at double-click differs from
                ' the cell's current text, so an edit that changes nothing leaves the history
                ' alone.
                If giridyazim <> .Text Then
                    ' A new edit sets the redo position to -1, so after an undo the entries ahead
                    ' of the undo position can no longer be redone.
                    ileri_Sayac = -1
                    Geri_Al_Sayac = Geri_Al_Sayac + 1
                    ' The six arrays are parallel and indexed by Geri_Al_Sayac, so they must
                    ' always grow together. Each grows by one slot only when the counter reaches
                    ' its length.
                    If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                        ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                        ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                        ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                        ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                        ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                        ReDim Preserve Top_R(UBound(Top_R) + 1)
                    End If
                    ' Each record stores the edited row, the first and last column, the selection
                    ' row, the top visible row (for scrolling back) and the old text for
                    ' Men_gerialmak to restore.
                    Geri_Al_Row(Geri_Al_Sayac) = .Row
                    Geri_Al_Col(Geri_Al_Sayac) = sutun1
                    Al_Row(Geri_Al_Sayac) = satir
                    Al_Col(Geri_Al_Sayac) = sutun
                    Top_R(Geri_Al_Sayac) = .TopRow
                    Geri_Al_Yazi(Geri_Al_Sayac) = giridyazim
                    giridyazim = ""
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Starts an in-place edit. If the cell may be edited on the active page, it sets ikidefa,
    ''' saves the old text in giridyazim and lets Fonksiyonlar.GridEditorta place TextBox5 over the
    ''' cell.
    ''' </summary>
    Private Sub AxMSFlexGrid1_DblClick(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.DblClick
        On Error Resume Next
        If Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then Exit Sub
        With AxMSFlexGrid1
            ' Cleared first, so a double-click on a cell that may not be edited leaves no pending
            ' commit for LeaveCell.
            ikidefa = False
            ' Only rows with a numeric code in column 0 can be edited. Headers and rows with text
            ' labels there are skipped.
            If IsNumeric(.TextMatrix(.Row, 0)) Then
                ' On the inner page, the code is the first editable column. For example, a code of
                ' 3 allows columns 3 and beyond.
                If (Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False) And .Col >= Val(.TextMatrix(.Row, 0)) Then
                    ikidefa = True
                    ' For a span row (code 2, columns 2 to 4), the selection is widened to columns
                    ' 2 to Cols - 2. Clip then holds the old text of all those cells,
                    ' tab-separated, for the undo record.
                    If (Val(.TextMatrix(.Row, 0)) = 2 And (.Col = 2 Or .Col = 3 Or .Col = 4)) Then
                        .Col = 2
                        .RowSel = .Row
                        .ColSel = .Cols - 2
                        giridyazim = .Clip
                    Else
                        giridyazim = .Text
                    End If
                    Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ElseIf Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False Then
                    ' On the cover page, a code-2 row is always edited as a span from column 2 to
                    ' the last column, whichever cell was clicked.
                    If Val(.TextMatrix(.Row, 0)) = 2 Then
                        ikidefa = True
                        .Col = 2
                        .RowSel = .Row
                        .ColSel = .Cols - 1
                        giridyazim = .Clip
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    ElseIf .Col >= Val(.TextMatrix(.Row, 0)) Then
                        ikidefa = True
                        giridyazim = .Text
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    End If
                ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
                    ' On the price-difference page, the code lists the editable columns. For
                    ' example, code 24 allows columns 2 and 4, code 123 allows columns 1 to 3,
                    ' code 1234 allows any column from 1, and code 4 allows only column 4.
                    If Val(.TextMatrix(.Row, 0)) = 2 And .Col = 2 Then
                        ikidefa = True
                        giridyazim = .Text
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 24 And (.Col = 2 Or .Col = 4)) Then
                        ikidefa = True
                        giridyazim = .Text
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 123 And (.Col = 1 Or .Col = 2 Or .Col = 3)) Then
                        ikidefa = True
                        giridyazim = .Text
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    ElseIf Val(.TextMatrix(.Row, 0)) = 1234 And .Col >= 1 Then
                        ikidefa = True
                        giridyazim = .Text
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    ElseIf Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4 Then
                        ikidefa = True
                        giridyazim = .Text
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    End If
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Col >= Val(.TextMatrix(.Row, 0)) Then
                    ikidefa = True
                    ' The back-page spans here match the ranges LeaveCell writes: all of row 24
                    ' from column 1, and row 25 from column 1 when the click is left of column 3.
                    If .Row = 24 Then
                        .Col = 1
                        .RowSel = .Row
                        .ColSel = .Cols - 1
                        giridyazim = .Clip
                    ElseIf .Row = 25 And .Col < 3 Then
                        .Col = 1
                        .RowSel = .Row
                        .ColSel = .Cols - 2
                        giridyazim = .Clip
                    Else
                        giridyazim = .Text
                    End If
                    Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
                    ' On the account-sheet pages, a code-1 row is selected from column 1 to the
                    ' end. Rows coded 25, 245 or 4 allow only the columns those digits list.
                    If Val(.TextMatrix(.Row, 0)) = 1 Then
                        ikidefa = True
                        .Col = 1
                        .RowSel = .Row
                        .ColSel = .Cols - 1
                        giridyazim = .Clip
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    ElseIf Val(.TextMatrix(.Row, 0)) = 25 And (.Col = 2 Or .Col = 5) Then
                        ikidefa = True
                        giridyazim = .Text
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 245 And (.Col = 2 Or .Col = 4 Or .Col = 5)) Then
                        ikidefa = True
                        giridyazim = .Text
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4) Then
                        ikidefa = True
                        giridyazim = .Text
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    End If
                End If
            End If
        End With
    End Sub

End Class
