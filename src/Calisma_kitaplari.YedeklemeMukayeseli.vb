' Manages one year's work folders, where DosyaAdlari names the year folder: the user can pick a
' work, copy it into a backup tree under Application.StartupPath\Yedek Veriler, restore or delete
' backups, and open the comparison page of Insaat_metraj or Tesisat_metraj. The visibility of
' Isdosyayedekle decides the mode: Yedekledigimisler_Click hides it to enter backup mode, and
' Yedekcik_Click shows it again to return to the live list. Selecting an entry in Combo2 reads
' that work's inselktes.met and fills the shared asisinadi, isinadi, sifrekaydi and Sifrevarmi.
' The other handlers compare these with dosyasifreonay, calling Gorduzelt when a password is set,
' before they copy, delete or open anything. In "KULLANICI" mode each file action first calls
' Agbag and stops when bagyokdevam is False.
Partial Public Class Calisma_kitaplari
    Inherits System.Windows.Forms.Form

    Private WithEvents label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Yedekisisil and Isiyukle appear in backup mode once the backup listing finds an entry, and
    ''' Yedekcik_Click hides them again.
    ''' </summary>
    Private WithEvents Yedekisisil As System.Windows.Forms.Button
    Private WithEvents Isiyukle As System.Windows.Forms.Button

    ''' <summary>
    ''' Reads record 1 into asisinadi and record 2 into sifre from the selected work's
    ''' inselktes.met, using 1500-byte random-access records. It reads the backup copy while
    ''' Isdosyayedekle is hidden (backup mode) and the live copy otherwise.
    ''' </summary>
    Private Sub Combo2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo2.SelectedIndexChanged
        ' Errors do not stop the handler; they are caught by the Err.Number test after the reads.
        On Error Resume Next
        ' The failure paths below set SelectedIndex to -1, which raises this event again; this
        ' guard ends that second call at once.
        If Combo2.SelectedIndex = -1 Then Exit Sub
        ' In a single-line If, everything after Then, including the second If, is conditional, so
        ' bagyokdevam is tested only in KULLANICI mode.
        If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub
        ' Discards any error raised by Agbag, so the check below reacts only to the file open and
        ' read.
        Err.Clear()
        If Isdosyayedekle.Visible = False Then
            If Dir$(Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\" & Combo2.Text & "\inselktes.met", vbNormal) <> "" Then
                FileOpen(32, Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\" & Combo2.Text & "\inselktes.met", OpenMode.Random, OpenAccess.Read, , 1500)
            Else
                MsgBox("DOSYA BULUNAMADI.", MsgBoxStyle.Critical, "UYARI") : Combo2.SelectedIndex = -1 : Exit Sub
            End If
        Else
            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Combo2.Text & "\inselktes.met", vbNormal) <> "" Then
                ' In live mode a Combo2 choice also clears the Combo1 selection; backup mode
                ' leaves Combo1 untouched.
                FileOpen(32, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Combo2.Text & "\inselktes.met", OpenMode.Random, OpenAccess.Read, , 1500) : Combo1.SelectedIndex = -1
            Else
                MsgBox("DOSYA BULUNAMADI.", MsgBoxStyle.Critical, "UYARI") : Combo2.SelectedIndex = -1 : Exit Sub
            End If
        End If
        Dim sifre As String = ""
        ' isinadi takes the combo text before the read, so it is set even when the file turns out
        ' to be empty.
        asisinadi = "" : isinadi = Combo2.Text
        ' An empty file skips both reads, leaves asisinadi and sifre as empty strings, and still
        ' reaches FileClose below.
        If Not EOF(32) Then
            FileGet(32, asisinadi, 1)
            FileGet(32, sifre, 2)
        End If
        ' Catches a failed FileOpen or FileGet: it closes file number 32 so the number can be
        ' reused, then clears the selection.
        If Err.Number <> 0 Then
            FileClose(32)
            MsgBox("DOSYA OKUNAMADI.", MsgBoxStyle.Critical, "UYARI")
            Combo2.SelectedIndex = -1
            Exit Sub
        End If
        ' A non-blank decoded second record marks the work as password protected. Backup, restore
        ' and page entry all check this flag.
        sifrekaydi = Trim(Sayi_Yazi(sifre))
        FileClose(32)
        If Trim(sifrekaydi) <> "" Then
            Sifrevarmi = True
        Else
            Sifrevarmi = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the three panels that the warning paths paint blue.
    ''' </summary>
    Private Sub Combo1_Click(sender As Object, e As EventArgs) Handles Combo1.Click
        Panel8.BackColor = Color.LightSteelBlue
        panel4.BackColor = Color.LightSteelBlue
        Panel10.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub Combo2_Click(sender As Object, e As EventArgs) Handles Combo2.Click
        Panel8.BackColor = Color.LightSteelBlue
        panel4.BackColor = Color.LightSteelBlue
        Panel10.BackColor = Color.LightSteelBlue
    End Sub

    ''' <summary>
    ''' Backs up the selected live work. When a password is set and dosyasifreonay does not match,
    ''' Gorduzelt is called, and the backup goes ahead only if the two match afterwards.
    ''' </summary>
    Private Sub Isdosyayedekle_Click(sender As Object, e As EventArgs) Handles Isdosyayedekle.Click
        Try
            panel4.BackColor = Color.LightSteelBlue
            If Combo2.Text <> "" Then
                If dosyasifreonay <> sifrekaydi And Sifrevarmi = True Then
                    Gorduzelt()
                    If dosyasifreonay <> sifrekaydi Then Exit Sub
                End If
                mesaj = MsgBox(isinadi & " İŞİNİ YEDEKLEMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "YEDEK ALMA")
                If mesaj = vbNo Then Exit Sub
                If mesaj = vbYes Then
                    ' Form1 serves as a two-step progress display: 1 before the copy and 2 after
                    ' it. It is closed on every exit path after it opens, except when an exception
                    ' goes to the Catch.
                    Form1.Show()
                    Form1.ProgressBar1.Maximum = 2
                    Form1.ProgressBar1.Value = 1
                    If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Form1.Close() : Exit Sub
                    ' MkDir creates a single level, so Yedek Veriler must already exist. Otherwise
                    ' the exception reaches the Catch message.
                    If Dir$(Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari, vbDirectory) = "" Then MkDir(Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari)
                    ' With overwrite True the copy merges into an existing backup: files of the
                    ' same name are replaced, and files found only in the backup stay.
                    My.Computer.FileSystem.CopyDirectory(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi, Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\" & isinadi, True)
                    Form1.ProgressBar1.Value = 2
                    Form1.Close()
                    MsgBox("İş Dosyanız Yedeklendi.")
                End If
            Else
                ' The blue panel marks the missing selection until a combo click resets it.
                Panel10.BackColor = Color.Blue
                MsgBox("Yedeklemek istediğiniz, iş dosyasını seçiniz.")
            End If
        Catch
            MsgBox("Hata Oluştu.", MsgBoxStyle.Critical, "Hata Mesajı")
        End Try
    End Sub

    ''' <summary>
    ''' Switches to backup mode. Combo2 now lists the backup year folder, Combo1 is disabled, and
    ''' Yedekcik becomes the way back.
    ''' </summary>
    Private Sub Yedekledigimisler_Click(sender As Object, e As EventArgs) Handles Yedekledigimisler.Click
        Try
            Yedekcik.BackColor = Color.White
            panel4.BackColor = Color.LightSteelBlue
            Combo2.Items.Clear()
            label1.Text = DosyaAdlari & " YILINA AİT YEDEKLEDİĞİM İŞ DOSYALARI"
            Isdosyayedekle.Visible = False : Yedekcik.Visible = True
            Dim uzunluk As Integer
            ' Dir with vbDirectory also returns plain files. Here every name returned is added,
            ' because no attribute test is made.
            Dim yisier As String = Dir(Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\", vbDirectory)
            Do Until yisier = ""
                uzunluk = Len(yisier)
                If uzunluk >= 1 Then
                    Combo2.Items.Add(Trim(yisier))
                End If
                yisier = Dir()
            Loop
            ' uzunluk keeps the length of the last name read, or 0 when Dir returned nothing, so
            ' the restore and delete buttons appear only when at least one entry was listed.
            If uzunluk >= 1 Then
                Isiyukle.Visible = True : Yedekisisil.Visible = True
            End If
            Combo1.SelectedIndex = -1
            Combo1.Enabled = False
        Catch
            MsgBox("Hata Oluştu.", MsgBoxStyle.Critical, "Hata Mesajı")
        End Try
    End Sub

    ''' <summary>
    ''' Restores a backup. The live folder is deleted first and then rebuilt from the backup, so
    ''' files that exist only in the live copy are lost. A merge would have kept them.
    ''' </summary>
    Private Sub Isiyukle_Click(sender As Object, e As EventArgs) Handles Isiyukle.Click
        Try
            Yedekcik.BackColor = Color.White
            If Combo2.Text <> "" Then
                If dosyasifreonay <> sifrekaydi And Sifrevarmi = True Then
                    Gorduzelt()
                    If dosyasifreonay <> sifrekaydi Then Exit Sub
                End If
                ' The prompt shows the creation time of the backup folder itself, taken through
                ' GetFileInfo on the folder path.
                mesaj = MsgBox(My.Computer.FileSystem.GetFileInfo(Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\" & Combo2.Text).CreationTime & " Tarihinde Yedeklenen " & Combo2.Text & " İŞİNİ GERİ YÜKLEMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "GERİ YÜKLEME")
                If mesaj = vbNo Then Exit Sub
                If mesaj = vbYes Then
                    Form1.Show()
                    Form1.ProgressBar1.Maximum = 2
                    Form1.ProgressBar1.Value = 1
                    If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Form1.Close() : Exit Sub
                    ' Deletes the folder permanently, not to the Recycle Bin, and runs only if it
                    ' exists, so restoring a work with no live copy also succeeds.
                    If My.Computer.FileSystem.DirectoryExists(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Combo2.Text) Then My.Computer.FileSystem.DeleteDirectory(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Combo2.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    My.Computer.FileSystem.CopyDirectory(Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\" & Combo2.Text, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Combo2.Text, True)
                    Form1.ProgressBar1.Value = 2
                    Form1.Close()
                    MsgBox("İş Dosyanız Geri Yüklendi.")
                End If
            Else
                Panel10.BackColor = Color.Blue
                MsgBox("Geri Yüklemek istediğiniz, iş dosyasını seçiniz.")
            End If
        Catch
            MsgBox("Hata Oluştu.", MsgBoxStyle.Critical, "Hata Mesajı")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected backup folder permanently after a Yes, then rebuilds the Combo2 list
    ''' from the backup year folder. Answering No leaves the list as it is.
    ''' </summary>
    Private Sub Yedekisisil_Click(sender As Object, e As EventArgs) Handles Yedekisisil.Click
        Try
            Yedekcik.BackColor = Color.White
            If Combo2.Text <> "" Then
                mesaj = MsgBox("YEDEKTEKİ " & Combo2.Text & " İŞİNİ SİLMEK İSTİYORMUSUNUZ ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "GERİ YÜKLEME")
                If mesaj = vbNo Then Exit Sub
                If mesaj = vbYes Then
                    My.Computer.FileSystem.DeleteDirectory(Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\" & Combo2.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    MsgBox("Yedekteki iş dosyanız silindi.")
                End If
                Combo2.Items.Clear()
                Dim yisier As String = Dir(Application.StartupPath & "\Yedek Veriler\" & DosyaAdlari & "\", vbDirectory)
                Do Until yisier = ""
                    If Len(yisier) >= 1 Then
                        Combo2.Items.Add(Trim(yisier))
                    End If
                    yisier = Dir()
                Loop
            Else
                Panel10.BackColor = Color.Blue
                MsgBox("Yedekteki silmek istediğiniz, iş dosyasını seçiniz.")
            End If
        Catch
            MsgBox("Hata Oluştu.", MsgBoxStyle.Critical, "Hata Mesajı")
        End Try
    End Sub

    ''' <summary>
    ''' Leaves backup mode. It restores the live buttons and Combo1, then lists only the subfolders
    ''' of Application.StartupPath\Veri\DosyaAdlari.
    ''' </summary>
    Private Sub Yedekcik_Click(sender As Object, e As EventArgs) Handles Yedekcik.Click
        On Error Resume Next
        Combo2.Items.Clear()
        Isiyukle.Visible = False : Yedekisisil.Visible = False : Yedekcik.Visible = False : Isdosyayedekle.Visible = True
        Yedekcik.BackColor = Color.White
        label1.Text = DosyaAdlari & " YILINA AİT ÇALIŞMAK İSTEDİĞİNİZ İŞ DOSYALARI"
        Combo1.Enabled = True
        With Combo2
            Dim yisier As String = "" : Dim uzunluk As Integer
            .Items.Clear()
            yisier = Dir(Application.StartupPath & "\Veri\" & DosyaAdlari & "\", vbDirectory)
            Do Until yisier = ""
                uzunluk = Len(yisier)
                ' The AND with vbDirectory tests the directory bit, so plain files returned by Dir
                ' are skipped.
                If uzunluk >= 1 AndAlso (GetAttr(Application.StartupPath & "\Veri\" & DosyaAdlari & "\" & yisier) And vbDirectory) = vbDirectory Then
                    .Items.Add(Trim(yisier))
                End If
                yisier = Dir()
            Loop
            If Trim(isinadi) <> "" Then
                ' FindString matches by prefix and returns the first such item, or -1 if none.
                ' Setting SelectedIndex raises Combo2_SelectedIndexChanged, which rereads
                ' inselktes.met from the live path because Isdosyayedekle is already visible
                ' again.
                .SelectedIndex = .FindString(isinadi)
            Else
                .Text = ""
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the construction comparison page. It refuses in backup mode or when neither combo
    ''' holds text. A positive Gorsifirla result enters directly, after the password gate. Otherwise
    ''' icmal.met or icmaltekliffiy.met must exist in the live work folder and the user must
    ''' confirm. This form is closed before Insaat_metraj is shown and Mukcik and Verikayipsor run.
    ''' </summary>
    Private Sub Insaatmukayeseli_Click(sender As Object, e As EventArgs) Handles Insaatmukayeseli.Click
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        ' All three colon-joined statements depend on the If, so the highlight, the message and
        ' the exit happen together.
        If Yedekcik.Visible = True Then Yedekcik.BackColor = Color.DarkCyan : MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.") : Exit Sub
        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue : Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
        Else
            If Gorsifirla() > 0 Then
                If dosyasifreonay = sifrekaydi Or Sifrevarmi = False Then
                    Me.Close()
                    Insaat_metraj.Show()
                    Insaat_metraj.Mukcik()
                    Verikayipsor()
                Else
                    Gorduzelt()
                    If dosyasifreonay <> sifrekaydi Then Exit Sub
                    Me.Close()
                    Insaat_metraj.Show()
                    Insaat_metraj.Mukcik()
                    Verikayipsor()
                End If
            Else
                If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub
                ' Either file is enough, since Dir returns an empty string only when the file is
                ' missing.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icmal.met", FileAttribute.Normal) <> "" Or Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icmaltekliffiy.met", FileAttribute.Normal) <> "" Then
                    mesaj = MsgBox("MUKAYESELİ SAYFASINA GİRİŞ YAPMAK ÜZERESİNİZ. BUNDAN SONRA MUKAYESELİ SAYFASINDAN GİRİŞ YAPARAK ÇALIŞACAKSINIZ.", MsgBoxStyle.YesNo)
                    If mesaj = vbNo Then Exit Sub
                    If dosyasifreonay = sifrekaydi Or Sifrevarmi = False Then
                        Me.Close()
                        Insaat_metraj.Show()
                        Insaat_metraj.Mukcik()
                        Verikayipsor()
                    Else
                        Gorduzelt()
                        If dosyasifreonay <> sifrekaydi Then Exit Sub
                        Me.Close()
                        Insaat_metraj.Show()
                        Insaat_metraj.Mukcik()
                        Verikayipsor()
                    End If
                Else
                    MsgBox("YAKLAŞIK MALİYETİNİZ TAMAMLANMAMIŞ, MUKAYESELİ SAYFASINA GİRİŞ YAPAMAZSINIZ.")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Insaatmukayeseli_Click step for step, with Tesisat_metraj as the target form. The
    ''' backup-mode block, the password gate and the icmal file check all work the same way.
    ''' </summary>
    Private Sub Tesisatmukayeseli_Click(sender As Object, e As EventArgs) Handles Tesisatmukayeseli.Click
        On Error Resume Next
        panel4.BackColor = Color.LightSteelBlue
        If Yedekcik.Visible = True Then Yedekcik.BackColor = Color.DarkCyan : MsgBox("YEDEKLEMEDEN ÇIKMANIZ LAZIM.") : Exit Sub
        If Combo1.Text = "" And Combo2.Text = "" Then
            Panel8.BackColor = Color.Blue : Panel10.BackColor = Color.Blue
            MsgBox("ÜZERİNDE ÇALIŞMAK İSTEDİĞİNİZ İŞİ SEÇİNİZ YADA YENİ DOSYA AÇINIZ")
        Else
            If Gorsifirla() > 0 Then
                If dosyasifreonay = sifrekaydi Or Sifrevarmi = False Then
                    Me.Close()
                    Tesisat_metraj.Show()
                    Tesisat_metraj.Mukcik()
                    Verikayipsor()
                Else
                    Gorduzelt()
                    If dosyasifreonay <> sifrekaydi Then Exit Sub
                    Me.Close()
                    Tesisat_metraj.Show()
                    Tesisat_metraj.Mukcik()
                    Verikayipsor()
                End If
            Else
                If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub
                ' Requires the same icmal.met or icmaltekliffiy.met in the live work folder before
                ' the confirmation prompt appears.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icmal.met", FileAttribute.Normal) <> "" Or Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icmaltekliffiy.met", FileAttribute.Normal) <> "" Then
                    mesaj = MsgBox("MUKAYESELİ SAYFASINA GİRİŞ YAPMAK ÜZERESİNİZ. BUNDAN SONRA MUKAYESELİ SAYFASINDAN GİRİŞ YAPARAK ÇALIŞACAKSINIZ.", MsgBoxStyle.YesNo)
                    If mesaj = vbNo Then Exit Sub
                    If dosyasifreonay = sifrekaydi Or Sifrevarmi = False Then
                        Me.Close()
                        Tesisat_metraj.Show()
                        Tesisat_metraj.Mukcik()
                        Verikayipsor()
                    Else
                        Gorduzelt()
                        If dosyasifreonay <> sifrekaydi Then Exit Sub
                        Me.Close()
                        Tesisat_metraj.Show()
                        Tesisat_metraj.Mukcik()
                        Verikayipsor()
                    End If
                Else
                    MsgBox("YAKLAŞIK MALİYETİNİZ TAMAMLANMAMIŞ, MUKAYESELİ SAYFASINA GİRİŞ YAPAMAZSINIZ.")
                End If
            End If
        End If
    End Sub

End Class
