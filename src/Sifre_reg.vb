Imports System.Drawing.Printing
Imports System.IO
Imports System.Math
Imports System.Reflection
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.Win32
Imports System.Security
Imports System.Security.AccessControl

''' <summary>
''' Shared public fields plus helper routines: two text encoders that turn a string into
''' space-separated character codes and back, registry read and write helpers under a fixed subkey
''' of HKEY_CURRENT_USER\Software, a routine that recreates a damaged data file after asking the
''' user, and a cleaner that removes double quotes. The output of Yazi_Sayi is exactly the input
''' format Sayi_Yazi expects, so the two reverse each other. Dosya_olus works on whatever path
''' dosyaadi holds, so that field must be set before it is called.
''' </summary>
Module Sifre_reg
    Public Karsilasma, mesaj, dosyaadi As String
    Public Structure Kayit
        Public ad As String
        Public Soyad As String
        Public KAdi As String
        Public sifre As String
        Public HKonu As String
        Public Hsoru As String
    End Structure

    Public Sorgulama As String
    Public kayitno As Integer
    ''' <summary>
    ''' Holds the digits of the code Sayi_Yazi is currently reading; because it lives at module
    ''' level, its contents carry over between calls.
    ''' </summary>
    Private sonucum As String
    Public asduetervvbe As String = "YOUR_SECRET_HERE"
    Public tesisatmi, yenipozmi, icmalmi, analizmi As Boolean
    Public analizrow As Integer

    Public veriadi As String
    Public saytablo As Integer
    Public celpic, dikeymi As Boolean
    Public rw1, rw2, cl1, cl2, verirw1, verirw2, vericl1, vericl2 As Integer


    Public dosyasifreonay, isinadi, asisinadi, DosyaAdlari, galrotiadosyayolu, galrotiadosya1 As String
    Public kdv, bkat, damgav, kdvtev As Single
    Public Veri_tarihi As Integer
    Public Telefon_kayit, Lisans_No As String
    Public yilad As Integer
    ''' <summary>
    ''' Reads each run of digits that ends at a space as one character code and appends Chr of it,
    ''' so " 72 105 " gives "Hi".
    ''' </summary>
    Function Sayi_Yazi(ByVal sayi As String) As String
        Dim str, Eleman, sonuc As String, i As Integer, ll As Integer
        On Error Resume Next
        str = "" : Eleman = "" : sonuc = ""
        ll = Len(sayi)
        For i = 1 To ll


            Eleman = Mid(sayi, i, 1)
            If Eleman <> " " Then str = str & Eleman
            If str <> "" Then
                sonucum = sonucum & str

            End If

            ' Past the end of the string Mid returns an empty string, so the last code is
            ' converted only when a trailing space follows it.
            If str <> "" And Mid(sayi, i + 1, 1) = " " Then
                sonuc = sonuc & Chr(sonucum)
                sonucum = ""
            End If

            str = ""
        Next
        Return sonuc
    End Function
    ''' <summary>
    ''' Writes a space before each character's Asc code and one more after the last code, so "Hi"
    ''' becomes " 72 105 "; an empty input gives an empty result.
    ''' </summary>
    Function Yazi_Sayi(ByVal yazi As String) As String
        Dim str, str1 As String, i As Integer, ll As Integer
        On Error Resume Next
        str = "" : str1 = ""
        ll = Len(yazi)
        For i = 1 To ll
            If i = ll Then
                str = str & " " & Asc(Mid(yazi, i)) & " "
            Else
                str = str & " " & Asc(Mid(yazi, i))
            End If
        Next i
        Return str
    End Function

    ''' <summary>
    ''' After a Yes answer, deletes dosyaadi and recreates it empty as a random-access file with
    ''' 900-byte records, then gives the local Users group full control over Veri\kayitlar.met under
    ''' the startup folder. Because of On Error Resume Next, any step that fails is skipped without
    ''' notice.
    ''' </summary>
    Sub Dosya_olus()
        On Error Resume Next
        mesaj = MsgBox("Dikkat dosya okumada hata meydana geldi.Açmak istediğiniz dosya bozulmuş olabilir. YENİDEN DOSYA OLUŞTURULSUNMU?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Dosya Hatası")
        If mesaj = vbYes Then
            Kill(dosyaadi)
            FileOpen(7, dosyaadi, OpenMode.Random, OpenAccess.Write, , 900)
            FileClose(7)
            Dim DirectPath As String
            Dim user As String
            DirectPath = Application.StartupPath & "\Veri\" & "kayitlar.met"

            user = "Users"

            Dim DirInfo As New DirectoryInfo(DirectPath)

            Dim FileSec As New DirectorySecurity(DirectPath, AccessControlSections.Access)
            FileSec.AddAccessRule(New FileSystemAccessRule(user, FileSystemRights.FullControl, AccessControlType.Allow))
            DirInfo.SetAccessControl(FileSec)
            FileSec = Nothing
            DirInfo = Nothing
        ElseIf mesaj = vbNo Then
            Exit Sub
        End If



    End Sub

    ''' <summary>
    ''' Returns the named value from the subkey, creating the subkey if needed. If the value is
    ''' missing, strValue is written first, so the default is saved on the first read and later
    ''' reads ignore strValue.
    ''' </summary>
    Function DegerOku(ByVal strPath As String, ByVal strValue As String) As String
        On Error Resume Next
        Dim U As String
        Dim regkey As Microsoft.Win32.RegistryKey
        regkey = Registry.CurrentUser.OpenSubKey("Software", True)
        Dim altkey As Microsoft.Win32.RegistryKey = regkey.OpenSubKey("Galrotia7", True)
        If altkey Is Nothing Then
            altkey = regkey.CreateSubKey("Galrotia7")
        End If
        If altkey.GetValue(strPath) Is Nothing Then
            altkey.SetValue(strPath, strValue)
        End If
        U = altkey.GetValue(strPath)
        altkey.Close()
        regkey.Close()
        Return U
    End Function
    ''' <summary>
    ''' Always overwrites the value, then returns what is read back from the registry.
    ''' </summary>
    Function DegerYaz(ByVal strPath As String, ByVal strValue As String) As String
        On Error Resume Next
        Dim U As String
        Dim regkey As Microsoft.Win32.RegistryKey
        regkey = Registry.CurrentUser.OpenSubKey("Software", True)
        Dim altkey As Microsoft.Win32.RegistryKey = regkey.OpenSubKey("Galrotia7", True)
        If altkey Is Nothing Then
            altkey = regkey.CreateSubKey("Galrotia7")
        End If

        altkey.SetValue(strPath, strValue)
        U = altkey.GetValue(strPath)
        altkey.Close()
        regkey.Close()
        Return U
    End Function

    ''' <summary>
    ''' Trims the input and drops every double-quote character, so ' a"b ' gives 'ab'. No error
    ''' handler is set here, so the Byte counter raises an overflow error when the trimmed length is
    ''' above 255.
    ''' </summary>
    Function Kelime_duzelt(ByVal Kelime As String) As String
        Dim sonuc, s1 As String
        Dim i As Byte
        sonuc = ""
        If Trim(Kelime).Length > 0 Then
            For i = 1 To Trim(Kelime).Length Step 1
                s1 = Mid(Trim(Kelime), i, 1)
                If s1 <> ControlChars.Quote Then sonuc = sonuc & s1
            Next i
        End If
        Return sonuc
    End Function
End Module
