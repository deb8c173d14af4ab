' Handles the menus, toolbar buttons and in-place grid editing of the Artan_imalat form. Each
' action depends on which page button (Anahtartes_artis, Birimfiyat_artis, Artanimalat_tablo,
' Artanimalatfiyatteklif, Fiyat_tutanagi, Piyasafiyat_tutanagi) is currently disabled, and
' Dugme_Kullan re-enables them all. Editing runs in a fixed order: a double-click or a typed key
' on AxMSFlexGrid1 saves the cell's old text in giridyazim, shows TextBox5 over the cell through
' GridEditorta and sets ikidefa. TextBox5's key handlers then move the grid's current cell, and
' LeaveCell, only while ikidefa is set, writes TextBox5 back and pushes an entry onto the Geri_Al
' undo arrays if the text changed. Toolgerial and Toolilerigit replay those entries through
' Men_gerialmak and Men_ileri and recompute totals on the pages that have them.
Partial Public Class Artan_imalat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True from a TextBox5 KeyDown of Delete until the next TextBox5 KeyUp, which clears it after
    ''' every key, whichever key it was.
    ''' </summary>
    Private silTusuBasildi As Boolean

    ''' <summary>
    ''' Exports the grid to Word under a document name chosen by the open page, after first finding
    ''' the last row that holds text.
    ''' </summary>
    Private Sub WordBelgesineDonMenu_Click(sender As Object, e As EventArgs) Handles WordBelgesineDonMenu.Click
        On Error Resume Next

        Dim i As Integer

        ' Scans rows from the bottom up to the first data row; for each row the inner loop stops
        ' at the first non-blank column from 1 on, and column 0 is never checked. Example: with
        ' Rows 30, FixedRows 1 and the last text in row 17, yz1 ends at 17. On an all-blank grid
        ' both loops run out and yz1 ends at FixedRows - 1.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For i = 1 To AxMSFlexGrid1.Cols - 1
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, i)) <> "" Then Exit For
            Next i
            ' i only passes Cols - 1 when the inner loop ran to the end, so staying within it
            ' means this row held text and yz1 is the answer.
            If i <= AxMSFlexGrid1.Cols - 1 Then Exit For
        Next

        ' The two comparison pages ignore the scan and pass a fixed 24 rows with 4 as the numeric
        ' argument, while the two work-table pages pass the scanned last row with 8.
        If Anahtartes_artis.Enabled = False Then 'tabloları doldurma yapılmıs  götürü bedel
            yz1 = 24
            Worda_Cevir(textBox1.Text, "Götürü_Bedel_Mukayeseli_Icmal", 4, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Birimfiyat_artis.Enabled = False Then
            yz1 = 24
            Worda_Cevir(textBox1.Text, "Fiyat_Teklif_Mukayeseli_Icmal", 4, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Artanimalat_tablo.Enabled = False Then 'GÖTÜRÜ BEDEL İMALAT TABLOLARINI DOLDURMA YAPILMISSA
            Worda_Cevir(textBox1.Text, "Götürü_Bedel_Imalat_Tablosu", 8, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Artanimalatfiyatteklif.Enabled = False Then 'FİYAT TEKLİF İMALAT TABLOLARINI DOLDURMA YAPLMISSA
            Worda_Cevir(textBox1.Text, "Fiyat_Teklif_Imalat_Tablosu", 8, yz1, AxMSFlexGrid1, Me, False)
        End If
    End Sub

    Private Sub YaziTipleriMenu_Click(sender As Object, e As EventArgs) Handles YaziTipleriMenu.Click
        On Error Resume Next

        Dim yenipunto As Boolean

        ' The dialog opens on the stored font, so Cancel or an oversized choice leaves the
        ' settings as they were.
        FontDialog1.Font = My.Settings.Hakedisfont
        If FontDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The empty Then branch is how sizes over 11.3 are refused: nothing is saved or
            ' applied and no message is shown.
            If FontDialog1.Font.Size > 11.3 Then
            Else
                My.Settings.Hakedisfont = FontDialog1.Font
                My.Settings.Save()
                Text1_yazibuyuk(textBox1, True)
                TextBox5.Font = FontDialog1.Font
                TextBox2.Font = FontDialog1.Font
                ' The size change has to be detected before the grid font is replaced on the next
                ' line; afterwards the two sizes would always match.
                If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then yenipunto = True
                AxMSFlexGrid1.Font = TextBox5.Font
                If yenipunto = True Then
                    ' Row heights are reset only on the two work-table pages: 500 for fonts of 10
                    ' points or less and 600 above, for every row from 1, so row 0 keeps its
                    ' height.
                    If Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Then
                        If TextBox5.Font.Size <= 10 Then
                            For i = 1 To AxMSFlexGrid1.Rows - 1
                                AxMSFlexGrid1.RowHeight(i) = 500
                            Next i
                        ElseIf TextBox5.Font.Size > 10 Then
                            For i = 1 To AxMSFlexGrid1.Rows - 1
                                AxMSFlexGrid1.RowHeight(i) = 600
                            Next i
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen color in My.Settings.Hakedisyazirengi and applies it to the three text
    ''' boxes and to both the normal and the fixed grid cells; Cancel changes nothing.
    ''' </summary>
    Private Sub YaziRengiMenu_Click(sender As Object, e As EventArgs) Handles YaziRengiMenu.Click
        On Error Resume Next

        ColorDialog1.Color = My.Settings.Hakedisyazirengi
        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            My.Settings.Hakedisyazirengi = ColorDialog1.Color
            My.Settings.Save()
            textBox1.ForeColor = ColorDialog1.Color
            TextBox5.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Shows the help form in front and scrolls its RichTextBox to a fixed character offset.
    ''' </summary>
    Private Sub IcindekilerMenu_Click(sender As Object, e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()

        ' A selection length of 0 only places the caret, so ScrollToCaret scrolls there without
        ' highlighting any text.
        Galrotia_yardim.RichTextBox1.Select(31050, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub HakkindaMenu_Click(sender As Object, e As EventArgs) Handles HakkindaMenu.Click
        Yardimhakkinda()
    End Sub

    ''' <summary>
    ''' This and the toolbar and context-menu handlers below forward to the matching menu handler
    ''' with the same sender and arguments, so each action has one implementation.
    ''' </summary>
    Private Sub Toolkaydet_Click(sender As Object, e As EventArgs) Handles Toolkaydet.Click
        KaydetMenu_Click(sender, e)
    End Sub


    Private Sub Toolbul_Click(sender As Object, e As EventArgs) Handles Toolbul.Click
        BulMenu_Click(sender, e)
    End Sub

    Private Sub BulMenu_Click(sender As Object, e As EventArgs) Handles BulMenu.Click
        ' The search works on the two work tables and the two minutes, the pages on which
        ' MenuStrip1_Click leaves BulMenu on; the toolbar's Bul comes here too.
        If Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Or Fiyat_tutanagi.Enabled = False Or Piyasafiyat_tutanagi.Enabled = False Then
            Panel5.Visible = True
            Bultext.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Undo goes through Men_gerialmak on the pages where LeaveCell records entries. Fiyat_tutanagi
    ''' then reruns Fiyattuthesap and Anahtartes_artis reruns Hesapgotur, while Piyasafiyat_tutanagi
    ''' and Birimfiyat_artis only restore text; on the work-table pages the button does nothing.
    ''' </summary>
    Private Sub Toolgerial_Click(sender As Object, e As EventArgs) Handles Toolgerial.Click

        If Fiyat_tutanagi.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Fiyattuthesap()
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
        ElseIf Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            If Anahtartes_artis.Enabled = False Then Hesapgotur()
        End If

    End Sub


    ''' <summary>
    ''' Redo counterpart of Toolgerial, with the same page order and the same recalculation, going
    ''' through Men_ileri.
    ''' </summary>
    Private Sub Toolilerigit_Click(sender As Object, e As EventArgs) Handles Toolilerigit.Click

        If Fiyat_tutanagi.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Fiyattuthesap()
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
        ElseIf Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            If Anahtartes_artis.Enabled = False Then Hesapgotur()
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


    ''' <summary>
    ''' Passes the wheel delta to Ortatekerim, so the grid scrolls wherever the wheel is turned over
    ''' the form.
    ''' </summary>
    Private Sub Artan_imalat_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub


    ''' <summary>
    ''' Commits the in-place editor to the cell being left and records an undo entry. It acts only
    ''' after DblClick, KeyDown or TextBox5_KeyDown has set ikidefa, and it clears the flag at once
    ''' so one edit is committed only once.
    ''' </summary>
    Private Sub AxMSFlexGrid1_LeaveCell(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.LeaveCell
        On Error Resume Next


        ' The work-table pages are not edited here, matching the same early exit in DblClick and
        ' KeyDown.
        If Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Then Exit Sub

        With AxMSFlexGrid1

            If ikidefa = True Then
                ikidefa = False

                If Anahtartes_artis.Enabled = False Then


                    ' On Anahtartes_artis cell (11, 3) takes only a number, formatted with
                    ' grouping and at most two decimals: 1234567.891 becomes 1,234,567.89 under an
                    ' en-US culture. Non-numeric text is cleared and the sub exits with TextBox5
                    ' still visible and nothing committed or recorded.
                    If AxMSFlexGrid1.Row = 11 And AxMSFlexGrid1.Col = 3 Then
                        If IsNumeric(TextBox5.Text) Then
                            TextBox5.Text = CDbl(TextBox5.Text).ToString("###,###,##0.##")
                        Else : TextBox5.Text = "" : Exit Sub
                        End If
                    End If

                    If TextBox5.Visible = True Then
                        AxMSFlexGrid1.Text = TextBox5.Text
                        TextBox5.Visible = False
                    End If

                    ' Hesapgotur runs only after cell (11, 3) is left, once its value has been
                    ' written into the grid.
                    If AxMSFlexGrid1.Col = 3 And AxMSFlexGrid1.Row = 11 Then Hesapgotur()

                ElseIf Birimfiyat_artis.Enabled = False Then

                    If TextBox5.Visible = True Then
                        AxMSFlexGrid1.Text = TextBox5.Text
                        TextBox5.Visible = False
                    End If

                    'fiyat tutanağı dolduruluyor
                ElseIf Fiyat_tutanagi.Enabled = False Then

                    If TextBox5.Visible = True Then
                        'iş grubuna gitti
                        If AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "m" Then

                            If TextBox5.Text = "" Then TextBox5.Text = " "
                            For m = 1 To 7
                                AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, m) = TextBox5.Text
                            Next m

                            TextBox5.Visible = False
                        Else
                            AxMSFlexGrid1.Text = TextBox5.Text
                            TextBox5.Visible = False
                        End If
                    End If

                    ' Fiyattuthesap reruns on every leave that had ikidefa set, whether or not
                    ' TextBox5 was open.
                    If Fiyat_tutanagi.Enabled = False Then Fiyattuthesap()


                    'piyasa fiyat tutanağı doluduruluyor 
                ElseIf Piyasafiyat_tutanagi.Enabled = False Then

                    If TextBox5.Visible = True Then
                        'iş grubuna gitti
                        If AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "ma" Then

                            If TextBox5.Text = "" Then TextBox5.Text = " "

                            For k = 3 To 6
                                AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, k) = TextBox5.Text
                            Next k

                            TextBox5.Visible = False

                        ElseIf AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "m" Then

                            If TextBox5.Text = "" Then TextBox5.Text = " "

                            For p = 1 To 6
                                AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, p) = TextBox5.Text
                            Next p
                            TextBox5.Visible = False
                        Else
                            AxMSFlexGrid1.Text = TextBox5.Text
                            TextBox5.Visible = False
                        End If
                    End If
                End If

                ' Compares the text saved before the edit with what the grid holds now. For "m"
                ' and "ma" rows this is .Clip over the range that DblClick or KeyDown selected;
                ' for other rows it is the single cell. An unchanged value records nothing.
                If giridyazim <> If(.TextMatrix(.Row, 0) = "m" Or .TextMatrix(.Row, 0) = "ma", .Clip, .Text) Then
                    ileri_Sayac = -1

                    Geri_Al_Sayac += 1
                    ' The six parallel undo arrays grow together by one slot when the counter
                    ' reaches their length, so every index up to Geri_Al_Sayac is valid in each of
                    ' them. Example: with 5 slots (0 to 4), counter 5 grows them all to 6.
                    If Geri_Al_Sayac >= Geri_Al_Yazi.Count() Then
                        ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                        ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                        ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                        ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                        ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                        ReDim Preserve Top_R(UBound(Top_R) + 1)
                    End If

                    Geri_Al_Row(Geri_Al_Sayac) = .Row

                    ' For an "m" row the entry always spans the whole row from column 1 to Cols -
                    ' 1. Other rows, "ma" included, store the grid's actual Col, RowSel and
                    ' ColSel, which DblClick and KeyDown set to 3, the row and Cols - 1 for "ma"
                    ' rows.
                    If .TextMatrix(.Row, 0) = "m" Then
                        Geri_Al_Col(Geri_Al_Sayac) = 1
                    Else
                        Geri_Al_Col(Geri_Al_Sayac) = .Col
                    End If

                    If .TextMatrix(.Row, 0) = "m" Then
                        Al_Row(Geri_Al_Sayac) = .Row
                    Else
                        Al_Row(Geri_Al_Sayac) = .RowSel
                    End If

                    If .TextMatrix(.Row, 0) = "m" Then
                        Al_Col(Geri_Al_Sayac) = .Cols - 1
                    Else
                        Al_Col(Geri_Al_Sayac) = .ColSel
                    End If

                    ' The first visible row is stored with each entry, next to the changed range
                    ' and the old text in giridyazim.
                    Top_R(Geri_Al_Sayac) = .TopRow
                    Geri_Al_Yazi(Geri_Al_Sayac) = giridyazim
                    giridyazim = ""
                End If

            End If
        End With

    End Sub


    ''' <summary>
    ''' Opens the in-place editor on a double-click, on the four pages that allow editing, and saves
    ''' the text that the edit may replace.
    ''' </summary>
    Private Sub AxMSFlexGrid1_DblClick(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.DblClick
        On Error Resume Next

        If Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Then Exit Sub

        With AxMSFlexGrid1

            If Piyasafiyat_tutanagi.Enabled = False Then
                ' On Piyasafiyat_tutanagi, columns 0 to 2 of rows 1 to 3 cannot be edited.
                If AxMSFlexGrid1.Col < 3 And (AxMSFlexGrid1.Row = 1 Or AxMSFlexGrid1.Row = 2 Or AxMSFlexGrid1.Row = 3) Then Exit Sub
            End If


            If Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Or Fiyat_tutanagi.Enabled = False Or Piyasafiyat_tutanagi.Enabled = False Then

                GridEditorta(Me, AxMSFlexGrid1, TextBox5)

                ' An "m" row widens the selection to column 1 through the last column and a "ma"
                ' row to column 3 through the last, so giridyazim holds the whole range as .Clip
                ' and LeaveCell compares the same range.
                If .TextMatrix(.Row, 0) = "m" Then
                    .Col = 1
                    .RowSel = .Row
                    .ColSel = .Cols - 1
                    giridyazim = .Clip
                ElseIf .TextMatrix(.Row, 0) = "ma" Then
                    .Col = 3
                    .RowSel = .Row
                    .ColSel = .Cols - 1
                    giridyazim = .Clip
                Else
                    giridyazim = .Text
                End If

                ' ikidefa tells LeaveCell that there is an edit to commit.
                ikidefa = True

            End If
        End With
    End Sub


    ''' <summary>
    ''' Starts an edit when a key is pressed on a grid cell. Enter opens the editor on the existing
    ''' text; any other key empties the cell and seeds the editor with that key's character, so
    ''' typing replaces the cell.
    ''' </summary>
    Private Sub AxMSFlexGrid1_KeyDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        On Error Resume Next

        If Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Then Exit Sub

        ' Control, Backspace, Shift and Caps Lock leave the grid alone.
        If e.keyCode = Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or e.keyCode = Keys.Capital Then Exit Sub
        ' Tab, Page Up/Down, End, Home, the arrow keys, Delete and F1 to F12 (virtual keys 9, 33 to 40, 46, 112 to 123) don't start an edit either.
        If e.keyCode = Keys.Tab Or (e.keyCode >= Keys.PageUp And e.keyCode <= Keys.Down) Or e.keyCode = Keys.Delete Or (e.keyCode >= Keys.F1 And e.keyCode <= Keys.F12) Then Exit Sub

        With AxMSFlexGrid1

            If Piyasafiyat_tutanagi.Enabled = False Then
                If AxMSFlexGrid1.Col < 3 And (AxMSFlexGrid1.Row = 1 Or AxMSFlexGrid1.Row = 2 Or AxMSFlexGrid1.Row = 3) Then Exit Sub
            End If

            If Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Or Fiyat_tutanagi.Enabled = False Or Piyasafiyat_tutanagi.Enabled = False Then

                ' The old text is saved before the cell is cleared below, so undo can still
                ' restore it.
                If .TextMatrix(.Row, 0) = "m" Then
                    .Col = 1
                    .RowSel = .Row
                    .ColSel = .Cols - 1
                    giridyazim = .Clip
                ElseIf .TextMatrix(.Row, 0) = "ma" Then
                    .Col = 3
                    .RowSel = .Row
                    .ColSel = .Cols - 1
                    giridyazim = .Clip
                Else
                    giridyazim = .Text
                End If

                If e.keyCode = Keys.Enter Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    ikidefa = True
                    Exit Sub
                Else
                    ' The cell is emptied before the editor opens, so from here on the old content
                    ' survives only in giridyazim.
                    .TextMatrix(.Row, .Col) = ""
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5)

                    ' Letters A to Z (codes 65 to 90) and digits 0 to 9 (codes 48 to 57) map
                    ' straight through Chr: code 75 gives "K", always upper case, since Shift is
                    ' not checked. SelectionStart at the end lets typing continue after the first
                    ' character.
                    If e.keyCode > 64 And e.keyCode < 91 _
                        Or e.keyCode > 47 And e.keyCode < 58 Then
                        TextBox5.Text = Chr(e.keyCode)
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 96 Then
                        TextBox5.Text = 0
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 97 Then
                        TextBox5.Text = 1
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 98 Then
                        TextBox5.Text = 2
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 99 Then
                        TextBox5.Text = 3
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 100 Then
                        TextBox5.Text = 4
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 101 Then
                        TextBox5.Text = 5
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 102 Then
                        TextBox5.Text = 6
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 103 Then
                        TextBox5.Text = 7
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 104 Then
                        TextBox5.Text = 8
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 105 Then
                        TextBox5.Text = 9
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 186 Then
                        TextBox5.Text = "Ş"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 191 Then
                        TextBox5.Text = "Ö"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 219 Then
                        TextBox5.Text = "Ğ"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 220 Then
                        TextBox5.Text = "Ç"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 221 Then
                        TextBox5.Text = "Ü"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 222 Then
                        TextBox5.Text = "İ"
                        TextBox5.SelectionStart = Len(TextBox5.Text)

                    End If
                    ikidefa = True
                End If

            End If
        End With

    End Sub


    Private Sub AxMSFlexGrid1_MouseDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        ' Button 2 is the right button, so a right-click shows ContextMenuStrip1 at the cursor's
        ' screen position.
        If e.button = 2 Then
            Me.ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        End If

    End Sub

    Private Sub AxMSFlexGrid1_Scroll(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.Scroll
        '// FlexGrid sayfası scrollandığında onun üzerinde gözükürdü
        '//FlexGrid sayfası scroolandığında 1 defa yaz editor üzerinde gözükmüyordu textbox5 editörü
        TextBox5.Visible = False
    End Sub


    Private Sub textBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles textBox1.KeyPress
        On Error Resume Next
        ' Every character typed into textBox1 is replaced by an empty value.
        e.KeyChar = ""
    End Sub

    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next

        ' Line feed (Ctrl+Enter) and Chr(22) (Ctrl+V) are blanked, and a double quote is turned
        ' into a single quote.
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ""

        If e.KeyChar = Chr(22) Then e.KeyChar = ""

        If e.KeyChar = ControlChars.Quote Then e.KeyChar = Chr(39)
    End Sub


    Private Sub TextBox5_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next

        ' The Sil menu's Delete shortcut keeps the key from the text box, so the character is
        ' removed here. While that item is disabled, the text box gets KeyDown and deletes itself.
        If e.KeyCode = Keys.Delete And Not silTusuBasildi Then
            ' Selects the one character after the caret and replaces it with nothing, as a normal
            ' Delete would.
            TextBox5.Select(TextBox5.SelectionStart, 1)
            TextBox5.SelectedText = ""
        End If
        silTusuBasildi = False

        ' Up and Down give focus back to the grid after TextBox5_KeyDown has already moved the
        ' grid's row.
        If e.KeyCode = Keys.Down Then
            AxMSFlexGrid1.Focus()
        End If

        If e.KeyCode = Keys.Up Then
            AxMSFlexGrid1.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Sets ikidefa on every key, so the LeaveCell that follows a row or column change below
    ''' commits the text. Right and Left change column only when the caret is at the end or start of
    ''' the text; otherwise they move the caret inside the box.
    ''' </summary>
    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        On Error Resume Next

        With AxMSFlexGrid1

            ikidefa = True

            Select Case e.KeyCode

                ' Escape hides the box without writing anything back, because LeaveCell copies the
                ' text only while TextBox5 is visible.
                Case Keys.Escape
                    TextBox5.Visible = False

                Case Keys.Delete
                    silTusuBasildi = True

                Case Keys.Enter
                    ' Enter and Down stop at the last row, and Up stops at the first row after the
                    ' fixed ones.
                    If AxMSFlexGrid1.Row < AxMSFlexGrid1.Rows - 1 Then
                        AxMSFlexGrid1.Row = AxMSFlexGrid1.Row + 1
                    End If

                Case Keys.Down
                    If AxMSFlexGrid1.Row < AxMSFlexGrid1.Rows - 1 Then
                        AxMSFlexGrid1.Row = AxMSFlexGrid1.Row + 1
                    End If

                Case Keys.Up
                    If AxMSFlexGrid1.Row > AxMSFlexGrid1.FixedRows Then
                        AxMSFlexGrid1.Row = AxMSFlexGrid1.Row - 1
                    End If

                Case Keys.Right
                    If AxMSFlexGrid1.Col < AxMSFlexGrid1.Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then
                        AxMSFlexGrid1.Col = AxMSFlexGrid1.Col + 1
                    End If


                Case Keys.Left
                    If AxMSFlexGrid1.Col > AxMSFlexGrid1.FixedCols And TextBox5.SelectionStart = 0 Then
                        AxMSFlexGrid1.Col = AxMSFlexGrid1.Col - 1
                    End If
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Returns the form to its start state: fixed width and panel positions, menus and toolbar
    ''' enabled, editors, grid and context menu hidden, the save, undo and redo buttons off, and
    ''' textBox1 reset to asisinadi. Every page button is enabled and white again, so every Enabled
    ''' = False test in this form fails until another page is opened; Yazi_editoru is also closed.
    ''' </summary>
    Public Sub Dugme_Kullan()

        With Me
            .Width = 1060
            Panel2.Left = 826
            Panel3.Left = 826
            Panel4.Left = 826
            Panel5.Left = 724
            Label2.Left = 858
            Label4.Left = 841
            TreeView1.Left = 291
            Calisma_Kitap.Left = 891
            Ana_Sayfa.Left = 891
            DuzenMenu.Enabled = True
            AraclarMenu.Enabled = True
            GorunumMenu.Enabled = True
            ToolStrip1.Enabled = True
            TextBox2.Visible = False
            TextBox5.Visible = False
            ContextMenuStrip1.Visible = False
            AxMSFlexGrid1.Visible = False
            Toolkaydet.Enabled = False
            Toolgerial.Enabled = False
            Toolilerigit.Enabled = False

            textBox1.Clear()
            textBox1.Text = asisinadi

            Anahtartes_artis.Enabled = True
            Birimfiyat_artis.Enabled = True
            Artanimalat_tablo.Enabled = True
            Artanimalatfiyatteklif.Enabled = True
            Ekimalat_oluru.Enabled = True
            Fiyat_tutanagi.Enabled = True
            Gerekce_Raporu.Enabled = True
            Piyasafiyat_tutanagi.Enabled = True
            Ekimalat_oluru.Enabled = True
            Gerekce_Raporu.Enabled = True
            Yazieditor.Enabled = True

            Anahtartes_artis.BackColor = Color.White
            Birimfiyat_artis.BackColor = Color.White
            Artanimalat_tablo.BackColor = Color.White
            Artanimalatfiyatteklif.BackColor = Color.White
            Ekimalat_oluru.BackColor = Color.White
            Fiyat_tutanagi.BackColor = Color.White
            Gerekce_Raporu.BackColor = Color.White
            Piyasafiyat_tutanagi.BackColor = Color.White
            Ekimalat_oluru.BackColor = Color.White
            Gerekce_Raporu.BackColor = Color.White
            Yazieditor.BackColor = Color.White
            WordBelgesineDonMenu.Enabled = True

            Yazi_editoru.Close()

        End With
    End Sub

    Public Sub Onizcik()
        Me.Enabled = True
    End Sub

    Public Sub Dugme_cik()
        Ekimalat_oluru.Enabled = True
        Gerekce_Raporu.Enabled = True
        Yazieditor.Enabled = True
    End Sub

    ''' <summary>
    ''' Prints the grid through FlexGridPrint with numeric arguments chosen by the open page: 5 for
    ''' the comparison pages, 9 for the work tables, 8, 1 and 2 for Fiyat_tutanagi, and 7, 2 and 0
    ''' for Piyasafiyat_tutanagi.
    ''' </summary>
    Public Sub Onizyazdir()

        On Error Resume Next

        ' On an empty grid the scan in WordBelgesineDonMenu_Click leaves yz1 at FixedRows - 1,
        ' which is 0 with one fixed row, so nothing is printed.
        If yz1 < 1 Then Exit Sub

        If Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 5, 0, 0)

        ElseIf Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 9, 0, 0)

        ElseIf Fiyat_tutanagi.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 8, 1, 2)

        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            ' dikeymi and celpic are cleared only before printing this page; the other pages print
            ' with whatever values they already hold.
            dikeymi = False
            celpic = False
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 7, 2, 0)

        End If
    End Sub

End Class
