''' <summary>
''' Picks which data folder the application uses and opens its other forms. Load reads tax-style
''' settings, then checks a data file's timestamp and ends the program on a mismatch. It then sets
''' Sifre_reg.galrotiadosyayolu and bilgisayar_sec from a stored mode: TEK, KULLANICI or ANA.
''' Ilksorgu asks whether this computer is networked and whether it is the host, and leaves its
''' answer in agbaglansoru. Ana_bilgisayar_bag_Click reads that value to decide whether to open
''' Anabil_bag.
''' </summary>
Public Class Galrotia

    Private Sub Galrotia_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next

        Dim anavyaz As String
        ' The last write time is kept as text, so the comparison below depends on the current
        ' culture's date format.
        anavyaz = System.IO.File.GetLastWriteTime(Application.StartupPath & "\" & Islemci_Serisifre & ".s3db").ToString
        label1.Text = Date.Now.ToLongDateString
        PictureBox1.Load(Application.StartupPath & "\turkibayragi.gif")
        PictureBox2.Image = My.Resources.yamyen
        LinkLabel1.Links.Add(0, 15, "www.yam.example")

        ' Each DegerOku call passes a default as its second argument, and the result is converted
        ' to Single.
        kdv = Convert.ToSingle(Sifre_reg.DegerOku("kdv", "18"))
        bkat = Convert.ToSingle(Sifre_reg.DegerOku("bkat", "0,9"))
        damgav = Convert.ToSingle(Sifre_reg.DegerOku("damgav", "0,948"))
        kdvtev = Convert.ToSingle(Sifre_reg.DegerOku("kdvtev", "0,2"))
        Veri_tarihi = 2021

        ' End stops the whole application at once, so no mode or path is set below when the texts
        ' differ.
        If anavyaz <> My.Settings.Vyazimtarih Then
            End
        End If

        ' Each test passes its own label as the default, so a missing entry selects TEK. A stored
        ' KULLANICI passes only the second test and ANA only the third. Any other value matches no
        ' branch and leaves the path unchanged.
        If Sifre_reg.DegerOku("Galrotia Kullanıcı", "TEK") = "TEK" Then
            Sifre_reg.galrotiadosyayolu = Application.StartupPath & "\Galrotia Veriler"
            bilgisayar_sec = "TEK"
        ElseIf Sifre_reg.DegerOku("Galrotia Kullanıcı", "KULLANICI") = "KULLANICI" Then
            Sifre_reg.galrotiadosyayolu = Sifre_reg.DegerOku("Galrotia Dosyayolu", "")
            bilgisayar_sec = "KULLANICI"
            ' Only KULLANICI mode also loads the network name and admin credentials.
            anabiladi = Sifre_reg.DegerOku("Kurum Network", "")
            kulad = Sifre_reg.DegerOku("Kurum Admin", "")
            kulsifre = Sifre_reg.DegerOku("Kurum Sifre", "")
        ElseIf Sifre_reg.DegerOku("Galrotia Kullanıcı", "ANA") = "ANA" Then
            Sifre_reg.galrotiadosyayolu = Sifre_reg.DegerOku("Galrotia Dosyayolu", "")
            bilgisayar_sec = "ANA"

        End If

        ' Runs after the branches so galrotiadosya1 mirrors whichever path was set.
        Sifre_reg.galrotiadosya1 = Sifre_reg.galrotiadosyayolu

    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error Resume Next
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()

    End Sub


    Private Sub Kullanici_bilgisi_Click(sender As Object, e As EventArgs) Handles Kullanici_bilgisi.Click


        ' Hiding rather than closing keeps this form's instance for later reuse.
        Me.Hide()
        Kullanici_ekle.Show()

    End Sub

    Private Sub Cikis_Click(sender As Object, e As EventArgs) Handles Cikis.Click

        End

    End Sub

    Private Sub Veribank_Click(sender As Object, e As EventArgs) Handles Veribank.Click
        On Error Resume Next
        Veri_bankasi.Show()
        Veri_bankasi.BringToFront()
        Veri_bankasi.WindowState = FormWindowState.Normal

    End Sub

    Private Sub Ana_bilgisayar_bag_Click(sender As Object, e As EventArgs) Handles Ana_bilgisayar_bag.Click

        Call Ilksorgu()

        ' Ilksorgu leaves agbaglansoru at 0 on Cancel or on No to its first question, so only a
        ' host answer opens the dialog.
        If agbaglansoru > 0 Then
            Anabil_bag.Show()
            Anabil_bag.BringToFront()
        End If

    End Sub

    Private Sub Calısma_kitaplari_Click(sender As Object, e As EventArgs) Handles Calısma_kitaplari.Click
        Me.Close()
        Calisma_kitaplari.Show()
        Yil_secimi.Show()

        Yil_secimi.BringToFront()

    End Sub

    Private Sub Secenekler_Click(sender As Object, e As EventArgs) Handles Secenekler.Click

        Seceneklert.Show()
        Seceneklert.BringToFront()

    End Sub

    Private Sub Verguncel_Click(sender As Object, e As EventArgs) Handles Verguncel.Click
        Versiyongun()
    End Sub


    Sub Ilksorgu()
        On Error Resume Next
        ' This reset keeps an earlier answer from opening the host dialog again.
        agbaglansoru = 0
        mesaj = MsgBox("!DİKKAT  BİLGİSAYARINIZ AĞ ORTAMINDA ÇALIŞAN BİR BİLGİSAYARMI ?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "AĞ BAĞLANTISI, DÜZELTME")

        If mesaj = MsgBoxResult.No Then
            ' This stores standalone mode and repeats what Load does for TEK, so the change takes
            ' effect without a restart.
            DegerYaz("Galrotia Kullanıcı", "TEK")
            Sifre_reg.galrotiadosyayolu = Application.StartupPath & "\Galrotia Veriler"
            Sifre_reg.galrotiadosya1 = Sifre_reg.galrotiadosyayolu
            bilgisayar_sec = "TEK"
            MsgBox("Galrotia programınızı kullanmaya devam edebilirsiniz.")

            Exit Sub

        ElseIf mesaj = MsgBoxResult.Cancel Then
            Exit Sub
        End If


        ' DefaultButton2 makes No the default.
        mesaj = MsgBox("!DİKKAT  BİLGİSAYARINIZ ANA(Host) BİLGİSAYARMI ?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNoCancel, "AĞ BAĞLANTISI, DÜZELTME")
        ' Yes gives 1 (host) and No gives 2, while Cancel leaves 0.
        If mesaj = MsgBoxResult.Yes Then
            agbaglansoru = 1
        ElseIf mesaj = MsgBoxResult.No Then
            agbaglansoru = 2
        ElseIf mesaj = MsgBoxResult.Cancel Then

        End If

    End Sub

End Class
