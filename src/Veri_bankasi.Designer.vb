Partial Class Veri_bankasi
    Inherits System.Windows.Forms.Form

    'NOT: Aşağıdaki yordam Windows Form Tasarımcısı için gerekmektedir.
    'Windows Form Tasarımcısı kullanılarak değiştirilebilir.  
    'Kod düzenleyicisini kullanarak değiştirmeyin.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Veri_bankasi))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DosyaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SecilipozsilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Kitabi_komple_sil = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProfilleriniziKaydetMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuzenMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopyalaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExelyapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.SilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.GerialMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IlerigitMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HepsinisecMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GorunumMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziTipleriMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YaziRengiMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkındaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtraKomutMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PozlarınHepsiniSilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalizleriGuncelleMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalizleriSilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TesAnalizleriSilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElkAnalizleriSilMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalizleriKaydetMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KayitGuncellestirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KayitGuncelVeYeniMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalizleriGosterMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.KitapAdinidegirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YeniKitapEkleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TopluKayitlaraGirişMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YeniPozlariEkleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExelDuzYapistirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExelBosyapisMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cik = New System.Windows.Forms.Button()
        Me.Veribank_gonder = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.Poza_git = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Ara_kelime = New System.Windows.Forms.Button()
        Me.Tarifte_ara = New System.Windows.Forms.Button()
        Me.Poz_ara = New System.Windows.Forms.Button()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Guncelle_poz = New System.Windows.Forms.Button()
        Me.Poz_gir = New System.Windows.Forms.Button()
        Me.Poz_analiz = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menuhepsinisec = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menugonder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menukes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuexelyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusil = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menugerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuilerigit = New System.Windows.Forms.ToolStripMenuItem()
        Me.AxMSFlexGrid3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Ayricheck = New System.Windows.Forms.CheckBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.DuzenMenu, Me.GorunumMenu, Me.YardimMenu, Me.ExtraKomutMenu})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1095, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "menuStrip1"
        '
        'DosyaMenu
        '
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.SecilipozsilMenu, Me.ToolStripSeparator4, Me.Kitabi_komple_sil, Me.ToolStripSeparator5, Me.ProfilleriniziKaydetMenu})
        Me.DosyaMenu.Name = "DosyaMenu"
        Me.DosyaMenu.Size = New System.Drawing.Size(51, 20)
        Me.DosyaMenu.Text = "Dosya"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(172, 6)
        '
        'SecilipozsilMenu
        '
        Me.SecilipozsilMenu.Enabled = False
        Me.SecilipozsilMenu.Image = My.Resources.Resources.silmek
        Me.SecilipozsilMenu.Name = "SecilipozsilMenu"
        Me.SecilipozsilMenu.Size = New System.Drawing.Size(175, 22)
        Me.SecilipozsilMenu.Text = "Seçili Pozları Sil"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(172, 6)
        '
        'Kitabi_komple_sil
        '
        Me.Kitabi_komple_sil.Enabled = False
        Me.Kitabi_komple_sil.Image = My.Resources.Resources.kitapsil
        Me.Kitabi_komple_sil.Name = "Kitabi_komple_sil"
        Me.Kitabi_komple_sil.Size = New System.Drawing.Size(175, 22)
        Me.Kitabi_komple_sil.Text = "Kitabı Sil"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(172, 6)
        '
        'ProfilleriniziKaydetMenu
        '
        Me.ProfilleriniziKaydetMenu.Enabled = False
        Me.ProfilleriniziKaydetMenu.Image = My.Resources.Resources.kaydet
        Me.ProfilleriniziKaydetMenu.Name = "ProfilleriniziKaydetMenu"
        Me.ProfilleriniziKaydetMenu.Size = New System.Drawing.Size(175, 22)
        Me.ProfilleriniziKaydetMenu.Text = "Profillerinizi Kaydet"
        '
        'DuzenMenu
        '
        Me.DuzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KesMenu, Me.KopyalaMenu, Me.YapistirMenu, Me.ExelyapistirMenu, Me.SilMenu, Me.toolStripSeparator13, Me.GerialMenu, Me.IlerigitMenu, Me.HepsinisecMenu})
        Me.DuzenMenu.Enabled = False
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
        'ExelyapistirMenu
        '
        Me.ExelyapistirMenu.Image = My.Resources.Resources.exelsimge
        Me.ExelyapistirMenu.Name = "ExelyapistirMenu"
        Me.ExelyapistirMenu.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ExelyapistirMenu.Size = New System.Drawing.Size(205, 22)
        Me.ExelyapistirMenu.Text = "Excel'den Yapıştır"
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
        'GerialMenu
        '
        Me.GerialMenu.Image = My.Resources.Resources.geri
        Me.GerialMenu.Name = "GerialMenu"
        Me.GerialMenu.Size = New System.Drawing.Size(205, 22)
        Me.GerialMenu.Text = "Geri Al"
        '
        'IlerigitMenu
        '
        Me.IlerigitMenu.Image = My.Resources.Resources.ileri
        Me.IlerigitMenu.Name = "IlerigitMenu"
        Me.IlerigitMenu.Size = New System.Drawing.Size(205, 22)
        Me.IlerigitMenu.Text = "İleri Git"
        '
        'HepsinisecMenu
        '
        Me.HepsinisecMenu.Image = My.Resources.Resources.hepsinisec
        Me.HepsinisecMenu.Name = "HepsinisecMenu"
        Me.HepsinisecMenu.Size = New System.Drawing.Size(205, 22)
        Me.HepsinisecMenu.Text = "Hepsini Seç"
        '
        'GorunumMenu
        '
        Me.GorunumMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.YaziTipleriMenu, Me.YaziRengiMenu})
        Me.GorunumMenu.Enabled = False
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
        Me.YaziRengiMenu.Text = "Yazi Rengi"
        '
        'YardimMenu
        '
        Me.YardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerMenu, Me.HakkındaMenu})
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
        'HakkındaMenu
        '
        Me.HakkındaMenu.Name = "HakkındaMenu"
        Me.HakkındaMenu.Size = New System.Drawing.Size(147, 22)
        Me.HakkındaMenu.Text = "Hakkında"
        '
        'ExtraKomutMenu
        '
        Me.ExtraKomutMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator3, Me.PozlarınHepsiniSilMenu, Me.AnalizleriGuncelleMenu, Me.AnalizleriSilMenu, Me.TesAnalizleriSilMenu, Me.ElkAnalizleriSilMenu, Me.AnalizleriKaydetMenu, Me.KayitGuncellestirMenu, Me.KayitGuncelVeYeniMenu, Me.AnalizleriGosterMenu, Me.KitapAdinidegirMenu, Me.YeniKitapEkleMenuItem, Me.TopluKayitlaraGirişMenu, Me.YeniPozlariEkleMenuItem, Me.ToolStripSeparator6, Me.ExelDuzYapistirMenu, Me.ToolStripSeparator7, Me.ExelBosyapisMenu})
        Me.ExtraKomutMenu.Name = "ExtraKomutMenu"
        Me.ExtraKomutMenu.Size = New System.Drawing.Size(81, 20)
        Me.ExtraKomutMenu.Text = "ExtraKomut"
        Me.ExtraKomutMenu.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'PozlarınHepsiniSilMenu
        '
        Me.PozlarınHepsiniSilMenu.Name = "PozlarınHepsiniSilMenu"
        Me.PozlarınHepsiniSilMenu.Size = New System.Drawing.Size(180, 22)
        Me.PozlarınHepsiniSilMenu.Text = "Pozların Hepsini Sil"
        '
        'AnalizleriGuncelleMenu
        '
        Me.AnalizleriGuncelleMenu.Name = "AnalizleriGuncelleMenu"
        Me.AnalizleriGuncelleMenu.Size = New System.Drawing.Size(180, 22)
        Me.AnalizleriGuncelleMenu.Text = "Analizleri Güncelle"
        '
        'AnalizleriSilMenu
        '
        Me.AnalizleriSilMenu.Name = "AnalizleriSilMenu"
        Me.AnalizleriSilMenu.Size = New System.Drawing.Size(180, 22)
        Me.AnalizleriSilMenu.Text = "Analizleri Sil"
        '
        'TesAnalizleriSilMenu
        '
        Me.TesAnalizleriSilMenu.Name = "TesAnalizleriSilMenu"
        Me.TesAnalizleriSilMenu.Size = New System.Drawing.Size(180, 22)
        Me.TesAnalizleriSilMenu.Text = "Tesisat Analiz Sil"
        '
        'ElkAnalizleriSilMenu
        '
        Me.ElkAnalizleriSilMenu.Name = "ElkAnalizleriSilMenu"
        Me.ElkAnalizleriSilMenu.Size = New System.Drawing.Size(180, 22)
        Me.ElkAnalizleriSilMenu.Text = "Elektrik Analiz Sil"
        '
        'AnalizleriKaydetMenu
        '
        Me.AnalizleriKaydetMenu.Name = "AnalizleriKaydetMenu"
        Me.AnalizleriKaydetMenu.Size = New System.Drawing.Size(180, 22)
        Me.AnalizleriKaydetMenu.Text = "Analizleri Kaydet"
        '
        'KayitGuncellestirMenu
        '
        Me.KayitGuncellestirMenu.Name = "KayitGuncellestirMenu"
        Me.KayitGuncellestirMenu.Size = New System.Drawing.Size(180, 22)
        Me.KayitGuncellestirMenu.Text = "Kayit Güncelleştir"
        '
        'KayitGuncelVeYeniMenu
        '
        Me.KayitGuncelVeYeniMenu.Name = "KayitGuncelVeYeniMenu"
        Me.KayitGuncelVeYeniMenu.Size = New System.Drawing.Size(180, 22)
        Me.KayitGuncelVeYeniMenu.Text = "Kayit Güncel ve Yeni"
        '
        'AnalizleriGosterMenu
        '
        Me.AnalizleriGosterMenu.Name = "AnalizleriGosterMenu"
        Me.AnalizleriGosterMenu.Size = New System.Drawing.Size(180, 22)
        Me.AnalizleriGosterMenu.Text = "Analizleri Göster"
        '
        'KitapAdinidegirMenu
        '
        Me.KitapAdinidegirMenu.Name = "KitapAdinidegirMenu"
        Me.KitapAdinidegirMenu.Size = New System.Drawing.Size(180, 22)
        Me.KitapAdinidegirMenu.Text = "Kitap adını değiştir"
        '
        'YeniKitapEkleMenuItem
        '
        Me.YeniKitapEkleMenuItem.Name = "YeniKitapEkleMenuItem"
        Me.YeniKitapEkleMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YeniKitapEkleMenuItem.Text = "Yeni Kitap Ekle"
        '
        'TopluKayitlaraGirişMenu
        '
        Me.TopluKayitlaraGirişMenu.Name = "TopluKayitlaraGirişMenu"
        Me.TopluKayitlaraGirişMenu.Size = New System.Drawing.Size(180, 22)
        Me.TopluKayitlaraGirişMenu.Text = "Toplu Kayitlara Giriş"
        '
        'YeniPozlariEkleMenuItem
        '
        Me.YeniPozlariEkleMenuItem.Name = "YeniPozlariEkleMenuItem"
        Me.YeniPozlariEkleMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.YeniPozlariEkleMenuItem.Text = "Yeni Pozları Ekle"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(177, 6)
        '
        'ExelDuzYapistirMenu
        '
        Me.ExelDuzYapistirMenu.Name = "ExelDuzYapistirMenu"
        Me.ExelDuzYapistirMenu.Size = New System.Drawing.Size(180, 22)
        Me.ExelDuzYapistirMenu.Text = "Exel Düz yapıştır"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripSeparator7.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(177, 6)
        '
        'ExelBosyapisMenu
        '
        Me.ExelBosyapisMenu.Name = "ExelBosyapisMenu"
        Me.ExelBosyapisMenu.Size = New System.Drawing.Size(180, 22)
        Me.ExelBosyapisMenu.Text = "Exel Boşluk yapıştır"
        '
        'Cik
        '
        Me.Cik.BackColor = System.Drawing.Color.Transparent
        Me.Cik.BackgroundImage = My.Resources.Resources.butongor2
        Me.Cik.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cik.FlatAppearance.BorderSize = 2
        Me.Cik.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cik.Location = New System.Drawing.Point(1005, 126)
        Me.Cik.Name = "Cik"
        Me.Cik.Size = New System.Drawing.Size(84, 72)
        Me.Cik.TabIndex = 20
        Me.Cik.TabStop = False
        Me.Cik.Text = "ÇIK"
        Me.Cik.UseVisualStyleBackColor = False
        '
        'Veribank_gonder
        '
        Me.Veribank_gonder.BackColor = System.Drawing.Color.Transparent
        Me.Veribank_gonder.BackgroundImage = My.Resources.Resources.butongor2
        Me.Veribank_gonder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veribank_gonder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veribank_gonder.Enabled = False
        Me.Veribank_gonder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Veribank_gonder.Location = New System.Drawing.Point(1005, 33)
        Me.Veribank_gonder.Name = "Veribank_gonder"
        Me.Veribank_gonder.Size = New System.Drawing.Size(83, 79)
        Me.Veribank_gonder.TabIndex = 13
        Me.Veribank_gonder.TabStop = False
        Me.Veribank_gonder.UseVisualStyleBackColor = False
        '
        'panel2
        '
        Me.panel2.AutoSize = True
        Me.panel2.BackColor = System.Drawing.Color.Transparent
        Me.panel2.BackgroundImage = My.Resources.Resources.butongor
        Me.panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel2.Controls.Add(Me.Poza_git)
        Me.panel2.Controls.Add(Me.TextBox1)
        Me.panel2.Controls.Add(Me.Ara_kelime)
        Me.panel2.Controls.Add(Me.Tarifte_ara)
        Me.panel2.Controls.Add(Me.Poz_ara)
        Me.panel2.Location = New System.Drawing.Point(655, 101)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(341, 100)
        Me.panel2.TabIndex = 18
        '
        'Poza_git
        '
        Me.Poza_git.BackColor = System.Drawing.Color.White
        Me.Poza_git.Enabled = False
        Me.Poza_git.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Poza_git.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Poza_git.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Poza_git.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Poza_git.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Poza_git.Location = New System.Drawing.Point(269, 43)
        Me.Poza_git.Name = "Poza_git"
        Me.Poza_git.Size = New System.Drawing.Size(62, 45)
        Me.Poza_git.TabIndex = 18
        Me.Poza_git.TabStop = False
        Me.Poza_git.Text = "Poza Git"
        Me.Poza_git.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(13, 11)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(318, 22)
        Me.TextBox1.TabIndex = 17
        Me.TextBox1.TabStop = False
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Ara_kelime
        '
        Me.Ara_kelime.BackColor = System.Drawing.Color.White
        Me.Ara_kelime.Enabled = False
        Me.Ara_kelime.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Ara_kelime.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Ara_kelime.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Ara_kelime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Ara_kelime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Ara_kelime.Location = New System.Drawing.Point(97, 42)
        Me.Ara_kelime.Name = "Ara_kelime"
        Me.Ara_kelime.Size = New System.Drawing.Size(78, 45)
        Me.Ara_kelime.TabIndex = 16
        Me.Ara_kelime.TabStop = False
        Me.Ara_kelime.Text = "İşin Adında Kelime Ara"
        Me.Ara_kelime.UseVisualStyleBackColor = False
        '
        'Tarifte_ara
        '
        Me.Tarifte_ara.BackColor = System.Drawing.Color.White
        Me.Tarifte_ara.Enabled = False
        Me.Tarifte_ara.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tarifte_ara.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tarifte_ara.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Tarifte_ara.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tarifte_ara.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tarifte_ara.Location = New System.Drawing.Point(183, 43)
        Me.Tarifte_ara.Name = "Tarifte_ara"
        Me.Tarifte_ara.Size = New System.Drawing.Size(78, 45)
        Me.Tarifte_ara.TabIndex = 15
        Me.Tarifte_ara.TabStop = False
        Me.Tarifte_ara.Text = "Tarifte Kelime Ara"
        Me.Tarifte_ara.UseVisualStyleBackColor = False
        '
        'Poz_ara
        '
        Me.Poz_ara.BackColor = System.Drawing.Color.White
        Me.Poz_ara.Enabled = False
        Me.Poz_ara.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Poz_ara.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Poz_ara.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Poz_ara.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Poz_ara.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Poz_ara.Location = New System.Drawing.Point(13, 42)
        Me.Poz_ara.Name = "Poz_ara"
        Me.Poz_ara.Size = New System.Drawing.Size(75, 45)
        Me.Poz_ara.TabIndex = 13
        Me.Poz_ara.TabStop = False
        Me.Poz_ara.Text = "Poz Ara"
        Me.Poz_ara.UseVisualStyleBackColor = False
        '
        'panel1
        '
        Me.panel1.AutoSize = True
        Me.panel1.BackColor = System.Drawing.Color.Transparent
        Me.panel1.BackgroundImage = My.Resources.Resources.butongor
        Me.panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panel1.Controls.Add(Me.Guncelle_poz)
        Me.panel1.Controls.Add(Me.Poz_gir)
        Me.panel1.Controls.Add(Me.Poz_analiz)
        Me.panel1.Location = New System.Drawing.Point(655, 29)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(341, 70)
        Me.panel1.TabIndex = 17
        '
        'Guncelle_poz
        '
        Me.Guncelle_poz.BackColor = System.Drawing.Color.White
        Me.Guncelle_poz.Enabled = False
        Me.Guncelle_poz.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Guncelle_poz.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Guncelle_poz.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Guncelle_poz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Guncelle_poz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Guncelle_poz.Location = New System.Drawing.Point(126, 14)
        Me.Guncelle_poz.Name = "Guncelle_poz"
        Me.Guncelle_poz.Size = New System.Drawing.Size(90, 45)
        Me.Guncelle_poz.TabIndex = 16
        Me.Guncelle_poz.TabStop = False
        Me.Guncelle_poz.Text = "Seçili Pozu Güncelle"
        Me.Guncelle_poz.UseVisualStyleBackColor = False
        '
        'Poz_gir
        '
        Me.Poz_gir.BackColor = System.Drawing.Color.White
        Me.Poz_gir.Enabled = False
        Me.Poz_gir.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Poz_gir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Poz_gir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Poz_gir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Poz_gir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Poz_gir.Location = New System.Drawing.Point(233, 14)
        Me.Poz_gir.Name = "Poz_gir"
        Me.Poz_gir.Size = New System.Drawing.Size(90, 45)
        Me.Poz_gir.TabIndex = 15
        Me.Poz_gir.TabStop = False
        Me.Poz_gir.Text = "Yeni Poz Gir"
        Me.Poz_gir.UseVisualStyleBackColor = False
        '
        'Poz_analiz
        '
        Me.Poz_analiz.BackColor = System.Drawing.Color.White
        Me.Poz_analiz.Enabled = False
        Me.Poz_analiz.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Poz_analiz.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Poz_analiz.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Poz_analiz.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Poz_analiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Poz_analiz.Location = New System.Drawing.Point(19, 14)
        Me.Poz_analiz.Name = "Poz_analiz"
        Me.Poz_analiz.Size = New System.Drawing.Size(90, 45)
        Me.Poz_analiz.TabIndex = 13
        Me.Poz_analiz.TabStop = False
        Me.Poz_analiz.Text = "Seçili Pozun Analizini Göster"
        Me.Poz_analiz.UseVisualStyleBackColor = False
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.White
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ComboBox2.IntegralHeight = False
        Me.ComboBox2.Location = New System.Drawing.Point(12, 119)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(622, 24)
        Me.ComboBox2.TabIndex = 2
        Me.ComboBox2.TabStop = False
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(65, 100)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(176, 16)
        Me.label2.TabIndex = 15
        Me.label2.Text = "BİRİM FİYAT KİTAPLARI"
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.White
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(12, 63)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(305, 24)
        Me.ComboBox1.TabIndex = 1
        Me.ComboBox1.TabStop = False
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(65, 42)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(114, 16)
        Me.label1.TabIndex = 13
        Me.label1.Text = "BRANŞ SEÇİMİ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(65, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "KİTAP BÖLÜMLERİ"
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.Color.White
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(12, 175)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(622, 24)
        Me.ComboBox3.TabIndex = 26
        Me.ComboBox3.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.butongor2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.Location = New System.Drawing.Point(462, 29)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(179, 70)
        Me.Button1.TabIndex = 27
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox2.Location = New System.Drawing.Point(30, 469)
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
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "verifonttipi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "veriyazirengi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.Font = My.MySettings.Default.verifonttipi
        Me.TextBox5.ForeColor = My.MySettings.Default.veriyazirengi
        Me.TextBox5.Location = New System.Drawing.Point(30, 424)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(96, 27)
        Me.TextBox5.TabIndex = 77
        Me.TextBox5.TabStop = False
        Me.TextBox5.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(17, 26)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(628, 22)
        Me.TextBox3.TabIndex = 79
        Me.TextBox3.WordWrap = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.TextBox3)
        Me.Panel3.Location = New System.Drawing.Point(0, 149)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(656, 86)
        Me.Panel3.TabIndex = 80
        Me.Panel3.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.PeachPuff
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightSteelBlue
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button3.Location = New System.Drawing.Point(394, 55)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(77, 24)
        Me.Button3.TabIndex = 82
        Me.Button3.TabStop = False
        Me.Button3.Text = "İPTAL"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.White
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.PeachPuff
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightSteelBlue
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button2.Location = New System.Drawing.Point(218, 54)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(130, 24)
        Me.Button2.TabIndex = 81
        Me.Button2.TabStop = False
        Me.Button2.Text = "TAMAM"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(69, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 13)
        Me.Label4.TabIndex = 80
        '
        'toolStripSeparator10
        '
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(166, 6)
        '
        'Menuhepsinisec
        '
        Me.Menuhepsinisec.Image = My.Resources.Resources.hepsinisec
        Me.Menuhepsinisec.Name = "Menuhepsinisec"
        Me.Menuhepsinisec.Size = New System.Drawing.Size(169, 26)
        Me.Menuhepsinisec.Text = "Hepsini Seç"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menugonder, Me.ToolStripSeparator1, Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menuexelyapistir, Me.Menusil, Me.toolStripSeparator10, Me.Menugerial, Me.Menuilerigit, Me.Menuhepsinisec})
        Me.ContextMenuStrip1.Name = "contextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(170, 250)
        '
        'Menugonder
        '
        Me.Menugonder.BackColor = System.Drawing.SystemColors.InactiveBorder
        Me.Menugonder.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Menugonder.Image = My.Resources.Resources.ARW02RT
        Me.Menugonder.Name = "Menugonder"
        Me.Menugonder.Size = New System.Drawing.Size(169, 26)
        Me.Menugonder.Text = "Pozu Seç"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        'Menukes
        '
        Me.Menukes.Image = My.Resources.Resources.kes
        Me.Menukes.Name = "Menukes"
        Me.Menukes.Size = New System.Drawing.Size(169, 26)
        Me.Menukes.Text = "Kes"
        '
        'Menukopyala
        '
        Me.Menukopyala.Image = My.Resources.Resources.kopyala
        Me.Menukopyala.Name = "Menukopyala"
        Me.Menukopyala.Size = New System.Drawing.Size(169, 26)
        Me.Menukopyala.Text = "Kopyala"
        '
        'Menuyapistir
        '
        Me.Menuyapistir.Image = My.Resources.Resources.yapıştır
        Me.Menuyapistir.Name = "Menuyapistir"
        Me.Menuyapistir.Size = New System.Drawing.Size(169, 26)
        Me.Menuyapistir.Text = "Yapıştır"
        '
        'Menuexelyapistir
        '
        Me.Menuexelyapistir.Image = My.Resources.Resources.exelsimge
        Me.Menuexelyapistir.Name = "Menuexelyapistir"
        Me.Menuexelyapistir.Size = New System.Drawing.Size(169, 26)
        Me.Menuexelyapistir.Text = "Excel'den Yapıştır"
        '
        'Menusil
        '
        Me.Menusil.Image = My.Resources.Resources.silmek
        Me.Menusil.Name = "Menusil"
        Me.Menusil.Size = New System.Drawing.Size(169, 26)
        Me.Menusil.Text = "Sil"
        '
        'Menugerial
        '
        Me.Menugerial.Image = My.Resources.Resources.geri
        Me.Menugerial.Name = "Menugerial"
        Me.Menugerial.Size = New System.Drawing.Size(169, 26)
        Me.Menugerial.Text = "Geri Al"
        '
        'Menuilerigit
        '
        Me.Menuilerigit.Image = My.Resources.Resources.ileri
        Me.Menuilerigit.Name = "Menuilerigit"
        Me.Menuilerigit.Size = New System.Drawing.Size(169, 26)
        Me.Menuilerigit.Text = "İleri Git"
        '
        'AxMSFlexGrid3
        '
        Me.AxMSFlexGrid3.Location = New System.Drawing.Point(169, 433)
        Me.AxMSFlexGrid3.Name = "AxMSFlexGrid3"
        Me.AxMSFlexGrid3.OcxState = CType(resources.GetObject("AxMSFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid3.Size = New System.Drawing.Size(340, 63)
        Me.AxMSFlexGrid3.TabIndex = 81
        Me.AxMSFlexGrid3.TabStop = False
        Me.AxMSFlexGrid3.Visible = False
        '
        'AxMSFlexGrid2
        '
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(51, 332)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(485, 58)
        Me.AxMSFlexGrid2.TabIndex = 28
        Me.AxMSFlexGrid2.TabStop = False
        Me.AxMSFlexGrid2.Visible = False
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.AllowDrop = True
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(0, 205)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(841, 65)
        Me.AxMSFlexGrid1.TabIndex = 1
        Me.AxMSFlexGrid1.Visible = False
        '
        'Ayricheck
        '
        Me.Ayricheck.AutoSize = True
        Me.Ayricheck.Location = New System.Drawing.Point(668, 207)
        Me.Ayricheck.Name = "Ayricheck"
        Me.Ayricheck.Size = New System.Drawing.Size(90, 17)
        Me.Ayricheck.TabIndex = 83
        Me.Ayricheck.TabStop = False
        Me.Ayricheck.Text = "Kelime Arama"
        Me.Ayricheck.UseVisualStyleBackColor = True
        Me.Ayricheck.Visible = False
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.Color.White
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Enabled = False
        Me.ComboBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(333, 64)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(110, 24)
        Me.ComboBox4.TabIndex = 84
        Me.ComboBox4.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(354, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 85
        Me.Label5.Text = "YIL SEÇ"
        '
        'Veri_bankasi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.LightBlue
        Me.ClientSize = New System.Drawing.Size(1095, 707)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.AxMSFlexGrid3)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Veribank_gonder)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.Controls.Add(Me.Cik)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Ayricheck)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Veri_bankasi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "VERİ BANKASI"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AxMSFlexGrid3.Cols = 11
        Me.AxMSFlexGrid3.Rows = 70
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AxMSFlexGrid2.Cols = 11
        Me.AxMSFlexGrid2.Rows = 30000
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
