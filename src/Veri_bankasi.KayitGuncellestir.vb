' Writes edited rows of the flex grid back to the SQLite table named by veriadi, with one UPDATE
' per row. The menu handler asks for confirmation and then walks the grid. For the book type
' chosen in ComboBox1, it builds a SET clause from the cells that hold usable values, and it binds
' parameters under the same cell tests so every placeholder gets a value. Rows that update exactly
' one record are blanked, and Form1's progress bar follows the walk. The Finally block closes the
' connection, reruns the ComboBox2 selection handler and stores the database file's write time in
' settings.
Imports System.Data.SQLite

Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    Private Sub KayitGuncellestirMenu_Click(sender As Object, e As EventArgs) Handles KayitGuncellestirMenu.Click
        mesaj = MsgBox("KİTABINIZ GÜNCELLENECEK, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "GÜNCELLEME")
        ' Asked before the Try, so answering No leaves the edited grid as it is.
        If mesaj = vbNo Then
            Exit Sub
        End If
        ' Every way out of this Try passes through Finally, including the Exit Sub for the
        ' no-record case, so cleanup and the settings write always run.
        Try
            Dim eklenecek As Boolean
            Dim sorgu As String

            If baglanti.State = ConnectionState.Closed Then
                baglanti.Open()
            End If
            ds.Clear()

            With AxMSFlexGrid1

                Form1.Show()
                Row_sonu()
                ' The maximum is one above form1say, and the progress update further down only
                ' assigns values up to form1say, so the value stays in range.
                Form1.ProgressBar1.Maximum = form1say + 1

                For i As Integer = 1 To .Rows - 1

                    ' A row is considered only if column 5 is numeric, even for profile books;
                    ' other rows are skipped and do not count toward eklenecek.
                    If IsNumeric(.TextMatrix(i, 5)) Then
                        eklenecek = True

                        sorgu = ""

                        If ComboBox1.Text = "PROFİL KİTAPLARI" Then

                            ' For profiles, the name (column 3) and the weight (column 4) are
                            ' written independently, so whichever of the two is usable picks one
                            ' of the three statements.
                            If Trim(.TextMatrix(i, 3)) <> "" And IsNumeric(.TextMatrix(i, 4)) Then
                                sorgu = "UPDATE " & veriadi & " Set Poz_Adi = @Poz_Adi, Profil_Agirligi = @Profil_Agirligi WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"

                            ElseIf Trim(.TextMatrix(i, 3)) = "" And IsNumeric(.TextMatrix(i, 4)) Then
                                sorgu = "UPDATE " & veriadi & " Set Profil_Agirligi = @Profil_Agirligi WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"

                            ElseIf Trim(.TextMatrix(i, 3)) <> "" And Not IsNumeric(.TextMatrix(i, 4)) Then
                                sorgu = "UPDATE " & veriadi & " Set Poz_Adi = @Poz_Adi WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"

                            Else
                                ' With the name empty and no numeric weight there is nothing to write, and
                                ' the progress bar is not advanced for this row.
                                Continue For
                            End If

                        ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then

                            sorgu = "UPDATE " & veriadi & " Set "

                            Dim alanbos As Boolean
                            alanbos = False

                            ' Grid columns 3 to 8 map in order onto the SET fields in the Select
                            ' Case below.
                            For k As Byte = 3 To .Cols - 1

                                ' Columns 3 to 6 are taken as any non-blank text, while columns 7
                                ' and 8 also have to be numeric. For example, "abc" in column 7 is
                                ' left out of the SET clause.
                                If Trim(.TextMatrix(i, k)) <> "" And (k < 7 Or IsNumeric(.TextMatrix(i, k))) Then

                                    alanbos = True

                                    Select Case k
                                        Case 3
                                            sorgu = sorgu & "Poz_Adi = @Poz_Adi, "

                                        Case 4
                                            sorgu = sorgu & "Poz_Olcu_Birimi = @Poz_Olcu_Birimi, "

                                        Case 5
                                            sorgu = sorgu & "Poz_Birim_Fiyati = @Poz_Birim_Fiyati, "

                                        Case 6
                                            sorgu = sorgu & "Poz_Tarifi = @Poz_Tarifi, "

                                        Case 7
                                            sorgu = sorgu & "Poz_Fiyat_Tarihi = @Poz_Fiyat_Tarihi, "

                                        Case 8
                                            sorgu = sorgu & "Poz_Kar_Yuz = @Poz_Kar_Yuz, "
                                    End Select
                                End If
                            Next

                            ' With no usable cell there is no SET list, and the bare "Set " would
                            ' be invalid SQL, so the row is skipped.
                            If alanbos = False Then Continue For

                            ' Each field was appended with a trailing ", ", so the last two
                            ' characters are cut. For example, "Set Poz_Adi = @Poz_Adi, " becomes
                            ' "Set Poz_Adi = @Poz_Adi".
                            sorgu = Mid(sorgu, 1, Len(sorgu) - 2)
                            sorgu = sorgu & " WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"

                        ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then

                            sorgu = "UPDATE " & veriadi & " Set "

                            Dim alanbos2 As Boolean
                            alanbos2 = False

                            For k As Byte = 3 To .Cols - 1

                                ' And binds tighter than Or, so this reads (k < 8 And k <> 6) Or
                                ' numeric. Text columns are 3, 4, 5 and 7, while columns 6, 8 and
                                ' 9 must be numeric. For example, "abc" in column 6 is dropped,
                                ' but in column 7 it is kept.
                                If Trim(.TextMatrix(i, k)) <> "" And (k < 8 And k <> 6 Or IsNumeric(.TextMatrix(i, k))) Then

                                    alanbos2 = True

                                    Select Case k
                                        Case 3
                                            sorgu = sorgu & "Poz_Adi = @Poz_Adi, "

                                        Case 4
                                            sorgu = sorgu & "Poz_Olcu_Birimi = @Poz_Olcu_Birimi, "

                                        Case 5
                                            sorgu = sorgu & "Poz_Birim_Fiyati = @Poz_Birim_Fiyati, "

                                        Case 6
                                            sorgu = sorgu & "Poz_Montaj_Fiyati = @Poz_Montaj_Fiyati, "

                                        Case 7
                                            sorgu = sorgu & "Poz_Tarifi = @Poz_Tarifi, "

                                        Case 8
                                            sorgu = sorgu & "Poz_Fiyat_Tarihi = @Poz_Fiyat_Tarihi, "

                                        Case 9
                                            sorgu = sorgu & "Poz_Kar_Yuz = @Poz_Kar_Yuz, "
                                    End Select
                                End If
                            Next

                            If alanbos2 = False Then Continue For

                            sorgu = Mid(sorgu, 1, Len(sorgu) - 2)
                            sorgu = sorgu & " WHERE (Poz_Kitaplik_Sirasi = @Poz_Kitaplik_Sirasi And Poz_No <> '' And Poz_No = @Poz_No)"

                        End If

                        ' The table name is concatenated into the SQL, but every value goes in
                        ' through a parameter bound under the same test that added its field to
                        ' the SET clause.
                        Dim Komut As New SQLiteCommand(sorgu, baglanti)

                        Komut.Parameters.Clear()
                        Komut.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo)
                        Komut.Parameters.AddWithValue("@Poz_No", .TextMatrix(i, 2))

                        If Trim(.TextMatrix(i, 3)) <> "" Then Komut.Parameters.AddWithValue("@Poz_Adi", .TextMatrix(i, 3))

                        If ComboBox1.Text = "PROFİL KİTAPLARI" Then

                            ' The weight is converted to Single and rounded to 4 decimals. Prices
                            ' further down are converted to Double and rounded to 2, and the date
                            ' and percentage columns are converted with CInt.
                            If Trim(.TextMatrix(i, 4)) <> "" And IsNumeric(.TextMatrix(i, 4)) Then Komut.Parameters.AddWithValue("@Profil_Agirligi", Math.Round(CSng(.TextMatrix(i, 4)), 4))

                        ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then

                            If Trim(.TextMatrix(i, 4)) <> "" Then Komut.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(i, 4))
                            If Trim(.TextMatrix(i, 5)) <> "" And IsNumeric(.TextMatrix(i, 5)) Then Komut.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(i, 5)), 2))
                            If Trim(.TextMatrix(i, 6)) <> "" Then Komut.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(i, 6))
                            If Trim(.TextMatrix(i, 7)) <> "" And IsNumeric(.TextMatrix(i, 7)) Then Komut.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(i, 7)))
                            If Trim(.TextMatrix(i, 8)) <> "" And IsNumeric(.TextMatrix(i, 8)) Then Komut.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(i, 8)))

                        ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then

                            If Trim(.TextMatrix(i, 4)) <> "" Then Komut.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(i, 4))
                            If Trim(.TextMatrix(i, 5)) <> "" And IsNumeric(.TextMatrix(i, 5)) Then Komut.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(i, 5)), 2))
                            If Trim(.TextMatrix(i, 6)) <> "" And IsNumeric(.TextMatrix(i, 6)) Then Komut.Parameters.AddWithValue("@Poz_Montaj_Fiyati", Math.Round(CDbl(.TextMatrix(i, 6)), 2))
                            If Trim(.TextMatrix(i, 7)) <> "" Then Komut.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(i, 7))
                            ' IsNumeric is False for a blank cell, so these two checks need no
                            ' separate Trim test.
                            If IsNumeric(.TextMatrix(i, 8)) Then Komut.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(i, 8)))
                            If IsNumeric(.TextMatrix(i, 9)) Then Komut.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(i, 9)))

                        End If

                        ' Only a row that changed exactly one record is cleared. A row whose
                        ' number and library index match nothing keeps its values on screen.
                        If Komut.ExecuteNonQuery() = 1 Then
                            For k As Byte = 1 To .Cols - 1
                                .TextMatrix(i, k) = ""
                            Next
                        End If

                        ' The progress value is the grid row index, so skipped rows still move the
                        ' bar forward when a later row is reached.
                        If form1say >= i Then Form1.ProgressBar1.Value = i
                    End If
                Next

                ' eklenecek is set by the first row with a numeric column 5, so this branch runs
                ' only when no row qualified at all.
                If Not eklenecek Then

                    Form1.Close()
                    baglanti.Close()
                    MsgBox("Kayıt Bulunamadı")

                    Exit Sub
                End If

                Me.Refresh()

            End With

            Form1.Close()
            MsgBox("Güncelleme Tamamlandı")

        Catch
            ' Any exception ends the loop here. No transaction wraps the updates, so rows already
            ' written stay written and stay blanked in the grid.
            Form1.Close()
            MsgBox("Güncelleme Başarısız")

        Finally
            baglanti.Close()
            Form1.Close()
            ' Reruns the ComboBox2 selection handler with this event's arguments after the
            ' connection has been closed.
            ComboBox2_SelectedIndexChanged(sender, e)

            ' The path is the startup folder plus Islemci_Serisifre and ".s3db". Its last write
            ' time is stored as a string, saved, and then passed to DegerYaz under "Veri Tarihi".
            My.Settings.Vyazimtarih = System.IO.File.GetLastWriteTime(Application.StartupPath & "\" & Islemci_Serisifre & ".s3db").ToString
            My.Settings.Save()

            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
        End Try
    End Sub

End Class
