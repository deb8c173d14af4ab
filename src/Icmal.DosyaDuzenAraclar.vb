' Drives the menu bar of the Icmal form. It switches menu items on and off and routes save,
' preview, print, find, clipboard edits, row copy, select-all, percentage fill and currency reset
' to shared grid helpers. Every handler finds the current view by testing which page control
' (Icmalsayfa, Birfiytekicmal, Siraliiskalem and the rest) is disabled, then passes that view's
' row and column bounds. The handlers share AxMSFlexGrid1 and module-level values such as yz1,
' dikeymi, celpic, a12, a13 and the undo arrays.
Imports System.Data.SQLite
Imports System.Data.SqlClient
Partial Public Class Icmal
    Inherits Form

    ''' <summary>
    ''' Every drop-down item is first switched back on, and then a per-view set is switched off. The
    ''' ElseIf chain stops at the first disabled page control, so its order decides the outcome if
    ''' more than one is disabled. When no listed page is disabled, the Else branch switches off
    ''' whole top-level menus instead.
    ''' </summary>
    Private Sub MenuStrip1_Click(sender As Object, e As EventArgs) Handles MenuStrip1.Click
        ' Any error while toggling items is skipped, and execution goes on with the next
        ' statement.
        On Error Resume Next
        Dim oMenuItem As ToolStripMenuItem
        ' Only the direct drop-down items of each top-level menu are re-enabled; deeper sub-items
        ' are not visited.
        For Each oMenuItem In Me.MenuStrip1.Items
            For i As Integer = 0 To oMenuItem.DropDownItems.Count - 1
                oMenuItem.DropDownItems.Item(i).Enabled = True
            Next
        Next
        If Icmalsayfa.Enabled = False Then
            YuzdeleMenu.Enabled = False
            MTGizleMenu.Enabled = False
            KTGizleMenu.Enabled = False
            BulMenu.Enabled = False
            YaklaMalGuncelBFTekMenu.Enabled = False 'Sadece
        ElseIf Birfiytekicmal.Enabled = False Then
            YuzdeleMenu.Enabled = False
            MTGizleMenu.Enabled = False
            KTGizleMenu.Enabled = False
            BulMenu.Enabled = False
            YaklaMaliGuncelMenu.Enabled = False 'Sadece
        ElseIf Tekfiyicmal.Enabled = False Then
            YuzdeleMenu.Enabled = False
            MTGizleMenu.Enabled = False
            KTGizleMenu.Enabled = False
            BulMenu.Enabled = False
            YaklaMaliGuncelMenu.Enabled = False
            YaklaMalGuncelBFTekMenu.Enabled = False
        ElseIf Pursantajicmal.Enabled = False Then
            YuzdeleMenu.Enabled = False
            MTGizleMenu.Enabled = False
            KTGizleMenu.Enabled = False
            BulMenu.Enabled = False
            ParaBirimiMenu.Enabled = False
            YaklaMaliGuncelMenu.Enabled = False
            YaklaMalGuncelBFTekMenu.Enabled = False
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            ExelYapistirMenu.Enabled = False
            MTGizleMenu.Enabled = False
            KTGizleMenu.Enabled = False
            ParaBirimiMenu.Enabled = False
            YaklaMaliGuncelMenu.Enabled = False
            YaklaMalGuncelBFTekMenu.Enabled = False
        ElseIf Siraliiskalem.Enabled = False Or Siralianaliztab.Enabled = False Or Siralianalizlis.Enabled = False Then
            KesMenu.Enabled = False
            YapistirMenu.Enabled = False
            ExelYapistirMenu.Enabled = False
            SilMenu.Enabled = False
            SatirKopyalaMenu.Enabled = False
            YuzdeleMenu.Enabled = False
            ParaBirimiMenu.Enabled = False
            YaklaMaliGuncelMenu.Enabled = False
            YaklaMalGuncelBFTekMenu.Enabled = False
        ElseIf Bosanalizformat.Enabled = False Then
            KesMenu.Enabled = False
            YapistirMenu.Enabled = False
            ExelYapistirMenu.Enabled = False
            SilMenu.Enabled = False
            SatirKopyalaMenu.Enabled = False
            YuzdeleMenu.Enabled = False
            ParaBirimiMenu.Enabled = False
            YaklaMaliGuncelMenu.Enabled = False
            YaklaMalGuncelBFTekMenu.Enabled = False
            WordBelgesineDonMenu.Enabled = False 'sadece
        Else
            DuzenMenu.Enabled = False
            AraclarMenu.Enabled = False
            GorunumMenu.Enabled = False
            KaydetMenu.Enabled = False
            OnizlemeMenu.Enabled = False
            YazdirMenu.Enabled = False
            BulMenu.Enabled = False 'sadece
        End If
    End Sub

    ''' <summary>
    ''' These are separate If blocks, not ElseIf, so each disabled page control runs its own save
    ''' routine. Siraliiskalem, Siralianalizlis and Bosanalizformat have no save branch here.
    ''' </summary>
    Private Sub KaydetMenu_Click(sender As Object, e As EventArgs) Handles KaydetMenu.Click
        If Icmalsayfa.Enabled = False Then
            Kaydet_icmal()
        End If
        If Birfiytekicmal.Enabled = False Then
            Kaydet_icmalbirim()
        End If
        If Tekfiyicmal.Enabled = False Then
            Kaydet_icmalteklifbirim()
        End If
        If Pursantajicmal.Enabled = False Then
            Kaydet_pursanicmal()
        End If
        If Siralianaliztab.Enabled = False Then
            Kaydet_analiztablo()
        End If
        If Insaatisprog.Enabled = False Then
            Kaydet_insisprog()
        End If
        If Tesisatisprog.Enabled = False Then
            Kaydet_tesisprog()
        End If
        If Elektrikisprog.Enabled = False Then
            Kaydet_elkisprog()
        End If
        If Tefrisisprog.Enabled = False Then
            Kaydet_tefrisprog()
        End If
    End Sub

    Private Sub VerileriaktarMenu_Click(sender As Object, e As EventArgs) Handles VerileriaktarMenu.Click
        Try
            ' Hides the other panels and labels and shows Panel4 and TreeView1 at fixed positions.
            ' The combo, the tree and both check boxes start empty or unchecked on each open.
            Panel1.Visible = False
            Panel2.Visible = False
            Panel3.Visible = False
            Label2.Visible = False
            Label6.Visible = False
            Panel4.Top = 103
            TreeView1.Top = 290
            Panel4.Visible = True
            TreeView1.Visible = True
            Combo.Items.Clear()
            TreeView1.Nodes.Clear()
            CheckBox1.Checked = False
            CheckBox2.Checked = False

            ' Agbag runs only when bilgisayar_sec is "KULLANICI", before the shared folder is
            ' read.
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
            End If

            Dim f As String 'comboya icindeki dosyalari listeler
            ' Dir with vbDirectory returns files as well as folders. The GetAttr test below keeps
            ' only subfolders, and "." and ".." are skipped.
            f = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & "\", vbDirectory)
            While f <> ""
                If Len(f) >= 1 AndAlso f <> "." AndAlso f <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & f) And vbDirectory) = vbDirectory Then Combo.Items.Add(Trim(f))
                f = Dir()
            End While
            ' The tree always gets a single root node, even when no folders were found.
            TreeView1.Nodes.Add("İş Dosyaları")
        Catch ex As Exception
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try

    End Sub

    Private Sub OnizlemeMenu_Click(sender As Object, e As EventArgs) Handles OnizlemeMenu.Click
        On Error Resume Next
        ' Scans upward from the last row and stops at the first row with text in any column from 1
        ' on; column 0 is not checked. If every row is empty, the loop ends with yz1 one below
        ' FixedRows, for example 0 when FixedRows is 1.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For K As Byte = 1 To AxMSFlexGrid1.Cols - 1
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, K)) <> "" Then
                    GoTo SonSatir
                End If
            Next K
        Next yz1
