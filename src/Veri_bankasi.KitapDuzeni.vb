' Lays out the flex grid for three book views and handles the book and profile edits made from
' that grid. The three views are plain items, items with an added assembly-price column, and
' profiles. The full layout routines clear the grid down to two rows and set captions, widths and
' alignments. Their short counterparts rewrite only the row-0 captions and leave content and
' widths alone. The handlers open the SQLite connection baglanti, or in one branch the OleDb
' connection baglanti11, when it is closed, run commands with parameters and close it again in
' Finally. Each handler then stores the data file's last write time in My.Settings and passes it
' to DegerYaz. Grid column 0 holds each row's book sequence and column 2 its item number, and the
' delete and save handlers read both.
Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the 10-column item layout. On Error Resume Next skips any property set that fails and
    ''' runs the rest, so a partly applied layout raises no error. Columns 0 and 9 get width 10 and
    ''' carry no caption. ColAlignment 4 centres a cell and 1 left-aligns it, so only the name (3)
    ''' and description (6) columns read from the left. The grid is placed 5 units below panel2, and
    ''' its height follows the form's height minus 250.
    ''' </summary>
    Public Sub Kitapnormal()

        On Error Resume Next
        With AxMSFlexGrid1
            .Clear()
            .Cols = 10
            .Rows = 2
            .Top = panel2.Top + panel2.Height + 5
            ' RowHeight is set to the same 500 as RowHeightMin, so the header row and every data
            ' row are at least 500 twips tall.
            .Height = Me.Height - 250
            .Width = 1079
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   POZ ADI"
            .TextMatrix(0, 4) = "ÖLÇÜ"
            .TextMatrix(0, 5) = "BİRİM FİYAT"
            .TextMatrix(0, 6) = "                POZ TARİFİ"
            .TextMatrix(0, 7) = "TARİHİ"
            .TextMatrix(0, 8) = "KAR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 500
            .ColAlignment(1) = 4
            .ColWidth(2) = 1550
            .ColAlignment(2) = 4
            .ColWidth(3) = 5000
            .ColAlignment(3) = 1
            .ColWidth(4) = 800
            .ColAlignment(4) = 4
            .ColWidth(5) = 1350
            .ColAlignment(5) = 4
            .ColWidth(6) = 5000
            .ColAlignment(6) = 1
            .ColWidth(7) = 930
            .ColAlignment(7) = 4
            .ColWidth(8) = 700
            .ColAlignment(8) = 4
            .ColWidth(9) = 10
            .Visible = True
        End With
    End Sub
    ''' <summary>
    ''' Rewrites only the captions of the 10-column layout. It leaves rows, widths and cell contents
    ''' as they are, so it suits a grid that Kitapnormal has already shaped.
    ''' </summary>
    Public Sub Kitapnormal11()

        On Error Resume Next
        With AxMSFlexGrid1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   POZ ADI"
            .TextMatrix(0, 4) = "ÖLÇÜ"
            .TextMatrix(0, 5) = "BİRİM FİYAT"
            .TextMatrix(0, 6) = "                POZ TARİFİ"
            .TextMatrix(0, 7) = "TARİHİ"
            .TextMatrix(0, 8) = "KAR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
        End With
    End Sub
    ''' <summary>
    ''' Builds the 11-column variant, with an assembly-price column at index 6 that pushes
    ''' description, date and KAR one column right. The new 1350 column is offset by narrowing the
    ''' description from 5000 to 3680 and the date from 930 to 900. Summed, the widths come to 15841
    ''' against 15850 for Kitapnormal, so the grid keeps about the same total width.
    ''' </summary>
    Public Sub Kitapnormaltes()
        On Error Resume Next
        With AxMSFlexGrid1
            .Clear()
            .Cols = 11
            .Rows = 2
            .Top = panel2.Top + panel2.Height + 5
            .Height = Me.Height - 250
            .Width = 1079
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   POZ ADI"
            .TextMatrix(0, 4) = "ÖLÇÜ"
            .TextMatrix(0, 5) = "BİRİM FİYAT"
            .TextMatrix(0, 6) = "Montaj Fiyat"
            .TextMatrix(0, 7) = "                POZ TARİFİ"
            .TextMatrix(0, 8) = "TARİHİ"
            .TextMatrix(0, 9) = "KAR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 500
            .ColAlignment(1) = 4
            .ColWidth(2) = 1550
            .ColAlignment(2) = 4
            .ColWidth(3) = 5000
            .ColAlignment(3) = 1
            .ColWidth(4) = 800
            .ColAlignment(4) = 4
            .ColWidth(5) = 1350
            .ColAlignment(5) = 4
            .ColWidth(6) = 1350
            .ColAlignment(6) = 4
            .ColWidth(7) = 3680
            .ColAlignment(7) = 1
            .ColWidth(8) = 900
            .ColAlignment(8) = 4
            .ColWidth(9) = 700
            .ColAlignment(9) = 4
            .ColWidth(10) = 1
            .Visible = True
        End With

    End Sub
    ''' <summary>
    ''' Caption-only counterpart of Kitapnormaltes; the captions fit the 11-column order, with KAR
    ''' at index 9.
    ''' </summary>
    Public Sub Kitapnormaltes22()

        On Error Resume Next
        With AxMSFlexGrid1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   POZ ADI"
            .TextMatrix(0, 4) = "ÖLÇÜ"
            .TextMatrix(0, 5) = "BİRİM FİYAT"
            .TextMatrix(0, 6) = "Montaj Fiyat"
            .TextMatrix(0, 7) = "                POZ TARİFİ"
            .TextMatrix(0, 8) = "TARİHİ"
            .TextMatrix(0, 9) = "KAR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
        End With
    End Sub
    ''' <summary>
    ''' Builds the 6-column profile layout: sequence, profile number, name and weight per metre in
    ''' columns 1 to 4, with narrow edge columns 0 and 5. The grid is also narrowed to a width of
    ''' 585. ProfilleriniziKaydetMenu_Click reads columns 2, 3 and 4 in this layout.
    ''' </summary>
    Public Sub Kitaprofil()

        On Error Resume Next
        With AxMSFlexGrid1
            .Clear()
            .Cols = 6
            .Rows = 2
            .Top = panel2.Top + panel2.Height + 5
            .Height = Me.Height - 250
            .Width = 585
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "PROFİL NO"
            .TextMatrix(0, 3) = "                   PROFİL ADI"
            .TextMatrix(0, 4) = "KG/MT"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 500
            .ColAlignment(1) = 4
            .ColWidth(2) = 1520
            .ColAlignment(2) = 4
            .ColWidth(3) = 5000
            .ColAlignment(3) = 1
            .ColWidth(4) = 1400
            .ColAlignment(4) = 4
            .ColWidth(5) = 1
            .Visible = True
        End With
    End Sub
    ''' <summary>
    ''' Caption-only counterpart of Kitaprofil for a grid already in the 6-column profile shape.
    ''' </summary>
    Public Sub Kitaprofil33()

        On Error Resume Next
        With AxMSFlexGrid1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "PROFİL NO"
            .TextMatrix(0, 3) = "                   PROFİL ADI"
            .TextMatrix(0, 4) = "KG/MT"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
        End With
    End Sub

    ''' <summary>
    ''' Renames or adds a book in table veriadiana, with the mode chosen by Label4's caption. An
    ''' empty TextBox3 ends the handler before the Try, so Finally does not run. Non-profile book
    ''' names must begin with a number at least Veri_tarihi, because Val reads only leading digits.
    ''' For example, "12 X" yields 12, while "X 12" yields 0 and is refused.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        If Trim(TextBox3.Text) = "" Then Return
        Try
            Dim ekletx As String
            If Label4.Text = "KİTAP ADINI DEĞİŞTİRİN:" Then
                If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                    ' Renames every row whose book sequence is saytablo and whose name is the old
                    ' one from ComboBox2, so all items of that book move to the new name together.
                    ' The table name is joined into the text because SQL parameters cannot name a
                    ' table.
                    ekletx = "UPDATE " & veriadiana & " SET Kitaplar=@Kitaplar" & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi" & " AND Kitaplar=@Eski_Kitaplar"
                    If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                    ds.Clear()
                    Dim kayit As New SQLite.SQLiteCommand(ekletx, baglanti)
                    kayit.Parameters.AddWithValue("@Kitaplar", Trim(TextBox3.Text))
                    kayit.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo.ToString)
                    kayit.Parameters.AddWithValue("@Eski_Kitaplar", Trim(ComboBox2.Text))
                    kayit.ExecuteNonQuery()
                    Refresh()
                    MsgBox("Kitap Adı Değişti")
                ElseIf Val(Trim(TextBox3.Text)) >= Veri_tarihi And ComboBox1.Text <> "PROFİL KİTAPLARI" Then
                    ekletx = "UPDATE " & veriadiana & " SET Kitaplar=@Kitaplar" & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi" & " AND Kitaplar=@Eski_Kitaplar"
                    If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                    ds.Clear()
                    Dim kayit As New SQLite.SQLiteCommand(ekletx, baglanti)
                    kayit.Parameters.AddWithValue("@Kitaplar", Trim(TextBox3.Text))
                    kayit.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo.ToString)
                    kayit.Parameters.AddWithValue("@Eski_Kitaplar", Trim(ComboBox2.Text))
                    kayit.ExecuteNonQuery()
                    Refresh()
                    MsgBox("Kitap Adı Değişti")
                Else MsgBox("Kitabın başına, Kitap Yılını Girin") : Exit Sub
                End If
            ElseIf Label4.Text = "YENİ KİTAP ADINI GİRİN:" Then
                If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                    ' Only Kitaplar is given, so the other columns of the new row take the table's
                    ' defaults.
                    ekletx = "INSERT INTO " & veriadiana & " (Kitaplar) VALUES (@Kitaplar)"
                    If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                    ds.Clear()
                    Dim kayit As New SQLite.SQLiteCommand(ekletx, baglanti)
                    kayit.Parameters.AddWithValue("@Kitaplar", Trim(TextBox3.Text))
                    kayit.ExecuteNonQuery()
                    Refresh()
                    MsgBox("Yeni Kitap Eklendi")
                ElseIf Val(Trim(TextBox3.Text)) >= Veri_tarihi And ComboBox1.Text <> "PROFİL KİTAPLARI" Then
                    ekletx = "INSERT INTO " & veriadiana & " (Kitaplar) VALUES (@Kitaplar)"
                    If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                    ds.Clear()
                    Dim kayit As New SQLite.SQLiteCommand(ekletx, baglanti)
                    kayit.Parameters.AddWithValue("@Kitaplar", Trim(TextBox3.Text))
                    kayit.ExecuteNonQuery()
                    Refresh()
                    MsgBox("Yeni Kitap Eklendi")
                Else MsgBox("Kitabın başına, Kitap Yılını Girin (" & Veri_tarihi.ToString & " den az olamaz)") : Exit Sub
                End If
            End If
            ' Reached after an insert or update, or when Label4 shows neither caption. A refused
            ' name leaves through Exit Sub before this point, so the panel stays open for a
            ' correction, although Finally still runs.
            baglanti.Close()
            Panel3.Visible = False
            ComboBox2.Items.Clear()
            ComboBox3.Items.Clear()
            ComboBox1.SelectedIndex = -1
            ComboBox2.Text = ""
            ComboBox3.Text = ""
        Catch
            MsgBox("İşlem Başarısız")
        Finally
            baglanti.Close()
            ' The data file's path is the startup folder plus Girissifre.Islemci_Serisifre plus
            ' ".s3db". This stamp is taken on success, failure and early exit alike.
            My.Settings.Vyazimtarih = System.IO.File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
            My.Settings.Save()
            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
        End Try
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel3.Visible = False
    End Sub

    Private Sub SecilipozsilMenu_Click(sender As Object, e As EventArgs) Handles SecilipozsilMenu.Click

        Dim ekletx As String
        Dim sorgu_poz_no As String = ""
        Dim sorgu_kitaplar As String = ""
        Dim rowsel1, row2 As Integer
        ' The selection can be dragged up or down, so the two ends are ordered first. For example,
        ' Row 7 and RowSel 3 give a loop over rows 3 to 7.
        If AxMSFlexGrid1.Row <= AxMSFlexGrid1.RowSel Then
            rowsel1 = AxMSFlexGrid1.Row
            row2 = AxMSFlexGrid1.RowSel
        Else
            rowsel1 = AxMSFlexGrid1.RowSel
            row2 = AxMSFlexGrid1.Row
        End If
        For i As Integer = rowsel1 To row2
            ' Gathers the selected item numbers, each followed by ", ", so the user can see
            ' exactly what the confirmation covers.
            sorgu_poz_no = sorgu_poz_no & AxMSFlexGrid1.TextMatrix(i, 2).ToString & ", "
        Next
        mesaj = MsgBox(sorgu_poz_no & " POZU KALICI ŞEKİLDE SİLİNECEKTİR, DEVAM ETMAK İSTİYORMUSUNUZ?", vbYesNo + vbQuestion, "SİL")
        If mesaj = vbYes Then
            ' Maps the current item table to its analysis table. The profile table, or any name
            ' not listed here, leaves sorgu_kitaplar empty, and the profile case skips the
            ' analysis delete.
            If veriadi = "Veribankasielektrik2" Or veriadi = "Veribankasielektrik" Then
                sorgu_kitaplar = "Analizlerelektrik"
            ElseIf veriadi = "Veribankasiinsaat2" Then
                sorgu_kitaplar = "Analizler2"
            ElseIf veriadi = "Veribankasiinsaat" Then
                sorgu_kitaplar = "Analizler"
            ElseIf veriadi = "Veribankasitesisat2" Or veriadi = "Veribankasitesisat" Then
                sorgu_kitaplar = "Analizlertesisat"
            ElseIf veriadi = "Veribankasitefris" Then
                sorgu_kitaplar = "Analizlertefris"
            ElseIf veriadi = "Veribankasiprofil" Then
                sorgu_kitaplar = ""
            End If
            Try
                ' Button1's caption chooses between the OleDb connection and the local SQLite one.
                ' In the OleDb branch each item number is deleted from the analysis and item
                ' tables across all books, because only Poz_No is matched. OleDb binds "?"
                ' placeholders by position, so the "@Poz_No" name is not used for matching.
                If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then
                    If baglanti11.State = ConnectionState.Closed Then baglanti11.Open()
                    ds.Clear()
                    If sorgu_kitaplar = "Analizler" Then sorgu_kitaplar = "Analizler2"
                    For i As Integer = rowsel1 To row2
                        If veriadi <> "Veribankasiprofil" Then
                            ekletx = "DELETE FROM " & sorgu_kitaplar & " WHERE Poz_No=?"
                            Dim kayit As New OleDb.OleDbCommand(ekletx, baglanti11)
                            kayit.Parameters.AddWithValue("@Poz_No", Trim(AxMSFlexGrid1.TextMatrix(i, 2).ToString))
                            kayit.ExecuteNonQuery()
                        End If
                        ekletx = "DELETE FROM " & veriadi & " WHERE Poz_No=?"
                        Dim kayit2 As New OleDb.OleDbCommand(ekletx, baglanti11)
                        kayit2.Parameters.AddWithValue("@Poz_No", Trim(AxMSFlexGrid1.TextMatrix(i, 2).ToString))
                        kayit2.ExecuteNonQuery()
                        ' Cells are blanked rather than rows removed, so the row indices the loop
                        ' still has to visit keep pointing at the same rows.
                        For j2 As Byte = 0 To AxMSFlexGrid1.Cols - 1
                            AxMSFlexGrid1.TextMatrix(i, j2) = ""
                        Next
                    Next
                Else
                    If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                    ds.Clear()
                    For i As Integer = rowsel1 To row2
                        ' After a search with no book chosen the rows come from both tables of
                        ' the pair, so each row's table follows the branch and its book number (an
                        ' odd number means the "2" table), as in Guncelle_poz.
                        If ComboBox2.Text = "" Then
                            ' For example, SelectedIndex 0 with book 5 in column 0 gives
                            ' "Veribankasiinsaat2" and then "Analizler2". Indexes 3 and 4 never
                            ' get the "2" suffix, because the test requires SelectedIndex < 3.
                            veriadi = Choose(ComboBox1.SelectedIndex + 1, "Veribankasiinsaat", "Veribankasitesisat", "Veribankasielektrik", "Veribankasitefris", "Veribankasiprofil") & If(ComboBox1.SelectedIndex < 3 And Val(AxMSFlexGrid1.TextMatrix(i, 0)) Mod 2 <> 0, "2", "")
                            sorgu_kitaplar = Choose(ComboBox1.SelectedIndex + 1, If(veriadi = "Veribankasiinsaat", "Analizler", "Analizler2"), "Analizlertesisat", "Analizlerelektrik", "Analizlertefris", "")
                        End If
                        ' Matching on both book sequence and item number deletes the item only
                        ' from the book shown on that row; the same number in other books stays.
                        ekletx = "DELETE FROM " & veriadi & " WHERE Poz_Kitaplik_Sirasi=@Poz_Kitaplik_Sirasi" & " AND Poz_No=@Poz_No"
                        Dim kayit As New SQLite.SQLiteCommand(ekletx, baglanti)
                        kayit.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", Trim(AxMSFlexGrid1.TextMatrix(i, 0).ToString))
                        kayit.Parameters.AddWithValue("@Poz_No", Trim(AxMSFlexGrid1.TextMatrix(i, 2).ToString))
                        kayit.ExecuteNonQuery()
                        ' The analysis row is deleted only for rows whose column 0 reads 1. An
                        ' empty cell gives Val 0, so no analysis row is deleted for it.
                        If Val(AxMSFlexGrid1.TextMatrix(i, 0)) = 1 And veriadi <> "Veribankasiprofil" Then
                            ekletx = "DELETE FROM " & sorgu_kitaplar & " WHERE Poz_No=@Poz_No"
                            Dim kayit2 As New SQLite.SQLiteCommand(ekletx, baglanti)
                            kayit2.Parameters.AddWithValue("@Poz_No", Trim(AxMSFlexGrid1.TextMatrix(i, 2).ToString))
                            kayit2.ExecuteNonQuery()
                        End If
                        For j2 As Byte = 0 To AxMSFlexGrid1.Cols - 1
                            AxMSFlexGrid1.TextMatrix(i, j2) = ""
                        Next
                    Next
                End If
                Refresh()
                ' The deletes leave Row and RowSel unchanged, so the singular or plural message
                ' still reflects how many rows were selected.
                If AxMSFlexGrid1.Row = AxMSFlexGrid1.RowSel Then
                    MsgBox("SEÇİLİ POZ SİLİNDİ")
                Else
                    MsgBox("SEÇİLİ POZLAR SİLİNDİ")
                End If
            Catch
                MsgBox("Silme Başarısız")
            Finally
                ' Closes whichever connection the branch above opened.
                If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then
                    baglanti11.Close()
                Else
                    baglanti.Close()
                End If
                My.Settings.Vyazimtarih = System.IO.File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
                My.Settings.Save()
                DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
            End Try
        End If
    End Sub

    Private Sub ProfilleriniziKaydetMenu_Click(sender As Object, e As EventArgs) Handles ProfilleriniziKaydetMenu.Click
        Dim ekletx As String
        Dim ekleme As Boolean
        Try
            ' The book is reloaded and this menu disabled only after a save or when there is nothing
            ' to save, so after No or a failed save the typed profiles stay in the grid.
            mesaj = MsgBox("KİTABINIZA GİRDİĞİNİZ PROFİLLER KAYDEDİLECEK, DEVAM ETMAK İSTİYORMUSUNUZ?", vbYesNo + vbQuestion, "YENİ PROFİLLER")
            If mesaj = vbNo Then Exit Sub
            ' Every inserted row gets the current book sequence saytablo; the values come from
            ' grid columns 2, 3 and 4 of the profile layout.
            ekletx = "INSERT INTO " & veriadi & " (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Profil_Agirligi) VALUES (@Poz_Kitaplik_Sirasi, @Poz_No, @Poz_Adi, @Profil_Agirligi)"
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()
            Dim kayit As New SQLite.SQLiteCommand(ekletx, baglanti)
            ' All inserts share one transaction. The Catch path and the no-rows path close the
            ' connection without a commit, so no insert from this run is committed on either path.
            Dim transaction = baglanti.BeginTransaction()
            With AxMSFlexGrid1
                Form1.Show()
                Row_sonu()
                ' The bar's maximum is form1say + 1, and its value is set only while i ≤ form1say.
                ' With form1say 20, rows past 20 leave the bar at 20 and never push it past the
                ' maximum.
                Form1.ProgressBar1.Maximum = form1say + 1
                For i As Integer = 1 To .Rows - 1
                    ' A row is saved if it has a number or a name. Each saved cell is cleared
                    ' once the transaction commits, so running this again does not insert the row twice.
                    If Trim(.TextMatrix(i, 2)) <> "" Or Trim(.TextMatrix(i, 3)) <> "" Then
                        ekleme = True
                        kayit.Parameters.Clear()
                        kayit.Parameters.AddWithValue("@Poz_Kitaplik_Sirasi", saytablo)
                        kayit.Parameters.AddWithValue("@Poz_No", .TextMatrix(i, 2).ToString)
                        kayit.Parameters.AddWithValue("@Poz_Adi", .TextMatrix(i, 3).ToString)
                        ' A numeric weight is rounded to four decimal places, so 1.23456 becomes
                        ' 1.2346. An empty or non-numeric cell is stored as 0.
                        If IsNumeric(.TextMatrix(i, 4)) Then
                            kayit.Parameters.AddWithValue("@Profil_Agirligi", Math.Round(CSng(.TextMatrix(i, 4)), 4))
                        Else
                            kayit.Parameters.AddWithValue("@Profil_Agirligi", 0)
                        End If
                        kayit.ExecuteNonQuery()
                        If form1say >= i Then Form1.ProgressBar1.Value = i
                    End If
                Next
                ' Nothing qualified, so the open transaction is dropped with the connection, and
                ' the book is reloaded through ComboBox2's handler. Exit Sub still passes through
                ' Finally.
                If Not ekleme Then
                    Form1.Close()
                    baglanti.Close()
                    MsgBox("Kayıt Bulunamadı")
                    ComboBox2_SelectedIndexChanged(sender, e)
                    ProfilleriniziKaydetMenu.Enabled = False
                    Exit Sub
                End If
                transaction.Commit()
                For i As Integer = 1 To .Rows - 1
                    If Trim(.TextMatrix(i, 2)) <> "" Or Trim(.TextMatrix(i, 3)) <> "" Then
                        .TextMatrix(i, 1) = ""
                        .TextMatrix(i, 2) = ""
                        .TextMatrix(i, 3) = ""
                        ' A weight cell that is not numeric is left in place, while the number,
                        ' name and sequence cells are cleared.
                        If IsNumeric(.TextMatrix(i, 4)) Then .TextMatrix(i, 4) = ""
                    End If
                Next
                Refresh()
            End With
            Form1.Close()
            MsgBox("Yeni Kayıt Tamamlandı")
            ComboBox2_SelectedIndexChanged(sender, e)
            ProfilleriniziKaydetMenu.Enabled = False
        Catch
            Form1.Close()
            MsgBox("Kaydetme Başarısız")
        Finally
            baglanti.Close()
            Form1.Close()
            My.Settings.Vyazimtarih = System.IO.File.GetLastWriteTime(Application.StartupPath & "\" & Girissifre.Islemci_Serisifre & ".s3db").ToString()
            My.Settings.Save()
            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
        End Try
    End Sub
End Class
