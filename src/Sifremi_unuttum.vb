''' <summary>
''' Checks a forgotten-password request against a random-access file of Sifre_reg.Kayit records,
''' reading them in order. The user name comes from Sifre_reg.Sorgulama, and the user picks a
''' reminder topic from a fixed list. Each stored field goes through Sifre_reg.Sayi_Yazi before it
''' is compared with the trimmed input. Success opens Galrotia; Cancel or Escape returns to
''' Galrotia_giris.
''' </summary>
Public Class Sifremi_unuttum
    ''' <summary>
    ''' Single buffer that FileGet overwrites for each record read.
    ''' </summary>
    Dim kullanici As Sifre_reg.Kayit = New Sifre_reg.Kayit
    Private Sub Sifremi_unuttum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lets Escape reach the form's KeyDown handler even when a child control has focus.
        KeyPreview = True
        KullaniciAdi.Text = Sifre_reg.Sorgulama
        HatirlatmaSoru.Items.Add("Aile")
        HatirlatmaSoru.Items.Add("İş")
        HatirlatmaSoru.Items.Add("Hobi")
        HatirlatmaSoru.Items.Add("Fobi")
        HatirlatmaSoru.Items.Add("Doğa")
        HatirlatmaSoru.Items.Add("Genel")

    End Sub
    Private Sub Tamam_Click(sender As Object, e As EventArgs) Handles Tamam.Click
        Dim dogrulama1, dogrulama2 As String
        Try
            ' Record length 900 sets where each numbered record starts, so it has to match the
            ' size of a Kayit record.
            FileOpen(7, Sifre_reg.dosyaadi, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 900)
            ' Starting at 0 and adding 1 before FileGet makes reads start at record 1; kayitno
            ' stays shared.
            Sifre_reg.kayitno = 0
            Do While Not EOF(7)
                Sifre_reg.kayitno = Sifre_reg.kayitno + 1
                FileGet(7, kullanici, Sifre_reg.kayitno)
                Sifre_reg.Karsilasma = Sifre_reg.Sayi_Yazi(kullanici.KAdi)
                ' Only the first record whose name matches decides the result, so a wrong topic or
                ' answer ends the search.
                If Trim(KullaniciAdi.Text) = Sifre_reg.Karsilasma Then
                    dogrulama1 = Sifre_reg.Sayi_Yazi(kullanici.HKonu)
                    If Trim(HatirlatmaSoru.Text) = dogrulama1 Then
                        dogrulama2 = Sifre_reg.Sayi_Yazi(kullanici.Hsoru)
                        If Trim(HatirlatmaCevap.Text) = dogrulama2 Then
                            ' The file is still open here; it is closed under devam.
                            GoTo devam
                        Else

                            FileClose(7)
                            MsgBox("Yanlış Cevap Verdiniz!", vbCritical, "Hatalı Giriş ...")
                            GoTo hata
                        End If
                    Else

                        FileClose(7)
                        MsgBox("Yanlış Hatırlatma Sorusu!", vbCritical, "Hatalı Giriş ...")
                        GoTo hata
                    End If
                End If
            Loop
            FileClose(7)
            MsgBox("Kullanıcı Bulunamadı!", vbCritical, "Hatalı Giriş ...")
            GoTo hata
        Catch
            ' Any failure, including a missing file, goes to Dosya_olus, which asks before it
            ' recreates the file.
            FileClose(7)
            Sifre_reg.Dosya_olus()
            GoTo hata
        End Try
devam:
        FileClose(7)
        Me.Close()
        Galrotia.Show()
hata:
    End Sub

    Private Sub Cik_Click(sender As Object, e As EventArgs) Handles Cik.Click
        Me.Close()
        Galrotia_giris.Show()
    End Sub

    Private Sub Sifremi_unuttum_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Galrotia_giris.Show()
        End If
    End Sub
End Class
