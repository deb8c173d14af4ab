' Handles in-place editing for the flex grid. Which view is active is marked by its menu item
' being disabled, and each handler branches on that. A double-click or a key press in an editable
' cell saves the cell's old text in giridyazim, opens TextBox5 or ComboBox6 over the cell and sets
' ikidefa. When the grid then leaves the cell, LeaveCell copies the editor text into the cell,
' runs that view's recalculation and, if the text changed, pushes an undo entry onto the six
' parallel Geri_Al/Al/Top_R arrays. In the pursantaj, comparison, lump-sum and offer views the
' handlers return early, so the grid is not editable there.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Data
Imports System
Imports System.Data.SQLite

Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by TextBox5_KeyDown when Delete reaches the text box, read by TextBox5_KeyUp, and reset
    ''' after every key release.
    ''' </summary>
    Private silTusuBasildi As Boolean

    ''' <summary>
    ''' Commits the open editor into the cell being left. It only acts when ikidefa shows that an
    ''' editor was opened by the double-click or key handlers.
    ''' </summary>
    Private Sub AxMSFlexGrid1_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.LeaveCell
        On Error Resume Next
        If Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then
            Exit Sub
        End If


        ' The flag is cleared before the cell is written or .Row is changed below, so a LeaveCell
        ' raised by those changes finds it False and does not commit a second time.
        If ikidefa = True Then
            ikidefa = False
            With Me.AxMSFlexGrid1
                Dim msj As Integer
                ' In the Mahal3 view, row 1 is edited through a picture. The plain text goes into
                ' row 0 of the same column, and row 1 shows that text drawn as an image.
                If Mahal3.Enabled = False And .Row = 1 Then
                    If TextBox5.Visible = True Then
                        If Trim(.Text) = Trim(TextBox5.Text) Then

                        Else
                            .Row = 0
                            .Text = TextBox5.Text
                            TextBox5.Visible = False
                            ' The text is drawn black-on-white into a bitmap the size of the
                            ' editor, 5 pixels in from the left.
                            Dim bfill As New Bitmap(TextBox5.Width, TextBox5.Height)
                            Dim gfill As Graphics = Graphics.FromImage(bfill)
                            gfill.Clear(Color.White)
                            Dim mybrush As New SolidBrush(TextBox5.ForeColor)
                            Dim myfont As New Font(TextBox5.Font.Name, TextBox5.Font.Size)
                            gfill.DrawString(TextBox5.Text, myfont, mybrush, 5, 0)
                            myfont.Dispose()
                            mybrush.Dispose()
                            gfill.Dispose()
                            ' Rotating by 270 degrees turns the horizontal text so it reads
                            ' upward. This lets a long label fit a narrow column.
                            bfill.RotateFlip(RotateFlipType.Rotate270FlipNone)
                            .Row = 1
                            .CellPicture = Nothing
                            .CellPicture = bfill
                            .CellPictureAlignment = 1
                        End If

                        TextBox5.Visible = False
                    End If
                ElseIf Mahal1.Enabled = False Then
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                        ' The column pair passed differs per view: {2,3} here, {3,4} for Mahal2
                        ' and {2,2} for Tarifler.
                        Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})
                    End If
                ElseIf Mahal2.Enabled = False Then
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                        Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})
                    End If
                ElseIf Tarifler.Enabled = False Then
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        TextBox5.Visible = False
                        Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
                    End If
                ElseIf Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text

                        ' The row height is only recalculated when column 1 of the row has text.
                        ' It is based on the wrapped line count of column 3, measured in TextBox2
                        ' sized to that column's pixel width.
                        If Trim(.TextMatrix(.Row, 1)) = "" Then
                        Else
                            .RowHeight(.Row) = 500
                            TextBox2.Width = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColWidth(3), True)
                            TextBox2.Text = .TextMatrix(.Row, 3)
                            TextBox2.SelectionStart = Len(TextBox2.Text)
                            msj = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart)
                            If msj > 0 Then
                                ' GetLineFromCharIndex at the end of the text gives the zero-based
                                ' index of the last wrapped line. For example, three wrapped lines
                                ' give msj = 2, so the height is 3 × Font.Height × 17; with a font
                                ' height of 16 that is 816. A single line keeps the base height of
                                ' 500.
                                .RowHeight(.Row) = (msj + 1) * .Font.Height * 17
                            End If
                        End If
                        ' Only edits right of column 3 trigger the row recalculation (columns 4,
                        ' 8, 9, 10) and the total.
                        If .Col > 3 Then
                            Yerhesap(AxMSFlexGrid1, 4, 8, 9, 10)
                            Metraj_topla(AxMSFlexGrid1)
                        End If
                        TextBox5.Visible = False

                    End If
                ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                    If TextBox5.Visible = True Then
                        ' Column 6 in the summary views accepts only numbers. Non-numeric input is
                        ' blanked before it is written and before Keshesap recalculates.
                        If .Col = 6 And Not IsNumeric(TextBox5.Text) Then
                            TextBox5.Text = ""

                        End If
                        .Text = TextBox5.Text
                        Keshesap(AxMSFlexGrid1, False)
                        TextBox5.Visible = False
                    End If
                    ' When the combo editor is open, the committed value comes from gotbedelsec
                    ' rather than from the combo text itself.
                    If ComboBox6.Visible = True Then
                        .Text = gotbedelsec
                        ComboBox6.Visible = False
                    End If
                ElseIf GeneleOranlaBulMenu.Enabled = False Then
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        Hesapihal(AxMSFlexGrid1)
                        TextBox5.Visible = False
                    End If
                ElseIf IslereOranlaBulMenu.Enabled = False Then
                    If TextBox5.Visible = True Then

                        .Text = TextBox5.Text
                        Hesapihalbrans(AxMSFlexGrid1)
                        TextBox5.Visible = False
                    End If
                ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                    ' The entered rate is applied to column 5 of the whole run of rows around the
                    ' current row whose column 2 is non-blank. The first loop scans downward until
                    ' a blank or the last row.
                    If TextBox5.Visible = True Then
                        Dim r As Integer
                        For r = AxMSFlexGrid1.Row To AxMSFlexGrid1.Rows - 1
                            If Trim(AxMSFlexGrid1.TextMatrix(r, 2)) = "" Then
                                Exit For
                            End If

                            AxMSFlexGrid1.TextMatrix(r, 5) = TextBox5.Text
                        Next
                        ' The second loop scans upward, stopping at a blank or at row 1, so row 0
                        ' is never written. For example, if rows 4–7 are filled and the current
                        ' row is 5, rows 5, 6, 7 and then 5, 4 get the value, and Hesapihalisgrub
                        ' recalculates afterwards.
                        For r = AxMSFlexGrid1.Row To 1 Step -1
                            If Trim(AxMSFlexGrid1.TextMatrix(r, 2)) = "" Then
                                Exit For
                            End If
                            AxMSFlexGrid1.TextMatrix(r, 5) = TextBox5.Text
                        Next
                        Hesapihalisgrub(AxMSFlexGrid1)
                        TextBox5.Visible = False
                    End If
                End If

                ' An undo step is only recorded when the committed text differs from the text
                ' saved when editing began. Setting ileri_Sayac to -1 discards any redo steps.
                If giridyazim <> .Text Then
                    ileri_Sayac = -1
                    Geri_Al_Sayac = Geri_Al_Sayac + 1
                    ' All six arrays grow by one slot together, so one index always describes a
                    ' single undo step. The step holds the cell, the selection corner, the top
                    ' visible row and the old text.
                    If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                        ReDim Preserve Geri_Al_Yazi(0 To UBound(Geri_Al_Yazi) + 1)
                        ReDim Preserve Geri_Al_Row(0 To UBound(Geri_Al_Row) + 1)
                        ReDim Preserve Geri_Al_Col(0 To UBound(Geri_Al_Col) + 1)
                        ReDim Preserve Al_Row(0 To UBound(Al_Row) + 1)
                        ReDim Preserve Al_Col(0 To UBound(Al_Col) + 1)
                        ReDim Preserve Top_R(0 To UBound(Top_R) + 1)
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
    ''' Opens an editor on a double-clicked cell when the active view allows editing that column.
    ''' </summary>
    Private Sub AxMSFlexGrid1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.DblClick
        On Error Resume Next
        If Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then
            Exit Sub
        End If
        With Me.AxMSFlexGrid1

            ' In the Mahal3 view, only the picture row 1 opens an editor on a double-click.
            If Mahal3.Enabled = False And .Row > 1 Then
                Exit Sub
            End If
            ' VB's And binds tighter than Or, so each term pairs one view with its editable
            ' columns: the metraj views below column 9; the summaries columns 5–6; Mahal1 below
            ' column 4; Mahal2 column 4; Tarifler column 2; the three ratio views columns 5, 5–7
            ' and 5.
            If (Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False) And .Col < 9 Or (Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False) And (.Col = 5 Or .Col = 6) Or Mahal1.Enabled = False And .Col < 4 Or Mahal2.Enabled = False And .Col = 4 Or Tarifler.Enabled = False And .Col = 2 Or GeneleOranlaBulMenu.Enabled = False And .Col = 5 Or IslereOranlaBulMenu.Enabled = False And .Col > 4 And .Col < 8 Or GrubuOraniylaBulMenu.Enabled = False And .Col = 5 Then

                Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
            ElseIf Metrajicmali.Enabled = False And .Col = 8 And Trim(.TextMatrix(.Row, 2)) <> "" Then
                giridyazim = .Text
                If Mukayeseli.Visible = False Then
                    Fonksiyonlar.GridEditortacombo(Me, AxMSFlexGrid1, ComboBox6)
                    ikidefa = True
                    Exit Sub
                End If
                If Mukayeseli.Visible = True And usulsec.Contains(Trim(.TextMatrix(.Row, 2))) = False Then
                    Fonksiyonlar.GridEditortacombo(Me, AxMSFlexGrid1, ComboBox6)
                    ikidefa = True
                    Exit Sub
                End If

            ElseIf Mahal3.Enabled = False And .Row = 1 Then
                giridyazim = .Text
                Fonksiyonlar.GridEditortamah3(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
                Exit Sub

            End If
            ' The combo and Mahal3 paths record the pre-edit text before their editors open and
            ' exit; the other paths record it here.
            giridyazim = .Text
        End With
    End Sub

    ''' <summary>
    ''' Turns a key press on an editable cell into editing. Return opens the editor on the existing
    ''' text. A printable key replaces the cell content.
    ''' </summary>
    Private Sub AxMSFlexGrid1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        On Error Resume Next
        If Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then
            Exit Sub
        End If
        ' Each Control press flips artimiki. The handler then returns in both branches, because
        ' ControlKey is also caught by the next test.
        If e.keyCode = Windows.Forms.Keys.ControlKey Then
            If artimiki = True Then
                artimiki = False
                Exit Sub
            Else
                artimiki = True
            End If
        End If
        ' Modifier keys and Backspace do nothing on the grid.
        If e.keyCode = Windows.Forms.Keys.ControlKey Or e.keyCode = Windows.Forms.Keys.Back Or e.keyCode = Windows.Forms.Keys.ShiftKey Or e.keyCode = Windows.Forms.Keys.Capital Then
            Exit Sub
        ElseIf e.keyCode = Windows.Forms.Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox6.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Exit Sub
        End If
        With Me.AxMSFlexGrid1
            ' These are the same editable view/column pairs as in the double-click handler, plus
            ' the Mahal3 picture row 1. The old text is saved before anything is changed so the
            ' commit can detect an edit.
            If (Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False) And .Col < 9 Or (Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False) And (.Col = 5 Or .Col = 6) Or Mahal1.Enabled = False And .Col < 4 Or Mahal2.Enabled = False And .Col = 4 Or Tarifler.Enabled = False And .Col = 2 Or Mahal3.Enabled = False And .Row = 1 Or GeneleOranlaBulMenu.Enabled = False And .Col = 5 Or IslereOranlaBulMenu.Enabled = False And .Col > 4 And .Col < 8 Or GrubuOraniylaBulMenu.Enabled = False And .Col = 5 Then
                giridyazim = .Text

                If e.keyCode = Windows.Forms.Keys.Return Then
                    If Mahal3.Enabled = False Then
                        If .Row = 1 Then
                            Fonksiyonlar.GridEditortamah3(Me, AxMSFlexGrid1, TextBox5)
                        End If
                    Else
                        Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                    End If
                    ikidefa = True
                    Exit Sub

                End If
                ' The Page, End, Home and arrow keys, Tab, Delete and function keys leave the cell as
                ' it is. Any other key replaces the cell content: the cell is cleared and the editor
                ' starts with the typed character.
                If (e.keyCode >= Windows.Forms.Keys.PageUp And e.keyCode <= Windows.Forms.Keys.Down) Or e.keyCode = Windows.Forms.Keys.Tab Or e.keyCode = Windows.Forms.Keys.Delete Or e.keyCode >= Windows.Forms.Keys.F1 And e.keyCode <= Windows.Forms.Keys.F24 Then
                    Exit Sub
                End If
                ' The cell is blanked before the editor opens, so typing replaces the content. The
                ' old text is still held in giridyazim for undo.
                .TextMatrix(.Row, .Col) = ""
                If Mahal3.Enabled = False Then
                    Fonksiyonlar.GridEditortamah3(Me, AxMSFlexGrid1, TextBox5)
                Else
                    Fonksiyonlar.GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                End If
                ' Key codes 65–90 are A–Z and 48–57 are 0–9, so Chr gives the upper-case letter or
                ' digit. The caret is put after it so typing continues. Keys not matched here open
                ' an empty editor.
                If e.keyCode > 64 And e.keyCode < 91 Or e.keyCode > 47 And e.keyCode < 58 Then
                    TextBox5.Text = Chr(e.keyCode)
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad0 Then
                    TextBox5.Text = 0
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad1 Then
                    TextBox5.Text = 1
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad2 Then
                    TextBox5.Text = 2
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad3 Then
                    TextBox5.Text = 3
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad4 Then
                    TextBox5.Text = 4
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad5 Then
                    TextBox5.Text = 5
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad6 Then
                    TextBox5.Text = 6
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad7 Then
                    TextBox5.Text = 7
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad8 Then
                    TextBox5.Text = 8
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.NumPad9 Then
                    TextBox5.Text = 9
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.Oem1 Then
                    TextBox5.Text = "Ş"
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.Oem2 Then
                    TextBox5.Text = "Ö"
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.Oem4 Then
                    TextBox5.Text = "Ğ"
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.Oem5 Then
                    TextBox5.Text = "Ç"
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.Oem6 Then
                    TextBox5.Text = "Ü"
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Windows.Forms.Keys.Oem7 Then
                    TextBox5.Text = "İ"
                    TextBox5.SelectionStart = Len(TextBox5.Text)

                End If
                ikidefa = True

            End If
            ' ikiden fazla satır varsa hepsine yazı yazılacak.

            If Mahal3.Enabled = False And .Row > 1 And (e.keyCode > 64 And e.keyCode < 91 Or e.keyCode > 47 And e.keyCode < 58) Then
                Dim selcols As Byte
                Dim selcole As Byte
                selcols = .Col
                selcole = .ColSel
                ' The loops run from the current cell to the selection end with a positive step. A
                ' selection made upward or leftward, where RowSel or ColSel is below Row or Col,
                ' therefore writes nothing.
                For i As Byte = selcols To selcole
                    Dim selrows As Integer
                    Dim selrowe As Integer
                    selrows = .Row
                    selrowe = .RowSel
                    For j As Integer = selrows To selrowe

                        .TextMatrix(j, i) = Chr(e.keyCode)
                    Next
                Next
            End If

        End With
    End Sub

    ''' <summary>
    ''' Button value 2 is the right mouse button. The menu opens at the screen mouse position.
    ''' </summary>
    Private Sub AxMSFlexGrid1_MouseDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next

        If e.button = 2 Then
            ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        End If

    End Sub

    ''' <summary>
    ''' The editors float over cell positions, so they are hidden on scroll rather than left over
    ''' different cells. TextBox5 is hidden without its text being committed.
    ''' </summary>
    Private Sub AxMSFlexGrid1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.Scroll
        On Error Resume Next
        ComboBox1.Visible = False
        ComboBox2.Visible = False
        ComboBox3.Visible = False
        ComboBox4.Visible = False
        ComboBox5.Visible = False
        ComboBox6.Visible = False
        TextBox5.Visible = False
        Kaydet_birfiy.Visible = False
        Kaydet_prf.Visible = False
    End Sub

    ''' <summary>
    ''' Every typed character is dropped, so textBox1 cannot be typed into. Dugme_Kullan sets its
    ''' text directly.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textBox1.KeyPress
        On Error Resume Next
        e.KeyChar = ControlChars.NullChar
    End Sub

    ''' <summary>
    ''' Line feeds and character 22 are dropped, and double quotes become apostrophes. The cell text
    ''' therefore never contains a double quote typed here.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ControlChars.NullChar          'ALt-Gr ile satýrda yazmaya engel olmak için 
        If e.KeyChar = Chr(22) Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = Chr(39)
    End Sub


    Private Sub TextBox5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next
        If e.KeyCode = Windows.Forms.Keys.Delete And Not silTusuBasildi Then
            ' The Sil menu's Delete shortcut keeps the key from the text box, so the character after
            ' the caret is removed here. While that item is disabled, the text box gets KeyDown and
            ' deletes it itself.
            TextBox5.Select(TextBox5.SelectionStart, 1)
            TextBox5.SelectedText = ""
        End If
        ' The flag is reset on every key release, so each Delete press is judged on its own
        ' KeyDown.
        silTusuBasildi = False
        ' Up and Down have already moved the grid row in KeyDown. Here focus returns to the grid.
        If e.KeyCode = Windows.Forms.Keys.Down Then AxMSFlexGrid1.Focus()
        If e.KeyCode = Windows.Forms.Keys.Up Then AxMSFlexGrid1.Focus()

    End Sub
    ''' <summary>
    ''' Applies the same character filter as TextBox5 to Degistext.
    ''' </summary>
    Private Sub Degistext_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Degistext.KeyPress
        On Error Resume Next
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ControlChars.NullChar          'ALt-Gr ile satýrda yazmaya engel olmak için 
        If e.KeyChar = Chr(22) Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = Chr(39)
    End Sub
    ''' <summary>
    ''' Turns navigation keys in the editor into grid cell moves. Each move raises the grid's
    ''' LeaveCell, which commits the editor text.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        On Error Resume Next
        With Me.AxMSFlexGrid1
            ' ikidefa is set on every key, so whichever move follows will be committed by
            ' LeaveCell.
            ikidefa = True
            Select Case e.KeyCode

                ' Escape hides the editor. LeaveCell commits only while TextBox5 is visible, so
                ' the typed text is discarded.
                Case Keys.Escape
                    TextBox5.Visible = False
                Case Keys.Delete
                    silTusuBasildi = True
                ' In the Mahal3 view, Enter moves right along the row and only moves down from the
                ' last column. In other views it moves down. The row never goes past the last row.
                Case Windows.Forms.Keys.Enter
                    If Mahal3.Enabled = False Then
                        If .Col < .Cols - 1 Then
                            .Col = .Col + 1
                            Exit Sub
                        End If
                    End If

                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Windows.Forms.Keys.Down
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Windows.Forms.Keys.Up
                    If .Row > .FixedRows Then .Row = .Row - 1
                Case Windows.Forms.Keys.Right
                    ' Right and Left leave the cell only when the caret is at the end or the start
                    ' of the text. Otherwise they move the caret within the editor. Left and Up
                    ' never move into fixed rows or columns.
                    If .Col < .Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then
                        .Col = .Col + 1
                    End If
                Case Windows.Forms.Keys.Left
                    If .Col > .FixedCols And TextBox5.SelectionStart = 0 Then .Col = .Col - 1
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Returns the form to a state with no active view. It hides the grid and every floating
    ''' editor, and re-enables the view menu items that the handlers above read as mode flags.
    ''' </summary>
    Public Sub Dugme_Kullan()
        DuzenMenu.Enabled = True
        AraclarMenu.Enabled = True
        GorunumMenu.Enabled = True
        KaydetMenu.Enabled = True
        OnizlemeMenu.Enabled = True
        YazdirMenu.Enabled = True
        BulMenu.Enabled = True
        ToolStrip1.Enabled = True
        TextBox2.Visible = False
        TextBox5.Visible = False
        ComboBox1.Visible = False
        ComboBox2.Visible = False
        ComboBox3.Visible = False
        ComboBox4.Visible = False
        ComboBox5.Visible = False
        ComboBox6.Visible = False
        Kaydet_birfiy.Visible = False
        Kaydet_prf.Visible = False
        ContextMenuStrip1.Visible = False
        AxMSFlexGrid1.Visible = False

        ' Because a disabled item marks the active view, enabling these items means none of the
        ' editing branches above match until a view disables its item again.
        Metraj.Enabled = True
        Pursantaj.Enabled = True
        Mahal1.Enabled = True
        Metrajform.Enabled = True
        Metrajicmali.Enabled = True
        Goturubedelicmal.Enabled = True
        Teklificmal.Enabled = True
        Metrajicmalbir.Enabled = True
        Mahal2.Enabled = True
        Tarifler.Enabled = True
        Mahal3.Enabled = True
        Mukayeseli.Enabled = True
        Birimfiyatmukayeseli.Enabled = True

        Metraj.BackColor = Color.White
        Ekmetraj1.BackColor = Color.White
        Metrajform.BackColor = Color.White
        Goturubedelicmal.BackColor = Color.White
        Teklificmal.BackColor = Color.White
        Metrajicmali.BackColor = Color.White
        Pursantaj.BackColor = Color.White
        Mahal1.BackColor = Color.White
        Mahal2.BackColor = Color.White
        Mahal3.BackColor = Color.White
        Metrajicmalbir.BackColor = Color.White
        Tarifler.BackColor = Color.White
        Mukayeseli.BackColor = Color.White
        Birimfiyatmukayeseli.BackColor = Color.White
        Ekmetraj1.Enabled = True
        GeneleOranlaBulMenu.Enabled = True
        IslereOranlaBulMenu.Enabled = True
        GrubuOraniylaBulMenu.Enabled = True
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True
        Toolsayfageri.Enabled = True
        Toolsayfaileri.Enabled = True
        Verial.Enabled = False
        WordBelgesineDonMenu.Enabled = True
        AxMSFlexGrid1.MergeCells = 0
        textBox1.Clear()
        textBox1.Text = asisinadi
    End Sub

    ''' <summary>
    ''' Writes the item chosen in ComboBox3 into columns 2 and 3 of row pozyolu. Before changing
    ''' them, it records the old contents of both columns as one undo step.
    ''' </summary>
    Private Sub Kaydet_birfiy_Click(sender As Object, e As EventArgs) Handles Kaydet_birfiy.Click
        On Error Resume Next
        If ComboBox3.Text = "" Then
            Exit Sub
        End If
        Dim msj As Integer
        Dim bos As Integer
        ' bos is the 1-based position of " - " in the item, or 0 if it is absent. The text before
        ' it is the code and the text after it is the description.
        bos = InStr(1, ComboBox3.Text, " - ", CompareMethod.Text)
        With Me.AxMSFlexGrid1
            ileri_Sayac = -1
            Geri_Al_Sayac = Geri_Al_Sayac + 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(0 To UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(0 To UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(0 To UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(0 To UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(0 To UBound(Al_Col) + 1)
                ReDim Preserve Top_R(0 To UBound(Top_R) + 1)
            End If
            ' Columns 2–3 of the row are selected so that .Clip returns both old values together
            ' for the undo entry. The same row and column bounds are stored as the undo position.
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

            ' A code of more than nine characters gets a space inserted after its eighth
            ' character. For example, "12345678ABC - Pipe" gives bos = 12 and the code
            ' "12345678ABC", which becomes "12345678 ABC".
            If bos > 9 Then
                sb.Clear()
                sb.Append((Trim(Mid(ComboBox3.Text, 1, bos))))
                sb.Insert(8, " ", 1)
                .TextMatrix(pozyolu, 2) = sb.ToString
            Else
                .TextMatrix(pozyolu, 2) = Trim(Mid(ComboBox3.Text, 1, bos))
            End If

            ' The description starts three characters after bos, skipping " - ". Without the
            ' separator, bos = 0, so column 2 is left blank and column 3 gets the text from its
            ' third character on.
            .TextMatrix(pozyolu, 3) = Trim(Mid(ComboBox3.Text, bos + 3))
            .RowHeight(pozyolu) = 500
            ' The row height is recalculated the same way as after a metraj edit: a base of 500,
            ' raised when the description wraps in TextBox2 at column 3's width.
            TextBox2.Width = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColWidth(3), True)
            TextBox2.Text = .TextMatrix(pozyolu, 3)
            TextBox2.SelectionStart = Len(TextBox2.Text)
            msj = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart)
            If msj > 0 Then
                .RowHeight(pozyolu) = (msj + 1) * .Font.Height * 17
            End If
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            Kaydet_birfiy.Visible = False
        End With

    End Sub

End Class
