Partial Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    Private WithEvents HatalariDuzeltMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PozlariSiralaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents PursantajOranMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GeneleOranMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GruplaraOranMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GorunumMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PozNGizleMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GenPursantajGizMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GenelOrangizMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PozOranlarigizMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents YaziTipleriMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents YardimMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents IcindekilerMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents HakkindaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents Menukes As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menukopyala As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuyapistir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuexelyapis As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menusil As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Menusatirsil As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuteksatir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menutumbossatir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menusatirekle As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuekleteksatir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuekle10satir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuekle100satir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Menusatirkopyala As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuhepsinisec As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Menupozekle As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents panel2 As System.Windows.Forms.Panel
    Private WithEvents Verial As System.Windows.Forms.Button
    Private WithEvents Veribank As System.Windows.Forms.Button
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents Mukayeseli As System.Windows.Forms.Button
    Private WithEvents Ekmetraj1 As System.Windows.Forms.Button
    Private WithEvents Metrajform As System.Windows.Forms.Button
    Private WithEvents Mahal3 As System.Windows.Forms.Button
    Private WithEvents Tarifler As System.Windows.Forms.Button
    Private WithEvents Mahal2 As System.Windows.Forms.Button
    Private WithEvents Mahal1 As System.Windows.Forms.Button
    Private WithEvents Pursantaj As System.Windows.Forms.Button
    Private WithEvents Metrajicmalbir As System.Windows.Forms.Button

End Class
