' Loads and drives the form that edits a grid of items and their prices. On load it fills image
' lists and combo boxes, reads book names from a SQLite table and disables the editing menus. It
' then reads a fixed-record job file to restore two semisye entries and to pick which of the two
' pricing-mode menu items is checked. Verial fills grid cells from three SQLite tables, fetching
' either unit prices or descriptions depending on which menu is disabled. Choosing a folder in
' Combo lists its subfolders in TreeView1, and selecting a node decides whether Veriaktartamam
' shows "KAYDET". Closing the form reopens Calisma_kitaplari.
Imports System.Data.SQLite
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Convert
Imports System.Net.Sockets
Imports System.Math
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These buttons are declared WithEvents, but here only their visibility is touched: the Escape
    ''' key hides Kaydet_birfiy and Kaydet_prf.
    ''' </summary>
    Private WithEvents Kaydet_prf As System.Windows.Forms.Button
    Private WithEvents Kaydet_birfiy As System.Windows.Forms.Button
    Private WithEvents Goturubedelicmal As System.Windows.Forms.Button
    Private WithEvents Birimfiyatmukayeseli As System.Windows.Forms.Button
    Private WithEvents Teklificmal As System.Windows.Forms.Button

    Private Sub Tefris_metraj_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With On Error Resume Next, a missing image file or a failed query does not stop the
        ' load. The statements after it still run, so the form can end up only partly filled.
        On Error Resume Next
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/TLSimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Dolarsimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Eurosimge.gif"))
        textBox1.Text = sifre_reg.asisinadi
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        BulMenu.Enabled = False
        ToolStrip1.Enabled = False
        textBox1.ForeColor = TextBox5.ForeColor
        Text1_yazibuyuk(textBox1, False)
        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font
        ComboBox1.Items.Add("İNŞAAT İŞLERİ")
        ComboBox1.Items.Add("TESİSAT İŞLERİ")
        ComboBox1.Items.Add("ELEKTRİK İŞLERİ")
        ComboBox1.Items.Add("TEFRİŞ-PEYZAJ İŞLERİ")
        ComboBox1.Text = My.Settings.tefrisbrans
        ComboBox6.Items.Add("Götürü Bedel")
        ComboBox6.Items.Add("Birim Fiyat Teklif")
        kitapsecins = My.Settings.tefriskitap
        kesifguncel = False
        ' oransec1 wins when both settings are True. When neither is set, both menu checks keep
        ' their designer values.
        If My.Settings.oransec1 = True Then
            GeneleOranMenu.Checked = True
            GruplaraOranMenu.Checked = False
        ElseIf My.Settings.oransec2 = True Then
            GeneleOranMenu.Checked = False
            GruplaraOranMenu.Checked = True
        End If
        Dim kadap As SQLite.SQLiteDataAdapter = New SQLiteDataAdapter
        Dim ktblo As DataTable = New DataTable
        ' State is compared to False, which matches ConnectionState.Closed (0), so Open runs only
        ' on a closed connection.
        If prfbaglanti.State = False Then prfbaglanti.Open()
        kadap.SelectCommand = New SQLiteCommand("Select * FROM VeribankasiKitaplariprofil", prfbaglanti)
        ktblo.Clear()
        kadap.Fill(ktblo)
        ComboBox4.Items.Clear()
        ComboBox4.Text = ""
        Dim sor As DataRow
        ' veriprfno is appended in the same order as the ComboBox4 items. Each book name therefore
        ' lines up with its Poz_Kitaplik_Sirasi value by position.
        For Each sor In ktblo.Rows
            ComboBox4.Items.Add((sor("Kitaplar")))
            veriprfno.Add((sor("Poz_Kitaplik_Sirasi")))
        Next
        prfbaglanti.Close()
        ComboBox4.Text = My.Settings.prfkitap
        kitapdegistimi = True
        prfkitapdegistimi = True
        ' For "KULLANICI", load stops here when bagyokdevam is False, and the pricing-mode menus
        ' below keep their designer state.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        Dim sondurum, metrajtibisart As String

        sondurum = ""
        metrajtibisart = ""

        ' Resetting kayitno makes the record numbers start at 1 for the read loop.
        sifre_reg.kayitno = 0
        If Dir(sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & sifre_reg.DosyaAdlari & "\" & sifre_reg.isinadi & "\icsonins.met", FileAttribute.Normal) <> "" Then
            Err.Clear()
            ' Opened as random access with 200-byte records. Records are read one by one until EOF
            ' or an error. Record 2 goes to semisye(0), record 4 to semisye(1) and record 17 to
            ' sondurum. A file with only 10 records leaves sondurum empty.
            FileOpen(23, sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & sifre_reg.DosyaAdlari & "\" & sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, , 200)
            Do Until Err.Number <> 0 OrElse EOF(23)
                sifre_reg.kayitno = sifre_reg.kayitno + 1
                FileGet(23, metrajtibisart, sifre_reg.kayitno)
                If sifre_reg.kayitno = 2 Then
                    semisye(0) = metrajtibisart
                ElseIf sifre_reg.kayitno = 4 Then
                    semisye(1) = metrajtibisart
                ElseIf sifre_reg.kayitno = 17 Then
                    sondurum = metrajtibisart
                End If
            Loop
            FileClose(23)
        End If

        ' Any other value, including empty, falls to the default, which checks Goturubedelmenu.
        If sondurum = "birim fiyat teklif" Then
            Goturubedelmenu.Checked = False
            Birimfiyatteklifmenu.Checked = True
        ElseIf sondurum = "götürü bedel" Then
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
        Else
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
        End If
    End Sub

    Private Sub Tefris_metraj_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False

            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
        End If
    End Sub

    Private Sub Tefris_metraj_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' kesifguncel is set False on load, so this warning appears only if something set it True
        ' during the session.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. Güncellemek için 'METRAJ İCMALİ' sayfasına giriş yapmadınız.", MsgBoxStyle.Critical, "Uyarı")
        End If
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    Private Sub Veribank_Click(sender As Object, e As EventArgs) Handles Veribank.Click
        On Error Resume Next
        Veri_bankasi.Show()
        Veri_bankasi.BringToFront()
        Veri_bankasi.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Verial_Click(sender As Object, e As EventArgs) Handles Verial.Click
        Dim Mg As AxMSFlexGridLib.AxMSFlexGrid
        Dim kno As Integer, yil As String
        Try
            Mg = AxMSFlexGrid1
            If baglanti.State = False Then
                baglanti.Open()
            End If
            ds.Clear()
            ' The mode depends on which menu is disabled: Metrajicmali disabled means prices are
            ' filled, Tarifler disabled means descriptions are filled. If neither is disabled, the
            ' connection is only opened and closed.
            If Metrajicmali.Enabled = False Then
                yil = InputBox("HANGİ YILIN BİRİM FİYATLARINI ALMAK İSTİYORSUNUZ.", "YIL SEÇİMİ", Year(Now).ToString)
                ' Cancelling the InputBox returns an empty string. Exit Sub inside Try still runs
                ' Finally, so the connection and Form1 are closed.
                If yil.Length = 0 Then Exit Sub
                Form1.Show()
                Form1.ProgressBar1.Maximum = 2
                Form1.ProgressBar1.Value = 1
                For kno = 1 To (Mg.Rows - 1)
                    ' A row is filled only if column 1 is non-empty, column 4 is numeric and
                    ' column 6 is empty, so prices already entered are not overwritten. And
                    ' evaluates all three tests.
                    If Trim(Mg.TextMatrix(kno, 1)) <> "" And IsNumeric(Mg.TextMatrix(kno, 4)) = True And Trim(Mg.TextMatrix(kno, 6)) = "" Then
                        table.Clear()
                        ' The UNION spans three tables, filtered by the same item number and year.
                        ' When several rows match, each one overwrites columns 5 and 6, so the
                        ' last row returned wins. For example, two matches leave the second row's
                        ' unit and price.
                        Dim fiyatkomut As New SQLiteCommand("SELECT Poz_No, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Fiyat_Tarihi FROM Veribankasiinsaat WHERE Poz_No Like @pozno AND Poz_Fiyat_Tarihi=@yil UNION " & _
                                                            "Select Poz_No, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Fiyat_Tarihi FROM Veribankasiinsaat2 WHERE Poz_No Like @pozno AND Poz_Fiyat_Tarihi=@yil UNION " & _
                                                            "Select Poz_No, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Fiyat_Tarihi FROM Veribankasitefris WHERE Poz_No Like @pozno AND Poz_Fiyat_Tarihi=@yil", baglanti)
                        fiyatkomut.Parameters.AddWithValue("@pozno", Trim(Mg.TextMatrix(kno, 2)))
                        fiyatkomut.Parameters.AddWithValue("@yil", Trim(yil))
                        adaptor.SelectCommand = fiyatkomut
                        adaptor.Fill(table)
                        For Each row As DataRow In table.Rows
                            Mg.TextMatrix(kno, 5) = CType(row("Poz_Olcu_Birimi"), String)
                            Mg.TextMatrix(kno, 6) = row("Poz_Birim_Fiyati").ToString
                        Next
                    End If
                Next
                Form1.ProgressBar1.Value = 2
                Form1.Close()
                ' Keshesap runs once after all prices are written, so its results reflect the
                ' newly filled column 6.
                Keshesap(AxMSFlexGrid1, False)
            ElseIf Tarifler.Enabled = False Then
                Form1.Show()
                Form1.ProgressBar1.Maximum = 2
                Form1.ProgressBar1.Value = 1
                ' Rows come in pairs: the item number is on odd row kno, and its description goes
                ' in column 2 of row kno+1. With Rows = 6, kno takes 1, 3 and 5, and 5 is skipped
                ' by the guard because row 6 does not exist.
                For kno = 1 To (Mg.Rows - 1) Step 2
                    If kno <= Mg.Rows - 2 Then
                        ' A description is fetched only when the row below has no text in column
                        ' 2, so existing descriptions are kept.
                        If Trim(Mg.TextMatrix(kno, 1)) <> "" And Trim(Mg.TextMatrix((kno + 1), 2)) = "" Then
                            table.Clear()
                            Dim tarifkomut As New SQLiteCommand("SELECT Poz_No, Poz_Tarifi FROM Veribankasiinsaat WHERE Poz_No Like @pozno AND Poz_Tarifi <> '' UNION " & _
                                                                "Select Poz_No, Poz_Tarifi FROM Veribankasiinsaat2 WHERE Poz_No Like @pozno AND Poz_Tarifi <> '' UNION " & _
                                                                "Select Poz_No, Poz_Tarifi FROM Veribankasitefris WHERE Poz_No Like @pozno AND Poz_Tarifi <> ''", baglanti)
                            tarifkomut.Parameters.AddWithValue("@pozno", Trim(Mg.TextMatrix(kno, 1)))
                            adaptor.SelectCommand = tarifkomut
                            adaptor.Fill(table)
                            For Each row As DataRow In table.Rows
                                Mg.TextMatrix(kno + 1, 2) = row("Poz_Tarifi").ToString
                                ' Sonbuyukkes is called after each description is written, with
                                ' the cell {2, 2} and TextBox2.
                                Sonbuyukkes(Me, AxMSFlexGrid1, Me.TextBox2, {2, 2})
                            Next
                        End If
                    End If
                Next
                Form1.ProgressBar1.Value = 2
                Form1.Close()
            End If
            baglanti.Close()
            Mg = Nothing
        Catch
            MsgBox("Veri Bankası Bağlantı Sağlanamadı.!")
        Finally
            baglanti.Close()
            Form1.Close()
        End Try
    End Sub

    Private Sub Combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo.SelectedIndexChanged
        Dim Sonuc As String
        Try
            ' For "KULLANICI", Agbag runs again before the folder is scanned.
            If bilgisayar_sec = "KULLANICI" Then Agbag()
            Veriaktartamam.Text = ""
            With TreeView1
                ' The root node is renamed to the chosen folder, and its children are rebuilt from
                ' scratch on each selection change.
                .Nodes.Item(0).Text = Combo.Text
                With .Nodes.Item(0)
                    .Nodes.Clear()
                    ' Dir with the Directory attribute also returns plain files, so GetAttr keeps
                    ' only directories. "." and ".." are skipped explicitly.
                    Sonuc = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\", FileAttribute.Directory)
                    Do While Not Sonuc = ""
                        If Len(Sonuc) >= 1 AndAlso Sonuc <> "." AndAlso Sonuc <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & Sonuc) And vbDirectory) = vbDirectory Then .Nodes.Add(Trim(Sonuc))
                        Sonuc = Dir()
                    Loop
                End With
                .ExpandAll()
            End With
        Catch
            MsgBox("Yıl Dosyalarına Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        On Error Resume Next
        With TreeView1
            ' "KAYDET" appears only for a node that is not the root, not "İş Dosyaları" and not
            ' the open job inside its own folder. Any other job node, or the same job name under
            ' another folder, enables it.
            If Trim(.SelectedNode.Text) = Trim(Combo.Text) Then
                Veriaktartamam.Text = ""
            ElseIf Trim(.SelectedNode.Text) = "İş Dosyaları" Then
                Veriaktartamam.Text = ""
            ElseIf Trim(.SelectedNode.Text) = sifre_reg.isinadi And sifre_reg.DosyaAdlari = Trim(Combo.Text) Then
                Veriaktartamam.Text = ""
            Else
                Veriaktartamam.Text = "KAYDET"
            End If
        End With
    End Sub

End Class
