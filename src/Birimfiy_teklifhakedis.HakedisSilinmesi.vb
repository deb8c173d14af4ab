' Deletes one payment of a job after the user confirms it. It removes each per-payment file in the
' job folder whose name ends with the payment number, then rewrites the 50-record file
' icsonins.met so that it points at the previous payment. The rewrite copies the file record by
' record into icsonins1.met, changing records 12, 14 and 16 along the way. It then deletes the
' original and renames the copy into its place. silhakedis is set only after all of this has run,
' and then the form closes.
Imports AxMSFlexGridLib
Imports System.Data.SQLite
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the shared fields hakno11, galrotiadosyayolu, DosyaAdlari, isinadi, mukayeselimi and
    ''' mukno. It writes kayitno, Karsilasma, mesaj and silhakedis.
    ''' </summary>
    Private Sub HakedisinsilinmesiMenu_Click(sender As Object, e As EventArgs) Handles HakedisinsilinmesiMenu.Click
        ' yer first holds the payment number as the file-name suffix, so payment 3 gives names
        ' such as teklifhakins3 with no extension. The loop below reuses yer as a one-space blank
        ' value.
        Dim yer As String = hakno11.ToString
        ' From here every error is skipped, so one failed Kill does not stop the other deletions.
        ' A failure is shown and ends the deletion before the record rewrite, the swap or the
        ' Close call, so the same payment can be deleted again.
        On Error Resume Next
        ' vbYesNo can only return Yes or No, so one of the two branches below always runs.
        mesaj = MsgBox("!DİKKAT YAPTIĞINIZ " & hakno11.ToString & " NOLU HAKEDİŞ SİLİNECEK, EMİNMİSİNİZ ?", vbQuestion + vbYesNo, "HAKEDİŞ SİLME")
        If mesaj = vbNo Then Exit Sub
        If mesaj = vbYes Then


            ' Dir returns the file name when the file exists and "" when it does not. Each Kill
            ' therefore runs only for files that are present, and a missing file is not treated as
            ' an error.
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakins" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakins" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakins" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakins" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakinsfr" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakinsfr" & yer)

            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakinsfr" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakinsfr" & yer)

            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakinsdm" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakinsdm" & yer)

            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakinsdm" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakinsdm" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\insaatbirimicmal" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\insaatbirimicmal" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\tesisatbirimicmal" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\tesisatbirimicmal" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\elektrikbirimicmal" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\elektrikbirimicmal" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\tefrisbirimicmal" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\tefrisbirimicmal" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ihzarat" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ihzarat" & yer)

            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\revizefiyat" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\revizefiyat" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhaktes" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhaktes" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhaktes" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhaktes" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhaktesform" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhaktesform" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhaktesform" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhaktesform" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakelk" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakelk" & yer)

            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakelk" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakelk" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakelkform" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakelkform" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakelkform" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakelkform" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakris" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakris" & yer)

            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakris" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakris" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakrisform" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\teklifhakrisform" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakrisform" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\ksteklifhakrisform" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\nakliye" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\nakliye" & yer)

            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\birimicsayfa" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\birimicsayfa" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\birimkapak" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\birimkapak" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\birimfiyatfark" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\birimfiyatfark" & yer)
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\birimarkasayfa" & yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\birimarkasayfa" & yer)
            ' Nothing between the deletions and this line clears Err, so it still holds the last
            ' failure from any Kill above. One check covers all of the deletions.
            If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "HAKEDİŞ SİLME") : Exit Sub


            ' Without icsonins.met the rewrite is skipped, and the deletion still counts as a
            ' success.
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\icsonins.met", FileAttribute.Normal) <> "" Then
                ' Random mode with 200-byte records lets records be read and written by number.
                ' File numbers 23 and 24 must not already be open elsewhere.
                FileOpen(23, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                ' icsonins1.met is the rewritten copy. Every one of the 50 records is written to
                ' it by number.
                FileOpen(24, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                kayitno = 1
                Do
                    ' Both values are reset to a single space each pass. Once the original has
                    ' ended, or a read fails, the copy receives " " for that record rather than
                    ' the previous record's text.
                    Karsilasma = " "
                    ' From here on yer no longer holds the payment number, so it must not be used
                    ' as a file suffix again.
                    yer = " "
                    If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                    ' Record 12 receives the previous payment number, so deleting payment 3 writes
                    ' "2". When hakno11 is 0, this test fails and record 12 is copied unchanged.
                    If kayitno = 12 And hakno11 > 0 Then
                        FilePut(24, CStr(hakno11 - 1), kayitno)
                    ElseIf kayitno = 14 Then
                        ' Deleting payment 1 leaves 0, and record 14 is blanked. Deleting payment
                        ' 3 leaves 2, and record 14 becomes "ARA". If hakno11 is 0, the result is
                        ' -1: neither branch runs and record 14 is not written to the copy.
                        If hakno11 - 1 = 0 Then
                            FilePut(24, yer, kayitno)
                        ElseIf hakno11 - 1 > 0 Then
                            FilePut(24, "ARA", kayitno)
                        End If
                    ElseIf kayitno = 16 Then
                        ' Record 16 is blanked unless comparison mode is on, mukno is nonzero and
                        ' the combo box value differs from it. In that case it is copied unchanged.
                        ' Val gives 0 for non-numeric text, which never equals a nonzero mukno.
                        If mukayeselimi = False Then
                            FilePut(24, yer, kayitno)
                        ElseIf mukayeselimi = True And mukno = 0 Then
                            FilePut(24, yer, kayitno)
                        ElseIf mukayeselimi = True And mukno > 0 And Val(comboBox1.Text) = mukno Then
                            FilePut(24, yer, kayitno)
                        Else
                            FilePut(24, Karsilasma, kayitno)
                        End If

                    Else
                        ' Every record other than 12, 14 and 16 is copied unchanged.
                        FilePut(24, Karsilasma, kayitno)
                    End If
                    ' kayitno counts from 1 to 50, so the copy always has exactly 50 records
                    ' whatever the original's length.
                    kayitno = kayitno + 1

                Loop Until kayitno > 50
                ' Both files are closed before the error check, so their file numbers are released
                ' even when the rewrite fails.
                FileClose(23)
                FileClose(24)
                ' A failed read or write keeps the original file.
                If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "HAKEDİŞ SİLME") : Exit Sub
                ' The original must be deleted first, because Rename fails when the target name
                ' already exists. If this Kill fails, the error check below stops the method
                ' before silhakedis is set.
                Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\icsonins.met")
                ' After this step icsonins.met holds the rewritten records and icsonins1.met no
                ' longer exists.
                Rename(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\icsonins1.met", galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" & isinadi & "\icsonins.met")

            End If
        End If
        ' Set only when the deletions and the rewrite succeeded.
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "HAKEDİŞ SİLME") : Exit Sub
        ' The flag tells whoever reads silhakedis after the form closes that a payment was
        ' removed.
        silhakedis = True
        ' The form is closed only on success; after an error shown above it stays open.
        Close()
    End Sub
End Class
