Imports galrotia

' The start: the login form Galrotia_giris, the first user's registration and the login itself.
Public Class GirisTestleri

    ' As the program starts: Galrotia_giris loads (data bank and its date), and with no user yet
    ' Kullanici_ekle takes the first user, whose record Tamam writes to Veri\kayitlar.met.
    Friend Shared Sub IlkKullanici(ad As String, sifre As String)
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Veri"))
        Dim kayitlar = Path.Combine(Application.StartupPath, "Veri", "kayitlar.met")
        If File.Exists(kayitlar) Then File.Delete(kayitlar)
        With Global.galrotia.My.MyProject.Forms
            .Galrotia_giris.Show()
            Bekle()
            Sifre_reg.Sorgulama = ""
            .Kullanici_ekle.Show()
            .Galrotia_giris.Hide()
            Yaz(.Kullanici_ekle, "Fad", "Ayşe")
            Yaz(.Kullanici_ekle, "Fsoyad", "Yılmaz")
            Yaz(.Kullanici_ekle, "Fkullanici", ad)
            Yaz(.Kullanici_ekle, "FYsifre", sifre)
            Yaz(.Kullanici_ekle, "FTekrar", sifre)
            Yaz(.Kullanici_ekle, "FHKonu", "Doğa")
            Yaz(.Kullanici_ekle, "FHCevap", "çınar")
            Tikla(.Kullanici_ekle, "Tamam")
        End With
    End Sub

    <Fact>
    Public Sub Ilk_kullanici_kaydedilir_ve_giris_ana_menuyu_acar()
        Calistir(Sub()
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
                         .Galrotia_giris.Show()
                         Yaz(.Galrotia_giris, "TextBox2", "yanlış")
                         Mesajlar.Clear()
                         Tikla(.Galrotia_giris, "Tamam")
                         Assert.Contains("Yanlış Şifre Girdiniz!", Mesajlar)
                         Assert.False(.Galrotia.Visible)
                         Assert.True(.Galrotia_giris.Visible)
                         .Galrotia_giris.Hide()
                     End With
                 End Sub)
    End Sub
End Class
