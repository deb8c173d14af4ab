' Handles menu actions on a form that edits item books stored in a SQLite file. It can show a
' book's analysis rows, open the rename or new-book panel, clear the grid for bulk entry, insert
' typed grid rows into the book table and delete a whole book. The handlers share several
' form-level values set elsewhere in the class: the connection baglanti, the adapter, dataset and
' table, the book key saytablo and the table name veriadi. The insert and delete handlers close
' the connection in Finally. They then store the database file's last write time in settings and
' pass it to DegerYaz. Row_sonu sets form1say to the last filled grid row, which the insert
' progress bar depends on.
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the analysis records of the current book in the grid, one record per grid row, and
    ''' sets ten column widths first.
    ''' </summary>
    Private Sub AnalizleriGosterMenu_Click(sender As Object, e As EventArgs) Handles AnalizleriGosterMenu.Click
        Dim tabloadi As String = ""
        Dim sayi As Integer
        Try
            AxMSFlexGrid1.Clear()
            ' The grid is given 30000 rows, so records fill at most rows 1 to 29999. A record past
            ' that has no row to write into.
            AxMSFlexGrid1.Rows = 30000
            AxMSFlexGrid1.ColWidth(0) = 500
            AxMSFlexGrid1.ColWidth(1) = 1500
            AxMSFlexGrid1.ColWidth(2) = 1500
            AxMSFlexGrid1.ColWidth(3) = 5000
            AxMSFlexGrid1.ColWidth(4) = 1400
            AxMSFlexGrid1.ColWidth(5) = 800
            AxMSFlexGrid1.ColWidth(6) = 1250
            AxMSFlexGrid1.ColWidth(7) = 1250
            AxMSFlexGrid1.ColWidth(8) = 1250
            AxMSFlexGrid1.ColWidth(9) = 1250

            ' The analysis table is chosen from veriadi. If veriadi matches none of these names,
            ' tabloadi stays empty, the query cannot run and the Catch shows the failure message.
            If veriadi = "Veribankasiinsaat2" Then
                tabloadi = "Analizler2"
            ElseIf veriadi = "Veribankasiinsaat" Then
                tabloadi = "Analizler"
            ElseIf veriadi = "Veribankasitesisat2" Or veriadi = "Veribankasitesisat" Then
                tabloadi = "Analizlertesisat"
            ElseIf veriadi = "Veribankasielektrik2" Or veriadi = "Veribankasielektrik" Then
                tabloadi = "Analizlerelektrik"
            ElseIf veriadi = "Veribankasitefris" Then
                tabloadi = "Analizlertefris"
            End If

            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ' Fill adds rows to whatever the table already holds, so it is cleared first to keep
            ' an earlier book's records out of the grid.
            ds.Clear()
            table.Clear()
            ' Only the table name is joined into the text, because a parameter can stand for a
            ' value but not for a table. The book key is passed as a parameter, converted to a
            ' string.
            adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & tabloadi & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi", baglanti)
            adaptor.SelectCommand.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo.ToString)
            adaptor.Fill(table)
            Dim row As DataRow
            For Each row In table.Rows
                ' sayi starts at 0 and is raised before each write, so the first record lands in
                ' row 1 and row 0 is left as it is.
                sayi += 1
                AxMSFlexGrid1.TextMatrix(sayi, 0) = row("Poz_Kitaplik_Sirasi")
                AxMSFlexGrid1.TextMatrix(sayi, 1) = row("Poz_No")
                AxMSFlexGrid1.TextMatrix(sayi, 2) = row("Rayic_No")
                AxMSFlexGrid1.TextMatrix(sayi, 3) = row("Rayic_Adi")
                AxMSFlexGrid1.TextMatrix(sayi, 4) = row("Rayic_Miktar")
                AxMSFlexGrid1.TextMatrix(sayi, 5) = row("Rayic_Olcu_Birimi")
                AxMSFlexGrid1.TextMatrix(sayi, 6) = row("Rayic_Birim_Fiyati")
                AxMSFlexGrid1.TextMatrix(sayi, 7) = row("Rayic_Birim_Fiyat1")
                AxMSFlexGrid1.TextMatrix(sayi, 8) = row("Rayic_Birim_Fiyat2")
                AxMSFlexGrid1.TextMatrix(sayi, 9) = row("Rayic_Birim_Fiyat3")
            Next
            MsgBox("Tamamlandı")
        Catch
            MsgBox("Başarısız")
        Finally
            ' Finally closes the connection after both success and failure.
            baglanti.Close()
        End Try

    End Sub

    Private Sub KitapAdinidegirMenu_Click(sender As Object, e As EventArgs) Handles KitapAdinidegirMenu.Click
        ' The two built-in books are refused here, and the delete handler refuses the same two
        ' names.
        If ComboBox2.Text = "ÖZEL POZLARINIZ" Or ComboBox2.Text = "X-PROFİLLERİNİZ" Then
            MsgBox("BU KİTABIN ADINI DEĞİŞTİREMEZSİNİZ")
            Exit Sub
        End If
        ' Rename and new-book use the same panel. Only the label and the starting text differ:
        ' rename starts with the current book name, new-book with an empty box.
        Label4.Text = "KİTAP ADINI DEĞİŞTİRİN:"
        Panel3.Visible = True
        TextBox3.Text = ComboBox2.Text
    End Sub

    Private Sub YeniKitapEkleMenuItem_Click(sender As Object, e As EventArgs) Handles YeniKitapEkleMenuItem.Click
        Label4.Text = "YENİ KİTAP ADINI GİRİN:"
        Panel3.Visible = True
        TextBox3.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the grid for typing new items. The column layout is chosen from the category in
    ''' ComboBox1 by one of three book loaders.
    ''' </summary>
    Private Sub TopluKayitlaraGirişMenu_Click(sender As Object, e As EventArgs) Handles TopluKayitlaraGirişMenu.Click
        AxMSFlexGrid1.Clear()
        AxMSFlexGrid1.Rows = 30000

        If ComboBox1.Text = "PROFİL KİTAPLARI" Then
            Kitaprofil33()
        ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
            Kitapnormal11()
        ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
            Kitapnormaltes22()
        End If

        AxMSFlexGrid1.TopRow = 1

        ' Actions on saved records are switched off, because the grid now holds no stored rows.
        SecilipozsilMenu.Enabled = False
        Kitabi_komple_sil.Enabled = False
        Poz_analiz.Enabled = False
        Guncelle_poz.Enabled = False
        ContextMenuStrip1.Enabled = True

        ' Resets the undo and redo history. ReDim (1) leaves two slots (indices 0 and 1), and both
        ' counters go back to -1.
        ReDim Geri_Al_Yaziveri(1)
        ReDim Geri_Al_Rowveri(1)
        ReDim Geri_Al_Colveri(1)
        ReDim Al_Rowveri(1)
        ReDim Al_Colveri(1)
        ReDim Top_Rveri(1)
        Geri_Al_Sayacveri = -1
        ileri_Sayacveri = -1
    End Sub

    ''' <summary>
    ''' Inserts every filled grid row into the current book's table after a Yes confirmation, then
    ''' reloads the book.
    ''' </summary>
    Private Sub YeniPozlariEkleMenuItem_Click(sender As Object, e As EventArgs) Handles YeniPozlariEkleMenuItem.Click
        Dim sorguName As String = ""
        Dim UPD As Boolean
        mesaj = MsgBox("KİTABINIZA GİRDİĞİNİZ KALEMLER EKLENECEKTİR, DEVAM ETMAK İSTİYORMUSUNUZ?", vbQuestion + vbYesNo, "YENİ KALEMLER")
        If mesaj = vbNo Then
            Exit Sub
        End If
        Try

            ' The column set depends on the category. Profile books store four values,
            ' construction and furnishing eight, and plumbing and electrical nine, the extra one
            ' being Poz_Montaj_Fiyati.
            If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                sorguName = "INSERT INTO " & veriadi & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Profil_Agirligi) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Profil_Agirligi)"
            ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                sorguName = "INSERT INTO " & veriadi & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                sorguName = "INSERT INTO " & veriadi & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Montaj_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
            End If

            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()

            Dim EKL As New SQLiteCommand(sorguName, baglanti)
            Dim tr As SQLiteTransaction
            tr = baglanti.BeginTransaction
            With AxMSFlexGrid1
                Form1.Show()
                ' Row_sonu must run before Maximum is set, because it fills form1say. For example,
                ' if the last filled row is 12, Maximum becomes 13.
                Row_sonu()
                Form1.ProgressBar1.Maximum = form1say + 1
                Dim i As Integer
                ' Only rows with text in column 2 or 3 become new items. Every insert shares one
                ' transaction, so nothing is stored unless the loop finishes and Commit runs.
                ' Column 1 is never stored.
                For i = 1 To .Rows - 1
                    If Trim(.TextMatrix(i, 2)) <> "" Or Trim(.TextMatrix(i, 3)) <> "" Then
                        UPD = True
                        EKL.Parameters.Clear()

                        ' Every inserted row gets the currently selected book's key.
                        EKL.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo)
                        ' The cells stay until the book is reloaded after the commit, so a failed
                        ' insert leaves every row to be saved again.
                        EKL.Parameters.AddWithValue("@Poz_No", .TextMatrix(i, 2).ToString)
                        EKL.Parameters.AddWithValue("@Poz_Adi", .TextMatrix(i, 3).ToString)

                        If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                            ' A cell that fails IsNumeric is stored as 0. IsNumeric and the Single
                            ' conversion both follow the current culture's decimal separator.
                            If IsNumeric(.TextMatrix(i, 4)) Then
                                ' The weight is rounded to four decimals, so 1.23456 becomes
                                ' 1.2346.
                                EKL.Parameters.AddWithValue("@Profil_Agirligi", Math.Round(CType(.TextMatrix(i, 4), Single), 4))
                            Else
                                EKL.Parameters.AddWithValue("@Profil_Agirligi", 0)
                            End If

                        ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then

                            EKL.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(i, 4).ToString)

                            If IsNumeric(.TextMatrix(i, 5)) Then
                                ' Unit price is rounded to two decimals, for example 12.346
                                ' becomes 12.35. A non-numeric cell gives 0.
                                EKL.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(i, 5)), 2))
                            Else
                                EKL.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                            End If


                            ' In this layout the description is column 6. In the plumbing and
                            ' electrical layout it is column 7, because the montage price takes
                            ' column 6 there.
                            EKL.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(i, 6).ToString)
                            If IsNumeric(.TextMatrix(i, 7)) Then
                                ' A numeric year is stored as an integer. An empty or non-numeric
                                ' cell falls back to the current year.
                                EKL.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(i, 7)))
                            Else
                                EKL.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                            End If

                            If IsNumeric(.TextMatrix(i, 8)) Then
                                ' The percentage is stored as an integer, and a non-numeric cell
                                ' gives 0.
                                EKL.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(i, 8)))
                            Else
                                EKL.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                            End If

                        ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then

                            EKL.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(i, 4).ToString)

                                If IsNumeric(.TextMatrix(i, 5)) Then
                                    EKL.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(i, 5)), 2))
                                Else
                                    EKL.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                                End If


                            If IsNumeric(.TextMatrix(i, 6)) Then
                                ' Montage price follows the same rules as unit price: two
                                ' decimals, or 0 when not numeric.
                                EKL.Parameters.AddWithValue("@Poz_Montaj_Fiyati", Math.Round(CDbl(.TextMatrix(i, 6)), 2))
                            Else
                                EKL.Parameters.AddWithValue("@Poz_Montaj_Fiyati", 0)
                            End If


                            EKL.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(i, 7).ToString)

                            If IsNumeric(.TextMatrix(i, 8)) Then
                                ' Here the year comes from column 8 and the percentage from column
                                ' 9, one column to the right of the construction layout.
                                EKL.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(i, 8)))
                            Else
                                EKL.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                            End If

                            If IsNumeric(.TextMatrix(i, 9)) Then
                                EKL.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(i, 9)))
                            Else
                                EKL.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                            End If

                        End If

                        EKL.ExecuteNonQuery()

                            ' The progress bar moves only for rows up to form1say, so its value
                            ' stays within Maximum.
                            If form1say >= i Then
                                Form1.ProgressBar1.Value = i
                            End If
                    End If
                Next i
                ' With no qualifying rows the transaction is never committed. The book is reloaded,
                ' and Exit Sub still runs Finally, which records the file time.
                If UPD = False Then
                    ' With nothing to save, the progress form and connection are closed before the
                    ' message is shown.
                    Form1.Close()
                    baglanti.Close()
                    MsgBox("Kayıt Bulunamadı")
                    ComboBox2_SelectedIndexChanged(sender, e)
                    Exit Sub
                End If
                ' All inserts become permanent together at this point.
                tr.Commit()
                Refresh()
            End With
            Form1.Close()
            MsgBox("Yeni Kayıt Tamamlandı")
            ' Reloads the book so the grid shows the stored rows instead of the typed ones.
            ComboBox2_SelectedIndexChanged(sender, e)
        Catch
            ' Any failure during building or running the inserts ends here, before Commit.
            Form1.Close()
            MsgBox("Kaydetme Başarısız")
        Finally
            baglanti.Close()
            Form1.Close()
            ' Records when the database file was last written and passes that time to DegerYaz
            ' under "Veri Tarihi".
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Islemci_Serisifre & ".s3db").ToString
            My.Settings.Save()
            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the selected book from two tables: its items from veriadi by key, and its entries in
    ''' veriadiana by both key and book name.
    ''' </summary>
    Private Sub Kitabi_komple_sil_Click(sender As Object, e As EventArgs) Handles Kitabi_komple_sil.Click
        If ComboBox2.Text = "ÖZEL POZLARINIZ" Or ComboBox2.Text = "X-PROFİLLERİNİZ" Then
            MsgBox("BU KİTABI SİLEMEZSİNİZ")
            Exit Sub
        End If
        mesaj = MsgBox(ComboBox2.Text & " KİTABI KALICI ŞEKİLDE SİLİNECEKTİR, DEVAM ETMAK İSTİYORMUSUNUZ?", vbQuestion + vbYesNo, "SİL")
        If mesaj <> vbYes Then
            Exit Sub
        End If

        Try
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()

            Dim sorgu As String
            sorgu = "DELETE FROM " & veriadi & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
            Dim olustur As New SQLiteCommand(sorgu, baglanti)
            olustur.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo.ToString)
            olustur.ExecuteNonQuery()

            ' The second delete matches the key and also the book name in Kitaplar, so rows with
            ' the same key under another book name stay.
            sorgu = "DELETE FROM " & veriadiana & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi AND Kitaplar=@Kitaplar"
            olustur = New SQLiteCommand(sorgu, baglanti)
            olustur.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo.ToString)
            olustur.Parameters.AddWithValue("@Kitaplar", ComboBox2.Text)
            olustur.ExecuteNonQuery()

            Refresh()
            MsgBox("KİTAP silindi")
            ' Empties both book lists and the grid so no trace of the deleted book stays on
            ' screen.
            ComboBox2.Items.Clear()
            ComboBox3.Items.Clear()
            ComboBox2.Text = ""
            ComboBox3.Text = ""
            AxMSFlexGrid1.Clear()
        Catch
            MsgBox("Silme Başarısız")
        Finally
            baglanti.Close()
            'sıkıştırma başlangıcı
            Using baglantis As New SQLiteConnection("Data Source=|DataDirectory|\" & Islemci_Serisifre & ".s3db;Version=3;")
                baglantis.Open()
                Dim olustur As New SQLiteCommand("VACUUM", baglantis)
                olustur.ExecuteNonQuery()
            End Using
            'sıkıştırma bitişi
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Islemci_Serisifre & ".s3db").ToString
            My.Settings.Save()
            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
        End Try
    End Sub

    Private Sub ExelDuzYapistirMenu_Click(sender As Object, e As EventArgs) Handles ExelDuzYapistirMenu.Click
        ' Passes the grid's editable range, columns 1 to Cols-2 and rows 1 to Rows-1, to
        ' Yapisexelveriduz, together with the second grid. The last column is left out, as in
        ' Row_sonu.
        Yapisexelveriduz(AxMSFlexGrid1, AxMSFlexGrid2, 1, AxMSFlexGrid1.Cols - 2, 1, AxMSFlexGrid1.Rows - 1)
    End Sub
    ''' <summary>
    ''' Scans rows from the bottom up and leaves form1say on the first row, counting from the
    ''' bottom, with a non-blank cell in columns 1 to Cols-2. With data through row 12 of 30000,
    ''' form1say ends at 12. If every row is blank, the loop runs out and form1say ends at FixedRows
    ''' - 1.
    ''' </summary>
    Public Sub Row_sonu()   'row satırının sayısını buluyoruz
        On Error Resume Next
        With AxMSFlexGrid1

            For form1say = .Rows - 1 To .FixedRows Step -1

                For i As Byte = 1 To .Cols - 2

                    If Trim(.TextMatrix(form1say, i)) <> "" Then
                        Exit Sub
                    End If
                Next
            Next
        End With
    End Sub

    Private Sub ExelBosyapisMenu_Click(sender As Object, e As EventArgs) Handles ExelBosyapisMenu.Click
        ' Uses the same range as the plain paste menu, but hands it to Yapisexelveribos.
        Yapisexelveribos(AxMSFlexGrid1, AxMSFlexGrid2, 1, AxMSFlexGrid1.Cols - 2, 1, AxMSFlexGrid1.Rows - 1)
    End Sub
    Private Sub Veri_bankasi_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the grid height 250 units less than the form's height whenever the form is
        ' resized.
        AxMSFlexGrid1.Height = Me.Height - 250
    End Sub
End Class
