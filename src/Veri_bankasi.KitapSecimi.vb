' Lets the user pick a category and then a book, and fills the form's grids and combo boxes from
' the database. Choosing a category in ComboBox1 takes one of two paths. When Button1 shows the
' main-computer caption, the category's whole item table is read over the OleDb connection
' straight into AxMSFlexGrid1. Otherwise the category's book list is read over SQLite into
' AxMSFlexGrid3, ComboBox2 and ComboBox4. ComboBox4 then narrows ComboBox2. Choosing a book in
' ComboBox2 loads only that book's items, and collects heading rows into ComboBox3, whose
' selection scrolls the grid. The later handlers read the anatable and sayimcombo values that the
' ComboBox1 handler leaves behind, so a category must be chosen first.
Imports System.Data.OleDb
Imports System.Data.SQLite
Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every category change, including a change to no selection, which only disables the
    ''' search and go-to controls and returns.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex = -1 Then
            Poz_ara.Enabled = False
            Ara_kelime.Enabled = False
            Tarifte_ara.Enabled = False
            Poza_git.Enabled = False
            Exit Sub
        End If
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        Poz_ara.Enabled = True
        Ara_kelime.Enabled = True
        Tarifte_ara.Enabled = True
        Poza_git.Enabled = True
        ' Resets the book count and the highest leading number, because the SQLite path below
        ' recounts both from scratch.
        sayimcombo = 0
        sonyilsecim = 0
        Try
            ' The Button1 caption picks the source: this branch loads items over baglanti11 and
            ' OleDb and exits early, and everything after End If is the SQLite book-list path.
            If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then
                AxMSFlexGrid1.Clear()

                If ComboBox1.Text = "İNŞAAT İŞLERİ" Then
                    veriadi = "Veribankasiinsaat2"
                    Kitapnormal()
                    Kitapnormal11()

                ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Then
                    veriadi = "Veribankasitesisat2"
                    Kitapnormaltes()
                    Kitapnormaltes22()

                ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                    veriadi = "Veribankasielektrik2"
                    Kitapnormaltes()
                    Kitapnormaltes22()

                ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                    veriadi = "Veribankasitefris"
                    Kitapnormal()
                    Kitapnormal11()

                ElseIf ComboBox1.Text = "PROFİL KİTAPLARI" Then
                    veriadi = "Veribankasiprofil"
                    Kitaprofil()
                    Kitaprofil33()

                End If

                Dim miktar = 0
                Dim satirsayisi As Int32
                ' When the stored user setting equals "KULLANICI", Agbag runs first, and a False
                ' bagyokdevam aborts the load. Finally still closes both connections.
                If DegerOku("Galrotia Kullanıcı", "KULLANICI") = "KULLANICI" Then
                    Agbag()
                    If bagyokdevam = False Then Exit Sub
                End If
                If baglanti11.State = ConnectionState.Closed Then baglanti11.Open()
                ds.Clear()
                anatable.Clear()
                ' The table name comes from the fixed strings set above. If ComboBox1.Text matches
                ' none of them, veriadi keeps its previous value.
                adaptor11.SelectCommand = New OleDbCommand("Select * FROM " & veriadi, baglanti11)
                adaptor11.Fill(anatable)
                ' Row 0 is the header, so the grid needs count + 1 rows. An empty table still gets
                ' 2 rows so that row 1 exists for the cursor setup below.
                If anatable.Rows.Count > 0 Then
                    AxMSFlexGrid1.Rows = anatable.Rows.Count + 1
                Else
                    AxMSFlexGrid1.Rows = 2
                End If
                For Each row As DataRow In anatable.Rows
                    miktar += 1
                    AxMSFlexGrid1.TextMatrix(miktar, 0) = row("Poz_Kitaplik_Sirasi")
                    AxMSFlexGrid1.TextMatrix(miktar, 2) = row("Poz_No")
                    AxMSFlexGrid1.TextMatrix(miktar, 3) = row("Poz_Adi")
                    ' The column layout depends on the category and matches the header set up by
                    ' the Kitap* routines called above. Tesisat and elektrik have an extra
                    ' Poz_Montaj_Fiyati column, which shifts the later fields one column to the
                    ' right.
                    If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                        AxMSFlexGrid1.TextMatrix(miktar, 4) = row("Profil_Agirligi")
                        AxMSFlexGrid1.TextMatrix(miktar, 5) = row("Poz_Idana")
                    ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                        AxMSFlexGrid1.TextMatrix(miktar, 4) = row("Poz_Olcu_Birimi")
                        AxMSFlexGrid1.TextMatrix(miktar, 5) = row("Poz_Birim_Fiyati")
                        AxMSFlexGrid1.TextMatrix(miktar, 6) = row("Poz_Tarifi")
                        AxMSFlexGrid1.TextMatrix(miktar, 7) = row("Poz_Fiyat_Tarihi")
                        AxMSFlexGrid1.TextMatrix(miktar, 8) = row("Poz_Kar_Yuz")
                        AxMSFlexGrid1.TextMatrix(miktar, 9) = row("Poz_Idana")
                    ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                        AxMSFlexGrid1.TextMatrix(miktar, 4) = row("Poz_Olcu_Birimi")
                        AxMSFlexGrid1.TextMatrix(miktar, 5) = row("Poz_Birim_Fiyati")
                        AxMSFlexGrid1.TextMatrix(miktar, 6) = row("Poz_Montaj_Fiyati")
                        AxMSFlexGrid1.TextMatrix(miktar, 7) = row("Poz_Tarifi")
                        AxMSFlexGrid1.TextMatrix(miktar, 8) = row("Poz_Fiyat_Tarihi")
                        AxMSFlexGrid1.TextMatrix(miktar, 9) = row("Poz_Kar_Yuz")
                        AxMSFlexGrid1.TextMatrix(miktar, 10) = row("Poz_Idana")
                    End If

                    ' Only rows with both a Poz_No and a Poz_Adi get a running number in column 1.
                    ' For example, if the second of four rows has a blank Poz_No, column 1 reads
                    ' 1, empty, 2, 3.
                    If Trim(AxMSFlexGrid1.TextMatrix(miktar, 2)) <> "" And Trim(AxMSFlexGrid1.TextMatrix(miktar, 3)) <> "" Then
                        satirsayisi += 1
                        AxMSFlexGrid1.TextMatrix(miktar, 1) = satirsayisi
                    End If
                Next
                Veribank_gonder.Enabled = False
                Poz_analiz.Enabled = False

                ' Rows is at least 2 after the sizing above, so the cursor moves to row 1 on every
                ' load. Sending needs Button1 enabled, and the delete menus need bilgisayar_sec to
                ' be "ANA".
                If AxMSFlexGrid1.Rows > 1 Then
                    AxMSFlexGrid1.TopRow = 1
                    AxMSFlexGrid1.Row = 1
                    AxMSFlexGrid1.Col = 1
                    AxMSFlexGrid1.Focus()
                    If Button1.Enabled = True Then Veribank_gonder.Enabled = True
                    If bilgisayar_sec = "ANA" Then
                        SecilipozsilMenu.Enabled = True
                        Kitabi_komple_sil.Enabled = True
                    End If
                End If
                baglanti11.Close()
                ' Leaves before the SQLite path. Finally still closes baglanti11.
                Exit Sub
            End If
            ' On the SQLite path the category picks a book-list table in veriadiana, not an item
            ' table, and only the header layout routine is called.
            If ComboBox1.Text = "İNŞAAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplari"
                Kitapnormal()
            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplaritesisat"
                Kitapnormaltes()
            ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                veriadiana = "VeribankasiKitaplarielektrik"
                Kitapnormaltes()
            ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                veriadiana = "VeribankasiKitaplaritefris"
                Kitapnormal()
            ElseIf ComboBox1.Text = "PROFİL KİTAPLARI" Then
                veriadiana = "VeribankasiKitaplariprofil"
                Kitaprofil()
            End If

            AxMSFlexGrid3.Clear()
            ComboBox4.Enabled = True
            ComboBox4.Items.Clear()
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            'SQLite açıyoruz
            adaptor.SelectCommand = New SQLiteCommand("Select * FROM " & veriadiana, baglanti)
            ' anatable is shared. Here it is refilled with the book list, and the ComboBox2
            ' handler later searches it for the chosen book's Poz_Kitaplik_Sirasi.
            anatable.Clear()
            adaptor.Fill(anatable)
            For Each row As DataRow In anatable.Rows
                sayimcombo += 1
                AxMSFlexGrid3.TextMatrix(sayimcombo, 1) = row("Kitaplar")
            Next
            ' Selects column 1, rows 1 to sayimcombo, so that Sort reorders only the loaded book
            ' names.
            AxMSFlexGrid3.Col = 1
            AxMSFlexGrid3.Row = 1
            AxMSFlexGrid3.ColSel = 1
            AxMSFlexGrid3.RowSel = sayimcombo
            AxMSFlexGrid3.Sort = MSFlexGridLib.SortSettings.flexSortGenericDescending
            Dim yenibir As Int32
            For i = 1 To sayimcombo
                ComboBox2.Items.Add(AxMSFlexGrid3.TextMatrix(i, 1))
                ' Only changes from the previous row are added, and Val of a name with no leading
                ' digits is 0, which equals the initial yenibir. For example, the order "12 A",
                ' "12 B", "9 C", "Ek" adds "12" and "9" to ComboBox4 and leaves sonyilsecim at 12.
                If yenibir <> Val(AxMSFlexGrid3.TextMatrix(i, 1)) Then
                    yenibir = Val(AxMSFlexGrid3.TextMatrix(i, 1))
                    If yenibir > sonyilsecim Then sonyilsecim = yenibir
                    ComboBox4.Items.Add(yenibir.ToString)
                End If
            Next
            baglanti.Close()
            ComboBox4.Sorted = True
            ' The net result is that the delete, entry and send menus are off, while analysis,
            ' update and the context and view menus are on.
            SecilipozsilMenu.Enabled = False
            Kitabi_komple_sil.Enabled = False
            Guncelle_poz.Enabled = False
            Poz_analiz.Enabled = False
            Poz_gir.Enabled = False

            Poz_analiz.Enabled = True
            Guncelle_poz.Enabled = True
            Veribank_gonder.Enabled = False
            ContextMenuStrip1.Enabled = True
            DuzenMenu.Enabled = True
            GorunumMenu.Enabled = True
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
        Finally
            ' baglanti11 is used only on the main-computer path, so it is closed only there. The
            ' SQLite connection is always closed.
            If Button1.Text = "ANA BİLGİSAYAR VERİLERİ" Then baglanti11.Close()
            baglanti.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds ComboBox2 from the sorted book names in AxMSFlexGrid3, then filters it by the
    ''' number chosen in ComboBox4.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        If ComboBox4.SelectedIndex = -1 Then Exit Sub
        ' Any error in the rebuild is skipped, and the loop continues with the next statement.
        On Error Resume Next
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        For i = 1 To sayimcombo
            ComboBox2.Items.Add(AxMSFlexGrid3.TextMatrix(i, 1))
        Next
        Dim j As Int32 = Val(ComboBox4.Text)
        Dim k As Int32
        If Val(ComboBox4.Text) > 0 Then
            ' Walks backwards so that RemoveAt does not shift the items still to be checked. With
            ' j = 12, "12 A" stays, "9 C" is removed, and "Ek", whose Val is 0, stays.
            For i = ComboBox2.Items.Count - 1 To 0 Step -1
                k = Val(ComboBox2.Items.Item(i))
                If j <> k And k > 0 Then
                    ComboBox2.Items.RemoveAt(i)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads only the items of the book chosen in ComboBox2. It relies on anatable still holding
    ''' the book list from the ComboBox1 handler.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

        ComboBox3.Items.Clear()
        Try
            Dim ciftkitap As Boolean
            Dim miktar = 0, sayac As Int32
            Dim odeme As Double
            ' If several book rows share the name, the last one sets saytablo. ciftkitap stays
            ' True once any matching row has an odd Poz_Kitaplik_Sirasi.
            For Each row As DataRow In anatable.Rows
                If ComboBox2.Text = row("Kitaplar") Then
                    saytablo = row("Poz_Kitaplik_Sirasi")
                    ' An odd order number selects the "2" item table below. For example, "3" Mod 2
                    ' = 1 selects Veribankasiinsaat2, while "4", or a non-numeric value (Val 0),
                    ' selects Veribankasiinsaat.
                    If Val(row("Poz_Kitaplik_Sirasi")) Mod 2 <> 0 Then ciftkitap = True
                End If

            Next
            'SQLite açıyoruz
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()
            table.Clear()
            If ComboBox1.Text = "İNŞAAT İŞLERİ" Then
                If ciftkitap = True Then
                    veriadi = "Veribankasiinsaat2"
                Else
                    veriadi = "Veribankasiinsaat"
                End If

            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Then
                If ciftkitap = True Then
                    veriadi = "Veribankasitesisat2"
                Else
                    veriadi = "Veribankasitesisat"
                End If

            ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                If ciftkitap = True Then
                    veriadi = "Veribankasielektrik2"
                Else
                    veriadi = "Veribankasielektrik"
                End If

            ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                veriadi = "Veribankasitefris"

            ElseIf ComboBox1.Text = "PROFİL KİTAPLARI" Then
                veriadi = "Veribankasiprofil"

            End If
            ' The table name is one of the fixed strings above, and the order number is passed as
            ' a parameter in text form.
            adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & veriadi & " WHERE " & "Poz_Kitaplik_Sirasi=@sira", baglanti)
            adaptor.SelectCommand.Parameters.AddWithValue("@sira", saytablo.ToString)
            adaptor.Fill(table)


            AxMSFlexGrid1.Clear()
            ' Same sizing rule as the main-computer path: a header row plus one row per item, with
            ' a minimum of 2.
            If table.Rows.Count > 0 Then
                AxMSFlexGrid1.Rows = table.Rows.Count + 1
            Else
                AxMSFlexGrid1.Rows = 2
            End If

            For Each row As DataRow In table.Rows
                miktar += 1
                AxMSFlexGrid1.TextMatrix(miktar, 0) = row("Poz_Kitaplik_Sirasi")
                AxMSFlexGrid1.TextMatrix(miktar, 2) = row("Poz_No")
                AxMSFlexGrid1.TextMatrix(miktar, 3) = row("Poz_Adi")



                ' The header layout routine runs once, on the first row, so an empty result keeps
                ' the previous layout.
                If ComboBox1.Text = "PROFİL KİTAPLARI" Then
                    If miktar = 1 Then Kitaprofil33()
                    AxMSFlexGrid1.TextMatrix(miktar, 4) = row("Profil_Agirligi")
                    AxMSFlexGrid1.TextMatrix(miktar, 5) = row("Poz_Idana")

                ElseIf ComboBox1.Text = "İNŞAAT İŞLERİ" Or ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then

                    If miktar = 1 Then Kitapnormal11()
                    AxMSFlexGrid1.TextMatrix(miktar, 4) = row("Poz_Olcu_Birimi")
                    odeme = 0
                    odeme = row("Poz_Birim_Fiyati")
                    ' Prices are formatted with grouping and up to two decimals, using the current
                    ' culture's separators. For example, 12345.5 becomes 12,345.5 under an English
                    ' culture.
                    AxMSFlexGrid1.TextMatrix(miktar, 5) = odeme.ToString("###,###,##0.##")
                    AxMSFlexGrid1.TextMatrix(miktar, 6) = row("Poz_Tarifi")
                    AxMSFlexGrid1.TextMatrix(miktar, 7) = row("Poz_Fiyat_Tarihi")
                    AxMSFlexGrid1.TextMatrix(miktar, 8) = row("Poz_Kar_Yuz")
                    AxMSFlexGrid1.TextMatrix(miktar, 9) = row("Poz_Idana")

                ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Or ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                    If miktar = 1 Then Kitapnormaltes22()
                    AxMSFlexGrid1.TextMatrix(miktar, 4) = row("Poz_Olcu_Birimi")
                    odeme = 0
                    odeme = row("Poz_Birim_Fiyati")
                    AxMSFlexGrid1.TextMatrix(miktar, 5) = odeme.ToString("###,###,##0.##")
                    odeme = 0
                    odeme = row("Poz_Montaj_Fiyati")
                    AxMSFlexGrid1.TextMatrix(miktar, 6) = odeme.ToString("###,###,##0.##")
                    AxMSFlexGrid1.TextMatrix(miktar, 7) = row("Poz_Tarifi")
                    AxMSFlexGrid1.TextMatrix(miktar, 8) = row("Poz_Fiyat_Tarihi")
                    AxMSFlexGrid1.TextMatrix(miktar, 9) = row("Poz_Kar_Yuz")
                    AxMSFlexGrid1.TextMatrix(miktar, 10) = row("Poz_Idana")

                End If
                ' A row counts as a heading when Poz_No is blank or a lone line feed, the name is
                ' present, and column 4 is blank or Val 0. Val of a unit text that does not begin
                ' with a digit is 0, so such units also pass.
                If (Trim(AxMSFlexGrid1.TextMatrix(miktar, 2)) = "" Or AxMSFlexGrid1.TextMatrix(miktar, 2) = vbLf) And Trim(AxMSFlexGrid1.TextMatrix(miktar, 3)) <> "" And (Trim(AxMSFlexGrid1.TextMatrix(miktar, 4)) = "" Or Trim(AxMSFlexGrid1.TextMatrix(miktar, 4)) = vbLf Or Val(AxMSFlexGrid1.TextMatrix(miktar, 4)) = 0) Then
                    ComboBox3.Items.Add(Trim(AxMSFlexGrid1.TextMatrix(miktar, 3)))
                End If

                ' Numbers the real items in column 1, skipping rows that lack a Poz_No or a name,
                ' as in the ComboBox1 handler.
                If Trim(AxMSFlexGrid1.TextMatrix(miktar, 2)) <> "" And Trim(AxMSFlexGrid1.TextMatrix(miktar, 3)) <> "" Then
                    sayac += 1
                    AxMSFlexGrid1.TextMatrix(miktar, 1) = sayac
                End If
            Next

            SecilipozsilMenu.Enabled = False
            Kitabi_komple_sil.Enabled = False
            Veribank_gonder.Enabled = False
            If AxMSFlexGrid1.Rows > 1 Then
                AxMSFlexGrid1.TopRow = 1
                AxMSFlexGrid1.Row = 1
                AxMSFlexGrid1.Col = 1
                AxMSFlexGrid1.Focus()
                ContextMenuStrip1.Enabled = True
                SecilipozsilMenu.Enabled = True
                Kitabi_komple_sil.Enabled = True
                Guncelle_poz.Enabled = True
                Poz_analiz.Enabled = True
                Poz_gir.Enabled = True
                If Button1.Enabled = True Then Veribank_gonder.Enabled = True
            End If
            ' These four menus end up enabled even when the block above did not run.
            SecilipozsilMenu.Enabled = True
            Kitabi_komple_sil.Enabled = True
            Poz_analiz.Enabled = True
            Guncelle_poz.Enabled = True
            ' Each book load starts a fresh history: two-slot arrays and counters at -1.
            Geri_Al_Yaziveri = New String(1) {}
            Geri_Al_Rowveri = New Integer(1) {}
            Geri_Al_Colveri = New Integer(1) {}
            Al_Rowveri = New Integer(1) {}
            Al_Colveri = New Integer(1) {}
            Top_Rveri = New Integer(1) {}
            Geri_Al_Sayacveri = -1
            ileri_Sayacveri = -1
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
        Finally
            baglanti.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Scrolls the grid so that the row whose name matches the chosen heading is at the top. If
    ''' several rows match, the last one wins, because the loop does not stop at the first match.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        On Error Resume Next
        With AxMSFlexGrid1
            For i = 1 To .Rows - 1
                If Trim(AxMSFlexGrid1.TextMatrix(i, 3)) = Trim(ComboBox3.Text) Then
                    .TopRow = i
                End If
            Next
        End With
    End Sub

End Class
