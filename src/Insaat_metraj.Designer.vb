Partial Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Insaat_metraj))
        Me.label1 = New System.Windows.Forms.Label()
        Me.Calismakitap = New System.Windows.Forms.Button()
        Me.Anasayfa = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.Verial = New System.Windows.Forms.Button()
        Me.Veribank = New System.Windows.Forms.Button()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Ekmetraj2 = New System.Windows.Forms.Button()
        Me.Ekmetraj1 = New System.Windows.Forms.Button()
        Me.Metrajform = New System.Windows.Forms.Button()
        Me.Demirmetraj = New System.Windows.Forms.Button()
        Me.Metraj = New System.Windows.Forms.Button()
        Me.Metrajicmali = New System.Windows.Forms.Button()
        Me.NakliyeHes = New System.Windows.Forms.Button()
        Me.Teklificmal = New System.Windows.Forms.Button()
        Me.Goturubedelicmal = New System.Windows.Forms.Button()
        Me.Metrajicmalbir = New System.Windows.Forms.Button()
        Me.Mukayeseli = New System.Windows.Forms.Button()
        Me.Mahal3 = New System.Windows.Forms.Button()
        Me.Tarifler = New System.Windows.Forms.Button()
        Me.Mahal2 = New System.Windows.Forms.Button()
        Me.Mahal1 = New System.Windows.Forms.Button()
        Me.Pursantaj = New System.Windows.Forms.Button()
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
        Me.Toolsayfageri = New System.Windows.Forms.ToolStripButton()
        Me.Toolsayfaileri = New System.Windows.Forms.ToolStripButton()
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
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.GeneleOranlaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.IslereOranlaMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrubuOraniylaBulMenu = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menuprofilekle = New System.Windows.Forms.ToolStripMenuItem()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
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
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Birimfiyatmukayeseli = New System.Windows.Forms.Button()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Kaydet_birfiy = New System.Windows.Forms.Button()
        Me.Kaydet_prf = New System.Windows.Forms.Button()
        Me.AxMSFlexGrid3 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid2 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.AxMSFlexGrid4 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.imageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Kaydetyukbos = New System.Windows.Forms.Button()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Kaydet_birfiy1 = New System.Windows.Forms.Button()
        Me.Rayicyuk = New System.Windows.Forms.Button()
        Me.Pozyuk = New System.Windows.Forms.Button()
        Me.panel2.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'label1
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Name = "label1"
        'Calismakitap
        Me.Calismakitap.BackColor = System.Drawing.Color.Transparent
        Me.Calismakitap.BackgroundImage = My.Resources.Resources.butongor
        resources.ApplyResources(Me.Calismakitap, "Calismakitap")
        Me.Calismakitap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Calismakitap.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Calismakitap.FlatAppearance.BorderSize = 2
        Me.Calismakitap.Name = "Calismakitap"
        Me.Calismakitap.TabStop = False
        Me.Calismakitap.UseVisualStyleBackColor = False
        'Anasayfa
        Me.Anasayfa.BackColor = System.Drawing.Color.White
        Me.Anasayfa.BackgroundImage = My.Resources.Resources.butongor
        resources.ApplyResources(Me.Anasayfa, "Anasayfa")
        Me.Anasayfa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Anasayfa.FlatAppearance.BorderSize = 2
        Me.Anasayfa.Name = "Anasayfa"
        Me.Anasayfa.TabStop = False
        Me.Anasayfa.UseVisualStyleBackColor = False
        'panel2
        Me.panel2.BackColor = System.Drawing.Color.LightBlue
        Me.panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel2.Controls.Add(Me.Verial)
        Me.panel2.Controls.Add(Me.Veribank)
        resources.ApplyResources(Me.panel2, "panel2")
        Me.panel2.Name = "panel2"
        'Verial
        Me.Verial.BackColor = System.Drawing.Color.Transparent
        Me.Verial.BackgroundImage = My.Resources.Resources.butongor2
        resources.ApplyResources(Me.Verial, "Verial")
        Me.Verial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Verial.Name = "Verial"
        Me.Verial.TabStop = False
        Me.Verial.UseVisualStyleBackColor = False
        'Veribank
        Me.Veribank.BackColor = System.Drawing.Color.Transparent
        Me.Veribank.BackgroundImage = My.Resources.Resources.butongor2
        resources.ApplyResources(Me.Veribank, "Veribank")
        Me.Veribank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veribank.FlatAppearance.BorderSize = 2
        Me.Veribank.Name = "Veribank"
        Me.Veribank.TabStop = False
        Me.Veribank.UseVisualStyleBackColor = False
        'panel1
        Me.panel1.BackColor = System.Drawing.Color.LightBlue
        Me.panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.panel1.Controls.Add(Me.Ekmetraj2)
        Me.panel1.Controls.Add(Me.Ekmetraj1)
        Me.panel1.Controls.Add(Me.Metrajform)
        Me.panel1.Controls.Add(Me.Demirmetraj)
        Me.panel1.Controls.Add(Me.Metraj)
        Me.panel1.Controls.Add(Me.Metrajicmali)
        resources.ApplyResources(Me.panel1, "panel1")
        Me.panel1.Name = "panel1"
        'Ekmetraj2
        Me.Ekmetraj2.BackColor = System.Drawing.Color.White
        Me.Ekmetraj2.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Ekmetraj2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Ekmetraj2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Ekmetraj2, "Ekmetraj2")
        Me.Ekmetraj2.Name = "Ekmetraj2"
        Me.Ekmetraj2.TabStop = False
        Me.Ekmetraj2.UseVisualStyleBackColor = False
        'Ekmetraj1
        Me.Ekmetraj1.BackColor = System.Drawing.Color.White
        Me.Ekmetraj1.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Ekmetraj1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Ekmetraj1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Ekmetraj1, "Ekmetraj1")
        Me.Ekmetraj1.Name = "Ekmetraj1"
        Me.Ekmetraj1.TabStop = False
        Me.Ekmetraj1.UseVisualStyleBackColor = False
        'Metrajform
        Me.Metrajform.BackColor = System.Drawing.Color.White
        Me.Metrajform.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Metrajform.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Metrajform.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Metrajform, "Metrajform")
        Me.Metrajform.Name = "Metrajform"
        Me.Metrajform.TabStop = False
        Me.Metrajform.UseVisualStyleBackColor = False
        'Demirmetraj
        Me.Demirmetraj.BackColor = System.Drawing.Color.White
        Me.Demirmetraj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Demirmetraj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Demirmetraj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Demirmetraj, "Demirmetraj")
        Me.Demirmetraj.Name = "Demirmetraj"
        Me.Demirmetraj.TabStop = False
        Me.Demirmetraj.UseVisualStyleBackColor = False
        'Metraj
        Me.Metraj.BackColor = System.Drawing.Color.White
        Me.Metraj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Metraj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Metraj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Metraj, "Metraj")
        Me.Metraj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Metraj.Name = "Metraj"
        Me.Metraj.TabStop = False
        Me.Metraj.UseVisualStyleBackColor = False
        'Metrajicmali
        Me.Metrajicmali.BackColor = System.Drawing.Color.White
        Me.Metrajicmali.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Metrajicmali.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Metrajicmali.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Metrajicmali, "Metrajicmali")
        Me.Metrajicmali.ForeColor = System.Drawing.Color.Red
        Me.Metrajicmali.Name = "Metrajicmali"
        Me.Metrajicmali.TabStop = False
        Me.Metrajicmali.UseVisualStyleBackColor = False
        'NakliyeHes
        Me.NakliyeHes.BackColor = System.Drawing.Color.White
        Me.NakliyeHes.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.NakliyeHes.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.NakliyeHes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.NakliyeHes, "NakliyeHes")
        Me.NakliyeHes.Name = "NakliyeHes"
        Me.NakliyeHes.TabStop = False
        Me.NakliyeHes.UseVisualStyleBackColor = False
        'Teklificmal
        Me.Teklificmal.BackColor = System.Drawing.Color.White
        Me.Teklificmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Teklificmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Teklificmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Teklificmal, "Teklificmal")
        Me.Teklificmal.ForeColor = System.Drawing.Color.Blue
        Me.Teklificmal.Name = "Teklificmal"
        Me.Teklificmal.TabStop = False
        Me.Teklificmal.UseVisualStyleBackColor = False
        'Goturubedelicmal
        Me.Goturubedelicmal.BackColor = System.Drawing.Color.White
        Me.Goturubedelicmal.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Goturubedelicmal.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Goturubedelicmal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Goturubedelicmal, "Goturubedelicmal")
        Me.Goturubedelicmal.ForeColor = System.Drawing.Color.Blue
        Me.Goturubedelicmal.Name = "Goturubedelicmal"
        Me.Goturubedelicmal.TabStop = False
        Me.Goturubedelicmal.UseVisualStyleBackColor = False
        'Metrajicmalbir
        Me.Metrajicmalbir.BackColor = System.Drawing.Color.White
        Me.Metrajicmalbir.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Metrajicmalbir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Metrajicmalbir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Metrajicmalbir, "Metrajicmalbir")
        Me.Metrajicmalbir.ForeColor = System.Drawing.Color.Blue
        Me.Metrajicmalbir.Name = "Metrajicmalbir"
        Me.Metrajicmalbir.TabStop = False
        Me.Metrajicmalbir.UseVisualStyleBackColor = False
        'Mukayeseli
        Me.Mukayeseli.BackColor = System.Drawing.Color.White
        Me.Mukayeseli.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Mukayeseli.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Mukayeseli.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Mukayeseli, "Mukayeseli")
        Me.Mukayeseli.ForeColor = System.Drawing.Color.Blue
        Me.Mukayeseli.Name = "Mukayeseli"
        Me.Mukayeseli.TabStop = False
        Me.Mukayeseli.UseVisualStyleBackColor = False
        'Mahal3
        Me.Mahal3.BackColor = System.Drawing.Color.White
        Me.Mahal3.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Mahal3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Mahal3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Mahal3, "Mahal3")
        Me.Mahal3.Name = "Mahal3"
        Me.Mahal3.TabStop = False
        Me.Mahal3.UseVisualStyleBackColor = False
        'Tarifler
        Me.Tarifler.BackColor = System.Drawing.Color.White
        Me.Tarifler.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Tarifler.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Tarifler.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Tarifler, "Tarifler")
        Me.Tarifler.Name = "Tarifler"
        Me.Tarifler.TabStop = False
        Me.Tarifler.UseVisualStyleBackColor = False
        'Mahal2
        Me.Mahal2.BackColor = System.Drawing.Color.White
        Me.Mahal2.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Mahal2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Mahal2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Mahal2, "Mahal2")
        Me.Mahal2.Name = "Mahal2"
        Me.Mahal2.TabStop = False
        Me.Mahal2.UseVisualStyleBackColor = False
        'Mahal1
        Me.Mahal1.BackColor = System.Drawing.Color.White
        Me.Mahal1.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Mahal1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Mahal1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Mahal1, "Mahal1")
        Me.Mahal1.Name = "Mahal1"
        Me.Mahal1.TabStop = False
        Me.Mahal1.UseVisualStyleBackColor = False
        'Pursantaj
        Me.Pursantaj.BackColor = System.Drawing.Color.White
        Me.Pursantaj.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Pursantaj.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Pursantaj.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Pursantaj, "Pursantaj")
        Me.Pursantaj.Name = "Pursantaj"
        Me.Pursantaj.TabStop = False
        Me.Pursantaj.UseVisualStyleBackColor = False
        'ToolStrip1
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolkaydet, Me.Toolbul, Me.Toolgerial, Me.Toolilerigit, Me.toolStripSeparator7, Me.Toolonizleme, Me.Toolyazdir, Me.toolStripSeparator, Me.Toolpozekle, Me.Toolyardim, Me.toolStripSeparator8, Me.Toolsayfageri, Me.Toolsayfaileri})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        'Toolkaydet
        Me.Toolkaydet.BackColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Me.Toolkaydet, "Toolkaydet")
        Me.Toolkaydet.Image = My.Resources.Resources.kaydet
        Me.Toolkaydet.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.Toolkaydet.Name = "Toolkaydet"
        'Toolbul
        Me.Toolbul.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolbul.Image = My.Resources.Resources.arama
        resources.ApplyResources(Me.Toolbul, "Toolbul")
        Me.Toolbul.Name = "Toolbul"
        'Toolgerial
        Me.Toolgerial.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolgerial.Image = My.Resources.Resources.geri
        resources.ApplyResources(Me.Toolgerial, "Toolgerial")
        Me.Toolgerial.Name = "Toolgerial"
        'Toolilerigit
        Me.Toolilerigit.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolilerigit.Image = My.Resources.Resources.ileri
        resources.ApplyResources(Me.Toolilerigit, "Toolilerigit")
        Me.Toolilerigit.Name = "Toolilerigit"
        'toolStripSeparator7
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        resources.ApplyResources(Me.toolStripSeparator7, "toolStripSeparator7")
        'Toolonizleme
        Me.Toolonizleme.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolonizleme.Image = My.Resources.Resources.i2
        resources.ApplyResources(Me.Toolonizleme, "Toolonizleme")
        Me.Toolonizleme.Name = "Toolonizleme"
        'Toolyazdir
        Me.Toolyazdir.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolyazdir.Image = My.Resources.Resources.superbar
        resources.ApplyResources(Me.Toolyazdir, "Toolyazdir")
        Me.Toolyazdir.Name = "Toolyazdir"
        'toolStripSeparator
        Me.toolStripSeparator.Name = "toolStripSeparator"
        resources.ApplyResources(Me.toolStripSeparator, "toolStripSeparator")
        'Toolpozekle
        Me.Toolpozekle.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolpozekle.Image = My.Resources.Resources.BOOK03
        resources.ApplyResources(Me.Toolpozekle, "Toolpozekle")
        Me.Toolpozekle.Name = "Toolpozekle"
        'Toolyardim
        Me.Toolyardim.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolyardim.Image = My.Resources.Resources.VSDocs
        resources.ApplyResources(Me.Toolyardim, "Toolyardim")
        Me.Toolyardim.Name = "Toolyardim"
        'toolStripSeparator8
        Me.toolStripSeparator8.Name = "toolStripSeparator8"
        resources.ApplyResources(Me.toolStripSeparator8, "toolStripSeparator8")
        'Toolsayfageri
        Me.Toolsayfageri.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolsayfageri.Image = My.Resources.Resources.ARW02LT
        resources.ApplyResources(Me.Toolsayfageri, "Toolsayfageri")
        Me.Toolsayfageri.Name = "Toolsayfageri"
        'Toolsayfaileri
        Me.Toolsayfaileri.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Toolsayfaileri.Image = My.Resources.Resources.ARW02RT
        resources.ApplyResources(Me.Toolsayfaileri, "Toolsayfaileri")
        Me.Toolsayfaileri.Name = "Toolsayfaileri"
        'MenuStrip1
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosyaMenu, Me.DuzenMenu, Me.AraclarMenu, Me.GorunumMenu, Me.YardimMenu, Me.IhaleBedelBulmaMenu})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        'DosyaMenu
        Me.DosyaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KaydetMenu, Me.VerileriAktarMenu, Me.OnizlemeMenu, Me.YazdirMenu, Me.BulMenu, Me.toolStripMenuItem1, Me.CalismaKitaplariMenu, Me.AnaSayfaMenu})
        Me.DosyaMenu.Name = "DosyaMenu"
        resources.ApplyResources(Me.DosyaMenu, "DosyaMenu")
        'KaydetMenu
        Me.KaydetMenu.Image = My.Resources.Resources.kaydet
        Me.KaydetMenu.Name = "KaydetMenu"
        resources.ApplyResources(Me.KaydetMenu, "KaydetMenu")
        'VerileriAktarMenu
        Me.VerileriAktarMenu.Image = My.Resources.Resources.OOFL
        Me.VerileriAktarMenu.Name = "VerileriAktarMenu"
        resources.ApplyResources(Me.VerileriAktarMenu, "VerileriAktarMenu")
        'OnizlemeMenu
        Me.OnizlemeMenu.Image = My.Resources.Resources.i2
        Me.OnizlemeMenu.Name = "OnizlemeMenu"
        resources.ApplyResources(Me.OnizlemeMenu, "OnizlemeMenu")
        'YazdirMenu
        Me.YazdirMenu.Image = My.Resources.Resources.superbar
        Me.YazdirMenu.Name = "YazdirMenu"
        resources.ApplyResources(Me.YazdirMenu, "YazdirMenu")
        'BulMenu
        Me.BulMenu.Image = My.Resources.Resources.arama
        Me.BulMenu.Name = "BulMenu"
        resources.ApplyResources(Me.BulMenu, "BulMenu")
        'toolStripMenuItem1
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        resources.ApplyResources(Me.toolStripMenuItem1, "toolStripMenuItem1")
        'CalismaKitaplariMenu
        Me.CalismaKitaplariMenu.Name = "CalismaKitaplariMenu"
        resources.ApplyResources(Me.CalismaKitaplariMenu, "CalismaKitaplariMenu")
        'AnaSayfaMenu
        Me.AnaSayfaMenu.Name = "AnaSayfaMenu"
        resources.ApplyResources(Me.AnaSayfaMenu, "AnaSayfaMenu")
        'DuzenMenu
        Me.DuzenMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KesMenu, Me.KopyalaMenu, Me.YapistirMenu, Me.ExelYapistirMenu, Me.SilMenu, Me.toolStripMenuItem2, Me.SatirSilMenu, Me.SatirEkleMenu, Me.satırKopyalaToolStripMenuItem, Me.SatirKopyalaMenu, Me.HepsiniSecMenu, Me.toolStripSeparator6, Me.PozEkleMenu, Me.ToolStripSeparator13, Me.Profileklemenu})
        Me.DuzenMenu.Name = "DuzenMenu"
        resources.ApplyResources(Me.DuzenMenu, "DuzenMenu")
        'KesMenu
        Me.KesMenu.Image = My.Resources.Resources.kes
        Me.KesMenu.Name = "KesMenu"
        resources.ApplyResources(Me.KesMenu, "KesMenu")
        'KopyalaMenu
        Me.KopyalaMenu.Image = My.Resources.Resources.kopyala
        Me.KopyalaMenu.Name = "KopyalaMenu"
        resources.ApplyResources(Me.KopyalaMenu, "KopyalaMenu")
        'YapistirMenu
        Me.YapistirMenu.Image = My.Resources.Resources.yapıştır
        Me.YapistirMenu.Name = "YapistirMenu"
        resources.ApplyResources(Me.YapistirMenu, "YapistirMenu")
        'ExelYapistirMenu
        Me.ExelYapistirMenu.Image = My.Resources.Resources.exelsimge
        Me.ExelYapistirMenu.Name = "ExelYapistirMenu"
        resources.ApplyResources(Me.ExelYapistirMenu, "ExelYapistirMenu")
        'SilMenu
        Me.SilMenu.Image = My.Resources.Resources.silmek
        Me.SilMenu.Name = "SilMenu"
        resources.ApplyResources(Me.SilMenu, "SilMenu")
        'toolStripMenuItem2
        Me.toolStripMenuItem2.Name = "toolStripMenuItem2"
        resources.ApplyResources(Me.toolStripMenuItem2, "toolStripMenuItem2")
        'SatirSilMenu
        Me.SatirSilMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TekSatirsilMenu, Me.TumBosSatirlarMenu})
        Me.SatirSilMenu.Name = "SatirSilMenu"
        resources.ApplyResources(Me.SatirSilMenu, "SatirSilMenu")
        'TekSatirsilMenu
        Me.TekSatirsilMenu.Name = "TekSatirsilMenu"
        resources.ApplyResources(Me.TekSatirsilMenu, "TekSatirsilMenu")
        'TumBosSatirlarMenu
        Me.TumBosSatirlarMenu.Name = "TumBosSatirlarMenu"
        resources.ApplyResources(Me.TumBosSatirlarMenu, "TumBosSatirlarMenu")
        'SatirEkleMenu
        Me.SatirEkleMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TekSatirekleMenu, Me.Satirekle10Menu, Me.Satirekle100Menu})
        Me.SatirEkleMenu.Name = "SatirEkleMenu"
        resources.ApplyResources(Me.SatirEkleMenu, "SatirEkleMenu")
        'TekSatirekleMenu
        Me.TekSatirekleMenu.Name = "TekSatirekleMenu"
        resources.ApplyResources(Me.TekSatirekleMenu, "TekSatirekleMenu")
        'Satirekle10Menu
        Me.Satirekle10Menu.Name = "Satirekle10Menu"
        resources.ApplyResources(Me.Satirekle10Menu, "Satirekle10Menu")
        'Satirekle100Menu
        Me.Satirekle100Menu.Name = "Satirekle100Menu"
        resources.ApplyResources(Me.Satirekle100Menu, "Satirekle100Menu")
        'satırKopyalaToolStripMenuItem
        Me.satırKopyalaToolStripMenuItem.Name = "satırKopyalaToolStripMenuItem"
        resources.ApplyResources(Me.satırKopyalaToolStripMenuItem, "satırKopyalaToolStripMenuItem")
        'SatirKopyalaMenu
        Me.SatirKopyalaMenu.Image = My.Resources.Resources.satırkopyala
        Me.SatirKopyalaMenu.Name = "SatirKopyalaMenu"
        resources.ApplyResources(Me.SatirKopyalaMenu, "SatirKopyalaMenu")
        'HepsiniSecMenu
        Me.HepsiniSecMenu.Image = My.Resources.Resources.hepsinisec
        Me.HepsiniSecMenu.Name = "HepsiniSecMenu"
        resources.ApplyResources(Me.HepsiniSecMenu, "HepsiniSecMenu")
        'toolStripSeparator6
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        resources.ApplyResources(Me.toolStripSeparator6, "toolStripSeparator6")
        'PozEkleMenu
        Me.PozEkleMenu.Image = My.Resources.Resources.BOOK03
        Me.PozEkleMenu.Name = "PozEkleMenu"
        resources.ApplyResources(Me.PozEkleMenu, "PozEkleMenu")
        'ToolStripSeparator13
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        'Profileklemenu
        Me.Profileklemenu.Image = My.Resources.Resources.unnamed
        Me.Profileklemenu.Name = "Profileklemenu"
        resources.ApplyResources(Me.Profileklemenu, "Profileklemenu")
        'AraclarMenu
        Me.AraclarMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Goturubedelmenu, Me.Birimfiyatteklifmenu, Me.ToolStripSeparator4, Me.OtamatikKaydetmeMenu, Me.toolStripSeparator3, Me.VarsayilanBFKSecMenu, Me.ToolStripMenuItem3, Me.toolStripSeparator2, Me.HatalariDuzeltMenu, Me.PozlariSiralaMenu, Me.toolStripSeparator9, Me.PursantajOranMenu, Me.ToolStripSeparator15, Me.WordBelgesineDonMenu})
        Me.AraclarMenu.Name = "AraclarMenu"
        resources.ApplyResources(Me.AraclarMenu, "AraclarMenu")
        'Goturubedelmenu
        Me.Goturubedelmenu.Checked = True
        Me.Goturubedelmenu.CheckOnClick = True
        Me.Goturubedelmenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Goturubedelmenu.Name = "Goturubedelmenu"
        resources.ApplyResources(Me.Goturubedelmenu, "Goturubedelmenu")
        'Birimfiyatteklifmenu
        Me.Birimfiyatteklifmenu.CheckOnClick = True
        Me.Birimfiyatteklifmenu.Name = "Birimfiyatteklifmenu"
        resources.ApplyResources(Me.Birimfiyatteklifmenu, "Birimfiyatteklifmenu")
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        'OtamatikKaydetmeMenu
        Me.OtamatikKaydetmeMenu.Checked = True
        Me.OtamatikKaydetmeMenu.CheckOnClick = True
        Me.OtamatikKaydetmeMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OtamatikKaydetmeMenu.Name = "OtamatikKaydetmeMenu"
        resources.ApplyResources(Me.OtamatikKaydetmeMenu, "OtamatikKaydetmeMenu")
        'toolStripSeparator3
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        resources.ApplyResources(Me.toolStripSeparator3, "toolStripSeparator3")
        'VarsayilanBFKSecMenu
        Me.VarsayilanBFKSecMenu.Image = My.Resources.Resources.BOOKS01
        Me.VarsayilanBFKSecMenu.Name = "VarsayilanBFKSecMenu"
        resources.ApplyResources(Me.VarsayilanBFKSecMenu, "VarsayilanBFKSecMenu")
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        'toolStripSeparator2
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        resources.ApplyResources(Me.toolStripSeparator2, "toolStripSeparator2")
        'HatalariDuzeltMenu
        Me.HatalariDuzeltMenu.Name = "HatalariDuzeltMenu"
        resources.ApplyResources(Me.HatalariDuzeltMenu, "HatalariDuzeltMenu")
        'PozlariSiralaMenu
        Me.PozlariSiralaMenu.Name = "PozlariSiralaMenu"
        resources.ApplyResources(Me.PozlariSiralaMenu, "PozlariSiralaMenu")
        'toolStripSeparator9
        Me.toolStripSeparator9.Name = "toolStripSeparator9"
        resources.ApplyResources(Me.toolStripSeparator9, "toolStripSeparator9")
        'PursantajOranMenu
        Me.PursantajOranMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneleOranMenu, Me.GruplaraOranMenu})
        Me.PursantajOranMenu.Name = "PursantajOranMenu"
        resources.ApplyResources(Me.PursantajOranMenu, "PursantajOranMenu")
        'GeneleOranMenu
        Me.GeneleOranMenu.Checked = My.MySettings.Default.oransec1
        Me.GeneleOranMenu.CheckOnClick = True
        Me.GeneleOranMenu.Name = "GeneleOranMenu"
        resources.ApplyResources(Me.GeneleOranMenu, "GeneleOranMenu")
        'GruplaraOranMenu
        Me.GruplaraOranMenu.Checked = My.MySettings.Default.oransec2
        Me.GruplaraOranMenu.CheckOnClick = True
        Me.GruplaraOranMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.GruplaraOranMenu.Name = "GruplaraOranMenu"
        resources.ApplyResources(Me.GruplaraOranMenu, "GruplaraOranMenu")
        'ToolStripSeparator15
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        'WordBelgesineDonMenu
        Me.WordBelgesineDonMenu.Image = My.Resources.Resources.exelsimge
        Me.WordBelgesineDonMenu.Name = "WordBelgesineDonMenu"
        resources.ApplyResources(Me.WordBelgesineDonMenu, "WordBelgesineDonMenu")
        'GorunumMenu
        Me.GorunumMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PozNGizleMenu, Me.GenPursantajGizMenu, Me.toolStripSeparator5, Me.YaziTipleriMenu, Me.YaziRengiMenu})
        Me.GorunumMenu.Name = "GorunumMenu"
        resources.ApplyResources(Me.GorunumMenu, "GorunumMenu")
        'PozNGizleMenu
        Me.PozNGizleMenu.CheckOnClick = True
        Me.PozNGizleMenu.Name = "PozNGizleMenu"
        resources.ApplyResources(Me.PozNGizleMenu, "PozNGizleMenu")
        'GenPursantajGizMenu
        Me.GenPursantajGizMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GenelOrangizMenu, Me.PozOranlarigizMenu})
        Me.GenPursantajGizMenu.Name = "GenPursantajGizMenu"
        resources.ApplyResources(Me.GenPursantajGizMenu, "GenPursantajGizMenu")
        'GenelOrangizMenu
        Me.GenelOrangizMenu.CheckOnClick = True
        Me.GenelOrangizMenu.Name = "GenelOrangizMenu"
        resources.ApplyResources(Me.GenelOrangizMenu, "GenelOrangizMenu")
        'PozOranlarigizMenu
        Me.PozOranlarigizMenu.CheckOnClick = True
        Me.PozOranlarigizMenu.Name = "PozOranlarigizMenu"
        resources.ApplyResources(Me.PozOranlarigizMenu, "PozOranlarigizMenu")
        'toolStripSeparator5
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        resources.ApplyResources(Me.toolStripSeparator5, "toolStripSeparator5")
        'YaziTipleriMenu
        Me.YaziTipleriMenu.Image = My.Resources.Resources.satırbaşı
        Me.YaziTipleriMenu.Name = "YaziTipleriMenu"
        resources.ApplyResources(Me.YaziTipleriMenu, "YaziTipleriMenu")
        'YaziRengiMenu
        Me.YaziRengiMenu.Image = My.Resources.Resources.yazibüy
        Me.YaziRengiMenu.Name = "YaziRengiMenu"
        resources.ApplyResources(Me.YaziRengiMenu, "YaziRengiMenu")
        'YardimMenu
        Me.YardimMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerMenu, Me.HakkindaMenu, Me.ToolStripSeparator14})
        Me.YardimMenu.Name = "YardimMenu"
        resources.ApplyResources(Me.YardimMenu, "YardimMenu")
        'IcindekilerMenu
        Me.IcindekilerMenu.Image = My.Resources.Resources.VSDocs
        Me.IcindekilerMenu.Name = "IcindekilerMenu"
        resources.ApplyResources(Me.IcindekilerMenu, "IcindekilerMenu")
        'HakkindaMenu
        Me.HakkindaMenu.Name = "HakkindaMenu"
        resources.ApplyResources(Me.HakkindaMenu, "HakkindaMenu")
        'ToolStripSeparator14
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        'IhaleBedelBulmaMenu
        Me.IhaleBedelBulmaMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneleOranlaMenu, Me.IslereOranlaMenu, Me.GrubuOraniylaBulMenu})
        Me.IhaleBedelBulmaMenu.Name = "IhaleBedelBulmaMenu"
        resources.ApplyResources(Me.IhaleBedelBulmaMenu, "IhaleBedelBulmaMenu")
        'GeneleOranlaMenu
        Me.GeneleOranlaMenu.Name = "GeneleOranlaMenu"
        resources.ApplyResources(Me.GeneleOranlaMenu, "GeneleOranlaMenu")
        'IslereOranlaMenu
        Me.IslereOranlaMenu.Name = "IslereOranlaMenu"
        resources.ApplyResources(Me.IslereOranlaMenu, "IslereOranlaMenu")
        'GrubuOraniylaBulMenu
        Me.GrubuOraniylaBulMenu.Name = "GrubuOraniylaBulMenu"
        resources.ApplyResources(Me.GrubuOraniylaBulMenu, "GrubuOraniylaBulMenu")
        'ContextMenuStrip1
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menukes, Me.Menukopyala, Me.Menuyapistir, Me.Menuexelyapis, Me.Menusil, Me.toolStripSeparator10, Me.Menusatirsil, Me.Menusatirekle, Me.toolStripSeparator11, Me.Menusatirkopyala, Me.Menuhepsinisec, Me.toolStripSeparator12, Me.Menupozekle, Me.ToolStripSeparator1, Me.Menuprofilekle})
        Me.ContextMenuStrip1.Name = "contextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        'Menukes
        Me.Menukes.Image = My.Resources.Resources.kes
        Me.Menukes.Name = "Menukes"
        resources.ApplyResources(Me.Menukes, "Menukes")
        'Menukopyala
        Me.Menukopyala.Image = My.Resources.Resources.kopyala
        Me.Menukopyala.Name = "Menukopyala"
        resources.ApplyResources(Me.Menukopyala, "Menukopyala")
        'Menuyapistir
        Me.Menuyapistir.Image = My.Resources.Resources.yapıştır
        Me.Menuyapistir.Name = "Menuyapistir"
        resources.ApplyResources(Me.Menuyapistir, "Menuyapistir")
        'Menuexelyapis
        Me.Menuexelyapis.Image = My.Resources.Resources.exelsimge
        Me.Menuexelyapis.Name = "Menuexelyapis"
        resources.ApplyResources(Me.Menuexelyapis, "Menuexelyapis")
        'Menusil
        Me.Menusil.Image = My.Resources.Resources.silmek
        Me.Menusil.Name = "Menusil"
        resources.ApplyResources(Me.Menusil, "Menusil")
        'toolStripSeparator10
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        resources.ApplyResources(Me.toolStripSeparator10, "toolStripSeparator10")
        'Menusatirsil
        Me.Menusatirsil.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menuteksatir, Me.Menutumbossatir})
        Me.Menusatirsil.Name = "Menusatirsil"
        resources.ApplyResources(Me.Menusatirsil, "Menusatirsil")
        'Menuteksatir
        Me.Menuteksatir.Name = "Menuteksatir"
        resources.ApplyResources(Me.Menuteksatir, "Menuteksatir")
        'Menutumbossatir
        Me.Menutumbossatir.Name = "Menutumbossatir"
        resources.ApplyResources(Me.Menutumbossatir, "Menutumbossatir")
        'Menusatirekle
        Me.Menusatirekle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menuekleteksatir, Me.Menuekle10satir, Me.Menuekle100satir})
        Me.Menusatirekle.Name = "Menusatirekle"
        resources.ApplyResources(Me.Menusatirekle, "Menusatirekle")
        'Menuekleteksatir
        Me.Menuekleteksatir.Name = "Menuekleteksatir"
        resources.ApplyResources(Me.Menuekleteksatir, "Menuekleteksatir")
        'Menuekle10satir
        Me.Menuekle10satir.Name = "Menuekle10satir"
        resources.ApplyResources(Me.Menuekle10satir, "Menuekle10satir")
        'Menuekle100satir
        Me.Menuekle100satir.Name = "Menuekle100satir"
        resources.ApplyResources(Me.Menuekle100satir, "Menuekle100satir")
        'toolStripSeparator11
        Me.toolStripSeparator11.Name = "toolStripSeparator11"
        resources.ApplyResources(Me.toolStripSeparator11, "toolStripSeparator11")
        'Menusatirkopyala
        Me.Menusatirkopyala.Image = My.Resources.Resources.satırkopyala
        Me.Menusatirkopyala.Name = "Menusatirkopyala"
        resources.ApplyResources(Me.Menusatirkopyala, "Menusatirkopyala")
        'Menuhepsinisec
        Me.Menuhepsinisec.Image = My.Resources.Resources.hepsinisec
        Me.Menuhepsinisec.Name = "Menuhepsinisec"
        resources.ApplyResources(Me.Menuhepsinisec, "Menuhepsinisec")
        'toolStripSeparator12
        Me.toolStripSeparator12.Name = "toolStripSeparator12"
        resources.ApplyResources(Me.toolStripSeparator12, "toolStripSeparator12")
        'Menupozekle
        Me.Menupozekle.Image = My.Resources.Resources.BOOK03
        Me.Menupozekle.Name = "Menupozekle"
        resources.ApplyResources(Me.Menupozekle, "Menupozekle")
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        'Menuprofilekle
        Me.Menuprofilekle.Image = My.Resources.Resources.unnamed
        Me.Menuprofilekle.Name = "Menuprofilekle"
        resources.ApplyResources(Me.Menuprofilekle, "Menuprofilekle")
        'TreeView1
        resources.ApplyResources(Me.TreeView1, "TreeView1")
        Me.TreeView1.HideSelection = False
        Me.TreeView1.HotTracking = True
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.TabStop = False
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.LightBlue
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.CheckBox3)
        Me.Panel3.Controls.Add(Me.CheckBox11)
        Me.Panel3.Controls.Add(Me.CheckBox10)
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
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        'CheckBox3
        resources.ApplyResources(Me.CheckBox3, "CheckBox3")
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.TabStop = False
        Me.CheckBox3.UseVisualStyleBackColor = True
        'CheckBox11
        resources.ApplyResources(Me.CheckBox11, "CheckBox11")
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.TabStop = False
        Me.CheckBox11.UseVisualStyleBackColor = True
        'CheckBox10
        resources.ApplyResources(Me.CheckBox10, "CheckBox10")
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.TabStop = False
        Me.CheckBox10.UseVisualStyleBackColor = True
        'Label3
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        'Combo
        Me.Combo.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Combo, "Combo")
        Me.Combo.FormattingEnabled = True
        Me.Combo.Name = "Combo"
        Me.Combo.TabStop = False
        'Veriaktartamam
        Me.Veriaktartamam.BackColor = System.Drawing.Color.Transparent
        Me.Veriaktartamam.BackgroundImage = My.Resources.Resources.butongor
        resources.ApplyResources(Me.Veriaktartamam, "Veriaktartamam")
        Me.Veriaktartamam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veriaktartamam.Name = "Veriaktartamam"
        Me.Veriaktartamam.TabStop = False
        Me.Veriaktartamam.UseVisualStyleBackColor = False
        'Veriaktariptal
        Me.Veriaktariptal.BackColor = System.Drawing.Color.Transparent
        Me.Veriaktariptal.BackgroundImage = My.Resources.Resources.butongor
        resources.ApplyResources(Me.Veriaktariptal, "Veriaktariptal")
        Me.Veriaktariptal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veriaktariptal.Name = "Veriaktariptal"
        Me.Veriaktariptal.TabStop = False
        Me.Veriaktariptal.UseVisualStyleBackColor = False
        'CheckBox12
        resources.ApplyResources(Me.CheckBox12, "CheckBox12")
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.TabStop = False
        Me.CheckBox12.UseVisualStyleBackColor = True
        'CheckBox9
        resources.ApplyResources(Me.CheckBox9, "CheckBox9")
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.TabStop = False
        Me.CheckBox9.UseVisualStyleBackColor = True
        'CheckBox8
        resources.ApplyResources(Me.CheckBox8, "CheckBox8")
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.TabStop = False
        Me.CheckBox8.UseVisualStyleBackColor = True
        'CheckBox7
        resources.ApplyResources(Me.CheckBox7, "CheckBox7")
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.TabStop = False
        Me.CheckBox7.UseVisualStyleBackColor = True
        'CheckBox6
        resources.ApplyResources(Me.CheckBox6, "CheckBox6")
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.TabStop = False
        Me.CheckBox6.UseVisualStyleBackColor = True
        'CheckBox5
        resources.ApplyResources(Me.CheckBox5, "CheckBox5")
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.TabStop = False
        Me.CheckBox5.UseVisualStyleBackColor = True
        'CheckBox4
        resources.ApplyResources(Me.CheckBox4, "CheckBox4")
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.TabStop = False
        Me.CheckBox4.UseVisualStyleBackColor = True
        'CheckBox2
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.UseVisualStyleBackColor = True
        'CheckBox1
        resources.ApplyResources(Me.CheckBox1, "CheckBox1")
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.UseVisualStyleBackColor = True
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BackgroundImage = My.Resources.Resources.butongor2
        resources.ApplyResources(Me.Panel4, "Panel4")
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
        Me.Panel4.Name = "Panel4"
        'Label6
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        'Label5
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        'Label4
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        'Cikbutton
        Me.Cikbutton.BackColor = System.Drawing.Color.Transparent
        Me.Cikbutton.BackgroundImage = My.Resources.Resources.butongor
        resources.ApplyResources(Me.Cikbutton, "Cikbutton")
        Me.Cikbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cikbutton.ForeColor = System.Drawing.Color.DarkRed
        Me.Cikbutton.Name = "Cikbutton"
        Me.Cikbutton.TabStop = False
        Me.Cikbutton.UseVisualStyleBackColor = False
        'Degisbutton
        Me.Degisbutton.BackColor = System.Drawing.Color.Transparent
        Me.Degisbutton.BackgroundImage = My.Resources.Resources.butongor
        resources.ApplyResources(Me.Degisbutton, "Degisbutton")
        Me.Degisbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Degisbutton.Name = "Degisbutton"
        Me.Degisbutton.TabStop = False
        Me.Degisbutton.UseVisualStyleBackColor = False
        'Bulbutton
        Me.Bulbutton.BackColor = System.Drawing.Color.Transparent
        Me.Bulbutton.BackgroundImage = My.Resources.Resources.butongor
        resources.ApplyResources(Me.Bulbutton, "Bulbutton")
        Me.Bulbutton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Bulbutton.Name = "Bulbutton"
        Me.Bulbutton.TabStop = False
        Me.Bulbutton.UseVisualStyleBackColor = False
        'Ayricheck
        resources.ApplyResources(Me.Ayricheck, "Ayricheck")
        Me.Ayricheck.Checked = True
        Me.Ayricheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Ayricheck.Name = "Ayricheck"
        Me.Ayricheck.TabStop = False
        Me.Ayricheck.UseVisualStyleBackColor = True
        'Degistext
        resources.ApplyResources(Me.Degistext, "Degistext")
        Me.Degistext.Name = "Degistext"
        Me.Degistext.TabStop = False
        'Bultext
        resources.ApplyResources(Me.Bultext, "Bultext")
        Me.Bultext.Name = "Bultext"
        Me.Bultext.TabStop = False
        'TextBox2
        Me.TextBox2.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.TabStop = False
        'Panel5
        Me.Panel5.BackColor = System.Drawing.Color.LightBlue
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel5.Controls.Add(Me.NakliyeHes)
        Me.Panel5.Controls.Add(Me.Teklificmal)
        Me.Panel5.Controls.Add(Me.Birimfiyatmukayeseli)
        Me.Panel5.Controls.Add(Me.Mukayeseli)
        Me.Panel5.Controls.Add(Me.Goturubedelicmal)
        Me.Panel5.Controls.Add(Me.Tarifler)
        Me.Panel5.Controls.Add(Me.Mahal3)
        Me.Panel5.Controls.Add(Me.Mahal1)
        Me.Panel5.Controls.Add(Me.Metrajicmalbir)
        Me.Panel5.Controls.Add(Me.Pursantaj)
        Me.Panel5.Controls.Add(Me.Mahal2)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        'Birimfiyatmukayeseli
        Me.Birimfiyatmukayeseli.BackColor = System.Drawing.Color.White
        Me.Birimfiyatmukayeseli.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Birimfiyatmukayeseli.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Birimfiyatmukayeseli.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.Birimfiyatmukayeseli, "Birimfiyatmukayeseli")
        Me.Birimfiyatmukayeseli.ForeColor = System.Drawing.Color.Blue
        Me.Birimfiyatmukayeseli.Name = "Birimfiyatmukayeseli"
        Me.Birimfiyatmukayeseli.TabStop = False
        Me.Birimfiyatmukayeseli.UseVisualStyleBackColor = False
        'ComboBox3
        Me.ComboBox3.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.ComboBox3, "ComboBox3")
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.TabStop = False
        'ComboBox2
        Me.ComboBox2.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.TabStop = False
        'ComboBox4
        Me.ComboBox4.BackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.ComboBox4, "ComboBox4")
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.TabStop = False
        'ComboBox5
        Me.ComboBox5.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.ComboBox5, "ComboBox5")
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.TabStop = False
        'Kaydet_birfiy
        Me.Kaydet_birfiy.BackColor = System.Drawing.Color.Transparent
        Me.Kaydet_birfiy.BackgroundImage = My.Resources.Resources.butongor2
        resources.ApplyResources(Me.Kaydet_birfiy, "Kaydet_birfiy")
        Me.Kaydet_birfiy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydet_birfiy.FlatAppearance.BorderColor = System.Drawing.Color.PeachPuff
        Me.Kaydet_birfiy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightSteelBlue
        Me.Kaydet_birfiy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.Kaydet_birfiy.Name = "Kaydet_birfiy"
        Me.Kaydet_birfiy.TabStop = False
        Me.Kaydet_birfiy.UseVisualStyleBackColor = False
        'Kaydet_prf
        Me.Kaydet_prf.BackColor = System.Drawing.Color.Transparent
        Me.Kaydet_prf.BackgroundImage = My.Resources.Resources.butongor2
        resources.ApplyResources(Me.Kaydet_prf, "Kaydet_prf")
        Me.Kaydet_prf.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydet_prf.Name = "Kaydet_prf"
        Me.Kaydet_prf.TabStop = False
        Me.Kaydet_prf.UseVisualStyleBackColor = False
        'AxMSFlexGrid3
        resources.ApplyResources(Me.AxMSFlexGrid3, "AxMSFlexGrid3")
        Me.AxMSFlexGrid3.Name = "AxMSFlexGrid3"
        Me.AxMSFlexGrid3.OcxState = CType(resources.GetObject("AxMSFlexGrid3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid3.TabStop = False
        'AxMSFlexGrid2
        resources.ApplyResources(Me.AxMSFlexGrid2, "AxMSFlexGrid2")
        Me.AxMSFlexGrid2.Name = "AxMSFlexGrid2"
        Me.AxMSFlexGrid2.OcxState = CType(resources.GetObject("AxMSFlexGrid2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid2.TabStop = False
        'AxMSFlexGrid1
        resources.ApplyResources(Me.AxMSFlexGrid1, "AxMSFlexGrid1")
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        'ComboBox6
        resources.ApplyResources(Me.ComboBox6, "ComboBox6")
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Name = "ComboBox6"
        'AxMSFlexGrid4
        resources.ApplyResources(Me.AxMSFlexGrid4, "AxMSFlexGrid4")
        Me.AxMSFlexGrid4.Name = "AxMSFlexGrid4"
        Me.AxMSFlexGrid4.OcxState = CType(resources.GetObject("AxMSFlexGrid4.OcxState"), System.Windows.Forms.AxHost.State)
        'TextBox1
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabStop = False
        'imageList1
        Me.imageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        resources.ApplyResources(Me.imageList1, "imageList1")
        Me.imageList1.TransparentColor = System.Drawing.Color.Transparent
        'TextBox5
        resources.ApplyResources(Me.TextBox5, "TextBox5")
        Me.TextBox5.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "fonttipi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "Colorrengi", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox5.Font = My.MySettings.Default.fonttipi
        Me.TextBox5.ForeColor = My.MySettings.Default.Colorrengi
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.TabStop = False
        'ComboBox1
        Me.ComboBox1.BackColor = System.Drawing.Color.Azure
        Me.ComboBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "branssec", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.TabStop = False
        Me.ComboBox1.Text = My.MySettings.Default.branssec
        'ComboBox7
        Me.ComboBox7.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.ComboBox7, "ComboBox7")
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.TabStop = False
        'Kaydetyukbos
        Me.Kaydetyukbos.BackColor = System.Drawing.Color.Transparent
        Me.Kaydetyukbos.BackgroundImage = My.Resources.Resources.butongor2
        resources.ApplyResources(Me.Kaydetyukbos, "Kaydetyukbos")
        Me.Kaydetyukbos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydetyukbos.FlatAppearance.BorderColor = System.Drawing.Color.PeachPuff
        Me.Kaydetyukbos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightSteelBlue
        Me.Kaydetyukbos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.SkyBlue
        Me.Kaydetyukbos.Name = "Kaydetyukbos"
        Me.Kaydetyukbos.TabStop = False
        Me.Kaydetyukbos.UseVisualStyleBackColor = False
        'ComboBox9
        resources.ApplyResources(Me.ComboBox9, "ComboBox9")
        Me.ComboBox9.FormattingEnabled = True
        Me.ComboBox9.Name = "ComboBox9"
        'ComboBox8
        resources.ApplyResources(Me.ComboBox8, "ComboBox8")
        Me.ComboBox8.FormattingEnabled = True
        Me.ComboBox8.Name = "ComboBox8"
        'ComboBox10
        Me.ComboBox10.BackColor = System.Drawing.Color.Azure
        resources.ApplyResources(Me.ComboBox10, "ComboBox10")
        Me.ComboBox10.FormattingEnabled = True
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.TabStop = False
        'Kaydet_birfiy1
        Me.Kaydet_birfiy1.BackColor = System.Drawing.Color.Transparent
        Me.Kaydet_birfiy1.BackgroundImage = My.Resources.Resources.butongor2
        resources.ApplyResources(Me.Kaydet_birfiy1, "Kaydet_birfiy1")
        Me.Kaydet_birfiy1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydet_birfiy1.Name = "Kaydet_birfiy1"
        Me.Kaydet_birfiy1.TabStop = False
        Me.Kaydet_birfiy1.UseVisualStyleBackColor = False
        'Rayicyuk
        Me.Rayicyuk.BackColor = System.Drawing.Color.Transparent
        Me.Rayicyuk.BackgroundImage = My.Resources.Resources.butongor2
        resources.ApplyResources(Me.Rayicyuk, "Rayicyuk")
        Me.Rayicyuk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Rayicyuk.Name = "Rayicyuk"
        Me.Rayicyuk.TabStop = False
        Me.Rayicyuk.UseVisualStyleBackColor = False
        'Pozyuk
        Me.Pozyuk.BackColor = System.Drawing.Color.Transparent
        Me.Pozyuk.BackgroundImage = My.Resources.Resources.butongor2
        resources.ApplyResources(Me.Pozyuk, "Pozyuk")
        Me.Pozyuk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Pozyuk.FlatAppearance.BorderColor = System.Drawing.Color.Peru
        Me.Pozyuk.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Red
        Me.Pozyuk.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightSteelBlue
        Me.Pozyuk.Name = "Pozyuk"
        Me.Pozyuk.TabStop = False
        Me.Pozyuk.UseVisualStyleBackColor = False
        'Insaat_metraj
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Pozyuk)
        Me.Controls.Add(Me.Rayicyuk)
        Me.Controls.Add(Me.Kaydet_birfiy1)
        Me.Controls.Add(Me.ComboBox10)
        Me.Controls.Add(Me.ComboBox9)
        Me.Controls.Add(Me.ComboBox8)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.Kaydetyukbos)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.AxMSFlexGrid4)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.Kaydet_prf)
        Me.Controls.Add(Me.Kaydet_birfiy)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.AxMSFlexGrid3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.AxMSFlexGrid2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Anasayfa)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Calismakitap)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.HelpButton = True
        Me.Name = "Insaat_metraj"
        Me.panel2.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        CType(Me.AxMSFlexGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
