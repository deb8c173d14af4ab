' Copies the item (poz) in the selected row of AxMSFlexGrid1 into the other data bank, along with
' its breakdown rows when the category has a breakdown table. veriadi picks the item table z3 and
' the breakdown table gelen1, and Button1's caption picks the target: the SQLite connection
' baglanti or the OleDb connection baglanti11. On either side the old item row is deleted and the
' grid row inserted in one transaction. After that, Aktar22 and Aktar11 decide what AxMSFlexGrid3
' holds, and those breakdown rows are written. The result is shown in a message box, and the write
' time of the .s3db file in the startup folder is then stored in My.Settings and through
' Sifre_reg.
Imports System.Data.SQLite
Imports System.IO

Partial Public Class Veri_bankasi
    Inherits Form

    ''' <summary>
    ''' Reads only the current row (.Row) of AxMSFlexGrid1, so whatever row the user has selected is
    ''' what gets sent. It works through form-level state that is not passed in: mesaj, veriadi,
    ''' baglanti, baglanti11, ds and Adaptor11.
    ''' </summary>
    Private Sub Veribank_gonder_Click(sender As Object, e As EventArgs) Handles Veribank_gonder.Click
        ' z3 receives the item table name and gelen1 the breakdown table name. An empty gelen1
        ' means no breakdown is copied.
        Dim z3, gelen1 As String
        Dim sorg4 As String = ""
        ' total is the Poz_Kitaplik_Sirasi value given to every row written here, item and
        ' breakdown alike. It is set to 1 and never changes, and the SQLite delete compares
        ' against its text form '1'.
        Dim total As Byte
        ' durum turns True only when the item insert reports one row, and the later Err tests can
        ' set it back to False. durum alone decides which message the user sees.
        Dim durum = False
        ' With On Error Resume Next a failing statement is skipped and the next one runs. Err is
        ' checked before each commit, so a failed delete, value or insert is not committed and
        ' "Gönderme Başarısız" reports it.
        On Error Resume Next
        ' A row with no item number in column 2 sends nothing and asks no question.
        If Trim(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 2)) = "" Then Exit Sub
        mesaj = MsgBox(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 2).ToString + " POZU DİĞER VERİ BANKASINA GÖNDERİLECEKTİR, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "GÖNDER")
        ' Answering No sends nothing.
        If mesaj = vbYes Then
            ' Example: veriadi "Veribankasiinsaat" or "Veribankasiinsaat2" both give z3
            ' "Veribankasiinsaat2" and gelen1 "Analizler2". Names with and without the 2 suffix
            ' therefore write to the same tables.
            If veriadi = "Veribankasielektrik2" Or veriadi = "Veribankasielektrik" Then
                z3 = "Veribankasielektrik2"
                gelen1 = "Analizlerelektrik"
            ElseIf veriadi = "Veribankasiinsaat2" Or veriadi = "Veribankasiinsaat" Then
                z3 = "Veribankasiinsaat2"
                gelen1 = "Analizler2"
            ElseIf veriadi = "Veribankasitesisat2" Or veriadi = "Veribankasitesisat" Then
                z3 = "Veribankasitesisat2"
                gelen1 = "Analizlertesisat"
            ElseIf veriadi = "Veribankasitefris" Then
                z3 = "Veribankasitefris"
                gelen1 = "Analizlertefris"
            ElseIf veriadi = "Veribankasiprofil" Then
                ' The profile bank has no breakdown table, so only its item row is copied.
                z3 = "Veribankasiprofil"
                gelen1 = ""
            Else
                ' Any name not listed above is used as the table name as it stands, with no
                ' breakdown table.
                z3 = veriadi
                gelen1 = ""
            End If
            total = 1
            With AxMSFlexGrid1
                ' Button1's caption chooses the destination. With this text the row goes through
                ' the SQLite connection baglanti; otherwise it goes through the OleDb connection
                ' baglanti11, which follows similar steps with small differences noted there.
                If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then
                    If baglanti.State = ConnectionState.Closed Then
                        baglanti.Open()
                    End If
                    ds.Clear()
                    ' Table names cannot be bound as parameters, so z3 is concatenated into the
                    ' text and only Poz_No is a parameter. This delete removes only the rows whose
                    ' library order is 1, the same value the insert below writes.
                    sorg4 = "DELETE FROM " + z3 + " WHERE Poz_Kitaplik_Sirasi='" + total.ToString + "' AND Poz_No=@Poz_No"
                    Dim poz_sil As SQLiteCommand
                    Dim KayitEkle_Transaction As SQLiteTransaction
                    poz_sil = New SQLiteCommand(sorg4, baglanti)
                    ' The item number is taken exactly as shown in the grid, without Trim, which
                    ' is also the value the insert stores.
                    poz_sil.Parameters.AddWithValue("@Poz_No", .TextMatrix(.Row, 2).ToString)
                    ' The delete and the item insert share one transaction, so an item whose insert
                    ' fails is not lost: closing the connection uncommitted undoes the delete.
                    Err.Clear()
                    ' The transaction starts right after Err.Clear, so the Err test after the
                    ' insert sees only errors raised by this delete and the insert.
                    KayitEkle_Transaction = baglanti.BeginTransaction()
                    poz_sil.ExecuteNonQuery()
                    Refresh()
                    ' ComboBox1's text, not z3, chooses the column set. "PROFİL KİTAPLARI" uses
                    ' four columns, "İNŞAAT İŞLERİ" and "TEFRİŞ-PEYZAJ İŞLERİ" use eight, and
                    ' "TESİSAT İŞLERİ" and "ELEKTRİK İŞLERİ" use nine, adding Poz_Montaj_Fiyati.
                    If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                        sorg4 = "INSERT INTO " & z3 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Profil_Agirligi) " & "VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Profil_Agirligi)"
                    ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                        sorg4 = "INSERT INTO " & z3 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) " & "VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                    ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                        sorg4 = "INSERT INTO " & z3 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) " & "VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Montaj_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                    End If
                    Dim KayitEkle As SQLiteCommand
                    KayitEkle = New SQLiteCommand(sorg4, baglanti)

                    KayitEkle.Parameters.Clear()
                    KayitEkle.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", total)
                    KayitEkle.Parameters.AddWithValue("@Poz_No", .TextMatrix(.Row, 2).ToString)
                    KayitEkle.Parameters.AddWithValue("@Poz_Adi", .TextMatrix(.Row, 3).ToString)
                    ' Grid columns from 4 onward mean different fields in each category. For
                    ' profile books, column 4 is the weight.
                    If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                        If IsNumeric(.TextMatrix(.Row, 4)) Then
                            ' The weight is converted to Single and rounded to 4 decimals, so
                            ' "12.345678" becomes 12.3457; non-numeric text stores 0. IsNumeric
                            ' and the conversions read the text under the current culture.
                            KayitEkle.Parameters.AddWithValue("@Profil_Agirligi", Math.Round(CSng(.TextMatrix(.Row, 4)), 4))
                        Else
                            KayitEkle.Parameters.AddWithValue("@Profil_Agirligi", 0)
                        End If
                    ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                        ' In these two categories column 4 is the unit, 5 the unit price, 6 the
                        ' description, 7 the price year and 8 the profit percent.
                        KayitEkle.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(.Row, 4).ToString)
                        If IsNumeric(.TextMatrix(.Row, 5)) Then
                            ' Prices keep 2 decimals, for example "3.14159" becomes 3.14.
                            KayitEkle.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(.Row, 5)), 2))
                        Else
                            KayitEkle.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                        End If
                        KayitEkle.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(.Row, 6).ToString)
                        If IsNumeric(.TextMatrix(.Row, 7)) Then
                            ' CInt rounds to the nearest integer, with halves going to even, so
                            ' "2.5" stores 2 and "3.5" stores 4. A non-numeric year falls back to
                            ' the current year from the system clock.
                            KayitEkle.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(.Row, 7)))
                        Else
                            KayitEkle.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                        End If
                        If IsNumeric(.TextMatrix(.Row, 8)) Then
                            ' The profit percent uses the same CInt rounding and stores 0 when the
                            ' text is not numeric.
                            KayitEkle.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(.Row, 8)))
                        Else
                            KayitEkle.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                        End If
                    ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                        ' Here column 6 holds the assembly price, which moves the description,
                        ' year and percent to columns 7, 8 and 9 compared with the branch above.
                        KayitEkle.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(.Row, 4).ToString)
                        If IsNumeric(.TextMatrix(.Row, 5)) Then
                            KayitEkle.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(.Row, 5)), 2))
                        Else
                            KayitEkle.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                        End If
                        If IsNumeric(.TextMatrix(.Row, 6)) Then
                            ' The assembly price is rounded to 2 decimals like the unit price, for
                            ' example "12.345" gives 12.35 (or 12.34 if the stored double falls
                            ' just below the half), and 0 when not numeric.
                            KayitEkle.Parameters.AddWithValue("@Poz_Montaj_Fiyati", Math.Round(CDbl(.TextMatrix(.Row, 6)), 2))
                        Else
                            KayitEkle.Parameters.AddWithValue("@Poz_Montaj_Fiyati", 0)
                        End If
                        KayitEkle.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(.Row, 7).ToString)
                        If IsNumeric(.TextMatrix(.Row, 8)) Then
                            KayitEkle.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(.Row, 8)))
                        Else
                            KayitEkle.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                        End If
                        If IsNumeric(.TextMatrix(.Row, 9)) Then
                            KayitEkle.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(.Row, 9)))
                        Else
                            KayitEkle.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                        End If
                    End If
                    ' The message reports success only when the item insert affects exactly one
                    ' row and no statement since the delete failed, nor a breakdown insert below.
                    If KayitEkle.ExecuteNonQuery() = 1 Then
                        durum = True
                    End If
                    If Err.Number <> 0 Then durum = False Else KayitEkle_Transaction.Commit()
                    ' The breakdown is tried only for categories that have a breakdown table, and
                    ' only once the item transaction has been committed.
                    If gelen1 <> "" And durum = True Then
                        ' Breakdown rows are written on this side only when Aktar22 returns 0 and
                        ' Aktar11 returns 1. Both fill AxMSFlexGrid3, so the local check runs first
                        ' and the main computer's rows are left there to copy. No existing rows in
                        ' gelen1 are deleted first.
                        If Aktar22(Trim(.TextMatrix(.Row, 2).ToString)) = 0 AndAlso Aktar11(gelen1, Trim(.TextMatrix(.Row, 2).ToString)) = 1 Then
                            ds.Clear()
                            ' The connection state is checked again because the Aktar calls run
                            ' between the commit and this point.
                            If baglanti.State = ConnectionState.Closed Then
                                baglanti.Open()
                            End If
                            ' Each breakdown row carries its item's number and library order 1,
                            ' which links it to the item row just written.
                            sorg4 = "INSERT INTO " & gelen1 & " (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Miktar, Rayic_Olcu_Birimi, Rayic_Birim_Fiyati, Rayic_Birim_Fiyat1, Rayic_Birim_Fiyat2, Rayic_Birim_Fiyat3) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Rayic_No, @Rayic_Adi, @Rayic_Miktar, @Rayic_Olcu_Birimi, @Rayic_Birim_Fiyati, @Rayic_Birim_Fiyat1, @Rayic_Birim_Fiyat2, @Rayic_Birim_Fiyat3)"
                            Dim KayitEkle2 As SQLiteCommand
                            KayitEkle2 = New SQLiteCommand(sorg4, baglanti)
                            Dim KayitEkle_Transaction2 As SQLiteTransaction
                            ' All breakdown inserts share one transaction that is committed after
                            ' the loop only when none of them failed.
                            Err.Clear()
                            KayitEkle_Transaction2 = baglanti.BeginTransaction()
                            ' The loop starts at row 1, so row 0 is never sent. A row is written
                            ' when column 2 (Rayic_No) or column 3 (Rayic_Adi) has text; rows
                            ' blank in both are skipped.
                            For I = 1 To AxMSFlexGrid3.Rows - 1
                                If Trim(AxMSFlexGrid3.TextMatrix(I, 2)) <> "" Or Trim(AxMSFlexGrid3.TextMatrix(I, 3)) <> "" Then
                                    ' The same command object is reused on every pass, so its
                                    ' parameters are cleared and added again for each row.
                                    KayitEkle2.Parameters.Clear()
                                    KayitEkle2.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", total)
                                    KayitEkle2.Parameters.AddWithValue("@Poz_No", .TextMatrix(.Row, 2).ToString)
                                    KayitEkle2.Parameters.AddWithValue("@Rayic_No", AxMSFlexGrid3.TextMatrix(I, 2).ToString)
                                    KayitEkle2.Parameters.AddWithValue("@Rayic_Adi", AxMSFlexGrid3.TextMatrix(I, 3).ToString)
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 4)) Then
                                        ' The quantity is stored as a Double without rounding,
                                        ' unlike the prices below.
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Miktar", CDbl(AxMSFlexGrid3.TextMatrix(I, 4)))
                                    Else
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Miktar", 0)
                                    End If
                                    KayitEkle2.Parameters.AddWithValue("@Rayic_Olcu_Birimi", AxMSFlexGrid3.TextMatrix(I, 5).ToString)
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 6)) Then
                                        ' Prices come from columns 6, 8, 9 and 10; column 7 is not
                                        ' read. Each is converted to Single and rounded to 2
                                        ' decimals, so "4.567" becomes 4.57, and non-numeric text
                                        ' stores 0.
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Birim_Fiyati", Math.Round(CSng(AxMSFlexGrid3.TextMatrix(I, 6)), 2))
                                    Else
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Birim_Fiyati", 0)
                                    End If
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 8)) Then
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(AxMSFlexGrid3.TextMatrix(I, 8)), 2))
                                    Else
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                                    End If
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 9)) Then
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", Math.Round(CSng(AxMSFlexGrid3.TextMatrix(I, 9)), 2))
                                    Else
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", 0)
                                    End If
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 10)) Then
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", Math.Round(CSng(AxMSFlexGrid3.TextMatrix(I, 10)), 2))
                                    Else
                                        KayitEkle2.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", 0)
                                    End If
                                    ' The returned row count is ignored here; a failing insert
                                    ' shows up only through Err.
                                    KayitEkle2.ExecuteNonQuery()
                                End If
                            Next
                            ' A failure here does not undo the item row, which was committed
                            ' earlier. The item stays written even though the message reports
                            ' failure.
                            If Err.Number <> 0 Then durum = False Else KayitEkle_Transaction2.Commit()
                        End If
                    End If
                    Refresh()
                    baglanti.Close()
                    AxMSFlexGrid1.Focus()
                    If durum = True Then
                        MsgBox("SEÇİLİ POZ GÖNDERİLDİ")
                    Else
                        MsgBox("Gönderme Başarısız")
                    End If
                    ' This runs whether or not the send succeeded. The last write time of the
                    ' .s3db file named by Girissifre.Islemci_Serisifre in the startup folder is
                    ' stored as text in Vyazimtarih, saved, and written under "Veri Tarihi"
                    ' through Sifre_reg.DegerYaz. If the file does not exist, GetLastWriteTime
                    ' returns a fixed early time rather than throwing.
                    My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString
                    My.Settings.Save()
                    Sifre_reg.DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
                Else
                    ' Ag_baglanti.Agbag is called before baglanti11 is opened, but only when
                    ' Sifre_reg.DegerOku returns the text "KULLANICI" for that key.
                    If "KULLANICI" = Sifre_reg.DegerOku("Galrotia Kullanıcı", "KULLANICI") Then Ag_baglanti.Agbag()
                    If baglanti11.State = ConnectionState.Closed Then
                        baglanti11.Open()
                    End If
                    ds.Clear()
                    ' Unlike the SQLite delete, this removes every row with the item number
                    ' whatever its library order, and it matches on the trimmed number.
                    sorg4 = "DELETE FROM " + z3 + " WHERE Poz_No=@Poz_No"
                    Dim poz_sil2 As OleDb.OleDbCommand
                    poz_sil2 = New OleDb.OleDbCommand(sorg4, baglanti11)
                    poz_sil2.Parameters.AddWithValue("@Poz_No", Trim(.TextMatrix(.Row, 2).ToString))
                    ' As on the local side, the delete and the item insert share one transaction.
                    Err.Clear()
                    ' OleDb requires every command run on a connection with a pending transaction
                    ' to have that transaction assigned. That is why Transaction is set on both
                    ' the delete and the insert.
                    Dim KayitEkle_Transaction11 As OleDb.OleDbTransaction = baglanti11.BeginTransaction()
                    poz_sil2.Transaction = KayitEkle_Transaction11
                    poz_sil2.ExecuteNonQuery()
                    Refresh()
                    If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                        sorg4 = "INSERT INTO " & z3 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Profil_Agirligi) " & "VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Profil_Agirligi)"
                    ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                        sorg4 = "INSERT INTO " & z3 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) " & "VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                    ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                        sorg4 = "INSERT INTO " & z3 & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) " & "VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Montaj_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                    End If
                    ' The dataset ds is cleared again before the insert command is built.
                    ds.Clear()
                    Dim KayitEkle11 As OleDb.OleDbCommand
                    KayitEkle11 = New OleDb.OleDbCommand(sorg4, baglanti11)
                    KayitEkle11.Transaction = KayitEkle_Transaction11
                    KayitEkle11.CommandType = CommandType.Text
                    ' Adaptor11 is left holding this command as its InsertCommand; the insert
                    ' itself is run directly by ExecuteNonQuery below.
                    Adaptor11.InsertCommand = KayitEkle11
                    KayitEkle11.Parameters.Clear()
                    ' OleDb binds parameters by position, not by name. Each branch below must add
                    ' them in the same order as the placeholders in its INSERT text.
                    KayitEkle11.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", total)
                    KayitEkle11.Parameters.AddWithValue("@Poz_No", .TextMatrix(.Row, 2).ToString)
                    KayitEkle11.Parameters.AddWithValue("@Poz_Adi", .TextMatrix(.Row, 3).ToString)
                    ' The column meanings, rounding and fallbacks match the SQLite branch exactly.
                    If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                        If IsNumeric(.TextMatrix(.Row, 4)) Then
                            KayitEkle11.Parameters.AddWithValue("@Profil_Agirligi", Math.Round(CSng(.TextMatrix(.Row, 4)), 4))
                        Else
                            KayitEkle11.Parameters.AddWithValue("@Profil_Agirligi", 0)
                        End If
                    ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                        KayitEkle11.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(.Row, 4).ToString)
                        If IsNumeric(.TextMatrix(.Row, 5)) Then
                            KayitEkle11.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(.Row, 5)), 2))
                        Else
                            KayitEkle11.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                        End If
                        KayitEkle11.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(.Row, 6).ToString)
                        If IsNumeric(.TextMatrix(.Row, 7)) Then
                            KayitEkle11.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(.Row, 7)))
                        Else
                            KayitEkle11.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                        End If
                        If IsNumeric(.TextMatrix(.Row, 8)) Then
                            KayitEkle11.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(.Row, 8)))
                        Else
                            KayitEkle11.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                        End If
                    ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                        KayitEkle11.Parameters.AddWithValue("@Poz_Olcu_Birimi", .TextMatrix(.Row, 4).ToString)
                        If IsNumeric(.TextMatrix(.Row, 5)) Then
                            KayitEkle11.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(.TextMatrix(.Row, 5)), 2))
                        Else
                            KayitEkle11.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                        End If
                        If IsNumeric(.TextMatrix(.Row, 6)) Then
                            KayitEkle11.Parameters.AddWithValue("@Poz_Montaj_Fiyati", Math.Round(CDbl(.TextMatrix(.Row, 6)), 2))
                        Else
                            KayitEkle11.Parameters.AddWithValue("@Poz_Montaj_Fiyati", 0)
                        End If
                        KayitEkle11.Parameters.AddWithValue("@Poz_Tarifi", .TextMatrix(.Row, 7).ToString)
                        If IsNumeric(.TextMatrix(.Row, 8)) Then
                            KayitEkle11.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(.TextMatrix(.Row, 8)))
                        Else
                            KayitEkle11.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now))
                        End If
                        If IsNumeric(.TextMatrix(.Row, 9)) Then
                            KayitEkle11.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(.TextMatrix(.Row, 9)))
                        Else
                            KayitEkle11.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                        End If
                    End If
                    ' This check also covers the item row, and a failed breakdown insert below
                    ' turns durum back to False.
                    If KayitEkle11.ExecuteNonQuery() = 1 Then
                        durum = True
                    End If
                    If Err.Number <> 0 Then durum = False Else KayitEkle_Transaction11.Commit()
                    ' The same gate applies as on the SQLite side: a breakdown table must exist
                    ' and the item row must have been committed.
                    If gelen1 <> "" And durum = True Then
                        ' On this side the breakdown is sent only when Aktar22 returns 1 for the
                        ' trimmed item number.
                        If Aktar22(Trim(.TextMatrix(.Row, 2).ToString)) = 1 Then
                            ds.Clear()
                            ' When Aktar11 also returns 1, the item's existing rows in gelen1 are
                            ' deleted first, so the inserts below replace them instead of adding
                            ' to them.
                            If Aktar11(gelen1, Trim(.TextMatrix(.Row, 2).ToString)) = 1 Then
                                sorg4 = "DELETE FROM " + gelen1 + " WHERE Poz_No=@Poz_No"
                                Dim rayic_sil As OleDb.OleDbCommand
                                rayic_sil = New OleDb.OleDbCommand(sorg4, baglanti11)
                                rayic_sil.Parameters.AddWithValue("@Poz_No", Trim(.TextMatrix(.Row, 2).ToString))
                                ' The item transaction was already committed, so this delete and
                                ' the inserts below run outside any transaction, and each
                                ' statement takes effect on its own.
                                rayic_sil.ExecuteNonQuery()
                                Refresh()
                            End If
                            ' Aktar11 filled AxMSFlexGrid3 with the main computer's rows, so the local
                            ' ones are loaded again to be sent.
                            Aktar22(Trim(.TextMatrix(.Row, 2).ToString))
                            ' Errors from the delete and the Aktar calls are cleared here, so only
                            ' the insert loop can set durum back to False.
                            Err.Clear()

                            If baglanti11.State = ConnectionState.Closed Then
                                baglanti11.Open()
                            End If
                            sorg4 = "INSERT INTO " & gelen1 & " (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Miktar, Rayic_Olcu_Birimi, Rayic_Birim_Fiyati, Rayic_Birim_Fiyat1, Rayic_Birim_Fiyat2, Rayic_Birim_Fiyat3) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Rayic_No, @Rayic_Adi, @Rayic_Miktar, @Rayic_Olcu_Birimi, @Rayic_Birim_Fiyati, @Rayic_Birim_Fiyat1, @Rayic_Birim_Fiyat2, @Rayic_Birim_Fiyat3)"
                            Dim KayitEkle22 As OleDb.OleDbCommand
                            KayitEkle22 = New OleDb.OleDbCommand(sorg4, baglanti11)
                            KayitEkle22.CommandType = CommandType.Text
                            Adaptor11.InsertCommand = KayitEkle22
                            ' The row filter and column mapping are the same as in the SQLite
                            ' loop.
                            For I = 1 To AxMSFlexGrid3.Rows - 1
                                If Trim(AxMSFlexGrid3.TextMatrix(I, 2)) <> "" Or Trim(AxMSFlexGrid3.TextMatrix(I, 3)) <> "" Then
                                    KayitEkle22.Parameters.Clear()
                                    KayitEkle22.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", total)
                                    KayitEkle22.Parameters.AddWithValue("@Poz_No", .TextMatrix(.Row, 2).ToString)
                                    KayitEkle22.Parameters.AddWithValue("@Rayic_No", AxMSFlexGrid3.TextMatrix(I, 2).ToString)
                                    KayitEkle22.Parameters.AddWithValue("@Rayic_Adi", AxMSFlexGrid3.TextMatrix(I, 3).ToString)
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 4)) Then
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Miktar", CDbl(AxMSFlexGrid3.TextMatrix(I, 4)))
                                    Else
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Miktar", 0)
                                    End If
                                    KayitEkle22.Parameters.AddWithValue("@Rayic_Olcu_Birimi", AxMSFlexGrid3.TextMatrix(I, 5).ToString)
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 6)) Then
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Birim_Fiyati", Math.Round(CSng(AxMSFlexGrid3.TextMatrix(I, 6)), 2))
                                    Else
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Birim_Fiyati", 0)
                                    End If
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 8)) Then
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(AxMSFlexGrid3.TextMatrix(I, 8)), 2))
                                    Else
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                                    End If
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 9)) Then
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", Math.Round(CSng(AxMSFlexGrid3.TextMatrix(I, 9)), 2))
                                    Else
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", 0)
                                    End If
                                    If IsNumeric(AxMSFlexGrid3.TextMatrix(I, 10)) Then
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", Math.Round(CSng(AxMSFlexGrid3.TextMatrix(I, 10)), 2))
                                    Else
                                        KayitEkle22.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", 0)
                                    End If
                                    ' Each insert takes effect immediately. If one fails partway
                                    ' through, the rows already inserted stay in gelen1 and only
                                    ' the message changes.
                                    KayitEkle22.ExecuteNonQuery()
                                End If
                            Next
                            ' There is no transaction to commit on this side; Err only decides the
                            ' message.
                            If Err.Number <> 0 Then durum = False
                        End If
                    End If
                    Refresh()
                    ' Closing baglanti11 happens on both success and failure, before the result is
                    ' shown.
                    baglanti11.Close()
                    AxMSFlexGrid1.Focus()
                    If durum = True Then
                        MsgBox("SEÇİLİ POZ GÖNDERİLDİ")
                    Else
                        MsgBox("Gönderme Başarısız")
                    End If
                    ' The same settings and registry update as in the SQLite branch, and it also
                    ' runs when the send failed.
                    My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString
                    My.Settings.Save()
                    Sifre_reg.DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
                End If
            End With
        End If

    End Sub

End Class
