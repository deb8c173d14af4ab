' Partial form class that declares its toolbar buttons, combo boxes and action buttons, and
' prepares the form's starting state when it loads. The Load handler sets the menus and toolbar,
' copies TextBox5's font and colour onto other controls, fills three combo boxes with fixed
' choices and reads kitapsecins from the saved settings.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets any part of this partial class attach to these controls' events with Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents Toolilerigit As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Toolonizleme As System.Windows.Forms.ToolStripButton
    Private WithEvents Toolyazdir As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Toolyardim As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents comboBox2 As System.Windows.Forms.ComboBox
    Private WithEvents comboBox1 As System.Windows.Forms.ComboBox
    Private WithEvents Kaydet_birfiy As System.Windows.Forms.Button
    Private WithEvents Toolpozekle As System.Windows.Forms.ToolStripButton
    Private WithEvents Revizehesap As System.Windows.Forms.Button
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents Kaydetyukbos As System.Windows.Forms.Button
    Private WithEvents Insaatmetrajicmali As System.Windows.Forms.Button
    Private WithEvents Pozyuk As System.Windows.Forms.Button
    Private WithEvents Rayicyuk As System.Windows.Forms.Button

    Private Sub Birimfiy_teklifhakedis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If any statement below fails, it is skipped and the rest still run, so the form can open
        ' only partly set up.
        On Error Resume Next
        textBox1.Text = Sifre_reg.asisinadi
        ' At load only the file menu works; the other menus and the toolbar stay disabled.
        dosyaMenu.Enabled = True
        duzenMenu.Enabled = False
        araclarMenu.Enabled = False
        gorunumMenu.Enabled = False
        ToolStrip1.Enabled = False
        silhakedis = False
        ' TextBox5 is the style source, so changing its font or colour also restyles textBox1,
        ' TextBox2 and the grid.
        textBox1.ForeColor = TextBox5.ForeColor
        Text1_yazibuyuk(textBox1, True)
        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font

        ' Each list is cleared before adding, so it holds exactly these choices, whatever the
        ' designer put there.
        comboBox2.Items.Clear()
        comboBox2.Items.Add("ARA")
        comboBox2.Items.Add("KESİN")
        ComboBox8.Items.Clear()
        ComboBox8.Items.Add("Ocaktan")
        ComboBox8.Items.Add("Fabrikadan")
        ComboBox9.Items.Clear()
        ComboBox9.Items.Add("Evet")
        ComboBox9.Items.Add("Hayır")

        ' kitapsecins is read from the saved application setting every time the form loads.
        kitapsecins = My.Settings.birimkitapsec

    End Sub

End Class
