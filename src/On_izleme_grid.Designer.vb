<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class On_izleme_grid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(On_izleme_grid))
        Me.toolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripcik = New System.Windows.Forms.ToolStripButton
        Me.ToolStripyazdir = New System.Windows.Forms.ToolStripButton
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripsayfageri = New System.Windows.Forms.ToolStripButton
        Me.ToolStripsayfaileri = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.Pic = New System.Windows.Forms.PictureBox
        Me.Pag = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.AxMSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid
        Me.toolStrip1.SuspendLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'toolStrip1
        '
        Me.toolStrip1.AutoSize = False
        Me.toolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.toolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.toolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripcik, Me.ToolStripyazdir, Me.toolStripSeparator, Me.ToolStripsayfageri, Me.ToolStripsayfaileri, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.TBox1})
        Me.toolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.toolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.toolStrip1.Name = "toolStrip1"
        Me.toolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.toolStrip1.Size = New System.Drawing.Size(625, 29)
        Me.toolStrip1.TabIndex = 22
        Me.toolStrip1.Text = "toolStrip1"
        '
        'ToolStripcik
        '
        Me.ToolStripcik.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripcik.Image = My.Resources.g
        Me.ToolStripcik.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripcik.Name = "ToolStripcik"
        Me.ToolStripcik.Size = New System.Drawing.Size(61, 26)
        Me.ToolStripcik.Text = "Çık"
        '
        'ToolStripyazdir
        '
        Me.ToolStripyazdir.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ToolStripyazdir.Image = My.Resources.superbar
        Me.ToolStripyazdir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripyazdir.Name = "ToolStripyazdir"
        Me.ToolStripyazdir.Size = New System.Drawing.Size(79, 26)
        Me.ToolStripyazdir.Text = "Yazdır"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripsayfageri
        '
        Me.ToolStripsayfageri.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ToolStripsayfageri.Image = My.Resources.ARW02LT
        Me.ToolStripsayfageri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripsayfageri.Name = "ToolStripsayfageri"
        Me.ToolStripsayfageri.Size = New System.Drawing.Size(103, 26)
        Me.ToolStripsayfageri.Text = "Sayfa Geri"
        '
        'ToolStripsayfaileri
        '
        Me.ToolStripsayfaileri.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.ToolStripsayfaileri.Image = My.Resources.ARW02RT
        Me.ToolStripsayfaileri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripsayfaileri.Name = "ToolStripsayfaileri"
        Me.ToolStripsayfaileri.Size = New System.Drawing.Size(100, 26)
        Me.ToolStripsayfaileri.Text = "Sayfa İleri"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'TBox1
        '
        Me.TBox1.Name = "TBox1"
        Me.TBox1.ReadOnly = True
        Me.TBox1.Size = New System.Drawing.Size(50, 29)
        Me.TBox1.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Pic
        '
        Me.Pic.BackColor = System.Drawing.Color.White
        Me.Pic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pic.Location = New System.Drawing.Point(156, 159)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(134, 45)
        Me.Pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic.TabIndex = 27
        Me.Pic.TabStop = False
        Me.Pic.Visible = False
        '
        'Pag
        '
        Me.Pag.BackColor = System.Drawing.Color.White
        Me.Pag.Location = New System.Drawing.Point(430, 75)
        Me.Pag.Name = "Pag"
        Me.Pag.Size = New System.Drawing.Size(100, 50)
        Me.Pag.TabIndex = 29
        Me.Pag.TabStop = False
        Me.Pag.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(12, 42)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(598, 600)
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        '
        'AxMSFlexGrid1
        '
        Me.AxMSFlexGrid1.Location = New System.Drawing.Point(29, 561)
        Me.AxMSFlexGrid1.Name = "AxMSFlexGrid1"
        Me.AxMSFlexGrid1.OcxState = CType(resources.GetObject("AxMSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxMSFlexGrid1.Size = New System.Drawing.Size(566, 59)
        Me.AxMSFlexGrid1.TabIndex = 31
        Me.AxMSFlexGrid1.TabStop = False
        Me.AxMSFlexGrid1.Visible = False
        '
        'On_izleme_grid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(625, 661)
        Me.Controls.Add(Me.AxMSFlexGrid1)
        Me.Controls.Add(Me.Pic)
        Me.Controls.Add(Me.Pag)
        Me.Controls.Add(Me.toolStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "On_izleme_grid"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ÖN İZLEME"
        Me.toolStrip1.ResumeLayout(False)
        Me.toolStrip1.PerformLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxMSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents toolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripcik As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripyazdir As System.Windows.Forms.ToolStripButton
    Private WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripsayfageri As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripsayfaileri As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Pic As System.Windows.Forms.PictureBox
    Friend WithEvents Pag As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AxMSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents TBox1 As System.Windows.Forms.ToolStripTextBox
End Class
