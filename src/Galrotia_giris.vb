Imports System.ComponentModel
Imports System.Security.Principal
Imports System.IO
Imports System.Management

''' <summary>
''' Login form. At load it prepares the data file named after the processor key, then checks the
''' typed user name and password against fixed-size records read from dosyaadi.
''' </summary>
Public Class Galrotia_giris
    ''' <summary>
    ''' kullanici is the record buffer that FileGet fills in both login handlers, so its layout has
    ''' to match the records as they were written, because reading is by position.
    ''' </summary>
    Dim kullanici As New Sifre_reg.Kayit
    Private Sub Galrotia_giris_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The copy that started an elevated one stops here, so the two don't work on the same files.
        If AdminRelauncher() Then Exit Sub
        ' After this, a failed WMI query or file operation is skipped and loading goes on, so a
        ' value that can't be read stays empty for the checks that follow.
        On Error Resume Next
        ' Both this call and the fallback read SerialNumber from Win32_BaseBoard, so the fallback
        ' only helps when the first query failed.
        Girissifre.MB_Serisifre = Trim(AnaKartSerial())
        If Trim(Girissifre.MB_Serisifre) = "" Then
            Girissifre.MB_Serisifre = Trim(SystemSerialNumber())
        End If
        ' islemciSerial drops the first character of ProcessorId, and so does CpuId on a
        ' single-processor machine. For example, "ABC" becomes "BC" either way, so the key is the
        ' same whichever route succeeds there.
        Girissifre.Islemci_Serisifre = islemciSerial()
        If Trim(Girissifre.Islemci_Serisifre) = "" Then
            Girissifre.Islemci_Serisifre = Trim(CpuId())
        End If
        ' Activated first runs after Load, when the form is shown, so dosyaadi has to be set here
        ' before Activated reads it.
        dosyaadi = Application.StartupPath + "\Veri\" + "kayitlar" + ".met"
        ' A present merinonyet.met is taken as new data. It replaces <key>.s3db unless that file's
        ' write-time text still equals the stored "Veri Tarihi" value, and the new write time is
        ' then saved both to My.Settings and through DegerYaz.
        If Dir(Application.StartupPath + "\merinonyet.met") <> "" Then
            If Dir(Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db") <> "" Then
                ' The dates are compared as DateTime.ToString text, so a match depends on the
                ' current culture formatting them the same way as when they were stored.
                If DegerOku("Veri Tarihi", "") <> "" And File.GetLastWriteTime(Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db").ToString <> DegerOku("Veri Tarihi", "") Then
                    Kill(Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db")
                End If
            End If
            If Dir(Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db") = "" Then
                My.Computer.FileSystem.RenameFile(Application.StartupPath + "\merinonyet.met", Girissifre.Islemci_Serisifre + ".s3db")
                My.Settings.Pvyer_odem = Girissifre.Islemci_Serisifre
                My.Settings.Save()
                My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db").ToString
                My.Settings.Save()
                DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
            End If
        End If
        ' This removes the .met file when it wasn't renamed, for example because a .s3db with a
        ' matching date was kept.
        If Dir(Application.StartupPath + "\merinonyet.met") <> "" Then Kill(Application.StartupPath + "\merinonyet.met")
        ' When the processor key differs from the one saved in Pvyer_odem, the data file under the
        ' old key is renamed to the new key, so the data stays reachable.
        If Dir(Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db") = "" Then
            If Dir(Application.StartupPath + "\" + My.Settings.Pvyer_odem + ".s3db") <> "" Then
                My.Computer.FileSystem.RenameFile(Application.StartupPath + "\" + My.Settings.Pvyer_odem + ".s3db", Girissifre.Islemci_Serisifre + ".s3db")
                My.Settings.Pvyer_odem = Girissifre.Islemci_Serisifre
                My.Settings.Save()
            End If
        End If
        ' The data file's write time is never left older than galrotia.exe. If the exe is newer,
        ' the file is stamped with the exe's time, and that text is stored again so the check
        ' above still matches on the next start.
        If File.GetLastWriteTime(Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db") < File.GetLastWriteTime(Application.StartupPath + "\galrotia.exe") Then
            File.SetLastWriteTime(Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db", File.GetLastWriteTime(Application.StartupPath + "\galrotia.exe"))
            My.Settings.Vyazimtarih = File.GetLastWriteTime(Application.StartupPath + "\" + Girissifre.Islemci_Serisifre + ".s3db").ToString
            My.Settings.Save()
            DegerYaz("Veri Tarihi", My.Settings.Vyazimtarih)
        End If
        ' This only runs when an all-users desktop Galrotia.lnk exists. That shortcut and any
        ' Galrotia-.lnk there are removed, and a Galrotia-.lnk to galrotia.exe is created on the
        ' current user's desktop. WindowStyle 1 opens it as a normal window.
        If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonDesktopDirectory) + "\Galrotia.lnk") Then
            File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.CommonDesktopDirectory) + "\Galrotia.lnk")
            If File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.CommonDesktopDirectory) + "\Galrotia-.lnk") Then File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.CommonDesktopDirectory) + "\Galrotia-.lnk")
            Dim wso As Object = CreateObject("WScript.Shell")
            Dim wsLnk As Object = wso.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Galrotia-.lnk")
            wsLnk.TargetPath = Application.StartupPath + "\galrotia.exe"
            wsLnk.WindowStyle = 1
            wsLnk.Save()
        End If
    End Sub
    ''' <summary>
    ''' Other forms are reached by hiding this one, so closing it ends the whole program.
    ''' </summary>
    Private Sub Galrotia_giris_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        End
    End Sub
    ''' <summary>
    ''' Returns the first board's SerialNumber, or an empty string when the query fails or returns
    ''' nothing.
    ''' </summary>
    Private Function AnaKartSerial() As String
        On Error Resume Next
        Dim Seri_No As String = String.Empty

        Dim searcher As New Management.ManagementObjectSearcher(
            "SELECT * FROM Win32_BaseBoard")

        Dim info As Management.ManagementObjectCollection = searcher.Get
        For Each obj As Management.ManagementObject In info
            Seri_No = obj("SerialNumber")
            Exit For
        Next
        Return Seri_No
    End Function
    ''' <summary>
    ''' Returns an empty string when there are no board instances or when reading fails.
    ''' </summary>
    Private Function SystemSerialNumber() As String
        On Error Resume Next
        Dim serialno As String = ""
        Dim mos As New ManagementClass("Win32_BaseBoard")
        Dim moc As ManagementObjectCollection = mos.GetInstances()
        If moc.Count > 0 Then
            serialno = moc(0)("SerialNumber")

            If serialno.Length > 0 Then
                serialno = serialno.Substring(0)

            End If
        End If
        Return serialno
    End Function
    ''' <summary>
    ''' Only the first processor is read. For example, a ProcessorId of "ABCDEF" returns "BCDEF",
    ''' and an empty id returns an empty string.
    ''' </summary>
    Private Function islemciSerial() As String
        On Error Resume Next
        Dim retVal As String = String.Empty
        Dim query As String = "SELECT ProcessorId FROM Win32_Processor"
        Dim searcher As New ManagementObjectSearcher(query)
        Dim info As ManagementObjectCollection = searcher.Get()
        For Each obj As ManagementObject In info
            retVal = obj("ProcessorId")
            If retVal.Length > 0 Then
                retVal = retVal.Substring(1)
                Exit For 'bir tane okumak yeterli
            Else
                Exit For
            End If
        Next

        Return retVal
    End Function
    Private Function CpuId() As String
        On Error Resume Next
        Dim computerName As String = "."
        Dim wmi As Object = GetObject("winmgmts:" _
        & "{impersonationLevel=impersonate}!\\" _
        & computerName & "\root\cimv2")

        Dim processors As Object = wmi.ExecQuery("Select * from" _
        & " Win32_Processor")

        Dim cpu_ids As String = ""
        ' With processors "ABC" and "DEF" this builds ", ABC, DEF", and Substring(3) then gives
        ' "BC, DEF".
        For Each cpu As Object In processors

            cpu_ids = cpu_ids & ", " & cpu.ProcessorId

        Next cpu
        If cpu_ids.Length > 0 Then
            'ilk değer boş olduğundan onu atlamak için yaptık.
            cpu_ids = cpu_ids.Substring(3)

        End If
        Return cpu_ids
    End Function

    ''' <summary>
    ''' Joins the SerialNumber of every Win32_PhysicalMedia entry with no separator. An entry whose
    ''' serial can't be read adds nothing.
    ''' </summary>
    Private Function SystemGUID() As String
        On Error Resume Next
        Dim serialno As String = ""

        Dim client As New Management.ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
        For Each Info As Management.ManagementObject In client.Get()
            On Error Resume Next
            serialno &= Info("SerialNumber").ToString
        Next
        Return serialno.Trim
    End Function
    Private Sub Cik_Click(sender As Object, e As EventArgs) Handles Cik.Click
        End
    End Sub
    ''' <summary>
    ''' Forgot-password route. It reads 900-byte records one by one until EOF and compares the
    ''' trimmed input with Sayi_Yazi of each stored name. The first match saves the name in
    ''' Sorgulama and opens Sifremi_unuttum.
    ''' </summary>
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Try
            If Trim(TextBox1.Text) = "" Then
                MsgBox("Kullanıcı Adını Giriniz!")
            Else
                FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.Read, , 900)
                kayitno = 0
                Karsilasma = ""
                Do While Not (EOF(7))
                    kayitno = kayitno + 1
                    FileGet(7, kullanici, kayitno)
                    Karsilasma = Sayi_Yazi(kullanici.KAdi)
                    If Trim(TextBox1.Text) = Karsilasma Then
                        FileClose(7)
                        Sorgulama = Trim(TextBox1.Text)
                        Me.Hide()
                        Sifremi_unuttum.Show()
                        Exit Try
                    End If
                Loop
                FileClose(7)
                MsgBox("Geçerli Kullanıcı Adı Değil!", MsgBoxStyle.Critical, "Hatalı Giriş ...")
            End If
        Catch
            ' Any read error, such as a missing file, closes channel 7 and calls Dosya_olus, and
            ' the form stays open.
            FileClose(7)
            Dosya_olus()
        End Try

    End Sub
    ''' <summary>
    ''' Only the first record with a matching name decides the result. A wrong password for it stops
    ''' the scan, so a later record with the same name is never tried.
    ''' </summary>
    Private Sub Tamam_Click(sender As Object, e As EventArgs) Handles Tamam.Click
        Dim sifre As String
        Try
            If Trim(TextBox1.Text) = "" Then
                MsgBox("Kullanıcı Adını Giriniz!")
                Exit Sub
            Else
                FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.Read, , 900)
                kayitno = 0
                Karsilasma = ""
                Do While Not (EOF(7))
                    kayitno = kayitno + 1
                    FileGet(7, kullanici, kayitno)
                    Karsilasma = Sayi_Yazi(kullanici.KAdi)
                    If Trim(TextBox1.Text) = Karsilasma Then
                        sifre = Sayi_Yazi(kullanici.sifre)
                        If Trim(TextBox2.Text) = sifre Then
                            ' Exit Try jumps past End Try, where channel 7 is closed and the main
                            ' form is shown.
                            Exit Try
                        End If
                        FileClose(7)
                        MsgBox("Yanlış Şifre Girdiniz!", MsgBoxStyle.Critical, "Hatalı Giriş ...")
                        Exit Sub
                    End If
                Loop
                FileClose(7)
                MsgBox("Geçerli Kullanıcı Adı Değil!", MsgBoxStyle.Critical, "Hatalı Giriş ...")
                Exit Sub
            End If
        Catch
            ' Unlike the forgot-password handler, a read error here ends the program after
            ' Dosya_olus.
            FileClose(7)
            Dosya_olus()
            End
        End Try
        FileClose(7)
        Sorgulama = Trim(TextBox1.Text)
        Me.Hide()
        Galrotia.Show()
    End Sub
    ''' <summary>
    ''' A missing record file, or one of at most 1 byte, counts as having no users. The form then
    ''' hides and opens Kullanici_ekle. Activated fires each time the form regains focus, so this
    ''' check runs again then.
    ''' </summary>
    Private Sub Galrotia_giris_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        On Error Resume Next
        If Dir(dosyaadi) <> "" Then
            Dim sayi As Long
            sayi = My.Computer.FileSystem.GetFileInfo(dosyaadi).Length
            If sayi > 1 Then Exit Sub
        End If
        Kullanici_ekle.Show()
        Me.Hide()
    End Sub
    Private Sub Goz_Click(sender As Object, e As EventArgs) Handles Goz.Click
        If TextBox2.UseSystemPasswordChar = True Then
            TextBox2.UseSystemPasswordChar = False
        ElseIf TextBox2.UseSystemPasswordChar = False Then
            TextBox2.UseSystemPasswordChar = True
        End If
    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        ' Enter in the password box runs the same login as the Tamam button.
        If e.KeyCode = Keys.Enter Then Tamam_Click(sender, e)

    End Sub

    Private Sub Galrotia_giris_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(600, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub
    ''' <summary>
    ''' Returns True only after an elevated copy has been started, which tells Load to stop. When
    ''' the process is already admin, or the start throws (for example when elevation is declined),
    ''' it falls through with the default False and the form keeps running as is.
    ''' </summary>
    Private Function AdminRelauncher() As Boolean

        If IsRunAsAdmin() = False Then
            ' Restart program and run as admin
            Dim exeName As String = System.Reflection.Assembly.GetEntryAssembly().CodeBase
            Dim startInfo As New ProcessStartInfo()
            startInfo.UseShellExecute = True
            startInfo.WorkingDirectory = Environment.CurrentDirectory
            startInfo.FileName = exeName
            startInfo.Verb = "runas"
            Try
                Process.Start(startInfo)
                Application.Exit()
                Return True
            Catch ex As Exception
                Console.WriteLine("Bu program yönetici olarak çalıştırılmalıdır! \n\n" & ex.ToString)
            End Try
        End If

    End Function

    ''' <summary>
    ''' Checks the current token's membership in the built-in Administrators role. A non-elevated
    ''' token under UAC reports False here even for an administrator account.
    ''' </summary>
    Public Function IsRunAsAdmin() As Boolean
        Dim id As WindowsIdentity = WindowsIdentity.GetCurrent()
        Dim p As WindowsPrincipal = New WindowsPrincipal(id)
        Return p.IsInRole(WindowsBuiltInRole.Administrator)
    End Function

End Class
