' Handlers for the project workbook form that move the user to the chosen work page, plus the
' project selection that loads the password those moves check. Each page button runs the same
' gates in order: leave backup mode (Yedekcik), have a project in Combo1 or Combo2, for the four
' quantity pages not be in comparative mode (Gorsifirla), and pass the password check.
' Combo1_SelectedIndexChanged reads the name and password from the project's inselktes.met file
' into shared fields. It sets sifrekaydi and Sifrevarmi, which the handlers compare with
' dosyasifreonay, so selecting a project must come before navigating.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SQLite
Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its Visible state decides in Combo1_SelectedIndexChanged whether the project is read from
    ''' the backup copy or the working folder.
    ''' </summary>
    Private WithEvents Isdosyayedekle As Button
    ''' <summary>
    ''' Declared WithEvents so Kabullerac_Click below can attach with Handles.
    ''' </summary>
    Private WithEvents Kabullerac As Button

    ''' <summary>
    ''' Opens Insaat_metraj after all four gates pass. The other quantity handlers repeat this
    ''' sequence with a different target form.
    ''' </summary>
    Private Sub Insaatisleri_Click(sender As Object, e As EventArgs) Handles Insaatisleri.Click
        ' Any runtime error is skipped and the next statement runs. For example, if showing the
        ' target fails, Verikayipsor is still called.
        On Error Resume Next
        ' While the backup panel is visible, navigation is refused and the panel is highlighted to
        ' point the user at it.
        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If
        ' Both texts empty means no project is selected in either list. Panels 8 and 10 turn blue
        ' to mark where to choose one.
        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        ' A positive result from Gorsifirla blocks entry and highlights panel4. Only the four
        ' quantity handlers make this check; the later page handlers skip it and reset panel4
        ' instead.
        If (Gorsifirla() > 0) Then
            panel4.BackColor = Color.Blue
            MsgBox("MUKAYESELİDE ÇALIŞIYORSUNUZ. MUKAYESELİ İCMALLER SAYFASINDAN GİRİŞ YAPINIZ.", vbOKOnly, )
            Exit Sub
        End If
        ' Passes when the entered password equals the stored one, or when the project has none.
        ' For example, an empty stored password leaves Sifrevarmi False, so the page opens without
        ' Gorduzelt.
        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            ' This form is closed before the target is shown, and Verikayipsor is then called on
            ' this closed form.
            Me.Close()
            Insaat_metraj.Show()
            Verikayipsor()
        Else
            ' Gorduzelt runs, then dosyasifreonay is compared again. The page opens only if that
            ' call leaves it equal to sifrekaydi; otherwise the handler ends with no message.
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Insaat_metraj.Show()
                Verikayipsor()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same gate sequence as Insaatisleri_Click, opening Tesisat_metraj.
    ''' </summary>
    Private Sub Tesisatisleri_Click(sender As Object, e As EventArgs) Handles Tesisatisleri.Click
        On Error Resume Next
        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If
        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        If (Gorsifirla() > 0) Then
            panel4.BackColor = Color.Blue
            MsgBox("MUKAYESELİDE ÇALIŞIYORSUNUZ. MUKAYESELİ İCMALLER SAYFASINDAN GİRİŞ YAPINIZ.", vbOKOnly, )
            Exit Sub
        End If

        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Tesisat_metraj.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Tesisat_metraj.Show()
                Verikayipsor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same gate sequence as Insaatisleri_Click, opening Elektrik_metraj.
    ''' </summary>
    Private Sub Elektrikisleri_Click(sender As Object, e As EventArgs) Handles Elektrikisleri.Click
        On Error Resume Next

        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If

        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        If (Gorsifirla() > 0) Then
            panel4.BackColor = Color.Blue
            MsgBox("MUKAYESELİDE ÇALIŞIYORSUNUZ. MUKAYESELİ İCMALLER SAYFASINDAN GİRİŞ YAPINIZ.", vbOKOnly, )
            Exit Sub
        End If

        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Elektrik_metraj.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Elektrik_metraj.Show()
                Verikayipsor()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same gate sequence as Insaatisleri_Click, opening Tefris_metraj.
    ''' </summary>
    Private Sub Tefrisisleri_Click(sender As Object, e As EventArgs) Handles Tefrisisleri.Click
        On Error Resume Next

        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If
        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        If (Gorsifirla() > 0) Then
            panel4.BackColor = Color.Blue
            MsgBox("MUKAYESELİDE ÇALIŞIYORSUNUZ. MUKAYESELİ İCMALLER SAYFASINDAN GİRİŞ YAPINIZ.", vbOKOnly, )
            Exit Sub
        End If
        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Tefris_metraj.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Tefris_metraj.Show()
                Verikayipsor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens Analiz using the backup, project and password gates but no comparative-mode check.
    ''' </summary>
    Private Sub Malzemeiscilik_Click(sender As Object, e As EventArgs) Handles Malzemeiscilik.Click
        On Error Resume Next
        ' Restores panel4 to its normal colour, clearing any blue highlight left by a quantity
        ' handler's comparative-mode refusal.
        panel4.BackColor = Color.LightSteelBlue

        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If

        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If

        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Analiz.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Analiz.Show()
                Verikayipsor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens Icmal with the same three gates as Malzemeiscilik_Click.
    ''' </summary>
    Private Sub Icmalsay_Click(sender As Object, e As EventArgs) Handles Icmalsay.Click
        On Error Resume Next

        panel4.BackColor = Color.LightSteelBlue

        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If

        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Icmal.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Icmal.Show()
                Verikayipsor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens Artan_imalat with the same three gates as Malzemeiscilik_Click.
    ''' </summary>
    Private Sub Artanimalat_Click(sender As Object, e As EventArgs) Handles Artanimalat.Click
        On Error Resume Next

        panel4.BackColor = Color.LightSteelBlue

        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If
        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Artan_imalat.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Artan_imalat.Show()
                Verikayipsor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens Anahtar_hakedis with the same three gates as Malzemeiscilik_Click.
    ''' </summary>
    Private Sub Anahtarhakedis_Click(sender As Object, e As EventArgs) Handles Anahtarhakedis.Click
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue

        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If

        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Anahtar_hakedis.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Anahtar_hakedis.Show()
                Verikayipsor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens Birimfiy_teklifhakedis with the same three gates as Malzemeiscilik_Click.
    ''' </summary>
    Private Sub Teklifhakedis_Click(sender As Object, e As EventArgs) Handles Teklifhakedis.Click
        On Error Resume Next

        panel4.BackColor = Color.LightSteelBlue
        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If

        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Birimfiy_teklifhakedis.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Birimfiy_teklifhakedis.Show()
                Verikayipsor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens Hakedis_kapak with the same three gates as Malzemeiscilik_Click.
    ''' </summary>
    Private Sub Hakedissayfa_Click(sender As Object, e As EventArgs) Handles Hakedissayfa.Click
        On Error Resume Next

        panel4.BackColor = Color.LightSteelBlue

        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If

        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Hakedis_kapak.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Hakedis_kapak.Show()
                Verikayipsor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens Kabuller with the same three gates as Malzemeiscilik_Click.
    ''' </summary>
    Private Sub Kabullerac_Click(sender As Object, e As EventArgs) Handles Kabullerac.Click
        On Error Resume Next

        panel4.BackColor = Color.LightSteelBlue


        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If
        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If
        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Me.Close()
            Kabuller.Show()
            Verikayipsor()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Me.Close()
                Kabuller.Show()
                Verikayipsor()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has no gates and keeps this form open. It shows Veri_bankasi, brings it forward and restores
    ''' it if it was minimized or maximized.
    ''' </summary>
    Private Sub Veribank_Click(sender As Object, e As EventArgs) Handles Veribank.Click
        On Error Resume Next
        Veri_bankasi.Show()
        Veri_bankasi.BringToFront()
        Veri_bankasi.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Uses the backup, project and password gates but keeps this form open. The editor is shown
    ''' first, titled, initialised through Ilk_acilis, then restored and brought forward.
    ''' </summary>
    Private Sub Yazieditim_Click(sender As Object, e As EventArgs) Handles Yazieditim.Click
        On Error Resume Next
        If Yedekcik.Visible Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            Exit Sub
        End If
        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ", vbOKOnly, )
            Exit Sub
        End If

        ' Ilk_acilis runs after Show and after the title is set, in both branches.
        If (dosyasifreonay = sifrekaydi Or Sifrevarmi = False) Then
            Yazi_editoru.Show()
            Yazi_editoru.Text = "RAPOR"
            Yazi_editoru.Ilk_acilis()
            Yazi_editoru.WindowState = FormWindowState.Normal
            Yazi_editoru.BringToFront()
        Else
            Gorduzelt()
            If dosyasifreonay = sifrekaydi Then
                Yazi_editoru.Show()
                Yazi_editoru.Text = "RAPOR"
                Yazi_editoru.Ilk_acilis()
                Yazi_editoru.WindowState = FormWindowState.Normal
                Yazi_editoru.BringToFront()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the header of the selected project so the navigation gates have its password state.
    ''' </summary>
    Private Sub Combo1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo1.SelectedIndexChanged
        On Error Resume Next
        ' An index of -1 means the selection was cleared. This handler clears it itself on
        ' failure, which fires the event again, and this line ends that second call at once.
        If Combo1.SelectedIndex = -1 Then Exit Sub
        ' For the "KULLANICI" computer setting, Agbag runs first, and the load stops when it
        ' leaves bagyokdevam False.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' Errors swallowed earlier, such as from Agbag, are cleared so the Err.Number check below
        ' reflects only the open and reads that follow.
        Err.Clear()
        ' When Isdosyayedekle is hidden, the project is read from the backup copy under the
        ' startup folder. Otherwise it is read from the working folder under galrotiadosyayolu.
        If Isdosyayedekle.Visible = False Then
            ' Dir returns an empty string when the file does not exist. The file opens as handle
            ' 32, read-only, random access, with 1500-byte records.
            If Dir(Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\" & Combo1.Text & "\inselktes.met", FileAttribute.Normal) <> "" Then
                FileOpen(32, Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\" & Combo1.Text & "\inselktes.met", OpenMode.Random, OpenAccess.Read, , 1500)
            Else
                MsgBox("DOSYA BULUNAMADI.", vbCritical, "UYARI")
                Combo1.SelectedIndex = -1
                Exit Sub
            End If
        Else
            ' The working folder is built from galrotiadosyayolu plus the shared folder name and
            ' the project name from Combo1.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Combo1.Text & "\inselktes.met", FileAttribute.Normal) <> "" Then
                FileOpen(32, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Combo1.Text & "\inselktes.met", OpenMode.Random, OpenAccess.Read, , 1500)
                ' Clears the other list only when reading from the working folder, so the gates'
                ' Combo1-or-Combo2 test then rests on this choice.
                Combo2.SelectedIndex = -1
            Else
                MsgBox("DOSYA BULUNAMADI.", vbCritical, "UYARI")
                ' Clearing the selection re-enters the handler, which exits at the -1 check.
                Combo1.SelectedIndex = -1
                Exit Sub
            End If
        End If
        Dim sifredeger As String = ""
        ' Reset first so a failed or empty read cannot leave the previous project's value. isinadi
        ' takes the chosen name before any read.
        asisinadi = ""
        isinadi = Combo1.Text
        ' Records 1 and 2 are read by fixed record number, so asisinadi gets record 1 and
        ' sifredeger gets record 2. The False argument reads each string with its length prefix
        ' rather than as a fixed-length string. If the file is empty the block never runs and
        ' sifredeger stays "", so the project is marked as having no password.
        If Not EOF(32) Then
            FileGet(32, asisinadi, 1, False)
            FileGet(32, sifredeger, 2, False)
        End If
        ' Any error from the open or the two reads closes handle 32, warns, and clears the
        ' selection. The function exits before the password fields are updated.
        If Err.Number <> 0 Then
            FileClose(32)
            MsgBox("DOSYA OKUNAMADI.", vbCritical, "UYARI")
            Combo1.SelectedIndex = -1
            Exit Sub
        End If
        ' The stored value passes through Sayi_Yazi and is trimmed. The result becomes the
        ' password every navigation gate compares against.
        sifrekaydi = Trim(Sayi_Yazi(sifredeger))
        ' Closing handle 32 lets the next selection reopen the same file number.
        FileClose(32)
        ' A blank or whitespace-only password counts as none. For example, sifredeger "" gives
        ' sifrekaydi "" and Sifrevarmi False, so navigation skips Gorduzelt.
        If Trim(sifrekaydi) <> "" Then
            Sifrevarmi = True
        Else
            Sifrevarmi = False
        End If
    End Sub


End Class
