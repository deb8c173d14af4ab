Partial Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Anahtar_hakedis))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.toolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Toolkaydet = New System.Windows.Forms.ToolStripButton()
        Me.Toolbul = New System.Windows.Forms.ToolStripButton()
        Me.Toolgerial = New System.Windows.Forms.ToolStripButton()
        Me.Toolilerigit = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolonizleme = New System.Windows.Forms.ToolStripButton()
        Me.Toolyazdir = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolyardim = New System.Windows.Forms.ToolStripButton()
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DosyaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KaydetMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnizlemeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YazdirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BulMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalismaKitaplariMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnaSayfaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuzenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExeldenYapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SatirKopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HepsiniSecMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AraclarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OtamatikKayMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.fark5Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.HakedisinsilinmesiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.WordBelgesineDonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GorunumMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziTipleriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziRengiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.comboBox2 = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Tefrisyesildefter = New System.Windows.Forms.Button()
        Me.Elektrikyesildefter = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.Tesisatyesildefter = New System.Windows.Forms.Button()
        Me.Insaatyesildefter = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Tefrispursantaj = New System.Windows.Forms.Button()
        Me.Elektrikpursantaj = New System.Windows.Forms.Button()
        Me.Tesisatpursantaj = New System.Windows.Forms.Button()
        Me.Insaatpursantaj = New System.Windows.Forms.Button()
        Me.Tefrisliste = New System.Windows.Forms.Button()
        Me.Elektrikliste = New System.Windows.Forms.Button()
        Me.Insaatliste = New System.Windows.Forms.Button()
        Me.Tesisatliste = New System.Windows.Forms.Button()
        Me.Caliskitap = New System.Windows.Forms.Button()
        Me.Anasay = New System.Windows.Forms.Button()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menukes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuexeldenyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusil = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menusatirkopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuhepsinisec = New System.Windows.Forms.ToolStripMenuItem()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.AxMSFlexGrid4 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Bultext = New System.Windows.Forms.TextBox()
        Me.Ayricheck = New System.Windows.Forms.CheckBox()
        Me.Bulbutton = New System.Windows.Forms.Button()
        Me.Cikbutton = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.toolStrip1.SuspendLayout()
        Me.menuStrip1.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.contextMenuStrip1.SuspendLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(0, 56)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(720, 43)
        Me.TextBox1.TabIndex = 21
        Me.TextBox1.TabStop = False
        '
        'toolStrip1
        '
        Me.toolStrip1.AutoSize = False
        Me.toolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.toolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolkaydet, Me.Toolbul, Me.Toolgerial, Me.Toolilerigit, Me.toolStripSeparator7, Me.Toolonizleme, Me.Toolyazdir, Me.toolStripSeparator, Me.Toolyardim})
        Me.toolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.toolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.toolStrip1.Name = "toolStrip1"
        Me.toolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolStrip1.Size = New System.Drawing.Size(1040, 29)
        Me.toolStrip1.TabIndex = 20
        Me.toolStrip1.Text = "toolStrip1"
        '
        'Toolkaydet
        '
        Me.Toolkaydet.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolkaydet.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Toolkaydet.Image = My.Resources.Resources.kaydet
        Me.Toolkaydet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolkaydet.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.Toolkaydet.Name = "Toolkaydet"
        Me.Toolkaydet.Size = New System.Drawing.Size(79, 26)
        Me.Toolkaydet.Text = "Kaydet"
        Me.Toolkaydet.ToolTipText = "Kaydet"
        '
        'Toolbul
        '
        Me.Toolbul.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolbul.Image = My.Resources.Resources.arama
        Me.Toolbul.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbul.Name = "Toolbul"
        Me.Toolbul.Size = New System.Drawing.Size(61, 26)
        Me.Toolbul.Text = "Bul"
        '
        'Toolgerial
        '
        Me.Toolgerial.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolgerial.Image = My.Resources.Resources.geri
        Me.Toolgerial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolgerial.Name = "Toolgerial"
        Me.Toolgerial.Size = New System.Drawing.Size(83, 26)
        Me.Toolgerial.Text = "Geri Al"
        '
        'Toolilerigit
        '
        Me.Toolilerigit.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolilerigit.Image = My.Resources.Resources.ileri
        Me.Toolilerigit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolilerigit.Name = "Toolilerigit"
        Me.Toolilerigit.Size = New System.Drawing.Size(85, 26)
        Me.Toolilerigit.Text = "İleri Git"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(6, 29)
        '
        'Toolonizleme
        '
        Me.Toolonizleme.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolonizleme.Image = My.Resources.Resources.i2
        Me.Toolonizleme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolonizleme.Name = "Toolonizleme"
        Me.Toolonizleme.Size = New System.Drawing.Size(98, 26)
        Me.Toolonizleme.Text = "Önizleme"
        '
        'Toolyazdir
        '
        Me.Toolyazdir.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolyazdir.Image = My.Resources.Resources.superbar
        Me.Toolyazdir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolyazdir.Name = "Toolyazdir"
        Me.Toolyazdir.Size = New System.Drawing.Size(79, 26)
        Me.Toolyazdir.Text = "Yazdır"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 29)
        '
        'Toolyardim
        '
        Me.Toolyardim.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolyardim.Image = My.Resources.Resources.VSDocs
        Me.Toolyardim.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolyardim.Name = "Toolyardim"
        Me.Toolyardim.Size = New System.Drawing.Size(84, 26)
        Me.Toolyardim.Text = "Yardım"
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.DuzenMenu, Me.AraclarMenu, Me.GorunumMenu, Me.YardimMenu})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(1040, 24)
        Me.menuStrip1.TabIndex = 19
        Me.menuStrip1.Text = "menuStrip1"
        '
        'DosyaMenu
        '
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KaydetMenu, Me.OnizlemeMenu, Me.YazdirMenu, Me.BulMenu, Me.toolStripMenuItem1, Me.CalismaKitaplariMenu, Me.AnaSayfaMenu})
        Me.DosyaMenu.Name = "DosyaMenu"
        Me.DosyaMenu.Size = New System.Drawing.Size(51, 20)
        Me.DosyaMenu.Text = "Dosya"
        '
        'KaydetMenu
        '
        Me.KaydetMenu.Image = My.Resources.Resources.kaydet
        Me.KaydetMenu.Name = "KaydetMenu"
        Me.KaydetMenu.Size = New System.Drawing.Size(162, 22)
        Me.KaydetMenu.Text = "Kaydet"
        '
        'OnizlemeMenu
        '
        Me.OnizlemeMenu.Image = My.Resources.Resources.i2
        Me.OnizlemeMenu.Name = "OnizlemeMenu"
        Me.OnizlemeMenu.Size = New System.Drawing.Size(162, 22)
        Me.OnizlemeMenu.Text = "Önizleme"
        '
        'YazdirMenu
        '
        Me.YazdirMenu.Image = My.Resources.Resources.superbar
        Me.YazdirMenu.Name = "YazdirMenu"
        Me.YazdirMenu.Size = New System.Drawing.Size(162, 22)
        Me.YazdirMenu.Text = "Yazdır"
        '
        'BulMenu
        '
        Me.BulMenu.Image = My.Resources.Resources.arama
        Me.BulMenu.Name = "BulMenu"
        Me.BulMenu.Size = New System.Drawing.Size(162, 22)
        Me.BulMenu.Text = "Bul"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(159, 6)
        '
        'CalismaKitaplariMenu
        '
        Me.CalismaKitaplariMenu.Name = "CalismaKitaplariMenu"
        Me.CalismaKitaplariMenu.Size = New System.Drawing.Size(162, 22)
        Me.CalismaKitaplariMenu.Text = "Çalışma Kitapları"
        '
        'AnaSayfaMenu
        '
        Me.AnaSayfaMenu.Name = "AnaSayfaMenu"
        Me.AnaSayfaMenu.Size = New System.Drawing.Size(162, 22)
        Me.AnaSayfaMenu.Text = "Ana Sayfa"
        '
        'DuzenMenu
        '
        Me.DuzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KesMenu, Me.KopyalaMenu, Me.YapistirMenu, Me.ExeldenYapistirMenu, Me.SilMenu, Me.toolStripMenuItem2, Me.SatirKopyalaMenu, Me.HepsiniSecMenu})
        Me.DuzenMenu.Name = "DuzenMenu"
        Me.DuzenMenu.Size = New System.Drawing.Size(52, 20)
        Me.DuzenMenu.Text = "Düzen"
        '
        'KesMenu
        '
        Me.KesMenu.Image = My.Resources.Resources.kes
        Me.KesMenu.Name = "KesMenu"
        Me.KesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.KesMenu.Size = New System.Drawing.Size(205, 22)
        Me.KesMenu.Text = "Kes"
        '
        'KopyalaMenu
        '
        Me.KopyalaMenu.Image = My.Resources.Resources.kopyala
        Me.KopyalaMenu.Name = "KopyalaMenu"
        Me.KopyalaMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.KopyalaMenu.Size = New System.Drawing.Size(205, 22)
        Me.KopyalaMenu.Text = "Kopyala"
        '
        'YapistirMenu
        '
        Me.YapistirMenu.Image = My.Resources.Resources.yapıştır
        Me.YapistirMenu.Name = "YapistirMenu"
        Me.YapistirMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.YapistirMenu.Size = New System.Drawing.Size(205, 22)
        Me.YapistirMenu.Text = "Yapıştır"
        '
        'ExeldenYapistirMenu
        '
        Me.ExeldenYapistirMenu.Image = My.Resources.Resources.exelsimge
        Me.ExeldenYapistirMenu.Name = "ExeldenYapistirMenu"
        Me.ExeldenYapistirMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ExeldenYapistirMenu.Size = New System.Drawing.Size(205, 22)
        Me.ExeldenYapistirMenu.Text = "Excel'den Yapıştır"
        '
        'SilMenu
        '
        Me.SilMenu.Image = My.Resources.Resources.silmek
        Me.SilMenu.Name = "SilMenu"
        Me.SilMenu.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.SilMenu.Size = New System.Drawing.Size(205, 22)
        Me.SilMenu.Text = "Sil"
        '
        'toolStripMenuItem2
        '
        Me.toolStripMenuItem2.Name = "toolStripMenuItem2"
        Me.toolStripMenuItem2.Size = New System.Drawing.Size(202, 6)
        '
        'SatirKopyalaMenu
        '
        Me.SatirKopyalaMenu.Image = My.Resources.Resources.satırkopyala
        Me.SatirKopyalaMenu.Name = "SatirKopyalaMenu"
        Me.SatirKopyalaMenu.Size = New System.Drawing.Size(205, 22)
        Me.SatirKopyalaMenu.Text = "Satır Kopyala(Ctrl+)"
        '
        'HepsiniSecMenu
        '
        Me.HepsiniSecMenu.Image = My.Resources.Resources.hepsinisec
        Me.HepsiniSecMenu.Name = "HepsiniSecMenu"
        Me.HepsiniSecMenu.Size = New System.Drawing.Size(205, 22)
        Me.HepsiniSecMenu.Text = "Hepsini Seç"
        '
        'AraclarMenu
        '
        Me.AraclarMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripSeparator1, Me.OtamatikKayMenu, Me.toolStripSeparator3, Me.fark5Menu, Me.ToolStripSeparator4, Me.HakedisinsilinmesiMenu, Me.ToolStripSeparator5, Me.WordBelgesineDonMenu})
        Me.AraclarMenu.Name = "AraclarMenu"
        Me.AraclarMenu.Size = New System.Drawing.Size(56, 20)
        Me.AraclarMenu.Text = "Araçlar"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(300, 6)
        '
        'OtamatikKayMenu
        '
        Me.OtamatikKayMenu.Checked = True
        Me.OtamatikKayMenu.CheckOnClick = True
        Me.OtamatikKayMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OtamatikKayMenu.Name = "OtamatikKayMenu"
        Me.OtamatikKayMenu.Size = New System.Drawing.Size(303, 22)
        Me.OtamatikKayMenu.Text = "Otamatik Kaydetme Açık"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(300, 6)
        '
        'fark5Menu
        '
        Me.fark5Menu.CheckOnClick = True
        Me.fark5Menu.Name = "fark5Menu"
        Me.fark5Menu.Size = New System.Drawing.Size(303, 22)
        Me.fark5Menu.Text = "%80 den az imalatın %5 farkı"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(300, 6)
        '
        'HakedisinsilinmesiMenu
        '
        Me.HakedisinsilinmesiMenu.Name = "HakedisinsilinmesiMenu"
        Me.HakedisinsilinmesiMenu.Size = New System.Drawing.Size(303, 22)
        Me.HakedisinsilinmesiMenu.Text = "Hakedişin Silinmesi (son yaptığınız hakediş)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(300, 6)
        '
        'WordBelgesineDonMenu
        '
        Me.WordBelgesineDonMenu.Image = My.Resources.Resources.exelsimge
        Me.WordBelgesineDonMenu.Name = "WordBelgesineDonMenu"
        Me.WordBelgesineDonMenu.Size = New System.Drawing.Size(303, 22)
        Me.WordBelgesineDonMenu.Text = "Excel Belgesine Dönüştür"
        '
        'GorunumMenu
        '
        Me.GorunumMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YaziTipleriMenu, Me.YaziRengiMenu})
        Me.GorunumMenu.Name = "GorunumMenu"
        Me.GorunumMenu.Size = New System.Drawing.Size(70, 20)
        Me.GorunumMenu.Text = "Görünüm"
        '
        'YaziTipleriMenu
        '
        Me.YaziTipleriMenu.Image = My.Resources.Resources.satırbaşı
        Me.YaziTipleriMenu.Name = "YaziTipleriMenu"
        Me.YaziTipleriMenu.Size = New System.Drawing.Size(129, 22)
        Me.YaziTipleriMenu.Text = "Yazı Tipleri"
        '
        'YaziRengiMenu
        '
        Me.YaziRengiMenu.Image = My.Resources.Resources.yazibüy
        Me.YaziRengiMenu.Name = "YaziRengiMenu"
        Me.YaziRengiMenu.Size = New System.Drawing.Size(129, 22)
        Me.YaziRengiMenu.Text = "Yazı Rengi"
        '
        'YardimMenu
        '
        Me.YardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerMenu, Me.HakkindaMenu, Me.ToolStripSeparator2})
        Me.YardimMenu.Name = "YardimMenu"
        Me.YardimMenu.Size = New System.Drawing.Size(56, 20)
        Me.YardimMenu.Text = "Yardım"
        '
        'IcindekilerMenu
        '
        Me.IcindekilerMenu.Image = My.Resources.Resources.VSDocs
        Me.IcindekilerMenu.Name = "IcindekilerMenu"
        Me.IcindekilerMenu.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.IcindekilerMenu.Size = New System.Drawing.Size(147, 22)
        Me.IcindekilerMenu.Text = "İçindekiler"
        '
        'HakkindaMenu
        '
        Me.HakkindaMenu.Name = "HakkindaMenu"
        Me.HakkindaMenu.Size = New System.Drawing.Size(147, 22)
        Me.HakkindaMenu.Text = "Hakkında"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(144, 6)
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.LightBlue
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel1.Controls.Add(Me.Panel6)
        Me.panel1.Controls.Add(Me.Panel3)
        Me.panel1.Controls.Add(Me.Panel4)
        Me.panel1.Controls.Add(Me.Label3)
        Me.panel1.Controls.Add(Me.Tefrisyesildefter)
        Me.panel1.Controls.Add(Me.Elektrikyesildefter)
        Me.panel1.Controls.Add(Me.label2)
        Me.panel1.Controls.Add(Me.Tesisatyesildefter)
        Me.panel1.Controls.Add(Me.Insaatyesildefter)
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.Tefrispursantaj)
        Me.panel1.Controls.Add(Me.Elektrikpursantaj)
        Me.panel1.Controls.Add(Me.Tesisatpursantaj)
        Me.panel1.Controls.Add(Me.Insaatpursantaj)
        Me.panel1.Location = New System.Drawing.Point(828, 84)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(210, 324)
        Me.panel1.TabIndex = 22
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.Azure
        Me.Panel6.Controls.Add(Me.comboBox2)
        Me.Panel6.Location = New System.Drawing.Point(115, 34)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(86, 29)
        Me.Panel6.TabIndex = 91
        '
        'comboBox2
        '
        Me.comboBox2.FormattingEnabled = True
        Me.comboBox2.Items.AddRange(New Object() {"ARA", "KESİN"})
        Me.comboBox2.Location = New System.Drawing.Point(2, 3)
        Me.comboBox2.Name = "comboBox2"
        Me.comboBox2.Size = New System.Drawing.Size(81, 24)
        Me.comboBox2.TabIndex = 23
        Me.comboBox2.TabStop = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Azure
        Me.Panel3.Controls.Add(Me.TextBox3)
        Me.Panel3.Location = New System.Drawing.Point(5, 97)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(196, 29)
        Me.Panel3.TabIndex = 86
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(3, 3)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(190, 24)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.TabStop = False
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Azure
        Me.Panel4.Controls.Add(Me.comboBox1)
        Me.Panel4.Location = New System.Drawing.Point(10, 34)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(80, 29)
        Me.Panel4.TabIndex = 90
        '
        'comboBox1
        '
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(2, 3)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(76, 24)
        Me.comboBox1.TabIndex = 17
        Me.comboBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(33, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 16)
        Me.Label3.TabIndex = 89
        Me.Label3.Text = "SÖZLEŞME BEDELİ"
        '
        'Tefrisyesildefter
        '
        Me.Tefrisyesildefter.BackColor = System.Drawing.Color.White
        Me.Tefrisyesildefter.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefrisyesildefter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefrisyesildefter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefrisyesildefter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefrisyesildefter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrisyesildefter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrisyesildefter.Location = New System.Drawing.Point(108, 274)
        Me.Tefrisyesildefter.Name = "Tefrisyesildefter"
        Me.Tefrisyesildefter.Size = New System.Drawing.Size(90, 40)
        Me.Tefrisyesildefter.TabIndex = 88
        Me.Tefrisyesildefter.TabStop = False
        Me.Tefrisyesildefter.Text = "Tefriş Peyzaj Yeşil Defter"
        Me.Tefrisyesildefter.UseVisualStyleBackColor = False
        '
        'Elektrikyesildefter
        '
        Me.Elektrikyesildefter.BackColor = System.Drawing.Color.White
        Me.Elektrikyesildefter.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrikyesildefter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrikyesildefter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrikyesildefter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrikyesildefter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikyesildefter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikyesildefter.Location = New System.Drawing.Point(108, 228)
        Me.Elektrikyesildefter.Name = "Elektrikyesildefter"
        Me.Elektrikyesildefter.Size = New System.Drawing.Size(90, 40)
        Me.Elektrikyesildefter.TabIndex = 87
        Me.Elektrikyesildefter.TabStop = False
        Me.Elektrikyesildefter.Text = "Elektrik Yeşil Defter"
        Me.Elektrikyesildefter.UseVisualStyleBackColor = False
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(90, 42)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(26, 16)
        Me.label2.TabIndex = 22
        Me.label2.Text = "VE"
        '
        'Tesisatyesildefter
        '
        Me.Tesisatyesildefter.BackColor = System.Drawing.Color.White
        Me.Tesisatyesildefter.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tesisatyesildefter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tesisatyesildefter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tesisatyesildefter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tesisatyesildefter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisatyesildefter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisatyesildefter.Location = New System.Drawing.Point(108, 181)
        Me.Tesisatyesildefter.Name = "Tesisatyesildefter"
        Me.Tesisatyesildefter.Size = New System.Drawing.Size(90, 40)
        Me.Tesisatyesildefter.TabIndex = 86
        Me.Tesisatyesildefter.TabStop = False
        Me.Tesisatyesildefter.Text = "Tesisat Yeşil Defter"
        Me.Tesisatyesildefter.UseVisualStyleBackColor = False
        '
        'Insaatyesildefter
        '
        Me.Insaatyesildefter.BackColor = System.Drawing.Color.White
        Me.Insaatyesildefter.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaatyesildefter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaatyesildefter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaatyesildefter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaatyesildefter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaatyesildefter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaatyesildefter.Location = New System.Drawing.Point(108, 135)
        Me.Insaatyesildefter.Name = "Insaatyesildefter"
        Me.Insaatyesildefter.Size = New System.Drawing.Size(90, 40)
        Me.Insaatyesildefter.TabIndex = 85
        Me.Insaatyesildefter.TabStop = False
        Me.Insaatyesildefter.Text = "İnşaat Yeşil Defter"
        Me.Insaatyesildefter.UseVisualStyleBackColor = False
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(36, 10)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(135, 16)
        Me.label1.TabIndex = 21
        Me.label1.Text = "HAKEDİŞİN NOSU"
        '
        'Tefrispursantaj
        '
        Me.Tefrispursantaj.BackColor = System.Drawing.Color.White
        Me.Tefrispursantaj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefrispursantaj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefrispursantaj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefrispursantaj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefrispursantaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrispursantaj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrispursantaj.Location = New System.Drawing.Point(8, 274)
        Me.Tefrispursantaj.Name = "Tefrispursantaj"
        Me.Tefrispursantaj.Size = New System.Drawing.Size(90, 40)
        Me.Tefrispursantaj.TabIndex = 19
        Me.Tefrispursantaj.TabStop = False
        Me.Tefrispursantaj.Text = "Tefriş-Peyzaj Pursantajı"
        Me.Tefrispursantaj.UseVisualStyleBackColor = False
        '
        'Elektrikpursantaj
        '
        Me.Elektrikpursantaj.BackColor = System.Drawing.Color.White
        Me.Elektrikpursantaj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrikpursantaj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrikpursantaj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrikpursantaj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrikpursantaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikpursantaj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikpursantaj.Location = New System.Drawing.Point(8, 228)
        Me.Elektrikpursantaj.Name = "Elektrikpursantaj"
        Me.Elektrikpursantaj.Size = New System.Drawing.Size(90, 40)
        Me.Elektrikpursantaj.TabIndex = 17
        Me.Elektrikpursantaj.TabStop = False
        Me.Elektrikpursantaj.Text = "Elektrik Pursantajı"
        Me.Elektrikpursantaj.UseVisualStyleBackColor = False
        '
        'Tesisatpursantaj
        '
        Me.Tesisatpursantaj.BackColor = System.Drawing.Color.White
        Me.Tesisatpursantaj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tesisatpursantaj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tesisatpursantaj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tesisatpursantaj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tesisatpursantaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisatpursantaj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisatpursantaj.Location = New System.Drawing.Point(8, 181)
        Me.Tesisatpursantaj.Name = "Tesisatpursantaj"
        Me.Tesisatpursantaj.Size = New System.Drawing.Size(90, 40)
        Me.Tesisatpursantaj.TabIndex = 14
        Me.Tesisatpursantaj.TabStop = False
        Me.Tesisatpursantaj.Text = "Tesisat Pursantajı"
        Me.Tesisatpursantaj.UseVisualStyleBackColor = False
        '
        'Insaatpursantaj
        '
        Me.Insaatpursantaj.BackColor = System.Drawing.Color.White
        Me.Insaatpursantaj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaatpursantaj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaatpursantaj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaatpursantaj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaatpursantaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaatpursantaj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaatpursantaj.Location = New System.Drawing.Point(8, 135)
        Me.Insaatpursantaj.Name = "Insaatpursantaj"
        Me.Insaatpursantaj.Size = New System.Drawing.Size(90, 40)
        Me.Insaatpursantaj.TabIndex = 13
        Me.Insaatpursantaj.TabStop = False
        Me.Insaatpursantaj.Text = "İnşaat Pursantajı"
        Me.Insaatpursantaj.UseVisualStyleBackColor = False
        '
        'Tefrisliste
        '
        Me.Tefrisliste.BackColor = System.Drawing.Color.White
        Me.Tefrisliste.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefrisliste.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefrisliste.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefrisliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefrisliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrisliste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrisliste.Location = New System.Drawing.Point(108, 85)
        Me.Tefrisliste.Name = "Tefrisliste"
        Me.Tefrisliste.Size = New System.Drawing.Size(90, 60)
        Me.Tefrisliste.TabIndex = 20
        Me.Tefrisliste.TabStop = False
        Me.Tefrisliste.Text = "Tefriş-Peyzaj Yapılan İşler Listesi"
        Me.Tefrisliste.UseVisualStyleBackColor = False
        '
        'Elektrikliste
        '
        Me.Elektrikliste.BackColor = System.Drawing.Color.White
        Me.Elektrikliste.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrikliste.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrikliste.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrikliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrikliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikliste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikliste.Location = New System.Drawing.Point(8, 85)
        Me.Elektrikliste.Name = "Elektrikliste"
        Me.Elektrikliste.Size = New System.Drawing.Size(90, 60)
        Me.Elektrikliste.TabIndex = 18
        Me.Elektrikliste.TabStop = False
        Me.Elektrikliste.Text = "Elektrik Yapılan İşler Listesi"
        Me.Elektrikliste.UseVisualStyleBackColor = False
        '
        'Insaatliste
        '
        Me.Insaatliste.BackColor = System.Drawing.Color.White
        Me.Insaatliste.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaatliste.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaatliste.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaatliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaatliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaatliste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaatliste.Location = New System.Drawing.Point(8, 14)
        Me.Insaatliste.Name = "Insaatliste"
        Me.Insaatliste.Size = New System.Drawing.Size(90, 60)
        Me.Insaatliste.TabIndex = 16
        Me.Insaatliste.TabStop = False
        Me.Insaatliste.Text = "İnşaat Yapılan İşler Listesi"
        Me.Insaatliste.UseVisualStyleBackColor = False
        '
        'Tesisatliste
        '
        Me.Tesisatliste.BackColor = System.Drawing.Color.White
        Me.Tesisatliste.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tesisatliste.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tesisatliste.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tesisatliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tesisatliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisatliste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisatliste.Location = New System.Drawing.Point(108, 14)
        Me.Tesisatliste.Name = "Tesisatliste"
        Me.Tesisatliste.Size = New System.Drawing.Size(90, 60)
        Me.Tesisatliste.TabIndex = 15
        Me.Tesisatliste.TabStop = False
        Me.Tesisatliste.Text = "Tesisat Yapılan İşler Listesi"
        Me.Tesisatliste.UseVisualStyleBackColor = False
        '
        'Caliskitap
        '
        Me.Caliskitap.BackColor = System.Drawing.Color.Transparent
        Me.Caliskitap.BackgroundImage = My.Resources.Resources.butongor
        Me.Caliskitap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Caliskitap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Caliskitap.FlatAppearance.BorderSize = 2
        Me.Caliskitap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Caliskitap.Location = New System.Drawing.Point(881, 583)
        Me.Caliskitap.Name = "Caliskitap"
        Me.Caliskitap.Size = New System.Drawing.Size(106, 55)
        Me.Caliskitap.TabIndex = 24
        Me.Caliskitap.TabStop = False
        Me.Caliskitap.Text = "ÇALIŞMA KİTAPLARI"
        Me.Caliskitap.UseVisualStyleBackColor = False
        '
        'Anasay
        '
        Me.Anasay.BackColor = System.Drawing.Color.Transparent
        Me.Anasay.BackgroundImage = My.Resources.Resources.butongor
        Me.Anasay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Anasay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Anasay.FlatAppearance.BorderSize = 2
        Me.Anasay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Anasay.Location = New System.Drawing.Point(881, 652)
        Me.Anasay.Name = "Anasay"
        Me.Anasay.Size = New System.Drawing.Size(106, 55)
        Me.Anasay.TabIndex = 23
        Me.Anasay.TabStop = False
        Me.Anasay.Text = "ANA SAYFA"
        Me.Anasay.UseVisualStyleBackColor = False
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menuexeldenyapistir, Me.Menusil, Me.toolStripSeparator10, Me.Menusatirkopyala, Me.Menuhepsinisec})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.Size = New System.Drawing.Size(178, 164)
        '
        'Menukes
        '
        Me.Menukes.Image = My.Resources.Resources.kes
        Me.Menukes.Name = "Menukes"
        Me.Menukes.Size = New System.Drawing.Size(177, 22)
        Me.Menukes.Text = "Kes"
        '
        'Menukopyala
        '
        Me.Menukopyala.Image = My.Resources.Resources.kopyala
        Me.Menukopyala.Name = "Menukopyala"
        Me.Menukopyala.Size = New System.Drawing.Size(177, 22)
        Me.Menukopyala.Text = "Kopyala"
        '
        'Menuyapistir
        '
        Me.Menuyapistir.Image = My.Resources.Resources.yapıştır
        Me.Menuyapistir.Name = "Menuyapistir"
        Me.Menuyapistir.Size = New System.Drawing.Size(177, 22)
        Me.Menuyapistir.Text = "Yapıştır"
        '
        'Menuexeldenyapistir
        '
        Me.Menuexeldenyapistir.Image = My.Resources.Resources.exelsimge
        Me.Menuexeldenyapistir.Name = "Menuexeldenyapistir"
        Me.Menuexeldenyapistir.Size = New System.Drawing.Size(177, 22)
        Me.Menuexeldenyapistir.Text = "Excel'den Yapıştır"
        '
        'Menusil
        '
        Me.Menusil.Image = My.Resources.Resources.silmek
        Me.Menusil.Name = "Menusil"
        Me.Menusil.Size = New System.Drawing.Size(177, 22)
        Me.Menusil.Text = "Sil"
        '
        'toolStripSeparator10
        '
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(174, 6)
        '
        'Menusatirkopyala
        '
        Me.Menusatirkopyala.Image = My.Resources.Resources.satırkopyala
        Me.Menusatirkopyala.Name = "Menusatirkopyala"
        Me.Menusatirkopyala.Size = New System.Drawing.Size(177, 22)
        Me.Menusatirkopyala.Text = "Satır Kopyala(Ctrl+)"
        '
        'Menuhepsinisec
        '
        Me.Menuhepsinisec.Image = My.Resources.Resources.hepsinisec
        Me.Menuhepsinisec.Name = "Menuhepsinisec"
        Me.Menuhepsinisec.Size = New System.Drawing.Size(177, 22)
        Me.Menuhepsinisec.Text = "Hepsini Seç"
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(37, 143)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(445, 60)
        Me.AxMSFlexGrid1.TabIndex = 1
        Me.AxMSFlexGrid1.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Location = New System.Drawing.Point(67, 287)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(96, 27)
        Me.TextBox2.TabIndex = 78
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "Hakedisfont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "Hakedisyazirengi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.Font = My.MySettings.Default.Hakedisfont
        Me.TextBox5.ForeColor = My.MySettings.Default.Hakedisyazirengi
        Me.TextBox5.Location = New System.Drawing.Point(67, 236)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(96, 27)
        Me.TextBox5.TabIndex = 77
        Me.TextBox5.TabStop = False
        Me.TextBox5.Visible = False
        '
        'AxMSFlexGrid2
        '
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(57, 348)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(264, 69)
        Me.AxMSFlexGrid2.TabIndex = 79
        Me.AxMSFlexGrid2.TabStop = False
        Me.AxMSFlexGrid2.Visible = False
        '
        'AxMSFlexGrid3
        '
        Me.AxMSFlexGrid3.Location = New System.Drawing.Point(57, 464)
        Me.AxMSFlexGrid3.Name = "AxMSFlexGrid3"
        Me.AxMSFlexGrid3.OcxState = CType(resources.GetObject("AxMSFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid3.Size = New System.Drawing.Size(266, 60)
        Me.AxMSFlexGrid3.TabIndex = 80
        Me.AxMSFlexGrid3.TabStop = False
        Me.AxMSFlexGrid3.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Insaatliste)
        Me.Panel2.Controls.Add(Me.Tesisatliste)
        Me.Panel2.Controls.Add(Me.Elektrikliste)
        Me.Panel2.Controls.Add(Me.Tefrisliste)
        Me.Panel2.Location = New System.Drawing.Point(828, 408)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(210, 156)
        Me.Panel2.TabIndex = 85
        '
        'AxMSFlexGrid4
        '
        Me.AxMSFlexGrid4.Location = New System.Drawing.Point(227, 221)
        Me.AxMSFlexGrid4.Name = "AxMSFlexGrid4"
        Me.AxMSFlexGrid4.OcxState = CType(resources.GetObject("AxMSFlexGrid4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid4.Size = New System.Drawing.Size(317, 60)
        Me.AxMSFlexGrid4.TabIndex = 91
        Me.AxMSFlexGrid4.TabStop = False
        Me.AxMSFlexGrid4.Visible = False
        '
        'Bultext
        '
        Me.Bultext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Bultext.Location = New System.Drawing.Point(71, 9)
        Me.Bultext.Name = "Bultext"
        Me.Bultext.Size = New System.Drawing.Size(150, 22)
        Me.Bultext.TabIndex = 0
        Me.Bultext.TabStop = False
        '
        'Ayricheck
        '
        Me.Ayricheck.AutoSize = True
        Me.Ayricheck.Checked = True
        Me.Ayricheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ayricheck.Location = New System.Drawing.Point(75, 46)
        Me.Ayricheck.Name = "Ayricheck"
        Me.Ayricheck.Size = New System.Drawing.Size(111, 20)
        Me.Ayricheck.TabIndex = 2
        Me.Ayricheck.TabStop = False
        Me.Ayricheck.Text = "Kelime Arama"
        Me.Ayricheck.UseVisualStyleBackColor = True
        '
        'Bulbutton
        '
        Me.Bulbutton.BackColor = System.Drawing.Color.Transparent
        Me.Bulbutton.BackgroundImage = My.Resources.Resources.butongor
        Me.Bulbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bulbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Bulbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Bulbutton.Location = New System.Drawing.Point(233, 9)
        Me.Bulbutton.Name = "Bulbutton"
        Me.Bulbutton.Size = New System.Drawing.Size(71, 25)
        Me.Bulbutton.TabIndex = 1
        Me.Bulbutton.TabStop = False
        Me.Bulbutton.Text = "Bul"
        Me.Bulbutton.UseVisualStyleBackColor = False
        '
        'Cikbutton
        '
        Me.Cikbutton.BackColor = System.Drawing.Color.Transparent
        Me.Cikbutton.BackgroundImage = My.Resources.Resources.butongor
        Me.Cikbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cikbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cikbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cikbutton.ForeColor = System.Drawing.Color.DarkRed
        Me.Cikbutton.Location = New System.Drawing.Point(268, 44)
        Me.Cikbutton.Name = "Cikbutton"
        Me.Cikbutton.Size = New System.Drawing.Size(36, 25)
        Me.Cikbutton.TabIndex = 5
        Me.Cikbutton.TabStop = False
        Me.Cikbutton.Text = "X"
        Me.Cikbutton.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Ara:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Ayrı:"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = My.Resources.Resources.butongor2
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.Cikbutton)
        Me.Panel5.Controls.Add(Me.Bulbutton)
        Me.Panel5.Controls.Add(Me.Ayricheck)
        Me.Panel5.Controls.Add(Me.Bultext)
        Me.Panel5.Location = New System.Drawing.Point(723, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(316, 75)
        Me.Panel5.TabIndex = 84
        Me.Panel5.Visible = False
        '
        'Anahtar_hakedis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1040, 735)
        Me.Controls.Add(Me.AxMSFlexGrid4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.AxMSFlexGrid3)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.Controls.Add(Me.Caliskitap)
        Me.Controls.Add(Me.Anasay)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.toolStrip1)
        Me.Controls.Add(Me.menuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Anahtar_hakedis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ANAHTAR TESLİMİ HAKEDİŞ"
        Me.toolStrip1.ResumeLayout(False)
        Me.toolStrip1.PerformLayout()
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.contextMenuStrip1.ResumeLayout(False)
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
