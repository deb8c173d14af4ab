' Handles mouse and keyboard work on the form's flex grid: a double-click or a typed key opens an
' inline editor over the current cell, either TextBox5 through Fonksiyonlar.GridEditorta or a
' combo box. Every path that opens an editor first needs one of the sheet buttons to be disabled,
' and the mode decides which columns, or which rows by the marker in column 0, can be edited.
' TextBox5's own key handlers filter characters and move the grid cursor. Escape in the grid, or a
' scroll, hides the floating combos and save buttons. Dugme_Kullan puts the form back to its idle
' state, and Demirhesap fills column 5 from column 4 of the current row.
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Data.OleDb
Imports AxMSFlexGridLib

Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by TextBox5_KeyDown when Delete reaches the text box, and read and then cleared by
    ''' TextBox5_KeyUp, so that a single Delete press removes at most one character.
    ''' </summary>
    Private silTusuBasildi As Boolean

    ''' <summary>
    ''' Opens the right in-cell editor for the clicked cell, then stores the cell's current text in
    ''' giridyazim for other handlers of the form.
    ''' </summary>
    Private Sub AxMSFlexGrid1_DblClick(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.DblClick
        ' On Error Resume Next
        If Not Insaatyesildefter.Enabled Or Not Tesisatyesildefter.Enabled Or Not Elektrikyesildefter.Enabled Or Not Tefrisyesildefter.Enabled Or Not Insaatmetrajicmali.Enabled Or Not Tesisatmetrajicmali.Enabled Or Not Elektrikmetrajicmali.Enabled Or Not Tefrismetrajicmali.Enabled Or Not Revizehesap.Enabled Then Exit Sub
        With AxMSFlexGrid1
            ' And binds tighter than Or. A metraj mode therefore allows columns 0 to 8, and
            ' Demirmetraj alone allows columns 0 to 9.
            If (Not Insaat_metraj.Enabled Or Not Insaatmetrajformu.Enabled Or Not Tesisatmetraj.Enabled Or Not tesisatmetrajformu.Enabled Or Not Elektrikmetraj.Enabled Or Not Elektrikmetrajformu.Enabled Or Not Tefrismetraj.Enabled Or Not Tefrismetrajform.Enabled) And .Col < 9 _
                 Or (Not Demirmetraj.Enabled And .Col < 10) Then
                Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
            ElseIf Not Ihzaraat.Enabled And .Col < 7 Then
                Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
            ElseIf Not Nakliyeler.Enabled And ((.TextMatrix(.Row, 0) = "m" And (.Col = 2 Or .Col = 4)) Or (.TextMatrix(.Row, 0) = "ma" And .Col = 2)) Then
                Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
            ElseIf Not Nakliyeler.Enabled And (.TextMatrix(.Row, 0) = "mam" And .Col = 2) Then
                ' Column 2 of a "mam" row uses the ComboBox7 dropdown instead of the text editor.
                ' The other floating editors are hidden first so only one is on screen, and the
                ' row is kept in pozyolu.
                ComboBox3.Visible = False
                Kaydet_birfiy.Visible = False
                metrajiylabir.Visible = False
                Rayicyuk.Visible = False
                Pozyuk.Visible = False
                pozyolu = AxMSFlexGrid1.Row
                ' CellLeft and CellTop are in twips, so they are turned into pixels and offset by
                ' the grid's own position. This lines the combo up with the cell on the form.
                ComboBox7.Left = .Left + Ortateker.ConvertTwipsToPixel(Me, .CellLeft, True)
                ComboBox7.Top = .Top + Ortateker.ConvertTwipsToPixel(Me, .CellTop, False)
                ComboBox7.Text = .Text
                Kaydetyukbos.Left = ComboBox7.Left + ComboBox7.Width
                ' The Kaydetyukbos button sits just right of the combo and 2 pixels higher.
                Kaydetyukbos.Top = ComboBox7.Top - 2
                Kaydetyukbos.Visible = True
                ComboBox7.Visible = True
                ComboBox7.DroppedDown = True
                ComboBox7.Focus()
                ikidefa = True
            ElseIf Not Nakliyeler.Enabled And (.TextMatrix(.Row, 0) = "mam" And (.Col = 3 Or .Col = 4)) Then
                Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
            ElseIf Not Nakliyeler.Enabled And .TextMatrix(.Row, 0) = "ma" And .Col = 4 Then
                ' For column 4 of an "ma" row, the label in column 3 picks the combo: ComboBox8
                ' for one label, ComboBox9 for the other two. With any other label, no editor
                ' opens and ikidefa is left unchanged.
                If .TextMatrix(.Row, 3) = "Nerden taşınacağı:" Then
                    Fonksiyonlar.GridEditortacombo(Me, AxMSFlexGrid1, ComboBox8)
                    ikidefa = True
                ElseIf .TextMatrix(.Row, 3) = "Pls.boru-kaneletmi:" Or .TextMatrix(.Row, 3) = "Kazı malzemesimi:" Then
                    Fonksiyonlar.GridEditortacombo(Me, AxMSFlexGrid1, ComboBox9)
                    ikidefa = True
                End If
            End If
            ' This runs even when no branch matched, so giridyazim always holds the text of the
            ' last double-clicked cell.
            giridyazim = .Text
        End With
    End Sub
    ''' <summary>
    ''' Starts editing from the keyboard. Enter keeps the cell's text, and an accepted character key
    ''' replaces the text with that character.
    ''' </summary>
    Private Sub AxMSFlexGrid1_KeyDownEvent(sender As Object, e As DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        ' On Error Resume Next
        If Not Insaatyesildefter.Enabled Or Not Tesisatyesildefter.Enabled Or Not Elektrikyesildefter.Enabled Or Not Tefrisyesildefter.Enabled Or Not Insaatmetrajicmali.Enabled Or Not Tesisatmetrajicmali.Enabled Or Not Elektrikmetrajicmali.Enabled Or Not Tefrismetrajicmali.Enabled Or Not Revizehesap.Enabled Then Exit Sub
        ' Ctrl flips Fonksiyonlar.artimiki. The first press sets it True, the next press sets it
        ' back to False, and so on.
        If e.keyCode = Keys.ControlKey Then
            If Fonksiyonlar.artimiki Then Fonksiyonlar.artimiki = False : Exit Sub
            Fonksiyonlar.artimiki = True
        End If
        ' Modifier keys and Backspace never open the editor.
        If e.keyCode = Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or e.keyCode = Keys.CapsLock Then Exit Sub
        ' Escape hides the combos and save buttons but leaves TextBox5 as it is.
        If e.keyCode = Keys.Escape Then
            ComboBox3.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            metrajiylabir.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        Else
            ' The cells allowed here are the ones double-click allows. The one difference is that
            ' column 2 of a "mam" row gets the TextBox5 editor, not ComboBox7. The ma-row combo
            ' cells in column 4 are not reachable from the keyboard.
            With AxMSFlexGrid1
                'Eğer sütün metrajsa masraflar hariç ;
                If (Not Insaat_metraj.Enabled Or Not Insaatmetrajformu.Enabled Or Not Tesisatmetraj.Enabled Or Not tesisatmetrajformu.Enabled Or Not Elektrikmetraj.Enabled Or Not Elektrikmetrajformu.Enabled Or Not Tefrismetraj.Enabled Or Not Tefrismetrajform.Enabled) And .Col < 9 _
                            Or (Not Demirmetraj.Enabled And .Col < 10) Or (Not Ihzaraat.Enabled And .Col < 7) _
                            Or (Not Nakliyeler.Enabled And (((.TextMatrix(.Row, 0) = "m") _
                            And (.Col = 2 Or .Col = 4)) Or ((.TextMatrix(.Row, 0) = "ma") And (.Col = 2)) _
                            Or ((.TextMatrix(.Row, 0) = "mam") And (.Col = 2 Or .Col = 3 Or .Col = 4)))) Then

                    ' Saves the text from before the edit, before the cell may be cleared below.
                    giridyazim = .Text
                    'Gride inputboxu ortalar
                    If e.keyCode = Keys.Enter Then
                        ' Enter opens the editor over the existing text without changing it.
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                        ikidefa = True
                    Else
                        ' Only letters, top-row digits, numpad digits (96–105) and the key codes
                        ' 186, 191 and 219–222 go on to start an edit. Every other key leaves the
                        ' cell untouched.
                        If Not ((e.keyCode > 64 And e.keyCode < 91) Or (e.keyCode > 47 And e.keyCode < 58) Or (e.keyCode > 95 And e.keyCode < 106) Or e.keyCode = 186 Or e.keyCode = 191 Or (e.keyCode > 218 And e.keyCode < 223)) Then Exit Sub
                        ' The cell is cleared before the editor opens, so typing replaces the
                        ' value rather than adding to it.
                        .TextMatrix(.Row, .Col) = ""
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)

                        ' Codes 65–90 are A–Z and 48–57 are the top-row digits. Chr gives the
                        ' uppercase letter whatever the Shift state. Any key code not matched
                        ' below returns above, before the cell is cleared.
                        If (e.keyCode > 64 And e.keyCode < 91) Or (e.keyCode > 47 And e.keyCode < 58) Then
                            TextBox5.Text = Chr(e.keyCode)
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad0 Then
                            ' The number is converted to text. Pressing numpad 0 (code 96) clears
                            ' the cell and leaves "0" in the editor, with the caret after it.
                            TextBox5.Text = 0
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad1 Then
                            TextBox5.Text = 1
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad2 Then
                            TextBox5.Text = 2
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad3 Then
                            TextBox5.Text = 3
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad4 Then
                            TextBox5.Text = 4
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad5 Then
                            TextBox5.Text = 5
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad6 Then
                            TextBox5.Text = 6
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad7 Then
                            TextBox5.Text = 7
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad8 Then
                            TextBox5.Text = 8
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = Keys.NumPad9 Then
                            TextBox5.Text = 9
                            TextBox5.SelectionStart = Len(TextBox5.Text)
                        ElseIf e.keyCode = 186 Then
                            ' The remaining codes each map to one fixed uppercase letter, so Shift
                            ' makes no difference here either.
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
                        ' ikidefa is set only when the key reached this point; keys filtered out
                        ' above leave it unchanged.
                        ikidefa = True
                    End If
                End If
            End With
        End If
    End Sub
    Private Sub AxMSFlexGrid1_MouseDownEvent(sender As Object, e As DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        ' On Error Resume Next
        'Sağ tıklanınca gizli menüyü gösteriyor.
        If e.button = 2 Then
            ' Button 2 is the right mouse button. MousePosition is in screen coordinates, which is
            ' what ContextMenuStrip.Show expects.
            contextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub
    Private Sub AxMSFlexGrid1_Scroll(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.Scroll
        ' On Error Resume Next
        ComboBox3.Visible = False
        ComboBox7.Visible = False
        Kaydet_birfiy.Visible = False
        metrajiylabir.Visible = False
        Kaydetyukbos.Visible = False
        Rayicyuk.Visible = False
        Pozyuk.Visible = False
    End Sub
    ''' <summary>
    ''' Clearing KeyChar throws away every typed character, so textBox1 can only change through
    ''' code, as in Dugme_Kullan.
    ''' </summary>
    Private Sub textBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles textBox1.KeyPress
        ' On Error Resume Next
        e.KeyChar = ControlChars.NullChar
    End Sub
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        ' On Error Resume Next
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = ChrW(22) Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = """"c Then e.KeyChar = "'"c
    End Sub

    ''' <summary>
    ''' Up and Down give focus back to the grid after TextBox5_KeyDown has already moved the row.
    ''' </summary>
    Private Sub TextBox5_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyUp
        ' On Error Resume Next
        If (e.KeyCode = Keys.Delete) And Not silTusuBasildi Then
            ' Removes the one character after the caret, which the Sil menu's Delete shortcut keeps
            ' from the text box. While that item is disabled, the text box deletes it itself.
            TextBox5.Select(TextBox5.SelectionStart, 1)
            TextBox5.SelectedText = ""
        End If
        ' Cleared after every key release, so the next Delete starts from False again.
        silTusuBasildi = False
        If e.KeyCode = Keys.Down Then
            AxMSFlexGrid1.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            AxMSFlexGrid1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Applies the same character filter as TextBox5_KeyPress to the Degistext box.
    ''' </summary>
    Private Sub Degistext_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Degistext.KeyPress
        ' On Error Resume Next
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = ChrW(22) Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = """"c Then e.KeyChar = "'"c
    End Sub
    ''' <summary>
    ''' Moves the grid's current cell while the editor is open and notes Delete presses for
    ''' TextBox5_KeyUp. ikidefa is set on every key.
    ''' </summary>
    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        ' On Error Resume Next
        With AxMSFlexGrid1
            ikidefa = True
            Select Case e.KeyCode
                Case Keys.Escape
                    TextBox5.Visible = False
                Case Keys.Delete
                    silTusuBasildi = True
                Case Keys.Return
                    ' Return and Down stop at the last row. Up stops at the first row below the
                    ' fixed header rows.
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Down
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Up
                    If .Row > .FixedRows Then .Row = .Row - 1
                Case Keys.Right
                    ' Right and Left change column only when the caret is already at the end or
                    ' start of the text. With "12" and the caret at position 2, Right moves to the
                    ' next column; at position 1, it just moves the caret.
                    If .Col < .Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then .Col = .Col + 1
                Case Keys.Left
                    If .Col > .FixedCols And TextBox5.SelectionStart = 0 Then .Col = .Col - 1
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Puts the form back to its idle state: menus and toolbar are enabled, the grid and all
    ''' floating editors are hidden, and the navigation tool buttons are disabled.
    ''' </summary>
    Public Sub Dugme_Kullan()
        dosyaMenu.Enabled = True : duzenMenu.Enabled = True : araclarMenu.Enabled = True
        gorunumMenu.Enabled = True : ToolStrip1.Enabled = True
        TextBox2.Visible = False : ComboBox3.Visible = False : ComboBox7.Visible = False
        TextBox5.Visible = False
        Kaydet_birfiy.Visible = False : metrajiylabir.Visible = False
        Kaydetyukbos.Visible = False
        contextMenuStrip1.Visible = False
        AxMSFlexGrid1.Visible = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
        Toolpozekle.Enabled = False
        Rayicyuk.Visible = False
        Pozyuk.Visible = False
        textBox1.Clear() : textBox1.Text = Sifre_reg.asisinadi
        ' After every sheet button is enabled, none of the Not-Enabled checks in the grid handlers
        ' can pass. No cell can be edited until one of these buttons is disabled again.
        Insaat_metraj.Enabled = True : Insaatmetrajformu.Enabled = True : Insaatyesildefter.Enabled = True
        Insaatmetrajicmali.Enabled = True : Demirmetraj.Enabled = True
        Ihzaraat.Enabled = True
        Tesisatmetraj.Enabled = True : tesisatmetrajformu.Enabled = True : Tesisatyesildefter.Enabled = True
        Tesisatmetrajicmali.Enabled = True : Elektrikmetraj.Enabled = True
        Elektrikmetrajformu.Enabled = True : Elektrikyesildefter.Enabled = True
        Elektrikmetrajicmali.Enabled = True : Tefrismetraj.Enabled = True
        Tefrismetrajform.Enabled = True : Tefrisyesildefter.Enabled = True
        Tefrismetrajicmali.Enabled = True : Nakliyeler.Enabled = True
        Revizehesap.Enabled = True
        ' A white back colour goes with the enabled state of each button.
        Insaat_metraj.BackColor = Color.White
        Insaatmetrajformu.BackColor = Color.White : Insaatyesildefter.BackColor = Color.White
        Insaatmetrajicmali.BackColor = Color.White : Demirmetraj.BackColor = Color.White
        Ihzaraat.BackColor = Color.White
        Tesisatmetraj.BackColor = Color.White : tesisatmetrajformu.BackColor = Color.White
        Tesisatyesildefter.BackColor = Color.White
        Tesisatmetrajicmali.BackColor = Color.White
        Elektrikmetraj.BackColor = Color.White : Elektrikmetrajformu.BackColor = Color.White
        Elektrikyesildefter.BackColor = Color.White : Elektrikmetrajicmali.BackColor = Color.White
        Tefrismetraj.BackColor = Color.White : Tefrismetrajform.BackColor = Color.White
        Tefrisyesildefter.BackColor = Color.White
        Tefrismetrajicmali.BackColor = Color.White
        Nakliyeler.BackColor = Color.White
        Revizehesap.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Looks up column 4 of the current row and writes a matching factor into column 5. The cell
    ''' text is compared as a number, so "12" and "12.0" both give 0.888.
    ''' </summary>
    Public Sub Demirhesap()
        ' On Error Resume Next
        With AxMSFlexGrid1
            ' The factors grow with the square of the value in column 4. Twice the value gives
            ' four times the factor: 6 → 0.222 and 12 → 0.888, or 8 → 0.395 and 16 → 1.58.
            Select Case .TextMatrix(.Row, 4)
                Case 6
                    ' The Double is stored as text using the current culture's decimal separator.
                    .TextMatrix(.Row, 5) = 0.222
                Case 8
                    .TextMatrix(.Row, 5) = 0.395
                Case 10
                    .TextMatrix(.Row, 5) = 0.617
                Case 12
                    .TextMatrix(.Row, 5) = 0.888
                Case 14
                    .TextMatrix(.Row, 5) = 1.208
                Case 16
                    .TextMatrix(.Row, 5) = 1.58
                Case 18
                    .TextMatrix(.Row, 5) = 2
                Case 20
                    .TextMatrix(.Row, 5) = 2.465
                Case 22
                    .TextMatrix(.Row, 5) = 2.98
                Case 24
                    .TextMatrix(.Row, 5) = 3.549
                Case 26
                    .TextMatrix(.Row, 5) = 4.165
                Case 28
                    .TextMatrix(.Row, 5) = 4.83
                Case 30
                    .TextMatrix(.Row, 5) = 5.55
                Case 32
                    .TextMatrix(.Row, 5) = 6.31
                ' Any value not listed, such as 7 or 34, leaves column 5 unchanged.
                Case Else
                    Exit Sub
            End Select
        End With
    End Sub

End Class
