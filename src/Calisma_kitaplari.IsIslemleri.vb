' Manages the job list on this form. It creates and deletes job folders under the application's
' Veri directory, opens the shared Isin_adi form for new, rename and delete, and sets, removes or
' changes a job's password. Each job action first refuses while Yedekcik is visible, then needs a
' job in Combo1 or Combo2. Password actions read and update the shared values Sifrevarmi,
' sifrekaydi and dosyasifreonay; when a password exists, Gorduzelt is called and the action goes
' on only if Sifre_reg.dosyasifreonay then equals sifrekaydi. Each password change writes
' inselktes1.met, deletes inselktes.met and renames the new file into its place.
Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the job name typed for a new shortcut folder; its text, together with Combo2's,
    ''' decides whether a job counts as selected.
    ''' </summary>
    Private WithEvents Combo1 As System.Windows.Forms.ComboBox
    Private WithEvents panel4 As Panel
    ''' <summary>
    ''' While this button is visible, every job and password action below stops, turns the button
    ''' dark cyan and tells the user to leave backup first.
    ''' </summary>
    Private WithEvents Yedekcik As System.Windows.Forms.Button
    ''' <summary>
    ''' Lists the subfolders of Veri\&lt;DosyaAdlari&gt;, and is rebuilt from disk after each add or
    ''' remove.
    ''' </summary>
    Private WithEvents Combo2 As ComboBox
    Private WithEvents Label3 As Label
    Private WithEvents Sikkullanekle As Button
    Private WithEvents Sikkullancikar As Button
    Private WithEvents Panel11 As Panel
    Private WithEvents Veribank As Button
    Private WithEvents Guncelleme As Button

    ''' <summary>
    ''' End stops the whole application at once, so the other open forms get no closing events.
    ''' </summary>
    Private Sub Cikis_Click(sender As Object, e As EventArgs) Handles Cikis.Click
        End
    End Sub

    ''' <summary>
    ''' Closing this form and Yil_secimi before showing Galrotia leaves Galrotia as the only visible
    ''' screen.
    ''' </summary>
    Private Sub Anasayfa_Click(sender As Object, e As EventArgs) Handles Anasayfa.Click
        Me.Close()
        Yil_secimi.Close()
        Galrotia.Show()
    End Sub

    Private Sub Sikkullanekle_Click(sender As Object, e As EventArgs) Handles Sikkullanekle.Click
        ' With Resume Next, a failing MkDir does not stop the handler, but Err.Number stays set,
        ' and the check below uses it to report the failure.
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Combo1.Text <> "" Then

            ' FindStringExact does a case-insensitive match on the whole of each item, so no folder
            ' is made if a shortcut already has the typed job name.
            If Combo2.FindStringExact(Combo1.Text) < 0 Then
                ' The folder goes under the startup path; for example, DosyaAdlari "A" and Combo1
                ' text "Job1" give StartupPath\Veri\A\Job1.
                MkDir(Application.StartupPath + "\Veri\" + Sifre_reg.DosyaAdlari + "\" + Combo1.Text)
                If Err.Number <> 0 Then
                    MsgBox(Err.Description, vbCritical, "Hata Mesajı")
                    Err.Clear()
                End If
                ' The list is rebuilt from disk rather than by appending the typed name, so it
                ' shows exactly what MkDir left on disk, even after an error.
                Combo2.Items.Clear()
                Dim Dirname$
                ' Dir with the Directory attribute also returns ordinary files, so each name is
                ' checked with GetAttr in the loop and only directories are kept.
                Dirname$ = Dir(Application.StartupPath + "\Veri\" + Sifre_reg.DosyaAdlari + "\", FileAttribute.Directory)
                Do While Dirname$ <> ""
                    If Len(Dirname$) < 1 OrElse (GetAttr(Application.StartupPath + "\Veri\" + Sifre_reg.DosyaAdlari + "\" + Dirname$) And FileAttribute.Directory) <> FileAttribute.Directory Then
                        ' Calling Dir() with no argument moves on to the next entry of the same
                        ' search; skipping this before Continue would repeat the same name
                        ' forever.
                        Dirname$ = Dir()
                        Continue Do
                    End If
                    ' Trim removes surrounding spaces before the name is listed, so the list entry
                    ' can differ from the folder name on disk if it had any.
                    Combo2.Items.Add(Trim(Dirname$))
                    Dirname$ = Dir()
                Loop
            End If
        End If
    End Sub

    Private Sub Sikkullancikar_Click(sender As Object, e As EventArgs) Handles Sikkullancikar.Click
        ' Errors are ignored here, so a failed delete still falls through to the list rebuild, and
        ' the stale entry reappears from disk.
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Combo2.Text <> "" Then

            ' The selected folder and all its contents are deleted permanently, not sent to the
            ' Recycle Bin, and a dialog appears only if the delete fails.
            My.Computer.FileSystem.DeleteDirectory(Application.StartupPath + "\Veri\" + Sifre_reg.DosyaAdlari + "\" + Combo2.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)

            Dim Dirname$
            ' Clearing first and re-enumerating the parent folder keeps Combo2 in step with the
            ' folders that still exist.
            Combo2.Items.Clear()
            Dirname$ = Dir(Application.StartupPath + "\Veri\" + Sifre_reg.DosyaAdlari + "\", FileAttribute.Directory)
            Do While Dirname$ <> ""
                If Len(Dirname$) < 1 OrElse (GetAttr(Application.StartupPath + "\Veri\" + Sifre_reg.DosyaAdlari + "\" + Dirname$) And FileAttribute.Directory) <> FileAttribute.Directory Then
                    Dirname$ = Dir()
                    Continue Do
                End If
                Combo2.Items.Add(Trim(Dirname$))
                Dirname$ = Dir()
            Loop
        End If
    End Sub

    Private Sub Yeniisac_Click(sender As Object, e As EventArgs) Handles Yeniisac.Click
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Yedekcik.Visible = True Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
        Else
            ' Isin_adi is one form used for new, rename and delete; the caption set here is the
            ' only thing that tells it which operation to perform.
            Isin_adi.Text = "YENİ İŞ DOSYASI AÇ"
            Isin_adi.Show()
            Isin_adi.BringToFront()
        End If
    End Sub

    Private Sub Isismidegis_Click(sender As Object, e As EventArgs) Handles Isismidegis.Click
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Yedekcik.Visible = True Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
        ElseIf Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
        ElseIf Sifre_reg.dosyasifreonay = sifrekaydi Or Sifrevarmi = False Then
            '--------------------------------------
            Isin_adi.Text = "İŞİN ADINI DEĞİŞTİR"
            Isin_adi.Show()
            Isin_adi.BringToFront()
            '--------------------------------------
        Else
            ' After Gorduzelt, the same equality is checked again; if it still fails, the handler
            ' ends silently without opening the form.
            Gorduzelt()
            If Sifre_reg.dosyasifreonay = sifrekaydi Then
                '--------------------------------------
                Isin_adi.Text = "İŞİN ADINI DEĞİŞTİR"
                Isin_adi.Show()
                Isin_adi.BringToFront()
                '--------------------------------------
            End If
        End If
    End Sub

    Private Sub Isisil_Click(sender As Object, e As EventArgs) Handles Isisil.Click
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Yedekcik.Visible = True Then
            Yedekcik.BackColor = Color.DarkCyan
            MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
        ElseIf Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue
            Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
        ElseIf Sifre_reg.dosyasifreonay = sifrekaydi Or Sifrevarmi = False Then
            '----------------------------------------------------------------------
            Isin_adi.Text = "İŞİ SİL"
            Isin_adi.Show()
            Isin_adi.BringToFront()
            '----------------------------------------------------------------------
        Else
            Gorduzelt()
            If Sifre_reg.dosyasifreonay = sifrekaydi Then
                '----------------------------------------------------------------------
                Isin_adi.Text = "İŞİ SİL"
                Isin_adi.Show()
                Isin_adi.BringToFront()
                '-----------------------------------------------------------------------
            End If
        End If
    End Sub

    Private Sub Isesifregir_Click(sender As Object, e As EventArgs) Handles Isesifregir.Click
        ' Try/Catch replaces Resume Next here, so the first failure skips every remaining file
        ' step and shows one generic error; steps already done stay done.
        Try
            panel4.BackColor = Color.LightSteelBlue
            If Yedekcik.Visible = True Then
                Yedekcik.BackColor = Color.DarkCyan
                MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            ElseIf Combo1.Text = "" And Combo2.Text = "" Then
                Panel8.BackColor = Color.Blue
                Panel10.BackColor = Color.Blue
                MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
            ElseIf Sifrevarmi = True Then
                MsgBox("ZATEN İŞİN ŞİFRESİ VAR.")
            Else
                '------------------------------------------------------------
                mesaj = MsgBox("!DİKKAT İŞİNİZE ŞİFRE GİRMEK İSTİYORMUSUNUZ ?", vbYesNo + vbQuestion, "ŞİFRE GİRME")
                If mesaj = vbNo Then Exit Sub
                If mesaj = vbYes Then
                    ' On a machine set to KULLANICI, Agbag is called and the action goes on only
                    ' if bagyokdevam comes back True.
                    If bilgisayar_sec = "KULLANICI" Then
                        Call Agbag()
                        If bagyokdevam = False Then
                            Exit Sub
                        End If
                    End If
                    ' The rewrite happens only when the job already has inselktes.met; without it,
                    ' nothing is asked or written.
                    If Dir(galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes.met") <> "" Then
                        Dim girilensifre As String
                        girilensifre = InputBox("ŞİFRENİZİ BELİRLEYİN VE UNUTMAYIN", , )
                        ' An empty entry aborts; InputBox also returns an empty string when the
                        ' user cancels.
                        If girilensifre.Length = 0 Then Exit Sub
                        ' The trimmed password becomes both the confirmed and the stored value, so
                        ' later actions in this session pass the equality check without asking
                        ' again.
                        dosyasifreonay = Trim(girilensifre)
                        Sifrevarmi = True
                        sifrekaydi = Trim(girilensifre)
                        ' Record length 1500 on a random-access file: record 1 holds asisinadi and
                        ' record 2 the password passed through Yazi_Sayi. Writing to
                        ' inselktes1.met first and then deleting and renaming puts the new content
                        ' in place of the old file.
                        FileOpen(33, galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
                        FilePut(33, asisinadi, 1)
                        FilePut(33, Yazi_Sayi(girilensifre), 2)
                        FileClose(33)
                        Kill(galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + DosyaAdlari + "\" + isinadi + "\inselktes.met")
                        Rename(galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + DosyaAdlari + "\" + isinadi + "\inselktes1.met", galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + DosyaAdlari + "\" + isinadi + "\inselktes.met")
                    End If
                End If
            End If
        Catch
            MsgBox("Hata Oluştu.", vbCritical, "Hata Mesajı")

        End Try
    End Sub

    Private Sub Isinsifrekaldir_Click(sender As Object, e As EventArgs) Handles Isinsifrekaldir.Click
        Try
            panel4.BackColor = Color.LightSteelBlue
            If Yedekcik.Visible = True Then
                Yedekcik.BackColor = Color.DarkCyan
                MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            ElseIf Combo1.Text = "" And Combo2.Text = "" Then
                Panel8.BackColor = Color.Blue
                Panel10.BackColor = Color.Blue
                MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
                '-----------------------------------------------------------------------------
            ElseIf Sifrevarmi = False Then
                MsgBox("ZATEN İŞİN ŞİFRESİ YOK.")
                '-----------------------------------------------------------------------------
            Else
                Gorduzelt()
                If Sifre_reg.dosyasifreonay = sifrekaydi Then
                    '------------------------------------------------------------
                    mesaj = MsgBox("!DİKKAT İŞİNİZİN ŞİFRESİNİ KALDIRMAK İSTİYORMUSUNUZ ?", vbYesNo + vbQuestion, "ŞİFRE SİLME")
                    If mesaj = vbNo Then Exit Sub
                    If mesaj = vbYes Then
                        If bilgisayar_sec = "KULLANICI" Then
                            Call Agbag()
                            If bagyokdevam = False Then
                                Exit Sub
                            End If
                        End If
                        '----------------------------------------------------------------------
                        Dim silsifre As String = " "
                        FileOpen(33, galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
                        FilePut(33, asisinadi, 1)
                        FilePut(33, Yazi_Sayi(silsifre), 2)
                        FileClose(33)
                        Kill(galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes.met")
                        Rename(galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes1.met", galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes.met")
                        '------------------------------------------------
                        dosyasifreonay = ""
                        Sifrevarmi = False
                        sifrekaydi = ""
                    End If
                    '-----------------------------------------------------------------------
                End If
            End If
        Catch
            MsgBox("Hata Oluştu.", vbCritical, "Hata Mesajı")

        End Try
    End Sub

    Private Sub Isinsifredegis_Click(sender As Object, e As EventArgs) Handles Isinsifredegis.Click
        Try
            panel4.BackColor = Color.LightSteelBlue
            If Yedekcik.Visible = True Then
                Yedekcik.BackColor = Color.DarkCyan
                MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.")
            ElseIf Combo1.Text = "" And Combo2.Text = "" Then
                Panel8.BackColor = Color.Blue
                MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
            ElseIf Sifrevarmi = False Then
                MsgBox("ZATEN İŞİN ŞİFRESİ YOK.")
            Else
                Gorduzelt()
                If Sifre_reg.dosyasifreonay = sifrekaydi Then
                    '-----------------------------------------------------------
                    mesaj = MsgBox("!DİKKAT İŞİNİZİN ŞİFRESİNİ DEĞİŞTİRMEK İSTİYORMUSUNUZ ?", vbYesNo + vbQuestion, "ŞİFRE DEĞİŞİKLİĞİ")
                    If mesaj = vbNo Then Exit Sub
                    If mesaj = vbYes Then
                        Dim i As String
                        ' Unlike setting a password, the new value is asked for before the Agbag
                        ' check, so an empty entry exits before any network step.
                        i = InputBox("ŞİFRENİZİ BELİRLEYİN VE UNUTMAYIN", , )
                        If i.Length = 0 Then Exit Sub
                        '------------------------------------------------
                        If bilgisayar_sec = "KULLANICI" Then
                            Call Agbag()
                            If bagyokdevam = False Then
                                Exit Sub
                            End If
                        End If

                        FileOpen(33, galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
                        FilePut(33, asisinadi, 1)
                        FilePut(33, Yazi_Sayi(i), 2)
                        FileClose(33)
                        Kill(galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes.met")
                        Rename(galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes1.met", galrotiadosyayolu + "\Galrotia Dosyalar" + "\" + Sifre_reg.DosyaAdlari + "\" + isinadi + "\inselktes.met")
                        ' Both values get the trimmed new password, keeping them equal so the next
                        ' action needs no new confirmation, while the file receives the untrimmed
                        ' input.
                        dosyasifreonay = Trim(i)
                        Sifrevarmi = True
                        sifrekaydi = Trim(i)
                    End If
                End If
            End If
        Catch
            MsgBox("Hata Oluştu.", vbCritical, "Hata Mesajı")

        End Try
    End Sub

    Private Sub Yilsecimi_Click(sender As Object, e As EventArgs) Handles Yilsecimi.Click
        On Error Resume Next
        ' Resets the highlight colours that the other handlers set on panel4 and Panel8.
        Panel8.BackColor = Color.LightSteelBlue
        panel4.BackColor = Color.LightSteelBlue
        Yedekcik.BackColor = Color.White
        Yedekcik.BackColor = Color.White
        If Yedekcik.Visible = True Then
            ' If the backup button is still showing, its own click handler runs first, before the
            ' year screen opens.
            Call Yedekcik_Click(sender, e)
        End If
        ' Yil_secimi opens at this form's position so it appears over it.
        Yil_secimi.Location = Me.Location
        Yil_secimi.Show()
        Yil_secimi.BringToFront()
    End Sub

End Class
