' Prepares the Icmal form and handles its navigation to other forms. On load it locks most menus
' and the toolbar, copies TextBox5's colour and font onto other controls, loads icons and period
' choices, and reads numbered fixed-length records from icsonins.met into semis, semisye and three
' start, duration and end strings. It then sums groups of semis. The shared globals
' galrotiadosyayolu, DosyaAdlari and isinadi build every folder path. Combo fills TreeView1 with
' subfolders, and the node selected there decides whether Veriaktartamam shows "KAYDET".
Imports System.Management
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.IO
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    Private WithEvents ToolBul As ToolStripButton
    Private WithEvents Birfiytekicmal As Button
    Private WithEvents Tekfiyicmal As Button
    Private WithEvents Pursantajicmal As Button

    Private Sub Icmal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failing statement, such as a missing image file or an unreadable record, is skipped,
        ' and loading carries on with the next line.
        On Error Resume Next
        TextBox1.Text = asisinadi
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        ToolStrip1.Enabled = False
        BulMenu.Enabled = False
        TextBox1.ForeColor = TextBox5.ForeColor
        Text1_yazibuyuk(TextBox1, False)
        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor

        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font

        AxMSFlexGrid4.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid4.Font = TextBox5.Font
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/TLSimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Dolarsimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Eurosimge.gif"))
        ComboBox1.Items.Add("GÜNLÜK")
        ComboBox1.Items.Add("7 GÜNLÜK")
        ComboBox1.Items.Add("14 GÜNLÜK")
        ComboBox1.Items.Add("21 GÜNLÜK")

        Dim satir As String = ""
        ' kayitno is not local, so it is zeroed here because it serves as the explicit record
        ' number passed to FileGet.
        kayitno = 0
        ' In KULLANICI mode Agbag runs first, and if bagyokdevam comes back false the rest of the
        ' load is skipped.
        If bilgisayar_sec = "KULLANICI" Then

            Call Agbag()
            If Not bagyokdevam Then
                Exit Sub
            End If

        End If
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met") <> "" Then
            ' Opens the file in random mode with 200-byte records; file number 23 must not be in
            ' use elsewhere while it is open.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, , 200)
            ' Reads every record in order but keeps only records 1 to 5, the odd ones from 7 to
            ' 15, 22 to 25 and 39 to 41; records such as 6, 16 to 21 and 26 to 38 are read and
            ' discarded.
            Do Until EOF(23)
                kayitno = kayitno + 1
                FileGet(23, satir, kayitno)
                If kayitno = 1 Then

                    ' A numeric record changes semis only when Sayi_Yazi returns something
                    ' numeric; otherwise the earlier value of that slot stays.
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(0) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 2 Then
                    semisye(0) = satir
                ElseIf kayitno = 3 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(1) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 4 Then
                    semisye(1) = satir
                ElseIf kayitno = 5 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(2) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 7 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(3) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 9 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(4) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 11 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(5) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 13 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(6) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 15 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(7) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 22 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(10) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 23 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(11) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 24 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(12) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 25 Then
                    If IsNumeric(Sayi_Yazi(satir)) Then
                        semis(13) = Convert.ToDouble(Sayi_Yazi(satir))
                    End If
                ElseIf kayitno = 39 Then
                    isbaslama = satir
                ElseIf kayitno = 40 Then
                    issure = satir
                ElseIf kayitno = 41 Then
                    isbitim = satir
                End If
            Loop
            FileClose(23)
        End If
        ' The totals are computed even when the file is absent, from whatever semis already holds.
        ' For example, records 1, 3, 5 and 7 holding 10, 20, 30 and 40 give semis(8) = 100;
        ' semis(9) adds slots 4 to 7 and semis(14) adds slots 10 to 13.
        semis(8) = semis(0) + semis(1) + semis(2) + semis(3)
        semis(9) = semis(4) + semis(5) + semis(6) + semis(7)
        semis(14) = semis(10) + semis(11) + semis(12) + semis(13)
        ' The two menu check marks simply mirror the saved user settings.
        If My.Settings.Yakguncel_gotur = True Then
            YaklaMaliGuncelMenu.Checked = True
        Else
            YaklaMaliGuncelMenu.Checked = False
        End If
        If My.Settings.Yakguncel_bftek = True Then
            YaklaMalGuncelBFTekMenu.Checked = True
        Else
            YaklaMalGuncelBFTekMenu.Checked = False
        End If
    End Sub

    Private Sub Icmal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then

            MonthCalendar1.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Every way of closing the form passes through here, so Sonkaydet runs before
    ''' Calisma_kitaplari is shown and Klasorsecim is called.
    ''' </summary>
    Private Sub Icmal_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Sonkaydet()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    Private Sub Calismakitap_Click(sender As Object, e As EventArgs) Handles Calismakitap.Click
        ' Me.Close raises Closed, which already shows Calisma_kitaplari and calls Klasorsecim, so
        ' both run a second time on the next lines.
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub
    Private Sub Anasayfa_Click(sender As Object, e As EventArgs) Handles Anasayfa.Click
        ' Closing this form triggers Sonkaydet through the Closed handler before Calisma_kitaplari
        ' is closed and Galrotia is shown.
        Me.Close()
        Calisma_kitaplari.Close()
        Galrotia.Show()

    End Sub
    Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo.SelectedIndexChanged
        Try
            ' Unlike the load handler, bagyokdevam is not checked here, so the listing is
            ' attempted even when Agbag reports no connection.
            If bilgisayar_sec = "KULLANICI" Then

                Call Agbag()

            End If
            ' Each new selection clears the KAYDET marker before the tree is rebuilt.
            Veriaktartamam.Text = ""
            With TreeView1
                ' The root node is renamed to the chosen folder, and its children are replaced
                ' with that folder's subfolder names.
                .Nodes.Item(0).Text = Combo.Text
                Dim s As String
                With .Nodes.Item(0)
                    .Nodes.Clear()
                    ' Dir with the Directory attribute also returns plain files, so they are skipped.
                    ' Each Dir() call continues this same listing, so no other Dir call may run
                    ' inside the loop.
                    s = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\", FileAttribute.Directory)
                    Do Until s = ""
                        If Len(s) >= 1 AndAlso s <> "." AndAlso s <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & s) And FileAttribute.Directory) = FileAttribute.Directory Then .Nodes.Add(Trim(s))
                        s = Dir()
                    Loop
                End With
                .ExpandAll()
            End With
        Catch
            ' Any failure while listing, such as a missing folder, ends up in this message instead
            ' of an unhandled error.
            MsgBox("Yıl Dosyalarına Bağlantı Sağlanamadı.!")
        End Try
    End Sub
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' With no selected node the checks below fail silently, and Veriaktartamam keeps its
        ' previous text.
        On Error Resume Next
        With TreeView1
            ' The root node, the "İş Dosyaları" node and the currently open isinadi under the
            ' current DosyaAdlari clear the marker; any other node sets it to "KAYDET".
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
End Class