SonSatir:
        ' dikeymi and celpic are shared with the preview form. They are reset here, and later
        ' branches change them per view.
        dikeymi = True
        celpic = False
        On_izleme_grid.Show()
        On_izleme_grid.BringToFront()
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            ' The last row found above is replaced by 24 for the four summary views, so the scan
            ' result is not used in this branch.
            yz1 = 24 'kolonlar sifirlaniyor yoksa grid cok darliyor
            celpic = True
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 5, 0, 0)
        ElseIf Siraliiskalem.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 8, 0, 0)
        ElseIf Siralianaliztab.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 10, 0, 0)
        ElseIf Siralianalizlis.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 8, 0, 0)
        ElseIf Bosanalizformat.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 9, 2, 2)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 101, 1, 0)
        End If
    End Sub

    Private Sub YazdirMenu_Click(sender As Object, e As EventArgs) Handles YazdirMenu.Click
        On Error Resume Next
        ' Uses the same bottom-up scan as the preview handler to put the last non-empty row into
        ' yz1.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For K As Byte = 1 To AxMSFlexGrid1.Cols - 1
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, K)) <> "" Then
                    GoTo SonSatir
                End If
            Next K
        Next yz1
SonSatir:
        ' Printing stops when no row with text was found. For example, with FixedRows = 1 and an
        ' empty grid, yz1 ends at 0.
        If yz1 < 1 Then Exit Sub
        dikeymi = True
        celpic = False
        ' The same view-to-argument table as the preview is used, with AxMSFlexGrid3 passed as an
        ' extra grid.
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            yz1 = 24 'kolonlar sifirlaniyor yoksa grid cok darliyor
            celpic = True
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 5, 0, 0)
        ElseIf Siraliiskalem.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
        ElseIf Siralianaliztab.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 10, 0, 0)
        ElseIf Siralianalizlis.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
        ElseIf Bosanalizformat.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 2, 2)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            dikeymi = False
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 101, 1, 0)
        End If
    End Sub

    Private Sub BulMenu_Click(sender As Object, e As EventArgs) Handles BulMenu.Click
        ' The find panel opens only for the sorted-list and work-program views; in the summary
        ' views the click does nothing.
        If Siraliiskalem.Enabled = False Or Siralianaliztab.Enabled = False Or Siralianalizlis.Enabled = False Or Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            Panel5.Visible = True
            Bultext.Focus()
        End If
    End Sub

    Private Sub Bulbutton_Click(sender As Object, e As EventArgs) Handles Bulbutton.Click
        ' The byte pair {2, 3} and the value 1 are passed unchanged to Kelime_bul together with
        ' the search box and the Ayricheck option.
        Dim bulrenk() As Byte = {2, 3}
        Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, bulrenk)
    End Sub

    Private Sub Cikbutton_Click(sender As Object, e As EventArgs) Handles Cikbutton.Click
        Panel5.Visible = False
        ' a12 and a13 are cleared both when the find panel closes and when Ayricheck changes, so a
        ' later search does not start from their earlier values.
        a12 = 0
        a13 = 0
    End Sub

    Private Sub Ayricheck_CheckedChanged(sender As Object, e As EventArgs) Handles Ayricheck.CheckedChanged
        a12 = 0
        a13 = 0
    End Sub

    Private Sub CalismaKitaplariMenu_Click(sender As Object, e As EventArgs) Handles CalismaKitaplariMenu.Click
        Calismakitap_Click(sender, e)
    End Sub

    Private Sub AnaSayfaMenu_Click(sender As Object, e As EventArgs) Handles AnaSayfaMenu.Click
        Anasayfa_Click(sender, e)
    End Sub

    Private Sub KesMenu_Click(sender As Object, e As EventArgs) Handles KesMenu.Click
        ' Icmalsayfa and Birfiytekicmal use columns 1 to 4 from row 9. Tekfiyicmal and
        ' Pursantajicmal use columns 1 to 4 from row 10. The work programs use column 5 to the
        ' last column from row 6. Each range runs to the last row.
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 4, 9, AxMSFlexGrid1.Rows - 1)
            ' HesapYakMGun runs on the grid after the edit, but only in the first two views.
            HesapYakMGun(AxMSFlexGrid1)
        ElseIf Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 4, 10, AxMSFlexGrid1.Rows - 1)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 5, AxMSFlexGrid1.Cols - 1, 6, AxMSFlexGrid1.Rows - 1)
        End If
    End Sub

    Private Sub KopyalaMenu_Click(sender As Object, e As EventArgs) Handles KopyalaMenu.Click
        ' The empty Then branch makes Copy do nothing while any of the four text pages is
        ' disabled. In every other state it copies from the grid, whatever the view.
        If Yerteslimi.Enabled = False Or Geneltekniksart.Enabled = False Or Ozeltekniksart.Enabled = False Or Yazi_editor.Enabled = False Then
        Else
            Yazı_kopyala(AxMSFlexGrid1)
        End If
    End Sub

    Private Sub YapistirMenu_Click(sender As Object, e As EventArgs) Handles YapistirMenu.Click
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Then
            Yazı_yapis(AxMSFlexGrid1, 1, 4, 9, AxMSFlexGrid1.Rows - 1)
            HesapYakMGun(AxMSFlexGrid1)
        ElseIf Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            Yazı_yapis(AxMSFlexGrid1, 1, 4, 10, AxMSFlexGrid1.Rows - 1)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            Yazı_yapis(AxMSFlexGrid1, 5, AxMSFlexGrid1.Cols - 1, 6, AxMSFlexGrid1.Rows - 1)
        End If
    End Sub

    Private Sub ExelYapistirMenu_Click(sender As Object, e As EventArgs) Handles ExelYapistirMenu.Click
        ' Excel paste has no work-program branch. AxMSFlexGrid2 is passed alongside the main grid.
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Then
            Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 4, 9, AxMSFlexGrid1.Rows - 1)
            HesapYakMGun(AxMSFlexGrid1)
        ElseIf Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 4, 10, AxMSFlexGrid1.Rows - 1)
        End If
    End Sub

    Private Sub SilMenu_Click(sender As Object, e As EventArgs) Handles SilMenu.Click
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Then
            Yazı_sil(AxMSFlexGrid1, 1, 4, 9, AxMSFlexGrid1.Rows - 1)
            HesapYakMGun(AxMSFlexGrid1)
        ElseIf Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            Yazı_sil(AxMSFlexGrid1, 1, 4, 10, AxMSFlexGrid1.Rows - 1)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            Yazı_sil(AxMSFlexGrid1, 5, AxMSFlexGrid1.Cols - 1, 6, AxMSFlexGrid1.Rows - 1)
        End If
    End Sub

    Private Sub SatirKopyalaMenu_Click(sender As Object, e As EventArgs) Handles SatirKopyalaMenu.Click
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Then
            ' artimiki is passed through unchanged to Satirkopyala in every view.
            Satirkopyala(AxMSFlexGrid1, 1, 4, 9, AxMSFlexGrid1.Rows - 1, artimiki)
            HesapYakMGun(AxMSFlexGrid1)
        ElseIf Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 1, 4, 10, AxMSFlexGrid1.Rows - 1, artimiki)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 5, AxMSFlexGrid1.Cols - 1, 6, AxMSFlexGrid1.Rows - 1, artimiki)
        End If
    End Sub

    Private Sub HepsiniSecMenu_Click(sender As Object, e As EventArgs) Handles HepsiniSecMenu.Click
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            ' The summary views select a fixed block of rows 0 to 24 and columns 1 to 4, whatever
            ' the grid size.
            With AxMSFlexGrid1
                .Row = 0
                .Col = 1
                .RowSel = 24
                .ColSel = 4
            End With
        ElseIf Siraliiskalem.Enabled = False Or Siralianaliztab.Enabled = False Or Siralianalizlis.Enabled = False Then
            ' The sorted views stop the selection one column before the last; the work-program and
            ' Bosanalizformat views take every column.
            Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 2)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Or Bosanalizformat.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
        End If
    End Sub

    Private Sub YuzdeleMenu_Click(sender As Object, e As EventArgs) Handles YuzdeleMenu.Click
        Dim OrtaAdim As Double, ToplamİlkAdim As Integer
        Dim IlkAdim As Double

        On Error Resume Next

        With AxMSFlexGrid1
            ' The selection is normalised so that rw1 ≤ rw2 and cl1 ≤ cl2 whether the user dragged
            ' up, down, left or right.
            If .Row <= .RowSel Then
                rw1 = .Row : rw2 = .RowSel
            Else
                rw1 = .RowSel : rw2 = .Row
            End If
            If .Col <= .ColSel Then
                cl1 = .Col : cl2 = .ColSel
            Else
                cl1 = .ColSel : cl2 = .Col
            End If

            ' Before anything is overwritten, an undo entry is pushed. ileri_Sayac is set to -1
            ' and the undo counter moves forward.
            ileri_Sayac = -1
            Geri_Al_Sayac = Geri_Al_Sayac + 1
            ' All six undo arrays grow by one together once the counter reaches their length, so
            ' the same index stays valid in each.
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1) : ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1) : ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1) : ReDim Preserve Al_Row(UBound(Al_Row) + 1) : ReDim Preserve Al_Col(UBound(Al_Col) + 1) : ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If

            Geri_Al_Row(Geri_Al_Sayac) = .Row : Geri_Al_Col(Geri_Al_Sayac) = .Col
            Al_Row(Geri_Al_Sayac) = .RowSel : Al_Col(Geri_Al_Sayac) = .ColSel
            ' The cursor, the selection corners, TopRow and the selection's Clip text are all
            ' stored, so the whole block can be put back.
            Top_R(Geri_Al_Sayac) = .TopRow : Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
            ToplamİlkAdim = cl2 - cl1 + 1
            ' cl2 ≥ cl1 always holds, so the divisor is at least 1. With a single column the step
            ' is 100 and that cell simply gets 100.
            IlkAdim = 100 / ToplamİlkAdim
