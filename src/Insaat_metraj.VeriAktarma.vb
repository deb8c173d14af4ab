' Fills cells of AxMSFlexGrid1 from two SQLite tables and copies the open job's .met files into
' another job folder. Verial_Click chooses its mode from whichever of Metrajicmali or Tarifler is
' disabled. It queries through the shared baglanti connection, adaptor and table, and its Finally
' closes the connection whether or not the queries fail. The copy runs in a fixed order:
' Combo_SelectedIndexChanged lists one year's job folders in TreeView1, TreeView1_AfterSelect sets
' Veriaktartamam's text to KAYDET only for a valid target, and Veriaktartamam_Click checks that
' text before copying the ticked file groups. The two navigation handlers call Sonkaydet and
' refuse to leave while kesifguncel is set.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.IO
Imports System.Management
Imports Microsoft.Win32
Imports System.Data.SQLite

Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the Veri_bankasi form in front in a normal window state; On Error Resume Next lets any
    ''' error from these three calls pass silently.
    ''' </summary>
    Private Sub Veribank_Click(sender As Object, e As EventArgs) Handles Veribank.Click
        On Error Resume Next
        Veri_bankasi.Show()
        Veri_bankasi.BringToFront()
        Veri_bankasi.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Fills grid cells from the databank in one of two modes. With Metrajicmali disabled it fills
    ''' unit and price; with Tarifler disabled it fills descriptions; with neither disabled it only
    ''' opens and closes the connection. Every exit, including the early Exit Sub after an empty
    ''' year, passes through Finally.
    ''' </summary>
    Private Sub Verial_Click(sender As Object, e As EventArgs) Handles Verial.Click
        Try

            With AxMSFlexGrid1
                Dim Yilsecimi As String

                ' baglanti is shared by the form, so it is opened only when closed, to avoid
                ' opening it twice.
                If baglanti.State = ConnectionState.Closed Then
                    baglanti.Open()
                End If
                ' The shared DataSet ds is emptied before the run; the lookups below fill the
                ' separate table instead.
                ds.Clear()
                If Metrajicmali.Enabled = False Then
                    ' InputBox returns an empty string both on Cancel and on a cleared box, so the
                    ' Length test below ends the handler in either case; the current year is
                    ' prefilled as text.
                    Yilsecimi = InputBox("HANGİ YILIN BİRİM FİYATLARINI ALMAK İSTİYORSUNUZ.", "YIL SEÇİMİ", Year(Now).ToString())
                    If Yilsecimi.Length = 0 Then
                        Exit Sub
                    End If
                    ' Form1 serves only as a two-step progress display: 1 before the loop and 2
                    ' after it, with no per-row updates.
                    Form1.Show()
                    Form1.ProgressBar1.Maximum = 2
                    Form1.ProgressBar1.Value = 1
                    ' Row 0 is the header. A row is looked up only if column 1 is filled, column 4
                    ' holds a number and column 6 is still empty, so a price already in the grid
                    ' is never replaced.
                    For i = 1 To .Rows - 1
                        If (Trim(.TextMatrix(i, 1)) <> "" And IsNumeric(.TextMatrix(i, 4))) = True And Trim(.TextMatrix(i, 6)) = "" Then
                            ' table is reused for every row, so it must be cleared or the previous
                            ' row's results would be written again.
                            table.Clear()
                            ' Both tables are searched for the pos number in column 2 and the
                            ' chosen year, and UNION merges them, dropping rows that match in all
                            ' four columns. LIKE with no % or _ matches the whole value, ignoring
                            ' ASCII letter case in SQLite.
                            adaptor.SelectCommand() = New SQLiteCommand("SELECT Poz_No, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Fiyat_Tarihi FROM Veribankasiinsaat WHERE Poz_No Like @Pozno AND Poz_Fiyat_Tarihi=@Yil UNION Select Poz_No, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Fiyat_Tarihi FROM Veribankasiinsaat2 WHERE Poz_No Like @Pozno AND Poz_Fiyat_Tarihi=@Yil", baglanti)
                            adaptor.SelectCommand.Parameters.AddWithValue("@Pozno", Trim(.TextMatrix(i, 2)))
                            adaptor.SelectCommand.Parameters.AddWithValue("@Yil", Trim(Yilsecimi))
                            adaptor.Fill(table)
                            ' If several rows match, each overwrites columns 5 and 6, so the last
                            ' row returned wins; with no match both cells stay empty.
                            For Each drw As DataRow In table.Rows
                                .TextMatrix(i, 5) = drw("Poz_Olcu_Birimi")
                                .TextMatrix(i, 6) = drw("Poz_Birim_Fiyati").ToString
                            Next
                        End If
                    Next
                    Form1.ProgressBar1.Value = 2
                    Form1.Close()
                    ' Keshesap is called once, after every row has been filled, with the grid and
                    ' False.
                    Keshesap(AxMSFlexGrid1, False)
                ElseIf Tarifler.Enabled = False Then
                    Form1.Show()
                    Form1.ProgressBar1.Maximum = 2
                    Form1.ProgressBar1.Value = 1
                    ' Rows come in pairs: an odd row holds the pos number in column 1 and the next
                    ' even row takes its description in column 2.
                    For i = 1 To .Rows - 1 Step 2
                        ' Example: with 7 rows, i takes 1, 3 and 5. All three pass this test,
                        ' so descriptions go into rows 2, 4 and 6.
                        If i < (.Rows - 1) Then
                            ' Only pairs whose description cell is still empty are looked up, so
                            ' existing descriptions are kept.
                            If (Trim(.TextMatrix(i, 1)) <> "" And Trim(.TextMatrix(i + 1, 2)) = "") = True Then
                                table.Clear()
                                ' This mode takes the pos number from column 1, and rows with an
                                ' empty Poz_Tarifi are excluded, so only real descriptions come
                                ' back.
                                adaptor.SelectCommand() = New SQLiteCommand("SELECT Poz_No, Poz_Tarifi FROM Veribankasiinsaat WHERE Poz_No Like @Pozno AND Poz_Tarifi <> '' UNION Select Poz_No, Poz_Tarifi FROM Veribankasiinsaat2 WHERE Poz_No Like @Pozno AND Poz_Tarifi <> ''", baglanti)
                                adaptor.SelectCommand.Parameters.AddWithValue("@Pozno", Trim(.TextMatrix(i, 1)))
                                adaptor.Fill(table)

                                For Each drw As DataRow In table.Rows
                                    .TextMatrix(i + 1, 2) = drw("Poz_Tarifi").ToString
                                    ' Sonbuyukkes runs after each description is written, with
                                    ' TextBox2 and the cell pair {2, 2}.
                                    Fonksiyonlar.Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
                                Next
                            End If
                        End If
                    Next
                    Form1.ProgressBar1.Value = 2
                    Form1.Close()

                End If
                baglanti.Close()
            End With
        Catch
            ' Any exception, from the database or from the grid, ends here with the same message.
            MsgBox("Veri Bankası Bağlantı Sağlanamadı.!")
        Finally
            Form1.Close()
            baglanti.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the folder tree for the year in Combo. The root node must already exist: it is
    ''' renamed to the year and its children are replaced by the job folders found under that year.
    ''' </summary>
    Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo.SelectedIndexChanged
        Try
            ' In KULLANICI mode Agbag runs first, before any path under galrotiadosyayolu is read.
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
            End If
            ' Clearing the button text cancels any earlier KAYDET, so a target has to be picked
            ' again from the new list.
            Veriaktartamam.Text = ""
            With TreeView1
                .Nodes(0).Text = Combo.Text
                Dim DosyaAdi As String
                With .Nodes(0)
                    .Nodes.Clear()
                    ' Dir with FileAttribute.Directory lists the entries of the year folder one
                    ' name at a time. Each later Dir() call with no arguments continues that same
                    ' listing until it returns an empty string. Only real folders are added.
                    DosyaAdi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\", FileAttribute.Directory)
                    Do While DosyaAdi <> ""
                        ' Dir with the Directory attribute returns files as well as folders, so
                        ' GetAttr confirms each entry is a folder, and . and .. are skipped.
                        ' Example: entries Is1, notes.txt and Is2 give two child nodes, Is1 and
                        ' Is2.
                        If Len(DosyaAdi) >= 1 AndAlso DosyaAdi <> "." AndAlso DosyaAdi <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & DosyaAdi) And vbDirectory) = vbDirectory Then
                            .Nodes.Add(Trim(DosyaAdi))
                        End If
                        DosyaAdi = Dir()
                    Loop
                End With
                ' ExpandAll shows the job list under the root without a click.
                .ExpandAll()
            End With
        Catch
            MsgBox("Yıl Dosyalarına Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the selected node can take the copied files and signals it through
    ''' Veriaktartamam.Text, which Veriaktartamam_Click checks before copying anything.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        On Error Resume Next
        With TreeView1
            ' Three cases are rejected: the year root, the node titled İş Dosyaları, and the job
            ' now open, because source and target would be the same folder.
            If Trim(.SelectedNode.Text) = Trim(Combo.Text) Then
                Veriaktartamam.Text = ""
            ElseIf Trim(.SelectedNode.Text) = "İş Dosyaları" Then
                Veriaktartamam.Text = ""
            ElseIf Trim(.SelectedNode.Text) = isinadi And DosyaAdlari = Trim(Combo.Text) = True Then
                Veriaktartamam.Text = ""
            Else
                Veriaktartamam.Text = "KAYDET"
            End If
        End With

    End Sub

    ''' <summary>
    ''' Copies the ticked file groups from the open job folder (DosyaAdlari\isinadi) into the
    ''' selected job folder under the Combo year, keeping each file name.
    ''' </summary>
    Private Sub Veriaktartamam_Click(sender As Object, e As EventArgs) Handles Veriaktartamam.Click
        Try
            Dim Dosyaadi As String
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
            End If
            ' Only TreeView1_AfterSelect sets KAYDET, so reaching the copy means a valid target
            ' node was selected.
            If Veriaktartamam.Text = "KAYDET" Then
                ' Gorduzelt must return True for the copy to go ahead; on False the handler stops
                ' with the button text unchanged.
                If Gorduzelt(TreeView1, Combo) = False Then Exit Sub
                If CheckBox1.Checked = True Then
                    ' Each group follows one pattern: Dir returns the file name if the source
                    ' exists and an empty string if not, so a missing file is skipped instead of
                    ' raising. CheckBox1 carries ins.met and kesins.met.
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\ins." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        ' The destination folder is not created here. If it is missing, FileCopy
                        ' throws and the Catch shows its message, and files already copied stay in
                        ' place.
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\ins.met")
                    End If
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\kesins." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\kesins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\kesins.met")
                    End If
                End If
                If CheckBox2.Checked = True Then
                    ' CheckBox2 carries purins.met and kesifins.met; the source names are built in
                    ' pieces but equal the names that are copied.
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\pur" + "ins." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\purins.met")
                    End If
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\kesifins" + "." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\kesifins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\kesifins.met")
                    End If
                End If

                If CheckBox4.Checked = True Then
                    ' CheckBox4, CheckBox5 and CheckBox6 each carry one file: mahins.met,
                    ' mahalins.met and mahal3ins.met.
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\mahins" + "." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\mahins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\mahins.met")
                    End If
                End If
                If CheckBox5.Checked = True Then
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\mahal" + "ins." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\mahalins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\mahalins.met")
                    End If
                End If
                If CheckBox6.Checked = True Then
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\mahal3" + "ins." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\mahal3ins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\mahal3ins.met")
                    End If
                End If
                If CheckBox7.Checked = True Then
                    ' CheckBox7 pairs metins.met with metisins.met.
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\metins" + "." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\metins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\metins.met")
                    End If
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\metisins." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\metisins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\metisins.met")
                    End If
                End If
                If CheckBox8.Checked = True Then
                    ' CheckBox8 carries ek1ins.met with ek1kesins.met, and CheckBox9 carries
                    ' ek2ins.met with ek2kesins.met.
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\ek1ins" + "." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ek1ins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\ek1ins.met")
                    End If
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\ek1kesins." & "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ek1kesins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\ek1kesins.met")
                    End If
                End If
                If CheckBox9.Checked = True Then
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\ek2" + "ins." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ek2ins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\ek2ins.met")
                    End If
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\ek2kesins." & "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ek2kesins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\ek2kesins.met")
                    End If
                End If
                If CheckBox10.Checked = True Then
                    ' CheckBox10 carries demins.met and demgonins.met; CheckBox11 below carries
                    ' tarifins.met alone.
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\dem" + "ins." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\demins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\demins.met")
                    End If
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\demgon" + "ins." & "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\demgonins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\demgonins.met")
                    End If
                End If
                If CheckBox11.Checked = True Then
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\tarifins" + "." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\tarifins.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\tarifins.met")
                    End If
                End If
                If CheckBox3.Checked = True Then
                    ' CheckBox3 is handled last and covers nakliyehesap.met; the order of groups
                    ' matters only when a failure stops the run partway.
                    Dosyaadi = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\nakliye" + "hesap." + "met", FileAttribute.Normal)
                    If Not Dosyaadi = "" Then
                        FileCopy(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\nakliyehesap.met", galrotiadosyayolu + "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\nakliyehesap.met")
                    End If
                End If
                ' After the copies, the picker is hidden and the main panels come back. Clearing
                ' the text stops a second click from copying again without a new selection.
                MsgBox("SEÇTİĞİNİZ VERİLER AKTARILMIŞTIR")
                Panel3.Visible = False
                TreeView1.Visible = False
                panel1.Visible = True
                panel2.Visible = True
                Panel5.Visible = True
                Veriaktartamam.Text = ""
            Else
                ' Any other text, including empty, means no valid target was chosen.
                Veriaktartamam.Text = ""
                MsgBox("İş Dosyası Seçemediniz.")
            End If
        Catch
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    ''' <summary>
    ''' Cancels the transfer and removes every tree node, root included. Combo_SelectedIndexChanged
    ''' writes to Nodes(0), so a root node has to be added back before that handler runs again or it
    ''' falls into its Catch.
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
    ''' Select-all toggle that sets CheckBox1 to CheckBox11 to its own state. Each assignment that
    ''' changes a box raises that box's CheckedChanged, which also focuses TreeView1.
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
            CheckBox9.Checked = True
            CheckBox10.Checked = True
            CheckBox11.Checked = True
        ElseIf CheckBox12.Checked = False Then
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
            CheckBox8.Checked = False
            CheckBox9.Checked = False
            CheckBox10.Checked = False
            CheckBox11.Checked = False
        End If
        ' Focus goes back to TreeView1 after a tick; each handler below for CheckBox1 to
        ' CheckBox11 does only this.
        TreeView1.Focus()
    End Sub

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

    Private Sub CheckBox9_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox9.CheckedChanged
        TreeView1.Focus()
    End Sub

    Private Sub CheckBox10_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox10.CheckedChanged
        TreeView1.Focus()
    End Sub

    Private Sub CheckBox11_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox11.CheckedChanged
        TreeView1.Focus()
    End Sub


    ''' <summary>
    ''' Sonkaydet is called first in every case, including when leaving is refused.
    ''' </summary>
    Private Sub Calismakitap_Click(sender As Object, e As EventArgs) Handles Calismakitap.Click
        Sonkaydet()
        ' While kesifguncel is set the form stays open, and the Metrajicmali button is colored
        ' Aqua to point to the page that must be visited first.
        If kesifguncel Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Me.Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        ' Otherwise this form closes, Calisma_kitaplari is shown, and Klasorsecim is called on it
        ' after Show.
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    ''' <summary>
    ''' Uses the same Sonkaydet call and kesifguncel check as Calismakitap_Click, but closes
    ''' Calisma_kitaplari as well and returns to Galrotia.
    ''' </summary>
    Private Sub Anasayfa_Click(sender As Object, e As EventArgs) Handles Anasayfa.Click
        Sonkaydet()
        If kesifguncel Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Me.Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Me.Close()
        Calisma_kitaplari.Close()
        Galrotia.Show()
    End Sub

End Class
