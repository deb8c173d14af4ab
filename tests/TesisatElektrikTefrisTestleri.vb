Imports galrotia

' The plumbing, electrical and furnishing quantity surveys Tesisat_metraj, Elektrik_metraj and
' Tefris_metraj (workbook buttons Tesisatisleri, Elektrikisleri, Tefrisisleri and their
' *mukayeseli buttons). The three take the same paths with their own file names (tes, elk, ris)
' and their own icsonins.met records, so each test runs its rule on the three forms.
Public Class TesisatElektrikTefrisTestleri

    ''' <summary>
    ''' The current year as text, passed with every job name to BaslangicTestleri.IsAc; in the data
    ''' bank test it also starts the book names and is handed to Yanitla before data is fetched.
    ''' </summary>
    Private Shared ReadOnly Yil As String = CStr(Date.Now.Year)
    ' Names unique to this run, so that jobs and books of an earlier run in the same folder don't meet these.
    Private Shared ReadOnly Ek As String = Date.Now.ToString("HHmmss")

    ' The form, its file suffix and its icsonins.met records: lump sum, unit price offer, comparison
    ' lump sum, comparison new items, offer price, comparison offer price.
    Private Class Dal
        ''' <summary>
        ''' Ad picks the form and builds the button names, Dosya is joined into each .met file name
        ''' the assertions look for (for example "kes" &amp; "elk" &amp; ".met"), and Brans is the
        ''' book group the data bank items are filed under.
        ''' </summary>
        Public Ad, Dosya, Brans As String
        ''' <summary>
        ''' Record numbers read back through Toplam and Kayit. Each branch has its own set, so the
        ''' totals of one form never count toward another's; the lump sum is record 3 for Tesisat, 5
        ''' for Elektrik and 7 for Tefris.
        ''' </summary>
        Public Goturu, Birim, MukGoturu, MukYeni, Teklif, MukTeklif As Integer
    End Class

    ''' <summary>
    ''' The order is relied on elsewhere: the locked form file test takes Dallar(2) as Tefris, whose
    ''' take-off form file is "met" &amp; "ris" &amp; ".met".
    ''' </summary>
    Private Shared ReadOnly Dallar() As Dal = {
        New Dal With {.Ad = "Tesisat", .Dosya = "tes", .Brans = "TESİSAT İŞLERİ", .Goturu = 3, .Birim = 11, .MukGoturu = 19, .MukYeni = 29, .Teklif = 23, .MukTeklif = 34},
        New Dal With {.Ad = "Elektrik", .Dosya = "elk", .Brans = "ELEKTRİK İŞLERİ", .Goturu = 5, .Birim = 13, .MukGoturu = 20, .MukYeni = 30, .Teklif = 24, .MukTeklif = 35},
        New Dal With {.Ad = "Tefris", .Dosya = "ris", .Brans = "TEFRİŞ-PEYZAJ İŞLERİ", .Goturu = 7, .Birim = 15, .MukGoturu = 21, .MukYeni = 31, .Teklif = 25, .MukTeklif = 36}}

    ''' <summary>
    ''' Returns the default instance of the branch's form. Any Ad other than Tesisat or Elektrik
    ''' falls through to Tefris_metraj, so a mistyped name would test the furnishing form without
    ''' failing.
    ''' </summary>
    Private Shared Function Form(d As Dal) As Form
        With Global.galrotia.My.MyProject.Forms
            If d.Ad = "Tesisat" Then Return .Tesisat_metraj
            If d.Ad = "Elektrik" Then Return .Elektrik_metraj
            Return .Tefris_metraj
        End With
    End Function

    ' Opens the job (made when new) through the workbooks, then the branch's form by its button.
    Private Shared Function Ac(d As Dal, isadi As String, Optional dugme As String = "isleri") As Form
        ' Every call goes through the workbook form, including reopening a job after Kapat, so the
        ' form under test is always the one the button opened.
        BaslangicTestleri.IsAc(Yil, isadi)
        ' The button name is the branch name plus the suffix: "Tesisat" & "isleri" gives
        ' Tesisatisleri, and the "mukayeseli" suffix gives Tesisatmukayeseli for the comparison
        ' pages.
        Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, d.Ad & dugme)
        ' The form is taken only after Bekle returns, so the steps start on the form the button
        ' has just shown.
        Bekle()
        Return Form(d)
    End Function

    ' Runs the steps on each of the three forms, each with a new job, and closes the form after them.
    Private Shared Sub HerDalda(isadi As String, adimlar As Action(Of Dal, Form))
        ' Messages are cleared once for the whole run; tests that assert on a message clear them
        ' again just before the action that should raise it.
        Calistir(Sub()
                     Mesajlar.Clear()
                     For Each d In Dallar
                         ' Each branch gets its own fresh job, for example "icmal tes 093015", so
                         ' files written by one form's steps cannot satisfy the next form's
                         ' File.Exists checks.
                         Dim f = Ac(d, isadi & " " & d.Dosya & " " & Ek)
                         Try
                             adimlar(d, f)
                         Finally
                             Kapat(d)
                         End Try
                     Next
                 End Sub)
    End Sub

    Private Shared Sub Kapat(d As Dal)
        ' Closing the form lets it write its pages before the job is reopened, which the reload
        ' checks depend on.
        Form(d).Close()
        ' The workbook form is hidden as well, so the next Ac finds it in the same state every
        ' time.
        Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
    End Sub

    ' The three summaries of a job: Boru and Kazan lump sum, Vana unit price offer at 18.
    Private Shared Sub Icmal(f As Form)
        ' Builds a job that both comparison tests start from; the expected comparison values are
        ' derived from these numbers.
        Tikla(f, "Metraj")
        Kalem(f, 1, "1", "15.140.1001", "Boru", "2")
        Kalem(f, 3, "2", "15.140.1002", "Vana", "5")
        Kalem(f, 5, "3", "15.140.1003", "Kazan", "1")
        Tikla(f, "Metrajicmali")
        ' Prices 10, 20 and 140 on quantities 2, 5 and 1 give amounts 20, 100 and 140.
        Gir(f, 1, 6, "10") : Gir(f, 2, 6, "20") : Gir(f, 3, 6, "140")
        ' Row 2 (Vana) is set to the list's second entry, which the summary shows as unit price
        ' offer; the lump sum is then 20 + 140 = 160 and the unit price total 100.
        ListedenSec(f, 2, 8, "ComboBox6", 1)
        Tikla(f, "Metrajicmalbir")
        ' The offer price of 18 on Vana's quantity 5 gives 90 for the Teklif record.
        Gir(f, 1, 6, "18")
    End Sub

    <Fact>
    Public Sub Metraj_sayfalari_kaydedilir_ve_yeniden_acilista_yuklenir()
        ' Writes one value on each page of the form, checks that each page has its own file, then
        ' closes and reopens the job and reads every value back.
        HerDalda("sayfalar", Sub(d, f)
                                 Tikla(f, "Metraj")
                                 ' Quantity 2 and the factor 3 in column 6 make the row's product.
                                 Kalem(f, 1, "1", "15.140.1001", "Boru", "2") : Gir(f, 1, 6, "3")
                                 Tikla(f, "Metrajform")
                                 Kalem(f, 1, "1", "15.140.1003", "Radyatör", "4")
                                 Tikla(f, "Ekmetraj1")
                                 Kalem(f, 1, "1", "15.140.1002", "Vana", "5")
                                 Tikla(f, "Metrajicmali")
                                 ' The three location pages are filled in turn; the third one gets
                                 ' its header from the name typed on the second.
                                 Tikla(f, "Mahal1")
                                 Gir(f, 1, 1, "Z1") : Gir(f, 1, 2, "Salon")
                                 Tikla(f, "Mahal2")
                                 Gir(f, 1, 4, "Salonda")
                                 Tikla(f, "Mahal3")
                                 Gir(f, 1, 4, "Salon")
                                 Dim g = Izgara(f)
                                 g.Row = 2 : g.Col = 4
                                 ' The X key on the third location page marks row 2 in column 4;
                                 ' the reloaded page must show the same "X".
                                 Cagir(f, "AxMSFlexGrid1_KeyDownEvent", g, New AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent(CShort(Keys.X)))
                                 Tikla(f, "Tarifler")
                                 Gir(f, 2, 2, "Boru tarifi")
                                 Tikla(f, "Metraj")
                                 ' The empty prefix stands for the sheet's own file, for example
                                 ' "tes.met"; the other names are the pages visited above, each
                                 ' saved separately.
                                 For Each ad In {"", "kes", "met", "metis", "ek1", "ek1kes", "pur", "mah", "mahal", "mahal3", "tarif"}
                                     Assert.True(File.Exists(Dosya(ad & d.Dosya & ".met")), ad & d.Dosya & ".met")
                                 Next
                                 ' Saving by hand with automatic saving off: only what was saved is kept.
                                 Tikla(f, "OtamatikKaydetmeMenu")
                                 ' With automatic saving off, 9 is typed and saved by hand, then 8
                                 ' is typed and the page left without saving.
                                 Gir(f, 1, 4, "9")
                                 ' The Tefris form names its save button in lower case, the other
                                 ' two forms with a capital letter.
                                 Tikla(f, If(d.Ad = "Tefris", "toolkaydet", "Toolkaydet"))
                                 Gir(f, 1, 4, "8")
                                 Tikla(f, "Metrajform")
                                 Tikla(f, "Metraj")
                                 ' Leaving and reloading the page shows the saved 9, not the
                                 ' unsaved 8.
                                 Assert.Equal("9", H(f, 1, 4))
                                 ' The product comes from the saved values: 9 × 3 = 27.
                                 Assert.Equal("27", H(f, 1, 10))
                                 Kapat(d)
                                 ' Reopening by Sifre_reg.isinadi must bring back the job just
                                 ' closed, since every following assertion reads values typed
                                 ' before the close.
                                 f = Ac(d, Sifre_reg.isinadi)
                                 Tikla(f, "Metraj")
                                 Assert.Equal("Boru", H(f, 1, 3))
                                 ' The 27 reappears on row 2, column 11 after the reload.
                                 Assert.Equal("27", H(f, 2, 11))
                                 Tikla(f, "Metrajform")
                                 Assert.Equal("Radyatör", H(f, 1, 3))
                                 Tikla(f, "Ekmetraj1")
                                 Assert.Equal("Vana", H(f, 1, 3))
                                 Tikla(f, "Metrajicmali")
                                 Tikla(f, "Mahal1")
                                 Assert.Equal("Salon", H(f, 1, 2))
                                 Tikla(f, "Mahal2")
                                 Assert.Equal("Salonda", H(f, 1, 4))
                                 Tikla(f, "Mahal3")
                                 ' The name typed on the second location page heads column 4 of
                                 ' the third page.
                                 Assert.Equal("Salon", H(f, 0, 4))
                                 Assert.Equal("X", H(f, 2, 4))
                                 Tikla(f, "Tarifler")
                                 Assert.Equal("Boru tarifi", H(f, 2, 2))
                             End Sub)
    End Sub

    <Fact>
    Public Sub Icmal_toplamlari_icsonins_kayitlarina_ve_gorunumlere_gecer()
        ' Shows that the summary merges repeated items, prices them, writes the lump sum, unit
        ' price and offer totals to this branch's records, and feeds the lump sum, offer and share
        ' views.
        HerDalda("icmal", Sub(d, f)
                              Tikla(f, "Metraj")
                              Kalem(f, 1, "1", "15.140.1001", "Boru", "2")
                              Kalem(f, 3, "2", "15.140.1002", "Vana", "5")
                              Kalem(f, 5, "3", "15.140.1003", "Kazan", "1")
                              Tikla(f, "Ekmetraj1")
                              ' Boru is entered again on the extra page under the same code
                              ' 15.140.1001 with quantity 4.
                              Kalem(f, 1, "1", "15.140.1001", "Boru ek", "4")
                              Mesajlar.Clear()
                              Tikla(f, "Metrajicmali")
                              ' The repeated item is merged after the question: 2 + 4.
                              Assert.Contains("Aynı Pozu Bir Daha Kullanmışsınız. Birleştirilsinmi?", Mesajlar)
                              Assert.Equal("6", H(f, 1, 4))
                              ' After the merge only three rows remain, so Kazan's code sits on
                              ' row 3.
                              Assert.Equal("15.140.1003", H(f, 3, 2))
                              Gir(f, 1, 6, "10") : Gir(f, 2, 6, "20") : Gir(f, 3, 6, "140")
                              ' Row 2 (Vana) is switched to the unit price offer, leaving Boru and
                              ' Kazan as lump sum.
                              ListedenSec(f, 2, 8, "ComboBox6", 1)
                              Assert.Equal("GENEL TOPLAM=", H(f, 4, 6))
                              ' Amounts are 6 × 10 = 60, 5 × 20 = 100 and 1 × 140 = 140, so the
                              ' grand total is 300.
                              Assert.Equal("300", H(f, 4, 7))
                              Tikla(f, "Goturubedelicmal")
                              ' Lump sum 60 + 140 = 200 and unit price 100, each in this branch's
                              ' own record.
                              Assert.Equal(200, CDbl(Toplam(d.Goturu)))
                              Assert.Equal(100, CDbl(Toplam(d.Birim)))
                              ' The lump sum view lists only the lump sum items, so Kazan moves up
                              ' to row 2 and the total of 200 follows on row 3.
                              Assert.Equal("Kazan", H(f, 2, 3))
                              Assert.Equal("200", H(f, 3, 7))
                              Tikla(f, "Teklificmal")
                              Assert.Equal("Vana", H(f, 1, 3))
                              ' The offer view lists only the unit price item, Vana, with its
                              ' amount of 100.
                              Assert.Equal("100", H(f, 2, 7))
                              Tikla(f, "Metrajicmalbir")
                              Assert.Equal("Vana", H(f, 1, 3))
                              Gir(f, 1, 6, "18")
                              Tikla(f, "Pursantaj")
                              ' The offer price of 18 × 5 = 90 is written to the Teklif record
                              ' when the progress page opens, which also writes the unit price
                              ' progress file checked next.
                              Assert.Equal(90, CDbl(Toplam(d.Teklif)))
                              Assert.True(File.Exists(Dosya("pur" & d.Dosya & "bir.met")))
                              ' Shares of the lump sum items, against all branches and against this branch.
                              Tikla(f, "GeneleOranMenu")
                              ' Boru's 60 is 30 percent of the 200 lump sum.
                              Assert.Equal("30", H(f, 1, 5))
                              Tikla(f, "GruplaraOranMenu")
                              Assert.Equal("30", H(f, 1, 5))
                              ' Kazan's 140 is the other 70 percent.
                              Assert.Equal("70", H(f, 2, 5))
                              ' Back on the summary, the saved prices and methods are read again.
                              Tikla(f, "Metrajicmali")
                              ' The price typed earlier on row 2 is read back from the saved
                              ' summary, not kept from the grid.
                              Assert.Equal("20", H(f, 2, 6))
                              Assert.Equal("Birim Fiyat Teklif", H(f, 2, 8))
                          End Sub)
    End Sub

    <Fact>
    Public Sub Teklif_turu_kayit_17_ye_yazilir_usulu_yalniz_icmalde_degistirir()
        ' Switches the offer method from two pages and checks where the choice is stored and which
        ' grid it changes.
        HerDalda("teklif türü", Sub(d, f)
                                    Tikla(f, "Metraj")
                                    Kalem(f, 1, "1", "15.140.1001", "Boru", "2") : Gir(f, 1, 8, "3")
                                    Tikla(f, "Metrajicmali")
                                    Tikla(f, "Metraj")
                                    Tikla(f, "Birimfiyatteklifmenu")
                                    ' From the take-off page the menu still writes the method to
                                    ' record 17, in lower case.
                                    Assert.Equal("birim fiyat teklif", Kayit(17))
                                    ' On a take-off page column 8 is the height, which stays.
                                    Assert.Equal("3", H(f, 1, 8))
                                    Tikla(f, "Metrajicmali")
                                    ' Row 1 was left as lump sum on the summary, so the menu's
                                    ' effect below is visible.
                                    Assert.Equal("Götürü Bedel", H(f, 1, 8))
                                    Tikla(f, "Birimfiyatteklifmenu")
                                    ' On the summary the menu relabels the current row's method
                                    ' column.
                                    Assert.Equal("Birim Fiyat Teklif", H(f, 1, 8))
                                    Kapat(d)
                                    f = Ac(d, Sifre_reg.isinadi)
                                    ' After reopening, the menu check marks are set from record 17
                                    ' as saved above.
                                    Assert.True(CType(Uye(f, "Birimfiyatteklifmenu"), ToolStripMenuItem).Checked)
                                    Assert.False(CType(Uye(f, "Goturubedelmenu"), ToolStripMenuItem).Checked)
                                    Tikla(f, "Goturubedelmenu")
                                    ' Choosing lump sum writes the lower-case lump sum text back
                                    ' to record 17.
                                    Assert.Equal("götürü bedel", Kayit(17))
                                End Sub)
    End Sub

    <Fact>
    Public Sub Ihale_bedeli_sayfalari_orandan_maliyet_bulur_ve_oranlari_saklar()
        ' Works back from a chosen share to the cost on the three tender pages, then returns to
        ' each page to check that the typed share was kept.
        HerDalda("ihale", Sub(d, f)
                              Tikla(f, "Metraj")
                              Kalem(f, 1, "1", "15.140.1001", "Boru", "2")
                              Kalem(f, 3, "2", "15.140.1002", "Vana", "5")
                              Tikla(f, "Metrajicmali")
                              ' Amounts are 2 × 10 = 20 for Boru and 5 × 20 = 100 for Vana.
                              Gir(f, 1, 6, "10") : Gir(f, 2, 6, "20")
                              Tikla(f, "GeneleOranlaBulMenu")
                              Assert.Equal("20", H(f, 1, 4))
                              Gir(f, 1, 5, "80")
                              ' A share of 80 percent on Boru's 20 gives 20 / 0.8 = 25.
                              Assert.Equal("25", H(f, 1, 6))
                              Tikla(f, "IslereOranlaBulMenu")
                              Gir(f, 1, 5, "40")
                              ' On the works page a share of 40 percent gives 20 / 0.4 = 50.
                              Assert.Equal("50", H(f, 1, 6))
                              ' Only the Tesisat form ends this menu's name with "I".
                              Tikla(f, "GrubuOraniylaBulMenu" & If(d.Ad = "Tesisat", "I", ""))
                              Gir(f, 1, 5, "50")
                              ' The group rate goes to every item of the group: (20 + 100) / 50%.
                              Assert.Equal("50", H(f, 2, 5))
                              Assert.Equal("240", H(f, 2, 6))
                              Tikla(f, "GeneleOranlaBulMenu")
                              ' Returning to the first page shows the 80 typed before, read from
                              ' its own file.
                              Assert.Equal("80", H(f, 1, 5))
                              Tikla(f, "IslereOranlaBulMenu")
                              Assert.Equal("40", H(f, 1, 5))
                              ' Each of the three pages keeps its shares in its own file per
                              ' branch.
                              For Each ad In {"ihal", "ihalbrans", "ihalisgrub"}
                                  Assert.True(File.Exists(Dosya(ad & d.Dosya & ".met")), ad & d.Dosya & ".met")
                              Next
                          End Sub)
    End Sub

    <Fact>
    Public Sub Mukayeseli_sayfalar_ikinci_metraji_ilkiyle_karsilastirir()
        ' Saves the job's summary, opens the comparison pages, changes the take-off and checks the
        ' differences against the first take-off, whose figures come from Icmal.
        Calistir(Sub()
                     Mesajlar.Clear()
                     For Each d In Dallar
                         Dim f = Ac(d, "mukayese " & d.Dosya & " " & Ek)
                         Icmal(f)
                         ' The comparison opens once the job's cost summary (Icmal) is saved.
                         Tikla(f, "Calismakitap")
                         With Global.galrotia.My.MyProject.Forms
                             ' The summary is opened from the workbook and its page is visited
                             ' before returning, which saves it; the comparison only opens after
                             ' that.
                             Tikla(.Calisma_kitaplari, "Icmalsay")
                             Tikla(.Icmal, "Icmalsayfa")
                             Tikla(.Icmal, "Calismakitap")
                             Mesajlar.Clear()
                             f = Ac(d, Sifre_reg.isinadi, "mukayeseli")
                             Assert.Contains("MUKAYESELİ SAYFASINA GİRİŞ YAPMAK ÜZERESİNİZ. BUNDAN SONRA MUKAYESELİ SAYFASINDAN GİRİŞ YAPARAK ÇALIŞACAKSINIZ.", Mesajlar)
                             Tikla(f, "Metraj")
                             ' Boru's quantity changes from 2 to 3 in the second take-off.
                             Gir(f, 1, 4, "3")
                             ' Pompa is a new item on row 7, at 1 × 50 once priced below.
                             Kalem(f, 7, "4", "15.140.1004", "Pompa", "1")
                             Tikla(f, "Metrajicmali")
                             Gir(f, 4, 6, "50")
                             Tikla(f, "Mukayeseli")
                             ' For Boru: old quantity 2 and amount 20, new quantity 3 and amount
                             ' 30, difference 1 and 10.
                             Assert.Equal(New String() {"Boru", "2", "20", "3", "30", "1", "10"}, {H(f, 1, 3), H(f, 1, 4), H(f, 1, 7), H(f, 1, 8), H(f, 1, 9), H(f, 1, 10), H(f, 1, 11)})
                             ' Pompa has no old quantity, so column 4 stays empty while the new
                             ' side shows 1 and 50.
                             Assert.Equal(New String() {"Pompa", "", "1", "50"}, {H(f, 3, 3), H(f, 3, 4), H(f, 3, 8), H(f, 3, 9)})
                             ' Old lump sum 160, new 30 + 140 + 50 = 220, difference 60.
                             Assert.Equal(New String() {"160", "220", "60"}, {H(f, 4, 7), H(f, 4, 9), H(f, 4, 11)})
                             Tikla(f, "Metrajicmalbir")
                             Gir(f, 1, 6, "19")
                             Tikla(f, "Birimfiyatmukayeseli")
                             ' The unit price side: old offer 18 × 5 = 90, new 19 × 5 = 95,
                             ' difference 5.
                             Assert.Equal(New String() {"Vana", "90", "95", "5"}, {H(f, 1, 3), H(f, 1, 7), H(f, 1, 9), H(f, 1, 11)})
                             Tikla(f, "Metraj")
                             ' The first take-off keeps its files and records; the second has its own.
                             Assert.Equal(160, CDbl(Toplam(d.Goturu)))
                             ' The comparison totals go to the Muk records while the first
                             ' take-off's 160 and 90 stay where they were.
                             Assert.Equal(220, CDbl(Toplam(d.MukGoturu)))
                             ' The record for new items holds Pompa's 50.
                             Assert.Equal("50", Kayit(d.MukYeni))
                             Assert.Equal(90, CDbl(Toplam(d.Teklif)))
                             Assert.Equal(95, CDbl(Toplam(d.MukTeklif)))
                             For Each ad In {d.Dosya & "muk", "kes" & d.Dosya & "muk", "pur" & d.Dosya & "muk", "pur" & d.Dosya & "birmuk", "mukayese" & d.Dosya, "mukayese" & d.Dosya & "birim"}
                                 Assert.True(File.Exists(Dosya(ad & ".met")), ad & ".met")
                             Next
                             ' The first take-off's own file still starts with Boru at quantity 2,
                             ' so the second take-off's quantity 3 never reached it.
                             Assert.StartsWith("""1" & vbTab & "15.140.1001" & vbTab & "Boru" & vbTab & "2" & vbTab, File.ReadAllText(Dosya(d.Dosya & ".met")))
                             f.Close()
                             ' From now on the plain button sends the user to the comparison.
                             Mesajlar.Clear()
                             ' Once the job has entered the comparison, the plain branch button
                             ' only shows a message pointing to the comparison summaries.
                             Tikla(.Calisma_kitaplari, d.Ad & "isleri")
                             Assert.Contains("MUKAYESELİDE ÇALIŞIYORSUNUZ. MUKAYESELİ İCMALLER SAYFASINDAN GİRİŞ YAPINIZ.", Mesajlar)
                             .Calisma_kitaplari.Hide()
                         End With
                     Next
                 End Sub)
    End Sub

    ' Puts the chosen data bank item of a book into a row, as with Poz Ekle and its save button.
    Private Shared Sub PozEkle(f As Form, satir As Integer, kitap As String)
        ' The grid's current cell is set before the menu opens, since the item goes into that row.
        Dim g = Izgara(f)
        g.Row = satir : g.Col = 2
        Tikla(f, "PozEkleMenu")
        ' The data bank must answer; otherwise the combo boxes below would have nothing to choose
        ' from.
        Assert.DoesNotContain("Bağlantı Sağlanamadı.!", Mesajlar)
        Dim c2 As ComboBox = Uye(f, "ComboBox2")
        Dim c3 As ComboBox = Uye(f, "ComboBox3")
        ' The book is found by its exact name; index 0 of ComboBox3 then takes the first item of
        ' that book.
        c2.SelectedIndex = c2.FindStringExact(kitap)
        c3.SelectedIndex = 0
        Tikla(f, "Kaydet_birfiy")
    End Sub

    <Fact>
    Public Sub Veri_bankasindan_poz_fiyat_tarif_ve_profil_alinir()
        ' Files a profile book and two item books per branch, adds their items to a sheet, and
        ' fetches the price, mounting prices, descriptions and a profile from them.
        Calistir(Sub()
                     Mesajlar.Clear()
                     Basla()
                     Dim prf = "PRF " & Ek
                     ' One profile book with a single profile serves all three branches.
                     Kitap("PROFİL KİTAPLARI", prf, New String() {"P.80" & Ek, "NPU 80", "8,64"})
                     For Each d In Dallar
                         ' Two books in a row: one has an odd number and keeps its items in the "2" table.
                         Dim a = Yil & " A " & d.Dosya & Ek, b = Yil & " B " & d.Dosya & Ek
                         ' Tefris books carry no mounting price column, so their rows are one
                         ' field shorter and the /M and /D rows are left out.
                         Dim montaj = d.Ad <> "Tefris"
                         If montaj Then
                             Kitap(d.Brans, a, New String() {"T.1" & Ek, "Boru", "m", "10", "4", "Boru tarifi DEMONTAJ BEDELİ= 1,5 TL", Yil, "0"})
                             Kitap(d.Brans, b, New String() {"T.2" & Ek, "Vana", "ad", "20", "8", "Vana tarifi", Yil, "0"})
                         Else
                             Kitap(d.Brans, a, New String() {"T.1" & Ek, "Boru", "m", "10", "Boru tarifi", Yil, "0"})
                             Kitap(d.Brans, b, New String() {"T.2" & Ek, "Vana", "ad", "20", "Vana tarifi", Yil, "0"})
                         End If
                         Dim f = Ac(d, "veri bankası " & d.Dosya & " " & Ek)
                         Tikla(f, "Metraj")
                         PozEkle(f, 1, a)
                         PozEkle(f, 3, b)
                         ' The code is shown with a space inserted at index 8: "T.1093015" appears
                         ' as "T.109301 5".
                         Assert.Equal(New String() {("T.1" & Ek).Insert(8, " "), "Boru", ("T.2" & Ek).Insert(8, " "), "Vana"}, {H(f, 1, 2), H(f, 1, 3), H(f, 3, 2), H(f, 3, 3)})
                         ' Quantities 3 for Boru and 2 for Vana, with their row numbers.
                         Gir(f, 1, 1, "1") : Gir(f, 1, 4, "3")
                         Gir(f, 3, 1, "2") : Gir(f, 3, 4, "2")
                         If montaj Then
                             ' /M takes the mounting price, /D the dismounting price of the description or half the mounting price.
                             Kalem(f, 5, "3", "T.1" & Ek & "/M", "montaj", "1")
                             Kalem(f, 7, "4", "T.1" & Ek & "/D", "demontaj", "1")
                             Kalem(f, 9, "5", "T.2" & Ek & "/D", "demontaj", "1")
                         End If
                         Tikla(f, "Metrajicmali")
                         ' The year is handed to Yanitla before the fetch, which asks for it.
                         Yanitla(Yil)
                         Tikla(f, "Verial")
                         Bekle()
                         ' The fetch fills unit, price and amount: 3 × 10 = 30 for Boru and 2 × 20
                         ' = 40 for Vana.
                         Assert.Equal(New String() {"m", "10", "30", "ad", "20", "40"}, {H(f, 1, 5), H(f, 1, 6), H(f, 1, 7), H(f, 2, 5), H(f, 2, 6), H(f, 2, 7)})
                         ' /M gives Boru's mounting price 4; /D on Boru gives 1,5 from its
                         ' description; /D on Vana, whose description has no such amount, gives
                         ' half of 8, so 4.
                         If montaj Then Assert.Equal(New String() {"4", "1,5", "4"}, {H(f, 3, 6), H(f, 4, 6), H(f, 5, 6)})
                         Tikla(f, "Tarifler")
                         Tikla(f, "Verial")
                         Bekle()
                         ' StartsWith because Boru's description goes on with the dismounting text
                         ' in the mounting books.
                         Assert.StartsWith("Boru tarifi", H(f, 2, 2))
                         Assert.Equal("Vana tarifi", H(f, 4, 2))
                         ' The default book of the branch.
                         VarsayilanKitap(f, a)
                         With Global.galrotia.My.MySettings.Default
                             ' Each branch stores its default book under its own setting.
                             Assert.Equal(a, If(d.Ad = "Tesisat", .tesisatkitap, If(d.Ad = "Elektrik", .elkkitap, .tefriskitap)))
                         End With
                         ' A profile from the default profile book.
                         Tikla(f, "Metrajform")
                         Tikla(f, "ToolStripMenuItem3")
                         Dim c4 As ComboBox = Uye(f, "ComboBox4")
                         ' Choosing the profile book in ComboBox4 is enough to store it as the
                         ' default profile book.
                         c4.SelectedIndex = c4.FindStringExact(prf)
                         Assert.Equal(prf, Global.galrotia.My.MySettings.Default.prfkitap)
                         Dim g = Izgara(f)
                         g.Row = 1 : g.Col = 3
                         Tikla(f, "Profileklemenu")
                         CType(Uye(f, "ComboBox5"), ComboBox).SelectedIndex = 0
                         Tikla(f, "Kaydet_prf")
                         ' The profile's code and name are joined in column 3 and its weight goes
                         ' to column 4.
                         Assert.Equal(New String() {"P.80" & Ek & " - NPU 80", "8,64"}, {H(f, 1, 3), H(f, 1, 4)})
                         Kapat(d)
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub Sayfalar_baska_ise_aktarilir_onizlenir_ve_Excel_Worde_donusturulur()
        ' Copies pages to another job, converts them to spreadsheet and document files, and prints
        ' twice.
        Calistir(Sub()
                     Mesajlar.Clear()
                     For Each d In Dallar
                         Dim hedef = "hedef " & d.Dosya & " " & Ek
                         ' The target job must exist before it can be chosen in the copy window.
                         BaslangicTestleri.IsAc(Yil, hedef)
                         Dim f = Ac(d, "aktarma " & d.Dosya & " " & Ek)
                         Tikla(f, "Metraj")
                         Kalem(f, 1, "1", "15.140.1001", "Boru", "2")
                         Tikla(f, "Metrajicmali")
                         Tikla(f, "Tarifler")
                         Tikla(f, "Metraj")
                         Tikla(f, "VerileriAktarMenu")
                         HedefIsSec(f, hedef)
                         ' CheckBox12 is ticked before the copy runs; with it, the target receives
                         ' the sheet, its "kes" and "pur" files and the description page file.
                         CType(Uye(f, "CheckBox12"), CheckBox).Checked = True
                         Mesajlar.Clear()
                         Tikla(f, "Veriaktartamam")
                         Assert.Contains("SEÇTİĞİNİZ VERİLER AKTARILMIŞTIR", Mesajlar)
                         For Each ad In {"", "kes", "pur", "tarif"}
                             Assert.True(File.Exists(Path.Combine(IsKlasoru(, hedef), ad & d.Dosya & ".met")), ad & d.Dosya & ".met")
                         Next
                         ' The document names use lower-case branch names, for example
                         ' "elektrik_metraj.xlsx".
                         Dim dal = If(d.Ad = "Tefris", "tefris", d.Ad.ToLower())
                         Tikla(f, "WordBelgesineDonMenu")
                         Assert.True(File.Exists(Belge(dal & "_metraj.xlsx")))
                         Tikla(f, "Tarifler")
                         Tikla(f, "WordBelgesineDonMenu")
                         Assert.True(File.Exists(Belge(dal & "_tarifler.docx")))
                         ' The document folder is removed so a later branch or run cannot pass on
                         ' an earlier file.
                         Directory.Delete(Belge(), True)
                         ' Printing, from the menu and from the preview's own button, to the machine's
                         ' printer (the PDF printer puts a file in ~/PDF for each).
                         Dim pdf = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
                         ' Files already in the folder are counted first, so only the two prints
                         ' made here are looked for.
                         Dim once = If(Directory.Exists(pdf), Directory.GetFiles(pdf).Length, 0)
                         Tikla(f, "YazdirMenu")
                         Tikla(f, "OnizlemeMenu")
                         With Global.galrotia.My.MyProject.Forms
                             Assert.True(.On_izleme_grid.Visible)
                             Tikla(.On_izleme_grid, "ToolStripyazdir")
                             .On_izleme_grid.Close()
                         End With
                         Dim son = Date.Now.AddSeconds(20)
                         ' Polls every 200 ms for up to 20 seconds, until two new files appear or
                         ' time runs out; the assertion after the loop decides.
                         Do Until (Directory.Exists(pdf) AndAlso Directory.GetFiles(pdf).Length >= once + 2) Or Date.Now > son
                             Bekle(200)
                         Loop
                         Assert.True(Directory.GetFiles(pdf).Length >= once + 2)
                         Kapat(d)
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub Duzenleme_kopyala_yapistir_kes_geri_al_satir_ekle_sil_bul_degistir_sirala()
        ' Copy, paste, undo and redo, pasting spreadsheet cells, cutting, inserting and deleting
        ' rows, replacing text and sorting, on one take-off sheet.
        HerDalda("düzenleme", Sub(d, f)
                                  Tikla(f, "Metraj")
                                  ' Boru takes code 15.140.1002 and Vana 15.140.1001, so sorting
                                  ' by code later puts Vana's row first.
                                  Kalem(f, 1, "1", "15.140.1002", "Boru", "2")
                                  Kalem(f, 3, "2", "15.140.1001", "Vana", "5")
                                  Dim g = Izgara(f)
                                  g.Row = 1 : g.Col = 4
                                  Tikla(f, "KopyalaMenu")
                                  g.Row = 3 : g.Col = 4
                                  Tikla(f, "YapistirMenu")
                                  ' Pasting Boru's quantity 2 onto Vana's row also changes the
                                  ' figure in row 4, column 11.
                                  Assert.Equal(New String() {"2", "2"}, {H(f, 3, 4), H(f, 4, 11)})
                                  ' Tefris names its undo and redo buttons in lower case.
                                  Tikla(f, If(d.Ad = "Tefris", "toolgerial", "Toolgerial"))
                                  ' Undo brings back Vana's 5 in both cells.
                                  Assert.Equal(New String() {"5", "5"}, {H(f, 3, 4), H(f, 4, 11)})
                                  Tikla(f, If(d.Ad = "Tefris", "toolilerigit", "Toolilerigit"))
                                  Assert.Equal("2", H(f, 3, 4))
                                  ' Cells copied from a spreadsheet, then one of them cut.
                                  Clipboard.SetText("7" & vbTab & vbTab & "4")
                                  g.Row = 3 : g.Col = 4
                                  Tikla(f, "ExelYapistirMenu")
                                  ' The tab-separated text fills columns 4, 5 and 6 from the
                                  ' current cell, leaving column 5 empty; the product is 7 × 4 =
                                  ' 28.
                                  Assert.Equal(New String() {"7", "4", "28"}, {H(f, 3, 4), H(f, 3, 6), H(f, 3, 10)})
                                  g.Row = 3 : g.Col = 6
                                  Tikla(f, "KesMenu")
                                  ' Cutting the 4 leaves the product at 7, the quantity alone.
                                  Assert.Equal("7", H(f, 3, 10))
                                  g.Row = 1 : g.Col = 1
                                  Tikla(f, "TekSatirekleMenu")
                                  ' A row inserted above row 1 pushes Boru down to row 2, and
                                  ' deleting row 1 brings it back.
                                  Assert.Equal("Boru", H(f, 2, 3))
                                  g.Row = 1
                                  Tikla(f, "TekSatirsilMenu")
                                  Assert.Equal("Boru", H(f, 1, 3))
                                  ' A double quote typed in the replace box is stored as an apostrophe.
                                  Tikla(f, "BulMenu")
                                  Dim e = New KeyPressEventArgs(""""c)
                                  Cagir(Uye(f, "Degistext"), "OnKeyPress", e)
                                  ' The key handler rewrites the typed character in the event
                                  ' arguments, so the test reads it from e.
                                  Assert.Equal("'"c, e.KeyChar)
                                  Yaz(f, "Bultext", "Vana")
                                  Yaz(f, "Degistext", "Valf 1/2'")
                                  Mesajlar.Clear()
                                  Tikla(f, "Degisbutton")
                                  ' Only Vana matches, so one replacement is counted.
                                  Assert.Contains("Toplam= 1 adet değişiklik yapıldı", Mesajlar)
                                  Assert.Equal("Valf 1/2'", H(f, 3, 3))
                                  Tikla(f, "Cikbutton")
                                  Tikla(f, "PozlariSiralaMenu")
                                  ' Sorting by code puts the replaced item (15.140.1001) above
                                  ' Boru (15.140.1002).
                                  Assert.Equal(New String() {"Valf 1/2'", "Boru"}, {H(f, 1, 3), H(f, 3, 3)})
                              End Sub)
    End Sub

    <Fact>
    Public Sub Son_kalem_silinince_icmal_guncellenmeli_uyarisi_verilir()
        ' After the summary has been saved, a deleted take-off row must raise the message asking
        ' for the summary to be updated when the progress page opens.
        HerDalda("kalem silme", Sub(d, f)
                                    Tikla(f, "Metraj")
                                    Kalem(f, 1, "1", "15.140.1001", "Boru", "2")
                                    Kalem(f, 3, "2", "15.140.1002", "Vana", "5")
                                    Tikla(f, "Metrajicmali")
                                    Tikla(f, "Metraj")
                                    ' The last item goes; the records of the first stay as saved.
                                    Izgara(f).Row = 3
                                    ' Row 3 is the last item, Vana; Boru's saved records are left
                                    ' as they are.
                                    Tikla(f, "TekSatirsilMenu")
                                    Mesajlar.Clear()
                                    Tikla(f, "Pursantaj")
                                    Assert.Contains("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", Mesajlar)
                                End Sub)
    End Sub

    <Fact>
    Public Sub Ok_tuslari_hucreleri_silmez_ve_degistirmez()
        ' The arrow keys only move; unlike X on the third location page, Right and Down must leave
        ' the cell's text as it was.
        HerDalda("ok tuşları", Sub(d, f)
                                   Tikla(f, "Metraj")
                                   Kalem(f, 1, "1", "15.140.1001", "Boru", "2")
                                   Dim g = Izgara(f)
                                   g.Row = 1 : g.Col = 3
                                   Cagir(f, "AxMSFlexGrid1_KeyDownEvent", g, New AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent(CShort(Keys.Right)))
                                   Assert.Equal("Boru", H(f, 1, 3))
                                   Tikla(f, "Metrajicmali")
                                   Tikla(f, "Mahal3")
                                   g.Row = 2 : g.Col = 4
                                   Cagir(f, "AxMSFlexGrid1_KeyDownEvent", g, New AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent(CShort(Keys.Down)))
                                   ' Row 2, column 4 of the third location page stays empty after
                                   ' Down.
                                   Assert.Equal("", H(f, 2, 4))
                               End Sub)
    End Sub

    <Fact>
    Public Sub Mukayeselide_ihale_bedeli_menuleri_sayfayi_oldugu_gibi_birakir()
        ' On the comparison pages the two share menus must be refused, with Boru and Vana still on
        ' rows 1 and 3.
        Calistir(Sub()
                     Mesajlar.Clear()
                     For Each d In Dallar
                         Dim f = Ac(d, "mukayeseli ihale " & d.Dosya & " " & Ek)
                         Icmal(f)
                         Tikla(f, "Calismakitap")
                         With Global.galrotia.My.MyProject.Forms
                             ' Saves the summary as in the comparison test, without which the
                             ' comparison would not open.
                             Tikla(.Calisma_kitaplari, "Icmalsay")
                             Tikla(.Icmal, "Icmalsayfa")
                             Tikla(.Icmal, "Calismakitap")
                         End With
                         f = Ac(d, Sifre_reg.isinadi, "mukayeseli")
                         ' Going to the take-off, the summary and back leaves the comparison pages
                         ' saved before the menus are tried.
                         For Each sayfa In {"Metraj", "Metrajicmali", "Metraj"}
                             Tikla(f, sayfa)
                         Next
                         OranMenuleriReddedilir(f, {"GeneleOranlaBulMenu", "IslereOranlaBulMenu"}, {"Boru", "Vana"}, Function() {H(f, 1, 3), H(f, 3, 3)})
                         Kapat(d)
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub Acilamayan_metraj_formu_dosyasi_uyari_verir_program_donmaz()
        ' Index 2 is Tefris, whose take-off form file is metris.met.
        Dim d = Dallar(2)
        Dim f As Form = Nothing
        Calistir(Sub()
                     ' The form is kept outside Calistir so the locked click below can run on its
                     ' own thread.
                     f = Ac(d, "kilitli form " & Ek)
                     Tikla(f, "Metrajform")
                     Kalem(f, 1, "1", "15.140.1003", "Radyatör", "4")
                     Tikla(f, "Metraj")
                     Mesajlar.Clear()
                 End Sub)
        ' Another user on the shared folder holds the take-off form's file while the sheet opens.
        Dim bitti As Boolean
        ' FileShare.None holds the file from everyone while the page is opened.
        Using kilit As New FileStream(Dosya("metris.met"), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            ' The click runs on the form's thread through BeginInvoke; waiting at most 30 seconds
            ' turns an endless retry into a failed assertion rather than a hung test.
            bitti = f.BeginInvoke(Sub() Tikla(f, "Metrajform")).AsyncWaitHandle.WaitOne(30000)
        End Using
        Assert.True(bitti, "Metrajform açılamayan dosyada döngüde kaldı")
        Calistir(Sub()
                     Try
                         ' The warning names the file that could not be read.
                         Assert.Contains("Kayıtlı dosya açılamadı: metris.met", Mesajlar)
                         Tikla(f, "Metrajform")
                         ' With the lock released, the page loads the Radyatör row saved before.
                         Assert.Equal("Radyatör", H(f, 1, 3))
                     Finally
                         Kapat(d)
                     End Try
                 End Sub)
    End Sub

    <Fact>
    Public Sub Kilitli_metraj_dosyasi_kaydedilemedi_uyarisi_verir()
        ' A page whose file is held by another process must report that it was not saved, and must
        ' leave no ".met1" file behind.
        HerDalda("kilitli kayıt", Sub(d, f)
                                      ' Another user holds the descriptions page's file, then the sheet's text file
                                      ' and its record file.
                                      Tikla(f, "Tarifler")
                                      Mesajlar.Clear()
                                      ' OpenOrCreate because the descriptions file may not exist
                                      ' yet in a new job.
                                      Using kilit As New FileStream(Dosya("tarif" & d.Dosya & ".met"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
                                          Tikla(f, "Metraj")
                                      End Using
                                      Assert.Contains(Mesajlar, Function(m) m.StartsWith("Sayfa kaydedilemedi"))
                                      Kalem(f, 1, "1", "15.140.1001", "Boru", "2")
                                      Tikla(f, "Metrajform")
                                      ' The sheet's own file and its "kes" file are each locked in
                                      ' turn while the take-off page is left.
                                      For Each ad In {d.Dosya & ".met", "kes" & d.Dosya & ".met"}
                                          Tikla(f, "Metraj")
                                          ' A change is typed first, so leaving the page has
                                          ' something to save.
                                          Gir(f, 1, 4, "3")
                                          Mesajlar.Clear()
                                          Using kilit As New FileStream(Dosya(ad), FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                                              Tikla(f, "Metrajform")
                                          End Using
                                          Assert.Contains(Mesajlar, Function(m) m.StartsWith("Sayfa kaydedilemedi"))
                                          ' A failed save must not leave the "kes" file's ".met1"
                                          ' name on disk.
                                          Assert.False(File.Exists(Dosya("kes" & d.Dosya & ".met1")))
                                      Next
                                  End Sub)
    End Sub
End Class
