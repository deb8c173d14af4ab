' Menu handlers for the form's grid AxMSFlexGrid1. The first two open an editing overlay over the
' current row, a book combo plus an item combo and a save button, and fill it from SQLite tables
' on baglanti or prfbaglanti; two further handlers load the book lists that overlay reads. Item
' lists are reloaded only while kitapdegistimi or prfkitapdegistimi is True, and a successful load
' clears the flag. Other handlers repair, sort and recompute the grid, rewrite share column 5, and
' export the grid to a template chosen by which page control is disabled. The last two set record
' 17 of a 50-record file by copying it and swapping the copy in.
Imports System.Data.SQLite
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    Private Sub PozEkleMenu_Click(sender As Object, e As EventArgs) Handles PozEkleMenu.Click
        Dim poztablo As String
        Dim indekss As Integer

        Try
            ' Keeps the row the overlay was opened on in the shared field pozyolu.
            pozyolu = AxMSFlexGrid1.Row

            ' ColPos and RowPos return twips, so both are converted to pixels. RowPos is measured
            ' from the grid's top, which is why AxMSFlexGrid1.Top is added to the vertical
            ' position.
            ComboBox3.Left = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(2), True) + 5
            ComboBox3.Top = ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
            Kaydet_birfiy.Left = ComboBox3.Left + ComboBox3.Width
            Kaydet_birfiy.Top = ComboBox3.Top - 2

            ' When the flag is False the items from the last load are reused, so no query runs.
            If kitapdegistimi = True Then
                ComboBox3.Items.Clear()
                poztablo = ""
                ' FindString gives -1 when no book starts with kitapsecins, and the code then
                ' falls back to the first book. If ComboBox2 is empty, index 0 throws and the
                ' Catch reports it.
                indekss = ComboBox2.FindString(kitapsecins)
                If indekss < 0 Then
                    indekss = 0
                End If
                ComboBox2.SelectedIndex = indekss

                ' The table comes from veriadiana, which VarsayilanBFKSecMenu sets, and from the
                ' parity of the book number. Val("3") Mod 2 = 1 gives "Veribankasiinsaat2", and
                ' "4" gives "Veribankasiinsaat". verikitapno is read at the same index as
                ' ComboBox2, so the two must stay in the same order.
                If veriadiana = "VeriBankasiKitaplari" Then
                    If Val(verikitapno(indekss)) Mod 2 <> 0 Then
                        poztablo = "Veribankasiinsaat2"
                    Else
                        poztablo = "Veribankasiinsaat"
                    End If
                ElseIf veriadiana = "VeriBankasiKitaplaritesisat" Then
                    If Val(verikitapno(indekss)) Mod 2 <> 0 Then
                        poztablo = "Veribankasitesisat2"
                    Else
                        poztablo = "Veribankasitesisat"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplarielektrik" Then
                    If Val(verikitapno(indekss)) Mod 2 <> 0 Then
                        poztablo = "Veribankasielektrik2"
                    Else
                        poztablo = "Veribankasielektrik"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplaritefris" Then
                    ' The tefris group uses one table whatever the book number. If veriadiana
                    ' matches none of these branches, poztablo stays "" and the query throws into
                    ' the Catch.
                    poztablo = "Veribankasitefris"
                End If

                If baglanti.State = ConnectionState.Closed Then
                    baglanti.Open()
                End If

                ' table and ds are shared with other handlers. Fill adds rows to whatever is
                ' already there, so the table is emptied first.
                ds.Clear()
                table.Clear()
                ' Only the table name is built into the SQL text, and it is taken from the
                ' literals above. The book number is bound as a string parameter, and rows with an
                ' empty number or name are left out.
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & poztablo & " WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", verikitapno(indekss).ToString)

                adaptor.Fill(table)
                For Each row As DataRow In table.Rows
                    ComboBox3.Items.Add(row("Poz_No") & " - " & row("Poz_Adi"))
                Next

                baglanti.Close()

                ' The flag is cleared only after a full load. If an exception occurs it stays
                ' True, so the next click queries again.
                kitapdegistimi = False

            End If
            ' Hides the profile overlay and TextBox5, so only one overlay is visible at a time.
            TextBox5.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_prf.Visible = False
            ComboBox2.Visible = True
            ComboBox3.Visible = True
            ComboBox3.Focus()
            Kaydet_birfiy.Visible = True
        Catch ex As Exception
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Does the same for profiles at column 3. Each call gets its own adapter and table, and the
    ''' book comes from My.Settings.prfkitap.
    ''' </summary>
    Private Sub Profileklemenu_Click(sender As Object, e As EventArgs) Handles Profileklemenu.Click
        Dim prftable As DataTable
        Dim indekss As Integer
        Try
            pozyolu = AxMSFlexGrid1.Row

            ComboBox5.Left = ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(3), True) + 5
            ComboBox5.Top = ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
            Kaydet_prf.Left = ComboBox5.Left + ComboBox5.Width
            Kaydet_prf.Top = ComboBox5.Top - 2

            If prfkitapdegistimi = True Then
                Dim prfadaptor As New SQLiteDataAdapter
                prftable = New DataTable
                ComboBox5.Items.Clear()
                indekss = ComboBox4.FindString(My.Settings.prfkitap)
                If indekss < 0 Then indekss = 0
                ComboBox4.SelectedIndex = indekss

                If prfbaglanti.State = ConnectionState.Closed Then
                    prfbaglanti.Open()
                End If

                ' Every profile book is read from the single table Veribankasiprofil, filtered by
                ' veriprfno at the ComboBox4 index. The item text adds Profil_Agirligi after " _
                ' ".
                prfadaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & "Veribankasiprofil" & " WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", prfbaglanti)
                prfadaptor.SelectCommand.Parameters.AddWithValue("@sira", veriprfno(indekss).ToString)
                prftable.Clear()
                prfadaptor.Fill(prftable)
                For Each row As DataRow In prftable.Rows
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
        Catch ex As Exception
            MsgBox("Bağlantı Sağlanamadı.!")
            prfbaglanti.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Maps the ComboBox1 text to the book table name in veriadiana. Any other text keeps the
    ''' earlier value.
    ''' </summary>
    Private Sub VarsayilanBFKSecMenu_Click(sender As Object, e As EventArgs) Handles VarsayilanBFKSecMenu.Click
        Dim indeks As Integer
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

            If baglanti.State = ConnectionState.Closed Then
                baglanti.Open()
            End If
            ' Every book name in the Kitaplar column is loaded into ComboBox2, replacing the old
            ' items.
            adaptor.SelectCommand = New SQLiteCommand("Select * FROM " & veriadiana, baglanti)
            table.Clear()
            adaptor.Fill(table)
            ComboBox2.Items.Clear()
            ComboBox2.Text = ""
            For Each row As DataRow In table.Rows
                ComboBox2.Items.Add(row("Kitaplar"))
            Next
            baglanti.Close()

            ' Unlike the overlay handler, a missing match is not clamped here. SelectedIndex = -1
            ' leaves ComboBox2 with no selection.
            indeks = ComboBox2.FindString(kitapsecins)
            ComboBox2.SelectedIndex = indeks

            ComboBox1.Visible = True
            ComboBox2.Visible = True
            ComboBox2.Focus()
        Catch ex As Exception
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads profile book names from VeribankasiKitaplariprofil into ComboBox4. It hides every
    ''' other overlay control and shows only ComboBox4.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Dim prfadaptor As New SQLiteDataAdapter
        Dim prftable As New DataTable
        Dim indeks As Integer
        Try
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False

            If prfbaglanti.State = ConnectionState.Closed Then
                prfbaglanti.Open()
            End If
            prfadaptor.SelectCommand = New SQLiteCommand("Select * FROM " & "VeribankasiKitaplariprofil", prfbaglanti)
            prftable.Clear()
            prfadaptor.Fill(prftable)
            ComboBox4.Items.Clear()
            ComboBox4.Text = ""
            For Each row As DataRow In prftable.Rows
                ComboBox4.Items.Add(row("Kitaplar"))
            Next
            prfbaglanti.Close()
            indeks = ComboBox4.FindString(My.Settings.prfkitap)
            ComboBox4.SelectedIndex = indeks

            ComboBox4.Visible = True
            ComboBox4.Focus()
        Catch ex As Exception
            MsgBox("Bağlantı Sağlanamadı.!")
            prfbaglanti.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs Man_hataduzelt on every page. The recomputation and totals run only when Metraj,
    ''' Metrajform or Ekmetraj1 is disabled.
    ''' </summary>
    Private Sub HatalariDuzeltMenu_Click(sender As Object, e As EventArgs) Handles HatalariDuzeltMenu.Click
        Call Man_hataduzelt(AxMSFlexGrid1)
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Call Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
            Call Metraj_topla(AxMSFlexGrid1)
        End If
        MsgBox("Hatalar Düzeltilmiştir.", MsgBoxStyle.Information, "DÜZELTME")
    End Sub

    Private Sub PozlariSiralaMenu_Click(sender As Object, e As EventArgs) Handles PozlariSiralaMenu.Click
        ' Proceeds only after the user confirms with Yes.
        mesaj = MsgBox("POZLAR KALICI ŞEKİLDE SIRALANACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "SIRALAMA")
        If mesaj = vbYes Then
            ' Sort mode 1 serves Metraj and Ekmetraj1, and mode 2 serves Metrajform. After
            ' sorting, the rows are renumbered, then recomputed, then totalled, in that order, so
            ' totals use the new order.
            If Metraj.Enabled = False Or Ekmetraj1.Enabled = False Then
                Call Man_sirayakoy(AxMSFlexGrid1, AxMSFlexGrid2, 1)
                Call Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                Call Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajform.Enabled = False Then
                Call Man_sirayakoy(AxMSFlexGrid1, AxMSFlexGrid2, 2)
                Call Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                Call Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)
            End If
            MsgBox("Pozların Sıralanması Tamamlanmıştır", MsgBoxStyle.Information, "SIRALAMA")
        End If

    End Sub
    Private Sub GeneleOranMenu_Click(sender As Object, e As EventArgs) Handles GeneleOranMenu.Click
        ' With Resume Next, a row whose column 7 cannot be converted to a number keeps its old
        ' column-5 value, and the loop goes on.
        On Error Resume Next
        GruplaraOranMenu.Checked = False
        ' oransec1 and oransec2 are kept opposite and saved at once, so the choice persists.
        My.Settings.oransec1 = True
        My.Settings.oransec2 = False
        My.Settings.Save()
        For i = 1 To AxMSFlexGrid4.Rows - 1
            ' The row's column-7 value is taken as a percentage of tem. For example, 2500 / 10000
            ' * 100 writes 25. The loop stops at row yuzdesat even if AxMSFlexGrid4 has more rows.
            AxMSFlexGrid1.TextMatrix(i, 5) = (AxMSFlexGrid4.TextMatrix(i, 7) / tem) * 100
            If i = yuzdesat Then
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirrors GeneleOranMenu with the settings flags reversed.
    ''' </summary>
    Private Sub GruplaraOranMenu_Click(sender As Object, e As EventArgs) Handles GruplaraOranMenu.Click
        On Error Resume Next
        GeneleOranMenu.Checked = False
        My.Settings.oransec1 = False
        My.Settings.oransec2 = True
        My.Settings.Save()
        For i = 1 To AxMSFlexGrid4.Rows - 1
            ' Same as the overall share, but the divisor is sem(1). For example, 2500 / 5000 * 100
            ' gives 50.
            AxMSFlexGrid1.TextMatrix(i, 5) = (AxMSFlexGrid4.TextMatrix(i, 7) / sem(1)) * 100
            If i = yuzdesat Then
                Exit For
            End If
        Next
    End Sub
    Private Sub WordBelgesineDonMenu_Click(sender As Object, e As EventArgs) Handles WordBelgesineDonMenu.Click
        ' With Resume Next, a failing export call does not stop the handler and shows no message.
        On Error Resume Next
        Dim i As Integer

        Dim mm As Integer = AxMSFlexGrid1.Rows - 1
        Dim ms As Integer = AxMSFlexGrid1.FixedRows
        yz1 = mm
        ' Walks up from the last row to find the lowest row with text in columns 1 to Cols-2. GoTo
        ' 66 leaves both loops with yz1 on that row. With Rows = 20 and rows 13 to 19 blank, yz1 =
        ' 12. If every row is blank, yz1 ends at FixedRows - 1.
        Do While yz1 >= ms

            For i = 1 To AxMSFlexGrid1.Cols - 2

                If Trim(AxMSFlexGrid1.TextMatrix(yz1, i)) <> "" Then
                    GoTo 66
                End If

            Next
            yz1 = yz1 - 1
        Loop
