' Handles the menu and context-menu commands of the Artan_imalat form: saving, preview, printing,
' find, cut/copy/paste/delete in AxMSFlexGrid1, listing job folders, and setting one flag in a job
' file. The active view is not stored in a variable. Each handler instead checks which of the
' buttons Anahtartes_artis, Birimfiyat_artis, Artanimalat_tablo, Artanimalatfiyatteklif,
' Fiyat_tutanagi and Piyasafiyat_tutanagi is disabled, and branches on that. Cut and copy record
' in mergeikidefa whether a whole "m" row (1), an "ma" row (2) or plain cells (0) were taken;
' paste acts only when the target row matches, then clears it. Job files sit under
' galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi\.
Imports AxMSFlexGridLib
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.IO
Imports System.Management
Imports System.Runtime.InteropServices
Partial Public Class Artan_imalat
    Inherits Form


    ''' <summary>
    ''' Nothing is saved unless Baglantinasil returns 3 or more. The file is opened for Output, so
    ''' each save replaces the whole previous content of arastirmatutanagi.met.
    ''' </summary>
    Sub Kaydet_piyasatutanak()

        If Baglantinasil() < 3 Then Exit Sub
        ' With On Error Resume Next, a failure to open or write the file is passed over silently,
        ' and the path reset at the end still runs.
        On Error Resume Next
        Dim mygrid As AxMSFlexGrid
        Dim grid As Object

        mygrid = AxMSFlexGrid1
        FileOpen(90, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "arastirmatutanagi.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)

        ' The selection starts at row 1, column 1 and runs to the last row and column, so row 0
        ' and column 0 are left out of the saved text.
        mygrid.Col = 1
        mygrid.Row = 1
        mygrid.ColSel = mygrid.Cols - 1
        mygrid.RowSel = mygrid.Rows - 1
        ' Clip returns the selected block as one string, which Write stores as a single quoted
        ' value.
        grid = mygrid.Clip
        Write(90, grid)
        FileClose(90)
        mygrid = Nothing
        ' After every save the base path is set back to galrotiadosya1, whatever it was before the
        ' call.
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Sets which edit items the context menu offers in the active view; the first matching branch
    ''' wins. In the table and offer views only copy is allowed. If no view button is disabled, the
    ''' items keep whatever state they had before.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        If Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Then
            Menukes.Enabled = True
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = True
            Menusil.Enabled = True
        ElseIf Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Then
            Menukes.Enabled = False
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = False
            Menusil.Enabled = False
        ElseIf Fiyat_tutanagi.Enabled = False Then
            Menukes.Enabled = True
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = True
            Menusil.Enabled = True
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            Menukes.Enabled = True
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = True
            Menusil.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Every drop-down item is re-enabled first and only then are some disabled for the active
    ''' view. Without that first pass, items disabled for an earlier view would stay off. When no
    ''' view is active, the final branch disables whole top-level menus instead.
    ''' </summary>
    Private Sub MenuStrip1_Click(sender As Object, e As System.EventArgs) Handles MenuStrip1.Click
        Dim item As ToolStripMenuItem
        On Error Resume Next
        For Each item In MenuStrip1.Items
            For i = 0 To item.DropDownItems.Count - 1
                item.DropDownItems(i).Enabled = True
            Next i
        Next
        If Anahtartes_artis.Enabled = False Then
            BulMenu.Enabled = False
        ElseIf Birimfiyat_artis.Enabled = False Then
            BulMenu.Enabled = False
            YGPozindirTOMenu.Enabled = False
        ElseIf Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Then
            KesMenu.Enabled = False
            YapistirMenu.Enabled = False
            SilMenu.Enabled = False
            YGPozindirTOMenu.Enabled = False
            ' YGPozindirTOMenu was disabled for both views just above and is turned back on only
            ' in the Artanimalat_tablo view, so it stays off in the offer view.
            If Artanimalat_tablo.Enabled = False Then
                YGPozindirTOMenu.Enabled = True
            End If
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            YGPozindirTOMenu.Enabled = False
            WordBelgesineDonMenu.Enabled = False
        ElseIf Fiyat_tutanagi.Enabled = False Then
            YGPozindirTOMenu.Enabled = False
            WordBelgesineDonMenu.Enabled = False
        Else : DuzenMenu.Enabled = False
            AraclarMenu.Enabled = False
            GorunumMenu.Enabled = False
            KaydetMenu.Enabled = False
            OnizlemeMenu.Enabled = False
            YazdirMenu.Enabled = False
            BulMenu.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Each check stands alone rather than being an ElseIf chain, so every view whose button is
    ''' disabled gets its own save on one click.
    ''' </summary>
    Private Sub KaydetMenu_Click(sender As Object, e As System.EventArgs) Handles KaydetMenu.Click
        If Anahtartes_artis.Enabled = False Then Kaydet_anahtar()
        If Birimfiyat_artis.Enabled = False Then Kaydet_birimfiyat()
        If Fiyat_tutanagi.Enabled = False Then Kaydet_fiyattutanak()
        If Piyasafiyat_tutanagi.Enabled = False Then Kaydet_piyasatutanak()
    End Sub
    ''' <summary>
    ''' Resets the import panels and fills Combo with the names of the job folders under Galrotia
    ''' Dosyalar. Any exception, including an unreachable share, is caught and reported with one
    ''' message box.
    ''' </summary>
    Private Sub VerileriaktarartanMenu_Click(sender As Object, e As System.EventArgs) Handles VerileriaktarMenu.Click
        Dim Filetext As String
        Try
            Panel2.Visible = False
            Panel4.Visible = False
            Label4.Visible = False
            Panel3.Top = 150
            TreeView1.Top = 383
            Panel3.Visible = True
            TreeView1.Visible = True
            Combo.Items.Clear()

            TreeView1.Nodes.Clear()
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            ' A user workstation connects to the shared location first, so that galrotiadosyayolu
            ' points at the job folders.
            If bilgisayar_sec = "KULLANICI" Then Agbag()

            ' Dir with FileAttribute.Directory also returns plain files, so each entry is tested
            ' with Directory.Exists, and the "." and ".." entries are skipped.
            Filetext = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\\", FileAttribute.Directory)
            Do Until Filetext = ""
                If Len(Filetext) >= 1 AndAlso Filetext <> "." AndAlso Filetext <> ".." AndAlso Directory.Exists(galrotiadosyayolu & "\Galrotia Dosyalar\" & Filetext) Then
                    Combo.Items.Add(Trim(Filetext))
                End If
                ' Dir() with no argument continues the same listing and returns "" when it is
                ' exhausted, which ends the loop.
                Filetext = Dir()
            Loop
            ' Only the root node is added here; the tree holds nothing else after this handler.
            TreeView1.Nodes.Add("İş Dosyaları")

        Catch
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try

    End Sub
    ''' <summary>
    ''' Finds the last row holding any text before opening the preview. The search scans rows from
    ''' the bottom up to FixedRows and columns from 1 upward, and jumps to Bulundu with yz1 at the
    ''' first non-blank row. Example: Rows = 30, FixedRows = 1 and text ending in row 12 gives yz1 =
    ''' 12. If every cell is blank, the loops end with yz1 = FixedRows - 1. The two key and
    ''' unit-price views skip the search and use yz1 = 24.
    ''' </summary>
    Private Sub OnizlemeMenu_Click(sender As Object, e As System.EventArgs) Handles OnizlemeMenu.Click
        On Error Resume Next
        If Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Then
            yz1 = 24
        Else
            For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
                For isyb1 As Byte = 1 To AxMSFlexGrid1.Cols - 1
                    If Trim(AxMSFlexGrid1.get_TextMatrix(yz1, isyb1)) <> "" Then GoTo Bulundu
                Next isyb1
            Next yz1
        End If
Bulundu:
        ' dikeymi and celpic are set to True here for every view, and only the
        ' Piyasafiyat_tutanagi branch below turns them back to False before its call.
        dikeymi = True
        celpic = True
        On_izleme_grid.Show()
        On_izleme_grid.BringToFront()

        If Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 5, 0, 0)
        ElseIf Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 9, 0, 0)
        ElseIf Fiyat_tutanagi.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 8, 1, 2)
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            dikeymi = False
            celpic = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 7, 2, 0)
        End If

    End Sub
    ''' <summary>
    ''' Uses the same bottom-up search for the last non-blank row as the preview handler, then
    ''' prints through Flexyazdir.FlexGridPrint with the same view-specific arguments.
    ''' </summary>
    Private Sub YazdirMenu_Click(sender As Object, e As System.EventArgs) Handles YazdirMenu.Click
        On Error Resume Next
        If Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Then
            yz1 = 24
        Else
            For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
                For isyb1 As Byte = 1 To AxMSFlexGrid1.Cols - 1
                    If Trim(AxMSFlexGrid1.get_TextMatrix(yz1, isyb1)) <> "" Then GoTo Bulundu
                Next isyb1
            Next yz1
        End If
Bulundu:
        ' On an empty grid with one fixed row, the search leaves yz1 = 0, so nothing is printed.
        If yz1 < 1 Then Exit Sub
        dikeymi = True
        celpic = True
        If Anahtartes_artis.Enabled = False Or Birimfiyat_artis.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 5, 0, 0)
        ElseIf Artanimalat_tablo.Enabled = False Or Artanimalatfiyatteklif.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)
        ElseIf Fiyat_tutanagi.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 1, 2)
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            dikeymi = False
            celpic = False
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 7, 2, 0)
        End If

    End Sub
    Private Sub Bulbutton_Click(sender As Object, e As System.EventArgs) Handles Bulbutton.Click
        Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, {2, 3})
    End Sub
    ''' <summary>
    ''' a12 and a13 are cleared both when the find panel closes and when Ayricheck changes, so
    ''' neither carries over into a later search.
    ''' </summary>
    Private Sub Cikbutton_Click(sender As Object, e As System.EventArgs) Handles Cikbutton.Click
        Panel5.Visible = False
        a12 = 0 : a13 = 0
    End Sub
    Private Sub Ayricheck_CheckedChanged(sender As Object, e As System.EventArgs) Handles Ayricheck.CheckedChanged
        a12 = 0 : a13 = 0
    End Sub
    Private Sub CalismaKitaplariMenu_Click(sender As Object, e As System.EventArgs) Handles CalismaKitaplariMenu.Click
        Call Calisma_Kitap_Click(sender, e)
    End Sub
    Private Sub AnaSayfaMenu_Click(sender As Object, e As System.EventArgs) Handles AnaSayfaMenu.Click
        Call Ana_Sayfa_Click(sender, e)
    End Sub
    ''' <summary>
    ''' For marker rows, cut widens the selection to the whole row and sets mergeikidefa to match: 1
    ''' for "m" rows and 2 for "ma" rows. On an "ma" row, columns below 3 cannot be cut, and the cut
    ''' range starts at column 3. In the Fiyat_tutanagi view, Fiyattuthesap runs after a plain-cell
    ''' cut.
    ''' </summary>
    Private Sub KesMenu_Click(sender As Object, e As System.EventArgs) Handles KesMenu.Click
        Dim MyGrid As AxMSFlexGrid
        MyGrid = AxMSFlexGrid1
        On Error Resume Next
        ' The flag is cleared before each cut, so only the latest cut decides what a later paste
        ' accepts.
        mergeikidefa = 0
        If Fiyat_tutanagi.Enabled = False Then
            If MyGrid.get_TextMatrix(MyGrid.Row, 0) = "m" Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 1 : MyGrid.ColSel = MyGrid.Cols - 1
                mergeikidefa = 1
                Yazı_kes(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
            Else
                MyGrid.RowSel = MyGrid.Row
                Yazı_kes(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
                Fiyattuthesap()

            End If
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            ' Leaves at once when the cursor is in columns 0 to 2 of an "ma" row, so those cells
            ' are never cut.
            If MyGrid.Col < 3 And MyGrid.get_TextMatrix(MyGrid.Row, 0) = "ma" Then Exit Sub
            If MyGrid.get_TextMatrix(MyGrid.Row, 0) = "ma" Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 3 : MyGrid.ColSel = MyGrid.Cols - 1
                mergeikidefa = 2
                Yazı_kes(AxMSFlexGrid1, 3, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
            ElseIf MyGrid.get_TextMatrix(MyGrid.Row, 0) = "m" Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 1 : MyGrid.ColSel = MyGrid.Cols - 1
                mergeikidefa = 1
                Yazı_kes(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
            Else
                MyGrid.RowSel = MyGrid.Row
                Yazı_kes(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)

            End If
        Else
            Yazı_kes(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)

        End If
        MyGrid = Nothing
    End Sub
    ''' <summary>
    ''' Sets the selection and mergeikidefa by the same row-marker rules as cut, but does not change
    ''' the grid. Unlike cut, copying from an "ma" row does not check whether the cursor is in a
    ''' column below 3.
    ''' </summary>
    Private Sub KopyalaMenu_Click(sender As Object, e As System.EventArgs) Handles KopyalaMenu.Click
        Dim MyGrid As AxMSFlexGrid
        MyGrid = AxMSFlexGrid1
        On Error Resume Next
        mergeikidefa = 0
        If Fiyat_tutanagi.Enabled = False Then
            If MyGrid.get_TextMatrix(MyGrid.Row, 0) = "m" Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 1 : MyGrid.ColSel = MyGrid.Cols - 1
                mergeikidefa = 1
                Yazı_kopyala(AxMSFlexGrid1)
            Else
                MyGrid.RowSel = MyGrid.Row
                Yazı_kopyala(AxMSFlexGrid1)
            End If
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            If MyGrid.get_TextMatrix(MyGrid.Row, 0) = "ma" Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 3 : MyGrid.ColSel = MyGrid.Cols - 1
                mergeikidefa = 2
                Yazı_kopyala(AxMSFlexGrid1)
            ElseIf MyGrid.get_TextMatrix(MyGrid.Row, 0) = "m" Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 1 : MyGrid.ColSel = MyGrid.Cols - 1
                mergeikidefa = 1
                Yazı_kopyala(AxMSFlexGrid1)
            Else
                MyGrid.RowSel = MyGrid.Row
                Yazı_kopyala(AxMSFlexGrid1)

            End If
        Else : Yazı_kopyala(AxMSFlexGrid1)
        End If
        MyGrid = Nothing
    End Sub
    ''' <summary>
    ''' Pastes only when the target row matches what was taken. A whole "m" row (flag 1) goes onto
    ''' an "m" row, a whole "ma" row (flag 2) onto an "ma" row from column 3, and plain cells (flag
    ''' 0) onto unmarked rows. Any other pairing does nothing. Example: cells copied from a plain
    ''' row, then a paste onto an "m" row, leaves the grid unchanged.
    ''' </summary>
    Private Sub YapistirMenu_Click(sender As Object, e As System.EventArgs) Handles YapistirMenu.Click
        Dim MyGrid As AxMSFlexGrid
        MyGrid = AxMSFlexGrid1
        On Error Resume Next
        If Fiyat_tutanagi.Enabled = False Then
            If MyGrid.get_TextMatrix(MyGrid.Row, 0) = "m" And mergeikidefa = 1 Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 1 : MyGrid.ColSel = MyGrid.Cols - 1
                Yazı_yapis(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
            ElseIf MyGrid.get_TextMatrix(MyGrid.Row, 0) <> "m" And mergeikidefa = 0 Then
                Yazı_yapis(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
                ' A paste of plain cells changes values, so Fiyattuthesap runs right after it.
                Fiyattuthesap()

            End If
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            If MyGrid.Col < 3 And MyGrid.get_TextMatrix(MyGrid.Row, 0) = "ma" Then Exit Sub
            If MyGrid.get_TextMatrix(MyGrid.Row, 0) = "ma" And mergeikidefa = 2 Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 3 : MyGrid.ColSel = MyGrid.Cols - 1
                Yazı_yapis(AxMSFlexGrid1, 3, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
            ElseIf MyGrid.get_TextMatrix(MyGrid.Row, 0) = "m" And mergeikidefa = 1 Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 1 : MyGrid.ColSel = MyGrid.Cols - 1
                Yazı_yapis(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
            ElseIf MyGrid.get_TextMatrix(MyGrid.Row, 0) <> "m" And MyGrid.get_TextMatrix(MyGrid.Row, 0) <> "ma" And mergeikidefa = 0 Then
                Yazı_yapis(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
                Fiyattuthesap()
            End If
        Else
            Yazı_yapis(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)

        End If
        ' Clearing the flag means a whole-row clipboard can be pasted once onto a matching row. A
        ' second paste is then treated as a plain-cell paste.
        mergeikidefa = 0
        MyGrid = Nothing
    End Sub
    ''' <summary>
    ''' Deletes by the same row-marker rules as cut, but does not read or change mergeikidefa.
    ''' Fiyattuthesap runs after plain-cell deletes in both price views.
    ''' </summary>
    Private Sub SilMenu_Click(sender As Object, e As System.EventArgs) Handles SilMenu.Click
        Dim MyGrid As AxMSFlexGrid
        MyGrid = AxMSFlexGrid1
        On Error Resume Next
        If Fiyat_tutanagi.Enabled = False Then
            If MyGrid.get_TextMatrix(MyGrid.Row, 0) = "m" Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 1 : MyGrid.ColSel = MyGrid.Cols - 1
                Yazı_sil(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
            Else
                MyGrid.RowSel = MyGrid.Row
                Yazı_sil(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
                Fiyattuthesap()
            End If
        ElseIf Piyasafiyat_tutanagi.Enabled = False Then
            ' Cells in columns 0 to 2 of an "ma" row are protected from delete, as they are from
            ' cut and paste.
            If MyGrid.Col < 3 And MyGrid.get_TextMatrix(MyGrid.Row, 0) = "ma" Then Exit Sub
            If MyGrid.get_TextMatrix(MyGrid.Row, 0) = "ma" Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 3 : MyGrid.ColSel = MyGrid.Cols - 1
                Yazı_sil(AxMSFlexGrid1, 3, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
            ElseIf MyGrid.get_TextMatrix(MyGrid.Row, 0) = "m" Then
                MyGrid.RowSel = MyGrid.Row
                MyGrid.Col = 1 : MyGrid.ColSel = MyGrid.Cols - 1
                Yazı_sil(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
            Else
                MyGrid.RowSel = MyGrid.Row
                Yazı_sil(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
                Fiyattuthesap()
            End If
        Else : Yazı_sil(AxMSFlexGrid1, 1, MyGrid.Cols - 1, MyGrid.FixedRows, MyGrid.Rows - 1)
        End If
        MyGrid = Nothing
    End Sub
    ''' <summary>
    ''' Rewrites icsonins.met with record 26 set by the menu check state: "olsun" when checked,
    ''' "olmasın" when not. The other records are copied as they are. The file is read as 200-byte
    ''' random-access records 1 to 50 and written into icsonins1.met, which then replaces the
    ''' original. Hesapgotur or mukahesapgotur runs first, depending on the view.
    ''' </summary>
    Private Sub YeniGirenPozlarindirimeTabiOlsunMenu_Click(sender As Object, e As System.EventArgs) Handles YGPozindirTOMenu.Click
        Dim myexcp As Exception

        If YGPozindirTOMenu.Checked = True Then
            Try
                If bilgisayar_sec = "KULLANICI" Then Agbag()
                If Anahtartes_artis.Enabled = False Then Hesapgotur()
                If Artanimalat_tablo.Enabled = False Then mukahesapgotur()
                ' Both files use record length 200, so record numbers map to the same byte offsets
                ' in each.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                kayitno = 1
                Do
                    ' Karsilasma is reset on every pass, so records past the end of the source are
                    ' written as " ". Example: a 20-record source yields records 21 to 50 as " ",
                    ' except record 26, which gets the flag.
                    Karsilasma = " "
                    If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                    If kayitno = 26 Then
                        FilePut(24, "olsun", kayitno)
                    Else
                        FilePut(24, Karsilasma, kayitno)
                    End If
                    kayitno = kayitno + 1
                Loop While kayitno < 51
                FileClose(23)
                FileClose(24)
                ' Both files are closed just above, which Kill and Rename need before the
                ' rewritten copy takes the original name.
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Catch myexcp
                ' Closing both file numbers here frees them after a failure partway through, so
                ' the next attempt can open 23 and 24 again.
                FileClose(23, 24)
                MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
            End Try
        ElseIf YGPozindirTOMenu.Checked = False Then
            ' Same rewrite as the checked branch, writing "olmasın" into record 26 instead.
            Try

                If bilgisayar_sec = "KULLANICI" Then Agbag()
                If Anahtartes_artis.Enabled = False Then Hesapgotur()
                If Artanimalat_tablo.Enabled = False Then mukahesapgotur()
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                kayitno = 1
                Do
                    Karsilasma = " "
                    If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                    If kayitno = 26 Then
                        FilePut(24, "olmasın", kayitno)
                    Else
                        FilePut(24, Karsilasma, kayitno)
                    End If
                    kayitno = kayitno + 1
                Loop While kayitno < 51
                FileClose(23)
                FileClose(24)
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Catch
                FileClose(23, 24)
                MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
            End Try
        End If
    End Sub
End Class
