Imports AxMSFlexGridLib

Partial Class Artan_imalat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Artan_imalat))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Toolkaydet = New System.Windows.Forms.ToolStripButton()
        Me.Toolbul = New System.Windows.Forms.ToolStripButton()
        Me.Toolgerial = New System.Windows.Forms.ToolStripButton()
        Me.Toolilerigit = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolonizleme = New System.Windows.Forms.ToolStripButton()
        Me.Toolyazdir = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolyardim = New System.Windows.Forms.ToolStripButton()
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
        Me.SilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AraclarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OtamatikKaydetmeAcikMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.YGPozindirTOMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.WordBelgesineDonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GorunumMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziTipleriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziRengiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menukes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusil = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Artanimalatfiyatteklif = New System.Windows.Forms.Button()
        Me.Birimfiyat_artis = New System.Windows.Forms.Button()
        Me.Artanimalat_tablo = New System.Windows.Forms.Button()
        Me.Anahtartes_artis = New System.Windows.Forms.Button()
        Me.Yazieditor = New System.Windows.Forms.Button()
        Me.Piyasafiyat_tutanagi = New System.Windows.Forms.Button()
        Me.Gerekce_Raporu = New System.Windows.Forms.Button()
        Me.Fiyat_tutanagi = New System.Windows.Forms.Button()
        Me.Ekimalat_oluru = New System.Windows.Forms.Button()
        Me.Calisma_Kitap = New System.Windows.Forms.Button()
        Me.Ana_Sayfa = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo = New System.Windows.Forms.ComboBox()
        Me.Veriaktartamam = New System.Windows.Forms.Button()
        Me.Veriaktariptal = New System.Windows.Forms.Button()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Cikbutton = New System.Windows.Forms.Button()
        Me.Bulbutton = New System.Windows.Forms.Button()
        Me.Ayricheck = New System.Windows.Forms.CheckBox()
        Me.Bultext = New System.Windows.Forms.TextBox()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolkaydet, Me.Toolbul, Me.Toolgerial, Me.Toolilerigit, Me.toolStripSeparator7, Me.Toolonizleme, Me.Toolyazdir, Me.toolStripSeparator, Me.Toolyardim})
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
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.DuzenMenu, Me.AraclarMenu, Me.GorunumMenu, Me.YardimMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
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
        Me.DuzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KesMenu, Me.KopyalaMenu, Me.YapistirMenu, Me.SilMenu})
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
        'AraclarMenu
        '
        Me.AraclarMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripSeparator1, Me.OtamatikKaydetmeAcikMenu, Me.toolStripSeparator3, Me.YGPozindirTOMenu, Me.ToolStripSeparator4, Me.WordBelgesineDonMenu})
        Me.AraclarMenu.Name = "AraclarMenu"
        Me.AraclarMenu.Size = New System.Drawing.Size(56, 20)
        Me.AraclarMenu.Text = "Araçlar"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(260, 6)
        '
        'OtamatikKaydetmeAcikMenu
        '
        Me.OtamatikKaydetmeAcikMenu.Checked = True
        Me.OtamatikKaydetmeAcikMenu.CheckOnClick = True
        Me.OtamatikKaydetmeAcikMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OtamatikKaydetmeAcikMenu.Name = "OtamatikKaydetmeAcikMenu"
        Me.OtamatikKaydetmeAcikMenu.Size = New System.Drawing.Size(263, 22)
        Me.OtamatikKaydetmeAcikMenu.Text = "Otamatik Kaydetme Açık"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(260, 6)
        '
        'YGPozindirTOMenu
        '
        Me.YGPozindirTOMenu.CheckOnClick = True
        Me.YGPozindirTOMenu.Name = "YGPozindirTOMenu"
        Me.YGPozindirTOMenu.Size = New System.Drawing.Size(263, 22)
        Me.YGPozindirTOMenu.Text = "Yeni giren pozlar indirime tabi olsun"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(260, 6)
        '
        'WordBelgesineDonMenu
        '
        Me.WordBelgesineDonMenu.Image = My.Resources.Resources.wordbel
        Me.WordBelgesineDonMenu.Name = "WordBelgesineDonMenu"
        Me.WordBelgesineDonMenu.Size = New System.Drawing.Size(263, 22)
        Me.WordBelgesineDonMenu.Text = "Word Belgesine Dönüştür"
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menusil})
        Me.ContextMenuStrip1.Name = "contextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(117, 92)
        '
        'Menukes
        '
        Me.Menukes.Image = My.Resources.Resources.kes
        Me.Menukes.Name = "Menukes"
        Me.Menukes.Size = New System.Drawing.Size(116, 22)
        Me.Menukes.Text = "Kes"
        '
        'Menukopyala
        '
        Me.Menukopyala.Image = My.Resources.Resources.kopyala
        Me.Menukopyala.Name = "Menukopyala"
        Me.Menukopyala.Size = New System.Drawing.Size(116, 22)
        Me.Menukopyala.Text = "Kopyala"
        '
        'Menuyapistir
        '
        Me.Menuyapistir.Image = My.Resources.Resources.yapıştır
        Me.Menuyapistir.Name = "Menuyapistir"
        Me.Menuyapistir.Size = New System.Drawing.Size(116, 22)
        Me.Menuyapistir.Text = "Yapıştır"
        '
        'Menusil
        '
        Me.Menusil.Image = My.Resources.Resources.silmek
        Me.Menusil.Name = "Menusil"
        Me.Menusil.Size = New System.Drawing.Size(116, 22)
        Me.Menusil.Text = "Sil"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(858, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 15)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "ARTIŞ, REVİZE HESAP"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightBlue
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.Artanimalatfiyatteklif)
        Me.Panel2.Controls.Add(Me.Birimfiyat_artis)
        Me.Panel2.Controls.Add(Me.Artanimalat_tablo)
        Me.Panel2.Controls.Add(Me.Anahtartes_artis)
        Me.Panel2.Location = New System.Drawing.Point(826, 124)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(212, 173)
        Me.Panel2.TabIndex = 24
        '
        'Artanimalatfiyatteklif
        '
        Me.Artanimalatfiyatteklif.BackColor = System.Drawing.Color.White
        Me.Artanimalatfiyatteklif.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Artanimalatfiyatteklif.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Artanimalatfiyatteklif.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Artanimalatfiyatteklif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Artanimalatfiyatteklif.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Artanimalatfiyatteklif.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Artanimalatfiyatteklif.Location = New System.Drawing.Point(109, 100)
        Me.Artanimalatfiyatteklif.Name = "Artanimalatfiyatteklif"
        Me.Artanimalatfiyatteklif.Size = New System.Drawing.Size(90, 57)
        Me.Artanimalatfiyatteklif.TabIndex = 17
        Me.Artanimalatfiyatteklif.TabStop = False
        Me.Artanimalatfiyatteklif.Text = "Artan İmalat Tablosu (Fiyat Teklif)"
        Me.Artanimalatfiyatteklif.UseVisualStyleBackColor = False
        '
        'Birimfiyat_artis
        '
        Me.Birimfiyat_artis.BackColor = System.Drawing.Color.White
        Me.Birimfiyat_artis.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birimfiyat_artis.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birimfiyat_artis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Birimfiyat_artis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Birimfiyat_artis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birimfiyat_artis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Birimfiyat_artis.Location = New System.Drawing.Point(108, 16)
        Me.Birimfiyat_artis.Name = "Birimfiyat_artis"
        Me.Birimfiyat_artis.Size = New System.Drawing.Size(90, 74)
        Me.Birimfiyat_artis.TabIndex = 16
        Me.Birimfiyat_artis.TabStop = False
        Me.Birimfiyat_artis.Text = "Artış (Fiyat Teklif Mukayeseli İcmal)"
        Me.Birimfiyat_artis.UseVisualStyleBackColor = False
        '
        'Artanimalat_tablo
        '
        Me.Artanimalat_tablo.BackColor = System.Drawing.Color.White
        Me.Artanimalat_tablo.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Artanimalat_tablo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Artanimalat_tablo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Artanimalat_tablo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Artanimalat_tablo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Artanimalat_tablo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Artanimalat_tablo.Location = New System.Drawing.Point(9, 100)
        Me.Artanimalat_tablo.Name = "Artanimalat_tablo"
        Me.Artanimalat_tablo.Size = New System.Drawing.Size(90, 57)
        Me.Artanimalat_tablo.TabIndex = 15
        Me.Artanimalat_tablo.TabStop = False
        Me.Artanimalat_tablo.Text = "Artan İmalat Tablosu Götürü Bedel"
        Me.Artanimalat_tablo.UseVisualStyleBackColor = False
        '
        'Anahtartes_artis
        '
        Me.Anahtartes_artis.BackColor = System.Drawing.Color.White
        Me.Anahtartes_artis.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Anahtartes_artis.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Anahtartes_artis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Anahtartes_artis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Anahtartes_artis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Anahtartes_artis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Anahtartes_artis.Location = New System.Drawing.Point(9, 15)
        Me.Anahtartes_artis.Name = "Anahtartes_artis"
        Me.Anahtartes_artis.Size = New System.Drawing.Size(90, 74)
        Me.Anahtartes_artis.TabIndex = 13
        Me.Anahtartes_artis.TabStop = False
        Me.Anahtartes_artis.Text = "Artış (Götürü Bedel Mukayeseli İcmal)"
        Me.Anahtartes_artis.UseVisualStyleBackColor = False
        '
        'Yazieditor
        '
        Me.Yazieditor.BackColor = System.Drawing.Color.White
        Me.Yazieditor.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Yazieditor.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Yazieditor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Yazieditor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Yazieditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Yazieditor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Yazieditor.Location = New System.Drawing.Point(42, 115)
        Me.Yazieditor.Name = "Yazieditor"
        Me.Yazieditor.Size = New System.Drawing.Size(142, 34)
        Me.Yazieditor.TabIndex = 21
        Me.Yazieditor.TabStop = False
        Me.Yazieditor.Text = "Yazı Editörü"
        Me.Yazieditor.UseVisualStyleBackColor = False
        '
        'Piyasafiyat_tutanagi
        '
        Me.Piyasafiyat_tutanagi.BackColor = System.Drawing.Color.White
        Me.Piyasafiyat_tutanagi.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Piyasafiyat_tutanagi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Piyasafiyat_tutanagi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Piyasafiyat_tutanagi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Piyasafiyat_tutanagi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Piyasafiyat_tutanagi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Piyasafiyat_tutanagi.Location = New System.Drawing.Point(108, 12)
        Me.Piyasafiyat_tutanagi.Name = "Piyasafiyat_tutanagi"
        Me.Piyasafiyat_tutanagi.Size = New System.Drawing.Size(90, 46)
        Me.Piyasafiyat_tutanagi.TabIndex = 20
        Me.Piyasafiyat_tutanagi.TabStop = False
        Me.Piyasafiyat_tutanagi.Text = "Piyasa Fiyat Araştırma Tut."
        Me.Piyasafiyat_tutanagi.UseVisualStyleBackColor = False
        '
        'Gerekce_Raporu
        '
        Me.Gerekce_Raporu.BackColor = System.Drawing.Color.White
        Me.Gerekce_Raporu.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Gerekce_Raporu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Gerekce_Raporu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Gerekce_Raporu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gerekce_Raporu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Gerekce_Raporu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Gerekce_Raporu.Location = New System.Drawing.Point(108, 66)
        Me.Gerekce_Raporu.Name = "Gerekce_Raporu"
        Me.Gerekce_Raporu.Size = New System.Drawing.Size(90, 42)
        Me.Gerekce_Raporu.TabIndex = 19
        Me.Gerekce_Raporu.TabStop = False
        Me.Gerekce_Raporu.Text = "Gerekçe Raporu"
        Me.Gerekce_Raporu.UseVisualStyleBackColor = False
        '
        'Fiyat_tutanagi
        '
        Me.Fiyat_tutanagi.BackColor = System.Drawing.Color.White
        Me.Fiyat_tutanagi.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Fiyat_tutanagi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Fiyat_tutanagi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Fiyat_tutanagi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Fiyat_tutanagi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Fiyat_tutanagi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Fiyat_tutanagi.Location = New System.Drawing.Point(10, 12)
        Me.Fiyat_tutanagi.Name = "Fiyat_tutanagi"
        Me.Fiyat_tutanagi.Size = New System.Drawing.Size(90, 46)
        Me.Fiyat_tutanagi.TabIndex = 18
        Me.Fiyat_tutanagi.TabStop = False
        Me.Fiyat_tutanagi.Text = "Fiyat Tutanağı (Analiz)"
        Me.Fiyat_tutanagi.UseVisualStyleBackColor = False
        '
        'Ekimalat_oluru
        '
        Me.Ekimalat_oluru.BackColor = System.Drawing.Color.White
        Me.Ekimalat_oluru.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Ekimalat_oluru.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Ekimalat_oluru.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Ekimalat_oluru.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ekimalat_oluru.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Ekimalat_oluru.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Ekimalat_oluru.Location = New System.Drawing.Point(9, 66)
        Me.Ekimalat_oluru.Name = "Ekimalat_oluru"
        Me.Ekimalat_oluru.Size = New System.Drawing.Size(90, 42)
        Me.Ekimalat_oluru.TabIndex = 17
        Me.Ekimalat_oluru.TabStop = False
        Me.Ekimalat_oluru.Text = "Ek İmalat Oluru"
        Me.Ekimalat_oluru.UseVisualStyleBackColor = False
        '
        'Calisma_Kitap
        '
        Me.Calisma_Kitap.BackColor = System.Drawing.Color.White
        Me.Calisma_Kitap.BackgroundImage = My.Resources.Resources.butongor
        Me.Calisma_Kitap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Calisma_Kitap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Calisma_Kitap.FlatAppearance.BorderSize = 2
        Me.Calisma_Kitap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Calisma_Kitap.Location = New System.Drawing.Point(891, 526)
        Me.Calisma_Kitap.Name = "Calisma_Kitap"
        Me.Calisma_Kitap.Size = New System.Drawing.Size(106, 55)
        Me.Calisma_Kitap.TabIndex = 27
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
        Me.Ana_Sayfa.Location = New System.Drawing.Point(891, 597)
        Me.Ana_Sayfa.Name = "Ana_Sayfa"
        Me.Ana_Sayfa.Size = New System.Drawing.Size(106, 55)
        Me.Ana_Sayfa.TabIndex = 26
        Me.Ana_Sayfa.TabStop = False
        Me.Ana_Sayfa.Text = "ANA SAYFA"
        Me.Ana_Sayfa.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.LightBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Combo)
        Me.Panel3.Controls.Add(Me.Veriaktartamam)
        Me.Panel3.Controls.Add(Me.Veriaktariptal)
        Me.Panel3.Controls.Add(Me.CheckBox5)
        Me.Panel3.Controls.Add(Me.CheckBox4)
        Me.Panel3.Controls.Add(Me.CheckBox3)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Location = New System.Drawing.Point(557, 124)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(212, 233)
        Me.Panel3.TabIndex = 55
        Me.Panel3.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(16, 178)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Aktarmak istediğiniz yılı seçiniz"
        '
        'Combo
        '
        Me.Combo.FormattingEnabled = True
        Me.Combo.Location = New System.Drawing.Point(69, 201)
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
        Me.Veriaktartamam.Location = New System.Drawing.Point(110, 143)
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
        Me.Veriaktariptal.Location = New System.Drawing.Point(14, 142)
        Me.Veriaktariptal.Name = "Veriaktariptal"
        Me.Veriaktariptal.Size = New System.Drawing.Size(80, 30)
        Me.Veriaktariptal.TabIndex = 12
        Me.Veriaktariptal.TabStop = False
        Me.Veriaktariptal.Text = "İPTAL"
        Me.Veriaktariptal.UseVisualStyleBackColor = False
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(19, 114)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(80, 20)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.TabStop = False
        Me.CheckBox5.Text = "Hepsini"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(13, 84)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(172, 20)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.TabStop = False
        Me.CheckBox4.Text = "Piyasa Fiyat A. Tutanağı"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(13, 60)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(127, 20)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.TabStop = False
        Me.CheckBox3.Text = "Gerekçe Raporu"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(13, 36)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(112, 20)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.Text = "Fiyat Tutanağı"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(13, 11)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(116, 20)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "Ek imalat Oluru"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "Hakedisfont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "Hakedisyazirengi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.Font = My.MySettings.Default.Hakedisfont
        Me.TextBox5.ForeColor = My.MySettings.Default.Hakedisyazirengi
        Me.TextBox5.Location = New System.Drawing.Point(45, 270)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(96, 27)
        Me.TextBox5.TabIndex = 57
        Me.TextBox5.TabStop = False
        Me.TextBox5.Visible = False
        '
        'TreeView1
        '
        Me.TreeView1.Location = New System.Drawing.Point(22, 356)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(747, 207)
        Me.TreeView1.TabIndex = 58
        Me.TreeView1.TabStop = False
        Me.TreeView1.Visible = False
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(301, 345)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(237, 115)
        Me.AxMSFlexGrid1.TabIndex = 1
        Me.AxMSFlexGrid1.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightBlue
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.Yazieditor)
        Me.Panel4.Controls.Add(Me.Ekimalat_oluru)
        Me.Panel4.Controls.Add(Me.Piyasafiyat_tutanagi)
        Me.Panel4.Controls.Add(Me.Fiyat_tutanagi)
        Me.Panel4.Controls.Add(Me.Gerekce_Raporu)
        Me.Panel4.Location = New System.Drawing.Point(826, 338)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(212, 160)
        Me.Panel4.TabIndex = 60
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(841, 320)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 15)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "EK İMALAT, FİYAT T., GEREKÇE R."
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(45, 313)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(96, 27)
        Me.TextBox2.TabIndex = 62
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'AxMSFlexGrid2
        '
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(301, 147)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(243, 70)
        Me.AxMSFlexGrid2.TabIndex = 63
        Me.AxMSFlexGrid2.TabStop = False
        Me.AxMSFlexGrid2.Visible = False
        '
        'AxMSFlexGrid3
        '
        Me.AxMSFlexGrid3.Location = New System.Drawing.Point(310, 258)
        Me.AxMSFlexGrid3.Name = "AxMSFlexGrid3"
        Me.AxMSFlexGrid3.OcxState = CType(resources.GetObject("AxMSFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid3.Size = New System.Drawing.Size(263, 64)
        Me.AxMSFlexGrid3.TabIndex = 64
        Me.AxMSFlexGrid3.TabStop = False
        Me.AxMSFlexGrid3.Visible = False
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
        Me.Panel5.Location = New System.Drawing.Point(724, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(316, 75)
        Me.Panel5.TabIndex = 83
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
        Me.Cikbutton.Location = New System.Drawing.Point(267, 44)
        Me.Cikbutton.Name = "Cikbutton"
        Me.Cikbutton.Size = New System.Drawing.Size(36, 25)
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
        'textBox1
        '
        Me.textBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.textBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textBox1.Location = New System.Drawing.Point(0, 56)
        Me.textBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(720, 43)
        Me.textBox1.TabIndex = 8
        Me.textBox1.TabStop = False
        '
        'imageList1
        '
        Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.imageList1.ImageSize = New System.Drawing.Size(20, 12)
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Artan_imalat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1040, 735)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.AxMSFlexGrid3)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Calisma_Kitap)
        Me.Controls.Add(Me.Ana_Sayfa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Artan_imalat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MUKAYESELİ İCMALLER, ARTAN İMALAT TABLOSU , FİYAT TUTANAĞI"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
