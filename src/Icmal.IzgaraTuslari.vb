' Handles keyboard, mouse and toolbar input for the Icmal form's main flex grid (AxMSFlexGrid1)
' and its companion grid (AxMSFlexGrid4). Editing uses the floating text box TextBox5, placed over
' the current cell by GridEditorta. A double-click or key press opens that box, sets ikidefa and
' saves the cell's prior text in giridyazim. LeaveCell then writes the box back into the cell, may
' recalculate, and pushes a history entry when the text changed. Double-clicking an "Analize Git"
' cell looks up that row's item in the SQLite tables chosen by column 11 and passes it to
' Veribank_analiz, and the two grids are kept horizontally aligned five columns apart.
Imports System.Data.SQLite

Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read and reset only in TextBox5_KeyUp; while True, the next Delete key-up leaves the text
    ''' box unchanged.
    ''' </summary>
    Private silTusuBasildi As Boolean

    ''' <summary>
    ''' Forwards to the IcindekilerMenu click handler with the same sender and arguments, so the
    ''' toolbar button and the menu item behave identically.
    ''' </summary>
    Private Sub Toolyardim_Click(sender As Object, e As EventArgs) Handles Toolyardim.Click
        IcindekilerMenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Steps grid1's first visible column back through the fixed stops 69, 37 and 5, moving grid4
    ''' to 32 and 0, five columns lower. For example, LeftCol 50 goes to 37 and grid4 to 32, and
    ''' LeftCol 20 goes to 5 and 0; at 5 or less nothing changes.
    ''' </summary>
    Private Sub Toolsayfageri_Click(sender As Object, e As EventArgs) Handles Toolsayfageri.Click
        ' Errors raised by the grid control are skipped, and execution continues with the next
        ' statement.
        On Error Resume Next
        With AxMSFlexGrid1
            If .LeftCol > 37 Then
                .LeftCol = 37
                AxMSFlexGrid4.LeftCol = 32
                ' The Return keeps one click to one page; without it, 37 would also pass the next
                ' test and jump straight to 5.
                Return
            End If
            If .LeftCol > 5 Then
                .LeftCol = 5
                AxMSFlexGrid4.LeftCol = 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Mirror of the page-back handler. LeftCol 10 goes to 37 with grid4 at 32, and LeftCol 40 goes
    ''' to 69 with grid4 at 64; at 69 or more nothing changes.
    ''' </summary>
    Private Sub Toolsayfaileri_Click(sender As Object, e As EventArgs) Handles Toolsayfaileri.Click
        On Error Resume Next
        With AxMSFlexGrid1
            If .LeftCol < 37 Then
                .LeftCol = 37
                AxMSFlexGrid4.LeftCol = 32
                Return
            End If
            If .LeftCol < 69 Then
                .LeftCol = 69
                AxMSFlexGrid4.LeftCol = 64
            End If
        End With
    End Sub

    Private Sub Icmal_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        ' The wheel delta is passed on unchanged, and only grid1 is handed over.
        Ortateker.Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub


    Private Sub AxMSFlexGrid1_LeaveCell(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.LeaveCell
        On Error Resume Next
        ' While any of these four menu items is disabled, an open editor is hidden without its
        ' text being copied into the grid.
        If not Siraliiskalem.Enabled or not Siralianaliztab.Enabled or not Siralianalizlis.Enabled or not Bosanalizformat.Enabled Then
            TextBox5.Visible = False 
        Else 
            With AxMSFlexGrid1
                ' ikidefa is set only by DblClick or KeyDown when they open the editor, so leaving
                ' a cell that was never edited commits nothing. Clearing it first makes each edit
                ' commit once.
                If ikidefa Then
                    ikidefa = False
                    If TextBox5.Visible Then
                        ' LeaveCell fires before the current cell changes, so .Text still refers
                        ' to the cell being left.
                        .Text = TextBox5.Text
                        TextBox5.Visible = False 
                    End If
                    If not Icmalsayfa.Enabled or not Birfiytekicmal.Enabled Then
                        ' The recalculation runs only while Icmalsayfa or Birfiytekicmal is
                        ' disabled.
                        hesaplamalar.HesapYakMGun(AxMSFlexGrid1)
                    End If

                    ' giridyazim holds the cell text captured when editing began. If the committed
                    ' text is the same, no history entry is made.
                    If giridyazim <> .Text Then
                        ' A new entry resets ileri_Sayac to -1 and advances Geri_Al_Sayac to the
                        ' slot for this entry.
                        ileri_Sayac = -1
                        Geri_Al_Sayac += 1
                        ' All six arrays grow together by one element, so they stay the same
                        ' length and share an index. For example, with Count 10 (indices 0 to 9)
                        ' and the counter now 10, each array is resized to 0 to 10.
                        If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                            ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                            ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                            ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                            ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                            ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                            ReDim Preserve Top_R(UBound(Top_R) + 1)
                        End If
                        ' The entry stores the edited cell, the selection's far corner and the top
                        ' visible row, so the view can be put back along with the text.
                        Geri_Al_Row(Geri_Al_Sayac) = .Row
                        Geri_Al_Col(geri_al_sayac) = .Col
                        Al_Row(geri_al_sayac) = .RowSel
                        Al_Col(geri_al_sayac) = .ColSel
                        TOP_R(geri_al_sayac) = .TopRow
                        ' The text stored is the value before the edit, not the new one, and
                        ' giridyazim is emptied afterwards.
                        Geri_Al_Yazi(geri_al_sayac) = giridyazim
                        giridyazim = ""
                    End If
                End If
            End With 
        End If
    End Sub

    Private Sub AxMSFlexGrid1_DblClick(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.DblClick
        ' Returns while any of these three items is disabled. Siralianaliztab then picks between
        ' in-place editing and the link behaviour below.
        If not Siraliiskalem.Enabled Or not Siralianalizlis.Enabled Or not Bosanalizformat.Enabled Then
            Return
        End If
        With AxMSFlexGrid1
            ' While Siralianaliztab is enabled, a double-click opens the editor on the cell and
            ' keeps its current text for LeaveCell to compare.
            If Siralianaliztab.Enabled Then
                GridEditorta(Me,AxMSFlexGrid1,TextBox5)
                ikidefa = True
                giridyazim = .Text
                Return
            End If
            ' Lookup is reached only when Siralianaliztab is disabled and the clicked cell reads
            ' exactly "Analize Git".
            If .TextMatrix(.Row, .Col) = "Analize Git" Then
                Try
                    Veri_bankasi.Close()
                    If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                    ds.Clear()
                    Veribank_analiz.Show()
                    Veribank_analiz.BringToFront()
                    ' Saving is disabled on the analysis form when yilad is more than three years
                    ' behind the current year. If yilad is exactly three less, the sum equals the
                    ' year and saving stays enabled.
                    If yilad + 3 < Date.Now.Year Then
                        Veribank_analiz.Analiz_Kaydet.Enabled = False
                        Veribank_analiz.AnakaydetMenu.Enabled = False
                    End If
                    ' icmalmi is set before Aktar is called, marking that the analysis form was
                    ' opened from this grid.
                    icmalmi = True

                    ' Column 11 of the row holds the category code: "ins", "tes", "elk" or "ris".
                    ' Any other value does nothing here, but baglanti is still closed afterwards.
                    If .TextMatrix(.Row, 11) = "ins" Then
                        table.Clear()
                        ' The item number is the trimmed text of column 2. LIKE gets no added
                        ' wildcards, so it matches that number itself unless the cell holds % or
                        ' _. UNION merges both tables and drops duplicate rows.
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No LIKE @pozno" + " UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No LIKE @pozno", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(.TextMatrix(.Row, 2)))
                        adaptor.Fill(table)
                        tesisatmi = False
                        table11.Clear()
                        ' Tracks whether any matching row came back, so the own-item fallback runs
                        ' only when none did.
                        Dim sartisleniyor = False
                        For Each row As DataRow In table.Rows
                            sartisleniyor = True
                            yenipozmi = False
                            saytablo = Val(row("Poz_Kitaplik_Sirasi"))
                            ' The parity of Poz_Kitaplik_Sirasi picks the table: 3 selects
                            ' Veribankasiinsaat2 and 4 selects Veribankasiinsaat. Val gives 0 for
                            ' non-numeric text, which counts as even.
                            If saytablo Mod 2 <> 0 Then
                                veriadi = "Veribankasiinsaat2"
                            Else
                                veriadi = "Veribankasiinsaat"
                            End If
                            adaptor11.SelectCommand = New SQLiteCommand("SELECT * FROM VeriBankasiKitaplari WHERE Poz_Kitaplik_Sirasi=@sira", baglanti)
                            adaptor11.SelectCommand.Parameters.AddWithValue("@sira", saytablo.ToString)
                            ' table11 is cleared once before the loop, so with several matches its
                            ' rows accumulate, and the title below is set from the last row it
                            ' holds.
                            adaptor11.Fill(table11)
                            For Each row11 As DataRow In table11.Rows
                                Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & row11("Kitaplar").ToString
                            Next
                            ' Aktar receives the item number, name, unit, the grid row's column 6,
                            ' the description, DosyaAdlari and Poz_Kar_Yuz. It is called once for
                            ' each matched row.
                            Veribank_analiz.Aktar(New String() {row("Poz_No").ToString, row("Poz_Adi").ToString, row("Poz_Olcu_Birimi").ToString, .TextMatrix(.Row, 6), row("Poz_Tarifi").ToString, DosyaAdlari, row("Poz_Kar_Yuz").ToString})
                        Next
                        ' With no match, the row is treated as the user's own item: saytablo
                        ' becomes 1, yenipozmi becomes True, and the grid's columns 2, 3, 4 and 6
                        ' stand in for the database fields. The description is blank and "25"
                        ' fills the Poz_Kar_Yuz slot.
                        If Not sartisleniyor Then
                            saytablo = 1
                            yenipozmi = True
                            Veribank_analiz.Text = "VERİ BANKASI ANALİZ /ÖZEL POZLARINIZ"
                            veriadi = "Veribankasiinsaat2"
                            Veribank_analiz.Aktar(New String() {.TextMatrix(.Row, 2), .TextMatrix(.Row, 3), .TextMatrix(.Row, 4), .TextMatrix(.Row, 6), " ", DosyaAdlari, "25"})
                        End If

                    ' Same steps as "ins" over the tesisat tables, but tesisatmi is True and Aktar
                    ' gets an eighth element, Poz_Montaj_Fiyati, which is " " in the fallback.
                    ElseIf .TextMatrix(.Row, 11) = "tes" Then
                        table.Clear()
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitesisat WHERE Poz_No LIKE @pozno" + " UNION SELECT * FROM Veribankasitesisat2 WHERE Poz_No LIKE @pozno", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(.TextMatrix(.Row, 2)))
                        adaptor.Fill(table)
                        tesisatmi = True
                        table11.Clear()
                        Dim sartisleniyor = False
                        For Each row As DataRow In table.Rows
                            sartisleniyor = True
                            yenipozmi = False
                            saytablo = Val(row("Poz_Kitaplik_Sirasi"))
                            If saytablo Mod 2 <> 0 Then
                                veriadi = "Veribankasitesisat2"
                            Else
                                veriadi = "Veribankasitesisat"
                            End If
                            adaptor11.SelectCommand = New SQLiteCommand("SELECT * FROM VeriBankasiKitaplaritesisat WHERE Poz_Kitaplik_Sirasi=@sira", baglanti)
                            adaptor11.SelectCommand.Parameters.AddWithValue("@sira", saytablo.ToString)
                            adaptor11.Fill(table11)
                            For Each row11 As DataRow In table11.Rows
                                Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & row11("Kitaplar").ToString
                            Next
                            Veribank_analiz.Aktar(New String() {row("Poz_No").ToString, row("Poz_Adi").ToString, row("Poz_Olcu_Birimi").ToString, .TextMatrix(.Row, 6), row("Poz_Tarifi").ToString, DosyaAdlari, row("Poz_Kar_Yuz").ToString, row("Poz_Montaj_Fiyati").ToString})
                        Next
                        If Not sartisleniyor Then
                           saytablo = 1
                           yenipozmi = True
                            Veribank_analiz.Text = "VERİ BANKASI ANALİZ /ÖZEL POZLARINIZ"
                            veriadi = "Veribankasitesisat2"
                            Veribank_analiz.Aktar(New String() {.TextMatrix(.Row, 2), .TextMatrix(.Row, 3), .TextMatrix(.Row, 4), .TextMatrix(.Row, 6), " ", DosyaAdlari, "25", " "})
                        End If

                    ' Same shape as "tes" over the elektrik tables, including tesisatmi True and
                    ' the eighth Poz_Montaj_Fiyati element.
                    ElseIf .TextMatrix(.Row, 11) = "elk" Then
                        table.Clear()
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasielektrik WHERE Poz_No LIKE @pozno" + " UNION SELECT * FROM Veribankasielektrik2 WHERE Poz_No LIKE @pozno", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(.TextMatrix(.Row, 2)))
                        adaptor.Fill(table)
                        tesisatmi = True
                        table11.Clear()
                        Dim sartisleniyor = False
                        For Each row As DataRow In table.Rows
                            sartisleniyor = True
                            yenipozmi = False
                            saytablo = Val(row("Poz_Kitaplik_Sirasi"))
                            If saytablo Mod 2 <> 0 Then
                                veriadi = "Veribankasielektrik2"
                            Else
                                veriadi = "Veribankasielektrik"
                            End If
                            adaptor11.SelectCommand = New SQLiteCommand("SELECT * FROM VeribankasiKitaplarielektrik WHERE Poz_Kitaplik_Sirasi=@sira", baglanti)
                            adaptor11.SelectCommand.Parameters.AddWithValue("@sira", saytablo.ToString)
                            adaptor11.Fill(table11)
                            For Each row11 As DataRow In table11.Rows
                                Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & row11("Kitaplar").ToString
                            Next
                            Veribank_analiz.Aktar(New String() {row("Poz_No").ToString, row("Poz_Adi").ToString, row("Poz_Olcu_Birimi").ToString, .TextMatrix(.Row, 6), row("Poz_Tarifi").ToString, DosyaAdlari, row("Poz_Kar_Yuz").ToString, row("Poz_Montaj_Fiyati").ToString})
                        Next
                        If Not sartisleniyor Then
                           saytablo = 1
                           yenipozmi = True
                            Veribank_analiz.Text = "VERİ BANKASI ANALİZ /ÖZEL POZLARINIZ"
                            veriadi = "Veribankasielektrik2"
                            Veribank_analiz.Aktar(New String() {.TextMatrix(.Row, 2), .TextMatrix(.Row, 3), .TextMatrix(.Row, 4), .TextMatrix(.Row, 6), " ", DosyaAdlari, "25", " "})
                        End If

                    ' Unlike the other categories, this one queries a single table with no UNION,
                    ' and veriadi is Veribankasitefris whatever the parity. Aktar gets seven
                    ' elements, with tesisatmi False.
                    ElseIf .TextMatrix(.Row, 11) = "ris" Then
                        table.Clear()
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitefris WHERE Poz_No LIKE @pozno", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(.TextMatrix(.Row, 2)))
                        adaptor.Fill(table)
                        tesisatmi = False
                        table11.Clear()
                        Dim sartisleniyor = False
                        For Each row As DataRow In table.Rows
                            sartisleniyor = True
                            yenipozmi = False
                            saytablo = Val(row("Poz_Kitaplik_Sirasi"))
                            veriadi = "Veribankasitefris"
                            adaptor11.SelectCommand = New SQLiteCommand("SELECT * FROM VeribankasiKitaplaritefris WHERE Poz_Kitaplik_Sirasi=@sira", baglanti)
                            adaptor11.SelectCommand.Parameters.AddWithValue("@sira", saytablo.ToString)
                            adaptor11.Fill(table11)
                            For Each row11 As DataRow In table11.Rows
                                Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & row11("Kitaplar").ToString
                            Next
                            Veribank_analiz.Aktar(New String() {row("Poz_No").ToString, row("Poz_Adi").ToString, row("Poz_Olcu_Birimi").ToString, .TextMatrix(.Row, 6), row("Poz_Tarifi").ToString, DosyaAdlari, row("Poz_Kar_Yuz").ToString})
                        Next
                        If Not sartisleniyor Then
                            saytablo = 1
                            yenipozmi = True
                            Veribank_analiz.Text = "VERİ BANKASI ANALİZ /ÖZEL POZLARINIZ"
                            veriadi = "Veribankasitefris"
                            Veribank_analiz.Aktar(New String() {.TextMatrix(.Row, 2), .TextMatrix(.Row, 3), .TextMatrix(.Row, 4), .TextMatrix(.Row, 6), " ", DosyaAdlari, "25"})
                        End If
                    End If
                Catch ex As Exception
                    ' Any failure in the lookup is shown as a message box. The connection is
                    ' closed after the Try block whether or not it succeeded.
                    MessageBox.Show(ex.Message)
                End Try
                baglanti.Close()
            End If
        End With
    End Sub

    Private Sub AxMSFlexGrid1_KeyDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        On Error Resume Next
        ' Escape hides the calendar even while editing is blocked by the guard below.
        If (e.keyCode = Keys.Escape) Then MonthCalendar1.Visible = False 
        If not Siraliiskalem.Enabled or Not Siralianalizlis.Enabled Or Not Siralianaliztab.Enabled Or not Bosanalizformat.Enabled Then
            Return
        End If
        ' Each Ctrl key-down flips artimiki, so two presses restore its value.
        If ( e.keyCode = Keys.ControlKey ) Then
            If (artimiki) Then
                artimiki = False
            Else
                artimiki = True
            End If
        End If
        ' Ctrl, Backspace, Shift, Caps Lock, Tab, Escape, Page Up/Down, End, Home and the arrow keys open no editor. Ctrl
        ' also toggles artimiki first.
        If e.keyCode = Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or e.keyCode = Keys.Capital Or e.keyCode = Keys.Tab Or e.keyCode = Keys.Escape Or (e.keyCode >= Keys.PageUp And e.keyCode <= Keys.Down) Then
            Return 
        End If


        With AxMSFlexGrid1
            ' The cell's text is saved before anything changes, so LeaveCell can tell whether the
            ' edit altered it.
            giridyazim = .Text
            ' Enter opens the editor over the cell and keeps its text. Any other key first blanks
            ' the cell, and the editor is then seeded with that key.
            If e.keyCode = Keys.Enter Then
                GridEditorta(Me,AxMSFlexGrid1,TextBox5)
                ikidefa = True
            Else
                .TextMatrix(.Row, .Col) = ""
                GridEditorta(Me,AxMSFlexGrid1,TextBox5)
                ' Key codes 65 to 90 are A to Z and 48 to 57 are the digit row. Chr of the key
                ' code gives the upper-case letter whether or not Shift is held.
                If (e.keyCode > 64 And e.keyCode < 91) Or (e.keyCode > 47 And e.keyCode < 58) Then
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
                ' ikidefa is set even for a key matched by none of the branches; the cell is
                ' already blank and the editor keeps whatever GridEditorta put in it, which
                ' LeaveCell then commits.
                ikidefa = True
            End If
        End With
    End Sub

    Private Sub AxMSFlexGrid1_ClickEvent(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.ClickEvent
        On Error Resume Next
        ' A plain click on the grid dismisses the calendar.
        MonthCalendar1.Visible= False
    End Sub

    Private Sub AxMSFlexGrid1_MouseDownEvent(sender As Object, e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        ' Button value 2 is the right mouse button, and the menu opens at the cursor's screen
        ' position.
        If e.button = 2 Then
            ContextMenuStrip1.Show(Control.MousePosition.X, Control.MousePosition.Y)
        End If
    End Sub

    Private Sub AxMSFlexGrid1_Scroll(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.Scroll
        On Error Resume Next
        MonthCalendar1.Visible=False
        ' Scrolling hides the editor and the calendar without committing, so text typed in the box
        ' is not written to the cell.
        TextBox5.Visible = False 

        If not Insaatisprog.Enabled  Or not Tesisatisprog.Enabled Or not Elektrikisprog.Enabled Or not Tefrisisprog.Enabled Then
            ' While any of the four isprog items is disabled, grid4 tracks grid1 five columns
            ' lower: grid1 at column 40 puts grid4 at 35.
            AxMSFlexGrid4.LeftCol = AxMSFlexGrid1.LeftCol - 5
        End If
    End Sub

    Private Sub AxMSFlexGrid4_Scroll(sender As Object, e As EventArgs) Handles AxMSFlexGrid4.Scroll
        On Error Resume Next
        MonthCalendar1.Visible=False
        TextBox5.Visible = False

        If not Insaatisprog.Enabled  Or not Tesisatisprog.Enabled Or not Elektrikisprog.Enabled Or not Tefrisisprog.Enabled Then
            ' The reverse mapping adds five columns, keeping the same offset as the handler above
            ' and the page buttons.
            AxMSFlexGrid1.LeftCol = AxMSFlexGrid4.LeftCol + 5
        End If
    End Sub


    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        On Error Resume Next
        ' Replacing every typed character with NullChar means no keystroke reaches TextBox1
        ' through KeyPress.
        e.KeyChar = ControlChars.NullChar
    End Sub

    Private Sub TextBox5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox5.KeyPress
        On Error Resume Next
        ' ControlChars.Lf (Ctrl+Enter) and ChrW(22) (the Ctrl+V control character) are swallowed. A
        ' double quote is stored as a single quote.
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = ChrW(22) Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = ChrW(39)
    End Sub

    Private Sub TextBox5_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next
        ' The Sil menu's Delete shortcut keeps the key from the text box, so the character is
        ' removed here. While that item is disabled, the text box gets KeyDown and deletes itself.
        If e.KeyCode = Keys.Delete And Not silTusuBasildi Then
            ' Selects the one character after the caret and clears it, a forward delete. At the
            ' end of the text nothing is selected, so nothing is removed.
            TextBox5.Select(TextBox5.SelectionStart, 1)
            TextBox5.SelectedText = ""
        End If
        ' The flag is cleared after every key-up, so it affects only the key-up that follows it
        ' being set.
        silTusuBasildi = False
        ' Up and Down return focus to grid1, leaving the editor for the grid's own handlers to
        ' commit or hide.
        If e.KeyCode = Keys.Down Then
            AxMSFlexGrid1.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            AxMSFlexGrid1.Focus()
        End If
    End Sub
End Class
