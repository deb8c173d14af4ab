' Edits one priced item of a data bank together with its breakdown of component rows, and writes
' both to the SQLite file. Aktar fills the header boxes and AxMSFlexGrid1 from the breakdown table
' chosen by veriadi. The TextBox5 editor, opened by a double-click or a key and committed in
' LeaveCell, changes grid cells and records undo steps. Analiz_Kaydet_Click inserts or updates the
' item row, replaces its breakdown rows, then copies the result into the Veri_bankasi list, or
' into the Icmal or Analiz grid when icmalmi or analizmi is set. Shared flags such as yenipozmi,
' veriadi, tesisatmi and analizrow steer both paths, and pozadiak carries the item number from
' loading to saving.
Imports System.IO
Imports System.Math
Imports System.Data.SQLite

Public Class Veribank_analiz
    ''' <summary>
    ''' The database file name comes from Girissifre.Islemci_Serisifre under the data directory.
    ''' Every method here opens this one connection only when it is closed and closes it again in
    ''' Finally, so no method leaves it open for the next.
    ''' </summary>
    Dim baglanti As New SQLite.SQLiteConnection("Data Source=|DataDirectory|\" & Girissifre.Islemci_Serisifre & ".s3db")
    ''' <summary>
    ''' The adapter and table1 are reused by the duplicate check in Analiz_Kaydet_Click and by the
    ''' breakdown query in Aktar. Each of them clears the table before filling it, so rows from an
    ''' earlier query never mix in.
    ''' </summary>
    Dim adaptor22 As New SQLite.SQLiteDataAdapter
    Dim ds22 As New DataSet
    Dim table1 As New DataTable
    ''' <summary>
    ''' Holds the item number as it stood when Aktar loaded the item, or at the end of the last
    ''' successful save. The UPDATE matches the row by it, and the old breakdown rows are deleted
    ''' under it, so a number changed in Poz__No still finds the stored data. It is Nothing until
    ''' Aktar runs.
    ''' </summary>
    Private pozadiak As String
    ''' <summary>
    ''' Holds a cell's text from just before the editor opened. LeaveCell compares it with the text
    ''' after editing and pushes it onto the undo arrays only when the two differ.
    ''' </summary>
    Private giridyazim As String
    ''' <summary>
    ''' Set when TextBox5 is opened or used as the cell editor. LeaveCell does its write-back,
    ''' recalculation and undo recording only while this is True, then clears it, so leaving a cell
    ''' that was never edited costs nothing.
    ''' </summary>
    Dim ikidefa As Boolean
    Dim tam As Boolean
    ''' <summary>
    ''' Lays out the breakdown grid with columns 1 to 7 visible and columns 8 to 10 at zero width,
    ''' and resets the undo and redo state. Errors are ignored so that a failed property call does
    ''' not stop the form from loading.
    ''' </summary>
    Private Sub Veribank_analiz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        With AxMSFlexGrid1
            .Clear()
            .Height = 598
            .Left = 633
            .Top = 130
            .Width = 628
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "RAYİÇ NO")
            .set_TextMatrix(0, 3, "                   RAYİÇ ADI")
            .set_TextMatrix(0, 4, "  MİKTAR")
            .set_TextMatrix(0, 5, "ÖLÇÜ")
            .set_TextMatrix(0, 6, "FİYATI")
            .set_TextMatrix(0, 7, "TUTARI")
            Call Fixed_yazibuyuk(Me.AxMSFlexGrid1, 0)
            .RowHeightMin = 450
            .set_RowHeight(0, 450)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 400)
            .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(2, 1200)
            .set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(3, 3245)
            .set_ColAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .set_ColWidth(4, 1200)
            .set_ColAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(5, 600)
            .set_ColAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(6, 1200)
            .set_ColAlignment(6, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(7, 1200)
            .set_ColAlignment(7, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            ' Columns 8, 9 and 10 stay hidden. They hold the three stored prices that are not
            ' shown in column 6 for the current price year, and the save loop writes them back to
            ' the other three price fields.
            .set_ColWidth(8, 0)
            .set_ColWidth(9, 0)
            .set_ColWidth(10, 0)
            .Visible = True
        End With
        ' Each undo array starts with two slots, indexes 0 and 1, and both counters start at -1,
        ' meaning that there is nothing to undo or redo. LeaveCell grows all six arrays together,
        ' so they always keep the same length.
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
    ''' Saves in this order: an optional duplicate check, the INSERT or UPDATE of the item, the list
    ''' grid refresh, deletion of the old breakdown rows, insertion of the grid rows, and finally
    ''' the copy into Icmal or Analiz. Any exception jumps to the Catch, which only shows a message,
    ''' so steps already run before the failure are kept.
    ''' </summary>
    Private Sub Analiz_Kaydet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Analiz_Kaydet.Click
        Try
            Dim veribankadi As String = ""
            Dim veriyazildimi As Boolean
            If baglanti.State = ConnectionState.Closed Then
                baglanti.Open()
            End If
            Dim sqlkay As SQLiteCommand
            ds22.Clear()
            table1.Clear()
            ' A new item is refused when its trimmed number already exists in either table of the
            ' pair, because the UNION covers both. For example, a new number entered while veriadi
            ' is Veribankasiinsaat2 is also checked against Veribankasiinsaat.
            If yenipozmi Then
                If veriadi = "Veribankasiinsaat2" Or veriadi = "Veribankasiinsaat" Then
                    adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No=@Poz_No UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No=@Poz_No", baglanti)
                    adaptor22.SelectCommand.Parameters.AddWithValue("@Poz_No", Trim(Poz__No.Text))
                ElseIf veriadi = "Veribankasitesisat2" Or veriadi = "Veribankasitesisat" Then
                    adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitesisat WHERE Poz_No=@Poz_No UNION SELECT * FROM Veribankasitesisat2 WHERE Poz_No=@Poz_No", baglanti)
                    adaptor22.SelectCommand.Parameters.AddWithValue("@Poz_No", Trim(Poz__No.Text))
                ElseIf veriadi = "Veribankasielektrik2" Or veriadi = "Veribankasielektrik" Then
                    adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasielektrik WHERE Poz_No=@Poz_No UNION SELECT * FROM Veribankasielektrik2 WHERE Poz_No=@Poz_No", baglanti)
                    adaptor22.SelectCommand.Parameters.AddWithValue("@Poz_No", Trim(Poz__No.Text))
                ElseIf veriadi = "Veribankasitefris" Then
                    adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitefris WHERE Poz_No=@Poz_No", baglanti)
                    adaptor22.SelectCommand.Parameters.AddWithValue("@Poz_No", Trim(Poz__No.Text))
                End If
                adaptor22.Fill(table1)
                ' This early Exit Sub still passes through Finally, so the connection is closed
                ' and the stored file time is refreshed even though nothing was written.
                If table1.Rows.Count > 0 Then
                    mesaj = MsgBox("VERİ BANKASINDA " & Poz__No.Text & " POZU VAR ZATEN !")
                    baglanti.Close()
                    Exit Sub
                End If
            End If
            Dim sqlstring As String
            ' The table name is joined into the SQL text from veriadi, while every value goes in
            ' through a parameter. With tesisatmi the statement also carries the Poz_Montaj_Fiyati
            ' column, and the parameters added below follow the same split.
            If yenipozmi Then
                If tesisatmi = True Then
                    sqlstring = "INSERT INTO " & veriadi & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Montaj_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                Else
                    sqlstring = "INSERT INTO " & veriadi & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Poz_Olcu_Birimi, @Poz_Birim_Fiyati, @Poz_Tarifi, @Poz_Fiyat_Tarihi, @Poz_Kar_Yuz)"
                End If
            Else
                If tesisatmi = True Then
                    ' The row is found by Poz_Kitaplik_Sirasi and by the number captured in Aktar
                    ' or at the last save, so changing the number in the box still updates that row.
                    sqlstring = "UPDATE " & veriadi & " Set Poz_No = @Poz_No, Poz_Adi = @Poz_Adi, Poz_Olcu_Birimi = @Poz_Olcu_Birimi, Poz_Birim_Fiyati = @Poz_Birim_Fiyati, Poz_Montaj_Fiyati = @Poz_Montaj_Fiyati, Poz_Tarifi = @Poz_Tarifi, Poz_Fiyat_Tarihi = @Poz_Fiyat_Tarihi, Poz_Kar_Yuz = @Poz_Kar_Yuz WHERE Poz_Kitaplik_Sirasi=@Eski_Sira And Poz_No=@Eski_Poz_No"
                Else
                    sqlstring = "UPDATE " & veriadi & " Set Poz_No = @Poz_No, Poz_Adi = @Poz_Adi, Poz_Olcu_Birimi = @Poz_Olcu_Birimi, Poz_Birim_Fiyati = @Poz_Birim_Fiyati, Poz_Tarifi = @Poz_Tarifi, Poz_Fiyat_Tarihi = @Poz_Fiyat_Tarihi, Poz_Kar_Yuz = @Poz_Kar_Yuz WHERE Poz_Kitaplik_Sirasi=@Eski_Sira And Poz_No=@Eski_Poz_No"
                End If
            End If
            sqlkay = New SQLiteCommand(sqlstring, baglanti)

            ' This transaction covers only the single item statement and is committed straight
            ' after it. The deletes and the breakdown inserts that follow run outside it.
            Dim transaction5 As SQLiteTransaction = baglanti.BeginTransaction()
            sqlkay.Parameters.Clear()
            ' saytablo is bound twice: once as the value of the new row's Poz_Kitaplik_Sirasi, and
            ' once as a string for @Eski_Sira, which only the UPDATE uses. An INSERT never refers
            ' to @Eski_Sira or @Eski_Poz_No, so binding them there has no effect.
            sqlkay.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo)
            sqlkay.Parameters.AddWithValue("@Poz_No", Poz__No.Text)
            sqlkay.Parameters.AddWithValue("@Poz_Adi", Poz_Adi.Text)
            sqlkay.Parameters.AddWithValue("@Eski_Sira", saytablo.ToString)
            ' When Aktar has never run, pozadiak is Nothing and an empty string is bound instead.
            sqlkay.Parameters.AddWithValue("@Eski_Poz_No", If(pozadiak, ""))
            If tesisatmi = True Then
                ' Only the first 20 characters of the unit are stored. For example, a 25-character
                ' unit keeps characters 1 to 20.
                sqlkay.Parameters.AddWithValue("@Poz_Olcu_Birimi", Mid(Olcu.Text, 1, 20))
                If IsNumeric(Birim_Fiyat.Text) = True Then
                    ' The price is rounded to two decimals. Non-numeric text is stored as 0.
                    sqlkay.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(Birim_Fiyat.Text), 2))
                Else
                    sqlkay.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                End If
                If IsNumeric(Montaj_Fiyat.Text) = True Then
                    sqlkay.Parameters.AddWithValue("@Poz_Montaj_Fiyati", Math.Round(CDbl(Montaj_Fiyat.Text), 2))
                Else
                    sqlkay.Parameters.AddWithValue("@Poz_Montaj_Fiyati", 0)
                End If
                sqlkay.Parameters.AddWithValue("@Poz_Tarifi", Tarif.Text)
                ' A price year that is not numeric is stored as the current year, and the same
                ' year is written back into Fiyat_Yili. The breakdown loop below reads Fiyat_Yili
                ' again, so its choice of price columns uses that corrected year.
                If IsNumeric(Fiyat_Yili.Text) = True Then
                    sqlkay.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(Fiyat_Yili.Text))
                Else
                    sqlkay.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now()))
                    Fiyat_Yili.Text = Year(Now()).ToString
                End If
                ' CInt rounds half to even. For example, a profit share of 12.5 is stored as 12
                ' and 13.5 as 14, while non-numeric text becomes 0.
                If IsNumeric(Kar_Yuz.Text) = True Then
                    sqlkay.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(Kar_Yuz.Text))
                Else
                    sqlkay.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                End If
            Else
                ' This is the same binding without the montaj price, for tables that have no
                ' montaj column.
                sqlkay.Parameters.AddWithValue("@Poz_Olcu_Birimi", Mid(Olcu.Text, 1, 20))
                If IsNumeric(Birim_Fiyat.Text) = True Then
                    sqlkay.Parameters.AddWithValue("@Poz_Birim_Fiyati", Math.Round(CDbl(Birim_Fiyat.Text), 2))
                Else
                    sqlkay.Parameters.AddWithValue("@Poz_Birim_Fiyati", 0)
                End If
                sqlkay.Parameters.AddWithValue("@Poz_Tarifi", Tarif.Text)
                If IsNumeric(Fiyat_Yili.Text) = True Then
                    sqlkay.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", CInt(Fiyat_Yili.Text))
                Else
                    sqlkay.Parameters.AddWithValue("@Poz_Fiyat_Tarihi", Year(Now()))
                    Fiyat_Yili.Text = Year(Now()).ToString
                End If
                If IsNumeric(Kar_Yuz.Text) = True Then
                    sqlkay.Parameters.AddWithValue("@Poz_Kar_Yuz", CInt(Kar_Yuz.Text))
                Else
                    sqlkay.Parameters.AddWithValue("@Poz_Kar_Yuz", 0)
                End If
            End If

            sqlkay.ExecuteNonQuery()
            transaction5.Commit()
            ' The Veri_bankasi list is updated only when the form was opened from there, that is,
            ' with neither icmalmi nor analizmi set. A new item is shown at row 1, and an edited
            ' item overwrites row analizrow.
            Dim veri50 As AxMSFlexGridLib.AxMSFlexGrid = Veri_bankasi.AxMSFlexGrid1
            If icmalmi = False And analizmi = False Then
                If yenipozmi Then
                    ' The row is added at position 1 and the last row is removed, so the grid
                    ' keeps its row count while the new item appears at the top. For example, with
                    ' 500 rows, the grid has 501 for a moment and is back to 500 afterwards.
                    veri50.AddItem("", 1)
                    veri50.RemoveItem(veri50.Rows - 1)
                    ' Column 0 gets saytablo and column 1 the fixed text "1". Column 0 is the
                    ' Poz_Kitaplik_Sirasi value that was just inserted.
                    veri50.set_TextMatrix(1, 0, saytablo)
                    veri50.set_TextMatrix(1, 1, "1")
                    veri50.set_TextMatrix(1, 2, Poz__No.Text)
                    veri50.set_TextMatrix(1, 3, Poz_Adi.Text)
                    veri50.set_TextMatrix(1, 4, Olcu.Text)
                    veri50.set_TextMatrix(1, 5, Birim_Fiyat.Text)
                    ' With tesisatmi the list has a montaj column at 6, which pushes the
                    ' description, year and profit share one column to the right.
                    ' The new row's key (Poz_Idana) goes in the last column, as for a loaded row,
                    ' so that Guncelle_poz finds it.
                    If tesisatmi = True Then
                        veri50.set_TextMatrix(1, 6, Montaj_Fiyat.Text)
                        veri50.set_TextMatrix(1, 7, Tarif.Text)
                        veri50.set_TextMatrix(1, 8, Fiyat_Yili.Text)
                        veri50.set_TextMatrix(1, 9, Kar_Yuz.Text)
                        veri50.set_TextMatrix(1, 10, baglanti.LastInsertRowId)
                    Else
                        veri50.set_TextMatrix(1, 6, Tarif.Text)
                        veri50.set_TextMatrix(1, 7, Fiyat_Yili.Text)
                        veri50.set_TextMatrix(1, 8, Kar_Yuz.Text)
                        veri50.set_TextMatrix(1, 9, baglanti.LastInsertRowId)
                    End If
                ElseIf yenipozmi = False Then
                    ' analizrow must still point at the row the item was opened from. If another
                    ' row was selected in between, that other row is overwritten.
                    veri50.set_TextMatrix(analizrow, 2, Poz__No.Text)
                    veri50.set_TextMatrix(analizrow, 3, Poz_Adi.Text)
                    veri50.set_TextMatrix(analizrow, 4, Olcu.Text)
                    veri50.set_TextMatrix(analizrow, 5, Birim_Fiyat.Text)
                    If tesisatmi = True Then
                        veri50.set_TextMatrix(analizrow, 6, Montaj_Fiyat.Text)
                        veri50.set_TextMatrix(analizrow, 7, Tarif.Text)
                        veri50.set_TextMatrix(analizrow, 8, Fiyat_Yili.Text)
                        veri50.set_TextMatrix(analizrow, 9, Kar_Yuz.Text)
                    Else
                        veri50.set_TextMatrix(analizrow, 6, Tarif.Text)
                        veri50.set_TextMatrix(analizrow, 7, Fiyat_Yili.Text)
                        veri50.set_TextMatrix(analizrow, 8, Kar_Yuz.Text)
                    End If
                End If
            End If
            veri50 = Nothing
            ' The breakdown table is derived from the item table. Both Analizlerelektrik and
            ' Analizlertesisat serve a pair of item tables, while the insaat pair is split between
            ' Analizler2 and Analizler. If veriadi matches none of these names, veribankadi stays
            ' empty.
            If veriadi = "Veribankasielektrik2" Or veriadi = "Veribankasielektrik" Then
                veribankadi = "Analizlerelektrik"
            ElseIf veriadi = "Veribankasiinsaat2" Then
                veribankadi = "Analizler2"
            ElseIf veriadi = "Veribankasiinsaat" Then
                veribankadi = "Analizler"
            ElseIf veriadi = "Veribankasitesisat2" Or veriadi = "Veribankasitesisat" Then
                veribankadi = "Analizlertesisat"
            ElseIf veriadi = "Veribankasitefris" Then
                veribankadi = "Analizlertefris"
            End If
            ' Old breakdown rows are deleted only on update, and they are matched by the number
            ' the item was loaded or last saved under. For the Analizler pair both tables are
            ' cleared, matching Aktar, which reads their union. The insert below writes only to
            ' the table chosen from veriadi.
            If yenipozmi = False Then
                If veribankadi = "Analizler2" Or veribankadi = "Analizler" Then
                    sqlstring = "DELETE FROM Analizler WHERE Poz_No=@Poz_No"
                    sqlkay = New SQLiteCommand(sqlstring, baglanti)
                    sqlkay.Parameters.AddWithValue("@Poz_No", Trim(If(pozadiak, Poz__No.Text)))
                    sqlkay.ExecuteNonQuery()
                    sqlstring = "DELETE FROM Analizler2 WHERE Poz_No=@Poz_No"
                    sqlkay = New SQLiteCommand(sqlstring, baglanti)
                    sqlkay.Parameters.AddWithValue("@Poz_No", Trim(If(pozadiak, Poz__No.Text)))
                    sqlkay.ExecuteNonQuery()
                ElseIf veribankadi = "Analizlerelektrik" Then
                    sqlstring = "DELETE FROM Analizlerelektrik WHERE Poz_No=@Poz_No"
                    sqlkay = New SQLiteCommand(sqlstring, baglanti)
                    sqlkay.Parameters.AddWithValue("@Poz_No", Trim(If(pozadiak, Poz__No.Text)))
                    sqlkay.ExecuteNonQuery()
                ElseIf veribankadi = "Analizlertesisat" Then
                    sqlstring = "DELETE FROM Analizlertesisat WHERE Poz_No=@Poz_No"
                    sqlkay = New SQLiteCommand(sqlstring, baglanti)
                    sqlkay.Parameters.AddWithValue("@Poz_No", Trim(If(pozadiak, Poz__No.Text)))
                    sqlkay.ExecuteNonQuery()
                ElseIf veribankadi = "Analizlertefris" Then
                    sqlstring = "DELETE FROM Analizlertefris WHERE Poz_No=@Poz_No"
                    sqlkay = New SQLiteCommand(sqlstring, baglanti)
                    sqlkay.Parameters.AddWithValue("@Poz_No", Trim(If(pozadiak, Poz__No.Text)))
                    sqlkay.ExecuteNonQuery()
                End If
            End If
            ' After the item write, the file's last write time is stored in the settings and
            ' passed to DegerYaz under "Veri Tarihi". The path is built from
            ' Application.StartupPath and the same file name as the connection.
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
            My.Settings.Save()
            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)

            Dim yaz20 As Integer
            ' Looks for any non-blank cell from column 2 onward in any data row. An empty grid
            ' inserts no breakdown rows, so after an update the item is left with none.
            For yaz20 = AxMSFlexGrid1.Rows - 1 To 1 Step -1
                For yaz21 As Byte = 2 To CByte(AxMSFlexGrid1.Cols - 1)
                    If Trim(AxMSFlexGrid1.get_TextMatrix(yaz20, yaz21)) <> "" Then
                        veriyazildimi = True
                    End If
                Next
            Next
            If veriyazildimi = True Then
                ' Each grid row with a component number or name becomes one row in the breakdown
                ' table. Its Poz_No is the number in the box now, not pozadiak, so the rows follow
                ' a renamed item.
                sqlstring = "INSERT INTO " & veribankadi & " (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Miktar, Rayic_Olcu_Birimi, Rayic_Birim_Fiyati, Rayic_Birim_Fiyat1, Rayic_Birim_Fiyat2, Rayic_Birim_Fiyat3) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Rayic_No, @Rayic_Adi, @Rayic_Miktar, @Rayic_Olcu_Birimi, @Rayic_Birim_Fiyati, @Rayic_Birim_Fiyat1, @Rayic_Birim_Fiyat2, @Rayic_Birim_Fiyat3)"
                ds22.Clear()
                Dim sqlkaydet As New SQLiteCommand(sqlstring, baglanti)
                ' Every breakdown insert shares transaction1, so they are committed together at
                ' the end of the loop.
                Dim transaction1 As SQLiteTransaction = baglanti.BeginTransaction()
                With AxMSFlexGrid1
                    For yaz21 = 1 To .Rows - 1
                        If (Trim(.get_TextMatrix(yaz21, 2)) <> "" Or Trim(.get_TextMatrix(yaz21, 3)) <> "") Then
                            sqlkaydet.Parameters.Clear()
                            ' The row number and the SN in column 1 are not stored. Aktar
                            ' renumbers the rows when it loads them again.
                            sqlkaydet.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo)
                            sqlkaydet.Parameters.AddWithValue("@Poz_No", Poz__No.Text)
                            sqlkaydet.Parameters.AddWithValue("@Rayic_No", .get_TextMatrix(yaz21, 2).ToString)
                            sqlkaydet.Parameters.AddWithValue("@Rayic_Adi", .get_TextMatrix(yaz21, 3).ToString)
                            If IsNumeric(.get_TextMatrix(yaz21, 4)) = True Then
                                sqlkaydet.Parameters.AddWithValue("@Rayic_Miktar", CDbl(.get_TextMatrix(yaz21, 4)))
                            Else
                                sqlkaydet.Parameters.AddWithValue("@Rayic_Miktar", 0)
                            End If
                            sqlkaydet.Parameters.AddWithValue("@Rayic_Olcu_Birimi", Mid(.get_TextMatrix(yaz21, 5), 1, 20))

                            ' Four stored price fields rotate with the price year. The year's
                            ' offset from Veri_tarihi, taken modulo 4, decides which field
                            ' receives the visible price in column 6, and the hidden columns 8, 9
                            ' and 10 fill the rest in cycle order. For example, with Veri_tarihi =
                            ' 2000 and Fiyat_Yili = 2005 (offset 5, remainder 1), column 6 goes to
                            ' Fiyat1, 8 to Fiyat2, 9 to Fiyat3 and 10 to Fiyati. An offset outside
                            ' 0 to 19 matches no branch and binds no price parameter for the row.
                            If Val(Fiyat_Yili.Text) = Veri_tarihi Or Val(Fiyat_Yili.Text) = Veri_tarihi + 4 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 8 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 12 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 16 Then
                                If IsNumeric(.get_TextMatrix(yaz21, 6)) = True Then
                                    ' Component prices go through CSng before rounding, while the
                                    ' item prices above use CDbl. A value with more significant
                                    ' digits than a Single holds can therefore be stored slightly
                                    ' off.
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyati", Math.Round(CSng(.get_TextMatrix(yaz21, 6)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyati", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 8)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(yaz21, 8)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 9)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", Math.Round(CSng(.get_TextMatrix(yaz21, 9)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 10)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", Math.Round(CSng(.get_TextMatrix(yaz21, 10)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", 0)
                                End If
                            ElseIf Val(Fiyat_Yili.Text) = Veri_tarihi + 1 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 5 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 9 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 13 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 17 Then
                                If IsNumeric(.get_TextMatrix(yaz21, 6)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(yaz21, 6)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 8)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", Math.Round(CSng(.get_TextMatrix(yaz21, 8)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 9)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", Math.Round(CSng(.get_TextMatrix(yaz21, 9)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 10)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyati", Math.Round(CSng(.get_TextMatrix(yaz21, 10)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyati", 0)
                                End If
                            ElseIf Val(Fiyat_Yili.Text) = Veri_tarihi + 2 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 6 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 10 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 14 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 18 Then
                                If IsNumeric(.get_TextMatrix(yaz21, 6)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", Math.Round(CSng(.get_TextMatrix(yaz21, 6)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 8)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", Math.Round(CSng(.get_TextMatrix(yaz21, 8)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 9)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyati", Math.Round(CSng(.get_TextMatrix(yaz21, 9)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyati", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 10)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(yaz21, 10)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                                End If
                            ElseIf Val(Fiyat_Yili.Text) = Veri_tarihi + 3 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 7 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 11 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 15 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 19 Then
                                If IsNumeric(.get_TextMatrix(yaz21, 6)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", Math.Round(CSng(.get_TextMatrix(yaz21, 6)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat3", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 8)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyati", Math.Round(CSng(.get_TextMatrix(yaz21, 8)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyati", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 9)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", Math.Round(CSng(.get_TextMatrix(yaz21, 9)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat1", 0)
                                End If
                                If IsNumeric(.get_TextMatrix(yaz21, 10)) = True Then
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", Math.Round(CSng(.get_TextMatrix(yaz21, 10)), 2))
                                Else
                                    sqlkaydet.Parameters.AddWithValue("@Rayic_Birim_Fiyat2", 0)
                                End If
                            End If
                            sqlkaydet.ExecuteNonQuery()
                        End If
                    Next
                End With
                transaction1.Commit()
                Refresh()
            End If
            ' After a first save the form switches to update mode, so a second click updates the
            ' same row instead of inserting again. analizrow is set to 1 because the new item was
            ' placed at row 1 of the list.
            If yenipozmi Then
                MsgBox(Poz__No.Text & " Pozu Kaydedildi")
                yenipozmi = False
                analizrow = 1
            Else
                MsgBox(Poz__No.Text & " Pozu Güncellendi")
            End If
            ' Records the number just saved, so the next UPDATE and breakdown delete match the row
            ' under its new number.
            pozadiak = Poz__No.Text
            ' Icmal branch: the breakdown is copied under the current Icmal row, sorted by amount
            ' and tagged with cumulative shares, and then the form closes.
            If icmalmi Then
                With Icmal.AxMSFlexGrid1
                    ' yazirow is the Icmal item row. Every copied row lands at yazirow + 1 +
                    ' rowsayici.
                    Dim yazirow As Integer = .Row
                    Dim rowsayici As Integer = 0
                    Dim toplam As Double

                    ' Clears columns 2 onward of the rows below the item, stopping when the row
                    ' after the current one has text in column 1. Only rows with yaz + 1 < Rows -
                    ' 1 are touched, so the last two grid rows are never cleared here.
                    For yaz = yazirow + 1 To .Rows - 1
                        If yaz + 1 < .Rows - 1 Then
                            If .get_TextMatrix(yaz + 1, 1) <> "" Then
                                Exit For
                            End If
                            For yaz30 As Byte = 2 To CByte(.Cols - 1)
                                .set_TextMatrix(yaz, yaz30, "")
                            Next
                        End If
                    Next
                    For yaz = 1 To AxMSFlexGrid1.Rows - 1
                        ' The total is taken from the breakdown row whose column 6 reads
                        ' "Toplam=", with the value in its column 7. The percentages below are
                        ' measured against this total.
                        If AxMSFlexGrid1.get_TextMatrix(yaz, 6) = "Toplam=" Then
                            toplam = AxMSFlexGrid1.get_TextMatrix(yaz, 7)
                        End If
                        If Trim(AxMSFlexGrid1.get_TextMatrix(yaz, 1)) <> "" Then
                            ' When the next row, or the one after it, already holds another Icmal
                            ' entry in column 1, a blank row is inserted and the last grid row is
                            ' dropped, which pushes that entry down. Otherwise the existing row is
                            ' overwritten. In both cases no row at or past Rows - 2 is written.
                            If (yazirow + rowsayici < .Rows - 2) AndAlso (Trim(.get_TextMatrix(yazirow + rowsayici + 2, 1)) <> "" Or Trim(.get_TextMatrix(yazirow + rowsayici + 1, 1)) <> "") Then
                                .AddItem("", yazirow + 1 + rowsayici)
                                .RemoveItem(.Rows - 1)
                                .set_TextMatrix(yazirow + 1 + rowsayici, 2, AxMSFlexGrid1.get_TextMatrix(yaz, 2))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 3, AxMSFlexGrid1.get_TextMatrix(yaz, 3))
                                ' The unit and the quantity swap places: Icmal column 4 gets the
                                ' unit from breakdown column 5, and Icmal column 5 gets the
                                ' quantity from column 4.
                                .set_TextMatrix(yazirow + 1 + rowsayici, 4, AxMSFlexGrid1.get_TextMatrix(yaz, 5))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 5, AxMSFlexGrid1.get_TextMatrix(yaz, 4))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 6, AxMSFlexGrid1.get_TextMatrix(yaz, 6))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 7, AxMSFlexGrid1.get_TextMatrix(yaz, 7).ToString)
                                ' Column 0 gets a copy of the amount in column 7 and serves as the
                                ' sort key. It is cleared again after the shares are filled in.
                                .set_TextMatrix(yazirow + 1 + rowsayici, 0, AxMSFlexGrid1.get_TextMatrix(yaz, 7))
                                rowsayici = rowsayici + 1
                            ElseIf yazirow + rowsayici < .Rows - 2 Then
                                .set_TextMatrix(yazirow + 1 + rowsayici, 2, AxMSFlexGrid1.get_TextMatrix(yaz, 2))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 3, AxMSFlexGrid1.get_TextMatrix(yaz, 3))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 4, AxMSFlexGrid1.get_TextMatrix(yaz, 5))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 5, AxMSFlexGrid1.get_TextMatrix(yaz, 4))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 6, AxMSFlexGrid1.get_TextMatrix(yaz, 6))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 7, AxMSFlexGrid1.get_TextMatrix(yaz, 7).ToString)
                                .set_TextMatrix(yazirow + 1 + rowsayici, 0, AxMSFlexGrid1.get_TextMatrix(yaz, 7))
                                rowsayici = rowsayici + 1
                            End If
                        End If
                    Next
                    ' rowsayici now gives the offset of the last copied row from yazirow + 1.
                    ' Sorting happens only when that offset is above 0, that is, when at least two
                    ' rows were copied.
                    rowsayici = rowsayici - 1
                    If yazirow + 1 + rowsayici > yazirow + 1 Then
                        .Col = 0
                        .Row = yazirow + 1
                        .ColSel = (.Cols - 3)
                        .RowSel = yazirow + 1 + rowsayici
                        ' MSFlexGrid Sort 4 orders numerically descending, using the columns from
                        ' Col to ColSel with column 0 first. The largest amount ends up directly
                        ' under the item row.
                        .Sort = 4
                        .Refresh()
                    End If

                    ' Walks upward from the smallest amount, summing each row's share of the total
                    ' and capping the sum at 100. For example, with a total of 1000 and bottom
                    ' amounts of 20 and then 50: the first row gets share 2 and sum 2, marked not
                    ' required; the second gets share 5 and sum 7, marked required because its own
                    ' share reaches 3.
                    Dim ss As Integer = yazirow + 1 + rowsayici
                    Dim oran, oran2 As Double
                    oran = 0
                    oran2 = 0
                    While ss <> yazirow
                        If IsNumeric(.get_TextMatrix(ss, 7)) = True Then
                            oran2 = .get_TextMatrix(ss, 7) / toplam * 100
                            oran = oran + oran2
                            If oran > 100 Then
                                oran = 100
                            End If
                            .set_TextMatrix(ss, 8, oran.ToString("##0.000000"))
                            ' A row is marked not required only when the running sum is under 15
                            ' and its own share is under 3. Meeting either limit marks it
                            ' required.
                            If oran < 15 And oran2 < 3 Then
                                .set_TextMatrix(ss, 9, "İstenil- miyecek")
                            Else
                                .set_TextMatrix(ss, 9, "İstenecek")
                            End If
                        End If
                        .set_TextMatrix(ss, 0, "")
                        ss = ss - 1
                    End While
                End With
                ' icmalmi is reset before closing, so the next time this form opens it saves in
                ' the normal way.
                icmalmi = False
                Me.Close()
            ElseIf analizmi Then
                With Analiz.AxMSFlexGrid1
                    Dim yazirow As Integer = .Row
                    Dim rowsayici As Integer = 0
                    ' toplam here is the item's quantity, taken from column 5 of the selected
                    ' Analiz row. It is not a money total.
                    Dim toplam As Double = .get_TextMatrix(.Row, 5)
                    Dim toplampoz As Double

                    For yaz = yazirow + 1 To .Rows - 1
                        If yaz + 1 < .Rows - 1 Then
                            ' This clearing loop stops at the row itself when that row has column
                            ' 1 text, whereas the Icmal loop checks the row after it.
                            If .get_TextMatrix(yaz, 1) <> "" Then
                                Exit For
                            End If
                            For yaz30 As Byte = 2 To CByte(.Cols - 1)
                                .set_TextMatrix(yaz, yaz30, "")
                            Next
                        End If
                    Next

                    For yaz = 1 To AxMSFlexGrid1.Rows - 1
                        If Trim(AxMSFlexGrid1.get_TextMatrix(yaz, 1)) <> "" Then
                            If (yazirow + rowsayici < .Rows - 2) AndAlso (Trim(.get_TextMatrix(yazirow + rowsayici + 2, 1)) <> "" Or Trim(.get_TextMatrix(yazirow + rowsayici + 1, 1)) <> "") Then
                                .AddItem("", yazirow + 1 + rowsayici)
                                .RemoveItem(.Rows - 1)
                                .set_TextMatrix(yazirow + 1 + rowsayici, 2, AxMSFlexGrid1.get_TextMatrix(yaz, 2))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 3, AxMSFlexGrid1.get_TextMatrix(yaz, 3))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 4, AxMSFlexGrid1.get_TextMatrix(yaz, 5))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 5, AxMSFlexGrid1.get_TextMatrix(yaz, 4))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 6, AxMSFlexGrid1.get_TextMatrix(yaz, 6))
                            ElseIf yazirow + rowsayici < .Rows - 2 Then
                                .set_TextMatrix(yazirow + 1 + rowsayici, 2, AxMSFlexGrid1.get_TextMatrix(yaz, 2))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 3, AxMSFlexGrid1.get_TextMatrix(yaz, 3))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 4, AxMSFlexGrid1.get_TextMatrix(yaz, 5))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 5, AxMSFlexGrid1.get_TextMatrix(yaz, 4))
                                .set_TextMatrix(yazirow + 1 + rowsayici, 6, AxMSFlexGrid1.get_TextMatrix(yaz, 6))
                            End If
                            If yazirow + rowsayici < .Rows - 2 AndAlso (IsNumeric(.get_TextMatrix(yazirow + 1 + rowsayici, 5)) = True And IsNumeric(.get_TextMatrix(yazirow + 1 + rowsayici, 6)) = True) Then
                                ' Column 7 becomes breakdown quantity × item quantity, and column
                                ' 8 becomes that × unit price. For example, with an item quantity
                                ' of 10, a component quantity of 0.5 and a price of 40, column 7
                                ' is 5 and column 8 is 200. Column 8 is added into toplampoz.
                                .set_TextMatrix(yazirow + 1 + rowsayici, 7, CDbl(.get_TextMatrix(yazirow + 1 + rowsayici, 5)) * toplam)
                                .set_TextMatrix(yazirow + 1 + rowsayici, 8, (CDbl(.get_TextMatrix(yazirow + 1 + rowsayici, 7)) * CDbl(.get_TextMatrix(yazirow + 1 + rowsayici, 6))).ToString("###,###,##0.##"))
                                toplampoz = toplampoz + CDbl(.get_TextMatrix(yazirow + 1 + rowsayici, 8))
                            End If
                            ' The counter moves on for every row that has an SN, including rows
                            ' that were not written because they fell too near the end of the
                            ' grid.
                            rowsayici = rowsayici + 1
                        End If
                    Next
                    ' The item total goes on the row right after the last breakdown row, when the
                    ' grid has that row.
                    If yazirow + 1 + rowsayici < .Rows Then
                        .set_TextMatrix(yazirow + 1 + rowsayici, 7, "Poz Toplamı=")
                        .set_TextMatrix(yazirow + 1 + rowsayici, 8, toplampoz.ToString("###,###,##0.##"))
                    End If
                    toplampoz = 0
                End With
                analizmi = False
                Me.Close()
            End If
        Catch ex As Exception
            ' A failure only shows a message. Steps already run, such as the item write or the old
            ' breakdown delete, are not undone.
            If yenipozmi Then
                MsgBox("Yeni Kayıt Başarısız")
            Else
                MsgBox("Güncelleme Başarısız")
            End If
        Finally
            ' Runs after success, failure and the duplicate exit alike. It closes the connection
            ' and stores the database file time again.
            baglanti.Close()
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
            My.Settings.Save()
            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form, then moves the list's selection back to the item's row, column 2. It does
    ''' this only when the list form is visible and has a row at analizrow.
    ''' </summary>
    Private Sub Cik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cik.Click
        Me.Close()
        On Error Resume Next
        If Veri_bankasi.Visible = True And Veri_bankasi.AxMSFlexGrid1.Rows > analizrow Then
            Veri_bankasi.AxMSFlexGrid1.Row = analizrow
            Veri_bankasi.AxMSFlexGrid1.Col = 2
            Veri_bankasi.AxMSFlexGrid1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Loads one item. The arguments are: 0 number, 1 name, 2 unit, 3 price, 4 description, 5 price
    ''' year, 6 profit share, and an optional 7 montaj price. The number is also stored in pozadiak
    ''' for the next save. The breakdown rows are then read, shown with their prices rotated to the
    ''' price year, numbered, and passed to Metraj_toplanaliz and Man_sirakoyilk.
    ''' </summary>
    Public Sub Aktar(ByVal ParamArray Gridaktar() As String)
        Poz__No.Text = Gridaktar(0)
        pozadiak = Gridaktar(0)
        Poz_Adi.Text = Gridaktar(1)
        Olcu.Text = Gridaktar(2)
        Birim_Fiyat.Text = Gridaktar(3)
        Tarif.Text = Gridaktar(4)
        Fiyat_Yili.Text = Gridaktar(5)
        Kar_Yuz.Text = Gridaktar(6)
        ' The montaj price is filled only when an eighth value is passed. Otherwise the box keeps
        ' whatever it held before.
        If Gridaktar.Count > 7 Then
            Montaj_Fiyat.Text = Gridaktar(7)
        End If

        Dim veribankadi As String = ""
        Dim sayac5 As Integer
        Dim sayac6 As Integer
        ' Both save controls are switched on first, so the price-year check below can switch them
        ' off again for this item.
        Analiz_Kaydet.Enabled = True
        AnakaydetMenu.Enabled = True
        Try
            If baglanti.State = ConnectionState.Closed Then
                baglanti.Open()
            End If

            ds22.Clear()
            table1.Clear()
            If veriadi = "Veribankasiinsaat2" Or veriadi = "Veribankasiinsaat" Then
                veribankadi = "Analizler"
            ElseIf veriadi = "Veribankasitesisat2" Or veriadi = "Veribankasitesisat" Then
                veribankadi = "Analizlertesisat"
            ElseIf veriadi = "Veribankasielektrik2" Or veriadi = "Veribankasielektrik" Then
                veribankadi = "Analizlerelektrik"
            ElseIf veriadi = "Veribankasitefris" Then
                veribankadi = "Analizlertefris"
            End If
            ' For the insaat pair the rows come from the union of Analizler and Analizler2. UNION
            ' drops rows that are identical in both tables, so a duplicated component shows once.
            If veriadi = "Veribankasiinsaat2" Or veriadi = "Veribankasiinsaat" Then
                adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM " & veribankadi & " WHERE Poz_No=@Poz_No UNION SELECT * FROM Analizler2 WHERE Poz_No=@Poz_No", baglanti)
            Else
                adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM " & veribankadi & " WHERE Poz_No=@Poz_No", baglanti)
            End If
            adaptor22.SelectCommand.Parameters.AddWithValue("@Poz_No", Trim(Poz__No.Text))
            adaptor22.Fill(table1)
            With AxMSFlexGrid1
                .Clear()
                .set_TextMatrix(0, 1, "SN")
                .set_TextMatrix(0, 2, "RAYİÇ NO")
                .set_TextMatrix(0, 3, "                   RAYİÇ ADI")
                .set_TextMatrix(0, 4, "MİKTAR")
                .set_TextMatrix(0, 5, "ÖLÇÜ")
                .set_TextMatrix(0, 6, "FİYATI")
                .set_TextMatrix(0, 7, "TUTARI")
                For Each myrow1 As DataRow In table1.Rows
                    sayac5 = sayac5 + 1
                    ' Only the first 69 result rows are shown, in grid rows 1 to 69. Any further
                    ' rows are skipped, and a save afterwards stores only the rows that were
                    ' shown.
                    If sayac5 < 70 Then
                        .set_TextMatrix(sayac5, 2, myrow1("Rayic_No"))
                        .set_TextMatrix(sayac5, 3, myrow1("Rayic_Adi"))
                        .set_TextMatrix(sayac5, 4, myrow1("Rayic_Miktar"))
                        ' A quantity of 0 is shown as a blank cell, so the save loop stores it as
                        ' 0 again.
                        If .get_TextMatrix(sayac5, 4) = 0 Then
                            .set_TextMatrix(sayac5, 4, "")
                        End If
                        .set_TextMatrix(sayac5, 5, myrow1("Rayic_Olcu_Birimi"))
                        ' This is the reverse of the save rotation. Price field k goes to column 6
                        ' when the year's offset from Veri_tarihi, modulo 4, points at it. For
                        ' example, with offset 6 (remainder 2), column 6 gets Fiyat2, 8 Fiyat3, 9
                        ' Fiyati and 10 Fiyat1, so saving under the same year puts each price back
                        ' where it came from.
                        If Val(Fiyat_Yili.Text) = Veri_tarihi Or Val(Fiyat_Yili.Text) = Veri_tarihi + 4 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 8 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 12 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 16 Then
                            .set_TextMatrix(sayac5, 6, myrow1("Rayic_Birim_Fiyati"))
                            .set_TextMatrix(sayac5, 8, myrow1("Rayic_Birim_Fiyat1"))
                            .set_TextMatrix(sayac5, 9, myrow1("Rayic_Birim_Fiyat2"))
                            .set_TextMatrix(sayac5, 10, myrow1("Rayic_Birim_Fiyat3"))
                        ElseIf Val(Fiyat_Yili.Text) = Veri_tarihi + 1 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 5 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 9 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 13 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 17 Then
                            .set_TextMatrix(sayac5, 6, myrow1("Rayic_Birim_Fiyat1"))
                            .set_TextMatrix(sayac5, 8, myrow1("Rayic_Birim_Fiyat2"))
                            .set_TextMatrix(sayac5, 9, myrow1("Rayic_Birim_Fiyat3"))
                            .set_TextMatrix(sayac5, 10, myrow1("Rayic_Birim_Fiyati"))
                        ElseIf Val(Fiyat_Yili.Text) = Veri_tarihi + 2 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 6 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 10 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 14 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 18 Then
                            .set_TextMatrix(sayac5, 6, myrow1("Rayic_Birim_Fiyat2"))
                            .set_TextMatrix(sayac5, 8, myrow1("Rayic_Birim_Fiyat3"))
                            .set_TextMatrix(sayac5, 9, myrow1("Rayic_Birim_Fiyati"))
                            .set_TextMatrix(sayac5, 10, myrow1("Rayic_Birim_Fiyat1"))
                        ElseIf Val(Fiyat_Yili.Text) = Veri_tarihi + 3 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 7 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 11 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 15 Or Val(Fiyat_Yili.Text) = Veri_tarihi + 19 Then
                            .set_TextMatrix(sayac5, 6, myrow1("Rayic_Birim_Fiyat3"))
                            .set_TextMatrix(sayac5, 8, myrow1("Rayic_Birim_Fiyati"))
                            .set_TextMatrix(sayac5, 9, myrow1("Rayic_Birim_Fiyat1"))
                            .set_TextMatrix(sayac5, 10, myrow1("Rayic_Birim_Fiyat2"))
                        End If
                        ' A price year more than three below sonyilsecim (four or more, for whole
                        ' years) shows every price as 0 and turns off both save controls, until
                        ' the next item is loaded.
                        If sonyilsecim - 3 > Val(Fiyat_Yili.Text) Then
                            .set_TextMatrix(sayac5, 6, "0")
                            .set_TextMatrix(sayac5, 8, "0")
                            .set_TextMatrix(sayac5, 9, "0")
                            .set_TextMatrix(sayac5, 10, "0")
                            Analiz_Kaydet.Enabled = False
                            AnakaydetMenu.Enabled = False
                        End If
                        ' A zero visible price is shown blank. This also blanks the zeros written
                        ' just above for an old price year.
                        If .get_TextMatrix(sayac5, 6) = 0 Then
                            .set_TextMatrix(sayac5, 6, "")
                        End If
                        ' The SN in column 1 counts only rows that have both a component number
                        ' and a name. Rows missing either get no number, and the Icmal and Analiz
                        ' copies skip rows without an SN.
                        If Trim(.get_TextMatrix(sayac5, 2)) <> "" And Trim(.get_TextMatrix(sayac5, 3)) <> "" Then
                            sayac6 = sayac6 + 1
                            .set_TextMatrix(sayac5, 1, sayac6)
                        End If
                    End If
                Next
                If .Rows > 1 Then
                    .TopRow = 1
                    .Row = 1
                    .Col = 1
                    .Focus()
                End If
            End With
            baglanti.Close()
            ' A blank profit share is turned into "0" before the totals are computed. The same
            ' guard comes before every Metraj_toplanaliz call in this form.
            If Trim(Kar_Yuz.Text) = "" Then Kar_Yuz.Text = "0"
            Call hesaplamalar.Metraj_toplanaliz(AxMSFlexGrid1, Kar_Yuz.Text)
            Call Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            baglanti.Close()
        End Try
    End Sub
    Private Sub AnakaydetMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AnakaydetMenu.Click
        Analiz_Kaydet_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Finds the last non-blank data row by scanning upward. With no data rows it prints nothing.
    ''' Otherwise it builds the title line, a line of item details and the description, and passes
    ''' them to FlexGridPrintanaliz.
    ''' </summary>
    Private Sub YazdirMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YazdirMenu.Click
        On Error Resume Next
        yz1 = AxMSFlexGrid1.Rows - 1
        Dim yz30 As Integer
        Dim yz4 As String
        Dim yz5 As String
        Dim yz6 As String
        yz30 = AxMSFlexGrid1.FixedRows
        While yz1 >= yz30
            For yz21 As Byte = 1 To CByte(AxMSFlexGrid1.Cols - 1)
                If Trim(AxMSFlexGrid1.get_TextMatrix(yz1, yz21)) <> "" Then
                    Exit While
                End If
            Next yz21
            yz1 = yz1 - 1
        End While
        If yz1 < 1 Then
            Exit Sub
        End If
        yz4 = "POZNO= " & Poz__No.Text & " :" & Poz_Adi.Text
        yz5 = "Ölçü: " & Olcu.Text & "   Birim Fiyatı: " & Birim_Fiyat.Text & "   Montaj Fiyatı: " & Montaj_Fiyat.Text & "   Fiyat Yılı: " & Fiyat_Yili.Text & "   Kar. Yüzde: " & Kar_Yuz.Text
        yz6 = Tarif.Text
        dikeymi = True
        Call Flexyazdir.FlexGridPrintanaliz(Me, AxMSFlexGrid1, AxMSFlexGrid2, yz4, yz5, yz6)
    End Sub
    ''' <summary>
    ''' Puts the form into insert mode and clears the number. The name, prices and breakdown grid
    ''' are kept, so the current breakdown can be saved under a new number.
    ''' </summary>
    Private Sub YeniPozgirMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YeniPozgirMenu.Click
        yenipozmi = True
        Poz__No.Text = ""
    End Sub
    Private Sub CikMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CikMenu.Click
        Cik_Click(sender, e)
    End Sub
    Private Sub HakkindaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HakkindaMenu.Click
        Yardimhakkinda()
    End Sub
    ''' <summary>
    ''' Cuts the selection from data rows and columns 1 onward, then recomputes the totals and
    ''' renumbers the rows. The paste, delete, row copy, undo and redo handlers below follow the
    ''' same three steps.
    ''' </summary>
    Private Sub Menukes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menukes.Click
        Yazı_kesveri(AxMSFlexGrid1, 1, CByte(AxMSFlexGrid1.Cols - 1), 1, AxMSFlexGrid1.Rows - 1)
        If Trim(Kar_Yuz.Text) = "" Then
            Kar_Yuz.Text = "0"
        End If
        Call hesaplamalar.Metraj_toplanaliz(AxMSFlexGrid1, Kar_Yuz.Text)
        Call Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
    End Sub
    Private Sub Menukopyala_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menukopyala.Click
        Yazı_kopyalaveri(AxMSFlexGrid1)
    End Sub
    Private Sub Menuyapistir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menuyapistir.Click
        Yazı_yapisveri(AxMSFlexGrid1, 1, CByte(AxMSFlexGrid1.Cols - 1), 1, AxMSFlexGrid1.Rows - 1)
        If Trim(Kar_Yuz.Text) = "" Then
            Kar_Yuz.Text = "0"
        End If
        Call hesaplamalar.Metraj_toplanaliz(AxMSFlexGrid1, Kar_Yuz.Text)
        Call Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
    End Sub
    Private Sub Menuexelyapistir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menuexelyapistir.Click
        ' Pastes spreadsheet data, with AxMSFlexGrid2 passed as the second grid for Yapisexelveri,
        ' and then recalculates.
        Yapisexelveri(AxMSFlexGrid1, AxMSFlexGrid2, 1, CByte(AxMSFlexGrid1.Cols - 1), 1, AxMSFlexGrid1.Rows - 1)
        If Trim(Kar_Yuz.Text) = "" Then
            Kar_Yuz.Text = "0"
        End If
        Call hesaplamalar.Metraj_toplanaliz(AxMSFlexGrid1, Kar_Yuz.Text)
        Call Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
    End Sub
    Private Sub Menusil_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menusil.Click
        Yazı_silveri(AxMSFlexGrid1, 1, CByte(AxMSFlexGrid1.Cols - 1), 1, AxMSFlexGrid1.Rows - 1)
        If Trim(Kar_Yuz.Text) = "" Then
            Kar_Yuz.Text = "0"
        End If
        Call hesaplamalar.Metraj_toplanaliz(AxMSFlexGrid1, Kar_Yuz.Text)
        Call Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
    End Sub
    Private Sub Menusatirkopyala_Click(sender As Object, e As EventArgs) Handles Menusatirkopyala.Click
        ' artimiki, which Ctrl toggles in the key handler, is passed to the row copy.
        Satirkopyalaveri(AxMSFlexGrid1, 1, CByte(AxMSFlexGrid1.Cols - 1), 1, AxMSFlexGrid1.Rows - 1, artimiki)
        If Trim(Kar_Yuz.Text) = "" Then
            Kar_Yuz.Text = "0"
        End If
        Call hesaplamalar.Metraj_toplanaliz(AxMSFlexGrid1, Kar_Yuz.Text)
        Call Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
    End Sub
    Private Sub Menugerial_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menugerial.Click
        ' Undo and redo use the arrays filled by LeaveCell, and they are followed by the same
        ' recalculation as any other edit.
        Men_gerialmakveri(AxMSFlexGrid1)
        If Trim(Kar_Yuz.Text) = "" Then
            Kar_Yuz.Text = "0"
        End If
        Call hesaplamalar.Metraj_toplanaliz(AxMSFlexGrid1, Kar_Yuz.Text)
        Call Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
    End Sub
    Private Sub Menuilerigit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menuilerigit.Click
        Men_ileriveri(AxMSFlexGrid1)
        If Trim(Kar_Yuz.Text) = "" Then
            Kar_Yuz.Text = "0"
        End If
        Call hesaplamalar.Metraj_toplanaliz(AxMSFlexGrid1, Kar_Yuz.Text)
        Call Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
    End Sub
    Private Sub Menuhepsec_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Menuhepsec.Click
        Call Hep_sec(AxMSFlexGrid1, CByte(AxMSFlexGrid1.Cols - 1))
    End Sub
    Private Sub Veribank_analiz_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub
    ''' <summary>
    ''' Sizes TextBox2 to the width of column 3 and loads the row's name into it, so its line
    ''' wrapping gives the number of lines the name needs. The row is first set to 500, then grown
    ''' when the text wraps.
    ''' </summary>
    Private Sub AxMSFlexGrid1_ClickEvent(ByVal sender As Object, ByVal e As EventArgs) Handles AxMSFlexGrid1.ClickEvent
        On Error Resume Next
        If tam = False Then tam = True
        With AxMSFlexGrid1
            TextBox2.Width = ConvertTwipsToPixel(Me, .get_ColWidth(3), True)
            .set_RowHeight(.Row, 500)
            TextBox2.Text = Trim(.get_TextMatrix(.Row, 3))
            TextBox2.SelectionStart = Len(TextBox2.Text)
            If TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart) > 0 Then
                ' The height is (index of the last line + 1) × font height × 17 + 20. For example,
                ' a name that wraps onto a third line (index 2) with a font height of 16 gives 3 ×
                ' 16 × 17 + 20 = 836.
                .set_RowHeight(.Row, (TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart) + 1) * .Font.Height * 17 + 20)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Commits an edit when the cursor leaves a cell that was being edited: it writes the editor
    ''' text back, recalculates, and records an undo step when the text changed.
    ''' </summary>
    Private Sub AxMSFlexGrid1_LeaveCell(ByVal sender As Object, ByVal e As EventArgs) Handles AxMSFlexGrid1.LeaveCell
        On Error Resume Next
        If ikidefa Then
            ikidefa = False
            With AxMSFlexGrid1
                ' The editor text is written back only while TextBox5 is visible. Escape and
                ' scrolling hide it first, so in those cases the typed text is discarded.
                If TextBox5.Visible = True Then
                    .Text = TextBox5.Text
                    TextBox5.Visible = False
                End If
                If Trim(Kar_Yuz.Text) = "" Then
                    Kar_Yuz.Text = "0"
                End If
                Call hesaplamalar.Metraj_toplanaliz(AxMSFlexGrid1, Kar_Yuz.Text)
                Call Saydirmetkesveri(Me, AxMSFlexGrid1, TextBox2)
                ' A real change clears the redo position, because ileri_Sayacveri = -1 means there
                ' is nothing to redo. It then stores the cell position, the selection, the top row
                ' and the old text at the next undo index.
                If giridyazim <> .Text Then
                    ileri_Sayacveri = -1
                    Geri_Al_Sayacveri = Geri_Al_Sayacveri + 1
                    ' Count is one more than the upper bound, so the arrays grow one slot at a
                    ' time once the counter reaches their length. Starting from 2 slots, the third
                    ' recorded change grows them to 3.
                    If Geri_Al_Sayacveri >= Geri_Al_Yaziveri.Count Then
                        ReDim Preserve Geri_Al_Yaziveri(UBound(Geri_Al_Yaziveri) + 1)
                        ReDim Preserve Geri_Al_Rowveri(UBound(Geri_Al_Rowveri) + 1)
                        ReDim Preserve Geri_Al_Colveri(UBound(Geri_Al_Colveri) + 1)
                        ReDim Preserve Al_Rowveri(UBound(Al_Rowveri) + 1)
                        ReDim Preserve Al_Colveri(UBound(Al_Colveri) + 1)
                        ReDim Preserve Top_Rveri(UBound(Top_Rveri) + 1)
                    End If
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
    ''' <summary>
    ''' Opens the editor over the cell with its current text and remembers that text for undo.
    ''' </summary>
    Private Sub AxMSFlexGrid1_DblClick(ByVal sender As Object, ByVal e As EventArgs) Handles AxMSFlexGrid1.DblClick
        On Error Resume Next
        GridEditorta(Me, AxMSFlexGrid1, TextBox5)
        giridyazim = AxMSFlexGrid1.Text
        ikidefa = True
    End Sub
    ''' <summary>
    ''' Turns keys on the grid into editing actions. Delete clears through the Sil menu, Enter edits
    ''' the existing text, and other keys replace the text with a first character.
    ''' </summary>
    Private Sub AxMSFlexGrid1_KeyDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles AxMSFlexGrid1.KeyDownEvent
        ' Ctrl toggles artimiki, which Menusatirkopyala passes on; the press that turns it
        ' off returns at once.
        If e.keyCode = Keys.ControlKey Then
            If artimiki Then
                artimiki = False
                Exit Sub
            Else
                artimiki = True
            End If
        End If
        ' Ctrl, Backspace, Shift, Caps Lock, Tab and the Page, End, Home and arrow keys never
        ' open the editor.
        If e.keyCode = Keys.ControlKey Or e.keyCode = Keys.Back Or e.keyCode = Keys.ShiftKey Or e.keyCode = Keys.CapsLock Or e.keyCode = Keys.Tab Or (e.keyCode >= Keys.PageUp And e.keyCode <= Keys.Down) Then Exit Sub
        On Error Resume Next
        ' Delete goes through the Sil menu item, so it recalculates just as the menu does.
        If e.keyCode = Keys.Delete Then
            Menusil.PerformClick()
        Else
            ' The text is captured before the cell is cleared below, so the undo step restores
            ' what was there before the key was pressed.
            giridyazim = AxMSFlexGrid1.Text
            If e.keyCode = Keys.Enter Then
                GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ikidefa = True
            Else
                AxMSFlexGrid1.set_TextMatrix(AxMSFlexGrid1.Row, AxMSFlexGrid1.Col, "") ' COMMENT OUT IF YOU DON'T WANT DATA DELETED
                GridEditorta(Me, AxMSFlexGrid1, TextBox5)
                ' Letter and digit key codes equal their uppercase ASCII codes, so Chr gives an
                ' uppercase letter. The numpad keys become 0 to 9, and the OEM codes 186 to
                ' 222 become fixed characters. Any other key opens the editor empty.
                If e.keyCode > 64 And e.keyCode < 91 Or e.keyCode > 47 And e.keyCode < 58 Then
                    TextBox5.Text = Chr(e.keyCode)
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad0 Then
                    TextBox5.Text = 0
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad1 Then
                    TextBox5.Text = 1
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad2 Then
                    TextBox5.Text = 2
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad3 Then
                    TextBox5.Text = 3
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad4 Then
                    TextBox5.Text = 4
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad5 Then
                    TextBox5.Text = 5
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad6 Then
                    TextBox5.Text = 6
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad7 Then
                    TextBox5.Text = 7
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad8 Then
                    TextBox5.Text = 8
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = Keys.NumPad9 Then
                    TextBox5.Text = 9
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 186 Then
                    TextBox5.Text = ChrW(&H15E&)
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 191 Then
                    TextBox5.Text = ChrW(&HD6)
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 219 Then
                    TextBox5.Text = ChrW(&H11E&)
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 220 Then
                    TextBox5.Text = ChrW(&HC7)
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 221 Then
                    TextBox5.Text = ChrW(&HDC)
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                ElseIf e.keyCode = 222 Then
                    TextBox5.Text = ChrW(&H130&)
                    TextBox5.SelectionStart = Len(TextBox5.Text)
                End If
                ikidefa = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Button value 2 is the right button. The context menu is shown at the cursor's screen
    ''' position.
    ''' </summary>
    Private Sub AxMSFlexGrid1_MouseDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles AxMSFlexGrid1.MouseDownEvent
        On Error Resume Next
        If e.button = 2 Then
            contextMenuStrip1.Show(Control.MousePosition.X, Control.MousePosition.Y)
        End If
    End Sub
    ''' <summary>
    ''' Scrolling hides the editor so it does not stay over a cell that has moved away. LeaveCell
    ''' then skips the write-back.
    ''' </summary>
    Private Sub AxMSFlexGrid1_Scroll(sender As Object, e As EventArgs) Handles AxMSFlexGrid1.Scroll
        On Error Resume Next
        TextBox5.Visible = False
    End Sub
    ''' <summary>
    ''' Delete in the editor removes the character after the caret by selecting one character and
    ''' replacing it. Up and Down give focus back to the grid after KeyDown has moved the row.
    ''' </summary>
    Private Sub TextBox5_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyUp
        On Error Resume Next
        If e.KeyCode = Keys.Delete Then
            TextBox5.Select(TextBox5.SelectionStart, 1)
            TextBox5.SelectedText = ""
        End If
        If e.KeyCode = Keys.Down Then
            AxMSFlexGrid1.Focus()
        End If
        If e.KeyCode = Keys.Up Then
            AxMSFlexGrid1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Every key in the editor sets ikidefa, so the next LeaveCell commits. Enter and Down move
    ''' down, and Up moves up, staying inside the data rows. Right and Left move to the next cell
    ''' only when the caret is at the end or the start of the text, so arrows inside the text still
    ''' move the caret.
    ''' </summary>
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        On Error Resume Next
        With AxMSFlexGrid1
            ikidefa = True
            Select Case e.KeyCode
                Case Keys.Escape
                    TextBox5.Visible = False
                Case Keys.Enter
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Down
                    If .Row < .Rows - 1 Then .Row = .Row + 1
                Case Keys.Up
                    If .Row > .FixedRows Then .Row = .Row - 1
                Case Keys.Right
                    If .Col < .Cols - 1 And TextBox5.SelectionStart = Len(TextBox5.Text) Then .Col = .Col + 1
                Case Keys.Left
                    If .Col > .FixedCols And TextBox5.SelectionStart = 0 Then .Col = .Col - 1
            End Select
        End With
    End Sub
    ''' <summary>
    ''' A line feed and character 22, the one Ctrl+V produces, are replaced, and a double quote
    ''' becomes a single quote. The header boxes below use the same filter.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub

    ''' <summary>
    ''' The number box uses the same filter as the editor, so a pasted line feed or double quote
    ''' does not reach the stored Poz_No.
    ''' </summary>
    Private Sub Poz__No_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Poz__No.KeyPress
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub

    ''' <summary>
    ''' The item name box uses the same key filter.
    ''' </summary>
    Private Sub Poz_Adi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Poz_Adi.KeyPress
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub

    ''' <summary>
    ''' The unit box uses the same key filter. Only its first 20 characters are saved.
    ''' </summary>
    Private Sub Olcu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Olcu.KeyPress
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub

    ''' <summary>
    ''' The description box uses the same key filter.
    ''' </summary>
    Private Sub Tarif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Tarif.KeyPress
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub

    ''' <summary>
    ''' The unit price box uses the same key filter. Text that is not numeric is saved as 0.
    ''' </summary>
    Private Sub Birim_Fiyat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Birim_Fiyat.KeyPress
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub

    ''' <summary>
    ''' The montaj price box uses the same key filter. Its value is stored only when tesisatmi is
    ''' set.
    ''' </summary>
    Private Sub Montaj_Fiyat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Montaj_Fiyat.KeyPress
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub

    ''' <summary>
    ''' The profit share box uses the same key filter. Blank text is replaced by "0" before every
    ''' recalculation.
    ''' </summary>
    Private Sub Kar_Yuz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Kar_Yuz.KeyPress
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ""
        If e.KeyChar = Chr(22) Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Quote Then e.KeyChar = "'"
    End Sub


End Class
