''' <summary>
''' Collects where the shared data folder lives and stores the choice. The global agbaglansoru picks
''' the mode: 1 means a local drive letter typed into Anabilklasor, and 2 means a network computer
''' name with an optional share folder, user name and password. Load shows only the fields that mode
''' needs. Tamam checks them, builds galrotiadosyayolu, writes it and the role ("ANA" or
''' "KULLANICI") through Sifre_reg.DegerYaz and into globals, then closes the form. The mode must be
''' set before the form opens, since Load and Tamam both read it.
''' </summary>
Public Class Anabil_bag

    Private Sub Anabil_bag_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.TopMost = True
        Me.KeyPreview = True

        ' If agbaglansoru is neither 1 nor 2, every control keeps its designer visibility.
        If agbaglansoru = 1 Then
            label1.Visible = False
            label2.Visible = True
            label3.Visible = False
            label4.Visible = False
            Anabilad.Visible = False
            Kullaniciad.Visible = False
            Anabilsifre.Visible = False
            Anabilklasor.Visible = True
            Button1.Visible = False
        ElseIf agbaglansoru = 2 Then
            label1.Visible = True
            label2.Visible = True
            label3.Visible = True
            label4.Visible = True
            Anabilad.Visible = True
            Kullaniciad.Visible = True
            Anabilsifre.Visible = True
            Anabilklasor.Visible = True
            Button1.Visible = True
        End If
    End Sub

    Private Sub Cik_Click(sender As Object, e As EventArgs) Handles Cik.Click
        Me.Close()
    End Sub

    Private Sub Tamam_Click(sender As Object, e As EventArgs) Handles Tamam.Click
        On Error Resume Next

        If agbaglansoru = 1 Then

            ' Only a drive letter is expected here. For "D" the check looks for "D:\Galrotia
            ' Veriler\Galrotia Dosyalar\", but the stored path is the parent, "D:\Galrotia
            ' Veriler".
            If Not Anabilklasor.Text = "" Then
                If My.Computer.FileSystem.DirectoryExists(Trim(Anabilklasor.Text) & ":\Galrotia Veriler\Galrotia Dosyalar\") = False Then
                    MsgBox("Bağlantı Sağlanamadı, Lütfen Kontrol Edin.", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Hata Mesajı")
                    Exit Sub
                Else
                    Sifre_reg.DegerYaz("Galrotia Kullanıcı", "ANA")
                    bilgisayar_sec = "ANA"
                    galrotiadosyayolu = Trim(Anabilklasor.Text) & ":\Galrotia Veriler"
                    galrotiadosya1 = galrotiadosyayolu
                    Sifre_reg.DegerYaz("Galrotia Dosyayolu", galrotiadosyayolu)

                End If

            Else
                MsgBox("Klasör İsmi Girmediniz", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Hata Mesajı")
                Exit Sub

            End If

        ElseIf agbaglansoru = 2 Then

            If Not Anabilad.Text = "" Then
                ' With no folder the path is the computer's root share, e.g. "\\SERVER\Galrotia
                ' Veriler". With folder "Paylasim" it becomes "\\SERVER\Paylasim\Galrotia
                ' Veriler".
                If Trim(Anabilklasor.Text) = "" Then
                    galrotiadosyayolu = "\\" & Trim(Anabilad.Text) & "\Galrotia Veriler"
                    ' The connection details must be set on Ag_baglanti before Agbag runs. Its
                    ' outcome is read from bagyokdevam, and False leaves the form open with
                    ' nothing stored.
                    Ag_baglanti.anabiladi = Trim(Anabilad.Text)
                    Ag_baglanti.kulad = Trim(Kullaniciad.Text)
                    Ag_baglanti.kulsifre = Trim(Anabilsifre.Text)
                    Ag_baglanti.Agbag()
                    If bagyokdevam = False Then Exit Sub
                    Sifre_reg.DegerYaz("Galrotia Kullanıcı", "KULLANICI")
                    bilgisayar_sec = "KULLANICI"
                    galrotiadosya1 = galrotiadosyayolu
                    Sifre_reg.DegerYaz("Galrotia Dosyayolu", galrotiadosyayolu)
                ElseIf Not Trim(Anabilklasor.Text) = "" Then
                    galrotiadosyayolu = "\\" & Trim(Anabilad.Text) & "\" & Trim(Anabilklasor.Text) & "\Galrotia Veriler"
                    Ag_baglanti.anabiladi = Trim(Anabilad.Text)
                    Ag_baglanti.kulad = Trim(Kullaniciad.Text)
                    Ag_baglanti.kulsifre = Trim(Anabilsifre.Text)
                    Ag_baglanti.Agbag()
                    If bagyokdevam = False Then Exit Sub
                    Sifre_reg.DegerYaz("Galrotia Kullanıcı", "KULLANICI")
                    bilgisayar_sec = "KULLANICI"
                    galrotiadosya1 = galrotiadosyayolu
                    Sifre_reg.DegerYaz("Galrotia Dosyayolu", galrotiadosyayolu)
                End If
            Else
                MsgBox("Bağlanacağınız Bilgisayar İsmini Girmediniz", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Hata Mesajı")
                Exit Sub
            End If
        End If

        ' Both modes reach this after success. Only nonblank fields are written, so a blank one
        ' leaves its earlier stored value untouched. In mode 1 the hidden fields are still written
        ' if they hold text.
        If Not Trim(Anabilad.Text) = "" Then Sifre_reg.DegerYaz("Kurum Network", Trim(Anabilad.Text))
        If Not Trim(Kullaniciad.Text) = "" Then Sifre_reg.DegerYaz("Kurum Admin", Trim(Kullaniciad.Text))
        If Not Trim(Anabilsifre.Text) = "" Then Sifre_reg.DegerYaz("Kurum Sifre", Trim(Anabilsifre.Text))
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Each click flips the masking, so the password can be shown and hidden again.
        If Anabilsifre.UseSystemPasswordChar = True Then
            Anabilsifre.UseSystemPasswordChar = False
        ElseIf Anabilsifre.UseSystemPasswordChar = False Then
            Anabilsifre.UseSystemPasswordChar = True
        End If
    End Sub

    Private Sub Anabil_bag_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next
        ' KeyPreview, set in Load, lets Escape close the form even when a child control has focus.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Anabil_bag_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        ' Places a zero-length caret at character offset 6300 of the help text, then scrolls so
        ' that part is in view.
        Galrotia_yardim.RichTextBox1.Select(6300, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub

End Class
