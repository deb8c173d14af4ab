Imports galrotia

' The start: the login form Galrotia_giris, the first user's registration and the login itself.
Public Class GirisTestleri

    ' As the program starts: Galrotia_giris loads (data bank and its date), and with no user yet
    ' Kullanici_ekle takes the first user, whose record Tamam writes to Veri\kayitlar.met.
    Friend Shared Sub IlkKullanici(ad As String, sifre As String)
        ' The data folder is created first so that the path of the record file exists before it is
        ' checked and deleted.
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Veri"))
        Dim kayitlar = Path.Combine(Application.StartupPath, "Veri", "kayitlar.met")
        ' The record file is deleted before the login form loads, so each call starts with no
        ' user, whatever earlier tests saved.
        If File.Exists(kayitlar) Then File.Delete(kayitlar)
        ' The My.Forms default instances are shared by every test, so a form shown or filled here
        ' is the same object the callers check afterwards.
        With Global.galrotia.My.MyProject.Forms
            .Galrotia_giris.Show()
            Bekle()
            Sifre_reg.Sorgulama = ""
            .Kullanici_ekle.Show()
            ' The login form is hidden, so only the registration stays visible while it is filled.
            .Galrotia_giris.Hide()
            Yaz(.Kullanici_ekle, "Fad", "Ayşe")
            Yaz(.Kullanici_ekle, "Fsoyad", "Yılmaz")
            Yaz(.Kullanici_ekle, "Fkullanici", ad)
            Yaz(.Kullanici_ekle, "FYsifre", sifre)
            ' The repeat matches the password; a mismatch would be refused with a message, as the
            ' rename test shows, and no user would be saved.
            Yaz(.Kullanici_ekle, "FTekrar", sifre)
            Yaz(.Kullanici_ekle, "FHKonu", "Doğa")
            Yaz(.Kullanici_ekle, "FHCevap", "çınar")
            ' Tamam saves the first user; the next test expects the main form Galrotia to be
            ' visible right after this call.
            Tikla(.Kullanici_ekle, "Tamam")
        End With
    End Sub

    <Fact>
    Public Sub Ilk_kullanici_kaydedilir_ve_giris_ana_menuyu_acar()
        Calistir(Sub()
                     ' The name and password use ş, ü, ı and ğ, so the login with the same strings
                     ' passes only if the record keeps these characters unchanged.
                     IlkKullanici("şükrü", "ığdır")
                     With Global.galrotia.My.MyProject.Forms
                         Assert.True(.Galrotia.Visible)
                         .Galrotia.Hide()
                         .Galrotia_giris.Show()
                         Yaz(.Galrotia_giris, "TextBox1", "şükrü")
                         Yaz(.Galrotia_giris, "TextBox2", "ığdır")
                         Tikla(.Galrotia_giris, "Tamam")
                         Assert.True(.Galrotia.Visible)
                         Assert.False(.Galrotia_giris.Visible)
                         .Galrotia.Hide()
                         ' TextBox1 still holds the name from the earlier login and only the
                         ' password is changed, so this is a wrong password with a valid user
                         ' name.
                         .Galrotia_giris.Show()
                         Yaz(.Galrotia_giris, "TextBox2", "yanlış")
                         ' The messages are cleared just before the click, so the check sees only
                         ' what this click produced.
                         Mesajlar.Clear()
                         Tikla(.Galrotia_giris, "Tamam")
                         Assert.Contains("Yanlış Şifre Girdiniz!", Mesajlar)
                         Assert.False(.Galrotia.Visible)
                         Assert.True(.Galrotia_giris.Visible)
                         ' The login form is hidden at the end, so the next test does not start
                         ' with it on screen.
                         .Galrotia_giris.Hide()
                     End With
                 End Sub)
    End Sub

    ' On the first start, closing the registration and answering No to the exit question keeps
    ' the registration open.
    <Fact>
    Public Sub Ilk_kullanici_kaydi_kapatilirken_hayir_denirse_acik_kalir()
        Calistir(Sub()
                     With Global.galrotia.My.MyProject.Forms
                         Sifre_reg.Sorgulama = ""
                         .Kullanici_ekle.Show()
                         Mesajlar.Clear()
                         ' Cevap is the answer the exit question gets; No is expected to cancel
                         ' the close.
                         Cevap = DialogResult.No
                         Try
                             .Kullanici_ekle.Close()
                             Bekle()
                         Finally
                             ' Cevap goes back to Yes in Finally, even if Close throws, so later
                             ' steps are not answered No.
                             Cevap = DialogResult.Yes
                         End Try
                         ' Exactly one message is allowed: the exit question, and no second prompt
                         ' or error.
                         Assert.Equal({"Kullanıcı bilgilerini girmediniz program sonlanacak, emin misiniz?"}, Mesajlar.ToArray())
                         Assert.True(.Kullanici_ekle.Visible)
                         ' The test ends by registering the first user, whom the rename test logs
                         ' in as again at its end.
                         IlkKullanici("şükrü", "ığdır")
                         .Galrotia.Hide()
                     End With
                 End Sub)
    End Sub

    ' The logged-in user changes his name in the change menu: a mismatched password repeat is
    ' refused, and the record is renamed, not copied, so the old name no longer logs in.
    <Fact>
    Public Sub Kullanici_adi_degisince_eski_adla_girilmez()
        Calistir(Sub()
                     Basla()
                     With Global.galrotia.My.MyProject.Forms
                         .Galrotia.Show()
                         Tikla(.Galrotia, "Kullanici_bilgisi")
                         ' ke holds the registration form opened by the menu click on the main
                         ' form.
                         Dim ke = .Kullanici_ekle
                         Tikla(ke, "EkleToolStripMenuItem")
                         Yaz(ke, "Fad", "Ali") : Yaz(ke, "Fsoyad", "Kaya") : Yaz(ke, "Fkullanici", "ali")
                         Yaz(ke, "FYsifre", "a1") : Yaz(ke, "FTekrar", "a1") : Yaz(ke, "FHKonu", "İş") : Yaz(ke, "FHCevap", "taş")
                         Tikla(ke, "Tamam")
                         .Galrotia.Hide()
                         Giris("ali", "a1")
                         Tikla(.Galrotia, "Kullanici_bilgisi")
                         ' The form is read again from My.Forms instead of reusing ke, so the test
                         ' drives the instance that this second menu click showed.
                         ke = .Kullanici_ekle
                         Tikla(ke, "SifreToolStripMenuItem1")
                         ' FYsifre and FTekrar differ (v1 against v2), so Tamam must refuse the
                         ' change.
                         Yaz(ke, "Fkullanici", "veli") : Yaz(ke, "FYsifre", "v1") : Yaz(ke, "FTekrar", "v2")
                         Mesajlar.Clear()
                         Tikla(ke, "Tamam")
                         Assert.Equal({"Yeni Şifre ile Şifre Tekrarı birbirine eşit değil !"}, Mesajlar.ToArray())
                         ' After the refusal the form stays open with its values, so only the
                         ' repeat is corrected before Tamam is clicked again.
                         Yaz(ke, "FTekrar", "v1")
                         Tikla(ke, "Tamam")
                         Assert.False(ke.Visible)
                         .Galrotia.Hide()
                         Mesajlar.Clear()
                         Giris("ali", "a1")
                         ' The old name gets the invalid user-name message rather than the
                         ' wrong-password message, so no record under "ali" is left.
                         Assert.Equal({"Geçerli Kullanıcı Adı Değil!"}, Mesajlar.ToArray())
                         Giris("veli", "v1")
                         Assert.True(.Galrotia.Visible)
                         Tikla(.Galrotia, "Kullanici_bilgisi")
                         ' The renamed user is deleted through Sil, which leaves only the first
                         ' user in the record file.
                         Tikla(.Kullanici_ekle, "SilToolStripMenuItem")
                         Tikla(.Kullanici_ekle, "Tamam")
                         .Galrotia.Hide()
                         ' Logging in again as the first user leaves the program as the
                         ' registration test left it.
                         Giris("şükrü", "ığdır")
                         .Galrotia.Hide()
                     End With
                 End Sub)
    End Sub
End Class