66:
        ' The first disabled page control in this chain picks the template name and the column
        ' count passed on. Mahal1, Mahal2 and Tarifler go through Worda_Cevir with textBox1.Text,
        ' and the rest through Exele_Cevir.
        If Metraj.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_metraj", 11, yz1, AxMSFlexGrid1)
        ElseIf Ekmetraj1.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_ekmetraj1", 11, yz1, AxMSFlexGrid1)
        ElseIf Metrajform.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_metrajform", 11, yz1, AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_metrajicmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Metrajicmalbir.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_tekliffiyat_metrajicmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Goturubedelicmal.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_goturubedel_metrajicmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Teklificmal.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_birimfiyat_metrajicmali", 7, yz1, AxMSFlexGrid1)
        ElseIf Mahal1.Enabled = False Then
            Girissifre.Worda_Cevir(textBox1.Text, "tesisat_mahallistesi_1", 3, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Mahal2.Enabled = False Then
            Girissifre.Worda_Cevir(textBox1.Text, "tesisat_mahallistesi_2", 4, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Mahal3.Enabled = False Then
            ' Counts the columns from the last non-blank header cell. If every header is blank,
            ' the loop ends with i = 0.
            For i = AxMSFlexGrid1.Cols - 1 To 1 Step -1
                If Trim(AxMSFlexGrid1.TextMatrix(0, i)) <> "" Then
                    Exit For
                End If
            Next
            Girissifre.Exele_Cevirmah3("tesisat_mahallistesi_3", i, yz1, AxMSFlexGrid1)
        ElseIf Tarifler.Enabled = False Then
            Girissifre.Worda_Cevir(textBox1.Text, "tesisat_tarifler", 2, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Pursantaj.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_pursantaj", 5, yz1, AxMSFlexGrid1)
        ElseIf Mukayeseli.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_goturubedel_mukayeseli", 11, yz1, AxMSFlexGrid1)
        ElseIf Birimfiyatmukayeseli.Enabled = False Then
            Girissifre.Exele_Cevir("tesisat_birimfiyat_mukayeseli", 11, yz1, AxMSFlexGrid1)
        End If
    End Sub
    Private Sub Goturubedelmenu_Click(sender As Object, e As EventArgs) Handles Goturubedelmenu.Click
        Dim i As Integer
        Try
            ' Agbag runs first only when bilgisayar_sec is "KULLANICI".
            If bilgisayar_sec = "KULLANICI" Then
                Call Agbag()
            End If
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
            ' Both handlers use the fixed file numbers 23 and 24 with 200-byte records, so neither
            ' number may be open elsewhere at that moment.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            kayitno = 1
            Do
                ' Karsilasma is reset before each read, so a record past the end of the source is
                ' written as a single space and does not repeat the previous record.
                Karsilasma = " "
                If Not EOF(23) Then
                    FileGet(23, Karsilasma, kayitno)
                End If
                ' Record 17 is replaced by the method label, and records 1 to 50 are copied
                ' unchanged.
                If kayitno = 17 Then
                    FilePut(24, "götürü bedel", kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            FileClose(23)
            FileClose(24)
            ' The original is deleted and the copy renamed into its place. Because of this,
            ' icsonins1.met does not exist between calls.
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            ' Column 8 holds the method only on the summary page; other pages keep their own values.
            If Metrajicmali.Enabled Then Exit Sub
            ' If any row already carries the label, the grid is treated as done and left
            ' unchanged.
            For i = 1 To AxMSFlexGrid1.Rows - 1
                If AxMSFlexGrid1.TextMatrix(i, 8) = "Götürü Bedel" Then
                    Exit Sub
                End If
            Next i
            ' Relabels every non-blank column-8 cell and leaves blank ones blank. For example,
            ' "Birim Fiyat Teklif", "" and "Birim Fiyat Teklif" become "Götürü Bedel", "" and
            ' "Götürü Bedel".
            For i = 1 To AxMSFlexGrid1.Rows - 1
                If Trim(AxMSFlexGrid1.TextMatrix(i, 8)) <> "" Then
                    AxMSFlexGrid1.TextMatrix(i, 8) = "Götürü Bedel"
                End If
            Next i
        Catch
            ' Closes both file numbers so a later attempt can open them again.
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors Goturubedelmenu, writing "birim fiyat teklif" to record 17 and "Birim Fiyat Teklif"
    ''' to the grid.
    ''' </summary>
    Private Sub Birimfiyatteklifmenu_Click(sender As Object, e As EventArgs) Handles Birimfiyatteklifmenu.Click
        Dim i As Integer
        Try
            If bilgisayar_sec = "KULLANICI" Then
                Call Agbag()
            End If
            Birimfiyatteklifmenu.Checked = True
            Goturubedelmenu.Checked = False
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            kayitno = 1
            Do
                Karsilasma = " "
                If Not EOF(23) Then
                    FileGet(23, Karsilasma, kayitno)
                End If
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
            For i = 1 To AxMSFlexGrid1.Rows - 1
                If AxMSFlexGrid1.TextMatrix(i, 8) = "Birim Fiyat Teklif" Then
                    Exit Sub
                End If
            Next i
            For i = 1 To AxMSFlexGrid1.Rows - 1
                If Trim(AxMSFlexGrid1.TextMatrix(i, 8)) <> "" Then
                    AxMSFlexGrid1.TextMatrix(i, 8) = "Birim Fiyat Teklif"
                End If
            Next i
        Catch
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub


End Class
