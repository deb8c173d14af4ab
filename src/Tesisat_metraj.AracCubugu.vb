' Handles the toolbar, menu, combo box and mouse events of the Tesisat_metraj form. The
' group-percentage handler clears AxMSFlexGrid1 and rebuilds it as a seven-column percentage grid.
' It uses AxMSFlexGrid2 and AxMSFlexGrid4 as scratch buffers, fills them from purtes.met and
' ihalisgrubtes.met in the job folder, and then disables the navigation tools. The back and
' forward handlers choose a recalculation routine by checking which view button is disabled. The
' book combo handlers share the baglanti connection, the adaptor and the table fields with the
' rest of the class, and they fill dependent combo boxes from SQLite tables.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel

Partial Public Class Tesisat_metraj
    Inherits Windows.Forms.Form

    ''' <summary>
    ''' Nothing in the grid is touched until Sonkaydet has run and these flags are checked. A set
    ''' geridonus is consumed here and ends the click with no other effect. A set kesifguncel only
    ''' shows a warning and highlights Metrajicmali. An open comparison view only shows an
    ''' information message.
    ''' </summary>
    Private Sub GrubuOraniylaBulMenuI_Click(sender As Object, e As EventArgs) Handles GrubuOraniylaBulMenuI.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
        Else
            If kesifguncel = True Then
                MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
                Metrajicmali.BackColor = Color.Aqua
            ElseIf Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
                MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", MsgBoxStyle.Information, "Bilgi")
            Else
                Dugme_Kullan()

                ' Only for the "KULLANICI" mode, Agbag must leave bagyokdevam True, or the handler
                ' returns before any layout is changed.
                If bilgisayar_sec = "KULLANICI" Then
                    Agbag()
                    If bagyokdevam = False Then Exit Sub
                End If
                ' From here on, any failing statement is skipped and execution continues. This
                ' covers the file reads below, so a missing or unreadable value leaves the grid
                ' partly filled instead of raising an error.
                On Error Resume Next
                ' These fixed pixel positions widen the form and move the side panels to the right
                ' of the grid. The grid itself is placed at Left 2 with a width of 765.
                Me.Width = 1060
                panel1.Left = 828
                panel2.Left = 828
                Panel3.Left = 828
                Panel4.Left = 723
                Panel5.Left = 828

                TreeView1.Left = 291
                label1.Left = 848
                Calismakitap.Left = 888
                Anasayfa.Left = 888

                With textBox1
                    ' The suffix is appended to whatever text is already there. The menu item is
                    ' disabled at the end of this handler, so it cannot be appended twice without
                    ' the item being re-enabled elsewhere.
                    .Text &= " /Tahmini Yaklaşık Maliyeti"
                End With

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
                    ' With flexMergeRestrictColumns and MergeCol set only for columns 5 and 6,
                    ' adjacent equal cells merge only in the percentage and cost columns.
                    .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictColumns
                    .TextMatrix(0, 1) = "SN"
                    .TextMatrix(0, 2) = "POZ NO"
                    .TextMatrix(0, 3) = "                İMALATIN ADI"
                    .TextMatrix(0, 4) = "TUTARI"
                    .TextMatrix(0, 5) = "YÜZDESİNİ GİRİN"
                    .TextMatrix(0, 6) = "Yaklaşık Maliyet"
                    .MergeCol(5) = True
                    .MergeCol(6) = True
                    Fixed_yazibuyuk(AxMSFlexGrid1, 0)
                    .RowHeightMin = 500
                    .RowHeight(0) = 500
                    ' Column 0 is the fixed column but is only 10 twips wide, so in practice the
                    ' visible grid starts at the SN column.
                    .ColWidth(0) = 10
                    .ColWidth(1) = 450
                    .ColAlignment(1) = 4
                    .ColWidth(2) = 1450
                    .ColAlignment(2) = 4
                    .ColWidth(3) = 4200
                    .ColAlignment(3) = 1
                    .ColWidth(4) = 1600
                    .ColAlignment(4) = 4
                    .ColWidth(5) = 1700
                    .ColAlignment(5) = 4
                    .ColWidth(6) = 1700
                    .ColAlignment(6) = 4
                    Dim veri1 As String = ""

                    kze = 0
                    Text1_yazibuyuk(textBox1, False)
                    veri1 = ""
                    ' AxMSFlexGrid2 and AxMSFlexGrid4 act as off-screen buffers here. Both are
                    ' cleared and sized to 525 rows so that the pasted file text has room.
                    AxMSFlexGrid2.Clear()
                    AxMSFlexGrid2.Rows = 525
                    AxMSFlexGrid2.Cols = 9

                    AxMSFlexGrid4.Clear()
                    AxMSFlexGrid4.Rows = 525
                    AxMSFlexGrid4.Cols = 9

                    ' Dir returns an empty string when the file is missing, so the read is skipped
                    ' and AxMSFlexGrid2 stays empty.
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtes.met", FileAttribute.Normal) <> "" Then
                        Err.Clear()
                        FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtes.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                        ' Each Input overwrites veri1, so the text pasted below is the last value
                        ' read. The Err check ends the loop on a read error, because On Error
                        ' Resume Next would otherwise keep it running.
                        While Not EOF(12)
                            Input(12, veri1)
                            If Err.Number <> 0 Then Exit While
                        End While
                        ' Clip pastes tab-separated columns and carriage-return-separated rows
                        ' into the selected range. Selecting from row 1, column 0 to the last cell
                        ' keeps the header row 0 unchanged.
                        AxMSFlexGrid2.Col = 0
                        AxMSFlexGrid2.Row = 1
                        AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                        AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                        AxMSFlexGrid2.Clip = Sayi_Yazi(veri1)
                        FileClose(12)
                    End If

                    Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2) ' Götürü Hesaplamalı Hale Aktarıyor veriyi

                    ' yuzdesat ends as the last row whose column 7 amount is not blank, and it
                    ' never drops below 1. For example, if amounts exist only in rows 3 and 17,
                    ' yuzdesat becomes 17 and the grid is cut to 18 rows at the resize below.
                    yuzdesat = 1
                    For i1 = 1 To AxMSFlexGrid4.Rows - 1
                        ' Columns 1 to 3 are copied unchanged, while column 7 of the buffer
                        ' becomes column 4 (TUTARI) in the visible grid.
                        .TextMatrix(i1, 1) = AxMSFlexGrid4.TextMatrix(i1, 1)
                        .TextMatrix(i1, 2) = AxMSFlexGrid4.TextMatrix(i1, 2)
                        .TextMatrix(i1, 3) = AxMSFlexGrid4.TextMatrix(i1, 3)
                        .TextMatrix(i1, 4) = AxMSFlexGrid4.TextMatrix(i1, 7)
                        If Trim(AxMSFlexGrid4.TextMatrix(i1, 7)) <> "" Then
                            yuzdesat = i1
                        End If
                    Next


                    Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                    ' Only rows with a POZ NO in column 2 get zeros in the percentage and cost
                    ' columns. Rows with a blank column 2 keep those cells empty.
                    For d = 1 To .Rows - 1
                        If Trim(.TextMatrix(d, 2)) <> "" Then
                            .TextMatrix(d, 5) = 0
                            .TextMatrix(d, 6) = 0
                        End If
                    Next
                    ' Setting Rows drops every row after the last row with an amount, so the
                    ' trailing empty rows of the 525 disappear.
                    .Rows = yuzdesat + 1
                    ' The same buffer is reused for the second file, now with 7 columns. Clearing
                    ' it first keeps values from the first file out of the new paste.
                    AxMSFlexGrid4.Clear()
                    AxMSFlexGrid4.Rows = 525
                    AxMSFlexGrid4.Cols = 7
                    veri1 = ""
                    ' This read has no Err check inside the loop. On Error Resume Next is still in
                    ' effect, so a failure here is skipped silently.
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalisgrubtes.met", FileAttribute.Normal) <> "" Then
                        FileOpen(131, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalisgrubtes.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                        While Not EOF(131)
                            Input(131, veri1)
                        End While
                        ' This paste starts at column 1 rather than 0, and the text is used as
                        ' read, without Sayi_Yazi.
                        AxMSFlexGrid4.Col = 1
                        AxMSFlexGrid4.Row = 1
                        AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                        AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                        AxMSFlexGrid4.Clip = veri1
                        FileClose(131)
                    End If
                    ' Man_mahihal runs only after the zero fill above. Hesapihalisgrub then runs
                    ' once the grid is visible and scrolled to row 1.
                    Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 0)
                    .Visible = True
                    .TopRow = 1
                    Hesapihalisgrub(AxMSFlexGrid1)

                    ' These tools are switched off while the percentage grid is shown. This stops
                    ' paging, adding items, undo/redo and the Word export from acting on this
                    ' layout, and it stops the view from being rebuilt.
                    GrubuOraniylaBulMenuI.Enabled = False
                    Toolsayfageri.Enabled = False
                    Toolsayfaileri.Enabled = False
                    Toolpozekle.Enabled = False
                    Toolgerial.Enabled = False
                    Toolilerigit.Enabled = False
                    WordBelgesineDonMenu.Enabled = False
                End With
            End If
        End If

    End Sub
    ''' <summary>
    ''' The toolbar buttons here forward to the matching menu handlers with the same sender and
    ''' event arguments, so the two entry points share one implementation.
    ''' </summary>
    Private Sub Toolkaydet_Click(sender As Object, e As EventArgs) Handles Toolkaydet.Click
        KaydetMenu_Click(sender, e)
    End Sub
    Private Sub Toolbul_Click(sender As Object, e As EventArgs) Handles Toolbul.Click
        BulMenu_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The branches are checked in a fixed order: the metraj views first, then the summary views
    ''' (which return early), then Mahal1, Mahal2 and Tarifler. If none of these buttons is
    ''' disabled, the click does nothing.
    ''' </summary>
    Private Sub Toolgerial_Click(sender As Object, e As EventArgs) Handles Toolgerial.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            ' After the undo, the rows are renumbered, the quantities are recalculated from the
            ' fixed column set 4, 8, 9 and 10, and then the totals are refreshed. This order lets
            ' the totals use the recalculated values.
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        Else
            If Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Men_gerialmak(AxMSFlexGrid1)
                Keshesap(AxMSFlexGrid1, False)
                Exit Sub
            End If
            If Mahal1.Enabled = False Then
                Men_gerialmak(AxMSFlexGrid1)
                ' Each view passes its own column pair to Sonbuyukkes: {2,3} for Mahal1, {3,4} for
                ' Mahal2 and {2,2} for Tarifler.
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})
            Else
                If Mahal2.Enabled = False Then
                    Men_gerialmak(AxMSFlexGrid1)
                    Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})
                Else
                    'Tarifler
                    If Tarifler.Enabled = False Then
                        Men_gerialmak(AxMSFlexGrid1)
                        Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' This handler mirrors Toolgerial_Click, using Men_ileri instead of Men_gerialmak. The view
    ''' checks and the column pairs must be kept the same in both handlers.
    ''' </summary>
    Private Sub Toolilerigit_Click(sender As Object, e As EventArgs) Handles Toolilerigit.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        Else
            If Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Men_ileri(AxMSFlexGrid1)
                Keshesap(AxMSFlexGrid1, False)
                Exit Sub
            End If
            If Mahal1.Enabled = False Then
                Men_ileri(AxMSFlexGrid1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})
            Else
                If Mahal2.Enabled = False Then
                    Men_ileri(AxMSFlexGrid1)
                    Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})
                Else
                    'Tarifler
                    If Tarifler.Enabled = False Then
                        Men_ileri(AxMSFlexGrid1)
                        Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub Toolonizleme_Click(sender As Object, e As EventArgs) Handles Toolonizleme.Click
        OnizlemeMenu_Click(sender, e)
    End Sub
    Private Sub Toolyazdir_Click(sender As Object, e As EventArgs) Handles Toolyazdir.Click
        YazdirMenu_Click(sender, e)
    End Sub
    Private Sub Toolpozekle_Click(sender As Object, e As EventArgs) Handles Toolpozekle.Click
        PozEkleMenu_Click(sender, e)
    End Sub
    Private Sub Toolyardim_Click(sender As Object, e As EventArgs) Handles Toolyardim.Click
        IcindekilerMenu_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The page-back button jumps LeftCol between fixed stops. Any position above 42 goes to 42,
    ''' positions 5 to 42 go to 4, and 4 or less is left alone. For example, a LeftCol of 60 goes to
    ''' 42 on the first click and to 4 on the next. Errors, such as a grid with fewer columns, are
    ''' ignored.
    ''' </summary>
    Private Sub Toolsayfageri_Click(sender As Object, e As EventArgs) Handles Toolsayfageri.Click
        On Error Resume Next
        With AxMSFlexGrid1
            If .LeftCol > 42 Then
                .LeftCol = 42
            Else
                If .LeftCol > 4 Then
                    .LeftCol = 4
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The page-forward button uses the same stops in the other direction. Below 42 it goes to 42,
    ''' 42 to 79 goes to 80, and 80 or more is unchanged. For example, a LeftCol of 4 goes to 42 and
    ''' then to 80.
    ''' </summary>
    Private Sub Toolsayfaileri_Click(sender As Object, e As EventArgs) Handles Toolsayfaileri.Click
        On Error Resume Next
        With AxMSFlexGrid1
            If .LeftCol < 42 Then
                .LeftCol = 42
            Else
                If .LeftCol < 80 Then
                    .LeftCol = 80
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Wheel movement over the form is passed as the raw Delta to Ortatekerim, which is given
    ''' AxMSFlexGrid1.
    ''' </summary>
    Private Sub Tesisat_metraj_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub
    ''' <summary>
    ''' Escape in any of the five combo boxes hides all five boxes and both save buttons. The five
    ''' KeyDown handlers are identical and must change together.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
        End If
    End Sub
    Private Sub ComboBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
        End If
    End Sub
    Private Sub ComboBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox3.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
        End If
    End Sub
    Private Sub ComboBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox4.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
        End If
    End Sub
    Private Sub ComboBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox5.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Index 0 and index 1 set gotbedelsec. Any other index, including -1 when nothing is selected,
    ''' keeps the previous value. The grid's LeaveCell handler then runs with this sender and event.
    ''' </summary>
    Private Sub ComboBox6_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox6.DropDownClosed
        On Error Resume Next
        If ComboBox6.SelectedIndex = 0 Then
            gotbedelsec = "Götürü Bedel"
        Else
            If ComboBox6.SelectedIndex = 1 Then
                gotbedelsec = "Birim Fiyat Teklif"
            End If
        End If
        AxMSFlexGrid1_LeaveCell(sender, e)
    End Sub
    ''' <summary>
    ''' The branch text picks the table name stored in veriadiana. Text that matches none of the
    ''' four keeps the previous table. The rows fill ComboBox2 and verikitapno in the same order, so
    ''' an item's index in ComboBox2 is also its index in verikitapno.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            If ComboBox1.Text = "İNŞAAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplari"
            ElseIf ComboBox1.Text = "TESİSAT İŞLERİ" Then
                veriadiana = "VeriBankasiKitaplaritesisat"
            ElseIf ComboBox1.Text = "ELEKTRİK İŞLERİ" Then
                veriadiana = "VeribankasiKitaplarielektrik"
            ElseIf ComboBox1.Text = "TEFRİŞ-PEYZAJ İŞLERİ" Then
                veriadiana = "VeribankasiKitaplaritefris"
            End If

            ' The connection is opened only if it is closed. It is closed both at the end and in
            ' Catch, so it does not stay open after a failed query.
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            adaptor.SelectCommand = New SQLiteCommand("Select * FROM " & veriadiana, baglanti)
            table.Clear()
            adaptor.Fill(table)
            ComboBox2.Items.Clear()
            ComboBox2.Text = ""
            verikitapno.Clear()
            For Each dr As DataRow In table.Rows
                ComboBox2.Items.Add(dr("Kitaplar"))
                verikitapno.Add(dr("Poz_Kitaplik_Sirasi"))
            Next

            baglanti.Close()
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The behaviour depends on what is visible. With ComboBox2 shown and ComboBox3 hidden, the
    ''' choice is confirmed, saved to My.Settings as the default branch and book, and the boxes are
    ''' hidden. With both shown, ComboBox3 is filled with the items of the chosen book.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Dim kitapadi1 As String
        Dim kitapnosira As Integer
        Try
            If ComboBox2.Visible = True And ComboBox3.Visible = False Then
                mesaj = MsgBox(ComboBox2.Text & " ... VARSAYILAN KİTAP OLACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "KİTAP SEÇİMİ")
                If mesaj = vbYes Then
                    My.Settings.tesisatbrans = ComboBox1.Text
                    My.Settings.Save()

                    My.Settings.tesisatkitap = ComboBox2.Text
                    My.Settings.Save()
                    kitapsecins = ComboBox2.Text
                    ComboBox1.Visible = False
                    ComboBox2.Visible = False
                    kitapdegistimi = True
                End If
            ElseIf ComboBox3.Visible = True And ComboBox2.Visible = True Then
                ComboBox3.Items.Clear()
                ComboBox3.Text = ""
                kitapadi1 = ""
                kitapsecins = ComboBox2.Text
                ' SelectedIndex is used as an index into verikitapno, which matches the order
                ' filled by the ComboBox1 handler. An index of -1 throws, and the Catch shows the
                ' connection message.
                kitapnosira = ComboBox2.SelectedIndex
                If veriadiana = "VeriBankasiKitaplari" Then
                    ' An odd book order number selects the table ending in 2, and an even one
                    ' selects the base table. For example, order 3 reads Veribankasiinsaat2 and
                    ' order 4 reads Veribankasiinsaat. Val gives 0 for non-numeric text, which
                    ' counts as even.
                    If Val(verikitapno(kitapnosira)) Mod 2 <> 0 Then
                        kitapadi1 = "Veribankasiinsaat2"
                    Else
                        kitapadi1 = "Veribankasiinsaat"
                    End If
                ElseIf veriadiana = "VeriBankasiKitaplaritesisat" Then
                    If Val(verikitapno(kitapnosira)) Mod 2 <> 0 Then
                        kitapadi1 = "Veribankasitesisat2"
                    Else
                        kitapadi1 = "Veribankasitesisat"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplarielektrik" Then
                    If Val(verikitapno(kitapnosira)) Mod 2 <> 0 Then
                        kitapadi1 = "Veribankasielektrik2"
                    Else
                        kitapadi1 = "Veribankasielektrik"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplaritefris" Then
                    ' The tefris branch has only one table, so the order number is not checked.
                    kitapadi1 = "Veribankasitefris"
                End If
                If baglanti.State = ConnectionState.Closed Then
                    baglanti.Open()
                End If
                ' The table name comes only from the fixed names chosen above, while the order
                ' number is bound as a text parameter. If no branch matched, kitapadi1 is empty,
                ' the query fails and the Catch handles it.
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & kitapadi1 & " WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", verikitapno(kitapnosira).ToString)
                table.Clear()
                adaptor.Fill(table)
                For Each dr As DataRow In table.Rows
                    ' Each item is shown as "Poz_No - Poz_Adi".
                    ComboBox3.Items.Add(dr("Poz_No") & " - " & dr("Poz_Adi"))
                Next
                kitapdegistimi = True
                baglanti.Close()
            End If
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub
    ''' <summary>
    ''' This follows the same two-mode pattern as the ComboBox2 handler, but on prfbaglanti. It uses
    ''' a new adapter and table on each call instead of the shared fields.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        Dim table1 As DataTable
        Dim prfsiran As Integer
        Dim prfadaptor As SQLiteDataAdapter
        Try
            If ComboBox4.Visible = True And ComboBox5.Visible = False Then
                mesaj = MsgBox(ComboBox4.Text & " ... VARSAYILAN KİTAP OLACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "KİTAP SEÇİMİ")
                If mesaj = vbYes Then
                    My.Settings.prfkitap = ComboBox4.Text
                    My.Settings.Save()
                    ComboBox4.Visible = False
                    prfkitapdegistimi = True
                End If
            ElseIf ComboBox4.Visible = True And ComboBox5.Visible = True Then
                prfadaptor = New SQLiteDataAdapter
                table1 = New DataTable
                ComboBox5.Items.Clear()
                ComboBox5.Text = ""
                ' FindString returns the index of the first item that starts with the typed text,
                ' or -1 if none does. That index is used into veriprfno, and -1 throws into the
                ' Catch.
                prfsiran = ComboBox4.FindString(ComboBox4.Text)
                If prfbaglanti.State = ConnectionState.Closed Then
                    prfbaglanti.Open()
                End If
                prfadaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiprofil WHERE Poz_No <> '' AND Poz_Adi <> '' AND Poz_Kitaplik_Sirasi=@sira", prfbaglanti)
                prfadaptor.SelectCommand.Parameters.AddWithValue("@sira", veriprfno(prfsiran).ToString)
                table1.Clear()
                prfadaptor.Fill(table1)
                For Each dr As DataRow In table1.Rows
                    ' Each item is shown as "Poz_No - Poz_Adi _ Profil_Agirligi", so the profile
                    ' weight comes after the underscore.
                    ComboBox5.Items.Add(dr("Poz_No") & " - " & dr("Poz_Adi") & " _ " & dr("Profil_Agirligi"))
                Next
                prfbaglanti.Close()
            End If
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            prfbaglanti.Close()
        End Try
    End Sub

End Class
