' The File menu of a rich-text editor form: opening, starting, saving and deleting RTF documents,
' plus print preview, printing, page setup and the find panel. Unsaved changes are found by
' comparing RtfText.Text with yaziyukle, which holds the text as last loaded or saved. New, Open
' and Delete each change it, and a successful save updates it. sFilekaydet holds the last opened
' path, and the form title picks which file Save and Delete act on. Printing resets
' LastCharPrinted in BeginPrint, then moves it forward page by page in PrintPage.
Partial Public Class Yazi_editoru
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Offers to save unsaved text, then lets the user pick an .rtf file in the current job folder
    ''' (galrotiadosyayolu, DosyaAdlari, isinadi), loads it and sets the title to the file name.
    ''' Under On Error Resume Next, a failing save or dialog call does not stop the method. Only the
    ''' load is checked explicitly.
    ''' </summary>
    Private Sub AcMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcMenu.Click
        On Error Resume Next
        If yaziyukle <> RtfText.Text Then
            mesaj = MsgBox("Yazınızı Kaydetmek İstiyormusunuz?", vbYesNo + vbQuestion)
            If mesaj = vbYes Then
                KaydetMenu_Click(sender, e)
            End If
        End If
        ' The editor is emptied and grayed before the dialog. Every early exit below leaves it
        ' that way, and only a successful load turns it white again.
        RtfText.Text = ""
        Panel1.BackColor = Color.Gray
        RtfText.BackColor = Color.Gray
        ' In the KULLANICI mode Agbag runs first, and a False bagyokdevam ends the method before
        ' any dialog opens.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If Not bagyokdevam Then Exit Sub
        End If
        With OpenFileDialog1
            .Title = "Aç"
            .Filter = "RTF uzantılı dosyalar |*.rtf"
            .InitialDirectory = (galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi)
            .FileName = ""
            .ShowDialog()
            ' FileName was reset to empty just above, so an empty name here means no file was
            ' chosen.
            If Len(.FileName) = 0 Then Exit Sub
            ' Mono's dialog puts "/" before the file name; the title and the save below take the
            ' name after the last "\".
            sFilekaydet = .FileName.Replace("/", "\")
        End With
        ' Err still holds any error raised earlier under Resume Next, such as one from the save.
        ' Without clearing it, that error would be reported as a failed load.
        Err.Clear()
        RtfText.LoadFile(sFilekaydet, RichTextBoxStreamType.RichText)
        If Err.Number <> 0 Then
            MsgBox(Err.Description)
            Exit Sub
        End If
        ' The freshly loaded text becomes the saved baseline, so New or Open asks to save only
        ' after it is edited.
        yaziyukle = RtfText.Text
        RtfText.Refresh()
        ' The title is the text after the last backslash. For D:\a\b\report.rtf, InStrRev returns
        ' 7 and Mid from 8 gives report.rtf. With no backslash, InStrRev returns 0 and the whole
        ' path becomes the title.
        Me.Text = Mid(sFilekaydet, InStrRev(sFilekaydet, "\", , CompareMethod.Text) + 1)

        ' Thirteen fixed file names enable VarsayılansayfaMenu, and nothing here disables it for
        ' other files. These titles carry underscores and .rtf, so they never equal the spaced
        ' titles KaydetMenu tests first, and saving such a file goes through its opened-name
        ' branch.
        If Me.Text = "GENEL_TEKNİK_SARTNAME.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "OZEL_TEKNİK_SARTNAME.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "YER_TESLİMİ.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "KUSUR_IS_LİSTE.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "BASİT_KABUL.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "GECİCİ_KABUL_TEKLİF_BELGESİ.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "GECİCİ_KABUL.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "KUSURLU_GECİCİ_KABUL.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "KESİN_KABULTEKLİF_BELGESİ.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "KESİN_KABUL.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "KUSURLU_KESİN_KABUL.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "EK_İMALAT_OLURU.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        ElseIf Me.Text = "GEREKCE_RAPORU.rtf" Then
            VarsayılansayfaMenu.Enabled = True
        End If

        Panel1.BackColor = Color.White
        RtfText.BackColor = Color.White
        RtfText.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Offers to save, then loads the RAPOR.rtf template from the data folder under the startup
    ''' path and titles the form RAPOR. Save has no branch for that title, so it asks for a name.
    ''' Under Resume Next, a missing template leaves an empty white editor that is still titled
    ''' RAPOR.
    ''' </summary>
    Private Sub YeniMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YeniMenu.Click
        On Error Resume Next
        If yaziyukle <> RtfText.Text Then
            mesaj = MsgBox("Yazınızı Kaydetmek İstiyormusunuz?", vbYesNo + vbQuestion)
            If mesaj = vbYes Then
                KaydetMenu_Click(sender, e)
            End If
        End If
        RtfText.Text = ""
        ' The baseline is emptied before the template loads, so a non-empty template already
        ' counts as an unsaved change and the next New or Open will ask to save it.
        yaziyukle = ""
        RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\RAPOR.rtf", RichTextBoxStreamType.RichText)

        Panel1.BackColor = Color.White
        RtfText.BackColor = Color.White
        RtfText.SelectionLength = 1
        Me.Text = "RAPOR"
    End Sub

    ''' <summary>
    ''' Writes the editor as RTF into the current job folder, with the file name chosen by the
    ''' title. bul is the tail of sFilekaydet, worked out as in AcMenu_Click.
    ''' </summary>
    Private Sub KaydetMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KaydetMenu.Click
        Dim bul As String
        bul = Mid(sFilekaydet, InStrRev(sFilekaydet, "\", , CompareMethod.Text) + 1)

        Try
            ' The result of Agbag is not checked here. Any exception from it or from SaveFile,
            ' whatever its cause, ends in the same connection message, and yaziyukle is then left
            ' unchanged.
            If bilgisayar_sec = "KULLANICI" Then Agbag()

            ' Branch order matters: fixed titles first, then the opened file name, then "RAPOR"
            ' or any other title, the empty one after a delete included, which asks for a name.
            ' yaziyukle is updated only after the text has been written, so only then does the
            ' text count as saved.
            If Text = "GENEL TEKNİK ŞARTNAME" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\GENEL_TEKNİK_SARTNAME.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "ÖZEL TEKNİK ŞARTNAME" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\OZEL_TEKNİK_SARTNAME.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "YER TESLİM TUTANAĞI" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\YER_TESLİMİ.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "KUSURLU İŞ LİSTESİ" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KUSUR_IS_LİSTE.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "BASİT KABUL TUTANAĞI" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\BASİT_KABUL.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "GEÇİCİ KABUL TEKLİF BELGESİ" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\GECİCİ_KABUL_TEKLİF_BELGESİ.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "GEÇİCİ KABUL" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\GECİCİ_KABUL.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "KUSURLU GEÇİCİ KABUL" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KUSURLU_GECİCİ_KABUL.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "KESİN KABUL TEKLİF BELGESİ" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KESİN_KABULTEKLİF_BELGESİ.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "KESİN KABUL" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KESİN_KABUL.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "KUSURLU KESİN KABUL" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KUSURLU_KESİN_KABUL.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "EK İMALAT OLURU" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\EK_İMALAT_OLURU.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = "GEREKÇE RAPORU" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\GEREKCE_RAPORU.rtf", RichTextBoxStreamType.RichText)
            ElseIf Text = bul And bul <> "" Then
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & bul, RichTextBoxStreamType.RichText)
            Else
                bul = ""
                ' InputBox returns an empty string when cancelled or left blank. The save is then
                ' skipped and the text still counts as unsaved. The name gets .rtf appended, so an
                ' entry of x.rtf is written as x.rtf.rtf.
                bul = InputBox("RAPOR ADI:", "KAYDET")
                If bul.Length = 0 Then Exit Sub
                RtfText.SaveFile(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & bul & ".rtf", RichTextBoxStreamType.RichText)
            End If
            yaziyukle = RtfText.Text
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    ''' <summary>
    ''' After a confirmation, deletes the file that the title points to, then empties and grays the
    ''' editor. A title with no matching branch, such as RAPOR, deletes nothing but still clears the
    ''' editor. If Kill fails, for example on a missing file, the catch shows its message and the
    ''' editor keeps its text.
    ''' </summary>
    Private Sub DosyasilMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DosyasilMenu.Click
        Try
            If Me.Text <> "" Then
                mesaj = MsgBox("Yazınız Silinecek Devam Etsinmi?", vbYesNo + vbQuestion)
                If mesaj = vbYes Then

                    If bilgisayar_sec = "KULLANICI" Then Agbag()

                    If Text = "GENEL TEKNİK ŞARTNAME" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\GENEL_TEKNİK_SARTNAME.rtf")
                    ElseIf Text = "ÖZEL TEKNİK ŞARTNAME" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\OZEL_TEKNİK_SARTNAME.rtf")
                    ElseIf Text = "YER TESLİM TUTANAĞI" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\YER_TESLİMİ.rtf")
                    ElseIf Text = "KUSURLU İŞ LİSTESİ" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KUSUR_IS_LİSTE.rtf")
                    ElseIf Text = "BASİT KABUL TUTANAĞI" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\BASİT_KABUL.rtf")
                    ElseIf Text = "GEÇİCİ KABUL TEKLİF BELGESİ" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\GECİCİ_KABUL_TEKLİF_BELGESİ.rtf")
                    ElseIf Text = "GEÇİCİ KABUL" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\GECİCİ_KABUL.rtf")
                    ElseIf Text = "KUSURLU GEÇİCİ KABUL" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KUSURLU_GECİCİ_KABUL.rtf")
                    ElseIf Text = "KESİN KABUL TEKLİF BELGESİ" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KESİN_KABULTEKLİF_BELGESİ.rtf")
                    ElseIf Text = "KESİN KABUL" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KESİN_KABUL.rtf")
                    ElseIf Text = "KUSURLU KESİN KABUL" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\KUSURLU_KESİN_KABUL.rtf")
                    ElseIf Text = "EK İMALAT OLURU" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\EK_İMALAT_OLURU.rtf")
                    ElseIf Text = "GEREKÇE RAPORU" Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\GEREKCE_RAPORU.rtf")
                    ElseIf Text = Mid(sFilekaydet, InStrRev(sFilekaydet, "\", , CompareMethod.Text) + 1) Then
                        Kill(sFilekaydet)
                    End If
                    ' Clearing the title makes a second delete stop at the empty-title check, and
                    ' the emptied text counts as saved.
                    Text = ""
                    RtfText.Text = ""
                    yaziyukle = ""
                    Panel1.BackColor = Color.Gray
                    RtfText.BackColor = Color.Gray
                End If
            End If
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    ''' <summary>
    ''' Any exception from showing printprew is reported in a message box, and the editor is left
    ''' unchanged.
    ''' </summary>
    Private Sub OnizlemeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnizlemeMenu.Click
        Try
            printprew.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' FromPage and ToPage are set to 1 before each dialog, but the print handlers below never read
    ''' them, so the whole text is printed.
    ''' </summary>
    Private Sub YazdirMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YazdirMenu.Click
        Try
            PrintDialog1.PrinterSettings.FromPage = 1
            PrintDialog1.PrinterSettings.ToPage = 1
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                PrintDocument1.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' PrintPage carries LastCharPrinted across pages. Without this reset, a second print job would
    ''' start where the previous one stopped.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        LastCharPrinted = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Each call starts at LastCharPrinted, and its result becomes the start of the next page.
        ' For a 5000-character text whose first page returns 2100, HasMorePages is True and the
        ' next page starts at 2100. Printing ends once the result reaches TextLength.
        LastCharPrinted = RichTextBoxPrintCtrl.Print(RtfText, LastCharPrinted, RtfText.TextLength, e)
        If LastCharPrinted < RtfText.TextLength Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' On any result other than Cancel, the page settings are applied and the form is resized to
    ''' match the orientation: 860 by 800 for portrait, 1200 by 1142 for landscape. The editor is
    ''' inset by the margins, which are in hundredths of an inch and used here as pixels. With 100
    ''' on each side in portrait, RtfText sits at 100,100 and is 600 wide, and its height is
    ''' Panel1.Height minus 100.
    ''' </summary>
    Private Sub SayfayapisiMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SayfayapisiMenu.Click
        PageSetupDialog1.PageSettings = PrintDocument1.DefaultPageSettings
        PageSetupDialog1.PageSettings.Landscape = PrintDocument1.DefaultPageSettings.Landscape
        If PageSetupDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
            PrintDocument1.DefaultPageSettings = PageSetupDialog1.PageSettings
            If PageSetupDialog1.PageSettings.Landscape = False Then
                Me.Width = 860
                Panel1.Width = 800
                RtfText.Left = PageSetupDialog1.PageSettings.Margins.Left
                RtfText.Top = PageSetupDialog1.PageSettings.Margins.Top
                RtfText.Width = 800 - (PageSetupDialog1.PageSettings.Margins.Left + PageSetupDialog1.PageSettings.Margins.Right)
                RtfText.Height = Panel1.Height - (PageSetupDialog1.PageSettings.Margins.Top)
                RtfText.Refresh()
                DikeyMenu.Checked = True
                YatayMenu.Checked = False
            ElseIf PageSetupDialog1.PageSettings.Landscape = True Then
                Me.Width = 1200
                Panel1.Width = 1142
                RtfText.Left = PageSetupDialog1.PageSettings.Margins.Left
                RtfText.Top = PageSetupDialog1.PageSettings.Margins.Top
                RtfText.Width = 1142 - (PageSetupDialog1.PageSettings.Margins.Left + PageSetupDialog1.PageSettings.Margins.Right)
                RtfText.Height = Panel1.Height - (PageSetupDialog1.PageSettings.Margins.Top)
                RtfText.Refresh()
                DikeyMenu.Checked = False
                YatayMenu.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each time the find panel opens, ilkara goes back to 1 and Bultext gets focus, so typing goes
    ''' straight into the search box.
    ''' </summary>
    Private Sub BulMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BulMenu.Click
        ilkara = 1
        Panel4.Visible = True
        Bultext.Focus()
    End Sub
End Class
