' Manages cell editing and the pick lists of the form's grid. The branch list (ComboBox1) fills
' the book list (ComboBox2), and a parallel list of book order numbers lines up with it. The book
' list then either saves a default book or fills the item list (ComboBox3); the profile lists
' (ComboBox4/ComboBox5) work the same way. A double-click on the grid opens an editor over the
' cell according to which menu item is currently disabled (the active mode), sets ikidefa and
' captures the old text in giridyazim. LeaveCell then writes the edit back, recalculates for that
' mode and, if the text changed, records an undo entry.
Imports System.Data.SQLite
Imports System.Linq
Imports System.Drawing.Printing
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Escape hides every pick-list combo and its companion button together, so no editor overlay
    ''' stays on screen over the grid.
    ''' </summary>
    Private Sub ComboBox10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox10.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox10.Visible = False : Kaydet_birfiy1.Visible = False : ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : ComboBox4.Visible = False : ComboBox5.Visible = False : ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False : Kaydetyukbos.Visible = False : Rayicyuk.Visible = False : Pozyuk.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Same Escape behaviour as the ComboBox10 handler, hiding the same set of controls.
    ''' </summary>
    Private Sub ComboBox11_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            ComboBox10.Visible = False : Kaydet_birfiy1.Visible = False : ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : ComboBox4.Visible = False : ComboBox5.Visible = False : ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False : Kaydetyukbos.Visible = False : Rayicyuk.Visible = False : Pozyuk.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Maps the branch text to the name of its book index table. If the text matches none of the
    ''' four, veriadiana keeps its previous value and the query below runs against the last chosen
    ''' table.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            If ComboBox1.Text = "İNŞAAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplari"
            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplaritesisat"
            ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                veriadiana = "VeribankasiKitaplarielektrik"
            ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                veriadiana = "VeribankasiKitaplaritefris"
            End If
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ' The table name is concatenated because SQL parameters cannot stand for table names.
            ' The shared table is cleared first so rows from an earlier branch do not pile up.
            adaptor.SelectCommand = New SQLiteCommand("Select * FROM " & veriadiana, baglanti) : table.Clear() : adaptor.Fill(table)
            ' verikitapno is filled in the same order as ComboBox2's items, so
            ' ComboBox2.SelectedIndex can be used directly as an index into verikitapno further
            ' down.
            ComboBox2.Items.Clear() : ComboBox2.Text = "" : verikitapno.Clear()
            For Each row As DataRow In table.Rows
                ComboBox2.Items.Add(row("Kitaplar")) : verikitapno.Add(row("Poz_Kitaplik_Sirasi"))
            Next row : baglanti.Close()
        Catch : MsgBox("Bağlantı Sağlanamadı.!") : baglanti.Close() : End Try

    End Sub
    ''' <summary>
    ''' Works in one of two modes, chosen by which combos are visible: confirming a default book, or
    ''' loading that book's items into ComboBox3.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try : Dim bakkitap As String = "", kayitno As Integer
            ' With only the book list shown, picking a book asks for confirmation and, on Yes,
            ' stores the branch and book as defaults in the application settings.
            If ComboBox2.Visible = True And ComboBox3.Visible = False Then
                mesaj = MsgBox(ComboBox2.Text & " ... VARSAYILAN KİTAP OLACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", vbQuestion + vbYesNo, "KİTAP SEÇİMİ")
                If mesaj = vbYes Then
                    My.Settings.branssec = ComboBox1.Text : My.Settings.Save() : My.Settings.pkitapsec = ComboBox2.Text : My.Settings.Save() : kitapsecins = ComboBox2.Text
                    ComboBox1.Visible = False : ComboBox2.Visible = False : kitapdegistimi = True
                End If
            ElseIf ComboBox3.Visible = True And ComboBox2.Visible = True Then
                ' kayitno is the selected position, which lines up with verikitapno as filled by
                ' the branch handler.
                ComboBox3.Items.Clear() : ComboBox3.Text = "" : bakkitap = "" : kitapsecins = ComboBox2.Text : kayitno = ComboBox2.SelectedIndex
                If veriadiana = "VeriBankasiKitaplari" Then
                    ' The book's order number picks one of two item tables. For example, 3 Mod 2 =
                    ' 1 gives Veribankasiinsaat2, while 4 gives Veribankasiinsaat. Val turns
                    ' non-numeric text into 0, which counts as even.
                    If Val(verikitapno.Item(kayitno)) Mod 2 <> 0 Then bakkitap = "Veribankasiinsaat2" Else bakkitap = "Veribankasiinsaat"
                ElseIf veriadiana = "VeriBankasiKitaplaritesisat" Then
                    If Val(verikitapno.Item(kayitno)) Mod 2 <> 0 Then bakkitap = "Veribankasitesisat2" Else bakkitap = "Veribankasitesisat"
                ElseIf veriadiana = "VeribankasiKitaplarielektrik" Then
                    If Val(verikitapno.Item(kayitno)) Mod 2 <> 0 Then bakkitap = "Veribankasielektrik2" Else bakkitap = "Veribankasielektrik"
                ElseIf veriadiana = "VeribankasiKitaplaritefris" Then
                    ' This branch has a single item table, so the order number's parity is not
                    ' checked.
                    bakkitap = "Veribankasitefris"
                End If
                If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                ' Rows with an empty number or an empty name are left out. The order number is
                ' passed as a string parameter, unlike the table name.
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & bakkitap & " WHERE Poz_No <> ''" & " AND Poz_Adi <> ''" & " AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", verikitapno.Item(kayitno).ToString)
                table.Clear() : adaptor.Fill(table)
                ' Each item is shown as "Poz_No - Poz_Adi". kitapdegistimi flags that the active
                ' book has changed.
                For Each row As DataRow In table.Rows : ComboBox3.Items.Add(row("Poz_No") & " - " & row("Poz_Adi")) : Next row : kitapdegistimi = True : baglanti.Close()
            End If
        Catch : MsgBox("Bağlantı Sağlanamadı.!") : baglanti.Close() : End Try

    End Sub
    ''' <summary>
    ''' Same two-mode pattern as the book list, applied to the profile books. The default is stored
    ''' under its own setting.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        Try : Dim kayitno As Integer
            If ComboBox4.Visible = True And ComboBox5.Visible = False Then
                mesaj = MsgBox(ComboBox4.Text & " ... VARSAYILAN KİTAP OLACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", vbQuestion + vbYesNo, "KİTAP SEÇİMİ")
                If mesaj = vbYes Then My.Settings.prfkitap = ComboBox4.Text : My.Settings.Save() : ComboBox4.Visible = False : prfkitapdegistimi = True
            ElseIf ComboBox4.Visible = True And ComboBox5.Visible = True Then
                ' A local adaptor and table shadow the form-level ones, so the shared table stays
                ' untouched. FindString returns the first item starting with the text, or -1. With
                ' -1, veriprfno.Item throws and the Catch shows the connection message.
                Dim adaptor As New SQLite.SQLiteDataAdapter, table As New DataTable : ComboBox5.Items.Clear() : ComboBox5.Text = "" : kayitno = ComboBox4.FindString(ComboBox4.Text)
                If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiprofil" & " WHERE Poz_No <> ''" & " AND Poz_Adi <> ''" & " AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", veriprfno.Item(kayitno).ToString)
                table.Clear() : adaptor.Fill(table)
                ' Profile items carry the profile weight after " _ ".
                For Each row As DataRow In table.Rows : ComboBox5.Items.Add(row("Poz_No") & " - " & row("Poz_Adi") & " _ " & row("Profil_Agirligi")) : Next row : prfbaglanti.Close()
            End If
        Catch : MsgBox("Bağlantı Sağlanamadı.!") : prfbaglanti.Close() : End Try

    End Sub

    ''' <summary>
    ''' Commits whatever editor DblClick opened, then runs the recalculation that belongs to the
    ''' active mode.
    ''' </summary>
    Private Sub AxMSFlexGrid1_LeaveCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.LeaveCell
        On Error Resume Next
        ' In these report modes the grid is not editable, so nothing is committed.
        If Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False _
            Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then Exit Sub
        ' ikidefa is set only when DblClick opens an editor. Resetting it here makes each opened
        ' editor commit once.
        If ikidefa = True Then
            ikidefa = False
            With AxMSFlexGrid1
                ' Header row 1 in Mahal3 mode holds a picture. The plain text goes into row 0, and
                ' a rotated image of it is drawn into row 1.
                If Mahal3.Enabled = False And .Row = 1 Then
                    If TextBox5.Visible = True Then
                        If Trim(.Text) <> Trim(TextBox5.Text) Then
                            .Row = 0 : .Text = TextBox5.Text : TextBox5.Visible = False
                            ' The text is drawn on a white bitmap the size of the editor, then
                            ' turned 270 degrees so it reads vertically in the narrow header cell.
                            Dim resim As Bitmap = New Bitmap(TextBox5.Width, TextBox5.Height) : Dim g As Graphics = Graphics.FromImage(resim)
                            g.Clear(Color.White) : Dim fircaa As New SolidBrush(TextBox5.ForeColor) : Dim yazifont As New Font(TextBox5.Font.Name, TextBox5.Font.Size)
                            g.DrawString(TextBox5.Text, yazifont, fircaa, 5, 0) : yazifont.Dispose() : fircaa.Dispose() : g.Dispose()
                            resim.RotateFlip(RotateFlipType.Rotate270FlipNone)
                            ' CellPicture is cleared before the new image is assigned.
                            .Row = 1 : .CellPicture = Nothing : .CellPicture = resim : .CellPictureAlignment = 1
                        End If
                        TextBox5.Visible = False
                    End If
                ElseIf Mahal1.Enabled = False Then
                    ' Each Mahal/Tarifler mode passes its own column pair to Sonbuyukkes after
                    ' writing the text.
                    If TextBox5.Visible = True Then .Text = TextBox5.Text : TextBox5.Visible = False : Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})
                ElseIf Mahal2.Enabled = False Then
                    If TextBox5.Visible = True Then .Text = TextBox5.Text : TextBox5.Visible = False : Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})
                ElseIf Tarifler.Enabled = False Then
                    If TextBox5.Visible = True Then .Text = TextBox5.Text : TextBox5.Visible = False : Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
                ElseIf Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
                    Dim satysayi As Integer
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        ' Only rows with a value in column 1 are resized. The row is first reset
                        ' to 500 so that shortened text shrinks it again. TextBox2, set to column
                        ' 3's width, then counts the wrapped lines.
                        If Trim(.TextMatrix(.Row, 1)) <> "" Then
                            .RowHeight(.Row) = 500 : TextBox2.Width = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColWidth(3), True) : TextBox2.Text = .TextMatrix(.Row, 3) : TextBox2.SelectionStart = Len(TextBox2.Text)
                            ' The line index is zero-based. For example, satysayi = 2 means three
                            ' lines, so the height becomes 3 * font height * 17.
                            satysayi = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart) : If satysayi > 0 Then .RowHeight(.Row) = (satysayi + 1) * .Font.Height * 17
                        End If
                        ' Totals are recalculated only when the edited column lies past column 3.
                        If .Col > 3 Then Yerhesap(AxMSFlexGrid1, 4, 8, 9, 10) : Metraj_topla(AxMSFlexGrid1)
                        TextBox5.Visible = False
                    End If
                ElseIf Demirmetraj.Enabled = False Then
                    Dim satysayi As Integer
                    If TextBox5.Visible = True Then
                        .Text = TextBox5.Text
                        If Trim(.TextMatrix(.Row, 1)) <> "" Then
                            .RowHeight(.Row) = 500 : TextBox2.Width = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColWidth(3), True) : TextBox2.Text = .TextMatrix(.Row, 3) : TextBox2.SelectionStart = Len(TextBox2.Text)
                            satysayi = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart) : If satysayi > 0 Then .RowHeight(.Row) = (satysayi + 1) * .Font.Height * 17
                        End If
                        ' Demirhesap runs on every commit here. The Yerhesap columns sit one place
                        ' to the right of the Metraj layout, and the threshold moves from 3 to 4
                        ' with them.
                        Demirhesap() : If .Col > 4 Then Yerhesap(AxMSFlexGrid1, 5, 9, 10, 10) : Metraj_topladem(AxMSFlexGrid1)
                        TextBox5.Visible = False
                    End If
                ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                    If TextBox5.Visible = True Then
                        ' Column 6 must be numeric. Non-numeric input is cleared rather than
                        ' written.
                        If .Col = 6 And IsNumeric(TextBox5.Text) = False Then TextBox5.Text = ""
                        .Text = TextBox5.Text : Keshesap(AxMSFlexGrid1, False) : TextBox5.Visible = False
                    End If
                    ' The value chosen in ComboBox6 comes through gotbedelsec.
                    If ComboBox6.Visible = True Then .Text = gotbedelsec : ComboBox6.Visible = False
                ElseIf GeneleOranlaMenu.Enabled = False Then
                    If TextBox5.Visible = True Then .Text = TextBox5.Text : Hesapihal(AxMSFlexGrid1) : TextBox5.Visible = False
                ElseIf IslereOranlaMenu.Enabled = False Then
                    If TextBox5.Visible = True Then .Text = TextBox5.Text : Hesapihalbrans(AxMSFlexGrid1) : TextBox5.Visible = False
                ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                    If TextBox5.Visible = True Then
                        Dim i As Integer
                        ' The entered rate spreads to column 5 of the whole block of adjacent rows
                        ' whose column 2 is filled, going down and then up from the current row.
                        ' For example, editing row 5 with rows 3–7 filled and rows 2 and 8 blank
                        ' updates rows 3 to 7.
                        For i = .Row To .Rows - 1
                            If Trim(.TextMatrix(i, 2)) = "" Then Exit For Else .TextMatrix(i, 5) = TextBox5.Text
                        Next
                        For i = .Row To 1 Step -1
                            If Trim(.TextMatrix(i, 2)) = "" Then Exit For Else .TextMatrix(i, 5) = TextBox5.Text
                        Next : Hesapihalisgrub(AxMSFlexGrid1) : TextBox5.Visible = False
                    End If
                ElseIf NakliyeHes.Enabled = False Then
                    If TextBox5.Visible = True Then .Text = TextBox5.Text : TextBox5.Visible = False
                    If ComboBox8.Visible = True Then .Text = evethayirsec : ComboBox8.Visible = False
                    If ComboBox9.Visible = True Then .Text = evethayirsec : ComboBox9.Visible = False
                    ' Nakliyehesap runs on every commit in this mode, whichever editor was open.
                    Nakliyehesap()
                End If
                ' Undo compares the cell with the text captured at double-click time (giridyazim).
                If giridyazim <> .Text Then
                    ' A new edit drops any redo position and moves the undo counter forward.
                    ileri_Sayac = -1 : Geri_Al_Sayac += 1
                    ' The six parallel undo arrays grow together by one slot once the counter
                    ' reaches their length, so one index always addresses a complete entry.
                    If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                        ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                        ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                        ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                        ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                        ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                        ReDim Preserve Top_R(UBound(Top_R) + 1)
                    End If
                    ' Stores the cell, the selection, the top row and the old text, then clears
                    ' giridyazim for the next edit.
                    Geri_Al_Row(Geri_Al_Sayac) = .Row : Geri_Al_Col(Geri_Al_Sayac) = .Col : Al_Row(Geri_Al_Sayac) = .RowSel : Al_Col(Geri_Al_Sayac) = .ColSel _
                        : Top_R(Geri_Al_Sayac) = .TopRow : Geri_Al_Yazi(Geri_Al_Sayac) = giridyazim : giridyazim = ""
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Decides from the active mode and the cell position whether to open a text editor, a combo or
    ''' nothing. All non-editing paths go to tab, which only captures the cell text.
    ''' </summary>
    Private Sub AxMSFlexGrid1_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AxMSFlexGrid1.DblClick
        On Error Resume Next
        If Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False _
            Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then Exit Sub
        With AxMSFlexGrid1

            ' In Mahal3 mode only rows 0 and 1 go on; row 1 alone opens an editor further down.
            If Mahal3.Enabled = False And .Row > 1 Then Exit Sub
            ' Columns before 9 are typed in. Later columns only record their text.
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
                If .Col < 9 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                Else
                    GoTo tab
                End If
            ElseIf Demirmetraj.Enabled = False Then
                If .Col < 10 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                Else
                    GoTo tab
                End If
            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                ' Columns 5 and 6 take typed text. Column 8 opens the ComboBox6 pick list, but
                ' only in Metrajicmali mode on rows with column 2 filled. When Mukayeseli is
                ' visible, rows whose column 2 is in usulsec stay closed.
                If .Col = 5 Or .Col = 6 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                ElseIf Metrajicmali.Enabled = False And .Col = 8 And Trim(.TextMatrix(.Row, 2)) <> "" Then
                    If Mukayeseli.Visible = False Then
                        GridEditortacombo(Me, AxMSFlexGrid1, ComboBox6) : ikidefa = True
                        ' Exit Sub skips the capture at tab, so giridyazim keeps whatever value it
                        ' held before.
                        Exit Sub
                    ElseIf Mukayeseli.Visible = True And usulsec.Contains(Trim(.TextMatrix(.Row, 2))) = False Then
                        GridEditortacombo(Me, AxMSFlexGrid1, ComboBox6) : ikidefa = True
                        Exit Sub
                    Else : GoTo tab
                    End If
                Else
                    GoTo tab
                End If
            ElseIf Mahal1.Enabled = False Then
                If .Col < 4 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                Else
                    GoTo tab
                End If
            ElseIf Mahal2.Enabled = False Then
                If .Col = 4 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                Else
                    GoTo tab
                End If
            ElseIf Tarifler.Enabled = False Then
                If .Col = 2 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                Else
                    GoTo tab
                End If
            ElseIf GeneleOranlaMenu.Enabled = False Then
                If .Col = 5 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                Else
                    GoTo tab
                End If
            ElseIf IslereOranlaMenu.Enabled = False Then
                If .Col > 4 And .Col < 8 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                Else
                    GoTo tab
                End If
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                If .Col = 5 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                Else
                    GoTo tab
                End If
            ElseIf Mahal3.Enabled = False Then
                If .Row = 1 Then
                    ' The rotated header cell uses its own editor placement, GridEditortamah3, and
                    ' also skips the capture at tab.
                    GridEditortamah3(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                    Exit Sub
                Else : GoTo tab
                End If
            ElseIf NakliyeHes.Enabled = False Then
                ' In the transport mode the marker in column 0 ("m", "ma", "mam") decides which
                ' columns may be edited.
                If .TextMatrix(.Row, 0) = "m" And (.Col = 2 Or .Col = 4) Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                ElseIf .TextMatrix(.Row, 0) = "ma" And .Col = 2 Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                ElseIf .TextMatrix(.Row, 0) = "mam" And .Col = 2 Then
                    ' A "mam" row at column 2 opens the ComboBox7 position list. All other lists
                    ' are hidden first so only one overlay shows, and pozyolu remembers the target
                    ' row.
                    ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False : ComboBox4.Visible = False : ComboBox5.Visible = False : ComboBox10.Visible = False : Kaydet_birfiy1.Visible = False : Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False : Kaydetyukbos.Visible = False : Rayicyuk.Visible = False : Pozyuk.Visible = False
                    ' Cell coordinates come in twips and are converted to pixels, then offset by
                    ' the grid's own position on the form.
                    pozyolu = AxMSFlexGrid1.Row : ComboBox7.Left = AxMSFlexGrid1.Left + ConvertTwipsToPixel(Me, .CellLeft, True) : ComboBox7.Top = AxMSFlexGrid1.Top + ConvertTwipsToPixel(Me, .CellTop, False) : ComboBox7.Text = .Text
                    ' The companion button sits just to the right of the combo, raised 2 pixels.
                    Kaydetyukbos.Left = ComboBox7.Left + ComboBox7.Width : Kaydetyukbos.Top = ComboBox7.Top - 2 : Kaydetyukbos.Visible = True : ComboBox7.Visible = True
                    ' DroppedDown opens the list at once, so a double-click shows the choices
                    ' straight away.
                    ComboBox7.DroppedDown = True : ComboBox7.Focus() : ikidefa = True
                ElseIf .TextMatrix(.Row, 0) = "mam" And (.Col = 3 Or .Col = 4) Then
                    GridEditorta(Me, AxMSFlexGrid1, TextBox5) : ikidefa = True
                ElseIf .TextMatrix(.Row, 0) = "ma" And .Col = 4 Then
                    ' The label in column 3 picks which yes/no list edits column 4. Other labels
                    ' open nothing.
                    If .TextMatrix(.Row, 3) = "Nerden taşınacağı:" Then
                        GridEditortacombo(Me, AxMSFlexGrid1, ComboBox8) : ikidefa = True
                    ElseIf .TextMatrix(.Row, 3) = "Pls.boru-kaneletmi:" Or .TextMatrix(.Row, 3) = "Kazı malzemesimi:" Then
                        GridEditortacombo(Me, AxMSFlexGrid1, ComboBox9) : ikidefa = True
                    End If
                End If
            End If

' Captures the cell text before editing. It is the baseline LeaveCell uses to decide whether to
' record an undo entry.
tab:        giridyazim = .Text
        End With
    End Sub
End Class
