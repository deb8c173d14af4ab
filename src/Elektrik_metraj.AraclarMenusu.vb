' Menu handlers on the electrical quantity form that place and fill the item and profile pickers
' over AxMSFlexGrid1, reload book lists from SQLite, fix, sort and total grid rows, write
' percentage shares, export the current page and switch the pricing method. The item and profile
' pickers look up a saved book name (kitapsecins or My.Settings.prfkitap) in ComboBox2 or
' ComboBox4, the lists that the two book-list handlers fill. The current page is read from which
' of several controls is disabled, and that choice picks the sort mode, the export target and
' whether totals are recalculated. The two pricing handlers rewrite record 17 of the job's
' icsonins.met file and relabel grid column 8.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.FileSystem
Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    Private Sub PozEkleMenu_Click(sender As Object, e As EventArgs) Handles PozEkleMenu.Click
        Try
            ' The clicked row is kept in pozyolu; the picker goes over column 2 of that row, with
            ' RowPos offset by the grid's Top, and the save button sits just right of it, 2 pixels
            ' higher.
            pozyolu = AxMSFlexGrid1.Row
            ComboBox3.Left = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(2), True) + 5
            ComboBox3.Top = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
            Kaydet_birfiy.Left = ComboBox3.Left + ComboBox3.Width
            Kaydet_birfiy.Top = ComboBox3.Top - 2
            ' Items are rebuilt only while kitapdegistimi is True, and the flag is cleared after a
            ' successful load, so later clicks reuse the items already in ComboBox3.
            If kitapdegistimi = True Then

                ComboBox3.Items.Clear()
                Dim kitap As String = ""
                Dim c As Integer
                ' FindString returns -1 when no entry starts with kitapsecins; falling back to 0
                ' selects the first book. c is then used both as the ComboBox2 index and as the
                ' index into verikitapno.
                c = ComboBox2.FindString(kitapsecins)
                If (c < 0) Then
                    c = 0
                End If
                ComboBox2.SelectedIndex = c
                ' Odd book numbers read the table with the 2 suffix: a verikitapno(c) of "3" gives
                ' 3 Mod 2 = 1 and Veribankasiinsaat2, while "4" gives Veribankasiinsaat. Tefriş
                ' books always use one table. If veriadiana matches none of the four names, kitap
                ' stays empty, the query cannot run and the Catch shows the connection message.
                If veriadiana = "VeriBankasiKitaplari" Then
                    If Val(verikitapno(c)) Mod 2 <> 0 Then kitap = "Veribankasiinsaat2" Else kitap = "Veribankasiinsaat"
                ElseIf veriadiana = "VeriBankasiKitaplaritesisat" Then
                    If Val(verikitapno(c)) Mod 2 <> 0 Then kitap = "Veribankasitesisat2" Else kitap = "Veribankasitesisat"
                ElseIf veriadiana = "VeribankasiKitaplarielektrik" Then
                    If Val(verikitapno(c)) Mod 2 <> 0 Then kitap = "Veribankasielektrik2" Else kitap = "Veribankasielektrik"
                ElseIf veriadiana = "VeribankasiKitaplaritefris" Then
                    kitap = "Veribankasitefris"
                End If

                If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                ' table is shared with the other handlers and Fill adds to the rows already
                ' present, so it is emptied first to keep the last book's items from being listed
                ' again.
                ds.Clear()
                table.Clear()

                ' Rows with an empty Poz_No or Poz_Adi are skipped. The book number is bound as a
                ' parameter, but the table name is concatenated because a name cannot be a
                ' parameter.
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & kitap & " WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", verikitapno(c).ToString)
                adaptor.Fill(table)
                For Each row As DataRow In table.Rows
                    ' Each item reads "Poz_No - Poz_Adi".
                    ComboBox3.Items.Add(row("Poz_No") & " - " & row("Poz_Adi"))
                Next
                baglanti.Close()
                kitapdegistimi = False
            End If

            ' Only the item picker controls stay visible; the profile picker and TextBox5 are
            ' hidden so the two editors never show together.
            TextBox5.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_prf.Visible = False

            ComboBox2.Visible = True
            ComboBox3.Visible = True
            ComboBox3.Focus()
            Kaydet_birfiy.Visible = True
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Profile counterpart of the item picker: ComboBox5 goes over column 3 of the clicked row and
    ''' is reloaded from Veribankasiprofil on prfbaglanti only while prfkitapdegistimi is set.
    ''' </summary>
    Private Sub Profileklemenu_Click(sender As Object, e As EventArgs) Handles Profileklemenu.Click
        Try
            pozyolu = AxMSFlexGrid1.Row
            ComboBox5.Left = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(3), True) + 5
            ComboBox5.Top = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
            Kaydet_prf.Left = ComboBox5.Left + ComboBox5.Width
            Kaydet_prf.Top = ComboBox5.Top - 2
            If prfkitapdegistimi = True Then
                ' A local adapter and table are used, so the shared table and adaptor of the item
                ' picker are left untouched.
                Dim dataAdapter As New SQLiteDataAdapter()
                Dim table As New DataTable()

                ComboBox5.Items.Clear()
                Dim c As Integer
                ' The saved profile book name picks the entry; a missing name falls back to index
                ' 0, which also indexes veriprfno.
                c = ComboBox4.FindString(My.Settings.prfkitap)
                If (c < 0) Then
                    c = 0
                End If

                ComboBox4.SelectedIndex = c


                If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()

                dataAdapter.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiprofil WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", prfbaglanti)
                dataAdapter.SelectCommand.Parameters.AddWithValue("@sira", veriprfno(c).ToString)
                table.Clear()
                dataAdapter.Fill(table)
                For Each row As DataRow In table.Rows
                    ' Profile items add the weight after " _ ", as in "Poz_No - Poz_Adi _
                    ' Profil_Agirligi".
                    ComboBox5.Items.Add(row("Poz_No") & " - " & row("Poz_Adi") & " _ " & row("Profil_Agirligi"))
                Next


                prfbaglanti.Close()
                prfkitapdegistimi = False
            End If
            TextBox5.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            Kaydet_birfiy.Visible = False

            ComboBox4.Visible = True
            ComboBox5.Visible = True
            ComboBox5.Focus()
            Kaydet_prf.Visible = True
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            prfbaglanti.Close()
        End Try
    End Sub

    Private Sub VarsayilanBFKSecMenu_Click(sender As Object, e As EventArgs) Handles VarsayilanBFKSecMenu.Click
        Try
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            ' ComboBox1's caption picks the table that lists the books; if it matches none of the
            ' four captions, veriadiana keeps its previous value.
            If ComboBox1.Text = "İNŞAAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplari"
            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplaritesisat"
            ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                veriadiana = "VeribankasiKitaplarielektrik"
            ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                veriadiana = "VeribankasiKitaplaritefris"
            End If
            Dim kitapsenin As Integer

            If baglanti.State = ConnectionState.Closed Then baglanti.Open()

            adaptor.SelectCommand = New SQLiteCommand("Select * FROM " & veriadiana, baglanti)

            table.Clear()

            adaptor.Fill(table)
            ComboBox2.Items.Clear()
            ComboBox2.Text = ""
            ' Each row's Kitaplar field becomes one ComboBox2 entry in table order; the item
            ' picker later uses the selected index to pick from verikitapno.
            For Each Drow As DataRow In table.Rows
                ComboBox2.Items.Add(Drow("Kitaplar"))
            Next
            baglanti.Close()
            ' The index is not clamped here: when kitapsecins is not found, FindString gives -1
            ' and SelectedIndex = -1 leaves no book selected.
            kitapsenin = ComboBox2.FindString(kitapsecins)
            ComboBox2.SelectedIndex = kitapsenin
            ComboBox1.Visible = True
            ComboBox2.Visible = True
            ComboBox2.Focus()
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Dim dataAdapter As New SQLiteDataAdapter()
        Dim table As New DataTable()
        Try
            ' Every other picker, ComboBox1 included, is hidden so only the profile book list
            ' shows.
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Dim kitapsenin As Integer
            If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()
            dataAdapter.SelectCommand = New SQLiteCommand("Select * FROM VeribankasiKitaplariprofil", prfbaglanti)
            table.Clear()

            dataAdapter.Fill(table)
            ComboBox4.Items.Clear()
            ComboBox4.Text = ""
            For Each Drow As DataRow In table.Rows
                ComboBox4.Items.Add(Drow("Kitaplar"))
            Next


            prfbaglanti.Close()
            ' Same lookup as for ComboBox2, but against My.Settings.prfkitap; a missing name
            ' leaves nothing selected.
            kitapsenin = ComboBox4.FindString(My.Settings.prfkitap)
            ComboBox4.SelectedIndex = kitapsenin
            ComboBox4.Visible = True
            ComboBox4.Focus()
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            prfbaglanti.Close()
        End Try
    End Sub

    Private Sub HatalariDuzeltMenu_Click(sender As Object, e As EventArgs) Handles HatalariDuzeltMenu.Click
        ' Man_hataduzelt runs on every page, but the grid is recalculated and totalled only when
        ' Metraj, Metrajform or Ekmetraj1 is disabled.
        Fonksiyonlar.Man_hataduzelt(AxMSFlexGrid1)
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            hesaplamalar.Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
            hesaplamalar.Metraj_topla(AxMSFlexGrid1)
        End If
        MsgBox("Hatalar Düzeltilmiştir.", vbInformation, "DÜZELTME")
    End Sub


    Private Sub PozlariSiralaMenu_Click(sender As Object, e As EventArgs) Handles PozlariSiralaMenu.Click
        ' Sifre_reg.mesaj holds the answer; only Yes continues.
        Sifre_reg.mesaj = MsgBox("POZLAR KALICI ŞEKİLDE SIRALANACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", vbQuestion + vbYesNo, "SIRALAMA")
        If Sifre_reg.mesaj = vbYes Then
            ' Metraj and Ekmetraj1 are tested first, so mode 1 wins even if Metrajform is disabled
            ' too. After sorting, Saydirmetraj runs before the recalculation and totals. If none
            ' of the three is disabled nothing is sorted, yet the completion message still
            ' appears.
            If Metraj.Enabled = False Or Ekmetraj1.Enabled = False Then
                Fonksiyonlar.Man_sirayakoy(AxMSFlexGrid1, AxMSFlexGrid2, 1)
                Fonksiyonlar.Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                hesaplamalar.Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                hesaplamalar.Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajform.Enabled = False Then
                Fonksiyonlar.Man_sirayakoy(AxMSFlexGrid1, AxMSFlexGrid2, 2)
                Fonksiyonlar.Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                hesaplamalar.Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                hesaplamalar.Metraj_topla(AxMSFlexGrid1)
            End If
            MsgBox("Pozların Sıralanması Tamamlanmıştır", vbInformation, "SIRALAMA")
        End If
    End Sub

    Private Sub GeneleOranMenu_Click(sender As Object, e As EventArgs) Handles GeneleOranMenu.Click
        ' Under On Error Resume Next, a row whose cells cannot be divided, such as a blank column
        ' 7, keeps its old column 5 and the loop moves on.
        On Error Resume Next
        GruplaraOranMenu.Checked = False
        ' oransec1 and oransec2 are saved as an exclusive pair, so the chosen basis is kept across
        ' restarts.
        My.Settings.oransec1 = True
        My.Settings.oransec2 = False
        My.Settings.Save()
        For k As Integer = 1 To AxMSFlexGrid4.Rows - 1
            ' Column 5 gets the row's share of tem in percent: a column 7 value of 250 with tem
            ' 1000 gives 250 / 1000 * 100 = 25. The loop stops after row yuzdesat or the last row
            ' of AxMSFlexGrid4, whichever comes first.
            AxMSFlexGrid1.TextMatrix(k, 5) = (AxMSFlexGrid4.TextMatrix(k, 7) / tem * 100)
            If k = yuzdesat Then Exit For
        Next
    End Sub

    Private Sub GruplaraOranMenu_Click(sender As Object, e As EventArgs) Handles GruplaraOranMenu.Click
        On Error Resume Next
        GeneleOranMenu.Checked = False
        My.Settings.oransec1 = False
        My.Settings.oransec2 = True
        My.Settings.Save()
        ' The row bound is the same as for the general basis: rows 1 to yuzdesat, capped by
        ' AxMSFlexGrid4's last row.
        For k As Integer = 1 To AxMSFlexGrid4.Rows - 1
            ' Same calculation, but the share is taken against sem(2) instead of tem.
            AxMSFlexGrid1.TextMatrix(k, 5) = (AxMSFlexGrid4.TextMatrix(k, 7) / sem(2) * 100)
            If k = yuzdesat Then Exit For
        Next
    End Sub

    Private Sub WordBelgesineDonMenu_Click(sender As Object, e As EventArgs) Handles WordBelgesineDonMenu.Click
        On Error Resume Next
        Dim i1 As Integer
        ' Scans up from the last row to the first non-fixed row for the last row with text in any
        ' of columns 1 to Cols-2; Fonksiyonlar.yz1 keeps that row as the export bound. With data
        ' ending at row 12 of 30, yz1 stops at 12; if every row is blank the loop ends with yz1
        ' one below FixedRows.
        Dim [on] As Integer = AxMSFlexGrid1.Rows - 1
        Dim ab As Integer = AxMSFlexGrid1.FixedRows
        Dim aa As Integer
        For Fonksiyonlar.yz1 = [on] To ab Step -1
            For aa = 1 To AxMSFlexGrid1.Cols - 2 Step 1
                If Trim(AxMSFlexGrid1.TextMatrix(Fonksiyonlar.yz1, aa)) <> "" Then GoTo cik
            Next
        Next
