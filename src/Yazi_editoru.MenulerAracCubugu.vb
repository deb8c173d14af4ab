' Handlers for the menus, toolbar buttons and popup menu of a rich-text editor form, all acting on
' the RtfText control. Toolbar and popup handlers mostly forward to the matching menu handler, so
' each action has one implementation. Formatting goes through RichTextBox properties, or through
' an EM_SETPARAFORMAT message for paragraph alignment. The portrait and landscape handlers keep
' the layout, the print settings and their menu check marks in step, and the Word export later
' reads those check marks. Most handlers use On Error Resume Next, so failures are silent.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class Yazi_editoru
    Inherits System.Windows.Forms.Form

#Region "TOOLBAR FILANIN KONTROLU "
    ''' <summary>
    ''' Saves the current editor content as the default file for one of the fixed document types, in
    ''' a folder under the application's startup path. The type is chosen by the form title, which
    ''' may be either the display name or the file name. A title that matches none of the checked
    ''' pairs saves nothing and shows no message. Because errors are suppressed, a failed save also
    ''' goes unreported.
    ''' </summary>
    Private Sub VarsayılansayfaMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VarsayılansayfaMenu.Click
        On Error Resume Next
        ' Report windows, and a title equal to sFilekaydet, are never written back as defaults, so
        ' the confirmation is not shown for them.
        If Me.Text = "RAPOR" Or Me.Text = sFilekaydet Then
            Exit Sub
        End If
        ' Only a Yes answer continues. Any other answer falls through to End Sub with no file
        ' written.
        mesaj = MsgBox("Bundan sonra varsayılan olarak" & Me.Text & " sayfası olarak kabul edilecektir, istiyormusunuz?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        If mesaj = vbYes Then
            ' Each block saves as RTF and then jumps to SonrakiSatir, so at most one file is
            ' written even if later titles were to match.
            If Me.Text = "GENEL TEKNİK ŞARTNAME" Or Me.Text = "GENEL_TEKNİK_SARTNAME.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "GENEL_TEKNİK_SARTNAME.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "ÖZEL TEKNİK ŞARTNAME" Or Me.Text = "OZEL_TEKNİK_SARTNAME.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "OZEL_TEKNİK_SARTNAME.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "YER TESLİM TUTANAĞI" Or Me.Text = "YER_TESLİMİ.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "YER_TESLİMİ.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "KUSURLU İŞ LİSTESİ" Or Me.Text = "KUSUR_IS_LİSTE.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "KUSUR_IS_LİSTE.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "BASİT KABUL TUTANAĞI" Or Me.Text = "BASİT_KABUL.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "BASİT_KABUL.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "GEÇİCİ KABUL TEKLİF BELGESİ" Or Me.Text = "GECİCİ_KABUL_TEKLİF_BELGESİ.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "GECİCİ_KABUL_TEKLİF_BELGESİ.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "GEÇİCİ KABUL" Or Me.Text = "GECİCİ_KABUL.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "GECİCİ_KABUL.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "KUSURLU GEÇİCİ KABUL" Or Me.Text = "KUSURLU_GECİCİ_KABUL.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "KUSURLU_GECİCİ_KABUL.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "KESİN KABUL TEKLİF BELGESİ" Or Me.Text = "KESİN_KABULTEKLİF_BELGESİ.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "KESİN_KABULTEKLİF_BELGESİ.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "KESİN KABUL" Or Me.Text = "KESİN_KABUL.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "KESİN_KABUL.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "KUSURLU KESİN KABUL" Or Me.Text = "KUSURLU_KESİN_KABUL.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "KUSURLU_KESİN_KABUL.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "EK İMALAT OLURU" Or Me.Text = "EK_İMALAT_OLURU.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "EK_İMALAT_OLURU.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
            If Me.Text = "GEREKÇE RAPORU" Or Me.Text = "GEREKCE_RAPORU.rtf" Then
                RtfText.SaveFile(System.Windows.Forms.Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\" & "GEREKCE_RAPORU.rtf", RichTextBoxStreamType.RichText)
                GoTo SonrakiSatir
            End If
SonrakiSatir:

        End If
    End Sub
    Private Sub CikisMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CikisMenu.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears the clipboard first, so it holds only the cut text afterwards. An empty selection
    ''' leaves the clipboard empty.
    ''' </summary>
    Private Sub KesMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KesMenu.Click
        On Error Resume Next
        System.Windows.Forms.Clipboard.Clear()
        RtfText.Cut()
    End Sub
    ''' <summary>
    ''' Copies by sending a Ctrl+C keystroke, which reaches whichever control has focus rather than
    ''' RtfText in particular. The clipboard is cleared first, so with nothing selected it ends up
    ''' empty.
    ''' </summary>
    Private Sub KopyalaMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopyalaMenu.Click
        On Error Resume Next
        System.Windows.Forms.Clipboard.Clear()
        SendKeys.Send("^c")
    End Sub
    ''' <summary>
    ''' Pastes by sending Ctrl+V to the focused control.
    ''' </summary>
    Private Sub YapistirMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YapistirMenu.Click
        On Error Resume Next
        SendKeys.Send("^v")
    End Sub
    ''' <summary>
    ''' Acts like the Delete key. With no selection, one character after the caret is selected and
    ''' then replaced with an empty string.
    ''' </summary>
    Private Sub SilMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SilMenu.Click
        On Error Resume Next
        ' At the end of the text, a length of 1 selects nothing, so nothing is removed.
        If RtfText.SelectedText.Length = 0 Then
            RtfText.SelectionLength = 1
        End If
        RtfText.SelectedText = ""
    End Sub
    Private Sub HepsinisecMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HepsinisecMenu.Click
        On Error Resume Next
        RtfText.SelectAll()
    End Sub
    ''' <summary>
    ''' Inserts a picture by loading it from a file, placing it on the clipboard, pasting it into
    ''' RtfText and clearing the clipboard again. This replaces whatever the user had copied before.
    ''' Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub ResimEkleMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResimEkleMenu.Click
        On Error Resume Next
        Dim Bir_pano_resim As New OpenFileDialog

        If Bir_pano_resim.ShowDialog = DialogResult.OK Then
            Dim Pano_resmi As Image = Image.FromFile(Bir_pano_resim.FileName)
            Clipboard.SetImage(Pano_resmi)
            RtfText.Paste()
            My.Computer.Clipboard.Clear()
        End If


    End Sub
    ''' <summary>
    ''' Portrait layout: the form is 860 wide and the page panel 800 wide.
    ''' </summary>
    Private Sub DikeyMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DikeyMenu.Click
        Me.Width = 860
        Panel1.Width = 800
        ' The text box sits inside the panel, offset by the page setup margins, so the white
        ' border shows the page margins. For example, margins of 100 left and 100 right give a
        ' width of 800 - 200 = 600.
        RtfText.Left = PageSetupDialog1.PageSettings.Margins.Left
        RtfText.Top = PageSetupDialog1.PageSettings.Margins.Top
        RtfText.Width = 800 - (PageSetupDialog1.PageSettings.Margins.Left + PageSetupDialog1.PageSettings.Margins.Right)
        RtfText.Height = Panel1.Height - PageSetupDialog1.PageSettings.Margins.Top
        RtfText.Refresh()

        DikeyMenu.Checked = True
        YatayMenu.Checked = False
        ' Both the print dialog's defaults and the print document are set, so printing uses the
        ' same orientation as the on-screen layout.
        PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape = False
        PrintDocument1.DefaultPageSettings.Landscape = False
    End Sub
    ''' <summary>
    ''' Landscape counterpart of the portrait handler. With margins of 100 left and right, the text
    ''' width becomes 1142 - 200 = 942.
    ''' </summary>
    Private Sub YatayMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YatayMenu.Click
        Me.Width = 1200
        Panel1.Width = 1142
        RtfText.Left = PageSetupDialog1.PageSettings.Margins.Left
        RtfText.Top = PageSetupDialog1.PageSettings.Margins.Top
        RtfText.Width = 1142 - (PageSetupDialog1.PageSettings.Margins.Left + PageSetupDialog1.PageSettings.Margins.Right)
        RtfText.Height = Panel1.Height - PageSetupDialog1.PageSettings.Margins.Top
        RtfText.Refresh()

        DikeyMenu.Checked = False
        YatayMenu.Checked = True
        PrintDialog1.PrinterSettings.DefaultPageSettings.Landscape = True
        PrintDocument1.DefaultPageSettings.Landscape = True
    End Sub
    ''' <summary>
    ''' Selects all text and sets its character offset to 1. The handlers below use 3, 5 and 7, and
    ''' every one of them applies to the whole document, not only to the selection.
    ''' </summary>
    Private Sub BirMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BirMenu.Click
        On Error Resume Next
        RtfText.SelectAll()
        RtfText.SelectionCharOffset = +1
    End Sub
    Private Sub BirbucukMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BirbucukMenu.Click
        On Error Resume Next
        RtfText.SelectAll()
        RtfText.SelectionCharOffset = +3
    End Sub
    Private Sub İkiMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles İkiMenu.Click
        On Error Resume Next
        RtfText.SelectAll()
        RtfText.SelectionCharOffset = +5
    End Sub
    Private Sub İkibucukMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles İkibucukMenu.Click
        On Error Resume Next
        RtfText.SelectAll()
        RtfText.SelectionCharOffset = +7
    End Sub
    ''' <summary>
    ''' Applies the chosen font. When nothing is selected, the font applies to the whole text.
    ''' Cancelling the dialog changes nothing.
    ''' </summary>
    Public Sub YaziTipleriMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YaziTipleriMenu.Click

        On Error Resume Next
        Dim Xresult As DialogResult
        Xresult = FontDialog1.ShowDialog()

        If Not Xresult = Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' An empty selection is widened to everything before the font is applied.
        If RtfText.SelectedText.Length = 0 Then
            RtfText.SelectAll()

        End If
        RtfText.SelectionFont = FontDialog1.Font
    End Sub
    ''' <summary>
    ''' Same pattern as the font handler, but for text colour.
    ''' </summary>
    Private Sub YaziRengiMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YaziRengiMenu.Click
        On Error Resume Next
        Dim Xresult As DialogResult

        Xresult = ColorDialog1.ShowDialog()

        If Not Xresult = Windows.Forms.DialogResult.OK Then Return

        If RtfText.SelectedText.Length = 0 Then
            RtfText.SelectAll()

        End If
        RtfText.SelectionColor = ColorDialog1.Color
    End Sub
    ''' <summary>
    ''' Exports the editor content to a new Word document through COM automation and saves it as
    ''' .docx in a folder named by isinadi under the user's Documents folder. Form1's progress bar
    ''' is stepped from 1 to 5 as the export advances.
    ''' </summary>
    Private Sub WordBelgesineDonMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordBelgesineDonMenu.Click
        'Rapor cihaz olarak aktarılan bir word dosyasına çevrilmekte
        On Error Resume Next
        ' Creates the target folder on first use, so that SaveAs has a place to write to.
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi, vbDirectory) = "" Then
            MkDir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi)
        End If

        Form1.Show()

        Form1.ProgressBar1.Maximum = 5

        objword = CreateObject("Word.Application")

        objdocument = objword.Documents.Add()

        Form1.ProgressBar1.Value = 1
        ' The content is moved as RTF through the clipboard and pasted into the Word selection,
        ' which keeps its formatting but overwrites the user's clipboard.
        System.Windows.Forms.Clipboard.SetText(RtfText.Rtf, System.Windows.Forms.TextDataFormat.Rtf)
        objword.Selection.Paste()


        ' Orientation follows the editor's check marks: 0 is portrait and 1 is landscape in Word's
        ' enumeration. If neither item is checked, Word's default stays.
        If DikeyMenu.Checked = True Then
            objdocument.PageSetup.Orientation = 0
        ElseIf YatayMenu.Checked = True Then
            objdocument.PageSetup.Orientation = 1
        End If
        Form1.ProgressBar1.Value = 2

        objdocument.ActiveWindow.View.Type = 3 'wdPrintView
        ' The four margins are copied unchanged from the page setup dialog's settings.
        objdocument.PageSetup.LeftMargin = PageSetupDialog1.PageSettings.Margins.Left
        objdocument.PageSetup.RightMargin = PageSetupDialog1.PageSettings.Margins.Right
        objdocument.PageSetup.TopMargin = PageSetupDialog1.PageSettings.Margins.Top
        objdocument.PageSetup.BottomMargin = PageSetupDialog1.PageSettings.Margins.Bottom

        Form1.ProgressBar1.Value = 3
        ' Err is cleared here so that the check after SaveAs sees only errors raised by the save
        ' itself. Earlier suppressed errors do not count.
        Err.Clear()
        If Me.Text = "RAPOR" Then
            Dim kullanici As String = ""
            ' Report windows ask for a file name, while other windows use their form title. An
            ' empty or cancelled answer ends the handler at once, so the quit, cleanup,
            ' progress-form close and message below are not reached.
            kullanici = InputBox("RAPOR ADI:", "KAYDET")
            If kullanici.Length = 0 Then
                Exit Sub
            End If

            objword.ActiveDocument.SaveAs(FileName:=My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi & "\" & kullanici & ".docx")
        Else
            objword.ActiveDocument.SaveAs(FileName:=My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi & "\" & Me.Text & ".docx")
        End If
        ' Under On Error Resume Next, a failed SaveAs only shows up in Err.Number. It is captured
        ' before later calls can change it.
        Dim kayithata As Boolean = (Err.Number <> 0)

        Form1.ProgressBar1.Value = 4
        ' Word is quit and both references are released before the result message is shown.
        objword.Quit()
        objdocument = Nothing
        objword = Nothing
        System.GC.Collect()  ' kullanılmıyan değişken ve nesneler bellekten atılır.

        Form1.ProgressBar1.Value = 5
        Form1.Close()

        If kayithata Then
            MsgBox("Word belgesi kaydedilemedi.", MsgBoxStyle.Critical, "Word Belgesi Oluştur")
        Else
            MsgBox("'Belgeler'in içindeki: " & isinadi & " Klasörü içine kaydedildi.", MsgBoxStyle.Information, "Word Belgesi Oluştur")
        End If
    End Sub
#End Region

#Region "YARDIM"
    ''' <summary>
    ''' Opens the help window, brings it to the front, places a zero-length selection at character
    ''' index 600 of its text, and scrolls that position into view.
    ''' </summary>
    Private Sub IcindekilerMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(600, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub
    Private Sub HakkindaMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HakkindaMenu.Click

        Yardimhakkinda()
    End Sub
#End Region

#Region "TOOLBAR DÜĞMELERİ"

    ''' <summary>
    ''' Toolbar buttons forward to the menu handlers with the same sender and arguments, so both
    ''' paths behave the same.
    ''' </summary>
    Private Sub Toolac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolac.Click
        AcMenu_Click(sender, e)
    End Sub
    Private Sub Toolkaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolkaydet.Click
        KaydetMenu_Click(sender, e)
    End Sub
    Private Sub Toolonizleme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolonizleme.Click
        OnizlemeMenu_Click(sender, e)
    End Sub
    Private Sub Toolyazdir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolyazdir.Click
        YazdirMenu_Click(sender, e)
    End Sub
    Private Sub Toolkes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolkes.Click
        KesMenu_Click(sender, e)
    End Sub
    Private Sub Toolkopyala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolkopyala.Click
        KopyalaMenu_Click(sender, e)
    End Sub
    Private Sub Toolyapistir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolyapistir.Click
        YapistirMenu_Click(sender, e)
    End Sub
    Private Sub Toolsil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolsil.Click
        SilMenu_Click(sender, e)
    End Sub

#Region "YAZI TİPİ  kalin italik alticizili satirbasi "
    ''' <summary>
    ''' Toggles bold on the selection while keeping its family, size and other styles. SelectionFont
    ''' is Nothing when the selection mixes fonts, and then nothing changes.
    ''' </summary>
    Private Sub Toolkalin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolkalin.Click
        On Error Resume Next
        With RtfText
            If Not .SelectionFont Is Nothing Then
                Dim currentFont As System.Drawing.Font = .SelectionFont
                Dim newFontStyle As System.Drawing.FontStyle

                ' Subtraction runs only when the flag is set and addition only when it is clear,
                ' so each works like clearing or setting one bit. For example, Bold|Italic (3)
                ' minus Bold (1) gives Italic (2).
                If .SelectionFont.Bold = True Then
                    newFontStyle = currentFont.Style - System.Drawing.FontStyle.Bold
                Else
                    newFontStyle = currentFont.Style + System.Drawing.FontStyle.Bold
                End If
                .SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, newFontStyle)

            End If
        End With
    End Sub
    ''' <summary>
    ''' Italic toggle, using the same flag arithmetic as the bold toggle.
    ''' </summary>
    Private Sub Toolitalic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolitalic.Click
        On Error Resume Next
        With RtfText
            If Not .SelectionFont Is Nothing Then
                Dim currentFont As System.Drawing.Font = .SelectionFont
                Dim newFontStyle As System.Drawing.FontStyle

                If .SelectionFont.Italic = True Then
                    newFontStyle = currentFont.Style - System.Drawing.FontStyle.Italic
                Else
                    newFontStyle = currentFont.Style + System.Drawing.FontStyle.Italic
                End If
                .SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, newFontStyle)

            End If
        End With
    End Sub
    ''' <summary>
    ''' Underline toggle, using the same flag arithmetic.
    ''' </summary>
    Private Sub Toolalticizili_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolalticizili.Click
        On Error Resume Next
        With RtfText
            If Not .SelectionFont Is Nothing Then
                Dim currentFont As System.Drawing.Font = .SelectionFont
                Dim newFontStyle As System.Drawing.FontStyle

                If .SelectionFont.Underline = True Then
                    newFontStyle = currentFont.Style - System.Drawing.FontStyle.Underline
                Else
                    newFontStyle = currentFont.Style + System.Drawing.FontStyle.Underline
                End If
                .SelectionFont = New Font(currentFont.FontFamily, currentFont.Size, newFontStyle)

            End If
        End With
    End Sub
    ''' <summary>
    ''' Sends a TAB keystroke to the focused control, which inserts a tab when RtfText has focus.
    ''' </summary>
    Private Sub Toolsatirbasi_Click(sender As Object, e As EventArgs) Handles Toolsatirbasi.Click
        On Error Resume Next
        SendKeys.Send("{TAB}")
    End Sub
#End Region

#Region "YAZI BÜYÜK HARF : KÜÇÜK HARF "
    ''' <summary>
    ''' Replaces the selection with its upper-case form. An empty selection changes nothing. The
    ''' toggle below does the same for lower case.
    ''' </summary>
    Private Sub Toolbuyukharf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolbuyukharf.Click
        On Error Resume Next
        RtfText.SelectedText = UCase(RtfText.SelectedText)
    End Sub
    Private Sub Toolkucuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolkucuk.Click
        On Error Resume Next
        RtfText.SelectedText = LCase(RtfText.SelectedText)
    End Sub
    ''' <summary>
    ''' Left-aligns the paragraphs in the current selection by sending a PARAFORMAT2 structure with
    ''' EM_SETPARAFORMAT. Select first gives RtfText focus.
    ''' </summary>
    Private Sub ToolSola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSola.Click
        On Error Resume Next
        RtfText.Select()

        Dim pf2 As PARAFORMAT2
        pf2.cbSize = CBSIZE
        ' &H8 is the alignment mask bit, so only alignment changes and the other paragraph
        ' settings stay as they are.
        pf2.dwMask = pf2.dwMask Or &H8

        ' Alignment codes: 1 is left, 2 is right, 3 is center and 4 is justify. The three handlers
        ' below differ only in this value.
        pf2.wAlignment = 1

        ' The structure is copied into unmanaged memory because the message takes a pointer.
        Dim wpPF2 As IntPtr = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(System.Runtime.InteropServices.Marshal.SizeOf(pf2))
        System.Runtime.InteropServices.Marshal.StructureToPtr(pf2, wpPF2, False)

        ' SendMessage returns only after the control has read the structure, so freeing the memory
        ' right after is in order.
        SendMessage(RtfText.Handle, EM_SETPARAFORMAT, 0, wpPF2)
        System.Runtime.InteropServices.Marshal.FreeCoTaskMem(wpPF2)
    End Sub
    ''' <summary>
    ''' Centers the selected paragraphs (code 3).
    ''' </summary>
    Private Sub Toolortala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolortala.Click
        On Error Resume Next
        RtfText.Select()

        Dim pf2 As PARAFORMAT2
        pf2.cbSize = CBSIZE
        pf2.dwMask = pf2.dwMask Or &H8

        pf2.wAlignment = 3

        Dim wpPF2 As IntPtr = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(System.Runtime.InteropServices.Marshal.SizeOf(pf2))
        System.Runtime.InteropServices.Marshal.StructureToPtr(pf2, wpPF2, False)

        SendMessage(RtfText.Handle, EM_SETPARAFORMAT, 0, wpPF2)
        System.Runtime.InteropServices.Marshal.FreeCoTaskMem(wpPF2)
    End Sub
    ''' <summary>
    ''' Right-aligns the selected paragraphs (code 2).
    ''' </summary>
    Private Sub ToolSagayasla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolSagayasla.Click
        On Error Resume Next
        RtfText.Select()

        Dim pf2 As PARAFORMAT2
        pf2.cbSize = CBSIZE
        pf2.dwMask = pf2.dwMask Or &H8

        pf2.wAlignment = 2

        Dim wpPF2 As IntPtr = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(System.Runtime.InteropServices.Marshal.SizeOf(pf2))
        System.Runtime.InteropServices.Marshal.StructureToPtr(pf2, wpPF2, False)

        SendMessage(RtfText.Handle, EM_SETPARAFORMAT, 0, wpPF2)
        System.Runtime.InteropServices.Marshal.FreeCoTaskMem(wpPF2)
    End Sub
    ''' <summary>
    ''' Justifies the selected paragraphs (code 4).
    ''' </summary>
    Private Sub Yasla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Yasla.Click
        On Error Resume Next
        RtfText.Select()

        Dim pf2 As PARAFORMAT2
        pf2.cbSize = CBSIZE
        pf2.dwMask = pf2.dwMask Or &H8

        pf2.wAlignment = 4

        Dim wpPF2 As IntPtr = System.Runtime.InteropServices.Marshal.AllocCoTaskMem(System.Runtime.InteropServices.Marshal.SizeOf(pf2))
        System.Runtime.InteropServices.Marshal.StructureToPtr(pf2, wpPF2, False)

        SendMessage(RtfText.Handle, EM_SETPARAFORMAT, 0, wpPF2)
        System.Runtime.InteropServices.Marshal.FreeCoTaskMem(wpPF2)
    End Sub
#End Region

#Region "PANO-NAVİGASYON-TOP_ARAÇ ÇUBUĞU "
    Private Sub Toolbul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolbul.Click
        BulMenu_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Undo and redo use the RichTextBox's own history.
    ''' </summary>
    Private Sub Toolgerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolgerial.Click
        On Error Resume Next
        RtfText.Undo()
    End Sub
    Private Sub Toolilerigit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Toolilerigit.Click
        On Error Resume Next
        RtfText.Redo()
    End Sub
#End Region

#End Region

#Region "POPUPMENÜ"
    ''' <summary>
    ''' Popup menu items forward to the same menu handlers as the toolbar.
    ''' </summary>
    Private Sub Menukes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menukes.Click
        KesMenu_Click(sender, e)
    End Sub
    Private Sub Menukopyala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menukopyala.Click
        KopyalaMenu_Click(sender, e)
    End Sub
    Private Sub Menuyapistir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuyapistir.Click
        YapistirMenu_Click(sender, e)
    End Sub
    Private Sub Menusil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menusil.Click
        SilMenu_Click(sender, e)
    End Sub
    Private Sub Menuhepsinisec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuhepsinisec.Click
        HepsinisecMenu_Click(sender, e)
    End Sub
    Private Sub Menuresimekle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuresimekle.Click
        ResimEkleMenu_Click(sender, e)
    End Sub

#End Region

#Region "WORD BELGESİNE  cevir_SİLİNECEK() "
#End Region

End Class
