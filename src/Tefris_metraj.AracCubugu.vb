' A partial form class handles this form's toolbar, paging and picker events. Its main handler
' builds an approximate-cost view by work group: it reads the saved measurement grid and the saved
' group percentages from files in the job folder, lays them out in AxMSFlexGrid1 and computes the
' costs. The toolbar undo and redo buttons pick a recalculation from whichever page button is
' disabled. The branch, book and item combo boxes load their lists from SQLite tables. ComboBox1
' fills verikitapno, and ComboBox2 later reads it by SelectedIndex, so that order of selection is
' required.
Imports System.Data.Odbc
Imports AxMSFlexGridLib
Imports galrotia.Fonksiyonlar
Imports galrotia.Ortateker
Imports System.Drawing.Printing

Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    'GÖTÜRÜBEDELLİ YAKLAŞIK MALİYET
#Region "GotürüBedelYaklaşıkMaliyet"

    ''' <summary>
    ''' Runs in a fixed order: save, stop on the pending flags, hide buttons through Dugme_Kullan,
    ''' and check the network for a user install. It then copies the measurement file through
    ''' AxMSFlexGrid2 and AxMSFlexGrid4 into AxMSFlexGrid1 and merges in the saved percentages.
    ''' Last, it computes the costs and disables the paging and editing tools.
    ''' </summary>
    Private Sub GrubuOranıylaBulMenu_Click(sender As Object, e As EventArgs) Handles GrubuOraniylaBulMenu.Click
        Sonkaydet()
        ' The flag is cleared before leaving, so the next click is not blocked by the same
        ' condition.
        If geridonus = True Then
            geridonus = False : Exit Sub
        End If
        ' Unsaved measurement edits stop the view, and the summary page button is highlighted to
        ' show where the update is made.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        ' In comparative mode the view is refused before Dugme_Kullan hides the page.
        If Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
            MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", MsgBoxStyle.Information, "Bilgi") : Exit Sub
        End If
        Dugme_Kullan()
        ' Agbag sets bagyokdevam; false means the network check failed and nothing is built.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If

        ' From here on, any runtime error is skipped silently, so a failed file read leaves the
        ' grids only partly filled instead of ending the handler.
        On Error Resume Next

        Me.Width = 1060
        panel1.Left = 827
        panel2.Left = 827
        Panel3.Left = 827
        Panel4.Left = 723
        Panel5.Left = 827
        TreeView1.Left = 290
        label1.Left = 841
        Calismakitap.Left = 880
        Anasayfa.Left = 880
        ' The suffix is appended, not assigned, so it would repeat on each run; the menu item is
        ' disabled at the end of this handler.
        With textBox1 : .Text &= " /Tahmini Yaklaşık Maliyeti" : End With

        With AxMSFlexGrid1
            .Clear()
            .Cols = 7
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictColumns
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                İMALATIN ADI"
            .TextMatrix(0, 4) = "TUTARI"
            .TextMatrix(0, 5) = "YÜZDESİNİ GİRİN"
            .TextMatrix(0, 6) = "Yaklaşık Maliyet"
            ' Only columns 5 and 6 may merge, so equal percentage and cost cells of neighbouring
            ' rows can show as one block.
            .MergeCol(5) = True : .MergeCol(6) = True
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 450 : .ColAlignment(1) = 4
            .ColWidth(2) = 1450 : .ColAlignment(2) = 4
            .ColWidth(3) = 4200 : .ColAlignment(3) = 1
            .ColWidth(4) = 1600 : .ColAlignment(4) = 4
            .ColWidth(5) = 1700 : .ColAlignment(5) = 4
            .ColWidth(6) = 1700 : .ColAlignment(6) = 4
            Dim veri As String = ""
            kze = 0
            Text1_yazibuyuk(textBox1, False)
            veri = ""
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9

            ' Dir$ returns an empty string when the file is absent, and AxMSFlexGrid2 then stays
            ' cleared.
            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purris.met", FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purris.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                ' Each Input overwrites veri, so only the last field read from the file is kept
                ' for the paste below.
                Do While Not EOF(64)
                    Input(64, veri)
                    ' Leaving on the first error stops the loop, which On Error Resume Next would
                    ' otherwise let run past a failed read.
                    If Err.Number <> 0 Then Exit Do
                Loop

                ' Selecting from row 1, column 0 to the last cell and assigning Clip pastes tab
                ' and line separated text into that block.
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(veri)
                FileClose(64)

            End If
            ' AxMSFlexGrid4 is filled from AxMSFlexGrid2 here, and its column 7 is then read as
            ' each row's amount.
            Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
            yuzdesat = 1
            For i As Integer = 1 To AxMSFlexGrid4.Rows - 1
                .TextMatrix(i, 1) = AxMSFlexGrid4.TextMatrix(i, 1)
                .TextMatrix(i, 2) = AxMSFlexGrid4.TextMatrix(i, 2)
                .TextMatrix(i, 3) = AxMSFlexGrid4.TextMatrix(i, 3)
                .TextMatrix(i, 4) = AxMSFlexGrid4.TextMatrix(i, 7)
                If Trim(AxMSFlexGrid4.TextMatrix(i, 7)) <> "" Then yuzdesat = i
            Next
            Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            For t As Integer = 1 To .Rows - 1
                If Trim(.TextMatrix(t, 2)) <> "" Then
                    ' Rows with a poz number start at zero percent and zero cost; saved
                    ' percentages replace these at Man_mahihal below.
                    .TextMatrix(t, 5) = 0 : .TextMatrix(t, 6) = 0
                End If
            Next
            ' Trimming comes after the numbering by Man_sirakoyilk, so only trailing rows past the
            ' last amount are dropped.
            .Rows = yuzdesat + 1

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            ' Seven columns, pasted from column 1, give the block the percentages file is laid out
            ' for, unlike the nine-column paste from column 0 above.
            AxMSFlexGrid4.Cols = 7
            veri = ""

            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalisgrubris.met", FileAttribute.Normal) <> "" Then
                FileOpen(134, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalisgrubris.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                Do While Not EOF(134)
                    Input(134, veri)
                Loop

                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                ' This text goes into the grid as read, without the Sayi_Yazi step used for the
                ' measurement file.
                AxMSFlexGrid4.Clip = veri
                FileClose(134)

            End If
            ' The saved percentages in AxMSFlexGrid4 are applied to AxMSFlexGrid1 through column
            ' 5, and the zeros set above remain where nothing is found.
            Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 0)
            .Visible = True : .TopRow = 1

        End With
        ' Costs are computed only after the amounts and percentages are both in place.
        Hesapihalisgrub(AxMSFlexGrid1)
        ' Disabling the menu item keeps the view from being rebuilt on top of itself, and the
        ' paging and editing tools are turned off because they do not fit this grid.
        GrubuOraniylaBulMenu.Enabled = False
        toolsayfageri.Enabled = False : toolsayfaileri.Enabled = False : toolpozekle.Enabled = False
        toolgerial.Enabled = False : toolilerigit.Enabled = False : WordBelgesineDonMenu.Enabled = False

    End Sub
    ''' <summary>
    ''' Each toolbar button from here on forwards to its menu handler with the same arguments, so
    ''' the two paths share one implementation.
    ''' </summary>
    Private Sub Toolkaydet_Click(sender As Object, e As EventArgs) Handles toolkaydet.Click
        KaydetMenu_Click(sender, e)
    End Sub
    Private Sub Toolbul_Click(sender As Object, e As EventArgs) Handles toolbul.Click
        BulMenu_Click(sender, e)
    End Sub
    Private Sub Toolgerial_Click(sender As Object, e As EventArgs) Handles toolgerial.Click
        ' The disabled page button marks the page in use. The first matching branch picks the
        ' recalculation after the undo step. Measurement pages renumber, recompute columns 4, 8, 9
        ' and 10 and total them. Summary pages run Keshesap, and the place and description pages
        ' pass their own column pairs to Sonbuyukkes.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})
        ElseIf Mahal2.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
        ElseIf Tarifler.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
        End If
    End Sub
    ''' <summary>
    ''' The same page dispatch as the undo button, with Men_ileri in place of Men_gerialmak.
    ''' </summary>
    Private Sub Toolilerigit_Click(sender As Object, e As EventArgs) Handles toolilerigit.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})
        ElseIf Mahal2.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
        ElseIf Tarifler.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
        End If
    End Sub
    Private Sub Toolonizleme_Click(sender As Object, e As EventArgs) Handles toolonizleme.Click
        OnizlemeMenu_Click(sender, e)
    End Sub
    Private Sub Toolyazdir_Click(sender As Object, e As EventArgs) Handles toolyazdir.Click
        YazdirMenu_Click(sender, e)
    End Sub
    Private Sub Toolpozekle_Click(sender As Object, e As EventArgs) Handles toolpozekle.Click
        PozEkleMenu_Click(sender, e)
    End Sub
    Private Sub Toolyardim_Click(sender As Object, e As EventArgs) Handles toolyardim.Click
        IcindekilerMenu_Click(sender, e)
    End Sub
    Private Sub Toolsayfageri_Click(sender As Object, e As EventArgs) Handles toolsayfageri.Click
        On Error Resume Next
        With AxMSFlexGrid1
            ' Jumps left by fixed stops. LeftCol 60 becomes 42, then a second click gives 4, and a
            ' column of 4 or less stays as it is.
            If .LeftCol > 42 Then
                .LeftCol = 42
            ElseIf .LeftCol > 4 Then
                .LeftCol = 4
            End If
        End With
    End Sub
    Private Sub Toolsayfaileri_Click(sender As Object, e As EventArgs) Handles toolsayfaileri.Click
        On Error Resume Next
        With AxMSFlexGrid1
            ' Jumps right by fixed stops. LeftCol 10 becomes 42, 42 to 79 becomes 80, and 80 or
            ' more stays as it is.
            If .LeftCol < 42 Then
                .LeftCol = 42
            ElseIf .LeftCol < 80 Then
                .LeftCol = 80
            End If
        End With
    End Sub
    Private Sub Tefris_metraj_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        ' The wheel delta is passed on so the grid scrolls even when the mouse is over the form
        ' and not over the grid.
        Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub
    ''' <summary>
    ''' Escape in any of the five pickers hides all five and both save buttons, so no half-open
    ''' picker remains. The next four handlers do the same.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False
            ComboBox4.Visible = False : ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False
        End If
    End Sub
    Private Sub ComboBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False
            ComboBox4.Visible = False : ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False
        End If
    End Sub
    Private Sub ComboBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox3.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False
            ComboBox4.Visible = False : ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False
        End If
    End Sub
    Private Sub ComboBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox4.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False
            ComboBox4.Visible = False : ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False
        End If
    End Sub
    Private Sub ComboBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox5.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False : ComboBox2.Visible = False : ComboBox3.Visible = False
            ComboBox4.Visible = False : ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False : Kaydet_prf.Visible = False
        End If
    End Sub
