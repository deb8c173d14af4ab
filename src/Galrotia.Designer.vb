<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Galrotia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Galrotia))
        Me.Cikis = New System.Windows.Forms.Button()
        Me.Veribank = New System.Windows.Forms.Button()
        Me.Calısma_kitaplari = New System.Windows.Forms.Button()
        Me.Ana_bilgisayar_bag = New System.Windows.Forms.Button()
        Me.Kullanici_bilgisi = New System.Windows.Forms.Button()
        Me.Secenekler = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Verguncel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cikis
        '
        Me.Cikis.BackColor = System.Drawing.Color.White
        Me.Cikis.BackgroundImage = My.Resources.Resources.butongor2
        Me.Cikis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cikis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cikis.FlatAppearance.BorderSize = 2
        Me.Cikis.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightSteelBlue
        Me.Cikis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Cikis.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cikis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Cikis.Location = New System.Drawing.Point(706, 468)
        Me.Cikis.Name = "Cikis"
        Me.Cikis.Size = New System.Drawing.Size(190, 50)
        Me.Cikis.TabIndex = 21
        Me.Cikis.TabStop = False
        Me.Cikis.Text = "ÇIKIŞ"
        Me.Cikis.UseVisualStyleBackColor = False
        '
        'Veribank
        '
        Me.Veribank.BackColor = System.Drawing.Color.White
        Me.Veribank.BackgroundImage = My.Resources.Resources.butongor2
        Me.Veribank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Veribank.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Veribank.FlatAppearance.BorderSize = 2
        Me.Veribank.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Veribank.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Veribank.Location = New System.Drawing.Point(706, 380)
        Me.Veribank.Name = "Veribank"
        Me.Veribank.Size = New System.Drawing.Size(190, 49)
        Me.Veribank.TabIndex = 19
        Me.Veribank.TabStop = False
        Me.Veribank.Text = "VERİ BANKASI"
        Me.Veribank.UseVisualStyleBackColor = False
        '
        'Calısma_kitaplari
        '
        Me.Calısma_kitaplari.BackColor = System.Drawing.Color.White
        Me.Calısma_kitaplari.BackgroundImage = My.Resources.Resources.butongor2
        Me.Calısma_kitaplari.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Calısma_kitaplari.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Calısma_kitaplari.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.Calısma_kitaplari.FlatAppearance.BorderSize = 2
        Me.Calısma_kitaplari.FlatAppearance.MouseDownBackColor = System.Drawing.Color.LightSteelBlue
        Me.Calısma_kitaplari.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Lavender
        Me.Calısma_kitaplari.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Calısma_kitaplari.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Calısma_kitaplari.Location = New System.Drawing.Point(1, 1)
        Me.Calısma_kitaplari.Name = "Calısma_kitaplari"
        Me.Calısma_kitaplari.Size = New System.Drawing.Size(198, 98)
        Me.Calısma_kitaplari.TabIndex = 1
        Me.Calısma_kitaplari.Text = "ÇALIŞMA KİTAPLARI (YAKLAŞIK MALİYET VE HAKEDİŞ)"
        Me.Calısma_kitaplari.UseVisualStyleBackColor = False
        '
        'Ana_bilgisayar_bag
        '
        Me.Ana_bilgisayar_bag.BackColor = System.Drawing.Color.White
        Me.Ana_bilgisayar_bag.BackgroundImage = My.Resources.Resources.butongor2
        Me.Ana_bilgisayar_bag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ana_bilgisayar_bag.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Ana_bilgisayar_bag.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Ana_bilgisayar_bag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Ana_bilgisayar_bag.Location = New System.Drawing.Point(24, 462)
        Me.Ana_bilgisayar_bag.Name = "Ana_bilgisayar_bag"
        Me.Ana_bilgisayar_bag.Size = New System.Drawing.Size(135, 56)
        Me.Ana_bilgisayar_bag.TabIndex = 17
        Me.Ana_bilgisayar_bag.TabStop = False
        Me.Ana_bilgisayar_bag.Text = "Ana Bilgisayar Bağlantı Yolu"
        Me.Ana_bilgisayar_bag.UseVisualStyleBackColor = False
        '
        'Kullanici_bilgisi
        '
        Me.Kullanici_bilgisi.BackColor = System.Drawing.Color.White
        Me.Kullanici_bilgisi.BackgroundImage = My.Resources.Resources.butongor2
        Me.Kullanici_bilgisi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Kullanici_bilgisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kullanici_bilgisi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kullanici_bilgisi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Kullanici_bilgisi.Location = New System.Drawing.Point(24, 395)
        Me.Kullanici_bilgisi.Name = "Kullanici_bilgisi"
        Me.Kullanici_bilgisi.Size = New System.Drawing.Size(135, 46)
        Me.Kullanici_bilgisi.TabIndex = 16
        Me.Kullanici_bilgisi.TabStop = False
        Me.Kullanici_bilgisi.Text = "Kullanıcı Bilgisi"
        Me.Kullanici_bilgisi.UseVisualStyleBackColor = False
        '
        'Secenekler
        '
        Me.Secenekler.BackColor = System.Drawing.Color.White
        Me.Secenekler.BackgroundImage = My.Resources.Resources.butongor2
        Me.Secenekler.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Secenekler.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Secenekler.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Secenekler.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Secenekler.Location = New System.Drawing.Point(24, 323)
        Me.Secenekler.Name = "Secenekler"
        Me.Secenekler.Size = New System.Drawing.Size(135, 46)
        Me.Secenekler.TabIndex = 15
        Me.Secenekler.TabStop = False
        Me.Secenekler.Text = "Hesaplardaki Seçenekler"
        Me.Secenekler.UseVisualStyleBackColor = False
        '
        'label4
        '
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label4.Location = New System.Drawing.Point(305, 59)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(298, 80)
        Me.label4.TabIndex = 14
        Me.label4.Text = "       YAKLAŞIK MALİYET,         VERİ BANKASI, HAKEDİŞ PROGRAMI"
        Me.label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'label3
        '
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label3.Location = New System.Drawing.Point(625, 26)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(283, 80)
        Me.label3.TabIndex = 13
        Me.label3.Text = "Çatma, kurban olayım, çehreni ey nazlı hilal! Kahraman ırkıma bir gül...Ne bu şiddet, bu celal? Sana olmaz dökülen kanlarımız sonra helal; Hakkıdır, Hakk'a tapan, milletimin istiklal."
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label2.Location = New System.Drawing.Point(24, 26)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(275, 80)
        Me.label2.TabIndex = 12
        Me.label2.Text = "Korkma, sönmez bu şafaklarda yüzen al sancak; Sönmeden yurdumun üstünde tüten en son ocak. O  benim  milletimin  yıldızıdır,  parlayacak ;           O benimdir, o benim milletimindir ancak."
        '
        'label1
        '
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label1.Location = New System.Drawing.Point(746, 153)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(108, 48)
        Me.label1.TabIndex = 11
        Me.label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImage = My.Resources.Resources.butongor2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(24, 189)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(135, 41)
        Me.Button1.TabIndex = 24
        Me.Button1.TabStop = False
        Me.Button1.Text = "YARDIM"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(400, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(90, 45)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 26
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.Location = New System.Drawing.Point(196, 153)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(474, 381)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 27
        Me.PictureBox2.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(30, 137)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(123, 16)
        Me.LinkLabel1.TabIndex = 28
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.yam.example"
        '
        'Verguncel
        '
        Me.Verguncel.BackColor = System.Drawing.Color.White
        Me.Verguncel.BackgroundImage = My.Resources.Resources.butongor2
        Me.Verguncel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Verguncel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Verguncel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Verguncel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Verguncel.Location = New System.Drawing.Point(24, 253)
        Me.Verguncel.Name = "Verguncel"
        Me.Verguncel.Size = New System.Drawing.Size(135, 46)
        Me.Verguncel.TabIndex = 29
        Me.Verguncel.TabStop = False
        Me.Verguncel.Text = "Versiyon Güncelleme"
        Me.Verguncel.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.Calısma_kitaplari)
        Me.Panel1.Location = New System.Drawing.Point(705, 253)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 100)
        Me.Panel1.TabIndex = 30
        '
        'Galrotia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(917, 546)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Verguncel)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Cikis)
        Me.Controls.Add(Me.Veribank)
        Me.Controls.Add(Me.Ana_bilgisayar_bag)
        Me.Controls.Add(Me.Kullanici_bilgisi)
        Me.Controls.Add(Me.Secenekler)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.label4)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Galrotia"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GALROTIA 8.1"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Cikis As Button
    Private WithEvents Veribank As Button
    Private WithEvents Calısma_kitaplari As Button
    Private WithEvents Ana_bilgisayar_bag As Button
    Private WithEvents Kullanici_bilgisi As Button
    Private WithEvents Secenekler As Button
    Private WithEvents label4 As Label
    Private WithEvents label3 As Label
    Private WithEvents label2 As Label
    Private WithEvents label1 As Label
    Private WithEvents Button1 As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Private WithEvents Verguncel As Button
    Friend WithEvents Panel1 As Panel
End Class