cik:
        ' The first disabled control in this chain decides the export. A name, a number and the
        ' last row go to Exele_Cevir, Worda_Cevir or Exele_Cevirmah3, and the number differs per
        ' page (11, 7, 5, 4, 3 or 2).
        If Metraj.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_metraj", 11, Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Ekmetraj1.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_ekmetraj1", 11, Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Metrajform.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_metrajform", 11, Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_metrajicmali", 7, Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Metrajicmalbir.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_tekliffiyat_metrajicmali", 7, Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Goturubedelicmal.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_goturubedel_metrajicmali", 7, Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Teklificmal.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_birimfiyat_metrajicmali", 7, Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Mahal1.Enabled = False Then
            Girissifre.Worda_Cevir(textBox1.Text, "elektrik_mahallistesi_1", 3, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Mahal2.Enabled = False Then
            Girissifre.Worda_Cevir(textBox1.Text, "elektrik_mahallistesi_2", 4, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Mahal3.Enabled = False Then
            ' Mahal list 3 passes its own column count instead: the rightmost column whose row 0
            ' header has text, for example 9 when headers end at column 9. With no header text the
            ' loop ends with i1 at 0.
            For i1 = AxMSFlexGrid1.Cols - 1 To 1 Step -1
                If Trim(AxMSFlexGrid1.TextMatrix(0, i1)) <> "" Then
                    GoTo cık
                End If
            Next
cık:
            Girissifre.Exele_Cevirmah3("elektrik_mahallistesi_3", CByte(i1), Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Tarifler.Enabled = False Then
            Girissifre.Worda_Cevir(textBox1.Text, "elektrik_tarifler", 2, Fonksiyonlar.yz1, AxMSFlexGrid1, Me, False)
        ElseIf Pursantaj.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_pursantaj", 5, Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Mukayeseli.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_goturubedel_mukayeseli", 11, Fonksiyonlar.yz1, AxMSFlexGrid1)
        ElseIf Birimfiyatmukayeseli.Enabled = False Then
            Girissifre.Exele_Cevir("elektrik_birimfiyat_mukayeseli", 11, Fonksiyonlar.yz1, AxMSFlexGrid1)
        End If
    End Sub

    Private Sub Goturubedelmenu_Click(sender As Object, e As EventArgs) Handles Goturubedelmenu.Click
        Try
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
            End If
            ' The checks change before the file work, so they stay changed even if the Catch runs.
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
            ' icsonins.met is copied into icsonins1.met as 200-byte random-access records, using
            ' file numbers 23 and 24, which the Catch also closes.
            FileOpen(23, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            Sifre_reg.kayitno = 1
            ' Records 1 to 50 are copied and record 17 is replaced by the method text. Once
            ' EOF(23) reports the end, Karsilasma keeps the single space it was reset to, so the
            ' remaining records up to 50 are written as " ".
            Do
                Sifre_reg.Karsilasma = " "
                If EOF(23) = False Then FileGet(23, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                If Sifre_reg.kayitno = 17 Then
                    FilePut(24, "götürü bedel", Sifre_reg.kayitno)
                Else
                    FilePut(24, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                End If
                Sifre_reg.kayitno = Sifre_reg.kayitno + 1
            Loop Until Sifre_reg.kayitno > 50
            FileClose(23)
            FileClose(24)
            ' The original is deleted before the copy is renamed onto its name, because Rename
            ' fails when the target already exists.
            Kill(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
            Rename(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
            ' Column 8 holds the method only on the summary page; other pages keep their own values.
            If Metrajicmali.Enabled Then Exit Sub
            ' If any row already reads Götürü Bedel, the labels count as applied and are left
            ' alone; otherwise every non-blank column 8 cell is overwritten and blank rows stay
            ' blank.
            For kze = 1 To AxMSFlexGrid1.Rows - 1 Step 1
                If AxMSFlexGrid1.TextMatrix(kze, 8) = "Götürü Bedel" Then Exit Sub
            Next
            For kze = 1 To AxMSFlexGrid1.Rows - 1 Step 1
                If Trim(AxMSFlexGrid1.TextMatrix(kze, 8)) <> "" Then AxMSFlexGrid1.TextMatrix(kze, 8) = "Götürü Bedel"
            Next
        Catch
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    Private Sub Birimfiyatteklifmenu_Click(sender As Object, e As EventArgs) Handles Birimfiyatteklifmenu.Click
        Try
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
            End If
            Birimfiyatteklifmenu.Checked = True
            Goturubedelmenu.Checked = False
            FileOpen(23, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            Sifre_reg.kayitno = 1
            Do
                Sifre_reg.Karsilasma = " "
                If EOF(23) = False Then FileGet(23, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                ' Same rewrite as the lump-sum handler, with record 17 set to "birim fiyat
                ' teklif".
                If Sifre_reg.kayitno = 17 Then
                    FilePut(24, "birim fiyat teklif", Sifre_reg.kayitno)
                Else
                    FilePut(24, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                End If
                Sifre_reg.kayitno = Sifre_reg.kayitno + 1
            Loop Until Sifre_reg.kayitno > 50
            FileClose(23)
            FileClose(24)
            Kill(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
            Rename(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
            ' Column 8 holds the method only on the summary page; other pages keep their own values.
            If Metrajicmali.Enabled Then Exit Sub
            ' Labels become Birim Fiyat Teklif by the same rule: nothing changes if any row
            ' already has it; otherwise only non-blank cells are replaced.
            For kze = 1 To AxMSFlexGrid1.Rows - 1 Step 1
                If AxMSFlexGrid1.TextMatrix(kze, 8) = "Birim Fiyat Teklif" Then Exit Sub
            Next
            For kze = 1 To AxMSFlexGrid1.Rows - 1 Step 1
                If Trim(AxMSFlexGrid1.TextMatrix(kze, 8)) <> "" Then AxMSFlexGrid1.TextMatrix(kze, 8) = "Birim Fiyat Teklif"
            Next
        Catch
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

End Class
