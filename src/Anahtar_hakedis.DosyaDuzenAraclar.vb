' Partial form class whose menu and button handlers work on the grid AxMSFlexGrid1, which shows
' one of three kinds of view. The active view is found by which of twelve buttons is disabled:
' four pursantaj, four yesildefter and four liste buttons. Preview, print and export first find
' the last row holding text and leave it in the shared yz1, then pass view-specific numbers to
' helpers. Edits made in the pursantaj view are followed by Purkalemyeni. Two handlers rewrite the
' 50-record file icsonins.met through the copy icsonins1.met, then delete the original and rename
' the copy; one of them also deletes a numbered set of files and closes the form.
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the preview form. Its layout values (8 for pursantaj and yesildefter, 13 for liste)
    ''' are one more than the 7 and 12 that the select-all and export handlers use for the same
    ''' views.
    ''' </summary>
    Private Sub OnizlemeMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OnizlemeMenu.Click
        On Error Resume Next
        ' Walks rows from the bottom up, checking columns 1 to Cols-2, and jumps out at the first
        ' row with non-blank text. yz1 then holds the last filled row. For example, with Rows=10,
        ' FixedRows=1 and rows 1 to 4 filled, yz1 ends at 4. If nothing is filled, the loop runs
        ' out and leaves yz1 at FixedRows-1.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1 : For xk As Byte = 1 To AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, xk)) <> "" Then GoTo 211
            Next : Next
211:
        ' The preview form is shown before the view is checked, so it appears even when none of
        ' the twelve buttons is disabled and Flexizle is never called.
        dikeymi = True : celpic = False : On_izleme_grid.Show() : On_izleme_grid.BringToFront()

        ' The groups are tested in a fixed order: pursantaj, then yesildefter, then liste. If
        ' buttons from two groups were disabled at once, the earlier group would win.
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 8, 0, 0)
            Exit Sub
        ElseIf Insaatyesildefter.Enabled = False Or Tesisatyesildefter.Enabled = False Or Elektrikyesildefter.Enabled = False Or Tefrisyesildefter.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 8, 0, 0)
            Exit Sub
        ElseIf Insaatliste.Enabled = False Or Tesisatliste.Enabled = False Or Elektrikliste.Enabled = False Or Tefrisliste.Enabled = False Then
            ' dikeymi is set to True above for every view and turned off only for the liste view,
            ' just before Flexizle runs.
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 13, 0, 0)
            Exit Sub
        End If
    End Sub

    Private Sub YazdirMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YazdirMenu.Click
        On Error Resume Next
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1 : For xk As Byte = 1 To AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, xk)) <> "" Then GoTo 111
            Next : Next
111:
        ' With one fixed row, an empty grid leaves yz1 at 0, so nothing is printed. Unlike the
        ' preview, printing is skipped entirely in that case.
        If yz1 < 1 Then Exit Sub
        dikeymi = True : celpic = False

        ' Same branch order and layout values as the preview. Here the second grid, AxMSFlexGrid3,
        ' is also handed to the print helper.
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
            Exit Sub
        ElseIf Insaatyesildefter.Enabled = False Or Tesisatyesildefter.Enabled = False Or Elektrikyesildefter.Enabled = False Or Tefrisyesildefter.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
            Exit Sub
        ElseIf Insaatliste.Enabled = False Or Tesisatliste.Enabled = False Or Elektrikliste.Enabled = False Or Tefrisliste.Enabled = False Then
            dikeymi = False
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 13, 0, 0)
            Exit Sub
        End If
    End Sub

    Private Sub BulMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BulMenu.Click
        Panel5.Visible = True : Bultext.Focus()
    End Sub

    Private Sub Cikbutton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cikbutton.Click
        ' a12 and a13 are zeroed here and whenever Ayricheck changes, so closing the search panel
        ' and changing that option leave them in the same state.
        Panel5.Visible = False : a12 = 0 : a13 = 0
    End Sub

    Private Sub Bulbutton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bulbutton.Click
        Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, {2, 3})
    End Sub

    Private Sub Ayricheck_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Ayricheck.CheckedChanged
        a12 = 0 : a13 = 0
    End Sub

    Private Sub CalismaKitaplariMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CalismaKitaplariMenu.Click
        Caliskitap_Click(sender, e)
    End Sub

    Private Sub AnaSayfaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AnaSayfaMenu.Click
        Anasay_Click(sender, e)
    End Sub

    Private Sub KesMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KesMenu.Click
        Yazı_kes(AxMSFlexGrid1, 6, 6, 1, AxMSFlexGrid1.Rows - 1)
        ' Only the pursantaj view runs Purkalemyeni after an edit. Cut, paste, paste from
        ' spreadsheet, delete and row copy all share this same check.
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then Call Purkalemyeni()
    End Sub

    Private Sub KopyalaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles KopyalaMenu.Click
        ' Copying does not change the grid, so unlike the other edit commands no Purkalemyeni call
        ' follows.
        Yazı_kopyala(AxMSFlexGrid1)
    End Sub

    Private Sub YapistirMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YapistirMenu.Click
        Yazı_yapis(AxMSFlexGrid1, 6, 6, 1, AxMSFlexGrid1.Rows - 1)
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then Call Purkalemyeni()
    End Sub

    Private Sub ExeldenYapistirMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExeldenYapistirMenu.Click
        ' AxMSFlexGrid2 is passed along with the main grid; the same range values (6, 6, 1,
        ' Rows-1) are used as for the other edit commands.
        Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 6, 6, 1, AxMSFlexGrid1.Rows - 1)
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then Call Purkalemyeni()
    End Sub

    Private Sub SilMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SilMenu.Click
        Yazı_sil(AxMSFlexGrid1, 6, 6, 1, AxMSFlexGrid1.Rows - 1)
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then Call Purkalemyeni()
    End Sub

    Private Sub SatirKopyalaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SatirKopyalaMenu.Click
        Satirkopyala(AxMSFlexGrid1, 6, 6, 1, AxMSFlexGrid1.Rows - 1, artimiki)
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then Call Purkalemyeni()
    End Sub

    Private Sub HepsiniSecMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HepsiniSecMenu.Click
        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then
            ' The pursantaj and yesildefter views both use 7, and the liste view uses 12. These
            ' match the values given to Exele_Cevir for the same views. If no button is disabled,
            ' nothing is selected.
            Hep_sec(AxMSFlexGrid1, 7)
        ElseIf Insaatyesildefter.Enabled = False Or Tesisatyesildefter.Enabled = False Or Elektrikyesildefter.Enabled = False Or Tefrisyesildefter.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 7)
        ElseIf Insaatliste.Enabled = False Or Tesisatliste.Enabled = False Or Elektrikliste.Enabled = False Or Tefrisliste.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 12)
        End If
    End Sub

    Private Sub fark5Menu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles fark5Menu.Click
        Try
            ' Agbag runs before the files are opened, only when bilgisayar_sec is "KULLANICI".
            If bilgisayar_sec = "KULLANICI" Then Agbag()
            ' Both files are opened in random mode with 200-byte records. The source is copied
            ' record by record into icsonins1.met, which then replaces it.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            kayitno = 1
            Do
                Karsilasma = " "
                ' Past the end of the source, the read is skipped and Karsilasma keeps " ". For
                ' example, a 30-record source yields records 31 to 50 written as a single space.
                If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                ' Record 37 takes the menu's current Checked state as "evet" or "hayır". All 49
                ' other records, 1 to 50, are copied unchanged.
                If kayitno = 37 Then
                    If fark5Menu.Checked = True Then
                        FilePut(24, "evet", kayitno)
                    ElseIf fark5Menu.Checked = False Then
                        FilePut(24, "hayır", kayitno)
                    End If
                Else : FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            ' Both files are closed before Kill and Rename, since they still hold open handles
            ' from this process.
            FileClose(23) : FileClose(24)
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Call Purkalemyeni()
        Catch
            ' Any failure from opening to renaming ends here, and this message is the only sign of
            ' it. The files are closed so that the next click can open them again.
            FileClose(23) : FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    Private Sub HakedisinsilinmesiMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HakedisinsilinmesiMenu.Click
        ' hakno holds the text form of hakno11 for the file names below. The copy loop later
        ' overwrites it with " ", so every deletion must come before that loop.
        Dim hakno As String = hakno11.ToString
        ' With On Error Resume Next, a failed deletion does not stop the other deletions; it only
        ' keeps the counter file below as it is. Each deletion is also guarded by Dir, so absent
        ' files are skipped.
        On Error Resume Next
        mesaj = MsgBox("!DİKKAT YAPTIĞINIZ " & hakno11.ToString & " NOLU HAKEDİŞ SİLİNECEK, EMİNMİSİNİZ ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "HAKEDİŞ SİLME")
        If mesaj = vbNo Then Exit Sub
        If mesaj = vbYes Then
            ' Twelve files, each named by a prefix followed by the number (for example
            ' "goturuhakins3" when hakno11 is 3), are each deleted only if Dir finds them.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakins" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakins" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhaktes" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhaktes" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakelk" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakelk" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakris" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakris" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "insaatgoturicmal" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "insaatgoturicmal" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tesisatgoturicmal" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tesisatgoturicmal" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "elektrikgoturicmal" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "elektrikgoturicmal" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tefrisgoturicmal" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tefrisgoturicmal" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturicsayfa" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturicsayfa" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturkapak" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturkapak" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturfiyatfark" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturfiyatfark" & hakno)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturarkasayfa" & hakno, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturarkasayfa" & hakno)

            ' The counter file is rewritten only if it exists; otherwise the handler goes straight
            ' to closing the form.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", FileAttribute.Normal) <> "" Then
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                kayitno = 1
                Do
                    ' hakno is reset to " " on each pass and used as the blank value written into
                    ' records 8 and 10.
                    Karsilasma = " " : hakno = " "
                    If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                    ' Record 6 is lowered by one. Record 8 becomes " " when that leaves 0, and
                    ' "ARA" when it stays above 0. For example, hakno11=3 writes "2" and "ARA",
                    ' while hakno11=1 writes "0" and " ". When hakno11 is not above 0, record 6 is
                    ' copied unchanged.
                    If kayitno = 6 And hakno11 > 0 Then
                        FilePut(24, (hakno11 - 1).ToString, kayitno)
                    ElseIf kayitno = 8 Then : If hakno11 - 1 = 0 Then : FilePut(24, hakno, kayitno)
                        ElseIf hakno11 - 1 > 0 Then : FilePut(24, "ARA", kayitno)
                        End If
                    ElseIf kayitno = 10 Then
                        ' Record 10 is blanked unless mukayeselimi is True, mukno is above 0 and
                        ' comboBox1's value differs from mukno; only then is it copied.
                        If mukayeselimi = False Then : FilePut(24, hakno, kayitno)
                        ElseIf mukayeselimi = True And mukno = 0 Then : FilePut(24, hakno, kayitno)
                        ElseIf mukayeselimi = True And mukno > 0 And Val(comboBox1.Text) = mukno Then : FilePut(24, hakno, kayitno)
                        Else : FilePut(24, Karsilasma, kayitno)
                        End If
                    Else : FilePut(24, Karsilasma, kayitno)
                    End If
                    kayitno = kayitno + 1
                Loop Until kayitno > 50
                FileClose(23) : FileClose(24)
                ' A failed step above leaves the copy missing or partial, so the counter file is
                ' kept and the form stays open.
                If Err.Number <> 0 Then MsgBox("Dosyalara Bağlantı Sağlanamadı.!") : Exit Sub
                ' Reached only when Err.Number was 0. The copy then becomes the new icsonins.met.
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            End If
        End If
        ' Reached after every Yes, even if the counter file was absent, unless its copy failed.
        ' silhakedis is set before Close so it is already true while the form closes.
        silhakedis = True : Close()
    End Sub

    Private Sub WordBelgesineDonMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WordBelgesineDonMenu.Click
        On Error Resume Next
        Dim xk As Integer
        ' Same bottom-up search for the last filled row as in preview and print, but with an
        ' Integer column index. yz1 is then passed to Exele_Cevir as the last row.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1 : For xk = 1 To AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, xk)) <> "" Then GoTo 311
            Next : Next
311:
        ' Each of the twelve buttons is tested on its own, and the first disabled one picks the
        ' name suffix and value. The output name starts with comboBox1's text. For example, "3"
        ' with Tesisatpursantaj disabled gives "3_hakediş_tesisat_pursantaj" with 7.
        If Insaatpursantaj.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_inşaat_pursantaj", 7, yz1, AxMSFlexGrid1)
        ElseIf Tesisatpursantaj.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_tesisat_pursantaj", 7, yz1, AxMSFlexGrid1)
        ElseIf Elektrikpursantaj.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_elektrik_pursantaj", 7, yz1, AxMSFlexGrid1)
        ElseIf Tefrispursantaj.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_tefriş_pursantaj", 7, yz1, AxMSFlexGrid1)
        ElseIf Insaatyesildefter.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_inşaat_goturu_yeşildefter", 7, yz1, AxMSFlexGrid1)
        ElseIf Tesisatyesildefter.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_tesisat_goturu_yeşildefter", 7, yz1, AxMSFlexGrid1)
        ElseIf Elektrikyesildefter.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_elektrik_goturu_yeşildefter", 7, yz1, AxMSFlexGrid1)
        ElseIf Tefrisyesildefter.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_tefriş_goturu_yeşildefter", 7, yz1, AxMSFlexGrid1)
        ElseIf Insaatliste.Enabled = False Then
            ' The liste views pass 12 instead of 7, as in the select-all handler.
            Exele_Cevir(comboBox1.Text & "_hakediş_inşaat_goturu_yapılanişler", 12, yz1, AxMSFlexGrid1)
        ElseIf Tesisatliste.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_tesisat_goturu_yapılanişler", 12, yz1, AxMSFlexGrid1)
        ElseIf Elektrikliste.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_elektirik_goturu_yapılanişler", 12, yz1, AxMSFlexGrid1)
        ElseIf Tefrisliste.Enabled = False Then
            Exele_Cevir(comboBox1.Text & "_hakediş_tefriş_goturu_yapılanişler", 12, yz1, AxMSFlexGrid1)
        End If
    End Sub

End Class
