' Copies chosen metraj data files from the open job folder into another job folder, moves the user
' to other forms, and loads the electrical metraj grid. Picking an entry in Combo lists the
' subfolders of that folder under galrotiadosyayolu\Galrotia Dosyalar as children of TreeView1's
' root node. Selecting a node sets Veriaktartamam's text to "KAYDET" only for a job other than the
' open one, and the click handler copies only when that text is present. The source folder comes
' from the shared DosyaAdlari and isinadi, and the target comes from Combo.Text and the selected
' node. Metraj_Click resets the undo state, sets out AxMSFlexGrid1 and fills it in one paste from
' elk.met or elkmuk.met.
Partial Public Class Elektrik_metraj
    Inherits Form

    Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo.SelectedIndexChanged
        Try
            ' When bilgisayar_sec is "KULLANICI", Agbag runs before any folder is read.
            If bilgisayar_sec = "KULLANICI" Then Agbag()

            ' Clearing the button text disarms copying until a valid job node is selected again.
            Veriaktartamam.Text = ""

            With TreeView1
                ' The root node takes the chosen folder name, and its children are rebuilt from
                ' scratch on every change.
                .Nodes.Item(0).Text = Combo.Text
                Dim dosya As String
                With .Nodes.Item(0)
                    .Nodes.Clear()
                    ' Dir with a path and an attribute starts an enumeration; each later
                    ' argument-free Dir() returns the next entry and returns "" once the entries
                    ' run out, which ends the loop.
                    dosya = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\", FileAttribute.Directory)
                    While dosya <> ""
                        ' Dir with the Directory attribute also returns ordinary files, so the
                        ' vbDirectory bit from GetAttr is tested and "." and ".." are skipped; a
                        ' folder holding directory "Okul" and file "not.txt" yields the single
                        ' node "Okul".
                        If Len(dosya) >= 1 AndAlso dosya <> "." AndAlso dosya <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & dosya) And vbDirectory) = vbDirectory Then Call .Nodes.Add(Trim(dosya))
                        dosya = Dir()
                    End While

                End With
                .ExpandAll()
            End With
        Catch
            ' A missing folder or another failure leaves the tree holding whatever was added
            ' before the error.
            MsgBox("Yıl Dosyalarına Bağlantı Sağlanamadı.!")
        End Try

    End Sub
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Errors are ignored here, so a selection change never raises out of the handler.
        On Error Resume Next
        With TreeView1
            ' Three cases disarm the button: the root node, a node labelled "İş Dosyaları", and
            ' the open job itself; with isinadi "Okul" and DosyaAdlari equal to Combo.Text,
            ' selecting "Okul" clears the text while "Hastane" sets "KAYDET".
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
    ''' Copies each checked group's files from the open job folder to the selected job folder.
    ''' </summary>
    Private Sub Veriaktartamam_Click(sender As Object, e As EventArgs) Handles Veriaktartamam.Click
        Try
            If bilgisayar_sec = "KULLANICI" Then Agbag()
            ' "KAYDET" is set only by TreeView1_AfterSelect, so a click without a valid selection
            ' goes to the Else branch.
            If Veriaktartamam.Text = "KAYDET" Then
                ' A False result from Gorduzelt ends the handler before any file is copied.
                If Not Gorduzelt(TreeView1, Combo) Then Exit Sub
                ' Each checkbox stands for one or two fixed .met names, and a file is copied only
                ' when Dir finds it in the source folder, so missing files are skipped silently.
                If CheckBox1.Checked = True Then
                    ' The target path joins Combo.Text and the selected node's text, giving the
                    ' same file name inside the chosen job folder.
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "elk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "elk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "elk.met")
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "keselk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "keselk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "keselk.met")
                End If
                ' CheckBox2 covers purelk.met and kesifelk.met and follows the same existence
                ' check.
                If CheckBox2.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "purelk.met")
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kesifelk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kesifelk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "kesifelk.met")
                End If
                If CheckBox4.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahelk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahelk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mahelk.met")
                End If
                If CheckBox5.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahalelk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahalelk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mahalelk.met")
                End If
                If CheckBox6.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahal3elk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahal3elk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mahal3elk.met")
                End If
                ' CheckBox7 covers two files, metelk.met and metiselk.met.
                If CheckBox7.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metelk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metelk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "metelk.met")
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metiselk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metiselk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "metiselk.met")
                End If
                ' CheckBox8 covers ek1elk.met and ek1keselk.met.
                If CheckBox8.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1elk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1elk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "ek1elk.met")
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1keselk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1keselk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "ek1keselk.met")
                End If
                If CheckBox9.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tarifelk.met", FileAttribute.Normal) <> "" Then _
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tarifelk.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "tarifelk.met")
                End If

                ' This message appears once every checked group has been handled, even if no file
                ' was found; the panels then go back to the layout that the cancel handler also
                ' restores.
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
            ' A failing copy stops the remaining copies, and files already copied stay in place.
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try

    End Sub
    ''' <summary>
    ''' Unlike the copy path, cancelling also empties the tree, so Combo must change again before
    ''' the list is rebuilt.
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
    ''' CheckBox12 acts as a select-all for the eight data checkboxes, and each assignment raises
    ''' that box's own CheckedChanged handler.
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
        ' Focus goes back to the tree so that the job selection stays active for the keyboard.
        TreeView1.Focus()
    End Sub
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
    ''' Sonkaydet runs first, and if kesifguncel is then True the form stays open with a warning and
    ''' highlights the Metrajicmali button.
    ''' </summary>
    Private Sub Calismakitap_Click(sender As Object, e As EventArgs) Handles Calismakitap.Click
        Call Sonkaydet()
        If kesifguncel Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        ' The form closes before Calisma_kitaplari is shown and Klasorsecim is called on it.
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub
    ''' <summary>
    ''' Uses the same kesifguncel guard, then closes this form and Calisma_kitaplari and returns to
    ''' Galrotia.
    ''' </summary>
    Private Sub Anasayfa_Click(sender As Object, e As EventArgs) Handles Anasayfa.Click
        Call Sonkaydet()
        If kesifguncel Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Me.Close()
        Calisma_kitaplari.Close()
        Galrotia.Show()
    End Sub
    Private Sub Metraj_Click(sender As Object, e As EventArgs) Handles Metraj.Click
        Sonkaydet()
        ' A set geridonus flag is used up once and skips the reload, so the next click reloads.
        If geridonus Then
            geridonus = False
        Else
            Dugme_Kullan()

            ' If bagyokdevam is False after Agbag, the method exits before any state is reset.
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
                If bagyokdevam = False Then Exit Sub
            End If

            ' The undo and redo arrays shrink to indices 0 and 1, and both counters at -1 mark an
            ' empty history.
            ReDim Geri_Al_Yazi(1)
            ReDim Geri_Al_Row(1)
            ReDim Geri_Al_Col(1)
            ReDim Al_Row(1)
            ReDim Al_Col(1)
            ReDim Top_R(1)
            Geri_Al_Sayac = -1
            ileri_Sayac = -1
            ' From here to the end of the method, a failing layout, grid or file call stops the
            ' load and the failure is shown in a message.
            Try
            ' Fixed positions for a form 1060 wide, with the side panels placed to the right of
            ' the 812-wide grid.
            Me.Width = 1060
            panel1.Left = 828
            panel2.Left = 828
            Panel3.Left = 828
            Panel4.Left = 723
            Panel5.Left = 828
            TreeView1.Left = 291
            label1.Left = 837
            Calismakitap.Left = 893
            Anasayfa.Left = 893
            textBox1.Text &= " /elektrik metraj cetveli"
            Call Text1_yazibuyuk(textBox1, False)

            With AxMSFlexGrid1
                .Clear()
                ' Column 0 is a narrow fixed column, and columns 1 to 12 carry the headers below;
                ' 4300 rows is the grid's capacity.
                .Cols = 13
                .Rows = 4300
                .Height = Me.Height - 145
                .Left = 2
                .Top = 98
                .Width = 812


                .FixedRows = 1
                .FixedCols = 1
                .TextMatrix(0, 1) = "SN"  ' Header Text
                .TextMatrix(0, 2) = "POZ NO" ' Header Text
                .TextMatrix(0, 3) = "                   İMALATIN ADI" ' Header Text
                .TextMatrix(0, 4) = "AD." ' Header Text
                .TextMatrix(0, 5) = "BEN" ' Header Text
                .TextMatrix(0, 6) = "EN" ' Header Text
                .TextMatrix(0, 7) = "BOY" ' Header Text
                .TextMatrix(0, 8) = "YÜK" ' Header Text
                .TextMatrix(0, 9) = "MİNHA" ' Header Text
                .TextMatrix(0, 10) = "TUTAR" ' Header Text
                .TextMatrix(0, 11) = "TOPLAM" ' Header Text
                .TextMatrix(0, 12) = "SATIR" ' Header Text

                Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)

                ' Sizes are in twips; alignment 4 centres a cell and 1 left-aligns it, so only the
                ' item name column reads left-aligned.
                .RowHeightMin = 350 'Satır Yüksekliği
                .RowHeight(0) = 350 'Satır Yüksekliği
                .ColWidth(0) = 10   'Sıra Sütünun Genişliği
                .ColWidth(1) = 400  'Sıra Sütünun Genişliği
                .ColAlignment(1) = 4
                .ColWidth(2) = 1000  'Poz no deseni
                .ColAlignment(2) = 4
                .ColWidth(3) = 3000  'Message Genişliği
                .ColAlignment(3) = 1

                .ColWidth(4) = 500 'Adet
                .ColAlignment(4) = 4
                .ColWidth(5) = 500 'Ben 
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

                Dim veri_aktar As String = ""
                Dim mukaliste As String
                ' The elkmuk.met file is used only when Mukayeseli is visible and that file
                ' exists; every other case falls back to elk.met.
                If Mukayeseli.Visible = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "elkmuk.met", FileAttribute.Normal) <> "" Then mukaliste = "elkmuk.met" Else mukaliste = "elk.met"
                Else
                    mukaliste = "elk.met"
                End If

                ' Input overwrites veri_aktar with each field it reads, so only the last field
                ' survives the loop, and the file is expected to hold the whole grid as one field.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & mukaliste, FileAttribute.Normal) <> "" Then
                    FileOpen(39, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & mukaliste, OpenMode.Input, OpenAccess.Read)
                    While Not EOF(39)
                        Input(39, veri_aktar)
                    End While
                    ' The selection spans row 1, column 1 to the last row, column 11 (Cols - 2),
                    ' so Clip spreads tab-separated cells and carriage-return-separated rows over
                    ' it; "1" Tab "A.1" fills row 1, columns 1 and 2, and column 12 is not
                    ' touched.
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 2
                    .RowSel = .Rows - 1
                    .Clip = veri_aktar
                    FileClose(39)
                End If
                ' Saydirmetraj runs only after the paste, so it works on the loaded rows.
                Call Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                .Visible = True
                ' Topunun(0) restores the saved scroll row, and a value of 0 or less starts at row
                ' 1.
                If Topunun(0) > 0 Then .TopRow = Topunun(0) Else .TopRow = 1
            End With

            ' After a load the Metraj button is disabled and greyed, the page tools are switched
            ' off, and AxMSFlexGrid2 is emptied and resized to 9 columns by 4300 rows.
            Metraj.Enabled = False
            Metraj.BackColor = Color.LightGray
            Toolsayfageri.Enabled = False
            Toolsayfaileri.Enabled = False
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Cols = 9
            AxMSFlexGrid2.Rows = 4300
            Catch ex As Exception
                ' File number 39 is closed here as well, since an exception between FileOpen and
                ' FileClose would skip the normal close.
                FileClose(39)
                MsgBox("Metraj dosyası yüklenemedi. " & ex.Message, MsgBoxStyle.Critical, "Uyarı")
            End Try
        End If
    End Sub
End Class
