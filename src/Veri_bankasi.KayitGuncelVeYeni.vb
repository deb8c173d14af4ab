' Saves edits from the book grid into the SQLite table named by veriadi, choosing for each row
' between updating a stored item and inserting a new one. One click handler drives the whole flow:
' it asks for confirmation, runs an update pass in which a matched row is cleared from the grid,
' then inserts every row that still has a Poz_No inside one transaction. The book type chosen in
' ComboBox1 decides which grid columns map to which table columns and which of them must be
' numeric. Progress is shown on Form1's bar across both passes, and on every exit the connection
' is closed and the database file's write time is stored as the data date.
Imports System.Data.SQLite
Imports System.IO
Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the grid rows of the current book in two passes. First each row with a Poz_No in
    ''' column 2 is tried as an UPDATE. Then every row still holding a Poz_No is INSERTed inside one
    ''' transaction. Updated rows are cleared, so the second pass only sees rows the first pass did
    ''' not clear.
    ''' </summary>
    Private Sub KayitGuncelVeYeniMenu_Click(sender As Object, e As EventArgs) Handles KayitGuncelVeYeniMenu.Click
        ' Any exception from either pass lands in the Catch, which shows a failure message and
        ' does not rethrow. The pass-one updates run outside the transaction, so they stay written
        ' even when a later insert fails.
        Try

            ' MDuz starts False and is set only when some row has a Poz_No, so after pass one it
            ' tells whether the grid held anything to save at all.
            Dim MDuz As Boolean
            ' SatirDb holds the UPDATE text rebuilt for each row, because the set of columns it
            ' writes depends on which cells that row fills; YazmaKodu holds the single INSERT text
            ' shared by all rows.
            Dim SatirDb As String
            Dim YazmaKodu As String
            ' Answering No exits inside the Try, so the Finally block still runs: it closes the
            ' connection and rewrites the data-date setting. The grid is reloaded only when nothing
            ' typed is left unsaved, so after No or a failed save the rows stay in it.
            mesaj = MsgBox("KİTABINIZA GİRDİĞİNİZ KALEMLER VARSA GÜNCELLENECEK YOKSA EKLENECEKTİR, DEVAM ETMAK İSTİYORMUSUNUZ?", vbQuestion + vbYesNo, "GÜNCELLEME VE YENİ KALEMLER")
            If mesaj = vbNo Then Exit Sub
            ' Open is called only when the connection is closed, so a connection left open
            ' elsewhere is reused instead of being opened a second time.
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()
            Dim Kontrol As Boolean
            With AxMSFlexGrid1
                ' Form1 serves as the progress window; it is closed on the success path, the
                ' no-record path and again in Catch and Finally.
                Form1.Show()
                Row_sonu()
                ' The bar covers two passes of form1say steps each, plus one. With form1say = 10
                ' the Maximum is 21: for rows 1 to 10, pass one sets values 1 to 10 and pass two
                ' sets 11 to 20.
                Form1.ProgressBar1.Maximum = form1say + form1say + 1
                ' Row 0 is never read; both passes start at row 1.
                For Satir = 1 To .Rows - 1
                    ' Column 2 holds Poz_No, and a row with a blank Poz_No is neither updated nor
                    ' inserted.
                    If Trim(.TextMatrix(Satir, 2)) <> "" Then
                        MDuz = True
                        SatirDb = ""
                        If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                            ' Profile books have three update forms: a name and a numeric weight
                            ' set both; a numeric weight alone sets only the weight; a name with
                            ' an empty or non-numeric weight sets only the name. Any other row
                            ' skips the update and, because it still has a Poz_No, goes to the
                            ' insert pass.
                            If Trim(.TextMatrix(Satir, 3)) <> "" And Trim(.TextMatrix(Satir, 4)) <> "" And IsNumeric(.TextMatrix(Satir, 4)) Then
                                SatirDb = "UPDATE " & veriadi & " Set Poz_Adi = @Poz_Adi, Profil_Agirligi = @Profil_Agirligi WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"
                            ElseIf Trim(.TextMatrix(Satir, 3)) = "" And Trim(.TextMatrix(Satir, 4)) <> "" And IsNumeric(.TextMatrix(Satir, 4)) Then
                                SatirDb = "UPDATE " & veriadi & " Set Profil_Agirligi = @Profil_Agirligi WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"
                            ElseIf Trim(.TextMatrix(Satir, 3)) <> "" Then
                                SatirDb = "UPDATE " & veriadi & " Set Poz_Adi = @Poz_Adi WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"
                            Else
                                Continue For
                            End If
                        ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                            SatirDb = "UPDATE " & veriadi & " Set "
                            Kontrol = False
                            ' A cell adds its SET clause when it is non-empty and either numeric
                            ' or not one of the number columns 5, 7 and 8. For example, "abc" in
                            ' column 5 is left out, while any non-empty text in column 6 is
                            ' written.
                            For SutunSayisi As Byte = 3 To .Cols - 1
                                If Trim(.TextMatrix(Satir, SutunSayisi)) <> "" And (IsNumeric(.TextMatrix(Satir, SutunSayisi)) Or (SutunSayisi <> 5 And SutunSayisi <> 7 And SutunSayisi <> 8)) Then
                                    Kontrol = True
                                    Select Case SutunSayisi
                                        Case 3
                                            SatirDb = SatirDb + "Poz_Adi = @Poz_Adi, "
                                        Case 4
                                            SatirDb = SatirDb + "Poz_Olcu_Birimi = @Poz_Olcu_Birimi, "
                                        Case 5
                                            SatirDb = SatirDb + "Poz_Birim_Fiyati = @Poz_Birim_Fiyati, "
                                        Case 6
                                            SatirDb = SatirDb + "Poz_Tarifi = @Poz_Tarifi, "
                                        Case 7
                                            SatirDb = SatirDb + "Poz_Fiyat_Tarihi = @Poz_Fiyat_Tarihi, "
                                        Case 8
                                            SatirDb = SatirDb + "Poz_Kar_Yuz = @Poz_Kar_Yuz, "
                                    End Select
                                End If
                            Next
                            ' Kontrol stays False when no cell qualified, which would leave the
                            ' text ending in "Set " with no clause. The row then skips the update
                            ' and is left for the insert pass.
                            If Kontrol = False Then
                                Continue For
                            Else
                                Dim say As Integer
                                say = Len(SatirDb)
                                ' Drops the trailing ", " of the last clause. For example, "UPDATE
                                ' T Set Poz_Adi = @Poz_Adi, " becomes "UPDATE T Set Poz_Adi =
                                ' @Poz_Adi" before the WHERE is appended.
                                SatirDb = Mid(SatirDb, 1, say - 2)
                                SatirDb = SatirDb & " WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"
                            End If
                        ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                            SatirDb = "UPDATE " & veriadi & " Set "
                            Kontrol = False
                            For SutunSayisi As Byte = 3 To .Cols - 1
                                ' This is the same rule as in the other book types, but here the
                                ' number columns are 5, 6, 8 and 9. Poz_Montaj_Fiyati sits at
                                ' column 6, which moves Tarifi, Fiyat_Tarihi and Kar_Yuz one
                                ' column to the right.
                                If Trim(.TextMatrix(Satir, SutunSayisi)) <> "" And (IsNumeric(.TextMatrix(Satir, SutunSayisi)) Or (SutunSayisi <> 5 And SutunSayisi <> 6 And SutunSayisi <> 8 And SutunSayisi <> 9)) Then
                                    Kontrol = True
                                    Select Case SutunSayisi
                                        Case 3
                                            SatirDb = SatirDb + "Poz_Adi = @Poz_Adi, "
                                        Case 4
                                            SatirDb = SatirDb + "Poz_Olcu_Birimi = @Poz_Olcu_Birimi, "
                                        Case 5
                                            SatirDb = SatirDb + "Poz_Birim_Fiyati = @Poz_Birim_Fiyati, "
                                        Case 6
                                            SatirDb = SatirDb + "Poz_Montaj_Fiyati = @Poz_Montaj_Fiyati, "
                                        Case 7
                                            SatirDb = SatirDb + "Poz_Tarifi = @Poz_Tarifi, "
                                        Case 8
                                            SatirDb = SatirDb + "Poz_Fiyat_Tarihi = @Poz_Fiyat_Tarihi, "
                                        Case 9
                                            SatirDb = SatirDb + "Poz_Kar_Yuz = @Poz_Kar_Yuz, "
                                    End Select
                                End If
                            Next
                            If Kontrol = False Then
                                Continue For
                            Else
                                Dim say As Integer
                                say = Len(SatirDb)
                                SatirDb = Mid(SatirDb, 1, say - 2)
                                SatirDb = SatirDb & " WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"
                            End If
                        End If
                        Dim deger As Integer
                        ' A new command is built for each row because the UPDATE text differs from
                        ' row to row.
                        Dim sorgu As New SQLiteCommand(SatirDb, baglanti)
                        sorgu.Parameters.Clear()
                        ' saytablo is bound to Poz_Kitaplik_Sirasi, so together with Poz_No it
                        ' picks the stored item within the current book only. The Poz_No <> ''
                        ' test in the WHERE also keeps rows stored with an empty number out of the
                        ' match.
                        sorgu.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo)
                        sorgu.Parameters.AddWithValue("@Poz_No", .TextMatrix(Satir, 2))
                        ' A parameter is added only when its cell is non-empty (and numeric for number
                        ' columns), the same rule that put its SET clause into SatirDb. Change both together.
                        If Trim(.TextMatrix(Satir, 3)) <> "" Then sorgu.Parameters.AddWithValue("@Poz_Adi", .TextMatrix(Satir, 3))
                        If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                            ' IsNumeric and CSng read the cell under the current culture. The
                            ' weight is rounded to 4 decimals, so 3.14159 is stored as 3.1416,
                            ' while prices are rounded to 2 decimals.
                            If Trim(.TextMatrix(Satir, 4)) <> "" And IsNumeric(.TextMatrix(Satir, 4)) = True Then sorgu.Parameters.AddWithValue("@Profil_Agirligi", Math.Round(CSng(.TextMatrix(Satir, 4)), 4))
                        ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                            If Trim(.TextMatrix(Satir, 4)) <> "" Then sorgu.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(Satir, 4))
                            If Trim(.TextMatrix(Satir, 5)) <> "" And IsNumeric(.TextMatrix(Satir, 5)) = True Then sorgu.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(Satir, 5)), 2))
                            If Trim(.TextMatrix(Satir, 6)) <> "" Then sorgu.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(Satir, 6))
                            ' CInt rounds a fractional year or percentage to a whole number before
                            ' it is bound.
                            If Trim(.TextMatrix(Satir, 7)) <> "" And IsNumeric(.TextMatrix(Satir, 7)) = True Then sorgu.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(Satir, 7)))
                            If Trim(.TextMatrix(Satir, 8)) <> "" And IsNumeric(.TextMatrix(Satir, 8)) = True Then sorgu.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(Satir, 8)))
                        ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                            If Trim(.TextMatrix(Satir, 4)) <> "" Then sorgu.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(Satir, 4))
                            If Trim(.TextMatrix(Satir, 5)) <> "" And IsNumeric(.TextMatrix(Satir, 5)) = True Then sorgu.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(Satir, 5)), 2))
                            If Trim(.TextMatrix(Satir, 6)) <> "" And IsNumeric(.TextMatrix(Satir, 6)) = True Then sorgu.Parameters.AddWithValue("@Poz_Montaj_Fiyati", Math.Round(CDbl(.TextMatrix(Satir, 6)), 2))
                            If Trim(.TextMatrix(Satir, 7)) <> "" Then sorgu.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(Satir, 7))
                            ' No Trim test is needed here, because IsNumeric returns False for an
                            ' empty or blank cell, which matches the rule that built the SET
                            ' clause.
                            If IsNumeric(.TextMatrix(Satir, 8)) Then sorgu.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(Satir, 8)))
                            If IsNumeric(.TextMatrix(Satir, 9)) Then sorgu.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(Satir, 9)))
                        End If
                        ' ExecuteNonQuery returns the number of affected rows. A result of 0 means
                        ' this book has no stored item with that Poz_No, so the grid row is kept
                        ' for the insert pass.
                        deger = sorgu.ExecuteNonQuery
                        If deger = 1 Then
                            ' Clearing every column from 1 onward also empties Poz_No in column 2,
                            ' which is what keeps this row out of pass two. Column 0 is left
                            ' untouched.
                            For k As Byte = 1 To .Cols - 1
                                .TextMatrix(Satir, k) = ""
                            Next
                        End If
                        ' In pass one the bar position equals the row index, within the first
                        ' form1say steps.
                        If form1say + form1say >= Satir Then Form1.ProgressBar1.Value = Satir
                    End If
                Next
                ' MDuz is still False only when no row had a Poz_No. The method then closes,
                ' reloads the book and exits, and the Finally block still runs.
                If MDuz = False Then
                    Form1.Close()
                    baglanti.Close()
                    MsgBox("Kayıt Bulunamadı")
                    ComboBox2_SelectedIndexChanged(sender, e)
                    Exit Sub
                End If
                ' Repaints the form so rows cleared by successful updates disappear before the
                ' inserts start.
                Me.Refresh()

                'YENİ KAYITLAR İÇİN 
                Dim sorgu0 As SQLiteCommand
                Dim Transaction0 As SQLiteTransaction
                YazmaKodu = ""
                ' The INSERT text is chosen once, since every new row of a book writes the same
                ' full column list. Unlike the updates, all columns are written, with defaults
                ' filling any gaps.
                If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                    YazmaKodu = "INSERT INTO " & veriadi & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Profil_Agirligi) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Profil_Agirligi)"
                ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                    YazmaKodu = "INSERT INTO " & veriadi & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                    YazmaKodu = "INSERT INTO " & veriadi & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Montaj_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                End If
                ds.Clear()
                sorgu0 = New SQLiteCommand(YazmaKodu, baglanti)
                ' All inserts run between BeginTransaction and Commit. If any insert throws,
                ' Commit is skipped and the connection is closed in Finally, so none of this
                ' pass's inserts are kept.
                Transaction0 = baglanti.BeginTransaction()
                For Satir = 1 To .Rows - 1
                    If Trim(.TextMatrix(Satir, 2)) <> "" Then
                        ' sorgu0 is reused for every row, so its parameters are cleared first and
                        ' each execution binds only the current row's values.
                        sorgu0.Parameters.Clear()
                        sorgu0.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo)
                        ' The cells stay until the book is reloaded after the commit, so a failed
                        ' insert leaves every row to be saved again.
                        sorgu0.Parameters.AddWithValue("@Poz_No", .TextMatrix(Satir, 2))
                        ' Text columns are written as they stand, so an empty name cell is stored
                        ' as an empty string.
                        sorgu0.Parameters.AddWithValue("@Poz_Adi", .TextMatrix(Satir, 3))
                        If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                            If IsNumeric(.TextMatrix(Satir, 4)) Then
                                sorgu0.Parameters.AddWithValue("@Profil_Agirligi", Math.Round(CSng(.TextMatrix(Satir, 4)), 4))
                            Else
                                ' A missing or non-numeric number is stored as 0. For example, a
                                ' row holding only a Poz_No is inserted with Poz_Adi "" and
                                ' Profil_Agirligi 0.
                                sorgu0.Parameters.AddWithValue("@Profil_Agirligi", 0)
                            End If
                        ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                            sorgu0.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(Satir, 4))
                            If IsNumeric(.TextMatrix(Satir, 5)) Then
                                sorgu0.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(Satir, 5)), 2))
                            Else
                                sorgu0.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                            End If
                            sorgu0.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(Satir, 6))
                            If IsNumeric(.TextMatrix(Satir, 7)) Then
                                sorgu0.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(Satir, 7)))
                            Else
                                ' When no numeric price year is given, the current year from
                                ' Year(Now) is stored instead.
                                sorgu0.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                            End If
                            If IsNumeric(.TextMatrix(Satir, 8)) Then
                                sorgu0.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(Satir, 8)))
                            Else
                                sorgu0.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                            End If
                        ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                            sorgu0.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(Satir, 4))
                            If IsNumeric(.TextMatrix(Satir, 5)) Then
                                sorgu0.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(Satir, 5)), 2))
                            Else
                                sorgu0.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                            End If
                            If IsNumeric(.TextMatrix(Satir, 6)) Then
                                sorgu0.Parameters.AddWithValue("@Poz_Montaj_Fiyati", Math.Round(CDbl(.TextMatrix(Satir, 6)), 2))
                            Else
                                sorgu0.Parameters.AddWithValue("@Poz_Montaj_Fiyati", 0)
                            End If
                            ' For this book type the description comes from column 7, one column
                            ' to the right of the other work types, because of the assembly price
                            ' column.
                            sorgu0.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(Satir, 7))
                            If IsNumeric(.TextMatrix(Satir, 8)) Then
                                sorgu0.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(Satir, 8)))
                            Else
                                sorgu0.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                            End If
                            If IsNumeric(.TextMatrix(Satir, 9)) Then
                                sorgu0.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(Satir, 9)))
                            Else
                                sorgu0.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                            End If
                        End If
                        sorgu0.ExecuteNonQuery()
                        ' In pass two the bar is offset by form1say, so row 3 sets the value
                        ' form1say + 3.
                        If form1say + form1say >= Satir Then Form1.ProgressBar1.Value = form1say + Satir
                    End If
                Next
                ' Commit makes all inserts of this pass permanent at once.
                Transaction0.Commit()
                Me.Refresh()
            End With
            Form1.Close()
            MsgBox("Yeni Kayıt ve Güncelleme Tamamlandı")
            ' The book is reloaded by calling the ComboBox2 change handler directly with this
            ' click's sender and arguments.
            ComboBox2_SelectedIndexChanged(sender, e)
        Catch
            ' The message gives no detail about the failure, and rows that were not cleared by
            ' pass one stay in the grid.
            Form1.Close()
            MsgBox("İşlem Başarısız")
        Finally
            baglanti.Close()
            Form1.Close()
            ' Runs on every exit, including after answering No and after a failure. It reads the
            ' last write time of the .s3db file named by Girissifre.Islemci_Serisifre in the
            ' startup folder, stores it as text in the Vyazimtarih setting, saves the settings,
            ' and writes the same value under "Veri Tarihi".
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString
            My.Settings.Save()
            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
        End Try
    End Sub
End Class
