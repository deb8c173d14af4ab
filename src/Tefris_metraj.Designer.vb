Partial Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Tefris_metraj))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.toolkaydet = New System.Windows.Forms.ToolStripButton()
        Me.toolbul = New System.Windows.Forms.ToolStripButton()
        Me.toolgerial = New System.Windows.Forms.ToolStripButton()
        Me.toolilerigit = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolonizleme = New System.Windows.Forms.ToolStripButton()
        Me.toolyazdir = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.toolpozekle = New System.Windows.Forms.ToolStripButton()
        Me.toolyardim = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolsayfageri = New System.Windows.Forms.ToolStripButton()
        Me.toolsayfaileri = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DosyaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KaydetMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerileriAktarMenu = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.toolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SatirSilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TekSatirsilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TumBosSatirlarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SatirEkleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TekSatirekleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Satirekle10Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Satirekle100Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.satırKopyalaToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.SatirKopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HepsiniSecMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PozEkleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Profileklemenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AraclarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Goturubedelmenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Birimfiyatteklifmenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.OtamatikKaydetmeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.VarsayilanBFKSecMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HatalariDuzeltMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PozlariSiralaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PursantajOranMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneleOranMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GruplaraOranMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.WordBelgesineDonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GorunumMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PozNGizleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenPursantajGizMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenelOrangizMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.PozOranlarigizMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.YaziTipleriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziRengiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.IhaleBedelBulmaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneleOranlaBulMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IslereOranlaBulMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrubuOraniylaBulMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.label1 = New System.Windows.Forms.Label()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.Verial = New System.Windows.Forms.Button()
        Me.Veribank = New System.Windows.Forms.Button()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Ekmetraj1 = New System.Windows.Forms.Button()
        Me.Metrajform = New System.Windows.Forms.Button()
        Me.Metraj = New System.Windows.Forms.Button()
        Me.Metrajicmali = New System.Windows.Forms.Button()
        Me.Teklificmal = New System.Windows.Forms.Button()
        Me.Goturubedelicmal = New System.Windows.Forms.Button()
        Me.Metrajicmalbir = New System.Windows.Forms.Button()
        Me.Mukayeseli = New System.Windows.Forms.Button()
        Me.Mahal3 = New System.Windows.Forms.Button()
        Me.Tarifler = New System.Windows.Forms.Button()
        Me.Mahal2 = New System.Windows.Forms.Button()
        Me.Mahal1 = New System.Windows.Forms.Button()
        Me.Pursantaj = New System.Windows.Forms.Button()
        Me.Calismakitap = New System.Windows.Forms.Button()
        Me.Anasayfa = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menukes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuexelyapis = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusil = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menusatirsil = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuteksatir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menutumbossatir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusatirekle = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuekleteksatir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuekle10satir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuekle100satir = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menusatirkopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuhepsinisec = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menupozekle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menuprofilekle = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo = New System.Windows.Forms.ComboBox()
        Me.Veriaktartamam = New System.Windows.Forms.Button()
        Me.Veriaktariptal = New System.Windows.Forms.Button()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Cikbutton = New System.Windows.Forms.Button()
        Me.Degisbutton = New System.Windows.Forms.Button()
        Me.Bulbutton = New System.Windows.Forms.Button()
        Me.Ayricheck = New System.Windows.Forms.CheckBox()
        Me.Degistext = New System.Windows.Forms.TextBox()
        Me.Bultext = New System.Windows.Forms.TextBox()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Birimfiyatmukayeseli = New System.Windows.Forms.Button()
        Me.AxMSFlexGrid3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Kaydet_prf = New System.Windows.Forms.Button()
        Me.Kaydet_birfiy = New System.Windows.Forms.Button()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.AxMSFlexGrid4 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolkaydet, Me.toolbul, Me.toolgerial, Me.toolilerigit, Me.toolStripSeparator7, Me.toolonizleme, Me.toolyazdir, Me.toolStripSeparator, Me.toolpozekle, Me.toolyardim, Me.toolStripSeparator8, Me.toolsayfageri, Me.toolsayfaileri})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1040, 29)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "toolStrip1"
        '
        'toolkaydet
        '
        Me.toolkaydet.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolkaydet.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.toolkaydet.Image = My.Resources.Resources.kaydet
        Me.toolkaydet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolkaydet.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.toolkaydet.Name = "toolkaydet"
        Me.toolkaydet.Size = New System.Drawing.Size(79, 26)
        Me.toolkaydet.Text = "Kaydet"
        Me.toolkaydet.ToolTipText = "Kaydet"
        '
        'toolbul
        '
        Me.toolbul.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolbul.Image = My.Resources.Resources.arama
        Me.toolbul.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolbul.Name = "toolbul"
        Me.toolbul.Size = New System.Drawing.Size(61, 26)
        Me.toolbul.Text = "Bul"
        '
        'toolgerial
        '
        Me.toolgerial.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolgerial.Image = My.Resources.Resources.geri
        Me.toolgerial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolgerial.Name = "toolgerial"
        Me.toolgerial.Size = New System.Drawing.Size(83, 26)
        Me.toolgerial.Text = "Geri Al"
        '
        'toolilerigit
        '
        Me.toolilerigit.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolilerigit.Image = My.Resources.Resources.ileri
        Me.toolilerigit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolilerigit.Name = "toolilerigit"
        Me.toolilerigit.Size = New System.Drawing.Size(85, 26)
        Me.toolilerigit.Text = "İleri Git"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(6, 29)
        '
        'toolonizleme
        '
        Me.toolonizleme.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolonizleme.Image = My.Resources.Resources.i2
        Me.toolonizleme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolonizleme.Name = "toolonizleme"
        Me.toolonizleme.Size = New System.Drawing.Size(98, 26)
        Me.toolonizleme.Text = "Önizleme"
        '
        'toolyazdir
        '
        Me.toolyazdir.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolyazdir.Image = My.Resources.Resources.superbar
        Me.toolyazdir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolyazdir.Name = "toolyazdir"
        Me.toolyazdir.Size = New System.Drawing.Size(79, 26)
        Me.toolyazdir.Text = "Yazdır"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 29)
        '
        'toolpozekle
        '
        Me.toolpozekle.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolpozekle.Image = My.Resources.Resources.BOOK03
        Me.toolpozekle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolpozekle.Name = "toolpozekle"
        Me.toolpozekle.Size = New System.Drawing.Size(92, 26)
        Me.toolpozekle.Text = "Poz Ekle"
        '
        'toolyardim
        '
        Me.toolyardim.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolyardim.Image = My.Resources.Resources.VSDocs
        Me.toolyardim.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolyardim.Name = "toolyardim"
        Me.toolyardim.Size = New System.Drawing.Size(84, 26)
        Me.toolyardim.Text = "Yardım"
        '
        'toolStripSeparator8
        '
        Me.toolStripSeparator8.Name = "toolStripSeparator8"
        Me.toolStripSeparator8.Size = New System.Drawing.Size(6, 29)
        '
        'toolsayfageri
        '
        Me.toolsayfageri.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolsayfageri.Image = My.Resources.Resources.ARW02LT
        Me.toolsayfageri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolsayfageri.Name = "toolsayfageri"
        Me.toolsayfageri.Size = New System.Drawing.Size(103, 26)
        Me.toolsayfageri.Text = "Sayfa Geri"
        '
        'toolsayfaileri
        '
        Me.toolsayfaileri.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.toolsayfaileri.Image = My.Resources.Resources.ARW02RT
        Me.toolsayfaileri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolsayfaileri.Name = "toolsayfaileri"
        Me.toolsayfaileri.Size = New System.Drawing.Size(100, 26)
        Me.toolsayfaileri.Text = "Sayfa İleri"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.DuzenMenu, Me.AraclarMenu, Me.GorunumMenu, Me.YardimMenu, Me.IhaleBedelBulmaMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1040, 24)
        Me.MenuStrip1.TabIndex = 19
        Me.MenuStrip1.Text = "menuStrip1"
        '
        'DosyaMenu
        '
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KaydetMenu, Me.VerileriAktarMenu, Me.OnizlemeMenu, Me.YazdirMenu, Me.BulMenu, Me.toolStripMenuItem1, Me.CalismaKitaplariMenu, Me.AnaSayfaMenu})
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
        'VerileriAktarMenu
        '
        Me.VerileriAktarMenu.Image = My.Resources.Resources.OOFL
        Me.VerileriAktarMenu.Name = "VerileriAktarMenu"
        Me.VerileriAktarMenu.Size = New System.Drawing.Size(162, 22)
        Me.VerileriAktarMenu.Text = "Verileri Aktar"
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
        Me.DuzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KesMenu, Me.KopyalaMenu, Me.YapistirMenu, Me.ExelYapistirMenu, Me.SilMenu, Me.toolStripMenuItem2, Me.SatirSilMenu, Me.SatirEkleMenu, Me.satırKopyalaToolStripMenuItem, Me.SatirKopyalaMenu, Me.HepsiniSecMenu, Me.toolStripSeparator6, Me.PozEkleMenu, Me.ToolStripSeparator1, Me.Profileklemenu})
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
        'toolStripMenuItem2
        '
        Me.toolStripMenuItem2.Name = "toolStripMenuItem2"
        Me.toolStripMenuItem2.Size = New System.Drawing.Size(202, 6)
        '
        'SatirSilMenu
        '
        Me.SatirSilMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TekSatirsilMenu, Me.TumBosSatirlarMenu})
        Me.SatirSilMenu.Name = "SatirSilMenu"
        Me.SatirSilMenu.Size = New System.Drawing.Size(205, 22)
        Me.SatirSilMenu.Text = "Satır Sil"
        '
        'TekSatirsilMenu
        '
        Me.TekSatirsilMenu.Name = "TekSatirsilMenu"
        Me.TekSatirsilMenu.Size = New System.Drawing.Size(159, 22)
        Me.TekSatirsilMenu.Text = "Tek Satır"
        '
        'TumBosSatirlarMenu
        '
        Me.TumBosSatirlarMenu.Name = "TumBosSatirlarMenu"
        Me.TumBosSatirlarMenu.Size = New System.Drawing.Size(159, 22)
        Me.TumBosSatirlarMenu.Text = "Tüm Boş Satırlar"
        '
        'SatirEkleMenu
        '
        Me.SatirEkleMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TekSatirekleMenu, Me.Satirekle10Menu, Me.Satirekle100Menu})
        Me.SatirEkleMenu.Name = "SatirEkleMenu"
        Me.SatirEkleMenu.Size = New System.Drawing.Size(205, 22)
        Me.SatirEkleMenu.Text = "Satır Ekle"
        '
        'TekSatirekleMenu
        '
        Me.TekSatirekleMenu.Name = "TekSatirekleMenu"
        Me.TekSatirekleMenu.Size = New System.Drawing.Size(117, 22)
        Me.TekSatirekleMenu.Text = "Tek Satır"
        '
        'Satirekle10Menu
        '
        Me.Satirekle10Menu.Name = "Satirekle10Menu"
        Me.Satirekle10Menu.Size = New System.Drawing.Size(117, 22)
        Me.Satirekle10Menu.Text = "10 Satır"
        '
        'Satirekle100Menu
        '
        Me.Satirekle100Menu.Name = "Satirekle100Menu"
        Me.Satirekle100Menu.Size = New System.Drawing.Size(117, 22)
        Me.Satirekle100Menu.Text = "20 Satır"
        '
        'satırKopyalaToolStripMenuItem
        '
        Me.satırKopyalaToolStripMenuItem.Name = "satırKopyalaToolStripMenuItem"
        Me.satırKopyalaToolStripMenuItem.Size = New System.Drawing.Size(202, 6)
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
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(202, 6)
        '
        'PozEkleMenu
        '
        Me.PozEkleMenu.Image = My.Resources.Resources.BOOK03
        Me.PozEkleMenu.Name = "PozEkleMenu"
        Me.PozEkleMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.PozEkleMenu.Size = New System.Drawing.Size(205, 22)
        Me.PozEkleMenu.Text = "Poz Ekle"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(202, 6)
        '
        'Profileklemenu
        '
        Me.Profileklemenu.Image = My.Resources.Resources.unnamed
        Me.Profileklemenu.Name = "Profileklemenu"
        Me.Profileklemenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.Profileklemenu.Size = New System.Drawing.Size(205, 22)
        Me.Profileklemenu.Text = "Profil Ekle"
        '
        'AraclarMenu
        '
        Me.AraclarMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Goturubedelmenu, Me.Birimfiyatteklifmenu, Me.ToolStripSeparator4, Me.OtamatikKaydetmeMenu, Me.toolStripSeparator3, Me.VarsayilanBFKSecMenu, Me.ToolStripMenuItem3, Me.toolStripSeparator2, Me.HatalariDuzeltMenu, Me.PozlariSiralaMenu, Me.toolStripSeparator9, Me.PursantajOranMenu, Me.ToolStripSeparator15, Me.WordBelgesineDonMenu})
        Me.AraclarMenu.Name = "AraclarMenu"
        Me.AraclarMenu.Size = New System.Drawing.Size(56, 20)
        Me.AraclarMenu.Text = "Araçlar"
        '
        'Goturubedelmenu
        '
        Me.Goturubedelmenu.Checked = True
        Me.Goturubedelmenu.CheckOnClick = True
        Me.Goturubedelmenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Goturubedelmenu.Name = "Goturubedelmenu"
        Me.Goturubedelmenu.Size = New System.Drawing.Size(256, 22)
        Me.Goturubedelmenu.Text = "Götürü Bedel"
        '
        'Birimfiyatteklifmenu
        '
        Me.Birimfiyatteklifmenu.CheckOnClick = True
        Me.Birimfiyatteklifmenu.Name = "Birimfiyatteklifmenu"
        Me.Birimfiyatteklifmenu.Size = New System.Drawing.Size(256, 22)
        Me.Birimfiyatteklifmenu.Text = "Birim Fiyat Teklif"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(253, 6)
        '
        'OtamatikKaydetmeMenu
        '
        Me.OtamatikKaydetmeMenu.Checked = True
        Me.OtamatikKaydetmeMenu.CheckOnClick = True
        Me.OtamatikKaydetmeMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OtamatikKaydetmeMenu.Name = "OtamatikKaydetmeMenu"
        Me.OtamatikKaydetmeMenu.Size = New System.Drawing.Size(256, 22)
        Me.OtamatikKaydetmeMenu.Text = "Otamatik Kaydetme Açık"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(253, 6)
        '
        'VarsayilanBFKSecMenu
        '
        Me.VarsayilanBFKSecMenu.Image = My.Resources.Resources.BOOKS01
        Me.VarsayilanBFKSecMenu.Name = "VarsayilanBFKSecMenu"
        Me.VarsayilanBFKSecMenu.Size = New System.Drawing.Size(256, 22)
        Me.VarsayilanBFKSecMenu.Text = "Varsayılan Birim Fiyat Kitabı Seçimi"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(256, 22)
        Me.ToolStripMenuItem3.Text = "Varsayılan Profil Kitap Seçimi"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(253, 6)
        '
        'HatalariDuzeltMenu
        '
        Me.HatalariDuzeltMenu.Name = "HatalariDuzeltMenu"
        Me.HatalariDuzeltMenu.Size = New System.Drawing.Size(256, 22)
        Me.HatalariDuzeltMenu.Text = "Hataları Düzelt"
        '
        'PozlariSiralaMenu
        '
        Me.PozlariSiralaMenu.Name = "PozlariSiralaMenu"
        Me.PozlariSiralaMenu.Size = New System.Drawing.Size(256, 22)
        Me.PozlariSiralaMenu.Text = "Pozları Sırala (Artan Sıralama)"
        '
        'toolStripSeparator9
        '
        Me.toolStripSeparator9.Name = "toolStripSeparator9"
        Me.toolStripSeparator9.Size = New System.Drawing.Size(253, 6)
        '
        'PursantajOranMenu
        '
        Me.PursantajOranMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneleOranMenu, Me.GruplaraOranMenu})
        Me.PursantajOranMenu.Name = "PursantajOranMenu"
        Me.PursantajOranMenu.Size = New System.Drawing.Size(256, 22)
        Me.PursantajOranMenu.Text = "Pursantaj Oranları"
        '
        'GeneleOranMenu
        '
        Me.GeneleOranMenu.Checked = My.MySettings.Default.oransec1
        Me.GeneleOranMenu.CheckOnClick = True
        Me.GeneleOranMenu.Name = "GeneleOranMenu"
        Me.GeneleOranMenu.Size = New System.Drawing.Size(148, 22)
        Me.GeneleOranMenu.Text = "Genele Oranla"
        '
        'GruplaraOranMenu
        '
        Me.GruplaraOranMenu.Checked = My.MySettings.Default.oransec2
        Me.GruplaraOranMenu.CheckOnClick = True
        Me.GruplaraOranMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GruplaraOranMenu.Name = "GruplaraOranMenu"
        Me.GruplaraOranMenu.Size = New System.Drawing.Size(148, 22)
        Me.GruplaraOranMenu.Text = "İşlere Oranla"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(253, 6)
        '
        'WordBelgesineDonMenu
        '
        Me.WordBelgesineDonMenu.Image = My.Resources.Resources.exelsimge
        Me.WordBelgesineDonMenu.Name = "WordBelgesineDonMenu"
        Me.WordBelgesineDonMenu.Size = New System.Drawing.Size(256, 22)
        Me.WordBelgesineDonMenu.Text = "Word, Excel Belgesine Dönüştür"
        '
        'GorunumMenu
        '
        Me.GorunumMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PozNGizleMenu, Me.GenPursantajGizMenu, Me.toolStripSeparator5, Me.YaziTipleriMenu, Me.YaziRengiMenu})
        Me.GorunumMenu.Name = "GorunumMenu"
        Me.GorunumMenu.Size = New System.Drawing.Size(70, 20)
        Me.GorunumMenu.Text = "Görünüm"
        '
        'PozNGizleMenu
        '
        Me.PozNGizleMenu.CheckOnClick = True
        Me.PozNGizleMenu.Name = "PozNGizleMenu"
        Me.PozNGizleMenu.Size = New System.Drawing.Size(193, 22)
        Me.PozNGizleMenu.Text = "PozNo'ları Gizle"
        '
        'GenPursantajGizMenu
        '
        Me.GenPursantajGizMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenelOrangizMenu, Me.PozOranlarigizMenu})
        Me.GenPursantajGizMenu.Name = "GenPursantajGizMenu"
        Me.GenPursantajGizMenu.Size = New System.Drawing.Size(193, 22)
        Me.GenPursantajGizMenu.Text = "Pursantaj Oranını Gizle"
        '
        'GenelOrangizMenu
        '
        Me.GenelOrangizMenu.CheckOnClick = True
        Me.GenelOrangizMenu.Name = "GenelOrangizMenu"
        Me.GenelOrangizMenu.Size = New System.Drawing.Size(138, 22)
        Me.GenelOrangizMenu.Text = "Genel Oran"
        '
        'PozOranlarigizMenu
        '
        Me.PozOranlarigizMenu.CheckOnClick = True
        Me.PozOranlarigizMenu.Name = "PozOranlarigizMenu"
        Me.PozOranlarigizMenu.Size = New System.Drawing.Size(138, 22)
        Me.PozOranlarigizMenu.Text = "Poz Oranları"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(190, 6)
        '
        'YaziTipleriMenu
        '
        Me.YaziTipleriMenu.Image = My.Resources.Resources.satırbaşı
        Me.YaziTipleriMenu.Name = "YaziTipleriMenu"
        Me.YaziTipleriMenu.Size = New System.Drawing.Size(193, 22)
        Me.YaziTipleriMenu.Text = "Yazı Tipleri"
        '
        'YaziRengiMenu
        '
        Me.YaziRengiMenu.Image = My.Resources.Resources.yazibüy
        Me.YaziRengiMenu.Name = "YaziRengiMenu"
        Me.YaziRengiMenu.Size = New System.Drawing.Size(193, 22)
        Me.YaziRengiMenu.Text = "Yazı Rengi"
        '
        'YardimMenu
        '
        Me.YardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerMenu, Me.HakkindaMenu, Me.ToolStripSeparator14})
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
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(144, 6)
        '
        'IhaleBedelBulmaMenu
        '
        Me.IhaleBedelBulmaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneleOranlaBulMenu, Me.IslereOranlaBulMenu, Me.GrubuOraniylaBulMenu})
        Me.IhaleBedelBulmaMenu.Name = "IhaleBedelBulmaMenu"
        Me.IhaleBedelBulmaMenu.Size = New System.Drawing.Size(116, 20)
        Me.IhaleBedelBulmaMenu.Text = "İhale Bedeli Bulma"
        '
        'GeneleOranlaBulMenu
        '
        Me.GeneleOranlaBulMenu.Name = "GeneleOranlaBulMenu"
        Me.GeneleOranlaBulMenu.Size = New System.Drawing.Size(195, 22)
        Me.GeneleOranlaBulMenu.Text = "Tüm İşlere Oranıyla Bul"
        '
        'IslereOranlaBulMenu
        '
        Me.IslereOranlaBulMenu.Name = "IslereOranlaBulMenu"
        Me.IslereOranlaBulMenu.Size = New System.Drawing.Size(195, 22)
        Me.IslereOranlaBulMenu.Text = "Tefriş İşleri Oranıyla Bul"
        '
        'GrubuOraniylaBulMenu
        '
        Me.GrubuOraniylaBulMenu.Name = "GrubuOraniylaBulMenu"
        Me.GrubuOraniylaBulMenu.Size = New System.Drawing.Size(195, 22)
        Me.GrubuOraniylaBulMenu.Text = "İş Grubu Oranıyla Bul"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Location = New System.Drawing.Point(841, 105)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(172, 13)
        Me.label1.TabIndex = 24
        Me.label1.Text = "YAKLAŞIK MALİYET HAZIRLAMA"
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.LightBlue
        Me.panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel2.Controls.Add(Me.Verial)
        Me.panel2.Controls.Add(Me.Veribank)
        Me.panel2.Location = New System.Drawing.Point(827, 449)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(210, 118)
        Me.panel2.TabIndex = 23
        '
        'Verial
        '
        Me.Verial.BackColor = System.Drawing.Color.Transparent
        Me.Verial.BackgroundImage = My.Resources.Resources.butongor2
        Me.Verial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Verial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Verial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Verial.Location = New System.Drawing.Point(38, 64)
        Me.Verial.Name = "Verial"
        Me.Verial.Size = New System.Drawing.Size(140, 42)
        Me.Verial.TabIndex = 14
        Me.Verial.TabStop = False
        Me.Verial.Text = "Birim Fiyatları Veri Bankasından Al"
        Me.Verial.UseVisualStyleBackColor = False
        '
        'Veribank
        '
        Me.Veribank.BackColor = System.Drawing.Color.Transparent
        Me.Veribank.BackgroundImage = My.Resources.Resources.butongor2
        Me.Veribank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veribank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veribank.FlatAppearance.BorderSize = 2
        Me.Veribank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Veribank.Location = New System.Drawing.Point(38, 15)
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
        Me.panel1.Controls.Add(Me.Ekmetraj1)
        Me.panel1.Controls.Add(Me.Metrajform)
        Me.panel1.Controls.Add(Me.Metraj)
        Me.panel1.Controls.Add(Me.Metrajicmali)
        Me.panel1.Location = New System.Drawing.Point(827, 121)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(210, 103)
        Me.panel1.TabIndex = 22
        '
        'Ekmetraj1
        '
        Me.Ekmetraj1.BackColor = System.Drawing.Color.White
        Me.Ekmetraj1.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Ekmetraj1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Ekmetraj1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Ekmetraj1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ekmetraj1.Location = New System.Drawing.Point(107, 9)
        Me.Ekmetraj1.Name = "Ekmetraj1"
        Me.Ekmetraj1.Size = New System.Drawing.Size(90, 38)
        Me.Ekmetraj1.TabIndex = 23
        Me.Ekmetraj1.TabStop = False
        Me.Ekmetraj1.Text = "Ek Metraj"
        Me.Ekmetraj1.UseVisualStyleBackColor = False
        '
        'Metrajform
        '
        Me.Metrajform.BackColor = System.Drawing.Color.White
        Me.Metrajform.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Metrajform.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Metrajform.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Metrajform.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Metrajform.Location = New System.Drawing.Point(108, 55)
        Me.Metrajform.Name = "Metrajform"
        Me.Metrajform.Size = New System.Drawing.Size(90, 38)
        Me.Metrajform.TabIndex = 22
        Me.Metrajform.TabStop = False
        Me.Metrajform.Text = "Metraj Formu"
        Me.Metrajform.UseVisualStyleBackColor = False
        '
        'Metraj
        '
        Me.Metraj.BackColor = System.Drawing.Color.White
        Me.Metraj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Metraj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Metraj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Metraj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Metraj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Metraj.Location = New System.Drawing.Point(8, 9)
        Me.Metraj.Name = "Metraj"
        Me.Metraj.Size = New System.Drawing.Size(90, 38)
        Me.Metraj.TabIndex = 13
        Me.Metraj.TabStop = False
        Me.Metraj.Text = "Metraj"
        Me.Metraj.UseVisualStyleBackColor = False
        '
        'Metrajicmali
        '
        Me.Metrajicmali.BackColor = System.Drawing.Color.White
        Me.Metrajicmali.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Metrajicmali.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Metrajicmali.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Metrajicmali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Metrajicmali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Metrajicmali.ForeColor = System.Drawing.Color.Red
        Me.Metrajicmali.Location = New System.Drawing.Point(9, 55)
        Me.Metrajicmali.Name = "Metrajicmali"
        Me.Metrajicmali.Size = New System.Drawing.Size(90, 38)
        Me.Metrajicmali.TabIndex = 14
        Me.Metrajicmali.TabStop = False
        Me.Metrajicmali.Text = "Metraj İcmal"
        Me.Metrajicmali.UseVisualStyleBackColor = False
        '
        'Teklificmal
        '
        Me.Teklificmal.BackColor = System.Drawing.Color.White
        Me.Teklificmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Teklificmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Teklificmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Teklificmal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Teklificmal.ForeColor = System.Drawing.Color.Blue
        Me.Teklificmal.Location = New System.Drawing.Point(107, 6)
        Me.Teklificmal.Name = "Teklificmal"
        Me.Teklificmal.Size = New System.Drawing.Size(90, 38)
        Me.Teklificmal.TabIndex = 25
        Me.Teklificmal.TabStop = False
        Me.Teklificmal.Text = "Birim Fiyat Teklif İcmal"
        Me.Teklificmal.UseVisualStyleBackColor = False
        '
        'Goturubedelicmal
        '
        Me.Goturubedelicmal.BackColor = System.Drawing.Color.White
        Me.Goturubedelicmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Goturubedelicmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Goturubedelicmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Goturubedelicmal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Goturubedelicmal.ForeColor = System.Drawing.Color.Blue
        Me.Goturubedelicmal.Location = New System.Drawing.Point(9, 6)
        Me.Goturubedelicmal.Name = "Goturubedelicmal"
        Me.Goturubedelicmal.Size = New System.Drawing.Size(90, 38)
        Me.Goturubedelicmal.TabIndex = 24
        Me.Goturubedelicmal.TabStop = False
        Me.Goturubedelicmal.Text = "Götürü Bedel İcmal"
        Me.Goturubedelicmal.UseVisualStyleBackColor = False
        '
        'Metrajicmalbir
        '
        Me.Metrajicmalbir.BackColor = System.Drawing.Color.White
        Me.Metrajicmalbir.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Metrajicmalbir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Metrajicmalbir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Metrajicmalbir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Metrajicmalbir.ForeColor = System.Drawing.Color.Blue
        Me.Metrajicmalbir.Location = New System.Drawing.Point(107, 49)
        Me.Metrajicmalbir.Name = "Metrajicmalbir"
        Me.Metrajicmalbir.Size = New System.Drawing.Size(90, 36)
        Me.Metrajicmalbir.TabIndex = 15
        Me.Metrajicmalbir.TabStop = False
        Me.Metrajicmalbir.Text = "Teklif Fiyat İcmal"
        Me.Metrajicmalbir.UseVisualStyleBackColor = False
        '
        'Mukayeseli
        '
        Me.Mukayeseli.BackColor = System.Drawing.Color.White
        Me.Mukayeseli.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Mukayeseli.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Mukayeseli.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Mukayeseli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Mukayeseli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Mukayeseli.ForeColor = System.Drawing.Color.Blue
        Me.Mukayeseli.Location = New System.Drawing.Point(9, 175)
        Me.Mukayeseli.Name = "Mukayeseli"
        Me.Mukayeseli.Size = New System.Drawing.Size(90, 36)
        Me.Mukayeseli.TabIndex = 25
        Me.Mukayeseli.TabStop = False
        Me.Mukayeseli.Text = "Götürü Bedel Mukayeseli"
        Me.Mukayeseli.UseVisualStyleBackColor = False
        Me.Mukayeseli.Visible = False
        '
        'Mahal3
        '
        Me.Mahal3.BackColor = System.Drawing.Color.White
        Me.Mahal3.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Mahal3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Mahal3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Mahal3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Mahal3.Location = New System.Drawing.Point(9, 132)
        Me.Mahal3.Name = "Mahal3"
        Me.Mahal3.Size = New System.Drawing.Size(90, 36)
        Me.Mahal3.TabIndex = 20
        Me.Mahal3.TabStop = False
        Me.Mahal3.Text = "Mahal Listesi 3"
        Me.Mahal3.UseVisualStyleBackColor = False
        '
        'Tarifler
        '
        Me.Tarifler.BackColor = System.Drawing.Color.White
        Me.Tarifler.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tarifler.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tarifler.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tarifler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tarifler.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tarifler.Location = New System.Drawing.Point(107, 132)
        Me.Tarifler.Name = "Tarifler"
        Me.Tarifler.Size = New System.Drawing.Size(90, 36)
        Me.Tarifler.TabIndex = 19
        Me.Tarifler.TabStop = False
        Me.Tarifler.Text = "Tarifler"
        Me.Tarifler.UseVisualStyleBackColor = False
        '
        'Mahal2
        '
        Me.Mahal2.BackColor = System.Drawing.Color.White
        Me.Mahal2.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Mahal2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Mahal2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Mahal2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Mahal2.Location = New System.Drawing.Point(107, 90)
        Me.Mahal2.Name = "Mahal2"
        Me.Mahal2.Size = New System.Drawing.Size(90, 36)
        Me.Mahal2.TabIndex = 18
        Me.Mahal2.TabStop = False
        Me.Mahal2.Text = "Mahal Listesi 2"
        Me.Mahal2.UseVisualStyleBackColor = False
        '
        'Mahal1
        '
        Me.Mahal1.BackColor = System.Drawing.Color.White
        Me.Mahal1.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Mahal1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Mahal1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Mahal1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Mahal1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Mahal1.Location = New System.Drawing.Point(9, 90)
        Me.Mahal1.Name = "Mahal1"
        Me.Mahal1.Size = New System.Drawing.Size(90, 36)
        Me.Mahal1.TabIndex = 17
        Me.Mahal1.TabStop = False
        Me.Mahal1.Text = "Mahal Listesi 1"
        Me.Mahal1.UseVisualStyleBackColor = False
        '
        'Pursantaj
        '
        Me.Pursantaj.BackColor = System.Drawing.Color.White
        Me.Pursantaj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Pursantaj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Pursantaj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Pursantaj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Pursantaj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Pursantaj.Location = New System.Drawing.Point(9, 49)
        Me.Pursantaj.Name = "Pursantaj"
        Me.Pursantaj.Size = New System.Drawing.Size(90, 36)
        Me.Pursantaj.TabIndex = 16
        Me.Pursantaj.TabStop = False
        Me.Pursantaj.Text = "Pursantaj"
        Me.Pursantaj.UseVisualStyleBackColor = False
        '
        'Calismakitap
        '
        Me.Calismakitap.BackColor = System.Drawing.Color.Transparent
        Me.Calismakitap.BackgroundImage = My.Resources.Resources.butongor
        Me.Calismakitap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Calismakitap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Calismakitap.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Calismakitap.FlatAppearance.BorderSize = 2
        Me.Calismakitap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Calismakitap.Location = New System.Drawing.Point(880, 580)
        Me.Calismakitap.Name = "Calismakitap"
        Me.Calismakitap.Size = New System.Drawing.Size(106, 55)
        Me.Calismakitap.TabIndex = 26
        Me.Calismakitap.TabStop = False
        Me.Calismakitap.Text = "ÇALIŞMA KİTAPLARI"
        Me.Calismakitap.UseVisualStyleBackColor = False
        '
        'Anasayfa
        '
        Me.Anasayfa.BackColor = System.Drawing.Color.Transparent
        Me.Anasayfa.BackgroundImage = My.Resources.Resources.butongor
        Me.Anasayfa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Anasayfa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Anasayfa.FlatAppearance.BorderSize = 2
        Me.Anasayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Anasayfa.Location = New System.Drawing.Point(880, 646)
        Me.Anasayfa.Name = "Anasayfa"
        Me.Anasayfa.Size = New System.Drawing.Size(106, 55)
        Me.Anasayfa.TabIndex = 25
        Me.Anasayfa.TabStop = False
        Me.Anasayfa.Text = "ANA SAYFA"
        Me.Anasayfa.UseVisualStyleBackColor = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menuexelyapis, Me.Menusil, Me.toolStripSeparator10, Me.Menusatirsil, Me.Menusatirekle, Me.toolStripSeparator11, Me.Menusatirkopyala, Me.Menuhepsinisec, Me.toolStripSeparator12, Me.Menupozekle, Me.ToolStripSeparator13, Me.Menuprofilekle})
        Me.ContextMenuStrip1.Name = "contextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(178, 270)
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
        'Menusatirsil
        '
        Me.Menusatirsil.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menuteksatir, Me.Menutumbossatir})
        Me.Menusatirsil.Name = "Menusatirsil"
        Me.Menusatirsil.Size = New System.Drawing.Size(177, 22)
        Me.Menusatirsil.Text = "Satir Sil"
        '
        'Menuteksatir
        '
        Me.Menuteksatir.Name = "Menuteksatir"
        Me.Menuteksatir.Size = New System.Drawing.Size(159, 22)
        Me.Menuteksatir.Text = "Tek Satır"
        '
        'Menutumbossatir
        '
        Me.Menutumbossatir.Name = "Menutumbossatir"
        Me.Menutumbossatir.Size = New System.Drawing.Size(159, 22)
        Me.Menutumbossatir.Text = "Tüm Boş Satırlar"
        '
        'Menusatirekle
        '
        Me.Menusatirekle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menuekleteksatir, Me.Menuekle10satir, Me.Menuekle100satir})
        Me.Menusatirekle.Name = "Menusatirekle"
        Me.Menusatirekle.Size = New System.Drawing.Size(177, 22)
        Me.Menusatirekle.Text = "Satır Ekle"
        '
        'Menuekleteksatir
        '
        Me.Menuekleteksatir.Checked = True
        Me.Menuekleteksatir.CheckOnClick = True
        Me.Menuekleteksatir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Menuekleteksatir.Name = "Menuekleteksatir"
        Me.Menuekleteksatir.Size = New System.Drawing.Size(117, 22)
        Me.Menuekleteksatir.Text = "Tek Satır"
        '
        'Menuekle10satir
        '
        Me.Menuekle10satir.CheckOnClick = True
        Me.Menuekle10satir.Name = "Menuekle10satir"
        Me.Menuekle10satir.Size = New System.Drawing.Size(117, 22)
        Me.Menuekle10satir.Text = "10 Satır"
        '
        'Menuekle100satir
        '
        Me.Menuekle100satir.CheckOnClick = True
        Me.Menuekle100satir.Name = "Menuekle100satir"
        Me.Menuekle100satir.Size = New System.Drawing.Size(117, 22)
        Me.Menuekle100satir.Text = "20 Satır"
        '
        'toolStripSeparator11
        '
        Me.toolStripSeparator11.Name = "toolStripSeparator11"
        Me.toolStripSeparator11.Size = New System.Drawing.Size(174, 6)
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
        'Menupozekle
        '
        Me.Menupozekle.Image = My.Resources.Resources.BOOK03
        Me.Menupozekle.Name = "Menupozekle"
        Me.Menupozekle.Size = New System.Drawing.Size(177, 22)
        Me.Menupozekle.Text = "Poz Ekle"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(174, 6)
        '
        'Menuprofilekle
        '
        Me.Menuprofilekle.Image = My.Resources.Resources.unnamed
        Me.Menuprofilekle.Name = "Menuprofilekle"
        Me.Menuprofilekle.Size = New System.Drawing.Size(177, 22)
        Me.Menuprofilekle.Text = "Profil Ekle"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Combo)
        Me.Panel3.Controls.Add(Me.Veriaktartamam)
        Me.Panel3.Controls.Add(Me.Veriaktariptal)
        Me.Panel3.Controls.Add(Me.CheckBox12)
        Me.Panel3.Controls.Add(Me.CheckBox9)
        Me.Panel3.Controls.Add(Me.CheckBox8)
        Me.Panel3.Controls.Add(Me.CheckBox7)
        Me.Panel3.Controls.Add(Me.CheckBox6)
        Me.Panel3.Controls.Add(Me.CheckBox5)
        Me.Panel3.Controls.Add(Me.CheckBox4)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Location = New System.Drawing.Point(585, 91)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(210, 303)
        Me.Panel3.TabIndex = 66
        Me.Panel3.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 250)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Aktarmak istediğiniz yılı seçiniz"
        '
        'Combo
        '
        Me.Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Combo.FormattingEnabled = True
        Me.Combo.Location = New System.Drawing.Point(60, 271)
        Me.Combo.Name = "Combo"
        Me.Combo.Size = New System.Drawing.Size(89, 24)
        Me.Combo.TabIndex = 17
        Me.Combo.TabStop = False
        '
        'Veriaktartamam
        '
        Me.Veriaktartamam.BackColor = System.Drawing.Color.Transparent
        Me.Veriaktartamam.BackgroundImage = My.Resources.Resources.butongor
        Me.Veriaktartamam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veriaktartamam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veriaktartamam.Location = New System.Drawing.Point(117, 219)
        Me.Veriaktartamam.Name = "Veriaktartamam"
        Me.Veriaktartamam.Size = New System.Drawing.Size(75, 28)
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
        Me.Veriaktariptal.Location = New System.Drawing.Point(14, 219)
        Me.Veriaktariptal.Name = "Veriaktariptal"
        Me.Veriaktariptal.Size = New System.Drawing.Size(79, 28)
        Me.Veriaktariptal.TabIndex = 12
        Me.Veriaktariptal.TabStop = False
        Me.Veriaktariptal.Text = "İPTAL"
        Me.Veriaktariptal.UseVisualStyleBackColor = False
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = True
        Me.CheckBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CheckBox12.Location = New System.Drawing.Point(124, 183)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(68, 17)
        Me.CheckBox12.TabIndex = 11
        Me.CheckBox12.TabStop = False
        Me.CheckBox12.Text = "Hepsini"
        Me.CheckBox12.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(13, 181)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(58, 17)
        Me.CheckBox9.TabIndex = 8
        Me.CheckBox9.TabStop = False
        Me.CheckBox9.Text = "Tarifler"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(13, 160)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(71, 17)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.TabStop = False
        Me.CheckBox8.Text = "Ek Metraj"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(13, 136)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(87, 17)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.TabStop = False
        Me.CheckBox7.Text = "Metraj Formu"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(13, 111)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.TabStop = False
        Me.CheckBox6.Text = "Mahal Listesi 3"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(13, 85)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.TabStop = False
        Me.CheckBox5.Text = "Mahal Listesi 2"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(13, 60)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.TabStop = False
        Me.CheckBox4.Text = "Mahal Listesi 1"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(13, 36)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.Text = "Metraj İcmal"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(13, 14)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(55, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Metraj"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(48, 391)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(747, 207)
        Me.TreeView1.TabIndex = 19
        Me.TreeView1.TabStop = False
        Me.TreeView1.Visible = False
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(24, 398)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(577, 95)
        Me.AxMSFlexGrid1.TabIndex = 1
        Me.AxMSFlexGrid1.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BackgroundImage = My.Resources.Resources.butongor2
        Me.Panel4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.Cikbutton)
        Me.Panel4.Controls.Add(Me.Degisbutton)
        Me.Panel4.Controls.Add(Me.Bulbutton)
        Me.Panel4.Controls.Add(Me.Ayricheck)
        Me.Panel4.Controls.Add(Me.Degistext)
        Me.Panel4.Controls.Add(Me.Bultext)
        Me.Panel4.Location = New System.Drawing.Point(723, 1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(316, 100)
        Me.Panel4.TabIndex = 76
        Me.Panel4.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Ayrı:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(5, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Değiştir:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Ara:"
        '
        'Cikbutton
        '
        Me.Cikbutton.BackColor = System.Drawing.Color.Transparent
        Me.Cikbutton.BackgroundImage = My.Resources.Resources.butongor
        Me.Cikbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cikbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cikbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cikbutton.ForeColor = System.Drawing.Color.DarkRed
        Me.Cikbutton.Location = New System.Drawing.Point(267, 73)
        Me.Cikbutton.Name = "Cikbutton"
        Me.Cikbutton.Size = New System.Drawing.Size(36, 23)
        Me.Cikbutton.TabIndex = 5
        Me.Cikbutton.TabStop = False
        Me.Cikbutton.Text = "X"
        Me.Cikbutton.UseVisualStyleBackColor = False
        '
        'Degisbutton
        '
        Me.Degisbutton.BackColor = System.Drawing.Color.Transparent
        Me.Degisbutton.BackgroundImage = My.Resources.Resources.butongor
        Me.Degisbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Degisbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Degisbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Degisbutton.Location = New System.Drawing.Point(233, 42)
        Me.Degisbutton.Name = "Degisbutton"
        Me.Degisbutton.Size = New System.Drawing.Size(70, 25)
        Me.Degisbutton.TabIndex = 4
        Me.Degisbutton.TabStop = False
        Me.Degisbutton.Text = "Değiştir"
        Me.Degisbutton.UseVisualStyleBackColor = False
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
        Me.Ayricheck.Location = New System.Drawing.Point(75, 72)
        Me.Ayricheck.Name = "Ayricheck"
        Me.Ayricheck.Size = New System.Drawing.Size(90, 17)
        Me.Ayricheck.TabIndex = 2
        Me.Ayricheck.TabStop = False
        Me.Ayricheck.Text = "Kelime Arama"
        Me.Ayricheck.UseVisualStyleBackColor = True
        '
        'Degistext
        '
        Me.Degistext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Degistext.Location = New System.Drawing.Point(72, 42)
        Me.Degistext.Name = "Degistext"
        Me.Degistext.Size = New System.Drawing.Size(150, 22)
        Me.Degistext.TabIndex = 1
        Me.Degistext.TabStop = False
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
        'AxMSFlexGrid2
        '
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(0, 174)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(427, 48)
        Me.AxMSFlexGrid2.TabIndex = 77
        Me.AxMSFlexGrid2.TabStop = False
        Me.AxMSFlexGrid2.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Location = New System.Drawing.Point(13, 608)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(96, 27)
        Me.TextBox2.TabIndex = 79
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "fonttipi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "Colorrengi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.Font = My.MySettings.Default.fonttipi
        Me.TextBox5.ForeColor = My.MySettings.Default.Colorrengi
        Me.TextBox5.Location = New System.Drawing.Point(13, 560)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(96, 27)
        Me.TextBox5.TabIndex = 78
        Me.TextBox5.TabStop = False
        Me.TextBox5.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.LightBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.Goturubedelicmal)
        Me.Panel5.Controls.Add(Me.Birimfiyatmukayeseli)
        Me.Panel5.Controls.Add(Me.Teklificmal)
        Me.Panel5.Controls.Add(Me.Mukayeseli)
        Me.Panel5.Controls.Add(Me.Pursantaj)
        Me.Panel5.Controls.Add(Me.Metrajicmalbir)
        Me.Panel5.Controls.Add(Me.Mahal1)
        Me.Panel5.Controls.Add(Me.Mahal2)
        Me.Panel5.Controls.Add(Me.Tarifler)
        Me.Panel5.Controls.Add(Me.Mahal3)
        Me.Panel5.Location = New System.Drawing.Point(827, 227)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(210, 220)
        Me.Panel5.TabIndex = 80
        '
        'Birimfiyatmukayeseli
        '
        Me.Birimfiyatmukayeseli.BackColor = System.Drawing.Color.White
        Me.Birimfiyatmukayeseli.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birimfiyatmukayeseli.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birimfiyatmukayeseli.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Birimfiyatmukayeseli.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Birimfiyatmukayeseli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birimfiyatmukayeseli.ForeColor = System.Drawing.Color.Blue
        Me.Birimfiyatmukayeseli.Location = New System.Drawing.Point(108, 174)
        Me.Birimfiyatmukayeseli.Name = "Birimfiyatmukayeseli"
        Me.Birimfiyatmukayeseli.Size = New System.Drawing.Size(90, 36)
        Me.Birimfiyatmukayeseli.TabIndex = 26
        Me.Birimfiyatmukayeseli.TabStop = False
        Me.Birimfiyatmukayeseli.Text = "Birim Fiyat Mukayeseli"
        Me.Birimfiyatmukayeseli.UseVisualStyleBackColor = False
        Me.Birimfiyatmukayeseli.Visible = False
        '
        'AxMSFlexGrid3
        '
        Me.AxMSFlexGrid3.Location = New System.Drawing.Point(0, 241)
        Me.AxMSFlexGrid3.Name = "AxMSFlexGrid3"
        Me.AxMSFlexGrid3.OcxState = CType(resources.GetObject("AxMSFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid3.Size = New System.Drawing.Size(427, 43)
        Me.AxMSFlexGrid3.TabIndex = 81
        Me.AxMSFlexGrid3.TabStop = False
        Me.AxMSFlexGrid3.Visible = False
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.Color.Azure
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(12, 303)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(630, 23)
        Me.ComboBox3.TabIndex = 1
        Me.ComboBox3.Visible = False
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.Azure
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(6, 80)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(530, 23)
        Me.ComboBox2.TabIndex = 73
        Me.ComboBox2.TabStop = False
        Me.ComboBox2.Text = "2020 ORMAN GENEL MÜDÜRLÜĞÜ BİRİM FİYATLARI"
        Me.ComboBox2.Visible = False
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.Color.Khaki
        Me.ComboBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(6, 84)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(432, 23)
        Me.ComboBox4.TabIndex = 83
        Me.ComboBox4.TabStop = False
        Me.ComboBox4.Text = "ANA BİLGİSAYAR PROFİL"
        Me.ComboBox4.Visible = False
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.Azure
        Me.ComboBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "tefrisbrans", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(6, 56)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(187, 23)
        Me.ComboBox1.TabIndex = 72
        Me.ComboBox1.TabStop = False
        Me.ComboBox1.Text = My.MySettings.Default.tefrisbrans
        Me.ComboBox1.Visible = False
        '
        'textBox1
        '
        Me.textBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.textBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textBox1.Location = New System.Drawing.Point(0, 56)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(720, 43)
        Me.textBox1.TabIndex = 21
        Me.textBox1.TabStop = False
        '
        'ComboBox5
        '
        Me.ComboBox5.BackColor = System.Drawing.Color.Azure
        Me.ComboBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(13, 348)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(300, 23)
        Me.ComboBox5.TabIndex = 1
        Me.ComboBox5.Visible = False
        '
        'Kaydet_prf
        '
        Me.Kaydet_prf.BackColor = System.Drawing.Color.Transparent
        Me.Kaydet_prf.BackgroundImage = My.Resources.Resources.butongor2
        Me.Kaydet_prf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Kaydet_prf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydet_prf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kaydet_prf.Location = New System.Drawing.Point(314, 347)
        Me.Kaydet_prf.Name = "Kaydet_prf"
        Me.Kaydet_prf.Size = New System.Drawing.Size(80, 26)
        Me.Kaydet_prf.TabIndex = 86
        Me.Kaydet_prf.TabStop = False
        Me.Kaydet_prf.Text = "Kaydet"
        Me.Kaydet_prf.UseVisualStyleBackColor = False
        Me.Kaydet_prf.Visible = False
        '
        'Kaydet_birfiy
        '
        Me.Kaydet_birfiy.BackColor = System.Drawing.Color.Transparent
        Me.Kaydet_birfiy.BackgroundImage = My.Resources.Resources.butongor2
        Me.Kaydet_birfiy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Kaydet_birfiy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydet_birfiy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kaydet_birfiy.Location = New System.Drawing.Point(643, 301)
        Me.Kaydet_birfiy.Name = "Kaydet_birfiy"
        Me.Kaydet_birfiy.Size = New System.Drawing.Size(80, 26)
        Me.Kaydet_birfiy.TabIndex = 85
        Me.Kaydet_birfiy.TabStop = False
        Me.Kaydet_birfiy.Text = "Kaydet"
        Me.Kaydet_birfiy.UseVisualStyleBackColor = False
        Me.Kaydet_birfiy.Visible = False
        '
        'ComboBox6
        '
        Me.ComboBox6.BackColor = System.Drawing.Color.White
        Me.ComboBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox6.ForeColor = System.Drawing.Color.Blue
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ComboBox6.ItemHeight = 16
        Me.ComboBox6.Location = New System.Drawing.Point(13, 646)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(98, 24)
        Me.ComboBox6.TabIndex = 87
        Me.ComboBox6.TabStop = False
        Me.ComboBox6.Visible = False
        '
        'AxMSFlexGrid4
        '
        Me.AxMSFlexGrid4.Location = New System.Drawing.Point(475, 174)
        Me.AxMSFlexGrid4.Name = "AxMSFlexGrid4"
        Me.AxMSFlexGrid4.OcxState = CType(resources.GetObject("AxMSFlexGrid4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid4.Size = New System.Drawing.Size(191, 55)
        Me.AxMSFlexGrid4.TabIndex = 88
        Me.AxMSFlexGrid4.Visible = False
        '
        'imageList1
        '
        Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imageList1.ImageSize = New System.Drawing.Size(20, 12)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Tefris_metraj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1040, 735)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.AxMSFlexGrid4)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.Kaydet_prf)
        Me.Controls.Add(Me.Kaydet_birfiy)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.AxMSFlexGrid3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Calismakitap)
        Me.Controls.Add(Me.Anasayfa)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Tefris_metraj"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TEFRİŞ-PEYZAJ İŞLERİ"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
