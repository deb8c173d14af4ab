' Handles in-place editing of the form's flex grid, and the rules used depend on which view item
' (Metraj, Mahal1, Tarifler and the others) is currently disabled. A double-click or an editing
' key on an editable cell saves the cell's current text in giridyazim, opens TextBox5 or ComboBox6
' through the Fonksiyonlar editor helpers and sets ikidefa. Leaving the cell then raises
' LeaveCell. That handler copies the editor's value into the grid, runs the recalculation for that
' view and, when the text has changed, pushes an undo entry onto the parallel Geri_Al arrays.
' TextBox5's key handlers move the current cell, and that move drives the commit. Dugme_Kullan
' returns every menu, view item and editor to a neutral state, and Kaydet_birfiy_Click writes a
' chosen ComboBox3 entry into row pozyolu with its own undo entry.
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by TextBox5_KeyDown when Delete reaches the text box and cleared on every TextBox5
    ''' key-up. TextBox5_KeyUp removes the character at the caret only while this is False.
    ''' </summary>
    Private silTusuBasildi As Boolean

    Private Sub AxMSFlexGrid1_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.LeaveCell
        On Error Resume Next
        ' LeaveCell, DblClick and KeyDown all return at once in these five views, so their grids
        ' are never edited through these handlers.
        If Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then Exit Sub
        ' Only an edit opened by DblClick, KeyDown or TextBox5_KeyDown is committed. The flag is
        ' cleared before any Row change below, so the nested LeaveCell that such a change can
        ' raise exits at once.
        If ikidefa = True Then ikidefa = False Else Exit Sub
        Dim zz As Integer
        With AxMSFlexGrid1
            ' In the Mahal3 view, row 1 holds headers. The typed text is stored as plain text in
            ' row 0. Row 1 shows it as a bitmap drawn in TextBox5's size, font and colour, then
            ' rotated 270 degrees so it reads vertically. Nothing is redrawn when the trimmed text
            ' matches the cell.
            If Mahal3.Enabled = False And .Row = 1 Then
                If TextBox5.Visible Then
                    If Trim(.Text) <> Trim(TextBox5.Text) Then
                        ' Row 0 is selected first so that .Text writes there. Row 1 is selected
                        ' again before the picture is assigned, so the picture lands on the header
                        ' row.
                        .Row = 0
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                        Dim Bmp2 As New Bitmap(TextBox5.Width, TextBox5.Height)
                        Dim Gr As Graphics = Graphics.FromImage(Bmp2)
                        Gr.Clear(Color.White)
                        Dim solidBrush As New SolidBrush(TextBox5.ForeColor)
                        Dim yaziFont As New Font(TextBox5.Font.Name, TextBox5.Font.Size)
                        Gr.DrawString(TextBox5.Text, yaziFont, solidBrush, 5, 0)
                        yaziFont.Dispose()
                        solidBrush.Dispose()
                        Gr.Dispose()
                        Bmp2.RotateFlip(RotateFlipType.Rotate270FlipNone)
                        .Row = 1
                        .CellPicture = Nothing
                        .CellPicture = Bmp2
                        .CellPictureAlignment = 1
                    End If
                    TextBox5.Visible = False
                End If
            Else
                If Mahal1.Enabled = False Then
                    If TextBox5.Visible Then
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                        ' Each view passes its own pair to Sonbuyukkes together with TextBox2:
                        ' {2,3} here, {3,4} for Mahal2 and {2,2} for Tarifler.
                        Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})
                    End If
                ElseIf Mahal2.Enabled = False Then
                    If TextBox5.Visible Then
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                        Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
                    End If
                ElseIf Tarifler.Enabled = False Then
                    If TextBox5.Visible Then
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                        Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
                    End If
                ElseIf Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                    If TextBox5.Visible Then
                        .Text = TextBox5.Text
                        ' Rows with a column 1 entry are resized to fit the wrapped column 3 text.
                        ' TextBox2 is set to that column's width, and the line index of the last
                        ' character gives zz. Example: text that wraps to three lines gives zz =
                        ' 2, so with a font height of 12 the row becomes 3 * 12 * 17 = 612. A
                        ' single line keeps 500.
                        If Trim(.get_TextMatrix(.Row, 1)) <> "" Then
                            .set_RowHeight(.Row, 500)
                            TextBox2.Width = ConvertTwipsToPixel(Me, AxMSFlexGrid1.get_ColWidth(3), True)
                            TextBox2.Text = .get_TextMatrix(.Row, 3)
                            TextBox2.SelectionStart = Microsoft.VisualBasic.Len(TextBox2.Text)
                            zz = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart)
                            If zz > 0 Then .set_RowHeight(.Row, (zz + 1) * AxMSFlexGrid1.Font.Height * 17)
                        End If
                        ' Only edits after column 3 start a recalculation. Edits in columns 1 to 3
                        ' skip Yerhesap and Metraj_topla, even though DblClick allows them.
                        If .Col > 3 Then
                            Call Yerhesap(AxMSFlexGrid1, 4, 8, 9, 10)
                            Metraj_topla(AxMSFlexGrid1)
                        End If
                        TextBox5.Visible = False
                    End If
                ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                    If TextBox5.Visible Then
                        ' Column 6 accepts numbers only. An entry such as "12a" is blanked before
                        ' it is written, so Keshesap sees an empty cell instead.
                        If .Col = 6 And IsNumeric(TextBox5.Text) = False Then TextBox5.Text = ""
                        .Text = TextBox5.Text
                        Keshesap(AxMSFlexGrid1, False)
                        TextBox5.Visible = False
                    End If
                    ' The cell takes the value held in gotbedelsec, not ComboBox6's Text.
                    If ComboBox6.Visible Then
                        .Text = gotbedelsec
                        ComboBox6.Visible = False
                    End If
                ElseIf GeneleOranlaBulMenu.Enabled = False Then
                    If TextBox5.Visible Then
                        .Text = TextBox5.Text
                        Hesapihal(AxMSFlexGrid1)
                        TextBox5.Visible = False
                    End If
                ElseIf IslereOranlaBulMenu.Enabled = False Then
                    If TextBox5.Visible Then
                        .Text = TextBox5.Text
                        Hesapihalbrans(AxMSFlexGrid1)
                        TextBox5.Visible = False
                    End If
                ElseIf GrubuOraniylaBulMenuI.Enabled = False Then
                    If TextBox5.Visible Then
                        ' The typed value goes into column 5 of the whole block of adjacent rows
                        ' whose column 2 is non-blank, scanning down and then up from the current
                        ' row. Example: rows 3 to 6 filled and rows 2 and 7 blank, editing row 4,
                        ' gives rows 4, 5 and 6 and then 4 and 3. If the current row's column 2 is
                        ' blank, nothing is written.
                        For zz = .Row To .Rows - 1
                            If Trim(.get_TextMatrix(zz, 2)) = "" Then Exit For
                            .set_TextMatrix(zz, 5, TextBox5.Text)
                        Next
                        For zz = .Row To 1 Step -1
                            If Trim(.get_TextMatrix(zz, 2)) = "" Then Exit For
                            .set_TextMatrix(zz, 5, TextBox5.Text)
                        Next
                        Hesapihalisgrub(AxMSFlexGrid1)
                        TextBox5.Visible = False
                    End If
                End If
            End If
            ' An undo entry is pushed only when the cell text differs from the text saved when the
            ' edit opened. giridyazim is emptied afterwards, so a later LeaveCell cannot record
            ' the same edit twice.
            If giridyazim <> .Text Then
                ileri_Sayac = -1
                Geri_Al_Sayac = Geri_Al_Sayac + 1
                ' The six arrays are kept the same length and grow one slot at a time. Example:
                ' counter 5 with upper bound 4 (Count 5) grows each array to six slots, and slot 5
                ' is filled.
                If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                    ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                    ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                    ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                    ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                    ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                    ReDim Preserve Top_R(UBound(Top_R) + 1)
                End If
                Geri_Al_Row(Geri_Al_Sayac) = .Row
                Geri_Al_Col(Geri_Al_Sayac) = .Col
                Al_Row(Geri_Al_Sayac) = .RowSel
                Al_Col(Geri_Al_Sayac) = .ColSel
                Top_R(Geri_Al_Sayac) = .TopRow
                Geri_Al_Yazi(Geri_Al_Sayac) = giridyazim
                giridyazim = ""
            End If
        End With
    End Sub
    Private Sub AxMSFlexGrid1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.DblClick
        On Error Resume Next
        If Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then Exit Sub
        With AxMSFlexGrid1
            ' In the Mahal3 view only header row 1 opens an editor here. Rows below it are filled
            ' by the key-press loop in KeyDown.
            If Mahal3.Enabled = False And .Row > 1 Then Exit Sub
            ' Editable columns per view: Metraj views 1 to 8, Metrajicmali views 5 and 6, Mahal1
            ' below 4, Mahal2 4, Tarifler 2, GeneleOranla 5, IslereOranla 5 to 7, GrubuOraniyla 5.
            ' All of these use TextBox5.
            If ((Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False) And .Col < 9) Or ((Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False) And (.Col = 5 Or .Col = 6)) Or (Mahal1.Enabled = False And .Col < 4) Or (Mahal2.Enabled = False And .Col = 4) Or (Tarifler.Enabled = False And .Col = 2) Or (GeneleOranlaBulMenu.Enabled = False And .Col = 5) Or (IslereOranlaBulMenu.Enabled = False And .Col > 4 And .Col < 8) Or (GrubuOraniylaBulMenuI.Enabled = False And .Col = 5) Then
                Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
            ElseIf Metrajicmali.Enabled = False And .Col = 8 And Trim(.get_TextMatrix(.Row, 2)) <> "" Then
                giridyazim = .Text
                If Mukayeseli.Visible = False Then
                    Fonksiyonlar.GridEditortacombo(Me, AxMSFlexGrid1, ComboBox6)
                    ikidefa = True
                    Exit Sub
                Else
                    If Mukayeseli.Visible = True And usulsec.Contains(Trim(.get_TextMatrix(.Row, 2))) = False Then
                        Fonksiyonlar.GridEditortacombo(Me, AxMSFlexGrid1, ComboBox6)
                        ikidefa = True
                        Exit Sub
                    End If
                End If
            ElseIf Mahal3.Enabled = False And .Row = 1 Then
                giridyazim = .Text
                Fonksiyonlar.GridEditortamah3(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
                Exit Sub
            End If
            ' The paths above that exit early record giridyazim before their editors open.
            giridyazim = .Text
        End With
    End Sub

    Private Sub AxMSFlexGrid1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        On Error Resume Next
        If Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then Exit Sub
        ' Ctrl flips artimiki on every press. The Ctrl key itself never opens an editor.
        If e.keyCode = Keys.ControlKey Then
            If artimiki = True Then
                artimiki = False
                Exit Sub
            Else
                artimiki = True
            End If
        End If
        ' Ctrl, Backspace, Shift and Caps Lock never start an edit.
        If e.keyCode = Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or e.keyCode = Keys.CapsLock Then Exit Sub
        ' Escape hides the combo editors and both save buttons.
        If e.keyCode = Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox6.Visible = False
            Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False
            Exit Sub
        End If
        With AxMSFlexGrid1
            If ((Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False) And .Col < 9) Or ((Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False) And (.Col = 5 Or .Col = 6)) Or (Mahal1.Enabled = False And .Col < 4) Or (Mahal2.Enabled = False And .Col = 4) Or (Tarifler.Enabled = False And .Col = 2) Or (Mahal3.Enabled = False And .Row = 1) Or (GeneleOranlaBulMenu.Enabled = False And .Col = 5) Or (IslereOranlaBulMenu.Enabled = False And .Col > 4 And .Col < 8) Or (GrubuOraniylaBulMenuI.Enabled = False And .Col = 5) Then
                ' The old text is captured before the cell is emptied below, so the undo entry
                ' made in LeaveCell keeps what was there before typing began.
                giridyazim = .Text
                If e.keyCode = Keys.Enter Then
                    ' In the Mahal3 view, Enter opens the header editor only on row 1. ikidefa is
                    ' still set on every row.
                    If Mahal3.Enabled = False Then
                        If .Row = 1 Then Fonksiyonlar.GridEditortamah3(Me, AxMSFlexGrid1, TextBox5)
                    Else
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    End If
                    ikidefa = True
                    Exit Sub
                ElseIf (e.keyCode >= Keys.PageUp And e.keyCode <= Keys.Down) Or e.keyCode = Keys.Tab Or e.keyCode = Keys.Delete Or (e.keyCode >= Keys.F1 And e.keyCode <= Keys.F24) Then
                    ' The Page, End, Home and arrow keys, Tab, Delete and F1-F24 leave the cell as it is.
                    Exit Sub
                Else
                    ' Any other key empties the cell first, so typing replaces its content instead
                    ' of appending to it.
                    .set_TextMatrix(.Row, .Col, "")
                    If Mahal3.Enabled = False Then
                        Fonksiyonlar.GridEditortamah3(Me, AxMSFlexGrid1, TextBox5)
                    Else
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    End If
                    ' The typed key seeds the editor. Codes 65 to 90 and 48 to 57 become Chr of
                    ' the code, so A gives "A" whatever the Shift state, and the number keys give
                    ' their digit. Numeric-keypad keys give their digit as well, converted to
                    ' text. Keys not listed leave the editor empty. The caret goes to the end, so
                    ' later keystrokes follow the seeded character.
                    If (e.keyCode > 64 And e.keyCode < 91) Or (e.keyCode > 47 And e.keyCode < 58) Then
                        TextBox5.Text = Chr(e.keyCode)
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad0 Then
                        TextBox5.Text = 0
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad1 Then
                        TextBox5.Text = 1
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad2 Then
                        TextBox5.Text = 2
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad3 Then
                        TextBox5.Text = 3
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad4 Then
                        TextBox5.Text = 4
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad5 Then
                        TextBox5.Text = 5
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad6 Then
                        TextBox5.Text = 6
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad7 Then
                        TextBox5.Text = 7
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad8 Then
                        TextBox5.Text = 8
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad9 Then
                        TextBox5.Text = 9
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = 186 Then
                        TextBox5.Text = "Ş"
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = 191 Then
                        TextBox5.Text = "Ö"
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = 219 Then
                        TextBox5.Text = "Ğ"
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = 220 Then
                        TextBox5.Text = "Ç"
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = 221 Then
                        TextBox5.Text = "Ü"
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    ElseIf e.keyCode = 222 Then
                        TextBox5.Text = "İ"
                        TextBox5.SelectionStart = Microsoft.VisualBasic.Len(TextBox5.Text)
                    End If
                    ikidefa = True
                End If
            End If
            ' Below the header row in this view, a letter or digit key fills every cell of the
            ' selection with its character and opens no editor. The loops count upward only, so a
            ' selection that ends before Col or Row is left unchanged.
            If Mahal3.Enabled = False And .Row > 1 And ((e.keyCode > 64 And e.keyCode < 91) Or (e.keyCode > 47 And e.keyCode < 58)) Then
                For zz As Byte = .Col To .ColSel
                    For zzz As Integer = .Row To .RowSel
                        .set_TextMatrix(zzz, zz, Chr(e.keyCode))
                    Next
                Next
            End If
        End With
    End Sub


    Private Sub AxMSFlexGrid1_MouseDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        ' Button value 2 is the right button. The context menu opens at the cursor's screen
        ' position.
        If e.button = 2 Then ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
    End Sub
    Private Sub AxMSFlexGrid1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.Scroll
        On Error Resume Next
        ' All floating editors and both save buttons are hidden. An unfinished TextBox5 entry is
        ' then dropped, because LeaveCell copies the editor only while it is visible.
        ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : ComboBox4.Visible = False : ComboBox5.Visible = False : ComboBox6.Visible = False : TextBox5.Visible = False
        Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False
    End Sub
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textBox1.KeyPress
        On Error Resume Next
        ' Every typed character is discarded, so textBox1's text only changes through code such as
        ' Dugme_Kullan.
        e.KeyChar = ControlChars.NullChar
    End Sub
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next
        ' Line feeds and character 22 are discarded. Double quotes become single quotes (Chr 39),
        ' so text entered here never carries a double quote into the grid.
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = Chr(22) Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = Chr(39)
    End Sub
    Private Sub TextBox5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next
        ' The Sil menu's Delete shortcut keeps the key from the text box, so the character is
        ' removed here. While that item is disabled, the text box gets KeyDown and deletes itself.
        If e.KeyCode = Keys.Delete And Not silTusuBasildi Then TextBox5.Select(TextBox5.SelectionStart, 1) : TextBox5.SelectedText = ""
        silTusuBasildi = False
        ' TextBox5_KeyDown has already moved the row for these keys. Focus then returns to the
        ' grid, which leaves the editor.
        If e.KeyCode = Keys.Down Then AxMSFlexGrid1.Focus()
        If e.KeyCode = Keys.Up Then AxMSFlexGrid1.Focus()
    End Sub
    Private Sub Degistext_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Degistext.KeyPress
        On Error Resume Next
        ' Applies the same character filtering as TextBox5_KeyPress.
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = Chr(22) Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = Chr(39)
    End Sub
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        On Error Resume Next
        With AxMSFlexGrid1
            ' Set on every key so that the Row or Col changes below pass LeaveCell's gate and
            ' commit the edit.
            ikidefa = True
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Escape hides the editor without writing. LeaveCell copies only a visible
                    ' editor, so the cell keeps its old text.
                    TextBox5.Visible = False
                Case Keys.Delete
                    silTusuBasildi = True
                Case Keys.Enter
                    ' In the Mahal3 view, Enter moves right along the header. At the last column
                    ' it falls through and moves down a row. Example: with 6 columns, Enter in
                    ' column 5 moves to the next row.
                    If Mahal3.Enabled = False Then
                        If .Col < .Cols - 1 Then .Col = .Col + 1 : Exit Sub
                    End If
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Down
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Up
                    ' Up stops at the first non-fixed row, and Down stops at the last row.
                    If .Row > .FixedRows Then .Row = .Row - 1
                Case Keys.Right
                    ' Right and Left change the column only when the caret is at the end or start
                    ' of the text. Otherwise the arrows move inside the text.
                    If .Col < .Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then .Col = .Col + 1
                Case Keys.Left
                    If .Col > .FixedCols And TextBox5.SelectionStart = 0 Then .Col = .Col - 1
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Puts the form into a neutral state. It enables every menu, toolbar and view item, resets
    ''' their back colours to white, hides the grid and every editor, and disables Verial. Because
    ''' the grid handlers choose their rules by which view item is disabled, none of those rules
    ''' applies afterwards.
    ''' </summary>
    Public Sub Dugme_Kullan()
        DuzenMenu.Enabled = True : AraclarMenu.Enabled = True : GorunumMenu.Enabled = True : KaydetMenu.Enabled = True : OnizlemeMenu.Enabled = True : YazdirMenu.Enabled = True
        BulMenu.Enabled = True : ToolStrip1.Enabled = True : TextBox2.Visible = False : TextBox5.Visible = False : ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : ComboBox4.Visible = False : ComboBox5.Visible = False
        ComboBox6.Visible = False : Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False : ContextMenuStrip1.Visible = False : AxMSFlexGrid1.Visible = False : Metraj.Enabled = True : Pursantaj.Enabled = True : Mahal1.Enabled = True : Metrajform.Enabled = True
        Metrajicmali.Enabled = True : Goturubedelicmal.Enabled = True : Teklificmal.Enabled = True : Metrajicmalbir.Enabled = True : Mahal2.Enabled = True : Tarifler.Enabled = True
        Mahal3.Enabled = True : Mukayeseli.Enabled = True : Birimfiyatmukayeseli.Enabled = True : Ekmetraj1.Enabled = True : Metraj.BackColor = Color.White : Ekmetraj1.BackColor = Color.White
        Metrajform.BackColor = Color.White : Goturubedelicmal.BackColor = Color.White : Teklificmal.BackColor = Color.White : Metrajicmali.BackColor = Color.White : Pursantaj.BackColor = Color.White : Mahal1.BackColor = Color.White : Mahal2.BackColor = Color.White
        Mahal3.BackColor = Color.White : Metrajicmalbir.BackColor = Color.White : Tarifler.BackColor = Color.White : Mukayeseli.BackColor = Color.White : Birimfiyatmukayeseli.BackColor = Color.White : GeneleOranlaBulMenu.Enabled = True
        IslereOranlaBulMenu.Enabled = True : GrubuOraniylaBulMenuI.Enabled = True : Toolgerial.Enabled = True : Toolilerigit.Enabled = True : Toolpozekle.Enabled = True : Toolsayfageri.Enabled = True : Toolsayfaileri.Enabled = True : Verial.Enabled = False
        ' Cell merging is switched off, and textBox1 is refilled with Sifre_reg.asisinadi.
        WordBelgesineDonMenu.Enabled = True : AxMSFlexGrid1.MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever : textBox1.Clear() : textBox1.Text = Sifre_reg.asisinadi
    End Sub



    ''' <summary>
    ''' Writes the ComboBox3 entry into row pozyolu, with the part before " - " in column 2 and the
    ''' part after it in column 3. It first pushes an undo entry holding the previous contents of
    ''' both cells.
    ''' </summary>
    Private Sub Kaydet_birfiy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kaydet_birfiy.Click
        On Error Resume Next
        If ComboBox3.Text <> "" Then
            Dim zz As Integer
            ' kodboslugu is the 1-based position of " - ", or 0 when the separator is absent. In
            ' that case column 2 gets an empty string and column 3 gets the text from its third
            ' character.
            Dim kodboslugu As Integer = InStr(1, ComboBox3.Text, " - ", CompareMethod.Text)
            With AxMSFlexGrid1
                ileri_Sayac = -1
                Geri_Al_Sayac = Geri_Al_Sayac + 1
                If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                    ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                    ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                    ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                    ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                    ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                    ReDim Preserve Top_R(UBound(Top_R) + 1)
                End If
                ' Columns 2 and 3 of the row are selected before the undo entry is taken, so Clip
                ' returns both old cells separated by a tab.
                .Row = pozyolu : .Col = 2 : .RowSel = pozyolu : .ColSel = 3
                Geri_Al_Row(Geri_Al_Sayac) = .Row
                Geri_Al_Col(Geri_Al_Sayac) = .Col
                Al_Row(Geri_Al_Sayac) = .RowSel
                Al_Col(Geri_Al_Sayac) = .ColSel
                Top_R(Geri_Al_Sayac) = .TopRow
                Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
                ' Codes longer than eight characters get a space after the eighth. Example:
                ' "12345678901 - Boru" has the separator at 12, the code "12345678901" becomes
                ' "12345678 901", and column 3 gets "Boru".
                If kodboslugu > 9 Then
                    sb.Clear()
                    sb.Append(Trim(Mid(ComboBox3.Text, 1, kodboslugu)))
                    sb.Insert(8, " ", 1)
                    .set_TextMatrix(pozyolu, 2, sb.ToString)
                Else
                    .set_TextMatrix(pozyolu, 2, Trim(Mid(ComboBox3.Text, 1, kodboslugu)))
                End If
                .set_TextMatrix(pozyolu, 3, Trim(Mid(ComboBox3.Text, kodboslugu + 3)))
                ' Uses the same row-height fit as LeaveCell: 500 for one line, otherwise lines
                ' times font height times 17, measured with TextBox2 at column 3's width.
                .set_RowHeight(pozyolu, 500)
                TextBox2.Width = ConvertTwipsToPixel(Me, AxMSFlexGrid1.get_ColWidth(3), True)
                TextBox2.Text = .get_TextMatrix(pozyolu, 3)
                TextBox2.SelectionStart = Microsoft.VisualBasic.Len(TextBox2.Text)
                zz = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart)
                If zz > 0 Then .set_RowHeight(pozyolu, (zz + 1) * .Font.Height * 17)
                ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : Kaydet_birfiy.Visible = False
            End With
        End If
    End Sub

End Class
