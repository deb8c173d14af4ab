' Prepares the form when it loads: it fills textBox1 from Sifre_reg.asisinadi, loads three GIF
' images into imageList1, and leaves only DosyaMenu usable. It copies TextBox5's font and colour
' onto other controls and fills two combo boxes with fixed choices.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    Private WithEvents Birim_Hakarkasayfa As Button
    Private WithEvents comboBox1 As ComboBox
    Private WithEvents comboBox2 As ComboBox
    Private WithEvents label2 As Label
    Private WithEvents Gotur_Hakicsayfa As Button
    Private WithEvents Birim_Hakedisozeti As Button
    Private WithEvents Birim_Kesinhesapfisi As Button
    Private WithEvents Panel2 As Panel
    Private WithEvents Gotur_kesinhesap As Button
    Private WithEvents Gotur_hakarkakap As Button
    Private WithEvents Gotur_Malzmfiyfark As Button
    Private WithEvents Gotur_hakkapak As Button
    Private WithEvents Gotur_hakozet As Button
    Private WithEvents Label3 As Label
    Private WithEvents Label4 As Label
    Private WithEvents Panel3 As Panel
    Private WithEvents Kumalatifozet As Button
    Private WithEvents Kumulatifkesinhesap As Button
    Private WithEvents ComboBox3 As ComboBox
    Private WithEvents ComboBox4 As ComboBox
    Private WithEvents Label1 As Label

    Private Sub Hakedis_kapak_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failing statement, such as a missing GIF file, is skipped and loading continues, so
        ' the form still opens.
        On Error Resume Next
        textBox1.Text = Sifre_reg.asisinadi
        ' Images are appended in call order, so they get indexes 0, 1 and 2, read from the startup
        ' folder.
        imageList1.Images.Add(Image.FromFile(Application.StartupPath + "/TLSimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath + "/Dolarsimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath + "/Eurosimge.gif"))
        DosyaMenu.Enabled = True
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False

        toolStrip1.Enabled = False

        ' TextBox5 is the style source whose ForeColor and Font are copied to textBox1, TextBox2
        ' and the grid.
        textBox1.ForeColor = TextBox5.ForeColor
        Fonksiyonlar.Text1_yazibuyuk(textBox1, True)
        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor

        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor

        AxMSFlexGrid1.Font = TextBox5.Font

        ' comboBox1 and ComboBox3 are left empty after clearing.
        comboBox1.Items.Clear()
        comboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()


        ' "ARA" takes index 0 and "KESİN" index 1, the same in ComboBox4.
        comboBox2.Items.Add("ARA")
        comboBox2.Items.Add("KESİN")

        ComboBox4.Items.Add("ARA")
        ComboBox4.Items.Add("KESİN")

    End Sub
End Class
