' These are the menu, toolbar and combo-box handlers of the Insaat_metraj form. Two menu handlers
' rebuild AxMSFlexGrid1 into an estimated-cost page. Each one saves, checks guard flags, resizes
' the form, and pastes purins.met into AxMSFlexGrid2. The rows are then copied out of
' AxMSFlexGrid4 into the main grid, saved percentages are pasted from a second file, and the grid
' goes to a calculation routine. Back and forward toolbar buttons find the active page by which
' page menu item is disabled, then move and recalculate. The combo boxes either hide the floating
' editors on Escape or store a choice in a shared variable and replay AxMSFlexGrid1_LeaveCell.
Imports MSFlexGridLib
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the nine-column page, with an amount, two percentage-entry columns (5 and 7), a
    ''' construction-works amount and the resulting cost. The saved percentages come from
    ''' ihalbransins.met.
    ''' </summary>
    Private Sub IslereOranlaMenu_Click(sender As System.Object, e As System.EventArgs) Handles IslereOranlaMenu.Click
        ' If geridonus is True after Sonkaydet, the flag is only cleared and nothing is built, so
        ' the flag is consumed and the next click proceeds normally.
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
        Else
            ' Unapplied metraj entries block the page, and the METRAJ İCMALİ menu is coloured aqua
            ' to show where the user must go first.
            If kesifguncel = True Then
                MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
                Metrajicmali.BackColor = Color.Aqua
                Exit Sub
            End If
            ' This check runs before the grid, layout and title are reset, so exiting here leaves
            ' the shown page as it is.
            If Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
                MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", MsgBoxStyle.Information, "Bilgi")
                Exit Sub
            End If

            ' Dugme_Kullan runs on every build. In KULLANICI mode, Agbag must leave bagyokdevam
            ' True or the handler stops before anything on screen changes.
            Call Dugme_Kullan()
            If bilgisayar_sec = "KULLANICI" Then
                Call Agbag()
                If bagyokdevam = False Then
                    Exit Sub
                End If
            End If
            ' From here on any failing step is skipped and execution continues, so a missing or
            ' malformed file yields a partly filled page instead of an error.
            On Error Resume Next
            ' The side controls sit just right of the grid: the grid starts at 2 and is 1070 wide,
            ' ending at 1072, and the panels start at 1074.
            Width = 1306
            Panel1.Left = 1074
            Panel2.Left = 1074
            Panel3.Left = 1074
            Panel4.Left = 970
            Panel5.Left = 1074
            TreeView1.Left = 537
            Label1.Left = 1083
            Calismakitap.Left = 1137
            Anasayfa.Left = 1137
            TextBox1.Text = TextBox1.Text & " /Tahmini Yaklaşık Maliyeti"
            With AxMSFlexGrid1
                .Clear()
                .Cols = 9
                ' 525 rows is the working capacity while copying; the grid is cut down to the last
                ' row with an amount further below.
                .Rows = 525
                .Height = Me.Height - 145
                .Left = 2
                .Top = 98
                .Width = 1070
                .FixedCols = 1
                .FixedRows = 1
                .set_TextMatrix(0, 1, "SN")
                .set_TextMatrix(0, 2, "POZ NO")
                .set_TextMatrix(0, 3, "                İMALATIN ADI")
                .set_TextMatrix(0, 4, "TUTARI")
                .set_TextMatrix(0, 5, "YÜZDESİNİ GİRİN")
                .set_TextMatrix(0, 6, "İNŞAAT İŞLERİ TUTARI")
                .set_TextMatrix(0, 7, "İNŞAAT İŞLERİ YÜZDESİNİ GİRİN")
                .set_TextMatrix(0, 8, "Yaklaşık Maliyet")
                Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
                .RowHeightMin = 500
                .set_RowHeight(0, 500)
                ' Column widths are in twips, so width 10 effectively hides fixed column 0.
                ' Alignment 4 centres cells and 1 left-aligns the item names.
                .set_ColWidth(0, 10)
                .set_ColWidth(1, 500)
                .set_ColAlignment(1, 4)
                .set_ColWidth(2, 1500)
                .set_ColAlignment(2, 4)
                .set_ColWidth(3, 4670)
                .set_ColAlignment(3, 1)
                .set_ColWidth(4, 1600)
                .set_ColAlignment(4, 4)
                .set_ColWidth(5, 1900)
                .set_ColAlignment(5, 4)
                .set_ColWidth(6, 1800)
                .set_ColAlignment(6, 4)
                .set_ColWidth(7, 1900)
                .set_ColAlignment(7, 4)
                .set_ColWidth(8, 1800)
                .set_ColAlignment(8, 4)
                Dim acsray As String = ""
                kze = 0
                Call Text1_yazibuyuk(TextBox1, False)
                acsray = ""
                ' Both helper grids are cleared and resized before use so that rows left from an
                ' earlier page cannot leak into the copy.
                AxMSFlexGrid2.Clear()
                AxMSFlexGrid2.Rows = 525
                AxMSFlexGrid2.Cols = 9
                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                AxMSFlexGrid4.Cols = 9
                ' Dir returns an empty string when the file does not exist, in which case
                ' AxMSFlexGrid2 stays empty and the page gets only headers.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purins.met") <> "" Then
                    Err.Clear()
                    FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purins.met", OpenMode.Input, OpenAccess.Read)
                    ' Each Input call overwrites acsray, so what reaches Clip is the last field
                    ' read; an error ends the loop early and keeps the value read so far.
                    Do Until EOF(4)
                        Input(4, acsray)
                        If Err.Number <> 0 Then Exit Do
                    Loop
                    ' Selecting row 1 to the last row and column 0 to the last column makes the
                    ' Clip assignment paste the tab- and CR-delimited text into the body only,
                    ' leaving header row 0 intact.
                    AxMSFlexGrid2.Col = 0
                    AxMSFlexGrid2.Row = 1
                    AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                    AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                    ' This text passes through Sayi_Yazi before pasting, while the percentage file
                    ' below is pasted as read.
                    AxMSFlexGrid2.Clip = Sayi_Yazi(acsray)
                    FileClose(4)
                End If
                ' The loop below reads AxMSFlexGrid4, so this call is where that grid receives its
                ' rows, with AxMSFlexGrid2 as the other argument.
                Call Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
                ' yuzdesat ends as the last row whose column 7 is non-blank, or 1 if none is. For
                ' example, if rows 1–40 carry amounts, it becomes 40 and the grid is later cut to
                ' 41 rows, header included.
                yuzdesat = 1
                For i As Integer = 1 To AxMSFlexGrid4.Rows - 1
                    ' Columns 1–3 (SN, poz number, name) are copied as they are, while TUTARI
                    ' takes its value from source column 7, not column 4.
                    .set_TextMatrix(i, 1, AxMSFlexGrid4.get_TextMatrix(i, 1))
                    .set_TextMatrix(i, 2, AxMSFlexGrid4.get_TextMatrix(i, 2))
                    .set_TextMatrix(i, 3, AxMSFlexGrid4.get_TextMatrix(i, 3))
                    .set_TextMatrix(i, 4, AxMSFlexGrid4.get_TextMatrix(i, 7))
                    If Trim(AxMSFlexGrid4.get_TextMatrix(i, 7)) <> "" Then
                        yuzdesat = i
                    End If
                Next
                Call Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                ' This is the trim that drops the empty tail of the 525 working rows.
                AxMSFlexGrid1.Rows = yuzdesat + 1
                ' AxMSFlexGrid4 is reused to hold the saved percentages, so it is cleared again to
                ' keep the cost rows from being read as percentages.
                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                AxMSFlexGrid4.Cols = 9
                acsray = ""
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalbransins.met") <> "" Then
                    Err.Clear()
                    FileOpen(124, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalbransins.met", OpenMode.Input, OpenAccess.Read)
                    Do Until EOF(124)
                        Input(124, acsray)
                        If Err.Number <> 0 Then Exit Do
                    Loop
                    ' This paste starts at column 1, not column 0 as the first file does, so the
                    ' file's first field lands in column 1.
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                    AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                    AxMSFlexGrid4.Clip = acsray
                    FileClose(124)
                End If
                ' The two numbers passed are 5 and 7, which are exactly this page's two
                ' percentage-entry columns.
                Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 7)
                .Visible = True
                .TopRow = 1
            End With
            ' The calculation runs only after the grid is filled, trimmed and given its
            ' percentages, because it works on AxMSFlexGrid1's current content.
            Call Hesapihalbrans(AxMSFlexGrid1)
            ' The disabled menu item prevents a second rebuild. Back/forward, paging, poz adding
            ' and Word export are switched off because this page layout has no use for them.
            IslereOranlaMenu.Enabled = False
            Toolsayfageri.Enabled = False
            Toolsayfaileri.Enabled = False
            Toolpozekle.Enabled = False
            Toolgerial.Enabled = False
            Toolilerigit.Enabled = False
            WordBelgesineDonMenu.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Runs the same flow as IslereOranlaMenu_Click, but on a seven-column layout with one
    ''' percentage column (5) and one cost column (6), a narrower form, and ihalisgrubins.met as the
    ''' percentage source.
    ''' </summary>
    Private Sub GrubuOraniylaBulMenu_Click(sender As System.Object, e As System.EventArgs) Handles GrubuOraniylaBulMenu.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
        Else
            If kesifguncel = True Then
                MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
                Metrajicmali.BackColor = Color.Aqua
                Exit Sub
            End If
            If Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
                MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", MsgBoxStyle.Information, "Bilgi")
                Exit Sub
            End If
            Call Dugme_Kullan()
            If bilgisayar_sec = "KULLANICI" Then
                Call Agbag()
                If bagyokdevam = False Then
                    Exit Sub
                End If
            End If
            On Error Resume Next
            ' The grid is 765 wide here, and the side panels move left to 828 to follow the
            ' narrower form.
            Width = 1060
            Panel1.Left = 828
            Panel2.Left = 828
            Panel3.Left = 828
            Panel4.Left = 724
            Panel5.Left = 828
            TreeView1.Left = 291
            Label1.Left = 837
            Calismakitap.Left = 891
            Anasayfa.Left = 891
            TextBox1.Text = TextBox1.Text & " /Tahmini Yaklaşık Maliyeti"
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
                ' With MergeCol set on columns 5 and 6, adjacent cells holding equal values in
                ' those columns can be drawn as one merged cell.
                .MergeCells = MergeCellsSettings.flexMergeRestrictColumns
                .set_TextMatrix(0, 1, "SN")
                .set_TextMatrix(0, 2, "POZ NO")
                .set_TextMatrix(0, 3, "                İMALATIN ADI")
                .set_TextMatrix(0, 4, "TUTARI")
                .set_TextMatrix(0, 5, "YÜZDESİNİ GİRİN")
                .set_TextMatrix(0, 6, "Yaklaşık Maliyet")
                .set_MergeCol(5, True)
                .set_MergeCol(6, True)
                Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
                .RowHeightMin = 500
                .set_RowHeight(0, 500)
                .set_ColWidth(0, 10)
                .set_ColWidth(1, 450)
                .set_ColAlignment(1, 4)
                .set_ColWidth(2, 1450)
                .set_ColAlignment(2, 4)
                .set_ColWidth(3, 4200)
                .set_ColAlignment(3, 1)
                .set_ColWidth(4, 1600)
                .set_ColAlignment(4, 4)
                .set_ColWidth(5, 1700)
                .set_ColAlignment(5, 4)
                .set_ColWidth(6, 1700)
                .set_ColAlignment(6, 4)
                Dim acsray As String = ""
                kze = 0
                Call Text1_yazibuyuk(TextBox1, False)
                acsray = ""
                AxMSFlexGrid2.Clear()
                AxMSFlexGrid2.Rows = 525
                AxMSFlexGrid2.Cols = 9
                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                AxMSFlexGrid4.Cols = 9
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purins.met") <> "" Then
                    Err.Clear()
                    FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purins.met", OpenMode.Input, OpenAccess.Read)
                    Do Until EOF(4)
                        Input(4, acsray)
                        If Err.Number <> 0 Then Exit Do
                    Loop
                    AxMSFlexGrid2.Col = 0
                    AxMSFlexGrid2.Row = 1
                    AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                    AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                    AxMSFlexGrid2.Clip = Sayi_Yazi(acsray)
                    FileClose(4)
                End If
                Call Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
                yuzdesat = 1
                For i As Integer = 1 To AxMSFlexGrid4.Rows - 1
                    .set_TextMatrix(i, 1, AxMSFlexGrid4.get_TextMatrix(i, 1))
                    .set_TextMatrix(i, 2, AxMSFlexGrid4.get_TextMatrix(i, 2))
                    .set_TextMatrix(i, 3, AxMSFlexGrid4.get_TextMatrix(i, 3))
                    .set_TextMatrix(i, 4, AxMSFlexGrid4.get_TextMatrix(i, 7))
                    If Trim(AxMSFlexGrid4.get_TextMatrix(i, 7)) <> "" Then
                        yuzdesat = i
                    End If
                Next
                Call Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                ' Every row with a poz number gets 0 in both the percentage and cost columns,
                ' while rows without one stay blank. This runs over all 525 rows before the trim.
                For i As Integer = 1 To .Rows - 1
                    If Trim(.get_TextMatrix(i, 2)) <> "" Then
                        .set_TextMatrix(i, 5, 0)
                        .set_TextMatrix(i, 6, 0)
                    End If
                Next

                .Rows = yuzdesat + 1
                AxMSFlexGrid4.Clear()
                AxMSFlexGrid4.Rows = 525
                ' The group file is read into seven columns, matching this page, unlike the nine
                ' used for the cost table.
                AxMSFlexGrid4.Cols = 7
                acsray = ""
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalisgrubins.met") <> "" Then
                    Err.Clear()
                    FileOpen(125, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalisgrubins.met", OpenMode.Input, OpenAccess.Read)
                    Do Until EOF(125)
                        Input(125, acsray)
                        If Err.Number <> 0 Then Exit Do
                    Loop
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                    AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                    AxMSFlexGrid4.Clip = acsray
                    FileClose(125)
                End If
                ' The second number is 0 here, since this layout has only one percentage column.
                Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 0)
                .Visible = True
                .TopRow = 1
            End With
            ' The group calculation is a different routine from the one the nine-column page uses,
            ' so each page keeps its own math.
            Call Hesapihalisgrub(AxMSFlexGrid1)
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
    ''' Several toolbar buttons simply forward to the matching menu handler with the same sender and
    ''' arguments, so both paths behave identically.
    ''' </summary>
    Private Sub Toolkaydet_Click(sender As System.Object, e As System.EventArgs) Handles Toolkaydet.Click
        Call KaydetMenu_Click(sender, e)
    End Sub
    Private Sub Toolbul_Click(sender As System.Object, e As System.EventArgs) Handles Toolbul.Click
        Call BulMenu_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The first disabled page menu item in this chain decides the active page. If none is
    ''' disabled, the click does nothing.
    ''' </summary>
    Private Sub Toolgerial_Click(sender As System.Object, e As System.EventArgs) Handles Toolgerial.Click
        ' Metraj pages are renumbered after the move. The reinforcement page then recalculates
        ' with columns (5, 9, 10, 10) and its own total, and other metraj pages use (4, 8, 9, 10).
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Or Demirmetraj.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Call Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            If Demirmetraj.Enabled = False Then
                Call Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
                Call Metraj_topladem(AxMSFlexGrid1)
            Else
                Call Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)
            End If

        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Call Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            ' Each page passes its own column pair to Sonbuyukkes: {2, 3} for Mahal1, {3, 4} for
            ' Mahal2 and {2, 2} for Tarifler.
            Call Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})
        ElseIf Mahal2.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Call Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
        ElseIf Tarifler.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Call Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
        ElseIf NakliyeHes.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            Call Nakliyehesap()
        End If
    End Sub
    ''' <summary>
    ''' Mirrors Toolgerial_Click with Men_ileri in place of Men_gerialmak. Both chains must list
    ''' pages in the same order and with the same column arguments.
    ''' </summary>
    Private Sub Toolilerigit_Click(sender As System.Object, e As System.EventArgs) Handles Toolilerigit.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Or Demirmetraj.Enabled = False Then
            Call Men_ileri(AxMSFlexGrid1)
            Call Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            If Demirmetraj.Enabled = False Then
                Call Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
                Call Metraj_topladem(AxMSFlexGrid1)
            Else
                Call Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)
            End If
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Call Men_ileri(AxMSFlexGrid1)
            Call Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Call Men_ileri(AxMSFlexGrid1)
            Call Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})
        ElseIf Mahal2.Enabled = False Then
            Call Men_ileri(AxMSFlexGrid1)
            Call Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
        ElseIf Tarifler.Enabled = False Then
            Call Men_ileri(AxMSFlexGrid1)
            Call Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
        ElseIf NakliyeHes.Enabled = False Then
            Call Men_ileri(AxMSFlexGrid1)
            Call Nakliyehesap()
        End If
    End Sub
    Private Sub Toolonizleme_Click(sender As System.Object, e As System.EventArgs) Handles Toolonizleme.Click
        Call OnizlemeMenu_Click(sender, e)
    End Sub
    Private Sub Toolyazdir_Click(sender As System.Object, e As System.EventArgs) Handles Toolyazdir.Click
        Call YazdirMenu_Click(sender, e)
    End Sub
    Private Sub Toolpozekle_Click(sender As System.Object, e As System.EventArgs) Handles Toolpozekle.Click
        Call PozEkleMenu_Click(sender, e)
    End Sub
    Private Sub Toolyardim_Click(sender As System.Object, e As System.EventArgs) Handles Toolyardim.Click
        Call IcindekilerMenu_Click(sender, e)
    End Sub
    Private Sub Toolsayfageri_Click(sender As System.Object, e As System.EventArgs) Handles Toolsayfageri.Click
        On Error Resume Next
        With AxMSFlexGrid1
            ' Paging back snaps LeftCol to the stops 42 and 4. For example, 85 goes to 42, and 42
            ' or 10 goes to 4, while 4 or less stays where it is. Any error while setting it is
            ' ignored.
            If .LeftCol > 42 Then
                .LeftCol = 42
            ElseIf .LeftCol > 4 Then
                .LeftCol = 4
            End If
        End With
    End Sub
    Private Sub Toolsayfaileri_Click(sender As System.Object, e As System.EventArgs) Handles Toolsayfaileri.Click
        On Error Resume Next
        With AxMSFlexGrid1
            ' Paging forward snaps to 42, then 80. For example, 10 goes to 42 and 42 goes to 80,
            ' while 80 or more stays.
            If .LeftCol < 42 Then
                .LeftCol = 42
            ElseIf .LeftCol < 80 Then
                .LeftCol = 80
            End If
        End With
    End Sub
    Private Sub Insaat_metraj_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        On Error Resume Next
        ' The wheel delta is forwarded to Ortatekerim, so the main grid scrolls even when the form
        ' itself receives the wheel event.
        Call Ortatekerim(AxMSFlexGrid1, e.Delta)
    End Sub
    Private Sub ComboBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        ' Escape hides every floating editor and save button at once, not only this combo. The
        ' five KeyDown handlers repeat this exact list and must be kept in sync.
        If e.KeyCode = Keys.Escape Then
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If
    End Sub
    Private Sub ComboBox2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If
    End Sub
    Private Sub ComboBox3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If
    End Sub
    Private Sub ComboBox4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox4.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If
    End Sub
    Private Sub ComboBox5_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox5.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If
    End Sub
    Private Sub ComboBox6_DropDownClosed(sender As Object, e As System.EventArgs) Handles ComboBox6.DropDownClosed
        On Error Resume Next
        ' Only indexes 0 and 1 are mapped, so any other index leaves gotbedelsec at its previous
        ' value.
        If ComboBox6.SelectedIndex = 0 Then
            gotbedelsec = "Götürü Bedel"
        ElseIf ComboBox6.SelectedIndex = 1 Then
            gotbedelsec = "Birim Fiyat Teklif"
        End If
        ' Replaying the grid's LeaveCell handler makes the stored choice be handled as if the user
        ' had just left the edited cell.
        Call AxMSFlexGrid1_LeaveCell(sender, e)
    End Sub
    Private Sub ComboBox7_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox7.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
        End If
    End Sub
    Private Sub ComboBox8_DropDownClosed(sender As Object, e As System.EventArgs) Handles ComboBox8.DropDownClosed
        ' ComboBox8 writes to evethayirsec, the same variable ComboBox9 uses, so it holds
        ' whichever of the two closed last.
        If ComboBox8.SelectedIndex = 0 Then
            evethayirsec = "Ocaktan"
        ElseIf ComboBox8.SelectedIndex = 1 Then
            evethayirsec = "Fabrikadan"
        End If
        Call AxMSFlexGrid1_LeaveCell(sender, e)
    End Sub
    Private Sub ComboBox9_DropDownClosed(sender As Object, e As System.EventArgs) Handles ComboBox9.DropDownClosed
        ' Maps index 0 to Evet and index 1 to Hayır, then commits through LeaveCell exactly as the
        ' other drop-down handlers do.
        If ComboBox9.SelectedIndex = 0 Then
            evethayirsec = "Evet"
        ElseIf ComboBox9.SelectedIndex = 1 Then
            evethayirsec = "Hayır"
        End If
        Call AxMSFlexGrid1_LeaveCell(sender, e)
    End Sub
End Class
