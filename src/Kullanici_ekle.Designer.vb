<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Kullanici_ekle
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Kullanici_ekle))
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.dosyaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CıkısToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.kullanıcıToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EkleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SilToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SifreToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListeleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListedencıkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.yardımToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IcindekilerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HakkındaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tamam = New System.Windows.Forms.Button()
        Me.Iptal = New System.Windows.Forms.Button()
        Me.FHKonu = New System.Windows.Forms.ComboBox()
        Me.FHCevap = New System.Windows.Forms.TextBox()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.FTekrar = New System.Windows.Forms.TextBox()
        Me.FYsifre = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.Fkullanici = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.Fsoyad = New System.Windows.Forms.TextBox()
        Me.Fad = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Listele = New System.Windows.Forms.TextBox()
        Me.menuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dosyaToolStripMenuItem, Me.kullanıcıToolStripMenuItem, Me.yardımToolStripMenuItem})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(392, 24)
        Me.menuStrip1.TabIndex = 18
        Me.menuStrip1.Text = "menuStrip1"
        '
        'dosyaToolStripMenuItem
        '
        Me.dosyaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CıkısToolStripMenuItem})
        Me.dosyaToolStripMenuItem.Name = "dosyaToolStripMenuItem"
        Me.dosyaToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.dosyaToolStripMenuItem.Text = "Dosya"
        '
        'CıkısToolStripMenuItem
        '
        Me.CıkısToolStripMenuItem.Image = CType(My.Resources.cikis, System.Drawing.Image)
        Me.CıkısToolStripMenuItem.Name = "CıkısToolStripMenuItem"
        Me.CıkısToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.CıkısToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CıkısToolStripMenuItem.Text = "Çıkış"
        '
        'kullanıcıToolStripMenuItem
        '
        Me.kullanıcıToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EkleToolStripMenuItem, Me.SilToolStripMenuItem, Me.SifreToolStripMenuItem1, Me.ListeleToolStripMenuItem, Me.ListedencıkToolStripMenuItem})
        Me.kullanıcıToolStripMenuItem.Name = "kullanıcıToolStripMenuItem"
        Me.kullanıcıToolStripMenuItem.Size = New System.Drawing.Size(64, 20)
        Me.kullanıcıToolStripMenuItem.Text = "Kullanıcı"
        '
        'EkleToolStripMenuItem
        '
        Me.EkleToolStripMenuItem.Image = CType(My.Resources.kaydet, System.Drawing.Image)
        Me.EkleToolStripMenuItem.Name = "EkleToolStripMenuItem"
        Me.EkleToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.EkleToolStripMenuItem.Text = "Kullanıcı Ekle"
        '
        'SilToolStripMenuItem
        '
        Me.SilToolStripMenuItem.Image = CType(My.Resources.silmek, System.Drawing.Image)
        Me.SilToolStripMenuItem.Name = "SilToolStripMenuItem"
        Me.SilToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.SilToolStripMenuItem.Text = "Kullanıcı Sil"
        '
        'SifreToolStripMenuItem1
        '
        Me.SifreToolStripMenuItem1.Name = "SifreToolStripMenuItem1"
        Me.SifreToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.SifreToolStripMenuItem1.Text = "Şifre Değiştir"
        '
        'ListeleToolStripMenuItem
        '
        Me.ListeleToolStripMenuItem.Name = "ListeleToolStripMenuItem"
        Me.ListeleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.ListeleToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ListeleToolStripMenuItem.Text = "Listele"
        '
        'ListedencıkToolStripMenuItem
        '
        Me.ListedencıkToolStripMenuItem.Name = "ListedencıkToolStripMenuItem"
        Me.ListedencıkToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.ListedencıkToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ListedencıkToolStripMenuItem.Text = "Listeden Çık"
        '
        'yardımToolStripMenuItem
        '
        Me.yardımToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IcindekilerToolStripMenuItem, Me.HakkındaToolStripMenuItem})
        Me.yardımToolStripMenuItem.Name = "yardımToolStripMenuItem"
        Me.yardımToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.yardımToolStripMenuItem.Text = "Yardım"
        '
        'IcindekilerToolStripMenuItem
        '
        Me.IcindekilerToolStripMenuItem.Image = CType(My.Resources.VSDocs, System.Drawing.Image)
        Me.IcindekilerToolStripMenuItem.Name = "IcindekilerToolStripMenuItem"
        Me.IcindekilerToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.IcindekilerToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.IcindekilerToolStripMenuItem.Text = "İçindekiler"
        '
        'HakkındaToolStripMenuItem
        '
        Me.HakkındaToolStripMenuItem.Name = "HakkındaToolStripMenuItem"
        Me.HakkındaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.HakkındaToolStripMenuItem.Text = "Hakkında"
        '
        'Tamam
        '
        Me.Tamam.BackColor = System.Drawing.Color.White
        Me.Tamam.BackgroundImage = CType(My.Resources.butongor, System.Drawing.Image)
        Me.Tamam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tamam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tamam.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tamam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tamam.Location = New System.Drawing.Point(229, 385)
        Me.Tamam.Name = "Tamam"
        Me.Tamam.Size = New System.Drawing.Size(124, 45)
        Me.Tamam.TabIndex = 8
        Me.Tamam.TabStop = False
        Me.Tamam.Text = "TAMAM"
        Me.Tamam.UseVisualStyleBackColor = False
        '
        'Iptal
        '
        Me.Iptal.BackColor = System.Drawing.Color.White
        Me.Iptal.BackgroundImage = CType(My.Resources.butongor, System.Drawing.Image)
        Me.Iptal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Iptal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Iptal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Iptal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Iptal.Location = New System.Drawing.Point(47, 385)
        Me.Iptal.Name = "Iptal"
        Me.Iptal.Size = New System.Drawing.Size(123, 45)
        Me.Iptal.TabIndex = 10
        Me.Iptal.TabStop = False
        Me.Iptal.Text = "İPTAL"
        Me.Iptal.UseVisualStyleBackColor = False
        '
        'FHKonu
        '
        Me.FHKonu.BackColor = System.Drawing.Color.White
        Me.FHKonu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FHKonu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FHKonu.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.FHKonu.FormattingEnabled = True
        Me.FHKonu.Location = New System.Drawing.Point(34, 332)
        Me.FHKonu.Name = "FHKonu"
        Me.FHKonu.Size = New System.Drawing.Size(156, 28)
        Me.FHKonu.TabIndex = 6
        Me.FHKonu.Tag = "nesne"
        '
        'FHCevap
        '
        Me.FHCevap.BackColor = System.Drawing.Color.White
        Me.FHCevap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FHCevap.Location = New System.Drawing.Point(218, 334)
        Me.FHCevap.MaxLength = 49
        Me.FHCevap.Name = "FHCevap"
        Me.FHCevap.Size = New System.Drawing.Size(150, 26)
        Me.FHCevap.TabIndex = 7
        Me.FHCevap.Tag = "nesne"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.BackColor = System.Drawing.Color.Transparent
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label7.Location = New System.Drawing.Point(225, 302)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(134, 20)
        Me.label7.TabIndex = 33
        Me.label7.Text = "Hatırlatma Cevabı"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.BackColor = System.Drawing.Color.Transparent
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label6.Location = New System.Drawing.Point(43, 302)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(140, 20)
        Me.label6.TabIndex = 32
        Me.label6.Text = "Hatırlatma Konusu"
        '
        'FTekrar
        '
        Me.FTekrar.BackColor = System.Drawing.Color.White
        Me.FTekrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FTekrar.Location = New System.Drawing.Point(218, 252)
        Me.FTekrar.MaxLength = 49
        Me.FTekrar.Name = "FTekrar"
        Me.FTekrar.Size = New System.Drawing.Size(150, 26)
        Me.FTekrar.TabIndex = 5
        Me.FTekrar.Tag = "nesne"
        '
        'FYsifre
        '
        Me.FYsifre.BackColor = System.Drawing.Color.White
        Me.FYsifre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FYsifre.Location = New System.Drawing.Point(34, 252)
        Me.FYsifre.MaxLength = 49
        Me.FYsifre.Name = "FYsifre"
        Me.FYsifre.Size = New System.Drawing.Size(156, 26)
        Me.FYsifre.TabIndex = 4
        Me.FYsifre.Tag = "nesne"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.BackColor = System.Drawing.Color.Transparent
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label5.Location = New System.Drawing.Point(248, 220)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(94, 20)
        Me.label5.TabIndex = 31
        Me.label5.Text = "Şifre Tekrarı"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label4.Location = New System.Drawing.Point(77, 220)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(42, 20)
        Me.label4.TabIndex = 30
        Me.label4.Text = "Şifre"
        '
        'Fkullanici
        '
        Me.Fkullanici.BackColor = System.Drawing.Color.White
        Me.Fkullanici.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Fkullanici.Location = New System.Drawing.Point(34, 182)
        Me.Fkullanici.MaxLength = 49
        Me.Fkullanici.Name = "Fkullanici"
        Me.Fkullanici.Size = New System.Drawing.Size(334, 26)
        Me.Fkullanici.TabIndex = 3
        Me.Fkullanici.Tag = "nesne"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label3.Location = New System.Drawing.Point(141, 150)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(97, 20)
        Me.label3.TabIndex = 26
        Me.label3.Text = "Kullanıcı Adı "
        '
        'Fsoyad
        '
        Me.Fsoyad.BackColor = System.Drawing.Color.White
        Me.Fsoyad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Fsoyad.Location = New System.Drawing.Point(120, 107)
        Me.Fsoyad.MaxLength = 49
        Me.Fsoyad.Name = "Fsoyad"
        Me.Fsoyad.Size = New System.Drawing.Size(248, 26)
        Me.Fsoyad.TabIndex = 2
        Me.Fsoyad.Tag = "nesne"
        '
        'Fad
        '
        Me.Fad.BackColor = System.Drawing.Color.White
        Me.Fad.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Fad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Fad.Location = New System.Drawing.Point(120, 63)
        Me.Fad.MaxLength = 49
        Me.Fad.Name = "Fad"
        Me.Fad.Size = New System.Drawing.Size(248, 26)
        Me.Fad.TabIndex = 1
        Me.Fad.Tag = "nesne"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(29, 113)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(65, 20)
        Me.label2.TabIndex = 23
        Me.label2.Text = "Soyadı :"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(30, 69)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(64, 20)
        Me.label1.TabIndex = 20
        Me.label1.Text = "Adı       :"
        '
        'Listele
        '
        Me.Listele.BackColor = System.Drawing.Color.White
        Me.Listele.Enabled = False
        Me.Listele.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Listele.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Listele.Location = New System.Drawing.Point(33, 27)
        Me.Listele.Multiline = True
        Me.Listele.Name = "Listele"
        Me.Listele.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Listele.Size = New System.Drawing.Size(335, 24)
        Me.Listele.TabIndex = 34
        Me.Listele.TabStop = False
        '
        'Kullanici_ekle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(392, 442)
        Me.Controls.Add(Me.Listele)
        Me.Controls.Add(Me.Tamam)
        Me.Controls.Add(Me.Iptal)
        Me.Controls.Add(Me.FHKonu)
        Me.Controls.Add(Me.FHCevap)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.FTekrar)
        Me.Controls.Add(Me.FYsifre)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.Fkullanici)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.Fsoyad)
        Me.Controls.Add(Me.Fad)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.menuStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Kullanici_ekle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kullanıcı Ekle"
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents menuStrip1 As System.Windows.Forms.MenuStrip
    Private WithEvents dosyaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CıkısToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents kullanıcıToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EkleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SilToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ListeleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ListedencıkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents yardımToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents IcindekilerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents HakkındaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Tamam As System.Windows.Forms.Button
    Private WithEvents Iptal As System.Windows.Forms.Button
    Private WithEvents FHKonu As System.Windows.Forms.ComboBox
    Private WithEvents FHCevap As System.Windows.Forms.TextBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents FTekrar As System.Windows.Forms.TextBox
    Private WithEvents FYsifre As System.Windows.Forms.TextBox
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents Fkullanici As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents Fsoyad As System.Windows.Forms.TextBox
    Private WithEvents Fad As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents SifreToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Listele As System.Windows.Forms.TextBox
End Class
