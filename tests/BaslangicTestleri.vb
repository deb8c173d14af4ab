Imports galrotia

' The start's jobs and the workbooks: users, options, network mode, help, years and jobs,
' backups, the comparison reset, acceptance documents and the price-book update.
Public Class BaslangicTestleri

    ' Opens a job of the year as a user does: main menu ÇALIŞMA KİTAPLARI, the year picked in
    ' Yil_secimi, the job made with YENİ İŞ DOSYASI AÇ (no job password) when the year has none of
    ' that name, then picked in the job list. Sifre_reg.DosyaAdlari, yilad and isinadi are then set
    ' by the program, and the workbook Calisma_kitaplari stays open for its form buttons.
    Friend Shared Sub IsAc(yil As String, isadi As String)
        ' Basla runs before the main menu is shown, and each click that opens a form is followed
        ' by Bekle, so the next Uye lookup finds that form's controls loaded.
        Basla()
        ' Every form is reached through its My.Forms default instance, the same instance the
        ' program's own code reaches by form name, so whatever a test sets on it is what the
        ' program then reads.
        With Global.galrotia.My.MyProject.Forms
            .Galrotia.Show()
            Bekle()
            Tikla(.Galrotia, "Calısma_kitaplari")
            Bekle()
            Dim yillar As ComboBox = Uye(.Yil_secimi, "Combo1")
            ' If the year is not in the list, FindStringExact gives -1 and the assignment clears
            ' the selection instead of picking some other year.
            yillar.SelectedIndex = yillar.FindStringExact(yil)
            Tikla(.Yil_secimi, "Tamam")
            Dim isler As ComboBox = Uye(.Calisma_kitaplari, "Combo1")
            ' FindStringExact ignores letter case, so an existing job whose name differs only in
            ' case counts as found and no new job is made for it.
            If isler.FindStringExact(isadi) < 0 Then
                Tikla(.Calisma_kitaplari, "Yeniisac")
                Yaz(.Isin_adi, "TextBox1", isadi)
                ' The earlier answer is kept and put back after the click, so later steps and
                ' tests get the default answer again; the No here declines the job password
                ' offered after creation.
                Dim onceki = Cevap
                Cevap = DialogResult.No
                Tikla(.Isin_adi, "Button1")
                Cevap = onceki
            End If
            ' Sec runs whether the job was just made or already existed, because the selection in
            ' the job list is what sets the Sifre_reg values.
            Sec(isadi)
        End With
    End Sub

    ' Picks a job in the workbook's job list, as a click on it does.
    Private Shared Sub Sec(isadi As String)
        Dim isler As ComboBox = Uye(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Combo1")
        ' Clearing the selection first makes the next assignment a real change. Assigning the
        ' index the list already has raises no SelectedIndexChanged, so an already selected job
        ' would otherwise not be read again.
        isler.SelectedIndex = -1
        isler.SelectedIndex = isler.FindStringExact(isadi)
        ' The short wait gives the selection handler time to finish before the caller reads the
        ' form's fields or Sifre_reg.
        Bekle(100)
    End Sub

    ' Names unique to this run, so that jobs left by an earlier run in the same folder don't meet
    ' these.
    Private Shared ReadOnly Ek As String = Date.Now.ToString("HHmmss")
    ''' <summary>
    ''' Makes a job and checks what the selection records: the year as text and as a number, the
    ''' names, and the job's inselktes.met. It then checks two refusals in order: a two-character
    ''' name, and the name just used.
    ''' </summary>
    <Fact>
    Public Sub Yil_secilir_yeni_is_acilir_ve_secilir()
        Calistir(Sub()
                     Dim ad = "Okul binası " & Ek
                     IsAc("2023", ad)
                     Assert.Equal("2023", Sifre_reg.DosyaAdlari)
                     Assert.Equal(2023, Sifre_reg.yilad)
                     Assert.Equal(ad, Sifre_reg.isinadi)
                     Assert.Equal(ad, Sifre_reg.asisinadi)
                     ' IsKlasoru gives the job's folder for a year and name. The job counts as
                     ' made only if inselktes.met exists inside it.
                     Assert.True(File.Exists(Path.Combine(IsKlasoru("2023", ad), "inselktes.met")))
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Yeniisac")
                         ' The message list is emptied so that the comparison below sees only the
                         ' two refusals, in the order they were shown.
                         Mesajlar.Clear()
                         ' A name of two characters, such as "ab", is refused with the first
                         ' message of the expected pair.
                         Yaz(.Isin_adi, "TextBox1", "ab")
                         Tikla(.Isin_adi, "Button1")
                         Yaz(.Isin_adi, "TextBox1", ad)
                         Tikla(.Isin_adi, "Button1")
                         Assert.Equal({"İş adı 2 karakterden az olamaz", "ZATEN AYNI ADI TAŞIYAN İŞ DOSYASI VAR LÜTFEN DEĞİŞTİRİN"}, Mesajlar.ToArray())
                         ' The name form is closed because both attempts were refused and the form
                         ' is still open. The workbook is only hidden, so the next test can show
                         ' it again.
                         .Isin_adi.Close()
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ''' <summary>
    ''' Sets, changes and removes a job's password, checking the password record on the form after
    ''' each step and each refusal.
    ''' </summary>
    <Fact>
    Public Sub Is_sifresi_konur_degistirilir_kaldirilir()
        Calistir(Sub()
                     Dim ad = "Şifreli iş " & Ek
                     IsAc("2024", ad)
                     With Global.galrotia.My.MyProject.Forms
                         Dim k = .Calisma_kitaplari
                         ' Yanitla queues the text typed into the next prompt; here it becomes the
                         ' new job password.
                         Yanitla("çğ1")
                         Tikla(k, "Isesifregir")
                         ' The job is picked again so that Sifrevarmi and sifrekaydi reflect the
                         ' record after the change.
                         Sec(ad)
                         Assert.True(Uye(k, "Sifrevarmi"))
                         Assert.Equal("çğ1", Uye(k, "sifrekaydi"))
                         Mesajlar.Clear()
                         ' A second attempt to set a password on a job that already has one is
                         ' refused with a message.
                         Tikla(k, "Isesifregir")
                         Assert.Contains("ZATEN İŞİN ŞİFRESİ VAR.", Mesajlar)
                         ' The change prompts in order: the current password first, then the new
                         ' one.
                         Yanitla("çğ1", "b2")
                         Tikla(k, "Isinsifredegis")
                         Sec(ad)
                         Assert.Equal("b2", Uye(k, "sifrekaydi"))
                         Mesajlar.Clear()
                         ' A wrong password refuses the removal, and the assertion below shows the
                         ' stored password is still "b2".
                         Yanitla("yanlış")
                         Tikla(k, "Isinsifrekaldir")
                         Assert.Contains("Yanlış Şifre Girdiniz!", Mesajlar)
                         Sec(ad)
                         Assert.Equal("b2", Uye(k, "sifrekaydi"))
                         Yanitla("b2")
                         Tikla(k, "Isinsifrekaldir")
                         Sec(ad)
                         Assert.False(Uye(k, "Sifrevarmi"))
                         ' Removing the password leaves asisinadi holding the job's own name.
                         Assert.Equal(ad, Sifre_reg.asisinadi)
                         Mesajlar.Clear()
                         ' Removing again from a job with no password gives the "no password"
                         ' message.
                         Tikla(k, "Isinsifrekaldir")
                         Assert.Contains("ZATEN İŞİN ŞİFRESİ YOK.", Mesajlar)
                         k.Hide()
                     End With
                 End Sub)
    End Sub

    ' A job made with a password: its form buttons ask for it, a wrong one opens nothing.
    <Fact>
    Public Sub Sifreli_isin_formu_sifre_dogruysa_acilir()
        ' Cevap is not set before the creation click below, so the password question is answered
        ' yes and the queued "k9" becomes the new job's password.
        Calistir(Sub()
                     IsAc("2023", "Okul binası " & Ek)
                     With Global.galrotia.My.MyProject.Forms
                         Dim ad = "Kabul işi " & Ek
                         Tikla(.Calisma_kitaplari, "Yeniisac")
                         Yaz(.Isin_adi, "TextBox1", ad)
                         Yanitla("k9")
                         Tikla(.Isin_adi, "Button1")
                         ' The new job becomes current right away, with no separate pick from the
                         ' list.
                         Assert.Equal(ad, Sifre_reg.isinadi)
                         Assert.True(Uye(.Calisma_kitaplari, "Sifrevarmi"))
                         Mesajlar.Clear()
                         Yanitla("k8")
                         Tikla(.Calisma_kitaplari, "Kabullerac")
                         Assert.Contains("Yanlış Şifre Girdiniz!", Mesajlar)
                         ' After the wrong password Kabuller is not shown at all.
                         Assert.False(.Kabuller.Visible)
                         Yanitla("k9")
                         Tikla(.Calisma_kitaplari, "Kabullerac")
                         Assert.True(.Kabuller.Visible)
                         ' The acceptance form carries the current job's name in its textBox1.
                         Assert.Equal(ad, DirectCast(Uye(.Kabuller, "textBox1"), TextBox).Text)
                         .Kabuller.Close()
                         Bekle()
                         ' Closing Kabuller brings the workbook form back into view.
                         Assert.True(.Calisma_kitaplari.Visible)
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ' A new job whose name differs from a job of the year only in letter case is refused, and the
    ' job's name record stays; renaming a job to its own name just closes the form.
    <Fact>
    Public Sub Yeni_is_adi_buyuk_kucuk_harf_farkiyla_da_reddedilir()
        ' The name is given in capitals, for example "DEPO 140509" against an existing "Depo
        ' 140509", and must be refused as a duplicate.
        Calistir(Sub()
                     Dim ad = "Depo " & Ek
                     IsAc("2023", ad)
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Isismidegis")
                         Mesajlar.Clear()
                         ' Confirming the rename form with the name unchanged shows no message and
                         ' closes the form.
                         Tikla(.Isin_adi, "Button1")
                         Assert.Empty(Mesajlar)
                         Assert.False(.Isin_adi.Visible)
                         Tikla(.Calisma_kitaplari, "Yeniisac")
                         Yaz(.Isin_adi, "TextBox1", ad.ToUpperInvariant())
                         ' No declines the password offer in case the name were accepted; the next
                         ' line restores the default answer.
                         Cevap = DialogResult.No
                         Tikla(.Isin_adi, "Button1")
                         Cevap = DialogResult.Yes
                         Assert.Contains("ZATEN AYNI ADI TAŞIYAN İŞ DOSYASI VAR LÜTFEN DEĞİŞTİRİN", Mesajlar)
                         .Isin_adi.Close()
                         ' Kayit reads record 1 of the job's inselktes.met with a record length of
                         ' 1500. After Trim it must still hold the name in its original case, so
                         ' the refused attempt left the job's record untouched.
                         Assert.Equal(ad, Trim(Kayit(1, "inselktes.met", 1500)))
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ''' <summary>
    ''' Renames a job and then deletes it, checking the folders, Sifre_reg and the job list after
    ''' each step.
    ''' </summary>
    <Fact>
    Public Sub Isin_adi_degistirilir_ve_is_silinir()
        Calistir(Sub()
                     Dim ad = "Eski ad " & Ek, yeni = "Yeni ad " & Ek
                     IsAc("2023", ad)
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Isismidegis")
                         ' The rename form opens already filled with the current job's name.
                         Assert.Equal(ad, DirectCast(Uye(.Isin_adi, "TextBox1"), TextBox).Text)
                         Yaz(.Isin_adi, "TextBox1", yeni)
                         Tikla(.Isin_adi, "Button1")
                         ' The rename moves the job: no folder is left under the old name.
                         Assert.False(Directory.Exists(IsKlasoru("2023", ad)))
                         Assert.Equal(yeni, Sifre_reg.isinadi)
                         ' The renamed job is picked again so that asisinadi follows the new name.
                         Sec(yeni)
                         Assert.Equal(yeni, Sifre_reg.asisinadi)
                         Tikla(.Calisma_kitaplari, "Isisil")
                         ' Deletion goes through the same name form, filled with the job to
                         ' delete, and the delete happens on its confirmation.
                         Assert.Equal(yeni, DirectCast(Uye(.Isin_adi, "TextBox1"), TextBox).Text)
                         Tikla(.Isin_adi, "Button1")
                         Assert.False(Directory.Exists(IsKlasoru("2023", yeni)))
                         ' After deletion no job is current: isinadi is empty and the list no
                         ' longer finds the name.
                         Assert.Equal("", Sifre_reg.isinadi)
                         Assert.Equal(-1, DirectCast(Uye(.Calisma_kitaplari, "Combo1"), ComboBox).FindStringExact(yeni))
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ''' <summary>
    ''' Favourites are kept as folders under Veri\&lt;year&gt;\&lt;job&gt; beside the program.
    ''' Adding one makes its folder, picking one selects the job, and removing one deletes the
    ''' folder and the list entry.
    ''' </summary>
    <Fact>
    Public Sub Sik_kullanilanlara_eklenir_secilir_cikarilir()
        Calistir(Sub()
                     Dim ad = "Sık iş " & Ek
                     IsAc("2023", ad)
                     With Global.galrotia.My.MyProject.Forms
                         Dim k = .Calisma_kitaplari
                         Dim sik As ComboBox = Uye(k, "Combo2")
                         Tikla(k, "Sikkullanekle")
                         Assert.True(Directory.Exists(Path.Combine(Application.StartupPath, "Veri", "2023", ad)))
                         ' Picking the job from the favourites list, Combo2, makes it current
                         ' while the job list, Combo1, is left with no selection.
                         sik.SelectedIndex = sik.FindStringExact(ad)
                         Bekle(100)
                         Assert.Equal(ad, Sifre_reg.isinadi)
                         Assert.Equal(-1, DirectCast(Uye(k, "Combo1"), ComboBox).SelectedIndex)
                         Tikla(k, "Sikkullancikar")
                         Assert.False(Directory.Exists(Path.Combine(Application.StartupPath, "Veri", "2023", ad)))
                         Assert.Equal(-1, sik.FindStringExact(ad))
                         k.Hide()
                     End With
                 End Sub)
    End Sub

    ' A job whose name begins another favourite's name is still added to the favourites.
    <Fact>
    Public Sub Adi_baska_sik_kullanilanin_basi_olan_is_eklenir()
        Calistir(Sub()
                     Dim ad = "Sık ön " & Ek
                     ' The longer name is made a favourite first, so the name added next is the
                     ' start of a name already among the favourites.
                     IsAc("2023", ad & " 2")
                     Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Sikkullanekle")
                     IsAc("2023", ad)
                     Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Sikkullanekle")
                     ' The shorter name still gets its own favourite folder.
                     Assert.True(Directory.Exists(Path.Combine(Application.StartupPath, "Veri", "2023", ad)))
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    ''' <summary>
    ''' Backs up a job, changes it, restores it, and then deletes the backup and the favourite,
    ''' checking files and lists at each step.
    ''' </summary>
    <Fact>
    Public Sub Is_yedeklenir_geri_yuklenir_yedegi_silinir()
        Calistir(Sub()
                     Dim ad = "Yedek iş " & Ek
                     IsAc("2023", ad)
                     With Global.galrotia.My.MyProject.Forms
                         Dim k = .Calisma_kitaplari
                         Dim sayfa = Path.Combine(IsKlasoru("2023", ad), "ins.met")
                         ' A known content is written to ins.met so the backup and the restore can
                         ' be checked against it.
                         File.WriteAllText(sayfa, "ilk")
                         Dim sik As ComboBox = Uye(k, "Combo2")
                         ' The backup buttons work on the job picked in the favourites list, so
                         ' the job is added and picked there first.
                         Tikla(k, "Sikkullanekle")
                         sik.SelectedIndex = sik.FindStringExact(ad)
                         Mesajlar.Clear()
                         Tikla(k, "Isdosyayedekle")
                         Assert.Contains("İş Dosyanız Yedeklendi.", Mesajlar)
                         Dim yedek = Path.Combine(Application.StartupPath, "Yedek Veriler", "2023", ad)
                         ' The backup is a copy of the job's folder under "Yedek
                         ' Veriler\<year>\<job>" beside the program.
                         Assert.Equal("ilk", File.ReadAllText(Path.Combine(yedek, "ins.met")))
                         ' After the backup, the page gets new content and a new file, pur.met,
                         ' appears; a faithful restore must undo both.
                         File.WriteAllText(sayfa, "sonra")
                         File.WriteAllText(Path.Combine(IsKlasoru("2023", ad), "pur.met"), "yeni")
                         ' Yedekledigimisler switches the favourites list to the backed-up jobs
                         ' and shows the Yedekcik button for leaving that view.
                         Tikla(k, "Yedekledigimisler")
                         Assert.True(DirectCast(Uye(k, "Yedekcik"), Button).Visible)
                         Assert.NotEqual(-1, sik.FindStringExact(ad))
                         Mesajlar.Clear()
                         ' While the backups are listed, opening the construction work is refused
                         ' until that view is left.
                         Tikla(k, "Insaatisleri")
                         Assert.Contains("YEDEKLEMEDEN ÇIKMANIZ LAZIM.", Mesajlar)
                         sik.SelectedIndex = sik.FindStringExact(ad)
                         Tikla(k, "Isiyukle")
                         Assert.Contains("İş Dosyanız Geri Yüklendi.", Mesajlar)
                         Assert.Equal("ilk", File.ReadAllText(sayfa))
                         ' The extra file is gone after the restore, so the job's folder is
                         ' replaced by the backup rather than having only the backup's files
                         ' copied over it.
                         Assert.False(File.Exists(Path.Combine(IsKlasoru("2023", ad), "pur.met")))
                         sik.SelectedIndex = sik.FindStringExact(ad)
                         Tikla(k, "Yedekisisil")
                         ' Deleting the backup removes its folder and its entry in the list.
                         Assert.False(Directory.Exists(yedek))
                         Assert.Equal(-1, sik.FindStringExact(ad))
                         Tikla(k, "Yedekcik")
                         Assert.False(DirectCast(Uye(k, "Yedekcik"), Button).Visible)
                         sik.SelectedIndex = sik.FindStringExact(ad)
                         ' The job is taken out of the favourites so that no favourite folder is
                         ' left behind.
                         Tikla(k, "Sikkullancikar")
                         k.Hide()
                     End With
                 End Sub)
    End Sub

    ' The construction comparison's files go, and icsonins.met's comparison records are reset.
    <Fact>
    Public Sub Insaat_mukayeselisi_sifirlanir()
        ' Resets the construction comparison, checking which files go and which records of
        ' icsonins.met are reset.
        Calistir(Sub()
                     Dim ad = "Mukayeseli iş " & Ek
                     IsAc("2023", ad)
                     Dim klasor = IsKlasoru("2023", ad)
                     File.WriteAllText(Path.Combine(klasor, "insmuk.met"), "x")
                     File.WriteAllText(Path.Combine(klasor, "purinsmuk.met"), "x")
                     File.WriteAllText(Path.Combine(klasor, "ins.met"), "x")
                     ' Writes 40 records of 200 bytes to icsonins.met, record r holding "k"
                     ' followed by r (record 9 holds "k9"), so each record read later shows
                     ' whether it was reset or left alone.
                     FileOpen(41, Path.Combine(klasor, "icsonins.met"), OpenMode.Random, OpenAccess.Write, , 200)
                     For r = 1 To 40
                         FilePut(41, "k" & r, r)
                     Next
                     FileClose(41)
                     With Global.galrotia.My.MyProject.Forms
                         Mesajlar.Clear()
                         ' While insmuk.met exists, the construction works refuse to open and
                         ' point to the comparison summary page.
                         Tikla(.Calisma_kitaplari, "Insaatisleri")
                         Assert.Contains("MUKAYESELİDE ÇALIŞIYORSUNUZ. MUKAYESELİ İCMALLER SAYFASINDAN GİRİŞ YAPINIZ.", Mesajlar)
                         ' The other reset button, Tekmuksifir, leaves the construction
                         ' comparison's file in place.
                         Tikla(.Calisma_kitaplari, "Tekmuksifir")
                         Assert.True(File.Exists(Path.Combine(klasor, "insmuk.met")))
                         Tikla(.Calisma_kitaplari, "Insmuksifir")
                         Assert.Contains("İnşaat Mukayeseliniz Sıfırlandı.", Mesajlar)
                         .Calisma_kitaplari.Hide()
                     End With
                     ' After the reset both comparison files are gone, while ins.met, the plain
                     ' page, stays.
                     Assert.False(File.Exists(Path.Combine(klasor, "insmuk.met")))
                     Assert.False(File.Exists(Path.Combine(klasor, "purinsmuk.met")))
                     Assert.True(File.Exists(Path.Combine(klasor, "ins.met")))
                     ' Records 10 and 16 read as blank and records 18, 28, 32 and 33 as "0", while
                     ' records 9 and 19 keep what was written. Record 50, past the 40 written,
                     ' reads as blank.
                     Assert.Equal({" ", " ", "0", "0", "0", "0", "k9", "k19", " "}, {Kayit(10), Kayit(16), Kayit(18), Kayit(28), Kayit(32), Kayit(33), Kayit(9), Kayit(19), Kayit(50)})
                 End Sub)
    End Sub

    ' A page whose job folder is gone is kept under "Veriler kayip"; the next opening of the job
    ' offers it back and copies it into the job.
    <Fact>
    Public Sub Baglanti_kesilince_sayfa_saklanir_sonra_geri_yuklenir()
        ' Moving the job's folder aside makes it unreachable. Baglantinasil then returns 3, points
        ' galrotiadosyayolu at "Veriler kayip" and makes the job's folder there.
        Calistir(Sub()
                     Dim ad = "Kayıp iş " & Ek
                     IsAc("2023", ad)
                     Dim klasor = IsKlasoru("2023", ad)
                     Dim yol = Sifre_reg.galrotiadosyayolu
                     Directory.Move(klasor, klasor & "-")
                     Mesajlar.Clear()
                     Assert.Equal(3, CInt(Ag_baglanti.Baglantinasil()))
                     Dim kayip = Path.Combine(Application.StartupPath, "Veriler kayip", "Galrotia Dosyalar", "2023", ad)
                     ' Only the kept-aside folder and the job's folder under it are checked here;
                     ' the written ins.met then plays the page saved while the job was
                     ' unreachable.
                     Assert.Equal(Path.Combine(Application.StartupPath, "Veriler kayip"), Sifre_reg.galrotiadosyayolu.Replace("\", "/"))
                     Assert.True(Directory.Exists(kayip))
                     File.WriteAllText(Path.Combine(kayip, "ins.met"), "kurtarılan")
                     ' The path and the folder are put back, so the next form opened finds both
                     ' the real job and the kept copy.
                     Sifre_reg.galrotiadosyayolu = yol
                     Directory.Move(klasor & "-", klasor)
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Yazieditim")
                         Assert.True(.Yazi_editoru.Visible)
                         .Yazi_editoru.Hide()
                         Mesajlar.Clear()
                         Tikla(.Calisma_kitaplari, "Kabullerac")
                         ' Opening Kabuller asks whether to load the kept data; the default answer
                         ' accepts, so the kept ins.met is copied into the job and its folder
                         ' under "Veriler kayip" is removed.
                         Assert.Contains("DAHA ÖNCE BAĞLANTI KESİLDİĞİ İÇİN, YEDEKLENEN VERİNİZİ YÜKLEMEK İSTİYORMUSUNUZ ?", Mesajlar)
                         .Kabuller.Close()
                         .Calisma_kitaplari.Hide()
                     End With
                     Assert.Equal("kurtarılan", File.ReadAllText(Path.Combine(klasor, "ins.met")))
                     Assert.False(Directory.Exists(kayip))
                 End Sub)
    End Sub

    ' Acceptance documents: a button opens the editor on its document; "Verileri Aktar" copies the
    ' checked documents to a job of another year after that job's password.
    <Fact>
    Public Sub Kabul_belgesi_acilir_ve_baska_yildaki_ise_aktarilir()
        ' The target job in 2024 is made and given the password h7 before the source job in 2023
        ' becomes current, because the transfer later asks for the target's password.
        Calistir(Sub()
                     Dim hedef = "Hedef iş " & Ek, kaynak = "Kaynak iş " & Ek
                     IsAc("2024", hedef)
                     Yanitla("h7")
                     Tikla(Global.galrotia.My.MyProject.Forms.Calisma_kitaplari, "Isesifregir")
                     IsAc("2023", kaynak)
                     ' An RTF file named as the document's button expects is placed in the source
                     ' job, so the editor has something to open and the transfer something to
                     ' copy.
                     File.WriteAllText(Path.Combine(IsKlasoru("2023", kaynak), "GECİCİ_KABUL.rtf"), "{\rtf1 geçici kabul}")
                     With Global.galrotia.My.MyProject.Forms
                         Tikla(.Calisma_kitaplari, "Kabullerac")
                         Dim kb = .Kabuller
                         Tikla(kb, "Gecicikabul")
                         Assert.True(.Yazi_editoru.Visible)
                         Assert.Equal("GEÇİCİ KABUL", .Yazi_editoru.Text)
                         ' After opening its document, the acceptance button is disabled.
                         Assert.False(DirectCast(Uye(kb, "Gecicikabul"), Button).Enabled)
                         .Yazi_editoru.Hide()
                         kb.WindowState = FormWindowState.Normal
                         Tikla(kb, "VerileriaktarMenu")
                         ' HedefIsSec picks the target year and job on the transfer panel.
                         HedefIsSec(kb, hedef, "2024")
                         ' CheckBox2 marks the document to copy; only marked documents are
                         ' transferred.
                         DirectCast(Uye(kb, "CheckBox2"), CheckBox).Checked = True
                         Mesajlar.Clear()
                         Yanitla("h8")
                         Tikla(kb, "Veriaktartamam")
                         ' A wrong target password gives exactly one message, and nothing is
                         ' copied.
                         Assert.Equal({"Yanlış Şifre Girdiniz!"}, Mesajlar.ToArray())
                         Dim kopya = Path.Combine(IsKlasoru("2024", hedef), "GECİCİ_KABUL.rtf")
                         Assert.False(File.Exists(kopya))
                         Yanitla("h7")
                         Tikla(kb, "Veriaktartamam")
                         Assert.Contains("SEÇTİĞİNİZ VERİLER AKTARILMIŞTIR", Mesajlar)
                         Assert.Equal("{\rtf1 geçici kabul}", File.ReadAllText(kopya))
                         kb.Close()
                         .Calisma_kitaplari.Hide()
                     End With
                 End Sub)
    End Sub

    ' Users from the main menu: add (a used name refused), list, change the password, delete;
    ' each change is seen by the login.
    <Fact>
    Public Sub Kullanici_eklenir_listelenir_sifresi_degisir_silinir()
        ' Manages users from the main menu: adding one (a name already in use is refused),
        ' listing, changing a password and deleting, each checked through a fresh login.
        Calistir(Sub()
                     Basla()
                     Dim ad = "zeynep" & Ek
                     With Global.galrotia.My.MyProject.Forms
                         .Galrotia.Show()
                         Tikla(.Galrotia, "Kullanici_bilgisi")
                         Dim ke = .Kullanici_ekle
                         ' The user form opens with Fkullanici holding Sifre_reg.Sorgulama.
                         Assert.Equal(Sifre_reg.Sorgulama, DirectCast(Uye(ke, "Fkullanici"), TextBox).Text)
                         Tikla(ke, "EkleToolStripMenuItem")
                         ' The user name typed here is already in use, so saving shows exactly the
                         ' refusal below and saves nothing.
                         Yaz(ke, "Fad", "Zeynep") : Yaz(ke, "Fsoyad", "Öztürk") : Yaz(ke, "Fkullanici", "şükrü")
                         Yaz(ke, "FYsifre", "ç1") : Yaz(ke, "FTekrar", "ç1") : Yaz(ke, "FHKonu", "Hobi") : Yaz(ke, "FHCevap", "örgü")
                         Mesajlar.Clear()
                         Tikla(ke, "Tamam")
                         Assert.Equal({"Kullanıcı Adı Kullanımda!. Başka kullanıcı Adı Girin"}, Mesajlar.ToArray())
                         Yaz(ke, "Fkullanici", ad)
                         Tikla(ke, "Tamam")
                         Assert.Contains("Kullanıcı Kaydı Yapıldı.", Mesajlar)
                         ' A successful save closes the user form and brings the main menu back.
                         Assert.True(.Galrotia.Visible)
                         Tikla(.Galrotia, "Kullanici_bilgisi")
                         ke = .Kullanici_ekle
                         Tikla(ke, "ListeleToolStripMenuItem")
                         Dim liste = DirectCast(Uye(ke, "Listele"), TextBoxBase).Text
                         ' The list numbers its entries as "<n>-<name>", the first one being the
                         ' existing user.
                         Assert.Contains("1-şükrü", liste)
                         Assert.Contains("-" & ad, liste)
                         Tikla(ke, "ListedencıkToolStripMenuItem")
                         ' Leaving the list fills Fkullanici with the existing user's name again.
                         Assert.Equal("şükrü", DirectCast(Uye(ke, "Fkullanici"), TextBox).Text)
                         Tikla(ke, "Iptal")
                         .Galrotia.Hide()
                         ' Logging in as the new user makes it the user whose password the
                         ' password menu item changes.
                         Giris(ad, "ç1")
                         Tikla(.Galrotia, "Kullanici_bilgisi")
                         ke = .Kullanici_ekle
                         Tikla(ke, "SifreToolStripMenuItem1")
                         Assert.Equal(ad, DirectCast(Uye(ke, "Fkullanici"), TextBox).Text)
                         Yaz(ke, "FYsifre", "yeni") : Yaz(ke, "FTekrar", "yeni")
                         Tikla(ke, "Tamam")
                         ' A successful change hides the user form.
                         Assert.False(ke.Visible)
                         .Galrotia.Hide()
                         ' The old password is refused after the change.
                         Giris(ad, "ç1")
                         Assert.Contains("Yanlış Şifre Girdiniz!", Mesajlar)
                         Giris(ad, "yeni")
                         Assert.True(.Galrotia.Visible)
                         Tikla(.Galrotia, "Kullanici_bilgisi")
                         ke = .Kullanici_ekle
                         Tikla(ke, "SilToolStripMenuItem")
                         ' Deletion is confirmed with Tamam, after which the form hides.
                         Tikla(ke, "Tamam")
                         Assert.False(ke.Visible)
                         .Galrotia.Hide()
                         Mesajlar.Clear()
                         Giris(ad, "yeni")
                         ' The deleted user is unknown to the login.
                         Assert.Equal({"Geçerli Kullanıcı Adı Değil!"}, Mesajlar.ToArray())
                         ' Logging in again as the existing user leaves later tests running under
                         ' that user.
                         Giris("şükrü", "ığdır")
                         Assert.True(.Galrotia.Visible)
                         .Galrotia.Hide()
                     End With
                 End Sub)
    End Sub

    <Fact>
    Public Sub Sifremi_unuttum_dogru_konu_ve_cevapla_ana_menuyu_acar()
        ' Label3_Click is called directly. With an unknown name it shows only the name message;
        ' with a known name it opens the reminder form in place of the login.
        Calistir(Sub()
                     Basla()
                     With Global.galrotia.My.MyProject.Forms
                         .Galrotia_giris.Show()
                         Yaz(.Galrotia_giris, "TextBox1", "kimse")
                         Mesajlar.Clear()
                         Cagir(.Galrotia_giris, "Label3_Click", Nothing, EventArgs.Empty)
                         Yaz(.Galrotia_giris, "TextBox1", "şükrü")
                         Cagir(.Galrotia_giris, "Label3_Click", Nothing, EventArgs.Empty)
                         Dim su = .Sifremi_unuttum
                         Assert.True(su.Visible)
                         Assert.False(.Galrotia_giris.Visible)
                         ' The reminder form carries over the name typed at the login.
                         Assert.Equal("şükrü", DirectCast(Uye(su, "KullaniciAdi"), Control).Text)
                         ' The first try gives a wrong topic, the second the right topic with a
                         ' wrong answer, so the messages come in the order asserted below.
                         Yaz(su, "HatirlatmaSoru", "Aile") : Yaz(su, "HatirlatmaCevap", "çınar")
                         Tikla(su, "Tamam")
                         Yaz(su, "HatirlatmaSoru", "Doğa") : Yaz(su, "HatirlatmaCevap", "çam")
                         Tikla(su, "Tamam")
                         Assert.Equal({"Geçerli Kullanıcı Adı Değil!", "Yanlış Hatırlatma Sorusu!", "Yanlış Cevap Verdiniz!"}, Mesajlar.ToArray())
                         Assert.False(.Galrotia.Visible)
                         Yaz(su, "HatirlatmaCevap", "çınar")
                         ' With the right topic and answer the main menu opens and the reminder
                         ' form closes.
                         Tikla(su, "Tamam")
                         Assert.True(.Galrotia.Visible)
                         Assert.False(su.Visible)
                         .Galrotia.Hide()
                     End With
                 End Sub)
    End Sub

    ' The options are kept in the registry and read back when the main menu loads. The registry
    ' outlives the run, so the values found are typed back at the end.
    <Fact>
    Public Sub Secenekler_kaydedilir_ve_ana_menu_acilirken_okunur()
        ' The current values are read before any change so the Finally block can type them back
        ' into the form and save them, whatever an assertion does.
        Calistir(Sub()
                     Basla()
                     With Global.galrotia.My.MyProject.Forms
                         .Galrotia.Show()
                         Tikla(.Galrotia, "Secenekler")
                         Dim s = .Seceneklert
                         Dim sekmeler As TabControl = Uye(s, "TabControl1")
                         Dim eski = {Sifre_reg.kdv.ToString(), Sifre_reg.bkat.ToString(), Sifre_reg.damgav.ToString(), Sifre_reg.kdvtev.ToString()}
                         Try
                             ' The form shows bkat as text in the same culture as ToString, so the
                             ' two compare equal.
                             Assert.Equal(eski(1), DirectCast(Uye(s, "Bkatsayi"), TextBox).Text)
                             ' The commas are decimal separators in the culture the form reads
                             ' them with, for example "0,85" for 0.85.
                             Yaz(s, "Kdvorani", "20") : Yaz(s, "Bkatsayi", "0,85")
                             Tikla(s, "Kaydet1")
                             sekmeler.SelectedIndex = 1
                             ' "yüzde" is not a number, so saving shows the one message expected
                             ' below.
                             Yaz(s, "Damgavergi", "0,5") : Yaz(s, "Kdvtevkifat", "yüzde")
                             Mesajlar.Clear()
                             Tikla(s, "Kaydet2")
                             Assert.Equal({"Rakam girmelisiniz."}, Mesajlar.ToArray())
                             ' The values in memory are zeroed so the check after the reload can
                             ' succeed only through the main menu reading them back from the
                             ' registry.
                             Sifre_reg.kdv = 0 : Sifre_reg.bkat = 0 : Sifre_reg.damgav = 0
                             ' Closing the default instance ends it, and Show then makes a new
                             ' main menu whose loading reads the options.
                             .Galrotia.Close()
                             .Galrotia.Show()
                             Bekle()
                             ' damgav comes back as 0.5 while kdvtev keeps its old value, so the
                             ' refusal covered only the field that was not a number.
                             Assert.Equal({20.0F, 0.85F, 0.5F}, {Sifre_reg.kdv, Sifre_reg.bkat, Sifre_reg.damgav})
                             Assert.Equal(Convert.ToSingle(eski(3)), Sifre_reg.kdvtev)
                         Finally
                             ' The options form is shown again before the values are restored, so
                             ' its buttons act on it; the second tab is saved with Kaydet2 and the
                             ' first with Kaydet1.
                             s.Show()
                             sekmeler.SelectedIndex = 1
                             Yaz(s, "Damgavergi", eski(2)) : Yaz(s, "Kdvtevkifat", eski(3))
                             Tikla(s, "Kaydet2")
                             sekmeler.SelectedIndex = 0
                             Yaz(s, "Kdvorani", eski(0)) : Yaz(s, "Bkatsayi", eski(1))
                             Tikla(s, "Kaydet1")
                             Tikla(s, "Cik")
                             .Galrotia.Hide()
                         End Try
                     End With
                 End Sub)
    End Sub

    ' Network mode: the host's drive is asked for and checked before anything is saved; answering
    ' "not on a network" keeps the single computer's folder.
    <Fact>
    Public Sub Ag_modu_ana_bilgisayar_surucusu_denetlenir_tek_bilgisayara_donulur()
        ' Asks for network mode, first with no folder name and then with a folder that can't be
        ' reached, then declines network mode and checks the single-computer settings.
        Calistir(Sub()
                     Basla()
                     With Global.galrotia.My.MyProject.Forms
                         .Galrotia.Show()
                         Tikla(.Galrotia, "Ana_bilgisayar_bag")
                         Dim ab = .Anabil_bag
                         Assert.True(ab.Visible)
                         ' The host-name field is hidden when the form opens.
                         Assert.False(DirectCast(Uye(ab, "Anabilad"), Control).Visible)
                         Mesajlar.Clear()
                         Tikla(ab, "Tamam")
                         Yaz(ab, "Anabilklasor", "Q")
                         Tikla(ab, "Tamam")
                         ' The empty folder is refused first; "Q" is accepted as a name but the
                         ' connection check fails, so nothing is saved.
                         Assert.Equal({"Klasör İsmi Girmediniz", "Bağlantı Sağlanamadı, Lütfen Kontrol Edin."}, Mesajlar.ToArray())
                         Tikla(ab, "Cik")
                         ' Leaving the form keeps the single-computer mode, "TEK".
                         Assert.Equal("TEK", Ag_baglanti.bilgisayar_sec)
                         ' Answering No to the network question saves "TEK" to the registry and
                         ' points the data path at "Galrotia Veriler" beside the program.
                         Cevap = DialogResult.No
                         Mesajlar.Clear()
                         Tikla(.Galrotia, "Ana_bilgisayar_bag")
                         Cevap = DialogResult.Yes
                         Assert.Contains("Galrotia programınızı kullanmaya devam edebilirsiniz.", Mesajlar)
                         Assert.Equal("TEK", Sifre_reg.DegerOku("Galrotia Kullanıcı", ""))
                         Assert.Equal(Path.Combine(Application.StartupPath, "Galrotia Veriler"), Sifre_reg.galrotiadosyayolu.Replace("\", "/"))
                         .Galrotia.Hide()
                     End With
                 End Sub)
    End Sub

    ' Help: the text loads, a search finds the next place (a whole word too), and a chapter
    ' button goes to its place and hides the chapter buttons until Tamam.
    <Fact>
    Public Sub Yardim_acilir_arar_ve_bolume_gider()
        ' The help text counts as loaded only if it is longer than 52650 characters.
        Calistir(Sub()
                     Basla()
                     With Global.galrotia.My.MyProject.Forms
                         .Galrotia.Show()
                         Tikla(.Galrotia, "Button1")
                         Dim y = .Galrotia_yardim
                         Dim metin As RichTextBox = Uye(y, "RichTextBox1")
                         Assert.True(metin.TextLength > 52650)
                         Yaz(y, "Bultext", "program")
                         Tikla(y, "Bulbutton")
                         ' The first hit's position is kept, so the next search can be checked to
                         ' continue after it.
                         Dim ilk = metin.SelectionStart
                         Assert.Equal("program", metin.SelectedText.ToLowerInvariant())
                         Tikla(y, "Bulbutton")
                         Assert.True(metin.SelectionStart > ilk)
                         Assert.Equal("program", metin.SelectedText.ToLowerInvariant())
                         ' With Ayricheck the search takes whole words; the found text is trimmed
                         ' before comparing because the selection can take in spaces around the
                         ' word.
                         DirectCast(Uye(y, "Ayricheck"), CheckBox).Checked = True
                         Yaz(y, "Bultext", "Program")
                         Tikla(y, "Bulbutton")
                         Assert.NotEqual(ilk, metin.SelectionStart)
                         Assert.Equal("program", metin.SelectedText.Trim().ToLowerInvariant())
                         ' Button5 moves the cursor to position 13000 and hides the chapter
                         ' buttons; Button14 stands for them until Tamam shows them again.
                         Tikla(y, "Button5")
                         Assert.Equal(13000, metin.SelectionStart)
                         Assert.False(DirectCast(Uye(y, "Button14"), Button).Visible)
                         Tikla(y, "Tamam")
                         Assert.True(DirectCast(Uye(y, "Button14"), Button).Visible)
                         y.Hide()
                         .Galrotia.Hide()
                     End With
                 End Sub)
    End Sub
    ' Main menu: VERİ BANKASI opens the data bank, the link points at the maker's site. The version
    ' check and the price-book update need their servers, so here they end in the code's own
    ' messages: the update's licence check keeps the update from starting.
    <Fact>
    Public Sub Ana_menu_surum_denetimi_ve_guncelleme_sunucusuz_kendi_mesajiyla_biter()
        Calistir(Sub()
                     IsAc("2023", "Okul binası " & Ek)
                     With Global.galrotia.My.MyProject.Forms
                         Mesajlar.Clear()
                         ' With no server, Guncelleme asks first, then reports the failed
                         ' connection and opens Emailform for contact details.
                         Tikla(.Calisma_kitaplari, "Guncelleme")
                         Assert.True(.Emailform.Visible)
                         Assert.Equal({"GÜNCELLEME İÇİN BAĞLANTI KURULACAK, DEVAM ETMEK İSTİYORMUSUNUZ?", "Bağlantı Sağlanamadı.!"}, Mesajlar.ToArray())
                         ' "555" is too short for the masked phone number, so Tamam reports it as
                         ' incomplete.
                         Yaz(.Emailform, "MaskedTextBox1", "555")
                         Tikla(.Emailform, "Tamam")
                         Assert.Contains("Telefon Numarası Eksik", Mesajlar)
                         .Emailform.Hide()
                         .Calisma_kitaplari.Hide()
                         .Galrotia.Show()
                         Tikla(.Galrotia, "Veribank")
                         Assert.True(.Veri_bankasi.Visible)
                         .Veri_bankasi.Hide()
                         ' The link's first Links entry carries the site's address as its
                         ' LinkData.
                         Assert.Equal("www.yam.example", DirectCast(Uye(.Galrotia, "LinkLabel1"), LinkLabel).Links(0).LinkData)
                         Mesajlar.Clear()
                         ' Verguncel stops at its licence check with exactly one message, and the
                         ' update form, Form1, is not shown.
                         Tikla(.Galrotia, "Verguncel")
                         Assert.Equal(1, Mesajlar.Count)
                         Assert.False(.Form1.Visible)
                         .Galrotia.Hide()
                     End With
                 End Sub)
    End Sub

    ' Behind the licence check: Guncel, given the reply that names the price-book file, adds the
    ' file's new books with their items, applies its correction books ("G" + a book's name) to the
    ' items of that book, and refills the analyses.
    <Fact>
    Public Sub Fiyat_kitabi_dosyasi_veri_bankasina_katilir()
        ' The price-book file is built beside the program as "yamveriguncel.s3db", with the bank's
        ' own table definitions read from the bank itself.
        Calistir(Sub()
                     IsAc("2023", "Okul binası " & Ek)
                     ' The bank's file name comes from Girissifre.Islemci_Serisifre plus ".s3db".
                     Dim banka = "Data Source=" & Path.Combine(Application.StartupPath, Girissifre.Islemci_Serisifre & ".s3db")
                     Dim kitapDosyasi = Path.Combine(Application.StartupPath, "yamveriguncel.s3db")
                     ' Any file left by an earlier run is deleted first; File.Delete does nothing
                     ' when the file is missing.
                     File.Delete(kitapDosyasi)
                     Dim tanimlar As New Dictionary(Of String, String)
                     Using b As New System.Data.SQLite.SQLiteConnection(banka & ";Read Only=True")
                         b.Open()
                         ' Every table definition in the bank, skipping SQLite's internal tables,
                         ' is collected by name so the file gets the same columns.
                         Using r = New System.Data.SQLite.SQLiteCommand("SELECT name, sql FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%'", b).ExecuteReader()
                             While r.Read()
                                 tanimlar(r.GetString(0)) = r.GetString(1)
                             End While
                         End Using
                     End Using
                     Dim ad = "2024 DENEME KİTABI " & Ek, pozno = "T" & Ek & "/01"
                     Using k As New System.Data.SQLite.SQLiteConnection("Data Source=" & kitapDosyasi)
                         k.Open()
                         Dim yaz = Sub(sql As String) Call New System.Data.SQLite.SQLiteCommand(sql, k).ExecuteNonQuery()
                         For Each t In tanimlar.Values
                             yaz(t)
                         Next
                         ' Each pair is "bank table:file table". The file's copy of each listed
                         ' table is created under the second name, with Benkasi or benkasi in
                         ' place of Bankasi or bankasi, and the new books and items go into those
                         ' copies.
                         For Each t In {"VeriBankasiKitaplari:VeriBenkasiKitaplari", "VeriBankasiKitaplaritesisat:VeriBenkasiKitaplaritesisat", "VeribankasiKitaplarielektrik:VeribenkasiKitaplarielektrik", "VeribankasiKitaplaritefris:VeribenkasiKitaplaritefris", "Veribankasiinsaat:Veribenkasiinsaat", "Veribankasiinsaat2:Veribenkasiinsaat2"}
                             Dim ikisi = t.Split(":"c)
                             yaz(tanimlar(ikisi(0)).Replace("CREATE TABLE " & ikisi(0), "CREATE TABLE " & ikisi(1)))
                         Next
                         ' Book 2 is the new book, and book 3, named "G" followed by the same
                         ' name, is its correction book.
                         yaz("INSERT INTO VeriBenkasiKitaplari VALUES (2, '" & ad & "'), (3, 'G" & ad & "')")
                         yaz("INSERT INTO Veribenkasiinsaat (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (2, '" & pozno & "', 'Beton', 'm³', 1500.5, 'tarif', 2024, 25), (2, 'T" & Ek & "/02', 'Kalıp', 'm²', 300, '', 2024, 25)")
                         ' The correction item has the same number as the first item of book 2 but
                         ' the price 1700, so the price after the update shows whether the
                         ' correction was applied.
                         yaz("INSERT INTO Veribenkasiinsaat2 (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (3, '" & pozno & "', 'Beton düzeltme', 'm³', 1700, 'tarif', 2024, 25)")
                         yaz("INSERT INTO Analizler (Poz_Kitaplik_Sirasi, Poz_No, Rayic_No, Rayic_Adi, Rayic_Miktar, Rayic_Olcu_Birimi, Rayic_Birim_Fiyati) VALUES (2, '" & pozno & "', '10.130.1001', 'Çimento', 0.35, 'ton', 2400)")
                         yaz("INSERT INTO VeriBenkasiKitaplaritesisat VALUES (2, '2024 TESİSAT " & Ek & "')")
                         yaz("INSERT INTO Veribankasitesisat (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES (2, 'T" & Ek & "/03', 'Boru', 'm', 40, 12, '', 2024, 25)")
                     End Using
                     ' Clearing the pools releases the file held by pooled connections, so Guncel
                     ' can open it.
                     System.Data.SQLite.SQLiteConnection.ClearAllPools()
                     Dim k2 = Global.galrotia.My.MyProject.Forms.Calisma_kitaplari
                     ' The reply is a fixed run of "0" characters followed by the file's name
                     ' without its extension.
                     Dim cevap = New String("0"c, 71) & "yamveriguncel"
                     ' karsilas is a private instance field, so it is set by reflection in place
                     ' of a server reply.
                     k2.GetType().GetField("karsilas", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(k2, cevap)
                     Mesajlar.Clear()
                     Cagir(k2, "Guncel")
                     ' Guncel runs twice. The second run shows only the corrections message, and
                     ' the count of 2 below shows the first run's items were not added again.
                     Cagir(k2, "Guncel")
                     Assert.Equal({"İNŞAAT, TESİSAT, KİTAPLARI GÜNCELLENDİ. VARSA DÜZELTMELER YAPILDI.", " VARSA DÜZELTMELER YAPILDI."}, Mesajlar.ToArray())
                     Using b As New System.Data.SQLite.SQLiteConnection(banka & ";Read Only=True")
                         b.Open()
                         Dim oku = Function(sql As String) New System.Data.SQLite.SQLiteCommand(sql, b).ExecuteScalar()
                         Dim no = CInt(oku("SELECT Poz_Kitaplik_Sirasi FROM VeriBankasiKitaplari WHERE Kitaplar = '" & ad & "'"))
                         ' A book's local number decides the table: odd numbers use the "2"
                         ' tables, even numbers the plain ones. For example, book 7 goes to
                         ' Veribankasiinsaat2.
                         Dim tablo = If(no Mod 2 <> 0, "Veribankasiinsaat2", "Veribankasiinsaat")
                         Assert.Equal(2L, oku("SELECT COUNT(*) FROM " & tablo & " WHERE Poz_Kitaplik_Sirasi = " & no & " AND Poz_No LIKE 'T" & Ek & "/%'"))
                         ' The correction's 1700 has replaced the first item's 1500.5.
                         Assert.Equal(1700.0, oku("SELECT Poz_Birim_Fiyati FROM " & tablo & " WHERE Poz_No = '" & pozno & "'"))
                         ' the analysis row goes with its item, under the local number of its book
                         Assert.Equal(2400.0, oku("SELECT Rayic_Birim_Fiyati FROM " & If(no Mod 2 <> 0, "Analizler2", "Analizler") & " WHERE Poz_No = '" & pozno & "' AND Poz_Kitaplik_Sirasi = " & no))
                         Dim tno = CInt(oku("SELECT Poz_Kitaplik_Sirasi FROM VeriBankasiKitaplaritesisat WHERE Kitaplar = '2024 TESİSAT " & Ek & "'"))
                         ' The installation item keeps its separate mounting price, 12, in the
                         ' table chosen by its book's local number.
                         Assert.Equal(12.0, oku("SELECT Poz_Montaj_Fiyati FROM " & If(tno Mod 2 <> 0, "Veribankasitesisat2", "Veribankasitesisat") & " WHERE Poz_Kitaplik_Sirasi = " & tno))
                         ' The correction book itself is not added as a book.
                         Assert.Equal(0L, oku("SELECT COUNT(*) FROM VeriBankasiKitaplari WHERE Kitaplar = 'G" & ad & "'"))
                     End Using
                     ' The pools are cleared again so the file is released before it is deleted.
                     System.Data.SQLite.SQLiteConnection.ClearAllPools()
                     File.Delete(kitapDosyasi)
                     Global.galrotia.My.MyProject.Forms.Calisma_kitaplari.Hide()
                 End Sub)
    End Sub

    ' A correction book replaces its own book's items only: an item of another book with the same
    ' number in the same table stays.
    <Fact>
    Public Sub Duzeltme_kitabi_baska_kitabin_kalemini_silmez()
        ' A book with one item goes into the bank, and a second item with the same number goes
        ' under book 9000 + no Mod 2, which falls in the same table. The file then corrects the
        ' first book only.
        Calistir(Sub()
                     IsAc("2023", "Okul binası " & Ek)
                     Dim banka = "Data Source=" & Path.Combine(Application.StartupPath, Girissifre.Islemci_Serisifre & ".s3db")
                     Dim kitapDosyasi = Path.Combine(Application.StartupPath, "yamveriguncel.s3db")
                     File.Delete(kitapDosyasi)
                     ' no and tablo are set inside the Using block and read again after it, when
                     ' the bank is reopened read-only.
                     Dim ad = "2025 DÜZELTİLEN " & Ek, pozno = "D" & Ek & "/01", no As Integer, tablo As String
                     ' The template's {0} is the table, {1} the book number and {2} the price.
                     Dim kalem = "INSERT INTO {0} (Poz_Kitaplik_Sirasi, Poz_No, Poz_Adi, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi, Poz_Kar_Yuz) VALUES ({1}, '" & pozno & "', 'Beton', 'm³', {2}, '', 2025, 25)"
                     Using b As New System.Data.SQLite.SQLiteConnection(banka)
                         b.Open()
                         Dim yaz = Function(sql As String) New System.Data.SQLite.SQLiteCommand(sql, b).ExecuteScalar()
                         ' The bank numbers the new book itself, so its number is read back by
                         ' name.
                         yaz("INSERT INTO VeriBankasiKitaplari (Kitaplar) VALUES ('" & ad & "')")
                         no = CInt(yaz("SELECT Poz_Kitaplik_Sirasi FROM VeriBankasiKitaplari WHERE Kitaplar = '" & ad & "'"))
                         tablo = If(no Mod 2 <> 0, "Veribankasiinsaat2", "Veribankasiinsaat")
                         yaz(String.Format(kalem, tablo, no, 1500))
                         ' 9000 + no Mod 2 has the same parity as no, so the other book's item
                         ' lands in the same table. For example, no = 5 gives 9001, and both use
                         ' Veribankasiinsaat2.
                         yaz(String.Format(kalem, tablo, 9000 + no Mod 2, 999))
                         Using k As New System.Data.SQLite.SQLiteConnection("Data Source=" & kitapDosyasi)
                             k.Open()
                             ' Every bank table is copied into the file, and each table whose name
                             ' contains "ankasi" gets a second copy named with "enkasi", for
                             ' example VeriBankasiKitaplari and VeriBenkasiKitaplari.
                             Using r = New System.Data.SQLite.SQLiteCommand("SELECT name, sql FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite%'", b).ExecuteReader()
                                 While r.Read()
                                     Call New System.Data.SQLite.SQLiteCommand(r.GetString(1), k).ExecuteNonQuery()
                                     If r.GetString(0).Contains("ankasi") Then Call New System.Data.SQLite.SQLiteCommand(r.GetString(1).Replace("CREATE TABLE " & r.GetString(0), "CREATE TABLE " & r.GetString(0).Replace("ankasi", "enkasi")), k).ExecuteNonQuery()
                                 End While
                             End Using
                             ' The file holds only the correction book, book 3, named "G" followed
                             ' by the book's name, with the one item at 1700.
                             Call New System.Data.SQLite.SQLiteCommand("INSERT INTO VeriBenkasiKitaplari VALUES (3, 'G" & ad & "')", k).ExecuteNonQuery()
                             Call New System.Data.SQLite.SQLiteCommand(String.Format(kalem, "Veribenkasiinsaat2", 3, 1700), k).ExecuteNonQuery()
                         End Using
                     End Using
                     System.Data.SQLite.SQLiteConnection.ClearAllPools()
                     Dim k2 = Global.galrotia.My.MyProject.Forms.Calisma_kitaplari
                     k2.GetType().GetField("karsilas", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(k2, New String("0"c, 71) & "yamveriguncel")
                     Mesajlar.Clear()
                     Cagir(k2, "Guncel")
                     ' With no new books in the file, only the corrections message is shown.
                     Assert.Equal({" VARSA DÜZELTMELER YAPILDI."}, Mesajlar.ToArray())
                     Using b As New System.Data.SQLite.SQLiteConnection(banka & ";Read Only=True")
                         b.Open()
                         Dim oku = Function(sql As String) New System.Data.SQLite.SQLiteCommand(sql, b).ExecuteScalar()
                         Assert.Equal(1700.0, oku("SELECT Poz_Birim_Fiyati FROM " & tablo & " WHERE Poz_No = '" & pozno & "' AND Poz_Kitaplik_Sirasi = " & no))
                         ' The other book's item with the same number keeps its 999.
                         Assert.Equal(999.0, oku("SELECT Poz_Birim_Fiyati FROM " & tablo & " WHERE Poz_No = '" & pozno & "' AND Poz_Kitaplik_Sirasi = " & (9000 + no Mod 2)))
                     End Using
                     ' The pools are cleared so the file can be deleted and the bank is left
                     ' unlocked for later tests.
                     System.Data.SQLite.SQLiteConnection.ClearAllPools()
                     File.Delete(kitapDosyasi)
                     k2.Hide()
                 End Sub)
    End Sub
End Class
