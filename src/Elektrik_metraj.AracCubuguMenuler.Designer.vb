Partial Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    Private WithEvents textBox1 As System.Windows.Forms.TextBox
#Region "Events"
    Private WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Private WithEvents Toolkaydet As System.Windows.Forms.ToolStripButton
    Private WithEvents Toolbul As System.Windows.Forms.ToolStripButton
    Private WithEvents Toolgerial As System.Windows.Forms.ToolStripButton
    Private WithEvents Toolilerigit As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Toolonizleme As System.Windows.Forms.ToolStripButton
    Private WithEvents Toolyazdir As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Toolpozekle As System.Windows.Forms.ToolStripButton
    Private WithEvents Toolyardim As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Toolsayfageri As System.Windows.Forms.ToolStripButton
    Private WithEvents Toolsayfaileri As System.Windows.Forms.ToolStripButton

    Private WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Private WithEvents DosyaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KaydetMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VerileriAktarMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OnizlemeMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents YazdirMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BulMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents CalismaKitaplariMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AnaSayfaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DuzenMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KesMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KopyalaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents YapistirMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExelYapistirMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SilMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SatirSilMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TekSatirsilMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TumBosSatirlarMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SatirEkleMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TekSatirekleMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Satirekle10Menu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Satirekle100Menu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents satırKopyalaToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SatirKopyalaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents HepsiniSecMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents PozEkleMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AraclarMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OtamatikKaydetmeMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents VarsayilanBFKSecMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
#End Region
End Class
