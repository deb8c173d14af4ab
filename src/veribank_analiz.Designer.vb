<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Veribank_analiz
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Veribank_analiz))
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DosyaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnakaydetMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YazdirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.YeniPozgirMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.CikMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menukes = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menukopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuexelyapistir = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusil = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menusatirkopyala = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menugerial = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuilerigit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menuhepsec = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cik = New System.Windows.Forms.Button()
        Me.Tarif = New System.Windows.Forms.TextBox()
        Me.Montaj_Fiyat = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.Birim_Fiyat = New System.Windows.Forms.TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.Fiyat_Yili = New System.Windows.Forms.TextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.Kar_Yuz = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.Olcu = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Poz_Adi = New System.Windows.Forms.TextBox()
        Me.Poz__No = New System.Windows.Forms.TextBox()
        Me.label11 = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Analiz_Kaydet = New System.Windows.Forms.Button()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.menuStrip1.SuspendLayout()
        Me.contextMenuStrip1.SuspendLayout()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.YardimMenu})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(1263, 24)
        Me.menuStrip1.TabIndex = 2
        '
        'DosyaMenu
        '
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnakaydetMenu, Me.YazdirMenu, Me.toolStripMenuItem1, Me.YeniPozgirMenu, Me.toolStripSeparator5, Me.CikMenu})
        Me.DosyaMenu.Name = "DosyaMenu"
        Me.DosyaMenu.Size = New System.Drawing.Size(51, 20)
        Me.DosyaMenu.Text = "Dosya"
        '
        'AnakaydetMenu
        '
        Me.AnakaydetMenu.Image = My.Resources.Resources.kaydet
        Me.AnakaydetMenu.Name = "AnakaydetMenu"
        Me.AnakaydetMenu.Size = New System.Drawing.Size(139, 22)
        Me.AnakaydetMenu.Text = "Pozu Kaydet"
        '
        'YazdirMenu
        '
        Me.YazdirMenu.Image = My.Resources.Resources.superbar
        Me.YazdirMenu.Name = "YazdirMenu"
        Me.YazdirMenu.Size = New System.Drawing.Size(139, 22)
        Me.YazdirMenu.Text = "Yazdır"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(136, 6)
        '
        'YeniPozgirMenu
        '
        Me.YeniPozgirMenu.Image = My.Resources.Resources.BOOK03
        Me.YeniPozgirMenu.Name = "YeniPozgirMenu"
        Me.YeniPozgirMenu.Size = New System.Drawing.Size(139, 22)
        Me.YeniPozgirMenu.Text = "Yeni Poz Gir"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(136, 6)
        '
        'CikMenu
        '
        Me.CikMenu.Image = My.Resources.Resources.cikis
        Me.CikMenu.Name = "CikMenu"
        Me.CikMenu.Size = New System.Drawing.Size(139, 22)
        Me.CikMenu.Text = "Çık"
        '
        'YardimMenu
        '
        Me.YardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HakkindaMenu})
        Me.YardimMenu.Name = "YardimMenu"
        Me.YardimMenu.Size = New System.Drawing.Size(56, 20)
        Me.YardimMenu.Text = "Yardım"
        '
        'HakkindaMenu
        '
        Me.HakkindaMenu.Name = "HakkindaMenu"
        Me.HakkindaMenu.Size = New System.Drawing.Size(124, 22)
        Me.HakkindaMenu.Text = "Hakkında"
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menuexelyapistir, Me.Menusil, Me.Menusatirkopyala, Me.toolStripSeparator10, Me.Menugerial, Me.Menuilerigit, Me.Menuhepsec})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.Size = New System.Drawing.Size(200, 208)
        '
        'Menukes
        '
        Me.Menukes.Image = My.Resources.Resources.kes
        Me.Menukes.Name = "Menukes"
        Me.Menukes.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Menukes.Size = New System.Drawing.Size(199, 22)
        Me.Menukes.Text = "Kes"
        '
        'Menukopyala
        '
        Me.Menukopyala.Image = My.Resources.Resources.kopyala
        Me.Menukopyala.Name = "Menukopyala"
        Me.Menukopyala.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.Menukopyala.Size = New System.Drawing.Size(199, 22)
        Me.Menukopyala.Text = "Kopyala"
        '
        'Menuyapistir
        '
        Me.Menuyapistir.Image = My.Resources.Resources.yapıştır
        Me.Menuyapistir.Name = "Menuyapistir"
        Me.Menuyapistir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.Menuyapistir.Size = New System.Drawing.Size(199, 22)
        Me.Menuyapistir.Text = "Yapıştır"
        '
        'Menuexelyapistir
        '
        Me.Menuexelyapistir.Image = My.Resources.Resources.exelsimge
        Me.Menuexelyapistir.Name = "Menuexelyapistir"
        Me.Menuexelyapistir.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.Menuexelyapistir.Size = New System.Drawing.Size(199, 22)
        Me.Menuexelyapistir.Text = "Exel'den Yapıştır"
        '
        'Menusil
        '
        Me.Menusil.Image = My.Resources.Resources.silmek
        Me.Menusil.Name = "Menusil"
        Me.Menusil.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.Menusil.Size = New System.Drawing.Size(199, 22)
        Me.Menusil.Text = "Sil"
        '
        'Menusatirkopyala
        '
        Me.Menusatirkopyala.Image = My.Resources.Resources.satırkopyala
        Me.Menusatirkopyala.Name = "Menusatirkopyala"
        Me.Menusatirkopyala.Size = New System.Drawing.Size(199, 22)
        Me.Menusatirkopyala.Text = "Satır Kopyala(Ctrl+)"
        '
        'toolStripSeparator10
        '
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(196, 6)
        '
        'Menugerial
        '
        Me.Menugerial.Image = My.Resources.Resources.geri
        Me.Menugerial.Name = "Menugerial"
        Me.Menugerial.Size = New System.Drawing.Size(199, 22)
        Me.Menugerial.Text = "Geri Al"
        '
        'Menuilerigit
        '
        Me.Menuilerigit.Image = My.Resources.Resources.ileri
        Me.Menuilerigit.Name = "Menuilerigit"
        Me.Menuilerigit.Size = New System.Drawing.Size(199, 22)
        Me.Menuilerigit.Text = "İleri Git"
        '
        'Menuhepsec
        '
        Me.Menuhepsec.Image = My.Resources.Resources.hepsinisec
        Me.Menuhepsec.Name = "Menuhepsec"
        Me.Menuhepsec.Size = New System.Drawing.Size(199, 22)
        Me.Menuhepsec.Text = "Hepsini Seç"
        '
        'Cik
        '
        Me.Cik.BackColor = System.Drawing.Color.Transparent
        Me.Cik.BackgroundImage = My.Resources.Resources.butongor
        Me.Cik.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cik.FlatAppearance.BorderSize = 2
        Me.Cik.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cik.Location = New System.Drawing.Point(15, 584)
        Me.Cik.Name = "Cik"
        Me.Cik.Size = New System.Drawing.Size(93, 55)
        Me.Cik.TabIndex = 11
        Me.Cik.TabStop = False
        Me.Cik.Text = "ÇIK"
        Me.Cik.UseVisualStyleBackColor = False
        '
        'Tarif
        '
        Me.Tarif.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tarif.Location = New System.Drawing.Point(147, 130)
        Me.Tarif.Multiline = True
        Me.Tarif.Name = "Tarif"
        Me.Tarif.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Tarif.Size = New System.Drawing.Size(481, 603)
        Me.Tarif.TabIndex = 10
        Me.Tarif.TabStop = False
        '
        'Montaj_Fiyat
        '
        Me.Montaj_Fiyat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Montaj_Fiyat.Location = New System.Drawing.Point(11, 252)
        Me.Montaj_Fiyat.Name = "Montaj_Fiyat"
        Me.Montaj_Fiyat.Size = New System.Drawing.Size(119, 22)
        Me.Montaj_Fiyat.TabIndex = 8
        Me.Montaj_Fiyat.TabStop = False
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.BackColor = System.Drawing.Color.Transparent
        Me.label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label8.Location = New System.Drawing.Point(12, 231)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(86, 16)
        Me.label8.TabIndex = 39
        Me.label8.Text = "Montaj Fiyatı:"
        '
        'Birim_Fiyat
        '
        Me.Birim_Fiyat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Birim_Fiyat.Location = New System.Drawing.Point(12, 189)
        Me.Birim_Fiyat.Name = "Birim_Fiyat"
        Me.Birim_Fiyat.Size = New System.Drawing.Size(118, 22)
        Me.Birim_Fiyat.TabIndex = 7
        Me.Birim_Fiyat.TabStop = False
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.BackColor = System.Drawing.Color.Transparent
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label7.Location = New System.Drawing.Point(12, 168)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(76, 16)
        Me.label7.TabIndex = 37
        Me.label7.Text = "Birim Fiyatı:"
        '
        'Fiyat_Yili
        '
        Me.Fiyat_Yili.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Fiyat_Yili.Location = New System.Drawing.Point(12, 314)
        Me.Fiyat_Yili.Name = "Fiyat_Yili"
        Me.Fiyat_Yili.Size = New System.Drawing.Size(86, 22)
        Me.Fiyat_Yili.TabIndex = 6
        Me.Fiyat_Yili.TabStop = False
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.BackColor = System.Drawing.Color.Transparent
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label6.Location = New System.Drawing.Point(10, 294)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(61, 16)
        Me.label6.TabIndex = 35
        Me.label6.Text = "Fiyat Yılı:"
        '
        'Kar_Yuz
        '
        Me.Kar_Yuz.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kar_Yuz.Location = New System.Drawing.Point(11, 377)
        Me.Kar_Yuz.Name = "Kar_Yuz"
        Me.Kar_Yuz.Size = New System.Drawing.Size(83, 22)
        Me.Kar_Yuz.TabIndex = 4
        Me.Kar_Yuz.TabStop = False
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label4.Location = New System.Drawing.Point(10, 355)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(82, 16)
        Me.label4.TabIndex = 31
        Me.label4.Text = "Kar Yüzdesi:"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label3.Location = New System.Drawing.Point(9, 107)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(38, 16)
        Me.label3.TabIndex = 30
        Me.label3.Text = "Ölçü:"
        '
        'Olcu
        '
        Me.Olcu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Olcu.Location = New System.Drawing.Point(12, 128)
        Me.Olcu.Name = "Olcu"
        Me.Olcu.Size = New System.Drawing.Size(82, 22)
        Me.Olcu.TabIndex = 3
        Me.Olcu.TabStop = False
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(162, 40)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(57, 16)
        Me.label2.TabIndex = 28
        Me.label2.Text = "Poz Adı:"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(12, 40)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(55, 16)
        Me.label1.TabIndex = 27
        Me.label1.Text = "Poz No:"
        '
        'Poz_Adi
        '
        Me.Poz_Adi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Poz_Adi.Location = New System.Drawing.Point(147, 67)
        Me.Poz_Adi.Multiline = True
        Me.Poz_Adi.Name = "Poz_Adi"
        Me.Poz_Adi.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Poz_Adi.Size = New System.Drawing.Size(1045, 37)
        Me.Poz_Adi.TabIndex = 2
        Me.Poz_Adi.TabStop = False
        '
        'Poz__No
        '
        Me.Poz__No.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Poz__No.Location = New System.Drawing.Point(12, 67)
        Me.Poz__No.Name = "Poz__No"
        Me.Poz__No.Size = New System.Drawing.Size(118, 22)
        Me.Poz__No.TabIndex = 1
        Me.Poz__No.TabStop = False
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.BackColor = System.Drawing.Color.Transparent
        Me.label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label11.Location = New System.Drawing.Point(659, 111)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(50, 16)
        Me.label11.TabIndex = 47
        Me.label11.Text = "Analizi:"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.BackColor = System.Drawing.Color.Transparent
        Me.label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label10.Location = New System.Drawing.Point(162, 110)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(41, 16)
        Me.label10.TabIndex = 46
        Me.label10.Text = "Tarifi:"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(945, 37)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(100, 22)
        Me.TextBox5.TabIndex = 50
        Me.TextBox5.TabStop = False
        Me.TextBox5.Visible = False
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(633, 130)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(628, 598)
        Me.AxMSFlexGrid1.TabIndex = 1
        '
        'Analiz_Kaydet
        '
        Me.Analiz_Kaydet.BackColor = System.Drawing.Color.Transparent
        Me.Analiz_Kaydet.BackgroundImage = My.Resources.Resources.butongor
        Me.Analiz_Kaydet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Analiz_Kaydet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Analiz_Kaydet.FlatAppearance.BorderSize = 2
        Me.Analiz_Kaydet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Analiz_Kaydet.Location = New System.Drawing.Point(11, 493)
        Me.Analiz_Kaydet.Name = "Analiz_Kaydet"
        Me.Analiz_Kaydet.Size = New System.Drawing.Size(97, 55)
        Me.Analiz_Kaydet.TabIndex = 52
        Me.Analiz_Kaydet.TabStop = False
        Me.Analiz_Kaydet.Text = "POZU KAYDET"
        Me.Analiz_Kaydet.UseVisualStyleBackColor = False
        '
        'AxMSFlexGrid2
        '
        Me.AxMSFlexGrid2.Location = New System.Drawing.Point(578, 32)
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.Size = New System.Drawing.Size(176, 23)
        Me.AxMSFlexGrid2.TabIndex = 80
        Me.AxMSFlexGrid2.TabStop = False
        Me.AxMSFlexGrid2.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(811, 32)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 81
        Me.TextBox2.TabStop = False
        Me.TextBox2.Visible = False
        '
        'Veribank_analiz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightBlue
        Me.ClientSize = New System.Drawing.Size(1263, 745)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.Analiz_Kaydet)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.Controls.Add(Me.label11)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.Cik)
        Me.Controls.Add(Me.Tarif)
        Me.Controls.Add(Me.Montaj_Fiyat)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.Birim_Fiyat)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.Fiyat_Yili)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.Kar_Yuz)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.Olcu)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Poz_Adi)
        Me.Controls.Add(Me.Poz__No)
        Me.Controls.Add(Me.menuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Veribank_analiz"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.contextMenuStrip1.ResumeLayout(False)
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AxMSFlexGrid1.Cols = 11
        Me.AxMSFlexGrid1.Rows = 70
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AxMSFlexGrid2.Cols = 11
        Me.AxMSFlexGrid2.Rows = 70
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents DosyaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents YazdirMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents YeniPozgirMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents CikMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents YardimMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents HakkindaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private WithEvents Menukes As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menukopyala As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuyapistir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menuexelyapistir As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Menusil As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Menuhepsec As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Cik As System.Windows.Forms.Button
    Private WithEvents Tarif As System.Windows.Forms.TextBox
    Private WithEvents Montaj_Fiyat As System.Windows.Forms.TextBox
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents Birim_Fiyat As System.Windows.Forms.TextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents Fiyat_Yili As System.Windows.Forms.TextBox
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents Kar_Yuz As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents Olcu As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents Poz_Adi As System.Windows.Forms.TextBox
    Private WithEvents Poz__No As System.Windows.Forms.TextBox
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents AxMSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents AxMSFlexGrid2 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Private WithEvents menuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Menugerial As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menuilerigit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Analiz_Kaydet As System.Windows.Forms.Button
    Public WithEvents AnakaydetMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menusatirkopyala As System.Windows.Forms.ToolStripMenuItem
End Class
