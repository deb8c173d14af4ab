''' <summary>
''' The year picker. The year chosen names the year folder of the jobs (DosyaAdlari, also the
''' price year in the data bank queries) and gives yilad, then the workbook form lists that year's
''' jobs.
''' </summary>
Public Class Yil_secimi

    Private Sub Yil_secimi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' The data bank's prices start at Veri_tarihi, one price column a year from it, so the
        ' years offered run from this year back to Veri_tarihi.
        Combo1.Items.Clear()
        For yil As Integer = Date.Now.Year To Veri_tarihi Step -1
            Combo1.Items.Add(yil.ToString)
        Next
        ' The year in use is offered first; before any choice it is this year.
        Combo1.SelectedIndex = Combo1.FindStringExact(Sifre_reg.DosyaAdlari)
        If Combo1.SelectedIndex = -1 Then Combo1.SelectedIndex = 0
    End Sub

    Private Sub Tamam_Click(sender As Object, e As EventArgs) Handles Tamam.Click
        On Error Resume Next
        If Combo1.Text = "" Then Exit Sub
        Sifre_reg.DosyaAdlari = Combo1.Text
        Sifre_reg.yilad = CInt(Combo1.Text)
        ' Nothing else makes a year's folder, so the first visit to a year makes it, inside an
        ' existing "Galrotia Dosyalar" only.
        If IO.Directory.Exists(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar") Then
            IO.Directory.CreateDirectory(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari)
        End If
        Me.Close()
        Calisma_kitaplari.Klasorici()
    End Sub

End Class
