' Handles the form's menus, toolbar, context menu and the grid's in-place editing. The four
' pursantaj buttons act as a switch: while any of them is disabled, column 6 of AxMSFlexGrid1 can
' be edited and undo, redo and the full edit menus are offered. Dugme_Kullan enables every
' selector button again, which turns that off. Editing goes through TextBox5 placed over the cell:
' a double-click, Enter or another key opens it and sets ikidefa, keys inside it move the active
' cell, and LeaveCell copies its text back and records the old text and position in the undo
' arrays. Font and colour choices are saved to My.Settings and applied to the text boxes and the
' grid.
Imports System.ComponentModel

Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by TextBox5_KeyDown when Delete reaches the text box and cleared on every TextBox5
    ''' key-up. KeyUp deletes a character itself only when this is False.
    ''' </summary>
    Private silTusuBasildi As Boolean

    ''' <summary>
    ''' Starts the dialog from the saved font. A chosen size above 11.3 is rejected silently,
    ''' leaving the settings and all controls unchanged.
    ''' </summary>
    Private Sub YaziTipleriMenu_Click(sender As Object, e As EventArgs) Handles YaziTipleriMenu.Click
        On Error Resume Next
        Dim buyutgerekli As Boolean
        FontDialog1.Font = My.Settings.Hakedisfont
        If FontDialog1.ShowDialog = DialogResult.OK Then
            If FontDialog1.Font.Size > 11.3 Then Exit Sub
            My.Settings.Hakedisfont = FontDialog1.Font
            My.Settings.Save()
            Text1_yazibuyuk(TextBox1, True)
            TextBox5.Font = FontDialog1.Font
            TextBox2.Font = FontDialog1.Font
            ' The sizes are compared before the grid font is assigned, because after the
            ' assignment they would always match and row heights would never be reset.
            If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then buyutgerekli = True
            AxMSFlexGrid1.Font = TextBox5.Font
            If buyutgerekli Then
                If TextBox5.Font.Size <= 10 Then
                    ' Row 0 is skipped. Every other row gets 500 for sizes up to 10 and 600 above
                    ' that, so changing from 9 to 11 sets every row to 600.
                    For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                        AxMSFlexGrid1.set_RowHeight(i, 500)
                    Next
                ElseIf TextBox5.Font.Size > 10 Then
                    For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                        AxMSFlexGrid1.set_RowHeight(i, 600)
                    Next
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Saves the chosen colour so it persists, then applies it to the three text boxes and to both
    ''' the normal and the fixed cells of the grid.
    ''' </summary>
    Private Sub YaziRengiMenu_Click(sender As Object, e As EventArgs) Handles YaziRengiMenu.Click
        On Error Resume Next
        ColorDialog1.Color = My.Settings.Hakedisyazirengi
        If ColorDialog1.ShowDialog = DialogResult.OK Then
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
    ''' Shows the help form, then moves its caret to a fixed character offset and scrolls there, so
    ''' the text opens at that position rather than at the top.
    ''' </summary>
    Private Sub IcindekilerMenu_Click(sender As Object, e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(33600, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub HakkindaMenu_Click(sender As Object, e As EventArgs) Handles HakkindaMenu.Click
        Yardimhakkinda()
    End Sub

    ''' <summary>
    ''' This toolbar button and the toolbar and context-menu handlers below forward to the matching
    ''' main-menu handler, so both routes share one implementation.
    ''' </summary>
    Private Sub Toolkaydet_Click(sender As Object, e As EventArgs) Handles Toolkaydet.Click
        KaydetMenu_Click(sender, e)
    End Sub

    Private Sub Toolbul_Click(sender As Object, e As EventArgs) Handles Toolbul.Click
        BulMenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Undo runs only while one of the four pursantaj buttons is disabled, the only state in which
    ''' this class lets the grid be edited. Purkalemyeni runs after the grid has changed.
    ''' </summary>
    Private Sub Toolgerial_Click(sender As Object, e As EventArgs) Handles Toolgerial.Click
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Purkalemyeni()
        End If
    End Sub

    ''' <summary>
    ''' Redo runs under the same condition as undo and is likewise followed by Purkalemyeni.
    ''' </summary>
    Private Sub Toolilerigit_Click(sender As Object, e As EventArgs) Handles Toolilerigit.Click
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Purkalemyeni()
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

    Private Sub Menuexeldenyapistir_Click(sender As Object, e As EventArgs) Handles Menuexeldenyapistir.Click
        ExeldenYapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menusil_Click(sender As Object, e As EventArgs) Handles Menusil.Click
        SilMenu_Click(sender, e)
    End Sub

    Private Sub Menusatirkopyala_Click(sender As Object, e As EventArgs) Handles Menusatirkopyala.Click
        SatirKopyalaMenu_Click(sender, e)
    End Sub

    Private Sub Menuhepsinisec_Click(sender As Object, e As EventArgs) Handles Menuhepsinisec.Click
        HepsiniSecMenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' While editing is possible, every item is enabled. Otherwise only Copy and Select All stay
    ''' available, so the read-only views can still be copied from.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles contextMenuStrip1.Opening
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then
            Menukes.Enabled = True
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = True
            Menuexeldenyapistir.Enabled = True
            Menusil.Enabled = True
            Menusatirkopyala.Enabled = True
            Menuhepsinisec.Enabled = True
        Else
            Menukes.Enabled = False
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = False
            Menuexeldenyapistir.Enabled = False
            Menusil.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Every drop-down item is enabled first, so restrictions from an earlier click never carry
    ''' over. The editing commands are then disabled while any yesildefter or liste button is
    ''' disabled, and with neither condition true all items stay enabled.
    ''' </summary>
    Private Sub MenuStrip1_Click(sender As Object, e As EventArgs) Handles menuStrip1.Click
        On Error Resume Next
        For Each item As ToolStripMenuItem In menuStrip1.Items
            For aa As Integer = 0 To item.DropDownItems.Count - 1
                item.DropDownItems(aa).Enabled = True
            Next
        Next
        If Insaatyesildefter.Enabled = False Or Tesisatyesildefter.Enabled = False Or Elektrikyesildefter.Enabled = False Or Tefrisyesildefter.Enabled = False Then
            KesMenu.Enabled = False
            YapistirMenu.Enabled = False
            ExeldenYapistirMenu.Enabled = False
            SilMenu.Enabled = False
            SatirKopyalaMenu.Enabled = False
        ElseIf Insaatliste.Enabled = False Or Tesisatliste.Enabled = False Or Elektrikliste.Enabled = False Or Tefrisliste.Enabled = False Then
            KesMenu.Enabled = False
            YapistirMenu.Enabled = False
            ExeldenYapistirMenu.Enabled = False
            SilMenu.Enabled = False
            SatirKopyalaMenu.Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' Wheel movement over the form is passed to Ortatekerim with its signed delta, so the grid
    ''' responds even when it does not have focus.
    ''' </summary>
    Private Sub Anahtar_hakedis_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub

    ''' <summary>
    ''' Runs when the active cell changes. Only after an edit was started (ikidefa) does it copy a
    ''' visible editor's text into the cell, clear the flag so a later leave does nothing, and
    ''' compare the result with the text saved when editing began.
    ''' </summary>
    Private Sub AxMSFlexGrid1_LeaveCell(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.LeaveCell
        On Error Resume Next
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then
            With AxMSFlexGrid1
                If ikidefa Then
                    ikidefa = False
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                    End If
                    Purkalemyeni()
                    ' A changed cell pushes an undo step: the redo counter drops to -1 and the
                    ' undo counter advances. When the counter reaches the array length, all six
                    ' arrays grow by one together; for example, a counter going from 3 to 4 with
                    ' length 4 grows them to length 5 so index 4 exists.
                    If Not giridyazim = .Text Then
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
                        ' The entry stores the cell, the selection extent and the top row at the
                        ' time of the change together with the earlier text; giridyazim is then
                        ' emptied for the next edit.
                        Geri_Al_Row(Geri_Al_Sayac) = .Row
                        Geri_Al_Col(Geri_Al_Sayac) = .Col
                        Al_Row(Geri_Al_Sayac) = .RowSel
                        Al_Col(Geri_Al_Sayac) = .ColSel
                        Top_R(Geri_Al_Sayac) = .TopRow
                        Geri_Al_Yazi(Geri_Al_Sayac) = giridyazim
                        giridyazim = ""
                    End If
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' A double-click opens the editor only on column 6 while editing is possible. The cell's
    ''' current text is kept as the undo value, and ikidefa tells LeaveCell to commit.
    ''' </summary>
    Private Sub AxMSFlexGrid1_DblClick(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.DblClick
        On Error Resume Next
        If (Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False) And AxMSFlexGrid1.Col = 6 Then
            GridEditorta(Me, AxMSFlexGrid1, TextBox5)
            giridyazim = AxMSFlexGrid1.Text
            ikidefa = True
        End If
    End Sub

    Private Sub AxMSFlexGrid1_KeyDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        On Error Resume Next
        If (Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False) And AxMSFlexGrid1.Col = 6 Then
            With AxMSFlexGrid1
                ' Each Ctrl key-down flips artimiki. The Ctrl key itself never opens the editor,
                ' because both paths exit.
                If e.keyCode = Keys.ControlKey Then
                    If artimiki Then artimiki = False : Exit Sub
                    artimiki = True
                End If
                ' Modifier keys (Keys.Menu is Alt), Tab, Page Up/Down, End, Home, arrow keys and Backspace
                ' must not start an edit or clear the cell.
                If e.keyCode = Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or e.keyCode = Keys.CapsLock Or e.keyCode = Keys.Menu Or e.keyCode = Keys.Tab Or (e.keyCode >= Keys.PageUp And e.keyCode <= Keys.Down) Then Exit Sub
                ' Enter opens the editor on the existing text. Any other key first saves the old
                ' text for undo, clears the cell and opens an empty editor, so typing replaces the
                ' content.
                If e.keyCode = Keys.Enter Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    giridyazim = .Text
                    ikidefa = True
                Else
                    giridyazim = .Text
                    .set_TextMatrix(.Row, .Col, "")
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5)

                    ' Seeds the editor with the pressed key. Codes 65 to 90 and 48 to 57 pass
                    ' through Chr unchanged, so the A key gives "A" even without Shift. Numpad
                    ' keys give their digit, the listed OEM codes give the uppercase letters noted
                    ' beside them, and any other key leaves the editor empty. The caret is placed
                    ' at the end so further typing appends.
                    If (e.keyCode > 64 And e.keyCode < 91) Or (e.keyCode > 47 And e.keyCode < 58) Then
                        TextBox5.Text = Chr(e.keyCode)
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = Keys.NumPad0 Then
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
                    ElseIf e.keyCode = 186 Then 'ş
                        TextBox5.Text = "Ş"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 191 Then 'ö
                        TextBox5.Text = "Ö"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 219 Then 'ğ
                        TextBox5.Text = "Ğ"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 220 Then 'ç
                        TextBox5.Text = "Ç"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 221 Then ' ü 
                        TextBox5.Text = "Ü"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    ElseIf e.keyCode = 222 Then 'İ
                        TextBox5.Text = "İ"
                        TextBox5.SelectionStart = Len(TextBox5.Text)
                    End If
                    ikidefa = True
                End If
            End With
        End If
    End Sub


    ''' <summary>
    ''' The right button (value 2) opens the context menu at the cursor's screen position; its
    ''' Opening handler decides which items are usable.
    ''' </summary>
    Private Sub AxMSFlexGrid1_MouseDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        If e.button = 2 Then
            contextMenuStrip1.Show(MousePosition.X, MousePosition.Y)

        End If
    End Sub

    ''' <summary>
    ''' The editor sits over a single cell, so scrolling hides it; once hidden, LeaveCell no longer
    ''' copies its text into the grid.
    ''' </summary>
    Private Sub AxMSFlexGrid1_Scroll(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.Scroll
        On Error Resume Next
        TextBox5.Visible = False
    End Sub
    ''' <summary>
    ''' Replaces every typed character, so TextBox1 cannot be changed from the keyboard.
    ''' </summary>
    Private Sub textBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        On Error Resume Next
        e.KeyChar = ""
    End Sub
    ''' <summary>
    ''' Filters characters before they reach the editor: a line feed and the Ctrl+V control
    ''' character are blanked, and a double quote becomes a single quote.
    ''' </summary>
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next
        If e.KeyChar = ChrW(Keys.LineFeed) Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""  ' Ctrl+v
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"  ' tırnak
    End Sub

    Private Sub TextBox5_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next
        ' The Sil menu's Delete shortcut keeps the key from the text box, so the character is
        ' removed here. While that item is disabled, the text box gets KeyDown and deletes itself.
        If e.KeyCode = Keys.Delete And Not silTusuBasildi Then
            TextBox5.Select(TextBox5.SelectionStart, 1)
            TextBox5.SelectedText = ""
        End If
        ' Reset after every key-up, so the next Delete is judged only by its own key-down.
        silTusuBasildi = False
        ' Up and Down have already moved the active row in KeyDown. Giving focus back to the grid
        ' takes it away from the editor.
        If e.KeyCode = Keys.Down Then AxMSFlexGrid1.Focus()
        If e.KeyCode = Keys.Up Then AxMSFlexGrid1.Focus()
    End Sub

    ''' <summary>
    ''' Any key in the editor sets ikidefa, so the next LeaveCell commits the text. The row and
    ''' column moves below change the active cell, which raises the grid's LeaveCell and writes the
    ''' editor's text back.
    ''' </summary>
    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        On Error Resume Next
        With AxMSFlexGrid1
            ikidefa = True
            Select Case e.KeyCode
                Case Keys.Escape
                    ' Escape only hides the editor, so LeaveCell will not copy its text into the
                    ' cell.
                    TextBox5.Visible = False
                Case Keys.Delete
                    silTusuBasildi = True
                Case Keys.Enter
                    ' Enter and Down move to the next row but stop on the last one; Up stops at
                    ' the first non-fixed row.
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Down
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Up
                    If .Row > .FixedRows Then .Row = .Row - 1
                ' Left and Right move the caret inside the text and change column only once the
                ' caret is already at the end or the start. They never move into the fixed columns
                ' or past the last column.
                Case Keys.Right
                    If .Col < .Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then .Col = .Col + 1
                Case Keys.Left
                    If .Col > .FixedCols And TextBox5.SelectionStart = 0 Then .Col = .Col - 1
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Delete in TextBox3 removes the current selection when the key is released.
    ''' </summary>
    Private Sub TextBox3_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyUp
        If e.KeyCode = Keys.Delete Then TextBox3.SelectedText = ""
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: menus and toolbar usable, grid, editors and context
    ''' menu hidden, undo and redo buttons off, and TextBox1 showing asisinadi. All twelve
    ''' pursantaj, yesildefter and liste buttons are enabled with white backgrounds, so none of the
    ''' "any button disabled" checks in this class pass. Grid editing, undo and redo stay off until
    ''' one of those buttons is disabled again.
    ''' </summary>
    Public Sub Dugme_Kullan()
        DosyaMenu.Enabled = True
        DuzenMenu.Enabled = True
        AraclarMenu.Enabled = True
        GorunumMenu.Enabled = True
        toolStrip1.Enabled = True
        TextBox2.Visible = False
        TextBox5.Visible = False
        contextMenuStrip1.Visible = False
        AxMSFlexGrid1.Visible = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
        TextBox1.Clear()
        TextBox1.Text = asisinadi
        Insaatpursantaj.Enabled = True
        Tesisatpursantaj.Enabled = True
        Elektrikpursantaj.Enabled = True
        Tefrispursantaj.Enabled = True
        Insaatyesildefter.Enabled = True
        Tesisatyesildefter.Enabled = True
        Elektrikyesildefter.Enabled = True
        Tefrisyesildefter.Enabled = True
        Insaatliste.Enabled = True
        Tesisatliste.Enabled = True
        Elektrikliste.Enabled = True
        Tefrisliste.Enabled = True
        Insaatpursantaj.BackColor = Color.White
        Tesisatpursantaj.BackColor = Color.White
        Elektrikpursantaj.BackColor = Color.White
        Tefrispursantaj.BackColor = Color.White
        Insaatyesildefter.BackColor = Color.White
        Tesisatyesildefter.BackColor = Color.White
        Elektrikyesildefter.BackColor = Color.White
        Tefrisyesildefter.BackColor = Color.White
        Insaatliste.BackColor = Color.White
        Tesisatliste.BackColor = Color.White
        Elektrikliste.BackColor = Color.White
        Tefrisliste.BackColor = Color.White
    End Sub
End Class
