' Lets the user edit cells of the form's flex grid in place through overlay editors (TextBox5, or
' ComboBox6 for one column), then writes the edits back and reruns the matching calculations.
' DblClick or KeyDown checks whether the current cell may be edited, opens an editor, records the
' old text in giridyazim and sets ikidefa; LeaveCell then commits the editor text and pushes an
' undo entry. The view in use is found by which menu item is disabled, and each view has its own
' editable columns and recalculation. Dugme_Kullan re-enables all of those items, hides the
' editors and the grid, and resets the toolbars. Kaydet_birfiy_Click fills one row from a
' ComboBox3 entry and records undo data the same way.
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by TextBox5_KeyDown on Delete and cleared on every TextBox5 KeyUp, so KeyUp can tell
    ''' whether the text box itself saw the Delete key go down.
    ''' </summary>
    Private silTusuBasildi As Boolean

    ''' <summary>
    ''' Commits the open editor into the cell being left, but only when ikidefa shows that DblClick,
    ''' KeyDown or TextBox5_KeyDown armed it. The flag is cleared first, so the commit runs once for
    ''' each armed editor.
    ''' </summary>
    Private Sub AxMSFlexGrid1_LeaveCell(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.LeaveCell
        ' Runtime errors are skipped and the next statement runs, so a failing step can leave a
        ' cell written without its recalculation.
        On Error Resume Next
        ' If any of these five items is disabled, grid editing is off; DblClick and KeyDown use
        ' the same guard.
        If Me.Pursantaj.Enabled = False Or Me.Mukayeseli.Enabled = False Or Me.Goturubedelicmal.Enabled = False Or Me.Birimfiyatmukayeseli.Enabled = False Or Me.Teklificmal.Enabled = False Then Exit Sub
        If ikidefa = True Then

            ikidefa = False
            Dim kezzz As Integer
            With AxMSFlexGrid1


                ' On the Mahal3 view, header row 1 is shown as a picture: the plain text goes into
                ' row 0 of the same column, and row 1 gets a bitmap of the text.
                If Me.Mahal3.Enabled = False And .Row = 1 Then
                    If Me.TextBox5.Visible = True Then


                        If Trim(.Text) <> Trim(Me.TextBox5.Text) Then
                            .Row = 0
                            .Text = Me.TextBox5.Text
                            Me.TextBox5.Visible = False
                            ' The text is drawn on a white bitmap the size of the editor, 5 pixels
                            ' from the left, then rotated 270 degrees so it reads upward; this
                            ' swaps the bitmap's width and height.
                            Dim b As New Bitmap(Me.TextBox5.Width, Me.TextBox5.Height)
                            Dim g As Graphics = Graphics.FromImage(b)
                            g.Clear(Color.White)
                            Dim mySolidBrush As New SolidBrush(Me.TextBox5.ForeColor)
                            Dim myFont As New Font(Me.TextBox5.Font.Name, Me.TextBox5.Font.Size)
                            g.DrawString(Me.TextBox5.Text, myFont, mySolidBrush, 5, 0)
                            myFont.Dispose()
                            mySolidBrush.Dispose()
                            g.Dispose()

                            b.RotateFlip(RotateFlipType.Rotate270FlipNone)

                            .Row = 1
                            .CellPicture = Nothing
                            .CellPicture = b
                            .CellPictureAlignment = 1
                        End If

                        ' The editor is hidden even when the text did not change, and then nothing
                        ' is redrawn.
                        Me.TextBox5.Visible = False
                    End If
                ElseIf Me.Mahal1.Enabled = False Then
                    If Me.TextBox5.Visible = True Then

                        .Text = Me.TextBox5.Text
                        Me.TextBox5.Visible = False
                        ' Sonbuyukkes takes TextBox2 and a pair of column numbers that differ by
                        ' view: 2,3 here, 3,4 for Mahal2 and 2,2 for Tarifler.
                        Sonbuyukkes(Me, Me.AxMSFlexGrid1, Me.TextBox2, 2, 3)
                    End If

                ElseIf Me.Mahal2.Enabled = False Then

                    If Me.TextBox5.Visible = True Then

                        .Text = Me.TextBox5.Text
                        Me.TextBox5.Visible = False
                        Sonbuyukkes(Me, Me.AxMSFlexGrid1, Me.TextBox2, 3, 4)
                    End If
                ElseIf Me.Tarifler.Enabled = False Then
                    If Me.TextBox5.Visible = True Then

                        .Text = Me.TextBox5.Text
                        Me.TextBox5.Visible = False
                        Sonbuyukkes(Me, Me.AxMSFlexGrid1, Me.TextBox2, 2, 2)
                    End If


                ElseIf Me.Metraj.Enabled = False Or Me.Metrajform.Enabled = False Or Me.Ekmetraj1.Enabled = False Then
                    If Me.TextBox5.Visible = True Then

                        .Text = Me.TextBox5.Text
                        ' When column 1 of the row is not blank, the row height is fitted to the
                        ' column 3 text. TextBox2 gets column 3's width in pixels, and the line
                        ' index of the last character counts the wrapped lines. Example: text that
                        ' wraps to 3 lines gives kezzz 2, and with Font.Height 15 the height is
                        ' 3*15*17 = 765; a single line keeps 500.
                        If Trim(AxMSFlexGrid1.get_TextMatrix(AxMSFlexGrid1.Row, 1)) <> "" Then
                            AxMSFlexGrid1.set_RowHeight(.Row, 500)
                            TextBox2.Width = ConvertTwipsToPixel(Me, AxMSFlexGrid1.get_ColWidth(3), True)
                            TextBox2.Text = AxMSFlexGrid1.get_TextMatrix(AxMSFlexGrid1.Row, 3)
                            TextBox2.SelectionStart = Len(TextBox2.Text)
                            kezzz = Me.TextBox2.GetLineFromCharIndex(Me.TextBox2.SelectionStart)
                            If kezzz > 0 Then
                                Me.AxMSFlexGrid1.set_RowHeight(Me.AxMSFlexGrid1.Row, (kezzz + 1) * Me.AxMSFlexGrid1.Font.Height * 17)
                            End If
                        End If


                        ' Only edits in column 4 or higher rerun Yerhesap on columns 4, 8, 9 and
                        ' 10 and then Metraj_topla.
                        If .Col > 3 Then
                            Yerhesap(Me.AxMSFlexGrid1, 4, 8, 9, 10)
                            Metraj_topla(Me.AxMSFlexGrid1)
                        End If

                        Me.TextBox5.Visible = False
                    End If
                ElseIf Me.Metrajicmali.Enabled = False Or Me.Metrajicmalbir.Enabled = False Then
                    If Me.TextBox5.Visible = True Then


                        ' Non-numeric text in column 6 is written as blank, so Keshesap never
                        ' receives text there.
                        If AxMSFlexGrid1.Col = 6 And Not IsNumeric(Me.TextBox5.Text) Then
                            Me.TextBox5.Text = ""
                        End If
                        .Text = Me.TextBox5.Text
                        Keshesap(Me.AxMSFlexGrid1, False)

                        Me.TextBox5.Visible = False
                    End If
                    ' The combo editor's committed value comes from gotbedelsec, not from
                    ' ComboBox6.Text.
                    If Me.ComboBox6.Visible = True Then
                        .Text = gotbedelsec
                        Me.ComboBox6.Visible = False
                    End If
                ElseIf Me.GeneleOranlaBulMenu.Enabled = False Then
                    If Me.TextBox5.Visible = True Then

                        AxMSFlexGrid1.Text = Me.TextBox5.Text
                        Hesapihal(Me.AxMSFlexGrid1)
                        Me.TextBox5.Visible = False
                    End If
                ElseIf Me.IslereOranlaBulMenu.Enabled = False Then
                    If Me.TextBox5.Visible = True Then


                        AxMSFlexGrid1.Text = Me.TextBox5.Text
                        Hesapihalbrans(Me.AxMSFlexGrid1)
                        Me.TextBox5.Visible = False
                    End If
                ElseIf Me.GrubuOraniylaBulMenu.Enabled = False Then
                    If Me.TextBox5.Visible = True Then
                        ' The value goes into column 5 of the whole run of rows around the current
                        ' row whose column 2 is not blank. Example: rows 4–7 filled and rows 3 and
                        ' 8 blank, edit on row 5: the downward loop writes rows 5–7 and the upward
                        ' loop writes rows 5 and 4. Row 0 is never written.
                        Dim kez As Integer
                        For kez = .Row To .Rows - 1
                            If Trim(.get_TextMatrix(kez, 2)) = "" Then Exit For
                            .set_TextMatrix(kez, 5, TextBox5.Text)
                        Next
                        For kez = .Row To 1 Step -1
                            If Trim(.get_TextMatrix(kez, 2)) = "" Then Exit For
                            .set_TextMatrix(kez, 5, TextBox5.Text)
                        Next

                        Hesapihalisgrub(Me.AxMSFlexGrid1)
                        Me.TextBox5.Visible = False
                    End If
                End If
                ' Any change from the text saved before editing pushes an undo entry, and
                ' resetting ileri_Sayac to -1 drops the redo chain. The position, selection, top
                ' row and old text are saved at the same index.
                If giridyazim <> .Text Then
                    ileri_Sayac = -1
                    Geri_Al_Sayac = Geri_Al_Sayac + 1
                    ' The six parallel arrays grow together, so they always have the same length.
                    ' Example: arrays with UBound 2 have Count 3; when the counter reaches 3, each
                    ' array grows to UBound 3.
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

        End If

    End Sub
    ''' <summary>
    ''' Opens an editor when the cell is editable in the current view and arms ikidefa so LeaveCell
    ''' will commit it. Otherwise it only records the cell text.
    ''' </summary>
    Private Sub AxMSFlexGrid1_DblClick(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.DblClick

        On Error Resume Next
        If Me.Pursantaj.Enabled = False Or Me.Mukayeseli.Enabled = False Or Me.Goturubedelicmal.Enabled = False Or Me.Birimfiyatmukayeseli.Enabled = False Or Me.Teklificmal.Enabled = False Then Exit Sub
        With AxMSFlexGrid1
            ' On Mahal3, rows below the header cannot be opened by double-click; KeyDown fills
            ' them instead.
            If Me.Mahal3.Enabled = False And .Row > 1 Then
                Exit Sub
            End If

            ' Editable columns by view: Metraj, Metrajform and Ekmetraj1 below 9; Metrajicmali and
            ' Metrajicmalbir 5 and 6; Mahal1 below 4; Mahal2 4; Tarifler 2; GeneleOranla 5;
            ' IslereOranla 5 to 7; GrubuOraniyla 5.
            If ((Me.Metraj.Enabled = False Or Me.Metrajform.Enabled = False Or Me.Ekmetraj1.Enabled = False) And .Col < 9) Or ((Me.Metrajicmali.Enabled = False Or Me.Metrajicmalbir.Enabled = False) And (.Col = 5 Or .Col = 6)) Or (Me.Mahal1.Enabled = False And .Col < 4) Or (Me.Mahal2.Enabled = False And .Col = 4) Or (Me.Tarifler.Enabled = False And .Col = 2) Or (Me.GeneleOranlaBulMenu.Enabled = False And .Col = 5) Or ((Me.IslereOranlaBulMenu.Enabled = False) And (.Col > 4 And .Col < 8)) Or (Me.GrubuOraniylaBulMenu.Enabled = False And .Col = 5) Then

                GridEditorta(Me, AxMSFlexGrid1, Me.TextBox5)
                ikidefa = True
            Else
                ' Column 8 of a Metrajicmali row with a non-blank column 2 opens ComboBox6. When
                ' Mukayeseli is visible, it opens only if usulsec.Contains does not find that
                ' column 2 value.
                If Me.Metrajicmali.Enabled = False And .Col = 8 And Trim(.get_TextMatrix(.Row, 2)) <> "" Then
                    giridyazim = .Text
                    If Me.Mukayeseli.Visible = False Then
                        GridEditortacombo(Me, AxMSFlexGrid1, Me.ComboBox6)
                        ikidefa = True
                        Exit Sub
                    Else
                        If Me.Mukayeseli.Visible = True And Not usulsec.Contains(Trim(.get_TextMatrix(.Row, 2))) Then
                            GridEditortacombo(Me, AxMSFlexGrid1, Me.ComboBox6)
                            ikidefa = True
                            Exit Sub
                        End If
                    End If
                ElseIf Me.Mahal3.Enabled = False And .Row = 1 Then
                    giridyazim = .Text
                    GridEditortamah3(Me, AxMSFlexGrid1, Me.TextBox5)
                    ikidefa = True
                    Exit Sub
                End If

            End If

            ' The text is recorded even when no editor opened; ikidefa stays as it was, so
            ' LeaveCell only commits if an editor was already armed.
            giridyazim = .Text

        End With
    End Sub

    Private Sub AxMSFlexGrid1_KeyDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent

        On Error Resume Next
        If Me.Pursantaj.Enabled = False Or Me.Mukayeseli.Enabled = False Or Me.Goturubedelicmal.Enabled = False Or Me.Birimfiyatmukayeseli.Enabled = False Or Me.Teklificmal.Enabled = False Then Exit Sub
        ' Each Control key-down flips artimiki. Every Control press then ends the handler, here or
        ' at the next check.
        If e.keyCode = Keys.ControlKey Then
            If artimiki = True Then
                artimiki = False
                Exit Sub
            Else
                artimiki = True
            End If
        End If
        If e.keyCode = Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or e.keyCode = Keys.CapsLock Then Exit Sub
        ' Escape hides the combo editors and both Kaydet buttons; TextBox5 handles its own Escape.
        If e.keyCode = Keys.Escape Then
            Me.ComboBox1.Visible = False
            Me.ComboBox2.Visible = False
            Me.ComboBox3.Visible = False
            Me.ComboBox4.Visible = False
            Me.ComboBox5.Visible = False
            Me.ComboBox6.Visible = False
            Me.Kaydet_birfiy.Visible = False
            Me.Kaydet_prf.Visible = False
            Exit Sub
        End If

        With AxMSFlexGrid1
            ' Same column table as DblClick, plus Mahal3 row 1. And binds tighter than Or in VB,
            ' so the unbracketed terms still pair each item with its column or row test.
            If ((Me.Metraj.Enabled = False Or Me.Metrajform.Enabled = False Or Me.Ekmetraj1.Enabled = False) And .Col < 9) Or ((Me.Metrajicmali.Enabled = False Or Me.Metrajicmalbir.Enabled = False) And (.Col = 5 Or .Col = 6)) Or (Me.Mahal1.Enabled = False And .Col < 4) Or (Me.Mahal2.Enabled = False And .Col = 4) Or (Me.Tarifler.Enabled = False And .Col = 2) Or Me.Mahal3.Enabled = False And .Row = 1 Or Me.GeneleOranlaBulMenu.Enabled = False And .Col = 5 Or ((Me.IslereOranlaBulMenu.Enabled = False) And (.Col > 4 And .Col < 8)) Or Me.GrubuOraniylaBulMenu.Enabled = False And .Col = 5 Then
                giridyazim = .Text

                ' Enter opens the editor without clearing the cell. On Mahal3 it opens only for
                ' row 1.
                If e.keyCode = Keys.Enter Then
                    If Me.Mahal3.Enabled = False Then

                        If .Row = 1 Then
                            GridEditortamah3(Me, AxMSFlexGrid1, Me.TextBox5)
                        End If
                    Else
                        GridEditorta(Me, AxMSFlexGrid1, Me.TextBox5)
                    End If
                    ikidefa = True
                    Exit Sub
                End If
                ' The Page, End, Home and arrow keys, Tab, Delete and F1-F24 leave the cell as it is.
                If (e.keyCode >= Keys.PageUp And e.keyCode <= Keys.Down) Or e.keyCode = Keys.Tab Or e.keyCode = Keys.Delete Or (e.keyCode >= Keys.F1 And e.keyCode <= Keys.F24) Then Exit Sub
                ' Any other key clears the cell first, then opens the editor seeded with that
                ' key's character.
                .set_TextMatrix(.Row, .Col, "")
                If Me.Mahal3.Enabled = False Then
                    GridEditortamah3(Me, AxMSFlexGrid1, Me.TextBox5)
                Else
                    GridEditorta(Me, AxMSFlexGrid1, Me.TextBox5)
                End If
                ' Key codes for A–Z and 0–9 equal the ASCII codes of uppercase letters and digits,
                ' so Chr always gives a capital letter whatever the Shift state. Example: the A
                ' key, code 65, gives "A".
                If (e.keyCode > Asc("A") - 1 And e.keyCode < Asc("Z") + 1) Or (e.keyCode > Asc("0") - 1 And e.keyCode < Asc("9") + 1) Then
                    Me.TextBox5.Text = Chr(e.keyCode)
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad0 Then
                    Me.TextBox5.Text = 0
                    TextBox5.SelectionStart = Len(TextBox5.Text)

                ElseIf e.keyCode = Keys.NumPad1 Then
                    Me.TextBox5.Text = 1
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad2 Then
                    Me.TextBox5.Text = 2
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad3 Then
                    Me.TextBox5.Text = 3
                    TextBox5.SelectionStart = Len(TextBox5.Text)

                ElseIf e.keyCode = Keys.NumPad4 Then
                    Me.TextBox5.Text = 4
                    TextBox5.SelectionStart = Len(TextBox5.Text)

                ElseIf e.keyCode = Keys.NumPad5 Then
                    Me.TextBox5.Text = 5
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad6 Then
                    Me.TextBox5.Text = 6
                    TextBox5.SelectionStart = Len(TextBox5.Text)

                ElseIf e.keyCode = Keys.NumPad7 Then
                    Me.TextBox5.Text = 7
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad8 Then
                    Me.TextBox5.Text = 8
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad9 Then
                    Me.TextBox5.Text = 9
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 186 Then
                    Me.TextBox5.Text = "Ş"
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 191 Then
                    Me.TextBox5.Text = "Ö"
                    TextBox5.SelectionStart = Len(TextBox5.Text)

                ElseIf e.keyCode = 219 Then
                    Me.TextBox5.Text = "Ğ"
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 220 Then
                    Me.TextBox5.Text = "Ç"
                    TextBox5.SelectionStart = Len(TextBox5.Text)

                ElseIf e.keyCode = 221 Then
                    Me.TextBox5.Text = "Ü"
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 222 Then
                    Me.TextBox5.Text = "İ"
                    TextBox5.SelectionStart = Len(TextBox5.Text)

                End If

                ' Arms LeaveCell for every key that got past the skip list above, seeded or not.
                ikidefa = True
            End If
            ' On Mahal3 rows below the header, a letter or digit key fills every cell of the
            ' selection with that key's character. mk is a Byte, so columns are limited to 255.
            If Me.Mahal3.Enabled = False And .Row > 1 And ((e.keyCode > 64 And e.keyCode < 91) Or (e.keyCode > 47 And e.keyCode < 58)) Then
                ' If the selection was dragged left or up, ColSel or RowSel is smaller than the
                ' start and that loop runs zero times.
                For mk As Byte = .Col To .ColSel
                    For mk2 As Integer = .Row To .RowSel
                        .set_TextMatrix(mk2, mk, Chr(e.keyCode))
                    Next
                Next
            End If
        End With

    End Sub

    ''' <summary>
    ''' Button 2 is the right button; the context menu opens at the cursor's screen position.
    ''' </summary>
    Private Sub AxMSFlexGrid1_MouseDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        If e.button = 2 Then
            Me.ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        End If

    End Sub

    ''' <summary>
    ''' Scrolling hides every editor and both Kaydet buttons. LeaveCell commits TextBox5 only while
    ''' it is visible, so an edit in progress is dropped.
    ''' </summary>
    Private Sub AxMSFlexGrid1_Scroll(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.Scroll
        On Error Resume Next
        Me.ComboBox1.Visible = False
        Me.ComboBox2.Visible = False
        Me.ComboBox3.Visible = False
        Me.ComboBox4.Visible = False
        Me.ComboBox5.Visible = False
        Me.ComboBox6.Visible = False
        Me.TextBox5.Visible = False
        Me.Kaydet_birfiy.Visible = False
        Me.Kaydet_prf.Visible = False
    End Sub

    ''' <summary>
    ''' Every typed character is discarded, so textBox1 can only be filled by code, as Dugme_Kullan
    ''' does.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles textBox1.KeyPress
        On Error Resume Next
        e.KeyChar = ControlChars.NullChar
    End Sub

    ''' <summary>
    ''' Drops line feed (Ctrl+Enter) and Chr(22), the character Ctrl+V produces, and turns double
    ''' quotes into single quotes.
    ''' </summary>
    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next
        If e.KeyChar = ControlChars.Lf Then
            e.KeyChar = ControlChars.NullChar
        End If
        If e.KeyChar = Chr(22) Then
            e.KeyChar = ControlChars.NullChar
        End If

        If (e.KeyChar) = ControlChars.Quote Then
            e.KeyChar = Chr(39)
        End If

    End Sub

    Private Sub TextBox5_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next
        ' The Sil menu's Delete shortcut keeps the key from the text box, so the character is
        ' removed here. While that item is disabled, the text box gets KeyDown and deletes itself.
        If e.KeyCode = Keys.Delete And Not silTusuBasildi Then
            ' Removes the single character after the caret; at the end of the text nothing is
            ' removed.
            Me.TextBox5.Select(TextBox5.SelectionStart, 1)
            Me.TextBox5.SelectedText = ""

        End If
        silTusuBasildi = False
        ' Up and Down give focus back to the grid; TextBox5_KeyDown has already moved the row.
        If e.KeyCode = Keys.Down Then
            Me.AxMSFlexGrid1.Focus()

        End If
        If e.KeyCode = Keys.Up Then
            Me.AxMSFlexGrid1.Focus()

        End If
    End Sub


    ''' <summary>
    ''' Applies the same character filtering as TextBox5_KeyPress.
    ''' </summary>
    Private Sub Degistext_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Degistext.KeyPress
        On Error Resume Next
        If e.KeyChar = ControlChars.Lf Then
            e.KeyChar = ControlChars.NullChar
        End If
        If e.KeyChar = Chr(22) Then
            e.KeyChar = ControlChars.NullChar
        End If

        If (e.KeyChar) = ControlChars.Quote Then
            e.KeyChar = Chr(39)
        End If


    End Sub

    ''' <summary>
    ''' Moves the grid's current cell while TextBox5 keeps focus.
    ''' </summary>
    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        On Error Resume Next
        With AxMSFlexGrid1
            ' Every key arms ikidefa, so the LeaveCell that follows a Row or Col change commits
            ' the editor text.
            ikidefa = True
            Select Case e.KeyCode

                ' Hiding the editor makes LeaveCell skip the commit, so Escape discards the edit.
                Case Keys.Escape
                    Me.TextBox5.Visible = False

                Case Keys.Delete
                    ' Only marks the key here; TextBox5_KeyUp decides whether to delete a
                    ' character.
                    silTusuBasildi = True

                Case Keys.Enter
                    ' On Mahal3, Enter moves right until the last column and then moves down
                    ' instead. Example: with Cols 6 and Col 5, Enter moves to the next row and the
                    ' column stays the same.
                    If Me.Mahal3.Enabled = False Then
                        If .Col < .Cols - 1 Then
                            .Col = .Col + 1
                            Exit Sub
                        End If
                    End If


                    If .Row < .Rows - 1 Then
                        .Row = .Row + 1
                    End If


                Case Keys.Down
                    If .Row < .Rows - 1 Then .Row = .Row + 1

                Case Keys.Up

                    ' Up never goes into the fixed header rows; Down stops at the last row.
                    If .Row > .FixedRows Then .Row = .Row - 1

                Case Keys.Right
                    ' Right and Left leave the cell only when the caret is at the end or start of
                    ' the text, so arrow keys move inside the text first. Left never goes into
                    ' fixed columns.
                    If .Col < .Cols - 1 And Me.TextBox5.SelectionStart = Len(Me.TextBox5.Text) Then .Col = .Col + 1

                Case Keys.Left

                    If .Col > .FixedCols And Me.TextBox5.SelectionStart = 0 Then .Col = .Col - 1
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Returns the form to a neutral state. Because the grid handlers choose a view by a disabled
    ''' item, none of their view branches matches until one item is disabled again.
    ''' </summary>
    Public Sub Dugme_Kullan()
        Me.DuzenMenu.Enabled = True
        Me.AraclarMenu.Enabled = True
        Me.GorunumMenu.Enabled = True
        Me.KaydetMenu.Enabled = True
        Me.OnizlemeMenu.Enabled = True
        Me.YazdirMenu.Enabled = True
        Me.BulMenu.Enabled = True
        Me.ToolStrip1.Enabled = True

        Me.TextBox2.Visible = False
        Me.TextBox5.Visible = False
        Me.ComboBox1.Visible = False
        Me.ComboBox2.Visible = False
        Me.ComboBox3.Visible = False
        Me.ComboBox4.Visible = False
        Me.ComboBox5.Visible = False
        Me.ComboBox6.Visible = False
        Me.Kaydet_birfiy.Visible = False
        Me.Kaydet_prf.Visible = False
        Me.ContextMenuStrip1.Visible = False
        ' The grid is hidden along with every overlay editor and both buttons.
        Me.AxMSFlexGrid1.Visible = False
        Me.Metraj.Enabled = True
        Me.Pursantaj.Enabled = True
        Me.Mahal1.Enabled = True
        Me.Metrajform.Enabled = True
        Me.Metrajicmali.Enabled = True
        Me.Goturubedelicmal.Enabled = True
        Me.Teklificmal.Enabled = True
        Me.Metrajicmalbir.Enabled = True
        Me.Mahal2.Enabled = True
        Me.Tarifler.Enabled = True
        Me.Mahal3.Enabled = True
        Me.Mukayeseli.Enabled = True
        Me.Birimfiyatmukayeseli.Enabled = True
        Me.Ekmetraj1.Enabled = True

        Me.Metraj.BackColor = Color.White
        Me.Ekmetraj1.BackColor = Color.White
        Me.Metrajform.BackColor = Color.White
        Me.Goturubedelicmal.BackColor = Color.White
        Me.Teklificmal.BackColor = Color.White
        Me.Metrajicmali.BackColor = Color.White
        Me.Pursantaj.BackColor = Color.White
        Me.Mahal1.BackColor = Color.White
        Me.Mahal2.BackColor = Color.White
        Me.Mahal3.BackColor = Color.White
        Me.Metrajicmalbir.BackColor = Color.White
        Me.Tarifler.BackColor = Color.White
        Me.Mukayeseli.BackColor = Color.White
        Me.Birimfiyatmukayeseli.BackColor = Color.White

        Me.GeneleOranlaBulMenu.Enabled = True
        Me.IslereOranlaBulMenu.Enabled = True
        Me.GrubuOraniylaBulMenu.Enabled = True
        Me.toolgerial.Enabled = True
        Me.toolilerigit.Enabled = True
        Me.toolpozekle.Enabled = True
        Me.toolsayfageri.Enabled = True
        Me.toolsayfaileri.Enabled = True

        ' Verial is the one item this method disables.
        Me.Verial.Enabled = False
        Me.WordBelgesineDonMenu.Enabled = True


        ' Turns off cell merging on the grid.
        Me.AxMSFlexGrid1.MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
        Me.textBox1.Clear()
        Me.textBox1.Text = Sifre_reg.asisinadi
    End Sub


    ''' <summary>
    ''' Splits the ComboBox3 entry at " - ": the code goes into column 2 and the description into
    ''' column 3 of row pozyolu, with an undo entry saved first.
    ''' </summary>
    Private Sub Kaydet_birfiy_Click(sender As Object, e As EventArgs) Handles Kaydet_birfiy.Click
        On Error Resume Next
        If Me.ComboBox3.Text = "" Then Exit Sub
        Dim tekstboyu As Integer
        ' InStr gives the 1-based position of the separator, or 0 when it is missing.
        Dim bosluk As Integer = InStr(1, Me.ComboBox3.Text, " - ", CompareMethod.Text)
        With AxMSFlexGrid1
            ileri_Sayac = -1


            ' Undo entry built the same way as in LeaveCell, but the old text is the Clip of the
            ' selection set below.
            Geri_Al_Sayac = Geri_Al_Sayac + 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)

            End If
            ' Selecting columns 2–3 of row pozyolu lets Clip capture both cells before they are
            ' overwritten.
            .Row = pozyolu
            .Col = 2
            .RowSel = pozyolu
            .ColSel = 3

            Geri_Al_Row(Geri_Al_Sayac) = .Row
            Geri_Al_Col(Geri_Al_Sayac) = .Col
            Al_Row(Geri_Al_Sayac) = .RowSel
            Al_Col(Geri_Al_Sayac) = .ColSel
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
            ' When the separator is past position 9, a space is put after the eighth character of
            ' the code. Example: "12345678AB - Wall" gives bosluk 11 and code "12345678 AB".
            If bosluk > 9 Then
                sb.Clear()
                ' Mid up to bosluk includes the space before the dash; Trim removes it.
                sb.Append(Trim(Mid(Me.ComboBox3.Text, 1, bosluk)))
                sb.Insert(8, " ", 1)
                .set_TextMatrix(pozyolu, 2, sb.ToString)
            Else
                .set_TextMatrix(pozyolu, 2, Trim(Mid(Me.ComboBox3.Text, 1, bosluk)))
            End If
            ' The description starts three characters after bosluk. Example: bosluk 11 in
            ' "12345678AB - Wall" gives a start of 14, which is "Wall".
            .set_TextMatrix(pozyolu, 3, Trim(Mid(Me.ComboBox3.Text, bosluk + 3)))
            ' Fits the row height the same way as LeaveCell does for the Metraj views: 500 for a
            ' single line, otherwise (lines)*Font.Height*17.
            .set_RowHeight(pozyolu, 500)
            TextBox2.Width = ConvertTwipsToPixel(Me, AxMSFlexGrid1.get_ColWidth(3), True)
            TextBox2.Text = .get_TextMatrix(pozyolu, 3)
            TextBox2.SelectionStart = Len(TextBox2.Text)
            tekstboyu = Me.TextBox2.GetLineFromCharIndex(Me.TextBox2.SelectionStart)
            If tekstboyu > 0 Then
                .set_RowHeight(pozyolu, (tekstboyu + 1) * .Font.Height * 17)
            End If
            ' Hides only the picker controls used here; ComboBox4 to ComboBox6 keep their state.
            Me.ComboBox1.Visible = False
            Me.ComboBox2.Visible = False
            Me.ComboBox3.Visible = False
            Me.Kaydet_birfiy.Visible = False
        End With
    End Sub

End Class
