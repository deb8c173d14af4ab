' Keyboard, mouse and scroll handling for the AxMSFlexGrid1 sheet editor on this form. A disabled
' sheet button marks the sheet in use, and each key handler reads those buttons to decide what it
' may do. A grid key checks whether the current cell may be edited on that sheet, then opens the
' floating TextBox5 editor with GridEditorta or GridEditortamah3 and seeds it with the typed
' character. TextBox5's KeyDown moves the grid's current cell, and its KeyUp reads the
' silTusuBasildi flag that KeyDown sets. Dugme_Kullan re-enables every sheet button, and the two
' Kaydet handlers write a picked combo item into row pozyolu after saving the old cells for undo.
Imports Microsoft.VisualBasic.ApplicationServices
Imports galrotia.Tools
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports galrotia.FastColoredTextBoxNS
Imports MSFlexGridLib
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.Environment
Imports System.ComponentModel.Design
Imports System.IO.Ports
Imports System.Management


Partial Class Insaat_metraj
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by TextBox5_KeyDown when Delete reaches the text box, and cleared by TextBox5_KeyUp on
    ''' every key release.
    ''' </summary>
    Private silTusuBasildi As Boolean

    Private Sub AxMSFlexGrid1_KeyDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        On Error Resume Next
        ' While any of these five sheet buttons is disabled, the grid ignores all keys.
        If Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then Exit Sub
        ' The first Ctrl press sets artimiki, and the next clears it and leaves at once. Each Ctrl
        ' press exits this handler either way, here or on the filter below.
        If e.keyCode = System.Windows.Forms.Keys.ControlKey Then
            If artimiki = True Then artimiki = False : Exit Sub
            artimiki = True
        End If
        ' Ctrl, Backspace, Shift, Caps Lock, Tab, the Page, End, Home and arrow keys (Page Up
        ' to Down) and F1-F24 never open the editor.
        If e.keyCode = System.Windows.Forms.Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or e.keyCode = Keys.CapsLock Or e.keyCode = Keys.Tab Or (e.keyCode >= Keys.PageUp And e.keyCode <= Keys.Down) Or (e.keyCode >= Keys.F1 And e.keyCode <= Keys.F24) Then Exit Sub
        ' Escape hides every lookup box and save button that floats over the grid.
        If e.keyCode = Keys.Escape Then
            ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : ComboBox4.Visible = False : ComboBox5.Visible = False : ComboBox6.Visible = False
            ComboBox7.Visible = False : ComboBox10.Visible = False : Kaydet_birfiy1.Visible = False
            Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False : Kaydetyukbos.Visible = False : Rayicyuk.Visible = False : Pozyuk.Visible = False
        Else
            With AxMSFlexGrid1
                ' Opens the editor only for the cells the disabled sheet button allows. For
                ' example, on Demirmetraj columns 0 to 9 open it. On NakliyeHes it depends on the
                ' row's marker in column 0: "ma" allows column 2 only, and "mam" allows columns 2
                ' to 4. On Mahal3 only row 1 opens it.
                If ((Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False) And .Col < 9) Or (Demirmetraj.Enabled = False And .Col < 10) Or ((Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False) And (.Col = 5 Or .Col = 6)) Or (Mahal1.Enabled = False And .Col < 4) Or (Mahal2.Enabled = False And .Col = 4) Or (Tarifler.Enabled = False And .Col = 2) Or (Mahal3.Enabled = False And .Row = 1) Or (GeneleOranlaMenu.Enabled = False And .Col = 5) Or (IslereOranlaMenu.Enabled = False And (.Col > 4 And .Col < 8)) Or (GrubuOraniylaBulMenu.Enabled = False And .Col = 5) Or (NakliyeHes.Enabled = False And ((.TextMatrix(.Row, 0) = "m" And (.Col = 2 Or .Col = 4)) Or (.TextMatrix(.Row, 0) = "ma" And .Col = 2) Or (.TextMatrix(.Row, 0) = "mam" And (.Col = 2 Or .Col = 3 Or .Col = 4)))) Then
                    ' Keeps the cell's text as it stood before this key.
                    giridyazim = .Text
                    ' Enter opens the editor on the existing text without clearing it. On Mahal3
                    ' it does so only in row 1.
                    If e.keyCode = System.Windows.Forms.Keys.Enter Then
                        If Mahal3.Enabled = False Then
                            If .Row = 1 Then GridEditortamah3(Me, AxMSFlexGrid1, TextBox5)
                        Else
                            GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                        End If
                        ikidefa = True
                        Exit Sub
                    End If
                    ' Any other key blanks the cell before the editor opens, so the typed
                    ' character replaces the old content instead of adding to it.
                    .TextMatrix(.Row, .Col) = ""
                    If Mahal3.Enabled = False Then
                        GridEditortamah3(Me, AxMSFlexGrid1, TextBox5)
                    Else
                        GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    End If
                    ' Key codes 65 to 90 are A to Z and 48 to 57 are the top-row digits. Chr of
                    ' the key code therefore gives the upper-case letter or the digit, for example
                    ' key A (65) gives "A".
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
                ' On the Mahal3 sheet below row 1, a letter or digit key's character is written into
                ' every selected cell. The loops run only when the selection extends right and down
                ' from the current cell.
                If Mahal3.Enabled = False And (.Row > 1) And ((e.keyCode > 64 And e.keyCode < 91) Or (e.keyCode > 47 And e.keyCode < 58)) Then
                    ' Chr(keyCode) gives upper-case letters only, and number pad digits are not
                    ' included in this fill.
                    For xh1 As Byte = .Col To .ColSel
                        For xh0 As Integer = .Row To .RowSel
                            .TextMatrix(xh0, xh1) = Chr(e.keyCode)
                        Next
                    Next
                End If
            End With
        End If
    End Sub
    Private Sub AxMSFlexGrid1_MouseDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        ' Button 2 is the right mouse button. The menu opens at the cursor's screen position.
        If e.button = 2 Then
            ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub
    Private Sub AxMSFlexGrid1_Scroll(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.Scroll
        On Error Resume Next
        ' Scrolling moves the cells away from the floating editor, lookup boxes and save buttons,
        ' so all of them are hidden. Unlike Escape, this also hides TextBox5.
        ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : ComboBox4.Visible = False : ComboBox5.Visible = False : ComboBox6.Visible = False : ComboBox7.Visible = False : TextBox5.Visible = False : ComboBox10.Visible = False : Kaydet_birfiy1.Visible = False : Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False : Kaydetyukbos.Visible = False : Rayicyuk.Visible = False : Pozyuk.Visible = False
    End Sub
    Private Sub TextBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        On Error Resume Next
        ' Blanks every typed character, so TextBox1 cannot be changed from the keyboard.
        ' Dugme_Kullan fills it with asisinadi.
        e.KeyChar = ""
    End Sub
    Private Sub TextBox5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next
        ' Line feed (Ctrl+Enter) and Chr(22), the control character that Ctrl+V produces, are
        ' dropped. Double quotes become single quotes. Degistext_KeyPress applies the same three
        ' rules.
        If e.KeyChar = vbLf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub
    Private Sub TextBox5_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next
        ' The Sil menu's Delete shortcut keeps the key from the text box, so the character is
        ' removed here. While that item is disabled, the text box gets KeyDown and deletes itself.
        If e.KeyCode = Keys.Delete And Not silTusuBasildi Then TextBox5.Select(TextBox5.SelectionStart, 1) : TextBox5.SelectedText = ""
        silTusuBasildi = False
        ' TextBox5_KeyDown has already moved the row, so Up and Down only hand focus back to the
        ' grid.
        If e.KeyCode = Keys.Down Then AxMSFlexGrid1.Focus()
        If e.KeyCode = Keys.Up Then AxMSFlexGrid1.Focus()
    End Sub
    Private Sub Degistext_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Degistext.KeyPress
        On Error Resume Next
        If e.KeyChar = vbLf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub
    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        On Error Resume Next
        With AxMSFlexGrid1
            ' Up to the row and column limits, Enter and the arrow keys move the grid's current
            ' cell while the editor stays open.
            ikidefa = True
            Select Case (e.KeyCode)
                Case Keys.Escape
                    TextBox5.Visible = False
                Case Keys.Delete
                    silTusuBasildi = True
                Case Keys.Enter
                    ' On Mahal3, Enter moves right along the row and drops to the next row only at
                    ' the last column.
                    If Mahal3.Enabled = False Then
                        If .Col < .Cols - 1 Then
                            .Col = .Col + 1 : Exit Sub
                        End If
                    End If
                    If .Row < .Rows - 1 Then
                        .Row = .Row + 1
                    End If
                Case Keys.Down
                    If .Row < .Rows - 1 Then
                        .Row = .Row + 1
                    End If
                Case Keys.Up
                    ' Up never moves into the fixed header rows.
                    If .Row > .FixedRows Then
                        .Row = .Row - 1
                    End If
                Case Keys.Right
                    ' Right and Left change column only when the caret is already at the end or
                    ' the start of the text, so they first move within the text.
                    If .Col < .Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then
                        .Col = .Col + 1
                    End If
                Case Keys.Left
                    If .Col > .FixedCols And TextBox5.SelectionStart = 0 Then
                        .Col = .Col - 1
                    End If
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Returns the form to a state with no sheet chosen. It enables the menus and toolbar, hides
    ''' the grid and every overlay, enables every sheet button and paints it white, disables Verial,
    ''' turns cell merging off and puts asisinadi back into TextBox1.
    ''' </summary>
    Sub Dugme_Kullan()
        DuzenMenu.Enabled = True : AraclarMenu.Enabled = True : GorunumMenu.Enabled = True : KaydetMenu.Enabled = True : OnizlemeMenu.Enabled = True : YazdirMenu.Enabled = True : BulMenu.Enabled = True : ToolStrip1.Enabled = True
        TextBox2.Visible = False : TextBox5.Visible = False : ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : ComboBox4.Visible = False : ComboBox5.Visible = False : ComboBox6.Visible = False : ComboBox7.Visible = False : ComboBox10.Visible = False : Rayicyuk.Visible = False : Pozyuk.Visible = False : Kaydet_birfiy1.Visible = False : Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False : Kaydetyukbos.Visible = False
        ContextMenuStrip1.Visible = False : AxMSFlexGrid1.Visible = False
        Metraj.Enabled = True : Ekmetraj1.Enabled = True : Ekmetraj2.Enabled = True : Metrajform.Enabled = True : Demirmetraj.Enabled = True : Goturubedelicmal.Enabled = True : Teklificmal.Enabled = True : Metrajicmali.Enabled = True : Pursantaj.Enabled = True : Mahal1.Enabled = True : Mahal2.Enabled = True : Mahal3.Enabled = True : Metrajicmalbir.Enabled = True : Tarifler.Enabled = True : NakliyeHes.Enabled = True : Mukayeseli.Enabled = True : Birimfiyatmukayeseli.Enabled = True
        Metraj.BackColor = Color.White : Ekmetraj1.BackColor = Color.White : Ekmetraj2.BackColor = Color.White : Metrajform.BackColor = Color.White : Demirmetraj.BackColor = Color.White : Goturubedelicmal.BackColor = Color.White : Teklificmal.BackColor = Color.White : Metrajicmali.BackColor = Color.White : Pursantaj.BackColor = Color.White : Mahal1.BackColor = Color.White : Mahal2.BackColor = Color.White : Mahal3.BackColor = Color.White : Metrajicmalbir.BackColor = Color.White : Tarifler.BackColor = Color.White : NakliyeHes.BackColor = Color.White : Mukayeseli.BackColor = Color.White : Birimfiyatmukayeseli.BackColor = Color.White
        GeneleOranlaMenu.Enabled = True : IslereOranlaMenu.Enabled = True : GrubuOraniylaBulMenu.Enabled = True
        Toolgerial.Enabled = True : Toolilerigit.Enabled = True : Toolpozekle.Enabled = True : Toolsayfageri.Enabled = True : Toolsayfaileri.Enabled = True : Verial.Enabled = False
        WordBelgesineDonMenu.Enabled = True
        AxMSFlexGrid1.MergeCells = MergeCellsSettings.flexMergeNever
        TextBox1.Clear() : TextBox1.Text = asisinadi
    End Sub
    ''' <summary>
    ''' Puts a fixed value into column 5 that matches the even size 6 to 32 found in column 4 of the
    ''' current row. For example, "12" gives 0.888. Any other value leaves column 5 as it was.
    ''' </summary>
    Sub Demirhesap()
        On Error Resume Next
        With AxMSFlexGrid1
            ' The cell text is compared with the numeric cases, so "12" matches Case 12.
            Select Case (.TextMatrix(.Row, 4))
                Case 6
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
                Case Else : Exit Sub
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Splits the ComboBox3 item at " - ". The part before it goes to column 2 and the part after
    ''' it goes to column 3 of row pozyolu, and the row height then grows to fit the text.
    ''' </summary>
    Private Sub Kaydet_birfiy_Click(sender As Object, e As EventArgs) Handles Kaydet_birfiy.Click
        On Error Resume Next
        If ComboBox3.Text = "" Then Exit Sub
        Dim sf As Integer
        Dim ornk As Integer = InStr(1, ComboBox3.Text, " - ", CompareMethod.Text)
        With AxMSFlexGrid1
            ' A new edit resets the redo counter and takes the next undo slot.
            ileri_Sayac = -1
            Geri_Al_Sayac += 1
            ' Count equals UBound + 1, so the six parallel arrays grow together by one as soon as
            ' the counter reaches their end, which keeps every slot index valid in all of them.
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If
            ' The target cells are selected first so that .Clip and the selection bounds saved
            ' below cover exactly columns 2 and 3. The snapshot has to come before the writes, or
            ' undo would restore the new text.
            .Row = pozyolu : .Col = 2 : .RowSel = pozyolu : .ColSel = 3
            Geri_Al_Row(Geri_Al_Sayac) = .Row : Geri_Al_Col(Geri_Al_Sayac) = .Col : Al_Row(Geri_Al_Sayac) = .RowSel : Al_Col(Geri_Al_Sayac) = .ColSel : Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
            ' ornk is the 1-based position of " - ". For "ABCDEFGHIJ - text", ornk is 11, the code
            ' becomes "ABCDEFGHIJ", a space is inserted after the eighth character to give
            ' "ABCDEFGH IJ", and column 3 gets "text".
            If ornk > 8 Then
                sb.Clear()
                sb.Append(Trim(Mid(ComboBox3.Text, 1, ornk)))
                sb.Insert(8, " ", 1)
                .TextMatrix(pozyolu, 2) = sb.ToString
            Else
                .TextMatrix(pozyolu, 2) = Trim(Mid(ComboBox3.Text, 1, ornk))
            End If
            .TextMatrix(pozyolu, 3) = Trim(Mid(ComboBox3.Text, ornk + 3))
            ' Starts from 500, and the hidden TextBox2, sized to column 3's width in pixels, is
            ' used to measure how many lines the text wraps to.
            .RowHeight(pozyolu) = 500
            TextBox2.Width = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColWidth(3), True)
            TextBox2.Text = .TextMatrix(pozyolu, 3)
            TextBox2.SelectionStart = Len(TextBox2.Text)
            ' sf is the index of the line holding the last character, so the line count is sf + 1.
            ' For example, sf = 2 sets the height to 3 times the font height times 17. Single-line
            ' text keeps 500.
            sf = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart)
            If sf > 0 Then
                .RowHeight(pozyolu) = (sf + 1) * .Font.Height * 17
            End If
            ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : Kaydet_birfiy.Visible = False
        End With
    End Sub
    Private Sub Kaydet_prf_Click(sender As Object, e As EventArgs) Handles Kaydet_prf.Click
        On Error Resume Next
        If ComboBox5.Text = "" Then Exit Sub
        ' The ComboBox5 item is split at " _ ", so one item fills two cells of row pozyolu.
        Dim p As Integer = InStr(1, ComboBox5.Text, " _ ", CompareMethod.Text)
        With AxMSFlexGrid1
            ileri_Sayac = -1
            Geri_Al_Sayac += 1
            ' This is the same undo bookkeeping as in Kaydet_birfiy_Click, taken here over columns
            ' 3 and 4, or 3 to 5 on the rebar sheet.
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If
            .Row = pozyolu : .Col = 3 : .RowSel = pozyolu : .ColSel = If(Demirmetraj.Enabled = False, 5, 4)
            Geri_Al_Row(Geri_Al_Sayac) = .Row : Geri_Al_Col(Geri_Al_Sayac) = .Col : Al_Row(Geri_Al_Sayac) = .RowSel : Al_Col(Geri_Al_Sayac) = .ColSel : Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
            ' The part before " _ " goes to column 3. The part after it goes to column 5 on the
            ' Demirmetraj sheet and to column 4 otherwise, matching the columns saved for undo
            ' above.
            .TextMatrix(pozyolu, 3) = Trim(Mid(ComboBox5.Text, 1, p))
            If Demirmetraj.Enabled = False Then
                .TextMatrix(pozyolu, 5) = Trim(Mid(ComboBox5.Text, p + 3))
            Else
                .TextMatrix(pozyolu, 4) = Trim(Mid(ComboBox5.Text, p + 3))
            End If
            ' Hides the combo boxes and the save button once the pick has been written.
            ComboBox4.Visible = False : ComboBox5.Visible = False : Kaydet_prf.Visible = False
        End With
    End Sub

End Class
