Imports galrotia

' The summaries, sorted items, analyses and work programmes (Icmal) and the increase, extra works
' and minutes (Artan_imalat) of a job, opened from the workbook as a user does. Their inputs, the
' quantity surveys' totals and pages, are written in the formats the surveys save them in.
Public Class IcmalArtanTestleri

    Private Shared Function Y(metin As String) As String
        Return Sifre_reg.Yazi_Sayi(metin)
    End Function

    ' icsonins.met: 200-byte random records, given as pairs of record number and text.
    Private Shared Sub Kayitlar(ParamArray k() As Object)
        FileOpen(150, Dosya("icsonins.met"), OpenMode.Random, OpenAccess.ReadWrite, , 200)
        For i = 0 To k.Length - 1 Step 2
            FilePut(150, CStr(k(i + 1)), CInt(k(i)))
        Next
        FileClose(150)
    End Sub

    ' A grid page: one quoted string of the grid's Clip (cells by tab, rows by CR), the cost pages
    ' (pur*.met) through Yazi_Sayi.
    Private Shared Sub Sayfa(ad As String, sayili As Boolean, ParamArray satirlar()() As String)
        Dim clip = String.Join(vbCr, satirlar.Select(Function(s) String.Join(vbTab, s)))
        FileOpen(151, Dosya(ad), OpenMode.Output)
        Write(151, If(sayili, Y(clip), clip))
        FileClose(151)
    End Sub

    Private Shared Function Oku(ad As String) As String
        Dim s As String = ""
        FileOpen(151, Dosya(ad), OpenMode.Input)
        Do Until EOF(151) : Input(151, s) : Loop
        FileClose(151)
        Return s
    End Function

    Private Shared Function Sutun(f As Object, c As Integer, ParamArray satirlar() As Integer) As String()
        Return satirlar.Select(Function(r) H(f, r, c)).ToArray()
    End Function

    Private Shared Function Satir(f As Object, r As Integer, c1 As Integer, c2 As Integer) As String()
        Return Enumerable.Range(c1, c2 - c1 + 1).Select(Function(c) H(f, r, c)).ToArray()
    End Function

    ' A new job of this year whose building survey saved three lump-sum items, and the four
    ' branches' totals: records 1/3/5/7 lump sum, 9/11/13/15 unit price, 22-25 offer.
    Private Shared Function IcmalAc(ek As String) As Form
        BaslangicTestleri.IsAc(CStr(Date.Now.Year), "icmal " & Date.Now.Ticks)
        Kayitlar(1, Y("51000"), 2, "TL", 3, Y("2000"), 4, "TL", 5, Y("3000"), 7, Y("4000"), 9, Y("100"), 11, Y("200"), 13, Y("300"), 15, Y("400"), 22, Y("10"), 23, Y("20"), 24, Y("30"), 25, Y("40"))
        Sayfa("purins.met", True, {"", "1", ek & ".1", "Beton", "10", "m3", "1000", "10000", "Götürü Bedel"},
              {"", "2", ek & ".2", "Demir", "2", "ton", "20000", "40000", "Götürü Bedel"},
              {"", "3", ek & ".3", "Boya", "100", "m2", "10", "1000", "Götürü Bedel"})
        Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Icmalsay")
        Return Global.galrotia.My.MyProject.Forms.Icmal
    End Function

    ' A new job whose building comparison survey saved a decreased, an increased and a new item:
    ' records 1 (approximate cost), 18 (comparison total), 22 (offer), 28 (new items), 33 (unit
    ' price comparison), 27 the first contract price when given.
    Private Shared Function ArtanAc(ilksozlesme As String) As Form
        BaslangicTestleri.IsAc(CStr(Date.Now.Year), "artan " & Date.Now.Ticks)
        Kayitlar(1, Y("51000"), 2, "TL", 4, "TL", 18, Y("69000"), 22, Y("60000"), 27, ilksozlesme, 28, "1000", 33, Y("70000"))
        Sayfa("purinsmuk.met", True, {"", "1", "15.150.1001", "Beton", "8", "m3", "1000", "8000", "Götürü Bedel"})
        Sayfa("mukayeseins.met", False, {"1", "15.150.1001", "Beton", "10", "m3", "1000", "10000", "8", "8000", "-2", "-2000"},
              {"2", "15.250.1101", "Demir", "2", "ton", "20000", "40000", "3", "60000", "1", "20000"},
              {"3", "Y.1", "Yeni iş", "", "m2", "50", "", "20", "1000", "20", "1000"})
        Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Artanimalat")
        Return Global.galrotia.My.MyProject.Forms.Artan_imalat
    End Function

    ' Back to the workbook (the form saves its page as it closes), which is hidden at the end.
    Private Shared Sub Kapat(f As Form, dugme As String, Optional gizle As Boolean = True)
        Tikla(f, dugme)
        Bekle()
        If gizle Then Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
    End Sub

    <Fact>
    Public Sub Icmal_tablolari_metraj_toplamlarini_gosterir_ve_yazilani_saklar()
        Calistir(Sub()
                     Dim f = IcmalAc("I1")
                     Tikla(f, "Icmalsayfa")
                     Assert.Equal({"51.000", "2.000", "3.000", "4.000", "60.000"}, Sutun(f, 3, 2, 3, 4, 5, 7))
                     Gir(f, 10, 2, "Ali Veli")
                     Tikla(f, "Birfiytekicmal")
                     Assert.Equal({"100", "200", "300", "400", "1.000"}, Sutun(f, 3, 2, 3, 4, 5, 7))
                     Assert.Contains("Ali Veli", Oku("icmal.met"))
                     Tikla(f, "Tekfiyicmal")
                     Assert.Equal({"10", "20", "30", "40", "100"}, Sutun(f, 3, 2, 3, 4, 5, 7))
                     Tikla(f, "Icmalsayfa")
                     Assert.Equal("Ali Veli", H(f, 10, 2))
                     Tikla(f, "Yerteslimi")
                     Assert.True(Global.galrotia.My.MyProject.Forms.Yazi_editoru.Visible)
                     Assert.Equal("YER TESLİM TUTANAĞI", Global.galrotia.My.MyProject.Forms.Yazi_editoru.Text)
                     Global.galrotia.My.MyProject.Forms.Yazi_editoru.Close()
                     f.WindowState = FormWindowState.Normal
                     Kapat(f, "Calismakitap")
                 End Sub)
    End Sub

    ' An arrow key on the summary grid moves on and leaves the cell's text as it was.
    <Fact>
    Public Sub Icmal_ok_tusu_hucreyi_silmez()
        Calistir(Sub()
                     Dim f = IcmalAc("I9")
                     Tikla(f, "Icmalsayfa")
                     Gir(f, 10, 2, "Ali Veli")
                     Dim g = Izgara(f)
                     g.Row = 10 : g.Col = 2
                     Cagir(f, "AxMSFlexGrid1_KeyDownEvent", g, New AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent(CShort(Keys.Down)))
                     Assert.Equal("Ali Veli", H(f, 10, 2))
                     Kapat(f, "Calismakitap")
                 End Sub)
    End Sub

    ' With Yaklaşık Maliyet Güncelle, the updated cost is (total - institution items) + institution
    ' items x current index / base index; institution items above the total are refused.
    <Fact>
    Public Sub Guncel_yaklasik_maliyet_endekslerle_hesaplanir()
        Calistir(Sub()
                     Dim f = IcmalAc("I2")
                     Dim menu As ToolStripMenuItem = Uye(f, "YaklaMaliGuncelMenu")
                     Dim onceki = menu.Checked
                     Tikla(f, "Icmalsayfa")
                     If Not menu.Checked Then Tikla(f, "YaklaMaliGuncelMenu")
                     Gir(f, 9, 1, "50000")
                     Gir(f, 9, 2, "40")
                     Gir(f, 9, 3, "10")
                     Assert.Equal({"50.000", "40", "10", "22.500"}, Satir(f, 9, 1, 4))
                     Mesajlar.Clear()
                     Gir(f, 9, 1, "70000")
                     Assert.Contains("Yaklaşık Maliyeti Aştınız.", Mesajlar)
                     Assert.Equal("17.500", H(f, 9, 4))
                     If Not onceki Then Tikla(f, "YaklaMaliGuncelMenu")
                     Kapat(f, "Calismakitap")
                 End Sub)
    End Sub

    ' The currency of the lump-sum table is record 2, that of the unit-price and offer tables record
    ' 4; the Word export of the table shows its sign.
    <Fact>
    Public Sub Para_birimi_kayit_2_ve_4e_yazilir_ve_word_belgesinde_gorunur()
        Calistir(Sub()
                     Dim f = IcmalAc("I3")
                     Tikla(f, "Icmalsayfa")
                     Tikla(f, "EoroMenu")
                     Assert.Equal({"€", "TL"}, {Kayit(2), Kayit(4)})
                     Tikla(f, "WordBelgesineDonMenu")
                     Assert.Contains("51.000" & vbTab & "€", File.ReadAllText(Belge("Götürü_Bedel_Icmal.docx")))
                     Tikla(f, "Birfiytekicmal")
                     Tikla(f, "DolarMenu")
                     Assert.Equal({"€", "$"}, {Kayit(2), Kayit(4)})
                     Tikla(f, "WordBelgesineDonMenu")
                     Assert.Contains("1.000" & vbTab & "$", File.ReadAllText(Belge("Birim_Fiyat_Teklif_Icmal.docx")))
                     Tikla(f, "Icmalsayfa")
                     Tikla(f, "TLMenu")
                     Assert.Equal({"TL", "$"}, {Kayit(2), Kayit(4)})
                     Kapat(f, "Calismakitap")
                 End Sub)
    End Sub

    ' The percentages page of a new job whose branches' lump sums are records 1, 3, 5 and 7.
    Private Shared Function PursantajAc(ParamArray tutarlar() As String) As Form
        BaslangicTestleri.IsAc(CStr(Date.Now.Year), "pursantaj " & Date.Now.Ticks)
        For i = 0 To tutarlar.Length - 1
            Kayitlar(2 * i + 1, Y(tutarlar(i)))
        Next
        Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Icmalsay")
        Dim f = Global.galrotia.My.MyProject.Forms.Icmal
        Tikla(f, "Pursantajicmal")
        Return f
    End Function

    ' Each branch's share of the lump sum, rounded to 4 places; the rounding is carried so that
    ' the shares add up to 100. A branch with a negative sum (shown 0) is carried to its share as
    ' a whole; with sums cancelling out to 0 there are no shares and nothing is carried.
    <Fact>
    Public Sub Pursantajlar_yuvarlanip_100e_tamamlanir()
        Calistir(Sub()
                     Dim f = PursantajAc("1", "1", "1")
                     Assert.Equal({"33,3333", "33,3334", "33,3333", "0", "100"}, Sutun(f, 3, 2, 3, 4, 5, 7))
                     Kapat(f, "Calismakitap")
                     f = PursantajAc("100", "-20")
                     Assert.Equal({"125", "-25", "0", "0", "100"}, Sutun(f, 3, 2, 3, 4, 5, 7))
                     Kapat(f, "Calismakitap")
                     f = PursantajAc("-100", "100")
                     Assert.Equal({"0", "0", ""}, Sutun(f, 3, 2, 4, 7))
                     Kapat(f, "Calismakitap")
                 End Sub)
    End Sub

    ' Items sorted by amount with their share of the total; they are asked for until the running
    ' share passes 80%, the one passing it included. In an item's analysis a component is not
    ' asked for while the running share (from the smallest) is under 15% and its own under 3%.
    ' The analysis list adds up the same component of all analyses, asked-for ones first.
    <Fact>
    Public Sub Sirali_kalemler_ve_analizleri_istenecekleri_ayirir()
        Calistir(Sub()
                     Dim ek = "A" & Date.Now.ToString("HHmmss")
                     Dim f = IcmalAc(ek)
                     Tikla(f, "Siraliiskalem")
                     Assert.Equal({ek & ".2", "Demir", "40000", "0,6667", "0,6667", "İstenecek"}, Satir(f, 1, 2, 7))
                     Assert.Equal({"0,8334", "0,8501"}, Sutun(f, 6, 2, 3))
                     Assert.Equal({"İstenecek", "İstenilmiyecek"}, Sutun(f, 7, 2, 3))
                     Assert.Equal("51.000", H(f, 4, 4))
                     Tikla(f, "Siralianaliztab")
                     Assert.Equal({ek & ".2", "Analize Git", ek & ".1", "Analize Git"}, {H(f, 1, 2), H(f, 1, 10), H(f, 3, 2), H(f, 3, 10)})
                     Analiz(f, ek & ".2", {"10.100.1001", "Çimento", "0,3", "ton", "1000"}, {"10.100.1002", "Kum", "2", "m3", "150"}, {"10.100.1003", "Su", "0,2", "m3", "10"})
                     Assert.Equal({"Kum", "Çimento", "Su"}, Sutun(f, 3, 2, 3, 4))
                     Assert.Equal({"İstenecek", "İstenecek", "İstenil- miyecek"}, Sutun(f, 9, 2, 3, 4))
                     Analiz(f, ek & ".1", {"10.100.1002", "Kum", "1,5", "m3", "150"})
                     Tikla(f, "Siralianalizlis")
                     Assert.Equal({"Kum", "3,5", "İstenecek"}, {H(f, 1, 3), H(f, 1, 6), H(f, 1, 7)})
                     Assert.Equal({"Su", "İstenilmiyecek"}, {H(f, 3, 3), H(f, 3, 7)})
                     Kapat(f, "Calismakitap")
                 End Sub)
    End Sub

    ' Analize Git on the item's row opens its analysis in the data bank (a private item when the
    ' bank has none); the components typed there are saved and written back under the item.
    Private Shared Sub Analiz(f As Form, poz As String, ParamArray rayicler()() As String)
        Dim g = Izgara(f)
        g.Row = Enumerable.Range(1, g.Rows - 1).First(Function(r) g.TextMatrix(r, 2) = poz)
        g.Col = 10
        Cagir(g, "OnDoubleClick", EventArgs.Empty)
        Dim a = Global.galrotia.My.MyProject.Forms.Veribank_analiz
        Assert.Equal(poz, Uye(a, "Poz__No").Text)
        For i = 0 To rayicler.Length - 1
            Gir(a, i + 1, 1, CStr(i + 1))
            For j = 0 To 3
                Gir(a, i + 1, j + 2, rayicler(i)(j))
            Next
            Gir(a, i + 1, 6, rayicler(i)(4))
        Next
        Tikla(a, "Analiz_Kaydet")
        Assert.False(a.Visible)
    End Sub

    ' A work programme from a start date, a duration and a period: the end date (start day
    ' counted), records 39-41, the period headers; the programme is saved and read back, and
    ' exported to Excel. Daily periods hold at most 96 days.
    <Fact>
    Public Sub Is_programi_baslangic_sure_ve_dilimle_kurulur()
        Calistir(Sub()
                     Dim f = IcmalAc("I6")
                     Dim yil = Date.Now.Year
                     Tikla(f, "Insaatisprog")
                     Assert.Equal({"m3", "ton", "m2"}, Sutun(f, 4, 6, 7, 8))
                     Yaz(f, "TextBox12", "20")
                     Dim takvim As MonthCalendar = Uye(f, "MonthCalendar1")
                     takvim.SetDate(New Date(yil, 3, 2))
                     Cagir(f, "MonthCalendar1_DateSelected", takvim, New DateRangeEventArgs(New Date(yil, 3, 2), New Date(yil, 3, 2)))
                     DirectCast(Uye(f, "ComboBox1"), ComboBox).SelectedIndex = 1
                     Dim son = CStr(New Date(yil, 3, 21))
                     Assert.Equal({CStr(New Date(yil, 3, 2)), "20", son}, {Kayit(39), Kayit(40), Kayit(41)})
                     Assert.Equal({"2", "9", "16", "21"}, Satir(f, 4, 5, 8))
                     Dim baslik As AxMSFlexGridLib.AxMSFlexGrid = Uye(f, "AxMSFlexGrid4")
                     Assert.Equal({"2", "9", "16", "21"}, Enumerable.Range(0, 4).Select(Function(c) baslik.TextMatrix(3, c)))
                     Gir(f, 6, 5, "50")
                     Tikla(f, "Tesisatisprog")
                     Tikla(f, "Insaatisprog")
                     Assert.Equal({son, "7 GÜNLÜK"}, {Uye(f, "TextBox13").Text, Uye(f, "ComboBox1").Text})
                     Assert.Equal({"50", "21"}, {H(f, 6, 5), H(f, 4, 8)})
                     Tikla(f, "WordBelgesineDonMenu")
                     Assert.Contains("Beton" & vbTab & "m3" & vbTab & "50", File.ReadAllText(Belge("insaat_işprogramı.xlsx")))
                     Mesajlar.Clear()
                     Yaz(f, "TextBox12", "100")
                     DirectCast(Uye(f, "ComboBox1"), ComboBox).SelectedIndex = 0
                     Assert.Contains("LÜTFEN DİĞER DİLİMLERİ DENEYİN", Mesajlar)
                     Assert.Equal(-1, DirectCast(Uye(f, "ComboBox1"), ComboBox).SelectedIndex)
                     Kapat(f, "Calismakitap")
                 End Sub)
    End Sub

    <Fact>
    Public Sub Icmal_onizlenir_ve_yazdirilir()
        Calistir(Sub()
                     Dim f = IcmalAc("I7")
                     Tikla(f, "Icmalsayfa")
                     Tikla(f, "Toolonizleme")
                     Assert.True(Global.galrotia.My.MyProject.Forms.On_izleme_grid.Visible)
                     Global.galrotia.My.MyProject.Forms.On_izleme_grid.Close()
                     Diyaloglar.Clear()
                     Tikla(f, "Toolyazdir")
                     Assert.Equal("Print", Diyaloglar.LastOrDefault())
                     Kapat(f, "Calismakitap")
                 End Sub)
    End Sub

    ' Verileri Aktar copies the chosen documents of the open job to a job picked in the tree.
    <Fact>
    Public Sub Verileri_aktar_belgeleri_secilen_ise_kopyalar()
        Calistir(Sub()
                     Dim hedef = "hedef " & Date.Now.Ticks
                     BaslangicTestleri.IsAc(CStr(Date.Now.Year), hedef)
                     Dim f = IcmalAc("I8")
                     Dim hedefKlasor = IsKlasoru(, hedef)
                     File.WriteAllText(Dosya("GENEL_TEKNİK_SARTNAME.rtf"), "{\rtf1 genel}")
                     Sayfa("fiyattutanagi.met", False, {"Analiz"})
                     Tikla(f, "VerileriaktarMenu")
                     Mesajlar.Clear()
                     Tikla(f, "Veriaktartamam")
                     Assert.Contains("İş Dosyası Seçemediniz.", Mesajlar)
                     HedefIsSec(f, hedef)
                     DirectCast(Uye(f, "CheckBox1"), CheckBox).Checked = True
                     Tikla(f, "Veriaktartamam")
                     Assert.Contains("SEÇTİĞİNİZ VERİLER AKTARILMIŞTIR", Mesajlar)
                     Assert.True(File.Exists(Path.Combine(hedefKlasor, "GENEL_TEKNİK_SARTNAME.rtf")))
                     Kapat(f, "Calismakitap", False)
                     Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Artanimalat")
                     Dim a = Global.galrotia.My.MyProject.Forms.Artan_imalat
                     Tikla(a, "VerileriaktarMenu")
                     HedefIsSec(a, hedef)
                     DirectCast(Uye(a, "CheckBox2"), CheckBox).Checked = True
                     Tikla(a, "Veriaktartamam")
                     Assert.True(File.Exists(Path.Combine(hedefKlasor, "fiyattutanagi.met")))
                     Kapat(a, "Calisma_Kitap")
                 End Sub)
    End Sub

    ' The lump-sum increase: comparison total against the approximate cost, and the total contract
    ' price from the first one typed in; the unit-price increase from the offer. Both are saved,
    ' the first and total contract prices as records 27 and 32.
    <Fact>
    Public Sub Artan_imalat_artis_tablolari_sozlesme_bedelini_hesaplar_ve_saklar()
        Calistir(Sub()
                     Dim a = ArtanAc("45900")
                     Tikla(a, "Anahtartes_artis")
                     Assert.Equal({"69.000", "35,2941176470588", "51.000", "62.200", "45.900"}, Sutun(a, 3, 7, 8, 9, 10, 11))
                     Gir(a, 11, 3, "50000")
                     Assert.Equal({"67.666,67", "50.000"}, Sutun(a, 3, 10, 11))
                     Gir(a, 12, 2, "Ayşe Kaya")
                     Tikla(a, "Birimfiyat_artis")
                     Assert.Equal({"50.000", "67.666,67"}, {Kayit(27), Kayit(32)})
                     Assert.Equal({"70.000", "60.000", "70.000", "16,6666666666667"}, Sutun(a, 3, 7, 8, 9, 10))
                     Gir(a, 11, 2, "Can Er")
                     Tikla(a, "Anahtartes_artis")
                     Assert.Equal({"50.000", "Ayşe Kaya"}, {H(a, 11, 3), H(a, 12, 2)})
                     Tikla(a, "Birimfiyat_artis")
                     Assert.Equal("Can Er", H(a, 11, 2))
                     Kapat(a, "Calisma_Kitap")
                 End Sub)
    End Sub

    ' The extra-works table splits the comparison into decreased, increased and new items; amounts
    ' under contract take the contract discount (first contract price against the approximate
    ' cost), new items only with the toggle, which is record 26 and read back on opening.
    <Fact>
    Public Sub Artan_imalat_tablosu_indirimi_uygular_yeni_poz_indirimi_saklanir()
        Calistir(Sub()
                     Dim a = ArtanAc("0")
                     Mesajlar.Clear()
                     Tikla(a, "Artanimalat_tablo")
                     Assert.Contains("İlk önce 'Artış (Anahtar Teslimi Mukayeseli İcmal)' sayfasına gidin ve 1.Sözleşme bedelini girin !", Mesajlar)
                     Tikla(a, "Anahtartes_artis")
                     Gir(a, 11, 3, "45900")
                     Tikla(a, "Artanimalat_tablo")
                     Dim menu As ToolStripMenuItem = Uye(a, "YGPozindirTOMenu")
                     Assert.False(menu.Checked)
                     Assert.Equal({"EKSİLEN  İMALATLAR", "ARTAN  İMALATLAR", "YENİ İMALATLAR"}, Sutun(a, 3, 1, 4, 7).Select(Function(s) Trim(s)).ToArray)
                     Assert.Equal({"-1.800", "18.000", "1.000", "17.200"}, Sutun(a, 8, 2, 5, 8, 10))
                     Assert.Equal("19.000", H(a, 10, 7))
                     Tikla(a, "YGPozindirTOMenu")
                     Assert.Equal("olsun", Kayit(26))
                     Assert.Equal({"900", "17.100"}, Sutun(a, 8, 8, 10))
                     Tikla(a, "Toolbul")
                     Assert.True(DirectCast(Uye(a, "Panel5"), Panel).Visible)
                     Yaz(a, "Bultext", "Demir")
                     Tikla(a, "Bulbutton")
                     Assert.Equal(5, Izgara(a).Row)
                     Tikla(a, "Cikbutton")
                     Tikla(a, "WordBelgesineDonMenu")
                     Assert.Contains("Yeni iş" & vbTab & "20" & vbTab & "m2" & vbTab & "50" & vbTab & "1.000" & vbTab & "900", File.ReadAllText(Belge("Götürü_Bedel_Imalat_Tablosu.docx")))
                     Kapat(a, "Calisma_Kitap", False)
                     Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Artanimalat")
                     a = Global.galrotia.My.MyProject.Forms.Artan_imalat
                     Assert.True(DirectCast(Uye(a, "YGPozindirTOMenu"), ToolStripMenuItem).Checked)
                     Tikla(a, "Anahtartes_artis")
                     Assert.Equal("62.100", H(a, 10, 3))
                     Kapat(a, "Calisma_Kitap")
                 End Sub)
    End Sub

    ' Undoing the first contract price typed in the lump-sum increase table takes the total
    ' contract price back with it.
    <Fact>
    Public Sub Artan_imalat_artis_tablosunda_geri_alinan_sozlesme_bedeli_yeniden_hesaplanir()
        Calistir(Sub()
                     Dim a = ArtanAc("45900")
                     Tikla(a, "Anahtartes_artis")
                     Gir(a, 11, 3, "50000")
                     Assert.Equal("67.666,67", H(a, 10, 3))
                     Tikla(a, "Toolgerial")
                     Assert.Equal({"62.200", "45.900"}, Sutun(a, 3, 10, 11))
                     Kapat(a, "Calisma_Kitap")
                 End Sub)
    End Sub

    ' A saved price minutes cell with a double quote in it comes back whole, with the cells around
    ' it.
    <Fact>
    Public Sub Fiyat_tutanaginda_tirnakli_hucre_yeniden_acilinca_korunur()
        Calistir(Sub()
                     Dim a = ArtanAc("45900")
                     Sayfa("fiyattutanagi.met", False, {"Y.1 Yeni iş"}, {"1/2"" boru", "Demir"})
                     Tikla(a, "Fiyat_tutanagi")
                     Assert.Equal({"Y.1 Yeni iş", "1/2"" boru"}, Sutun(a, 1, 1, 2))
                     Assert.Equal("Demir", H(a, 2, 2))
                     Kapat(a, "Calisma_Kitap")
                 End Sub)
    End Sub

    ' The price minutes: each analysis page's rows are quantity x price, then the contractor's
    ' share and the total; the market research minutes take one entry across a merged row. Both
    ' are saved and read back.
    <Fact>
    Public Sub Fiyat_ve_arastirma_tutanaklari_hesaplanir_ve_saklanir()
        Calistir(Sub()
                     Dim a = ArtanAc("45900")
                     Tikla(a, "Fiyat_tutanagi")
                     Gir(a, 1, 3, "Y.1 Yeni iş")
                     Gir(a, 3, 5, "2")
                     Gir(a, 3, 6, "100")
                     Gir(a, 4, 5, "3")
                     Gir(a, 4, 6, "50")
                     Gir(a, 23, 5, "25")
                     Assert.Equal({"200", "150", "87,5", "437,5"}, Sutun(a, 7, 3, 4, 23, 24))
                     Assert.Equal(Enumerable.Repeat("Y.1 Yeni iş", 7), Satir(a, 1, 1, 7))
                     Tikla(a, "Piyasafiyat_tutanagi")
                     Gir(a, 1, 3, "Belediye")
                     Assert.Equal(Enumerable.Repeat("Belediye", 4), Satir(a, 1, 3, 6))
                     Tikla(a, "Fiyat_tutanagi")
                     Assert.Equal({"Y.1 Yeni iş", "437,5"}, {H(a, 1, 1), H(a, 24, 7)})
                     Assert.Contains("Belediye", Oku("arastirmatutanagi.met"))
                     Tikla(a, "Piyasafiyat_tutanagi")
                     Assert.Equal("Belediye", H(a, 1, 6))
                     Kapat(a, "Calisma_Kitap")
                 End Sub)
    End Sub

    ' Delete in the cell editor removes the one character after the caret, also while the Sil menu
    ' item, whose shortcut it is, stays off after a menu click on a page that turns it off.
    <Fact>
    Public Sub Hucre_editorunde_sil_tusu_bir_harf_siler()
        Calistir(Sub()
                     Dim f = IcmalAc("I10")
                     Tikla(f, "Icmalsayfa")
                     Assert.Equal("acd", EditordeSil(f, 10, 2))
                     Tikla(f, "Siraliiskalem")
                     Cagir(f, "MenuStrip1_Click", Uye(f, "MenuStrip1"), EventArgs.Empty)
                     Tikla(f, "Icmalsayfa")
                     Assert.Equal("acd", EditordeSil(f, 10, 2))
                     Kapat(f, "Calismakitap")
                     Dim a = ArtanAc("45900")
                     Tikla(a, "Fiyat_tutanagi")
                     Assert.Equal("acd", EditordeSil(a, 3, 2))
                     Tikla(a, "Artanimalat_tablo")
                     Cagir(a, "MenuStrip1_Click", Uye(a, "MenuStrip1"), EventArgs.Empty)
                     Tikla(a, "Fiyat_tutanagi")
                     Assert.Equal("acd", EditordeSil(a, 3, 2))
                     Kapat(a, "Calisma_Kitap")
                 End Sub)
    End Sub
End Class
