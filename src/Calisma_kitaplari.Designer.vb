Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.label7 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.panel5 = New System.Windows.Forms.Panel()
        Me.Yilsecimi = New System.Windows.Forms.Button()
        Me.Yeniisac = New System.Windows.Forms.Button()
        Me.Isismidegis = New System.Windows.Forms.Button()
        Me.Isisil = New System.Windows.Forms.Button()
        Me.Isesifregir = New System.Windows.Forms.Button()
        Me.Isinsifrekaldir = New System.Windows.Forms.Button()
        Me.Isinsifredegis = New System.Windows.Forms.Button()
        Me.panel6 = New System.Windows.Forms.Panel()
        Me.Isdosyayedekle = New System.Windows.Forms.Button()
        Me.Yedekledigimisler = New System.Windows.Forms.Button()
        Me.Isiyukle = New System.Windows.Forms.Button()
        Me.Yedekisisil = New System.Windows.Forms.Button()
        Me.Yedekcik = New System.Windows.Forms.Button()
        Me.label2 = New System.Windows.Forms.Label()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.Insaatisleri = New System.Windows.Forms.Button()
        Me.Tesisatisleri = New System.Windows.Forms.Button()
        Me.Elektrikisleri = New System.Windows.Forms.Button()
        Me.Tefrisisleri = New System.Windows.Forms.Button()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.Malzemeiscilik = New System.Windows.Forms.Button()
        Me.Icmalsay = New System.Windows.Forms.Button()
        Me.Yazieditim = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.panel3 = New System.Windows.Forms.Panel()
        Me.Artanimalat = New System.Windows.Forms.Button()
        Me.Anahtarhakedis = New System.Windows.Forms.Button()
        Me.Teklifhakedis = New System.Windows.Forms.Button()
        Me.Hakedissayfa = New System.Windows.Forms.Button()
        Me.Kabullerac = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Sikkullanekle = New System.Windows.Forms.Button()
        Me.Sikkullancikar = New System.Windows.Forms.Button()
        Me.label5 = New System.Windows.Forms.Label()
        Me.panel4 = New System.Windows.Forms.Panel()
        Me.Insaatmukayeseli = New System.Windows.Forms.Button()
        Me.Tesisatmukayeseli = New System.Windows.Forms.Button()
        Me.Elektrikmukayeseli = New System.Windows.Forms.Button()
        Me.Tefrismukayeseli = New System.Windows.Forms.Button()
        Me.panel7 = New System.Windows.Forms.Panel()
        Me.Insmuksifir = New System.Windows.Forms.Button()
        Me.Tekmuksifir = New System.Windows.Forms.Button()
        Me.Elekmuksifir = New System.Windows.Forms.Button()
        Me.Tefrismuksifir = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Veribank = New System.Windows.Forms.Button()
        Me.Guncelleme = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Anasayfa = New System.Windows.Forms.Button()
        Me.Cikis = New System.Windows.Forms.Button()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.panel5.SuspendLayout()
        Me.panel6.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel3.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.panel4.SuspendLayout()
        Me.panel7.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SuspendLayout()
        '
        'label7
        '
        Me.label7.BackColor = System.Drawing.Color.Transparent
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label7.Location = New System.Drawing.Point(20, 10)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(1000, 30)
        Me.label7.TabIndex = 1
        Me.label7.Text = "ÇALIŞMA KİTAPLARI"
        Me.label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel8.Controls.Add(Me.label1)
        Me.Panel8.Controls.Add(Me.Combo1)
        Me.Panel8.Location = New System.Drawing.Point(20, 50)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(660, 80)
        Me.Panel8.TabIndex = 2
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label1.Location = New System.Drawing.Point(8, 6)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(644, 22)
        Me.label1.TabIndex = 3
        Me.label1.Text = "ÇALIŞMAK İSTEDİĞİNİZ İŞ DOSYALARI"
        '
        'Combo1
        '
        Me.Combo1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Combo1.Location = New System.Drawing.Point(8, 38)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(644, 26)
        Me.Combo1.TabIndex = 4
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel10.Controls.Add(Me.Label3)
        Me.Panel10.Controls.Add(Me.Combo2)
        Me.Panel10.Location = New System.Drawing.Point(700, 50)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(320, 80)
        Me.Panel10.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(304, 22)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "SIK KULLANDIĞIM İŞ DOSYALARI"
        '
        'Combo2
        '
        Me.Combo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Combo2.Location = New System.Drawing.Point(8, 38)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(304, 26)
        Me.Combo2.TabIndex = 7
        '
        'label6
        '
        Me.label6.BackColor = System.Drawing.Color.Transparent
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label6.Location = New System.Drawing.Point(20, 140)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(320, 22)
        Me.label6.TabIndex = 8
        Me.label6.Text = "İŞ DOSYASI"
        '
        'panel5
        '
        Me.panel5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.panel5.Controls.Add(Me.Yilsecimi)
        Me.panel5.Controls.Add(Me.Yeniisac)
        Me.panel5.Controls.Add(Me.Isismidegis)
        Me.panel5.Controls.Add(Me.Isisil)
        Me.panel5.Controls.Add(Me.Isesifregir)
        Me.panel5.Controls.Add(Me.Isinsifrekaldir)
        Me.panel5.Controls.Add(Me.Isinsifredegis)
        Me.panel5.Location = New System.Drawing.Point(20, 165)
        Me.panel5.Name = "panel5"
        Me.panel5.Size = New System.Drawing.Size(320, 204)
        Me.panel5.TabIndex = 9
        '
        'Yilsecimi
        '
        Me.Yilsecimi.BackColor = System.Drawing.Color.White
        Me.Yilsecimi.BackgroundImage = My.Resources.Resources.butongor2
        Me.Yilsecimi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Yilsecimi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Yilsecimi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Yilsecimi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Yilsecimi.Location = New System.Drawing.Point(5, 5)
        Me.Yilsecimi.Name = "Yilsecimi"
        Me.Yilsecimi.Size = New System.Drawing.Size(150, 44)
        Me.Yilsecimi.TabIndex = 10
        Me.Yilsecimi.TabStop = False
        Me.Yilsecimi.Text = "YIL SEÇİMİ"
        Me.Yilsecimi.UseVisualStyleBackColor = False
        '
        'Yeniisac
        '
        Me.Yeniisac.BackColor = System.Drawing.Color.White
        Me.Yeniisac.BackgroundImage = My.Resources.Resources.butongor2
        Me.Yeniisac.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Yeniisac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Yeniisac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Yeniisac.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Yeniisac.Location = New System.Drawing.Point(160, 5)
        Me.Yeniisac.Name = "Yeniisac"
        Me.Yeniisac.Size = New System.Drawing.Size(150, 44)
        Me.Yeniisac.TabIndex = 11
        Me.Yeniisac.TabStop = False
        Me.Yeniisac.Text = "YENİ İŞ DOSYASI AÇ"
        Me.Yeniisac.UseVisualStyleBackColor = False
        '
        'Isismidegis
        '
        Me.Isismidegis.BackColor = System.Drawing.Color.White
        Me.Isismidegis.BackgroundImage = My.Resources.Resources.butongor2
        Me.Isismidegis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Isismidegis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Isismidegis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Isismidegis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Isismidegis.Location = New System.Drawing.Point(5, 55)
        Me.Isismidegis.Name = "Isismidegis"
        Me.Isismidegis.Size = New System.Drawing.Size(150, 44)
        Me.Isismidegis.TabIndex = 12
        Me.Isismidegis.TabStop = False
        Me.Isismidegis.Text = "İŞİN ADINI DEĞİŞTİR"
        Me.Isismidegis.UseVisualStyleBackColor = False
        '
        'Isisil
        '
        Me.Isisil.BackColor = System.Drawing.Color.White
        Me.Isisil.BackgroundImage = My.Resources.Resources.butongor2
        Me.Isisil.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Isisil.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Isisil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Isisil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Isisil.Location = New System.Drawing.Point(160, 55)
        Me.Isisil.Name = "Isisil"
        Me.Isisil.Size = New System.Drawing.Size(150, 44)
        Me.Isisil.TabIndex = 13
        Me.Isisil.TabStop = False
        Me.Isisil.Text = "İŞİ SİL"
        Me.Isisil.UseVisualStyleBackColor = False
        '
        'Isesifregir
        '
        Me.Isesifregir.BackColor = System.Drawing.Color.White
        Me.Isesifregir.BackgroundImage = My.Resources.Resources.butongor2
        Me.Isesifregir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Isesifregir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Isesifregir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Isesifregir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Isesifregir.Location = New System.Drawing.Point(5, 105)
        Me.Isesifregir.Name = "Isesifregir"
        Me.Isesifregir.Size = New System.Drawing.Size(150, 44)
        Me.Isesifregir.TabIndex = 14
        Me.Isesifregir.TabStop = False
        Me.Isesifregir.Text = "İŞE ŞİFRE GİR"
        Me.Isesifregir.UseVisualStyleBackColor = False
        '
        'Isinsifrekaldir
        '
        Me.Isinsifrekaldir.BackColor = System.Drawing.Color.White
        Me.Isinsifrekaldir.BackgroundImage = My.Resources.Resources.butongor2
        Me.Isinsifrekaldir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Isinsifrekaldir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Isinsifrekaldir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Isinsifrekaldir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Isinsifrekaldir.Location = New System.Drawing.Point(160, 105)
        Me.Isinsifrekaldir.Name = "Isinsifrekaldir"
        Me.Isinsifrekaldir.Size = New System.Drawing.Size(150, 44)
        Me.Isinsifrekaldir.TabIndex = 15
        Me.Isinsifrekaldir.TabStop = False
        Me.Isinsifrekaldir.Text = "İŞİN ŞİFRESİNİ KALDIR"
        Me.Isinsifrekaldir.UseVisualStyleBackColor = False
        '
        'Isinsifredegis
        '
        Me.Isinsifredegis.BackColor = System.Drawing.Color.White
        Me.Isinsifredegis.BackgroundImage = My.Resources.Resources.butongor2
        Me.Isinsifredegis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Isinsifredegis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Isinsifredegis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Isinsifredegis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Isinsifredegis.Location = New System.Drawing.Point(5, 155)
        Me.Isinsifredegis.Name = "Isinsifredegis"
        Me.Isinsifredegis.Size = New System.Drawing.Size(150, 44)
        Me.Isinsifredegis.TabIndex = 16
        Me.Isinsifredegis.TabStop = False
        Me.Isinsifredegis.Text = "İŞİN ŞİFRESİNİ DEĞİŞTİR"
        Me.Isinsifredegis.UseVisualStyleBackColor = False
        '
        'panel6
        '
        Me.panel6.BackColor = System.Drawing.Color.LightSteelBlue
        Me.panel6.Controls.Add(Me.Isdosyayedekle)
        Me.panel6.Controls.Add(Me.Yedekledigimisler)
        Me.panel6.Controls.Add(Me.Isiyukle)
        Me.panel6.Controls.Add(Me.Yedekisisil)
        Me.panel6.Controls.Add(Me.Yedekcik)
        Me.panel6.Location = New System.Drawing.Point(20, 385)
        Me.panel6.Name = "panel6"
        Me.panel6.Size = New System.Drawing.Size(320, 154)
        Me.panel6.TabIndex = 17
        '
        'Isdosyayedekle
        '
        Me.Isdosyayedekle.BackColor = System.Drawing.Color.White
        Me.Isdosyayedekle.BackgroundImage = My.Resources.Resources.butongor2
        Me.Isdosyayedekle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Isdosyayedekle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Isdosyayedekle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Isdosyayedekle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Isdosyayedekle.Location = New System.Drawing.Point(5, 5)
        Me.Isdosyayedekle.Name = "Isdosyayedekle"
        Me.Isdosyayedekle.Size = New System.Drawing.Size(150, 44)
        Me.Isdosyayedekle.TabIndex = 18
        Me.Isdosyayedekle.TabStop = False
        Me.Isdosyayedekle.Text = "İŞ DOSYASINI YEDEKLE"
        Me.Isdosyayedekle.UseVisualStyleBackColor = False
        '
        'Yedekledigimisler
        '
        Me.Yedekledigimisler.BackColor = System.Drawing.Color.White
        Me.Yedekledigimisler.BackgroundImage = My.Resources.Resources.butongor2
        Me.Yedekledigimisler.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Yedekledigimisler.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Yedekledigimisler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Yedekledigimisler.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Yedekledigimisler.Location = New System.Drawing.Point(160, 5)
        Me.Yedekledigimisler.Name = "Yedekledigimisler"
        Me.Yedekledigimisler.Size = New System.Drawing.Size(150, 44)
        Me.Yedekledigimisler.TabIndex = 19
        Me.Yedekledigimisler.TabStop = False
        Me.Yedekledigimisler.Text = "YEDEKLEDİĞİM İŞLER"
        Me.Yedekledigimisler.UseVisualStyleBackColor = False
        '
        'Isiyukle
        '
        Me.Isiyukle.BackColor = System.Drawing.Color.White
        Me.Isiyukle.BackgroundImage = My.Resources.Resources.butongor2
        Me.Isiyukle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Isiyukle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Isiyukle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Isiyukle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Isiyukle.Location = New System.Drawing.Point(5, 55)
        Me.Isiyukle.Name = "Isiyukle"
        Me.Isiyukle.Size = New System.Drawing.Size(150, 44)
        Me.Isiyukle.TabIndex = 20
        Me.Isiyukle.TabStop = False
        Me.Isiyukle.Text = "İŞİ GERİ YÜKLE"
        Me.Isiyukle.UseVisualStyleBackColor = False
        Me.Isiyukle.Visible = False
        '
        'Yedekisisil
        '
        Me.Yedekisisil.BackColor = System.Drawing.Color.White
        Me.Yedekisisil.BackgroundImage = My.Resources.Resources.butongor2
        Me.Yedekisisil.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Yedekisisil.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Yedekisisil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Yedekisisil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Yedekisisil.Location = New System.Drawing.Point(160, 55)
        Me.Yedekisisil.Name = "Yedekisisil"
        Me.Yedekisisil.Size = New System.Drawing.Size(150, 44)
        Me.Yedekisisil.TabIndex = 21
        Me.Yedekisisil.TabStop = False
        Me.Yedekisisil.Text = "YEDEKTEKİ İŞİ SİL"
        Me.Yedekisisil.UseVisualStyleBackColor = False
        Me.Yedekisisil.Visible = False
        '
        'Yedekcik
        '
        Me.Yedekcik.BackColor = System.Drawing.Color.White
        Me.Yedekcik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Yedekcik.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Yedekcik.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Yedekcik.Location = New System.Drawing.Point(5, 105)
        Me.Yedekcik.Name = "Yedekcik"
        Me.Yedekcik.Size = New System.Drawing.Size(150, 44)
        Me.Yedekcik.TabIndex = 22
        Me.Yedekcik.TabStop = False
        Me.Yedekcik.Text = "YEDEKLEMEDEN ÇIK"
        Me.Yedekcik.UseVisualStyleBackColor = False
        Me.Yedekcik.Visible = False
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label2.Location = New System.Drawing.Point(360, 140)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(320, 22)
        Me.label2.TabIndex = 23
        Me.label2.Text = "YAKLAŞIK MALİYET"
        '
        'panel1
        '
        Me.panel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.panel1.Controls.Add(Me.Insaatisleri)
        Me.panel1.Controls.Add(Me.Tesisatisleri)
        Me.panel1.Controls.Add(Me.Elektrikisleri)
        Me.panel1.Controls.Add(Me.Tefrisisleri)
        Me.panel1.Location = New System.Drawing.Point(360, 165)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(320, 104)
        Me.panel1.TabIndex = 24
        '
        'Insaatisleri
        '
        Me.Insaatisleri.BackColor = System.Drawing.Color.White
        Me.Insaatisleri.BackgroundImage = My.Resources.Resources.butongor2
        Me.Insaatisleri.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Insaatisleri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Insaatisleri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaatisleri.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaatisleri.Location = New System.Drawing.Point(5, 5)
        Me.Insaatisleri.Name = "Insaatisleri"
        Me.Insaatisleri.Size = New System.Drawing.Size(150, 44)
        Me.Insaatisleri.TabIndex = 25
        Me.Insaatisleri.TabStop = False
        Me.Insaatisleri.Text = "İNŞAAT İŞLERİ"
        Me.Insaatisleri.UseVisualStyleBackColor = False
        '
        'Tesisatisleri
        '
        Me.Tesisatisleri.BackColor = System.Drawing.Color.White
        Me.Tesisatisleri.BackgroundImage = My.Resources.Resources.butongor2
        Me.Tesisatisleri.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tesisatisleri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tesisatisleri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisatisleri.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisatisleri.Location = New System.Drawing.Point(160, 5)
        Me.Tesisatisleri.Name = "Tesisatisleri"
        Me.Tesisatisleri.Size = New System.Drawing.Size(150, 44)
        Me.Tesisatisleri.TabIndex = 26
        Me.Tesisatisleri.TabStop = False
        Me.Tesisatisleri.Text = "TESİSAT İŞLERİ"
        Me.Tesisatisleri.UseVisualStyleBackColor = False
        '
        'Elektrikisleri
        '
        Me.Elektrikisleri.BackColor = System.Drawing.Color.White
        Me.Elektrikisleri.BackgroundImage = My.Resources.Resources.butongor2
        Me.Elektrikisleri.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Elektrikisleri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Elektrikisleri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikisleri.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikisleri.Location = New System.Drawing.Point(5, 55)
        Me.Elektrikisleri.Name = "Elektrikisleri"
        Me.Elektrikisleri.Size = New System.Drawing.Size(150, 44)
        Me.Elektrikisleri.TabIndex = 27
        Me.Elektrikisleri.TabStop = False
        Me.Elektrikisleri.Text = "ELEKTRİK İŞLERİ"
        Me.Elektrikisleri.UseVisualStyleBackColor = False
        '
        'Tefrisisleri
        '
        Me.Tefrisisleri.BackColor = System.Drawing.Color.White
        Me.Tefrisisleri.BackgroundImage = My.Resources.Resources.butongor2
        Me.Tefrisisleri.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tefrisisleri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tefrisisleri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrisisleri.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrisisleri.Location = New System.Drawing.Point(160, 55)
        Me.Tefrisisleri.Name = "Tefrisisleri"
        Me.Tefrisisleri.Size = New System.Drawing.Size(150, 44)
        Me.Tefrisisleri.TabIndex = 28
        Me.Tefrisisleri.TabStop = False
        Me.Tefrisisleri.Text = "TEFRİŞ-PEYZAJ İŞLERİ"
        Me.Tefrisisleri.UseVisualStyleBackColor = False
        '
        'panel2
        '
        Me.panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.panel2.Controls.Add(Me.Malzemeiscilik)
        Me.panel2.Controls.Add(Me.Icmalsay)
        Me.panel2.Controls.Add(Me.Yazieditim)
        Me.panel2.Location = New System.Drawing.Point(360, 285)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(320, 104)
        Me.panel2.TabIndex = 29
        '
        'Malzemeiscilik
        '
        Me.Malzemeiscilik.BackColor = System.Drawing.Color.White
        Me.Malzemeiscilik.BackgroundImage = My.Resources.Resources.butongor2
        Me.Malzemeiscilik.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Malzemeiscilik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Malzemeiscilik.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Malzemeiscilik.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Malzemeiscilik.Location = New System.Drawing.Point(5, 5)
        Me.Malzemeiscilik.Name = "Malzemeiscilik"
        Me.Malzemeiscilik.Size = New System.Drawing.Size(150, 44)
        Me.Malzemeiscilik.TabIndex = 30
        Me.Malzemeiscilik.TabStop = False
        Me.Malzemeiscilik.Text = "MALZEME-İŞÇİLİK VERİLERİ"
        Me.Malzemeiscilik.UseVisualStyleBackColor = False
        '
        'Icmalsay
        '
        Me.Icmalsay.BackColor = System.Drawing.Color.White
        Me.Icmalsay.BackgroundImage = My.Resources.Resources.butongor2
        Me.Icmalsay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Icmalsay.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Icmalsay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Icmalsay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Icmalsay.Location = New System.Drawing.Point(160, 5)
        Me.Icmalsay.Name = "Icmalsay"
        Me.Icmalsay.Size = New System.Drawing.Size(150, 44)
        Me.Icmalsay.TabIndex = 31
        Me.Icmalsay.TabStop = False
        Me.Icmalsay.Text = "İCMAL, ŞARTNAMELER, İŞ PROGRAMLARI"
        Me.Icmalsay.UseVisualStyleBackColor = False
        '
        'Yazieditim
        '
        Me.Yazieditim.BackColor = System.Drawing.Color.White
        Me.Yazieditim.BackgroundImage = My.Resources.Resources.butongor2
        Me.Yazieditim.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Yazieditim.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Yazieditim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Yazieditim.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Yazieditim.Location = New System.Drawing.Point(5, 55)
        Me.Yazieditim.Name = "Yazieditim"
        Me.Yazieditim.Size = New System.Drawing.Size(150, 44)
        Me.Yazieditim.TabIndex = 32
        Me.Yazieditim.TabStop = False
        Me.Yazieditim.Text = "RAPOR"
        Me.Yazieditim.UseVisualStyleBackColor = False
        '
        'label4
        '
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label4.Location = New System.Drawing.Point(360, 405)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(320, 22)
        Me.label4.TabIndex = 33
        Me.label4.Text = "HAKEDİŞ"
        '
        'panel3
        '
        Me.panel3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.panel3.Controls.Add(Me.Artanimalat)
        Me.panel3.Controls.Add(Me.Anahtarhakedis)
        Me.panel3.Controls.Add(Me.Teklifhakedis)
        Me.panel3.Controls.Add(Me.Hakedissayfa)
        Me.panel3.Controls.Add(Me.Kabullerac)
        Me.panel3.Location = New System.Drawing.Point(360, 430)
        Me.panel3.Name = "panel3"
        Me.panel3.Size = New System.Drawing.Size(320, 154)
        Me.panel3.TabIndex = 34
        '
        'Artanimalat
        '
        Me.Artanimalat.BackColor = System.Drawing.Color.White
        Me.Artanimalat.BackgroundImage = My.Resources.Resources.butongor2
        Me.Artanimalat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Artanimalat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Artanimalat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Artanimalat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Artanimalat.Location = New System.Drawing.Point(5, 5)
        Me.Artanimalat.Name = "Artanimalat"
        Me.Artanimalat.Size = New System.Drawing.Size(150, 44)
        Me.Artanimalat.TabIndex = 35
        Me.Artanimalat.TabStop = False
        Me.Artanimalat.Text = "ARTAN İMALAT, FİYAT TUTANAĞI"
        Me.Artanimalat.UseVisualStyleBackColor = False
        '
        'Anahtarhakedis
        '
        Me.Anahtarhakedis.BackColor = System.Drawing.Color.White
        Me.Anahtarhakedis.BackgroundImage = My.Resources.Resources.butongor2
        Me.Anahtarhakedis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Anahtarhakedis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Anahtarhakedis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Anahtarhakedis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Anahtarhakedis.Location = New System.Drawing.Point(160, 5)
        Me.Anahtarhakedis.Name = "Anahtarhakedis"
        Me.Anahtarhakedis.Size = New System.Drawing.Size(150, 44)
        Me.Anahtarhakedis.TabIndex = 36
        Me.Anahtarhakedis.TabStop = False
        Me.Anahtarhakedis.Text = "ANAHTAR TESLİMİ HAKEDİŞ"
        Me.Anahtarhakedis.UseVisualStyleBackColor = False
        '
        'Teklifhakedis
        '
        Me.Teklifhakedis.BackColor = System.Drawing.Color.White
        Me.Teklifhakedis.BackgroundImage = My.Resources.Resources.butongor2
        Me.Teklifhakedis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Teklifhakedis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Teklifhakedis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Teklifhakedis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Teklifhakedis.Location = New System.Drawing.Point(5, 55)
        Me.Teklifhakedis.Name = "Teklifhakedis"
        Me.Teklifhakedis.Size = New System.Drawing.Size(150, 44)
        Me.Teklifhakedis.TabIndex = 37
        Me.Teklifhakedis.TabStop = False
        Me.Teklifhakedis.Text = "TEKLİF BİRİM FİYAT HAKEDİŞ"
        Me.Teklifhakedis.UseVisualStyleBackColor = False
        '
        'Hakedissayfa
        '
        Me.Hakedissayfa.BackColor = System.Drawing.Color.White
        Me.Hakedissayfa.BackgroundImage = My.Resources.Resources.butongor2
        Me.Hakedissayfa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Hakedissayfa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Hakedissayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Hakedissayfa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Hakedissayfa.Location = New System.Drawing.Point(160, 55)
        Me.Hakedissayfa.Name = "Hakedissayfa"
        Me.Hakedissayfa.Size = New System.Drawing.Size(150, 44)
        Me.Hakedissayfa.TabIndex = 38
        Me.Hakedissayfa.TabStop = False
        Me.Hakedissayfa.Text = "HAKEDİŞ İÇ SAYFA, KAPAK, FİYAT FARKI"
        Me.Hakedissayfa.UseVisualStyleBackColor = False
        '
        'Kabullerac
        '
        Me.Kabullerac.BackColor = System.Drawing.Color.White
        Me.Kabullerac.BackgroundImage = My.Resources.Resources.butongor2
        Me.Kabullerac.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Kabullerac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kabullerac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kabullerac.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Kabullerac.Location = New System.Drawing.Point(5, 105)
        Me.Kabullerac.Name = "Kabullerac"
        Me.Kabullerac.Size = New System.Drawing.Size(150, 44)
        Me.Kabullerac.TabIndex = 39
        Me.Kabullerac.TabStop = False
        Me.Kabullerac.Text = "KABULLER"
        Me.Kabullerac.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel11.Controls.Add(Me.Sikkullanekle)
        Me.Panel11.Controls.Add(Me.Sikkullancikar)
        Me.Panel11.Location = New System.Drawing.Point(700, 140)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(320, 54)
        Me.Panel11.TabIndex = 40
        '
        'Sikkullanekle
        '
        Me.Sikkullanekle.BackColor = System.Drawing.Color.White
        Me.Sikkullanekle.BackgroundImage = My.Resources.Resources.butongor2
        Me.Sikkullanekle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Sikkullanekle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Sikkullanekle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Sikkullanekle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Sikkullanekle.Location = New System.Drawing.Point(5, 5)
        Me.Sikkullanekle.Name = "Sikkullanekle"
        Me.Sikkullanekle.Size = New System.Drawing.Size(150, 44)
        Me.Sikkullanekle.TabIndex = 41
        Me.Sikkullanekle.TabStop = False
        Me.Sikkullanekle.Text = "SIK KULLANILANLARA EKLE"
        Me.Sikkullanekle.UseVisualStyleBackColor = False
        '
        'Sikkullancikar
        '
        Me.Sikkullancikar.BackColor = System.Drawing.Color.White
        Me.Sikkullancikar.BackgroundImage = My.Resources.Resources.butongor2
        Me.Sikkullancikar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Sikkullancikar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Sikkullancikar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Sikkullancikar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Sikkullancikar.Location = New System.Drawing.Point(160, 5)
        Me.Sikkullancikar.Name = "Sikkullancikar"
        Me.Sikkullancikar.Size = New System.Drawing.Size(150, 44)
        Me.Sikkullancikar.TabIndex = 42
        Me.Sikkullancikar.TabStop = False
        Me.Sikkullancikar.Text = "SIK KULLANILANLARDAN ÇIKAR"
        Me.Sikkullancikar.UseVisualStyleBackColor = False
        '
        'label5
        '
        Me.label5.BackColor = System.Drawing.Color.Transparent
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label5.Location = New System.Drawing.Point(700, 205)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(320, 22)
        Me.label5.TabIndex = 43
        Me.label5.Text = "MUKAYESELİ"
        '
        'panel4
        '
        Me.panel4.BackColor = System.Drawing.Color.LightSteelBlue
        Me.panel4.Controls.Add(Me.Insaatmukayeseli)
        Me.panel4.Controls.Add(Me.Tesisatmukayeseli)
        Me.panel4.Controls.Add(Me.Elektrikmukayeseli)
        Me.panel4.Controls.Add(Me.Tefrismukayeseli)
        Me.panel4.Location = New System.Drawing.Point(700, 230)
        Me.panel4.Name = "panel4"
        Me.panel4.Size = New System.Drawing.Size(320, 104)
        Me.panel4.TabIndex = 44
        '
        'Insaatmukayeseli
        '
        Me.Insaatmukayeseli.BackColor = System.Drawing.Color.White
        Me.Insaatmukayeseli.BackgroundImage = My.Resources.Resources.butongor2
        Me.Insaatmukayeseli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Insaatmukayeseli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Insaatmukayeseli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insaatmukayeseli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insaatmukayeseli.Location = New System.Drawing.Point(5, 5)
        Me.Insaatmukayeseli.Name = "Insaatmukayeseli"
        Me.Insaatmukayeseli.Size = New System.Drawing.Size(150, 44)
        Me.Insaatmukayeseli.TabIndex = 45
        Me.Insaatmukayeseli.TabStop = False
        Me.Insaatmukayeseli.Text = "İNŞAAT MUKAYESELİ"
        Me.Insaatmukayeseli.UseVisualStyleBackColor = False
        '
        'Tesisatmukayeseli
        '
        Me.Tesisatmukayeseli.BackColor = System.Drawing.Color.White
        Me.Tesisatmukayeseli.BackgroundImage = My.Resources.Resources.butongor2
        Me.Tesisatmukayeseli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tesisatmukayeseli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tesisatmukayeseli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tesisatmukayeseli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tesisatmukayeseli.Location = New System.Drawing.Point(160, 5)
        Me.Tesisatmukayeseli.Name = "Tesisatmukayeseli"
        Me.Tesisatmukayeseli.Size = New System.Drawing.Size(150, 44)
        Me.Tesisatmukayeseli.TabIndex = 46
        Me.Tesisatmukayeseli.TabStop = False
        Me.Tesisatmukayeseli.Text = "TESİSAT MUKAYESELİ"
        Me.Tesisatmukayeseli.UseVisualStyleBackColor = False
        '
        'Elektrikmukayeseli
        '
        Me.Elektrikmukayeseli.BackColor = System.Drawing.Color.White
        Me.Elektrikmukayeseli.BackgroundImage = My.Resources.Resources.butongor2
        Me.Elektrikmukayeseli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Elektrikmukayeseli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Elektrikmukayeseli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elektrikmukayeseli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elektrikmukayeseli.Location = New System.Drawing.Point(5, 55)
        Me.Elektrikmukayeseli.Name = "Elektrikmukayeseli"
        Me.Elektrikmukayeseli.Size = New System.Drawing.Size(150, 44)
        Me.Elektrikmukayeseli.TabIndex = 47
        Me.Elektrikmukayeseli.TabStop = False
        Me.Elektrikmukayeseli.Text = "ELEKTRİK MUKAYESELİ"
        Me.Elektrikmukayeseli.UseVisualStyleBackColor = False
        '
        'Tefrismukayeseli
        '
        Me.Tefrismukayeseli.BackColor = System.Drawing.Color.White
        Me.Tefrismukayeseli.BackgroundImage = My.Resources.Resources.butongor2
        Me.Tefrismukayeseli.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tefrismukayeseli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tefrismukayeseli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrismukayeseli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrismukayeseli.Location = New System.Drawing.Point(160, 55)
        Me.Tefrismukayeseli.Name = "Tefrismukayeseli"
        Me.Tefrismukayeseli.Size = New System.Drawing.Size(150, 44)
        Me.Tefrismukayeseli.TabIndex = 48
        Me.Tefrismukayeseli.TabStop = False
        Me.Tefrismukayeseli.Text = "TEFRİŞ-PEYZAJ MUKAYESELİ"
        Me.Tefrismukayeseli.UseVisualStyleBackColor = False
        '
        'panel7
        '
        Me.panel7.BackColor = System.Drawing.Color.LightSteelBlue
        Me.panel7.Controls.Add(Me.Insmuksifir)
        Me.panel7.Controls.Add(Me.Tekmuksifir)
        Me.panel7.Controls.Add(Me.Elekmuksifir)
        Me.panel7.Controls.Add(Me.Tefrismuksifir)
        Me.panel7.Location = New System.Drawing.Point(700, 350)
        Me.panel7.Name = "panel7"
        Me.panel7.Size = New System.Drawing.Size(320, 104)
        Me.panel7.TabIndex = 49
        '
        'Insmuksifir
        '
        Me.Insmuksifir.BackColor = System.Drawing.Color.White
        Me.Insmuksifir.BackgroundImage = My.Resources.Resources.butongor2
        Me.Insmuksifir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Insmuksifir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Insmuksifir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Insmuksifir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Insmuksifir.Location = New System.Drawing.Point(5, 5)
        Me.Insmuksifir.Name = "Insmuksifir"
        Me.Insmuksifir.Size = New System.Drawing.Size(150, 44)
        Me.Insmuksifir.TabIndex = 50
        Me.Insmuksifir.TabStop = False
        Me.Insmuksifir.Text = "İNŞAAT MUKAYESELİ SIFIRLA"
        Me.Insmuksifir.UseVisualStyleBackColor = False
        '
        'Tekmuksifir
        '
        Me.Tekmuksifir.BackColor = System.Drawing.Color.White
        Me.Tekmuksifir.BackgroundImage = My.Resources.Resources.butongor2
        Me.Tekmuksifir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tekmuksifir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tekmuksifir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tekmuksifir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tekmuksifir.Location = New System.Drawing.Point(160, 5)
        Me.Tekmuksifir.Name = "Tekmuksifir"
        Me.Tekmuksifir.Size = New System.Drawing.Size(150, 44)
        Me.Tekmuksifir.TabIndex = 51
        Me.Tekmuksifir.TabStop = False
        Me.Tekmuksifir.Text = "TESİSAT MUKAYESELİ SIFIRLA"
        Me.Tekmuksifir.UseVisualStyleBackColor = False
        '
        'Elekmuksifir
        '
        Me.Elekmuksifir.BackColor = System.Drawing.Color.White
        Me.Elekmuksifir.BackgroundImage = My.Resources.Resources.butongor2
        Me.Elekmuksifir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Elekmuksifir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Elekmuksifir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Elekmuksifir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Elekmuksifir.Location = New System.Drawing.Point(5, 55)
        Me.Elekmuksifir.Name = "Elekmuksifir"
        Me.Elekmuksifir.Size = New System.Drawing.Size(150, 44)
        Me.Elekmuksifir.TabIndex = 52
        Me.Elekmuksifir.TabStop = False
        Me.Elekmuksifir.Text = "ELEKTRİK MUKAYESELİ SIFIRLA"
        Me.Elekmuksifir.UseVisualStyleBackColor = False
        '
        'Tefrismuksifir
        '
        Me.Tefrismuksifir.BackColor = System.Drawing.Color.White
        Me.Tefrismuksifir.BackgroundImage = My.Resources.Resources.butongor2
        Me.Tefrismuksifir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tefrismuksifir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tefrismuksifir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tefrismuksifir.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tefrismuksifir.Location = New System.Drawing.Point(160, 55)
        Me.Tefrismuksifir.Name = "Tefrismuksifir"
        Me.Tefrismuksifir.Size = New System.Drawing.Size(150, 44)
        Me.Tefrismuksifir.TabIndex = 53
        Me.Tefrismuksifir.TabStop = False
        Me.Tefrismuksifir.Text = "TEFRİŞ-PEYZAJ MUKAYESELİ SIFIRLA"
        Me.Tefrismuksifir.UseVisualStyleBackColor = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel12.Controls.Add(Me.Veribank)
        Me.Panel12.Controls.Add(Me.Guncelleme)
        Me.Panel12.Location = New System.Drawing.Point(700, 470)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(320, 54)
        Me.Panel12.TabIndex = 54
        '
        'Veribank
        '
        Me.Veribank.BackColor = System.Drawing.Color.White
        Me.Veribank.BackgroundImage = My.Resources.Resources.butongor2
        Me.Veribank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veribank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veribank.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Veribank.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Veribank.Location = New System.Drawing.Point(5, 5)
        Me.Veribank.Name = "Veribank"
        Me.Veribank.Size = New System.Drawing.Size(150, 44)
        Me.Veribank.TabIndex = 55
        Me.Veribank.TabStop = False
        Me.Veribank.Text = "VERİ BANKASI"
        Me.Veribank.UseVisualStyleBackColor = False
        '
        'Guncelleme
        '
        Me.Guncelleme.BackColor = System.Drawing.Color.White
        Me.Guncelleme.BackgroundImage = My.Resources.Resources.butongor2
        Me.Guncelleme.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Guncelleme.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Guncelleme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Guncelleme.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Guncelleme.Location = New System.Drawing.Point(160, 5)
        Me.Guncelleme.Name = "Guncelleme"
        Me.Guncelleme.Size = New System.Drawing.Size(150, 44)
        Me.Guncelleme.TabIndex = 56
        Me.Guncelleme.TabStop = False
        Me.Guncelleme.Text = "VERİ BANKASI GÜNCELLEME"
        Me.Guncelleme.UseVisualStyleBackColor = False
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Panel9.Controls.Add(Me.Button1)
        Me.Panel9.Controls.Add(Me.Anasayfa)
        Me.Panel9.Controls.Add(Me.Cikis)
        Me.Panel9.Location = New System.Drawing.Point(700, 540)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(320, 104)
        Me.Panel9.TabIndex = 57
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImage = My.Resources.Resources.butongor2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(5, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 44)
        Me.Button1.TabIndex = 58
        Me.Button1.TabStop = False
        Me.Button1.Text = "YARDIM"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Anasayfa
        '
        Me.Anasayfa.BackColor = System.Drawing.Color.White
        Me.Anasayfa.BackgroundImage = My.Resources.Resources.butongor2
        Me.Anasayfa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Anasayfa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Anasayfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Anasayfa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Anasayfa.Location = New System.Drawing.Point(160, 5)
        Me.Anasayfa.Name = "Anasayfa"
        Me.Anasayfa.Size = New System.Drawing.Size(150, 44)
        Me.Anasayfa.TabIndex = 59
        Me.Anasayfa.TabStop = False
        Me.Anasayfa.Text = "ANA SAYFA"
        Me.Anasayfa.UseVisualStyleBackColor = False
        '
        'Cikis
        '
        Me.Cikis.BackColor = System.Drawing.Color.White
        Me.Cikis.BackgroundImage = My.Resources.Resources.butongor2
        Me.Cikis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cikis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cikis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cikis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Cikis.Location = New System.Drawing.Point(5, 55)
        Me.Cikis.Name = "Cikis"
        Me.Cikis.Size = New System.Drawing.Size(150, 44)
        Me.Cikis.TabIndex = 60
        Me.Cikis.TabStop = False
        Me.Cikis.Text = "ÇIKIŞ"
        Me.Cikis.UseVisualStyleBackColor = False
        '
        'Calisma_kitaplari
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(1040, 665)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.panel7)
        Me.Controls.Add(Me.panel4)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.panel3)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.panel1)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.panel6)
        Me.Controls.Add(Me.panel5)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.label7)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MaximizeBox = False
        Me.Name = "Calisma_kitaplari"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ÇALIŞMA KİTAPLARI"
        Me.Panel8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.panel5.ResumeLayout(False)
        Me.panel6.ResumeLayout(False)
        Me.panel1.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.panel3.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.panel4.ResumeLayout(False)
        Me.panel7.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
