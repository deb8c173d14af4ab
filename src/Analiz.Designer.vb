Partial Class Analiz
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Analiz))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DosyaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnizlemeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YazdirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BulMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalismaKitaplariMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnasayfaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuzenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.HepsinisecMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.WordBelgesineDonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GorunumMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.YazitipleriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YazirengiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menuhepsinisec = New System.Windows.Forms.ToolStripMenuItem()
        Me.Veribank = New System.Windows.Forms.Button()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Tefris_icmal = New System.Windows.Forms.Button()
        Me.Tefris = New System.Windows.Forms.Button()
        Me.Elektrik_icmal = New System.Windows.Forms.Button()
        Me.Elektrik = New System.Windows.Forms.Button()
        Me.Insaat_icmal = New System.Windows.Forms.Button()
        Me.Tesisat_icmal = New System.Windows.Forms.Button()
        Me.Tesisat = New System.Windows.Forms.Button()
        Me.Insaat = New System.Windows.Forms.Button()
        Me.Calisma_Kitap = New System.Windows.Forms.Button()
        Me.Ana_Sayfa = New System.Windows.Forms.Button()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolonizleme = New System.Windows.Forms.ToolStripButton()
        Me.Toolyazdir = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolyardim = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Toolbul = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.AxMSFlexGrid3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid4 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cikbutton = New System.Windows.Forms.Button()
        Me.Bulbutton = New System.Windows.Forms.Button()
        Me.Ayricheck = New System.Windows.Forms.CheckBox()
        Me.Bultext = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.menuStrip1.SuspendLayout()
        Me.contextMenuStrip1.SuspendLayout()
        Me.panel1.SuspendLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolStrip1.SuspendLayout()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(0, 56)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(720, 43)
        Me.TextBox1.TabIndex = 18
        Me.TextBox1.TabStop = False
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.DuzenMenu, Me.GorunumMenu, Me.YardimMenu})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(1044, 24)
        Me.menuStrip1.TabIndex = 16
        Me.menuStrip1.Text = "menuStrip1"
        '
        'DosyaMenu
        '
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OnizlemeMenu, Me.YazdirMenu, Me.BulMenu, Me.toolStripMenuItem1, Me.CalismaKitaplariMenu, Me.AnasayfaMenu})
        Me.DosyaMenu.Name = "DosyaMenu"
        Me.DosyaMenu.Size = New System.Drawing.Size(51, 20)
        Me.DosyaMenu.Text = "Dosya"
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
        'AnasayfaMenu
        '
        Me.AnasayfaMenu.Name = "AnasayfaMenu"
        Me.AnasayfaMenu.Size = New System.Drawing.Size(162, 22)
        Me.AnasayfaMenu.Text = "Ana Sayfa"
        '
        'DuzenMenu
        '
        Me.DuzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KopyalaMenu, Me.toolStripSeparator13, Me.HepsinisecMenu, Me.ToolStripSeparator3, Me.WordBelgesineDonMenu})
        Me.DuzenMenu.Name = "DuzenMenu"
        Me.DuzenMenu.Size = New System.Drawing.Size(52, 20)
        Me.DuzenMenu.Text = "Düzen"
        '
        'KopyalaMenu
        '
        Me.KopyalaMenu.Image = My.Resources.Resources.kopyala
        Me.KopyalaMenu.Name = "KopyalaMenu"
        Me.KopyalaMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.KopyalaMenu.Size = New System.Drawing.Size(206, 22)
        Me.KopyalaMenu.Text = "Kopyala"
        '
        'toolStripSeparator13
        '
        Me.toolStripSeparator13.Name = "toolStripSeparator13"
        Me.toolStripSeparator13.Size = New System.Drawing.Size(203, 6)
        '
        'HepsinisecMenu
        '
        Me.HepsinisecMenu.Image = My.Resources.Resources.hepsinisec
        Me.HepsinisecMenu.Name = "HepsinisecMenu"
        Me.HepsinisecMenu.Size = New System.Drawing.Size(206, 22)
        Me.HepsinisecMenu.Text = "Hepsini Seç"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(203, 6)
        '
        'WordBelgesineDonMenu
        '
        Me.WordBelgesineDonMenu.Image = My.Resources.Resources.exelsimge
        Me.WordBelgesineDonMenu.Name = "WordBelgesineDonMenu"
        Me.WordBelgesineDonMenu.Size = New System.Drawing.Size(206, 22)
        Me.WordBelgesineDonMenu.Text = "Excel Belgesine Dönüştür"
        '
        'GorunumMenu
        '
        Me.GorunumMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripSeparator4, Me.YazitipleriMenu, Me.YazirengiMenu})
        Me.GorunumMenu.Name = "GorunumMenu"
        Me.GorunumMenu.Size = New System.Drawing.Size(70, 20)
        Me.GorunumMenu.Text = "Görünüm"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(126, 6)
        '
        'YazitipleriMenu
        '
        Me.YazitipleriMenu.Image = My.Resources.Resources.satırbaşı
        Me.YazitipleriMenu.Name = "YazitipleriMenu"
        Me.YazitipleriMenu.Size = New System.Drawing.Size(129, 22)
        Me.YazitipleriMenu.Text = "Yazı Tipleri"
        '
        'YazirengiMenu
        '
        Me.YazirengiMenu.Image = My.Resources.Resources.yazibüy
        Me.YazirengiMenu.Name = "YazirengiMenu"
        Me.YazirengiMenu.Size = New System.Drawing.Size(129, 22)
        Me.YazirengiMenu.Text = "Yazı Rengi"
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
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukopyala, Me.toolStripSeparator11, Me.Menuhepsinisec})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.Size = New System.Drawing.Size(136, 54)
        '
        'Menukopyala
        '
        Me.Menukopyala.Image = My.Resources.Resources.kopyala
        Me.Menukopyala.Name = "Menukopyala"
        Me.Menukopyala.Size = New System.Drawing.Size(135, 22)
        Me.Menukopyala.Text = "Kopyala"
        '
        'toolStripSeparator11
        '
        Me.toolStripSeparator11.Name = "toolStripSeparator11"
        Me.toolStripSeparator11.Size = New System.Drawing.Size(132, 6)
        '
        'Menuhepsinisec
        '
        Me.Menuhepsinisec.Image = My.Resources.Resources.hepsinisec
        Me.Menuhepsinisec.Name = "Menuhepsinisec"
        Me.Menuhepsinisec.Size = New System.Drawing.Size(135, 22)
        Me.Menuhepsinisec.Text = "Hepsini Seç"
        '
        'Veribank
        '
        Me.Veribank.BackColor = System.Drawing.Color.White
        Me.Veribank.BackgroundImage = My.Resources.Resources.butongor
        Me.Veribank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veribank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veribank.FlatAppearance.BorderSize = 2
        Me.Veribank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Veribank.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Veribank.Location = New System.Drawing.Point(868, 453)
        Me.Veribank.Name = "Veribank"
        Me.Veribank.Size = New System.Drawing.Size(140, 40)
        Me.Veribank.TabIndex = 13
        Me.Veribank.TabStop = False
        Me.Veribank.Text = "VERİ BANKASI"
        Me.Veribank.UseVisualStyleBackColor = False
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.LightBlue
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel1.Controls.Add(Me.Tefris_icmal)
        Me.panel1.Controls.Add(Me.Tefris)
        Me.panel1.Controls.Add(Me.Elektrik_icmal)
        Me.panel1.Controls.Add(Me.Elektrik)
        Me.panel1.Controls.Add(Me.Insaat_icmal)
        Me.panel1.Controls.Add(Me.Tesisat_icmal)
        Me.panel1.Controls.Add(Me.Tesisat)
        Me.panel1.Controls.Add(Me.Insaat)
        Me.panel1.Location = New System.Drawing.Point(827, 112)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(212, 235)
        Me.panel1.TabIndex = 20
        '
        'Tefris_icmal
        '
        Me.Tefris_icmal.BackColor = System.Drawing.Color.White
        Me.Tefris_icmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefris_icmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefris_icmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefris_icmal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefris_icmal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefris_icmal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefris_icmal.Location = New System.Drawing.Point(108, 172)
        Me.Tefris_icmal.Name = "Tefris_icmal"
        Me.Tefris_icmal.Size = New System.Drawing.Size(90, 45)
        Me.Tefris_icmal.TabIndex = 20
        Me.Tefris_icmal.TabStop = False
        Me.Tefris_icmal.Text = "Tefriş-Peyzaj Analiz İcmali"
        Me.Tefris_icmal.UseVisualStyleBackColor = False
        '
        'Tefris
        '
        Me.Tefris.BackColor = System.Drawing.Color.White
        Me.Tefris.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefris.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefris.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefris.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefris.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefris.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefris.Location = New System.Drawing.Point(9, 172)
        Me.Tefris.Name = "Tefris"
        Me.Tefris.Size = New System.Drawing.Size(90, 45)
        Me.Tefris.TabIndex = 19
        Me.Tefris.TabStop = False
        Me.Tefris.Text = "Tefriş- Peyzaj Analiz"
        Me.Tefris.UseVisualStyleBackColor = False
        '
        'Elektrik_icmal
        '
        Me.Elektrik_icmal.BackColor = System.Drawing.Color.White
        Me.Elektrik_icmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrik_icmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrik_icmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrik_icmal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrik_icmal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrik_icmal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrik_icmal.Location = New System.Drawing.Point(108, 121)
        Me.Elektrik_icmal.Name = "Elektrik_icmal"
        Me.Elektrik_icmal.Size = New System.Drawing.Size(90, 45)
        Me.Elektrik_icmal.TabIndex = 18
        Me.Elektrik_icmal.TabStop = False
        Me.Elektrik_icmal.Text = "Elektrik  Analiz İcmali"
        Me.Elektrik_icmal.UseVisualStyleBackColor = False
        '
        'Elektrik
        '
        Me.Elektrik.BackColor = System.Drawing.Color.White
        Me.Elektrik.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrik.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrik.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrik.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrik.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrik.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrik.Location = New System.Drawing.Point(9, 121)
        Me.Elektrik.Name = "Elektrik"
        Me.Elektrik.Size = New System.Drawing.Size(90, 45)
        Me.Elektrik.TabIndex = 17
        Me.Elektrik.TabStop = False
        Me.Elektrik.Text = "Elektrik Analiz"
        Me.Elektrik.UseVisualStyleBackColor = False
        '
        'Insaat_icmal
        '
        Me.Insaat_icmal.BackColor = System.Drawing.Color.White
        Me.Insaat_icmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaat_icmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaat_icmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaat_icmal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaat_icmal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaat_icmal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaat_icmal.Location = New System.Drawing.Point(108, 19)
        Me.Insaat_icmal.Name = "Insaat_icmal"
        Me.Insaat_icmal.Size = New System.Drawing.Size(90, 45)
        Me.Insaat_icmal.TabIndex = 16
        Me.Insaat_icmal.TabStop = False
        Me.Insaat_icmal.Text = "İnşaat   Analiz İcmali"
        Me.Insaat_icmal.UseVisualStyleBackColor = False
        '
        'Tesisat_icmal
        '
        Me.Tesisat_icmal.BackColor = System.Drawing.Color.White
        Me.Tesisat_icmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tesisat_icmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tesisat_icmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tesisat_icmal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tesisat_icmal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisat_icmal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisat_icmal.Location = New System.Drawing.Point(108, 70)
        Me.Tesisat_icmal.Name = "Tesisat_icmal"
        Me.Tesisat_icmal.Size = New System.Drawing.Size(90, 45)
        Me.Tesisat_icmal.TabIndex = 15
        Me.Tesisat_icmal.TabStop = False
        Me.Tesisat_icmal.Text = "Tesisat Analiz İcmali"
        Me.Tesisat_icmal.UseVisualStyleBackColor = False
        '
        'Tesisat
        '
        Me.Tesisat.BackColor = System.Drawing.Color.White
        Me.Tesisat.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tesisat.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tesisat.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tesisat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tesisat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisat.Location = New System.Drawing.Point(9, 70)
        Me.Tesisat.Name = "Tesisat"
        Me.Tesisat.Size = New System.Drawing.Size(90, 45)
        Me.Tesisat.TabIndex = 14
        Me.Tesisat.TabStop = False
        Me.Tesisat.Text = "Tesisat Analiz"
        Me.Tesisat.UseVisualStyleBackColor = False
        '
        'Insaat
        '
        Me.Insaat.BackColor = System.Drawing.Color.White
        Me.Insaat.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaat.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaat.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaat.Location = New System.Drawing.Point(9, 19)
        Me.Insaat.Name = "Insaat"
        Me.Insaat.Size = New System.Drawing.Size(90, 45)
        Me.Insaat.TabIndex = 13
        Me.Insaat.TabStop = False
        Me.Insaat.Text = "İnşaat Analiz"
        Me.Insaat.UseVisualStyleBackColor = False
        '
        'Calisma_Kitap
        '
        Me.Calisma_Kitap.BackColor = System.Drawing.Color.White
        Me.Calisma_Kitap.BackgroundImage = My.Resources.Resources.butongor
        Me.Calisma_Kitap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Calisma_Kitap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Calisma_Kitap.FlatAppearance.BorderSize = 2
        Me.Calisma_Kitap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Calisma_Kitap.Location = New System.Drawing.Point(887, 515)
        Me.Calisma_Kitap.Name = "Calisma_Kitap"
        Me.Calisma_Kitap.Size = New System.Drawing.Size(106, 55)
        Me.Calisma_Kitap.TabIndex = 24
        Me.Calisma_Kitap.TabStop = False
        Me.Calisma_Kitap.Text = "ÇALIŞMA KİTAPLARI"
        Me.Calisma_Kitap.UseVisualStyleBackColor = False
        '
        'Ana_Sayfa
        '
        Me.Ana_Sayfa.BackColor = System.Drawing.Color.White
        Me.Ana_Sayfa.BackgroundImage = My.Resources.Resources.butongor
        Me.Ana_Sayfa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ana_Sayfa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ana_Sayfa.FlatAppearance.BorderSize = 2
        Me.Ana_Sayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Ana_Sayfa.Location = New System.Drawing.Point(886, 586)
        Me.Ana_Sayfa.Name = "Ana_Sayfa"
        Me.Ana_Sayfa.Size = New System.Drawing.Size(106, 55)
        Me.Ana_Sayfa.TabIndex = 23
        Me.Ana_Sayfa.TabStop = False
        Me.Ana_Sayfa.Text = "ANA SAYFA"
        Me.Ana_Sayfa.UseVisualStyleBackColor = False
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(25, 144)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(310, 98)
        Me.AxMSFlexGrid1.TabIndex = 1
        Me.AxMSFlexGrid1.Visible = False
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
        'toolStrip1
        '
        Me.toolStrip1.AutoSize = False
        Me.toolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.toolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripSeparator7, Me.Toolbul, Me.ToolStripSeparator1, Me.Toolonizleme, Me.Toolyazdir, Me.toolStripSeparator, Me.Toolyardim, Me.toolStripSeparator8})
        Me.toolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.toolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.toolStrip1.Name = "toolStrip1"
        Me.toolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolStrip1.Size = New System.Drawing.Size(1044, 29)
        Me.toolStrip1.TabIndex = 17
        Me.toolStrip1.Text = "toolStrip1"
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'AxMSFlexGrid2
        '
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(382, 144)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(264, 65)
        Me.AxMSFlexGrid2.TabIndex = 36
        Me.AxMSFlexGrid2.TabStop = False
        Me.AxMSFlexGrid2.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(36, 284)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 27)
        Me.TextBox2.TabIndex = 37
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'AxMSFlexGrid3
        '
        Me.AxMSFlexGrid3.Location = New System.Drawing.Point(382, 259)
        Me.AxMSFlexGrid3.Name = "AxMSFlexGrid3"
        Me.AxMSFlexGrid3.OcxState = CType(resources.GetObject("AxMSFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid3.Size = New System.Drawing.Size(273, 56)
        Me.AxMSFlexGrid3.TabIndex = 38
        Me.AxMSFlexGrid3.TabStop = False
        Me.AxMSFlexGrid3.Visible = False
        '
        'AxMSFlexGrid4
        '
        Me.AxMSFlexGrid4.Location = New System.Drawing.Point(383, 354)
        Me.AxMSFlexGrid4.Name = "AxMSFlexGrid4"
        Me.AxMSFlexGrid4.OcxState = CType(resources.GetObject("AxMSFlexGrid4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid4.Size = New System.Drawing.Size(271, 64)
        Me.AxMSFlexGrid4.TabIndex = 39
        Me.AxMSFlexGrid4.TabStop = False
        Me.AxMSFlexGrid4.Visible = False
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
        Me.Panel5.Location = New System.Drawing.Point(731, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(306, 75)
        Me.Panel5.TabIndex = 85
        Me.Panel5.Visible = False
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
        Me.Cikbutton.Location = New System.Drawing.Point(260, 46)
        Me.Cikbutton.Name = "Cikbutton"
        Me.Cikbutton.Size = New System.Drawing.Size(36, 23)
        Me.Cikbutton.TabIndex = 5
        Me.Cikbutton.TabStop = False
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
        Me.Bulbutton.Location = New System.Drawing.Point(226, 9)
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
        Me.Ayricheck.Location = New System.Drawing.Point(68, 46)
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
        Me.Bultext.Location = New System.Drawing.Point(64, 9)
        Me.Bultext.Name = "Bultext"
        Me.Bultext.Size = New System.Drawing.Size(150, 22)
        Me.Bultext.TabIndex = 0
        Me.Bultext.TabStop = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "fonttipi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "Colorrengi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.Font = My.MySettings.Default.fonttipi
        Me.TextBox5.ForeColor = My.MySettings.Default.Colorrengi
        Me.TextBox5.Location = New System.Drawing.Point(40, 330)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(96, 27)
        Me.TextBox5.TabIndex = 86
        Me.TextBox5.TabStop = False
        Me.TextBox5.Visible = False
        '
        'Analiz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1044, 739)
        Me.Controls.Add(Me.Veribank)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.AxMSFlexGrid4)
        Me.Controls.Add(Me.AxMSFlexGrid3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.Controls.Add(Me.Calisma_Kitap)
        Me.Controls.Add(Me.Ana_Sayfa)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.toolStrip1)
        Me.Controls.Add(Me.menuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Analiz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MALZEME-İŞÇİLİK VERİLERİ"
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.contextMenuStrip1.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolStrip1.ResumeLayout(False)
        Me.toolStrip1.PerformLayout()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
