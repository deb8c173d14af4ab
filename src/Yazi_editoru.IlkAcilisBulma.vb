' This partial form loads one rich-text document into RtfText, choosing it by the form's title,
' and records the loaded plain text in yaziyukle. It also offers a right-click menu over the
' editor, a find that steps forward through the text one click at a time, and a replace-all loop.
' The find and the replace share the fields ilkara (where the next search starts) and yazi (the
' last space-padded search string), so each button continues from where the other stopped.
' Ilk_acilis needs the form's Text to be set before it runs, since every branch is picked by
' comparing that title. The resize handler keeps the panel and editor heights tied to the form
' height.
Imports galrotia.Ag_baglanti
Imports galrotia.Sifre_reg

Partial Public Class Yazi_editoru
    Inherits System.Windows.Forms.Form


    Private Sub RtfText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RtfText.MouseDown
        ' Any error while showing the menu is dropped silently, so a failed right-click simply
        ' shows nothing.
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' MousePosition is in screen coordinates, which is what this Show overload expects, so
            ' the menu opens under the cursor wherever the form sits.
            ContextMenuStrip1.Show(MousePosition.X, MousePosition.Y)
        End If
    End Sub

    ''' <summary>
    ''' Field order and sizes follow the Win32 PARAFORMAT2 layout, with its 32-entry tab array
    ''' written out as rgxTabs1 to rgxTabs32 so the structure keeps a fixed size without array
    ''' marshaling; reordering, removing or resizing any field changes that layout.
    ''' </summary>
    Private Structure PARAFORMAT2
        Public cbSize As Short
        Public dwMask As Integer
        Public wNumbering As Short
        Public wEffects As Short
        Public dxStartIndent As Integer
        Public dxRightIndent As Integer
        Public dxOffset As Integer
        Public wAlignment As Short
        ''' <summary>
        ''' cTabCount gives how many of the following rgxTabs fields are meaningful, counting from
        ''' rgxTabs1.
        ''' </summary>
        Public cTabCount As Short
        Public rgxTabs1 As Integer
        Public rgxTabs2 As Integer
        Public rgxTabs3 As Integer
        Public rgxTabs4 As Integer
        Public rgxTabs5 As Integer
        Public rgxTabs6 As Integer
        Public rgxTabs7 As Integer
        Public rgxTabs8 As Integer
        Public rgxTabs9 As Integer
        Public rgxTabs10 As Integer
        Public rgxTabs11 As Integer
        Public rgxTabs12 As Integer
        Public rgxTabs13 As Integer
        Public rgxTabs14 As Integer
        Public rgxTabs15 As Integer
        Public rgxTabs16 As Integer
        Public rgxTabs17 As Integer
        Public rgxTabs18 As Integer
        Public rgxTabs19 As Integer
        Public rgxTabs20 As Integer
        Public rgxTabs21 As Integer
        Public rgxTabs22 As Integer
        Public rgxTabs23 As Integer
        Public rgxTabs24 As Integer
        Public rgxTabs25 As Integer
        Public rgxTabs26 As Integer
        Public rgxTabs27 As Integer
        Public rgxTabs28 As Integer
        Public rgxTabs29 As Integer
        Public rgxTabs30 As Integer
        Public rgxTabs31 As Integer
        Public rgxTabs32 As Integer
        Public dySpaceBefore As Integer
        Public dySpaceAfter As Integer
        Public dyLineSpacing As Integer
        Public sStyle As Short
        Public bLineSpacingRule As Byte
        Public bOutlineLevel As Byte
        Public wShadingWeight As Short
        Public wShadingStyle As Short
        Public wNumberingStart As Short
        Public wNumberingStyle As Short
        Public wNumberingTab As Short
        Public wBorderSpace As Short
        Public wBorderwidth As Short
        Public wBorders As Short
    End Structure


    ''' <summary>
    ''' The form title chooses the document. The project copy under galrotiadosyayolu\Galrotia
    ''' Dosyalar\DosyaAdlari\isinadi is preferred, and the template under StartupPath\Galrotia
    ''' Veriler\SARTNAMELER is the fallback.
    ''' </summary>
    Public Sub Ilk_acilis()
        ' Every failure in the load, such as a missing template file, ends in the single message
        ' box in the Catch, leaving the editor cleared and the default-page menu disabled unless a
        ' branch had already re-enabled it.
        Try
            ' The menu is disabled first and re-enabled only by a recognised title after its load
            ' succeeds, so the RAPOR.rtf fallback leaves it disabled.
            Me.VarsayılansayfaMenu.Enabled = False
            ' Clearing first means a failed load shows an empty editor rather than the previously
            ' loaded document.
            Me.RtfText.Text = ""

            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
            End If

            ' Titles are compared as exact strings, Turkish dotted capitals included; any title
            ' matching none of the branches falls through to RAPOR.rtf.
            If Text = "GENEL TEKNİK ŞARTNAME" Then
                ' Dir returns an empty string when nothing matches, so a non-empty result means
                ' the project copy exists; for example galrotiadosyayolu "C:\G", DosyaAdlari "A"
                ' and isinadi "B" give C:\G\Galrotia Dosyalar\A\B\GENEL_TEKNİK_SARTNAME.rtf.
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GENEL_TEKNİK_SARTNAME.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GENEL_TEKNİK_SARTNAME.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\GENEL_TEKNİK_SARTNAME.rtf", RichTextBoxStreamType.RichText)
                    ' Only when the template is used, the caret moves to the start and asisinadi
                    ' plus a space is inserted before the template text; project copies are loaded
                    ' without this prefix.
                    Me.RtfText.SelectionStart = 0
                    Me.RtfText.SelectedText = Sifre_reg.asisinadi & " "
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "ÖZEL TEKNİK ŞARTNAME" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\OZEL_TEKNİK_SARTNAME.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\OZEL_TEKNİK_SARTNAME.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\OZEL_TEKNİK_SARTNAME.rtf", RichTextBoxStreamType.RichText)
                    Me.RtfText.SelectionStart = 0
                    ' The same prefix is inserted here and in the KUSURLU İŞ LİSTESİ branch, but
                    ' in none of the other titles' template branches.
                    Me.RtfText.SelectedText = Sifre_reg.asisinadi & " "
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "YER TESLİM TUTANAĞI" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\YER_TESLİMİ.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\YER_TESLİMİ.rtf", RichTextBoxStreamType.RichText)
                Else
                    ' This template is loaded as it is, with no asisinadi prefix.
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\YER_TESLİMİ.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "KUSURLU İŞ LİSTESİ" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KUSUR_IS_LİSTE.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KUSUR_IS_LİSTE.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\KUSUR_IS_LİSTE.rtf", RichTextBoxStreamType.RichText)
                    Me.RtfText.SelectionStart = 0
                    Me.RtfText.SelectedText = Sifre_reg.asisinadi & " "
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "BASİT KABUL TUTANAĞI" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\BASİT_KABUL.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\BASİT_KABUL.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\BASİT_KABUL.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "GEÇİCİ KABUL TEKLİF BELGESİ" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GECİCİ_KABUL_TEKLİF_BELGESİ.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GECİCİ_KABUL_TEKLİF_BELGESİ.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\GECİCİ_KABUL_TEKLİF_BELGESİ.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "GEÇİCİ KABUL" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GECİCİ_KABUL.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GECİCİ_KABUL.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\GECİCİ_KABUL.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "KUSURLU GEÇİCİ KABUL" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KUSURLU_GECİCİ_KABUL.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KUSURLU_GECİCİ_KABUL.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\KUSURLU_GECİCİ_KABUL.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "KESİN KABUL TEKLİF BELGESİ" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KESİN_KABULTEKLİF_BELGESİ.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KESİN_KABULTEKLİF_BELGESİ.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\KESİN_KABULTEKLİF_BELGESİ.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "KESİN KABUL" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KESİN_KABUL.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KESİN_KABUL.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\KESİN_KABUL.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "KUSURLU KESİN KABUL" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KUSURLU_KESİN_KABUL.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\KUSURLU_KESİN_KABUL.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\KUSURLU_KESİN_KABUL.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "EK İMALAT OLURU" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\EK_İMALAT_OLURU.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\EK_İMALAT_OLURU.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\EK_İMALAT_OLURU.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            ElseIf Text = "GEREKÇE RAPORU" Then
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GEREKCE_RAPORU.rtf", FileAttribute.Normal) <> "" Then
                    RtfText.LoadFile(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\GEREKCE_RAPORU.rtf", RichTextBoxStreamType.RichText)
                Else
                    RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\GEREKCE_RAPORU.rtf", RichTextBoxStreamType.RichText)
                End If
                Me.VarsayılansayfaMenu.Enabled = True
            Else
                ' There is no project-copy check for unrecognised titles: the shared RAPOR.rtf
                ' template is always loaded, and the menu stays disabled.
                RtfText.LoadFile(Application.StartupPath & "\Galrotia Veriler\SARTNAMELER\RAPOR.rtf", RichTextBoxStreamType.RichText)
            End If
            ' yaziyukle holds the plain text as it stands right after loading, including any
            ' prefix inserted above.
            yaziyukle = RtfText.Text

            Panel1.BackColor = Color.White
            RtfText.BackColor = Color.White
            RtfText.Refresh()

            ' Collapsing the selection leaves the caret where it was, for example just after an
            ' inserted prefix, with nothing highlighted.
            RtfText.SelectionLength = 0
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
        End Try

    End Sub
    ''' <summary>
    ''' Each click selects the next match after ilkara; when no match remains, the next click starts
    ''' again near the beginning.
    ''' </summary>
    Private Sub Bulbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bulbutton.Click
        On Error Resume Next
        Dim bitis As Integer
        bitis = RtfText.TextLength
        ' A changed search box restarts the search; for example, after searching "abc", typing
        ' "abd" makes yazi differ from " abd " and ilkara is reset to 1.
        If yazi <> " " & Trim(Bultext.Text) & " " Then
            ilkara = 1
        End If
        ' yazi is stored in its padded form in both modes, so the restart test above also works
        ' when whole-word mode is off.
        yazi = " " & Trim(Bultext.Text) & " "

        ' The match is selected here too, as Mono's Find leaves the selection as it was.
        If Ayricheck.Checked = True Then
            ' Find is called a second time only to get the match start for Select; with the same
            ' arguments and unchanged text, both calls return the same index.
            If RtfText.Find(yazi, ilkara, bitis, RichTextBoxFinds.None) > 0 Then
                RtfText.Select(RtfText.Find(yazi, ilkara, bitis, RichTextBoxFinds.None), yazi.Length)
            Else
                ' With no match, resetting ilkara lets the next click wrap round to the start, and
                ' the empty selection removes the old highlight.
                ilkara = 1
                RtfText.SelectionLength = 0
                RtfText.Focus()
                Exit Sub
            End If
        Else
            If RtfText.Find(Bultext.Text, ilkara, bitis, RichTextBoxFinds.None) > 0 Then
                RtfText.Select(RtfText.Find(Bultext.Text, ilkara, bitis, RichTextBoxFinds.None), Bultext.Text.Length)
            Else
                ilkara = 1
                RtfText.SelectionLength = 0
                RtfText.Focus()
                Exit Sub
            End If
        End If
        RtfText.Focus()

        ' The next search resumes just past this match; a match at 10 of " abc " (length 5) sets
        ' ilkara to 15.
        ilkara = RtfText.SelectionStart + RtfText.SelectionLength
    End Sub

    Private Sub Cikbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cikbutton.Click
        ' Hiding the panel leaves ilkara and yazi unchanged, so a later search with the same text
        ' continues from the last position.
        Panel4.Visible = False
    End Sub

    ''' <summary>
    ''' Replaces every match from ilkara to the end of the text in one click, using the same mode
    ''' switch and start rules as the find button.
    ''' </summary>
    Private Sub Degisbutton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Degisbutton.Click
        On Error Resume Next
        Dim replace As String
        Dim bitis As Integer
        Dim sonuc As Integer
        ' In whole-word mode the replacement is padded like the search string, so the spaces
        ' consumed by the match are put back; searching "ev" and replacing with "oda" turns " ev "
        ' into " oda ".
        replace = " " & Trim(Degistext.Text) & " "
        bitis = RtfText.TextLength
        If yazi <> " " & Trim(Bultext.Text) & " " Then
            ilkara = 1
        End If
        yazi = " " & Trim(Bultext.Text) & " "
        ' Matches are replaced one at a time until Find returns no further match. Each match is
        ' selected here, as Mono's Find leaves the selection as it was.
        Do
            ' The mode is checked again on every pass, and each branch uses its own search string
            ' and replacement length.
            If Ayricheck.Checked = True Then
                sonuc = RtfText.Find(yazi, ilkara, bitis, RichTextBoxFinds.None)
                If sonuc > 0 Then
                    RtfText.Select(RtfText.Find(yazi, ilkara, bitis, RichTextBoxFinds.None), yazi.Length)
                    RtfText.SelectedText = replace
                End If
            Else
                sonuc = RtfText.Find(Bultext.Text, ilkara, bitis, RichTextBoxFinds.None)
                If sonuc > 0 Then
                    RtfText.Select(RtfText.Find(Bultext.Text, ilkara, bitis, RichTextBoxFinds.None), Bultext.Text.Length)
                    ' In the non-whole-word branch the replacement is Degistext.Text exactly as
                    ' typed, without trimming or padding.
                    RtfText.SelectedText = Degistext.Text
                End If
            End If
            If sonuc > 0 Then
                ' After SelectedText is set, the caret sits at the end of the inserted text with a
                ' zero-length selection. The next search therefore starts after the replacement
                ' and does not find matches inside it again. The end follows the text as the
                ' replacement changes its length.
                ilkara = RtfText.SelectionStart + RtfText.SelectionLength
                bitis = RtfText.TextLength
            End If
        Loop Until sonuc <= 0
    End Sub

    ''' <summary>
    ''' Keeps the editor area sized to the form whenever the form is resized.
    ''' </summary>
    Private Sub Yazi_editoru_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Panel1 stays 118 pixels shorter than the form, and RtfText is then shortened by the
        ' page's top margin, a value in hundredths of an inch used here directly as pixels; a
        ' 700-pixel form with a 100 margin gives a 582 panel and a 482 editor.
        Panel1.Height = Me.Height - 118
        RtfText.Height = Panel1.Height - PageSetupDialog1.PageSettings.Margins.Top
    End Sub
End Class
