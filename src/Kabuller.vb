''' <summary>
''' Lets the user open one of nine acceptance documents in the shared Yazi_editoru form, and copy
''' chosen document files from the current job's folder into another job's folder. Each document
''' button first calls Dugme_Kullan, which re-enables every button and closes the editor; the button
''' then disables itself, minimizes this form and reopens the editor under the document's title. The
''' copy flow is a fixed sequence: the Verileriaktar menu lists year folders into Combo, picking a
''' year fills TreeView1 with that year's job folders, and selecting a job sets Veriaktartamam to
''' "KAYDET". Clicking that button checks the target job's password through Gorduzelt and then
''' copies each ticked file. Source paths come from the shared values DosyaAdlari and isinadi, and
''' target paths come from Combo.Text and the selected tree node.
''' </summary>
Public Class Kabuller
    ''' <summary>
    ''' On Error Resume Next lets the form open even if reading asisinadi fails; in that case
    ''' textBox1 keeps whatever text it already had.
    ''' </summary>
    Private Sub Kabuller_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        textBox1.Text = asisinadi
    End Sub
    ''' <summary>
    ''' Closing by any route, including the window's own close button, brings back the workbooks
    ''' form and calls its Klasorsecim.
    ''' </summary>
    Private Sub Kabuller_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    ''' <summary>
    ''' Me.Close raises Kabuller_Closed, which already shows Calisma_kitaplari and calls
    ''' Klasorsecim, so those steps have run once before the two lines below run them again.
    ''' </summary>
    Private Sub Calismakitaplari_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calismakitaplari.Click
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub
    ''' <summary>
    ''' Order matters here: Me.Close raises Kabuller_Closed, which shows Calisma_kitaplari, and the
    ''' next line closes it again so that only Galrotia stays on screen. With the first two lines
    ''' swapped, the workbooks form would be left open.
    ''' </summary>
    Private Sub Anasayfa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Anasayfa.Click
        Me.Close()
        Calisma_kitaplari.Close()
        Galrotia.Show()
    End Sub
    ''' <summary>
    ''' Every document button below follows the same steps. Dugme_Kullan restores all nine buttons
    ''' and closes the editor, so afterwards only the clicked button is disabled and gray, which
    ''' marks the open document. The editor's title is set before Ilk_acilis runs. On Error Resume
    ''' Next lets the remaining steps run if one of them fails.
    ''' </summary>
    Private Sub Gecicikabulteklifbelge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gecicikabulteklifbelge.Click
        On Error Resume Next
        Dugme_Kullan()
        Gecicikabulteklifbelge.Enabled = False
        Gecicikabulteklifbelge.BackColor = Color.LightGray
        Me.WindowState = FormWindowState.Minimized
        ' The editor was just closed by Dugme_Kullan, so here it is shown again rather than left
        ' open from an earlier document.
        Yazi_editoru.Show()
        Yazi_editoru.Text = "GEÇİCİ KABUL TEKLİF BELGESİ"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub
    ''' <summary>
    ''' Same sequence as the button above; only the button and the title "GEÇİCİ KABUL" differ.
    ''' </summary>
    Private Sub Gecicikabul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Gecicikabul.Click
        On Error Resume Next
        Dugme_Kullan()
        Gecicikabul.Enabled = False
        Gecicikabul.BackColor = Color.LightGray
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()

        Yazi_editoru.Text = "GEÇİCİ KABUL"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub
    Private Sub Kusurlugecicikabul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kusurlugecicikabul.Click
        On Error Resume Next
        Dugme_Kullan()
        Kusurlugecicikabul.Enabled = False
        Kusurlugecicikabul.BackColor = Color.LightGray
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()

        Yazi_editoru.Text = "KUSURLU GEÇİCİ KABUL"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub
    Private Sub Basitkabultutanak_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Basitkabultutanak.Click
        On Error Resume Next
        Dugme_Kullan()
        Basitkabultutanak.Enabled = False
        Basitkabultutanak.BackColor = Color.LightGray
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()

        Yazi_editoru.Text = "BASİT KABUL TUTANAĞI"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()

    End Sub
    Private Sub Kesinkabulteklifbelge_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kesinkabulteklifbelge.Click
        On Error Resume Next
        Dugme_Kullan()
        Kesinkabulteklifbelge.Enabled = False
        Kesinkabulteklifbelge.BackColor = Color.LightGray
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()

        Yazi_editoru.Text = "KESİN KABUL TEKLİF BELGESİ"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub
    Private Sub Kesinkabul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kesinkabul.Click
        On Error Resume Next
        Dugme_Kullan()
        Kesinkabul.Enabled = False
        Kesinkabul.BackColor = Color.LightGray
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()

        Yazi_editoru.Text = "KESİN KABUL"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()

    End Sub
    ''' <summary>
    ''' Same sequence, with the title "KUSURLU KESİN KABUL".
    ''' </summary>
    Private Sub Kusurlukesinkabul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kusurlukesinkabul.Click
        On Error Resume Next
        Dugme_Kullan()
        Kusurlukesinkabul.Enabled = False
        Kusurlukesinkabul.BackColor = Color.LightGray
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()

        Yazi_editoru.Text = "KUSURLU KESİN KABUL"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub
    Private Sub Eksikvekusurliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Eksikvekusurliste.Click
        On Error Resume Next
        Dugme_Kullan()
        Eksikvekusurliste.Enabled = False
        Eksikvekusurliste.BackColor = Color.LightGray
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()

        Yazi_editoru.Text = "KUSURLU İŞ LİSTESİ"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub

    ''' <summary>
    ''' This general report button follows the same sequence, using the title "RAPOR".
    ''' </summary>
    Private Sub Yazi_editor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Yazi_editor.Click
        On Error Resume Next
        Dugme_Kullan()
        Yazi_editor.Enabled = False
        Yazi_editor.BackColor = Color.LightGray
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()

        Yazi_editoru.Text = "RAPOR"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub

    ''' <summary>
    ''' Switches the form from the document buttons to the copy panel and fills Combo with the year
    ''' folders, starting from an empty combo and an empty tree. Only CheckBox1 and CheckBox2 are
    ''' unticked here; the other boxes keep their earlier state.
    ''' </summary>
    Private Sub VerileriaktarMenu_Click(sender As Object, e As EventArgs) Handles VerileriaktarMenu.Click
        Try
            panel1.Visible = False
            Panel3.Top = 70
            TreeView1.Top = 388
            Panel3.Visible = True
            TreeView1.Visible = True
            Combo.Items.Clear()
            TreeView1.Nodes.Clear()
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            ' The network connection step Agbag runs only when bilgisayar_sec is "KULLANICI".
            If bilgisayar_sec = "KULLANICI" Then Agbag()
            Dim yil As String
            ' Dir with FileAttribute.Directory also returns plain files, so the loop keeps only
            ' entries that GetAttr reports as directories and skips "." and "..". Calling Dir()
            ' with no arguments continues the same listing until it returns "".
            yil = Dir((galrotiadosyayolu & "\Galrotia Dosyalar\\"), FileAttribute.Directory)
            Do Until yil = ""
                If Len(yil) >= 1 AndAlso yil <> "." AndAlso yil <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & yil) And FileAttribute.Directory) = FileAttribute.Directory Then
                    Combo.Items.Add(Trim(yil))
                End If
                yil = Dir()
            Loop
            ' The single root node is added last. Combo_SelectedIndexChanged renames it and fills
            ' its children, and its Nodes(0) would throw if this line had not run.
            TreeView1.Nodes.Add("İş Dosyaları")
        Catch
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    Private Sub CalismaKitaplariMenu_Click(sender As Object, e As EventArgs) Handles CalismaKitaplariMenu.Click
        Calismakitaplari_Click(sender, e)
    End Sub

    Private Sub AnaSayfaMenu_Click(sender As Object, e As EventArgs) Handles AnaSayfaMenu.Click
        Anasayfa_Click(sender, e)
    End Sub

    Private Sub IcindekilerMenu_Click(sender As Object, e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(40000, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub HakkindaMenu_Click(sender As Object, e As EventArgs) Handles HakkindaMenu.Click
        Yardimhakkinda()
    End Sub

    ''' <summary>
    ''' Rebuilds the root's children from the chosen year's subfolders and renames the root to that
    ''' year, so the tree always shows exactly one year.
    ''' </summary>
    Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo.SelectedIndexChanged
        Try
            If bilgisayar_sec = "KULLANICI" Then Agbag()
            ' Clearing the button text disarms the copy until a job node is selected again.
            Veriaktartamam.Text = ""
            With TreeView1
                .Nodes(0).Text = Combo.Text
                Dim klasor As String
                With .Nodes(0)
                    .Nodes.Clear()
                    ' Same directory filtering as the year listing, one level deeper: each
                    ' subfolder of the chosen year becomes a job node.
                    klasor = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\", FileAttribute.Directory)
                    Do Until klasor = ""
                        If Len(klasor) >= 1 AndAlso klasor <> "." AndAlso klasor <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & klasor) And FileAttribute.Directory) = FileAttribute.Directory Then
                            .Nodes.Add(Trim(klasor))
                        End If
                        klasor = Dir()
                    Loop
                End With
                .ExpandAll()
            End With
        Catch
            ' Also reached when the tree has no root node, because Nodes(0) then throws.
            MsgBox("Yıl Dosyalarına Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    ''' <summary>
    ''' Only a job node that is not the source job arms the copy. Selecting the root, whose text is
    ''' the year name or "İş Dosyaları", clears the button. Example: with DosyaAdlari "Y1" and
    ''' isinadi "A", node "A" under year Y1 clears the button, while node "B", or node "A" under
    ''' another year, sets "KAYDET". On Error Resume Next covers the case where SelectedNode is
    ''' Nothing.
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
    ''' The "KAYDET" text works as the armed flag set by TreeView1_AfterSelect; any other text only
    ''' reports that no job was chosen.
    ''' </summary>
    Private Sub Veriaktartamam_Click(sender As Object, e As EventArgs) Handles Veriaktartamam.Click
        Try
            If Veriaktartamam.Text = "KAYDET" Then
                ' The target job's password must pass first; if Gorduzelt returns False, no file
                ' is copied.
                If Gorduzelt() = False Then Exit Sub
                If bilgisayar_sec = "KULLANICI" Then Agbag()
                ' Each of CheckBox1 to CheckBox8 maps to one fixed file name. A ticked file that
                ' is missing from the source job is skipped without a message, and each copy keeps
                ' its file name in the target job's folder.
                If CheckBox1.Checked = True Then
                    If Dir((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "GECİCİ_KABUL_TEKLİF_BELGESİ.rtf")) <> "" Then
                        FileCopy((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "GECİCİ_KABUL_TEKLİF_BELGESİ.rtf"), galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\GECİCİ_KABUL_TEKLİF_BELGESİ.rtf")
                    End If
                End If
                If CheckBox2.Checked = True Then
                    If Dir((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "GECİCİ_KABUL.rtf")) <> "" Then
                        FileCopy((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "GECİCİ_KABUL.rtf"), galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\GECİCİ_KABUL.rtf")
                    End If
                End If
                If CheckBox3.Checked = True Then
                    If Dir((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KUSURLU_GECİCİ_KABUL.rtf")) <> "" Then
                        FileCopy((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KUSURLU_GECİCİ_KABUL.rtf"), galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\KUSURLU_GECİCİ_KABUL.rtf")
                    End If
                End If
                If CheckBox4.Checked = True Then
                    If Dir((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "BASİT_KABUL.rtf")) <> "" Then
                        FileCopy((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "BASİT_KABUL.rtf"), galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\BASİT_KABUL.rtf")
                    End If
                End If
                If CheckBox5.Checked = True Then
                    If Dir((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KESİN_KABULTEKLİF_BELGESİ.rtf")) <> "" Then
                        FileCopy((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KESİN_KABULTEKLİF_BELGESİ.rtf"), galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\KESİN_KABULTEKLİF_BELGESİ.rtf")
                    End If
                End If
                If CheckBox6.Checked = True Then
                    If Dir((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KESİN_KABUL.rtf")) <> "" Then
                        FileCopy((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KESİN_KABUL.rtf"), galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\KESİN_KABUL.rtf")
                    End If
                End If
                If CheckBox7.Checked = True Then
                    If Dir((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KUSURLU_KESİN_KABUL.rtf")) <> "" Then
                        FileCopy((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KUSURLU_KESİN_KABUL.rtf"), galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\KUSURLU_KESİN_KABUL.rtf")
                    End If
                End If
                If CheckBox8.Checked = True Then
                    If Dir((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KUSUR_IS_LİSTE.rtf")) <> "" Then
                        FileCopy((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "KUSUR_IS_LİSTE.rtf"), galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\KUSUR_IS_LİSTE.rtf")
                    End If
                End If
                ' Once the copies are done, the panel closes and the button is disarmed, so
                ' another copy needs a fresh pass through the menu.
                MsgBox("SEÇTİĞİNİZ VERİLER AKTARILMIŞTIR")
                Panel3.Visible = False
                TreeView1.Visible = False
                panel1.Visible = True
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
    ''' Cancelling clears the tree and the armed text, so reopening the panel starts from an empty
    ''' selection.
    ''' </summary>
    Private Sub Veriaktariptal_Click(sender As Object, e As EventArgs) Handles Veriaktariptal.Click
        Panel3.Visible = False
        TreeView1.Nodes.Clear()
        TreeView1.Visible = False
        panel1.Visible = True
        Veriaktartamam.Text = ""
    End Sub

    ''' <summary>
    ''' The master box sets CheckBox1 to CheckBox8 to its own state; each change fires that box's
    ''' handler, which moves focus back to TreeView1.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox12.CheckedChanged
        If CheckBox12.Checked = True Then
            CheckBox1.Checked = True
            CheckBox2.Checked = True
            CheckBox3.Checked = True
            CheckBox4.Checked = True
            CheckBox5.Checked = True
            CheckBox6.Checked = True
            CheckBox7.Checked = True
            CheckBox8.Checked = True
        ElseIf CheckBox12.Checked = False Then
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
            CheckBox8.Checked = False
        End If
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' Each individual checkbox handler only returns focus to TreeView1.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        TreeView1.Focus()
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        TreeView1.Focus()
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged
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

    ''' <summary>
    ''' Public reset called by every document button before it disables its own button. It
    ''' re-enables all nine buttons, sets them back to white and closes Yazi_editoru, so at most one
    ''' document is open in the editor at a time.
    ''' </summary>
    Public Sub Dugme_Kullan()
        Gecicikabulteklifbelge.Enabled = True
        Gecicikabul.Enabled = True
        Kusurlugecicikabul.Enabled = True
        Basitkabultutanak.Enabled = True
        Kesinkabulteklifbelge.Enabled = True
        Kesinkabul.Enabled = True
        Kusurlukesinkabul.Enabled = True
        Eksikvekusurliste.Enabled = True
        Yazi_editor.Enabled = True

        Gecicikabulteklifbelge.BackColor = Color.White
        Gecicikabul.BackColor = Color.White
        Kusurlugecicikabul.BackColor = Color.White
        Basitkabultutanak.BackColor = Color.White
        Kesinkabulteklifbelge.BackColor = Color.White
        Kesinkabul.BackColor = Color.White
        Kusurlukesinkabul.BackColor = Color.White
        Eksikvekusurliste.BackColor = Color.White
        Yazi_editor.BackColor = Color.White

        Yazi_editoru.Close()

    End Sub
    ''' <summary>
    ''' Setting the form's Enabled property re-enables all of its child controls as a group.
    ''' </summary>
    Public Sub Onizcik()
        Enabled = True
    End Sub
    ''' <summary>
    ''' Unlike Dugme_Kullan, this only restores Enabled: button colors stay as they were and the
    ''' editor is not closed.
    ''' </summary>
    Public Sub Dugme_cik()
        Gecicikabulteklifbelge.Enabled = True
        Gecicikabul.Enabled = True
        Kusurlugecicikabul.Enabled = True
        Basitkabultutanak.Enabled = True
        Kesinkabulteklifbelge.Enabled = True
        Kesinkabul.Enabled = True
        Kusurlukesinkabul.Enabled = True
        Eksikvekusurliste.Enabled = True
        Yazi_editor.Enabled = True
    End Sub
    ''' <summary>
    ''' Returns True when the target job has no stored password or the user types it correctly. It
    ''' returns False on a wrong entry, a missing or unreadable inselktes.met, or a failed
    ''' connection check in "KULLANICI" mode.
    ''' </summary>
    Public Function Gorduzelt() As Boolean
        Dim kelime As String = ""
        Dim kayitli As String
        ' Errors from Agbag are swallowed and bagyokdevam decides instead; Exit Function at that
        ' point returns the default value False.
        If bilgisayar_sec = "KULLANICI" Then
            Try
                Agbag()
            Catch
            End Try
            If bagyokdevam = False Then Exit Function
        End If
        Try
            ' The password file is the target job's: the year chosen in Combo, the selected node's
            ' folder name.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "inselktes.met") <> "" Then

                ' File number 32 is fixed and opened read-only in Random mode with 1500-byte
                ' records; if the open throws, the outer Catch reports a damaged file.
                FileOpen(32, galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "inselktes.met", OpenMode.Random, OpenAccess.Read, , 1500)
            Else
                MsgBox("Dosya içeriği bozulmuş olabilir!", MsgBoxStyle.Critical, "Hata")
                Gorduzelt = False : Exit Function
            End If
            Try
                ' Each pass reads record 2 into kelime. Finally closes file 32 even when a read
                ' throws, so a later call can open the same file number again.
                Do While Not EOF(32)
                    FileGet(32, kelime, 2)
                Loop
            Finally
                FileClose(32)
            End Try
            ' The stored record goes through Sayi_Yazi and is then trimmed; a blank result means
            ' the job has no password.
            kayitli = Trim(Sayi_Yazi(kelime))
        Catch
            MsgBox("Dosya içeriği bozulmuş olabilir!", MsgBoxStyle.Critical, "Hata")
            Gorduzelt = False : Exit Function
        End Try
        ' A job without a password skips the prompt and passes straight away.
        If kayitli = "" Then
            Gorduzelt = True
        Else
            Dim sifre As String
            ' InputBox returns "" when the user presses Cancel, which never matches a non-empty
            ' stored value, so Cancel counts as a wrong password.
            sifre = InputBox("ŞİFRENİZİ GİRİN")
            If sifre = kayitli Then
                Gorduzelt = True
            Else
                MsgBox("Yanlış Şifre Girdiniz!", MsgBoxStyle.Critical, "Hatalı Giriş ...")
                Gorduzelt = False
            End If
        End If

    End Function

End Class
