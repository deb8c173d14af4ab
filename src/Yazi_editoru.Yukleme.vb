' Sets print margins and sizes the text box to the printable width when the form loads. On close,
' it offers to save if the text differs from yaziyukle, then restores the first visible form among
' Icmal, Artan_imalat and Kabuller and calls its Dugme_cik.
Partial Public Class Yazi_editoru
    Inherits System.Windows.Forms.Form

    Private WithEvents YaziTipleriMenu As System.Windows.Forms.ToolStripMenuItem

    Private Sub Yazi_editoru_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        sFilekaydet = ""
        PrintDocument1.DefaultPageSettings.Margins.Left = 63
        PrintDocument1.DefaultPageSettings.Margins.Top = 63
        PrintDocument1.DefaultPageSettings.Margins.Right = 58
        PrintDocument1.DefaultPageSettings.Margins.Bottom = 78
        PrintDocument1.DefaultPageSettings.Landscape = False
        ' With the margins above, the width is 800 − (63 + 58) = 679.
        RtfText.Width = 800 - (PrintDocument1.DefaultPageSettings.Margins.Left + PrintDocument1.DefaultPageSettings.Margins.Right)
        RtfText.Refresh()
    End Sub
    Private Sub Yazi_editoru_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        ' Any error in the save prompt, the save or the form restore is skipped, and execution
        ' goes on to the next statement.
        On Error Resume Next
        If yaziyukle <> RtfText.Text Then
            Me.BringToFront()
            mesaj = MsgBox("Yazınızı Kaydetmek İstiyormusunuz?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If mesaj = vbYes Then
                Call KaydetMenu_Click(sender, e)
            End If
        End If
        ' Only one form is handled, the first visible one in this order.
        If Icmal.Visible Then
            Icmal.WindowState = FormWindowState.Normal
            Icmal.Dugme_cik()
        ElseIf Artan_imalat.Visible Then
            Artan_imalat.WindowState = FormWindowState.Normal
            Artan_imalat.Dugme_cik()
        ElseIf Kabuller.Visible Then
            Kabuller.WindowState = FormWindowState.Normal
            Kabuller.Dugme_cik()
        End If
    End Sub
End Class
