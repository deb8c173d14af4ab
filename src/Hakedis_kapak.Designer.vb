Partial Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Hakedis_kapak))
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.toolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Toolkaydet = New System.Windows.Forms.ToolStripButton()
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
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalismaKitaplariMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnaSayfaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuzenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.HepsinisecMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AraclarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OtamatikKaydetmeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WordBelgesineDonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GorunumMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziTipleriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZeminRengiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TuikVerileriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AkaryakitVerileriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Birim_Hakedisozeti = New System.Windows.Forms.Button()
        Me.Birim_Kesinhesapfisi = New System.Windows.Forms.Button()
        Me.Birim_Hakarkasayfa = New System.Windows.Forms.Button()
        Me.Birim_Malfiyfark = New System.Windows.Forms.Button()
        Me.Birim_Hakapak = New System.Windows.Forms.Button()
        Me.Birim_hakicsayfa = New System.Windows.Forms.Button()
        Me.comboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.Gotur_Hakicsayfa = New System.Windows.Forms.Button()
        Me.Calis_Kitap = New System.Windows.Forms.Button()
        Me.Ana_Sayfam = New System.Windows.Forms.Button()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menukes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusil = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menuhepsinisec = New System.Windows.Forms.ToolStripMenuItem()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Gotur_hakozet = New System.Windows.Forms.Button()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Gotur_kesinhesap = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Gotur_hakarkakap = New System.Windows.Forms.Button()
        Me.Gotur_Malzmfiyfark = New System.Windows.Forms.Button()
        Me.Gotur_hakkapak = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.AxMSFlexGrid4 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Kumulatifkesinhesap = New System.Windows.Forms.Button()
        Me.Kumalatifozet = New System.Windows.Forms.Button()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.toolStrip1.SuspendLayout()
        Me.menuStrip1.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.contextMenuStrip1.SuspendLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'textBox1
        '
        Me.textBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.textBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textBox1.Location = New System.Drawing.Point(0, 56)
        Me.textBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(720, 43)
        Me.textBox1.TabIndex = 8
        Me.textBox1.TabStop = False
        '
        'toolStrip1
        '
        Me.toolStrip1.AutoSize = False
        Me.toolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.toolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolkaydet, Me.Toolgerial, Me.Toolilerigit, Me.toolStripSeparator7, Me.Toolonizleme, Me.Toolyazdir, Me.toolStripSeparator, Me.Toolyardim})
        Me.toolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.toolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.toolStrip1.Name = "toolStrip1"
        Me.toolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolStrip1.Size = New System.Drawing.Size(1040, 29)
        Me.toolStrip1.TabIndex = 7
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
        Me.Toolkaydet.Size = New System.Drawing.Size(85, 26)
        Me.Toolkaydet.Text = "Kkaydet"
        Me.Toolkaydet.ToolTipText = "Kaydet"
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
        Me.menuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.menuStrip1.Size = New System.Drawing.Size(1040, 24)
        Me.menuStrip1.TabIndex = 6
        Me.menuStrip1.Text = "menuStrip1"
        '
        'DosyaMenu
        '
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KaydetMenu, Me.OnizlemeMenu, Me.YazdirMenu, Me.toolStripMenuItem1, Me.CalismaKitaplariMenu, Me.AnaSayfaMenu})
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
        Me.DuzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KesMenu, Me.KopyalaMenu, Me.YapistirMenu, Me.SilMenu, Me.toolStripSeparator13, Me.HepsinisecMenu})
        Me.DuzenMenu.Name = "DuzenMenu"
        Me.DuzenMenu.Size = New System.Drawing.Size(52, 20)
        Me.DuzenMenu.Text = "Düzen"
        '
        'KesMenu
        '
        Me.KesMenu.Image = My.Resources.Resources.kes
        Me.KesMenu.Name = "KesMenu"
        Me.KesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.KesMenu.Size = New System.Drawing.Size(156, 22)
        Me.KesMenu.Text = "Kes"
        '
        'KopyalaMenu
        '
        Me.KopyalaMenu.Image = My.Resources.Resources.kopyala
        Me.KopyalaMenu.Name = "KopyalaMenu"
        Me.KopyalaMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.KopyalaMenu.Size = New System.Drawing.Size(156, 22)
        Me.KopyalaMenu.Text = "Kopyala"
        '
        'YapistirMenu
        '
        Me.YapistirMenu.Image = My.Resources.Resources.yapıştır
        Me.YapistirMenu.Name = "YapistirMenu"
        Me.YapistirMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.YapistirMenu.Size = New System.Drawing.Size(156, 22)
        Me.YapistirMenu.Text = "Yapıştır"
        '
        'SilMenu
        '
        Me.SilMenu.Image = My.Resources.Resources.silmek
        Me.SilMenu.Name = "SilMenu"
        Me.SilMenu.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.SilMenu.Size = New System.Drawing.Size(156, 22)
        Me.SilMenu.Text = "Sil"
        '
        'toolStripSeparator13
        '
        Me.toolStripSeparator13.Name = "toolStripSeparator13"
        Me.toolStripSeparator13.Size = New System.Drawing.Size(153, 6)
        '
        'HepsinisecMenu
        '
        Me.HepsinisecMenu.Image = My.Resources.Resources.hepsinisec
        Me.HepsinisecMenu.Name = "HepsinisecMenu"
        Me.HepsinisecMenu.Size = New System.Drawing.Size(156, 22)
        Me.HepsinisecMenu.Text = "Hepsini Seç"
        '
        'AraclarMenu
        '
        Me.AraclarMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripSeparator1, Me.OtamatikKaydetmeMenu, Me.toolStripSeparator3, Me.WordBelgesineDonMenu})
        Me.AraclarMenu.Name = "AraclarMenu"
        Me.AraclarMenu.Size = New System.Drawing.Size(56, 20)
        Me.AraclarMenu.Text = "Araçlar"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(205, 6)
        '
        'OtamatikKaydetmeMenu
        '
        Me.OtamatikKaydetmeMenu.Checked = True
        Me.OtamatikKaydetmeMenu.CheckOnClick = True
        Me.OtamatikKaydetmeMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OtamatikKaydetmeMenu.Name = "OtamatikKaydetmeMenu"
        Me.OtamatikKaydetmeMenu.Size = New System.Drawing.Size(208, 22)
        Me.OtamatikKaydetmeMenu.Text = "Otamatik Kaydetme Açık"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(205, 6)
        '
        'WordBelgesineDonMenu
        '
        Me.WordBelgesineDonMenu.Image = My.Resources.Resources.wordbel
        Me.WordBelgesineDonMenu.Name = "WordBelgesineDonMenu"
        Me.WordBelgesineDonMenu.Size = New System.Drawing.Size(208, 22)
        Me.WordBelgesineDonMenu.Text = "Word Belgesine Dönüştür"
        '
        'GorunumMenu
        '
        Me.GorunumMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YaziTipleriMenu, Me.ZeminRengiMenu})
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
        'ZeminRengiMenu
        '
        Me.ZeminRengiMenu.Image = My.Resources.Resources.yazibüy
        Me.ZeminRengiMenu.Name = "ZeminRengiMenu"
        Me.ZeminRengiMenu.Size = New System.Drawing.Size(129, 22)
        Me.ZeminRengiMenu.Text = "Yazı Rengi"
        '
        'YardimMenu
        '
        Me.YardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerMenu, Me.HakkindaMenu, Me.ToolStripSeparator2, Me.TuikVerileriMenu, Me.AkaryakitVerileriMenu})
        Me.YardimMenu.Name = "YardimMenu"
        Me.YardimMenu.Size = New System.Drawing.Size(56, 20)
        Me.YardimMenu.Text = "Yardım"
        '
        'IcindekilerMenu
        '
        Me.IcindekilerMenu.Image = My.Resources.Resources.VSDocs
        Me.IcindekilerMenu.Name = "IcindekilerMenu"
        Me.IcindekilerMenu.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.IcindekilerMenu.Size = New System.Drawing.Size(200, 22)
        Me.IcindekilerMenu.Text = "İçindekiler"
        '
        'HakkindaMenu
        '
        Me.HakkindaMenu.Name = "HakkindaMenu"
        Me.HakkindaMenu.Size = New System.Drawing.Size(200, 22)
        Me.HakkindaMenu.Text = "Hakkında"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(197, 6)
        '
        'TuikVerileriMenu
        '
        Me.TuikVerileriMenu.Name = "TuikVerileriMenu"
        Me.TuikVerileriMenu.Size = New System.Drawing.Size(200, 22)
        Me.TuikVerileriMenu.Text = "Tüik Verileri Sayfası"
        '
        'AkaryakitVerileriMenu
        '
        Me.AkaryakitVerileriMenu.Name = "AkaryakitVerileriMenu"
        Me.AkaryakitVerileriMenu.Size = New System.Drawing.Size(200, 22)
        Me.AkaryakitVerileriMenu.Text = "Akaryakıt Verileri Sayfası"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.LightBlue
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel1.Controls.Add(Me.Birim_Hakedisozeti)
        Me.panel1.Controls.Add(Me.Birim_Kesinhesapfisi)
        Me.panel1.Controls.Add(Me.Birim_Hakarkasayfa)
        Me.panel1.Controls.Add(Me.Birim_Malfiyfark)
        Me.panel1.Controls.Add(Me.Birim_Hakapak)
        Me.panel1.Controls.Add(Me.Birim_hakicsayfa)
        Me.panel1.Controls.Add(Me.comboBox2)
        Me.panel1.Controls.Add(Me.Label3)
        Me.panel1.Controls.Add(Me.label2)
        Me.panel1.Controls.Add(Me.comboBox1)
        Me.panel1.Location = New System.Drawing.Point(827, 71)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(210, 226)
        Me.panel1.TabIndex = 24
        '
        'Birim_Hakedisozeti
        '
        Me.Birim_Hakedisozeti.BackColor = System.Drawing.Color.White
        Me.Birim_Hakedisozeti.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birim_Hakedisozeti.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birim_Hakedisozeti.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Birim_Hakedisozeti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Birim_Hakedisozeti.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birim_Hakedisozeti.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Birim_Hakedisozeti.Location = New System.Drawing.Point(108, 172)
        Me.Birim_Hakedisozeti.Name = "Birim_Hakedisozeti"
        Me.Birim_Hakedisozeti.Size = New System.Drawing.Size(90, 44)
        Me.Birim_Hakedisozeti.TabIndex = 18
        Me.Birim_Hakedisozeti.TabStop = False
        Me.Birim_Hakedisozeti.Text = "Hakediş Özeti"
        Me.Birim_Hakedisozeti.UseVisualStyleBackColor = False
        '
        'Birim_Kesinhesapfisi
        '
        Me.Birim_Kesinhesapfisi.BackColor = System.Drawing.Color.White
        Me.Birim_Kesinhesapfisi.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birim_Kesinhesapfisi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birim_Kesinhesapfisi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Birim_Kesinhesapfisi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Birim_Kesinhesapfisi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birim_Kesinhesapfisi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Birim_Kesinhesapfisi.Location = New System.Drawing.Point(8, 172)
        Me.Birim_Kesinhesapfisi.Name = "Birim_Kesinhesapfisi"
        Me.Birim_Kesinhesapfisi.Size = New System.Drawing.Size(90, 44)
        Me.Birim_Kesinhesapfisi.TabIndex = 17
        Me.Birim_Kesinhesapfisi.TabStop = False
        Me.Birim_Kesinhesapfisi.Text = "Kesin Hesap Fişi"
        Me.Birim_Kesinhesapfisi.UseVisualStyleBackColor = False
        '
        'Birim_Hakarkasayfa
        '
        Me.Birim_Hakarkasayfa.BackColor = System.Drawing.Color.White
        Me.Birim_Hakarkasayfa.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birim_Hakarkasayfa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birim_Hakarkasayfa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Birim_Hakarkasayfa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Birim_Hakarkasayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birim_Hakarkasayfa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Birim_Hakarkasayfa.Location = New System.Drawing.Point(108, 122)
        Me.Birim_Hakarkasayfa.Name = "Birim_Hakarkasayfa"
        Me.Birim_Hakarkasayfa.Size = New System.Drawing.Size(90, 44)
        Me.Birim_Hakarkasayfa.TabIndex = 16
        Me.Birim_Hakarkasayfa.TabStop = False
        Me.Birim_Hakarkasayfa.Text = "Hakediş Arka Sayfa"
        Me.Birim_Hakarkasayfa.UseVisualStyleBackColor = False
        '
        'Birim_Malfiyfark
        '
        Me.Birim_Malfiyfark.BackColor = System.Drawing.Color.White
        Me.Birim_Malfiyfark.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birim_Malfiyfark.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birim_Malfiyfark.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Birim_Malfiyfark.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Birim_Malfiyfark.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birim_Malfiyfark.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Birim_Malfiyfark.Location = New System.Drawing.Point(9, 122)
        Me.Birim_Malfiyfark.Name = "Birim_Malfiyfark"
        Me.Birim_Malfiyfark.Size = New System.Drawing.Size(90, 44)
        Me.Birim_Malfiyfark.TabIndex = 15
        Me.Birim_Malfiyfark.TabStop = False
        Me.Birim_Malfiyfark.Text = "Malzeme Fiyat Farkı"
        Me.Birim_Malfiyfark.UseVisualStyleBackColor = False
        '
        'Birim_Hakapak
        '
        Me.Birim_Hakapak.BackColor = System.Drawing.Color.White
        Me.Birim_Hakapak.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birim_Hakapak.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birim_Hakapak.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Birim_Hakapak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Birim_Hakapak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birim_Hakapak.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Birim_Hakapak.Location = New System.Drawing.Point(108, 72)
        Me.Birim_Hakapak.Name = "Birim_Hakapak"
        Me.Birim_Hakapak.Size = New System.Drawing.Size(90, 44)
        Me.Birim_Hakapak.TabIndex = 14
        Me.Birim_Hakapak.TabStop = False
        Me.Birim_Hakapak.Text = "Hakediş Kapak"
        Me.Birim_Hakapak.UseVisualStyleBackColor = False
        '
        'Birim_hakicsayfa
        '
        Me.Birim_hakicsayfa.BackColor = System.Drawing.Color.White
        Me.Birim_hakicsayfa.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birim_hakicsayfa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birim_hakicsayfa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Birim_hakicsayfa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Birim_hakicsayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birim_hakicsayfa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Birim_hakicsayfa.Location = New System.Drawing.Point(9, 72)
        Me.Birim_hakicsayfa.Name = "Birim_hakicsayfa"
        Me.Birim_hakicsayfa.Size = New System.Drawing.Size(90, 44)
        Me.Birim_hakicsayfa.TabIndex = 13
        Me.Birim_hakicsayfa.TabStop = False
        Me.Birim_hakicsayfa.Text = "Hakediş İç Sayfa"
        Me.Birim_hakicsayfa.UseVisualStyleBackColor = False
        '
        'comboBox2
        '
        Me.comboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.comboBox2.FormattingEnabled = True
        Me.comboBox2.Items.AddRange(New Object() {"ARA", "KESİN"})
        Me.comboBox2.Location = New System.Drawing.Point(116, 33)
        Me.comboBox2.Name = "comboBox2"
        Me.comboBox2.Size = New System.Drawing.Size(81, 24)
        Me.comboBox2.TabIndex = 80
        Me.comboBox2.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(28, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 16)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "BİRİM FİYAT TEKLİF"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(89, 38)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(26, 16)
        Me.label2.TabIndex = 81
        Me.label2.Text = "VE"
        '
        'comboBox1
        '
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(11, 33)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(76, 24)
        Me.comboBox1.TabIndex = 79
        Me.comboBox1.TabStop = False
        '
        'Gotur_Hakicsayfa
        '
        Me.Gotur_Hakicsayfa.BackColor = System.Drawing.Color.White
        Me.Gotur_Hakicsayfa.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Gotur_Hakicsayfa.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Gotur_Hakicsayfa.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Gotur_Hakicsayfa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gotur_Hakicsayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Gotur_Hakicsayfa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Gotur_Hakicsayfa.Location = New System.Drawing.Point(9, 68)
        Me.Gotur_Hakicsayfa.Name = "Gotur_Hakicsayfa"
        Me.Gotur_Hakicsayfa.Size = New System.Drawing.Size(90, 44)
        Me.Gotur_Hakicsayfa.TabIndex = 13
        Me.Gotur_Hakicsayfa.TabStop = False
        Me.Gotur_Hakicsayfa.Text = "Hakediş İç Sayfa"
        Me.Gotur_Hakicsayfa.UseVisualStyleBackColor = False
        '
        'Calis_Kitap
        '
        Me.Calis_Kitap.BackColor = System.Drawing.Color.White
        Me.Calis_Kitap.BackgroundImage = My.Resources.Resources.butongor
        Me.Calis_Kitap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Calis_Kitap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Calis_Kitap.FlatAppearance.BorderSize = 2
        Me.Calis_Kitap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Calis_Kitap.Location = New System.Drawing.Point(875, 605)
        Me.Calis_Kitap.Name = "Calis_Kitap"
        Me.Calis_Kitap.Size = New System.Drawing.Size(106, 50)
        Me.Calis_Kitap.TabIndex = 28
        Me.Calis_Kitap.TabStop = False
        Me.Calis_Kitap.Text = "ÇALIŞMA KİTAPLARI"
        Me.Calis_Kitap.UseVisualStyleBackColor = False
        '
        'Ana_Sayfam
        '
        Me.Ana_Sayfam.BackColor = System.Drawing.Color.Transparent
        Me.Ana_Sayfam.BackgroundImage = My.Resources.Resources.butongor
        Me.Ana_Sayfam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ana_Sayfam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ana_Sayfam.FlatAppearance.BorderSize = 2
        Me.Ana_Sayfam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Ana_Sayfam.Location = New System.Drawing.Point(875, 668)
        Me.Ana_Sayfam.Name = "Ana_Sayfam"
        Me.Ana_Sayfam.Size = New System.Drawing.Size(106, 50)
        Me.Ana_Sayfam.TabIndex = 27
        Me.Ana_Sayfam.TabStop = False
        Me.Ana_Sayfam.Text = "ANA SAYFA"
        Me.Ana_Sayfam.UseVisualStyleBackColor = False
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menusil, Me.toolStripSeparator10, Me.Menuhepsinisec})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.Size = New System.Drawing.Size(136, 120)
        '
        'Menukes
        '
        Me.Menukes.Image = My.Resources.Resources.kes
        Me.Menukes.Name = "Menukes"
        Me.Menukes.Size = New System.Drawing.Size(135, 22)
        Me.Menukes.Text = "Kes"
        '
        'Menukopyala
        '
        Me.Menukopyala.Image = My.Resources.Resources.kopyala
        Me.Menukopyala.Name = "Menukopyala"
        Me.Menukopyala.Size = New System.Drawing.Size(135, 22)
        Me.Menukopyala.Text = "Kopyala"
        '
        'Menuyapistir
        '
        Me.Menuyapistir.Image = My.Resources.Resources.yapıştır
        Me.Menuyapistir.Name = "Menuyapistir"
        Me.Menuyapistir.Size = New System.Drawing.Size(135, 22)
        Me.Menuyapistir.Text = "Yapıştır"
        '
        'Menusil
        '
        Me.Menusil.Image = My.Resources.Resources.silmek
        Me.Menusil.Name = "Menusil"
        Me.Menusil.Size = New System.Drawing.Size(135, 22)
        Me.Menusil.Text = "Sil"
        '
        'toolStripSeparator10
        '
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(132, 6)
        '
        'Menuhepsinisec
        '
        Me.Menuhepsinisec.Image = My.Resources.Resources.hepsinisec
        Me.Menuhepsinisec.Name = "Menuhepsinisec"
        Me.Menuhepsinisec.Size = New System.Drawing.Size(135, 22)
        Me.Menuhepsinisec.Text = "Hepsini Seç"
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(57, 155)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(338, 69)
        Me.AxMSFlexGrid1.TabIndex = 1
        Me.AxMSFlexGrid1.Visible = False
        '
        'AxMSFlexGrid2
        '
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(57, 242)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(220, 53)
        Me.AxMSFlexGrid2.TabIndex = 32
        Me.AxMSFlexGrid2.TabStop = False
        Me.AxMSFlexGrid2.Visible = False
        '
        'AxMSFlexGrid3
        '
        Me.AxMSFlexGrid3.Location = New System.Drawing.Point(57, 312)
        Me.AxMSFlexGrid3.Name = "AxMSFlexGrid3"
        Me.AxMSFlexGrid3.OcxState = CType(resources.GetObject("AxMSFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid3.Size = New System.Drawing.Size(220, 60)
        Me.AxMSFlexGrid3.TabIndex = 33
        Me.AxMSFlexGrid3.TabStop = False
        Me.AxMSFlexGrid3.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Location = New System.Drawing.Point(57, 470)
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
        Me.TextBox5.Location = New System.Drawing.Point(57, 425)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(96, 27)
        Me.TextBox5.TabIndex = 77
        Me.TextBox5.TabStop = False
        Me.TextBox5.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Gotur_hakozet)
        Me.Panel2.Controls.Add(Me.ComboBox4)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Gotur_Hakicsayfa)
        Me.Panel2.Controls.Add(Me.Gotur_kesinhesap)
        Me.Panel2.Controls.Add(Me.ComboBox3)
        Me.Panel2.Controls.Add(Me.Gotur_hakarkakap)
        Me.Panel2.Controls.Add(Me.Gotur_Malzmfiyfark)
        Me.Panel2.Controls.Add(Me.Gotur_hakkapak)
        Me.Panel2.Location = New System.Drawing.Point(827, 298)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(210, 225)
        Me.Panel2.TabIndex = 82
        '
        'Gotur_hakozet
        '
        Me.Gotur_hakozet.BackColor = System.Drawing.Color.White
        Me.Gotur_hakozet.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Gotur_hakozet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Gotur_hakozet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Gotur_hakozet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gotur_hakozet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Gotur_hakozet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Gotur_hakozet.Location = New System.Drawing.Point(108, 171)
        Me.Gotur_hakozet.Name = "Gotur_hakozet"
        Me.Gotur_hakozet.Size = New System.Drawing.Size(90, 44)
        Me.Gotur_hakozet.TabIndex = 19
        Me.Gotur_hakozet.TabStop = False
        Me.Gotur_hakozet.Text = "Hakediş Özeti"
        Me.Gotur_hakozet.UseVisualStyleBackColor = False
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"ARA", "KESİN"})
        Me.ComboBox4.Location = New System.Drawing.Point(118, 29)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(81, 24)
        Me.ComboBox4.TabIndex = 88
        Me.ComboBox4.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(92, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 16)
        Me.Label1.TabIndex = 89
        Me.Label1.Text = "VE"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(53, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 16)
        Me.Label4.TabIndex = 84
        Me.Label4.Text = "GÖTÜRÜ BEDEL"
        '
        'Gotur_kesinhesap
        '
        Me.Gotur_kesinhesap.BackColor = System.Drawing.Color.White
        Me.Gotur_kesinhesap.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Gotur_kesinhesap.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Gotur_kesinhesap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Gotur_kesinhesap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gotur_kesinhesap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Gotur_kesinhesap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Gotur_kesinhesap.Location = New System.Drawing.Point(10, 171)
        Me.Gotur_kesinhesap.Name = "Gotur_kesinhesap"
        Me.Gotur_kesinhesap.Size = New System.Drawing.Size(90, 44)
        Me.Gotur_kesinhesap.TabIndex = 17
        Me.Gotur_kesinhesap.TabStop = False
        Me.Gotur_kesinhesap.Text = "Kesin Hesap Fişi"
        Me.Gotur_kesinhesap.UseVisualStyleBackColor = False
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(12, 29)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(76, 24)
        Me.ComboBox3.TabIndex = 87
        Me.ComboBox3.TabStop = False
        '
        'Gotur_hakarkakap
        '
        Me.Gotur_hakarkakap.BackColor = System.Drawing.Color.White
        Me.Gotur_hakarkakap.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Gotur_hakarkakap.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Gotur_hakarkakap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Gotur_hakarkakap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gotur_hakarkakap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Gotur_hakarkakap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Gotur_hakarkakap.Location = New System.Drawing.Point(108, 120)
        Me.Gotur_hakarkakap.Name = "Gotur_hakarkakap"
        Me.Gotur_hakarkakap.Size = New System.Drawing.Size(90, 44)
        Me.Gotur_hakarkakap.TabIndex = 16
        Me.Gotur_hakarkakap.TabStop = False
        Me.Gotur_hakarkakap.Text = "Hakediş Arka Sayfa"
        Me.Gotur_hakarkakap.UseVisualStyleBackColor = False
        '
        'Gotur_Malzmfiyfark
        '
        Me.Gotur_Malzmfiyfark.BackColor = System.Drawing.Color.White
        Me.Gotur_Malzmfiyfark.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Gotur_Malzmfiyfark.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Gotur_Malzmfiyfark.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Gotur_Malzmfiyfark.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gotur_Malzmfiyfark.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Gotur_Malzmfiyfark.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Gotur_Malzmfiyfark.Location = New System.Drawing.Point(9, 120)
        Me.Gotur_Malzmfiyfark.Name = "Gotur_Malzmfiyfark"
        Me.Gotur_Malzmfiyfark.Size = New System.Drawing.Size(90, 44)
        Me.Gotur_Malzmfiyfark.TabIndex = 15
        Me.Gotur_Malzmfiyfark.TabStop = False
        Me.Gotur_Malzmfiyfark.Text = "Malzeme Fiyat Farkı"
        Me.Gotur_Malzmfiyfark.UseVisualStyleBackColor = False
        '
        'Gotur_hakkapak
        '
        Me.Gotur_hakkapak.BackColor = System.Drawing.Color.White
        Me.Gotur_hakkapak.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Gotur_hakkapak.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Gotur_hakkapak.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Gotur_hakkapak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gotur_hakkapak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Gotur_hakkapak.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Gotur_hakkapak.Location = New System.Drawing.Point(108, 68)
        Me.Gotur_hakkapak.Name = "Gotur_hakkapak"
        Me.Gotur_hakkapak.Size = New System.Drawing.Size(90, 44)
        Me.Gotur_hakkapak.TabIndex = 14
        Me.Gotur_hakkapak.TabStop = False
        Me.Gotur_hakkapak.Text = "Hakediş Kapak"
        Me.Gotur_hakkapak.UseVisualStyleBackColor = False
        '
        'AxMSFlexGrid4
        '
        Me.AxMSFlexGrid4.Location = New System.Drawing.Point(57, 516)
        Me.AxMSFlexGrid4.Name = "AxMSFlexGrid4"
        Me.AxMSFlexGrid4.OcxState = CType(resources.GetObject("AxMSFlexGrid4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid4.Size = New System.Drawing.Size(338, 39)
        Me.AxMSFlexGrid4.TabIndex = 85
        Me.AxMSFlexGrid4.TabStop = False
        Me.AxMSFlexGrid4.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.Kumulatifkesinhesap)
        Me.Panel3.Controls.Add(Me.Kumalatifozet)
        Me.Panel3.Location = New System.Drawing.Point(827, 525)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(210, 58)
        Me.Panel3.TabIndex = 86
        '
        'Kumulatifkesinhesap
        '
        Me.Kumulatifkesinhesap.BackColor = System.Drawing.Color.White
        Me.Kumulatifkesinhesap.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Kumulatifkesinhesap.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Kumulatifkesinhesap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Kumulatifkesinhesap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Kumulatifkesinhesap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kumulatifkesinhesap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Kumulatifkesinhesap.Location = New System.Drawing.Point(9, 6)
        Me.Kumulatifkesinhesap.Name = "Kumulatifkesinhesap"
        Me.Kumulatifkesinhesap.Size = New System.Drawing.Size(92, 42)
        Me.Kumulatifkesinhesap.TabIndex = 20
        Me.Kumulatifkesinhesap.TabStop = False
        Me.Kumulatifkesinhesap.Text = "Kümülatif kesin hesap"
        Me.Kumulatifkesinhesap.UseVisualStyleBackColor = False
        '
        'Kumalatifozet
        '
        Me.Kumalatifozet.BackColor = System.Drawing.Color.White
        Me.Kumalatifozet.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Kumalatifozet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Kumalatifozet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Kumalatifozet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Kumalatifozet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kumalatifozet.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Kumalatifozet.Location = New System.Drawing.Point(109, 6)
        Me.Kumalatifozet.Name = "Kumalatifozet"
        Me.Kumalatifozet.Size = New System.Drawing.Size(90, 42)
        Me.Kumalatifozet.TabIndex = 19
        Me.Kumalatifozet.TabStop = False
        Me.Kumalatifozet.Text = "Kümülatif Hak. Özeti"
        Me.Kumalatifozet.UseVisualStyleBackColor = False
        '
        'imageList1
        '
        Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imageList1.ImageSize = New System.Drawing.Size(20, 12)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Hakedis_kapak
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1040, 735)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.AxMSFlexGrid4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.AxMSFlexGrid3)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.Controls.Add(Me.Calis_Kitap)
        Me.Controls.Add(Me.Ana_Sayfam)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.toolStrip1)
        Me.Controls.Add(Me.menuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Hakedis_kapak"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "HAKEDİŞ İÇ SAYFA, KAPAK, FİYAT FARKI"
        Me.toolStrip1.ResumeLayout(False)
        Me.toolStrip1.PerformLayout()
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.contextMenuStrip1.ResumeLayout(False)
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
