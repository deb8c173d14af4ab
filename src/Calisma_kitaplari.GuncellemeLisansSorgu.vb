' Decides what kind of comparison a job folder holds, and runs two web exchanges that can download
' a data file into the application's startup folder. Gorsifirla looks for marker files and returns
' a kind code. The update button asks the user to confirm and then calls Guncel. Lisansnosorgula
' and Lisansnosorgulama each POST the processor, mainboard and phone values to a web service and
' keep the reply in the shared karsilas field. Depending on that reply, each either shows a
' message or downloads a file and calls Guncel, moving Form1's progress bar through steps 1–8 and
' 9–16.
Imports System.Data.SQLite
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the comparison kind found in the job folder. 1–4 are the ins, tes, elk and ris
    ''' comparisons, and 5–8 are their unit-price variants. 0 means none was found, the network
    ''' check failed or a file check raised an error.
    ''' </summary>
    Public Function Gorsifirla() As Byte
        ' Errors from Agbag are ignored here, so the function relies only on the bagyokdevam flag
        ' to learn whether the network check failed.
        On Error Resume Next
        Gorsifirla = 0
        ' The network check runs only when bilgisayar_sec is exactly "KULLANICI". For any other
        ' value the folder is probed straight away.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Function
            End If
        End If
        ' From here on, any runtime error jumps to DosyaHatasi, so a failing Dir call yields 0
        ' instead of propagating to the caller.
        On Error GoTo DosyaHatasi
        ' The groups are tested in order and the first group with any matching file wins. A folder
        ' holding both insmuk.met and tesmuk.met returns 1. VB's Or does not short-circuit, so all
        ' seven Dir calls in a group run even after one matches.
        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purinsmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "insmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "metinsmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "deminsmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "ek1insmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "ek2insmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseins.met") <> "" Then
            Gorsifirla = 1
            Exit Function
        End If
        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purtesmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "tesmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "mettesmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "ek1tesmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetes.met") <> "" Then
            Gorsifirla = 2
            Exit Function
        End If

        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purelkmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "elkmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "metelkmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "ek1elkmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelk.met") <> "" Then
            Gorsifirla = 3
            Exit Function
        End If

        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purrismuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "rismuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "metrismuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "ek1rismuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseris.met") <> "" Then
            Gorsifirla = 4
            Exit Function
        End If

        ' The unit-price groups are reached only after all four plain groups have missed. A folder
        ' with both purinsmuk.met and purinsbirmuk.met therefore returns 1, not 5.
        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purinsbirmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesebirimins.met") <> "" Then
            Gorsifirla = 5
            Exit Function
        End If

        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purtesbirmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetesbirim.met") <> "" Then
            Gorsifirla = 6
            Exit Function
        End If


        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purelkbirmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelkbirim.met") <> "" Then
            Gorsifirla = 7
            Exit Function
        End If

        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purrisbirmuk.met") <> "" Or
        Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeserisbirim.met") <> "" Then
            Gorsifirla = 8
            Exit Function
        End If
        ' No group matched, so the function returns the 0 it was given at the start.
        Exit Function
DosyaHatasi:
        Gorsifirla = 0
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Any failure while opening or raising the help form is silently skipped.
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
    End Sub
    Private Sub Guncelleme_Click(sender As Object, e As EventArgs) Handles Guncelleme.Click
        On Error Resume Next
        ' Answering No ends the click before anything is shown or any update is started.
        mesaj = MsgBox("GÜNCELLEME İÇİN BAĞLANTI KURULACAK, DEVAM ETMEK İSTİYORMUSUNUZ?", vbYesNo + vbQuestion, "VERİ BANKASI GÜNCELLEME")
        If mesaj = vbNo Then
            Exit Sub
        End If
        Emailform.Show()
        Emailform.BringToFront()
        Guncel()
    End Sub

    Public Sub Lisansnosorgula()
        Dim webclient As New System.Net.WebClient
        ' Appends the middle of asduetervvbe to Telefon_kayit, dropping its first 53 and last 16
        ' characters. A 80-character value gives Substring(53, 11). This runs before the Try, so a
        ' value shorter than 69 characters makes Substring throw to the caller. Each call appends
        ' again.
        Telefon_kayit = Telefon_kayit + asduetervvbe.Substring(53, Len(asduetervvbe) - (53 + 16))
        Try
            Form1.Show()
            ' Maximum 30 covers this method's steps 1–8 and the 9–16 that Lisansnosorgulama
            ' continues with.
            Form1.ProgressBar1.Maximum = 30
            Form1.ProgressBar1.Value = 1
            karsilas = ""
            Dim encoding As New System.Text.UTF8Encoding
            ' Values are joined into a form-encoded body as they are. Lisansnosorgulama sends the
            ' same three fields plus licence.
            Dim postData As String = "cpuserino=" & Islemci_Serisifre & "&mainboard=" & MB_Serisifre & "&telefon=" & Telefon_kayit
            Dim byteData As Byte() = encoding.GetBytes(postData)
            Form1.ProgressBar1.Value = 2
            Dim postReq As System.Net.WebRequest = System.Net.WebRequest.Create("https://api.license.example/api/Odeme/Guncelizin/")
            Form1.ProgressBar1.Value = 3
            postReq.Method = "POST"
            postReq.ContentType = "application/x-www-form-urlencoded"
            postReq.ContentLength = byteData.Length
            Form1.ProgressBar1.Value = 4
            Dim postreqstream As Stream = postReq.GetRequestStream()
            postreqstream.Write(byteData, 0, byteData.Length)
            postreqstream.Close()
            Form1.ProgressBar1.Value = 5
            Dim postresponse As System.Net.WebResponse = postReq.GetResponse()
            Dim postreqreader As StreamReader = New StreamReader(postresponse.GetResponseStream(), encoding)
            Dim durum As String

            durum = postreqreader.ReadToEnd()
            Form1.ProgressBar1.Value = 6
            ' karsilas is a shared field, so the cleaned reply stays readable by other code after
            ' this method returns.
            karsilas = Kelime_duzelt(durum)
            ' These four replies end the exchange with a purchase message and open the pricing
            ' page. Nothing is downloaded.
            If karsilas = "Baglanti Hatasi" Or karsilas = "Bir hata olustu" Or karsilas = "Telefon Yok" Or karsilas = "Yükleme Hakkınız Yoktur." Then
                Form1.Close()
                MsgBox("Birim Fiyat Kitablarını Satın Alınız.", MsgBoxStyle.Critical)
                System.Diagnostics.Process.Start("www.license.example/Sayfalar/FiyatVeGereksinim")
                Exit Sub
            End If
            Form1.ProgressBar1.Value = 7
            ' A phone/computer mismatch opens the Numara form instead of downloading.
            If karsilas = "Telefon Var Bilgisayar Yok" Or karsilas = "Telefon Numarasi Eslesmiyor" Then
                Form1.Close()
                Numara.Show()
                Numara.BringToFront()
                Exit Sub
            Else
                ' Any other reply is treated as a download descriptor. The 13 characters at index
                ' 71 name the local file, and everything except the last 13 characters is the
                ' remote folder. For an 84-character reply both the name and the dropped tail are
                ' characters 71–83, leaving the first 71 as the folder. A reply shorter than 84
                ' characters throws and lands in the Catch.
                If Dir(Application.StartupPath & "\" & karsilas.Substring(71, 13) & ".s3db") <> "" Then
                    Kill(Application.StartupPath & "\" & karsilas.Substring(71, 13) & ".s3db")
                End If
                Form1.ProgressBar1.Value = 8
                ' The remote .msi is saved under a .s3db name. Deleting any existing copy first
                ' keeps the download from clashing with an old file.
                webclient.DownloadFile("https://license.example/Assets/Setups/" & karsilas.Substring(0, Len(karsilas) - 13) & "/" & karsilas.Substring(71, 13) & ".msi", Application.StartupPath & "\" & karsilas.Substring(71, 13) & ".s3db")
                Guncel()
            End If
        Catch
            ' Any failure in the request, reading or download closes the progress form and shows
            ' one generic error.
            Form1.Close()
            MsgBox("Hata Oluştu.", MsgBoxStyle.Critical)

        End Try
    End Sub

    Public Sub Lisansnosorgulama()

        Dim webclient As New System.Net.WebClient
        Try
            ' The progress bar is not shown or resized here. Numbering continues from
            ' Lisansnosorgula's steps at 9.
            Form1.ProgressBar1.Value = 9
            karsilas = ""
            Dim datam As String
            datam = ""
            Dim encoding As New System.Text.UTF8Encoding
            Dim postData As String = "licence=" & Lisans_No & "&cpuserino=" & Islemci_Serisifre & "&mainboard=" & MB_Serisifre & "&telefon=" & Telefon_kayit
            Dim byteData As Byte() = encoding.GetBytes(postData)
            Form1.ProgressBar1.Value = 10

            Dim postReq As System.Net.WebRequest = System.Net.WebRequest.Create("https://api.license.example/api/Odeme/LisansHakki/")
            Form1.ProgressBar1.Value = 11
            postReq.Method = "POST"
            postReq.ContentType = "application/x-www-form-urlencoded"
            postReq.ContentLength = byteData.Length
            Form1.ProgressBar1.Value = 12
            Dim postreqstream As Stream = postReq.GetRequestStream()
            postreqstream.Write(byteData, 0, byteData.Length)
            postreqstream.Close()
            Form1.ProgressBar1.Value = 13
            Dim postresponse As System.Net.WebResponse = postReq.GetResponse()
            Dim postreqreader As StreamReader = New StreamReader(postresponse.GetResponseStream(), encoding)
            Dim durum As String

            durum = postreqreader.ReadToEnd()
            Form1.ProgressBar1.Value = 14

            karsilas = Kelime_duzelt(durum)
            ' Only these five replies are copied into datam. Any other non-empty reply is taken as
            ' a download descriptor, sliced the same way as in Lisansnosorgula.
            If karsilas = "Lisans numarasi hatali" Or karsilas = "Lisans hakki tukenmis" Or karsilas = "Baglanti Hatasi" _
                       Or karsilas = "Bir hata olustu" Or karsilas = "Lisans ile telefon eslesmiyor" Then
                datam = karsilas
            End If

            ' An empty reply skips the download and, like "Lisans numarasi hatali", "Baglanti
            ' Hatasi" and "Bir hata olustu", falls through to the final Else message.
            If karsilas <> "" And datam = "" Then
                If datam = "" Then
                    If Dir(Application.StartupPath & "\" & karsilas.Substring(71, 13) & ".s3db") <> "" Then
                        Kill(Application.StartupPath & "\" & karsilas.Substring(71, 13) & ".s3db")
                    End If
                    Form1.ProgressBar1.Value = 15

                    webclient.DownloadFile("https://license.example/Assets/Setups/" & karsilas.Substring(0, Len(karsilas) - 13) & "/" & karsilas.Substring(71, 13) & ".msi", Application.StartupPath & "\" & karsilas.Substring(71, 13) & ".s3db")
                    ' Here the progress form is closed before Guncel runs.
                    Form1.Close()
                    Guncel()

                End If

            ElseIf datam = "Lisans hakki tukenmis" Then
                MsgBox("Yükleme Hakkınız Kalmamıştır. Birim Fiyat Kitablarını Satın Alınız.", MsgBoxStyle.Critical)
                System.Diagnostics.Process.Start("www.license.example/Sayfalar/FiyatVeGereksinim")
            ElseIf datam = "Lisans ile telefon eslesmiyor" Then
                MsgBox("Telefon Numarası Yanlış. Birim Fiyat Kitablarını Satın Alınız.", MsgBoxStyle.Critical)
                System.Diagnostics.Process.Start("www.license.example/Sayfalar/FiyatVeGereksinim")

            Else
                MsgBox("Yükleme Hakkınız Yoktur. Birim Fiyat Kitablarını Satın Alınız.", MsgBoxStyle.Critical)
                System.Diagnostics.Process.Start("www.license.example/Sayfalar/FiyatVeGereksinim")

            End If
            ' This step is also reached after the three failure messages. On those paths Form1
            ' stays open.
            Form1.ProgressBar1.Value = 16
        Catch
            ' Network, parsing or download failures all end here with the same generic message.
            Form1.Close()
            MsgBox("Hata Oluştu.", MsgBoxStyle.Critical)
        End Try

    End Sub

End Class