#End Region

    Private Sub ComboBox6_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox6.DropDownClosed
        On Error Resume Next
        ' Only indexes 0 and 1 set gotbedelsec; any other index, such as -1 with nothing chosen,
        ' keeps the earlier value. The cell-leave handler is then reused to apply the choice.
        If ComboBox6.SelectedIndex = 0 Then
            gotbedelsec = "Götürü Bedel"
        ElseIf ComboBox6.SelectedIndex = 1 Then
            gotbedelsec = "Birim Fiyat Teklif"
        End If
        AxMSFlexGrid1_LeaveCell(sender, e)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' Branch text maps to a book list table; text that matches none leaves veriadiana as
            ' it was, so the earlier table is queried.
            If ComboBox1.Text = "İNŞAAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplari"
            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplaritesisat"
            ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                veriadiana = "VeribankasiKitaplarielektrik"
            ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                veriadiana = "VeribankasiKitaplaritefris"
            End If
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ' The table name is joined into the SQL text because SQL parameters cannot name a
            ' table.
            adaptor.SelectCommand = New SQLite.SQLiteCommand("Select * FROM " & veriadiana, baglanti)
            table.Clear()
            adaptor.Fill(table)
            ComboBox2.Items.Clear()
            ComboBox2.Text = ""
            ' verikitapno is filled in step with ComboBox2.Items, so a book's list index finds its
            ' Poz_Kitaplik_Sirasi in the next handler.
            verikitapno.Clear()
            For Each k As DataRow In table.Rows
                ComboBox2.Items.Add(k.Item("Kitaplar"))
                verikitapno.Add(k("Poz_Kitaplik_Sirasi"))
            Next
            baglanti.Close()
        Catch
            MsgBox("Bağlantı Sağlanamadı.!") : baglanti.Close() : Exit Sub
        End Try

    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try
            ' Two modes. With only ComboBox2 shown, the choice becomes the saved default book
            ' after a yes answer. With ComboBox3 also shown, the book's items are loaded into
            ' ComboBox3.
            If ComboBox2.Visible = True And ComboBox3.Visible = False Then

                mesaj = MsgBox(ComboBox2.Text & " ... VARSAYILAN KİTAP OLACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "KİTAP SEÇİMİ")
                If mesaj = vbYes Then

                    My.Settings.tefrisbrans = ComboBox1.Text
                    My.Settings.Save()
                    My.Settings.tefriskitap = ComboBox2.Text
                    My.Settings.Save()
                    kitapsecins = ComboBox2.Text

                    ComboBox1.Visible = False : ComboBox2.Visible = False
                    kitapdegistimi = True

                End If
            ElseIf ComboBox3.Visible = True And ComboBox2.Visible = True Then
                ComboBox3.Items.Clear()
                ComboBox3.Text = ""
                Dim xvrno As String = ""
                kitapsecins = ComboBox2.Text
                Dim xverino As Integer = ComboBox2.SelectedIndex
                If veriadiana = "VeriBankasiKitaplari" Then
                    ' An odd book order number uses the table with the 2 suffix. For example, 3
                    ' gives Veribankasiinsaat2 and 4 gives Veribankasiinsaat, and text that Val
                    ' reads as 0 counts as even. The furnishing branch has a single table.
                    If Val(verikitapno(xverino)) Mod 2 <> 0 Then
                        xvrno = "Veribankasiinsaat2"
                    Else
                        xvrno = "Veribankasiinsaat"
                    End If
                ElseIf veriadiana = "VeriBankasiKitaplaritesisat" Then
                    If Val(verikitapno(xverino)) Mod 2 <> 0 Then
                        xvrno = "Veribankasitesisat2"
                    Else
                        xvrno = "Veribankasitesisat"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplarielektrik" Then
                    If Val(verikitapno(xverino)) Mod 2 <> 0 Then
                        xvrno = "Veribankasielektrik2"
                    Else
                        xvrno = "Veribankasielektrik"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplaritefris" Then
                    xvrno = "Veribankasitefris"
                End If
                If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                ' Rows with an empty poz number or name are left out, and only the chosen book's
                ' rows are read through @sira.
                adaptor.SelectCommand = New SQLite.SQLiteCommand("SELECT * FROM " & xvrno & " WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", verikitapno(xverino).ToString)
                table.Clear()
                adaptor.Fill(table)
                For Each k As DataRow In table.Rows
                    ComboBox3.Items.Add(k("Poz_No") & " - " & k("Poz_Adi"))
                Next
                kitapdegistimi = True
                baglanti.Close()
            End If
        Catch
            MsgBox("Bağlantı Sağlanamadı.!") : baglanti.Close() : Exit Sub
        End Try

    End Sub
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        Try
            ' The same two modes as ComboBox2: a default profile book saved to settings, or the
            ' book's profiles loaded into ComboBox5.
            If ComboBox4.Visible = True And ComboBox5.Visible = False Then

                mesaj = MsgBox(ComboBox4.Text & " ... VARSAYILAN KİTAP OLACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "KİTAP SEÇİMİ")
                If mesaj = vbYes Then

                    My.Settings.prfkitap = ComboBox4.Text
                    My.Settings.Save()
                    ComboBox4.Visible = False
                    prfkitapdegistimi = True
                End If
            ElseIf ComboBox4.Visible = True And ComboBox5.Visible = True Then
                Dim profil_adaptor As New SQLite.SQLiteDataAdapter
                Dim profil_table As New DataTable
                ComboBox5.Items.Clear()
                ComboBox5.Text = ""
                ' FindString gives the first item whose text starts with the current text, and
                ' that index picks the veriprfno entry sent as @sira.
                Dim k As Integer = ComboBox4.FindString(ComboBox4.Text)
                If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()
                profil_adaptor.SelectCommand = New SQLite.SQLiteCommand("SELECT * FROM Veribankasiprofil WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", prfbaglanti)
                profil_adaptor.SelectCommand.Parameters.AddWithValue("@sira", veriprfno(k).ToString)
                profil_table.Clear()
                profil_adaptor.Fill(profil_table)
                For Each m As DataRow In profil_table.Rows
                    ' Each entry reads as poz number, " - ", name, " _ ", then the profile weight.
                    ComboBox5.Items.Add(m("Poz_No") & " - " & m("Poz_Adi") & " _ " & m("Profil_Agirligi"))
                Next
                prfbaglanti.Close()
            End If
        Catch
            MsgBox("Bağlantı Sağlanamadı.!") : prfbaglanti.Close() : Exit Sub
        End Try

    End Sub
End Class
