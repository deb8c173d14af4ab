Partial Class Icmal
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Icmal))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Toolkaydet = New System.Windows.Forms.ToolStripButton()
        Me.ToolBul = New System.Windows.Forms.ToolStripButton()
        Me.Toolgerial = New System.Windows.Forms.ToolStripButton()
        Me.Toolilerigit = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolonizleme = New System.Windows.Forms.ToolStripButton()
        Me.Toolyazdir = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolyardim = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolsayfageri = New System.Windows.Forms.ToolStripButton()
        Me.Toolsayfaileri = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DosyaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KaydetMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerileriaktarMenu = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ExelYapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.SatirKopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HepsiniSecMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.YuzdeleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AraclarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtamatikKaydetmeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ParaBirimiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TLMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DolarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EoroMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.YaklaMaliGuncelMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaklaMalGuncelBFTekMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.WordBelgesineDonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GorunumMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziTipleriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziRengiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MTGizleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KTGizleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TuiknaatSayfasiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menukes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuexelyapis = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusil = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menusatirkopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuhepsinisec = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuYuzdele = New System.Windows.Forms.ToolStripMenuItem()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.Siralianaliztab = New System.Windows.Forms.Button()
        Me.Bosanalizformat = New System.Windows.Forms.Button()
        Me.Siraliiskalem = New System.Windows.Forms.Button()
        Me.Siralianalizlis = New System.Windows.Forms.Button()
        Me.label6 = New System.Windows.Forms.Label()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.Tefrisisprog = New System.Windows.Forms.Button()
        Me.Insaatisprog = New System.Windows.Forms.Button()
        Me.Tesisatisprog = New System.Windows.Forms.Button()
        Me.Elektrikisprog = New System.Windows.Forms.Button()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Pursantajicmal = New System.Windows.Forms.Button()
        Me.Tekfiyicmal = New System.Windows.Forms.Button()
        Me.Birfiytekicmal = New System.Windows.Forms.Button()
        Me.Yazi_editor = New System.Windows.Forms.Button()
        Me.Yerteslimi = New System.Windows.Forms.Button()
        Me.Ozeltekniksart = New System.Windows.Forms.Button()
        Me.Geneltekniksart = New System.Windows.Forms.Button()
        Me.Icmalsayfa = New System.Windows.Forms.Button()
        Me.Calismakitap = New System.Windows.Forms.Button()
        Me.Anasayfa = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.AxMSFlexGrid3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.AxMSFlexGrid4 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo = New System.Windows.Forms.ComboBox()
        Me.Veriaktartamam = New System.Windows.Forms.Button()
        Me.Veriaktariptal = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cikbutton = New System.Windows.Forms.Button()
        Me.Bulbutton = New System.Windows.Forms.Button()
        Me.Ayricheck = New System.Windows.Forms.CheckBox()
        Me.Bultext = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel1.SuspendLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolkaydet, Me.ToolBul, Me.Toolgerial, Me.Toolilerigit, Me.toolStripSeparator7, Me.Toolonizleme, Me.Toolyazdir, Me.toolStripSeparator, Me.Toolyardim, Me.toolStripSeparator8, Me.Toolsayfageri, Me.Toolsayfaileri})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1040, 29)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "toolStrip1"
        '
        'Toolkaydet
        '
        Me.Toolkaydet.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolkaydet.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Toolkaydet.Image = My.Resources.Resources.kaydet
        Me.Toolkaydet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolkaydet.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.Toolkaydet.Name = "Toolkaydet"
        Me.Toolkaydet.Size = New System.Drawing.Size(85, 26)
        Me.Toolkaydet.Text = "Kkaydet"
        Me.Toolkaydet.ToolTipText = "Kaydet"
        '
        'ToolBul
        '
        Me.ToolBul.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ToolBul.Image = My.Resources.Resources.arama
        Me.ToolBul.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolBul.Name = "ToolBul"
        Me.ToolBul.Size = New System.Drawing.Size(61, 26)
        Me.ToolBul.Text = "Bul"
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
        'toolStripSeparator8
        '
        Me.toolStripSeparator8.Name = "toolStripSeparator8"
        Me.toolStripSeparator8.Size = New System.Drawing.Size(6, 29)
        '
        'Toolsayfageri
        '
        Me.Toolsayfageri.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolsayfageri.Image = My.Resources.Resources.ARW02LT
        Me.Toolsayfageri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolsayfageri.Name = "Toolsayfageri"
        Me.Toolsayfageri.Size = New System.Drawing.Size(103, 26)
        Me.Toolsayfageri.Text = "Sayfa Geri"
        '
        'Toolsayfaileri
        '
        Me.Toolsayfaileri.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolsayfaileri.Image = My.Resources.Resources.ARW02RT
        Me.Toolsayfaileri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolsayfaileri.Name = "Toolsayfaileri"
        Me.Toolsayfaileri.Size = New System.Drawing.Size(100, 26)
        Me.Toolsayfaileri.Text = "Sayfa İleri"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.DuzenMenu, Me.AraclarMenu, Me.GorunumMenu, Me.YardimMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1040, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "menuStrip1"
        '
        'DosyaMenu
        '
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KaydetMenu, Me.VerileriaktarMenu, Me.OnizlemeMenu, Me.YazdirMenu, Me.BulMenu, Me.toolStripMenuItem1, Me.CalismaKitaplariMenu, Me.AnaSayfaMenu})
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
        'VerileriaktarMenu
        '
        Me.VerileriaktarMenu.Image = My.Resources.Resources.OOFL
        Me.VerileriaktarMenu.Name = "VerileriaktarMenu"
        Me.VerileriaktarMenu.Size = New System.Drawing.Size(162, 22)
        Me.VerileriaktarMenu.Text = "Verileri Aktar"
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
        Me.DuzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KesMenu, Me.KopyalaMenu, Me.YapistirMenu, Me.ExelYapistirMenu, Me.SilMenu, Me.toolStripSeparator13, Me.SatirKopyalaMenu, Me.HepsiniSecMenu, Me.toolStripSeparator15, Me.YuzdeleMenu})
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
        'ExelYapistirMenu
        '
        Me.ExelYapistirMenu.Image = My.Resources.Resources.exelsimge
        Me.ExelYapistirMenu.Name = "ExelYapistirMenu"
        Me.ExelYapistirMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ExelYapistirMenu.Size = New System.Drawing.Size(205, 22)
        Me.ExelYapistirMenu.Text = "Excel'den Yapıştır"
        '
        'SilMenu
        '
        Me.SilMenu.Image = My.Resources.Resources.silmek
        Me.SilMenu.Name = "SilMenu"
        Me.SilMenu.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.SilMenu.Size = New System.Drawing.Size(205, 22)
        Me.SilMenu.Text = "Sil"
        '
        'toolStripSeparator13
        '
        Me.toolStripSeparator13.Name = "toolStripSeparator13"
        Me.toolStripSeparator13.Size = New System.Drawing.Size(202, 6)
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
        'toolStripSeparator15
        '
        Me.toolStripSeparator15.Name = "toolStripSeparator15"
        Me.toolStripSeparator15.Size = New System.Drawing.Size(202, 6)
        '
        'YuzdeleMenu
        '
        Me.YuzdeleMenu.Image = My.Resources.Resources.yüzde
        Me.YuzdeleMenu.Name = "YuzdeleMenu"
        Me.YuzdeleMenu.Size = New System.Drawing.Size(205, 22)
        Me.YuzdeleMenu.Text = "Yüzdele"
        '
        'AraclarMenu
        '
        Me.AraclarMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OtamatikKaydetmeMenu, Me.toolStripSeparator3, Me.ParaBirimiMenu, Me.ToolStripSeparator4, Me.YaklaMaliGuncelMenu, Me.YaklaMalGuncelBFTekMenu, Me.ToolStripSeparator6, Me.WordBelgesineDonMenu})
        Me.AraclarMenu.Name = "AraclarMenu"
        Me.AraclarMenu.Size = New System.Drawing.Size(56, 20)
        Me.AraclarMenu.Text = "Araçlar"
        '
        'OtamatikKaydetmeMenu
        '
        Me.OtamatikKaydetmeMenu.Checked = True
        Me.OtamatikKaydetmeMenu.CheckOnClick = True
        Me.OtamatikKaydetmeMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OtamatikKaydetmeMenu.Name = "OtamatikKaydetmeMenu"
        Me.OtamatikKaydetmeMenu.Size = New System.Drawing.Size(260, 22)
        Me.OtamatikKaydetmeMenu.Text = "Otamatik Kaydetme Açık"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(257, 6)
        '
        'ParaBirimiMenu
        '
        Me.ParaBirimiMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TLMenu, Me.DolarMenu, Me.EoroMenu})
        Me.ParaBirimiMenu.Name = "ParaBirimiMenu"
        Me.ParaBirimiMenu.Size = New System.Drawing.Size(260, 22)
        Me.ParaBirimiMenu.Text = "Para Birimi"
        '
        'TLMenu
        '
        Me.TLMenu.Name = "TLMenu"
        Me.TLMenu.Size = New System.Drawing.Size(80, 22)
        Me.TLMenu.Text = "₺"
        '
        'DolarMenu
        '
        Me.DolarMenu.Name = "DolarMenu"
        Me.DolarMenu.Size = New System.Drawing.Size(80, 22)
        Me.DolarMenu.Text = "$"
        '
        'EoroMenu
        '
        Me.EoroMenu.Name = "EoroMenu"
        Me.EoroMenu.Size = New System.Drawing.Size(80, 22)
        Me.EoroMenu.Text = "€"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(257, 6)
        '
        'YaklaMaliGuncelMenu
        '
        Me.YaklaMaliGuncelMenu.CheckOnClick = True
        Me.YaklaMaliGuncelMenu.Name = "YaklaMaliGuncelMenu"
        Me.YaklaMaliGuncelMenu.Size = New System.Drawing.Size(260, 22)
        Me.YaklaMaliGuncelMenu.Text = "Yaklaşık Mal. Güncelleştir(Götürü)"
        '
        'YaklaMalGuncelBFTekMenu
        '
        Me.YaklaMalGuncelBFTekMenu.CheckOnClick = True
        Me.YaklaMalGuncelBFTekMenu.Name = "YaklaMalGuncelBFTekMenu"
        Me.YaklaMalGuncelBFTekMenu.Size = New System.Drawing.Size(260, 22)
        Me.YaklaMalGuncelBFTekMenu.Text = "Yaklaşık Mal. Güncelleştir(B.F.Teklif)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(257, 6)
        '
        'WordBelgesineDonMenu
        '
        Me.WordBelgesineDonMenu.Image = My.Resources.Resources.exelsimge
        Me.WordBelgesineDonMenu.Name = "WordBelgesineDonMenu"
        Me.WordBelgesineDonMenu.Size = New System.Drawing.Size(260, 22)
        Me.WordBelgesineDonMenu.Text = "Word, Excel Belgesine Dönüştür"
        '
        'GorunumMenu
        '
        Me.GorunumMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YaziTipleriMenu, Me.YaziRengiMenu, Me.toolStripSeparator2, Me.MTGizleMenu, Me.KTGizleMenu})
        Me.GorunumMenu.Name = "GorunumMenu"
        Me.GorunumMenu.Size = New System.Drawing.Size(70, 20)
        Me.GorunumMenu.Text = "Görünüm"
        '
        'YaziTipleriMenu
        '
        Me.YaziTipleriMenu.Image = My.Resources.Resources.satırbaşı
        Me.YaziTipleriMenu.Name = "YaziTipleriMenu"
        Me.YaziTipleriMenu.Size = New System.Drawing.Size(199, 22)
        Me.YaziTipleriMenu.Text = "Yazı Tipleri"
        '
        'YaziRengiMenu
        '
        Me.YaziRengiMenu.Image = My.Resources.Resources.yazibüy
        Me.YaziRengiMenu.Name = "YaziRengiMenu"
        Me.YaziRengiMenu.Size = New System.Drawing.Size(199, 22)
        Me.YaziRengiMenu.Text = "Yazı Rengi"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(196, 6)
        '
        'MTGizleMenu
        '
        Me.MTGizleMenu.CheckOnClick = True
        Me.MTGizleMenu.Name = "MTGizleMenu"
        Me.MTGizleMenu.Size = New System.Drawing.Size(199, 22)
        Me.MTGizleMenu.Text = "Miktar ve Tutarları Gizle"
        '
        'KTGizleMenu
        '
        Me.KTGizleMenu.CheckOnClick = True
        Me.KTGizleMenu.Name = "KTGizleMenu"
        Me.KTGizleMenu.Size = New System.Drawing.Size(199, 22)
        Me.KTGizleMenu.Text = "Kümülatif Toplamı Gizle"
        '
        'YardimMenu
        '
        Me.YardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerMenu, Me.HakkindaMenu, Me.ToolStripSeparator1, Me.TuiknaatSayfasiMenu})
        Me.YardimMenu.Name = "YardimMenu"
        Me.YardimMenu.Size = New System.Drawing.Size(56, 20)
        Me.YardimMenu.Text = "Yardım"
        '
        'IcindekilerMenu
        '
        Me.IcindekilerMenu.Image = My.Resources.Resources.VSDocs
        Me.IcindekilerMenu.Name = "IcindekilerMenu"
        Me.IcindekilerMenu.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.IcindekilerMenu.Size = New System.Drawing.Size(211, 22)
        Me.IcindekilerMenu.Text = "İçindekiler"
        '
        'HakkindaMenu
        '
        Me.HakkindaMenu.Name = "HakkindaMenu"
        Me.HakkindaMenu.Size = New System.Drawing.Size(211, 22)
        Me.HakkindaMenu.Text = "Hakkında"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(208, 6)
        '
        'TuiknaatSayfasiMenu
        '
        Me.TuiknaatSayfasiMenu.Name = "TuiknaatSayfasiMenu"
        Me.TuiknaatSayfasiMenu.Size = New System.Drawing.Size(211, 22)
        Me.TuiknaatSayfasiMenu.Text = "Tüik İnşaat Maliyet Sayfası"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menuexelyapis, Me.Menusil, Me.toolStripSeparator10, Me.Menusatirkopyala, Me.Menuhepsinisec, Me.toolStripSeparator12, Me.MenuYuzdele})
        Me.ContextMenuStrip1.Name = "contextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(178, 192)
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
        'Menuexelyapis
        '
        Me.Menuexelyapis.Image = My.Resources.Resources.exelsimge
        Me.Menuexelyapis.Name = "Menuexelyapis"
        Me.Menuexelyapis.Size = New System.Drawing.Size(177, 22)
        Me.Menuexelyapis.Text = "Excel'den Yapıştır"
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
        'toolStripSeparator12
        '
        Me.toolStripSeparator12.Name = "toolStripSeparator12"
        Me.toolStripSeparator12.Size = New System.Drawing.Size(174, 6)
        '
        'MenuYuzdele
        '
        Me.MenuYuzdele.Image = My.Resources.Resources.yüzde
        Me.MenuYuzdele.Name = "MenuYuzdele"
        Me.MenuYuzdele.Size = New System.Drawing.Size(177, 22)
        Me.MenuYuzdele.Text = "Yüzdele"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(839, 300)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(186, 13)
        Me.label2.TabIndex = 28
        Me.label2.Text = "AŞIRI DÜŞÜK TEKLİF SORGULAMA"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(833, 87)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(199, 13)
        Me.label1.TabIndex = 26
        Me.label1.Text = "İCMAL, YER TESLİMİ, ŞARTNAMELER"
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.LightBlue
        Me.panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel3.Controls.Add(Me.Siralianaliztab)
        Me.panel3.Controls.Add(Me.Bosanalizformat)
        Me.panel3.Controls.Add(Me.Siraliiskalem)
        Me.panel3.Controls.Add(Me.Siralianalizlis)
        Me.panel3.Location = New System.Drawing.Point(828, 315)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(210, 104)
        Me.panel3.TabIndex = 27
        '
        'Siralianaliztab
        '
        Me.Siralianaliztab.BackColor = System.Drawing.Color.White
        Me.Siralianaliztab.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Siralianaliztab.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Siralianaliztab.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Siralianaliztab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Siralianaliztab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Siralianaliztab.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Siralianaliztab.Location = New System.Drawing.Point(108, 9)
        Me.Siralianaliztab.Name = "Siralianaliztab"
        Me.Siralianaliztab.Size = New System.Drawing.Size(90, 40)
        Me.Siralianaliztab.TabIndex = 18
        Me.Siralianaliztab.TabStop = False
        Me.Siralianaliztab.Text = "Sıralı Analiz Tablosu"
        Me.Siralianaliztab.UseVisualStyleBackColor = False
        '
        'Bosanalizformat
        '
        Me.Bosanalizformat.BackColor = System.Drawing.Color.White
        Me.Bosanalizformat.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Bosanalizformat.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Bosanalizformat.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Bosanalizformat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Bosanalizformat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Bosanalizformat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Bosanalizformat.Location = New System.Drawing.Point(108, 54)
        Me.Bosanalizformat.Name = "Bosanalizformat"
        Me.Bosanalizformat.Size = New System.Drawing.Size(90, 40)
        Me.Bosanalizformat.TabIndex = 20
        Me.Bosanalizformat.TabStop = False
        Me.Bosanalizformat.Text = "Boş Analiz Formatı"
        Me.Bosanalizformat.UseVisualStyleBackColor = False
        '
        'Siraliiskalem
        '
        Me.Siraliiskalem.BackColor = System.Drawing.Color.White
        Me.Siraliiskalem.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Siraliiskalem.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Siraliiskalem.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Siraliiskalem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Siraliiskalem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Siraliiskalem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Siraliiskalem.Location = New System.Drawing.Point(8, 8)
        Me.Siraliiskalem.Name = "Siraliiskalem"
        Me.Siraliiskalem.Size = New System.Drawing.Size(90, 40)
        Me.Siraliiskalem.TabIndex = 17
        Me.Siraliiskalem.TabStop = False
        Me.Siraliiskalem.Text = "Sıralı İş Kalemleri"
        Me.Siraliiskalem.UseVisualStyleBackColor = False
        '
        'Siralianalizlis
        '
        Me.Siralianalizlis.BackColor = System.Drawing.Color.White
        Me.Siralianalizlis.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Siralianalizlis.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Siralianalizlis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Siralianalizlis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Siralianalizlis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Siralianalizlis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Siralianalizlis.Location = New System.Drawing.Point(8, 54)
        Me.Siralianalizlis.Name = "Siralianalizlis"
        Me.Siralianalizlis.Size = New System.Drawing.Size(90, 40)
        Me.Siralianalizlis.TabIndex = 19
        Me.Siralianalizlis.TabStop = False
        Me.Siralianalizlis.Text = "Sıralı Analiz Listesi"
        Me.Siralianalizlis.UseVisualStyleBackColor = False
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.BackColor = System.Drawing.Color.Transparent
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label6.Location = New System.Drawing.Point(882, 428)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(99, 13)
        Me.label6.TabIndex = 25
        Me.label6.Text = "İŞ PROGRAMLARI"
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.LightBlue
        Me.panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel2.Controls.Add(Me.Tefrisisprog)
        Me.panel2.Controls.Add(Me.Insaatisprog)
        Me.panel2.Controls.Add(Me.Tesisatisprog)
        Me.panel2.Controls.Add(Me.Elektrikisprog)
        Me.panel2.Location = New System.Drawing.Point(828, 443)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(210, 135)
        Me.panel2.TabIndex = 24
        '
        'Tefrisisprog
        '
        Me.Tefrisisprog.BackColor = System.Drawing.Color.White
        Me.Tefrisisprog.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefrisisprog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefrisisprog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefrisisprog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefrisisprog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrisisprog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrisisprog.Location = New System.Drawing.Point(108, 69)
        Me.Tefrisisprog.Name = "Tefrisisprog"
        Me.Tefrisisprog.Size = New System.Drawing.Size(90, 56)
        Me.Tefrisisprog.TabIndex = 20
        Me.Tefrisisprog.TabStop = False
        Me.Tefrisisprog.Text = "Tefriş-Peyzaj İş Programı"
        Me.Tefrisisprog.UseVisualStyleBackColor = False
        '
        'Insaatisprog
        '
        Me.Insaatisprog.BackColor = System.Drawing.Color.White
        Me.Insaatisprog.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaatisprog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaatisprog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaatisprog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaatisprog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaatisprog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaatisprog.Location = New System.Drawing.Point(8, 7)
        Me.Insaatisprog.Name = "Insaatisprog"
        Me.Insaatisprog.Size = New System.Drawing.Size(90, 56)
        Me.Insaatisprog.TabIndex = 17
        Me.Insaatisprog.TabStop = False
        Me.Insaatisprog.Text = "İnşaat İmalatları İş Programı"
        Me.Insaatisprog.UseVisualStyleBackColor = False
        '
        'Tesisatisprog
        '
        Me.Tesisatisprog.BackColor = System.Drawing.Color.White
        Me.Tesisatisprog.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tesisatisprog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tesisatisprog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tesisatisprog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tesisatisprog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisatisprog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisatisprog.Location = New System.Drawing.Point(108, 8)
        Me.Tesisatisprog.Name = "Tesisatisprog"
        Me.Tesisatisprog.Size = New System.Drawing.Size(90, 56)
        Me.Tesisatisprog.TabIndex = 18
        Me.Tesisatisprog.TabStop = False
        Me.Tesisatisprog.Text = "Tesisat İmalatı İş Programı"
        Me.Tesisatisprog.UseVisualStyleBackColor = False
        '
        'Elektrikisprog
        '
        Me.Elektrikisprog.BackColor = System.Drawing.Color.White
        Me.Elektrikisprog.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrikisprog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrikisprog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrikisprog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrikisprog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikisprog.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikisprog.Location = New System.Drawing.Point(8, 69)
        Me.Elektrikisprog.Name = "Elektrikisprog"
        Me.Elektrikisprog.Size = New System.Drawing.Size(90, 56)
        Me.Elektrikisprog.TabIndex = 19
        Me.Elektrikisprog.TabStop = False
        Me.Elektrikisprog.Text = "Elektrik İmalatı İş Programı"
        Me.Elektrikisprog.UseVisualStyleBackColor = False
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.LightBlue
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel1.Controls.Add(Me.Pursantajicmal)
        Me.panel1.Controls.Add(Me.Tekfiyicmal)
        Me.panel1.Controls.Add(Me.Birfiytekicmal)
        Me.panel1.Controls.Add(Me.Yazi_editor)
        Me.panel1.Controls.Add(Me.Yerteslimi)
        Me.panel1.Controls.Add(Me.Ozeltekniksart)
        Me.panel1.Controls.Add(Me.Geneltekniksart)
        Me.panel1.Controls.Add(Me.Icmalsayfa)
        Me.panel1.Location = New System.Drawing.Point(828, 101)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(210, 193)
        Me.panel1.TabIndex = 23
        '
        'Pursantajicmal
        '
        Me.Pursantajicmal.BackColor = System.Drawing.Color.White
        Me.Pursantajicmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Pursantajicmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Pursantajicmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Pursantajicmal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pursantajicmal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Pursantajicmal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Pursantajicmal.Location = New System.Drawing.Point(107, 57)
        Me.Pursantajicmal.Name = "Pursantajicmal"
        Me.Pursantajicmal.Size = New System.Drawing.Size(90, 42)
        Me.Pursantajicmal.TabIndex = 83
        Me.Pursantajicmal.TabStop = False
        Me.Pursantajicmal.Text = "Pursantaj İcmali"
        Me.Pursantajicmal.UseVisualStyleBackColor = False
        '
        'Tekfiyicmal
        '
        Me.Tekfiyicmal.BackColor = System.Drawing.Color.White
        Me.Tekfiyicmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tekfiyicmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tekfiyicmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tekfiyicmal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tekfiyicmal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tekfiyicmal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tekfiyicmal.Location = New System.Drawing.Point(9, 58)
        Me.Tekfiyicmal.Name = "Tekfiyicmal"
        Me.Tekfiyicmal.Size = New System.Drawing.Size(90, 42)
        Me.Tekfiyicmal.TabIndex = 82
        Me.Tekfiyicmal.TabStop = False
        Me.Tekfiyicmal.Text = "Teklif Fiyat İcmal"
        Me.Tekfiyicmal.UseVisualStyleBackColor = False
        '
        'Birfiytekicmal
        '
        Me.Birfiytekicmal.BackColor = System.Drawing.Color.White
        Me.Birfiytekicmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birfiytekicmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birfiytekicmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Birfiytekicmal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Birfiytekicmal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birfiytekicmal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Birfiytekicmal.Location = New System.Drawing.Point(107, 9)
        Me.Birfiytekicmal.Name = "Birfiytekicmal"
        Me.Birfiytekicmal.Size = New System.Drawing.Size(90, 42)
        Me.Birfiytekicmal.TabIndex = 81
        Me.Birfiytekicmal.TabStop = False
        Me.Birfiytekicmal.Text = "Birim Fiyat Teklif İcmal"
        Me.Birfiytekicmal.UseVisualStyleBackColor = False
        '
        'Yazi_editor
        '
        Me.Yazi_editor.BackColor = System.Drawing.Color.White
        Me.Yazi_editor.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Yazi_editor.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Yazi_editor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Yazi_editor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Yazi_editor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Yazi_editor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Yazi_editor.Location = New System.Drawing.Point(108, 149)
        Me.Yazi_editor.Name = "Yazi_editor"
        Me.Yazi_editor.Size = New System.Drawing.Size(90, 34)
        Me.Yazi_editor.TabIndex = 80
        Me.Yazi_editor.TabStop = False
        Me.Yazi_editor.Text = "Yazı Editörü"
        Me.Yazi_editor.UseVisualStyleBackColor = False
        '
        'Yerteslimi
        '
        Me.Yerteslimi.BackColor = System.Drawing.Color.White
        Me.Yerteslimi.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Yerteslimi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Yerteslimi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Yerteslimi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Yerteslimi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Yerteslimi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Yerteslimi.Location = New System.Drawing.Point(10, 150)
        Me.Yerteslimi.Name = "Yerteslimi"
        Me.Yerteslimi.Size = New System.Drawing.Size(90, 34)
        Me.Yerteslimi.TabIndex = 16
        Me.Yerteslimi.TabStop = False
        Me.Yerteslimi.Text = "Yer Teslimi"
        Me.Yerteslimi.UseVisualStyleBackColor = False
        '
        'Ozeltekniksart
        '
        Me.Ozeltekniksart.BackColor = System.Drawing.Color.White
        Me.Ozeltekniksart.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Ozeltekniksart.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Ozeltekniksart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Ozeltekniksart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ozeltekniksart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Ozeltekniksart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Ozeltekniksart.Location = New System.Drawing.Point(107, 104)
        Me.Ozeltekniksart.Name = "Ozeltekniksart"
        Me.Ozeltekniksart.Size = New System.Drawing.Size(90, 40)
        Me.Ozeltekniksart.TabIndex = 15
        Me.Ozeltekniksart.TabStop = False
        Me.Ozeltekniksart.Text = "Özel Teknik Şartname"
        Me.Ozeltekniksart.UseVisualStyleBackColor = False
        '
        'Geneltekniksart
        '
        Me.Geneltekniksart.BackColor = System.Drawing.Color.White
        Me.Geneltekniksart.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Geneltekniksart.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Geneltekniksart.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Geneltekniksart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Geneltekniksart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Geneltekniksart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Geneltekniksart.Location = New System.Drawing.Point(9, 105)
        Me.Geneltekniksart.Name = "Geneltekniksart"
        Me.Geneltekniksart.Size = New System.Drawing.Size(90, 40)
        Me.Geneltekniksart.TabIndex = 14
        Me.Geneltekniksart.TabStop = False
        Me.Geneltekniksart.Text = "Genel Teknik Şartname"
        Me.Geneltekniksart.UseVisualStyleBackColor = False
        '
        'Icmalsayfa
        '
        Me.Icmalsayfa.BackColor = System.Drawing.Color.White
        Me.Icmalsayfa.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Icmalsayfa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Icmalsayfa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Icmalsayfa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Icmalsayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icmalsayfa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Icmalsayfa.Location = New System.Drawing.Point(8, 9)
        Me.Icmalsayfa.Name = "Icmalsayfa"
        Me.Icmalsayfa.Size = New System.Drawing.Size(90, 42)
        Me.Icmalsayfa.TabIndex = 13
        Me.Icmalsayfa.TabStop = False
        Me.Icmalsayfa.Text = "Götürü Bedel İcmal"
        Me.Icmalsayfa.UseVisualStyleBackColor = False
        '
        'Calismakitap
        '
        Me.Calismakitap.BackColor = System.Drawing.Color.Transparent
        Me.Calismakitap.BackgroundImage = My.Resources.Resources.butongor
        Me.Calismakitap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Calismakitap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Calismakitap.FlatAppearance.BorderSize = 2
        Me.Calismakitap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Calismakitap.Location = New System.Drawing.Point(875, 593)
        Me.Calismakitap.Name = "Calismakitap"
        Me.Calismakitap.Size = New System.Drawing.Size(106, 55)
        Me.Calismakitap.TabIndex = 31
        Me.Calismakitap.TabStop = False
        Me.Calismakitap.Text = "ÇALIŞMA KİTAPLARI"
        Me.Calismakitap.UseVisualStyleBackColor = False
        '
        'Anasayfa
        '
        Me.Anasayfa.BackColor = System.Drawing.Color.White
        Me.Anasayfa.BackgroundImage = My.Resources.Resources.butongor
        Me.Anasayfa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Anasayfa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Anasayfa.FlatAppearance.BorderSize = 2
        Me.Anasayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Anasayfa.Location = New System.Drawing.Point(875, 658)
        Me.Anasayfa.Name = "Anasayfa"
        Me.Anasayfa.Size = New System.Drawing.Size(106, 55)
        Me.Anasayfa.TabIndex = 30
        Me.Anasayfa.TabStop = False
        Me.Anasayfa.Text = "ANA SAYFA"
        Me.Anasayfa.UseVisualStyleBackColor = False
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.Khaki
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(128, 167)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(167, 24)
        Me.ComboBox1.TabIndex = 41
        Me.ComboBox1.TabStop = False
        Me.ComboBox1.Visible = False
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.Location = New System.Drawing.Point(296, 100)
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.ScrollChange = 1
        Me.MonthCalendar1.TabIndex = 50
        Me.MonthCalendar1.TabStop = False
        Me.MonthCalendar1.TodayDate = Date.Today
        Me.MonthCalendar1.Visible = False
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(0, 99)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(572, 282)
        Me.AxMSFlexGrid1.TabIndex = 1
        Me.AxMSFlexGrid1.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox3.Location = New System.Drawing.Point(128, 101)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(167, 22)
        Me.TextBox3.TabIndex = 52
        Me.TextBox3.TabStop = False
        Me.TextBox3.Visible = False
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox12.Location = New System.Drawing.Point(128, 123)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(167, 22)
        Me.TextBox12.TabIndex = 53
        Me.TextBox12.TabStop = False
        Me.TextBox12.Visible = False
        '
        'TextBox13
        '
        Me.TextBox13.BackColor = System.Drawing.SystemColors.ControlLight
        Me.TextBox13.Location = New System.Drawing.Point(128, 145)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(167, 22)
        Me.TextBox13.TabIndex = 54
        Me.TextBox13.TabStop = False
        Me.TextBox13.Visible = False
        '
        'AxMSFlexGrid3
        '
        Me.AxMSFlexGrid3.Location = New System.Drawing.Point(24, 397)
        Me.AxMSFlexGrid3.Name = "AxMSFlexGrid3"
        Me.AxMSFlexGrid3.OcxState = CType(resources.GetObject("AxMSFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid3.Size = New System.Drawing.Size(226, 56)
        Me.AxMSFlexGrid3.TabIndex = 55
        Me.AxMSFlexGrid3.TabStop = False
        Me.AxMSFlexGrid3.Visible = False
        '
        'AxMSFlexGrid2
        '
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(595, 119)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(226, 59)
        Me.AxMSFlexGrid2.TabIndex = 56
        Me.AxMSFlexGrid2.TabStop = False
        Me.AxMSFlexGrid2.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Location = New System.Drawing.Point(595, 231)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(96, 27)
        Me.TextBox2.TabIndex = 77
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'AxMSFlexGrid4
        '
        Me.AxMSFlexGrid4.Location = New System.Drawing.Point(326, 147)
        Me.AxMSFlexGrid4.Name = "AxMSFlexGrid4"
        Me.AxMSFlexGrid4.OcxState = CType(resources.GetObject("AxMSFlexGrid4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid4.Size = New System.Drawing.Size(180, 94)
        Me.AxMSFlexGrid4.TabIndex = 78
        Me.AxMSFlexGrid4.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label3)
        Me.Panel4.Controls.Add(Me.Combo)
        Me.Panel4.Controls.Add(Me.Veriaktartamam)
        Me.Panel4.Controls.Add(Me.Veriaktariptal)
        Me.Panel4.Controls.Add(Me.CheckBox2)
        Me.Panel4.Controls.Add(Me.CheckBox1)
        Me.Panel4.Location = New System.Drawing.Point(595, 119)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(214, 196)
        Me.Panel4.TabIndex = 80
        Me.Panel4.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 121)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Aktarmak istediğiniz yılı seçiniz"
        '
        'Combo
        '
        Me.Combo.FormattingEnabled = True
        Me.Combo.Location = New System.Drawing.Point(70, 151)
        Me.Combo.Name = "Combo"
        Me.Combo.Size = New System.Drawing.Size(80, 24)
        Me.Combo.TabIndex = 14
        Me.Combo.TabStop = False
        '
        'Veriaktartamam
        '
        Me.Veriaktartamam.BackColor = System.Drawing.Color.Transparent
        Me.Veriaktartamam.BackgroundImage = My.Resources.Resources.butongor
        Me.Veriaktartamam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veriaktartamam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veriaktartamam.Location = New System.Drawing.Point(107, 77)
        Me.Veriaktartamam.Name = "Veriaktartamam"
        Me.Veriaktartamam.Size = New System.Drawing.Size(80, 30)
        Me.Veriaktartamam.TabIndex = 13
        Me.Veriaktartamam.TabStop = False
        Me.Veriaktartamam.UseVisualStyleBackColor = False
        '
        'Veriaktariptal
        '
        Me.Veriaktariptal.BackColor = System.Drawing.Color.Transparent
        Me.Veriaktariptal.BackgroundImage = My.Resources.Resources.butongor
        Me.Veriaktariptal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veriaktariptal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veriaktariptal.Location = New System.Drawing.Point(19, 77)
        Me.Veriaktariptal.Name = "Veriaktariptal"
        Me.Veriaktariptal.Size = New System.Drawing.Size(80, 30)
        Me.Veriaktariptal.TabIndex = 12
        Me.Veriaktariptal.TabStop = False
        Me.Veriaktariptal.Text = "İPTAL"
        Me.Veriaktariptal.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(13, 36)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(159, 20)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.Text = "Özel Teknik Şartname"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(13, 11)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(168, 20)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Genel Teknik Şartname"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(62, 316)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(747, 260)
        Me.TreeView1.TabIndex = 81
        Me.TreeView1.TabStop = False
        Me.TreeView1.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BackgroundImage = My.Resources.Resources.butongor2
        Me.Panel5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.Cikbutton)
        Me.Panel5.Controls.Add(Me.Bulbutton)
        Me.Panel5.Controls.Add(Me.Ayricheck)
        Me.Panel5.Controls.Add(Me.Bultext)
        Me.Panel5.Location = New System.Drawing.Point(722, 2)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(316, 75)
        Me.Panel5.TabIndex = 82
        Me.Panel5.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Ayrı:"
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
        Me.Cikbutton.Size = New System.Drawing.Size(35, 25)
        Me.Cikbutton.TabIndex = 5
        Me.Cikbutton.Text = "X"
        Me.Cikbutton.UseVisualStyleBackColor = False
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
        'Bultext
        '
        Me.Bultext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Bultext.Location = New System.Drawing.Point(71, 9)
        Me.Bultext.Name = "Bultext"
        Me.Bultext.Size = New System.Drawing.Size(150, 22)
        Me.Bultext.TabIndex = 0
        Me.Bultext.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(0, 56)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(720, 43)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.TabStop = False
        '
        'imageList1
        '
        Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imageList1.ImageSize = New System.Drawing.Size(20, 12)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "Colorrengi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "fonttipi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.Font = My.MySettings.Default.fonttipi
        Me.TextBox5.ForeColor = My.MySettings.Default.Colorrengi
        Me.TextBox5.Location = New System.Drawing.Point(595, 195)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(96, 27)
        Me.TextBox5.TabIndex = 69
        Me.TextBox5.TabStop = False
        Me.TextBox5.Visible = False
        '
        'Icmal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1040, 735)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Controls.Add(Me.AxMSFlexGrid4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.AxMSFlexGrid3)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.TextBox12)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Calismakitap)
        Me.Controls.Add(Me.Anasayfa)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Icmal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "İCMAL, ŞARTNAMELER, YER TESLİMİ, İŞ PROGRAMLARI, AŞIRI DÜŞÜK TEKLİF SORGULAMASI"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AxMSFlexGrid4.Cols = 96
        Me.AxMSFlexGrid4.Rows = 4
        Me.AxMSFlexGrid4.FixedRows = 0
        Me.AxMSFlexGrid4.FixedCols = 0
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
