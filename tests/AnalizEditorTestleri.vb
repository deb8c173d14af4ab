Imports galrotia

' The workbook's price analysis Analiz (the job's quantities expanded through the data bank's
' analyses), the print preview On_izleme_grid and the text editor Yazi_editoru.
Public Class AnalizEditorTestleri

    ' An item and its analysis put in the data bank as the user does: Veri_bankasi, the branch, the
    ' book (added first when missing), then "Yeni Poz Gir" (Ortak.PozGir) with the item named
    ' "<number> imalatı".
    Private Shared Sub BankayaPoz(dal As String, kitap As String, pozNo As String, fiyat As String, yil As Integer, ParamArray rayicler()() As String)
        With Global.galrotia.My.MyProject.Forms
            .Veri_bankasi.Show()
            Bekle()
            Dim dallar = DirectCast(Uye(.Veri_bankasi, "ComboBox1"), ComboBox)
            Dim kitaplar = DirectCast(Uye(.Veri_bankasi, "ComboBox2"), ComboBox)
            dallar.SelectedIndex = dallar.FindStringExact(dal)
            If kitaplar.FindStringExact(kitap) < 0 Then
                Tikla(.Veri_bankasi, "YeniKitapEkleMenuItem")
                Yaz(.Veri_bankasi, "TextBox3", kitap)
                Tikla(.Veri_bankasi, "Button2")
                dallar.SelectedIndex = dallar.FindStringExact(dal)
            End If
            kitaplar.SelectedIndex = kitaplar.FindStringExact(kitap)
            Mesajlar.Clear()
            Dim a = PozGir(.Veri_bankasi, pozNo, pozNo & " imalatı", fiyat, yil.ToString, "0", rayicler)
            Assert.Contains(pozNo & " Pozu Kaydedildi", Mesajlar)
            a.Close()
            .Veri_bankasi.Close()
        End With
    End Sub

    ' The job's quantities as the metraj forms' cost sheet saves them (pur*.met): the sheet from
    ' row 1, column 0 on, as its Clip, through Yazi_Sayi, written with Write. Each item: number,
    ' quantity, unit price.
    Private Shared Sub Metraj(ad As String, ParamArray pozlar()() As String)
        Dim satirlar As New List(Of String)
        For i = 0 To pozlar.Length - 1
            satirlar.Add(vbTab & (i + 1) & vbTab & pozlar(i)(0) & vbTab & pozlar(i)(0) & " imalatı" & vbTab & pozlar(i)(1) & vbTab & "m3" & vbTab & pozlar(i)(2) & vbTab & vbTab & "Yaklaşık Maliyet")
        Next
        FileOpen(9, Dosya(ad), OpenMode.Output)
        Write(9, Sifre_reg.Yazi_Sayi(String.Join(vbCr, satirlar)))
        FileClose(9)
    End Sub

    ' Cells 1 to son of a grid row, joined with "|".
    Private Shared Function Satir(g As AxMSFlexGridLib.AxMSFlexGrid, r As Integer, Optional son As Integer = 8) As String
        Dim hucreler As New List(Of String)
        For c = 1 To son
            hucreler.Add(g.get_TextMatrix(r, c))
        Next
        Return String.Join("|", hucreler)
    End Function

    ' Each test's start: what a failed test may have left open is closed, so that it starts from
    ' the workbook, with a new job of the year (by default this one) named ad and a number; the
    ' number is returned, to make the test's other names unique.
    Private Shared Function YeniIs(ad As String, Optional yil As Integer = 0) As String
        Cevap = DialogResult.No
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If TypeOf f Is Analiz OrElse TypeOf f Is On_izleme_grid OrElse TypeOf f Is Veribank_analiz OrElse TypeOf f Is Yazi_editoru OrElse TypeOf f Is Kabuller Then f.Close()
        Next
        Cevap = DialogResult.Yes
        Dim n = (Date.Now.Ticks Mod 100000000).ToString
        BaslangicTestleri.IsAc(CStr(If(yil = 0, Date.Now.Year, yil)), ad & n)
        Return n
    End Function

    Private Shared Function Kutu(form As Form, ad As String) As String
        Return DirectCast(Uye(form, ad), Control).Text
    End Function

    <Fact>
    Public Sub Analiz_pozlari_analizleriyle_acar_ve_listeyi_cikarken_kaydeder()
        Calistir(Sub()
                     Dim n = YeniIs("analiz ")
                     Dim a = "Z" & n & ".1", b = "Z" & n & ".2", cim = "Y" & n & ".1", kum = "Y" & n & ".2"
                     ' A in the book of the odd number 1 (the "2" tables), B in a book of the year; B
                     ' holds A, which has its own analysis.
                     BankayaPoz("İNŞAAT İŞLERİ", "ÖZEL POZLARINIZ", a, "160", Date.Now.Year, {cim, "Çimento", "0,5", "ton", "200"}, {kum, "Kum", "1,2", "m3", "50"})
                     BankayaPoz("İNŞAAT İŞLERİ", Date.Now.Year & " ANALİZ KİTABI", b, "520", Date.Now.Year, {cim, "Çimento", "1", "ton", "200"}, {a, a & " imalatı", "2", "m3", "160"})
                     Metraj("purins.met", {a, "10", "160"}, {b, "3", "520"})
                     Dim digerleri = {({"TESİSAT İŞLERİ", "purtes.met", "Tesisat"}), ({"ELEKTRİK İŞLERİ", "purelk.met", "Elektrik"}), ({"TEFRİŞ-PEYZAJ İŞLERİ", "purris.met", "Tefris"})}
                     For Each d In digerleri
                         BankayaPoz(d(0), "ÖZEL POZLARINIZ", "X" & n & d(2), "50", Date.Now.Year, {"W" & n, "Boru", "2", "m", "25"})
                         Metraj(d(1), {"X" & n & d(2), "4", "50"})
                     Next
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Malzemeiscilik")
                         Tikla(.Analiz, "Insaat")
                         Dim g = .Analiz.AxMSFlexGrid1
                         Assert.Equal("1|" & a & "|" & a & " imalatı|m3|10||||Analize Git", Satir(g, 1, 9))
                         Assert.Equal("|" & cim & "|Çimento|ton|0,5|200|5|1.000", Satir(g, 2))
                         Assert.Equal("|" & kum & "|Kum|m3|1,2|50|12|600", Satir(g, 3))
                         Assert.Equal("||||||Poz Toplamı=|1.600", Satir(g, 4))
                         Assert.Equal("2|" & b & "|" & b & " imalatı|m3|3||||Analize Git", Satir(g, 5, 9))
                         Assert.Equal("|" & cim & "|Çimento|ton|1|200|3|600", Satir(g, 6))
                         Assert.Equal("Y.A|" & a & "|" & a & " imalatı|m3|2|160|6||Analize Git", Satir(g, 7, 9))
                         Assert.Equal("|" & cim & "|Çimento|ton|0,5|200|3|600", Satir(g, 8))
                         Assert.Equal("|" & kum & "|Kum|m3|1,2|50|7,2|360", Satir(g, 9))
                         Assert.Equal("||||||Poz Toplamı=|1.560", Satir(g, 10))
                         For Each d In digerleri
                             Tikla(.Analiz, d(2))
                             Assert.Equal("|W" & n & "|Boru|m|2|25|8|200", Satir(g, 2))
                             Assert.Equal("||||||Poz Toplamı=|200", Satir(g, 3))
                         Next

                         ' "Analize Git" opens the item with its analysis in Veribank_analiz.
                         Tikla(.Analiz, "Insaat")
                         g.Row = 5 : g.Col = 9
                         Cagir(g, "OnDoubleClick", EventArgs.Empty)
                         Assert.True(.Veribank_analiz.Visible)
                         Assert.Equal("VERİ BANKASI ANALİZ /" & Date.Now.Year & " ANALİZ KİTABI", .Veribank_analiz.Text)
                         Assert.Equal(b, Kutu(.Veribank_analiz, "Poz__No"))
                         Assert.Equal(a, .Veribank_analiz.AxMSFlexGrid1.get_TextMatrix(2, 2))
                         .Veribank_analiz.Close()

                         ' Find, copy, Excel.
                         Tikla(.Analiz, "BulMenu")
                         Yaz(.Analiz, "Bultext", "Kum")
                         Tikla(.Analiz, "Bulbutton")
                         Assert.Equal(3, g.Row)
                         g.Row = 2 : g.Col = 2 : g.RowSel = 3 : g.ColSel = 3
                         Tikla(.Analiz, "KopyalaMenu")
                         Assert.Equal(cim & vbTab & "Çimento" & vbCr & kum & vbTab & "Kum", Clipboard.GetText())
                         Mesajlar.Clear()
                         Tikla(.Analiz, "WordBelgesineDonMenu")
                         Assert.Contains("'Belgeler'in içindeki: analiz " & n & " Klasörü içine kaydedildi.", Mesajlar)
                         Assert.Contains(vbTab & kum & vbTab & "Kum" & vbTab & "m3" & vbTab & "1,2" & vbTab & "50" & vbTab & "7,2" & vbTab & "360", IO.File.ReadAllLines(Belge("inşaat_analizi.xlsx")))

                         ' The list: the analyses' inputs by Rayiç no, quantities and amounts summed.
                         Tikla(.Analiz, "Insaat_icmal")
                         Assert.Equal("1|" & cim & "|Çimento|ton|200|11|2.200", Satir(g, 1, 7))
                         Assert.Equal("2|" & kum & "|Kum|m3|50|19,2|960", Satir(g, 2, 7))
                         Assert.Equal(3, g.Rows)
                         ' Leaving (Dosya > Çalışma Kitapları) saves it to analizins.met.
                         Tikla(.Analiz, "CalismaKitaplariMenu")
                         Assert.True(.Calisma_kitaplari.Visible)
                         Dim kayit As String = ""
                         FileOpen(9, Dosya("analizins.met"), OpenMode.Input)
                         Input(9, kayit)
                         FileClose(9)
                         Assert.Equal("1" & vbTab & cim & vbTab & "Çimento" & vbTab & "ton" & vbTab & "200" & vbTab & "11" & vbTab & "2.200" & vbCr & "2" & vbTab & kum & vbTab & "Kum" & vbTab & "m3" & vbTab & "50" & vbTab & "19,2" & vbTab & "960", kayit)
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ' The price column: an item's analysis prices are kept one a year, in the column
    ' (year - Veri_tarihi) Mod 4; the year is that of the data bank's item with the job's number and
    ' price, else the job's year. A job over three years old shows no prices and can't save an
    ' analysis.
    <Fact>
    Public Sub Fiyat_sutunu_pozun_yilindan_secilir_uc_yildan_eski_iste_fiyat_sifirdir()
        Calistir(Sub()
                     Dim yil = Date.Now.Year
                     Dim n = YeniIs("fiyat ", yil - 1)
                     Dim a = "Z" & n & ".1", b = "Z" & n & ".2", r = "Y" & n & ".1"
                     ' The price kept for year y is 100 + 10 * its column.
                     Dim fiyat = Function(y As Integer) (100 + 10 * ((y - Sifre_reg.Veri_tarihi) Mod 4)).ToString
                     BankayaPoz("İNŞAAT İŞLERİ", "ÖZEL POZLARINIZ", a, "70", yil, {r, "Demir", "0,5", "kg", fiyat(yil), fiyat(yil + 1), fiyat(yil + 2), fiyat(yil + 3)})
                     BankayaPoz("İNŞAAT İŞLERİ", "ÖZEL POZLARINIZ", b, "140", yil, {a, a & " imalatı", "2", "m3", "70"})
                     ' A at a price the data bank doesn't have: the job's year. B at its price: B's year.
                     Metraj("purins.met", {a, "10", "99"}, {b, "1", "140"})
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Malzemeiscilik")
                         Tikla(.Analiz, "Insaat")
                         Dim g = .Analiz.AxMSFlexGrid1
                         Assert.Equal(fiyat(yil - 1), g.get_TextMatrix(2, 6))
                         Assert.Equal("Y.A", g.get_TextMatrix(5, 1))
                         Assert.Equal(fiyat(yil), g.get_TextMatrix(6, 6))
                         ' "Analize Git" on B's A takes B's year and finds A in the "2" table.
                         g.Row = 5 : g.Col = 9
                         Cagir(g, "OnDoubleClick", EventArgs.Empty)
                         Assert.Equal(a, Kutu(.Veribank_analiz, "Poz__No"))
                         Assert.Equal(yil.ToString, Kutu(.Veribank_analiz, "Fiyat_Yili"))
                         Assert.Equal("VERİ BANKASI ANALİZ /ÖZEL POZLARINIZ", .Veribank_analiz.Text)
                         Assert.True(.Veribank_analiz.Analiz_Kaydet.Enabled)
                         .Veribank_analiz.Close()
                         Tikla(.Analiz, "Calisma_Kitap")

                         BaslangicTestleri.IsAc(CStr(yil - 4), "eski " & n)
                         Metraj("purins.met", {a, "10", "70"})
                         Tikla(.Calisma_kitaplari, "Malzemeiscilik")
                         Tikla(.Analiz, "Insaat")
                         g = .Analiz.AxMSFlexGrid1
                         Assert.Equal("|" & r & "|Demir|kg|0,5|0|5|0", Satir(g, 2))
                         Assert.Equal("||||||Poz Toplamı=|0", Satir(g, 3))
                         g.Row = 1 : g.Col = 9
                         Cagir(g, "OnDoubleClick", EventArgs.Empty)
                         Assert.Equal(a, Kutu(.Veribank_analiz, "Poz__No"))
                         Assert.False(.Veribank_analiz.Analiz_Kaydet.Enabled)
                         .Veribank_analiz.Close()
                         Tikla(.Analiz, "Calisma_Kitap")
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ' The preview of a table page: Analiz's "Önizleme" builds page 1, the arrows go forward and
    ' back, "Yazdır" prints through the form's Onizyazdir, closing gives the form back (Onizcik).
    <Fact>
    Public Sub Onizleme_sayfalari_ileri_geri_gosterir_yazdirir_ve_kapaninca_formu_birakir()
        Calistir(Sub()
                     Dim n = YeniIs("önizleme ")
                     Dim a = "Z" & n & ".1"
                     BankayaPoz("İNŞAAT İŞLERİ", "ÖZEL POZLARINIZ", a, "60", Date.Now.Year, {"Y" & n & ".1", "Çimento", "0,1", "ton", "200"}, {"Y" & n & ".2", "Kum", "0,8", "m3", "50"})
                     Dim pozlar As New List(Of String())
                     For i = 1 To 12
                         pozlar.Add({a, i.ToString, "60"})
                     Next
                     Metraj("purins.met", pozlar.ToArray())
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Malzemeiscilik")
                         Tikla(.Analiz, "Insaat")
                         Dim g = .Analiz.AxMSFlexGrid1
                         Tikla(.Analiz, "OnizlemeMenu")
                         Dim o = .On_izleme_grid
                         Assert.True(o.Visible)
                         Assert.Equal("1", o.TBox1.Text)
                         Assert.NotNull(o.Pic.Image)
                         Dim ilk = o.AxMSFlexGrid1.Rows - 1
                         Assert.InRange(ilk, 20, 47)
                         For r = 1 To ilk
                             Assert.Equal(Satir(g, r), Satir(o.AxMSFlexGrid1, r))
                         Next
                         ' The heading's rule under it is drawn on the page.
                         Assert.Equal(System.Drawing.Color.Black.ToArgb(), DirectCast(o.Pic.Image, System.Drawing.Bitmap).GetPixel(100, 32).ToArgb())
                         Tikla(o, "ToolStripsayfaileri")
                         Assert.Equal(System.Drawing.Color.Black.ToArgb(), DirectCast(o.Pic.Image, System.Drawing.Bitmap).GetPixel(100, 32).ToArgb())
                         Assert.Equal("2", o.TBox1.Text)
                         Assert.Equal(g.get_TextMatrix(0, 3), o.AxMSFlexGrid1.get_TextMatrix(0, 3))
                         Assert.Equal(Satir(g, ilk + 1), Satir(o.AxMSFlexGrid1, 1))
                         Assert.Equal(Satir(g, 48), Satir(o.AxMSFlexGrid1, 48 - ilk))
                         Tikla(o, "ToolStripsayfageri")
                         Assert.Equal("1", o.TBox1.Text)
                         Assert.Equal(Satir(g, 1), Satir(o.AxMSFlexGrid1, 1))
                         Mesajlar.Clear()
                         Diyaloglar.Clear()
                         Tikla(o, "ToolStripyazdir")
                         Assert.Contains("Print", Diyaloglar)
                         Assert.Empty(Mesajlar)
                         Assert.False(.Analiz.Enabled)
                         Tikla(o, "ToolStripcik")
                         Assert.True(.Analiz.Enabled)
                         Tikla(.Analiz, "Calisma_Kitap")
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ' A document by its title (Kabuller's buttons): the job's copy if saved, else the template under
    ' Galrotia Veriler\SARTNAMELER; saving writes the job's copy, Turkish letters kept, and "Word'e
    ' aktar" gives the same text.
    <Fact>
    Public Sub Yazi_editoru_belgeyi_isin_kopyasindan_yoksa_sablondan_acar_ve_kaydeder()
        Calistir(Sub()
                     Dim n = YeniIs("yazı ")
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Kabullerac")
                         Tikla(.Kabuller, "Gecicikabul")
                         Dim y = .Yazi_editoru
                         Assert.Equal("GEÇİCİ KABUL", y.Text)
                         Assert.StartsWith("GEÇİCİ KABUL", y.RtfText.Text)
                         y.RtfText.SelectionStart = 0
                         y.RtfText.SelectedText = "Iğdır şantiyesi, Ş.Ğ.İ "
                         ' The template's heading is bold; "Kalın" takes it off the new words.
                         y.RtfText.Select(0, 5)
                         Tikla(y, "Toolkalin")
                         Tikla(y, "KaydetMenu")
                         Assert.True(IO.File.Exists(Dosya("GECİCİ_KABUL.rtf")))
                         Mesajlar.Clear()
                         Tikla(y, "CikisMenu")
                         Assert.Empty(Mesajlar)
                         Assert.True(DirectCast(Uye(.Kabuller, "Gecicikabul"), Button).Enabled)
                         Tikla(.Kabuller, "Gecicikabul")
                         y = .Yazi_editoru
                         Assert.StartsWith("Iğdır şantiyesi, Ş.Ğ.İ GEÇİCİ KABUL", y.RtfText.Text)
                         y.RtfText.Select(0, 5)
                         Assert.False(y.RtfText.SelectionFont.Bold)
                         y.RtfText.Select(24, 5)
                         Assert.True(y.RtfText.SelectionFont.Bold)
                         Tikla(y, "WordBelgesineDonMenu")
                         Assert.Contains("'Belgeler'in içindeki: yazı " & n & " Klasörü içine kaydedildi.", Mesajlar)
                         Assert.StartsWith("Iğdır şantiyesi, Ş.Ğ.İ GEÇİCİ KABUL", IO.File.ReadAllText(Belge("GEÇİCİ KABUL.docx")))
                         ' A change not saved is asked about on closing.
                         y.RtfText.AppendText("ek")
                         Cevap = DialogResult.No
                         Mesajlar.Clear()
                         Tikla(y, "CikisMenu")
                         Cevap = DialogResult.Yes
                         Assert.Equal({"Yazınızı Kaydetmek İstiyormusunuz?"}, Mesajlar.ToArray())
                         .Kabuller.Close()
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ' The editor's other paths: a document made the default template, a new RAPOR saved under the
    ' name asked for, find and replace, any .rtf opened through the dialog, a document deleted.
    <Fact>
    Public Sub Yazi_editoru_sablon_yapar_rapor_kaydeder_bulup_degistirir_acar_ve_siler()
        Calistir(Sub()
                     Dim n = YeniIs("rapor ")
                     Dim sablon = IO.Path.Combine(Application.StartupPath, "Galrotia Veriler", "SARTNAMELER", "BASİT_KABUL.rtf")
                     Dim eski = IO.File.ReadAllBytes(sablon)
                     With Global.galrotia.My.MyProject.Forms
                         Try
                             Tikla(.Calisma_kitaplari, "Kabullerac")
                             Tikla(.Kabuller, "Basitkabultutanak")
                             Dim y = .Yazi_editoru
                             y.RtfText.SelectionStart = 0
                             y.RtfText.SelectedText = "Örnek " & n & " "
                             Tikla(y, "VarsayılansayfaMenu")
                             Assert.Contains("Örnek " & n & " ", DosyaMetni(sablon))
                         Finally
                             IO.File.WriteAllBytes(sablon, eski)
                         End Try
                         Dim y2 = .Yazi_editoru
                         Tikla(y2, "YeniMenu")
                         Assert.Equal("RAPOR", y2.Text)
                         ' Without "Kelime Arama" the term is found and replaced inside words too.
                         Tikla(y2, "BulMenu")
                         Dim kelime = DirectCast(Uye(y2, "Ayricheck"), CheckBox)
                         kelime.Checked = False
                         y2.RtfText.Text = "Raporlar ve rapor"
                         Yaz(y2, "Bultext", "lar")
                         Tikla(y2, "Bulbutton")
                         Assert.Equal(5, y2.RtfText.SelectionStart)
                         Yaz(y2, "Bultext", "apor")
                         Yaz(y2, "Degistext", "APOR")
                         Tikla(y2, "Degisbutton")
                         Assert.Equal("RAPORlar ve rAPOR", y2.RtfText.Text)
                         kelime.Checked = True
                         ' "Kes" leaves the cut words on the clipboard.
                         y2.RtfText.Text = "Taslak Rapor: şükrü çınar ile Şükrü ağa"
                         y2.RtfText.Select(0, 7)
                         Tikla(y2, "KesMenu")
                         Assert.Equal("Rapor: şükrü çınar ile Şükrü ağa", y2.RtfText.Text)
                         Assert.Equal("Taslak ", Clipboard.GetText())
                         Tikla(y2, "BulMenu")
                         Yaz(y2, "Bultext", "şükrü")
                         ' A whole word (the box ticked): the word with its spaces, then the next.
                         Tikla(y2, "Bulbutton")
                         Assert.Equal(" şükrü ", y2.RtfText.SelectedText)
                         Assert.Equal(6, y2.RtfText.SelectionStart)
                         Tikla(y2, "Bulbutton")
                         Assert.Equal(22, y2.RtfText.SelectionStart)
                         Tikla(y2, "Bulbutton")
                         Assert.Equal("", y2.RtfText.SelectedText)
                         ' Replacing changes each word Find selects, whatever its letter case, and the
                         ' longer new text leaves none at the end behind.
                         Yaz(y2, "Degistext", "Ömer Faruk")
                         Tikla(y2, "Degisbutton")
                         Assert.Equal("Rapor: Ömer Faruk çınar ile Ömer Faruk ağa", y2.RtfText.Text)
                         Yanitla("Ağaç raporu")
                         Tikla(y2, "KaydetMenu")
                         Dim rapor = Dosya("Ağaç raporu.rtf")
                         Assert.Equal("Rapor: Ömer Faruk çınar ile Ömer Faruk ağa", DosyaMetni(rapor))
                         ' The new RAPOR's template text counts as unsaved: Aç asks to save it first.
                         Tikla(y2, "YeniMenu")
                         Yanitla("Ağaç raporu.rtf")
                         Cevap = DialogResult.No
                         Mesajlar.Clear()
                         Tikla(y2, "AcMenu")
                         Cevap = DialogResult.Yes
                         Assert.Equal({"Yazınızı Kaydetmek İstiyormusunuz?"}, Mesajlar.ToArray())
                         Assert.Equal("Ağaç raporu.rtf", y2.Text)
                         Assert.Equal("Rapor: Ömer Faruk çınar ile Ömer Faruk ağa", y2.RtfText.Text.TrimEnd())
                         y2.RtfText.SelectionStart = 0
                         y2.RtfText.SelectedText = "Işığında "
                         Tikla(y2, "KaydetMenu")
                         Assert.Equal("Işığında Rapor: Ömer Faruk çınar ile Ömer Faruk ağa", DosyaMetni(rapor))
                         Tikla(y2, "DosyasilMenu")
                         Assert.False(IO.File.Exists(rapor))
                         Assert.Equal("", y2.Text)
                         y2.Close()
                         .Kabuller.Close()
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ' The text of an .rtf file as a RichTextBox reads it.
    Private Shared Function DosyaMetni(yol As String) As String
        Using kutu As New RichTextBox
            kutu.LoadFile(yol, RichTextBoxStreamType.RichText)
            Return kutu.Text.TrimEnd()
        End Using
    End Function

    ' After a delete the title is empty; text typed then is saved under the name asked for, and
    ' counts as saved only once written.
    <Fact>
    Public Sub Yazi_editoru_silinen_belgeden_sonra_yazilani_adi_sorularak_kaydeder()
        Calistir(Sub()
                     Dim n = YeniIs("silinen ")
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Kabullerac")
                         Tikla(.Kabuller, "Gecicikabul")
                         Dim y = .Yazi_editoru
                         Tikla(y, "KaydetMenu")
                         Tikla(y, "DosyasilMenu")
                         Assert.Equal("", y.Text)
                         y.RtfText.Text = "Yeni tutanak " & n
                         Yanitla("Yeni tutanak")
                         Tikla(y, "KaydetMenu")
                         Assert.Equal("Yeni tutanak " & n, DosyaMetni(Dosya("Yeni tutanak.rtf")))
                         Mesajlar.Clear()
                         Tikla(y, "CikisMenu")
                         Assert.Empty(Mesajlar)
                         .Kabuller.Close()
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub
End Class
