' Menu handlers that keep the analysis tables of the SQLite database in step with the item book
' shown in AxMSFlexGrid1. One handler writes the book's unit prices into five analysis tables,
' three delete one book's analysis rows, one saves grid rows as new analysis rows, and one widens
' a grid column. The database handlers share the form-level connection baglanti, open it only when
' it is closed and close it again in Finally. Each of them ends by storing the database file's
' last write time in My.Settings.Vyazimtarih and passing it to DegerYaz, so that step runs whether
' the work succeeded or failed.
Imports System.Drawing.Color
Imports MSFlexGridLib
Imports System.ComponentModel
Imports System.IO
Imports System.Data.SQLite
Imports System.Management
Partial Public Class Veri_bankasi
    Inherits Form

    ''' <summary>
    ''' Runs the same update pass over five tables in turn (Analizler, Analizler2,
    ''' Analizlerelektrik, Analizlertesisat, Analizlertefris), matching each analysis row to a grid
    ''' row by Rayic_No and copying that grid row's price into Rayic_Birim_Fiyat1.
    ''' </summary>
    Private Sub AnalizleriGuncelleMenu_Click(sender As Object, e As EventArgs) Handles AnalizleriGuncelleMenu.Click
        Dim strSQL As String = ""
        Dim toplamsatir As Integer
        Dim i As Integer

        Try
            ' The reply is kept in Sifre_reg.mesaj; only Yes goes on to the update.
            Sifre_reg.mesaj = MsgBox("BU KİTAPTAKİ BİRİM FİYATLAR ESAS ALINARAK, TÜM ANALİZ RAYİÇ FİYATLARINIZ GÜNCELLENECEKTİT, DEVAM ETMAK İSTİYORMUSUNUZ?", vbYesNo + vbQuestion, "SİL")
            ' Exit Sub inside Try still runs Finally, so a No answer also closes the connection
            ' and rewrites the stored data date.
            If Sifre_reg.mesaj = vbNo Then Exit Sub

            If Sifre_reg.mesaj = vbYes Then
                With AxMSFlexGrid1

                    Form1.Show()
                    ' One step per grid row per table. With 101 rows the maximum is 505, and the
                    ' five passes of 100 data rows each end at 500, so Value never exceeds
                    ' Maximum.
                    Form1.ProgressBar1.Maximum = .Rows * 5
                    ' Rayic_No is set to the value it is matched on, so only Rayic_Birim_Fiyat1
                    ' actually changes. The Rayic_No <> '' test keeps analysis rows with an empty
                    ' number out of the match.
                    strSQL = "UPDATE Analizler SET Rayic_No = @Rayic_No, Rayic_Birim_Fiyat1 = @Rayic_Birim_Fiyat1 WHERE (Rayic_No <> '' And Rayic_No = @Rayic_No)"

                    If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                    ds.Clear()
                    Dim cmdupdate As SQLiteCommand = New SQLiteCommand(strSQL, baglanti)
                    Dim transaction As SQLiteTransaction
                    ' Each table gets its own transaction, committed before the next table's pass
                    ' begins.
                    transaction = baglanti.BeginTransaction()
                    ' Row 0 is skipped; data is read from row 1 to the last row.
                    For i = 1 To .Rows - 1
                        ' Rows with a blank column 2 send no update but still advance the progress
                        ' counter below.
                        If Trim(.get_TextMatrix(i, 2)) <> "" Then
                            cmdupdate.Parameters.Clear()
                            cmdupdate.Parameters.AddWithValue("@Rayic_No", .get_TextMatrix(i, 2))
                            ' Column 5, the book's unit price, is rounded to 2 decimals after
                            ' conversion to Single, so "12.3456" is written as 12.35. A non-numeric
                            ' cell writes 0 into every matching analysis row.
                            If IsNumeric(.get_TextMatrix(i, 5)) Then
                                cmdupdate.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(i, 5)), 2))
                            Else
                                cmdupdate.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                            End If
                            ' Changes every analysis row carrying this Rayic_No. If the same
                            ' number appears twice in the grid, the later grid row's price is the
                            ' one that remains.
                            cmdupdate.ExecuteNonQuery()
                        End If

                        ' toplamsatir is not reset between tables, so the bar fills across all
                        ' five passes.
                        toplamsatir = toplamsatir + 1
                        Form1.ProgressBar1.Value = toplamsatir

                    Next
                    ' Prices in Analizler are now stored, even if a later table's pass fails.
                    transaction.Commit()

                    ' Same pass as above for Analizler2, with a fresh command and transaction; the
                    ' grid is read again from row 1.
                    strSQL = "UPDATE Analizler2 SET Rayic_No = @Rayic_No, Rayic_Birim_Fiyat1 = @Rayic_Birim_Fiyat1 WHERE (Rayic_No <> '' And Rayic_No = @Rayic_No)"
                    ds.Clear()
                    Dim cmdupdate2 As SQLiteCommand = New SQLiteCommand(strSQL, baglanti)
                    Dim transaction2 As SQLiteTransaction
                    transaction2 = baglanti.BeginTransaction()
                    For i = 1 To .Rows - 1
                        If Trim(.get_TextMatrix(i, 2)) <> "" Then
                            cmdupdate2.Parameters.Clear()
                            cmdupdate2.Parameters.AddWithValue("@Rayic_No", .get_TextMatrix(i, 2))
                            If IsNumeric(.get_TextMatrix(i, 5)) Then
                                cmdupdate2.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(i, 5)), 2))
                            Else
                                cmdupdate2.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                            End If
                            cmdupdate2.ExecuteNonQuery()
                        End If

                        toplamsatir = toplamsatir + 1
                        Form1.ProgressBar1.Value = toplamsatir
                    Next
                    transaction2.Commit()


                    ' Same pass for Analizlerelektrik.
                    strSQL = "UPDATE Analizlerelektrik SET Rayic_No = @Rayic_No, Rayic_Birim_Fiyat1 = @Rayic_Birim_Fiyat1 WHERE (Rayic_No <> '' And Rayic_No = @Rayic_No)"
                    ds.Clear()
                    Dim cmdupdate3 As SQLiteCommand = New SQLiteCommand(strSQL, baglanti)
                    Dim transaction3 As SQLiteTransaction
                    transaction3 = baglanti.BeginTransaction()
                    For i = 1 To .Rows - 1
                        If Trim(.get_TextMatrix(i, 2)) <> "" Then
                            cmdupdate3.Parameters.Clear()
                            cmdupdate3.Parameters.AddWithValue("@Rayic_No", .get_TextMatrix(i, 2))
                            If IsNumeric(.get_TextMatrix(i, 5)) Then
                                cmdupdate3.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(i, 5)), 2))
                            Else
                                cmdupdate3.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                            End If
                            cmdupdate3.ExecuteNonQuery()
                        End If
                        toplamsatir = toplamsatir + 1
                        Form1.ProgressBar1.Value = toplamsatir
                    Next
                    transaction3.Commit()

                    ' Same pass for Analizlertesisat.
                    strSQL = "UPDATE Analizlertesisat SET Rayic_No = @Rayic_No, Rayic_Birim_Fiyat1 = @Rayic_Birim_Fiyat1 WHERE (Rayic_No <> '' And Rayic_No = @Rayic_No)"
                    ds.Clear()
                    Dim cmdupdate4 As SQLiteCommand = New SQLiteCommand(strSQL, baglanti)
                    Dim transaction4 As SQLiteTransaction
                    transaction4 = baglanti.BeginTransaction()
                    For i = 1 To .Rows - 1
                        If Trim(.get_TextMatrix(i, 2)) <> "" Then
                            cmdupdate4.Parameters.Clear()
                            cmdupdate4.Parameters.AddWithValue("@Rayic_No", .get_TextMatrix(i, 2))
                            If IsNumeric(.get_TextMatrix(i, 5)) Then
                                cmdupdate4.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(i, 5)), 2))
                            Else
                                cmdupdate4.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                            End If
                            cmdupdate4.ExecuteNonQuery()
                        End If
                        toplamsatir = toplamsatir + 1
                        Form1.ProgressBar1.Value = toplamsatir
                    Next
                    transaction4.Commit()

                    ' Same pass for Analizlertefris, the last table.
                    strSQL = "UPDATE Analizlertefris SET Rayic_No = @Rayic_No, Rayic_Birim_Fiyat1 = @Rayic_Birim_Fiyat1 WHERE (Rayic_No <> '' And Rayic_No = @Rayic_No)"
                    ds.Clear()
                    Dim cmdupdate5 As SQLiteCommand = New SQLiteCommand(strSQL, baglanti)
                    Dim transaction5 As SQLiteTransaction
                    transaction5 = baglanti.BeginTransaction()
                    For i = 1 To .Rows - 1
                        If Trim(.get_TextMatrix(i, 2)) <> "" Then
                            cmdupdate5.Parameters.Clear()
                            cmdupdate5.Parameters.AddWithValue("@Rayic_No", .get_TextMatrix(i, 2))
                            If IsNumeric(.get_TextMatrix(i, 5)) Then
                                cmdupdate5.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(i, 5)), 2))
                            Else
                                cmdupdate5.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                            End If
                            cmdupdate5.ExecuteNonQuery()
                        End If
                        toplamsatir = toplamsatir + 1
                        Form1.ProgressBar1.Value = toplamsatir
                    Next
                    transaction5.Commit()
                    Me.Refresh()
                End With

                ' The progress form is closed before the completion message so the message is not
                ' shown behind it.
                Form1.Close()
                MsgBox("Güncelleme Tamamlandı")

            End If

        Catch
            ' Any exception lands here. Tables whose transaction was already committed keep their
            ' new prices, and the tables after the failing one are not touched.
            Form1.Close()
            MsgBox("Güncelleme Başarısız")
        Finally
            ' Closes the progress form again on every path, including the No answer, where it was
            ' never shown.
            Form1.Close()
            baglanti.Close()
            ' The file name is built from the startup folder and Girissifre.Islemci_Serisifre plus
            ' ".s3db"; its last write time becomes the stored data date.
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
            My.Settings.Save()
            Call DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row of Analizler and Analizler2 that belongs to the book numbered saytablo.
    ''' </summary>
    Private Sub AnalizleriSilMenu_Click(sender As Object, e As EventArgs) Handles AnalizleriSilMenu.Click
        Dim strsildeger As String
        Dim tabloadi As String

        Try

            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()

            ' The table name is kept in a local, so the shared veriadi still names the chosen
            ' book's item table for the save and the other handlers.
            tabloadi = "Analizler"
            ' Only the book number is a parameter; the table name comes from the fixed local
            ' above.
            strsildeger = "DELETE FROM " & tabloadi & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
            Dim cmdsil As SQLiteCommand = New SQLiteCommand(strsildeger, baglanti)
            ' saytablo is passed as text here, while the save handler passes it unconverted.
            cmdsil.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo.ToString)
            cmdsil.ExecuteNonQuery()

            ' The second delete is a separate statement with no transaction, so a failure here
            ' leaves the Analizler rows already removed.
            tabloadi = "Analizler2"
            strsildeger = "DELETE FROM " & tabloadi & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
            Dim cmdsil2 As SQLiteCommand = New SQLiteCommand(strsildeger, baglanti)
            cmdsil2.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo.ToString)
            cmdsil2.ExecuteNonQuery()

            ' The grid content is not reloaded here; Refresh only repaints the form.
            Me.Refresh()

            MsgBox("VERİLERİN TAMAMI SİLİNDİ")
        Catch
            MsgBox("Silme Başarısız")
        Finally

            baglanti.Close()
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
            My.Settings.Save()
            Call DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the plumbing analysis rows of book saytablo, in the same way as the building delete
    ''' but on one table only.
    ''' </summary>
    Private Sub TesAnalizleriSilMenu_Click(sender As Object, e As EventArgs) Handles TesAnalizleriSilMenu.Click
        Dim strsildeger As String
        Dim tabloadi As String

        Try

            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()

            ' A local, as in the building delete, so the shared veriadi is left as it is.
            tabloadi = "Analizlertesisat"
            strsildeger = "DELETE FROM " & tabloadi & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
            Dim cmdsil As SQLiteCommand = New SQLiteCommand(strsildeger, baglanti)
            cmdsil.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo.ToString)
            cmdsil.ExecuteNonQuery()

            Me.Refresh()

            MsgBox("VERİLERİN TAMAMI SİLİNDİ")
        Catch
            MsgBox("Silme Başarısız")
        Finally

            baglanti.Close()
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
            My.Settings.Save()
            Call DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Deletes the electrical analysis rows of book saytablo, in the same way as the plumbing
    ''' delete.
    ''' </summary>
    Private Sub ElkAnalizleriSilMenu_Click(sender As Object, e As EventArgs) Handles ElkAnalizleriSilMenu.Click
        Dim strsildeger As String
        Dim tabloadi As String

        Try

            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()

            ' A local, as in the building delete, so the shared veriadi is left as it is.
            tabloadi = "Analizlerelektrik"
            strsildeger = "DELETE FROM " & tabloadi & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi"
            Dim cmdsil As SQLiteCommand = New SQLiteCommand(strsildeger, baglanti)
            cmdsil.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo.ToString)
            cmdsil.ExecuteNonQuery()

            Me.Refresh()

            MsgBox("VERİLERİN TAMAMI SİLİNDİ")
        Catch
            MsgBox("Silme Başarısız")
        Finally

            baglanti.Close()
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
            My.Settings.Save()
            Call DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih.ToString)

        End Try
    End Sub

    Private Sub ExtraKomutMenu_Click(sender As Object, e As EventArgs) Handles ExtraKomutMenu.Click
        ' Column 9 is the third extra price column in the save handler's layout; MSFlexGrid widths
        ' are in twips.
        AxMSFlexGrid1.set_ColWidth(9, 1000)
    End Sub

    ''' <summary>
    ''' Inserts every filled grid row as a new analysis row of book saytablo, clearing each cell in
    ''' the grid once its value is read.
    ''' </summary>
    Private Sub AnalizleriKaydetMenu_Click(sender As Object, e As EventArgs) Handles AnalizleriKaydetMenu.Click
        Dim strSQL As String = ""
        Dim tabloadi As String = ""

        Try

            ' Picks the analysis table from the shared veriadi. Both building variants map to
            ' separate tables, while the "2" variants of plumbing and electrical share a table
            ' with their base variant. An unmatched name leaves tabloadi empty, so the INSERT
            ' fails and the failure message is shown.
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

            ' Grid column 1 maps to Poz_No, 2 to Rayic_No, 3 to Rayic_Adi, 4 to Rayic_Miktar, 5 to
            ' Rayic_Olcu_Birimi, and 6 to 9 to the four price fields.
            strSQL = "INSERT INTO " & tabloadi & " (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Olcu_Birimi, Rayic_Miktar, Rayic_Birim_Fiyati, Rayic_Birim_Fiyat1, Rayic_Birim_Fiyat2, Rayic_Birim_Fiyat3) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Rayic_No, @Rayic_Adi, @Rayic_Olcu_Birimi, @Rayic_Miktar, @Rayic_Birim_Fiyati, @Rayic_Birim_Fiyat1, @Rayic_Birim_Fiyat2, @Rayic_Birim_Fiyat3)"

            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()

            Dim cmdinsert As SQLiteCommand = New SQLiteCommand(strSQL, baglanti)

            Dim transaction As SQLiteTransaction
            ' All inserts share one transaction, committed once after the loop.
            transaction = baglanti.BeginTransaction()
            With AxMSFlexGrid1
                For i As Integer = 1 To .Rows - 1
                    ' A row is saved when either its position number or its item number is
                    ' non-blank.
                    If Trim(.get_TextMatrix(i, 1)) <> "" Or Trim(.get_TextMatrix(i, 2)) <> "" Then

                        cmdinsert.Parameters.Clear()

                        cmdinsert.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo)
                        cmdinsert.Parameters.AddWithValue("@Poz_No", Trim(.get_TextMatrix(i, 1)))
                        ' Each cell is blanked right after it is read, so rows processed before a
                        ' failure stay blank in the grid.
                        .set_TextMatrix(i, 1, "")

                        cmdinsert.Parameters.AddWithValue("@Rayic_No", .get_TextMatrix(i, 2))
                        .set_TextMatrix(i, 2, "")

                        cmdinsert.Parameters.AddWithValue("@Rayic_Adi", .get_TextMatrix(i, 3))
                        .set_TextMatrix(i, 3, "")

                        ' The quantity is stored as Double without rounding. A non-numeric cell
                        ' stores 0 and, unlike numeric cells, is left in the grid.
                        If IsNumeric(.get_TextMatrix(i, 4)) Then
                            cmdinsert.Parameters.AddWithValue("@Rayic_Miktar", CDbl(.get_TextMatrix(i, 4)))
                            .set_TextMatrix(i, 4, "")
                        Else
                            cmdinsert.Parameters.AddWithValue("@Rayic_Miktar", 0)
                        End If

                        cmdinsert.Parameters.AddWithValue("@Rayic_Olcu_Birimi", .get_TextMatrix(i, 5))
                        .set_TextMatrix(i, 5, "")

                        If IsNumeric(.get_TextMatrix(i, 6)) Then
                            ' Prices go through Single and are rounded to 2 decimals, so "10.456"
                            ' is stored as 10.46. Non-numeric price cells store 0 and also stay in
                            ' the grid.
                            cmdinsert.Parameters.AddWithValue("@Rayic_Birim_Fiyati", Math.Round(CSng(.get_TextMatrix(i, 6)), 2))
                            .set_TextMatrix(i, 6, "")
                        Else
                            cmdinsert.Parameters.AddWithValue("@Rayic_Birim_Fiyati", 0)
                        End If

                        If IsNumeric(.get_TextMatrix(i, 7)) Then
                            cmdinsert.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(i, 7)), 2))
                            .set_TextMatrix(i, 7, "")
                        Else
                            cmdinsert.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                        End If

                        If IsNumeric(.get_TextMatrix(i, 8)) Then
                            cmdinsert.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", Math.Round(CSng(.get_TextMatrix(i, 8)), 2))
                            .set_TextMatrix(i, 8, "")
                        Else
                            cmdinsert.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", 0)
                        End If

                        If IsNumeric(.get_TextMatrix(i, 9)) Then
                            cmdinsert.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", Math.Round(CSng(.get_TextMatrix(i, 9)), 2))
                            .set_TextMatrix(i, 9, "")
                        Else
                            cmdinsert.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", 0)
                        End If

                        ' Duplicate rows are not checked; saving the same grid content twice
                        ' inserts it twice.
                        cmdinsert.ExecuteNonQuery()

                    End If
                Next

                ' Nothing from this save is stored before this commit.
                transaction.Commit()

                Me.Refresh()

            End With
            MsgBox("Yeni Kayıt Tamamlandı")

        Catch
            ' Rows already cleared from the grid before the error are not restored.
            MsgBox("Kaydetme Başarısız")
        Finally

            ' The connection is closed here and the stored data date is rewritten, as in the other
            ' database handlers.
            baglanti.Close()
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
            My.Settings.Save()
            Call DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih.ToString)

        End Try
    End Sub
End Class
