' Searches item records and their analysis rows in either an OleDb source or a local SQLite file,
' and shows them in flex grids on the form. It can also delete every item of one book. Aramakismi
' picks the connection from Button1's caption and the table or tables from ComboBox1 and
' ComboBox2. It runs a LIKE query on the column named by its argument, fills the shared table,
' then copies the rows into AxMSFlexGrid1 with a column layout set by the book type. Aktar11
' (OleDb) and Aktar22 (SQLite) each load the rows for one Poz_No into AxMSFlexGrid3 and return 1
' when a row was written. Every method reuses the same form-level table, adaptors and connections,
' so each clears the table before filling it and closes its connection at the end, and one call's
' results replace the previous one's.
Imports System.Data.SQLite, System.Data.OleDb, System.Text
Imports System.IO
Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The argument ara does two jobs: it is the column name placed in the WHERE clause, and it
    ''' sets the match style. "Poz_No" gives a prefix match (text &amp; "%"); any other column gives
    ''' a contains match ("%" &amp; text &amp; "%").
    ''' </summary>
    Public Sub Aramakismi(ara As String)
        Try
            ' Profile books are never searched by description. Exit Sub inside Try still runs the
            ' Finally block, which closes a connection that was never opened; closing a closed
            ' connection does nothing.
            If ComboBox1.Text = "PROFİL KİTAPLARI" And ara = "Poz_Tarifi" Then Exit Sub
            If ara = "Poz_No" Then
                Dim burada As Byte
                ' InStr is 1-based and returns 0 when there is no space, and only the first space
                ' is removed. Example: "15. 100" gives burada=4, and sb.Remove(3,1) deletes the
                ' zero-based index 3, giving "15.100".
                burada = InStr(1, Trim(TextBox1.Text), " ", CompareMethod.Text) 'boşluk karakteri arıyoruz
                sb.Clear()
                sb.Append(Trim(TextBox1.Text))
                If burada > 0 Then
                    sb.Remove(burada - 1, 1) 'boşluk karakterini silmek için 
                    ' The text box is rewritten so that every query below reads the compacted
                    ' code.
                    TextBox1.Text = sb.ToString 'yeni yazı
                End If
            End If
            If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then  'access görünüm verileri
                '////////////////////////// AĞBAĞLANTISI EĞER İSTEMCİ İSE İLK KEZ DATABASE BAĞLANILIYOR
                If "KULLANICI" = Sifre_reg.DegerOku("Galrotia Kullanıcı", "KULLANICI") Then Call Ag_baglanti.Agbag()
                AxMSFlexGrid1.Clear()
                If baglanti11.State = ConnectionState.Closed Then baglanti11.Open() '= veribankasinin bağlantı durumu eğer kapalı ise
                ds.Clear()  '= ds(veri kümemizi) siliyoruz.
                table.Clear() 'table(genel verimizi) siliyoruz.
                If ara = "Poz_No" Then
                    ' The table name comes from Sifre_reg.veriadi. OleDb binds "?" markers by
                    ' position, so the parameter name "@aranan" is ignored and only the order of
                    ' the parameters counts.
                    adaptor11.SelectCommand = New OleDbCommand("SELECT * FROM " & Sifre_reg.veriadi & " WHERE " & ara & " LIKE ?", baglanti11)
                    adaptor11.SelectCommand.Parameters.AddWithValue("@aranan", Trim(TextBox1.Text) & "%")
                    adaptor11.Fill(table) 'adaptöre veri atıyoruz
                Else
                    adaptor11.SelectCommand = New OleDbCommand("SELECT * FROM " & Sifre_reg.veriadi & " WHERE " & ara & " LIKE ?", baglanti11)
                    ' Unlike the prefix branch, this text is not trimmed, so leading or trailing
                    ' spaces become part of the pattern.
                    adaptor11.SelectCommand.Parameters.AddWithValue("@aranan", "%" & TextBox1.Text & "%")
                    adaptor11.Fill(table) 'adaptöre veri atıyoruz
                End If
            Else 'yeni görünüm verileri
                AxMSFlexGrid1.Clear()
                If baglanti.State = ConnectionState.Closed Then baglanti.Open() 'eğer bağlatının durumu kapalı ise açıyoruz yani bağlantıya izin veriyor aksi halde çakışmaları engeller
                ds.Clear()  'veri yüklüyse siliyoruz yoksa zaten temiz geçiyor
                table.Clear()
                ' The first three book types search two tables joined with UNION, which also drops
                ' rows that are identical in every column. These branches apply only when
                ' ComboBox2 is empty. A non-empty ComboBox2, or an unmatched type, falls through
                ' to the last branch.
                If ComboBox1.Text = "İNŞAAT İŞLERİ" And ComboBox2.Text = "" Then
                    If ara = "Poz_No" Then
                        ' Each half of the UNION has its own placeholder, so the same pattern is
                        ' bound twice.
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE " & ara & " LIKE @aranan1 UNION SELECT * FROM Veribankasiinsaat2 WHERE " & ara & " LIKE @aranan2", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan1", Trim(TextBox1.Text) & "%")
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan2", Trim(TextBox1.Text) & "%")
                        adaptor.Fill(table)
                    Else
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE " & ara & " LIKE @aranan1 UNION SELECT * FROM Veribankasiinsaat2 WHERE " & ara & " LIKE @aranan2", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan1", "%" & Trim(TextBox1.Text) & "%")
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan2", "%" & Trim(TextBox1.Text) & "%")
                        adaptor.Fill(table)
                    End If
                ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" And ComboBox2.Text = "" Then
                    If ara = "Poz_No" Then
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitesisat WHERE " & ara & " LIKE @aranan1 UNION SELECT * FROM Veribankasitesisat2 WHERE " & ara & " LIKE @aranan2", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan1", Trim(TextBox1.Text) & "%")
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan2", Trim(TextBox1.Text) & "%")
                        adaptor.Fill(table)
                    Else
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitesisat WHERE " & ara & " LIKE @aranan1 UNION SELECT * FROM Veribankasitesisat2 WHERE " & ara & " LIKE @aranan2", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan1", "%" & Trim(TextBox1.Text) & "%")
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan2", "%" & Trim(TextBox1.Text) & "%")
                        adaptor.Fill(table) 'adaptöre veri atıyoruz
                    End If
                ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" And ComboBox2.Text = "" Then
                    If ara = "Poz_No" Then
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasielektrik WHERE " & ara & " LIKE @aranan1 UNION SELECT * FROM Veribankasielektrik2 WHERE " & ara & " LIKE @aranan2", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan1", Trim(TextBox1.Text) & "%")
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan2", Trim(TextBox1.Text) & "%")
                        adaptor.Fill(table)
                    Else
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasielektrik WHERE " & ara & " LIKE @aranan1 UNION SELECT * FROM Veribankasielektrik2 WHERE " & ara & " LIKE @aranan2", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan1", "%" & Trim(TextBox1.Text) & "%")
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan2", "%" & Trim(TextBox1.Text) & "%")
                        adaptor.Fill(table)
                    End If
                ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" And ComboBox2.Text = "" Then ' TEFRİŞ
                    If ara = "Poz_No" Then
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitefris WHERE " & ara & " LIKE @aranan", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan", Trim(TextBox1.Text) & "%")
                        adaptor.Fill(table)
                    Else
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitefris WHERE " & ara & " LIKE @aranan", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan", "%" & TextBox1.Text & "%")
                        adaptor.Fill(table) 'adaptöre veri atıyoruz
                    End If
                ElseIf ComboBox1.Text = "PROFİL KİTAPLARI" And ComboBox2.Text = "" Then
                    If ara = "Poz_No" Then
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiprofil WHERE " & ara & " LIKE @aranan", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan", Trim(TextBox1.Text) & "%")
                        adaptor.Fill(table)
                    Else
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiprofil WHERE " & ara & " LIKE @aranan", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan", "%" & TextBox1.Text & "%")
                        adaptor.Fill(table) 'adaptöre veri atıyoruz
                    End If
                Else
                    If ara = "Poz_No" Then
                        ' The query is limited to one book: Poz_Kitaplik_Sirasi must equal
                        ' Sifre_reg.saytablo, which is appended as literal text rather than bound
                        ' as a parameter.
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & Sifre_reg.veriadi & " WHERE " & ara & " LIKE @aranan AND Poz_Kitaplik_Sirasi=" & Sifre_reg.saytablo.ToString, baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan", Trim(TextBox1.Text) & "%")
                        adaptor.Fill(table) 'adaptöre veri atıyoruz
                    Else
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & Sifre_reg.veriadi & " WHERE " & ara & " LIKE @aranan AND Poz_Kitaplik_Sirasi=" & Sifre_reg.saytablo.ToString, baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@aranan", "%" & TextBox1.Text & "%")
                        adaptor.Fill(table) 'adaptöre veri atıyoruz
                    End If
                End If
            End If
            ' Row 0 of the grid is the header, so 3 matches give 4 grid rows. Poz_analiz is
            ' enabled once something is found, and it is not disabled again here.
            If table.Rows.Count > 0 Then      'tabloda satır sayısı 0 dan büyükse yani satır varsa
                AxMSFlexGrid1.Rows = table.Rows.Count + 1
                Poz_analiz.Enabled = True
            Else                            'satır yoksa
                AxMSFlexGrid1.Rows = 1
            End If
            '///////////////////////////////////////////////////////////////////////
            Dim Sayaçmerkez, s As Integer
            ' Column 0 gets the book order, 1 a running number, 2 the code and 3 the name. What
            ' goes in columns 4 and up depends on ComboBox1.
            For Each myRow As DataRow In table.Rows  'satırları göstersin
                Sayaçmerkez += 1  'tablonun her bir satırını myrow diye bir değerle temsil ediyor bir myrow bir datarow e eşittir
                ' CStr on a database null throws. The Catch then shows the message, the rest of
                ' the loop is skipped, and the rows already written stay in the grid.
                AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 0) = CStr(myRow("Poz_Kitaplik_Sirasi"))
                AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 2) = CStr(myRow("Poz_No"))
                AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 3) = CStr(myRow("Poz_Adi"))
                If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                    ' The layout routine runs once, just before the first data row is written, so
                    ' it never runs when nothing matches.
                    If Sayaçmerkez = 1 Then Call Kitaprofil33()
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 4) = CStr(myRow("Profil_Agirligi"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 5) = CStr(myRow("Poz_Idana"))
                ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                    If Sayaçmerkez = 1 Then Call Kitapnormal11()
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 4) = CStr(myRow("Poz_Olcu_Birimi"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 5) = CStr(myRow("Poz_Birim_Fiyati"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 6) = CStr(myRow("Poz_Tarifi"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 7) = CStr(myRow("Poz_Fiyat_Tarihi"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 8) = CStr(myRow("Poz_Kar_Yuz"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 9) = CStr(myRow("Poz_Idana"))
                ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                    If Sayaçmerkez = 1 Then Call Kitapnormaltes22()
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 4) = CStr(myRow("Poz_Olcu_Birimi"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 5) = CStr(myRow("Poz_Birim_Fiyati"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 6) = CStr(myRow("Poz_Montaj_Fiyati"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 7) = CStr(myRow("Poz_Tarifi"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 8) = CStr(myRow("Poz_Fiyat_Tarihi"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 9) = CStr(myRow("Poz_Kar_Yuz"))
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 10) = CStr(myRow("Poz_Idana"))
                End If
                ' Only rows with both a code and a name are numbered. Rows A, B (no name) and C
                ' get 1, a blank and 2.
                If Trim(AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 2)) <> "" And Trim(AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 3)) <> "" Then
                    s += 1
                    AxMSFlexGrid1.TextMatrix(Sayaçmerkez, 1) = CStr(s)
                End If
            Next

            ' Selecting the first data row and focusing the grid puts keyboard navigation at the
            ' top of the results.
            If AxMSFlexGrid1.Rows > 1 Then
                AxMSFlexGrid1.TopRow = 1
                AxMSFlexGrid1.Row = 1
                AxMSFlexGrid1.Col = 1
                AxMSFlexGrid1.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' The same caption test as at the start chooses which connection to close.
            If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then  'access görünüm verileri
                baglanti11.Close()
            Else
                baglanti.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the analysis rows of one item from the OleDb table veribank into AxMSFlexGrid3 and
    ''' returns 1 if at least one row was written, otherwise 0. With On Error Resume Next, a failing
    ''' statement is skipped; a failed open or Fill leaves the table cleared and the result 0.
    ''' </summary>
    Public Function Aktar11(veribank As String, Gridaktar As String) As Byte
        Aktar11 = 0
        On Error Resume Next
        If baglanti11.State = ConnectionState.Closed Then baglanti11.Open() '= veribankasinin bağlantı durumu eğer kapalı ise
        ds.Clear()  '= ds(veri kümemizi) siliyoruz.
        table.Clear() 'table(genel verimizi) siliyoruz.
        ' This is an exact match on Poz_No, not a LIKE pattern as in the search.
        adaptor11.SelectCommand = New OleDbCommand("SELECT * FROM " & veribank & " WHERE Poz_No=?", baglanti11)
        adaptor11.SelectCommand.Parameters.AddWithValue("@Poz_No", Gridaktar)
        adaptor11.Fill(table) 'adaptöre veri atıyoruz
        Dim Sayaçmerkez, s As Int32
        With AxMSFlexGrid3
            ' Clear empties the cell text, but the grid's row count is not changed here.
            .Clear()
            For Each myRow As DataRow In table.Rows  'satırları göstersin
                Sayaçmerkez += 1  'tablonun her bir satırını myrow diye bir değerle temsil ediyor bir myrow bir datarow e eşittir
                .TextMatrix(Sayaçmerkez, 2) = myRow("Rayic_No")
                .TextMatrix(Sayaçmerkez, 3) = myRow("Rayic_Adi")
                .TextMatrix(Sayaçmerkez, 4) = myRow("Rayic_Miktar")
                ' A quantity of 0 is shown as an empty cell. The comparison converts the cell text
                ' to a number.
                If .TextMatrix(Sayaçmerkez, 4) = 0 Then .TextMatrix(Sayaçmerkez, 4) = ""
                .TextMatrix(Sayaçmerkez, 5) = myRow("Rayic_Olcu_Birimi")
                .TextMatrix(Sayaçmerkez, 6) = myRow("Rayic_Birim_Fiyati")
                ' Column 7 is skipped and keeps no value from this row after the Clear above.
                .TextMatrix(Sayaçmerkez, 8) = myRow("Rayic_Birim_Fiyat1")
                .TextMatrix(Sayaçmerkez, 9) = myRow("Rayic_Birim_Fiyat2")
                .TextMatrix(Sayaçmerkez, 10) = myRow("Rayic_Birim_Fiyat3")
                If .TextMatrix(Sayaçmerkez, 6) = 0 Then .TextMatrix(Sayaçmerkez, 6) = ""
                ' Numbering follows the same rule as the search grid: only rows with both a code
                ' and a name get the next number.
                If Trim(.TextMatrix(Sayaçmerkez, 2)) <> "" And Trim(.TextMatrix(Sayaçmerkez, 3)) <> "" Then
                    s += 1
                    .TextMatrix(Sayaçmerkez, 1) = CStr(s)
                End If
                ' The result is set inside the loop, so 1 means at least one row reached this
                ' point.
                Aktar11 = 1
            Next
        End With
        ' Because errors resume at the next statement, the connection is closed even after an
        ' earlier failure.
        baglanti11.Close()
    End Function '' normal toplam fiyat hesaplamaları eğer access veri var ise

    ''' <summary>
    ''' This is the SQLite counterpart of Aktar11; the analysis table is derived from
    ''' Sifre_reg.veriadi. Both electrical tables share Analizlerelektrik and both installation
    ''' tables share Analizlertesisat, while the two construction tables each have their own.
    ''' </summary>
    Public Function Aktar22(Gridaktar As String) As Byte ''sqlite database
        Dim veribank As String = ""
        Dim Sayaçmerkez, s As Integer
        Aktar22 = 0
        On Error Resume Next

        ' If no name matches (for example the profile table), no analysis table name is set and
        ' the query cannot run. Under On Error Resume Next the Fill is skipped, the grid is
        ' cleared and the function returns 0.
        If Sifre_reg.veriadi = "Veribankasielektrik" Or Sifre_reg.veriadi = "Veribankasielektrik2" Then
            veribank = "Analizlerelektrik"
        ElseIf Sifre_reg.veriadi = "Veribankasiinsaat2" Then
            veribank = "Analizler2"
        ElseIf Sifre_reg.veriadi = "Veribankasiinsaat" Then
            veribank = "Analizler"
        ElseIf Sifre_reg.veriadi = "Veribankasitesisat" Or Sifre_reg.veriadi = "Veribankasitesisat2" Then
            veribank = "Analizlertesisat"
        ElseIf Sifre_reg.veriadi = "Veribankasitefris" Then
            veribank = "Analizlertefris"
        End If
        '''
        If baglanti.State = ConnectionState.Closed Then baglanti.Open() 'eğer bağlatının kapalıysa açıyoruz ilk önce açıyoruz
        ds.Clear() 'temizliyoruz ardından atıyoruz
        table.Clear()
        ' Opening the connection and clearing the table come first, so the Fill below reads only
        ' rows for this Poz_No.
        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & veribank & " WHERE Poz_No=@Poz_No", baglanti)
        adaptor.SelectCommand.Parameters.AddWithValue("@Poz_No", Gridaktar)
        adaptor.Fill(table)
        '''
        With AxMSFlexGrid3
            .Clear()
            For Each myRow As DataRow In table.Rows  'satırları göstersin
                Sayaçmerkez += 1  'tablonun her bir satırını myrow diye bir değerle temsil ediyor bir myrow bir datarow e eşittir
                .TextMatrix(Sayaçmerkez, 2) = myRow("Rayic_No")
                .TextMatrix(Sayaçmerkez, 3) = myRow("Rayic_Adi")
                .TextMatrix(Sayaçmerkez, 4) = myRow("Rayic_Miktar")
                If .TextMatrix(Sayaçmerkez, 4) = 0 Then .TextMatrix(Sayaçmerkez, 4) = ""
                .TextMatrix(Sayaçmerkez, 5) = myRow("Rayic_Olcu_Birimi")
                .TextMatrix(Sayaçmerkez, 6) = myRow("Rayic_Birim_Fiyati")
                .TextMatrix(Sayaçmerkez, 8) = myRow("Rayic_Birim_Fiyat1")
                .TextMatrix(Sayaçmerkez, 9) = myRow("Rayic_Birim_Fiyat2")
                .TextMatrix(Sayaçmerkez, 10) = myRow("Rayic_Birim_Fiyat3")
                If .TextMatrix(Sayaçmerkez, 6) = 0 Then .TextMatrix(Sayaçmerkez, 6) = ""
                If Trim(.TextMatrix(Sayaçmerkez, 2)) <> "" And Trim(.TextMatrix(Sayaçmerkez, 3)) <> "" Then
                    s += 1
                    .TextMatrix(Sayaçmerkez, 1) = CStr(s)
                End If
                Aktar22 = 1
            Next
        End With
        baglanti.Close()
    End Function 'normal toplam fiyat hesaplamaları
    Private Sub PozlarınHepsiniSilMenu_Click(sender As Object, e As EventArgs) Handles PozlarınHepsiniSilMenu.Click
        ' The confirmation names the book currently shown in ComboBox2, but the rows deleted are
        ' chosen by Sifre_reg.saytablo.
        Sifre_reg.mesaj = MsgBox(ComboBox2.Text & " KİTABI POZLARI KALICI ŞEKİLDE SİLİNECEKTİR, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "SİL")
        If Sifre_reg.mesaj = vbYes Then
            Try
                If baglanti.State = ConnectionState.Closed Then baglanti.Open() 'eğer bağlatının kapalıysa açıyoruz ilk önce açıyoruz
                ds.Clear() 'temizliyoruz ardından atıyoruz
                ' Every row of the current table whose Poz_Kitaplik_Sirasi matches the book number
                ' is removed, without any further check.
                Dim komut = "DELETE FROM " & Sifre_reg.veriadi & " WHERE Poz_Kitaplik_Sirasi='" & Sifre_reg.saytablo.ToString & "'"

                Dim k = New SQLiteCommand(komut, baglanti)
                k.ExecuteNonQuery()
                ' The form is repainted so the shown totals reflect the deletion.
                Refresh()                       'toplam sayısını doğru göstermesi için yenileme işlemi yaptık
                ' The grid is emptied cell by cell instead of being queried again, so its row
                ' count stays the same and blank rows remain.
                For a As Integer = 1 To AxMSFlexGrid1.Rows - 1
                    For ab As Byte = 0 To AxMSFlexGrid1.Cols - 1
                        AxMSFlexGrid1.TextMatrix(a, ab) = ""
                    Next
                Next
                MsgBox("VERİLERİN TAMAMI SİLİNDİ")
            Catch
                MsgBox("Silme Başarısız")
            Finally
                baglanti.Close()
                ' Finally runs after success and failure alike. It stores the SQLite file's last
                ' write time in the settings and writes it through Sifre_reg.DegerYaz. The file is
                ' named from Girissifre.Islemci_Serisifre in the startup folder.
                My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString
                My.Settings.Save()
                Sifre_reg.DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
            End Try
        End If
    End Sub

End Class
