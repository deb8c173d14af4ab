<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Anabil_bag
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Anabil_bag))
        Me.Cik = New System.Windows.Forms.Button()
        Me.Tamam = New System.Windows.Forms.Button()
        Me.Anabilsifre = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.Kullaniciad = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.Anabilklasor = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.Anabilad = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Cik
        '
        Me.Cik.BackColor = System.Drawing.Color.White
        Me.Cik.BackgroundImage = My.Resources.Resources.butongor
        Me.Cik.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cik.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cik.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Cik.Location = New System.Drawing.Point(70, 389)
        Me.Cik.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Cik.Name = "Cik"
        Me.Cik.Size = New System.Drawing.Size(108, 38)
        Me.Cik.TabIndex = 6
        Me.Cik.TabStop = False
        Me.Cik.Text = "Çık"
        Me.Cik.UseVisualStyleBackColor = False
        '
        'Tamam
        '
        Me.Tamam.BackColor = System.Drawing.Color.White
        Me.Tamam.BackgroundImage = My.Resources.Resources.butongor
        Me.Tamam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tamam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tamam.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Tamam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Tamam.Location = New System.Drawing.Point(227, 389)
        Me.Tamam.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Tamam.Name = "Tamam"
        Me.Tamam.Size = New System.Drawing.Size(102, 38)
        Me.Tamam.TabIndex = 5
        Me.Tamam.TabStop = False
        Me.Tamam.Text = "Tamam"
        Me.Tamam.UseVisualStyleBackColor = False
        '
        'Anabilsifre
        '
        Me.Anabilsifre.Location = New System.Drawing.Point(29, 337)
        Me.Anabilsifre.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Anabilsifre.Name = "Anabilsifre"
        Me.Anabilsifre.Size = New System.Drawing.Size(303, 26)
        Me.Anabilsifre.TabIndex = 4
        Me.Anabilsifre.TabStop = False
        Me.Anabilsifre.UseSystemPasswordChar = True
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label4.Location = New System.Drawing.Point(25, 297)
        Me.label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(368, 20)
        Me.label4.TabIndex = 17
        Me.label4.Text = "Bağlanacağınız bilgisayarın 'kullanıcı şifresini' giriniz."
        '
        'Kullaniciad
        '
        Me.Kullaniciad.Location = New System.Drawing.Point(29, 245)
        Me.Kullaniciad.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Kullaniciad.Name = "Kullaniciad"
        Me.Kullaniciad.Size = New System.Drawing.Size(333, 26)
        Me.Kullaniciad.TabIndex = 3
        Me.Kullaniciad.TabStop = False
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label3.Location = New System.Drawing.Point(25, 208)
        Me.label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(348, 20)
        Me.label3.TabIndex = 16
        Me.label3.Text = "Bağlanacağınız bilgisayarın 'kullanıcı adını' giriniz."
        '
        'Anabilklasor
        '
        Me.Anabilklasor.Location = New System.Drawing.Point(29, 160)
        Me.Anabilklasor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Anabilklasor.Name = "Anabilklasor"
        Me.Anabilklasor.Size = New System.Drawing.Size(333, 26)
        Me.Anabilklasor.TabIndex = 2
        Me.Anabilklasor.TabStop = False
        '
        'label2
        '
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label2.Location = New System.Drawing.Point(25, 112)
        Me.label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(368, 43)
        Me.label2.TabIndex = 14
        Me.label2.Text = "Eğer 'Galrotia Veriler' klasörü bir klasörün içindeyse klasörün adını girin."
        '
        'Anabilad
        '
        Me.Anabilad.Location = New System.Drawing.Point(29, 64)
        Me.Anabilad.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Anabilad.Name = "Anabilad"
        Me.Anabilad.Size = New System.Drawing.Size(333, 26)
        Me.Anabilad.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(25, 27)
        Me.label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(201, 20)
        Me.label1.TabIndex = 11
        Me.label1.Text = "Ana Bilgisayarın Adını Girin:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImage = My.Resources.Resources.gozu
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Location = New System.Drawing.Point(331, 336)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 28)
        Me.Button1.TabIndex = 18
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Anabil_bag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(396, 441)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Cik)
        Me.Controls.Add(Me.Tamam)
        Me.Controls.Add(Me.Anabilsifre)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.Kullaniciad)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.Anabilklasor)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.Anabilad)
        Me.Controls.Add(Me.label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Anabil_bag"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ana Bilgisayar Bağlantısı"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Cik As System.Windows.Forms.Button
    Private WithEvents Tamam As System.Windows.Forms.Button
    Private WithEvents Anabilsifre As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents Kullaniciad As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents Anabilklasor As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents Anabilad As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
