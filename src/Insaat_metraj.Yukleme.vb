' Sets up the measurement form and handles its Escape key and closing. On load it adds the
' currency images, disables the editing menus and toolbar, fills the combo lists, and loads the
' profile books from SQLite. It then restores the saved settings and may stop early after Agbag.
' If it continues, it reads the job's icsonins.met file to pick the contract-type menu. Escape
' hides the pickers and buttons. Closing warns while kesifguncel is True, then returns to
' Calisma_kitaplari.
Imports System.Data.OleDb
Imports System.Data.Common
Imports VB = Microsoft.VisualBasic
Imports System.Data.SQLite

Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    Private WithEvents Kaydet_birfiy As System.Windows.Forms.Button
    Private WithEvents Kaydet_prf As System.Windows.Forms.Button
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents Birimfiyatmukayeseli As System.Windows.Forms.Button
    Private WithEvents NakliyeHes As System.Windows.Forms.Button
    Private WithEvents Kaydetyukbos As System.Windows.Forms.Button
    Private WithEvents Kaydet_birfiy1 As System.Windows.Forms.Button
    Private WithEvents Rayicyuk As System.Windows.Forms.Button
    Private WithEvents Pozyuk As System.Windows.Forms.Button

    Private Sub Insaat_metraj_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With Resume Next, a missing image file or a failed query does not end the load, so the
        ' following lines still run.
        On Error Resume Next

        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/TLSimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Dolarsimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Eurosimge.gif"))

        TextBox1.Text = asisinadi
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        BulMenu.Enabled = False
        ToolStrip1.Enabled = False

        TextBox1.ForeColor = TextBox5.ForeColor
        Text1_yazibuyuk(TextBox1, False)
        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font

        ComboBox1.Items.Add("İNŞAAT İŞLERİ")
        ComboBox1.Items.Add("TESİSAT İŞLERİ")
        ComboBox1.Items.Add("ELEKTRİK İŞLERİ")
        ComboBox1.Items.Add("TEFRİŞ-PEYZAJ İŞLERİ")
        ComboBox1.Text = My.Settings.branssec

        ComboBox6.Items.Add("Götürü Bedel")
        ComboBox6.Items.Add("Birim Fiyat Teklif")

        ' The Closed handler shows its warning only while this flag is True, so each new load
        ' starts with no pending warning.
        kesifguncel = False

        Dim adaptor As New SQLiteDataAdapter
        Dim tablo As New DataTable

        If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()

        adaptor.SelectCommand = New SQLiteCommand("Select * FROM VeribankasiKitaplariprofil", prfbaglanti)
        tablo.Clear()
        adaptor.Fill(tablo)

        ' ComboBox4 gets each book name in the same loop that adds its Poz_Kitaplik_Sirasi to
        ' veriprfno, so the two lists stay in the same row order.
        ComboBox4.Items.Clear()
        ComboBox4.Text = ""
        For Each dr As DataRow In tablo.Rows
            ComboBox4.Items.Add(dr("Kitaplar"))
            veriprfno.Add(dr("Poz_Kitaplik_Sirasi"))
        Next
        prfbaglanti.Close()


        ComboBox4.Text = My.Settings.prfkitap
        kitapsecins = My.Settings.pkitapsec
        kitapdegistimi = True
        prfkitapdegistimi = True

        If My.Settings.oransec1 Then
            GeneleOranMenu.Checked = True
            GruplaraOranMenu.Checked = False
        ElseIf My.Settings.oransec2 Then
            GeneleOranMenu.Checked = False
            GruplaraOranMenu.Checked = True
        End If
        ' The flag is read above before it is reset, so GruplaraOranMenu is checked again on a
        ' later load only if oransec2 is set to True anew.
        My.Settings.oransec2 = False

        ' In KULLANICI mode, Agbag runs first; if it leaves bagyokdevam False, the file read and
        ' the ComboBox8 and ComboBox9 lists below are skipped.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        Dim metrajbaslikgir As String
        Dim metrajbaslikgir2 As String
        metrajbaslikgir = ""
        metrajbaslikgir2 = ""
        kayitno = 0

        ' Dir returns an empty string when the file is absent; metrajbaslikgir then stays empty
        ' and the Else branch below selects Götürü bedel.
        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met") <> "" Then
            ' Clearing Err here means the check after FileOpen sees only that call's error, not
            ' one left over from earlier lines under Resume Next.
            Err.Clear()
            ' The file is opened for random access with 200-byte records, so FileGet fetches each
            ' record by its number.
            FileOpen(23, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
            If Err.Number = 0 Then
            ' Each record is read in turn, but only three are kept: record 2 goes to semisye(0),
            ' record 4 to semisye(1), and record 17 to the contract type.
            Do While Not EOF(23)
                kayitno = kayitno + 1
                FileGet(23, metrajbaslikgir2, kayitno)

                If kayitno = 2 Then semisye(0) = metrajbaslikgir2
                If kayitno = 4 Then semisye(1) = metrajbaslikgir2
                If kayitno = 17 Then metrajbaslikgir = metrajbaslikgir2
            Loop
            FileClose(23)
            End If
        End If

        ' The match is exact and lowercase, so text such as "Birim Fiyat Teklif" falls to the
        ' default branch.
        If metrajbaslikgir = "birim fiyat teklif" Then
            Goturubedelmenu.Checked = False
            Birimfiyatteklifmenu.Checked = True
        ElseIf metrajbaslikgir = "götürü bedel" Then
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
        Else
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
        End If

        ComboBox8.Items.Clear()
        ComboBox8.Items.Add("Ocaktan")
        ComboBox8.Items.Add("Fabrikadan")

        ComboBox9.Items.Clear()
        ComboBox9.Items.Add("Evet")
        ComboBox9.Items.Add("Hayır")

    End Sub


    Private Sub Insaat_metraj_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox10.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False
            Kaydet_birfiy1.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
        End If
    End Sub


    Private Sub Insaat_metraj_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        ' The flag still being True means data was entered but the summary page was not opened to
        ' update it, which the message reports.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. Güncellemek için 'METRAJ İCMALİ' sayfasına giriş yapmadınız.", MsgBoxStyle.Critical, "Uyarı")
        End If

        ' The work-books form is shown again and Klasorsecim is called after this form has closed.
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()

    End Sub


End Class
