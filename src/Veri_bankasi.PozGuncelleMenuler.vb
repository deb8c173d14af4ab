' Writes the selected grid row back to an SQLite table and handles the grid's editing, clipboard,
' undo/redo, font, colour and help menus. The update handler picks a table from ComboBox1 and the
' parity of column 0, builds an UPDATE, binds cells by position and records the database file's
' write time afterwards. Double-click opens the TextBox5 editor and stores the cell's starting
' text in giridyazim and sets ikidefa. LeaveCell then commits the edit and pushes an undo entry
' only when both are set, so the two handlers must run in that order. Editing actions are skipped
' while Button1 reads "ANA BİLGİSAYAR VERİLERİ".
Imports System.Data.SQLite
Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    Private Sub Guncelle_poz_Click(sender As Object, e As EventArgs) Handles Guncelle_poz.Click
        Dim Poz_No As String = ""
        ' An edit still open in TextBox5 is first written into the current cell, so the UPDATE
        ' includes text the user has not yet committed.
        If TextBox5.Visible Then
            AxMSFlexGrid1.Text = TextBox5.Text
            TextBox5.Visible = False
        End If
        ' Column 2 holds the item number; a blank one stops the update before any table or SQL is
        ' chosen.
        If Trim(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 2)) = "" Then
            MsgBox("Poz Seçiniz.")
            Exit Sub
        End If
        Dim Renk_kodu As Boolean
        Try
            ' An odd value in column 0 selects the alternate "2" table for the construction,
            ' installation and electrical categories. For example, 7 Mod 2 = 1 selects
            ' Veribankasiinsaat2, while 8 selects Veribankasiinsaat. The furnishing and profile
            ' categories ignore parity.
            If Val(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0)) Mod 2 <> 0 Then
                Renk_kodu = True
            End If
            If ComboBox1.Text = "İNŞAAT İŞLERİ" Then
                If Renk_kodu Then
                    Sifre_reg.veriadi = "Veribankasiinsaat2"
                Else
                    Sifre_reg.veriadi = "Veribankasiinsaat"
                End If
            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Then
                If Renk_kodu Then
                    Sifre_reg.veriadi = "Veribankasitesisat2"
                Else
                    Sifre_reg.veriadi = "Veribankasitesisat"
                End If
            ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                If Renk_kodu Then
                    Sifre_reg.veriadi = "Veribankasielektrik2"
                Else
                    Sifre_reg.veriadi = "Veribankasielektrik"
                End If
            ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                Sifre_reg.veriadi = "Veribankasitefris"
            ElseIf ComboBox1.Text = "PROFİL KİTAPLARI" Then
                Sifre_reg.veriadi = "Veribankasiprofil"
            End If
            ' Poz_No is reused to hold the SQL text. Each category updates a different column set,
            ' always keyed by Poz_Idana plus Poz_Kitaplik_Sirasi. The table name is concatenated
            ' in, and only cell values go in as parameters.
            If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                Poz_No = "UPDATE " & Sifre_reg.veriadi & " Set Poz_No = @Poz_No, Poz_Adi = @Poz_Adi, Profil_Agirligi = @Profil_Agirligi WHERE Poz_Idana = @Poz_Idana And Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi"
            ElseIf (ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ") Then
                Poz_No = "UPDATE " & Sifre_reg.veriadi & " Set Poz_No = @Poz_No, Poz_Adi = @Poz_Adi, Poz_Olcu_Birimi = @Poz_Olcu_Birimi, Poz_Birim_Fiyati = @Poz_Birim_Fiyati, Poz_Tarifi = @Poz_Tarifi, Poz_Fiyat_Tarihi = @Poz_Fiyat_Tarihi, Poz_Kar_Yuz = @Poz_Kar_Yuz WHERE Poz_Idana = @Poz_Idana And Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi"
            ElseIf (ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ") Then
                Poz_No = "UPDATE " & Sifre_reg.veriadi & " Set Poz_No = @Poz_No, Poz_Adi = @Poz_Adi, Poz_Olcu_Birimi = @Poz_Olcu_Birimi, Poz_Birim_Fiyati = @Poz_Birim_Fiyati, Poz_Montaj_Fiyati = @Poz_Montaj_Fiyati, Poz_Tarifi = @Poz_Tarifi, Poz_Fiyat_Tarihi = @Poz_Fiyat_Tarihi, Poz_Kar_Yuz = @Poz_Kar_Yuz WHERE Poz_Idana = @Poz_Idana And Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi"
            End If
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()
            Dim command As SQLiteCommand
            Dim tra As SQLiteTransaction
            command = New SQLiteCommand(Poz_No, baglanti)
            tra = baglanti.BeginTransaction()
            command.Parameters.Clear()
            ' Column 0 gives the row-order key through Val, so non-numeric text becomes 0. The
            ' column that holds Poz_Idana moves by category: 5 for profiles, 9 for construction
            ' and furnishing, and 10 for installation and electrical.
            command.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", Val(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0)))
            command.Parameters.AddWithValue("@Poz_No", AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 2).ToString)
            command.Parameters.AddWithValue("@Poz_Adi", AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 3).ToString)
            If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                command.Parameters.AddWithValue("@Poz_Idana", Val(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 5)))
                ' A non-numeric weight is stored as 0. A numeric one is converted to Single and
                ' rounded to 4 decimals, so 1.23456 is stored as 1.2346.
                If IsNumeric(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 4)) Then
                    command.Parameters.AddWithValue("@Profil_Agirligi", Math.Round(CSng(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 4)), 4))
                Else
                    command.Parameters.AddWithValue("@Profil_Agirligi", 0)
                End If
            ElseIf (ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ") Then
                command.Parameters.AddWithValue("@Poz_Idana", Val(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 9)))
                command.Parameters.AddWithValue("@Poz_Olcu_Birimi", AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 4).ToString)
                ' Construction and furnishing layout: col 4 unit, 5 unit price, 6 description, 7
                ' price year, 8 profit percentage. A non-numeric price becomes 0, and a numeric
                ' one is rounded to 2 decimals, so 12.3456 becomes 12.35.
                If IsNumeric(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 5)) Then
                    command.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 5)), 2))
                Else
                    command.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                End If
                command.Parameters.AddWithValue("@Poz_Tarifi", AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 6).ToString)
                ' A blank or non-numeric year falls back to the current year rather than 0.
                If IsNumeric(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 7)) Then
                    command.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 7)))
                Else
                    command.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                End If
                If IsNumeric(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 8)) Then
                    command.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 8)))
                Else
                    command.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                End If
            ElseIf (ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ") Then
                ' Installation and electrical have an extra assembly-price column at 6, which
                ' shifts description, year and profit one column right compared with the
                ' construction layout.
                command.Parameters.AddWithValue("@Poz_Idana", Val(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 10)))
                command.Parameters.AddWithValue("@Poz_Olcu_Birimi", AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 4).ToString)
                If IsNumeric(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 5)) Then
                    command.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 5)), 2))
                Else
                    command.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                End If
                If IsNumeric(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 6)) Then
                    command.Parameters.AddWithValue("@Poz_Montaj_Fiyati", Math.Round(CDbl(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 6)), 2))
                Else
                    command.Parameters.AddWithValue("@Poz_Montaj_Fiyati", 0)
                End If
                command.Parameters.AddWithValue("@Poz_Tarifi", AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 7).ToString)
                If IsNumeric(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 8)) Then
                    command.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 8)))
                Else
                    command.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                End If
                If IsNumeric(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 9)) Then
                    command.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 9)))
                Else
                    command.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                End If
            End If
            ' The connection was opened above only if it was closed. The transaction is committed
            ' only after ExecuteNonQuery returns without an exception.
            command.ExecuteNonQuery()
            tra.Commit()
            Me.Refresh()
            MsgBox(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 2).ToString & " Pozu Güncellendi")
        Catch
            MsgBox("Güncelleme Başarısız")
        Finally
            ' This runs on success and on failure alike. It closes the connection and reads the
            ' last-write time of the .s3db file named by Girissifre.Islemci_Serisifre in the
            ' startup folder. That time is saved to settings and passed to DegerYaz under "Veri
            ' Tarihi".
            baglanti.Close()
            AxMSFlexGrid1.Focus()
            My.Settings.Vyazimtarih = IO.File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString
            My.Settings.Save()
            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
        End Try
    End Sub

    Private Sub KesMenu_Click(sender As Object, e As EventArgs) Handles KesMenu.Click
        ' Cut, paste, delete, undo and redo are all skipped in the "ANA BİLGİSAYAR VERİLERİ" mode.
        ' Copy and select-all are not guarded.
        If Button1.Text <> "ANA BİLGİSAYAR VERİLERİ" Then
            ' The range passed covers columns 1 to Cols-2 and rows 1 to Rows-1, so column 0, the
            ' last column and row 0 are left out. After each edit, Saydirmetkesveri is called with
            ' the form, the grid and TextBox2.
            Yazı_kesveri(AxMSFlexGrid1, 1, AxMSFlexGrid1.Cols - 2, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
        End If
    End Sub

    Private Sub KopyalaMenu_Click(sender As Object, e As EventArgs) Handles KopyalaMenu.Click
        Yazı_kopyalaveri(AxMSFlexGrid1)
    End Sub

    Private Sub YapistirMenu_Click(sender As Object, e As EventArgs) Handles YapistirMenu.Click
        If Button1.Text <> "ANA BİLGİSAYAR VERİLERİ" Then
            Yazı_yapisveri(AxMSFlexGrid1, 1, AxMSFlexGrid1.Cols - 2, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
        End If
    End Sub

    Private Sub ExelyapistirMenu_Click(sender As Object, e As EventArgs) Handles ExelyapistirMenu.Click
        If Button1.Text <> "ANA BİLGİSAYAR VERİLERİ" Then
            ' Unlike the other edit actions, the Excel paste range extends to column Cols-1 and
            ' also passes the second grid.
            Yapisexelveri(AxMSFlexGrid1, AxMSFlexGrid2, 1, AxMSFlexGrid1.Cols - 1, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
        End If
    End Sub

    Private Sub SilMenu_Click(sender As Object, e As EventArgs) Handles SilMenu.Click
        If Button1.Text <> "ANA BİLGİSAYAR VERİLERİ" Then
            Yazı_silveri(AxMSFlexGrid1, 1, AxMSFlexGrid1.Cols - 2, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
        End If
    End Sub

    Private Sub GerialMenu_Click(sender As Object, e As EventArgs) Handles GerialMenu.Click
        If Button1.Text <> "ANA BİLGİSAYAR VERİLERİ" Then
            Men_gerialmakveri(AxMSFlexGrid1)
            Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
        End If
    End Sub

    Private Sub IlerigitMenu_Click(sender As Object, e As EventArgs) Handles IlerigitMenu.Click
        If Button1.Text <> "ANA BİLGİSAYAR VERİLERİ" Then
            Men_ileriveri(AxMSFlexGrid1)
            Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
        End If
    End Sub

    Private Sub HepsinisecMenu_Click(sender As Object, e As EventArgs) Handles HepsinisecMenu.Click
        Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
    End Sub

    Private Sub Menugonder_Click(sender As Object, e As EventArgs) Handles Menugonder.Click
        ' Profile books pass columns 3 and 4, and every other category passes columns 2 and 3.
        If ComboBox1.Text = "PROFİL KİTAPLARI" Then
            Yazı_kopyalapoz(AxMSFlexGrid1, 3, 4)
        Else
            Yazı_kopyalapoz(AxMSFlexGrid1, 2, 3)
        End If
    End Sub

    ''' <summary>
    ''' Each of these second-menu handlers only forwards to its matching handler above, so both
    ''' menus behave identically.
    ''' </summary>
    Private Sub Menukes_Click(sender As Object, e As EventArgs) Handles Menukes.Click
        KesMenu_Click(sender, e)
    End Sub

    Private Sub Menukopyala_Click(sender As Object, e As EventArgs) Handles Menukopyala.Click
        KopyalaMenu_Click(sender, e)
    End Sub

    Private Sub Menuyapistir_Click(sender As Object, e As EventArgs) Handles Menuyapistir.Click
        YapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menuexelyapistir_Click(sender As Object, e As EventArgs) Handles Menuexelyapistir.Click
        ExelyapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menusil_Click(sender As Object, e As EventArgs) Handles Menusil.Click
        SilMenu_Click(sender, e)
    End Sub

    Private Sub Menugerial_Click(sender As Object, e As EventArgs) Handles Menugerial.Click
        GerialMenu_Click(sender, e)
    End Sub

    Private Sub Menuilerigit_Click(sender As Object, e As EventArgs) Handles Menuilerigit.Click
        IlerigitMenu_Click(sender, e)
    End Sub

    Private Sub Menuhepsinisec_Click(sender As Object, e As EventArgs) Handles Menuhepsinisec.Click
        HepsinisecMenu_Click(sender, e)
    End Sub

    Private Sub YaziTipleriMenu_Click(sender As Object, e As EventArgs) Handles YaziTipleriMenu.Click
        ' With On Error Resume Next, a failing statement is skipped and the remaining settings are
        ' still applied.
        On Error Resume Next
        Dim Fontusor As Boolean
        ' The top visible row is captured before the dialog so the scroll position can be restored
        ' after the grid is refreshed.
        Dim r As Integer = AxMSFlexGrid1.TopRow
        FontDialog1.Font = My.Settings.verifonttipi
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' A font larger than 11.3 points is dropped silently: nothing is saved or applied.
            If FontDialog1.Font.Size > (11.3) Then
                Exit Sub
            End If
            My.Settings.verifonttipi = FontDialog1.Font
            My.Settings.Save()
            TextBox5.Font = FontDialog1.Font
            TextBox2.Font = FontDialog1.Font
            ' The refresh below runs only when the size changed. A change of face or style alone
            ' applies the font without it.
            If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then Fontusor = True
            AxMSFlexGrid1.Font = TextBox5.Font
            If Fontusor Then
                Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
                Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
                AxMSFlexGrid1.TopRow = r
            End If
        End If
    End Sub

    Private Sub YaziRengiMenu_Click(sender As Object, e As EventArgs) Handles YaziRengiMenu.Click
        On Error Resume Next
        ColorDialog1.Color = My.Settings.veriyazirengi
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.veriyazirengi = ColorDialog1.Color
            My.Settings.Save()
            TextBox5.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            ' The fixed header cells receive the same colour as the data cells.
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color
        End If
    End Sub

    Private Sub IcindekilerMenu_Click(sender As Object, e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        ' Opens the help window and scrolls its text to a fixed character offset.
        Galrotia_yardim.RichTextBox1.Select(47400, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub HakkındaMenu_Click(sender As Object, e As EventArgs) Handles HakkındaMenu.Click
        Yardimhakkinda()
    End Sub

    Private Sub Veri_bankasi_MouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        On Error Resume Next
        ' Wheel movement on the form is forwarded to the grid helper with the raw Delta.
        Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub

    Private Sub AxMSFlexGrid1_ClickEvent(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.ClickEvent
        On Error Resume Next
        With AxMSFlexGrid1
            ' TextBox2 is given the pixel width of column 3, which is stored in twips. That way
            ' its line wrapping matches the cell and can be used to measure the text.
            TextBox2.Width = ConvertTwipsToPixel(Me, .ColWidth(3), True)
            ' The row is first reset to 500. It grows only when the column-3 text wraps past its
            ' first line.
            .RowHeight(.Row) = 500
            TextBox2.Text = Trim(.TextMatrix(.Row, 3))
            TextBox2.SelectionStart = Len(TextBox2.Text)
            ' The line index of the last character gives the number of wrapped lines. For example,
            ' text ending on line index 2 with Font.Height 16 gives (2+1)*16*17+20 = 836.
            If TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart) > 0 Then .RowHeight(.Row) = (TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart) + 1) * .Font.Height * 17 + 20
        End With
    End Sub

    Private Sub AxMSFlexGrid1_LeaveCell(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.LeaveCell
        On Error Resume Next
        ' ikidefa is set only by DblClick, so ordinary cell navigation leaves through here without
        ' recording anything. The flag is cleared first so each edit is handled once.
        If ikidefa Then
            ikidefa = False
            If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then Exit Sub
            With AxMSFlexGrid1
                If TextBox5.Visible Then
                    .Text = TextBox5.Text
                    TextBox5.Visible = False
                End If
                ' An undo entry is made only if the cell text differs from the text captured at
                ' double-click. Any new edit resets the redo counter to -1, which discards the
                ' forward history.
                If giridyazim <> .Text Then
                    ileri_Sayacveri = -1
                    Geri_Al_Sayacveri += 1
                    ' The six undo arrays are kept the same length and grown together. For
                    ' example, with UBound 4 (Count 5) the counter going 4 → 5 gives 5 >= 5, so
                    ' each array is extended to UBound 5.
                    If Geri_Al_Sayacveri >= Geri_Al_Yaziveri.Count Then
                        ReDim Preserve Geri_Al_Yaziveri(UBound(Geri_Al_Yaziveri) + 1)
                        ReDim Preserve Geri_Al_Rowveri(UBound(Geri_Al_Rowveri) + 1)
                        ReDim Preserve Geri_Al_Colveri(UBound(Geri_Al_Colveri) + 1)
                        ReDim Preserve Al_Rowveri(UBound(Al_Rowveri) + 1)
                        ReDim Preserve Al_Colveri(UBound(Al_Colveri) + 1)
                        ReDim Preserve Top_Rveri(UBound(Top_Rveri) + 1)
                    End If
                    ' Position, selection, top row and the old text are stored at the same index,
                    ' so an undo can restore both the text and the view.
                    Geri_Al_Rowveri(Geri_Al_Sayacveri) = .Row
                    Geri_Al_Colveri(Geri_Al_Sayacveri) = .Col
                    Al_Rowveri(Geri_Al_Sayacveri) = .RowSel
                    Al_Colveri(Geri_Al_Sayacveri) = .ColSel
                    Top_Rveri(Geri_Al_Sayacveri) = .TopRow
                    Geri_Al_Yaziveri(Geri_Al_Sayacveri) = giridyazim
                    giridyazim = ""
                End If
            End With
        End If
    End Sub

    Private Sub AxMSFlexGrid1_DblClick(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.DblClick
        On Error Resume Next
        If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then Exit Sub
        With AxMSFlexGrid1
            ' Column 7 cannot be edited from the grid.
            If .Col = 7 Then Exit Sub
            GridEditorta(Me, AxMSFlexGrid1, TextBox5)
            ' The text before editing is recorded, and ikidefa is set, so the next LeaveCell can
            ' compare against it and push an undo entry.
            giridyazim = .Text
            ikidefa = True
        End With
    End Sub
End Class
