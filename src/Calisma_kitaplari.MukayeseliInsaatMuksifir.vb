' Handles three buttons on the work-books form. Two of them open the comparative page of the
' electrical or furnishing quantity forms, and the third resets the construction comparative data
' of the selected job. Each handler first refuses to act while the backup panel Yedekcik is
' visible, or when neither Combo1 nor Combo2 holds a job, and highlights the relevant panels in
' that case. Gorsifirla() picks the path: the open handlers go straight in when it returns above
' zero, and otherwise they require a summary file icmal.met or icmaltekliffiy.met in the job
' folder and a Yes answer. Every handler uses the same password rule: dosyasifreonay must equal
' sifrekaydi or Sifrevarmi must be false; otherwise Gorduzelt() runs and the match is checked
' again.
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Imports System.Enum
Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    'Windows Form Designer tarafından gerektirilir

#Region "ELEKTRİK SAYFASI"
#End Region
#Region "MUKAYESELİ SAYFASI"

    ''' <summary>
    ''' Opens the comparative page of the electrical quantity form for the selected job once the
    ''' guards and the password rule pass. The current form is closed before Elektrik_metraj is
    ''' shown and switched through Mukcik, and Verikayipsor runs after that.
    ''' </summary>
    Private Sub Elektrikmukayeseli_Click(sender As Object, e As EventArgs) Handles Elektrikmukayeseli.Click
        ' With On Error Resume Next every runtime error in this handler is skipped, so a failed
        ' step does not stop the steps after it.
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.", MsgBoxStyle.OkOnly)
        ElseIf Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", MsgBoxStyle.OkOnly)
        ElseIf Gorsifirla() > 0 Then
            ' Access passes when the confirmed password matches the stored one or when the file
            ' has no password at all.
            If Sifre_reg.dosyasifreonay = sifrekaydi Or Not Sifrevarmi Then
                Close()
                My.Forms.Elektrik_metraj.Show()
                My.Forms.Elektrik_metraj.Mukcik()
                Verikayipsor()
            Else
                ' Gorduzelt is expected to update dosyasifreonay; the recheck below leaves the
                ' handler if it still differs from sifrekaydi.
                Gorduzelt()
                If Sifre_reg.dosyasifreonay <> sifrekaydi Then
                    Exit Sub
                End If
                Close()
                My.Forms.Elektrik_metraj.Show()
                My.Forms.Elektrik_metraj.Mukcik()
                Verikayipsor()
            End If
        Else
            ' The network link is checked only in KULLANICI mode. Agbag sets bagyokdevam, and a
            ' false value ends the handler before any file is looked at.
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
                If Not Ag_baglanti.bagyokdevam Then
                    Exit Sub
                End If
            End If
            ' Dir returns an empty string when no file matches, so entry is allowed if either
            ' summary file exists; for example, icmaltekliffiy.met alone is enough.
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icmal.met", FileAttribute.Normal) <> "" Or Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icmaltekliffiy.met", FileAttribute.Normal) <> "" Then
                ' MsgBox returns a MsgBoxResult, which is stored in mesaj in string form and
                ' compared against vbNo or vbYes afterwards.
                Sifre_reg.mesaj = CStr(MsgBox("MUKAYESELİ SAYFASINA GİRİŞ YAPMAK ÜZERESİNİZ. BUNDAN SONRA MUKAYESELİ SAYFASINDAN GİRİŞ YAPARAK ÇALIŞACAKSINIZ.", MsgBoxStyle.YesNo))
                ' Answering No leaves the user on this form.
                If Sifre_reg.mesaj = vbNo Then
                    Exit Sub
                End If
                If Sifre_reg.dosyasifreonay = sifrekaydi Or Not Sifrevarmi Then
                    Close()
                    My.Forms.Elektrik_metraj.Show()
                    My.Forms.Elektrik_metraj.Mukcik()
                    Verikayipsor()
                Else
                    Gorduzelt()
                    If Sifre_reg.dosyasifreonay <> sifrekaydi Then
                        Exit Sub
                    End If
                    Close()
                    My.Forms.Elektrik_metraj.Show()
                    My.Forms.Elektrik_metraj.Mukcik()
                    Verikayipsor()
                End If
            Else
                MsgBox("YAKLAŞIK MALİYETİNİZ TAMAMLANMAMIŞ, MUKAYESELİ SAYFASINA GİRİŞ YAPAMAZSINIZ.", MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as the electrical handler, but the target form is Tefris_metraj.
    ''' </summary>
    Private Sub Tefrismukayeseli_Click(sender As Object, e As EventArgs) Handles Tefrismukayeseli.Click
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.", MsgBoxStyle.OkOnly)
        ElseIf Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", MsgBoxStyle.OkOnly)
        ElseIf Gorsifirla() > 0 Then
            If Sifre_reg.dosyasifreonay = sifrekaydi Or Not Sifrevarmi Then
                Close()
                My.Forms.Tefris_metraj.Show()
                My.Forms.Tefris_metraj.Mukcik()
                Verikayipsor()
            Else
                Gorduzelt()
                If Sifre_reg.dosyasifreonay <> sifrekaydi Then
                    Exit Sub
                End If
                Close()
                My.Forms.Tefris_metraj.Show()
                My.Forms.Tefris_metraj.Mukcik()
                Verikayipsor()
            End If
        Else
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
                If Not Ag_baglanti.bagyokdevam Then
                    Exit Sub
                End If
            End If
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icmal.met", FileAttribute.Normal) <> "" Or Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icmaltekliffiy.met", FileAttribute.Normal) <> "" Then
                Sifre_reg.mesaj = CStr(MsgBox("MUKAYESELİ SAYFASINA GİRİŞ YAPMAK ÜZERESİNİZ. BUNDAN SONRA MUKAYESELİ SAYFASINDAN GİRİŞ YAPARAK ÇALIŞACAKSINIZ.", MsgBoxStyle.YesNo))
                If Sifre_reg.mesaj = vbNo Then
                    Exit Sub
                End If
                If Sifre_reg.dosyasifreonay = sifrekaydi Or Not Sifrevarmi Then
                    Close()
                    My.Forms.Tefris_metraj.Show()
                    My.Forms.Tefris_metraj.Mukcik()
                    Verikayipsor()
                Else
                    Gorduzelt()
                    If Sifre_reg.dosyasifreonay <> sifrekaydi Then
                        Exit Sub
                    End If
                    Close()
                    My.Forms.Tefris_metraj.Show()
                    My.Forms.Tefris_metraj.Mukcik()
                    Verikayipsor()
                End If
            Else
                MsgBox("YAKLAŞIK MALİYETİNİZ TAMAMLANMAMIŞ, MUKAYESELİ SAYFASINA GİRİŞ YAPAMAZSINIZ.", MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the construction comparative data of the selected job. It deletes the job's
    ''' comparative files, then rebuilds the summary file icsonins.met with some records blanked or
    ''' zeroed, showing progress on Form1.
    ''' </summary>
    Private Sub Insmuksifir_Click(sender As Object, e As EventArgs) Handles Insmuksifir.Click
        ' g holds whether Gorsifirla() returns 0 after the deletions, and it decides whether
        ' records 10, 16 and 32 are cleared.
        Dim g As Boolean
        Dim onaylandi As Boolean
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.", MsgBoxStyle.OkOnly)
        ElseIf Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", MsgBoxStyle.OkOnly)
        ElseIf Gorsifirla() = 1 Or Gorsifirla() = 5 Then
            ' When the password rule already passes, the user is asked once, and a Yes sets
            ' onaylandi.
            If Sifre_reg.dosyasifreonay = sifrekaydi Or Not Sifrevarmi Then
                Sifre_reg.mesaj = CStr(MsgBox("MUKAYESELİ VERİLERİNİZ SİLİNECEK DEVAM ETMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MUKAYESELİ SIFIRLA"))
                If Sifre_reg.mesaj = vbYes Then
                    onaylandi = True
                End If
            End If
            ' This is reached both when a password is needed and when the first prompt got No. In
            ' either case Gorduzelt runs, the password is rechecked, and the confirmation is asked
            ' again.
            If Not onaylandi Then
                Gorduzelt()
                If Sifre_reg.dosyasifreonay <> sifrekaydi Then
                    Exit Sub
                End If
                Sifre_reg.mesaj = CStr(MsgBox("MUKAYESELİ VERİLERİNİZ SİLİNECEK DEVAM ETMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "MUKAYESELİ SIFIRLA"))
                If Sifre_reg.mesaj <> vbYes Then
                    Exit Sub
                End If
            End If
            ' Form1 serves as a three-step progress display: 1 before deleting, 2 before
            ' rebuilding, and 3 when done.
            My.Forms.Form1.Show()
            My.Forms.Form1.ProgressBar1.Maximum = 3
            My.Forms.Form1.ProgressBar1.Value = 1
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
                If Not Ag_baglanti.bagyokdevam Then
                    ' Form1 is closed on every exit path after it has been shown, so the progress
                    ' window does not stay open.
                    My.Forms.Form1.Close()
                    Exit Sub
                End If
            End If
            ' File.Delete raises no error for a missing file, so a job that has only some of these
            ' 18 comparative files is still reset.
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\kesinsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\insmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purinsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purinsbirmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mahinsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mahalinsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mahal3insmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\metinsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\metisinsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\deminsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\demgoninsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\tarifinsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ek1insmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ek1kesinsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ek2insmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ek2kesinsmuk.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mukayeseins.met")
            File.Delete(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mukayesebirimins.met")
            ' This is evaluated after the deletions, so the result reflects the job with its
            ' comparative files removed.
            If Gorsifirla() = 0 Then
                g = True
            End If
            My.Forms.Form1.ProgressBar1.Value = 2
            ' Clears any error left by the deletes, so the check after the copy reports only open,
            ' read and write failures.
            Err.Clear()
            ' Both files are opened for random access with 200-byte records. The source is copied
            ' record by record into the temporary icsonins1.met, which then replaces it.
            FileOpen(23, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            FileOpen(24, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            Sifre_reg.kayitno = 1
            Do
                ' Reset to a single space before each read, so once EOF reports the end of the
                ' source, the remaining records up to 50 are written as a blank.
                Sifre_reg.Karsilasma = " "
                If Not EOF(23) Then
                    FileGet(23, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                End If
                ' Overrides are chosen by record number. Records 18 and 28 are always written as
                ' "0". Records 10 and 16 become " " and record 32 becomes "0" only when g is True.
                ' For example, record 10 with g False falls through to the Else branch and is
                ' copied unchanged.
                If g And Sifre_reg.kayitno = 10 Then
                    FilePut(24, " ", Sifre_reg.kayitno)
                ElseIf g And Sifre_reg.kayitno = 16 Then
                    FilePut(24, " ", Sifre_reg.kayitno)
                ElseIf Sifre_reg.kayitno = 18 Then
                    FilePut(24, (0).ToString(), Sifre_reg.kayitno)
                ElseIf Sifre_reg.kayitno = 28 Then
                    FilePut(24, (0).ToString(), Sifre_reg.kayitno)
                ElseIf g And Sifre_reg.kayitno = 32 Then
                    FilePut(24, (0).ToString(), Sifre_reg.kayitno)
                ElseIf Sifre_reg.kayitno = 33 And Gorsifirla() = 0 Then
                    FilePut(24, (0).ToString(), Sifre_reg.kayitno)
                Else
                    FilePut(24, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                End If
                Sifre_reg.kayitno = Sifre_reg.kayitno + 1
            Loop While Sifre_reg.kayitno <= 50
            FileClose(23)
            FileClose(24)
            ' An error here returns before the original is deleted, so icsonins.met keeps its
            ' previous contents.
            If Err.Number <> 0 Then
                My.Forms.Form1.Close()
                MsgBox("İnşaat Mukayeseliniz Sıfırlanamadı.", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' On Error Resume Next is active here. If Kill fails, the Rename is skipped, and the
            ' original summary file is left as it was.
            Kill(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
            If Err.Number <> 0 Then
                My.Forms.Form1.Close()
                MsgBox("İnşaat Mukayeseliniz Sıfırlanamadı.", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' The rebuilt temporary file takes the original name, which completes the replacement
            ' of icsonins.met.
            Rename(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
            If Err.Number <> 0 Then
                My.Forms.Form1.Close()
                MsgBox("İnşaat Mukayeseliniz Sıfırlanamadı.", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            My.Forms.Form1.ProgressBar1.Value = 3
            My.Forms.Form1.Close()
            MsgBox("İnşaat Mukayeseliniz Sıfırlandı.", MsgBoxStyle.OkOnly)
        End If
    End Sub
#End Region

End Class
