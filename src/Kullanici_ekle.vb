''' <summary>
''' Windows form that adds, shows, edits, deletes and lists user records kept in the random-access
''' file dosyaadi, opened as file number 7 with 900-byte records read into and written from a Kayit
''' buffer, with each field passed through Yazi_Sayi when written and Sayi_Yazi when read. The
''' shared Sorgulama holds the current user name: when it is empty this is a first registration, and
''' leaving without saving ends the program; otherwise the form opens read-only on that user's
''' record. Menu handlers set sildegis to pick a mode (0 add, 1 delete, 2 change) and load the
''' fields. Tamam_Click then validates through FormBos, whose result is in hata, and dispatches to
''' Veri_tab_Ekle, Veri_Sil or Veri_Degis. These report success through tam or by moving sildegis to
''' 3 or 4. Delete and change rebuild the whole file through a temporary file, number 8, which then
''' replaces the original.
''' </summary>
Public Class Kullanici_ekle
    ''' <summary>
    ''' True only after FormBos finds every field filled and both passwords equal; Tamam_Click stops
    ''' when it is False.
    ''' </summary>
    Dim hata As Boolean
    ''' <summary>
    ''' Set by Veri_tab_Ekle: True once the record is written, False when the user name is already
    ''' taken.
    ''' </summary>
    Dim tam As Boolean
    ''' <summary>
    ''' Mode for Tamam_Click: 0 add, 1 delete, 2 change; Veri_Sil moves it to 3 and Veri_Degis to 4
    ''' when they finish, which tells Tamam_Click to close the form.
    ''' </summary>
    Dim sildegis As Byte = 0
    ''' <summary>
    ''' One record buffer reused by every read and write in this form, so each FileGet overwrites
    ''' what the previous one loaded.
    ''' </summary>
    Dim kullanici As New Kayit
    '***************************************************************************************************************************************
    Private Sub Kullanici_ekle_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Reminder topic choices; FormBos rejects the form while FHKonu.Text is empty.
        FHKonu.Items.Add("Aile")
        FHKonu.Items.Add("İş")
        FHKonu.Items.Add("Hobi")
        FHKonu.Items.Add("Fobi")
        FHKonu.Items.Add("Doğa")
        FHKonu.Items.Add("Genel")

        Karsilasma = ""
        ' No current user means first registration, so the fields are unlocked for typing.
        If Sorgulama = "" Then
            Listele.Text = "İLK KULLANICI KAYDI YAPILACAK."
            NesneGoster()
        Else

            Try
                ' Existing user: the fields are locked and the record is shown for viewing only,
                ' and Tamam is hidden further down until a menu picks a mode.
                NesneGizle()
                Listele.Text = Sorgulama & "  KULLANICI BİLGİLERİ."
                FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.Read, , 900)
                kayitno = 0
                ' Linear scan from record 1; the first record whose decoded KAdi equals Sorgulama
                ' fills the form.
                While Not EOF(7)
                    kayitno = kayitno + 1
                    FileGet(7, kullanici, kayitno)
                    Karsilasma = Sayi_Yazi(kullanici.KAdi)
                    If Sorgulama = Karsilasma Then
                        Fad.Text = Sayi_Yazi(kullanici.ad)
                        Fsoyad.Text = Sayi_Yazi(kullanici.Soyad)
                        Fkullanici.Text = Sayi_Yazi(kullanici.KAdi)
                        FYsifre.Text = Sayi_Yazi(kullanici.sifre)
                        ' The password is copied into FTekrar as well, so FormBos's equality check
                        ' passes unless the user edits one of the two boxes.
                        FTekrar.Text = Sayi_Yazi(kullanici.sifre)
                        FHKonu.Text = Sayi_Yazi(kullanici.HKonu)
                        FHCevap.Text = Sayi_Yazi(kullanici.Hsoru)
                        FileClose(7)
                        Tamam.Visible = False
                        ' Returning here skips the not-found message and close below.
                        Exit Sub
                    End If
                End While
            Catch
                ' Any read error closes file 7 and calls Dosya_olus, then falls through to the
                ' not-found message.
                FileClose(7)
                Dosya_olus()
            End Try
            '..............................................................................................................
            FileClose(7)
            ' Reached when no record matched or reading failed; the form closes and Galrotia is
            ' shown.
            MsgBox("Kullanıcı Bilgilerinize Ulaşılamadı!.")
            Me.Close()
            Galrotia.Show()
        End If


    End Sub
    '***************************************************************************************************************************************
    Private Sub Kullanici_ekle_FormClosing(sender As Object, e As EventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' While no user is registered, Yes ends the whole program with End and No cancels the
        ' close so the form stays open.
        If Sorgulama = "" Then
            mesaj = MsgBox("Kullanıcı bilgilerini girmediniz program sonlanacak, emin misiniz?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Kullanıcı Bilgileri Girilmedi")
            If mesaj = vbYes Then End
            ' The handler takes plain EventArgs, so it is cast to FormClosingEventArgs to reach
            ' Cancel.
            DirectCast(e, FormClosingEventArgs).Cancel = True

        Else
            Galrotia.Show()
        End If
    End Sub
    '***************************************************************************************************************************************
    Private Sub Tamam_Click(sender As Object, e As EventArgs) Handles Tamam.Click
        On Error Resume Next
        ' Delete needs no validation because its fields are locked; change and add both go through
        ' FormBos first.
        If sildegis = 1 Then
            Veri_Sil()
            ' Only a confirmed delete sets 3; answering No leaves sildegis at 1 and the form open.
            If sildegis = 3 Then
                Me.Close()
                Galrotia.Show()
            End If
        ElseIf sildegis = 2 Then
            FormBos()
            ' FormBos has already shown the message and moved focus, so nothing more is done.
            If hata = False Then Exit Sub
            Veri_Degis()
            If sildegis = 4 Then
                Me.Close()
                Galrotia.Show()
            End If
        Else
            FormBos()
            If hata = False Then Exit Sub
            'kayit varmi sorgula..varsa giriş olmuyor
            Veri_tab_Ekle()
            If tam = True Then
                ' Sorgulama is set before Me.Close so FormClosing takes its Galrotia branch
                ' instead of the end-program prompt; on later adds the existing Sorgulama is kept,
                ' so the current user does not change.
                If Sorgulama = "" Then Sorgulama = Trim(Fkullanici.Text)
                Me.Close()
                Galrotia.Show()
            End If
        End If
    End Sub
    '***************************************************************************************************************************************
    Sub NesneBos()
        On Error Resume Next
        ' Only the form's direct controls are visited, and those tagged "nesne" are treated as the
        ' data fields.
        For Each ctrl In Me.Controls
            If ctrl.Tag = "nesne" Then
                ctrl.Text = ""
            End If
        Next
        ' Setting Text to empty does not clear the combo's selection, so the index is reset
        ' separately.
        FHKonu.SelectedIndex = -1
    End Sub
    Sub NesneGizle()
        On Error Resume Next
        For Each ctrl In Me.Controls
            If ctrl.Tag = "nesne" Then
                ctrl.Enabled = False
            End If
        Next
    End Sub
    Sub NesneGoster()
        On Error Resume Next
        For Each ctrl In Me.Controls
            If ctrl.Tag = "nesne" Then
                ctrl.Enabled = True
            End If
        Next
    End Sub
    Sub FormBos()
        On Error Resume Next
        ' Checks run in field order and stop at the first failure with a message and focus, so
        ' hata stays False unless every check passes.
        hata = False
        If Trim(Fad.Text) = "" Then
            mesaj = MsgBox("Adı   Alanı bos bırakılamaz.", MsgBoxStyle.Critical, "Ad Hatası")
            Fad.Focus()
            Exit Sub
        End If
        If Trim(Fsoyad.Text) = "" Then
            mesaj = MsgBox("Soyadı   Alanı bos bırakılamaz.", MsgBoxStyle.Critical, "Soyad Hatası")
            Fsoyad.Focus()
            Exit Sub
        End If
        If Trim(Fkullanici.Text) = "" Then
            mesaj = MsgBox("Kullanıcı Adı   Alanı bos bırakılamaz.", MsgBoxStyle.Critical, "Kullanıcı Adı Hatası")
            Fkullanici.Focus()
            Exit Sub
        End If
        If Trim(FYsifre.Text) = "" Then
            mesaj = MsgBox("Yeni Şifre   Alanı bos bırakılamaz.", MsgBoxStyle.Critical, "Yeni Şifre Adı Hatası")
            FYsifre.Clear()
            FYsifre.Focus()
            Exit Sub
        End If
        If Trim(FTekrar.Text) = "" Then
            mesaj = MsgBox("Şifre Tekrarı Alanı boş bırakılamaz.", MsgBoxStyle.Exclamation, "Yeni Şifre hatası")
            FYsifre.Focus()
            Exit Sub
        End If
        ' Compared untrimmed, so surrounding spaces count here even though the empty checks above
        ' trim.
        If FYsifre.Text <> FTekrar.Text Then
            mesaj = MsgBox("Yeni Şifre ile Şifre Tekrarı birbirine eşit değil !", MsgBoxStyle.Critical, "Şifre Tekrarı hatası")
            FTekrar.Clear()
            FTekrar.Focus()
            Exit Sub
        End If
        If FHKonu.Text = "" Then
            mesaj = MsgBox("Hatırlatma Konusu alanı seçilmedi...", MsgBoxStyle.Critical, "Hatırlatma Konusu hatası")
            FHKonu.Focus()
            Exit Sub
        End If
        If Trim(FHCevap.Text) = "" Then
            mesaj = MsgBox("Hatırlatma Cevabı   Alanı bos bırakılamaz.", MsgBoxStyle.Critical, "Hatırlatma Cevabı Hatası")
            FHCevap.Focus()
            Exit Sub
        End If
        hata = True
    End Sub
    '***************************************************************************************************************************************
    Sub Veri_tab_Ekle()
        On Error Resume Next
        'KULLANICI KAYIT DOSYASI AÇILIYOR
        Karsilasma = ""
        kayitno = 0
        Dim dosyafile As Long = 0
        'dosya varmı sorgulamasi
        If Dir(dosyaadi, FileAttribute.Normal) <> "" Then
            dosyafile = My.Computer.FileSystem.GetFileInfo(dosyaadi).Length
        End If
        ' A missing file gives length 0; any file under 5 bytes is treated as holding no records,
        ' so record 1 is written directly with no duplicate check.
        If dosyafile < 5 Then
            '................................. dosya yoksa oluştur.................................
            FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.Write, , 900)
            kullanici.ad = Yazi_Sayi(Trim(Fad.Text))
            kullanici.Soyad = Yazi_Sayi(Trim(Fsoyad.Text))
            kullanici.KAdi = Yazi_Sayi(Trim(Fkullanici.Text))
            kullanici.sifre = Yazi_Sayi(Trim(FYsifre.Text))
            kullanici.HKonu = Yazi_Sayi(Trim(FHKonu.Text))
            kullanici.Hsoru = Yazi_Sayi(Trim(FHCevap.Text))
            kayitno = kayitno + 1
            FilePut(7, kullanici, kayitno)
            FileClose(7)
            tam = True
            Exit Sub
            'dosyanın ilk kaydı olacak
        Else
            kayitno = 0
            FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.ReadWrite, , 900)
            ' Scans every record to reject a user name already present, comparing the trimmed text
            ' with the decoded KAdi.
            While Not EOF(7)
                kayitno = kayitno + 1
                FileGet(7, kullanici, kayitno)
                Karsilasma = Sayi_Yazi(kullanici.KAdi)
                If Trim(Fkullanici.Text) = Karsilasma Then
                    FileClose(7)
                    MsgBox("Kullanıcı Adı Kullanımda!. Başka kullanıcı Adı Girin")
                    tam = False
                    Fkullanici.Focus()
                    Exit Sub

                End If
            End While
            kullanici.ad = Yazi_Sayi(Trim(Fad.Text))
            kullanici.Soyad = Yazi_Sayi(Trim(Fsoyad.Text))
            kullanici.KAdi = Yazi_Sayi(Trim(Fkullanici.Text))
            kullanici.sifre = Yazi_Sayi(Trim(FYsifre.Text))
            kullanici.HKonu = Yazi_Sayi(Trim(FHKonu.Text))
            kullanici.Hsoru = Yazi_Sayi(Trim(FHCevap.Text))
            ' After the scan kayitno equals the number of records read, so the new record is
            ' appended; for example, with 3 records it is written as record 4.
            kayitno = kayitno + 1
            FilePut(7, kullanici, kayitno)
            FileClose(7)
            MsgBox("Kullanıcı Kaydı Yapıldı.")
            tam = True
        End If
    End Sub
    '*********************************************************************************************************
    Sub Veri_Sil()
        On Error Resume Next
        'veri silinecekmi sorulacak
        mesaj = MsgBox("Kullanıcı bilgileriniz silinecek, emin misiniz?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Kullanıcı Bilgileri Silinmesi")
        If mesaj = vbYes Then
            ' kay2 numbers the records in the temporary file from 1, independently of kayitno in
            ' the source file.
            Dim kay2 As Integer = 0
            kayitno = 0
            Karsilasma = ""
            FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.ReadWrite, , 900)
            FileOpen(8, Application.StartupPath & "\Veri\yeddata5.met", OpenMode.Random, OpenAccess.ReadWrite, , 900)
            While Not EOF(7)
                kayitno = kayitno + 1
                FileGet(7, kullanici, kayitno)
                Karsilasma = Sayi_Yazi(kullanici.KAdi)
                ' Keeps every record whose name differs from the form's user; for example, with A,
                ' B, C and B deleted, the temp file holds A as 1 and C as 2.
                If Trim(Fkullanici.Text) <> Karsilasma Then
                    kay2 += 1
                    FilePut(8, kullanici, kay2)
                End If
            End While

            FileClose(7) 'kullanici
            FileClose(8) 'gecici
            ' The original is deleted and the temp file renamed into its place only after both
            ' files are closed.
            Kill(dosyaadi)
            Rename(Application.StartupPath & "\Veri\yeddata5.met", dosyaadi)
            ' 3 tells Tamam_Click to close the form and return to Galrotia.
            sildegis = 3
        ElseIf mesaj = vbNo Then
            Exit Sub
        End If
    End Sub
    Sub Veri_Degis()
        On Error Resume Next
        'veri değiştirilecek mi sorulacak
        mesaj = MsgBox("Kullanıcı bilgilerinizdeki değişikliği, onaylıyormusunuz?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Kullanıcı Bilgileri Değişikliği")
        If mesaj = vbYes Then
            Dim kay2 As Integer = 0
            kayitno = 0
            Karsilasma = ""
            FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.ReadWrite, , 900)
            FileOpen(8, Application.StartupPath & "\Veri\yeddata5.met", OpenMode.Random, OpenAccess.ReadWrite, , 900)
            While Not EOF(7)
                kayitno = kayitno + 1
                FileGet(7, kullanici, kayitno)
                Karsilasma = Sayi_Yazi(kullanici.KAdi)
                ' The old record is matched by Sorgulama, not by the edited name, so a renamed
                ' user's old record is still dropped.
                If Sorgulama <> Karsilasma Then
                    kay2 += 1
                    FilePut(8, kullanici, kay2)
                End If
            End While

            kullanici.ad = Yazi_Sayi(Trim(Fad.Text))
            kullanici.Soyad = Yazi_Sayi(Trim(Fsoyad.Text))
            kullanici.KAdi = Yazi_Sayi(Trim(Fkullanici.Text))
            kullanici.sifre = Yazi_Sayi(Trim(FYsifre.Text))
            kullanici.HKonu = Yazi_Sayi(Trim(FHKonu.Text))
            kullanici.Hsoru = Yazi_Sayi(Trim(FHCevap.Text))
            ' The edited record goes after all kept ones; for example, with A, B, C and A edited,
            ' the new order is B, C, A'.
            kay2 += 1
            FilePut(8, kullanici, kay2)

            FileClose(7)
            FileClose(8)
            Kill(dosyaadi)
            Rename(Application.StartupPath & "\Veri\yeddata5.met", dosyaadi)
            ' Sorgulama follows a possibly renamed user so later lookups on this form find the
            ' record.
            Sorgulama = Trim(Fkullanici.Text)
            sildegis = 4
        ElseIf mesaj = vbNo Then
            Exit Sub
        End If

    End Sub
    '***************************************************************************************************************************************
    Private Sub Iptal_Click(sender As Object, e As EventArgs) Handles Iptal.Click
        On Error Resume Next
        ' Same rule as FormClosing: with no registered user, Yes ends the program and No leaves
        ' the form open.
        If Sorgulama = "" Then
            mesaj = MsgBox("Kullanıcı bilgilerini girmediniz program sonlanacak, emin misiniz?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Kullanıcı Bilgileri Girilmedi")
            If mesaj = vbYes Then
                Me.Close()
                End
            End If
        Else
            Me.Close()
            Galrotia.Show()
        End If
    End Sub
    '***************************************************************************************************************************************
    '************************************************* menu*************************************************************
    Private Sub EkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EkleToolStripMenuItem.Click
        ' Add mode: height 24 also leaves list view, and the fields are cleared and unlocked for a
        ' new record.
        Listele.Clear()
        Listele.Height = 24
        Listele.Text = Sorgulama & "  KULLANICI EKLE."
        sildegis = 0 ' kullanıcı ekleme yeni kayıt
        NesneBos()
        NesneGoster()
        Tamam.Visible = True
    End Sub

    Private Sub CıkısToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CıkısToolStripMenuItem.Click
        ' Exit from the menu behaves exactly like the cancel button.
        Iptal_Click(sender, e)
    End Sub


    Private Sub SilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SilToolStripMenuItem.Click
        On Error Resume Next
        Listele.Clear()
        Listele.Height = 24
        ' Delete mode locks the fields, so the record shown is the one Veri_Sil removes by
        ' Fkullanici.Text.
        NesneGizle()
        Listele.Text = Sorgulama & "  KULLANICI SİLME."
        FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.Read, , 900)
        sildegis = 1 ' kullanıcı silme
        kayitno = 0
        Karsilasma = ""
        While Not EOF(7)
            kayitno = kayitno + 1
            FileGet(7, kullanici, kayitno)
            Karsilasma = Sayi_Yazi(kullanici.KAdi)
            If Sorgulama = Karsilasma Then
                Fad.Text = Sayi_Yazi(kullanici.ad)
                Fsoyad.Text = Sayi_Yazi(kullanici.Soyad)
                Fkullanici.Text = Sayi_Yazi(kullanici.KAdi)
                FYsifre.Text = Sayi_Yazi(kullanici.sifre)
                FTekrar.Text = Sayi_Yazi(kullanici.sifre)
                FHKonu.Text = Sayi_Yazi(kullanici.HKonu)
                FHCevap.Text = Sayi_Yazi(kullanici.Hsoru)
                FileClose(7)
                Tamam.Visible = True
                Exit Sub
            End If
        End While
        FileClose(7)
        MsgBox("Kullanıcı Bilgilerinize Ulaşılamadı!.")
    End Sub

    Private Sub SifreToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SifreToolStripMenuItem1.Click
        On Error Resume Next

        Listele.Clear()
        Listele.Height = 24
        ' Change mode unlocks the fields; Veri_Degis still finds the old record by Sorgulama.
        NesneGoster()
        Listele.Text = Sorgulama & "  KULLANICI BİLGİ DEĞİŞİKLİĞİ."
        FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.Read, , 900)
        sildegis = 2 ' kullanıcı bir değişiklik
        kayitno = 0
        Karsilasma = ""
        While Not EOF(7)
            kayitno = kayitno + 1
            FileGet(7, kullanici, kayitno)
            Karsilasma = Sayi_Yazi(kullanici.KAdi)
            If Sorgulama = Karsilasma Then
                Fad.Text = Sayi_Yazi(kullanici.ad)
                Fsoyad.Text = Sayi_Yazi(kullanici.Soyad)
                Fkullanici.Text = Sayi_Yazi(kullanici.KAdi)
                FYsifre.Text = Sayi_Yazi(kullanici.sifre)
                FTekrar.Text = Sayi_Yazi(kullanici.sifre)
                FHKonu.Text = Sayi_Yazi(kullanici.HKonu)
                FHCevap.Text = Sayi_Yazi(kullanici.Hsoru)
                FileClose(7)
                Tamam.Visible = True
                Exit Sub
            End If
        End While
        FileClose(7)
        MsgBox("Kullanıcı Bilgilerinize Ulaşılamadı!.")
    End Sub

    Private Sub ListeleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListeleToolStripMenuItem.Click
        On Error Resume Next
        Listele.Clear()
        ' Height 350 marks list view; ListedencıkToolStripMenuItem acts only when it finds this
        ' height.
        Listele.Height = 350 'genişletmek için form hakkında yapılan değişiklik rakam hikmetine binaendir.

        FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.Read, , 900)
        kayitno = 0
        Karsilasma = ""
        While Not EOF(7)
            kayitno = kayitno + 1
            FileGet(7, kullanici, kayitno)
            Karsilasma = Sayi_Yazi(kullanici.KAdi)
            ' Records with an empty decoded name are skipped but keep their number, so the list
            ' shows file positions; for example, names A, "", C give "1-A" and "3-C".
            If Karsilasma <> "" And kayitno = 1 Then
                Listele.Text = kayitno.ToString & "-" & Karsilasma
            ElseIf Karsilasma <> "" And kayitno > 1 Then
                Listele.AppendText(Environment.NewLine)
                Listele.Text &= kayitno.ToString & "-" & Karsilasma
            End If
        End While
        FileClose(7)

        ' Tamam is hidden so a leftover mode in sildegis cannot be run from the list view.
        Tamam.Visible = False
    End Sub

    Private Sub ListedencıkToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListedencıkToolStripMenuItem.Click
        On Error Resume Next
        ' Leaves list view only, and restores the same read-only display of the current user that
        ' Load shows.
        If Listele.Height = 350 Then
            Listele.Clear()
            Listele.Height = 24

            Karsilasma = ""
            NesneGizle()
            Listele.Text = Sorgulama & "  KULLANICI BİLGİLERİ."
            FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.Read, , 900)

            kayitno = 0
            While Not EOF(7)
                kayitno = kayitno + 1
                FileGet(7, kullanici, kayitno)
                Karsilasma = Sayi_Yazi(kullanici.KAdi)
                If Sorgulama = Karsilasma Then
                    Fad.Text = Sayi_Yazi(kullanici.ad)
                    Fsoyad.Text = Sayi_Yazi(kullanici.Soyad)
                    Fkullanici.Text = Sayi_Yazi(kullanici.KAdi)
                    FYsifre.Text = Sayi_Yazi(kullanici.sifre)
                    FTekrar.Text = Sayi_Yazi(kullanici.sifre)
                    FHKonu.Text = Sayi_Yazi(kullanici.HKonu)
                    FHCevap.Text = Sayi_Yazi(kullanici.Hsoru)
                    FileClose(7)
                    Tamam.Visible = False
                    Exit Sub
                End If
            End While
            FileClose(7)
            MsgBox("Kullanıcı Bilgilerinize Ulaşılamadı!.")
        End If
    End Sub

    Private Sub HakkındaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HakkındaToolStripMenuItem.Click
        Yardimhakkinda()
    End Sub


    Private Sub Kullanici_ekle_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        On Error Resume Next
        ' Opens the help form, brings it to the front and scrolls its text to a fixed position,
        ' the same steps as the contents menu below.
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(600, 0) 'içindekiler yazısının başına gidiyor
        Galrotia_yardim.RichTextBox1.ScrollToCaret()

    End Sub

    Private Sub IcindekilerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IcindekilerToolStripMenuItem.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(600, 0) 'içindekiler yazısının başına gidiyor
        Galrotia_yardim.RichTextBox1.ScrollToCaret()

    End Sub
End Class
