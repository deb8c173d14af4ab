' Manages a job's comparison (mukayeseli) data and the folder lists used to choose a job. The
' reset click handler first checks that backup mode is closed and a job is chosen. It then
' confirms with the user, asking for the password through Gorduzelt when needed. Next it deletes
' the job's comparison .met files and rewrites chosen records of icsonins.met through a temporary
' copy. Klasorsecim and Klasorici fill Combo1 from the year folder under galrotiadosyayolu and
' Combo2 from the year folder under the application's Veri directory, while Verikayipsor restores
' or discards a job backup left under "Veriler kayip". Paths are built from the shared Sifre_reg
' values galrotiadosyayolu, DosyaAdlari and isinadi, so these must be set before any of these subs
' run.
Imports System.Drawing.Printing
Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    '////////////////////////////////////////////////////////////////////
    '       BU KISIM GÖRSEL SIFRELEMENIN KODLAMA KISMIDIR
    '                   İFRAZLARIN BİRBİRİYLE BAĞ KURMASI
    '//////////////////////////////////////////////////////////////////

#Region " TEKNİK AVAN "

    ''' <summary>
    ''' Nothing is reset unless Gorsifirla() returns 4 or 8; any other result falls through to Exit
    ''' Sub without a message.
    ''' </summary>
    Private Sub Tefrismuksifir_Click(sender As Object, e As EventArgs) Handles Tefrismuksifir.Click
        ' Set to True only when Gorsifirla() returns 0 after the deletions; it then also blanks
        ' records 10 and 16 and zeroes record 32 in the rewrite below.
        Dim sifirlama As Boolean


        ' Any runtime error jumps to the end of the sub and shows the error message, so a failure
        ' partway leaves whatever was already deleted or written.
        On Error GoTo Hatakodlama


        panel4.BackColor = Color.LightSteelBlue
        ' While the backup panel Yedekcik is showing, the reset is refused and the panel is
        ' highlighted instead.
        If Yedekcik.Visible = True Then
            Yedekcik.BackColor = Color.DarkCyan    '//////////////////    Bilgisayar uyarı ekranına düşebilir
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
        Else
            ' Both combo boxes empty means no job is chosen, so the blue panels point the user at
            ' them and the jump to Sonmuk skips the error handler too.
            If Combo1.Text = "" And Combo2.Text = "" Then
                Panel8.BackColor = Color.Blue
                Panel10.BackColor = Color.Blue
                MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
                GoTo Sonmuk
            End If

            If Gorsifirla() = 4 Or Gorsifirla() = 8 Then
                ' With no password, or with one already confirmed, a single Yes goes straight to
                ' the deletion. A No here, or an unconfirmed password, leads to the password
                ' prompt below, and the question is asked again only if the entered password
                ' matched sifrekaydi.
                If (Sifre_reg.dosyasifreonay = sifrekaydi) Or (Sifrevarmi = False) Then
                    Sifre_reg.mesaj = MsgBox("MUKAYESELİ VERİLERİNİZ SİLİNECEK DEVAM ETMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MUKAYESELİ SIFIRLA")
                    If Sifre_reg.mesaj = vbYes Then GoTo mevcutkod
                End If
                Call Gorduzelt()
                If Not (Sifre_reg.dosyasifreonay = sifrekaydi) Then Exit Sub
                Sifre_reg.mesaj = MsgBox("MUKAYESELİ VERİLERİNİZ SİLİNECEK DEVAM ETMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "MUKAYESELİ SIFIRLA")
                If Sifre_reg.mesaj = vbYes Then
                Else
                    Exit Sub
                End If

mevcutkod:
                ' Form1 acts as a three-step progress window: 1 before the deletions, 2 before the
                ' record rewrite and 3 when done.
                Form1.Show()
                Form1.ProgressBar1.Maximum = 3
                Form1.ProgressBar1.Value = 1
                ' Network users must reach the share first; if Agbag leaves bagyokdevam False, the
                ' window closes and nothing is deleted.
                If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                    Call Ag_baglanti.Agbag()
                    If Ag_baglanti.bagyokdevam = False Then
                        Form1.Close()
                        Exit Sub
                    End If
                End If
                ' Fourteen comparison files of the job are removed; File.Delete raises no error
                ' for a missing file, so a job holding only some of them still resets.
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\kesrismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\rismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purrismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purrisbirmuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mahrismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mahalrismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mahal3rismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\metrismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\metisrismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\tarifrismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ek1rismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ek1kesrismuk.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mukayeseris.met")
                IO.File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mukayeserisbirim.met")
                ' Gorsifirla() is asked again after the deletions, and a 0 here widens what the
                ' rewrite below clears.
                If Gorsifirla() = 0 Then
                    sifirlama = True
                End If

                '               MUKAYESELİ VERİLER SİLİNMİŞ AYNI ZAMANDA İNĞAAT DOSYASINDAKI MUKAYESELİ VERİLERDE SİLİNMİŞ OLUYOR.

                Form1.ProgressBar1.Value = 2

                ' Both files use Random mode with 200-byte records; records 1 to 50 of
                ' icsonins.met are copied into icsonins1.met, so a failure during the copy leaves
                ' the original file untouched.
                FileOpen(23, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                FileOpen(24, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                Sifre_reg.kayitno = 1
                Do
                    ' Reset to a space on each pass so that a record beyond the end of
                    ' icsonins.met is written as a blank rather than as the previous record's
                    ' value.
                    Sifre_reg.Karsilasma = " "
                    If Not EOF(23) Then FileGet(23, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                    ' Record overrides: 10 and 16 become blank and 32 becomes "0" only when
                    ' sifirlama is set; 21 and 31 always become "0"; 36 becomes "0" when
                    ' Gorsifirla() returns 0 on that pass; other records are copied unchanged. For
                    ' example, with sifirlama False, record 10 is copied and record 21 is written
                    ' as "0".
                    If (sifirlama = True) And Sifre_reg.kayitno = 10 Then
                        FilePut(24, " ", Sifre_reg.kayitno)
                    ElseIf (sifirlama = True) And Sifre_reg.kayitno = 16 Then
                        FilePut(24, " ", Sifre_reg.kayitno)
                    ElseIf Sifre_reg.kayitno = 21 Then
                        FilePut(24, 0.ToString, Sifre_reg.kayitno)
                    ElseIf Sifre_reg.kayitno = 31 Then
                        FilePut(24, 0.ToString, Sifre_reg.kayitno)
                    ElseIf (sifirlama = True) And Sifre_reg.kayitno = 32 Then
                        FilePut(24, 0.ToString, Sifre_reg.kayitno)
                    ElseIf Sifre_reg.kayitno = 36 And Gorsifirla() = 0 Then
                        FilePut(24, 0.ToString, Sifre_reg.kayitno)
                    Else
                        FilePut(24, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                    End If
                    Sifre_reg.kayitno = Sifre_reg.kayitno + 1
                Loop Until Sifre_reg.kayitno > 50
                FileClose(23)
                FileClose(24)
                ' The original is deleted first because Rename raises an error when the target
                ' name already exists.
                Kill(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
                Rename(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
                Form1.ProgressBar1.Value = 3

                Form1.Close()
                MsgBox("Tefriş-Peyzaj Mukayeseliniz Sıfırlandı.")
            End If
        End If
        Exit Sub

Hatakodlama:
        ' File numbers 23 and 24 are closed here in case the error struck during the copy;
        ' execution then runs on into Sonmuk and leaves the sub.
        FileClose(23, 24)
        Form1.Close()
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Hata Mesajı")

Sonmuk:

    End Sub

    '///////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////     GÖRSEL ŞİFRE YAPTIĞIM KODLAR     /////////////////////////////////////////
    '///////////////////////////////////////////////////////////////////////////////////////////////

    Public Sub Klasorsecim()
        ' Any error, an unreachable folder included, ends the sub silently and leaves the combo
        ' boxes as far as they were filled.
        On Error GoTo Sonmuk

        Dim kt As String, sayi As Integer
        '////////////////////////////// AĞ KULLANICI İSE BU KODLAMA
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Call Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                GoTo Sonmuk
            End If
        End If
        '////////////////////////////////////////////////////////////////////////
        With Combo1
            .Items.Clear()
            ' Dir with FileAttribute.Directory returns folders and also plain files. Combo1 takes
            ' every name, while the Combo2 loop below keeps only real folders. Each later Dir()
            ' call continues the same listing until it returns an empty string.
            kt = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\", FileAttribute.Directory)
            Do Until kt = ""
                sayi = Len(kt)
                If sayi >= 1 Then
                    .Items.Add(Trim(kt))
                End If
                kt = Dir()
            Loop
            If Trim(Sifre_reg.isinadi) <> "" Then
                ' FindString picks the first item that begins with isinadi, ignoring case; if no
                ' item matches, it yields -1 and nothing is selected.
                .SelectedIndex = .FindString(Sifre_reg.isinadi)
            Else
                .Text = ""
            End If
        End With

        kt = ""
        sayi = 0
        Combo2.Items.Clear()
        With Combo2
            .Items.Clear()
            kt = Dir(Application.StartupPath & "\Veri\" & Sifre_reg.DosyaAdlari & "\", FileAttribute.Directory)
            Do Until kt = ""
                sayi = Len(kt)
                ' The And test keeps folders only, because a plain file's attributes lack the
                ' Directory bit and the masked result is then zero.
                If sayi >= 1 AndAlso (GetAttr(Application.StartupPath & "\Veri\" & Sifre_reg.DosyaAdlari & "\" & kt) And FileAttribute.Directory) = FileAttribute.Directory Then
                    .Items.Add(Trim(kt))
                End If
                kt = Dir()
            Loop

            If Trim(Sifre_reg.isinadi) <> "" Then
                .SelectedIndex = .FindString(Sifre_reg.isinadi)
            Else
                .Text = ""
            End If
        End With

Sonmuk:
    End Sub

    '////////////////////////////////////////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////////////////////////////////////////
    Public Sub Klasorici()
        ' Unlike Klasorsecim, this neither calls Agbag nor selects the current job. It first
        ' checks that the year folder exists and words the failure differently for network users
        ' and local ones.
        On Error GoTo Sonmuk

        Combo1.Items.Clear()
        label1.Text = Sifre_reg.DosyaAdlari & " YILINA AİT ÇALIŞMAK İSTEDİĞİNİZ İŞ DOSYALARI"
        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari, FileAttribute.Directory) = "" Then
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                MsgBox("Dosyaya bağlantı sağlanamadı, Ağ bağlantınızda problem olabilir, Lütfen kontrol edin.", MsgBoxStyle.Critical, "Hata Mesajı")
            Else
                MsgBox("Dosyaya bağlantı sağlanamadı, Dosyanız bozulmuş olabilir.", MsgBoxStyle.Critical, "Hata Mesajı")
            End If
            GoTo Sonmuk
        End If

        Dim kt As String, sayi As Integer
        kt = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\", FileAttribute.Directory)
        Do Until kt = ""
            sayi = Len(kt)
            If sayi >= 1 Then
                Combo1.Items.Add(Trim(kt))
            End If
            kt = Dir()
        Loop

        kt = ""
        sayi = 0

        Combo2.Items.Clear()
        kt = Dir(Application.StartupPath & "\Veri\" & Sifre_reg.DosyaAdlari & "\", FileAttribute.Directory)
        Do Until kt = ""
            sayi = Len(kt)
            If sayi >= 1 AndAlso (GetAttr(Application.StartupPath & "\Veri\" & Sifre_reg.DosyaAdlari & "\" & kt) And FileAttribute.Directory) = FileAttribute.Directory Then
                Combo2.Items.Add(Trim(kt))
            End If
            kt = Dir()
        Loop
Sonmuk:
    End Sub


    Public Sub Gorduzelt()
        ' The entered text is trimmed before it is compared with sifrekaydi, so surrounding spaces
        ' are accepted. Cancel returns an empty string, which clears dosyasifreonay without an
        ' error box; callers then test dosyasifreonay against sifrekaydi.
        On Error GoTo Sonmuk

        Dim sifredogrumu As String
        sifredogrumu = InputBox("ŞİFRENİZİ GİRİN")
        If Trim(sifredogrumu) = sifrekaydi Then
            Sifre_reg.dosyasifreonay = Trim(sifredogrumu)
        ElseIf sifredogrumu.Length = 0 Then
            Sifre_reg.dosyasifreonay = ""
        Else
            MsgBox("Yanlış Şifre Girdiniz!", MsgBoxStyle.Critical, "Hatalı Giriş ...")
            Sifre_reg.dosyasifreonay = ""
        End If
Sonmuk:
    End Sub

    '///////////////////////////////////////////////////////////////////////////////////////////////
    '///////////////////////////    BİLGİSAYAR SIRLAMASI          //////////////////////////////////
    '///////////////////////////////////////////////////////////////////////////////////////////////
    '//////////////////////////////////////
    Public Sub Verikayipsor()
        On Error GoTo Sonmuk
        ' A job folder under "Veriler kayip" in the application directory marks a backup. Yes
        ' copies its files into the job's folder and No discards it; either answer then deletes
        ' the backup folder, but for network users only after Agbag succeeds.
        If Dir(Application.StartupPath & "\Veriler kayip\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi, FileAttribute.Directory) <> "" Then
            Sifre_reg.mesaj = MsgBox("DAHA ÖNCE BAĞLANTI KESİLDİĞİ İÇİN, YEDEKLENEN VERİNİZİ YÜKLEMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "GERİ YÜKLEME")
            If Sifre_reg.mesaj = vbNo Then
                If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                    Call Ag_baglanti.Agbag()
                    If Ag_baglanti.bagyokdevam = False Then
                        GoTo Sonmuk
                    End If
                End If
                My.Computer.FileSystem.DeleteDirectory(Application.StartupPath & "\Veriler kayip\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            ElseIf Sifre_reg.mesaj = vbYes Then
                If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                    Call Ag_baglanti.Agbag()
                    If Ag_baglanti.bagyokdevam = False Then
                        GoTo Sonmuk
                    End If
                End If
                Dim i As String
                Dim dosyaadı() As String
                ' GetFiles lists files at the top level only, so any subfolders are not copied and
                ' are removed together with the backup folder.
                dosyaadı = System.IO.Directory.GetFiles(Application.StartupPath & "\Veriler kayip\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi)
                If dosyaadı.Length <> 0 Then
                    Dim namereel As String
                    Dim uzunluksay As Integer
                    For Each i In dosyaadı
                        ' Mid is 1-based, so starting at the prefix length keeps the prefix's
                        ' trailing backslash. For example, with prefix "C:\A\" (length 5) and file
                        ' "C:\A\x.met", Mid gives "\x.met", which is appended directly after
                        ' isinadi in both paths below.
                        uzunluksay = Len(Application.StartupPath & "\Veriler kayip\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\")
                        namereel = Microsoft.VisualBasic.Mid(i, uzunluksay)
                        FileCopy(Application.StartupPath & "\Veriler kayip\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & namereel, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & namereel)
                    Next
                End If
                My.Computer.FileSystem.DeleteDirectory(Application.StartupPath & "\Veriler kayip\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
            End If

        End If
Sonmuk:
    End Sub

#End Region

    '          /////////////////////////////////////////////////////////////////////////////////////////
End Class
