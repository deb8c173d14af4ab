' Toolbar and menu handlers for the electrical quantity form. They build a percentage-based
' estimated-cost view from the job's saved .met files, and they dispatch undo and redo to the
' recalculation that matches the active page. They also page the main grid sideways, hide the book
' pickers on Escape, and fill cascading combo boxes from SQLite book tables. The handlers share
' form state: the grids AxMSFlexGrid1, 2 and 4, the connection baglanti with the shared adaptor
' and table, and the lists and flags veriadiana, verikitapno, kitapsecins and kitapdegistimi.
#Region "Imports"

Imports MSFlexGridLib
Imports System.Data.SQLite

#End Region

Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

#Region "Private Sabitler / Bilgiler"

#End Region

#Region "TooltipKisa"

    ''' <summary>
    ''' Builds the "find by group ratio" view in AxMSFlexGrid1. It lists each work item with its
    ''' amount and adds two columns for a user-entered percentage and the resulting approximate
    ''' cost. It refuses to run while unsaved quantity data waits for the summary page or while a
    ''' comparison view is open.
    ''' </summary>
    Private Sub GrubuOraniylaBulMenu_Click(sender As Object, e As EventArgs) Handles GrubuOraniylaBulMenu.Click
        ' Sonkaydet runs first; if it leaves geridonus True, the flag is reset here and the
        ' handler stops before any layout change.
        Call Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        Else
            ' Pending quantity entries must first reach the summary page, so the user is sent
            ' there and that page's button is highlighted in aqua.
            If kesifguncel = True Then
                MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
                Metrajicmali.BackColor = Color.Aqua
                Exit Sub
            ElseIf Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
                MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", MsgBoxStyle.Information, "Bilgi")
                Exit Sub
            Else
                Call Dugme_Kullan()
            End If
            ' For the "KULLANICI" setting, Agbag must leave bagyokdevam True, otherwise nothing is
            ' built.
            If bilgisayar_sec = "KULLANICI" Then
                Call Agbag()
                If bagyokdevam = False Then
                    Exit Sub
                End If
            End If
            ' From here on, runtime errors in layout, file reading and grid filling are skipped
            ' rather than raised.
            On Error Resume Next
            ' Widens the form and moves the side panels and buttons to the right of the 765-wide
            ' grid placed below.
            Me.Width = 1060
            panel1.Left = 828
            panel2.Left = 828
            Panel3.Left = 828
            Panel4.Left = 723
            Panel5.Left = 828
            label1.Left = 837
            Calismakitap.Left = 893
            Anasayfa.Left = 893
            ' The title suffix is appended on each run; the menu is disabled at the end, so it is
            ' added once per enabled cycle.
            Me.textBox1.Text = Me.textBox1.Text & " /Tahmini Yaklaşık Maliyeti"
            With Me.AxMSFlexGrid1
                .Clear()
                ' Column 0 is a fixed column only 10 wide, so the visible headers occupy columns 1
                ' to 6.
                .Cols = 7
                .Rows = 525
                .Height = Me.Height - 145
                .Left = 2
                .Top = 98
                .Width = 765
                .FixedRows = 1
                .FixedCols = 1
                .MergeCells = MergeCellsSettings.flexMergeRestrictColumns
                .TextMatrix(0, 1) = "SN"
                .TextMatrix(0, 2) = "POZ NO"
                .TextMatrix(0, 3) = "                İMALATIN ADI"
                .TextMatrix(0, 4) = "TUTARI"
                .TextMatrix(0, 5) = "YÜZDESİNİ GİRİN"
                .TextMatrix(0, 6) = "Yaklaşık Maliyet"
                ' With flexMergeRestrictColumns, only the percentage and cost columns may merge
                ' equal adjacent cells.
                .MergeCol(5) = True
                .MergeCol(6) = True
                Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
                .RowHeightMin = 500
                .RowHeight(0) = 500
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
                Dim metniki As String = ""
                kze = 0
                Call Text1_yazibuyuk(Me.textBox1, False)
                metniki = ""
                AxMSFlexGrid2.Clear()
                AxMSFlexGrid2.Rows = 525
                AxMSFlexGrid2.Cols = 9
                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                AxMSFlexGrid4.Cols = 9
                ' The priced item list is read from purelk.met inside the job folder
                ' galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi, if that file exists.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelk.met") <> "" Then
                    ' Err is cleared so the Err.Number test inside the loop reflects only failures
                    ' of Input.
                    Err.Clear()
                    FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelk.met", OpenMode.Input, OpenAccess.Read)
                    ' Each Input call overwrites metniki, so the text pasted below is the last
                    ' field read from the file.
                    Do While Not EOF(40)
                        Input(40, metniki)
                        If Err.Number <> 0 Then Exit Do
                    Loop
                    ' Selecting from row 1, column 0 to the last cell and assigning Clip pastes
                    ' the delimited text into that whole range after Sayi_Yazi converts it.
                    AxMSFlexGrid2.Col = 0
                    AxMSFlexGrid2.Row = 1
                    AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                    AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                    AxMSFlexGrid2.Clip = Sayi_Yazi(metniki)
                    FileClose(40)
                End If
                ' Goturubirimyerles fills AxMSFlexGrid4 from AxMSFlexGrid2; the loop below copies
                ' its columns 1 to 3 and uses column 7 as the amount.
                Call Goturubirimyerles(Me.AxMSFlexGrid4, Me.AxMSFlexGrid2)
                ' yuzdesat ends as the last row whose amount is not blank. For example, if rows 1
                ' to 12 carry amounts and row 13 onward are empty, it becomes 12 and the grid is
                ' later cut to 13 rows.
                Me.yuzdesat = 1
                Dim GrbSonSatir As Integer = AxMSFlexGrid4.Rows - 1
                For tar As Integer = 1 To GrbSonSatir
                    .TextMatrix(tar, 1) = AxMSFlexGrid4.TextMatrix(tar, 1)
                    .TextMatrix(tar, 2) = AxMSFlexGrid4.TextMatrix(tar, 2)
                    .TextMatrix(tar, 3) = AxMSFlexGrid4.TextMatrix(tar, 3)
                    .TextMatrix(tar, 4) = AxMSFlexGrid4.TextMatrix(tar, 7)
                    If Trim(AxMSFlexGrid4.TextMatrix(tar, 7)) <> "" Then
                        Me.yuzdesat = tar
                    End If
                Next
                Call Man_sirakoyilk(Me, AxMSFlexGrid1, Me.TextBox2)
                Dim ileri As Integer = .Rows - 1
                ' Every row with a position number starts with 0 in both the percentage and the
                ' cost column.
                For tar As Integer = 1 To ileri
                    If Trim(.TextMatrix(tar, 2)) <> "" Then
                        .TextMatrix(tar, 5) = 0
                        .TextMatrix(tar, 6) = 0
                    End If
                Next
                ' Drops the rows past the last priced item; the header row accounts for the +1.
                .Rows = Me.yuzdesat + 1
                ' AxMSFlexGrid4 is reused, now with 7 columns, to hold previously saved
                ' percentages.
                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                AxMSFlexGrid4.Cols = 7
                metniki = ""
                ' ihalisgrubelk.met is read the same way, but it is pasted from column 1 and
                ' without Sayi_Yazi conversion.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalisgrubelk.met") <> "" Then
                    FileOpen(128, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalisgrubelk.met", OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(128)
                        Input(128, metniki)
                    Loop
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                    AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                    AxMSFlexGrid4.Clip = metniki
                    FileClose(128)
                End If
                ' Man_mahihal merges the saved values in AxMSFlexGrid4 into AxMSFlexGrid1 with the
                ' arguments 5 and 0.
                Call Man_mahihal(Me.AxMSFlexGrid1, Me.AxMSFlexGrid4, 5, 0)
                .Visible = True
                .TopRow = 1
            End With
            ' The cost calculation runs only after the grid is fully filled and trimmed.
            Call Hesapihalisgrub(Me.AxMSFlexGrid1)
            ' Paging, undo, redo, position insertion, Word export and this menu itself are
            ' disabled while the view is shown, so it cannot be rebuilt on top of itself.
            GrubuOraniylaBulMenu.Enabled = False
            Toolsayfageri.Enabled = False
            Toolsayfaileri.Enabled = False
            Toolpozekle.Enabled = False
            Toolgerial.Enabled = False
            Toolilerigit.Enabled = False
            WordBelgesineDonMenu.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Toolbar buttons forward to the matching menu handlers with the same sender and arguments, so
    ''' both paths share one implementation.
    ''' </summary>
    Private Sub Toolkaydet_Click(sender As Object, e As EventArgs) Handles Toolkaydet.Click
        Call KaydetMenu_Click(sender, e)
    End Sub

    Private Sub Toolbul_Click(sender As Object, e As EventArgs) Handles Toolbul.Click
        Call BulMenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The page whose button is disabled is treated as the active page. After undoing, each page
    ''' recalculates in its own way: quantity pages recompute columns 4, 8, 9 and 10 and the totals,
    ''' summary pages call Keshesap, and the location and description pages call Sonbuyukkes with
    ''' their column pairs. If no listed button is disabled, nothing is undone.
    ''' </summary>
    Private Sub Toolgerial_Click(sender As Object, e As EventArgs) Handles Toolgerial.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Call Men_gerialmak(Me.AxMSFlexGrid1)
            Call Saydirmetkes(Me, Me.AxMSFlexGrid1, Me.TextBox2)
            Call Metraj_hesap(Me.AxMSFlexGrid1, Me.TextBox5, 4, 8, 9, 10)
            Call Metraj_topla(Me.AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Call Men_gerialmak(Me.AxMSFlexGrid1)
            Call Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Call Men_gerialmak(Me.AxMSFlexGrid1)
            Call Sonbuyukkes(Me, Me.AxMSFlexGrid1, Me.TextBox2, {2, 3})
        ElseIf Mahal2.Enabled = False Then
            Call Men_gerialmak(Me.AxMSFlexGrid1)
            Call Sonbuyukkes(Me, Me.AxMSFlexGrid1, Me.TextBox2, {3, 4})
        ElseIf Tarifler.Enabled = False Then
            Call Men_gerialmak(Me.AxMSFlexGrid1)
            Call Sonbuyukkes(Me, Me.AxMSFlexGrid1, Me.TextBox2, {2, 2})
        End If
    End Sub

    ''' <summary>
    ''' Redo mirrors the undo handler with the same branch order and recalculations, so the two must
    ''' change together.
    ''' </summary>
    Private Sub Toolilerigit_Click(sender As Object, e As EventArgs) Handles Toolilerigit.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Call Men_ileri(Me.AxMSFlexGrid1)
            Call Saydirmetkes(Me, Me.AxMSFlexGrid1, Me.TextBox2)
            Call Metraj_hesap(Me.AxMSFlexGrid1, Me.TextBox5, 4, 8, 9, 10)
            Call Metraj_topla(Me.AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Call Men_ileri(Me.AxMSFlexGrid1)
            Call Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Call Men_ileri(Me.AxMSFlexGrid1)
            Call Sonbuyukkes(Me, Me.AxMSFlexGrid1, Me.TextBox2, {2, 3})
        ElseIf Mahal2.Enabled = False Then
            Call Men_ileri(Me.AxMSFlexGrid1)
            Call Sonbuyukkes(Me, Me.AxMSFlexGrid1, Me.TextBox2, {3, 4})
        ElseIf Tarifler.Enabled = False Then
            Call Men_ileri(Me.AxMSFlexGrid1)
            Call Sonbuyukkes(Me, Me.AxMSFlexGrid1, Me.TextBox2, {2, 2})
        End If
    End Sub

    Private Sub Toolonizleme_Click(sender As Object, e As EventArgs) Handles Toolonizleme.Click
        Call OnizlemeMenu_Click(sender, e)
    End Sub

    Private Sub Toolyazdir_Click(sender As Object, e As EventArgs) Handles Toolyazdir.Click
        Call YazdirMenu_Click(sender, e)
    End Sub

    Private Sub Toolpozekle_Click(sender As Object, e As EventArgs) Handles Toolpozekle.Click
        Call PozEkleMenu_Click(sender, e)
    End Sub

    Private Sub Toolyardim_Click(sender As Object, e As EventArgs) Handles Toolyardim.Click
        Call IcindekilerMenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Pages left in fixed jumps. For example, LeftCol 90 becomes 42, 42 becomes 4, and a value of
    ''' 4 or less is left unchanged.
    ''' </summary>
    Private Sub Toolsayfageri_Click(sender As Object, e As EventArgs) Handles Toolsayfageri.Click
        On Error Resume Next
        With Me.AxMSFlexGrid1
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
    ''' Pages right in fixed jumps. For example, LeftCol 3 becomes 42, 42 to 79 become 80, and 80 or
    ''' more is left unchanged; errors such as too few columns are skipped.
    ''' </summary>
    Private Sub Toolsayfaileri_Click(sender As Object, e As EventArgs) Handles Toolsayfaileri.Click
        On Error Resume Next
        With Me.AxMSFlexGrid1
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
    ''' A wheel turn anywhere on the form scrolls the main grid by passing the wheel delta to
    ''' Ortatekerim.
    ''' </summary>
    Private Sub Elektrik_metraj_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        On Error Resume Next
        Call Ortatekerim(Me.AxMSFlexGrid1, e.Delta)
    End Sub

    ''' <summary>
    ''' Escape in any of the five pickers hides all five combo boxes and both save buttons together;
    ''' the five KeyDown handlers are identical and must stay so.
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
    ''' Index 0 selects "Götürü Bedel" and index 1 selects "Birim Fiyat Teklif"; any other index
    ''' keeps the previous gotbedelsec. The grid's LeaveCell handler is then called to apply the
    ''' choice.
    ''' </summary>
    Private Sub ComboBox6_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox6.DropDownClosed
        On Error Resume Next
        If ComboBox6.SelectedIndex = 0 Then
            gotbedelsec = "Götürü Bedel"
        ElseIf ComboBox6.SelectedIndex = 1 Then
            gotbedelsec = "Birim Fiyat Teklif"
        End If
        Call AxMSFlexGrid1_LeaveCell(sender, e)
    End Sub

    ''' <summary>
    ''' Maps the chosen branch to its book-list table; unmatched text keeps the previous veriadiana.
    ''' Fills ComboBox2 with book names and verikitapno with their order numbers in the same
    ''' sequence, so a ComboBox2 index also indexes verikitapno.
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
            ' The shared connection is opened only when closed, and it is closed again on both the
            ' success and the failure path.
            If baglanti.State = ConnectionState.Closed Then
                baglanti.Open()
            End If
            adaptor.SelectCommand = New SQLiteCommand("Select * FROM " & veriadiana, baglanti)
            ' The shared table is cleared before filling, or rows from the previous query would
            ' remain.
            table.Clear()
            adaptor.Fill(table)
            ComboBox2.Items.Clear()
            ComboBox2.Text = ""
            verikitapno.Clear()
            For Each datarow As DataRow In table.Rows
                ComboBox2.Items.Add(datarow("Kitaplar"))
                verikitapno.Add(datarow("Poz_Kitaplik_Sirasi"))
            Next
            baglanti.Close()
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        Try
            ' With ComboBox2 visible alone, choosing a book and confirming stores the branch and
            ' book as defaults in My.Settings. When ComboBox3 is also visible, the book's
            ' positions are loaded into ComboBox3 instead.
            If ComboBox2.Visible = True And ComboBox3.Visible = False Then
                mesaj = MsgBox(ComboBox2.Text & " ... VARSAYILAN KİTAP OLACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", vbQuestion + vbYesNo, "KİTAP SEÇİMİ")
                If mesaj = vbYes Then
                    My.Settings.elkbrans = ComboBox1.Text
                    My.Settings.Save()
                    My.Settings.elkkitap = ComboBox2.Text
                    My.Settings.Save()
                    kitapsecins = ComboBox2.Text
                    ComboBox1.Visible = False
                    ComboBox2.Visible = False
                    kitapdegistimi = True
                End If
            ElseIf ComboBox3.Visible = True And ComboBox2.Visible = True Then
                ComboBox3.Items.Clear()
                ComboBox3.Text = ""
                Dim kitapad As String = ""
                Dim sayi As Integer
                kitapsecins = ComboBox2.Text
                ' The selected index finds the book's order number in the list built by
                ' ComboBox1's handler.
                sayi = ComboBox2.SelectedIndex
                If veriadiana = "VeriBankasiKitaplari" Then
                    ' The parity of the book order number chooses the table. For example, order 3
                    ' uses Veribankasielektrik2 and order 4 uses Veribankasielektrik; furnishing
                    ' books always use a single table.
                    If Val(verikitapno(sayi)) Mod 2 <> 0 Then
                        kitapad = "Veribankasiinsaat2"
                    Else
                        kitapad = "Veribankasiinsaat"
                    End If
                ElseIf veriadiana = "VeriBankasiKitaplaritesisat" Then
                    If Val(verikitapno(sayi)) Mod 2 <> 0 Then
                        kitapad = "Veribankasitesisat2"
                    Else
                        kitapad = "Veribankasitesisat"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplarielektrik" Then
                    If Val(verikitapno(sayi)) Mod 2 <> 0 Then
                        kitapad = "Veribankasielektrik2"
                    Else
                        kitapad = "Veribankasielektrik"
                    End If
                ElseIf veriadiana = "VeribankasiKitaplaritefris" Then
                    kitapad = "Veribankasitefris"
                End If
                If baglanti.State = ConnectionState.Closed Then
                    baglanti.Open()
                End If
                ' Only rows whose Poz_No and Poz_Adi are both non-empty are listed, filtered to
                ' the chosen book through the @sira parameter. Each item reads "PozNo - PozAdi".
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM " & kitapad & " WHERE Poz_No <> '' AND Poz_Adi <> ''" & " AND Poz_Kitaplik_Sirasi=@sira", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", verikitapno(sayi).ToString)
                table.Clear()
                adaptor.Fill(table)
                For Each datarow As DataRow In table.Rows
                    ComboBox3.Items.Add(datarow("Poz_No") & " - " & datarow("Poz_Adi"))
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
    ''' Works like the ComboBox2 handler but for profile books on prfbaglanti. ComboBox4 alone sets
    ''' the default prfkitap, and with ComboBox5 visible it lists the profiles with their weights.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox4.SelectedIndexChanged
        Try
            If ComboBox4.Visible = True And ComboBox5.Visible = False Then
                mesaj = MsgBox(ComboBox4.Text & " ... VARSAYILAN KİTAP OLACAKTIR, DEVAM ETMAK İSTİYORMUSUNUZ?", vbQuestion + vbYesNo, "KİTAP SEÇİMİ")
                If mesaj = vbYes Then
                    My.Settings.prfkitap = ComboBox4.Text
                    My.Settings.Save()
                    ComboBox4.Visible = False
                    prfkitapdegistimi = True
                End If
            ElseIf ComboBox4.Visible = True And ComboBox5.Visible = True Then
                ' The local adaptor and table hide the shared fields, so this query leaves the
                ' electrical book results untouched.
                Dim adaptor As SQLiteDataAdapter = New SQLiteDataAdapter()
                Dim table As DataTable = New DataTable()
                ComboBox5.Items.Clear()
                ComboBox5.Text = ""
                Dim sayi As Integer
                ' FindString returns the first item that begins with the text, and that index is
                ' used to read veriprfno, which must follow ComboBox4's item order.
                sayi = ComboBox4.FindString(ComboBox4.Text)
                If prfbaglanti.State = ConnectionState.Closed Then
                    prfbaglanti.Open()
                End If
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiprofil WHERE Poz_No <> '' AND Poz_Adi <> ''" & " AND Poz_Kitaplik_Sirasi=@sira", prfbaglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@sira", veriprfno(sayi).ToString)
                table.Clear()
                adaptor.Fill(table)
                For Each datarow As DataRow In table.Rows
                    ' Each profile item reads "PozNo - PozAdi _ Profil_Agirligi".
                    ComboBox5.Items.Add(datarow("Poz_No") & " - " & datarow("Poz_Adi") & " _ " & datarow("Profil_Agirligi"))
                Next
                prfbaglanti.Close()
            End If
        Catch
            ' Any failure, including a database error or an out-of-range veriprfno index, shows
            ' the same connection message and closes prfbaglanti.
            MsgBox("Bağlantı Sağlanamadı.!")
            prfbaglanti.Close()
        End Try
    End Sub

#End Region

End Class
