Partial Class Artan_imalat
    Inherits System.Windows.Forms.Form

    Friend WithEvents Veriaktariptal As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents VerileriaktarMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AxMSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Private WithEvents Yazieditor As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Private WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents AxMSFlexGrid2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents AxMSFlexGrid3 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Cikbutton As System.Windows.Forms.Button
    Friend WithEvents Bulbutton As System.Windows.Forms.Button
    Friend WithEvents Ayricheck As System.Windows.Forms.CheckBox
    Friend WithEvents Bultext As System.Windows.Forms.TextBox
    Private WithEvents Artanimalatfiyatteklif As System.Windows.Forms.Button
    Friend WithEvents imageList1 As System.Windows.Forms.ImageList
    Private WithEvents DuzenMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KesMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KopyalaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents YapistirMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SilMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WordBelgesineDonMenu As System.Windows.Forms.ToolStripMenuItem
End Class
