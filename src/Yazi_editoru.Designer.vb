Partial Class Yazi_editoru
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Yazi_editoru))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Toolac = New System.Windows.Forms.ToolStripButton()
        Me.Toolkaydet = New System.Windows.Forms.ToolStripButton()
        Me.Toolonizleme = New System.Windows.Forms.ToolStripButton()
        Me.Toolyazdir = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolkes = New System.Windows.Forms.ToolStripButton()
        Me.Toolkopyala = New System.Windows.Forms.ToolStripButton()
        Me.Toolyapistir = New System.Windows.Forms.ToolStripButton()
        Me.Toolsil = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolkalin = New System.Windows.Forms.ToolStripButton()
        Me.Toolitalic = New System.Windows.Forms.ToolStripButton()
        Me.Toolalticizili = New System.Windows.Forms.ToolStripButton()
        Me.Toolsatirbasi = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolbuyukharf = New System.Windows.Forms.ToolStripButton()
        Me.Toolkucuk = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolSola = New System.Windows.Forms.ToolStripButton()
        Me.Toolortala = New System.Windows.Forms.ToolStripButton()
        Me.ToolSagayasla = New System.Windows.Forms.ToolStripButton()
        Me.Yasla = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolbul = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolgerial = New System.Windows.Forms.ToolStripButton()
        Me.Toolilerigit = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DosyaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YeniMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KaydetMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DosyasilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.VarsayılansayfaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SayfayapisiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnizlemeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YazdirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BulMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CikisMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuzenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.HepsinisecMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ResimEkleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GorunumMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DikeyMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YatayMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SatiraraligiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.BirbucukMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.İkiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.İkibucukMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.YaziTipleriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziRengiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.WordBelgesineDonMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menukes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusil = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menuhepsinisec = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menuresimekle = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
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
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.printprew = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.RtfText = New Rtfkutusu()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Silver
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolac, Me.Toolkaydet, Me.Toolonizleme, Me.Toolyazdir, Me.toolStripSeparator, Me.Toolkes, Me.Toolkopyala, Me.Toolyapistir, Me.Toolsil, Me.toolStripSeparator7, Me.Toolkalin, Me.Toolitalic, Me.Toolalticizili, Me.Toolsatirbasi, Me.toolStripSeparator2, Me.Toolbuyukharf, Me.Toolkucuk, Me.toolStripSeparator5, Me.ToolSola, Me.Toolortala, Me.ToolSagayasla, Me.Yasla, Me.ToolStripSeparator6, Me.Toolbul, Me.ToolStripSeparator4, Me.Toolgerial, Me.Toolilerigit})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(840, 29)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "toolStrip1"
        '
        'Toolac
        '
        Me.Toolac.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolac.Image = Global.galrotia.My.Resources.Resources.dosyaaç
        Me.Toolac.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolac.Name = "Toolac"
        Me.Toolac.Size = New System.Drawing.Size(24, 26)
        Me.Toolac.Text = "Dosya Aç"
        '
        'Toolkaydet
        '
        Me.Toolkaydet.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Toolkaydet.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolkaydet.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Toolkaydet.Image = Global.galrotia.My.Resources.Resources.kaydet
        Me.Toolkaydet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolkaydet.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.Toolkaydet.Name = "Toolkaydet"
        Me.Toolkaydet.Size = New System.Drawing.Size(24, 26)
        Me.Toolkaydet.Text = "Kkaydet"
        Me.Toolkaydet.ToolTipText = "Kaydet"
        '
        'Toolonizleme
        '
        Me.Toolonizleme.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolonizleme.Image = Global.galrotia.My.Resources.Resources.i2
        Me.Toolonizleme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolonizleme.Name = "Toolonizleme"
        Me.Toolonizleme.Size = New System.Drawing.Size(24, 26)
        Me.Toolonizleme.ToolTipText = "Önizleme"
        '
        'Toolyazdir
        '
        Me.Toolyazdir.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Toolyazdir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolyazdir.Image = Global.galrotia.My.Resources.Resources.superbar
        Me.Toolyazdir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolyazdir.Name = "Toolyazdir"
        Me.Toolyazdir.Size = New System.Drawing.Size(24, 26)
        Me.Toolyazdir.Text = "Yazdır"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 29)
        '
        'Toolkes
        '
        Me.Toolkes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolkes.Image = Global.galrotia.My.Resources.Resources.kes
        Me.Toolkes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolkes.Name = "Toolkes"
        Me.Toolkes.Size = New System.Drawing.Size(24, 26)
        Me.Toolkes.Text = "Kes"
        Me.Toolkes.ToolTipText = "Kes"
        '
        'Toolkopyala
        '
        Me.Toolkopyala.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolkopyala.Image = Global.galrotia.My.Resources.Resources.kopyala
        Me.Toolkopyala.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolkopyala.Name = "Toolkopyala"
        Me.Toolkopyala.Size = New System.Drawing.Size(24, 26)
        Me.Toolkopyala.Text = "Kopyala"
        Me.Toolkopyala.ToolTipText = "Kopyala"
        '
        'Toolyapistir
        '
        Me.Toolyapistir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolyapistir.Image = Global.galrotia.My.Resources.Resources.yapıştır
        Me.Toolyapistir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolyapistir.Name = "Toolyapistir"
        Me.Toolyapistir.Size = New System.Drawing.Size(24, 26)
        Me.Toolyapistir.Text = "Yapıştır"
        Me.Toolyapistir.ToolTipText = "Yapıştır"
        '
        'Toolsil
        '
        Me.Toolsil.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolsil.Image = Global.galrotia.My.Resources.Resources.silmek
        Me.Toolsil.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolsil.Name = "Toolsil"
        Me.Toolsil.Size = New System.Drawing.Size(24, 26)
        Me.Toolsil.Text = "Sil"
        Me.Toolsil.ToolTipText = "Sil"
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(6, 29)
        '
        'Toolkalin
        '
        Me.Toolkalin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolkalin.Image = Global.galrotia.My.Resources.Resources.kalın
        Me.Toolkalin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolkalin.Name = "Toolkalin"
        Me.Toolkalin.Size = New System.Drawing.Size(24, 26)
        Me.Toolkalin.Text = "Kalın"
        '
        'Toolitalic
        '
        Me.Toolitalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolitalic.Image = Global.galrotia.My.Resources.Resources.italic
        Me.Toolitalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolitalic.Name = "Toolitalic"
        Me.Toolitalic.Size = New System.Drawing.Size(24, 26)
        Me.Toolitalic.Text = "İtalik"
        '
        'Toolalticizili
        '
        Me.Toolalticizili.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolalticizili.Image = Global.galrotia.My.Resources.Resources.altıçizili
        Me.Toolalticizili.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolalticizili.Name = "Toolalticizili"
        Me.Toolalticizili.Size = New System.Drawing.Size(24, 26)
        Me.Toolalticizili.Text = "Altı Çizili"
        '
        'Toolsatirbasi
        '
        Me.Toolsatirbasi.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolsatirbasi.Image = Global.galrotia.My.Resources.Resources.ARW02RT
        Me.Toolsatirbasi.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolsatirbasi.Name = "Toolsatirbasi"
        Me.Toolsatirbasi.Size = New System.Drawing.Size(24, 26)
        Me.Toolsatirbasi.Text = "Satır Başı"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'Toolbuyukharf
        '
        Me.Toolbuyukharf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolbuyukharf.Image = Global.galrotia.My.Resources.Resources.büyükharf
        Me.Toolbuyukharf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbuyukharf.Name = "Toolbuyukharf"
        Me.Toolbuyukharf.Size = New System.Drawing.Size(24, 26)
        Me.Toolbuyukharf.Text = "Büyük Harf"
        '
        'Toolkucuk
        '
        Me.Toolkucuk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolkucuk.Image = Global.galrotia.My.Resources.Resources.küçükharf
        Me.Toolkucuk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolkucuk.Name = "Toolkucuk"
        Me.Toolkucuk.Size = New System.Drawing.Size(24, 26)
        Me.Toolkucuk.Text = "Küçük Harf"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(6, 29)
        '
        'ToolSola
        '
        Me.ToolSola.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolSola.Image = Global.galrotia.My.Resources.Resources.sol
        Me.ToolSola.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSola.Name = "ToolSola"
        Me.ToolSola.Size = New System.Drawing.Size(24, 26)
        Me.ToolSola.Text = "Sola Yasla"
        '
        'Toolortala
        '
        Me.Toolortala.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolortala.Image = Global.galrotia.My.Resources.Resources.orta11
        Me.Toolortala.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolortala.Name = "Toolortala"
        Me.Toolortala.Size = New System.Drawing.Size(24, 26)
        Me.Toolortala.Text = "Ortala"
        '
        'ToolSagayasla
        '
        Me.ToolSagayasla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolSagayasla.Image = Global.galrotia.My.Resources.Resources.sağ11
        Me.ToolSagayasla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolSagayasla.Name = "ToolSagayasla"
        Me.ToolSagayasla.Size = New System.Drawing.Size(24, 26)
        Me.ToolSagayasla.Text = "Sağa Yasla"
        '
        'Yasla
        '
        Me.Yasla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Yasla.Image = Global.galrotia.My.Resources.Resources.duz11
        Me.Yasla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Yasla.Name = "Yasla"
        Me.Yasla.Size = New System.Drawing.Size(24, 26)
        Me.Yasla.Text = "İki yana yasla"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 29)
        '
        'Toolbul
        '
        Me.Toolbul.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Toolbul.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolbul.Image = Global.galrotia.My.Resources.Resources.arama
        Me.Toolbul.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolbul.Name = "Toolbul"
        Me.Toolbul.Size = New System.Drawing.Size(24, 26)
        Me.Toolbul.Text = "Bul"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'Toolgerial
        '
        Me.Toolgerial.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Toolgerial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolgerial.Image = Global.galrotia.My.Resources.Resources.geri
        Me.Toolgerial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolgerial.Name = "Toolgerial"
        Me.Toolgerial.Size = New System.Drawing.Size(24, 26)
        Me.Toolgerial.Text = "Geri Al"
        '
        'Toolilerigit
        '
        Me.Toolilerigit.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Toolilerigit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Toolilerigit.Image = Global.galrotia.My.Resources.Resources.ileri
        Me.Toolilerigit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolilerigit.Name = "Toolilerigit"
        Me.Toolilerigit.Size = New System.Drawing.Size(24, 26)
        Me.Toolilerigit.Text = "İleri Git"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.DuzenMenu, Me.GorunumMenu, Me.YardimMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(840, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "menuStrip1"
        '
        'DosyaMenu
        '
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcMenu, Me.YeniMenu, Me.KaydetMenu, Me.DosyasilMenu, Me.ToolStripSeparator1, Me.VarsayılansayfaMenu, Me.ToolStripSeparator3, Me.SayfayapisiMenu, Me.OnizlemeMenu, Me.YazdirMenu, Me.BulMenu, Me.toolStripMenuItem1, Me.CikisMenu})
        Me.DosyaMenu.Name = "DosyaMenu"
        Me.DosyaMenu.Size = New System.Drawing.Size(51, 20)
        Me.DosyaMenu.Text = "Dosya"
        '
        'AcMenu
        '
        Me.AcMenu.Image = Global.galrotia.My.Resources.Resources.dosyaaç
        Me.AcMenu.Name = "AcMenu"
        Me.AcMenu.Size = New System.Drawing.Size(195, 22)
        Me.AcMenu.Text = "Aç"
        '
        'YeniMenu
        '
        Me.YeniMenu.Image = Global.galrotia.My.Resources.Resources.sayfa
        Me.YeniMenu.Name = "YeniMenu"
        Me.YeniMenu.Size = New System.Drawing.Size(195, 22)
        Me.YeniMenu.Text = "Yeni Sayfa"
        '
        'KaydetMenu
        '
        Me.KaydetMenu.Image = Global.galrotia.My.Resources.Resources.kaydet
        Me.KaydetMenu.Name = "KaydetMenu"
        Me.KaydetMenu.Size = New System.Drawing.Size(195, 22)
        Me.KaydetMenu.Text = "Kaydet"
        '
        'DosyasilMenu
        '
        Me.DosyasilMenu.Image = Global.galrotia.My.Resources.Resources.silmek
        Me.DosyasilMenu.Name = "DosyasilMenu"
        Me.DosyasilMenu.Size = New System.Drawing.Size(195, 22)
        Me.DosyasilMenu.Text = "Yazıyı Sil"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(192, 6)
        '
        'VarsayılansayfaMenu
        '
        Me.VarsayılansayfaMenu.Name = "VarsayılansayfaMenu"
        Me.VarsayılansayfaMenu.Size = New System.Drawing.Size(195, 22)
        Me.VarsayılansayfaMenu.Text = "Varsayılan Sayfa Seçimi"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(192, 6)
        '
        'SayfayapisiMenu
        '
        Me.SayfayapisiMenu.Image = Global.galrotia.My.Resources.Resources.sayfayap
        Me.SayfayapisiMenu.Name = "SayfayapisiMenu"
        Me.SayfayapisiMenu.Size = New System.Drawing.Size(195, 22)
        Me.SayfayapisiMenu.Text = "Sayfa Yapısı"
        '
        'OnizlemeMenu
        '
        Me.OnizlemeMenu.Image = Global.galrotia.My.Resources.Resources.i2
        Me.OnizlemeMenu.Name = "OnizlemeMenu"
        Me.OnizlemeMenu.Size = New System.Drawing.Size(195, 22)
        Me.OnizlemeMenu.Text = "Ön izleme"
        '
        'YazdirMenu
        '
        Me.YazdirMenu.Image = Global.galrotia.My.Resources.Resources.superbar
        Me.YazdirMenu.Name = "YazdirMenu"
        Me.YazdirMenu.Size = New System.Drawing.Size(195, 22)
        Me.YazdirMenu.Text = "Yazdır"
        '
        'BulMenu
        '
        Me.BulMenu.Image = Global.galrotia.My.Resources.Resources.arama
        Me.BulMenu.Name = "BulMenu"
        Me.BulMenu.Size = New System.Drawing.Size(195, 22)
        Me.BulMenu.Text = "Bul"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(192, 6)
        '
        'CikisMenu
        '
        Me.CikisMenu.Image = Global.galrotia.My.Resources.Resources.cikis
        Me.CikisMenu.Name = "CikisMenu"
        Me.CikisMenu.Size = New System.Drawing.Size(195, 22)
        Me.CikisMenu.Text = "Çıkış"
        '
        'DuzenMenu
        '
        Me.DuzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KesMenu, Me.KopyalaMenu, Me.YapistirMenu, Me.SilMenu, Me.toolStripSeparator13, Me.HepsinisecMenu, Me.ToolStripSeparator11, Me.ResimEkleMenu})
        Me.DuzenMenu.Name = "DuzenMenu"
        Me.DuzenMenu.Size = New System.Drawing.Size(52, 20)
        Me.DuzenMenu.Text = "Düzen"
        '
        'KesMenu
        '
        Me.KesMenu.Image = Global.galrotia.My.Resources.Resources.kes
        Me.KesMenu.Name = "KesMenu"
        Me.KesMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.KesMenu.Size = New System.Drawing.Size(156, 22)
        Me.KesMenu.Text = "Kes"
        '
        'KopyalaMenu
        '
        Me.KopyalaMenu.Image = Global.galrotia.My.Resources.Resources.kopyala
        Me.KopyalaMenu.Name = "KopyalaMenu"
        Me.KopyalaMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.KopyalaMenu.Size = New System.Drawing.Size(156, 22)
        Me.KopyalaMenu.Text = "Kopyala"
        '
        'YapistirMenu
        '
        Me.YapistirMenu.Image = Global.galrotia.My.Resources.Resources.yapıştır
        Me.YapistirMenu.Name = "YapistirMenu"
        Me.YapistirMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.YapistirMenu.Size = New System.Drawing.Size(156, 22)
        Me.YapistirMenu.Text = "Yapıştır"
        '
        'SilMenu
        '
        Me.SilMenu.Image = Global.galrotia.My.Resources.Resources.silmek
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
        Me.HepsinisecMenu.Image = Global.galrotia.My.Resources.Resources.hepsinisec
        Me.HepsinisecMenu.Name = "HepsinisecMenu"
        Me.HepsinisecMenu.Size = New System.Drawing.Size(156, 22)
        Me.HepsinisecMenu.Text = "Hepsini Seç"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(153, 6)
        '
        'ResimEkleMenu
        '
        Me.ResimEkleMenu.Image = Global.galrotia.My.Resources.Resources.resimekle
        Me.ResimEkleMenu.Name = "ResimEkleMenu"
        Me.ResimEkleMenu.Size = New System.Drawing.Size(156, 22)
        Me.ResimEkleMenu.Text = "Resim Ekle"
        '
        'GorunumMenu
        '
        Me.GorunumMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DikeyMenu, Me.YatayMenu, Me.ToolStripSeparator8, Me.SatiraraligiMenu, Me.ToolStripSeparator9, Me.YaziTipleriMenu, Me.YaziRengiMenu, Me.ToolStripSeparator14, Me.WordBelgesineDonMenu})
        Me.GorunumMenu.Name = "GorunumMenu"
        Me.GorunumMenu.Size = New System.Drawing.Size(70, 20)
        Me.GorunumMenu.Text = "Görünüm"
        '
        'DikeyMenu
        '
        Me.DikeyMenu.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.DikeyMenu.Name = "DikeyMenu"
        Me.DikeyMenu.Size = New System.Drawing.Size(208, 22)
        Me.DikeyMenu.Text = "Dikey"
        '
        'YatayMenu
        '
        Me.YatayMenu.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.YatayMenu.Name = "YatayMenu"
        Me.YatayMenu.Size = New System.Drawing.Size(208, 22)
        Me.YatayMenu.Text = "Yatay"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(205, 6)
        '
        'SatiraraligiMenu
        '
        Me.SatiraraligiMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BirMenu, Me.BirbucukMenu, Me.İkiMenu, Me.İkibucukMenu})
        Me.SatiraraligiMenu.Name = "SatiraraligiMenu"
        Me.SatiraraligiMenu.Size = New System.Drawing.Size(208, 22)
        Me.SatiraraligiMenu.Text = "Satır Aralığı"
        '
        'BirMenu
        '
        Me.BirMenu.Name = "BirMenu"
        Me.BirMenu.Size = New System.Drawing.Size(152, 22)
        Me.BirMenu.Text = "1 satir boşluk"
        '
        'BirbucukMenu
        '
        Me.BirbucukMenu.Name = "BirbucukMenu"
        Me.BirbucukMenu.Size = New System.Drawing.Size(152, 22)
        Me.BirbucukMenu.Text = "1,5 satır boşluk"
        '
        'İkiMenu
        '
        Me.İkiMenu.Name = "İkiMenu"
        Me.İkiMenu.Size = New System.Drawing.Size(152, 22)
        Me.İkiMenu.Text = "2 satir boşluk"
        '
        'İkibucukMenu
        '
        Me.İkibucukMenu.Name = "İkibucukMenu"
        Me.İkibucukMenu.Size = New System.Drawing.Size(152, 22)
        Me.İkibucukMenu.Text = "2,5 satır boşluk"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(205, 6)
        '
        'YaziTipleriMenu
        '
        Me.YaziTipleriMenu.Image = Global.galrotia.My.Resources.Resources.satırbaşı
        Me.YaziTipleriMenu.Name = "YaziTipleriMenu"
        Me.YaziTipleriMenu.Size = New System.Drawing.Size(208, 22)
        Me.YaziTipleriMenu.Text = "Yazı Tipleri"
        '
        'YaziRengiMenu
        '
        Me.YaziRengiMenu.Image = Global.galrotia.My.Resources.Resources.yazibüy
        Me.YaziRengiMenu.Name = "YaziRengiMenu"
        Me.YaziRengiMenu.Size = New System.Drawing.Size(208, 22)
        Me.YaziRengiMenu.Text = "Yazı Rengi"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(205, 6)
        '
        'WordBelgesineDonMenu
        '
        Me.WordBelgesineDonMenu.Image = Global.galrotia.My.Resources.Resources.wordbel
        Me.WordBelgesineDonMenu.Name = "WordBelgesineDonMenu"
        Me.WordBelgesineDonMenu.Size = New System.Drawing.Size(208, 22)
        Me.WordBelgesineDonMenu.Text = "Word Belgesine Dönüştür"
        '
        'YardimMenu
        '
        Me.YardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerMenu, Me.HakkindaMenu})
        Me.YardimMenu.Name = "YardimMenu"
        Me.YardimMenu.Size = New System.Drawing.Size(56, 20)
        Me.YardimMenu.Text = "Yardım"
        '
        'IcindekilerMenu
        '
        Me.IcindekilerMenu.Image = Global.galrotia.My.Resources.Resources.VSDocs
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menusil, Me.toolStripSeparator10, Me.Menuhepsinisec, Me.ToolStripSeparator12, Me.Menuresimekle})
        Me.ContextMenuStrip1.Name = "contextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(136, 148)
        '
        'Menukes
        '
        Me.Menukes.Image = Global.galrotia.My.Resources.Resources.kes
        Me.Menukes.Name = "Menukes"
        Me.Menukes.Size = New System.Drawing.Size(135, 22)
        Me.Menukes.Text = "Kes"
        '
        'Menukopyala
        '
        Me.Menukopyala.Image = Global.galrotia.My.Resources.Resources.kopyala
        Me.Menukopyala.Name = "Menukopyala"
        Me.Menukopyala.Size = New System.Drawing.Size(135, 22)
        Me.Menukopyala.Text = "Kopyala"
        '
        'Menuyapistir
        '
        Me.Menuyapistir.Image = Global.galrotia.My.Resources.Resources.yapıştır
        Me.Menuyapistir.Name = "Menuyapistir"
        Me.Menuyapistir.Size = New System.Drawing.Size(135, 22)
        Me.Menuyapistir.Text = "Yapıştır"
        '
        'Menusil
        '
        Me.Menusil.Image = Global.galrotia.My.Resources.Resources.silmek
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
        Me.Menuhepsinisec.Image = Global.galrotia.My.Resources.Resources.hepsinisec
        Me.Menuhepsinisec.Name = "Menuhepsinisec"
        Me.Menuhepsinisec.Size = New System.Drawing.Size(135, 22)
        Me.Menuhepsinisec.Text = "Hepsini Seç"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(132, 6)
        '
        'Menuresimekle
        '
        Me.Menuresimekle.Image = Global.galrotia.My.Resources.Resources.resimekle
        Me.Menuresimekle.Name = "Menuresimekle"
        Me.Menuresimekle.Size = New System.Drawing.Size(135, 22)
        Me.Menuresimekle.Text = "Resim Ekle"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 755)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 12, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(840, 22)
        Me.StatusStrip1.TabIndex = 8
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BackgroundImage = Global.galrotia.My.Resources.Resources.butongor2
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
        Me.Panel4.Location = New System.Drawing.Point(562, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(277, 91)
        Me.Panel4.TabIndex = 76
        Me.Panel4.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(31, 63)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Ayrı:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Değiştir:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(MAX_TAB_STOPS, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Ara:"
        '
        'Cikbutton
        '
        Me.Cikbutton.BackColor = System.Drawing.Color.Transparent
        Me.Cikbutton.BackgroundImage = Global.galrotia.My.Resources.Resources.butongor
        Me.Cikbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cikbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cikbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cikbutton.ForeColor = System.Drawing.Color.DarkRed
        Me.Cikbutton.Location = New System.Drawing.Point(235, 64)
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
        Me.Degisbutton.BackgroundImage = Global.galrotia.My.Resources.Resources.butongor
        Me.Degisbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Degisbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Degisbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Degisbutton.Location = New System.Drawing.Point(202, 36)
        Me.Degisbutton.Name = "Degisbutton"
        Me.Degisbutton.Size = New System.Drawing.Size(69, 25)
        Me.Degisbutton.TabIndex = 4
        Me.Degisbutton.TabStop = False
        Me.Degisbutton.Text = "Değiştir"
        Me.Degisbutton.UseVisualStyleBackColor = False
        '
        'Bulbutton
        '
        Me.Bulbutton.BackColor = System.Drawing.Color.Transparent
        Me.Bulbutton.BackgroundImage = Global.galrotia.My.Resources.Resources.butongor
        Me.Bulbutton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Bulbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Bulbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Bulbutton.Location = New System.Drawing.Point(203, 5)
        Me.Bulbutton.Name = "Bulbutton"
        Me.Bulbutton.Size = New System.Drawing.Size(68, 25)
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
        Me.Ayricheck.Location = New System.Drawing.Point(76, 62)
        Me.Ayricheck.Name = "Ayricheck"
        Me.Ayricheck.Size = New System.Drawing.Size(108, 20)
        Me.Ayricheck.TabIndex = 2
        Me.Ayricheck.TabStop = False
        Me.Ayricheck.Text = "Kelime Arama"
        Me.Ayricheck.UseVisualStyleBackColor = True
        '
        'Degistext
        '
        Me.Degistext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Degistext.Location = New System.Drawing.Point(76, 37)
        Me.Degistext.Name = "Degistext"
        Me.Degistext.Size = New System.Drawing.Size(119, 22)
        Me.Degistext.TabIndex = 1
        Me.Degistext.TabStop = False
        '
        'Bultext
        '
        Me.Bultext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Bultext.Location = New System.Drawing.Point(76, 9)
        Me.Bultext.Name = "Bultext"
        Me.Bultext.Size = New System.Drawing.Size(118, 22)
        Me.Bultext.TabIndex = 0
        Me.Bultext.TabStop = False
        '
        'FontDialog1
        '
        Me.FontDialog1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        '
        'printprew
        '
        Me.printprew.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.printprew.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.printprew.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.printprew.ClientSize = New System.Drawing.Size(400, 300)
        Me.printprew.Document = Me.PrintDocument1
        Me.printprew.Enabled = True
        Me.printprew.Icon = CType(resources.GetObject("printprew.Icon"), System.Drawing.Icon)
        Me.printprew.Name = "PrintPreviewDialog1"
        Me.printprew.Text = "Baskı önizleme"
        Me.printprew.Visible = False
        '
        'PrintDocument1
        '
        Me.PrintDocument1.OriginAtMargins = True
        '
        'RtfText
        '
        Me.RtfText.AcceptsTab = True
        Me.RtfText.AutoWordSelection = True
        Me.RtfText.BackColor = System.Drawing.SystemColors.Window
        Me.RtfText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RtfText.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.RtfText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RtfText.Location = New System.Drawing.Point(63, 63)
        Me.RtfText.Name = "RtfText"
        Me.RtfText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RtfText.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.RtfText.ShowSelectionMargin = True
        Me.RtfText.Size = New System.Drawing.Size(711, 639)
        Me.RtfText.TabIndex = 1
        Me.RtfText.Text = ""
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.PrintDocument1
        Me.PageSetupDialog1.EnableMetric = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.RtfText)
        Me.Panel1.Location = New System.Drawing.Point(21, 54)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(800, 702)
        Me.Panel1.TabIndex = 77
        '
        'PrintDialog1
        '
        Me.PrintDialog1.AllowCurrentPage = True
        Me.PrintDialog1.AllowSelection = True
        Me.PrintDialog1.AllowSomePages = True
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'Yazi_editoru
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightBlue
        Me.ClientSize = New System.Drawing.Size(840, 777)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Yazi_editoru"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
