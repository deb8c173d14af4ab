' Two click handlers reset the comparison ("MUKAYESELİ") data of the selected job,
' Tekmuksifir_Click for the Tesisat side and Elekmuksifir_Click for the Elektrik side, and both
' follow the same steps. Each one refuses while Yedekcik is visible or no job is chosen, allows a
' reset only for certain Gorsifirla() codes after a password check, and uses Form1 as a three-step
' progress bar. The reset deletes a fixed set of .met files in the folder built from
' galrotiadosyayolu, DosyaAdlari and isinadi. It then rewrites records 1 to 50 of icsonins.met
' through a temporary copy, blanking or zeroing selected records. kayitno, Karsilasma and mesaj
' are not local, so their values are shared with other code in the class.
Imports System.IO

Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    Private Sub Tekmuksifir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tekmuksifir.Click
        Dim g As Boolean
        ' Every failing statement is skipped and the next one runs, including file deletes and the
        ' rename below; a failed open or copy of icsonins.met ends the sub before the original goes.
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        ' While the backup panel is visible, no reset happens; the panel is highlighted so the
        ' user sees what must be closed first.
        If Yedekcik.Visible = True Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        ElseIf Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
            Exit Sub
        End If
        ' Or evaluates both operands, so Gorsifirla() runs twice here; only codes 2 and 6 reach
        ' the reset, and any other value ends the sub with no message.
        If Gorsifirla() = 2 Or Gorsifirla() = 6 Then
            ' If the password is already confirmed or none is set, one Yes jumps straight to
            ' Sifirla; a No or a mismatch falls through to Gorduzelt().
            If dosyasifreonay = sifrekaydi Or Sifrevarmi = False Then
                mesaj = MsgBox("MUKAYESELİ VERİLERİNİZ SİLİNECEK DEVAM ETMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MUKAYESELİ SIFIRLA")
                If mesaj = vbYes Then
                    GoTo Sifirla
                End If
            End If
            ' After Gorduzelt(), the reset goes on only if dosyasifreonay now equals sifrekaydi
            ' and the user answers Yes to the same prompt a second time.
            Gorduzelt()
            If dosyasifreonay <> sifrekaydi Then Exit Sub
            mesaj = MsgBox("MUKAYESELİ VERİLERİNİZ SİLİNECEK DEVAM ETMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MUKAYESELİ SIFIRLA")
            If mesaj = vbYes Then

            Else
                Exit Sub
            End If
            '********************************************************
