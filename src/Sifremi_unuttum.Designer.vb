<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sifremi_unuttum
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sifremi_unuttum))
        Me.Cik = New System.Windows.Forms.Button()
        Me.Tamam = New System.Windows.Forms.Button()
        Me.HatirlatmaSoru = New System.Windows.Forms.ComboBox()
        Me.HatirlatmaCevap = New System.Windows.Forms.TextBox()
        Me.KullaniciAdi = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'Cik
        '
        Me.Cik.BackColor = System.Drawing.Color.White
        Me.Cik.BackgroundImage = My.Resources.Resources.butongor
        Me.Cik.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cik.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Cik.Location = New System.Drawing.Point(80, 153)
        Me.Cik.Name = "Cik"
        Me.Cik.Size = New System.Drawing.Size(128, 36)
        Me.Cik.TabIndex = 5
        Me.Cik.TabStop = false
        Me.Cik.Text = "Çık"
        Me.Cik.UseVisualStyleBackColor = false
        '
        'Tamam
        '
        Me.Tamam.BackColor = System.Drawing.Color.White
        Me.Tamam.BackgroundImage = My.Resources.Resources.butongor
        Me.Tamam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Tamam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tamam.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.Tamam.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Tamam.Location = New System.Drawing.Point(258, 153)
        Me.Tamam.Name = "Tamam"
        Me.Tamam.Size = New System.Drawing.Size(128, 36)
        Me.Tamam.TabIndex = 4
        Me.Tamam.TabStop = false
        Me.Tamam.Text = "Tamam"
        Me.Tamam.UseVisualStyleBackColor = false
        '
        'HatirlatmaSoru
        '
        Me.HatirlatmaSoru.BackColor = System.Drawing.Color.White
        Me.HatirlatmaSoru.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HatirlatmaSoru.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.HatirlatmaSoru.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.HatirlatmaSoru.FormattingEnabled = true
        Me.HatirlatmaSoru.Location = New System.Drawing.Point(183, 62)
        Me.HatirlatmaSoru.Name = "HatirlatmaSoru"
        Me.HatirlatmaSoru.Size = New System.Drawing.Size(229, 28)
        Me.HatirlatmaSoru.TabIndex = 2
        '
        'HatirlatmaCevap
        '
        Me.HatirlatmaCevap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.HatirlatmaCevap.Location = New System.Drawing.Point(184, 104)
        Me.HatirlatmaCevap.MaxLength = 49
        Me.HatirlatmaCevap.Name = "HatirlatmaCevap"
        Me.HatirlatmaCevap.Size = New System.Drawing.Size(229, 26)
        Me.HatirlatmaCevap.TabIndex = 3
        '
        'KullaniciAdi
        '
        Me.KullaniciAdi.BackColor = System.Drawing.Color.White
        Me.KullaniciAdi.Enabled = false
        Me.KullaniciAdi.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.KullaniciAdi.Location = New System.Drawing.Point(183, 21)
        Me.KullaniciAdi.MaxLength = 49
        Me.KullaniciAdi.Name = "KullaniciAdi"
        Me.KullaniciAdi.Size = New System.Drawing.Size(229, 26)
        Me.KullaniciAdi.TabIndex = 1
        '
        'label3
        '
        Me.label3.AutoSize = true
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.label3.Location = New System.Drawing.Point(32, 104)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(146, 20)
        Me.label3.TabIndex = 12
        Me.label3.Text = "Hatırlatma Cevabı  :"
        '
        'label2
        '
        Me.label2.AutoSize = true
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.label2.Location = New System.Drawing.Point(29, 65)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(148, 20)
        Me.label2.TabIndex = 11
        Me.label2.Text = "Hatırlatma Konusu :"
        '
        'label1
        '
        Me.label1.AutoSize = true
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.label1.Location = New System.Drawing.Point(32, 24)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(145, 20)
        Me.label1.TabIndex = 9
        Me.label1.Text = "Kullanıcı Adı            :"
        '
        'Sifremi_unuttum
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(443, 207)
        Me.ControlBox = false
        Me.Controls.Add(Me.Cik)
        Me.Controls.Add(Me.Tamam)
        Me.Controls.Add(Me.HatirlatmaSoru)
        Me.Controls.Add(Me.HatirlatmaCevap)
        Me.Controls.Add(Me.KullaniciAdi)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162,Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "Sifremi_unuttum"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Şifremi unuttum"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Private WithEvents Cik As Button
    Private WithEvents Tamam As Button
    Private WithEvents HatirlatmaSoru As ComboBox
    Private WithEvents HatirlatmaCevap As TextBox
    Private WithEvents KullaniciAdi As TextBox
    Private WithEvents label3 As Label
    Private WithEvents label2 As Label
    Private WithEvents label1 As Label
End Class
