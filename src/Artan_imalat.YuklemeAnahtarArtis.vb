' Builds a summary cost table for the open job and copies chosen report files from that job into
' another job folder. Load reads the fixed-record file icsonins.met into the shared semis and
' semisye arrays and derives four group totals. Anahtartes_artis_Click later lays the table out in
' AxMSFlexGrid1 from those values, so Load must have run first. Copying takes three steps:
' choosing a year in Combo fills TreeView1 with job folders, selecting a node sets
' Veriaktartamam.Text to "KAYDET" as the go-ahead flag, and clicking Veriaktartamam copies the
' checked files and clears the flag. In network user mode each entry point calls Agbag first and
' stops when bagyokdevam is False.
Partial Public Class Artan_imalat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs under On Error Resume Next, so a missing image file, an unreadable record or a failed
    ''' control call is skipped and the rest of the setup still runs.
    ''' </summary>
    Private Sub Artan_imalat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        textBox1.Text = Sifre_reg.asisinadi
        Me.DuzenMenu.Enabled = False
        Me.AraclarMenu.Enabled = False
        Me.GorunumMenu.Enabled = False
        Me.KaydetMenu.Enabled = False
        Me.OnizlemeMenu.Enabled = False
        Me.YazdirMenu.Enabled = False
        Me.BulMenu.Enabled = False
        Me.ToolStrip1.Enabled = False
        textBox1.ForeColor = TextBox5.ForeColor
        Text1_yazibuyuk(textBox1, True)
        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font
        ' The three icons are added in the order TL, dollar, euro, so their indices 0, 1 and 2
        ' match the values Anahtartes_artis_Click assigns to Girissifre.simgesay.
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/TLSimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Dolarsimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Eurosimge.gif"))
        Dim OKUnESNE As String = ""
        ' kayitno is a shared field on Sifre_reg used here as the 1-based record number; after the
        ' loop it is left at the last record number read.
        Sifre_reg.kayitno = 0
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            ' When Agbag leaves bagyokdevam False, the form stays open with no values loaded and
            ' no group totals computed.
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        Gorsifirla()
        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met") <> "" Then
            ' The file is opened for random access with 200-byte records. Each FileGet reads one
            ' string, and the record number alone decides which variable it fills.
            FileOpen(23, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, , 200)
            Do While Not EOF(23)
                Sifre_reg.kayitno = Sifre_reg.kayitno + 1
                FileGet(23, OKUnESNE, Sifre_reg.kayitno, False)
                ' Records 1, 3, 5 and 7 fill semis(0..3), 22 to 25 fill semis(4..7), 18 to 21 fill
                ' semis(8..11) and 33 to 36 fill semis(12..15). Records 2 and 4 hold currency
                ' texts, and records 6, 8 to 17 and 32 are read but not used. A numeric slot is
                ' set only when Sayi_Yazi's result is numeric, so a bad record leaves the earlier
                ' value.
                If Sifre_reg.kayitno = 1 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(0) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 2 Then
                    semisye(0) = OKUnESNE
                ElseIf Sifre_reg.kayitno = 3 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(1) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 4 Then
                    semisye(1) = OKUnESNE
                ElseIf Sifre_reg.kayitno = 5 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(2) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 7 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(3) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 18 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(8) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 19 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(9) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 20 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(10) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 21 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(11) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 22 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(4) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 23 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(5) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 24 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(6) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 25 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(7) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 26 Then
                    ' Only the exact text "olsun" checks the menu item; "olmasın", any other text
                    ' and an empty record all leave it unchecked.
                    If OKUnESNE = "olmasın" Then
                        YGPozindirTOMenu.Checked = False
                    ElseIf OKUnESNE = "olsun" Then
                        YGPozindirTOMenu.Checked = True
                    Else
                        YGPozindirTOMenu.Checked = False
                    End If
                ElseIf Sifre_reg.kayitno = 27 Then
                    If IsNumeric(OKUnESNE) Then ilksozbed = OKUnESNE
                ElseIf Sifre_reg.kayitno = 28 Then
                    ' Records 28 to 31 each add to yenikalem only when Val gives a positive
                    ' number, so blank, zero, negative or non-numeric entries are skipped.
                    If Val(OKUnESNE) > 0 Then yenikalem += OKUnESNE
                ElseIf Sifre_reg.kayitno = 29 Then
                    If Val(OKUnESNE) > 0 Then yenikalem += OKUnESNE
                ElseIf Sifre_reg.kayitno = 30 Then
                    If Val(OKUnESNE) > 0 Then yenikalem += OKUnESNE
                ElseIf Sifre_reg.kayitno = 31 Then
                    If Val(OKUnESNE) > 0 Then yenikalem += OKUnESNE
                ElseIf Sifre_reg.kayitno = 33 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(12) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 34 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(13) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 35 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(14) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                ElseIf Sifre_reg.kayitno = 36 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(OKUnESNE)) Then semis(15) = Sifre_reg.Sayi_Yazi(OKUnESNE)
                End If
            Loop
            FileClose(23)
        End If
        ' Group totals are rebuilt from the slots even when the file was missing. For example,
        ' semis(8..11) = 100, 200, 0, 50 gives semis(18) = 350, the TOPLAM shown in row 7 of the
        ' summary grid.
        semis(16) = semis(0) + semis(1) + semis(2) + semis(3)
        semis(17) = semis(4) + semis(5) + semis(6) + semis(7)
        semis(18) = semis(8) + semis(9) + semis(10) + semis(11)
        semis(19) = semis(12) + semis(13) + semis(14) + semis(15)
    End Sub

    ''' <summary>
    ''' Closing by any route saves through Sonkaydet and returns to the workbook form with its
    ''' folder selection refreshed.
    ''' </summary>
    Private Sub Artan_imalat_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Sonkaydet()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    Private Sub Calisma_Kitap_Click(sender As Object, e As EventArgs) Handles Calisma_Kitap.Click
        ' Me.Close already runs the Closed handler, which shows Calisma_kitaplari and calls
        ' Klasorsecim, so these two calls repeat that work.
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    Private Sub Ana_Sayfa_Click(sender As Object, e As EventArgs) Handles Ana_Sayfa.Click
        ' Me.Close raises Closed, which shows Calisma_kitaplari; closing it right afterwards
        ' leaves Galrotia as the form that stays open.
        Me.Close()
        Calisma_kitaplari.Close()
        Galrotia.Show()
    End Sub

    Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo.SelectedIndexChanged
        ' Any exception ends in the connection message, including a missing year folder or a
        ' TreeView1 with no node at index 0. Nodes added before the failure stay in the tree.
        Try
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Agbag()
                If bagyokdevam = False Then Exit Sub
            End If
            ' Clearing the button text withdraws any earlier go-ahead, so a node chosen under the
            ' previous year cannot be copied to.
            Veriaktartamam.Text = ""
            With TreeView1
                ' The root node is renamed to the chosen year and its children are rebuilt from
                ' scratch, one node per subfolder.
                .Nodes.Item(0).Text = Combo.Text
                With .Nodes.Item(0)
                    .Nodes.Clear()
                    Dim ilkdosya As String
                    ' Dir with the Directory attribute also returns plain files and the "." and
                    ' ".." entries, so these are skipped and only folders become nodes.
                    ilkdosya = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\", FileAttribute.Directory)
                    Do Until ilkdosya = ""
                        If Len(ilkdosya) >= 1 AndAlso ilkdosya <> "." AndAlso ilkdosya <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & ilkdosya) And FileAttribute.Directory) = FileAttribute.Directory Then .Nodes.Add(Trim(ilkdosya))
                        ilkdosya = Dir()
                    Loop
                End With
                .ExpandAll()
            End With
        Catch
            MsgBox("Yıl Dosyalarına Bağlantı Sağlanamadı.!")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Veriaktartamam.Text doubles as the go-ahead flag for Veriaktartamam_Click. It becomes
    ''' "KAYDET" only for a node that is not the root year node, not the "İş Dosyaları" node and not
    ''' the job open now in the same year, so the open job is not offered as its own target. On
    ''' Error Resume Next covers the case where no node is selected.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        On Error Resume Next
        With TreeView1
            If Trim(.SelectedNode.Text) = Trim(Combo.Text) Then
                Veriaktartamam.Text = ""
            ElseIf Trim(.SelectedNode.Text) = "İş Dosyaları" Then
                Veriaktartamam.Text = ""
            ElseIf Trim(.SelectedNode.Text) = Sifre_reg.isinadi And Sifre_reg.DosyaAdlari = Trim(Combo.Text) Then
                Veriaktartamam.Text = ""
            Else
                Veriaktartamam.Text = "KAYDET"
            End If
        End With
    End Sub
    ''' <summary>
    ''' Copying needs the "KAYDET" flag from TreeView1_AfterSelect and a True result from Gorduzelt;
    ''' otherwise nothing is copied.
    ''' </summary>
    Private Sub Veriaktartamam_Click(sender As Object, e As EventArgs) Handles Veriaktartamam.Click
        Try
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Agbag()
                If bagyokdevam = False Then Exit Sub
            End If
            If Veriaktartamam.Text = "KAYDET" Then
                If Gorduzelt(TreeView1, Combo) = False Then
                    Exit Sub
                End If
                ' Each checked box copies one file from the open job folder (DosyaAdlari\isinadi)
                ' to the same name in the selected job folder under Combo.Text. The copy happens
                ' only when the source exists, and a missing source is skipped without a message.
                If CheckBox1.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\EK_İMALAT_OLURU.rtf", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\EK_İMALAT_OLURU.rtf", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\EK_İMALAT_OLURU.rtf")
                    End If
                End If
                If CheckBox2.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\fiyattutanagi.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\fiyattutanagi.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\fiyattutanagi.met")
                    End If
                End If
                If CheckBox3.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GEREKCE_RAPORU.rtf", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GEREKCE_RAPORU.rtf", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\GEREKCE_RAPORU.rtf")
                    End If
                End If
                If CheckBox4.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\arastirmatutanagi.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\arastirmatutanagi.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\arastirmatutanagi.met")
                    End If
                End If
                ' After copying, the tree panel is hidden, the main panels return and the flag is
                ' cleared, so a second copy needs a new node selection.
                MsgBox("SEÇTİĞİNİZ VERİLER AKTARILMIŞTIR")
                Me.Panel3.Visible = False
                Me.TreeView1.Visible = False
                Me.Panel2.Visible = True
                Me.Panel4.Visible = True
                Me.Label4.Visible = True
                Veriaktartamam.Text = ""
            Else
                Veriaktartamam.Text = ""
                MsgBox("İş Dosyası Seçemediniz.")
            End If
        Catch
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Restores the same panel layout as a finished copy and clears the go-ahead flag without
    ''' copying anything.
    ''' </summary>
    Private Sub Veriaktariptal_Click(sender As Object, e As EventArgs) Handles Veriaktariptal.Click
        Me.TreeView1.Nodes.Clear()
        Me.TreeView1.Visible = False
        Me.Panel3.Visible = False
        Me.Panel2.Visible = True
        Me.Panel4.Visible = True
        Me.Label4.Visible = True
        Veriaktartamam.Text = ""
    End Sub
    ''' <summary>
    ''' Each toggle sends focus back to TreeView1, keeping the target tree the active control while
    ''' files are picked.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        Me.TreeView1.Focus()
    End Sub
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        Me.TreeView1.Focus()
    End Sub
    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
        Me.TreeView1.Focus()
    End Sub
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        Me.TreeView1.Focus()
    End Sub
    ''' <summary>
    ''' Acts as select-all. Setting CheckBox1 to 4 raises their own handlers, while assigning
    ''' CheckBox5 the value it already has raises no further CheckedChanged, so there is no
    ''' recursion. Unchecking one of CheckBox1 to 4 by hand leaves CheckBox5 checked.
    ''' </summary>
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            CheckBox1.Checked = True
            CheckBox2.Checked = True
            CheckBox3.Checked = True
            CheckBox4.Checked = True
            CheckBox5.Checked = True
        ElseIf CheckBox5.Checked = False Then
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
        End If
        Me.TreeView1.Focus()
    End Sub
    ''' <summary>
    ''' Saves first, then rebuilds AxMSFlexGrid1 as the summary table from the semis values Load
    ''' read, fills the lower rows from anahtaricmal.met and disables its own button afterwards.
    ''' </summary>
    Private Sub Anahtartes_artis_Click(sender As Object, e As EventArgs) Handles Anahtartes_artis.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' The undo and redo buffers are reset to two-slot arrays with both counters at -1, so
        ' history from the previous grid layout cannot be replayed onto this one.
        Geri_Al_Yazi = New String(1) {}
        Geri_Al_Row = New Integer(1) {}
        Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {}
        Al_Col = New Integer(1) {}
        Top_R = New Integer(1) {}
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on any error, including one raised inside Hesapgotur, is skipped and the next
        ' statement runs.
        On Error Resume Next
        textBox1.Text = textBox1.Text & " /götürü bedel mukayeseli icmal tablosu"
        Text1_yazibuyuk(textBox1, True)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 5
            .Rows = 25
            ' Rows 0 to 10 are fixed and hold the labels and totals below. Row 11 (İLK SÖZLEŞME
            ' BEDELİ) is the first scrolling row, and fixed column 0 is later shrunk to width 10.
            .FixedRows = 11
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridNone
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone
            .TextMatrix(1, 1) = "                      SN"
            .TextMatrix(1, 2) = "İŞ KISIMLARI"
            .TextMatrix(1, 3) = "TUTARI"
            .TextMatrix(2, 1) = "                        1-)"
            .TextMatrix(3, 1) = "                        2-)"
            .TextMatrix(4, 1) = "                        3-)"
            .TextMatrix(5, 1) = "                        4-)"
            .TextMatrix(2, 2) = "İNŞAAT İŞLERİ     :"
            .TextMatrix(3, 2) = "TESİSAT İŞLERİ    :"
            .TextMatrix(4, 2) = "ELEKTRİK İŞLERİ :"
            .TextMatrix(5, 2) = "TEFRİŞ İŞLERİ     :"
            .TextMatrix(6, 2) = "_____________________________________________________"
            .TextMatrix(6, 3) = "_____________________________________________________"
            .TextMatrix(7, 2) = "TOPLAM  :"
            .TextMatrix(8, 2) = "ARTIŞ ORANI   % :"
            .TextMatrix(9, 2) = "1.YAKLAŞIK MALİYET:"
            .TextMatrix(10, 2) = "TOPLAM SÖZLEŞME BEDELİ:"
            .TextMatrix(11, 2) = "İLK SÖZLEŞME BEDELİ:"
            ' Item amounts come from semis(8..11), the total from semis(18) and the approximate
            ' cost from semis(16), all derived in Load. The pattern adds group separators and up
            ' to two decimals in the current culture; for example, 1234567.5 shows as 1,234,567.5
            ' under an English culture.
            .TextMatrix(2, 3) = semis(8).ToString("###,###,##0.##")
            .TextMatrix(3, 3) = semis(9).ToString("###,###,##0.##")
            .TextMatrix(4, 3) = semis(10).ToString("###,###,##0.##")
            .TextMatrix(5, 3) = semis(11).ToString("###,###,##0.##")
            .TextMatrix(7, 3) = semis(18).ToString("###,###,##0.##")
            .TextMatrix(9, 3) = semis(16).ToString("###,###,##0.##")
            ' The currency text from record 2 picks the icon index: TL or blank gives 0, "$" gives
            ' 1 and "€" gives 2. Any other text keeps the previous simgesay value.
            If semisye(0) = "TL" Or Trim(semisye(0)) = "" Then
                Girissifre.simgesay = 0
            ElseIf semisye(0) = "$" Then
                Girissifre.simgesay = 1
            ElseIf semisye(0) = "€" Then
                Girissifre.simgesay = 2
            End If
            ' An icon goes into column 4 only for a nonzero amount. Zero formats as "0" and Val
            ' gives 0, while 2500 starts with a nonzero digit, so Val is nonzero even though it
            ' stops at the first group separator. Setting Row and Col first selects the cell that
            ' CellPicture applies to.
            If Val(.TextMatrix(2, 3)) <> 0 Then
                .Row = 2
                .Col = 4
                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            End If
            If Val(.TextMatrix(3, 3)) <> 0 Then
                .Row = 3
                .Col = 4
                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            End If
            If Val(.TextMatrix(4, 3)) <> 0 Then
                .Row = 4
                .Col = 4
                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            End If
            If Val(.TextMatrix(5, 3)) <> 0 Then
                .Row = 5
                .Col = 4
                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            End If
            If Val(.TextMatrix(7, 3)) <> 0 Then
                .Row = 7
                .Col = 4
                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            End If
            ' Sizes are in the grid's twips. ColAlignment 4 centres text both ways, and column 0
            ' at width 10 is practically hidden.
            .RowHeightMin = 620
            .ColWidth(0) = 10
            .ColWidth(1) = 2780
            .ColWidth(2) = 2780
            .ColWidth(3) = 2780
            .ColWidth(4) = 2780
            .ColAlignment(1) = 4
            .ColAlignment(2) = 4
            .ColAlignment(3) = 4
            .ColAlignment(4) = 4
            For x As Integer = 1 To .Rows - 1
                .RowHeight(x) = 620
            Next
            ' A missing or zero initial contract price only triggers a warning; the table is still
            ' built with row 11 empty.
            If ilksozbed > 0 Then
                .TextMatrix(11, 3) = ilksozbed.ToString("###,###,##0.##")
            Else
                MsgBox("İlk sözleşme Bedelini Girin.", MsgBoxStyle.Critical, "UYARI")
            End If
            Dim KAYIT As String = ""
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\anahtaricmal.met", FileAttribute.Normal) <> "" Then
                Err.Clear()
                ' Input reads one delimited field per call and each call overwrites KAYIT, so only
                ' the last field read is pasted. A read error ends the loop early and keeps the
                ' last good value.
                FileOpen(84, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\anahtaricmal.met", OpenMode.Input, OpenAccess.Read)
                Do While Not EOF(84)
                    Input(84, KAYIT)
                    If Err.Number <> 0 Then Exit Do
                Loop
                ' Selecting from row 12, column 1 to the last cell and assigning Clip pastes KAYIT
                ' across that range; a tab moves to the next column and a carriage return to the
                ' next row.
                .Col = 1
                .Row = 12
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = KAYIT
                FileClose(84)
            Else
                ' Without the file, only the preparers label is placed in row 12.
                .TextMatrix(12, 1) = "HAZIRLIYANLAR :"
            End If
            ' The button is disabled and greyed after the build, and nothing here enables it
            ' again.
            Anahtartes_artis.Enabled = False
            Anahtartes_artis.BackColor = Color.LightGray
            .Visible = True
        End With
        ' Hesapgotur is called only after the grid holds its values. AxMSFlexGrid2 is then emptied
        ' and resized to 25 by 5, and the save, undo and redo buttons become usable.
        Hesapgotur()
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 25
        AxMSFlexGrid2.Cols = 5
        Toolkaydet.Enabled = True
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
    End Sub
End Class
