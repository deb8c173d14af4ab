Imports System.Data.OleDb
Imports AxMSFlexGridLib
Imports System.Data.SQLite
Imports System.Net
Module Ag_baglanti
    Public agbaglansoru As Byte
    Public bilgisayar_sec, kulad, kulsifre, anabiladi As String
    ''' <summary>
    ''' Set by Agbag and Baglantinasil: True only when the expected folder was found, False after
    ''' any failed check or local fallback.
    ''' </summary>
    Public bagyokdevam As Boolean
    ''' <summary>
    ''' Checks for the "Galrotia Dosyalar" folder under galrotiadosyayolu; if it is missing, maps
    ''' the Share folder on the machine named in anabiladi with the stored user and password, then
    ''' checks the folder again.
    ''' </summary>
    Public Sub Agbag()
        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar\", FileAttribute.Directory) = "" Then
            ' Shell hides the window and waits up to 10000 ms for net use to finish, so the second
            ' Dir check sees the result of the mapping.
            Shell("Net Use " & Tirnakla("\\" & anabiladi & "\" & "Share") & " /user:" & Tirnakla(kulad) & " " & Tirnakla(kulsifre), AppWinStyle.Hide, True, 10000)
        End If
        ' If the folder is found, the sub exits with bagyokdevam True; otherwise it falls through
        ' to the error message.
        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar\", FileAttribute.Directory) <> "" Then
            bagyokdevam = True
            Exit Sub
        End If
        MsgBox("AĞ BAĞLANTINIZ YOK", vbCritical, "BAĞLANTI DURUMU")
        bagyokdevam = False
    End Sub

    Private Function Tirnakla(ByVal deger As String) As String
        ' Wraps the value in quotes and escapes inner quotes, so names with spaces stay one
        ' argument; for example, ab"c becomes "ab\"c".
        Return """" & Replace(deger, """", "\""") & """"
    End Function

    ''' <summary>
    ''' Return codes: 4 means the folder exists, 3 means the user chose a local backup, and 2 means
    ''' the user declined. Code 1 is set first and then replaced by the answer.
    ''' </summary>
    Public Function Baglantinasil() As Byte
        ' With On Error Resume Next, any failing step, such as MkDir, is skipped silently and the
        ' current code is still returned.
        On Error Resume Next
        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi, FileAttribute.Directory) = "" Then
            Baglantinasil = 1
            bagyokdevam = False
            mesaj = MsgBox("Dosyaya bağlantı sağlanamadı, Girdiğiniz veriler varsa, Şu anda üzerinde çalıştığınız sayfayı yedeklemek istermisiniz?", vbQuestion + vbYesNo, "Yedekleme İzni")
            If mesaj = vbYes Then
                Baglantinasil = 3
                bagyokdevam = False
                ' Points the shared path global at a local "Veriler kayip" folder under the
                ' startup directory, so paths built later from galrotiadosyayolu resolve there.
                galrotiadosyayolu = Application.StartupPath & "\Veriler kayip"

                If Dir(Application.StartupPath & "\Veriler kayip\" & "Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi, FileAttribute.Directory) = "" Then
                    MkDir(Application.StartupPath & "\Veriler kayip\" & "Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi)
                End If
            ElseIf mesaj = vbNo Then
                Baglantinasil = 2
                bagyokdevam = False
            End If
        ElseIf Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi, FileAttribute.Directory) <> "" Then
            Baglantinasil = 4
            bagyokdevam = True
        End If
    End Function

    Public Sub Yardimhakkinda()
        MsgBox("GALROTIA " & Application.ProductVersion & " Program Yapımcısı: Ahmet Kaya  " & Application.CompanyName & " Yasal Uyarı: Bu programın kopyalanması, değiştirilmesi yasaktır. Website: http://www.estimate-app.example")
    End Sub


    Public Sub Versiyongun()
        Dim wc As New WebClient()

        Try
            Form1.Show()
            Form1.ProgressBar1.Maximum = 5
            Form1.ProgressBar1.Value = 1
            Dim surum As String = wc.DownloadString("https://estimate-app.example/Assets/Setups/Galrotia_ver.txt")
            Form1.ProgressBar1.Value = 2
            ' This is a plain string comparison, so any difference, not only a higher version,
            ' offers the update.
            If Application.ProductVersion <> surum Then
                mesaj = MsgBox("Uygulamanızın yeni versiyonu var, Güncellemek İstermisiniz? (Verilerinizi kaydetmeyi unutmayın, uygulamanız kapanacaktır.)", vbYesNo + vbQuestion, "Güncelleme İzni")
                If mesaj = vbYes Then
                    ' Removes an earlier installer so the download writes a fresh copy.
                    If Dir(Application.StartupPath & "\Galrotia_versiyon.exe") <> "" Then
                        Kill(Application.StartupPath & "\Galrotia_versiyon.exe")
                    End If
                    Form1.ProgressBar1.Value = 3
                    wc.DownloadFile("https://estimate-app.example/Assets/Setups/Galrotia_versiyon.exe", Application.StartupPath & "\Galrotia_versiyon.exe")
                    Dim GuncellemeUygula As String
                    GuncellemeUygula = Application.StartupPath & "\Galrotia_versiyon.exe"
                    Form1.ProgressBar1.Value = 4
                    If System.IO.File.Exists(GuncellemeUygula) Then
                        Process.Start(GuncellemeUygula)
                    End If
                    Form1.ProgressBar1.Value = 5
                    ' After the installer starts, End stops the whole application.
                    Form1.Close()
                    End
                End If
            Else
                Form1.ProgressBar1.Value = 5
                Form1.Close()
                MsgBox("Güncellenecek Versiyon Yok.")
            End If
            Form1.Close()
        Catch ex As Exception
            ' Any download or file error closes the progress form and shows the exception message.
            Form1.Close()
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Module
