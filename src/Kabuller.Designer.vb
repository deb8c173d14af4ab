<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kabuller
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kabuller))
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DosyaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerileriaktarMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalismaKitaplariMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnaSayfaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.YardimMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkindaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.label1 = New System.Windows.Forms.Label()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Yazi_editor = New System.Windows.Forms.Button()
        Me.Eksikvekusurliste = New System.Windows.Forms.Button()
        Me.Basitkabultutanak = New System.Windows.Forms.Button()
        Me.Kusurlukesinkabul = New System.Windows.Forms.Button()
        Me.Kusurlugecicikabul = New System.Windows.Forms.Button()
        Me.Kesinkabulteklifbelge = New System.Windows.Forms.Button()
        Me.Kesinkabul = New System.Windows.Forms.Button()
        Me.Gecicikabul = New System.Windows.Forms.Button()
        Me.Gecicikabulteklifbelge = New System.Windows.Forms.Button()
        Me.Calismakitaplari = New System.Windows.Forms.Button()
        Me.Anasayfa = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo = New System.Windows.Forms.ComboBox()
        Me.Veriaktartamam = New System.Windows.Forms.Button()
        Me.Veriaktariptal = New System.Windows.Forms.Button()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.menuStrip1.SuspendLayout
        Me.panel1.SuspendLayout
        Me.Panel3.SuspendLayout
        Me.SuspendLayout
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(0, 30)
        Me.textBox1.Multiline = true
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(720, 43)
        Me.textBox1.TabIndex = 21
        Me.textBox1.TabStop = false
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.YardimMenu})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(1040, 24)
        Me.menuStrip1.TabIndex = 19
        Me.menuStrip1.Text = "menuStrip1"
        '
        'DosyaMenu
        '
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerileriaktarMenu, Me.toolStripMenuItem1, Me.CalismaKitaplariMenu, Me.AnaSayfaMenu})
        Me.DosyaMenu.Name = "DosyaMenu"
        Me.DosyaMenu.Size = New System.Drawing.Size(51, 20)
        Me.DosyaMenu.Text = "Dosya"
        '
        'VerileriaktarMenu
        '
        Me.VerileriaktarMenu.Image = My.Resources.Resources.OOFL
        Me.VerileriaktarMenu.Name = "VerileriaktarMenu"
        Me.VerileriaktarMenu.Size = New System.Drawing.Size(162, 22)
        Me.VerileriaktarMenu.Text = "Verileri Aktar"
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
        'YardimMenu
        '
        Me.YardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerMenu, Me.HakkindaMenu, Me.ToolStripSeparator1})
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(144, 6)
        '
        'label1
        '
        Me.label1.AutoSize = true
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.label1.Location = New System.Drawing.Point(856, 83)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(122, 16)
        Me.label1.TabIndex = 24
        Me.label1.Text = "KABUL İŞLEMLERİ"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.LightBlue
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel1.Controls.Add(Me.Yazi_editor)
        Me.panel1.Controls.Add(Me.Eksikvekusurliste)
        Me.panel1.Controls.Add(Me.Basitkabultutanak)
        Me.panel1.Controls.Add(Me.Kusurlukesinkabul)
        Me.panel1.Controls.Add(Me.Kusurlugecicikabul)
        Me.panel1.Controls.Add(Me.Kesinkabulteklifbelge)
        Me.panel1.Controls.Add(Me.Kesinkabul)
        Me.panel1.Controls.Add(Me.Gecicikabul)
        Me.panel1.Controls.Add(Me.Gecicikabulteklifbelge)
        Me.panel1.Location = New System.Drawing.Point(824, 102)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(212, 351)
        Me.panel1.TabIndex = 23
        '
        'Yazi_editor
        '
        Me.Yazi_editor.BackColor = System.Drawing.Color.White
        Me.Yazi_editor.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Yazi_editor.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Yazi_editor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Yazi_editor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Yazi_editor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Yazi_editor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Yazi_editor.Location = New System.Drawing.Point(40, 304)
        Me.Yazi_editor.Name = "Yazi_editor"
        Me.Yazi_editor.Size = New System.Drawing.Size(142, 34)
        Me.Yazi_editor.TabIndex = 81
        Me.Yazi_editor.TabStop = false
        Me.Yazi_editor.Text = "Yazı Editörü"
        Me.Yazi_editor.UseVisualStyleBackColor = false
        '
        'Eksikvekusurliste
        '
        Me.Eksikvekusurliste.BackColor = System.Drawing.Color.White
        Me.Eksikvekusurliste.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Eksikvekusurliste.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Eksikvekusurliste.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Eksikvekusurliste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Eksikvekusurliste.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Eksikvekusurliste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Eksikvekusurliste.Location = New System.Drawing.Point(109, 230)
        Me.Eksikvekusurliste.Name = "Eksikvekusurliste"
        Me.Eksikvekusurliste.Size = New System.Drawing.Size(90, 60)
        Me.Eksikvekusurliste.TabIndex = 20
        Me.Eksikvekusurliste.TabStop = false
        Me.Eksikvekusurliste.Text = "Eksik ve Kusur Listesi"
        Me.Eksikvekusurliste.UseVisualStyleBackColor = false
        '
        'Basitkabultutanak
        '
        Me.Basitkabultutanak.BackColor = System.Drawing.Color.White
        Me.Basitkabultutanak.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Basitkabultutanak.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Basitkabultutanak.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Basitkabultutanak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Basitkabultutanak.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Basitkabultutanak.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Basitkabultutanak.Location = New System.Drawing.Point(9, 230)
        Me.Basitkabultutanak.Name = "Basitkabultutanak"
        Me.Basitkabultutanak.Size = New System.Drawing.Size(90, 60)
        Me.Basitkabultutanak.TabIndex = 19
        Me.Basitkabultutanak.TabStop = false
        Me.Basitkabultutanak.Text = "Basit Kabul Tutanağı"
        Me.Basitkabultutanak.UseVisualStyleBackColor = false
        '
        'Kusurlukesinkabul
        '
        Me.Kusurlukesinkabul.BackColor = System.Drawing.Color.White
        Me.Kusurlukesinkabul.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Kusurlukesinkabul.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Kusurlukesinkabul.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Kusurlukesinkabul.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Kusurlukesinkabul.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Kusurlukesinkabul.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Kusurlukesinkabul.Location = New System.Drawing.Point(109, 160)
        Me.Kusurlukesinkabul.Name = "Kusurlukesinkabul"
        Me.Kusurlukesinkabul.Size = New System.Drawing.Size(90, 60)
        Me.Kusurlukesinkabul.TabIndex = 18
        Me.Kusurlukesinkabul.TabStop = false
        Me.Kusurlukesinkabul.Text = "Kusurlu Kesin Kabul"
        Me.Kusurlukesinkabul.UseVisualStyleBackColor = false
        '
        'Kusurlugecicikabul
        '
        Me.Kusurlugecicikabul.BackColor = System.Drawing.Color.White
        Me.Kusurlugecicikabul.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Kusurlugecicikabul.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Kusurlugecicikabul.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Kusurlugecicikabul.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Kusurlugecicikabul.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Kusurlugecicikabul.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Kusurlugecicikabul.Location = New System.Drawing.Point(9, 160)
        Me.Kusurlugecicikabul.Name = "Kusurlugecicikabul"
        Me.Kusurlugecicikabul.Size = New System.Drawing.Size(90, 60)
        Me.Kusurlugecicikabul.TabIndex = 17
        Me.Kusurlugecicikabul.TabStop = false
        Me.Kusurlugecicikabul.Text = "Kusurlu Geçici Kabul"
        Me.Kusurlugecicikabul.UseVisualStyleBackColor = false
        '
        'Kesinkabulteklifbelge
        '
        Me.Kesinkabulteklifbelge.BackColor = System.Drawing.Color.White
        Me.Kesinkabulteklifbelge.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Kesinkabulteklifbelge.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Kesinkabulteklifbelge.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Kesinkabulteklifbelge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Kesinkabulteklifbelge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Kesinkabulteklifbelge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Kesinkabulteklifbelge.Location = New System.Drawing.Point(109, 19)
        Me.Kesinkabulteklifbelge.Name = "Kesinkabulteklifbelge"
        Me.Kesinkabulteklifbelge.Size = New System.Drawing.Size(90, 60)
        Me.Kesinkabulteklifbelge.TabIndex = 16
        Me.Kesinkabulteklifbelge.TabStop = false
        Me.Kesinkabulteklifbelge.Text = "Kesin Kabul Teklif Belgesi"
        Me.Kesinkabulteklifbelge.UseVisualStyleBackColor = false
        '
        'Kesinkabul
        '
        Me.Kesinkabul.BackColor = System.Drawing.Color.White
        Me.Kesinkabul.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Kesinkabul.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Kesinkabul.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Kesinkabul.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Kesinkabul.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Kesinkabul.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Kesinkabul.Location = New System.Drawing.Point(109, 90)
        Me.Kesinkabul.Name = "Kesinkabul"
        Me.Kesinkabul.Size = New System.Drawing.Size(90, 60)
        Me.Kesinkabul.TabIndex = 15
        Me.Kesinkabul.TabStop = false
        Me.Kesinkabul.Text = "Kesin Kabul"
        Me.Kesinkabul.UseVisualStyleBackColor = false
        '
        'Gecicikabul
        '
        Me.Gecicikabul.BackColor = System.Drawing.Color.White
        Me.Gecicikabul.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Gecicikabul.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Gecicikabul.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Gecicikabul.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gecicikabul.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Gecicikabul.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Gecicikabul.Location = New System.Drawing.Point(9, 90)
        Me.Gecicikabul.Name = "Gecicikabul"
        Me.Gecicikabul.Size = New System.Drawing.Size(90, 60)
        Me.Gecicikabul.TabIndex = 14
        Me.Gecicikabul.TabStop = false
        Me.Gecicikabul.Text = "Geçici Kabul"
        Me.Gecicikabul.UseVisualStyleBackColor = false
        '
        'Gecicikabulteklifbelge
        '
        Me.Gecicikabulteklifbelge.BackColor = System.Drawing.Color.White
        Me.Gecicikabulteklifbelge.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Gecicikabulteklifbelge.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Gecicikabulteklifbelge.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Gecicikabulteklifbelge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Gecicikabulteklifbelge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Gecicikabulteklifbelge.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Gecicikabulteklifbelge.Location = New System.Drawing.Point(9, 19)
        Me.Gecicikabulteklifbelge.Name = "Gecicikabulteklifbelge"
        Me.Gecicikabulteklifbelge.Size = New System.Drawing.Size(90, 60)
        Me.Gecicikabulteklifbelge.TabIndex = 13
        Me.Gecicikabulteklifbelge.TabStop = false
        Me.Gecicikabulteklifbelge.Text = "Geçici Kabul Teklif Belgesi"
        Me.Gecicikabulteklifbelge.UseVisualStyleBackColor = false
        '
        'Calismakitaplari
        '
        Me.Calismakitaplari.BackColor = System.Drawing.Color.Transparent
        Me.Calismakitaplari.BackgroundImage = My.Resources.Resources.butongor
        Me.Calismakitaplari.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Calismakitaplari.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Calismakitaplari.FlatAppearance.BorderSize = 2
        Me.Calismakitaplari.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Calismakitaplari.Location = New System.Drawing.Point(879, 477)
        Me.Calismakitaplari.Name = "Calismakitaplari"
        Me.Calismakitaplari.Size = New System.Drawing.Size(106, 55)
        Me.Calismakitaplari.TabIndex = 26
        Me.Calismakitaplari.TabStop = false
        Me.Calismakitaplari.Text = "ÇALIŞMA KİTAPLARI"
        Me.Calismakitaplari.UseVisualStyleBackColor = false
        '
        'Anasayfa
        '
        Me.Anasayfa.BackColor = System.Drawing.Color.White
        Me.Anasayfa.BackgroundImage = My.Resources.Resources.butongor
        Me.Anasayfa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Anasayfa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Anasayfa.FlatAppearance.BorderSize = 2
        Me.Anasayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Anasayfa.Location = New System.Drawing.Point(879, 547)
        Me.Anasayfa.Name = "Anasayfa"
        Me.Anasayfa.Size = New System.Drawing.Size(106, 55)
        Me.Anasayfa.TabIndex = 25
        Me.Anasayfa.TabStop = false
        Me.Anasayfa.Text = "ANA SAYFA"
        Me.Anasayfa.UseVisualStyleBackColor = false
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
        Me.Panel3.Controls.Add(Me.CheckBox8)
        Me.Panel3.Controls.Add(Me.CheckBox7)
        Me.Panel3.Controls.Add(Me.CheckBox6)
        Me.Panel3.Controls.Add(Me.CheckBox5)
        Me.Panel3.Controls.Add(Me.CheckBox4)
        Me.Panel3.Controls.Add(Me.CheckBox3)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.CheckBox1)
        Me.Panel3.Location = New System.Drawing.Point(584, 102)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(212, 320)
        Me.Panel3.TabIndex = 63
        Me.Panel3.Visible = false
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 264)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(174, 15)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Aktarmak istediğiniz yılı seçiniz"
        '
        'Combo
        '
        Me.Combo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Combo.FormattingEnabled = true
        Me.Combo.Location = New System.Drawing.Point(60, 285)
        Me.Combo.Name = "Combo"
        Me.Combo.Size = New System.Drawing.Size(89, 24)
        Me.Combo.TabIndex = 14
        Me.Combo.TabStop = false
        '
        'Veriaktartamam
        '
        Me.Veriaktartamam.BackColor = System.Drawing.Color.Transparent
        Me.Veriaktartamam.BackgroundImage = My.Resources.Resources.butongor
        Me.Veriaktartamam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veriaktartamam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veriaktartamam.Location = New System.Drawing.Point(117, 232)
        Me.Veriaktartamam.Name = "Veriaktartamam"
        Me.Veriaktartamam.Size = New System.Drawing.Size(75, 28)
        Me.Veriaktartamam.TabIndex = 13
        Me.Veriaktartamam.TabStop = false
        Me.Veriaktartamam.UseVisualStyleBackColor = false
        '
        'Veriaktariptal
        '
        Me.Veriaktariptal.BackColor = System.Drawing.Color.Transparent
        Me.Veriaktariptal.BackgroundImage = My.Resources.Resources.butongor
        Me.Veriaktariptal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veriaktariptal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veriaktariptal.Location = New System.Drawing.Point(14, 232)
        Me.Veriaktariptal.Name = "Veriaktariptal"
        Me.Veriaktariptal.Size = New System.Drawing.Size(79, 28)
        Me.Veriaktariptal.TabIndex = 12
        Me.Veriaktariptal.TabStop = false
        Me.Veriaktariptal.Text = "İPTAL"
        Me.Veriaktariptal.UseVisualStyleBackColor = false
        '
        'CheckBox12
        '
        Me.CheckBox12.AutoSize = true
        Me.CheckBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.CheckBox12.Location = New System.Drawing.Point(22, 208)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(68, 17)
        Me.CheckBox12.TabIndex = 11
        Me.CheckBox12.TabStop = false
        Me.CheckBox12.Text = "Hepsini"
        Me.CheckBox12.UseVisualStyleBackColor = true
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = true
        Me.CheckBox8.Location = New System.Drawing.Point(13, 181)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(155, 20)
        Me.CheckBox8.TabIndex = 7
        Me.CheckBox8.TabStop = false
        Me.CheckBox8.Text = "Eksik ve Kusur Listesi"
        Me.CheckBox8.UseVisualStyleBackColor = true
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = true
        Me.CheckBox7.Location = New System.Drawing.Point(13, 155)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(143, 20)
        Me.CheckBox7.TabIndex = 6
        Me.CheckBox7.TabStop = false
        Me.CheckBox7.Text = "Kusurlu Kesin Kabul"
        Me.CheckBox7.UseVisualStyleBackColor = true
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = true
        Me.CheckBox6.Location = New System.Drawing.Point(13, 131)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(97, 20)
        Me.CheckBox6.TabIndex = 5
        Me.CheckBox6.TabStop = false
        Me.CheckBox6.Text = "Kesin Kabul"
        Me.CheckBox6.UseVisualStyleBackColor = true
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = true
        Me.CheckBox5.Location = New System.Drawing.Point(13, 109)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(182, 20)
        Me.CheckBox5.TabIndex = 4
        Me.CheckBox5.TabStop = false
        Me.CheckBox5.Text = "Kesin Kabul Teklif Belgesi"
        Me.CheckBox5.UseVisualStyleBackColor = true
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = true
        Me.CheckBox4.Location = New System.Drawing.Point(13, 86)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox4.TabIndex = 3
        Me.CheckBox4.TabStop = false
        Me.CheckBox4.Text = "Basit Kabul Tutanağı"
        Me.CheckBox4.UseVisualStyleBackColor = true
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = true
        Me.CheckBox3.Location = New System.Drawing.Point(13, 63)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(148, 20)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.TabStop = false
        Me.CheckBox3.Text = "Kusurlu Geçici Kabul"
        Me.CheckBox3.UseVisualStyleBackColor = true
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = true
        Me.CheckBox2.Location = New System.Drawing.Point(13, 39)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(102, 20)
        Me.CheckBox2.TabIndex = 1
        Me.CheckBox2.TabStop = false
        Me.CheckBox2.Text = "Geçici Kabul"
        Me.CheckBox2.UseVisualStyleBackColor = true
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = true
        Me.CheckBox1.Location = New System.Drawing.Point(13, 14)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(187, 20)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.TabStop = false
        Me.CheckBox1.Text = "Geçici Kabul Teklif Belgesi"
        Me.CheckBox1.UseVisualStyleBackColor = true
        '
        'TreeView1
        '
        Me.TreeView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.TreeView1.HideSelection = false
        Me.TreeView1.HotTracking = true
        Me.TreeView1.Location = New System.Drawing.Point(49, 418)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(747, 207)
        Me.TreeView1.TabIndex = 64
        Me.TreeView1.TabStop = false
        Me.TreeView1.Visible = false
        '
        'Kabuller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1040, 735)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Calismakitaplari)
        Me.Controls.Add(Me.Anasayfa)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.menuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = true
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = false
        Me.Name = "Kabuller"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "KABULLER"
        Me.menuStrip1.ResumeLayout(false)
        Me.menuStrip1.PerformLayout
        Me.panel1.ResumeLayout(false)
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Private WithEvents textBox1 As System.Windows.Forms.TextBox
    Private WithEvents menuStrip1 As System.Windows.Forms.MenuStrip
    Private WithEvents DosyaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VerileriaktarMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents CalismaKitaplariMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AnaSayfaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents YardimMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents IcindekilerMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents HakkindaMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents panel1 As System.Windows.Forms.Panel
    Private WithEvents Eksikvekusurliste As System.Windows.Forms.Button
    Private WithEvents Basitkabultutanak As System.Windows.Forms.Button
    Private WithEvents Kusurlukesinkabul As System.Windows.Forms.Button
    Private WithEvents Kusurlugecicikabul As System.Windows.Forms.Button
    Private WithEvents Kesinkabulteklifbelge As System.Windows.Forms.Button
    Private WithEvents Kesinkabul As System.Windows.Forms.Button
    Private WithEvents Gecicikabul As System.Windows.Forms.Button
    Private WithEvents Gecicikabulteklifbelge As System.Windows.Forms.Button
    Private WithEvents Calismakitaplari As System.Windows.Forms.Button
    Private WithEvents Anasayfa As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Combo As System.Windows.Forms.ComboBox
    Friend WithEvents Veriaktartamam As System.Windows.Forms.Button
    Friend WithEvents Veriaktariptal As System.Windows.Forms.Button
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Private WithEvents Yazi_editor As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
