<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Seceneklert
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Seceneklert))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Kaydet1 = New System.Windows.Forms.Button()
        Me.Bkatsayi = New System.Windows.Forms.TextBox()
        Me.Kdvorani = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Kaydet2 = New System.Windows.Forms.Button()
        Me.Kdvtevkifat = New System.Windows.Forms.TextBox()
        Me.Damgavergi = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.Cik = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(484, 152)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightBlue
        Me.TabPage1.Controls.Add(Me.Kaydet1)
        Me.TabPage1.Controls.Add(Me.Bkatsayi)
        Me.TabPage1.Controls.Add(Me.Kdvorani)
        Me.TabPage1.Controls.Add(Me.label2)
        Me.TabPage1.Controls.Add(Me.label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(476, 123)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Hesaplamalar"
        '
        'Kaydet1
        '
        Me.Kaydet1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Kaydet1.BackgroundImage = Global.galrotia.My.Resources.Resources.butongor
        Me.Kaydet1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Kaydet1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydet1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kaydet1.Location = New System.Drawing.Point(375, 35)
        Me.Kaydet1.Name = "Kaydet1"
        Me.Kaydet1.Size = New System.Drawing.Size(85, 50)
        Me.Kaydet1.TabIndex = 4
        Me.Kaydet1.TabStop = False
        Me.Kaydet1.Text = "Kaydet"
        Me.Kaydet1.UseVisualStyleBackColor = False
        '
        'Bkatsayi
        '
        Me.Bkatsayi.Location = New System.Drawing.Point(219, 73)
        Me.Bkatsayi.Name = "Bkatsayi"
        Me.Bkatsayi.Size = New System.Drawing.Size(123, 22)
        Me.Bkatsayi.TabIndex = 2
        Me.Bkatsayi.TabStop = False
        '
        'Kdvorani
        '
        Me.Kdvorani.Location = New System.Drawing.Point(219, 27)
        Me.Kdvorani.Name = "Kdvorani"
        Me.Kdvorani.Size = New System.Drawing.Size(123, 22)
        Me.Kdvorani.TabIndex = 1
        Me.Kdvorani.TabStop = False
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(20, 73)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(165, 16)
        Me.label2.TabIndex = 1
        Me.label2.Text = "Fiyat farkında 'B' katsayısı:"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(122, 30)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(74, 16)
        Me.label1.TabIndex = 0
        Me.label1.Text = "KDV oranı :"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightBlue
        Me.TabPage2.Controls.Add(Me.Kaydet2)
        Me.TabPage2.Controls.Add(Me.Kdvtevkifat)
        Me.TabPage2.Controls.Add(Me.Damgavergi)
        Me.TabPage2.Controls.Add(Me.label4)
        Me.TabPage2.Controls.Add(Me.label3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(476, 123)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Vergiler"
        '
        'Kaydet2
        '
        Me.Kaydet2.BackColor = System.Drawing.Color.Transparent
        Me.Kaydet2.BackgroundImage = Global.galrotia.My.Resources.Resources.butongor
        Me.Kaydet2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Kaydet2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Kaydet2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Kaydet2.Location = New System.Drawing.Point(329, 35)
        Me.Kaydet2.Name = "Kaydet2"
        Me.Kaydet2.Size = New System.Drawing.Size(85, 53)
        Me.Kaydet2.TabIndex = 3
        Me.Kaydet2.TabStop = False
        Me.Kaydet2.Text = "Kaydet"
        Me.Kaydet2.UseVisualStyleBackColor = False
        '
        'Kdvtevkifat
        '
        Me.Kdvtevkifat.Location = New System.Drawing.Point(169, 72)
        Me.Kdvtevkifat.Name = "Kdvtevkifat"
        Me.Kdvtevkifat.Size = New System.Drawing.Size(118, 22)
        Me.Kdvtevkifat.TabIndex = 2
        Me.Kdvtevkifat.TabStop = False
        '
        'Damgavergi
        '
        Me.Damgavergi.Location = New System.Drawing.Point(169, 27)
        Me.Damgavergi.Name = "Damgavergi"
        Me.Damgavergi.Size = New System.Drawing.Size(118, 22)
        Me.Damgavergi.TabIndex = 1
        Me.Damgavergi.TabStop = False
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(50, 75)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(85, 16)
        Me.label4.TabIndex = 1
        Me.label4.Text = "Kdv tevkifatı :"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(30, 30)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(104, 16)
        Me.label3.TabIndex = 0
        Me.label3.Text = "Damga Vergisi :"
        '
        'Cik
        '
        Me.Cik.BackColor = System.Drawing.Color.White
        Me.Cik.BackgroundImage = Global.galrotia.My.Resources.Resources.butongor
        Me.Cik.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Cik.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Cik.Location = New System.Drawing.Point(512, 114)
        Me.Cik.Name = "Cik"
        Me.Cik.Size = New System.Drawing.Size(84, 46)
        Me.Cik.TabIndex = 6
        Me.Cik.TabStop = False
        Me.Cik.Text = "Çık"
        Me.Cik.UseVisualStyleBackColor = False
        '
        'Seceneklert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(608, 177)
        Me.Controls.Add(Me.Cik)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Seceneklert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seçenekler"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents TabControl1 As System.Windows.Forms.TabControl
    Private WithEvents TabPage1 As System.Windows.Forms.TabPage
    Private WithEvents Kaydet1 As System.Windows.Forms.Button
    Private WithEvents Bkatsayi As System.Windows.Forms.TextBox
    Private WithEvents Kdvorani As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents TabPage2 As System.Windows.Forms.TabPage
    Private WithEvents Kaydet2 As System.Windows.Forms.Button
    Private WithEvents Kdvtevkifat As System.Windows.Forms.TextBox
    Private WithEvents Damgavergi As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents Cik As System.Windows.Forms.Button
End Class