BASLA:
            ' Each row gets cumulative percentages truncated by Int, and the last column is forced
            ' to 100. For example, columns 2 to 5 give a step of 25 and fill 25, 50, 75, 100;
            ' three columns give a step of 33.33 and fill 33, 66, 100.
            OrtaAdim = IlkAdim : For i = cl1 To cl2
                If i = cl2 Then
                    .TextMatrix(rw1, i) = 100
                    Exit For
                End If
                .TextMatrix(rw1, i) = Int(OrtaAdim) : OrtaAdim = OrtaAdim + IlkAdim
            Next
            ' The GoTo repeats the fill for each following row until rw2. rw1 is left at rw2
            ' afterwards.
            If rw1 < rw2 Then
                rw1 = rw1 + 1
                GoTo BASLA
            End If
        End With
    End Sub

    Private Sub TLMenu_Click(sender As Object, e As EventArgs) Handles TLMenu.Click
        Try
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
            End If
            ' Both files are opened as random-access files with 200-byte records. The new file is
            ' built record by record and then takes the place of the old one.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            kayitno = 1
            Do
                ' Karsilasma is set to a single space before each read, so any record past the end
                ' of the old file is written as that space.
                Karsilasma = " " : If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                ' Only one record is replaced with "TL": record 2 in the Icmalsayfa view, or
                ' record 4 in the Birfiytekicmal and Tekfiyicmal views. Records 1 to 50 are copied
                ' unchanged.
                If kayitno = 2 And Icmalsayfa.Enabled = False Then
                    FilePut(24, "TL", kayitno)
                ElseIf kayitno = 4 And (Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False) Then
                    FilePut(24, "TL", kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            FileClose(23)
            FileClose(24)
            ' The old file is deleted first because Rename fails when the target name already
            ' exists.
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")

            ' The matching semisye slot is set to "TL", and Girissifre.simgesay is reset so the
            ' in-memory currency agrees with the file. Other views change neither.
            If Icmalsayfa.Enabled = False Then
                semisye(0) = "TL"
                Girissifre.simgesay = 0
            ElseIf Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False Then
                semisye(1) = "TL"
                Girissifre.simgesay = 0
            End If

            ' Pictures in column 4 are cleared for rows 2, 3, 4, 5 and 7, and row 6 is left alone.
            ' Each picture is then restored only where column 3 of that row holds a non-zero
            ' number.
            With AxMSFlexGrid1 'kutucuklar sifirlaniyor
                .Row = 2 : .Col = 4 : .CellPicture = Nothing
                .Row = 3 : .Col = 4 : .CellPicture = Nothing
                .Row = 4 : .Col = 4 : .CellPicture = Nothing
                .Row = 5 : .Col = 4 : .CellPicture = Nothing
                .Row = 7 : .Col = 4 : .CellPicture = Nothing
                ' Val gives 0 for empty or non-numeric text, so those rows stay without a picture.
                If Val(.TextMatrix(2, 3)) <> 0 Then
                    .Row = 2 : .Col = 4 : .CellPicture = imageList1.Images(0) : .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(3, 3)) <> 0 Then
                    .Row = 3 : .Col = 4 : .CellPicture = imageList1.Images(0) : .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(4, 3)) <> 0 Then
                    .Row = 4 : .Col = 4 : .CellPicture = imageList1.Images(0) : .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(5, 3)) <> 0 Then
                    .Row = 5 : .Col = 4 : .CellPicture = imageList1.Images(0) : .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(7, 3)) <> 0 Then
                    .Row = 7 : .Col = 4 : .CellPicture = imageList1.Images(0) : .CellPictureAlignment = 1
                End If
            End With
        Catch
            ' Both fixed file numbers are closed on any failure, so a later call can open them
            ' again.
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

End Class
