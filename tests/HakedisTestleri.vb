Imports galrotia

' The progress payments: the lump-sum payment (Anahtar_hakedis), the unit-price payment
' (Birimfiy_teklifhakedis) and their cover pages (Hakedis_kapak), opened from the workbook.
Public Class HakedisTestleri

    ''' <summary>
    ''' Ek is set once, when the shared fields first load, from the time as HHmmss; appended to each
    ''' job name, it keeps names from an earlier run from being reused.
    ''' </summary>
    Private Shared ReadOnly Ek As String = Date.Now.ToString("HHmmss")

    ''' <summary>
    ''' Array index 0 lands in grid row 1 and column 1, which leaves row 0 and column 0 unwritten;
    ''' callers set Rows and Cols first, because TextMatrix needs the cell to exist.
    ''' </summary>
    Private Shared Sub Doldur(g As AxMSFlexGridLib.AxMSFlexGrid, satirlar As String()())
        g.Clear()
        For i = 0 To satirlar.Length - 1
            For j = 0 To satirlar(i).Length - 1
                g.TextMatrix(i + 1, j + 1) = satirlar(i)(j)
            Next
        Next
    End Sub

    ' A job whose construction take-off holds two lump-sum items (60 000 and 40 000), saved by the
    ' quantity survey's own save (purins.met, icsonins.met record 1).
    Private Shared Sub GoturuIs(ad As String)
        ' The job is opened under the current year, with the given name plus Ek.
        BaslangicTestleri.IsAc(Date.Now.Year.ToString, ad & " " & Ek)
        Dim m = Global.galrotia.My.MyProject.Forms.Insaat_metraj
        Dim g = Izgara(m)
        ' Nine columns hold the eight values of each row in columns 1 to 8.
        g.Rows = 525 : g.Cols = 9
        ' Total 100 000: the concrete is 60 000 / 100 000 = 60 % of it and the wall 40 %; the
        ' payment pages later use these shares.
        Doldur(g, {New String() {"1", "Y.16.050/01", "Beton", "100", "m3", "600", "60000", "Götürü Bedel"},
                   New String() {"2", "Y.18.001", "Tuğla duvar", "200", "m2", "200", "40000", "Götürü Bedel"}})
        Cagir(m, "Kaydet_Kesif")
    End Sub

    ' A job with a construction quantity take-off (ins.met: concrete 50 + 20 = 70, brick wall 200)
    ' and its unit-price offer (purinsbir.met, record 22 = 55 000), saved by the quantity survey.
    Private Shared Sub BirimIs(ad As String)
        BaslangicTestleri.IsAc(Date.Now.Year.ToString, ad & " " & Ek)
        Dim m = Global.galrotia.My.MyProject.Forms.Insaat_metraj
        Dim g = Izgara(m)
        ' Thirteen columns fit the take-off layout: number, code, description, count, then the
        ' dimensions, the line amount in column 10 and the item total in column 11.
        g.Rows = 525 : g.Cols = 13
        ' Line amounts: 1 x 10 x 5 x 1 = 50, 2 x 5 x 2 x 1 = 20, 1 x 20 x 10 = 200; an item's
        ' total (70, 200) stands in column 11 on its last line.
        Doldur(g, {New String() {"1", "Y.16.050/01", "Beton temel", "1", "", "10", "5", "1", "", "50", ""},
                   New String() {"", "", "perde", "2", "", "5", "2", "1", "", "20", "70"},
                   New String() {"2", "Y.18.001", "Tuğla duvar", "1", "", "20", "10", "", "", "200", "200"}})
        ' The take-off is saved before the same grid is resized and refilled with the offer, which
        ' is then saved separately with Kaydet2_Kesif.
        Cagir(m, "Kaydet_metraj")
        g.Rows = 525 : g.Cols = 9
        ' 70 x 500 = 35 000 and 200 x 100 = 20 000; the grand-total row has its label in column 6
        ' and 55 000 in column 7.
        Doldur(g, {New String() {"1", "Y.16.050/01", "Beton temel", "70", "m3", "500", "35000", "Birim Fiyat Teklif"},
                   New String() {"2", "Y.18.001", "Tuğla duvar", "200", "m2", "100", "20000", "Birim Fiyat Teklif"},
                   New String() {"", "", "", "", "", "GENEL TOPLAM=", "55000", ""}})
        Cagir(m, "Kaydet2_Kesif")
    End Sub

    ''' <summary>
    ''' Clicks the named button on the workbook and returns the form it opens; any button other than
    ''' the two payment buttons, such as Hakedissayfa, returns the cover-page form.
    ''' </summary>
    Private Shared Function Ac(dugme As String) As Form
        With Global.galrotia.My.MyProject.Forms
            Tikla(.Calisma_kitaplari, dugme)
            Bekle()
            If dugme = "Anahtarhakedis" Then Return .Anahtar_hakedis
            If dugme = "Teklifhakedis" Then Return .Birimfiy_teklifhakedis
            Return .Hakedis_kapak
        End With
    End Function

    ' The first lump-sum payment: contract price 120 000, ARA, 50 % and 100 % achieved.
    Private Shared Function GoturuIlkHakedis() As Form
        Dim f = Ac("Anahtarhakedis")
        Yaz(f, "TextBox3", "120000")
        ' The LostFocus handler is called directly because no focus moves in the test; this
        ' handler checks the price, clearing a non-numeric entry with a message.
        Cagir(f, "TextBox3_LostFocus", Nothing, EventArgs.Empty)
        ' ARA is the payment kind that later shows up in record 8 (lump-sum) or record 14
        ' (unit-price) of the key file.
        DirectCast(Uye(f, "comboBox2"), ComboBox).SelectedItem = "ARA"
        Tikla(f, "Insaatpursantaj")
        ' Column 6 of the percentage page holds the achieved percent: 50 for the concrete, 100 for
        ' the wall.
        Gir(f, 1, 6, "50")
        Gir(f, 2, 6, "100")
        Return f
    End Function

    ' The first unit-price payment: ARA and the concrete item with its take-off lines.
    Private Shared Function BirimIlkHakedis() As Form
        Dim f = Ac("Teklifhakedis")
        DirectCast(Uye(f, "comboBox2"), ComboBox).SelectedItem = "ARA"
        Tikla(f, "Insaat_metraj")
        ' Row 1 is selected before the item is added, and the later checks find the concrete item
        ' on row 1.
        Izgara(f).Row = 1
        Tikla(f, "PozEkleMenu")
        ' Index 0 picks the offer's first item, the concrete Y.16.050/01.
        DirectCast(Uye(f, "ComboBox3"), ComboBox).SelectedIndex = 0
        ' With this box checked the item comes with its take-off lines, so "perde" and the total
        ' 70 show up in the grid.
        DirectCast(Uye(f, "metrajiylabir"), CheckBox).Checked = True
        Tikla(f, "Kaydet_birfiy")
        Return f
    End Function

    <Fact>
    Public Sub Anahtar_teslimi_hakedis_yuzdelerden_tutar_hesaplar_ve_kaydeder()
        Calistir(Sub()
                     GoturuIs("Götürü iş")
                     Mesajlar.Clear()
                     Dim f = Ac("Anahtarhakedis")
                     ' Opening without a contract price first asks for it.
                     Assert.Contains("Sözleşme Bedelini Girin.", Mesajlar)
                     ' "on bin" is not a number, so the LostFocus check must warn and empty the
                     ' field.
                     Yaz(f, "TextBox3", "on bin")
                     Cagir(f, "TextBox3_LostFocus", Nothing, EventArgs.Empty)
                     Assert.Contains("Rakam girmelisiniz.", Mesajlar)
                     Assert.Equal("", DirectCast(Uye(f, "TextBox3"), TextBox).Text)
                     ' The form is closed here, so GoturuIlkHakedis opens it again and enters a
                     ' valid price.
                     f.Close()
                     f = GoturuIlkHakedis()
                     Dim g = Izgara(f)
                     ' share of the item in the lump-sum total x contract price x achieved %
                     Assert.Equal({"60", "50", "36.000"}, {g.TextMatrix(1, 5), g.TextMatrix(1, 6), g.TextMatrix(1, 7)})
                     ' 40 % x 120 000 x 100 % = 48 000.
                     Assert.Equal({"40", "100", "48.000"}, {g.TextMatrix(2, 5), g.TextMatrix(2, 6), g.TextMatrix(2, 7)})
                     ' 36 000 + 48 000 = 84 000, written with the label in column 6 of the row
                     ' after the items.
                     Assert.Equal({"Toplam=", "84.000"}, {g.TextMatrix(3, 6), g.TextMatrix(3, 7)})
                     Tikla(f, "Insaatyesildefter")
                     ' The ledger turns the percent into quantity: 50 % of the 100 m3 = 50.
                     Assert.Equal({"100", "50"}, {g.TextMatrix(1, 4), g.TextMatrix(1, 7)})
                     Tikla(f, "Insaatliste")
                     ' The list page puts this payment's percent and amount in columns 11 and 12,
                     ' and its total on row 3.
                     Assert.Equal({"50", "36.000", "Toplam=", "84.000"}, {g.TextMatrix(1, 11), g.TextMatrix(1, 12), g.TextMatrix(3, 11), g.TextMatrix(3, 12)})
                     Tikla(f, "WordBelgesineDonMenu")
                     Assert.True(File.Exists(Belge("1_hakediş_inşaat_goturu_yapılanişler.xlsx")))
                     Global.galrotia.My.MyProject.Forms.Form1.Hide()
                     Tikla(f, "OnizlemeMenu")
                     Assert.True(Global.galrotia.My.MyProject.Forms.On_izleme_grid.Visible)
                     Global.galrotia.My.MyProject.Forms.On_izleme_grid.Close()
                     f.Close()
                     ' For a lump-sum job the key file keeps the payment number in record 6, the
                     ' kind in record 8 and the contract price in record 27.
                     Assert.Equal({"1", "ARA"}, {Kayit(6), Kayit(8)})
                     Assert.Equal(120000, CDbl(Kayit(27)))
                     ' The saved file names end in the payment number, 1 here.
                     Assert.True(File.Exists(Dosya("goturuhakins1")) And File.Exists(Dosya("insaatgoturicmal1")))
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Hakedis_hucresi_ok_tusuyla_silinmez_enterla_duzeltmesi_geri_alinir()
        Calistir(Sub()
                     GoturuIs("Götürü tuş")
                     Dim f = GoturuIlkHakedis()
                     Dim g = Izgara(f)
                     ' Enter opens the editor over the cell, and undo brings back the text it had
                     g.Row = 1 : g.Col = 6
                     ' Enter on cell (1,6) opens the TextBox5 editor over it.
                     Cagir(g, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                     Yaz(f, "TextBox5", "70")
                     ' Moving the row writes the editor's 70 into the cell, as the next check
                     ' shows; Toolgerial then restores the 50.
                     g.Row = 2
                     Assert.Equal("70", g.TextMatrix(1, 6))
                     Tikla(f, "Toolgerial")
                     Assert.Equal("50", g.TextMatrix(1, 6))
                     ' an arrow key moves on and leaves the cell as it is
                     g.Row = 1 : g.Col = 6
                     ' An arrow key only moves the selection: neither row 1 nor row 2 changes.
                     Cagir(g, "OnKeyDown", New KeyEventArgs(Keys.Down))
                     Assert.Equal({"50", "100"}, {g.TextMatrix(1, 6), g.TextMatrix(2, 6)})
                     ' Delete in the editor removes one character, also while the Sil item, whose
                     ' shortcut it is, stays off after a menu click on the ledger
                     Tikla(f, "Insaatyesildefter")
                     ' The menu click handler is called with menuStrip1 as its sender.
                     Cagir(f, "MenuStrip1_Click", Uye(f, "menuStrip1"), EventArgs.Empty)
                     Tikla(f, "Insaatpursantaj")
                     ' EditordeSil on cell (1,6) must give "acd".
                     Assert.Equal("acd", EditordeSil(f, 1, 6))
                     f.Close()
                     ' Hakedissayfa opens the cover-page form.
                     Dim k = Ac("Hakedissayfa")
                     g = Izgara(k)
                     Tikla(k, "Gotur_Malzmfiyfark")
                     Gir(k, 3, 2, "100")
                     g.Row = 3 : g.Col = 2
                     ' On the price-difference page too, Down leaves the 100 just entered in cell
                     ' (3,2).
                     Cagir(g, "OnKeyDown", New KeyEventArgs(Keys.Down))
                     Assert.Equal("100", g.TextMatrix(3, 2))
                     Tikla(k, "Gotur_hakozet")
                     ' The menu click on the summary page comes before going back to the
                     ' price-difference page, where Delete is checked the same way.
                     Cagir(k, "menuStrip1_Click", Uye(k, "menuStrip1"), EventArgs.Empty)
                     Tikla(k, "Gotur_Malzmfiyfark")
                     Assert.Equal("acd", EditordeSil(k, 3, 2))
                     k.Close()
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Birim_fiyat_hakedisi_kesif_metrajindan_icmal_yapar()
        Calistir(Sub()
                     BirimIs("Birim iş")
                     Dim f = BirimIlkHakedis()
                     Dim g = Izgara(f)
                     ' The first row holds the concrete's code, the second its "perde" take-off
                     ' line, and its total 70 stands in column 11.
                     Assert.Equal({"Y.16.050/01", "perde", "70"}, {g.TextMatrix(1, 2), g.TextMatrix(2, 3), g.TextMatrix(2, 11)})
                     ' leaving the page saves it (the item then gets its number) and coming back loads it
                     Tikla(f, "Insaatmetrajicmali")
                     Tikla(f, "Insaat_metraj")
                     ' After the reload the item has number 1 and the total 70 has moved down to
                     ' row 3.
                     Assert.Equal({"1", "70"}, {g.TextMatrix(1, 1), g.TextMatrix(3, 11)})
                     ' Count 1 x 12 x 5 x 1 = 60 in column 10, and the item total becomes 60 + 20
                     ' = 80.
                     Gir(f, 1, 6, "12")
                     Assert.Equal({"60", "80"}, {g.TextMatrix(1, 10), g.TextMatrix(3, 11)})
                     g.Row = 2 : g.Col = 1
                     ' A row is inserted at row 2, which pushes "perde" down to row 3;
                     ' tekSatirMenu then removes it again.
                     Tikla(f, "tekSatirekleMenu")
                     Assert.Equal({"", "perde"}, {g.TextMatrix(2, 3), g.TextMatrix(3, 3)})
                     Tikla(f, "tekSatirMenu")
                     Assert.Equal("perde", g.TextMatrix(2, 3))
                     Tikla(f, "bulMenu")
                     Yaz(f, "Bultext", "perde")
                     Yaz(f, "Degistext", "perde duvarı")
                     Mesajlar.Clear()
                     ' The replace changes the one cell that contains "perde" and reports a count
                     ' of 1.
                     Tikla(f, "Degisbutton")
                     Assert.Equal("perde duvarı", g.TextMatrix(2, 3))
                     Assert.Contains("Toplam= 1 adet değişiklik yapıldı", Mesajlar)
                     Yaz(f, "Bultext", "duvarı")
                     ' Find selects the cell that holds "duvarı": row 2, column 3.
                     Tikla(f, "Bulbutton")
                     Assert.Equal({2, 3}, {g.Row, g.Col})
                     Tikla(f, "Insaatmetrajicmali")
                     ' unit price 500 x 80 done = 40 000 against 70 x 500 = 35 000 in the contract
                     Assert.Equal({"Y.16.050/01", "500", "70", "80", "35000", "40.000"}, {g.TextMatrix(1, 2), g.TextMatrix(1, 5), g.TextMatrix(1, 6), g.TextMatrix(1, 8), g.TextMatrix(1, 9), g.TextMatrix(1, 11)})
                     ' With a single item, the total row is row 2.
                     Assert.Equal({"Toplam=", "40.000"}, {g.TextMatrix(2, 8), g.TextMatrix(2, 11)})
                     Tikla(f, "WordBelgesineDonMenu")
                     Assert.True(File.Exists(Belge("1_birimfiyathakediş_inşaat_yapilanişler.xlsx")))
                     Global.galrotia.My.MyProject.Forms.Form1.Hide()
                     f.Close()
                     ' Unit-price payments keep their number and kind in records 12 and 14, where
                     ' lump-sum ones use 6 and 8.
                     Assert.Equal({"1", "ARA"}, {Kayit(12), Kayit(14)})
                     ' Each of the sheet, key and summary files carries the payment number 1.
                     Assert.True(File.Exists(Dosya("teklifhakins1")) And File.Exists(Dosya("ksteklifhakins1")) And File.Exists(Dosya("insaatbirimicmal1")))
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Birim_fiyat_hakedisi_pozsuz_kalemi_ve_demir_agirligini_dogru_yazar()
        Calistir(Sub()
                     BirimIs("Birim pozsuz")
                     Dim f = BirimIlkHakedis()
                     Dim g = Izgara(f)
                     ' an item saved without a position number after the concrete item: its
                     ' position record (6) in the key file stays empty, it does not take the concrete's
                     Tikla(f, "Insaatmetrajicmali")
                     Cagir(f, "menuStrip1_Click", Uye(f, "menuStrip1"), EventArgs.Empty)
                     Tikla(f, "Insaat_metraj")
                     ' Delete in the editor removes one character, also while the summary's menu
                     ' click has left the Sil item off
                     Assert.Equal("acd", EditordeSil(f, 4, 3))
                     ' Escape leaves the editor before the cells are set directly in the grid.
                     TusBas(Uye(f, "TextBox5"), Keys.Escape)
                     ' Row 4 gets an item number and a description but no position code.
                     g.TextMatrix(4, 1) = "2" : g.TextMatrix(4, 3) = "Özel iş"
                     Tikla(f, "kaydetMenu")
                     ' ks reads record n of ksteklifhakins1 with the length 1500; & "" turns a
                     ' Nothing result into "", so an empty record compares equal to "".
                     Dim ks = Function(n As Integer) Kayit(n, "ksteklifhakins1", 1500) & ""
                     ' Records 2, 5, 6 and 7 hold the position code, item number, the item's own
                     ' position and the description.
                     Assert.Equal({"Y.16.050/01", "2", "", "Özel iş"}, {ks(2), ks(5), ks(6), ks(7)})
                     ' a 30 mm bar weighs 0,006165 x 30 x 30 = 5,55 kg/m
                     Tikla(f, "Demirmetraj")
                     Gir(f, 1, 4, "30")
                     ' 0,006165 x 900 = 5,5485, shown with a comma decimal and two places as 5,55.
                     Assert.Equal("5,55", g.TextMatrix(1, 5))
                     f.Close()
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Hakedis_kapagi_birim_fiyat_sayfalarinda_kdv_damga_ve_tevkifati_hesaplar()
        Calistir(Sub()
                     BirimIs("Kapak iş")
                     Dim f = BirimIlkHakedis()
                     Tikla(f, "Insaatmetrajicmali")
                     ' transport of the 70 m3 over 5 000 m with K = 10: 1 x 0,00017 x 10 x 5000 x 1 = 8,5
                     ' a unit, 595 in all, 743,75 with the 25 % profit
                     Tikla(f, "Nakliyeler")
                     Tikla(f, "PozEkleMenu")
                     Tikla(f, "Pozyuk")
                     DirectCast(Uye(f, "ComboBox3"), ComboBox).SelectedIndex = 0
                     Tikla(f, "Kaydet_birfiy")
                     ' Rows 6 and 7 of column 2 take the distance 5000 and the coefficient K = 10.
                     Gir(f, 6, 2, "5000")
                     Gir(f, 7, 2, "10")
                     ' 70 x 8,5 = 595 and 595 x 1,25 = 743,75, in rows 3, 11, 12 and 14 of column
                     ' 4.
                     Assert.Equal({"70", "8,5", "595", "743,75"}, {Izgara(f).TextMatrix(3, 4), Izgara(f).TextMatrix(11, 4), Izgara(f).TextMatrix(12, 4), Izgara(f).TextMatrix(14, 4)})
                     f.Close()
                     Dim k = Ac("Hakedissayfa")
                     Dim g = Izgara(k)
                     Tikla(k, "Birim_hakicsayfa")
                     ' The inner page adds the transport to the contract work: 35 000 + 743,75 =
                     ' 35 743,75.
                     Assert.Equal({"35.000", "743,75", "35.743,75", "35.743,75"}, {g.TextMatrix(1, 3), g.TextMatrix(5, 3), g.TextMatrix(14, 5), g.TextMatrix(21, 5)})
                     Tikla(k, "Birim_Hakarkasayfa")
                     ' The VAT, stamp and withholding rates are read from Sifre_reg, so the
                     ' expected figures follow whatever rates are set.
                     Dim A = 35743.75, kdv = CDbl(Sifre_reg.kdv.ToString), damga = CDbl(Sifre_reg.damgav.ToString), tevkifat = CDbl(Sifre_reg.kdvtev.ToString)
                     ' F is rounded to two decimals through the format before it is multiplied by
                     ' the withholding, the rounding the page is expected to match.
                     Dim F_ = A * kdv / 100, damgasi = A * damga / 100, tevk = CDbl(F_.ToString("###,###,##0.##")) * tevkifat
                     ' H is the sum of the stamp duty and the withholding, each rounded to two
                     ' decimals.
                     Dim H = CDbl(damgasi.ToString("###,###,##0.##")) + CDbl(tevk.ToString("###,###,##0.##"))
                     Dim G_ = A + CDbl(F_.ToString("###,###,##0.##"))
                     Assert.Equal({"35.743,75", "35.743,75", F_.ToString("###,###,##0.##"), G_.ToString("###,###,##0.##")}, {g.TextMatrix(2, 3), g.TextMatrix(7, 3), g.TextMatrix(8, 3), g.TextMatrix(9, 3)})
                     Assert.Equal({damgasi.ToString("###,###,##0.##"), tevk.ToString("###,###,##0.##"), H.ToString("###,###,##0.##")}, {g.TextMatrix(12, 3), g.TextMatrix(13, 3), g.TextMatrix(21, 3)})
                     ' The payable amount on row 22 is G - H.
                     Assert.Equal((G_ - H).ToString("###,###,##0.##"), g.TextMatrix(22, 3))
                     Tikla(k, "WordBelgesineDonMenu")
                     Assert.True(File.Exists(Belge("1_Birimfiyat_Hakediş_arkasayfa.docx")))
                     ' The final account sheet repeats G, H and G - H in rows 8 to 10 of column 4.
                     Tikla(k, "Birim_Kesinhesapfisi")
                     Assert.Equal({G_.ToString("###,###,##0.##"), H.ToString("###,###,##0.##"), (G_ - H).ToString("###,###,##0.##")}, {g.TextMatrix(8, 4), g.TextMatrix(9, 4), g.TextMatrix(10, 4)})
                     k.Close()
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Goturu_hakedis_oncekini_tasir_yuzde_bes_farkini_ekler_ve_kapakta_oncekini_duser()
        Calistir(Sub()
                     GoturuIs("Götürü devam")
                     Dim f = GoturuIlkHakedis()
                     Tikla(f, "Insaatliste")
                     f.Close()
                     Dim k = Ac("Hakedissayfa")
                     Tikla(k, "Gotur_Hakicsayfa")
                     Tikla(k, "Gotur_hakarkakap")
                     ' 84 000 is the first payment's total, 36 000 + 48 000.
                     Assert.Equal("84.000", H(k, 4, 3))
                     k.Close()
                     f = Ac("Anahtarhakedis")
                     ' Choosing "2" in comboBox1 starts the second payment.
                     DirectCast(Uye(f, "comboBox1"), ComboBox).SelectedItem = "2"
                     Tikla(f, "Insaatpursantaj")
                     Dim g = Izgara(f)
                     ' The first payment's percents come back as the starting values.
                     Assert.Equal({"50", "100"}, {g.TextMatrix(1, 6), g.TextMatrix(2, 6)})
                     Gir(f, 1, 6, "70")
                     ' fark5Menu turns the 5 % difference on, which record 37 stores as "evet".
                     Tikla(f, "fark5Menu")
                     Assert.Equal("evet", Kayit(37))
                     ' 70 % is under 80 %: (60 x 120 000 x 80 % - 50 400) x 5 % = 360
                     Assert.Equal({"Y.16.050/01 Pozunun % 70 ile % 80 nin % 5 farkı", "360"}, {g.TextMatrix(3, 3), g.TextMatrix(3, 7)})
                     ' 60 % x 120 000 x 70 % = 50 400, plus 48 000 for the wall, plus the 360
                     ' difference, gives 98 760.
                     Assert.Equal("98.760", g.TextMatrix(4, 7))
                     Tikla(f, "Insaatliste")
                     ' Columns 7 to 12 hold this payment's 20 % (14 400), the previous 50 % (36
                     ' 000) and the cumulative 70 % (50 400).
                     Assert.Equal({"20", "14.400", "50", "36.000", "70", "50.400"}, Enumerable.Range(7, 6).Select(Function(c) g.TextMatrix(1, c)).ToArray())
                     Assert.Equal({"360", "98.760"}, {g.TextMatrix(3, 12), g.TextMatrix(4, 12)})
                     f.Close()
                     k = Ac("Hakedissayfa")
                     g = Izgara(k)
                     ' The cover page opens on payment 2, the latest one.
                     Assert.Equal("2", DirectCast(Uye(k, "ComboBox3"), ComboBox).Text)
                     Tikla(k, "Gotur_Hakicsayfa")
                     Assert.Equal({"98.760", "98.760"}, {g.TextMatrix(1, 3), g.TextMatrix(21, 5)})
                     Tikla(k, "WordBelgesineDonMenu")
                     Assert.True(File.Exists(Belge("2_Götürü_Hakediş_içsayfa.docx")))
                     ' price difference F = An x B x (Pn - 1) with the general index 100 -> 120 and the
                     ' B coefficient of the options
                     Tikla(k, "Gotur_Malzmfiyfark")
                     Gir(k, 3, 2, "100")
                     Gir(k, 3, 4, "120")
                     ' The B coefficient comes from the options, so the expected difference
                     ' follows its setting; with the index going from 100 to 120, Pn - 1 = 0,2.
                     Dim farki = 98760 * CDbl(CStr(Sifre_reg.bkat)) * (120 / 100 - 1)
                     Assert.Equal({"98.760", farki.ToString("###,###,##0.##")}, {g.TextMatrix(1, 1), g.TextMatrix(21, 4)})
                     Tikla(k, "Gotur_hakarkakap")
                     ' C = A + B, D is the previous payment's total C, E = C - D
                     Dim toplamC = 98760 + CDbl(farki.ToString("###,###,##0.##"))
                     ' D is the first payment's 84 000, and E = C - 84 000.
                     Assert.Equal({"98.760", toplamC.ToString("###,###,##0.##"), "84.000", (toplamC - 84000).ToString("###,###,##0.##")}, {g.TextMatrix(2, 3), g.TextMatrix(4, 3), g.TextMatrix(6, 3), g.TextMatrix(7, 3)})
                     k.Close()
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Goturu_yuzde_bes_farki_yazilamayinca_dosyalar_kapanir_sonraki_tiklama_yazar()
        Calistir(Sub()
                     GoturuIs("Götürü fark")
                     Dim f = GoturuIlkHakedis()
                     ' the copy of the record file cannot be opened (a folder holds its name)
                     Directory.CreateDirectory(Dosya("icsonins1.met"))
                     Mesajlar.Clear()
                     Tikla(f, "fark5Menu")
                     ' The failed copy must be reported with the connection error.
                     Assert.Contains("Dosyalara Bağlantı Sağlanamadı.!", Mesajlar)
                     Directory.Delete(Dosya("icsonins1.met"))
                     Mesajlar.Clear()
                     Tikla(f, "fark5Menu")
                     ' Once the folder is removed, the next click raises no message.
                     Assert.Empty(Mesajlar)
                     ' Record 37 now reads "hayır", which shows this second click could write to
                     ' the record file.
                     Assert.Equal("hayır", Kayit(37))
                     f.Close()
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Goturu_hakedis_silinirken_kayit_dosyasi_kopyalanamazsa_kayitlar_kalir()
        Calistir(Sub()
                     GoturuIs("Götürü sil kopya")
                     GoturuIlkHakedis().Close()
                     ' A folder under the copy's name makes copying the record file fail during
                     ' deletion.
                     Directory.CreateDirectory(Dosya("icsonins1.met"))
                     Mesajlar.Clear()
                     Dim f = Ac("Anahtarhakedis")
                     Tikla(f, "HakedisinsilinmesiMenu")
                     Assert.Contains("Dosyalara Bağlantı Sağlanamadı.!", Mesajlar)
                     ' The failed deletion leaves payment 1 and ARA in the key file.
                     Assert.Equal({"1", "ARA"}, {Kayit(6), Kayit(8)})
                     ' once the copy can be written the deletion goes through
                     Directory.Delete(Dosya("icsonins1.met"))
                     Tikla(f, "HakedisinsilinmesiMenu")
                     ' After the deletion the payment number is back to 0 and the payment's sheet
                     ' file is gone.
                     Assert.Equal("0", Kayit(6))
                     Assert.False(File.Exists(Dosya("goturuhakins1")))
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Goturu_arka_kapakta_kesinti_yoksa_odenecek_tutar_tahakkuk_tutaridir()
        Calistir(Sub()
                     GoturuIs("Götürü kesintisiz")
                     Dim f = GoturuIlkHakedis()
                     Tikla(f, "Insaatliste")
                     f.Close()
                     Dim k = Ac("Hakedissayfa")
                     Tikla(k, "Gotur_Hakicsayfa")
                     Tikla(k, "Gotur_hakarkakap")
                     ' no stamp duty and no VAT withholding: H is 0, so G - H is G
                     Gir(k, 12, 2, " Damga Vergisi: E x %")
                     Gir(k, 13, 2, " KDV Tevkifatı: F x")
                     Assert.Equal({"0", H(k, 9, 3)}, {H(k, 21, 3), H(k, 22, 3)})
                     ' nothing done since the previous payment (D = C): E, F, G and G - H are 0
                     Gir(k, 6, 3, H(k, 4, 3))
                     Assert.Equal({"0", "0", "0", "0"}, {H(k, 7, 3), H(k, 8, 3), H(k, 9, 3), H(k, 22, 3)})
                     k.Close()
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Birim_fiyat_hakedisi_oncekini_tasir_revize_eder_ve_son_hakedis_silinir()
        Calistir(Sub()
                     BirimIs("Birim devam")
                     ' An analysis row for cement at 2000 per unit is saved first, so the
                     ' delivered-materials page can offer it.
                     Dim a = Global.galrotia.My.MyProject.Forms.Analiz
                     Izgara(a).Rows = 1000 : Izgara(a).Cols = 8
                     Doldur(Izgara(a), {New String() {"1", "10.130.1001", "Çimento", "ton", "2000", "10", "20000"}})
                     Cagir(a, "Kaydet_insaatanaliz")
                     Dim f = BirimIlkHakedis()
                     Dim g = Izgara(f)
                     Tikla(f, "Ihzaraat")
                     Tikla(f, "PozEkleMenu")
                     DirectCast(Uye(f, "ComboBox3"), ComboBox).SelectedIndex = 0
                     Tikla(f, "Kaydet_birfiy")
                     ' 5 units x 2000 = 10 000 in column 8.
                     Gir(f, 1, 6, "5")
                     Assert.Equal({"10.130.1001", "2000", "5", "10.000"}, {g.TextMatrix(1, 2), g.TextMatrix(1, 5), g.TextMatrix(1, 6), g.TextMatrix(1, 8)})
                     Assert.Equal({"Toplam=", "10.000"}, {g.TextMatrix(2, 7), g.TextMatrix(2, 8)})
                     f.Close()
                     f = Ac("Teklifhakedis")
                     g = Izgara(f)
                     ' Payment 2 is started and its take-off keeps the concrete with its total 70.
                     DirectCast(Uye(f, "comboBox1"), ComboBox).SelectedItem = "2"
                     Tikla(f, "Insaat_metraj")
                     Assert.Equal({"Y.16.050/01", "70"}, {g.TextMatrix(1, 2), g.TextMatrix(3, 11)})
                     ' 1 x 20 x 5 x 1 = 100, plus the 20 of "perde", gives the done quantity 120.
                     Gir(f, 1, 6, "20")
                     Tikla(f, "Insaatmetrajicmali")
                     ' Contract 70 against done 120; 70 x 500 = 35 000 and 120 x 500 = 60 000.
                     Assert.Equal({"70", "120", "35.000", "60.000"}, {g.TextMatrix(1, 7), g.TextMatrix(1, 8), g.TextMatrix(1, 10), g.TextMatrix(1, 11)})
                     Tikla(f, "Insaatyesildefter")
                     Assert.Equal({"Y.16.050/01", "70", "120"}, {g.TextMatrix(1, 2), g.TextMatrix(1, 6), g.TextMatrix(1, 7)})
                     Tikla(f, "Ihzaraat")
                     ' the previous payment's delivered materials are this one's previous figures
                     Assert.Equal({"5", "5", "10.000", "10.000"}, Enumerable.Range(6, 4).Select(Function(c) g.TextMatrix(1, c)).ToArray())
                     Assert.Equal({"Toplam=", "10.000", "10.000"}, {g.TextMatrix(2, 7), g.TextMatrix(2, 8), g.TextMatrix(2, 9)})
                     Tikla(f, "Revizehesap")
                     ' 120 done against 70 in the contract: the part over 120 % (36) is paid at the
                     ' revised price 500 x (1 - 50 x 500 / 55 000)
                     Assert.Equal({"36", "272,73", "51.818,28", "8.181,72"}, Enumerable.Range(9, 4).Select(Function(c) g.TextMatrix(1, c)).ToArray())
                     Tikla(f, "RevizehesapMenu")
                     ' RevizehesapMenu sets record 38 to "hayır" and empties column 12.
                     Assert.Equal({"hayır", ""}, {Kayit(38), g.TextMatrix(1, 12)})
                     f.Close()
                     Assert.True(File.Exists(Dosya("teklifhakins2")) And File.Exists(Dosya("ihzarat2")) And File.Exists(Dosya("revizefiyat2")))
                     Mesajlar.Clear()
                     f = Ac("Teklifhakedis")
                     ' Deleting from payment 2 removes only the latest payment.
                     Tikla(f, "HakedisinsilinmesiMenu")
                     Assert.Contains("!DİKKAT YAPTIĞINIZ 2 NOLU HAKEDİŞ SİLİNECEK, EMİNMİSİNİZ ?", Mesajlar)
                     For Each ad In {"teklifhakins2", "ksteklifhakins2", "insaatbirimicmal2", "ihzarat2", "revizefiyat2"}
                         ' The file name is passed as the failure message, so a failed check shows
                         ' which file is still there.
                         Assert.False(File.Exists(Dosya(ad)), ad)
                     Next
                     Assert.True(File.Exists(Dosya("teklifhakins1")) And File.Exists(Dosya("ihzarat1")))
                     ' The key file falls back to payment 1 with kind ARA.
                     Assert.Equal({"1", "ARA"}, {Kayit(12), Kayit(14)})
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Birim_fiyat_hakedisi_silinemeyen_dosyada_uyarir_kaydi_korur()
        Calistir(Sub()
                     BirimIs("Birim silinemez")
                     Dim f = BirimIlkHakedis()
                     f.Close()
                     f = Ac("Teklifhakedis")
                     ' another user holds the record file: the deletion stops with the error,
                     ' the record still names payment 1 and the form stays open to try again
                     Using kilit As New FileStream(Dosya("icsonins.met"), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                         Mesajlar.Clear()
                         Tikla(f, "HakedisinsilinmesiMenu")
                     End Using
                     ' The locked file must produce two messages: the confirmation and the error.
                     Assert.Equal(2, Mesajlar.Count)
                     Assert.Equal({"1", "ARA"}, {Kayit(12), Kayit(14)})
                     Assert.True(f.Visible)
                     ' With the lock released, the same form can delete, and it then closes.
                     Tikla(f, "HakedisinsilinmesiMenu")
                     Assert.False(f.Visible)
                     Assert.Equal("0", Kayit(12))
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Birim_fiyat_hakedisi_yazilamayan_sayfayi_uyarir()
        Calistir(Sub()
                     BirimIs("Birim yazılamaz")
                     Dim f = BirimIlkHakedis()
                     Tikla(f, "Insaatmetrajicmali")
                     Tikla(f, "Insaat_metraj")
                     ' another user holds the sheet's file: the save tells so
                     Using kilit As New FileStream(Dosya("teklifhakins1"), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                         Mesajlar.Clear()
                         Tikla(f, "kaydetMenu")
                     End Using
                     ' The locked save must produce exactly one message, its error.
                     Assert.Equal(1, Mesajlar.Count)
                     f.Close()
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    ' Another user holds a saved file of the first unit-price payment while a page opens: the page
    ' warns and is not marked open, so no save writes its empty grid over the file, and the
    ' program does not loop on the file.
    Private Shared Sub KilitliDosyadaSayfaAcilmaz(isadi As String, onceki As String, kilitli As String, sayfa As String)
        ' f is declared outside the lambdas so the form opened in the first Calistir is still
        ' reachable in the later steps.
        Dim f As Form = Nothing
        Calistir(Sub()
                     BirimIs(isadi)
                     f = BirimIlkHakedis()
                     Tikla(f, onceki)
                     Tikla(f, "Insaat_metraj")
                     Mesajlar.Clear()
                 End Sub)
        Dim bitti As Boolean
        Using kilit As New FileStream(Dosya(kilitli), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            ' BeginInvoke runs the page click on the form's own thread while this thread holds the
            ' lock; WaitOne gives up after 30 seconds and returns False, which the assertion
            ' reports as a loop.
            bitti = f.BeginInvoke(Sub() Tikla(f, sayfa)).AsyncWaitHandle.WaitOne(30000)
        End Using
        Assert.True(bitti, sayfa & " açılamayan dosyada döngüde kaldı")
        Calistir(Sub()
                     Assert.Contains("Kayıtlı dosya okunamadı: " & kilitli, Mesajlar)
                     ' The page's button stays enabled, which is how the test sees that the page
                     ' was not marked open.
                     Assert.True(DirectCast(Uye(f, sayfa), Button).Enabled)
                     f.Close()
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    <Fact>
    Public Sub Birim_fiyat_hakedisi_okunamayan_elektrik_metrajini_uyarir_program_donmaz()
        ' Here the page opened before the lock is the same electrical take-off page that is
        ' clicked again.
        KilitliDosyadaSayfaAcilmaz("Birim okunamaz", "Elektrikmetraj", "teklifhakelk1", "Elektrikmetraj")
    End Sub

    <Fact>
    Public Sub Birim_fiyat_hakedisi_okunamayan_icmalde_revizeyi_uyarir_program_donmaz()
        ' The summary is opened and left once, so its file exists before it is locked and the
        ' revision page reads it.
        KilitliDosyadaSayfaAcilmaz("Birim revize okunamaz", "Insaatmetrajicmali", "insaatbirimicmal1", "Revizehesap")
    End Sub

    <Fact>
    Public Sub Goturu_son_hakedis_silinince_kayitlar_geri_alinir_mukayese_baslangici_kalir()
        Calistir(Sub()
                     GoturuIs("Götürü sil")
                     ' a comparison job: the take-off has its comparison copy
                     File.Copy(Dosya("purins.met"), Dosya("purinsmuk.met"))
                     Dim f = GoturuIlkHakedis()
                     f.Close()
                     ' in a comparison job the contract price is the second one (record 32) and the
                     ' payment the comparison starts at is kept in record 10
                     Assert.Equal(120000, CDbl(Kayit(32)))
                     Assert.Equal({"1", "1"}, {Kayit(6), Kayit(10)})
                     f = Ac("Anahtarhakedis")
                     DirectCast(Uye(f, "comboBox1"), ComboBox).SelectedItem = "2"
                     Tikla(f, "Insaatpursantaj")
                     Tikla(f, "Insaatliste")
                     f.Close()
                     Assert.True(File.Exists(Dosya("goturuhakins2")) And File.Exists(Dosya("insaatgoturicmal2")))
                     Mesajlar.Clear()
                     f = Ac("Anahtarhakedis")
                     Tikla(f, "HakedisinsilinmesiMenu")
                     Assert.Contains("!DİKKAT YAPTIĞINIZ 2 NOLU HAKEDİŞ SİLİNECEK, EMİNMİSİNİZ ?", Mesajlar)
                     ' Or makes the check fail if either file of payment 2 is left.
                     Assert.False(File.Exists(Dosya("goturuhakins2")) Or File.Exists(Dosya("insaatgoturicmal2")))
                     Assert.True(File.Exists(Dosya("goturuhakins1")))
                     ' The comparison start in record 10 stays 1 after the deletion.
                     Assert.Equal({"1", "ARA", "1"}, {Kayit(6), Kayit(8), Kayit(10)})
                     f = Ac("Anahtarhakedis")
                     ' Reopened, the lump-sum form selects payment 1 again.
                     Assert.Equal("1", DirectCast(Uye(f, "comboBox1"), ComboBox).Text)
                     f.Close()
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

End Class
