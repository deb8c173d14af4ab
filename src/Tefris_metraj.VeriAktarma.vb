' Copies chosen measurement files from the current job folder to another job folder, links a
' master checkbox to the file checkboxes, leaves this form for other forms, and loads the
' measurement grid from a saved file. The copy source folder is built from galrotiadosyayolu,
' DosyaAdlari and isinadi, and the target folder from Combo.Text and TreeView1.SelectedNode.Text.
' Copying runs only while the button caption is "KAYDET". Both finishing a copy and cancelling
' clear that caption, hide Panel3 and the tree, and show panel1, panel2 and Panel5 again. The
' navigation handlers and Metraj_Click call Sonkaydet first and then decide from shared flags.
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The whole handler is one Try block, so an exception from Agbag, Gorduzelt or any FileCopy
    ''' ends up in the single "could not connect to the files" message. Files already copied before
    ''' the failure stay copied.
    ''' </summary>
    Private Sub Veriaktartamam_Click(sender As Object, e As EventArgs) Handles Veriaktartamam.Click
        Try
            If bilgisayar_sec = "KULLANICI" Then
                Call Agbag()
            End If

            ' Any caption other than "KAYDET" goes to the Else branch, which clears the caption
            ' and reports that no job file was selected. This includes the empty caption left by
            ' an earlier run.
            If Veriaktartamam.Text = "KAYDET" Then
                ' When Gorduzelt returns False the handler leaves at once, before any copy, and
                ' the caption and panels stay as they are.
                If Gorduzelt(TreeView1, Combo) = False Then Return
                ' Each checkbox stands for one or two fixed file names. Dir$ returns "" when the
                ' source file is absent, so a missing file is skipped without a message. If no
                ' tree node is selected, reading SelectedNode.Text throws and the Catch message is
                ' shown.
                If CheckBox1.Checked Then
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "ris.met")
                    End If
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kesris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kesris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "kesris.met")
                    End If
                End If
                If CheckBox2.Checked Then
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "purris.met")
                    End If
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kesifris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kesifris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "kesifris.met")
                    End If
                End If
                If CheckBox4.Checked Then
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mahris.met")
                    End If
                End If
                If CheckBox5.Checked Then
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahalris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahalris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mahalris.met")
                    End If
                End If

                If CheckBox6.Checked Then
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahal3ris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahal3ris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "mahal3ris.met")
                    End If
                End If

                If CheckBox7.Checked Then
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "metris.met")
                    End If
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metisris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metisris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "metisris.met")
                    End If
                End If
                If CheckBox8.Checked Then
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1ris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1ris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "ek1ris.met")
                    End If
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1kesris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1kesris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "ek1kesris.met")
                    End If
                End If
                If CheckBox9.Checked Then
                    If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tarifris.met", FileAttribute.Normal) <> "" Then
                        FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tarifris.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "tarifris.met")
                    End If
                End If
                ' After the copies the message says the selected data have been transferred. The
                ' caption is then cleared, so clicking again without setting "KAYDET" again takes
                ' the Else branch.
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
    ''' Restores the same panels as a finished copy, but also empties the tree, so it must be filled
    ''' again before the next transfer.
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
    ''' Setting each child box raises that box's own CheckedChanged handler, but only when its value
    ''' really changes. The Else branch covers every unchecked state, since Checked is a plain
    ''' Boolean here.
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
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' This handler and the seven after it only move focus back to TreeView1, so toggling a file
    ''' box does not leave focus on the checkbox.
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
    ''' Sonkaydet runs before the flag is read, so kesifguncel reflects its result. While the flag
    ''' is True the form stays open, a warning points to the 'METRAJ İCMALİ' page, and that button
    ''' is coloured Aqua. Otherwise this form closes, Calisma_kitaplari is shown, and only then is
    ''' its Klasorsecim called.
    ''' </summary>
    Private Sub Calismakitap_Click(sender As Object, e As EventArgs) Handles Calismakitap.Click
        Sonkaydet()
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
        Else
            Me.Close()
            My.Forms.Calisma_kitaplari.Show()
            Call My.Forms.Calisma_kitaplari.Klasorsecim()
        End If
    End Sub
    ''' <summary>
    ''' Uses the same kesifguncel gate as Calismakitap_Click, but on success it closes both this
    ''' form and Calisma_kitaplari before showing Galrotia.
    ''' </summary>
    Private Sub Anasayfa_Click(sender As Object, e As EventArgs) Handles Anasayfa.Click
        Sonkaydet()
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
        Else
            Me.Close()
            My.Forms.Calisma_kitaplari.Close()
            My.Forms.Galrotia.Show()
        End If
    End Sub

    ''' <summary>
    ''' If Sonkaydet leaves geridonus True, this click is used up: the flag is cleared and nothing
    ''' loads. A later click proceeds unless the flag is set again.
    ''' </summary>
    Private Sub Metraj_Click(sender As Object, e As EventArgs) Handles Metraj.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        Else
            Call Dugme_Kullan()
        End If
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            ' When bagyokdevam is False the load stops before the undo state or the grid is
            ' touched.
            If bagyokdevam = False Then Exit Sub
        End If
        ' Each undo/redo array is reduced to indices 0 and 1, discarding earlier entries. Both
        ' counters go back to -1, so history from a previous load is not carried into this one.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' From here to the end, a failing statement stops the setup and the failure is shown
        ' in a message.
        Try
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
        ' The suffix is appended rather than assigned, so each successful load adds it again. The
        ' button is disabled further down, which normally stops a second append.
        textBox1.Text = textBox1.Text & " /tefriş-peyzaj metraj cetveli"
        Call Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            ' There are 13 columns: column 0 is the fixed header column, squeezed to width 10, and
            ' columns 1 to 12 carry the headers set below. With 4300 rows there is one header row
            ' and 4299 data rows.
            .Cols = 13
            .Rows = 4300
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1
            .FixedCols = 1

            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "AD.")
            .set_TextMatrix(0, 5, "BEN")
            .set_TextMatrix(0, 6, "EN")
            .set_TextMatrix(0, 7, "BOY")
            .set_TextMatrix(0, 8, "YÜK")
            .set_TextMatrix(0, 9, "MİNHA")
            .set_TextMatrix(0, 10, "TUTAR")
            .set_TextMatrix(0, 11, "TOPLAM")
            .set_TextMatrix(0, 12, "SATIR")

            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            ' In MSFlexGrid, alignment 4 centres the text and 1 aligns it left, vertically
            ' centred; only the item-name column 3 is left-aligned.
            .RowHeightMin = 350
            .set_RowHeight(0, 350)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 400)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1000)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3000)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 500)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 500)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 860)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 860)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 860)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 1013)
            .set_ColAlignment(9, 4)
            .set_ColWidth(10, 1013)
            .set_ColAlignment(10, 4)
            .set_ColWidth(11, 1100)
            .set_ColAlignment(11, 4)
            .set_ColWidth(12, 700)
            .set_ColAlignment(12, 4)

            Dim d As String = ""
            Dim z As String
            ' The file named rismuk.met is used only when Mukayeseli is visible and that file
            ' exists. In every other case ris.met is read.
            If Mukayeseli.Visible = True Then
                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "rismuk.met", FileAttribute.Normal) <> "" Then
                    z = "rismuk.met"
                Else
                    z = "ris.met"
                End If
            Else
                z = "ris.met"
            End If

            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & z, FileAttribute.Normal) <> "" Then

                FileOpen(61, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & z, OpenMode.Input, OpenAccess.Read)

                ' Each Input call overwrites d, so after the loop d holds only the last field
                ' read. That single string is what the grid receives.
                While Not EOF(61)
                    Input(61, d)
                End While
                ' Clip spreads d over the selection from row 1, column 1, to row 4299, column 11
                ' (Cols - 2), with tabs separating cells and carriage returns separating rows. For
                ' example, "1" & vbTab & "A" & vbCr & "2" fills rows 1 and 2 starting at column 1.
                ' Column 12 is outside this selection and is not filled here.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = d

                FileClose(61)

            End If
            ' Runs whether or not a file was found, so an empty grid is also passed to
            ' Saydirmetraj.
            Call Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)

            .Visible = True

            ' A positive Topunun(0) scrolls back to the saved top row. Zero or a negative value
            ' starts at row 1.
            If Topunun(0) > 0 Then
                .TopRow = Topunun(0)
            Else
                .TopRow = 1
            End If
        End With
        ' The Metraj button and both page-step tools are disabled once the sheet has loaded, so
        ' the load is not repeated until they are enabled again.
        Metraj.Enabled = False
        Me.Metraj.BackColor = Color.LightGray
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        ' The second grid is emptied and sized to 9 columns and 4300 rows; its headers are not set
        ' here.
        With AxMSFlexGrid2
            .Clear()
            .Cols = 9
            .Rows = 4300
        End With
        Catch ex As Exception
            ' File number 61 is closed here too, so a failure between FileOpen and FileClose does
            ' not leave it open for the next load. The message says the measurement file could not
            ' be loaded and adds the exception text.
            FileClose(61)
            MsgBox("Metraj dosyası yüklenemedi. " & ex.Message, MsgBoxStyle.Critical, "Uyarı")
        End Try

    End Sub

End Class
