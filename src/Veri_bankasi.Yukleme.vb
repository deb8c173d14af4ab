' Prepares the data bank form and closes it on request. On load, it compares the last write time
' of a .s3db file beside the executable with a saved setting and ends the application if they
' differ. It then places the combo boxes, labels and panels, fills the first category list, and
' sets the two buttons' state and captions from values read through Sifre_reg.DegerOku. Finally it
' matches fonts and colours to TextBox5 and clears two shared Sifre_reg values.
Partial Public Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    Private WithEvents Menukes As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menukopyala As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuyapistir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuexelyapistir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menusil As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Menugerial As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuilerigit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuhepsinisec As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents Poza_git As System.Windows.Forms.Button
    Private WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Private WithEvents Label5 As System.Windows.Forms.Label

    Private Sub Veri_bankasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any error from here to the end of the handler is skipped, so the remaining steps still
        ' run after a failing one.
        On Error Resume Next
        Dim Dosyayol1 As String

        Dim kaydettarih1 As String


        Dosyayol1 = Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db"
        kaydettarih1 = System.IO.File.GetLastWriteTime(Dosyayol1).ToString
        ' Both sides are compared as text, so the time must format exactly as it did when the
        ' setting was saved. End stops the whole process, not just this form.
        If kaydettarih1 <> My.Settings.Vyazimtarih Then End


        ComboBox1.Left = 12
        ComboBox1.Top = 63
        ComboBox2.Left = 12
        ComboBox2.Top = 119
        ComboBox3.Left = 12
        ComboBox3.Top = 175
        label1.Top = 42
        label2.Top = 100
        Label3.Top = 155
        panel1.Top = 29
        panel2.Top = 101

        ComboBox1.Items.Add("İNŞAAT İŞLERİ")
        ComboBox1.Items.Add("TESİSAT İŞLERİ")
        ComboBox1.Items.Add("ELEKTRİK İŞLERİ")
        ComboBox1.Items.Add("TEFRİŞ-PEYZAJ İŞLERİ")
        ComboBox1.Items.Add("PROFİL KİTAPLARI")

        ' The checks run in order and the first match wins. If none matches, both buttons keep
        ' their designer text and enabled state.
        If "TEK" = Sifre_reg.DegerOku("Galrotia Kullanıcı", "TEK") Then
            Button1.Enabled = False
            Veribank_gonder.Enabled = False
            Button1.Text = "KENDİ VERİLERİNİZ"
        ElseIf "KENDİVERİ" = Sifre_reg.DegerOku("Veri Bankası Yolu", "KENDİVERİ") Then
            Button1.Text = "KENDİ VERİLERİNİZ"
            Veribank_gonder.Text = "Diğer Veri Bankasına Gönder"
        ElseIf "ANAVERİ" = Sifre_reg.DegerOku("Veri Bankası Yolu", "ANAVERİ") Then
            Button1.Text = "ANA BİLGİSAYAR VERİLERİ"
            Veribank_gonder.Text = "Kendi Veri Bankana Getir"
        End If

        ContextMenuStrip1.Enabled = False
        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font
        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        ' These two shared values are reset each time the form loads.
        Sifre_reg.saytablo = 0
        Sifre_reg.veriadi = ""
    End Sub

    Private Sub Cik_Click(sender As Object, e As EventArgs) Handles Cik.Click
        Me.Close()
    End Sub


End Class