Sifirla:
            ' Progress steps are 1 at start, 2 after the deletes and 3 after icsonins.met is
            ' replaced; every exit path from here on closes Form1.
            Form1.Show()
            Form1.ProgressBar1.Maximum = 3
            Form1.ProgressBar1.Value = 1
            ' For "KULLANICI", Agbag() must leave bagyokdevam True, or the sub ends before any
            ' file is touched.
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
                If bagyokdevam = False Then
                    Form1.Close()
                    Exit Sub
                End If
            End If

            ' File.Delete does not fail on a missing file, so a job that lacks some of these
            ' fourteen files is still reset.
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kestesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesbirmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahtesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahaltesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahal3tesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mettesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metistesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tariftesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1tesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1kestesmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetes.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetesbirim.met")

            ' g comes from a fresh Gorsifirla() call made after the deletes; when it returns 0,
            ' records 10, 16 and 32 are reset as well.
            If Gorsifirla() = 0 Then
                g = True
            End If
            Form1.ProgressBar1.Value = 2
            ' Clearing Err here keeps delete failures from counting against the copy check below.
            Err.Clear()
            ' icsonins1.met is a scratch file with 200-byte records; if it already exists, its
            ' records 1 to 50 are overwritten.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200) '200 byte kullanacağını belirtiyoruz
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200) '200 byte kullanacağını belirtiyoruz
            kayitno = 1
            Do
                ' Resetting Karsilasma on each pass means a record past the end of icsonins.met is
                ' written as a single space, not as the previous record's value.
                Karsilasma = " "
                If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                ' Example: with g True, records 10 and 16 become " ", 19, 29 and 32 become "0", 34
                ' becomes "0" if Gorsifirla() returns 0 again, and the other 44 are copied; with g
                ' False, only 19 and 29 are zeroed, plus 34 when that call returns 0.
                If g = True And kayitno = 10 Then
                    FilePut(24, " ", kayitno)
                ElseIf g = True And kayitno = 16 Then
                    FilePut(24, " ", kayitno)
                ElseIf kayitno = 19 Then
                    FilePut(24, 0.ToString, kayitno)
                ElseIf kayitno = 29 Then
                    FilePut(24, 0.ToString, kayitno)
                ElseIf g = True And kayitno = 32 Then
                    FilePut(24, 0.ToString, kayitno)
                ElseIf kayitno = 34 And Gorsifirla() = 0 Then
                    FilePut(24, 0.ToString, kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            FileClose(23)
            FileClose(24)
            ' On error, Form1 closes and no success message appears; icsonins1.met stays where it
            ' was written.
            If Err.Number <> 0 Then
                Form1.Close()
                Exit Sub
            End If
            ' These two steps run after the error check, so a failure in them is skipped silently
            ' and the success message still shows.
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Form1.ProgressBar1.Value = 3
            Form1.Close()
            '********************************************************
            MsgBox("Tesisat Mukayeseliniz Sıfırlandı.")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as Tekmuksifir_Click, but it uses Gorsifirla() codes 3 and 7, the "elk" file set,
    ''' and records 20, 30 and 35 in place of 19, 29 and 34.
    ''' </summary>
    Private Sub Elekmuksifir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Elekmuksifir.Click
        Dim g As Boolean
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Yedekcik.Visible = True Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        ElseIf Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
            Exit Sub
        End If
        ' Both Gorsifirla() calls run; only 3 or 7 lead to a reset.
        If Gorsifirla() = 3 Or Gorsifirla() = 7 Then
            If dosyasifreonay = sifrekaydi Or Sifrevarmi = False Then
                mesaj = MsgBox("MUKAYESELİ VERİLERİNİZ SİLİNECEK DEVAM ETMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MUKAYESELİ SIFIRLA")
                If mesaj = vbYes Then
                    GoTo Sifirla
                End If
            End If
            ' Continuing needs a password match after Gorduzelt() plus a second Yes.
            Gorduzelt()

            If dosyasifreonay <> sifrekaydi Then Exit Sub
            mesaj = MsgBox("MUKAYESELİ VERİLERİNİZ SİLİNECEK DEVAM ETMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "MUKAYESELİ SIFIRLA")
            If mesaj = vbYes Then

            Else
                Exit Sub
            End If
            '********************************************************
Sifirla:
            Form1.Show()
            Form1.ProgressBar1.Maximum = 3
            Form1.ProgressBar1.Value = 1
            If bilgisayar_sec = "KULLANICI" Then
                ' bagyokdevam must be True after Agbag() for the reset to go on.
                Agbag()
                If bagyokdevam = False Then
                    Form1.Close()
                    Exit Sub
                End If
            End If

            ' Only this side's comparison files are removed; the Tesisat files stay.
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "keselkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "elkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelkbirmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahelkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahalelkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahal3elkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metelkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metiselkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tarifelkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1elkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1keselkmuk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelk.met")
            File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelkbirim.met")

            ' g is taken from a Gorsifirla() call made after the deletes.
            If Gorsifirla() = 0 Then
                g = True
            End If
            Form1.ProgressBar1.Value = 2
            '********************************************************


            Err.Clear()
            ' icsonins1.met is rebuilt from icsonins.met record by record, 200 bytes each.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200) '200 byte kullanacağını belirtiyoruz
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200) '200 byte kullanacağını belirtiyoruz
            kayitno = 1
            Do
                Karsilasma = " "
                If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                ' Example: with g True, 10 and 16 become " ", 20, 30 and 32 become "0", 35 becomes
                ' "0" if Gorsifirla() returns 0, and 44 records are copied; records 10, 16 and 32
                ' are the same ones the Tesisat handler resets.
                If g = True And kayitno = 10 Then
                    FilePut(24, " ", kayitno)
                ElseIf g = True And kayitno = 16 Then
                    FilePut(24, " ", kayitno)
                ElseIf kayitno = 20 Then
                    FilePut(24, 0.ToString, kayitno)
                ElseIf kayitno = 30 Then
                    FilePut(24, 0.ToString, kayitno)
                ElseIf g = True And kayitno = 32 Then
                    FilePut(24, 0.ToString, kayitno)
                ElseIf kayitno = 35 And Gorsifirla() = 0 Then
                    FilePut(24, 0.ToString, kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            FileClose(23)
            FileClose(24)
            ' A failed open, read or write keeps the original icsonins.met.
            If Err.Number <> 0 Then
                Form1.Close()
                Exit Sub
            End If
            ' The copy replaces the original only after the error check; failures here are
            ' skipped.
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Form1.ProgressBar1.Value = 3
            Form1.Close()
            '********************************************************
            MsgBox("Elektrik Mukayeseliniz Sıfırlandı.")
        End If
    End Sub

End Class
