' Lets the user copy selected quantity-data .met files from the current job folder
' (DosyaAdlari\isinadi) into another job folder, and loads the current job's data into the grid.
' Picking a year in Combo lists that year's job folders in TreeView1. Selecting a node sets
' Veriaktartamam.Text to "KAYDET" only for a valid target, and Veriaktartamam_Click copies files
' only while that text is set. Every path is built under galrotiadosyayolu & "\Galrotia
' Dosyalar\". The navigation buttons and Metraj_Click first call Sonkaydet, then check the shared
' flags kesifguncel or geridonus before leaving the form or loading tes.met or tesmuk.met into
' AxMSFlexGrid1.
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the job list for the year chosen in Combo. Veriaktartamam.Text is blanked first, so
    ''' a target picked under the previous year can't be copied before a new node is selected. Any
    ''' exception shows one message, and the tree keeps whatever nodes were added before the
    ''' failure.
    ''' </summary>
    Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo.SelectedIndexChanged
        Try
            If bilgisayar_sec = "KULLANICI" Then Call Agbag()
            Veriaktartamam.Text = ""
            With TreeView1
                ' The root takes the year's name because TreeView1_AfterSelect compares the
                ' selected text with Combo.Text to reject the root as a target.
                TreeView1.Nodes(0).Text = Combo.Text  ' DEL BuSAYFADA EKLENEN BİR SATIR
                Dim strProjeAdı As String
                With .Nodes(0)
                    ' Old job nodes are cleared so that switching years never mixes two years'
                    ' folders under one root.
                    .Nodes.Clear()
                    ' Dir with vbDirectory starts a search whose state the parameterless Dir()
                    ' calls below continue. Any other Dir call made inside the loop would restart
                    ' that search.
                    strProjeAdı = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\", vbDirectory)
                    ' This loops while Dir returns a name. With vbDirectory, Dir also returns
                    ' plain files and the "." and ".." entries, so only real folders are added.
                    Do Until Not strProjeAdı <> ""
                        ' The attribute test masks the directory bit (vbDirectory = 16). For
                        ' example, a read-only folder has 16 + 1 = 17, and 17 And 16 gives 16, so
                        ' it is added. A file with only the archive bit has 32, and 32 And 16
                        ' gives 0, so it is skipped.
                        If Len(strProjeAdı) >= 1 AndAlso strProjeAdı <> "." AndAlso strProjeAdı <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & strProjeAdı) And vbDirectory) = vbDirectory Then .Nodes.Add(Trim(strProjeAdı))
                        strProjeAdı = Dir()
                    Loop
                End With
                ' Expanding shows the newly added job nodes under the root without an extra click.
                .ExpandAll()
            End With
        Catch
            MsgBox("Yıl Dosyalarına Bağlantı Sağlanamadı.!")
        End Try

    End Sub

    ''' <summary>
    ''' Decides whether the selected node may receive the copied files. The year root, the "İş
    ''' Dosyaları" node and the job that is itself the source all leave the button text blank. Any
    ''' other node arms it with "KAYDET".
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        On Error Resume Next
        With TreeView1
            If Trim(.SelectedNode.Text) = Trim(Combo.Text) Then
                Veriaktartamam.Text = ""
            ElseIf Trim(.SelectedNode.Text) = "İş Dosyaları" Then
                Veriaktartamam.Text = ""
            ElseIf Trim(.SelectedNode.Text) = isinadi And DosyaAdlari = Trim(Combo.Text) Then
                Veriaktartamam.Text = ""
            Else
                Veriaktartamam.Text = "KAYDET"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies the checked file groups from the source job to the selected job of the Combo year. It
    ''' runs only when AfterSelect has armed "KAYDET"; otherwise it shows the no-job message.
    ''' Gorduzelt returning False stops the copy before any file is touched.
    ''' </summary>
    Private Sub Veriaktartamam_Click(sender As Object, e As EventArgs) Handles Veriaktartamam.Click
        Try
            If bilgisayar_sec = "KULLANICI" Then Call Agbag()
            If Veriaktartamam.Text = "KAYDET" Then

                'BOŞ DOSYA DÜZELTMEK İÇİN
                If Gorduzelt(TreeView1, Combo) = False Then Exit Sub

                ' CheckBox1 covers two files, tes.met and kestes.met. Each file is copied only
                ' when Dir finds it in the source folder, so a missing source file is silently
                ' skipped. The destination name always equals the source name.
                If CheckBox1.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tes.met") <> "" Then _
               FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tes.met",
                        galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "tes.met")

                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kestes.met") <> "" Then _
                FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kestes.met",
                         galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "kestes.met")
                End If

                ' CheckBox2 also maps to two files (purtes.met, kesiftes.met). CheckBox7 and
                ' CheckBox8 likewise copy pairs, while CheckBox4, 5, 6 and 9 copy one file each.
                If CheckBox2.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtes.met") <> "" Then _
                         FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtes.met",
                                  galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "purtes.met")
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kesiftes.met") <> "" Then _
                         FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kesiftes.met",
                                  galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "kesiftes.met")
                End If

                If CheckBox4.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahtes.met") <> "" Then _
               FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahtes.met",
                        galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mahtes.met")
                End If
                If CheckBox5.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahaltes.met") <> "" Then _
               FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahaltes.met",
                        galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mahaltes.met")
                End If
                If CheckBox6.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahal3tes.met") <> "" Then _
               FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahal3tes.met",
                        galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mahal3tes.met")
                End If
                If CheckBox7.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mettes.met") <> "" Then _
               FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mettes.met",
                        galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mettes.met")
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metistes.met") <> "" Then _
               FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metistes.met",
                        galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "metistes.met")
                End If
                If CheckBox8.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1tes.met") <> "" Then _
                FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1tes.met",
                         galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "ek1tes.met")
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1kestes.met") <> "" Then _
               FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1kestes.met",
                        galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "ek1kestes.met")
                End If
                If CheckBox9.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tariftes.met") <> "" Then _
                FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tariftes.met",
                         galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "tariftes.met")
                End If

                ' The panels are restored only after every checked group is done. If one FileCopy
                ' throws, the files already copied stay in place, the Catch message appears, and
                ' Panel3 stays open.
                MsgBox("SEÇTİĞİNİZ VERİLER AKTARILMIŞTIR")
                Panel3.Visible = False
                TreeView1.Visible = False
                panel1.Visible = True
                panel2.Visible = True
                Panel5.Visible = True
                Veriaktartamam.Text = ""

            Else
                Veriaktartamam.Text = ""
                MsgBox("İş Dosyası Seçemediniz.")
            End If
        Catch
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling restores the same panels as a finished copy but also empties the tree, so the
    ''' next opening has to refill it through Combo.
    ''' </summary>
    Private Sub Veriaktariptal_Click(sender As Object, e As EventArgs) Handles Veriaktariptal.Click
        Panel3.Visible = False
        TreeView1.Nodes.Clear()
        TreeView1.Visible = False
        panel1.Visible = True
        panel2.Visible = True
        Panel5.Visible = True
        Veriaktartamam.Text = ""
    End Sub

    ''' <summary>
    ''' The master box sets all eight boxes to its own state. Each assignment that changes a box
    ''' raises that box's CheckedChanged handler, which moves focus back to TreeView1.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox12.CheckedChanged
        If CheckBox12.Checked = True Then
            CheckBox1.Checked = True
            CheckBox2.Checked = True
            CheckBox4.Checked = True
            CheckBox5.Checked = True
            CheckBox6.Checked = True
            CheckBox7.Checked = True
            CheckBox8.Checked = True
            CheckBox9.Checked = True
        ElseIf CheckBox12.Checked = False Then
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
            CheckBox8.Checked = False
            CheckBox9.Checked = False
        End If
        ' Focus goes back to the tree so the selected target node stays active for keyboard use
        ' after a click on a box.
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' Each single box handler only returns focus to TreeView1, like the master box does.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        TreeView1.Focus()
    End Sub
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        TreeView1.Focus()
    End Sub
    Private Sub CheckBox4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox4.CheckedChanged
        TreeView1.Focus()
    End Sub
    Private Sub CheckBox5_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox5.CheckedChanged
        TreeView1.Focus()
    End Sub
    Private Sub CheckBox6_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox6.CheckedChanged
        TreeView1.Focus()
    End Sub
    Private Sub CheckBox7_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox7.CheckedChanged
        TreeView1.Focus()
    End Sub
    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox8.CheckedChanged
        TreeView1.Focus()
    End Sub
    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckedChanged
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' Saves with Sonkaydet, then refuses to leave while kesifguncel is True: it warns and colours
    ''' Metrajicmali to point the user there. Otherwise this form closes, and Calisma_kitaplari is
    ''' shown before its Klasorsecim is called.
    ''' </summary>
    Private Sub Calismakitap_Click(sender As Object, e As EventArgs) Handles Calismakitap.Click
        Call Sonkaydet()
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    ''' <summary>
    ''' Uses the same save-and-guard sequence, but closes both this form and Calisma_kitaplari and
    ''' returns to the Galrotia form.
    ''' </summary>
    Private Sub Anasayfa_Click(sender As Object, e As EventArgs) Handles Anasayfa.Click
        Call Sonkaydet()
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Me.Close()
        Calisma_kitaplari.Close()
        My.Forms.Galrotia.Show()
    End Sub

    ''' <summary>
    ''' Saves, then loads the job's grid. If geridonus is True after the save, it is reset here and
    ''' the load is skipped, so the flag cancels exactly one load.
    ''' </summary>
    Private Sub Metraj_Click(sender As Object, e As EventArgs) Handles Metraj.Click
        Call Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        Call Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' ReDim without Preserve discards the undo and redo contents and leaves two-element
        ' arrays. The counters set to -1 below mark the history as empty.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on, a failing layout, file or grid call stops the load and the failure is
        ' shown in a message. The save, the geridonus check and Agbag above are not covered by this.
        Try
        ' The form width and the panel and button positions are fixed pixel values that fit the
        ' grid width of 812 set below.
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

        textBox1.Text &= " /tesisat metraj cetveli"
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            ' There are 13 columns: column 0 is the narrow fixed header column (width 10), and
            ' columns 1 to 12 carry the captions set below. The 4300 rows are all allocated up
            ' front.
            .Cols = 13
            .Rows = 4300
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "AD."
            .TextMatrix(0, 5) = "BEN"
            .TextMatrix(0, 6) = "EN"
            .TextMatrix(0, 7) = "BOY"
            .TextMatrix(0, 8) = "YÜK"
            .TextMatrix(0, 9) = "MİNHA"
            .TextMatrix(0, 10) = "TUTAR"
            .TextMatrix(0, 11) = "TOPLAM"
            .TextMatrix(0, 12) = "SATIR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .RowHeight(0) = 350
            .ColWidth(0) = 10
            .ColWidth(1) = 400
            .ColAlignment(1) = 4
            .ColWidth(2) = 1000
            .ColAlignment(2) = 4
            .ColWidth(3) = 3000
            .ColAlignment(3) = 1
            .ColWidth(4) = 500
            .ColAlignment(4) = 4
            .ColWidth(5) = 500
            .ColAlignment(5) = 4
            .ColWidth(6) = 860
            .ColAlignment(6) = 4
            .ColWidth(7) = 860
            .ColAlignment(7) = 4
            .ColWidth(8) = 860
            .ColAlignment(8) = 4
            .ColWidth(9) = 1013
            .ColAlignment(9) = 4
            .ColWidth(10) = 1013
            .ColAlignment(10) = 4
            .ColWidth(11) = 1100
            .ColAlignment(11) = 4
            .ColWidth(12) = 700
            .ColAlignment(12) = 4

            Dim sj As String = ""
            Dim Dosyaad As String
            ' The comparison file tesmuk.met is used only when Mukayeseli is visible and the file
            ' exists; in every other case tes.met is read.
            If Mukayeseli.Visible = True AndAlso Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tesmuk.met", FileAttribute.Normal) <> "" Then
                Dosyaad = "tesmuk.met"
            Else
                Dosyaad = "tes.met"
            End If

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyaad, FileAttribute.Normal) <> "" Then
                ' File number 10 is fixed. It is closed right after the paste, or in the Catch
                ' below if the load fails.
                Err.Clear()
                ' Each Input call replaces sj, so the grid receives the last item read before end
                ' of file or the first error.
                FileOpen(10, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyaad, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(10)
                    Input(10, sj)
                End While
                ' Clip pastes tab-separated cells and carriage-return-separated rows into the
                ' selection from row 1, column 1. With 13 columns, ColSel = 13 − 2 = 11, so column
                ' 12 (SATIR) is outside the paste.
                .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1 : .Clip = sj
                FileClose(10)
            End If
            ' Saydirmetraj runs after the paste, so it works on the loaded rows. It also runs when
            ' no file exists and the grid is empty.
            Call Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)

            .Visible = True
            ' Topunun(0) restores the earlier scroll position. A value of 0 or less falls back to
            ' row 1, the first non-fixed row.
            If Topunun(0) > 0 Then .TopRow = Topunun(0) Else .TopRow = 1
        End With
        ' Metraj is disabled only after a successful load, so a failed load can be retried. The
        ' page back and forward tools are also switched off while this sheet is shown.
        Metraj.Enabled = False
        Metraj.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        ' The second grid is reset to 9 columns and the same 4300 rows every time the sheet loads.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 9
        AxMSFlexGrid2.Rows = 4300
        Catch ex As Exception
            FileClose(10)
            MsgBox("Metraj dosyası yüklenemedi. " & ex.Message, MsgBoxStyle.Critical, "Uyarı")
        End Try
    End Sub
End Class
