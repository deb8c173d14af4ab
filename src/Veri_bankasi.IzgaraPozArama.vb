' Grid editing, opening the analysis form and search for the Veri_bankasi form. A key pressed on
' AxMSFlexGrid1 opens the overlay editor TextBox5 through GridEditorta and seeds it with the typed
' character. TextBox5's key handlers then move the grid cursor. The menu handlers set shared flags
' (yenipozmi, icmalmi, analizmi, tesisatmi) before showing Veribank_analiz, either for the
' selected row or for a new entry. The search handlers pass a column name to Aramakismi.
Imports System.Data.SQLite

Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    Private Sub AxMSFlexGrid1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        ' Modifier keys, Backspace, Tab and the Page, End, Home and arrow keys return here so they
        ' neither open the editor nor clear the cell.
        If e.keyCode = Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or e.keyCode = Keys.CapsLock Or e.keyCode = Keys.Tab Or (e.keyCode >= Keys.PageUp And e.keyCode <= Keys.Down) Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            ' Keys pressed while column 7 is current are ignored, so that column never opens the
            ' editor from the keyboard.
            If .Col = 7 Then Exit Sub
            ' Keeps the cell's text before the Else branch may blank it.
            giridyazim = .Text
            If e.keyCode = Keys.Enter Then
                ' Enter opens the editor over the cell without clearing it, so the existing text
                ' can be edited.
                GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
                GoTo ilerle
            Else
                ' Any other key blanks the cell first, so the typed character replaces the old
                ' content instead of appending to it.
                .TextMatrix(.Row, .Col) = ""
                GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ' Key codes 65–90 are A–Z and 48–57 are the top-row digits, so Chr gives the
                ' uppercase letter or digit itself.
                If e.keyCode > 64 And e.keyCode < 91 Or e.keyCode > 47 And e.keyCode < 58 Then
                    TextBox5.Text = Chr(e.keyCode)
                    ' Puts the caret after the seeded character so further typing continues from
                    ' there.
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad0 Then
                    ' The integer is converted to the string "0", and each numpad branch below
                    ' does the same for its digit.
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
ilerle:
        End With
    End Sub
    Private Sub AxMSFlexGrid1_MouseDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        ' Button value 2 is the right mouse button; MousePosition is in screen coordinates, which
        ' is what Show expects here.
        If e.button = 2 Then
            ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        Else
            Exit Sub
        End If
    End Sub
    Private Sub AxMSFlexGrid1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles AxMSFlexGrid1.Scroll
        ' Hides the editor on scroll so it doesn't stay over a cell that has moved away.
        TextBox5.Visible = False
    End Sub
    Private Sub TextBox5_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next
        ' While Button1 shows this caption, Delete and the Up/Down focus moves are skipped.
        If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            ' Selects the one character after the caret and removes it, the way forward delete
            ' works.
            TextBox5.Select(TextBox5.SelectionStart, 1)
            TextBox5.SelectedText = ""
        End If
        If e.KeyCode = Keys.Down Then AxMSFlexGrid1.Focus()
        If e.KeyCode = Keys.Up Then AxMSFlexGrid1.Focus()
    End Sub
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox5.KeyDown

        On Error Resume Next
        With AxMSFlexGrid1
            ikidefa = True
            Select Case e.KeyCode
                Case Keys.Escape
                    TextBox5.Visible = False
                Case Keys.Enter
                    ' Enter and Down stop at the last row; Up stops at the first non-fixed row.
                    If .Row < .Rows - 1 Then .Row += 1
                Case Keys.Down
                    If .Row < .Rows - 1 Then .Row += 1
                Case Keys.Up
                    If .Row > .FixedRows Then .Row -= 1
                Case Keys.Right
                    ' Right moves to the next column only when the caret is already at the end of
                    ' the text, and Left only when it is at the start, so arrows first move inside
                    ' the text.
                    If .Col < .Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then .Col += 1
                Case Keys.Left
                    If .Col > .FixedCols And TextBox5.SelectionStart = 0 Then .Col -= 1
            End Select
        End With
    End Sub

    Private Sub Poz_analiz_Click(sender As Object, e As EventArgs) Handles Poz_analiz.Click
        On Error Resume Next
        If ComboBox1.Text = "PROFİL KİTAPLARI" Then Exit Sub
        ' A numeric value in column 1 is taken to mean a real entry row is selected.
        If Not IsNumeric(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 1)) Then
            MsgBox("Analizi Gösterilecek Poz Seçmediniz.")
            Exit Sub
        Else
        End If
        ' All three flags false opens Veribank_analiz for an existing entry rather than a new one.
        yenipozmi = False
        icmalmi = False
        analizmi = False
        Veribank_analiz.Show()
        Veribank_analiz.BringToFront()
        With AxMSFlexGrid1
            analizrow = .Row
            ' Column 0 decides the table: an odd value such as 7 (7 Mod 2 = 1) picks the name
            ' ending in 2, an even 8 picks the plain name. Val gives 0 for non-numeric text, which
            ' counts as even.
            saytablo = Val(.TextMatrix(.Row, 0))
            If ComboBox1.Text = "İNŞAAT İŞLERİ" Then
                If saytablo Mod 2 <> 0 Then
                    veriadi = "Veribankasiinsaat2"
                Else
                    veriadi = "Veribankasiinsaat"
                End If
            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Then
                If saytablo Mod 2 <> 0 Then
                    veriadi = "Veribankasitesisat2"
                Else
                    veriadi = "Veribankasitesisat"
                End If
            ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                If saytablo Mod 2 <> 0 Then
                    veriadi = "Veribankasielektrik2"
                Else
                    veriadi = "Veribankasielektrik"
                End If
            ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                veriadi = "Veribankasitefris"
            End If
            ' The title comes from ComboBox2 when set; otherwise it is looked up by the row's
            ' column-0 value.
            If ComboBox2.Text <> "" Then
                Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & ComboBox2.Text
            Else
                If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                Dim komut As New SQLiteCommand("SELECT * FROM " & veriadiana & " WHERE Poz_Kitaplik_Sirasi=@sira", baglanti)
                ' The parameter is bound as a string, not a number.
                komut.Parameters.AddWithValue("@sira", saytablo.ToString)
                adaptor.SelectCommand = komut
                anatable.Clear()
                adaptor.Fill(anatable)
                ' If several rows match, the last one's Kitaplar sets the title; with no match the
                ' title stays unchanged.
                For Each Dr As DataRow In anatable.Rows
                    Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & Dr("Kitaplar")
                Next
                baglanti.Close()
            End If
            If ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                tesisatmi = False
                ' Construction and landscaping rows pass columns 2 to 8 in order.
                Veribank_analiz.Aktar(.TextMatrix(.Row, 2), .TextMatrix(.Row, 3), .TextMatrix(.Row, 4), .TextMatrix(.Row, 5), .TextMatrix(.Row, 6), .TextMatrix(.Row, 7), .TextMatrix(.Row, 8))
            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                tesisatmi = True
                ' Installation and electrical rows pass columns 2–5, then 7, 8, 9, and column 6
                ' last, as an eighth argument.
                Veribank_analiz.Aktar(.TextMatrix(.Row, 2), .TextMatrix(.Row, 3), .TextMatrix(.Row, 4), .TextMatrix(.Row, 5), .TextMatrix(.Row, 7), .TextMatrix(.Row, 8), .TextMatrix(.Row, 9), .TextMatrix(.Row, 6))
            End If
        End With
    End Sub

    Private Sub Poz_gir_Click(sender As Object, e As EventArgs) Handles Poz_gir.Click
        On Error Resume Next
        ' Profile books are not opened in the analysis form; the grid is reloaded in place with
        ' Kitaprofil33 instead.
        If ComboBox1.Text = "PROFİL KİTAPLARI" Then
            ProfilleriniziKaydetMenu.Enabled = True
            AxMSFlexGrid1.Clear()
            AxMSFlexGrid1.Rows = 25000
            Kitaprofil33()
            AxMSFlexGrid1.TopRow = 1
            SecilipozsilMenu.Enabled = False
            Kitabi_komple_sil.Enabled = False
            Poz_analiz.Enabled = False
            Guncelle_poz.Enabled = False
            ContextMenuStrip1.Enabled = True
            ' New String(1) {} allocates two slots, and each of these arrays restarts with two
            ' empty slots while both counters go back to -1.
            Geri_Al_Yaziveri = New String(1) {}
            Geri_Al_Rowveri = New Integer(1) {}
            Geri_Al_Colveri = New Integer(1) {}
            Al_Rowveri = New Integer(1) {}
            Al_Colveri = New Integer(1) {}
            Top_Rveri = New Integer(1) {}
            Geri_Al_Sayacveri = -1
            ileri_Sayacveri = -1
            Exit Sub
        ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
            ' If ComboBox1 matches none of these categories, tesisatmi keeps its previous value.
            tesisatmi = False
        ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
            tesisatmi = True
        End If
        ' yenipozmi = True opens the analysis form for a new entry, titled with ComboBox2's text.
        yenipozmi = True
        icmalmi = False
        analizmi = False
        Veribank_analiz.Show()
        Veribank_analiz.BringToFront()
        Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & ComboBox2.Text
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, e As Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next
        ' Line feeds and character 22, which Ctrl+V produces, are swallowed; a double quote is
        ' turned into a single quote (ChrW(39)).
        If e.KeyChar = ControlChars.Lf Then
            e.KeyChar = ControlChars.NullChar
        ElseIf e.KeyChar = ChrW(22) Then
            e.KeyChar = ControlChars.NullChar
        ElseIf e.KeyChar = """" Then
            e.KeyChar = ChrW(39)
        End If
    End Sub
    Private Sub TextBox1_KeyUp(sender As Object, e As Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        ' Delete in TextBox1 removes only the selected text.
        If e.KeyCode = Keys.Delete Then TextBox1.SelectedText = ""
    End Sub

    Private Sub Poz_ara_Click(sender As Object, e As EventArgs) Handles Poz_ara.Click
        ' Searches the Poz_No column; the number and word searches both enable the two delete
        ' menus afterwards.
        Aramakismi("Poz_No")
        SecilipozsilMenu.Enabled = True
        Kitabi_komple_sil.Enabled = True
    End Sub

    Private Sub Ara_kelime_Click(sender As Object, e As EventArgs) Handles Ara_kelime.Click
        Aramakismi("Poz_Adi")
        SecilipozsilMenu.Enabled = True
        Kitabi_komple_sil.Enabled = True
    End Sub

    Private Sub Tarifte_ara_Click(sender As Object, e As EventArgs) Handles Tarifte_ara.Click
        ' There is no description search for profile books.
        If ComboBox1.Text = "PROFİL KİTAPLARI" Then Exit Sub
        Aramakismi("Poz_Tarifi")
        SecilipozsilMenu.Enabled = True
        Kitabi_komple_sil.Enabled = True
    End Sub

    Private Sub Poza_git_Click(sender As Object, e As EventArgs) Handles Poza_git.Click
        Dim i As Byte
        ' i is the position of the first space in the trimmed text, or 0 if there is none.
        i = InStr(1, Trim(TextBox1.Text), " ", CompareMethod.Text)
        sb.Clear()
        sb.Append(Trim(TextBox1.Text))
        If i > 0 Then
            ' Removes only that first space, so "Y.16 050" becomes "Y.16050"; any later spaces
            ' stay.
            sb.Remove(i - 1, 1)
            TextBox1.Text = sb.ToString
        End If
        ' Searches the grid with the cleaned TextBox1 text, passing 1 and the one-element array
        ' {2}.
        Kelime_bul(Me, AxMSFlexGrid1, TextBox5, TextBox1, Ayricheck, 1, {2})
    End Sub

End Class
