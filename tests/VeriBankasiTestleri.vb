Imports galrotia

' The data bank (main menu VERİ BANKASI, Veri_bankasi) and an item's analysis (Veribank_analiz) on
' the local SQLite data bank: books, items and breakdowns are entered and saved by the program.
Public Class VeriBankasiTestleri

    ' Names unique to this run: the data bank stays in the folder from one run to the next.
    Private Shared ReadOnly Ek As String = Date.Now.ToString("HHmmss")

    ' Opens VERİ BANKASI from the main menu, as a user does, with no analysis window left open.
    Private Shared Function Ac() As Veri_bankasi
        Basla()
        For Each f In Application.OpenForms.OfType(Of Veribank_analiz)().ToList()
            f.Close()
        Next
        With Global.galrotia.My.MyProject.Forms
            .Galrotia.Show()
            Bekle()
            Tikla(.Galrotia, "Veribank")
            .Galrotia.Hide()
            Return .Veri_bankasi
        End With
    End Function

    ' A new book in the branch dal (ComboBox1's index) with the form's own entry, Yeni Kitap Ekle
    ' (a menu the designer keeps hidden) and TAMAM; the book is then chosen.
    Private Shared Sub KitapEkle(v As Veri_bankasi, dal As Integer, ad As String)
        Dim dallar As ComboBox = Uye(v, "ComboBox1")
        dallar.SelectedIndex = -1
        dallar.SelectedIndex = dal
        Tikla(v, "YeniKitapEkleMenuItem")
        Yaz(v, "TextBox3", ad)
        Tikla(v, "Button2")
        KitapSec(v, dal, ad)
    End Sub

    ' Picks the branch, the book's year and the book, which fills the grid.
    Private Shared Sub KitapSec(v As Veri_bankasi, dal As Integer, ad As String)
        Dim dallar As ComboBox = Uye(v, "ComboBox1"), kitaplar As ComboBox = Uye(v, "ComboBox2")
        dallar.SelectedIndex = -1
        dallar.SelectedIndex = dal
        If Val(ad) > 0 Then CType(Uye(v, "ComboBox4"), ComboBox).SelectedItem = CStr(Val(ad))
        kitaplar.SelectedIndex = -1
        kitaplar.SelectedItem = ad
        Assert.Equal(ad, kitaplar.Text)
    End Sub

    ' Removes a book this test made (Dosya > Kitabı Sil), so that the data bank's book lists stay short.
    Private Shared Sub KitapSil(v As Veri_bankasi, dal As Integer, ad As String)
        KitapSec(v, dal, ad)
        Tikla(v, "Kitabi_komple_sil")
    End Sub

    ' One value from the data bank, only read here: the rows are written by the program.
    Private Shared Function Oku(sorgu As String, ParamArray degerler() As Object) As Object
        Using b As New System.Data.SQLite.SQLiteConnection("Data Source=" & Path.Combine(Application.StartupPath, Girissifre.Islemci_Serisifre & ".s3db") & ";Read Only=True")
            b.Open()
            Dim k As New System.Data.SQLite.SQLiteCommand(sorgu, b)
            For i = 0 To degerler.Length - 1
                k.Parameters.AddWithValue("@p" & i, degerler(i))
            Next
            Return k.ExecuteScalar()
        End Using
    End Function

    ' How many rows of the table hold the item poz; IkiTablodaSay adds those of its "2" twin (the
    ' tables of the odd-numbered books), and IkiTablodan reads a column of the item from either.
    Private Shared Function Say(tablo As String, poz As String) As Integer
        Return CInt(Oku("SELECT COUNT(*) FROM " & tablo & " WHERE Poz_No=@p0", poz))
    End Function

    Private Shared Function IkiTablodaSay(tablo As String, poz As String) As Integer
        Return Say(tablo, poz) + Say(tablo & "2", poz)
    End Function

    Private Shared Function IkiTablodan(tablo As String, sutun As String, poz As String) As Object
        Return Oku("SELECT " & sutun & " FROM " & tablo & " WHERE Poz_No=@p0 UNION ALL SELECT " & sutun & " FROM " & tablo & "2 WHERE Poz_No=@p0", poz)
    End Function

    <Fact>
    Public Sub Kitap_gezilir_aranir_pozu_guncellenir_secilir_ve_silinir()
        Calistir(Sub()
                     Dim v = Ac()
                     Dim kitap = "2025 GEZİNTİ " & Ek, onek = "G" & Ek & "."
                     Mesajlar.Clear()
                     KitapEkle(v, 0, kitap)
                     Assert.Contains("Yeni Kitap Eklendi", Mesajlar)
                     Dim kitaplar As ComboBox = Uye(v, "ComboBox2"), bolumler As ComboBox = Uye(v, "ComboBox3")
                     Assert.All(kitaplar.Items.Cast(Of String), Sub(k) Assert.Contains(Val(k), {0.0, 2025.0}))
                     ' Two headings and sixty items typed into the book's entry grid and added.
                     Dim g = v.AxMSFlexGrid1
                     Tikla(v, "TopluKayitlaraGirişMenu")
                     For i = 1 To 60
                         Dim r = i + If(i > 30, 2, 1)
                         g.TextMatrix(r, 2) = onek & i.ToString("000")
                         g.TextMatrix(r, 3) = If(i > 30, "Kireç sıva ", "Tuğla duvar ") & i
                         g.TextMatrix(r, 4) = "m2"
                         g.TextMatrix(r, 5) = "150"
                         g.TextMatrix(r, 6) = "tarif " & i & " sonu"
                         g.TextMatrix(r, 7) = "2025"
                     Next
                     g.TextMatrix(1, 3) = "DUVARLAR"
                     g.TextMatrix(32, 3) = "SIVALAR"
                     Mesajlar.Clear()
                     Tikla(v, "YeniPozlariEkleMenuItem")
                     Assert.Contains("Yeni Kayıt Tamamlandı", Mesajlar)
                     Assert.Equal(63, g.Rows)
                     Assert.Equal({"DUVARLAR", "SIVALAR"}, bolumler.Items.Cast(Of String).ToArray())
                     Assert.Equal({"", "1", onek & "001"}, {g.TextMatrix(1, 1), g.TextMatrix(2, 1), g.TextMatrix(2, 2)})
                     Assert.Equal({"", "31", "Kireç sıva 31"}, {g.TextMatrix(32, 1), g.TextMatrix(33, 1), g.TextMatrix(33, 3)})
                     bolumler.SelectedItem = "SIVALAR"
                     Assert.Equal(32, g.TopRow)

                     ' The three searches, within the chosen book.
                     Yaz(v, "TextBox1", onek & "045")
                     Tikla(v, "Poz_ara")
                     Assert.Equal({2, "Kireç sıva 45"}, {g.Rows, g.TextMatrix(1, 3)})
                     Yaz(v, "TextBox1", "duvar 7")
                     Tikla(v, "Ara_kelime")
                     Assert.Equal({2, onek & "007"}, {g.Rows, g.TextMatrix(1, 2)})
                     Yaz(v, "TextBox1", "tarif 59 sonu")
                     Tikla(v, "Tarifte_ara")
                     Assert.Equal({2, onek & "059"}, {g.Rows, g.TextMatrix(1, 2)})

                     ' Poza Git takes the item number as Pozu Seç gives it (a space after the
                     ' eighth character); the price is changed in the cell editor and saved.
                     KitapSec(v, 0, kitap)
                     Yaz(v, "TextBox1", Left(onek, 8) & " " & Mid(onek, 9) & "050")
                     Tikla(v, "Poza_git")
                     Assert.Equal(52, g.Row)
                     g.Col = 5
                     Cagir(g, "OnDoubleClick", EventArgs.Empty)
                     Yaz(v, "TextBox5", "175,5")
                     Mesajlar.Clear()
                     Tikla(v, "Guncelle_poz")
                     Assert.Contains(onek & "050 Pozu Güncellendi", Mesajlar)
                     Assert.Equal(175.5, CDbl(IkiTablodan("Veribankasiinsaat", "Poz_Birim_Fiyati", onek & "050")))
                     KitapSec(v, 0, kitap)
                     Assert.Equal("175,5", g.TextMatrix(52, 5))

                     ' Pozu Seç puts number and name on the clipboard for the quantity forms.
                     g.Row = 52
                     Tikla(v, "Menugonder")
                     Assert.Equal(Left(onek, 8) & " " & Mid(onek, 9) & "050" & vbTab & "Kireç sıva 50", Clipboard.GetText())

                     ' The chosen item, then the whole book, are deleted.
                     g.Row = 52
                     Mesajlar.Clear()
                     Tikla(v, "SecilipozsilMenu")
                     Assert.Contains("SEÇİLİ POZ SİLİNDİ", Mesajlar)
                     Assert.Equal(0, IkiTablodaSay("Veribankasiinsaat", onek & "050"))
                     Assert.Equal(1, IkiTablodaSay("Veribankasiinsaat", onek & "051"))
                     Tikla(v, "Kitabi_komple_sil")
                     Assert.Contains("KİTAP silindi", Mesajlar)
                     Assert.Equal(0, CInt(Oku("SELECT COUNT(*) FROM VeriBankasiKitaplari WHERE Kitaplar=@p0", kitap)))
                     Assert.Equal(0, IkiTablodaSay("Veribankasiinsaat", onek & "051"))
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Analiz_pozu_kaydeder_listeye_yazar_yeni_poz_girer_ve_yazdirir()
        Calistir(Sub()
                     Dim v = Ac()
                     Dim kitap = "2024 ANALİZ " & Ek, poz1 = "A" & Ek & ".001", poz2 = "A" & Ek & ".002"
                     KitapEkle(v, 0, kitap)
                     Mesajlar.Clear()
                     Dim a = PozGir(v, poz1, "Beton", "1250", "2024", "25", {"10.100.1001", "Çimento", "0,3", "ton", "1000"}, {"10.100.1002", "Kum", "2", "m3", "150,25"})
                     Assert.Contains(poz1 & " Pozu Kaydedildi", Mesajlar)
                     Assert.Equal(2, IkiTablodaSay("Analizler", poz1))
                     ' The new item is row 1 of the list, and can be updated from there.
                     Dim g = v.AxMSFlexGrid1
                     Assert.Equal({poz1, "Beton", "1250", "2024"}, {g.TextMatrix(1, 2), g.TextMatrix(1, 3), g.TextMatrix(1, 5), g.TextMatrix(1, 7)})
                     g.Row = 1
                     g.TextMatrix(1, 3) = "Beton C25"
                     Tikla(v, "Guncelle_poz")
                     Assert.Equal("Beton C25", IkiTablodan("Veribankasiinsaat", "Poz_Adi", poz1))

                     ' Yeni Poz Gir saves the same breakdown under a new number.
                     Mesajlar.Clear()
                     Tikla(a, "YeniPozgirMenu")
                     Yaz(a, "Poz__No", poz2)
                     Tikla(a, "Analiz_Kaydet")
                     Assert.Contains(poz2 & " Pozu Kaydedildi", Mesajlar)
                     Assert.Equal(2, IkiTablodaSay("Analizler", poz2))
                     Tikla(a, "Cik")

                     ' The first item opened from the list, a quantity and the price changed in the
                     ' form, saved back to the data bank and the list row.
                     KitapSec(v, 0, kitap)
                     g.Row = 1
                     Tikla(v, "Poz_analiz")
                     a = Global.galrotia.My.MyProject.Forms.Veribank_analiz
                     Assert.Equal({poz1, "Beton C25", "10.100.1001", "1", "0,3"}, {CType(Uye(a, "Poz__No"), TextBox).Text, CType(Uye(a, "Poz_Adi"), TextBox).Text, a.AxMSFlexGrid1.TextMatrix(1, 2), a.AxMSFlexGrid1.TextMatrix(1, 1), a.AxMSFlexGrid1.TextMatrix(1, 4)})
                     Gir(a, 1, 4, "0,35")
                     Yaz(a, "Birim_Fiyat", "1300")
                     Mesajlar.Clear()
                     Tikla(a, "AnakaydetMenu")
                     Assert.Contains(poz1 & " Pozu Güncellendi", Mesajlar)
                     Assert.Equal("1300", g.TextMatrix(1, 5))
                     Assert.Equal(0.35, CDbl(Oku("SELECT Rayic_Miktar FROM Analizler WHERE Poz_No=@p0 AND Rayic_No='10.100.1001' UNION ALL SELECT Rayic_Miktar FROM Analizler2 WHERE Poz_No=@p0 AND Rayic_No='10.100.1001'", poz1)))
                     Assert.Equal(2, IkiTablodaSay("Analizler", poz1))

                     ' Yazdır prints the analysis; the PDF printer puts a file in ~/PDF.
                     Dim klasor = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
                     Dim once = If(Directory.Exists(klasor), Directory.GetFiles(klasor).Length, 0)
                     Tikla(a, "YazdirMenu")
                     Dim son = Date.Now.AddSeconds(20)
                     Do Until (Directory.Exists(klasor) AndAlso Directory.GetFiles(klasor).Length > once) Or Date.Now > son
                         Bekle(200)
                     Loop
                     Assert.True(Directory.GetFiles(klasor).Length > once)
                     Tikla(a, "Cik")
                     KitapSil(v, 0, kitap)
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    ' One stored breakdown price column of the item, from Analizler or Analizler2.
    Private Shared Function Fiyat(sutun As String, poz As String) As Double
        Return CDbl(IkiTablodan("Analizler", sutun, poz))
    End Function

    <Fact>
    Public Sub Fiyat_sutunu_fiyat_yilina_gore_secilir_eski_yil_kaydedilmez()
        Calistir(Sub()
                     Dim v = Ac()
                     Dim kitap = "2025 FİYAT " & Ek, poz1 = "F" & Ek & ".001", poz2 = "F" & Ek & ".002"
                     KitapEkle(v, 0, kitap)
                     ' 2024 - 2021 (Veri_tarihi) = 3: the price goes to Rayic_Birim_Fiyat3.
                     Tikla(PozGir(v, poz1, "Sıva", "80", "2024", "0", {"R1", "Harç", "1", "m3", "100"}), "Cik")
                     Assert.Equal({0.0, 0.0, 0.0, 100.0}, {Fiyat("Rayic_Birim_Fiyati", poz1), Fiyat("Rayic_Birim_Fiyat1", poz1), Fiyat("Rayic_Birim_Fiyat2", poz1), Fiyat("Rayic_Birim_Fiyat3", poz1)})
                     ' The item's year moved to 2025 in the list (4 Mod 4 = 0): the form shows
                     ' Rayic_Birim_Fiyati, still empty, and keeps the 2024 price in hidden column 10.
                     Dim g = v.AxMSFlexGrid1
                     KitapSec(v, 0, kitap)
                     g.Row = 1
                     g.TextMatrix(1, 7) = "2025"
                     Tikla(v, "Guncelle_poz")
                     Tikla(v, "Poz_analiz")
                     Dim a = Global.galrotia.My.MyProject.Forms.Veribank_analiz
                     Assert.Equal({"", "100"}, {a.AxMSFlexGrid1.TextMatrix(1, 6), a.AxMSFlexGrid1.TextMatrix(1, 10)})
                     Gir(a, 1, 6, "120")
                     Tikla(a, "Analiz_Kaydet")
                     Assert.Equal({120.0, 0.0, 0.0, 100.0}, {Fiyat("Rayic_Birim_Fiyati", poz1), Fiyat("Rayic_Birim_Fiyat1", poz1), Fiyat("Rayic_Birim_Fiyat2", poz1), Fiyat("Rayic_Birim_Fiyat3", poz1)})
                     Tikla(a, "Cik")

                     ' An item priced in 2021, more than three years before the newest book (2025
                     ' or later), shows no prices and can't be saved; the next item opened in the
                     ' same form can.
                     Tikla(PozGir(v, poz2, "Eski sıva", "5", "2021", "0", {"R2", "Eski harç", "1", "m3", "50"}), "Cik")
                     KitapSec(v, 0, kitap)
                     g.Row = 2
                     Tikla(v, "Poz_analiz")
                     a = Global.galrotia.My.MyProject.Forms.Veribank_analiz
                     Dim kaydet As Button = Uye(a, "Analiz_Kaydet")
                     Assert.Equal({poz2, "", "0", "False"}, {CType(Uye(a, "Poz__No"), TextBox).Text, a.AxMSFlexGrid1.TextMatrix(1, 6), a.AxMSFlexGrid1.TextMatrix(1, 10), kaydet.Enabled.ToString})
                     g.Row = 1
                     Tikla(v, "Poz_analiz")
                     Assert.Equal({poz1, "120", "100", "True"}, {CType(Uye(a, "Poz__No"), TextBox).Text, a.AxMSFlexGrid1.TextMatrix(1, 6), a.AxMSFlexGrid1.TextMatrix(1, 10), kaydet.Enabled.ToString})
                     Tikla(a, "Cik")
                     KitapSil(v, 0, kitap)
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Tek_numarali_kitabin_pozlari_2_tablolarina_yazilir_aramadan_guncellenir_ve_silinir()
        Calistir(Sub()
                     Dim v = Ac()
                     Dim kitaplar = {"2024 TEK-ÇİFT A " & Ek, "2024 TEK-ÇİFT B " & Ek}, pozlar = {"T" & Ek & ".A", "T" & Ek & ".B"}
                     For i = 0 To 1
                         KitapEkle(v, 0, kitaplar(i))
                         Tikla(PozGir(v, pozlar(i), "Kalıp", "10", "2024", "0", {"R" & i, "Tahta", "1", "m2", "10"}), "Cik")
                     Next
                     ' Two books made one after the other: one number is odd, and its item and
                     ' breakdown are in the "2" tables.
                     For i = 0 To 1
                         Dim tek = CInt(Oku("SELECT Poz_Kitaplik_Sirasi FROM VeriBankasiKitaplari WHERE Kitaplar=@p0", kitaplar(i))) Mod 2 <> 0
                         Assert.Equal({If(tek, 0, 1), If(tek, 1, 0)}, {Say("Veribankasiinsaat", pozlar(i)), Say("Veribankasiinsaat2", pozlar(i))})
                         Assert.Equal({If(tek, 0, 1), If(tek, 1, 0)}, {Say("Analizler", pozlar(i)), Say("Analizler2", pozlar(i))})
                     Next

                     ' With no book chosen the search covers both tables; each row is updated, then
                     ' both are deleted, in their own tables.
                     Dim dallar As ComboBox = Uye(v, "ComboBox1"), g = v.AxMSFlexGrid1
                     dallar.SelectedIndex = -1
                     dallar.SelectedIndex = 0
                     Yaz(v, "TextBox1", "T" & Ek & ".")
                     Tikla(v, "Poz_ara")
                     Assert.Equal(3, g.Rows)
                     For r = 1 To 2
                         g.Row = r
                         g.TextMatrix(r, 3) = "Kalıp " & g.TextMatrix(r, 2)
                         Tikla(v, "Guncelle_poz")
                     Next
                     For Each poz In pozlar
                         Assert.Equal("Kalıp " & poz, IkiTablodan("Veribankasiinsaat", "Poz_Adi", poz))
                     Next
                     g.Row = 1
                     g.RowSel = 2
                     Mesajlar.Clear()
                     Tikla(v, "SecilipozsilMenu")
                     Assert.Contains("SEÇİLİ POZLAR SİLİNDİ", Mesajlar)
                     For Each poz In pozlar
                         Assert.Equal(0, IkiTablodaSay("Veribankasiinsaat", poz))
                     Next
                     For Each kitap As String In kitaplar
                         KitapSil(v, 0, kitap)
                     Next
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Profiller_kitaba_girilir_kaydedilir_ve_silinir()
        Calistir(Sub()
                     Dim v = Ac()
                     Dim profiller = {"HEA" & Ek, "IPE" & Ek}
                     KitapSec(v, 4, "X-PROFİLLERİNİZ")
                     ' Yeni Poz Gir in a profile book empties the grid for typing.
                     Tikla(v, "Poz_gir")
                     Dim g = v.AxMSFlexGrid1
                     g.TextMatrix(1, 2) = profiller(0)
                     g.TextMatrix(1, 3) = "HEA 100"
                     g.TextMatrix(1, 4) = "16,7"
                     g.TextMatrix(2, 2) = profiller(1)
                     g.TextMatrix(2, 3) = "IPE 100"
                     g.TextMatrix(2, 4) = "8,1"
                     Mesajlar.Clear()
                     Tikla(v, "ProfilleriniziKaydetMenu")
                     Assert.Contains("Yeni Kayıt Tamamlandı", Mesajlar)
                     ' The book is loaded again, with the profiles and their weights.
                     Dim r = Enumerable.Range(1, g.Rows - 1).First(Function(i) g.TextMatrix(i, 2) = profiller(0))
                     Assert.Equal({"HEA 100", "16,7", profiller(1), "8,1"}, {g.TextMatrix(r, 3), g.TextMatrix(r, 4), g.TextMatrix(r + 1, 2), g.TextMatrix(r + 1, 4)})
                     Assert.Equal(16.7, CDbl(Oku("SELECT Profil_Agirligi FROM Veribankasiprofil WHERE Poz_No=@p0", profiller(0))), 4)
                     g.Row = r
                     g.RowSel = r + 1
                     Tikla(v, "SecilipozsilMenu")
                     Assert.Equal(0, Say("Veribankasiprofil", profiller(0)) + Say("Veribankasiprofil", profiller(1)))
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Analiz_tutarlari_ve_toplamlari_kar_yuzdesiyle_hesaplanir()
        Calistir(Sub()
                     Dim v = Ac()
                     KitapSec(v, 0, "ÖZEL POZLARINIZ")
                     Tikla(v, "Poz_gir")
                     Dim a = Global.galrotia.My.MyProject.Forms.Veribank_analiz, g = a.AxMSFlexGrid1
                     Yaz(a, "Kar_Yuz", "25")
                     Gir(a, 1, 2, "R1")
                     Gir(a, 1, 4, "0,3")
                     Gir(a, 1, 6, "1000")
                     Gir(a, 2, 2, "R2")
                     Gir(a, 2, 4, "2")
                     Gir(a, 2, 6, "150,25")
                     ' Each amount is quantity × price; under the last row come the total, the
                     ' contractor's profit (Kar_Yuz %) and the grand total.
                     Dim tablo = Function() {g.TextMatrix(1, 7), g.TextMatrix(2, 7), g.TextMatrix(3, 6), g.TextMatrix(3, 7), g.TextMatrix(4, 4), g.TextMatrix(4, 6), g.TextMatrix(4, 7), g.TextMatrix(5, 6), g.TextMatrix(5, 7)}
                     Assert.Equal({"300", "300,5", "Toplam=", "600,5", "MÜT.KARI=", "25", "150,13", "GENEL TOPLAM=", "750,63"}, tablo())
                     Gir(a, 2, 4, "4")
                     Assert.Equal({"300", "601", "Toplam=", "901", "MÜT.KARI=", "25", "225,25", "GENEL TOPLAM=", "1.126,25"}, tablo())
                     ' Sil in the grid's menu empties the first quantity; its amount drops out.
                     g.Row = 1
                     g.Col = 4
                     Tikla(a, "Menusil")
                     Assert.Equal({"", "601", "Toplam=", "601", "MÜT.KARI=", "25", "150,25", "GENEL TOPLAM=", "751,25"}, tablo())
                     Tikla(a, "Cik")
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Excelden_yapistirilan_blok_yazilir_geri_alinir_kesilip_yapistirilir()
        Calistir(Sub()
                     Dim v = Ac()
                     KitapSec(v, 0, "ÖZEL POZLARINIZ")
                     Tikla(v, "TopluKayitlaraGirişMenu")
                     Dim g = v.AxMSFlexGrid1
                     Dim blok = Function(r As Integer) {g.TextMatrix(r, 2), g.TextMatrix(r, 3), g.TextMatrix(r, 4), g.TextMatrix(r + 1, 2), g.TextMatrix(r + 1, 3), g.TextMatrix(r + 1, 4)}
                     ' Two rows of three cells, as a spreadsheet puts them on the clipboard.
                     Clipboard.SetText("X1" & vbTab & "Birinci" & vbTab & "m2" & vbCrLf & "X2" & vbTab & "İkinci" & vbTab & "m3" & vbCrLf)
                     g.Row = 1
                     g.Col = 2
                     Tikla(v, "ExelyapistirMenu")
                     Assert.Equal({"X1", "Birinci", "m2", "X2", "İkinci", "m3"}, blok(1))
                     Tikla(v, "GerialMenu")
                     Assert.Equal({"", "", "", "", "", ""}, blok(1))
                     Tikla(v, "IlerigitMenu")
                     Assert.Equal({"X1", "Birinci", "m2", "X2", "İkinci", "m3"}, blok(1))
                     ' Cut, then paste the block five rows down.
                     g.Row = 1
                     g.Col = 2
                     g.RowSel = 2
                     g.ColSel = 4
                     Tikla(v, "KesMenu")
                     Assert.Equal({" ", " ", " ", " ", " ", " "}, blok(1))
                     g.Row = 6
                     g.Col = 2
                     Tikla(v, "YapistirMenu")
                     Assert.Equal({"X1", "Birinci", "m2", "X2", "İkinci", "m3"}, blok(6))
                     ' Hepsini Seç selects up to the last row with text.
                     Tikla(v, "HepsinisecMenu")
                     Assert.Equal({1, 1, 7, g.Cols - 1}, {g.Row, g.Col, g.RowSel, g.ColSel})
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Analizleri_guncelle_rayic_fiyatini_kitabin_birim_fiyatindan_alir()
        Calistir(Sub()
                     Dim v = Ac()
                     Dim kitap = "2025 RAYİÇ " & Ek, rayic = "RY" & Ek
                     KitapEkle(v, 0, kitap)
                     ' The book holds the rayiç at 1000 and an item whose breakdown uses it at 900.
                     Tikla(PozGir(v, rayic, "Çimento", "1000", "2025", "0"), "Cik")
                     Tikla(PozGir(v, "AY" & Ek, "Beton", "2000", "2025", "0", {rayic, "Çimento", "0,3", "ton", "900"}), "Cik")
                     KitapSec(v, 0, kitap)
                     Mesajlar.Clear()
                     Tikla(v, "AnalizleriGuncelleMenu")
                     Assert.Contains("Güncelleme Tamamlandı", Mesajlar)
                     Assert.Equal(1000.0, CDbl(Oku("SELECT Rayic_Birim_Fiyat1 FROM Analizler WHERE Rayic_No=@p0 UNION ALL SELECT Rayic_Birim_Fiyat1 FROM Analizler2 WHERE Rayic_No=@p0", rayic)))
                     KitapSil(v, 0, kitap)
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Hayir_denince_yeni_kalemler_izgarada_kalir_milyonluk_fiyat_kurusuyla_kaydedilir()
        Calistir(Sub()
                     Dim v = Ac()
                     Dim kitap = "2025 MİLYON " & Ek, poz = "M" & Ek & ".001"
                     KitapEkle(v, 0, kitap)
                     Tikla(v, "TopluKayitlaraGirişMenu")
                     Dim g = v.AxMSFlexGrid1
                     g.TextMatrix(1, 2) = poz
                     g.TextMatrix(1, 3) = "Köprü"
                     g.TextMatrix(1, 4) = "ad"
                     g.TextMatrix(1, 5) = "12345678,91"
                     ' No keeps the typed row; Yes then saves it, the price with its kuruş.
                     Cevap = DialogResult.No
                     Tikla(v, "YeniPozlariEkleMenuItem")
                     Cevap = DialogResult.Yes
                     Assert.Equal({poz, "12345678,91"}, {g.TextMatrix(1, 2), g.TextMatrix(1, 5)})
                     Tikla(v, "YeniPozlariEkleMenuItem")
                     Assert.Equal(12345678.91, CDbl(IkiTablodan("Veribankasiinsaat", "Poz_Birim_Fiyati", poz)))
                     KitapSil(v, 0, kitap)
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Analizde_yeni_numarayla_kaydedilen_poz_kendi_satirini_gunceller_numarasi_degisince_analizini_goturur()
        Calistir(Sub()
                     Dim v = Ac()
                     Dim kitap = "2024 NUMARA " & Ek, poz1 = "N" & Ek & ".001", poz2 = "N" & Ek & ".002", poz3 = "N" & Ek & ".003"
                     KitapEkle(v, 0, kitap)
                     Tikla(PozGir(v, poz1, "Sıva", "100", "2024", "0", {"R1", "Kum", "1", "m3", "50"}), "Cik")
                     ' Opened from the list, saved under a new number, then changed and saved again:
                     ' the new item is updated and the first stays as it was.
                     KitapSec(v, 0, kitap)
                     v.AxMSFlexGrid1.Row = 1
                     Tikla(v, "Poz_analiz")
                     Dim a = Global.galrotia.My.MyProject.Forms.Veribank_analiz
                     Tikla(a, "YeniPozgirMenu")
                     Yaz(a, "Poz__No", poz2)
                     Tikla(a, "Analiz_Kaydet")
                     Yaz(a, "Poz_Adi", "Sıva 2")
                     Tikla(a, "Analiz_Kaydet")
                     Assert.Equal({"Sıva", "Sıva 2"}, {IkiTablodan("Veribankasiinsaat", "Poz_Adi", poz1), IkiTablodan("Veribankasiinsaat", "Poz_Adi", poz2)})
                     ' A new number given to the item takes its breakdown along.
                     Yaz(a, "Poz__No", poz3)
                     Tikla(a, "Analiz_Kaydet")
                     Assert.Equal({0, 1}, {IkiTablodaSay("Analizler", poz2), IkiTablodaSay("Analizler", poz3)})
                     Tikla(a, "Cik")
                     KitapSil(v, 0, kitap)
                     Tikla(v, "Cik")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Analizler_silindikten_sonra_girilen_analiz_satiri_kaydedilir()
        Calistir(Sub()
                     Dim v = Ac()
                     Dim kitap = "2025 ANALİZ SİL " & Ek, poz = "S" & Ek & ".001"
                     KitapEkle(v, 0, kitap)
                     Mesajlar.Clear()
                     Tikla(v, "AnalizleriSilMenu")
                     Assert.Contains("VERİLERİN TAMAMI SİLİNDİ", Mesajlar)
                     ' A breakdown row typed into the emptied grid: item, rayiç, name, quantity, unit, price.
                     Tikla(v, "TopluKayitlaraGirişMenu")
                     Dim g = v.AxMSFlexGrid1
                     g.TextMatrix(1, 1) = poz
                     g.TextMatrix(1, 2) = "R1"
                     g.TextMatrix(1, 3) = "Kum"
                     g.TextMatrix(1, 4) = "2"
                     g.TextMatrix(1, 5) = "m3"
                     g.TextMatrix(1, 6) = "150"
                     Tikla(v, "AnalizleriKaydetMenu")
                     Assert.Contains("Yeni Kayıt Tamamlandı", Mesajlar)
                     Assert.Equal(1, IkiTablodaSay("Analizler", poz))
                     Tikla(v, "AnalizleriSilMenu")
                     KitapSil(v, 0, kitap)
                     Tikla(v, "Cik")
                 End Sub)
    End Sub
End Class
