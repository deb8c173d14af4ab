Imports galrotia

' The building works' quantity survey Insaat_metraj (workbook button Insaatisleri): its take-off
' pages, the summaries and the records they write to icsonins.met, the comparison pages, transport,
' tender price, the data bank items, copying, preview, export and editing.
Public Class InsaatMetrajTestleri

    ''' <summary>
    ''' The job is opened for the current year; the data bank test also stamps its book items with
    ''' this year and answers the price-year prompt with it, so the job and the books agree on one
    ''' year.
    ''' </summary>
    Private Shared ReadOnly Yil As String = CStr(Date.Now.Year)
    ' Names unique to this run, so that jobs and books of an earlier run in the same folder don't meet these.
    Private Shared ReadOnly Ek As String = Date.Now.ToString("HHmmss")

    ' Opens a new job of this year through the workbooks, then its building works form.
    Private Shared Function Ac(isadi As String) As Form
        ' The workbook button is clicked only after BaslangicTestleri.IsAc has opened the job, and
        ' Bekle runs before the form is returned, so the caller gets the building works form that
        ' the click brought up.
        BaslangicTestleri.IsAc(Yil, isadi)
        Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Insaatisleri")
        Bekle()
        Return Global.galrotia.My.MyProject.Forms.Insaat_metraj
    End Function

    ' Runs the steps on the form of a new job, and closes the form after them.
    Private Shared Sub IsIle(isadi As String, adimlar As Action(Of Form))
        ' Each test body runs through Calistir, and only after Ac has opened a fresh job named
        ' from the given text plus Ek.
        Calistir(Sub()
                     Dim f = Ac(isadi & " " & Ek)
                     Try
                         adimlar(f)
                     Finally
                         ' The form is closed and the workbooks hidden in Finally, so a failed
                         ' assertion does not leave them open for the next test. The default
                         ' instance is closed rather than f, because some tests reopen the form
                         ' and rebind their own f.
                         Global.galrotia.My.MyProject.Forms.Insaat_metraj.Close()
                         Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                     End Try
                 End Sub)
    End Sub

    ' Two items on the Metraj page: Kazı 2 x 3 = 6 and Beton 5 x 2 = 10.
    Private Shared Sub IkiKalem(f As Form)
        ' Kalem writes an item's header row, and its quantity rows follow. Here row 2 belongs to
        ' Kazı and row 4 to Beton, so tests that add a third item start it at row 5 and give it
        ' quantities on row 6.
        Tikla(f, "Metraj")
        Kalem(f, 1, "1", "15.100.1001", "Kazı")
        Gir(f, 2, 4, "2") : Gir(f, 2, 5, "3")
        Kalem(f, 3, "2", "15.150.1003", "Beton")
        Gir(f, 4, 4, "5") : Gir(f, 4, 5, "2")
    End Sub

    ''' <summary>
    ''' Fills every take-off page, enters the summary, and checks the summary, the merge prompt, the
    ''' files written and the values read back on return.
    ''' </summary>
    <Fact>
    Public Sub Metraj_sayfalari_kaydedilir_geri_yuklenir_ve_icmale_gelir()
        IsIle("Metraj sayfaları", Sub(f)
                                      Tikla(f, "Metraj")
                                      Kalem(f, 1, "1", "15.100.1001", "Kazı")
                                      Gir(f, 2, 4, "2") : Gir(f, 2, 5, "3")
                                      ' A minha row of -1 x 2 gives -2, which brings Kazı from 6
                                      ' down to a net 4.
                                      Gir(f, 3, 3, "minha") : Gir(f, 3, 4, "-1") : Gir(f, 3, 5, "2")
                                      Kalem(f, 4, "2", "15.150.1003", "Beton")
                                      Gir(f, 5, 4, "5") : Gir(f, 5, 5, "2")
                                      ' The minha goes to column 9, the item's net total to column 11 of its last row.
                                      Assert.Equal({"-2", "6", "4"}, {H(f, 3, 9), H(f, 3, 10), H(f, 3, 11)})
                                      ' Beton is 5 x 2 = 10, and its total sits on its last row,
                                      ' row 6.
                                      Assert.Equal("10", H(f, 6, 11))
                                      Tikla(f, "Metrajform")
                                      Kalem(f, 1, "1", "23.100", "Profil")
                                      ' 2,5 x 2 x 3 = 15, the figure the summary later shows for
                                      ' 23.100.
                                      Gir(f, 2, 4, "2,5") : Gir(f, 2, 5, "2") : Gir(f, 2, 6, "3")
                                      Tikla(f, "Demirmetraj")
                                      Kalem(f, 1, "1", "23.200", "Demir")
                                      ' The diameter gives the kg/m from the table; one not in it leaves the cell.
                                      Gir(f, 2, 4, "12") : Gir(f, 2, 6, "10") : Gir(f, 2, 9, "5")
                                      Gir(f, 3, 4, "7")
                                      ' The kg/m is 0,888 for diameter 12, and 0,888 x 10 x 5 =
                                      ' 44,4. For diameter 7 the kg/m cell stays empty.
                                      Assert.Equal({"0,888", "44,4", ""}, {H(f, 2, 5), H(f, 2, 10), H(f, 3, 5)})
                                      Tikla(f, "Ekmetraj1")
                                      Kalem(f, 1, "1", "15.100.1001", "Kazı ek")
                                      Gir(f, 2, 4, "4")
                                      Tikla(f, "Ekmetraj2")
                                      Kalem(f, 1, "1", "15.300", "Sıva")
                                      Gir(f, 2, 4, "7")
                                      ' Messages are cleared here so the merge-prompt check below
                                      ' sees only what entering the summary raised.
                                      Mesajlar.Clear()
                                      Tikla(f, "Metrajicmali")
                                      ' Each item is four 1500-byte records: SN, poz, name, total.
                                      Assert.Equal({"1", "15.100.1001", "Kazı", "4", "2", "15.150.1003", "Beton", "10"}, Enumerable.Range(1, 8).Select(Function(i) Kayit(i, "kesins.met", 1500)).ToArray())
                                      ' Once the summary is entered, each take-off page has left
                                      ' its own files.
                                      For Each ad In {"ins.met", "metins.met", "metisins.met", "demins.met", "demgonins.met", "ek1ins.met", "ek1kesins.met", "ek2ins.met", "ek2kesins.met"}
                                          Assert.True(File.Exists(Dosya(ad)), ad)
                                      Next
                                      ' Ek metraj 1 repeats Kazı: asked, then merged into one row.
                                      Assert.Contains("Aynı Pozu Bir Daha Kullanmışsınız. Birleştirilsinmi?", Mesajlar)
                                      ' The summary holds one row per poz, in page order: Kazı 4 +
                                      ' 4 = 8, Beton 10, Profil 15, Demir 44,4, Sıva 7.
                                      Assert.Equal({"15.100.1001", "8", "15.150.1003", "10", "23.100", "15", "23.200", "44,4", "15.300", "7"},
                                                   {H(f, 1, 2), H(f, 1, 4), H(f, 2, 2), H(f, 2, 4), H(f, 3, 2), H(f, 3, 4), H(f, 4, 2), H(f, 4, 4), H(f, 5, 2), H(f, 5, 4)})
                                      ' Going back to a page reloads it from its files, so the
                                      ' values entered earlier, the minha and the kg/m included,
                                      ' are expected again.
                                      Tikla(f, "Metraj")
                                      Assert.Equal({"Kazı", "-2", "Beton", "10"}, {H(f, 1, 3), H(f, 3, 9), H(f, 4, 3), H(f, 6, 11)})
                                      Tikla(f, "Demirmetraj")
                                      Assert.Equal({"Demir", "0,888", "44,4"}, {H(f, 1, 3), H(f, 2, 5), H(f, 2, 10)})
                                  End Sub)
    End Sub

    ''' <summary>
    ''' Fills the three room lists and the item descriptions, then leaves and re-enters each page to
    ''' check that they are saved and reloaded.
    ''' </summary>
    <Fact>
    Public Sub Mahal_listeleri_ve_tarifler_kaydedilir_ve_geri_yuklenir()
        IsIle("Mahal listeleri", Sub(f)
                                     IkiKalem(f)
                                     Tikla(f, "Metrajicmali")
                                     Tikla(f, "Mahal1")
                                     ' Mahal 1 is free text: a code, a room name and a finish on
                                     ' row 1.
                                     Gir(f, 1, 1, "Z01") : Gir(f, 1, 2, "Salon") : Gir(f, 1, 3, "Parke")
                                     ' Mahal 2 and 3 list the summary's items.
                                     Tikla(f, "Mahal2")
                                     Assert.Equal({"15.100.1001", "15.150.1003"}, {H(f, 1, 2), H(f, 2, 2)})
                                     Gir(f, 1, 4, "Salon, mutfak")
                                     Tikla(f, "Mahal3")
                                     ' On Mahal 3 the column title goes on row 1, and the item
                                     ' rows start at row 2, where Kazı stands.
                                     Gir(f, 1, 4, "SALON")
                                     Dim g = Izgara(f)
                                     g.Row = 2 : g.Col = 4
                                     ' The key handler is called directly with a KeyDown event
                                     ' carrying X, with row 2, column 4 selected, which marks Kazı
                                     ' for the SALON column.
                                     Cagir(f, "AxMSFlexGrid1_KeyDownEvent", g, New AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent(CShort(Keys.X)))
                                     Tikla(f, "Tarifler")
                                     ' Each poz row is followed by a numbered row that holds its
                                     ' description, so Beton's description cell is row 4, column
                                     ' 2.
                                     Assert.Equal({"15.100.1001", "1-)", "15.150.1003", "2-)"}, {H(f, 1, 1), H(f, 2, 1), H(f, 3, 1), H(f, 4, 1)})
                                     Gir(f, 4, 2, "Beton dökülmesi")
                                     Tikla(f, "Mahal1")
                                     Assert.Equal({"Z01", "Salon", "Parke"}, {H(f, 1, 1), H(f, 1, 2), H(f, 1, 3)})
                                     Tikla(f, "Mahal2")
                                     Assert.Equal("Salon, mutfak", H(f, 1, 4))
                                     Tikla(f, "Mahal3")
                                     ' The column title is kept in row 0 and drawn turned in row 1.
                                     Assert.Equal({"SALON", "X", "Kazı"}, {H(f, 0, 4), H(f, 2, 4), H(f, 2, 3)})
                                     g.Row = 1 : g.Col = 4
                                     ' The turned title is a picture on row 1, so only CellPicture
                                     ' being set is checked there.
                                     Assert.NotNull(g.CellPicture)
                                     Tikla(f, "Tarifler")
                                     Assert.Equal("Beton dökülmesi", H(f, 4, 2))
                                     For Each ad In {"mahins.met", "mahalins.met", "mahal3ins.met", "tarifins.met"}
                                         Assert.True(File.Exists(Dosya(ad)), ad)
                                     Next
                                 End Sub)
    End Sub

    ''' <summary>
    ''' Prices three items, splits them between the lump-sum and unit-price methods, and follows
    ''' their totals into the summary pages and the records.
    ''' </summary>
    <Fact>
    Public Sub Yaklasik_maliyet_icmali_usullere_gore_toplanir_ve_kaydedilir()
        IsIle("Yaklaşık maliyet", Sub(f)
                                      IkiKalem(f)
                                      Kalem(f, 5, "3", "15.300", "Sıva")
                                      Gir(f, 6, 4, "7")
                                      Tikla(f, "Metrajicmali")
                                      ' The items are Kazı 6, Beton 10 and Sıva 7, priced at 10,
                                      ' 20 and 20.
                                      Gir(f, 1, 6, "10") : Gir(f, 2, 6, "20") : Gir(f, 3, 6, "20")
                                      ' A price that is not a number is not taken.
                                      Gir(f, 3, 5, "m2") : Gir(f, 1, 6, "on")
                                      ' The unit "m2" is kept, the rejected price leaves column 6
                                      ' empty, and row 3's method stays at the default Götürü
                                      ' Bedel.
                                      Assert.Equal({"", "m2", "Götürü Bedel"}, {H(f, 1, 6), H(f, 3, 5), H(f, 3, 8)})
                                      Gir(f, 1, 6, "10")
                                      ' Item 1 of ComboBox6, picked for row 2, column 8, switches
                                      ' Beton to Birim Fiyat Teklif.
                                      ListedenSec(f, 2, 8, "ComboBox6", 1)
                                      ' 6 x 10 = 60, 10 x 20 = 200, 7 x 20 = 140. The grand total
                                      ' on row 4 is 400 and counts both methods.
                                      Assert.Equal({"60", "200", "140", "GENEL TOPLAM=", "400", "Birim Fiyat Teklif"}, {H(f, 1, 7), H(f, 2, 7), H(f, 3, 7), H(f, 4, 6), H(f, 4, 7), H(f, 2, 8)})
                                      ' Leaving the page writes purins.met, and the two methods' totals to records 1 and 9.
                                      Tikla(f, "Goturubedelicmal")
                                      Assert.True(File.Exists(Dosya("purins.met")))
                                      ' Only lump-sum items count, so the total is 60 + 140 = 200.
                                      ' Record 9 is expected to hold the same figure.
                                      Assert.Equal({"200", "200"}, {Toplam(1), Toplam(9)})
                                      ' The lump-sum page lists only Kazı and Sıva, with its total
                                      ' on the row after them.
                                      Assert.Equal({"15.100.1001", "15.300", "GENEL TOPLAM=", "200"}, {H(f, 1, 2), H(f, 2, 2), H(f, 3, 6), H(f, 3, 7)})
                                      Tikla(f, "Teklificmal")
                                      ' Beton's 200 appears on the unit-price page.
                                      Assert.Equal({"15.150.1003", "200", ""}, {H(f, 1, 2), H(f, 2, 7), H(f, 2, 2)})
                                      ' The offer-price summary takes the unit-price items; its total goes to record 22.
                                      Tikla(f, "Metrajicmalbir")
                                      ' The offer page brings Beton's quantity 10 with an empty
                                      ' price, and 10 x 30 = 300.
                                      Assert.Equal({"15.150.1003", "10", ""}, {H(f, 1, 2), H(f, 1, 4), H(f, 1, 6)})
                                      Gir(f, 1, 6, "30")
                                      Assert.Equal("300", H(f, 1, 7))
                                      Tikla(f, "Pursantaj")
                                      Assert.True(File.Exists(Dosya("purinsbir.met")))
                                      Assert.Equal("300", Toplam(22))
                                      ' Shares of the lump-sum items in the whole job's total.
                                      Tikla(f, "GeneleOranMenu")
                                      ' 60 / 200 is 30 percent and 140 / 200 is 70 percent, which
                                      ' add up to 100.
                                      Assert.Equal({"30", "70", "100"}, {H(f, 1, 5), H(f, 2, 5), H(f, 3, 5)})
                                      Tikla(f, "Metrajicmali")
                                      ' Returning to the summary shows the prices, the method and
                                      ' the 400 total unchanged.
                                      Assert.Equal({"10", "20", "Birim Fiyat Teklif", "400"}, {H(f, 1, 6), H(f, 2, 6), H(f, 2, 8), H(f, 4, 7)})
                                  End Sub)
    End Sub

    ''' <summary>
    ''' After the job summary is made, moves the job to the comparison pages, changes quantities and
    ''' prices, and checks the first and the new figures side by side.
    ''' </summary>
    <Fact>
    Public Sub Mukayeseli_sayfalar_kendi_dosyalarina_yazar_ve_farki_gosterir()
        IsIle("Mukayeseli", Sub(f)
                                IkiKalem(f)
                                Tikla(f, "Metrajicmali")
                                Gir(f, 1, 6, "10") : Gir(f, 2, 6, "20")
                                ListedenSec(f, 2, 8, "ComboBox6", 1)
                                Tikla(f, "Metrajicmalbir")
                                Gir(f, 1, 6, "30")
                                ' Calismakitap returns to the workbooks, where the job summary and
                                ' then the comparison button are clicked.
                                Tikla(f, "Calismakitap")
                                ' The summary of the job is made, then the comparison pages open from the workbook.
                                With Global.galrotia.My.MyProject.Forms
                                    Tikla(.Calisma_kitaplari, "Icmalsay")
                                    Bekle()
                                    Tikla(.Icmal, "Icmalsayfa")
                                    Tikla(.Icmal, "Calismakitap")
                                    ' Messages are cleared so the warning check below sees only
                                    ' what entering the comparison raised.
                                    Mesajlar.Clear()
                                    Tikla(.Calisma_kitaplari, "Insaatmukayeseli")
                                    Bekle()
                                    Assert.Contains("MUKAYESELİ SAYFASINA GİRİŞ YAPMAK ÜZERESİNİZ. BUNDAN SONRA MUKAYESELİ SAYFASINDAN GİRİŞ YAPARAK ÇALIŞACAKSINIZ.", Mesajlar)
                                End With
                                ' f is taken again from the default instance, because the
                                ' comparison button opened the building works form anew.
                                f = Global.galrotia.My.MyProject.Forms.Insaat_metraj
                                Assert.True(DirectCast(Uye(f, "Mukayeseli"), Button).Visible)
                                ' ins.met is read before the changes, so the check after the
                                ' summary shows that the comparison does not rewrite it.
                                Dim ins = File.ReadAllText(Dosya("ins.met"))
                                Tikla(f, "Metraj")
                                ' Kazı's first row goes from 2 to 3, so Kazı becomes 3 x 3 = 9.
                                Gir(f, 2, 4, "3")
                                Kalem(f, 5, "3", "15.300", "Sıva")
                                Gir(f, 6, 4, "7")
                                Tikla(f, "Metrajicmali")
                                Assert.Equal(ins, File.ReadAllText(Dosya("ins.met")))
                                ' The four-record layout puts the first item's total in record 4,
                                ' here the new 9 in the comparison file.
                                Assert.Equal("9", Kayit(4, "kesinsmuk.met", 1500))
                                Assert.Equal({"9", "10", "20", "Birim Fiyat Teklif", "15.300"}, {H(f, 1, 4), H(f, 1, 6), H(f, 2, 6), H(f, 2, 8), H(f, 3, 2)})
                                ' Sıva priced at 4 gives 7 x 4 = 28.
                                Gir(f, 3, 6, "4")
                                ' The comparison's lump-sum total goes to record 18; record 1 keeps the first one.
                                Tikla(f, "Mukayeseli")
                                Assert.True(File.Exists(Dosya("purinsmuk.met")))
                                ' Record 1 keeps the first lump sum, 6 x 10 = 60. Record 18 is 9 x
                                ' 10 + 28 = 118.
                                Assert.Equal({"60", "118"}, {Toplam(1), Toplam(18)})
                                ' Enumerable.Range(4, 8) gives columns 4 to 11, and the filter
                                ' drops 5 and 6. What is left is first quantity 6 and amount 60,
                                ' new quantity 9 and amount 90, and the differences 3 and 30.
                                Assert.Equal({"6", "60", "9", "90", "3", "30"}, Enumerable.Range(4, 8).Where(Function(c) c <> 5 AndAlso c <> 6).Select(Function(c) H(f, 1, c)).ToArray())
                                ' Sıva has no first quantity, so column 4 is empty, while its new
                                ' quantity 7 and amount 28 are in columns 8 and 9.
                                Assert.Equal({"15.300", "", "7", "28"}, {H(f, 2, 2), H(f, 2, 4), H(f, 2, 8), H(f, 2, 9)})
                                ' The items added in the comparison (no first quantity) sum to record 28.
                                Tikla(f, "Metrajicmalbir")
                                ' Record 28 holds only the items added in the comparison, here
                                ' Sıva's 28.
                                Assert.Equal("28", Kayit(28))
                                Assert.True(File.Exists(Dosya("mukayeseins.met")))
                                Assert.Equal({"15.150.1003", "30"}, {H(f, 1, 2), H(f, 1, 6)})
                                ' The new unit price is 35 against the first 30.
                                Gir(f, 1, 6, "35")
                                Tikla(f, "Birimfiyatmukayeseli")
                                Assert.True(File.Exists(Dosya("purinsbirmuk.met")))
                                Assert.Equal({"300", "350"}, {Toplam(22), Toplam(33)})
                                ' 10 x 30 = 300 and 10 x 35 = 350, a difference of 50.
                                Assert.Equal({"15.150.1003", "300", "350", "50"}, {H(f, 1, 2), H(f, 1, 7), H(f, 1, 9), H(f, 1, 11)})
                            End Sub)
    End Sub

    ''' <summary>
    ''' Builds a transport analysis for the Kazı item, checks its figures under each formula and in
    ''' the summary, and checks that a non-number distance is refused.
    ''' </summary>
    <Fact>
    Public Sub Nakliye_hesabi_formule_gore_bulunur_ve_icmale_eklenir()
        IsIle("Nakliye", Sub(f)
                             Tikla(f, "Metraj")
                             Kalem(f, 1, "1", "15.100.1001", "Kazı")
                             Gir(f, 2, 4, "2") : Gir(f, 2, 5, "3")
                             Tikla(f, "Metrajicmali")
                             Gir(f, 1, 6, "10")
                             Tikla(f, "NakliyeHes")
                             ' The material comes from the summary's items.
                             Izgara(f).Row = 2
                             Tikla(f, "PozEkleMenu")
                             Tikla(f, "Pozyuk")
                             Dim liste As ComboBox = Uye(f, "ComboBox10")
                             ' The list entry ends with the summary quantity 6, which comes across
                             ' to the transport page.
                             liste.SelectedIndex = liste.FindStringExact("15.100.1001 - Kazı -  - 6")
                             Tikla(f, "Kaydet_birfiy1")
                             Assert.Equal({"Kazı", "15.100.1001", "6"}, {H(f, 2, 2), H(f, 3, 2), H(f, 3, 4)})
                             ' Up to 10 km: A x 0,00017 x K x M x G; 25% is added on top.
                             Gir(f, 6, 2, "5000") : Gir(f, 7, 2, "100")
                             ' 85 on row 11; 85 x 6 = 510; 25 percent of 510 is 127,5; 510 + 127,5
                             ' = 637,5.
                             Assert.Equal({"A x 0,00017 x K x M x G", "85", "510", "127,5", "637,5"}, {H(f, 8, 4), H(f, 11, 4), H(f, 12, 4), H(f, 13, 4), H(f, 14, 4)})
                             Tikla(f, "Metrajicmali")
                             Assert.True(File.Exists(Dosya("nakliyehesap.met")))
                             ' The analysis becomes a summary row of its own, with quantity 6,
                             ' unit price 637,5 / 6 = 106,25 and amount 637,5.
                             Assert.Equal({"NAK.ANALİZİ- 1", "Kazı", "6", "106,25", "637,5"}, {H(f, 2, 2), H(f, 2, 3), H(f, 2, 4), H(f, 2, 6), H(f, 2, 7)})
                             Tikla(f, "NakliyeHes")
                             ' Re-entering the page reloads it from nakliyehesap.met with the
                             ' earlier input and total.
                             Assert.Equal({"5000", "637,5"}, {H(f, 6, 2), H(f, 14, 4)})
                             ' Over 10 km: A x K x (0,0007 x M + 0,01) x G.
                             Gir(f, 6, 2, "20000")
                             Assert.Equal({"AxKx(0,0007xM+0,01)xG", "2,4"}, {H(f, 8, 4), H(f, 11, 4)})
                             ' Excavated material: A x 0,00023 x K x M x G.
                             ListedenSec(f, 7, 4, "ComboBox9", 0)
                             Assert.Equal({"Evet", "A x 0,00023 x K x M x G", "0,46"}, {H(f, 7, 4), H(f, 8, 4), H(f, 11, 4)})
                             Mesajlar.Clear()
                             ' A non-number distance is refused with a message, and the cell is
                             ' emptied.
                             Gir(f, 6, 2, "yirmi")
                             Assert.Contains("Rakam Giriniz.", Mesajlar)
                             Assert.Equal("", H(f, 6, 2))
                         End Sub)
    End Sub

    ''' <summary>
    ''' Works out the tender price from one percentage over all items, from a percentage per item,
    ''' and from one percentage for the group, and checks that each is saved and reloaded.
    ''' </summary>
    <Fact>
    Public Sub Ihale_bedeli_uc_yolla_bulunur_ve_kaydedilir()
        IsIle("İhale bedeli", Sub(f)
                                  IkiKalem(f)
                                  Tikla(f, "Metrajicmali")
                                  Gir(f, 1, 6, "10") : Gir(f, 2, 6, "20")
                                  ' Approximate cost = amount x 100 / the percentage given.
                                  Tikla(f, "GeneleOranlaMenu")
                                  ' 60 x 100 / 80 = 75 and 200 x 100 / 80 = 250.
                                  Gir(f, 1, 5, "80") : Gir(f, 2, 5, "80")
                                  Assert.Equal({"60", "75", "200", "250"}, {H(f, 1, 4), H(f, 1, 6), H(f, 2, 4), H(f, 2, 6)})
                                  Tikla(f, "IslereOranlaMenu")
                                  ' Leaving the overall-percentage page writes ihalins.met.
                                  Assert.True(File.Exists(Dosya("ihalins.met")))
                                  Gir(f, 1, 5, "80") : Gir(f, 1, 7, "90")
                                  ' The per-item page gives 60 x 100 / 80 = 75, and then 75 x 100
                                  ' / 90 = 83,33, shown to two decimals.
                                  Assert.Equal({"75", "83,33"}, {H(f, 1, 6), H(f, 1, 8)})
                                  ' One percentage for the whole group of items.
                                  Tikla(f, "GrubuOraniylaBulMenu")
                                  Assert.True(File.Exists(Dosya("ihalbransins.met")))
                                  Gir(f, 1, 5, "75")
                                  ' The group percentage fills both rows, and each shows (60 +
                                  ' 200) x 100 / 75 = 346,67.
                                  Assert.Equal({"75", "75", "346,67", "346,67"}, {H(f, 1, 5), H(f, 2, 5), H(f, 1, 6), H(f, 2, 6)})
                                  Tikla(f, "Metraj")
                                  Assert.True(File.Exists(Dosya("ihalisgrubins.met")))
                                  Tikla(f, "GeneleOranlaMenu")
                                  ' Reopening the overall page shows the saved 80 and 75, and the
                                  ' group page shows 75 and 346,67.
                                  Assert.Equal({"80", "75"}, {H(f, 1, 5), H(f, 1, 6)})
                                  Tikla(f, "GrubuOraniylaBulMenu")
                                  Assert.Equal({"75", "346,67"}, {H(f, 2, 5), H(f, 2, 6)})
                              End Sub)
    End Sub

    ''' <summary>
    ''' Sets the offer method from the menus and checks that it is stored as text in record 17,
    ''' shown in the summary, and restored to the menu checks when the form opens again.
    ''' </summary>
    <Fact>
    Public Sub Teklif_turu_kayit_17ye_yazilir_ve_form_acilirken_okunur()
        IsIle("Teklif türü", Sub(f)
                                 Tikla(f, "Metraj")
                                 Kalem(f, 1, "1", "15.100.1001", "Kazı")
                                 ' Column 8 takes part in the row total, so 2 x 3 = 6 in column
                                 ' 10.
                                 Gir(f, 2, 4, "2") : Gir(f, 2, 8, "3")
                                 ' On a take-off page column 8 is YÜK, not the method: it is left as it is.
                                 Tikla(f, "Birimfiyatteklifmenu")
                                 ' Record 17 holds the method in lower case, and the take-off
                                 ' page's column 8 and total keep 3 and 6.
                                 Assert.Equal({"birim fiyat teklif", "3", "6"}, {Kayit(17), H(f, 2, 8), H(f, 2, 10)})
                                 Tikla(f, "Metrajicmali")
                                 Assert.Equal("Birim Fiyat Teklif", H(f, 1, 8))
                                 Tikla(f, "Calismakitap")
                                 ' The form is opened again through the workbooks, so the menu
                                 ' checks below come from what was read while opening.
                                 Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Insaatisleri")
                                 Bekle()
                                 f = Global.galrotia.My.MyProject.Forms.Insaat_metraj
                                 Assert.True(DirectCast(Uye(f, "Birimfiyatteklifmenu"), ToolStripMenuItem).Checked)
                                 Assert.False(DirectCast(Uye(f, "Goturubedelmenu"), ToolStripMenuItem).Checked)
                                 Tikla(f, "Metrajicmali")
                                 Tikla(f, "Goturubedelmenu")
                                 ' Switching to lump sum rewrites record 17 and the summary row's
                                 ' method.
                                 Assert.Equal({"götürü bedel", "Götürü Bedel"}, {Kayit(17), H(f, 1, 8)})
                             End Sub)
    End Sub

    ''' <summary>
    ''' The items come back as text in list order, so an assertion on the result checks both their
    ''' count and their order.
    ''' </summary>
    Private Shared Function Liste(f As Form, ad As String) As String()
        Return DirectCast(Uye(f, ad), ComboBox).Items.Cast(Of Object)().Select(Function(o) o.ToString()).ToArray()
    End Function

    ''' <summary>
    ''' Makes two building works books and one profile book, then takes pozes, a profile, a price, a
    ''' description and a loading item from them into the job.
    ''' </summary>
    <Fact>
    Public Sub Veri_bankasindan_poz_profil_fiyat_ve_tarif_alinir()
        Dim p1 = "A" & Ek, p2 = "B" & Ek
        Dim cift = Yil & " TEST KİTABI A " & Ek, tek = Yil & " TEST KİTABI B " & Ek, profil = "TEST PROFİLLERİ " & Ek
        Calistir(Sub()
                     Basla()
                     ' Book A has two items, one of them 15.100.1001, which later serves as the
                     ' loading item of the year.
                     Dim n1 = Kitap("İNŞAAT İŞLERİ", cift, {New String() {p1, "Kazı makine ile", "m3", "12,5", "Kazı tarifi", Yil},
                                              New String() {"15.100.1001", "Kazı taşıma", "m3", "9", "", Yil}})
                     Dim n2 = Kitap("İNŞAAT İŞLERİ", tek, {New String() {p2, "Beton C25", "m3", "300", "Beton tarifi", Yil}})
                     Kitap("PROFİL KİTAPLARI", profil, {New String() {"P" & Ek, "NPU 80", "8,64"}})
                     ' Books numbered one after another: one of them is odd, its items in the "2" table.
                     Assert.Equal(1, Math.Abs(n2 - n1))
                     ' The branch of the default book as the settings ship it (Mono's settings store
                     ' loses the defaults of settings not read before a Save).
                     Global.galrotia.My.MySettings.Default.branssec = "İNŞAAT İŞLERİ"
                 End Sub)
        ' The job is opened after the books exist, so its lists can offer them.
        IsIle("Veri bankası", Sub(f)
                                  Tikla(f, "Metraj")
                                  ' Setting the default book is expected to store it in pkitapsec.
                                  VarsayilanKitap(f, cift)
                                  Assert.Equal(cift, Global.galrotia.My.MySettings.Default.pkitapsec)
                                  Izgara(f).Row = 1
                                  Tikla(f, "PozEkleMenu")
                                  ' The list shows "poz - name" for the items of the current
                                  ' default book only.
                                  Assert.Equal({p1 & " - Kazı makine ile", "15.100.1001 - Kazı taşıma"}, Liste(f, "ComboBox3"))
                                  VarsayilanKitap(f, tek)
                                  Izgara(f).Row = 1
                                  Tikla(f, "PozEkleMenu")
                                  Assert.Equal({p2 & " - Beton C25"}, Liste(f, "ComboBox3"))
                                  DirectCast(Uye(f, "ComboBox3"), ComboBox).SelectedIndex = 0
                                  ' The first entry is chosen, and saving writes its poz and name
                                  ' into the selected row 1.
                                  Tikla(f, "Kaydet_birfiy")
                                  Assert.Equal({p2, "Beton C25"}, {H(f, 1, 2), H(f, 1, 3)})
                                  ' An SN of 1 and a quantity of 3 give Beton a quantity for the
                                  ' price step later.
                                  Gir(f, 1, 1, "1") : Gir(f, 2, 4, "3")
                                  Tikla(f, "Metrajform")
                                  Tikla(f, "ToolStripMenuItem3")
                                  Dim profiller As ComboBox = Uye(f, "ComboBox4")
                                  profiller.SelectedIndex = profiller.FindStringExact(profil)
                                  ' Picking the profile book in ComboBox4 is expected to store it
                                  ' in prfkitap.
                                  Assert.Equal(profil, Global.galrotia.My.MySettings.Default.prfkitap)
                                  Kalem(f, 1, "1", "23.100", "Profil")
                                  Izgara(f).Row = 2
                                  Tikla(f, "Profileklemenu")
                                  ' A profile entry reads "poz - name _ kg/m".
                                  Assert.Equal({"P" & Ek & " - NPU 80 _ 8,64"}, Liste(f, "ComboBox5"))
                                  DirectCast(Uye(f, "ComboBox5"), ComboBox).SelectedIndex = 0
                                  Tikla(f, "Kaydet_prf")
                                  ' The profile goes to row 2 with "poz - name" in column 3 and
                                  ' its weight 8,64 in column 4.
                                  Assert.Equal({"P" & Ek & " - NPU 80", "8,64"}, {H(f, 2, 3), H(f, 2, 4)})
                                  ' Prices of the year from either table, for rows with none yet.
                                  Tikla(f, "Metrajicmali")
                                  ' Yanitla is given the year before Verial is clicked.
                                  Yanitla(Yil)
                                  Tikla(f, "Verial")
                                  ' Beton gets the B book's unit and price, and 3 x 300 = 900.
                                  Assert.Equal({p2, "m3", "300", "900"}, {H(f, 1, 2), H(f, 1, 5), H(f, 1, 6), H(f, 1, 7)})
                                  Tikla(f, "Tarifler")
                                  ' The description from the book appears on the row under Beton's
                                  ' poz.
                                  Assert.Equal({p2, "Beton tarifi"}, {H(f, 1, 1), H(f, 2, 2)})
                                  ' Transport: the loading item from the 15.100 items of the year; from a
                                  ' factory it is taken at two thirds.
                                  Tikla(f, "NakliyeHes")
                                  Izgara(f).Row = 9 : Izgara(f).Col = 2
                                  ' The double-click handler is called directly on row 9, column 2
                                  ' of the transport page, which brings up the loading list.
                                  Cagir(f, "AxMSFlexGrid1_DblClick", Izgara(f), EventArgs.Empty)
                                  Dim yukleme As ComboBox = Uye(f, "ComboBox7")
                                  yukleme.SelectedIndex = yukleme.FindStringExact("15.100.1001 - Kazı taşıma - m3 - 9")
                                  ' The drop-down is closed before saving the choice.
                                  yukleme.DroppedDown = False
                                  Tikla(f, "Kaydetyukbos")
                                  ' The loading row shows "poz = name", then the unit and the
                                  ' price 9.
                                  Assert.Equal({"15.100.1001 = Kazı taşıma", "m3", "9"}, {H(f, 9, 2), H(f, 9, 3), H(f, 9, 4)})
                                  Gir(f, 6, 2, "1000") : Gir(f, 7, 2, "100")
                                  ' 1000 x 0,00017 x 100 = 17 for the haul, plus 9 for loading,
                                  ' makes 26.
                                  Assert.Equal("26", H(f, 11, 4))
                                  ListedenSec(f, 5, 4, "ComboBox8", 1)
                                  ' From a factory, two thirds of 9 is 6, so 17 + 6 = 23.
                                  Assert.Equal({"Fabrikadan", "23"}, {H(f, 5, 4), H(f, 11, 4)})
                              End Sub)
    End Sub

    ''' <summary>
    ''' Copies the job's pages into a second job, then checks the copied files, the preview form and
    ''' the exported file.
    ''' </summary>
    <Fact>
    Public Sub Sayfalar_baska_ise_aktarilir_onizlenir_ve_excele_donusturulur()
        Dim hedef = "Aktarılan iş " & Ek
        ' The target job is opened first and apart from the test's own job, so it already exists
        ' when the copy runs.
        Calistir(Sub() BaslangicTestleri.IsAc(Yil, hedef))
        IsIle("Aktaran iş", Sub(f)
                                IkiKalem(f)
                                Tikla(f, "Metrajicmali")
                                Gir(f, 1, 6, "10")
                                Tikla(f, "Metraj")
                                Tikla(f, "VerileriAktarMenu")
                                HedefIsSec(f, hedef)
                                DirectCast(Uye(f, "CheckBox12"), CheckBox).Checked = True
                                Mesajlar.Clear()
                                Tikla(f, "Veriaktartamam")
                                Assert.Contains("SEÇTİĞİNİZ VERİLER AKTARILMIŞTIR", Mesajlar)
                                Dim klasor = IsKlasoru(, hedef)
                                ' Each copied file must be identical in content to the source
                                ' job's file.
                                For Each ad In {"ins.met", "kesins.met", "purins.met"}
                                    Assert.Equal(File.ReadAllText(Dosya(ad)), File.ReadAllText(Path.Combine(klasor, ad)))
                                Next
                                Tikla(f, "OnizlemeMenu")
                                Assert.True(Global.galrotia.My.MyProject.Forms.On_izleme_grid.Visible)
                                ' The preview form is closed so it does not stay open after the
                                ' test.
                                Global.galrotia.My.MyProject.Forms.On_izleme_grid.Close()
                                Tikla(f, "WordBelgesineDonMenu")
                                Try
                                    ' The exported file is read as text lines: the first holds the
                                    ' job name, and the third starts with the first item's
                                    ' tab-separated cells.
                                    Dim satirlar = File.ReadAllLines(Belge("insaat_metraj.xlsx"))
                                    Assert.Equal(Sifre_reg.isinadi, satirlar(0).Trim())
                                    Assert.StartsWith("1" & vbTab & "15.100.1001" & vbTab & "Kazı", satirlar(2))
                                Finally
                                    ' The export folder is deleted in Finally, even when a check
                                    ' fails.
                                    Directory.Delete(Belge(), True)
                                End Try
                            End Sub)
    End Sub

    ''' <summary>
    ''' Exercises the grid editing tools: paste from the clipboard, copy and paste, undo and redo,
    ''' insert and delete a row, sort by poz, and find.
    ''' </summary>
    <Fact>
    Public Sub Duzenleme_kopyala_yapistir_geri_al_satir_ekle_sil_sirala_bul()
        IsIle("Düzenleme", Sub(f)
                               Tikla(f, "Metraj")
                               ' Rows copied from a spreadsheet: CR LF between them, the second one's first cells empty.
                               Clipboard.SetText("1" & vbTab & "15.150.1003" & vbTab & "Beton" & vbCrLf & vbTab & vbTab & vbTab & "2" & vbTab & "3" & vbCrLf)
                               Izgara(f).Row = 1 : Izgara(f).Col = 1
                               Tikla(f, "ExelYapistirMenu")
                               ' A poz number longer than 8 characters is split there to fit the narrow column.
                               Assert.Equal({"15.150.1 003", "Beton", "", "2", "3", "6"}, {H(f, 1, 2), H(f, 1, 3), H(f, 2, 1), H(f, 2, 4), H(f, 2, 5), H(f, 2, 10)})
                               Kalem(f, 3, "2", "15.100.1001", "Kazı")
                               Gir(f, 4, 4, "5") : Gir(f, 4, 5, "2")
                               Dim g = Izgara(f)
                               ' The selection covers row 2, columns 4 to 5, that is the cells 2
                               ' and 3.
                               g.Row = 2 : g.Col = 4 : g.RowSel = 2 : g.ColSel = 5
                               Tikla(f, "KopyalaMenu")
                               g.Row = 5 : g.Col = 4
                               Tikla(f, "YapistirMenu")
                               ' The pasted row 5 gives 2 x 3 = 6, and Kazı's total on its new
                               ' last row 6 becomes 10 + 6 = 16.
                               Assert.Equal({"2", "3", "6", "16"}, {H(f, 5, 4), H(f, 5, 5), H(f, 5, 10), H(f, 6, 11)})
                               Tikla(f, "Toolgerial")
                               ' Undo empties row 5, and Kazı's total of 10 is back on row 5.
                               Assert.Equal({"", "10"}, {H(f, 5, 4), H(f, 5, 11)})
                               Tikla(f, "Toolilerigit")
                               Assert.Equal({"2", "16"}, {H(f, 5, 4), H(f, 6, 11)})
                               g.Row = 2 : g.Col = 4
                               Tikla(f, "TekSatirekleMenu")
                               ' Inserting at row 2 pushes the quantity 2 down to row 3.
                               Assert.Equal({"", "2"}, {H(f, 2, 4), H(f, 3, 4)})
                               g.Row = 2 : g.Col = 4
                               Tikla(f, "TekSatirsilMenu")
                               ' Deleting the empty row brings the rows back up, so Kazı's header
                               ' is on row 3 again.
                               Assert.Equal({"2", "Kazı"}, {H(f, 2, 4), H(f, 3, 3)})
                               ' The items are put in poz order, with their rows.
                               Tikla(f, "PozlariSiralaMenu")
                               ' Kazı comes first with its quantity rows 5 and 2, and Beton moves
                               ' to row 5 with its 2 on row 6.
                               Assert.Equal({"15.100.1001", "5", "2", "15.150.1 003", "2"}, {H(f, 1, 2), H(f, 2, 4), H(f, 3, 4), H(f, 5, 2), H(f, 6, 4)})
                               Tikla(f, "BulMenu")
                               Yaz(f, "Bultext", "Beton")
                               Tikla(f, "Bulbutton")
                               ' Find leaves the cursor on Beton's name cell, row 5, column 3.
                               Assert.Equal({5, 3}, {g.Row, g.Col})
                               Tikla(f, "Cikbutton")
                           End Sub)
    End Sub

    ''' <summary>
    ''' Checks that after a take-off change, every other page refuses to open until the summary is
    ''' entered, and that the summary button is marked meanwhile.
    ''' </summary>
    <Fact>
    Public Sub Metraj_degisince_icmale_girilmeden_diger_sayfalar_acilmaz()
        IsIle("Güncel değil", Sub(f)
                                  IkiKalem(f)
                                  Mesajlar.Clear()
                                  For Each sayfa In {"Pursantaj", "Goturubedelicmal", "Mahal1", "NakliyeHes", "Calismakitap"}
                                      Tikla(f, sayfa)
                                  Next
                                  ' One warning for each of the five clicks, and the form stays
                                  ' open.
                                  Assert.Equal(5, Mesajlar.Where(Function(m) m.StartsWith("Metraj Sayfanıza veri girişi yaptınız.")).Count())
                                  Assert.True(f.Visible)
                                  Assert.Equal(System.Drawing.Color.Aqua, DirectCast(Uye(f, "Metrajicmali"), Button).BackColor)
                                  Tikla(f, "Metrajicmali")
                                  Mesajlar.Clear()
                                  ' After the summary, Pursantaj opens with no warning, and its
                                  ' button is then disabled.
                                  Tikla(f, "Pursantaj")
                                  Assert.Empty(Mesajlar)
                                  Assert.False(DirectCast(Uye(f, "Pursantaj"), Button).Enabled)
                              End Sub)
    End Sub

    ''' <summary>
    ''' Checks on both take-off pages that removing the last item's rows still forces the summary to
    ''' be entered again.
    ''' </summary>
    <Fact>
    Public Sub Son_kalem_silinince_icmale_girilmeden_diger_sayfalar_acilmaz()
        IsIle("Son kalem silindi", Sub(f)
                                       IkiKalem(f)
                                       Tikla(f, "Metrajform")
                                       Kalem(f, 1, "1", "23.100", "Profil")
                                       Gir(f, 2, 4, "2")
                                       Kalem(f, 3, "2", "23.101", "Lama")
                                       Gir(f, 4, 4, "3")
                                       Tikla(f, "Metrajicmali")
                                       ' Deleting the last item's two rows changes no record that remains.
                                       For Each sayfa In {"Metraj", "Metrajform"}
                                           Tikla(f, sayfa)
                                           ' Row 3 is the second item's header, so two deletions
                                           ' there remove both of its rows.
                                           Izgara(f).Row = 3 : Izgara(f).Col = 1
                                           Tikla(f, "TekSatirsilMenu")
                                           Tikla(f, "TekSatirsilMenu")
                                           Mesajlar.Clear()
                                           Tikla(f, "Pursantaj")
                                           ' The warning is expected on each page even though the
                                           ' remaining records are unchanged.
                                           Assert.True(Mesajlar.Any(Function(m) m.StartsWith("Metraj Sayfanıza veri girişi yaptınız.")), sayfa)
                                           ' The summary is entered before the next page, so each
                                           ' pass starts up to date.
                                           Tikla(f, "Metrajicmali")
                                       Next
                                   End Sub)
    End Sub

    ''' <summary>
    ''' Checks that, in the comparison, the tender-price menus leave the Metraj page as it was.
    ''' </summary>
    <Fact>
    Public Sub Mukayeselide_ihale_bedeli_menuleri_sayfayi_oldugu_gibi_birakir()
        IsIle("Mukayeseli ihale", Sub(f)
                                      IkiKalem(f)
                                      Tikla(f, "Metrajicmali")
                                      Gir(f, 1, 6, "10") : Gir(f, 2, 6, "20")
                                      Tikla(f, "Calismakitap")
                                      With Global.galrotia.My.MyProject.Forms
                                          Tikla(.Calisma_kitaplari, "Icmalsay")
                                          Bekle()
                                          Tikla(.Icmal, "Icmalsayfa")
                                          Tikla(.Icmal, "Calismakitap")
                                          Tikla(.Calisma_kitaplari, "Insaatmukayeseli")
                                          Bekle()
                                      End With
                                      f = Global.galrotia.My.MyProject.Forms.Insaat_metraj
                                      ' The first save of a page in the comparison starts its own files.
                                      For Each sayfa In {"Metraj", "Metrajicmali", "Metraj"}
                                          Tikla(f, sayfa)
                                      Next
                                      ' The cells are passed as a function, so they can be read
                                      ' again after the menus are tried.
                                      OranMenuleriReddedilir(f, {"GeneleOranlaMenu", "IslereOranlaMenu", "GrubuOraniylaBulMenu"}, {"Kazı", "2", "Beton"}, Function() {H(f, 1, 3), H(f, 2, 4), H(f, 3, 3)})
                                  End Sub)
    End Sub

    ''' <summary>
    ''' Checks the kg/m the table gives for a 30 mm bar.
    ''' </summary>
    <Fact>
    Public Sub Demir_capi_30_birim_agirligi_5_55()
        IsIle("Demir 30", Sub(f)
                              Tikla(f, "Demirmetraj")
                              Kalem(f, 1, "1", "23.200", "Demir")
                              Gir(f, 2, 4, "30")
                              ' A 30 mm bar gives 5,55 kg/m in column 5.
                              Assert.Equal("5,55", H(f, 2, 5))
                          End Sub)
    End Sub

    ''' <summary>
    ''' Sends arrow and F2 keys to a filled cell and checks that it keeps its text.
    ''' </summary>
    <Fact>
    Public Sub Ok_tusu_hucreyi_silmez()
        IsIle("Ok tuşu", Sub(f)
                             IkiKalem(f)
                             Dim g = Izgara(f)
                             g.Row = 1 : g.Col = 3
                             ' The key handler is called directly with each key on Kazı's name
                             ' cell, and the text must survive both keys.
                             For Each tus In {Keys.Right, Keys.F2}
                                 Cagir(f, "AxMSFlexGrid1_KeyDownEvent", g, New AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent(CShort(tus)))
                                 Assert.Equal("Kazı", H(f, 1, 3))
                             Next
                         End Sub)
    End Sub
End Class
