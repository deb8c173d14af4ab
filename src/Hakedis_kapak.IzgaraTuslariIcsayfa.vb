' Drives in-grid editing and fills summary pages of the form's main grid, AxMSFlexGrid1, from the
' row bands of AxMSFlexGrid2 and AxMSFlexGrid4. Which page layout is active is read from which
' page menu item is disabled; Dugme_Kullan re-enables them all, so no layout matches until one is
' disabled again. A key pressed on the grid decides from column 0's numeric code whether the
' current cell is editable, then passes the grid and TextBox5 to GridEditorta, seeding TextBox5
' with the typed character. TextBox5's key handlers move the grid's current cell and return focus,
' and the silTusuBasildi flag carries a Delete press from KeyDown to KeyUp. The fill methods copy
' labelled totals across, and Hakbirimicsyhesap then adds and formats them.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by TextBox5_KeyDown on Delete and cleared by TextBox5_KeyUp, so KeyUp can tell whether
    ''' the text box itself saw the Delete key go down.
    ''' </summary>
    Private silTusuBasildi As Boolean

    Private Sub AxMSFlexGrid1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        On Error Resume Next
        ' No cell is editable while any of the three summary page items is disabled.
        If Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then Exit Sub
        ' Modifier keys, Tab, the Page, End, Home and arrow keys and Backspace alone must not clear a cell.
        If e.keyCode = Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or _
            e.keyCode = Keys.Capital Or e.keyCode = Keys.Menu Or e.keyCode = Keys.Left Or _
            e.keyCode = Keys.Right Or e.keyCode = Keys.Up Or e.keyCode = Keys.Down Or e.keyCode = Keys.Tab Or (e.keyCode >= Keys.PageUp And e.keyCode <= Keys.Home) Then Exit Sub
        With AxMSFlexGrid1
            ikidefa = False
            ' Column 0 holds a numeric code; rows without one are never editable. In most layouts
            ' the code is the first editable column, so code 3 allows columns 3 and up.
            If IsNumeric(.TextMatrix(.Row, 0)) Then
                ' When the code is 2, a press in columns 2 to 4 selects columns 2 to Cols-2
                ' together, and .Clip returns them as one text.
                If (Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False) And .Col >= Val(.TextMatrix(.Row, 0)) Then
                    ikidefa = - 1
                    If Val(.TextMatrix(.Row, 0)) = 2 And (.Col = 2 Or .Col = 3 Or .Col = 4) Then
                        .Col = 2 : .RowSel = .Row : .ColSel = .Cols - 2
                        giridyazim = .Clip
                    Else
                        giridyazim = .Text
                    End If
                ElseIf Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False Then
                    ' Code 2 takes the whole row from column 2 to the last column, whatever column
                    ' was clicked.
                    If Val(.TextMatrix(.Row, 0)) = 2 Then
                        ikidefa = - 1
                        .Col = 2 : .RowSel = .Row : .ColSel = .Cols - 1
                        giridyazim = .Clip
                    ElseIf .Col >= Val(.TextMatrix(.Row, 0)) Then
                        ikidefa = - 1
                        giridyazim = .Text

                    End If
                ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
                    ' Here the code's digits list the editable columns. Code 24 allows columns 2
                    ' and 4, 123 allows columns 1 to 3, and 4 allows only column 4. Code 1234
                    ' allows every column from 1 on.
                    If Val(.TextMatrix(.Row, 0)) = 2 And .Col = 2 Then
                        ikidefa = - 1
                        giridyazim = .Text
                    ElseIf Val(.TextMatrix(.Row, 0)) = 24 And (.Col = 2 Or .Col = 4) Then
                        ikidefa = - 1
                        giridyazim = .Text
                    ElseIf Val(.TextMatrix(.Row, 0)) = 123 And (.Col = 1 Or .Col = 2 Or .Col = 3) Then
                        ikidefa = - 1
                        giridyazim = .Text
                    ElseIf Val(.TextMatrix(.Row, 0)) = 1234 And .Col >= 1 Then
                        ikidefa = - 1
                        giridyazim = .Text
                    ElseIf Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4 Then
                        ikidefa = - 1
                        giridyazim = .Text

                    End If
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Col >= Val(.TextMatrix(.Row, 0)) Then
                    ikidefa = - 1
                    ' Rows 24 and 25 are chosen by row number, not code. Row 24 spans columns 1 to
                    ' the last column, and row 25 spans columns 1 to Cols-2 when the press is in
                    ' column 1 or 2.
                    If .Row = 24 Then
                        .Col = 1 : .RowSel = .Row : .ColSel = .Cols - 1
                        giridyazim = .Clip
                    ElseIf .Row = 25 And .Col < 3 Then
                        .Col = 1 : .RowSel = .Row : .ColSel = .Cols - 2
                        giridyazim = .Clip
                    Else
                        giridyazim = .Text
                    End If
                ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
                    ' Code 1 takes columns 1 to the end of the row. Codes 25 and 245 again list
                    ' editable columns, so 245 allows columns 2, 4 and 5.
                    If Val(.TextMatrix(.Row, 0)) = 1 Then
                        ikidefa = True
                        .Col = 1 : .RowSel = .Row : .ColSel = .Cols - 1
                        giridyazim = .Clip
                    ElseIf Val(.TextMatrix(.Row, 0)) = 25 And (.Col = 2 Or .Col = 5) Then
                        giridyazim = .Text
                        ikidefa = - 1
                    ElseIf Val(.TextMatrix(.Row, 0)) = 245 And (.Col = 2 Or .Col = 4 Or .Col = 5) Then
                        giridyazim = .Text
                        ikidefa = - 1
                    ElseIf Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4 Then
                        giridyazim = .Text
                        ikidefa = - 1
                    End If
                End If
            End If
            ' -1 is True in VB, so any branch that set the flag makes the cell editable.
            If ikidefa Then
                ' Enter hands over the cell without blanking it, so its current value is kept.
                If e.keyCode = Keys.Enter Then
                    Call GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    Exit Sub
                End If
                ' Any other key blanks the cell first; the key itself becomes TextBox5's first
                ' character below.
                .TextMatrix(.Row, .Col) = ""
                Call GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ' Codes 65 to 90 and 48 to 57 are the letter and top-row digit keys, whose codes
                ' equal their upper-case characters. For example, 65 gives "A". The caret goes to
                ' the end so further typing appends.
                If ((e.keyCode > 64) And (e.keyCode < 91)) Or ((e.keyCode > 47) And (e.keyCode < 58)) Then
                    TextBox5.Text = Chr(e.keyCode) : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 96 Then
                    TextBox5.Text = 0 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 97 Then
                    TextBox5.Text = 1 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 98 Then
                    TextBox5.Text = 2 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 99 Then
                    TextBox5.Text = 3 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 100 Then
                    TextBox5.Text = 4 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 101 Then
                    TextBox5.Text = 5 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 102 Then
                    TextBox5.Text = 6 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 103 Then
                    TextBox5.Text = 7 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 104 Then
                    TextBox5.Text = 8 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 105 Then
                    TextBox5.Text = 9 : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 186 Then
                    TextBox5.Text = "Ş" : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 191 Then
                    TextBox5.Text = "Ö" : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 219 Then
                    TextBox5.Text = "Ğ" : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 220 Then
                    TextBox5.Text = "Ç" : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 221 Then
                    TextBox5.Text = "Ü" : TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 222 Then
                    TextBox5.Text = "İ" : TextBox5.SelectionStart = Len(TextBox5.Text)
                End If
            End If
        End With
    End Sub
    Private Sub AxMSFlexGrid1_MouseDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        ' Button value 2 is the right button. Control.MousePosition is in screen coordinates,
        ' which the strip's Show(x, y) expects.
        If e.button = 2 Then contextMenuStrip1.Show(Control.MousePosition.X, Control.MousePosition.Y)
    End Sub
    Private Sub AxMSFlexGrid1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.Scroll
        On Error Resume Next
        ' The grid's cells move under TextBox5 when it scrolls, so the editor is hidden rather
        ' than left over the wrong cell.
        TextBox5.Visible = False
    End Sub
    Private Sub textBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles textBox1.KeyPress
        On Error Resume Next
        ' Every typed character is overwritten, so textBox1's text is set only by code such as
        ' Dugme_Kullan.
        e.KeyChar = ""
    End Sub
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next
        ' Line feeds are kept out of the single-line editor, and double quotes are turned into
        ' apostrophes below.
        If e.KeyChar = vbLf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = "" 'ctrl+V
        If e.KeyChar = """" Then e.KeyChar = "'"
    End Sub
    Private Sub TextBox5_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next
        If e.KeyCode = Keys.Delete And Not silTusuBasildi Then
            ' Removes the character to the right of the caret, which the Sil menu's Delete
            ' shortcut keeps from the text box. While that item is disabled, the text box gets
            ' KeyDown and deletes it itself.
            TextBox5.Select(TextBox5.SelectionStart, 1) : TextBox5.SelectedText = ""
        End If
        ' Reset after each key release, so the next Delete is judged on its own KeyDown.
        silTusuBasildi = False
        ' Up and Down have already moved the grid's row in KeyDown; here focus goes back to the
        ' grid.
        If e.KeyCode = Keys.Down Then AxMSFlexGrid1.Focus()
        If e.KeyCode = Keys.Up Then AxMSFlexGrid1.Focus()
    End Sub
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox5.KeyDown
        On Error Resume Next
        ' Every key in the editor sets the flag, whatever the key.
        With AxMSFlexGrid1 : ikidefa = True
            Select Case e.KeyCode
                Case Keys.Escape
                    TextBox5.Visible = False
                Case Keys.Delete
                    silTusuBasildi = True
                Case Keys.Enter
                    ' On the page selected by Birim_Hakarkasayfa, Enter on row 24 keeps the
                    ' current row instead of moving down.
                    If Birim_Hakarkasayfa.Enabled = False And .Row = 24 Then Exit Sub
                    ' Enter and Down stop at the last row, and Up stops at the first non-fixed
                    ' row.
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Down
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Up
                    If .Row > .FixedRows Then .Row = .Row - 1
                Case Keys.Right
                    ' Right and Left move to the next cell only when the caret is already at the
                    ' end or start of the text. Otherwise the arrow moves the caret inside the
                    ' text as usual.
                    If .Col < .Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then .Col = .Col + 1
                Case Keys.Left
                    If .Col > .FixedCols And TextBox5.SelectionStart = 0 Then .Col = .Col - 1
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Puts the form back to its idle state. It enables the menus, toolbar and all fourteen page
    ''' items with white backgrounds, hides the grid and both edit boxes, and reloads textBox1 from
    ''' Sifre_reg.asisinadi.
    ''' </summary>
    Public Sub Dugme_Kullan()
        With Me
            .DosyaMenu.Enabled = True
            .DuzenMenu.Enabled = True
            .AraclarMenu.Enabled = True
            .GorunumMenu.Enabled = True
            .toolStrip1.Enabled = True
            .TextBox2.Visible = False
            .TextBox5.Visible = False
            .contextMenuStrip1.Visible = False
            .AxMSFlexGrid1.Visible = False
            .Toolgerial.Enabled = True
            .Toolilerigit.Enabled = True
            .textBox1.Clear()
            .textBox1.Text = Sifre_reg.asisinadi
            .Birim_hakicsayfa.Enabled = True
            .Birim_Hakapak.Enabled = True
            .Birim_Malfiyfark.Enabled = True
            .Birim_Hakarkasayfa.Enabled = True
            .Birim_Kesinhesapfisi.Enabled = True
            .Birim_Hakedisozeti.Enabled = True
            .Gotur_Hakicsayfa.Enabled = True
            .Gotur_hakkapak.Enabled = True
            .Gotur_Malzmfiyfark.Enabled = True
            .Gotur_hakarkakap.Enabled = True
            .Gotur_kesinhesap.Enabled = True
            .Gotur_hakozet.Enabled = True
            .Kumulatifkesinhesap.Enabled = True
            .Kumalatifozet.Enabled = True
            .Birim_hakicsayfa.BackColor = Color.White
            .Birim_Hakapak.BackColor = Color.White
            .Birim_Malfiyfark.BackColor = Color.White
            .Birim_Hakarkasayfa.BackColor = Color.White
            .Birim_Kesinhesapfisi.BackColor = Color.White
            .Birim_Hakedisozeti.BackColor = Color.White
            .Gotur_Hakicsayfa.BackColor = Color.White
            .Gotur_hakkapak.BackColor = Color.White
            .Gotur_Malzmfiyfark.BackColor = Color.White
            .Gotur_hakarkakap.BackColor = Color.White
            .Gotur_kesinhesap.BackColor = Color.White
            .Gotur_hakozet.BackColor = Color.White
            .Kumulatifkesinhesap.BackColor = Color.White
            .Kumalatifozet.BackColor = Color.White
        End With
    End Sub
    ''' <summary>
    ''' AxMSFlexGrid2 is read as four fixed row bands: 1 to 524, 525 to 1049, 1050 to 1574, and 1575
    ''' to the end. Each band's "Toplam=" row, matched in column 5, gives its column 12 value to
    ''' rows 1 to 4 of column 3. If a band has several such rows, the last one wins; if it has none,
    ''' the target cell is left as it was.
    ''' </summary>
    Public Sub Hakgoturicsayfahesap()
        On Error Resume Next
        With AxMSFlexGrid2
            For i As Integer = 1 To 524
                If Trim(.TextMatrix(i, 5)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(1, 3) = .TextMatrix(i, 12)
                End If
            Next
            For i As Integer = 525 To 1049
                If Trim(.TextMatrix(i, 5)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(2, 3) = .TextMatrix(i, 12)
                End If
            Next
            For i As Integer = 1050 To 1574
                If Trim(.TextMatrix(i, 5)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(3, 3) = .TextMatrix(i, 12)
                End If
            Next
            For i As Integer = 1575 To .Rows - 1
                If Trim(.TextMatrix(i, 5)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(4, 3) = .TextMatrix(i, 12)
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Uses the same four bands of AxMSFlexGrid2 as Hakgoturicsayfahesap, but matches "Toplam=" in
    ''' column 8 and takes column 11.
    ''' </summary>
    Public Sub Hakbirimicsayfam()
        On Error Resume Next
        Dim tot As Double
        With AxMSFlexGrid2
            For i As Integer = 1 To 524
                If Trim(.TextMatrix(i, 8)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(1, 3) = .TextMatrix(i, 11)
                End If
            Next
            For i As Integer = 525 To 1049
                If Trim(.TextMatrix(i, 8)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(2, 3) = .TextMatrix(i, 11)
                End If
            Next
            For i As Integer = 1050 To 1574
                If Trim(.TextMatrix(i, 8)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(3, 3) = .TextMatrix(i, 11)
                End If
            Next
            For i As Integer = 1575 To .Rows - 1
                If Trim(.TextMatrix(i, 8)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(4, 3) = .TextMatrix(i, 11)
                End If
            Next
        End With
        ' AxMSFlexGrid4 has three bands. Rows 1 to 524 give one "Toplam=" value to row 6, rows 525
        ' to 2775 are summed, and the rows from 2776 on give the value for cell (17, 5).
        With AxMSFlexGrid4
            For i As Integer = 1 To 524
                If Trim(.TextMatrix(i, 7)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(6, 3) = .TextMatrix(i, 8)
                End If
            Next
            For i As Integer = 525 To 2775
                ' Only "GENEL TOPLAM =" rows with a numeric column 4 are added. For example, rows
                ' holding 1500 and 250.5 give a total of 1750.5.
                If Trim(.TextMatrix(i, 1)) = "GENEL TOPLAM =" And IsNumeric(.TextMatrix(i, 4)) Then tot = tot + CDbl(.TextMatrix(i, 4))
            Next

            For i As Integer = 2776 To .Rows - 1
                If Trim(.TextMatrix(i, 10)) = "Toplam=" Then
                    AxMSFlexGrid1.TextMatrix(17, 5) = .TextMatrix(i, 12)
                End If
            Next
        End With
        ' The pattern groups thousands and keeps up to two decimals, using the current culture's
        ' separators. In en-US, 1750.5 shows as "1,750.5" and 0 shows as "0".
        AxMSFlexGrid1.TextMatrix(5, 3) = tot.ToString("###,###,##0.##")

    End Sub
    ''' <summary>
    ''' Totals rows 1 to 13 of the main grid. Column 5 becomes column 3 plus column 4, or column 3
    ''' alone when column 4 is not numeric. A row whose column 3 is not numeric gets a blank column
    ''' 5, and its column 4 is left out of the totals.
    ''' </summary>
    Public Sub Hakbirimicsyhesap()
        On Error Resume Next
        Dim tot1 As Double, totms As Double, totsgo As Double
        With AxMSFlexGrid1
            For i As Byte = 1 To 13
                If IsNumeric(.TextMatrix(i, 3)) And IsNumeric(.TextMatrix(i, 4)) Then
                    .TextMatrix(i, 5) = (CDbl(.TextMatrix(i, 3)) + CDbl(.TextMatrix(i, 4))).ToString("###,###,##0.##")
                    tot1 = tot1 + CDbl(.TextMatrix(i, 3)) + CDbl(.TextMatrix(i, 4))
                    totms = totms + CDbl(.TextMatrix(i, 3))
                    totsgo = totsgo + CDbl(.TextMatrix(i, 4))
                    ' Source cells are rewritten in formatted form after their values are added.
                    ' Later reads of these cells, such as row 14 below, go through CDbl on the
                    ' formatted text.
                    .TextMatrix(i, 3) = CDbl(.TextMatrix(i, 3)).ToString("###,###,##0.##")
                    .TextMatrix(i, 4) = CDbl(.TextMatrix(i, 4)).ToString("###,###,##0.##")
                ElseIf IsNumeric(.TextMatrix(i, 3)) Then
                    .TextMatrix(i, 5) = CDbl(.TextMatrix(i, 3)).ToString("###,###,##0.##")
                    tot1 = tot1 + CDbl(.TextMatrix(i, 3))
                    totms = totms + CDbl(.TextMatrix(i, 3))
                    .TextMatrix(i, 3) = CDbl(.TextMatrix(i, 3)).ToString("###,###,##0.##")
                Else
                    .TextMatrix(i, 5) = ""
                End If
            Next i
            ' Row 14 holds the column 3 total, the column 4 total, and the grand total of both.
            .TextMatrix(14, 3) = totms.ToString("###,###,##0.##")
            .TextMatrix(14, 4) = totsgo.ToString("###,###,##0.##")
            .TextMatrix(14, 5) = tot1.ToString("###,###,##0.##")
            ' Row 19 is the sum of whichever of rows 17 and 18 in column 5 are numeric, and row 21
            ' is row 14 minus row 19. For example, 10000 with 1200 and 300 gives 1500 in row 19
            ' and 8500 in row 21. With neither numeric, row 21 is just row 14.
            If IsNumeric(.TextMatrix(17, 5)) And IsNumeric(.TextMatrix(18, 5)) Then
                .TextMatrix(17, 5) = CDbl(.TextMatrix(17, 5)).ToString("###,###,##0.##")
                .TextMatrix(18, 5) = CDbl(.TextMatrix(18, 5)).ToString("###,###,##0.##")
                .TextMatrix(19, 5) = (CDbl(.TextMatrix(17, 5)) + CDbl(.TextMatrix(18, 5))).ToString("###,###,##0.##")
                .TextMatrix(21, 5) = (CDbl(.TextMatrix(14, 5)) - CDbl(.TextMatrix(19, 5))).ToString("###,###,##0.##")
            ElseIf IsNumeric(.TextMatrix(17, 5)) Then
                .TextMatrix(17, 5) = CDbl(.TextMatrix(17, 5)).ToString("###,###,##0.##")
                .TextMatrix(19, 5) = CDbl(.TextMatrix(17, 5)).ToString("###,###,##0.##")
                .TextMatrix(21, 5) = (CDbl(.TextMatrix(14, 5)) - CDbl(.TextMatrix(19, 5))).ToString("###,###,##0.##")
            ElseIf IsNumeric(.TextMatrix(18, 5)) Then
                .TextMatrix(18, 5) = CDbl(.TextMatrix(18, 5)).ToString("###,###,##0.##")
                .TextMatrix(19, 5) = CDbl(.TextMatrix(18, 5)).ToString("###,###,##0.##")
                .TextMatrix(21, 5) = (CDbl(.TextMatrix(14, 5)) - CDbl(.TextMatrix(19, 5))).ToString("###,###,##0.##")
            Else
                .TextMatrix(19, 5) = ""
                .TextMatrix(21, 5) = CDbl(.TextMatrix(14, 5)).ToString("###,###,##0.##")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Copies fixed cells from AxMSFlexGrid2 into the same positions of the main grid. Rows 16, 17,
    ''' 22 and 23 are not copied.
    ''' </summary>
    Public Sub Hakbirimkapaksayfam()

        On Error Resume Next
        Dim i As Byte
        With AxMSFlexGrid2
            For i = 1 To 3
                AxMSFlexGrid1.TextMatrix(i, 3) = .TextMatrix(i, 3)
            Next
            For i = 4 To 15
                ' For rows 4 to 15, the one value in source column 2 is written into columns 2, 3
                ' and 4 of the target.
                AxMSFlexGrid1.TextMatrix(i, 2) = .TextMatrix(i, 2)
                AxMSFlexGrid1.TextMatrix(i, 3) = .TextMatrix(i, 2)
                AxMSFlexGrid1.TextMatrix(i, 4) = .TextMatrix(i, 2)
            Next
            For i = 18 To 21
                AxMSFlexGrid1.TextMatrix(i, 1) = .TextMatrix(i, 1)
                AxMSFlexGrid1.TextMatrix(i, 2) = .TextMatrix(i, 2)
                AxMSFlexGrid1.TextMatrix(i, 3) = .TextMatrix(i, 3)
                AxMSFlexGrid1.TextMatrix(i, 4) = .TextMatrix(i, 4)
            Next
            For i = 24 To 28
                AxMSFlexGrid1.TextMatrix(i, 1) = .TextMatrix(i, 1)
                AxMSFlexGrid1.TextMatrix(i, 2) = .TextMatrix(i, 2)
                AxMSFlexGrid1.TextMatrix(i, 3) = .TextMatrix(i, 3)
                AxMSFlexGrid1.TextMatrix(i, 4) = .TextMatrix(i, 4)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Copies fixed cells of AxMSFlexGrid4 into the same positions of the main grid. When tamam is
    ''' False, the column 4 cells of rows 3 and 11 to 18 are left untouched, while row 20's column 4
    ''' is always copied.
    ''' </summary>
    Public Sub Hakbirimmalfarksayfam(ByVal tamam As Boolean)
        On Error Resume Next
        Dim i As Byte
        With AxMSFlexGrid4
            AxMSFlexGrid1.TextMatrix(1, 2) = .TextMatrix(1, 2)
            AxMSFlexGrid1.TextMatrix(3, 2) = .TextMatrix(3, 2)
            If tamam = True Then
                AxMSFlexGrid1.TextMatrix(3, 4) = .TextMatrix(3, 4)
            End If
            i = 1
            Do While i <= 4
                ' Rows 6 and 8 are copied across columns 1 to 4.
                AxMSFlexGrid1.TextMatrix(6, i) = .TextMatrix(6, i)
                AxMSFlexGrid1.TextMatrix(8, i) = .TextMatrix(8, i)
                i += 1
            Loop
            i = 11
            Do While i <= 18
                AxMSFlexGrid1.TextMatrix(i, 2) = .TextMatrix(i, 2)
                If tamam = True Then
                    AxMSFlexGrid1.TextMatrix(i, 4) = .TextMatrix(i, 4)
                End If
                i += 1
            Loop
            AxMSFlexGrid1.TextMatrix(20, 4) = .TextMatrix(20, 4)
        End With
    End Sub
End Class
