Partial Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Birimfiy_teklifhakedis))
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.dosyaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.kaydetMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnizlemeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.yazdirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.bulMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalismaKitaplariMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.anaSayfaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.duzenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.kesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.kopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.yapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.exeldenYapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.silMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.satirSilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tekSatirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tumBosSatirlarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.satirEkleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.tekSatirekleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.satirekle10Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.satirekle20Menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.satırKopyalaToolStripMenuItem = New System.Windows.Forms.ToolStripSeparator()
        Me.satirKopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.hepsiniSecMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PozEkleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.araclarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OtamatikKAcikMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RevizehesapMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.hatalariDuzeltMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MetrajHepYukMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HakedisinsilinmesiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.WordBelgesineDonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.gorunumMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.yaziTipleriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.yaziRengiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.yardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.hakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Revizehesap = New System.Windows.Forms.Button()
        Me.label7 = New System.Windows.Forms.Label()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.comboBox2 = New System.Windows.Forms.ComboBox()
        Me.Nakliyeler = New System.Windows.Forms.Button()
        Me.Ihzaraat = New System.Windows.Forms.Button()
        Me.Demirmetraj = New System.Windows.Forms.Button()
        Me.label6 = New System.Windows.Forms.Label()
        Me.Tefrismetrajicmali = New System.Windows.Forms.Button()
        Me.Tefrisyesildefter = New System.Windows.Forms.Button()
        Me.Tefrismetrajform = New System.Windows.Forms.Button()
        Me.Tefrismetraj = New System.Windows.Forms.Button()
        Me.label5 = New System.Windows.Forms.Label()
        Me.Elektrikmetrajicmali = New System.Windows.Forms.Button()
        Me.Elektrikmetrajformu = New System.Windows.Forms.Button()
        Me.Elektrikyesildefter = New System.Windows.Forms.Button()
        Me.Elektrikmetraj = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Tesisatmetrajicmali = New System.Windows.Forms.Button()
        Me.tesisatmetrajformu = New System.Windows.Forms.Button()
        Me.Tesisatyesildefter = New System.Windows.Forms.Button()
        Me.Tesisatmetraj = New System.Windows.Forms.Button()
        Me.Insaatyesildefter = New System.Windows.Forms.Button()
        Me.Insaatmetrajicmali = New System.Windows.Forms.Button()
        Me.Insaatmetrajformu = New System.Windows.Forms.Button()
        Me.Insaat_metraj = New System.Windows.Forms.Button()
        Me.calis_kitap = New System.Windows.Forms.Button()
        Me.Ana_sayfaam = New System.Windows.Forms.Button()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menukes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuexeldenyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusil = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menusatirsil = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuteksatirsil = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menutumbosatir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusatirekle = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuteksatirekle = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusatirekle10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusatirekle20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menusatirkopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuhepsinisec = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menupozekle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Toolkaydet = New System.Windows.Forms.ToolStripButton()
        Me.Toolbul = New System.Windows.Forms.ToolStripButton()
        Me.Toolgerial = New System.Windows.Forms.ToolStripButton()
        Me.Toolilerigit = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolonizleme = New System.Windows.Forms.ToolStripButton()
        Me.Toolyazdir = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolpozekle = New System.Windows.Forms.ToolStripButton()
        Me.Toolyardim = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AxMSFlexGrid4 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Kaydet_birfiy = New System.Windows.Forms.Button()
        Me.metrajiylabir = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Cikbutton = New System.Windows.Forms.Button()
        Me.Degisbutton = New System.Windows.Forms.Button()
        Me.Bulbutton = New System.Windows.Forms.Button()
        Me.Ayricheck = New System.Windows.Forms.CheckBox()
        Me.Degistext = New System.Windows.Forms.TextBox()
        Me.Bultext = New System.Windows.Forms.TextBox()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Kaydetyukbos = New System.Windows.Forms.Button()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Pozyuk = New System.Windows.Forms.Button()
        Me.Rayicyuk = New System.Windows.Forms.Button()
        Me.menuStrip1.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.contextMenuStrip1.SuspendLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        'menuStrip1
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dosyaMenu, Me.duzenMenu, Me.araclarMenu, Me.gorunumMenu, Me.yardimMenu})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(1040, 24)
        Me.menuStrip1.TabIndex = 19
        Me.menuStrip1.Text = "menuStrip1"
        'dosyaMenu
        Me.dosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.kaydetMenu, Me.OnizlemeMenu, Me.yazdirMenu, Me.bulMenu, Me.toolStripMenuItem1, Me.CalismaKitaplariMenu, Me.anaSayfaMenu})
        Me.dosyaMenu.Name = "dosyaMenu"
        Me.dosyaMenu.Size = New System.Drawing.Size(51, 20)
        Me.dosyaMenu.Text = "Dosya"
        'kaydetMenu
        Me.kaydetMenu.Image = My.Resources.Resources.kaydet
        Me.kaydetMenu.Name = "kaydetMenu"
        Me.kaydetMenu.Size = New System.Drawing.Size(162, 22)
        Me.kaydetMenu.Text = "Kaydet"
        'OnizlemeMenu
        Me.OnizlemeMenu.Image = My.Resources.Resources.i2
        Me.OnizlemeMenu.Name = "OnizlemeMenu"
        Me.OnizlemeMenu.Size = New System.Drawing.Size(162, 22)
        Me.OnizlemeMenu.Text = "Önizleme"
        'yazdirMenu
        Me.yazdirMenu.Image = My.Resources.Resources.superbar
        Me.yazdirMenu.Name = "yazdirMenu"
        Me.yazdirMenu.Size = New System.Drawing.Size(162, 22)
        Me.yazdirMenu.Text = "Yazdır"
        'bulMenu
        Me.bulMenu.Image = My.Resources.Resources.arama
        Me.bulMenu.Name = "bulMenu"
        Me.bulMenu.Size = New System.Drawing.Size(162, 22)
        Me.bulMenu.Text = "Bul"
        'toolStripMenuItem1
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(159, 6)
        'CalismaKitaplariMenu
        Me.CalismaKitaplariMenu.Name = "CalismaKitaplariMenu"
        Me.CalismaKitaplariMenu.Size = New System.Drawing.Size(162, 22)
        Me.CalismaKitaplariMenu.Text = "Çalışma Kitapları"
        'anaSayfaMenu
        Me.anaSayfaMenu.Name = "anaSayfaMenu"
        Me.anaSayfaMenu.Size = New System.Drawing.Size(162, 22)
        Me.anaSayfaMenu.Text = "Ana Sayfa"
        'duzenMenu
        Me.duzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.kesMenu, Me.kopyalaMenu, Me.yapistirMenu, Me.exeldenYapistirMenu, Me.silMenu, Me.toolStripMenuItem2, Me.satirSilMenu, Me.satirEkleMenu, Me.satırKopyalaToolStripMenuItem, Me.satirKopyalaMenu, Me.hepsiniSecMenu, Me.toolStripSeparator6, Me.PozEkleMenu})
        Me.duzenMenu.Name = "duzenMenu"
        Me.duzenMenu.Size = New System.Drawing.Size(52, 20)
        Me.duzenMenu.Text = "Düzen"
        'kesMenu
        Me.kesMenu.Image = My.Resources.Resources.kes
        Me.kesMenu.Name = "kesMenu"
        Me.kesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.kesMenu.Size = New System.Drawing.Size(205, 22)
        Me.kesMenu.Text = "Kes"
        'kopyalaMenu
        Me.kopyalaMenu.Image = My.Resources.Resources.kopyala
        Me.kopyalaMenu.Name = "kopyalaMenu"
        Me.kopyalaMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.kopyalaMenu.Size = New System.Drawing.Size(205, 22)
        Me.kopyalaMenu.Text = "Kopyala"
        'yapistirMenu
        Me.yapistirMenu.Image = My.Resources.Resources.yapıştır
        Me.yapistirMenu.Name = "yapistirMenu"
        Me.yapistirMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.yapistirMenu.Size = New System.Drawing.Size(205, 22)
        Me.yapistirMenu.Text = "Yapıştır"
        'exeldenYapistirMenu
        Me.exeldenYapistirMenu.Image = My.Resources.Resources.exelsimge
        Me.exeldenYapistirMenu.Name = "exeldenYapistirMenu"
        Me.exeldenYapistirMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.exeldenYapistirMenu.Size = New System.Drawing.Size(205, 22)
        Me.exeldenYapistirMenu.Text = "Excel'den Yapıştır"
        'silMenu
        Me.silMenu.Image = My.Resources.Resources.silmek
        Me.silMenu.Name = "silMenu"
        Me.silMenu.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.silMenu.Size = New System.Drawing.Size(205, 22)
        Me.silMenu.Text = "Sil"
        'toolStripMenuItem2
        Me.toolStripMenuItem2.Name = "toolStripMenuItem2"
        Me.toolStripMenuItem2.Size = New System.Drawing.Size(202, 6)
        'satirSilMenu
        Me.satirSilMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tekSatirMenu, Me.tumBosSatirlarMenu})
        Me.satirSilMenu.Name = "satirSilMenu"
        Me.satirSilMenu.Size = New System.Drawing.Size(205, 22)
        Me.satirSilMenu.Text = "Satir Sil"
        'tekSatirMenu
        Me.tekSatirMenu.Name = "tekSatirMenu"
        Me.tekSatirMenu.Size = New System.Drawing.Size(159, 22)
        Me.tekSatirMenu.Text = "Tek Satır"
        'tumBosSatirlarMenu
        Me.tumBosSatirlarMenu.Name = "tumBosSatirlarMenu"
        Me.tumBosSatirlarMenu.Size = New System.Drawing.Size(159, 22)
        Me.tumBosSatirlarMenu.Text = "Tüm Boş Satırlar"
        'satirEkleMenu
        Me.satirEkleMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tekSatirekleMenu, Me.satirekle10Menu, Me.satirekle20Menu})
        Me.satirEkleMenu.Name = "satirEkleMenu"
        Me.satirEkleMenu.Size = New System.Drawing.Size(205, 22)
        Me.satirEkleMenu.Text = "Satır Ekle"
        'tekSatirekleMenu
        Me.tekSatirekleMenu.Name = "tekSatirekleMenu"
        Me.tekSatirekleMenu.Size = New System.Drawing.Size(117, 22)
        Me.tekSatirekleMenu.Text = "Tek Satır"
        'satirekle10Menu
        Me.satirekle10Menu.Name = "satirekle10Menu"
        Me.satirekle10Menu.Size = New System.Drawing.Size(117, 22)
        Me.satirekle10Menu.Text = "10 Satır"
        'satirekle20Menu
        Me.satirekle20Menu.Name = "satirekle20Menu"
        Me.satirekle20Menu.Size = New System.Drawing.Size(117, 22)
        Me.satirekle20Menu.Text = "20 Satır"
        'satırKopyalaToolStripMenuItem
        Me.satırKopyalaToolStripMenuItem.Name = "satırKopyalaToolStripMenuItem"
        Me.satırKopyalaToolStripMenuItem.Size = New System.Drawing.Size(202, 6)
        'satirKopyalaMenu
        Me.satirKopyalaMenu.Image = My.Resources.Resources.satırkopyala
        Me.satirKopyalaMenu.Name = "satirKopyalaMenu"
        Me.satirKopyalaMenu.Size = New System.Drawing.Size(205, 22)
        Me.satirKopyalaMenu.Text = "Satır Kopyala(Ctrl+)"
        'hepsiniSecMenu
        Me.hepsiniSecMenu.Image = My.Resources.Resources.hepsinisec
        Me.hepsiniSecMenu.Name = "hepsiniSecMenu"
        Me.hepsiniSecMenu.Size = New System.Drawing.Size(205, 22)
        Me.hepsiniSecMenu.Text = "Hepsini Seç"
        'toolStripSeparator6
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(202, 6)
        'PozEkleMenu
        Me.PozEkleMenu.Image = My.Resources.Resources.BOOK03
        Me.PozEkleMenu.Name = "PozEkleMenu"
        Me.PozEkleMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.PozEkleMenu.Size = New System.Drawing.Size(205, 22)
        Me.PozEkleMenu.Text = "Poz (Rayiç)  Ekle"
        'araclarMenu
        Me.araclarMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripSeparator1, Me.OtamatikKAcikMenu, Me.toolStripSeparator3, Me.RevizehesapMenu, Me.ToolStripSeparator4, Me.hatalariDuzeltMenu, Me.toolStripSeparator9, Me.MetrajHepYukMenu, Me.ToolStripSeparator2, Me.HakedisinsilinmesiMenu, Me.ToolStripSeparator13, Me.WordBelgesineDonMenu})
        Me.araclarMenu.Name = "araclarMenu"
        Me.araclarMenu.Size = New System.Drawing.Size(56, 20)
        Me.araclarMenu.Text = "Araçlar"
        'toolStripSeparator1
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(300, 6)
        'OtamatikKAcikMenu
        Me.OtamatikKAcikMenu.Checked = True
        Me.OtamatikKAcikMenu.CheckOnClick = True
        Me.OtamatikKAcikMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OtamatikKAcikMenu.Name = "OtamatikKAcikMenu"
        Me.OtamatikKAcikMenu.Size = New System.Drawing.Size(303, 22)
        Me.OtamatikKAcikMenu.Text = "Otamatik Kaydetme Açık"
        'toolStripSeparator3
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(300, 6)
        'RevizehesapMenu
        Me.RevizehesapMenu.Checked = True
        Me.RevizehesapMenu.CheckOnClick = True
        Me.RevizehesapMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RevizehesapMenu.Name = "RevizehesapMenu"
        Me.RevizehesapMenu.Size = New System.Drawing.Size(303, 22)
        Me.RevizehesapMenu.Text = "Revize Hesabı Yapılsın"
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(300, 6)
        'hatalariDuzeltMenu
        Me.hatalariDuzeltMenu.Name = "hatalariDuzeltMenu"
        Me.hatalariDuzeltMenu.Size = New System.Drawing.Size(303, 22)
        Me.hatalariDuzeltMenu.Text = "Hataları Düzelt"
        'toolStripSeparator9
        Me.toolStripSeparator9.Name = "toolStripSeparator9"
        Me.toolStripSeparator9.Size = New System.Drawing.Size(300, 6)
        'MetrajHepYukMenu
        Me.MetrajHepYukMenu.Name = "MetrajHepYukMenu"
        Me.MetrajHepYukMenu.Size = New System.Drawing.Size(303, 22)
        Me.MetrajHepYukMenu.Text = "Metrajın Hepsini Yükle"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(300, 6)
        'HakedisinsilinmesiMenu
        Me.HakedisinsilinmesiMenu.Name = "HakedisinsilinmesiMenu"
        Me.HakedisinsilinmesiMenu.Size = New System.Drawing.Size(303, 22)
        Me.HakedisinsilinmesiMenu.Text = "Hakedişin Silinmesi (son yaptığınız hakediş)"
        'ToolStripSeparator13
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(300, 6)
        'WordBelgesineDonMenu
        Me.WordBelgesineDonMenu.Image = My.Resources.Resources.exelsimge
        Me.WordBelgesineDonMenu.Name = "WordBelgesineDonMenu"
        Me.WordBelgesineDonMenu.Size = New System.Drawing.Size(303, 22)
        Me.WordBelgesineDonMenu.Text = "Excel Belgesine Dönüştür"
        'gorunumMenu
        Me.gorunumMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.yaziTipleriMenu, Me.yaziRengiMenu})
        Me.gorunumMenu.Name = "gorunumMenu"
        Me.gorunumMenu.Size = New System.Drawing.Size(70, 20)
        Me.gorunumMenu.Text = "Görünüm"
        'yaziTipleriMenu
        Me.yaziTipleriMenu.Image = My.Resources.Resources.satırbaşı
        Me.yaziTipleriMenu.Name = "yaziTipleriMenu"
        Me.yaziTipleriMenu.Size = New System.Drawing.Size(129, 22)
        Me.yaziTipleriMenu.Text = "Yazı Tipleri"
        'yaziRengiMenu
        Me.yaziRengiMenu.Image = My.Resources.Resources.yazibüy
        Me.yaziRengiMenu.Name = "yaziRengiMenu"
        Me.yaziRengiMenu.Size = New System.Drawing.Size(129, 22)
        Me.yaziRengiMenu.Text = "Yazı Rengi"
        'yardimMenu
        Me.yardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerMenu, Me.hakkindaMenu, Me.ToolStripSeparator5})
        Me.yardimMenu.Name = "yardimMenu"
        Me.yardimMenu.Size = New System.Drawing.Size(56, 20)
        Me.yardimMenu.Text = "Yardım"
        'IcindekilerMenu
        Me.IcindekilerMenu.Image = My.Resources.Resources.VSDocs
        Me.IcindekilerMenu.Name = "IcindekilerMenu"
        Me.IcindekilerMenu.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.IcindekilerMenu.Size = New System.Drawing.Size(147, 22)
        Me.IcindekilerMenu.Text = "İçindekiler"
        'hakkindaMenu
        Me.hakkindaMenu.Name = "hakkindaMenu"
        Me.hakkindaMenu.Size = New System.Drawing.Size(147, 22)
        Me.hakkindaMenu.Text = "Hakkında"
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(144, 6)
        'panel1
        Me.panel1.BackColor = System.Drawing.Color.LightBlue
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel1.Controls.Add(Me.Revizehesap)
        Me.panel1.Controls.Add(Me.label7)
        Me.panel1.Controls.Add(Me.comboBox1)
        Me.panel1.Controls.Add(Me.Panel4)
        Me.panel1.Controls.Add(Me.Panel6)
        Me.panel1.Controls.Add(Me.Nakliyeler)
        Me.panel1.Controls.Add(Me.Ihzaraat)
        Me.panel1.Controls.Add(Me.Demirmetraj)
        Me.panel1.Controls.Add(Me.label6)
        Me.panel1.Controls.Add(Me.Tefrismetrajicmali)
        Me.panel1.Controls.Add(Me.Tefrisyesildefter)
        Me.panel1.Controls.Add(Me.Tefrismetrajform)
        Me.panel1.Controls.Add(Me.Tefrismetraj)
        Me.panel1.Controls.Add(Me.label5)
        Me.panel1.Controls.Add(Me.Elektrikmetrajicmali)
        Me.panel1.Controls.Add(Me.Elektrikmetrajformu)
        Me.panel1.Controls.Add(Me.Elektrikyesildefter)
        Me.panel1.Controls.Add(Me.Elektrikmetraj)
        Me.panel1.Controls.Add(Me.label4)
        Me.panel1.Controls.Add(Me.label3)
        Me.panel1.Controls.Add(Me.label2)
        Me.panel1.Controls.Add(Me.label1)
        Me.panel1.Controls.Add(Me.Tesisatmetrajicmali)
        Me.panel1.Controls.Add(Me.tesisatmetrajformu)
        Me.panel1.Controls.Add(Me.Tesisatyesildefter)
        Me.panel1.Controls.Add(Me.Tesisatmetraj)
        Me.panel1.Controls.Add(Me.Insaatyesildefter)
        Me.panel1.Controls.Add(Me.Insaatmetrajicmali)
        Me.panel1.Controls.Add(Me.Insaatmetrajformu)
        Me.panel1.Controls.Add(Me.Insaat_metraj)
        Me.panel1.Location = New System.Drawing.Point(827, 77)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(210, 592)
        Me.panel1.TabIndex = 22
        'Revizehesap
        Me.Revizehesap.BackColor = System.Drawing.Color.White
        Me.Revizehesap.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Revizehesap.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Revizehesap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Revizehesap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Revizehesap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Revizehesap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Revizehesap.Location = New System.Drawing.Point(108, 542)
        Me.Revizehesap.Name = "Revizehesap"
        Me.Revizehesap.Size = New System.Drawing.Size(90, 40)
        Me.Revizehesap.TabIndex = 95
        Me.Revizehesap.TabStop = False
        Me.Revizehesap.Text = "Revize Birim Fiyat Hesabı"
        Me.Revizehesap.UseVisualStyleBackColor = False
        'label7
        Me.label7.AutoSize = True
        Me.label7.BackColor = System.Drawing.Color.Transparent
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label7.Location = New System.Drawing.Point(58, 525)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(110, 13)
        Me.label7.TabIndex = 94
        Me.label7.Text = "nakliyeler - revize fiyat"
        'comboBox1
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(11, 33)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(76, 24)
        Me.comboBox1.TabIndex = 17
        Me.comboBox1.TabStop = False
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.Azure
        Me.Panel4.Location = New System.Drawing.Point(9, 30)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(80, 29)
        Me.Panel4.TabIndex = 93
        'Panel6
        Me.Panel6.BackColor = System.Drawing.Color.Azure
        Me.Panel6.Controls.Add(Me.comboBox2)
        Me.Panel6.Location = New System.Drawing.Point(118, 30)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(83, 29)
        Me.Panel6.TabIndex = 92
        'comboBox2
        Me.comboBox2.FormattingEnabled = True
        Me.comboBox2.Items.AddRange(New Object() {"ARA", "KESİN"})
        Me.comboBox2.Location = New System.Drawing.Point(3, 2)
        Me.comboBox2.Name = "comboBox2"
        Me.comboBox2.Size = New System.Drawing.Size(76, 24)
        Me.comboBox2.TabIndex = 23
        Me.comboBox2.TabStop = False
        'Nakliyeler
        Me.Nakliyeler.BackColor = System.Drawing.Color.White
        Me.Nakliyeler.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Nakliyeler.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Nakliyeler.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Nakliyeler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Nakliyeler.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Nakliyeler.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Nakliyeler.Location = New System.Drawing.Point(9, 542)
        Me.Nakliyeler.Name = "Nakliyeler"
        Me.Nakliyeler.Size = New System.Drawing.Size(90, 40)
        Me.Nakliyeler.TabIndex = 39
        Me.Nakliyeler.TabStop = False
        Me.Nakliyeler.Text = "Nakliyeler"
        Me.Nakliyeler.UseVisualStyleBackColor = False
        'Ihzaraat
        Me.Ihzaraat.BackColor = System.Drawing.Color.White
        Me.Ihzaraat.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Ihzaraat.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Ihzaraat.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Ihzaraat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ihzaraat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Ihzaraat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Ihzaraat.Location = New System.Drawing.Point(107, 168)
        Me.Ihzaraat.Name = "Ihzaraat"
        Me.Ihzaraat.Size = New System.Drawing.Size(90, 30)
        Me.Ihzaraat.TabIndex = 37
        Me.Ihzaraat.TabStop = False
        Me.Ihzaraat.Text = "İhzarat"
        Me.Ihzaraat.UseVisualStyleBackColor = False
        'Demirmetraj
        Me.Demirmetraj.BackColor = System.Drawing.Color.White
        Me.Demirmetraj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Demirmetraj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Demirmetraj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Demirmetraj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Demirmetraj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Demirmetraj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Demirmetraj.Location = New System.Drawing.Point(8, 168)
        Me.Demirmetraj.Name = "Demirmetraj"
        Me.Demirmetraj.Size = New System.Drawing.Size(90, 30)
        Me.Demirmetraj.TabIndex = 36
        Me.Demirmetraj.TabStop = False
        Me.Demirmetraj.Text = "Demir Metraj"
        Me.Demirmetraj.UseVisualStyleBackColor = False
        'label6
        Me.label6.AutoSize = True
        Me.label6.BackColor = System.Drawing.Color.Transparent
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label6.Location = New System.Drawing.Point(67, 416)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(85, 13)
        Me.label6.TabIndex = 35
        Me.label6.Text = "tefriş-peyzaj işleri"
        'Tefrismetrajicmali
        Me.Tefrismetrajicmali.BackColor = System.Drawing.Color.White
        Me.Tefrismetrajicmali.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefrismetrajicmali.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefrismetrajicmali.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefrismetrajicmali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefrismetrajicmali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrismetrajicmali.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrismetrajicmali.Location = New System.Drawing.Point(108, 479)
        Me.Tefrismetrajicmali.Name = "Tefrismetrajicmali"
        Me.Tefrismetrajicmali.Size = New System.Drawing.Size(90, 40)
        Me.Tefrismetrajicmali.TabIndex = 34
        Me.Tefrismetrajicmali.TabStop = False
        Me.Tefrismetrajicmali.Text = "Tefriş Peyzaj Yap.İşler Lis."
        Me.Tefrismetrajicmali.UseVisualStyleBackColor = False
        'Tefrisyesildefter
        Me.Tefrisyesildefter.BackColor = System.Drawing.Color.White
        Me.Tefrisyesildefter.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefrisyesildefter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefrisyesildefter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefrisyesildefter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefrisyesildefter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrisyesildefter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrisyesildefter.Location = New System.Drawing.Point(108, 433)
        Me.Tefrisyesildefter.Name = "Tefrisyesildefter"
        Me.Tefrisyesildefter.Size = New System.Drawing.Size(90, 40)
        Me.Tefrisyesildefter.TabIndex = 33
        Me.Tefrisyesildefter.TabStop = False
        Me.Tefrisyesildefter.Text = "Tefriş Peyzaj Yeşil Defter"
        Me.Tefrisyesildefter.UseVisualStyleBackColor = False
        'Tefrismetrajform
        Me.Tefrismetrajform.BackColor = System.Drawing.Color.White
        Me.Tefrismetrajform.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefrismetrajform.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefrismetrajform.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefrismetrajform.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefrismetrajform.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrismetrajform.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrismetrajform.Location = New System.Drawing.Point(8, 478)
        Me.Tefrismetrajform.Name = "Tefrismetrajform"
        Me.Tefrismetrajform.Size = New System.Drawing.Size(90, 40)
        Me.Tefrismetrajform.TabIndex = 32
        Me.Tefrismetrajform.TabStop = False
        Me.Tefrismetrajform.Text = "Tefriş Peyzaj Metraj Form"
        Me.Tefrismetrajform.UseVisualStyleBackColor = False
        'Tefrismetraj
        Me.Tefrismetraj.BackColor = System.Drawing.Color.White
        Me.Tefrismetraj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tefrismetraj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tefrismetraj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tefrismetraj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tefrismetraj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrismetraj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrismetraj.Location = New System.Drawing.Point(8, 432)
        Me.Tefrismetraj.Name = "Tefrismetraj"
        Me.Tefrismetraj.Size = New System.Drawing.Size(90, 40)
        Me.Tefrismetraj.TabIndex = 31
        Me.Tefrismetraj.TabStop = False
        Me.Tefrismetraj.Text = "Tefriş Peyzaj Metraj"
        Me.Tefrismetraj.UseVisualStyleBackColor = False
        'label5
        Me.label5.AutoSize = True
        Me.label5.BackColor = System.Drawing.Color.Transparent
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label5.Location = New System.Drawing.Point(75, 310)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(64, 13)
        Me.label5.TabIndex = 30
        Me.label5.Text = "elektrik işleri"
        'Elektrikmetrajicmali
        Me.Elektrikmetrajicmali.BackColor = System.Drawing.Color.White
        Me.Elektrikmetrajicmali.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrikmetrajicmali.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrikmetrajicmali.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrikmetrajicmali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrikmetrajicmali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikmetrajicmali.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikmetrajicmali.Location = New System.Drawing.Point(108, 371)
        Me.Elektrikmetrajicmali.Name = "Elektrikmetrajicmali"
        Me.Elektrikmetrajicmali.Size = New System.Drawing.Size(90, 40)
        Me.Elektrikmetrajicmali.TabIndex = 29
        Me.Elektrikmetrajicmali.TabStop = False
        Me.Elektrikmetrajicmali.Text = "Elektrik Yap İşler Listesi"
        Me.Elektrikmetrajicmali.UseVisualStyleBackColor = False
        'Elektrikmetrajformu
        Me.Elektrikmetrajformu.BackColor = System.Drawing.Color.White
        Me.Elektrikmetrajformu.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrikmetrajformu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrikmetrajformu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrikmetrajformu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrikmetrajformu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikmetrajformu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikmetrajformu.Location = New System.Drawing.Point(8, 372)
        Me.Elektrikmetrajformu.Name = "Elektrikmetrajformu"
        Me.Elektrikmetrajformu.Size = New System.Drawing.Size(90, 40)
        Me.Elektrikmetrajformu.TabIndex = 28
        Me.Elektrikmetrajformu.TabStop = False
        Me.Elektrikmetrajformu.Text = "Elektrik Metraj Form"
        Me.Elektrikmetrajformu.UseVisualStyleBackColor = False
        'Elektrikyesildefter
        Me.Elektrikyesildefter.BackColor = System.Drawing.Color.White
        Me.Elektrikyesildefter.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrikyesildefter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrikyesildefter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrikyesildefter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrikyesildefter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikyesildefter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikyesildefter.Location = New System.Drawing.Point(108, 326)
        Me.Elektrikyesildefter.Name = "Elektrikyesildefter"
        Me.Elektrikyesildefter.Size = New System.Drawing.Size(90, 40)
        Me.Elektrikyesildefter.TabIndex = 27
        Me.Elektrikyesildefter.TabStop = False
        Me.Elektrikyesildefter.Text = "Elektrik Yeşil Defter"
        Me.Elektrikyesildefter.UseVisualStyleBackColor = False
        'Elektrikmetraj
        Me.Elektrikmetraj.BackColor = System.Drawing.Color.White
        Me.Elektrikmetraj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Elektrikmetraj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Elektrikmetraj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Elektrikmetraj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Elektrikmetraj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikmetraj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikmetraj.Location = New System.Drawing.Point(8, 326)
        Me.Elektrikmetraj.Name = "Elektrikmetraj"
        Me.Elektrikmetraj.Size = New System.Drawing.Size(90, 40)
        Me.Elektrikmetraj.TabIndex = 26
        Me.Elektrikmetraj.TabStop = False
        Me.Elektrikmetraj.Text = "Elektrik Metraj"
        Me.Elektrikmetraj.UseVisualStyleBackColor = False
        'label4
        Me.label4.AutoSize = True
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label4.Location = New System.Drawing.Point(79, 203)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(60, 13)
        Me.label4.TabIndex = 25
        Me.label4.Text = "tesisat işleri"
        'label3
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label3.Location = New System.Drawing.Point(76, 61)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(58, 13)
        Me.label3.TabIndex = 24
        Me.label3.Text = "inşaat işleri"
        'label2
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(92, 42)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(26, 16)
        Me.label2.TabIndex = 22
        Me.label2.Text = "VE"
        'label1
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(36, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(135, 16)
        Me.label1.TabIndex = 21
        Me.label1.Text = "HAKEDİŞİN NOSU"
        'Tesisatmetrajicmali
        Me.Tesisatmetrajicmali.BackColor = System.Drawing.Color.White
        Me.Tesisatmetrajicmali.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tesisatmetrajicmali.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tesisatmetrajicmali.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tesisatmetrajicmali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tesisatmetrajicmali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisatmetrajicmali.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisatmetrajicmali.Location = New System.Drawing.Point(108, 265)
        Me.Tesisatmetrajicmali.Name = "Tesisatmetrajicmali"
        Me.Tesisatmetrajicmali.Size = New System.Drawing.Size(90, 40)
        Me.Tesisatmetrajicmali.TabIndex = 20
        Me.Tesisatmetrajicmali.TabStop = False
        Me.Tesisatmetrajicmali.Text = "Tesisat Yap İşler Listesi"
        Me.Tesisatmetrajicmali.UseVisualStyleBackColor = False
        'tesisatmetrajformu
        Me.tesisatmetrajformu.BackColor = System.Drawing.Color.White
        Me.tesisatmetrajformu.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.tesisatmetrajformu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.tesisatmetrajformu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.tesisatmetrajformu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tesisatmetrajformu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.tesisatmetrajformu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.tesisatmetrajformu.Location = New System.Drawing.Point(8, 266)
        Me.tesisatmetrajformu.Name = "tesisatmetrajformu"
        Me.tesisatmetrajformu.Size = New System.Drawing.Size(90, 40)
        Me.tesisatmetrajformu.TabIndex = 19
        Me.tesisatmetrajformu.TabStop = False
        Me.tesisatmetrajformu.Text = "Tesisat Metraj Form"
        Me.tesisatmetrajformu.UseVisualStyleBackColor = False
        'Tesisatyesildefter
        Me.Tesisatyesildefter.BackColor = System.Drawing.Color.White
        Me.Tesisatyesildefter.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tesisatyesildefter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tesisatyesildefter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tesisatyesildefter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tesisatyesildefter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisatyesildefter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisatyesildefter.Location = New System.Drawing.Point(108, 219)
        Me.Tesisatyesildefter.Name = "Tesisatyesildefter"
        Me.Tesisatyesildefter.Size = New System.Drawing.Size(90, 40)
        Me.Tesisatyesildefter.TabIndex = 18
        Me.Tesisatyesildefter.TabStop = False
        Me.Tesisatyesildefter.Text = "Tesisat Yeşil Defter"
        Me.Tesisatyesildefter.UseVisualStyleBackColor = False
        'Tesisatmetraj
        Me.Tesisatmetraj.BackColor = System.Drawing.Color.White
        Me.Tesisatmetraj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tesisatmetraj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tesisatmetraj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tesisatmetraj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tesisatmetraj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisatmetraj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisatmetraj.Location = New System.Drawing.Point(8, 219)
        Me.Tesisatmetraj.Name = "Tesisatmetraj"
        Me.Tesisatmetraj.Size = New System.Drawing.Size(90, 40)
        Me.Tesisatmetraj.TabIndex = 17
        Me.Tesisatmetraj.TabStop = False
        Me.Tesisatmetraj.Text = "Tesisat Metraj"
        Me.Tesisatmetraj.UseVisualStyleBackColor = False
        'Insaatyesildefter
        Me.Insaatyesildefter.BackColor = System.Drawing.Color.White
        Me.Insaatyesildefter.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaatyesildefter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaatyesildefter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaatyesildefter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaatyesildefter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaatyesildefter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaatyesildefter.Location = New System.Drawing.Point(107, 78)
        Me.Insaatyesildefter.Name = "Insaatyesildefter"
        Me.Insaatyesildefter.Size = New System.Drawing.Size(90, 40)
        Me.Insaatyesildefter.TabIndex = 16
        Me.Insaatyesildefter.TabStop = False
        Me.Insaatyesildefter.Text = "İnşaat Yeşil Defter"
        Me.Insaatyesildefter.UseVisualStyleBackColor = False
        'Insaatmetrajicmali
        Me.Insaatmetrajicmali.BackColor = System.Drawing.Color.White
        Me.Insaatmetrajicmali.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaatmetrajicmali.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaatmetrajicmali.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaatmetrajicmali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaatmetrajicmali.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaatmetrajicmali.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaatmetrajicmali.Location = New System.Drawing.Point(107, 123)
        Me.Insaatmetrajicmali.Name = "Insaatmetrajicmali"
        Me.Insaatmetrajicmali.Size = New System.Drawing.Size(90, 40)
        Me.Insaatmetrajicmali.TabIndex = 15
        Me.Insaatmetrajicmali.TabStop = False
        Me.Insaatmetrajicmali.Text = "İnşaat Yap İşler Listesi"
        Me.Insaatmetrajicmali.UseVisualStyleBackColor = False
        'Insaatmetrajformu
        Me.Insaatmetrajformu.BackColor = System.Drawing.Color.White
        Me.Insaatmetrajformu.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaatmetrajformu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaatmetrajformu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaatmetrajformu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaatmetrajformu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaatmetrajformu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaatmetrajformu.Location = New System.Drawing.Point(8, 123)
        Me.Insaatmetrajformu.Name = "Insaatmetrajformu"
        Me.Insaatmetrajformu.Size = New System.Drawing.Size(90, 40)
        Me.Insaatmetrajformu.TabIndex = 14
        Me.Insaatmetrajformu.TabStop = False
        Me.Insaatmetrajformu.Text = "İnşaat Metraj Formu"
        Me.Insaatmetrajformu.UseVisualStyleBackColor = False
        'Insaat_metraj
        Me.Insaat_metraj.BackColor = System.Drawing.Color.White
        Me.Insaat_metraj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Insaat_metraj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Insaat_metraj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Insaat_metraj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Insaat_metraj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaat_metraj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaat_metraj.Location = New System.Drawing.Point(8, 78)
        Me.Insaat_metraj.Name = "Insaat_metraj"
        Me.Insaat_metraj.Size = New System.Drawing.Size(90, 40)
        Me.Insaat_metraj.TabIndex = 13
        Me.Insaat_metraj.TabStop = False
        Me.Insaat_metraj.Text = "İnşaat Metraj"
        Me.Insaat_metraj.UseVisualStyleBackColor = False
        'calis_kitap
        Me.calis_kitap.BackColor = System.Drawing.Color.Transparent
        Me.calis_kitap.BackgroundImage = My.Resources.Resources.butongor
        Me.calis_kitap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.calis_kitap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.calis_kitap.FlatAppearance.BorderSize = 2
        Me.calis_kitap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.calis_kitap.Location = New System.Drawing.Point(829, 673)
        Me.calis_kitap.Name = "calis_kitap"
        Me.calis_kitap.Size = New System.Drawing.Size(102, 50)
        Me.calis_kitap.TabIndex = 24
        Me.calis_kitap.TabStop = False
        Me.calis_kitap.Text = "ÇALIŞMA KİTAPLARI"
        Me.calis_kitap.UseVisualStyleBackColor = False
        'Ana_sayfaam
        Me.Ana_sayfaam.BackColor = System.Drawing.Color.Transparent
        Me.Ana_sayfaam.BackgroundImage = My.Resources.Resources.butongor
        Me.Ana_sayfaam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ana_sayfaam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ana_sayfaam.FlatAppearance.BorderSize = 2
        Me.Ana_sayfaam.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Ana_sayfaam.Location = New System.Drawing.Point(940, 673)
        Me.Ana_sayfaam.Name = "Ana_sayfaam"
        Me.Ana_sayfaam.Size = New System.Drawing.Size(94, 50)
        Me.Ana_sayfaam.TabIndex = 23
        Me.Ana_sayfaam.TabStop = False
        Me.Ana_sayfaam.Text = "ANA SAYFA"
        Me.Ana_sayfaam.UseVisualStyleBackColor = False
        'contextMenuStrip1
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menuexeldenyapistir, Me.Menusil, Me.toolStripSeparator10, Me.Menusatirsil, Me.Menusatirekle, Me.toolStripSeparator11, Me.Menusatirkopyala, Me.Menuhepsinisec, Me.toolStripSeparator12, Me.Menupozekle})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.Size = New System.Drawing.Size(178, 242)
        'Menukes
        Me.Menukes.Image = My.Resources.Resources.kes
        Me.Menukes.Name = "Menukes"
        Me.Menukes.Size = New System.Drawing.Size(177, 22)
        Me.Menukes.Text = "Kes"
        'Menukopyala
        Me.Menukopyala.Image = My.Resources.Resources.kopyala
        Me.Menukopyala.Name = "Menukopyala"
        Me.Menukopyala.Size = New System.Drawing.Size(177, 22)
        Me.Menukopyala.Text = "Kopyala"
        'Menuyapistir
        Me.Menuyapistir.Image = My.Resources.Resources.yapıştır
        Me.Menuyapistir.Name = "Menuyapistir"
        Me.Menuyapistir.Size = New System.Drawing.Size(177, 22)
        Me.Menuyapistir.Text = "Yapıştır"
        'Menuexeldenyapistir
        Me.Menuexeldenyapistir.Image = My.Resources.Resources.exelsimge
        Me.Menuexeldenyapistir.Name = "Menuexeldenyapistir"
        Me.Menuexeldenyapistir.Size = New System.Drawing.Size(177, 22)
        Me.Menuexeldenyapistir.Text = "Excel'den Yapıştır"
        'Menusil
        Me.Menusil.Image = My.Resources.Resources.silmek
        Me.Menusil.Name = "Menusil"
        Me.Menusil.Size = New System.Drawing.Size(177, 22)
        Me.Menusil.Text = "Sil"
        'toolStripSeparator10
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(174, 6)
        'Menusatirsil
        Me.Menusatirsil.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menuteksatirsil, Me.Menutumbosatir})
        Me.Menusatirsil.Name = "Menusatirsil"
        Me.Menusatirsil.Size = New System.Drawing.Size(177, 22)
        Me.Menusatirsil.Text = "Satir Sil"
        'Menuteksatirsil
        Me.Menuteksatirsil.Checked = True
        Me.Menuteksatirsil.CheckOnClick = True
        Me.Menuteksatirsil.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Menuteksatirsil.Name = "Menuteksatirsil"
        Me.Menuteksatirsil.Size = New System.Drawing.Size(159, 22)
        Me.Menuteksatirsil.Text = "Tek Satır"
        'Menutumbosatir
        Me.Menutumbosatir.CheckOnClick = True
        Me.Menutumbosatir.Name = "Menutumbosatir"
        Me.Menutumbosatir.Size = New System.Drawing.Size(159, 22)
        Me.Menutumbosatir.Text = "Tüm Boş Satırlar"
        'Menusatirekle
        Me.Menusatirekle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menuteksatirekle, Me.Menusatirekle10, Me.Menusatirekle20})
        Me.Menusatirekle.Name = "Menusatirekle"
        Me.Menusatirekle.Size = New System.Drawing.Size(177, 22)
        Me.Menusatirekle.Text = "Satır Ekle"
        'Menuteksatirekle
        Me.Menuteksatirekle.Checked = True
        Me.Menuteksatirekle.CheckOnClick = True
        Me.Menuteksatirekle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Menuteksatirekle.Name = "Menuteksatirekle"
        Me.Menuteksatirekle.Size = New System.Drawing.Size(117, 22)
        Me.Menuteksatirekle.Text = "Tek Satır"
        'Menusatirekle10
        Me.Menusatirekle10.CheckOnClick = True
        Me.Menusatirekle10.Name = "Menusatirekle10"
        Me.Menusatirekle10.Size = New System.Drawing.Size(117, 22)
        Me.Menusatirekle10.Text = "10 Satır"
        'Menusatirekle20
        Me.Menusatirekle20.CheckOnClick = True
        Me.Menusatirekle20.Name = "Menusatirekle20"
        Me.Menusatirekle20.Size = New System.Drawing.Size(117, 22)
        Me.Menusatirekle20.Text = "20 Satır"
        'toolStripSeparator11
        Me.toolStripSeparator11.Name = "toolStripSeparator11"
        Me.toolStripSeparator11.Size = New System.Drawing.Size(174, 6)
        'Menusatirkopyala
        Me.Menusatirkopyala.Image = My.Resources.Resources.satırkopyala
        Me.Menusatirkopyala.Name = "Menusatirkopyala"
        Me.Menusatirkopyala.Size = New System.Drawing.Size(177, 22)
        Me.Menusatirkopyala.Text = "Satır Kopyala(Ctrl+)"
        'Menuhepsinisec
        Me.Menuhepsinisec.Image = My.Resources.Resources.hepsinisec
        Me.Menuhepsinisec.Name = "Menuhepsinisec"
        Me.Menuhepsinisec.Size = New System.Drawing.Size(177, 22)
        Me.Menuhepsinisec.Text = "Hepsini Seç"
        'toolStripSeparator12
        Me.toolStripSeparator12.Name = "toolStripSeparator12"
        Me.toolStripSeparator12.Size = New System.Drawing.Size(174, 6)
        'Menupozekle
        Me.Menupozekle.Image = My.Resources.Resources.BOOK03
        Me.Menupozekle.Name = "Menupozekle"
        Me.Menupozekle.Size = New System.Drawing.Size(177, 22)
        Me.Menupozekle.Text = "Poz(Rayiç) Ekle"
        'ComboBox3
        Me.ComboBox3.BackColor = System.Drawing.Color.Azure
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(180, 155)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(432, 24)
        Me.ComboBox3.TabIndex = 31
        Me.ComboBox3.TabStop = False
        Me.ComboBox3.Visible = False
        'AxMSFlexGrid1
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(39, 139)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(290, 68)
        Me.AxMSFlexGrid1.TabIndex = 1
        Me.AxMSFlexGrid1.Visible = False
        'TextBox2
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Location = New System.Drawing.Point(63, 516)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(96, 27)
        Me.TextBox2.TabIndex = 87
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        'TextBox5
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "Hakedisfont", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "Hakedisyazirengi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.Font = My.MySettings.Default.Hakedisfont
        Me.TextBox5.ForeColor = My.MySettings.Default.Hakedisyazirengi
        Me.TextBox5.Location = New System.Drawing.Point(63, 465)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(96, 27)
        Me.TextBox5.TabIndex = 86
        Me.TextBox5.TabStop = False
        Me.TextBox5.Visible = False
        'AxMSFlexGrid2
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(39, 228)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(270, 57)
        Me.AxMSFlexGrid2.TabIndex = 88
        Me.AxMSFlexGrid2.TabStop = False
        Me.AxMSFlexGrid2.Visible = False
        'AxMSFlexGrid3
        Me.AxMSFlexGrid3.Location = New System.Drawing.Point(39, 308)
        Me.AxMSFlexGrid3.Name = "AxMSFlexGrid3"
        Me.AxMSFlexGrid3.OcxState = CType(resources.GetObject("AxMSFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid3.Size = New System.Drawing.Size(256, 58)
        Me.AxMSFlexGrid3.TabIndex = 89
        Me.AxMSFlexGrid3.TabStop = False
        Me.AxMSFlexGrid3.Visible = False
        'ToolStrip1
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolkaydet, Me.Toolbul, Me.Toolgerial, Me.Toolilerigit, Me.toolStripSeparator7, Me.Toolonizleme, Me.Toolyazdir, Me.toolStripSeparator, Me.Toolpozekle, Me.Toolyardim, Me.toolStripSeparator8})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1040, 29)
        Me.ToolStrip1.TabIndex = 90
        Me.ToolStrip1.Text = "toolStrip1"
        'Toolkaydet
        Me.Toolkaydet.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolkaydet.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Toolkaydet.Image = My.Resources.Resources.kaydet
        Me.Toolkaydet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolkaydet.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.Toolkaydet.Name = "Toolkaydet"
        Me.Toolkaydet.Size = New System.Drawing.Size(79, 26)
        Me.Toolkaydet.Text = "Kaydet"
        Me.Toolkaydet.ToolTipText = "Kaydet"
        'Toolbul
        Me.Toolbul.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolbul.Image = My.Resources.Resources.arama
        Me.Toolbul.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbul.Name = "Toolbul"
        Me.Toolbul.Size = New System.Drawing.Size(61, 26)
        Me.Toolbul.Text = "Bul"
        'Toolgerial
        Me.Toolgerial.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolgerial.Image = My.Resources.Resources.geri
        Me.Toolgerial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolgerial.Name = "Toolgerial"
        Me.Toolgerial.Size = New System.Drawing.Size(83, 26)
        Me.Toolgerial.Text = "Geri Al"
        'Toolilerigit
        Me.Toolilerigit.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolilerigit.Image = My.Resources.Resources.ileri
        Me.Toolilerigit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolilerigit.Name = "Toolilerigit"
        Me.Toolilerigit.Size = New System.Drawing.Size(85, 26)
        Me.Toolilerigit.Text = "İleri Git"
        'toolStripSeparator7
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(6, 29)
        'Toolonizleme
        Me.Toolonizleme.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolonizleme.Image = My.Resources.Resources.i2
        Me.Toolonizleme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolonizleme.Name = "Toolonizleme"
        Me.Toolonizleme.Size = New System.Drawing.Size(98, 26)
        Me.Toolonizleme.Text = "Önizleme"
        'Toolyazdir
        Me.Toolyazdir.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolyazdir.Image = My.Resources.Resources.superbar
        Me.Toolyazdir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolyazdir.Name = "Toolyazdir"
        Me.Toolyazdir.Size = New System.Drawing.Size(79, 26)
        Me.Toolyazdir.Text = "Yazdır"
        'toolStripSeparator
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 29)
        'Toolpozekle
        Me.Toolpozekle.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolpozekle.Image = My.Resources.Resources.BOOK03
        Me.Toolpozekle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolpozekle.Name = "Toolpozekle"
        Me.Toolpozekle.Size = New System.Drawing.Size(130, 26)
        Me.Toolpozekle.Text = "Poz(Rayic) Ekle"
        'Toolyardim
        Me.Toolyardim.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolyardim.Image = My.Resources.Resources.VSDocs
        Me.Toolyardim.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolyardim.Name = "Toolyardim"
        Me.Toolyardim.Size = New System.Drawing.Size(84, 26)
        Me.Toolyardim.Text = "Yardım"
        'toolStripSeparator8
        Me.toolStripSeparator8.Name = "toolStripSeparator8"
        Me.toolStripSeparator8.Size = New System.Drawing.Size(6, 29)
        'AxMSFlexGrid4
        Me.AxMSFlexGrid4.Location = New System.Drawing.Point(42, 383)
        Me.AxMSFlexGrid4.Name = "AxMSFlexGrid4"
        Me.AxMSFlexGrid4.OcxState = CType(resources.GetObject("AxMSFlexGrid4.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid4.Size = New System.Drawing.Size(287, 63)
        Me.AxMSFlexGrid4.TabIndex = 91
        Me.AxMSFlexGrid4.TabStop = False
        Me.AxMSFlexGrid4.Visible = False
        'Kaydet_birfiy
        Me.Kaydet_birfiy.BackColor = System.Drawing.Color.Transparent
        Me.Kaydet_birfiy.BackgroundImage = My.Resources.Resources.butongor2
        Me.Kaydet_birfiy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Kaydet_birfiy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydet_birfiy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kaydet_birfiy.Location = New System.Drawing.Point(614, 155)
        Me.Kaydet_birfiy.Name = "Kaydet_birfiy"
        Me.Kaydet_birfiy.Size = New System.Drawing.Size(80, 26)
        Me.Kaydet_birfiy.TabIndex = 92
        Me.Kaydet_birfiy.TabStop = False
        Me.Kaydet_birfiy.Text = "Kaydet"
        Me.Kaydet_birfiy.UseVisualStyleBackColor = False
        Me.Kaydet_birfiy.Visible = False
        'metrajiylabir
        Me.metrajiylabir.AutoSize = True
        Me.metrajiylabir.BackColor = System.Drawing.Color.Transparent
        Me.metrajiylabir.BackgroundImage = My.Resources.Resources.butongor2
        Me.metrajiylabir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.metrajiylabir.Checked = True
        Me.metrajiylabir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.metrajiylabir.Location = New System.Drawing.Point(696, 159)
        Me.metrajiylabir.Name = "metrajiylabir"
        Me.metrajiylabir.Size = New System.Drawing.Size(127, 20)
        Me.metrajiylabir.TabIndex = 93
        Me.metrajiylabir.TabStop = False
        Me.metrajiylabir.Text = "Metrajıyla birlikte"
        Me.metrajiylabir.UseVisualStyleBackColor = False
        Me.metrajiylabir.Visible = False
        'Panel2
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BackgroundImage = My.Resources.Resources.butongor2
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Cikbutton)
        Me.Panel2.Controls.Add(Me.Degisbutton)
        Me.Panel2.Controls.Add(Me.Bulbutton)
        Me.Panel2.Controls.Add(Me.Ayricheck)
        Me.Panel2.Controls.Add(Me.Degistext)
        Me.Panel2.Controls.Add(Me.Bultext)
        Me.Panel2.Location = New System.Drawing.Point(723, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(316, 100)
        Me.Panel2.TabIndex = 94
        Me.Panel2.Visible = False
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 16)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Ayrı:"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label9.Location = New System.Drawing.Point(5, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Değiştir:"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 16)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Ara:"
        'Cikbutton
        Me.Cikbutton.BackColor = System.Drawing.Color.Transparent
        Me.Cikbutton.BackgroundImage = My.Resources.Resources.butongor
        Me.Cikbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cikbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cikbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cikbutton.ForeColor = System.Drawing.Color.DarkRed
        Me.Cikbutton.Location = New System.Drawing.Point(264, 72)
        Me.Cikbutton.Name = "Cikbutton"
        Me.Cikbutton.Size = New System.Drawing.Size(39, 23)
        Me.Cikbutton.TabIndex = 5
        Me.Cikbutton.TabStop = False
        Me.Cikbutton.Text = "X"
        Me.Cikbutton.UseVisualStyleBackColor = False
        'Degisbutton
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
        'Bulbutton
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
        'Ayricheck
        Me.Ayricheck.AutoSize = True
        Me.Ayricheck.Checked = True
        Me.Ayricheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ayricheck.Location = New System.Drawing.Point(75, 72)
        Me.Ayricheck.Name = "Ayricheck"
        Me.Ayricheck.Size = New System.Drawing.Size(111, 20)
        Me.Ayricheck.TabIndex = 2
        Me.Ayricheck.TabStop = False
        Me.Ayricheck.Text = "Kelime Arama"
        Me.Ayricheck.UseVisualStyleBackColor = True
        'Degistext
        Me.Degistext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Degistext.Location = New System.Drawing.Point(72, 42)
        Me.Degistext.Name = "Degistext"
        Me.Degistext.Size = New System.Drawing.Size(150, 22)
        Me.Degistext.TabIndex = 1
        Me.Degistext.TabStop = False
        'Bultext
        Me.Bultext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Bultext.Location = New System.Drawing.Point(71, 9)
        Me.Bultext.Name = "Bultext"
        Me.Bultext.Size = New System.Drawing.Size(150, 22)
        Me.Bultext.TabIndex = 0
        Me.Bultext.TabStop = False
        'textBox1
        Me.textBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.textBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.textBox1.Location = New System.Drawing.Point(0, 56)
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(720, 43)
        Me.textBox1.TabIndex = 21
        Me.textBox1.TabStop = False
        'ComboBox7
        Me.ComboBox7.BackColor = System.Drawing.Color.Azure
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Location = New System.Drawing.Point(243, 228)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(477, 24)
        Me.ComboBox7.TabIndex = 99
        Me.ComboBox7.TabStop = False
        Me.ComboBox7.Visible = False
        'Kaydetyukbos
        Me.Kaydetyukbos.BackColor = System.Drawing.Color.Transparent
        Me.Kaydetyukbos.BackgroundImage = My.Resources.Resources.butongor2
        Me.Kaydetyukbos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Kaydetyukbos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydetyukbos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kaydetyukbos.Location = New System.Drawing.Point(722, 228)
        Me.Kaydetyukbos.Name = "Kaydetyukbos"
        Me.Kaydetyukbos.Size = New System.Drawing.Size(80, 26)
        Me.Kaydetyukbos.TabIndex = 100
        Me.Kaydetyukbos.TabStop = False
        Me.Kaydetyukbos.Text = "Kaydet"
        Me.Kaydetyukbos.UseVisualStyleBackColor = False
        Me.Kaydetyukbos.Visible = False
        'ComboBox8
        Me.ComboBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Location = New System.Drawing.Point(63, 556)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(141, 24)
        Me.ComboBox8.TabIndex = 101
        Me.ComboBox8.Visible = False
        'ComboBox9
        Me.ComboBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Location = New System.Drawing.Point(224, 556)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(141, 24)
        Me.ComboBox9.TabIndex = 102
        Me.ComboBox9.Visible = False
        'Pozyuk
        Me.Pozyuk.BackColor = System.Drawing.Color.Transparent
        Me.Pozyuk.BackgroundImage = My.Resources.Resources.butongor2
        Me.Pozyuk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Pozyuk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pozyuk.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Pozyuk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Pozyuk.Location = New System.Drawing.Point(192, 124)
        Me.Pozyuk.Name = "Pozyuk"
        Me.Pozyuk.Size = New System.Drawing.Size(117, 30)
        Me.Pozyuk.TabIndex = 112
        Me.Pozyuk.TabStop = False
        Me.Pozyuk.Text = "İşinizin Pozları"
        Me.Pozyuk.UseVisualStyleBackColor = False
        Me.Pozyuk.Visible = False
        'Rayicyuk
        Me.Rayicyuk.BackColor = System.Drawing.Color.Transparent
        Me.Rayicyuk.BackgroundImage = My.Resources.Resources.butongor2
        Me.Rayicyuk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Rayicyuk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Rayicyuk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Rayicyuk.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Rayicyuk.Location = New System.Drawing.Point(315, 124)
        Me.Rayicyuk.Name = "Rayicyuk"
        Me.Rayicyuk.Size = New System.Drawing.Size(130, 30)
        Me.Rayicyuk.TabIndex = 111
        Me.Rayicyuk.TabStop = False
        Me.Rayicyuk.Text = "İşinizin Toplam Rayiçleri"
        Me.Rayicyuk.UseVisualStyleBackColor = False
        Me.Rayicyuk.Visible = False
        'Birimfiy_teklifhakedis
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1040, 735)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.Pozyuk)
        Me.Controls.Add(Me.Rayicyuk)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.ComboBox8)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.Kaydetyukbos)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.metrajiylabir)
        Me.Controls.Add(Me.Kaydet_birfiy)
        Me.Controls.Add(Me.AxMSFlexGrid4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.AxMSFlexGrid3)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.Controls.Add(Me.calis_kitap)
        Me.Controls.Add(Me.Ana_sayfaam)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.menuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Birimfiy_teklifhakedis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "TEKLİF BİRİM FİYAT HAKEDİŞ"
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.panel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.contextMenuStrip1.ResumeLayout(False)
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
