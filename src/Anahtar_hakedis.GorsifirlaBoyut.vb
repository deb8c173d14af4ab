' Part of the Anahtar_hakedis form: reports which of eight marker files exists in the current job
' folder, and keeps the flex grid sized to the form. The folder path joins three Sifre_reg values
' around a "Galrotia Dosyalar" subfolder.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 1 to 8 for the first marker file found, checked in a fixed order, or 0 when none
    ''' exists.
    ''' </summary>
    Public Function Gorsifirla() As Byte
        ' Any error jumps to Hata, which returns 0, because Sonuc is set only just before each
        ' Return.
        On Error GoTo Hata

        Dim Sonuc As Byte
        Sonuc = 0
        ' When several files exist, the earliest check wins, so purinsmuk.met and purrismuk.met
        ' together give 1.
        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "purinsmuk.met") <> "" Then
            Sonuc = 1
            Return Sonuc
        ElseIf Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "purtesmuk.met") <> "" Then
            Sonuc = 2
            Return Sonuc
        ElseIf Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "purelkmuk.met") <> "" Then
            Sonuc = 3
            Return Sonuc
        ElseIf Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "purrismuk.met") <> "" Then
            Sonuc = 4
            Return Sonuc

        ElseIf Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "purinsbirmuk.met") <> "" Then
            Sonuc = 5
            Return Sonuc
        ElseIf Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "purtesbirmuk.met") <> "" Then
            Sonuc = 6
            Return Sonuc
        ElseIf Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "purelkbirmuk.met") <> "" Then
            Sonuc = 7
            Return Sonuc
        ElseIf Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "purrisbirmuk.met") <> "" Then
            Sonuc = 8
            Return Sonuc
        End If
' Also reached when no file matched, so Sonuc is still 0.
Hata:
        Return Sonuc
    End Function

    Private Sub Anahtar_hakedis_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The grid stays 145 pixels shorter than the form, so a form height of 600 gives a grid
        ' height of 455.
        AxMSFlexGrid1.Height = Me.Height - 145
    End Sub
End Class
