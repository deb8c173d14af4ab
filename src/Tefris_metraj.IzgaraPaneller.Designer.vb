Partial Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    Private WithEvents Menusatirkopyala As ToolStripMenuItem
    Private WithEvents Menuhepsinisec As ToolStripMenuItem
    Private WithEvents toolStripSeparator12 As ToolStripSeparator
    Private WithEvents Menupozekle As ToolStripMenuItem

    Friend WithEvents Panel3 As Panel

    Friend WithEvents Veriaktartamam As Button
    Friend WithEvents Veriaktariptal As Button
    Friend WithEvents CheckBox12 As CheckBox
    Friend WithEvents CheckBox9 As CheckBox
    Friend WithEvents CheckBox8 As CheckBox
    Friend WithEvents CheckBox7 As CheckBox
    Friend WithEvents CheckBox6 As CheckBox
    Friend WithEvents CheckBox5 As CheckBox
    Friend WithEvents CheckBox4 As CheckBox
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Combo As ComboBox
    Friend WithEvents TreeView1 As TreeView
    Friend WithEvents AxMSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Cikbutton As Button
    Friend WithEvents Degisbutton As Button
    Friend WithEvents Bulbutton As Button
    Friend WithEvents Ayricheck As CheckBox
    Friend WithEvents Degistext As TextBox
    Friend WithEvents Bultext As TextBox
    Friend WithEvents AxMSFlexGrid2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents YaziRengiMenu As ToolStripMenuItem
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox5 As TextBox

    Friend WithEvents Panel5 As Panel
    Friend WithEvents AxMSFlexGrid3 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Goturubedelmenu As ToolStripMenuItem
    Friend WithEvents Birimfiyatteklifmenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents Profileklemenu As ToolStripMenuItem
End Class
