<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Galrotia_giris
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Galrotia_giris))
        Me.Cik = New System.Windows.Forms.Button()
        Me.Tamam = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Goz = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Cik
        '
        Me.Cik.BackColor = System.Drawing.Color.White
        Me.Cik.BackgroundImage = My.Resources.Resources.butongor
        Me.Cik.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cik.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cik.Location = New System.Drawing.Point(402, 74)
        Me.Cik.Name = "Cik"
        Me.Cik.Size = New System.Drawing.Size(128, 36)
        Me.Cik.TabIndex = 4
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
        Me.Tamam.Location = New System.Drawing.Point(402, 23)
        Me.Tamam.Name = "Tamam"
        Me.Tamam.Size = New System.Drawing.Size(128, 36)
        Me.Tamam.TabIndex = 3
        Me.Tamam.Text = "Tamam"
        Me.Tamam.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(140, 27)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(229, 26)
        Me.TextBox1.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.label1.Location = New System.Drawing.Point(21, 30)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(101, 20)
        Me.label1.TabIndex = 16
        Me.label1.Text = "Kullanıcı Adı :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(72, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Şifre :"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(140, 74)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(214, 26)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.UseSystemPasswordChar = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Location = New System.Drawing.Point(202, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 22)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Şifremi Unuttum"
        '
        'Goz
        '
        Me.Goz.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Goz.BackColor = System.Drawing.Color.White
        Me.Goz.BackgroundImage = My.Resources.Resources.gozu
        Me.Goz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Goz.Location = New System.Drawing.Point(353, 73)
        Me.Goz.Name = "Goz"
        Me.Goz.Size = New System.Drawing.Size(33, 28)
        Me.Goz.TabIndex = 23
        Me.Goz.TabStop = False
        Me.Goz.UseVisualStyleBackColor = False
        '
        'Galrotia_giris
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(564, 155)
        Me.Controls.Add(Me.Goz)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Cik)
        Me.Controls.Add(Me.Tamam)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Galrotia_giris"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "GALROTIA GİRİŞ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents Cik As Button
    Private WithEvents Tamam As Button
    Private WithEvents TextBox1 As TextBox
    Private WithEvents label1 As Label
    Private WithEvents Label2 As Label
    Private WithEvents TextBox2 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Goz As Button
End Class
