' Menu handlers for the Insaat_metraj form that act on the main grid AxMSFlexGrid1 according to
' the active view. The view is detected by which of several controls has Enabled set to False,
' tested in a fixed If/ElseIf order, so the first disabled control in that order decides. Each
' handler maps the view to a column count or column range and calls shared helpers for row
' deletion, addition, copying, selection, recalculation and totals. The position and profile
' pickers place ComboBox editors over grid cells by converting twip positions to pixels. They fill
' those editors from SQLite tables, and reload only when a book-changed flag is set.
Imports System.Data.SQLite
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mahal1 rows are 3 columns wide, and the metraj-type and Demirmetraj views are 11. After
    ''' deleting, the totals are recomputed with the routine for that view. If none of the listed
    ''' controls is disabled, nothing happens.
    ''' </summary>
    Private Sub TekSatirsilMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TekSatirsilMenu.Click
        'SATIR SİLME
        If Mahal1.Enabled = False Then
            Sat_silmek(AxMSFlexGrid1, 3)
        ElseIf Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
            Sat_silmek(AxMSFlexGrid1, 11)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Demirmetraj.Enabled = False Then
            Sat_silmek(AxMSFlexGrid1, 11)
            Metraj_topladem(AxMSFlexGrid1)
        End If

    End Sub
    ''' <summary>
    ''' Only the Mahal1 view uses the 3-column width. Every other view passes 11, including views
    ''' with no other handling in this file.
    ''' </summary>
    Private Sub TumBosSatirlarMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TumBosSatirlarMenu.Click
        If Mahal1.Enabled = False Then
            Sat_silmekbos(AxMSFlexGrid1, 3)
        Else
            Sat_silmekbos(AxMSFlexGrid1, 11)
        End If
    End Sub
    ''' <summary>
    ''' Adds one row, using the same 3-or-11 column choice as the empty-row handler.
    ''' </summary>
    Private Sub TekSatirekleMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TekSatirekleMenu.Click
        'SATIR EKLEME
        If Mahal1.Enabled = False Then
            Sat_ekle(AxMSFlexGrid1, 3)
        Else
            Sat_ekle(AxMSFlexGrid1, 11)
        End If

    End Sub
    ''' <summary>
    ''' The ten-row variant passes 10 as the third argument to Sat_ekle10.
    ''' </summary>
    Private Sub Satirekle10Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Satirekle10Menu.Click
        If Mahal1.Enabled = False Then
            Sat_ekle10(AxMSFlexGrid1, 3, 10)
        Else
            Sat_ekle10(AxMSFlexGrid1, 11, 10)
        End If
    End Sub
    ''' <summary>
    ''' This handler passes 20 rather than 10 to the same Sat_ekle10 routine.
    ''' </summary>
    Private Sub Satirekle100Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Satirekle100Menu.Click
        If Mahal1.Enabled = False Then
            Sat_ekle10(AxMSFlexGrid1, 3, 20)
        Else
            Sat_ekle10(AxMSFlexGrid1, 11, 20)
        End If
    End Sub
    ''' <summary>
    ''' The Satirkopyala arguments are first and last column, first and last row, then the artimiki
    ''' flag. Each branch follows the copy with the recalculation its view needs, for example
    ''' Metraj_hesap over columns 4, 8, 9 and 10, then Metraj_topla.
    ''' </summary>
    Private Sub SatirKopyalaMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SatirKopyalaMenu.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 5, 6, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 1, 3, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox5, 2, 3)
        ElseIf Mahal2.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 4, 4, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox5, 3, 4)
        ElseIf Mahal3.Enabled = False Then
            ' For Mahal3 the copy spans column 4 to the last grid column and starts at row 2. It
            ' always passes False instead of artimiki, and no recalculation follows.
            Satirkopyala(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1, 2, AxMSFlexGrid1.Rows - 1, False)
        ElseIf Demirmetraj.Enabled = False Then
            ' Demirmetraj columns sit one place to the right of the metraj layout: the copy runs
            ' through column 9 and the calculation uses 5, 9, 10, 10.
            Satirkopyala(AxMSFlexGrid1, 1, 9, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
            Metraj_topladem(AxMSFlexGrid1)
        End If
    End Sub
    ''' <summary>
    ''' Passes the column count of the active view. Mahal3 and the ratio-menu views use the grid's
    ''' own last column index. Demirmetraj is in the first group here, so it takes 11.
    ''' </summary>
    Private Sub HepsiniSecMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HepsiniSecMenu.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Demirmetraj.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 11)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 7)
        ElseIf Pursantaj.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 5)
        ElseIf Mahal1.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 3)
        ElseIf Mahal2.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 4)
        ElseIf Mahal3.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
        ElseIf Tarifler.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 2)
        ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 11)
        ElseIf GeneleOranlaMenu.Enabled = False Or IslereOranlaMenu.Enabled = False Or GrubuOraniylaBulMenu.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
        End If
    End Sub
    Private Sub PozEkleMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PozEkleMenu.Click
        Try
            pozyolu = AxMSFlexGrid1.Row
            ' pozyolu starts from the current row and is raised to at least 1.
            If pozyolu <= 0 Then pozyolu = 1
            ' When NakliyeHes is disabled, the ComboBox10 editor is used instead of the ComboBox3
            ' position list.
            If NakliyeHes.Enabled = False Then
                ComboBox10.Left = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(2), True) + 5
                Rayicyuk.Left = ComboBox10.Left
                Pozyuk.Left = ComboBox10.Left + Rayicyuk.Width + 2
                Dim f As Integer
                ' Finds the first block start (1, 16, 31, …) at or after the top visible row. For
                ' example, TopRow 20 fails at 1 and 16 and stops at 31, giving pozyolu 32. The
                ' editor then goes on that row, not on the current row.
                For f = 1 To AxMSFlexGrid1.Rows - 1 Step 15
                    If AxMSFlexGrid1.TopRow <= f Then
                        Exit For
                    End If
                Next
                pozyolu = f + 1
                ' RowPos and ColPos are in twips. They are converted to pixels and offset by the
                ' grid's Top plus a 5-pixel margin so the combo lands on the cell.
                ComboBox10.Top = ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(pozyolu), False) + AxMSFlexGrid1.Top + 5
                ' Rayicyuk and Pozyuk sit 30 pixels above the combo.
                Rayicyuk.Top = ComboBox10.Top - 30
                Pozyuk.Top = ComboBox10.Top - 30
                Kaydet_birfiy1.Left = ComboBox10.Left + ComboBox10.Width
                Kaydet_birfiy1.Top = ComboBox10.Top - 2
                ComboBox10.Visible = True
                ComboBox10.Focus()
                Kaydet_birfiy1.Visible = True
                Rayicyuk.Visible = True
                Pozyuk.Visible = True
                ' Editors belonging to the other pickers are hidden so only this one shows.
                Kaydet_birfiy.Visible = False
                Kaydet_prf.Visible = False
                ComboBox3.Visible = False
                ComboBox4.Visible = False
                ComboBox5.Visible = False
            Else

                ' Otherwise ComboBox3 goes on column 2 of the current grid row.
                ComboBox3.Left = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(2), True) + 5
                ComboBox3.Top = ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
                Kaydet_birfiy.Left = ComboBox3.Left + ComboBox3.Width
                Kaydet_birfiy.Top = ComboBox3.Top - 2
                ' The position list is rebuilt only while kitapdegistimi is set, so later clicks
                ' reuse the loaded items. The flag is cleared after a fill completes.
                If kitapdegistimi = True Then
                    ComboBox3.Items.Clear()
                    Dim ks As String = ""
                    Dim veriyol As Integer = ComboBox2.FindString(kitapsecins)
                    ' FindString returns -1 when kitapsecins is not listed, so the first book is
                    ' used instead.
                    If veriyol < 0 Then veriyol = 0
                    ComboBox2.SelectedIndex = veriyol
                    If veriadiana = "VeriBankasiKitaplari" Then
                        ' Odd book numbers read the table with suffix 2. Number 3 gives 3 Mod 2 =
                        ' 1, treated as True, so Veribankasiinsaat2 is read; number 4 gives 0 and
                        ' the plain table. Val turns non-numeric text into 0, which falls into the
                        ' even case.
                        If Val(verikitapno.Item(veriyol)) Mod 2 Then
                            ks = "Veribankasiinsaat2"
                        Else
                            ks = "Veribankasiinsaat"
                        End If
                    ElseIf veriadiana = "VeriBankasiKitaplaritesisat" Then
                        If Val(verikitapno.Item(veriyol)) Mod 2 Then
                            ks = "Veribankasitesisat2"
                        Else
                            ks = "Veribankasitesisat"
                        End If
                    ElseIf veriadiana = "VeribankasiKitaplarielektrik" Then
                        If Val(verikitapno.Item(veriyol)) Mod 2 Then
                            ks = "Veribankasielektrik2"
                        Else
                            ks = "Veribankasielektrik"
                        End If
                    ElseIf veriadiana = "VeribankasiKitaplaritefris" Then
                        ' The tefris category has a single table whatever the book number.
                        ks = "Veribankasitefris"
                    End If
                    ' The connection is opened only if it is closed, and it is closed again after
                    ' the fill.
                    If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                    ' The table name is concatenated because SQL parameters cannot name a table.
                    ' Only the book order value is bound as @sira, and rows with an empty Poz_No
                    ' or Poz_Adi are excluded.
                    adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & ks & " WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                    adaptor.SelectCommand.Parameters.AddWithValue("@sira", verikitapno(veriyol).ToString)
                    ' The form-level table is reused across queries, so it is cleared before Fill
                    ' to keep earlier rows out of the list.
                    table.Clear()
                    adaptor.Fill(table)
                    For Each dr As DataRow In table.Rows
                        ' Each item has the form "Poz_No - Poz_Adi".
                        ComboBox3.Items.Add(dr("Poz_No") & " - " & dr("Poz_Adi"))
                    Next

                    baglanti.Close()
                    kitapdegistimi = False
                End If
                ComboBox10.Visible = False
                Kaydet_birfiy1.Visible = False
                TextBox5.Visible = False
                ComboBox4.Visible = False
                ComboBox5.Visible = False
                Kaydet_prf.Visible = False
                Rayicyuk.Visible = False
                Pozyuk.Visible = False
                ComboBox2.Visible = True
                ComboBox3.Visible = True
                ComboBox3.Focus()

                Kaydet_birfiy.Visible = True
            End If
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Same pattern for profiles: ComboBox5 goes on column 3 of the current row. It is reloaded
    ''' only while prfkitapdegistimi is set, with the book index taken from My.Settings.prfkitap.
    ''' </summary>
    Private Sub Profileklemenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Profileklemenu.Click
        Try
            pozyolu = AxMSFlexGrid1.Row
            ComboBox5.Left = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(3), True) + 5
            ComboBox5.Top = ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
            Kaydet_prf.Left = ComboBox5.Left + ComboBox5.Width
            Kaydet_prf.Top = ComboBox5.Top - 2
            If prfkitapdegistimi = True Then
                ' A local adaptor and table shadow the form-level ones, so this fill leaves the
                ' position picker's shared table untouched.
                Dim adaptor As New SQLiteDataAdapter
                Dim table As New DataTable
                ComboBox5.Items.Clear()
                Dim veriyol As Integer = ComboBox4.FindString(My.Settings.prfkitap)
                If veriyol < 0 Then veriyol = 0
                ComboBox4.SelectedIndex = veriyol
                If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiprofil WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", veriprfno(veriyol).ToString)
                table.Clear()
                adaptor.Fill(table)
                For Each dr As DataRow In table.Rows
                    ' Each item appends the profile weight after " _ ".
                    ComboBox5.Items.Add(dr("Poz_No") & " - " & dr("Poz_Adi") & " _ " & dr("Profil_Agirligi"))
                Next
                prfbaglanti.Close()
                prfkitapdegistimi = False
            End If
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            TextBox5.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            Kaydet_birfiy.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
            ComboBox4.Visible = True
            ComboBox5.Visible = True
            ComboBox5.Focus()
            Kaydet_prf.Visible = True
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            prfbaglanti.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Maps the category text in ComboBox1 to the book-list table stored in veriadiana, which the
    ''' position picker later uses to choose its table. If the text matches none of the four
    ''' categories, veriadiana keeps its previous value.
    ''' </summary>
    Private Sub VarsayilanBFKSecMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VarsayilanBFKSecMenu.Click
        Try
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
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
            adaptor.SelectCommand = New SQLiteCommand("Select * FROM " & veriadiana, baglanti)
            table.Clear()
            adaptor.Fill(table)
            ' The list and its text are cleared before refilling, so books from a previous
            ' category do not remain.
            ComboBox2.Items.Clear()
            ComboBox2.Text = ""
            For Each dr As DataRow In table.Rows
                ComboBox2.Items.Add(dr("Kitaplar"))
            Next
            baglanti.Close()
            ' Unlike the position picker, there is no fallback here. A -1 from FindString is
            ' assigned directly, leaving ComboBox2 with no selection when kitapsecins is absent.
            Dim veriyol As Integer = ComboBox2.FindString(kitapsecins)
            ComboBox2.SelectedIndex = veriyol
            ComboBox1.Visible = True
            ComboBox2.Visible = True
            ComboBox2.Focus()
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Lists the Kitaplar column of VeribankasiKitaplariprofil in ComboBox4 and preselects
    ''' My.Settings.prfkitap, or nothing if that book is absent.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            Dim adaptor As New SQLiteDataAdapter
            Dim table As New DataTable
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
            If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()
            adaptor.SelectCommand = New SQLiteCommand("Select * FROM VeribankasiKitaplariprofil", prfbaglanti)
            table.Clear()
            adaptor.Fill(table)
            ComboBox4.Items.Clear()
            ComboBox4.Text = ""
            For Each dr As DataRow In table.Rows
                ComboBox4.Items.Add(dr("Kitaplar"))
            Next
            prfbaglanti.Close()
            Dim veriyol As Integer = ComboBox4.FindString(My.Settings.prfkitap)
            ComboBox4.SelectedIndex = veriyol
            ComboBox4.Visible = True
            ComboBox4.Focus()
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            prfbaglanti.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Man_hataduzelt runs in every view. Recalculation and totals run only for the metraj and
    ''' Demirmetraj views, and the confirmation appears in all cases.
    ''' </summary>
    Private Sub HatalariDuzeltMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HatalariDuzeltMenu.Click
        Man_hataduzelt(AxMSFlexGrid1)
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
            Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Demirmetraj.Enabled = False Then
            Metraj_hesaptt(AxMSFlexGrid1, 5, 9, 10, 10)
            Metraj_topladem(AxMSFlexGrid1)
        End If
        MsgBox("Hatalar Düzeltilmiştir.", MsgBoxStyle.Information, "DÜZELTME")
    End Sub
    ''' <summary>
    ''' Sorting happens only after Yes. The mode number is 1 for Metraj and the two Ekmetraj views,
    ''' 2 for Metrajform and 3 for Demirmetraj. Renumbering with Saydirmetraj comes before
    ''' recalculation, so the sums are taken over the reordered rows.
    ''' </summary>
    Private Sub PozlariSiralaMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PozlariSiralaMenu.Click
        mesaj = MsgBox("POZLAR KALICI ŞEKİLDE SIRALANACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "SIRALAMA")
        If mesaj = vbYes Then
            If Metraj.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
                Man_sirayakoy(AxMSFlexGrid1, AxMSFlexGrid2, 1)
                Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajform.Enabled = False Then
                Man_sirayakoy(AxMSFlexGrid1, AxMSFlexGrid2, 2)
                Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
            ElseIf Demirmetraj.Enabled = False Then
                Man_sirayakoy(AxMSFlexGrid1, AxMSFlexGrid2, 3)
                Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesaptt(AxMSFlexGrid1, 5, 9, 10, 10)
                Metraj_topladem(AxMSFlexGrid1)
            End If
            ' This message is shown after any Yes, even when no view branch ran.
            MsgBox("Pozların Sıralanması Tamamlanmıştır", MsgBoxStyle.Information, "SIRALAMA")
        End If
    End Sub
    ''' <summary>
    ''' Writes into column 5 each row's column-7 value from AxMSFlexGrid4, as a percentage of tem;
    ''' 250 against a tem of 1000 gives 25. The choice is saved in My.Settings with the other option
    ''' turned off.
    ''' </summary>
    Private Sub GeneleOranMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GeneleOranMenu.Click
        ' With Resume Next, a cell that fails conversion skips only its own assignment, keeping
        ' the old value, and the loop continues.
        On Error Resume Next
        GruplaraOranMenu.Checked = False
        My.Settings.oransec1 = True
        My.Settings.oransec2 = False
        My.Settings.Save()
        For j As Integer = 1 To AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid1.TextMatrix(j, 5) = (AxMSFlexGrid4.TextMatrix(j, 7) / tem) * 100
            ' The loop stops at row yuzdesat even if AxMSFlexGrid4 has more rows.
            If j = yuzdesat Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' Same fill as the general ratio, but it divides by sem(0) and stores the opposite setting.
    ''' </summary>
    Private Sub GruplaraOranMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GruplaraOranMenu.Click
        On Error Resume Next
        GeneleOranMenu.Checked = False
        My.Settings.oransec1 = False
        My.Settings.oransec2 = True
        My.Settings.Save()
        For j As Integer = 1 To AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid1.TextMatrix(j, 5) = (AxMSFlexGrid4.TextMatrix(j, 7) / sem(0)) * 100
            If j = yuzdesat Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' Finds the last row with text in columns 1 through Cols-2. It passes that row, with a view
    ''' name and column count, to the Girissifre routine for the active view.
    ''' </summary>
    Private Sub WordBelgesineDonMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WordBelgesineDonMenu.Click
        On Error Resume Next
        Dim f As Integer
        ' yz1 is not declared here. The upward scan jumps to alta at the first non-blank cell, so
        ' yz1 holds that row; if every row is blank, the loop leaves yz1 one below FixedRows.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For f = 1 To AxMSFlexGrid1.Cols - 2
                If Not Trim(AxMSFlexGrid1.TextMatrix(yz1, f)) = "" Then GoTo alta
            Next
        Next
alta:
        If Metraj.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_metraj", 11, yz1, AxMSFlexGrid1)
        ElseIf Ekmetraj1.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_ekmetraj1", 11, yz1, AxMSFlexGrid1)
        ElseIf Ekmetraj2.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_ekmetraj2", 11, yz1, AxMSFlexGrid1)
        ElseIf Metrajform.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_metrajform", 11, yz1, AxMSFlexGrid1)
        ElseIf Demirmetraj.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_demirmetraj", 11, yz1, AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_metrajicmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Metrajicmalbir.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_tekliffiyat_metrajicmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Goturubedelicmal.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_goturubedel_metrajicmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Teklificmal.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_birimfiyat_metrajicmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Mahal1.Enabled = False Then
            Girissifre.Worda_Cevir(TextBox1.Text, "insaat_mahallistesi_1", 3, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Mahal2.Enabled = False Then
            Girissifre.Worda_Cevir(TextBox1.Text, "insaat_mahallistesi_2", 4, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Mahal3.Enabled = False Then
            ' Mahal3's column count is the last column with header text in row 0, searched from
            ' the right. With no header text, f ends at 0.
            For f = AxMSFlexGrid1.Cols - 1 To 1 Step -1
                If Not Trim(AxMSFlexGrid1.TextMatrix(0, f)) = "" Then GoTo alta1
            Next
alta1:
            Girissifre.Exele_Cevirmah3("insaat_mahallistesi_3", f, yz1, AxMSFlexGrid1)
        ElseIf Tarifler.Enabled = False Then
            Girissifre.Worda_Cevir(TextBox1.Text, "insaat_tarifler", 2, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Pursantaj.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_pursantaj", 5, yz1, AxMSFlexGrid1)
        ElseIf Mukayeseli.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_goturubedel_mukayeseli", 11, yz1, AxMSFlexGrid1)
        ElseIf Birimfiyatmukayeseli.Enabled = False Then
            Girissifre.Exele_Cevir("insaat_birimfiyat_mukayeseli", 11, yz1, AxMSFlexGrid1)
        ElseIf NakliyeHes.Enabled = False Then
            ' Nakliye uses its own rule: the last row whose column 4 is numeric, plus one. For
            ' example, numeric values down to row 7 give yz1 = 8, which replaces the value found
            ' above.
            Dim yz As Integer
            For yz = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
                If IsNumeric(AxMSFlexGrid1.TextMatrix(yz, 4)) Then GoTo alta3
            Next
alta3:
            yz1 = yz + 1
            Girissifre.Exele_Cevirnakli("Nakliyeler", 4, yz1, AxMSFlexGrid1)
        End If
    End Sub
End Class
