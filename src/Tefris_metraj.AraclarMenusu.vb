' Menu handlers of the form that place lookup combo boxes over the current grid row, fill them
' from SQLite tables, recalculate or reorder the grid, rewrite percentage column 5, export the
' grid, and switch a setting kept in a random-access file. The item-list handlers share form-level
' state: veriadiana and kitapsecins pick the table and book, and the flags kitapdegistimi and
' prfkitapdegistimi trigger a reload only while True, after which they are cleared.
' VarsayilanBFKSecMenu_Click and ToolStripMenuItem3_Click fill the book lists ComboBox2 and
' ComboBox4, whose positions are then used as indexes into verikitapno and veriprfno. Several
' handlers choose their action by testing, in a fixed order, which of a set of controls is
' disabled.
Imports AxMSFlexGridLib
Imports System.Data.SQLite
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

#Region "declarations"
#End Region
    ''' <summary>
    ''' Stores the clicked grid row in pozyolu and shows ComboBox3 and its save button beside column
    ''' 2 of that row; grid positions are converted from twips before being used as pixel
    ''' coordinates.
    ''' </summary>
    Private Sub PozEkleMenu_Click(sender As Object, e As EventArgs) Handles PozEkleMenu.Click
        Try
            pozyolu = AxMSFlexGrid1.Row
            ' The left edge adds no grid offset while the top adds AxMSFlexGrid1.Top; both get a 5
            ' pixel inset, and the save button sits just right of the combo box, 2 pixels higher.
            ComboBox3.Left = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(2), True) + 5
            ComboBox3.Top = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
            Kaydet_birfiy.Left = ComboBox3.Left + ComboBox3.Width
            Kaydet_birfiy.Top = ComboBox3.Top - 2
            ' The item list is rebuilt only while the flag is set; otherwise the items loaded by
            ' an earlier click are reused without querying the database.
            If kitapdegistimi = True Then
                ComboBox3.Items.Clear()
                Dim tabloadi As String = ""
                ' FindString returns -1 when kitapsecins matches no book, so the first book is
                ' used instead; the same index then reads verikitapno, so that array must follow
                ' the order of ComboBox2's items.
                Dim indx As Integer = ComboBox2.FindString(kitapsecins)
                If indx < 0 Then indx = 0
                ComboBox2.SelectedIndex = indx
                If veriadiana = "VeriBankasiKitaplari" Then
                    ' Odd book numbers read the table ending in 2 and even ones the base table;
                    ' for example "7" gives Veribankasiinsaat2 and "8" gives Veribankasiinsaat,
                    ' while a non-numeric entry gives 0 through Val and counts as even.
                    If Val(verikitapno(indx)) Mod 2 <> 0 Then
                        tabloadi = "Veribankasiinsaat2"
                    Else
                        tabloadi = "Veribankasiinsaat"
                    End If
                ElseIf veriadiana = "VeriBankasiKitaplaritesisat" Then
                    If Val(verikitapno(indx)) Mod 2 <> 0 Then
                        tabloadi = "Veribankasitesisat2"
                    Else
                        tabloadi = "Veribankasitesisat"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplarielektrik" Then
                    If Val(verikitapno(indx)) Mod 2 <> 0 Then
                        tabloadi = "Veribankasielektrik2"
                    Else
                        tabloadi = "Veribankasielektrik"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplaritefris" Then
                    ' This category has a single table regardless of the book number; with any
                    ' other veriadiana value tabloadi stays empty, the query fails and the Catch
                    ' block shows its message.
                    tabloadi = "Veribankasitefris"
                End If
                If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                ' table is also filled by VarsayilanBFKSecMenu_Click, so it is cleared here to
                ' keep Fill from appending to the book rows left from that query.
                ds.Clear()
                table.Clear()
                ' Only the table name is joined into the SQL text, taken from the fixed choices
                ' above; the book number travels through the @sira parameter, and rows with an
                ' empty item number or name are left out.
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & tabloadi & " WHERE " & "Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", verikitapno(indx).ToString)
                adaptor.Fill(table)
                For Each r As DataRow In table.Rows
                    ' Each item is shown as the item number and name joined by " - ".
                    ComboBox3.Items.Add(r("Poz_No") & " - " & r("Poz_Adi"))
                Next
                baglanti.Close()
                ' The flag is cleared only after a successful load; if the query throws, it stays
                ' True and the next click tries again.
                kitapdegistimi = False
            End If
            ' The text box and profile editors are hidden so that only the item editor is visible.
            TextBox5.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_prf.Visible = False
            ComboBox2.Visible = True
            ComboBox3.Visible = True
            ComboBox3.Focus()
            Kaydet_birfiy.Visible = True
        Catch
            ' Any failure in the block, such as an unknown table or an index past the end of
            ' verikitapno, ends here, and the connection is closed so the next attempt reopens it.
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Profile counterpart of PozEkleMenu_Click: ComboBox5 and Kaydet_prf go over column 3 of the
    ''' current row, and the book is found from My.Settings.prfkitap and indexes veriprfno.
    ''' </summary>
    Private Sub Profileklemenu_Click(sender As Object, e As EventArgs) Handles Profileklemenu.Click
        Try
            Dim indx As Integer
            Dim adp As SQLiteDataAdapter
            Dim dt As DataTable
            pozyolu = AxMSFlexGrid1.Row
            ComboBox5.Left = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(3), True) + 5
            ComboBox5.Top = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
            Kaydet_prf.Left = ComboBox5.Left + ComboBox5.Width
            Kaydet_prf.Top = ComboBox5.Top - 2
            If prfkitapdegistimi = True Then
                ' The adapter and table are local and created for each reload, so this path shares
                ' no rows with the item lookups.
                adp = New SQLiteDataAdapter
                dt = New DataTable
                ComboBox5.Items.Clear()
                indx = ComboBox4.FindString(My.Settings.prfkitap)
                If indx < 0 Then indx = 0
                ComboBox4.SelectedIndex = indx
                If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()
                adp.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiprofil WHERE " & "Poz_No <> '' AND Poz_Adi <> '' AND" & " Poz_Kitaplik_Sirasi=@sira", prfbaglanti)
                adp.SelectCommand.Parameters.AddWithValue("@sira", veriprfno(indx).ToString)
                dt.Clear()
                adp.Fill(dt)
                For Each r As DataRow In dt.Rows
                    ' Profile items carry a third part, the profile weight, after " _ ".
                    ComboBox5.Items.Add(r("Poz_No") & " - " & r("Poz_Adi") & " _ " & r("Profil_Agirligi"))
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
    ''' <summary>
    ''' Maps the work category shown in ComboBox1 to its book table, keeps it in veriadiana for
    ''' PozEkleMenu_Click, and lists the Kitaplar column in ComboBox2; an unmatched category leaves
    ''' veriadiana at its previous value.
    ''' </summary>
    Private Sub VarsayilanBFKSecMenu_Click(sender As Object, e As EventArgs) Handles VarsayilanBFKSecMenu.Click
        Try
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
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
            ComboBox2.Items.Clear()
            ComboBox2.Text = ""
            For Each r As DataRow In table.Rows
                ComboBox2.Items.Add(r("Kitaplar"))
            Next
            baglanti.Close()
            Dim indx As Integer
            ' Unlike PozEkleMenu_Click there is no fallback here: when kitapsecins is not found,
            ' SelectedIndex becomes -1 and the selection is cleared.
            indx = ComboBox2.FindString(kitapsecins)
            ComboBox2.SelectedIndex = indx
            ComboBox1.Visible = True
            ComboBox2.Visible = True
            ComboBox2.Focus()
        Catch ctr As Exception
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern for profile books: the VeribankasiKitaplariprofil rows over prfbaglanti fill
    ''' ComboBox4, preselecting My.Settings.prfkitap or clearing the selection when it is not found.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Dim adp As New SQLiteDataAdapter
        Dim dt As New DataTable
        Try
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()
            adp.SelectCommand = New SQLiteCommand("Select * FROM VeribankasiKitaplariprofil", prfbaglanti)
            dt.Clear()
            adp.Fill(dt)
            ComboBox4.Items.Clear()
            ComboBox4.Text = ""
            For Each r As DataRow In dt.Rows
                ComboBox4.Items.Add(r("Kitaplar"))
            Next
            prfbaglanti.Close()
            Dim indx As Integer = ComboBox4.FindString(My.Settings.prfkitap)
            ComboBox4.SelectedIndex = indx
            ComboBox4.Visible = True
            ComboBox4.Focus()
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            prfbaglanti.Close()
        End Try
    End Sub
    Private Sub HatalariDuzeltMenu_Click(sender As Object, e As EventArgs) Handles HatalariDuzeltMenu.Click
        ' Recalculation and totals run only when Metraj, Metrajform or Ekmetraj1 is disabled, and
        ' Metraj_hesaptt always runs before Metraj_topla so the totals use recalculated values.
        Man_hataduzelt(AxMSFlexGrid1)
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        End If
        MsgBox("Hatalar Düzeltilmiştir.", MsgBoxStyle.Information, "DÜZELTME")
    End Sub
    Private Sub PozlariSiralaMenu_Click(sender As Object, e As EventArgs) Handles PozlariSiralaMenu.Click

        ' The answer is kept in Sifre_reg.mesaj and only Yes proceeds.
        Sifre_reg.mesaj = MsgBox("POZLAR KALICI ŞEKİLDE SIRALANACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SIRALAMA")
        If Sifre_reg.mesaj = vbYes Then
            ' Metraj or Ekmetraj1 disabled selects mode 1 and Metrajform mode 2, with the first
            ' branch winning if both apply; in any other state nothing is sorted, yet the
            ' completion message still appears.
            If Metraj.Enabled = False Or Ekmetraj1.Enabled = False Then
                Man_sirayakoy(AxMSFlexGrid1, AxMSFlexGrid2, 1)
                Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajform.Enabled = False Then
                Man_sirayakoy(AxMSFlexGrid1, AxMSFlexGrid2, 2)
                Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
            End If
            MsgBox("Pozların Sıralanması Tamamlanmıştır", MsgBoxStyle.Information, "SIRALAMA")
        End If

    End Sub

#Region "hesaptopluOrandegis"
    ''' <summary>
    ''' Saves the choice (oransec1 on, oransec2 off) and writes into column 5 each row's column 7
    ''' value from AxMSFlexGrid4 divided by tem, times 100; for example 250 over a tem of 1000 gives
    ''' 25. The loop stops after row yuzdesat or at the last row of AxMSFlexGrid4, whichever comes
    ''' first, and a row whose conversion fails is skipped.
    ''' </summary>
    Private Sub GeneleOranMenu_Click(sender As Object, e As EventArgs) Handles GeneleOranMenu.Click
        On Error Resume Next
        GruplaraOranMenu.Checked = False
        My.Settings.oransec1 = True
        My.Settings.oransec2 = False
        My.Settings.Save()
        For j As Integer = 1 To AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid1.TextMatrix(j, 5) = (AxMSFlexGrid4.TextMatrix(j, 7) / tem * 100)
            If j = yuzdesat Then Exit For
        Next
    End Sub
    ''' <summary>
    ''' Group variant of the rate: saves the opposite setting pair and unchecks the general-rate
    ''' item.
    ''' </summary>
    Private Sub GruplaraOranMenu_Click(sender As Object, e As EventArgs) Handles GruplaraOranMenu.Click
        On Error Resume Next
        GeneleOranMenu.Checked = False
        My.Settings.oransec1 = False
        My.Settings.oransec2 = True
        My.Settings.Save()
        For j As Integer = 1 To AxMSFlexGrid4.Rows - 1
            ' Same as the general rate, except the divisor is sem(3) instead of tem.
            AxMSFlexGrid1.TextMatrix(j, 5) = (AxMSFlexGrid4.TextMatrix(j, 7) / sem(3) * 100)
            If j = yuzdesat Then Exit For
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Finds the last filled row and hands the grid to one export routine, picked by the first
    ''' disabled control in the list below, together with a name and a column count.
    ''' </summary>
    Private Sub WordBelgesineDonMenu_Click(sender As Object, e As EventArgs) Handles WordBelgesineDonMenu.Click
        On Error Resume Next


        Dim xi, xj, say As Integer
        ' Scans upward: a row counts as filled when any cell from column 1 to Cols-2 has text, so
        ' column 0 and the last column are ignored. For example, text last appearing in row 12
        ' leaves yz1 at 12, and a grid with no text leaves it at FixedRows - 1.
        xj = AxMSFlexGrid1.Rows - 1
        xi = AxMSFlexGrid1.FixedRows
        yz1 = xj
        Do While yz1 >= xi
            say = 1
            While say <= AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, say)) <> "" Then Exit Do
                say = say + 1
            End While

            yz1 = yz1 - 1
        Loop
        ' Each branch ends with Exit Sub, so only the first disabled control in this order
        ' produces an export.
        If Metraj.Enabled = False Then Exele_Cevir("tefris_metraj", 11, yz1, AxMSFlexGrid1) : Exit Sub
        If Ekmetraj1.Enabled = False Then Exele_Cevir("tefris_ekmetraj1", 11, yz1, AxMSFlexGrid1) : Exit Sub
        If Metrajform.Enabled = False Then Exele_Cevir("tefris_metrajform", 11, yz1, AxMSFlexGrid1) : Exit Sub
        If Metrajicmali.Enabled = False Then Exele_Cevir("tefris_metrajicmali", 7, yz1, AxMSFlexGrid1) : Exit Sub
        If Metrajicmalbir.Enabled = False Then Exele_Cevir("tefris_tekliffiyat_metrajicmali", 7, yz1, AxMSFlexGrid1) : Exit Sub
        If Goturubedelicmal.Enabled = False Then Exele_Cevir("tefris_goturubedel_metrajicmali", 7, yz1, AxMSFlexGrid1) : Exit Sub
        If Teklificmal.Enabled = False Then Exele_Cevir("tefris_birimfiyat_metrajicmali", 7, yz1, AxMSFlexGrid1) : Exit Sub
        ' These page types go to Worda_Cevir with textBox1's text and the form; the others go to
        ' Exele_Cevir.
        If Mahal1.Enabled = False Then Worda_Cevir(textBox1.Text, "tefris_mahallistesi_1", 3, yz1, AxMSFlexGrid1, Me, False) : Exit Sub
        If Mahal2.Enabled = False Then Worda_Cevir(textBox1.Text, "tefris_mahallistesi_2", 4, yz1, AxMSFlexGrid1, Me, False) : Exit Sub
        If Mahal3.Enabled = False Then
            ' The column count comes from header row 0: the rightmost column with a non-blank
            ' header, so headers through column 6 give 6, and all-blank headers give 0.
            Dim ss_sutun As Integer = AxMSFlexGrid1.Cols - 1
            While ss_sutun >= 1
                If Trim(AxMSFlexGrid1.TextMatrix(0, ss_sutun)) <> "" Then
                    Exit While
                End If
                ss_sutun -= 1
            End While
            Exele_Cevirmah3("tefris_mahallistesi_3", CByte(ss_sutun), yz1, AxMSFlexGrid1) : Exit Sub
        End If
        If Tarifler.Enabled = False Then Worda_Cevir(textBox1.Text, "tefris_tarifler", 2, yz1, AxMSFlexGrid1, Me, False) : Exit Sub
        If Pursantaj.Enabled = False Then Exele_Cevir("tefris_pursantaj", 5, yz1, AxMSFlexGrid1) : Exit Sub
        If Mukayeseli.Enabled = False Then Exele_Cevir("tefris_goturubedel_mukayeseli", 11, yz1, AxMSFlexGrid1) : Exit Sub
        If Birimfiyatmukayeseli.Enabled = False Then Exele_Cevir("tefris_birimfiyat_mukayeseli", 11, yz1, AxMSFlexGrid1) : Exit Sub

    End Sub

    ''' <summary>
    ''' Records the chosen method by copying records 1 to 50 of icsonins.met into icsonins1.met with
    ''' record 17 replaced, then deleting the original and renaming the copy into its place. Both
    ''' files use random access with 200-byte records, and because the copy is finished before the
    ''' delete, a failure while copying leaves the original file in place.
    ''' </summary>
    Private Sub Goturubedelmenu_Click(sender As Object, e As EventArgs) Handles Goturubedelmenu.Click
        Try
            If bilgisayar_sec = "KULLANICI" Then Agbag()

            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            kayitno = 1
            Do
                Karsilasma = " "
                ' Once EOF reports the end of the source, Karsilasma keeps the single space set
                ' above, so the copy is always written out to 50 records.
                If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                ' Record 17 holds the pricing method text.
                If kayitno = 17 Then
                    FilePut(24, "götürü bedel", kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            FileClose(23)
            FileClose(24)
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            ' Column 8 holds the method only on the summary page; other pages keep their own values.
            If Metrajicmali.Enabled Then Exit Sub
            ' If any row already shows "Götürü Bedel" the grid is left as it is; otherwise every
            ' non-blank cell in column 8 is overwritten with it.
            For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                If AxMSFlexGrid1.TextMatrix(i, 8) = "Götürü Bedel" Then Exit Sub
            Next
            For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                If Trim(AxMSFlexGrid1.TextMatrix(i, 8)) <> "" Then AxMSFlexGrid1.TextMatrix(i, 8) = "Götürü Bedel"
            Next
        Catch
            ' Both file numbers are closed here so that 23 and 24 can be opened again on the next
            ' attempt.
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    ''' <summary>
    ''' Same rewrite as Goturubedelmenu_Click, with record 17 set to "birim fiyat teklif" and the
    ''' grid label "Birim Fiyat Teklif"; the two handlers keep their check marks mutually exclusive.
    ''' </summary>
    Private Sub Birimfiyatteklifmenu_Click(sender As Object, e As EventArgs) Handles Birimfiyatteklifmenu.Click
        Try
            If bilgisayar_sec = "KULLANICI" Then Agbag()

            Birimfiyatteklifmenu.Checked = True
            Goturubedelmenu.Checked = False
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            kayitno = 1
            Do
                Karsilasma = " "
                If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                If kayitno = 17 Then
                    FilePut(24, "birim fiyat teklif", kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            FileClose(23)
            FileClose(24)

            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            ' Column 8 holds the method only on the summary page; other pages keep their own values.
            If Metrajicmali.Enabled Then Exit Sub
            For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                If AxMSFlexGrid1.TextMatrix(i, 8) = "Birim Fiyat Teklif" Then Exit Sub
            Next
            For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                If Trim(AxMSFlexGrid1.TextMatrix(i, 8)) <> "" Then AxMSFlexGrid1.TextMatrix(i, 8) = "Birim Fiyat Teklif"
            Next
        Catch
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try

    End Sub

#Region "anadegiskenler"

#End Region
End Class
