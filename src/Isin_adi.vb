''' <summary>
''' Creates, renames or deletes a job folder under the current workbook folder, and the caption set
''' before the dialog is shown chooses which of the three it does. Load fills the text box from
''' Sifre_reg.asisinadi for rename and delete. Button1_Click, which Enter also runs, does the file
''' work and then calls Calisma_kitaplari.Klasorsecim. Every job path is built from
''' Sifre_reg.galrotiadosyayolu, the fixed "Galrotia Dosyalar" folder and Sifre_reg.DosyaAdlari.
''' Sifre_reg.isinadi holds the current job name, which rename and delete act on and which each
''' branch updates.
''' </summary>
Public Class Isin_adi
    Private Sub Isin_adi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.TopMost = True
        Me.KeyPreview = True
        ' The caption picks the mode, and rename and delete start from the current name so the
        ' user can edit or confirm it.
        If Me.Text = "İŞİN ADINI DEĞİŞTİR" Then
            TextBox1.Text = Sifre_reg.asisinadi
        ElseIf Me.Text = "İŞİ SİL" Then
            TextBox1.Text = Sifre_reg.asisinadi
        Else
            TextBox1.Text = ""
        End If
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        ' Blank or all-space input does nothing and leaves the dialog open. Under On Error Resume
        ' Next, a failing statement below is skipped rather than stopping the handler.
        If Trim(TextBox1.Text) = "" Then Exit Sub
        If Me.Text = "YENİ İŞ DOSYASI AÇ" Then
            Dim isadıuzunlugu, toplamuzunluk, arttazla As Integer, belge As String, mesaj As String, inputmsg As String
            isadıuzunlugu = Len(TextBox1.Text)
            ' Len counts the untrimmed text, so leading and trailing spaces count toward the
            ' minimum of three characters.
            If isadıuzunlugu < 3 Then
                MsgBox("İş adı 2 karakterden az olamaz", vbOKOnly + MsgBoxStyle.Critical, "İş adı hatası")
                TextBox1.Focus()
                Exit Sub
            End If
            ' In the "KULLANICI" setup, Ag_baglanti.Agbag runs first, and the action stops with
            ' the dialog still open when Ag_baglanti.bagyokdevam comes back False.
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
                If Ag_baglanti.bagyokdevam = False Then Exit Sub
            End If
            toplamuzunluk = Len(Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari)
            arttazla = 0
            ' This keeps name plus base path within 200 characters. For example, with a
            ' 190-character base and a 15-character name, 205 exceeds 200, arttazla is 5 and belge
            ' keeps the first 10 characters of the trimmed text.
            If isadıuzunlugu + toplamuzunluk > 200 Then
                arttazla = isadıuzunlugu + toplamuzunluk - 200
                belge = Mid(Trim(TextBox1.Text), 1, (isadıuzunlugu - arttazla))
            Else
                belge = Trim(TextBox1.Text)
            End If
            ' Each listed character becomes a period and CRLF pairs are removed, so the result can
            ' be used as one folder name by MkDir below. Because the cleanup runs after the cut,
            ' the length only shrinks where line breaks are removed.
            belge = Replace(belge, ControlChars.Quote, ".") : belge = Replace(belge, Chr(39), ".") : belge = Replace(belge, Chr(92), ".") : belge = Replace(belge, Chr(47), ".") : belge = Replace(belge, Chr(58), ".") : belge = Replace(belge, Chr(42), ".") : belge = Replace(belge, Chr(63), ".") : belge = Replace(belge, Chr(60), ".") : belge = Replace(belge, Chr(62), ".") : belge = Replace(belge, Chr(124), ".") : belge = Replace(belge, vbCrLf, "")
            Dim filename As String
            ' The duplicate check compares the cut and cleaned name with each entry in the jobs
            ' folder, ignoring letter case.
            filename = Dir(Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\", vbDirectory)    ' Retrieve the first entry.
            ' Dir with vbDirectory also returns plain files, so a file with the same name blocks
            ' creation as well.
            Do While filename <> ""    ' Start the loop.
                Dim dosadiuz As Integer
                dosadiuz = Len(filename)
                If String.Equals(belge, filename, StringComparison.OrdinalIgnoreCase) Then MsgBox("ZATEN AYNI ADI TAŞIYAN İŞ DOSYASI VAR LÜTFEN DEĞİŞTİRİN", vbOKOnly + MsgBoxStyle.Critical, "İş adı aynı") : TextBox1.Focus() : Exit Sub
                filename = Dir()  ' Get next entry.
            Loop
            ' A single space stands for "no password". The check is repeated after the prompt
            ' because cancelling InputBox returns an empty string.
            inputmsg = " "
            Sifre_reg.mesaj = MsgBox("İŞ DOSYANIZA ŞİFRE KOYMAK İSTERMİSİNİZ?", vbQuestion + vbYesNo + vbDefaultButton2)
            If Sifre_reg.mesaj = vbYes Then
                ' TopMost is cleared so the input box can appear above this form.
                Me.TopMost = False
                inputmsg = InputBox("ŞİFRENİZİ BELİRLEYİN VE UNUTMAYIN")
            End If

            ' The network check runs again right before the folder is created.
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
                If Ag_baglanti.bagyokdevam = False Then Exit Sub
            End If
            MkDir((Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & belge))
            Sifre_reg.isinadi = belge
            If inputmsg.Length = 0 Then inputmsg = " "
            ' The file uses 1500-byte random-access records. Record 1 gets the full trimmed typed
            ' name, not the cut and cleaned one. Record 2 gets whatever Sifre_reg.Yazi_Sayi
            ' returns for the password or the single space.
            FileOpen(32, Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & belge & "\inselktes.met", OpenMode.Random, OpenAccess.Write, , 1500)
            FilePut(32, Trim(TextBox1.Text), 1)
            FilePut(32, (Sifre_reg.Yazi_Sayi(inputmsg)), 2)
            FileClose(32)
            Calisma_kitaplari.Klasorsecim()
        ElseIf Me.Text = "İŞİN ADINI DEĞİŞTİR" Then
            Dim isadıuzunlugu, toplamuzunluk, arttazla As Integer, belge As String, inputmsg As String
            isadıuzunlugu = Len(TextBox1.Text)
            If isadıuzunlugu < 3 Then
                MsgBox("İş adı 2 karakterden az olamaz", vbOKOnly + MsgBoxStyle.Critical, "İş adı hatası")
                TextBox1.Focus()
                Exit Sub
            End If
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
                If Ag_baglanti.bagyokdevam = False Then Exit Sub
            End If
            toplamuzunluk = Len(Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari)
            arttazla = 0
            If isadıuzunlugu + toplamuzunluk > 200 Then
                arttazla = isadıuzunlugu + toplamuzunluk - 200
                belge = Mid(Trim(TextBox1.Text), 1, (isadıuzunlugu - arttazla))
            Else
                belge = Trim(TextBox1.Text)
            End If
            Dim filename As String
            filename = Dir(Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\", vbDirectory)    ' Retrieve the first entry.
            Do While filename <> ""    ' Start the loop.
                Dim dosadiuz As Integer
                dosadiuz = Len(filename)
                ' Here the trimmed typed text is compared case-sensitively, and the entry equal to
                ' the current job name is skipped, so keeping the same name is not reported as a
                ' clash.
                If Trim(TextBox1.Text) = filename AndAlso filename <> Sifre_reg.isinadi Then MsgBox("ZATEN AYNI ADI TAŞIYAN İŞ DOSYASI VAR LÜTFEN DEĞİŞTİRİN", vbOKOnly + MsgBoxStyle.Critical, "İş adı aynı") : TextBox1.Focus() : Exit Sub
                filename = Dir()  ' Get next entry.
            Loop
            belge = Replace(belge, ControlChars.Quote, ".") : belge = Replace(belge, Chr(39), ".") : belge = Replace(belge, Chr(92), ".") : belge = Replace(belge, Chr(47), ".") : belge = Replace(belge, Chr(58), ".") : belge = Replace(belge, Chr(42), ".") : belge = Replace(belge, Chr(63), ".") : belge = Replace(belge, Chr(60), ".") : belge = Replace(belge, Chr(62), ".") : belge = Replace(belge, Chr(124), ".") : belge = Replace(belge, vbCrLf, "")
            ' When the cleaned name equals the current one, nothing is renamed and the dialog
            ' simply closes.
            If Sifre_reg.isinadi <> belge Then
                inputmsg = ""
                ' Err is cleared so that Err.Number reflects only this Rename. A failure shows the
                ' error text and stops before the Veri folder and the metadata file are touched.
                Err.Clear()
                Rename(Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi, Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & belge)
                If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly + MsgBoxStyle.Critical, "İş adı hatası") : TextBox1.Focus() : Exit Sub
                ' The matching folder under the startup path's Veri folder is renamed only if it
                ' exists.
                If Dir(Application.StartupPath & "\Veri\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi, vbDirectory) <> "" Then
                    Rename(Application.StartupPath & "\Veri\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi, Application.StartupPath & "\Veri\" & Sifre_reg.DosyaAdlari & "\" & belge)
                End If
                Sifre_reg.isinadi = belge
                ' The metadata is rebuilt in inselktes1.met, with the new trimmed name in record 1
                ' and the old record 2 copied across. The old file is then deleted and the copy
                ' takes its name.
                FileOpen(32, Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & belge & "\inselktes.met", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
                FileOpen(33, Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & belge & "\inselktes1.met", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
                Do Until EOF(32)
                    FileGet(32, inputmsg, 2)
                    FilePut(33, Trim(TextBox1.Text), 1)
                    FilePut(33, inputmsg, 2)
                Loop
                FileClose(32)
                FileClose(33)
                Kill(Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & belge & "\inselktes.met")
                Rename(Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & belge & "\inselktes1.met", Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & belge & "\inselktes.met")
                Calisma_kitaplari.Klasorsecim()
            End If
        ElseIf Me.Text = "İŞİ SİL" Then
            ' Answering No skips deletion, but the dialog still closes at the end.
            Sifre_reg.mesaj = MsgBox("!DİKKAT İŞİNİZİ SİLMEK İSTİYORMUSUNUZ ?", vbQuestion + vbYesNo, "DOSYA SİLME")
            If Sifre_reg.mesaj = vbYes Then
                If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                    Ag_baglanti.Agbag()
                    If Ag_baglanti.bagyokdevam = False Then Exit Sub
                End If
                ' The shared job folder is removed permanently, bypassing the recycle bin, and the
                ' Veri copy is removed only if it exists. Clearing isinadi then leaves no current
                ' job.
                My.Computer.FileSystem.DeleteDirectory(Sifre_reg.galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                If Dir(Application.StartupPath & "\Veri\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi, vbDirectory) <> "" Then My.Computer.FileSystem.DeleteDirectory(Application.StartupPath & "\Veri\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
                Sifre_reg.isinadi = ""
                Calisma_kitaplari.Klasorsecim()
            End If
        End If
        ' Every branch that finishes reaches this point, while the Exit Sub paths above keep the
        ' dialog open for correction.
        Me.Close()
    End Sub
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        On Error Resume Next
        ' Enter runs the same action as Button1, and Delete is suppressed here so that KeyUp
        ' handles it instead.
        If e.KeyCode = Keys.Enter Then Button1_Click(sender, e)
        If e.KeyCode = Keys.Delete Then e.SuppressKeyPress = True
    End Sub
    Private Sub Isin_adi_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        On Error Resume Next
        ' Setting KeyPreview in Load lets this handler see Escape even while the text box has
        ' focus.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        On Error Resume Next
        ' LF and Chr(22) are dropped. A double quote becomes an apostrophe, which the cleanup in
        ' Button1_Click later turns into a period in the folder name.
        If e.KeyChar = ControlChars.Lf Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = Chr(22) Then e.KeyChar = ControlChars.NullChar
        If e.KeyChar = ControlChars.Quote Then
            e.KeyChar = "'"c

        End If
    End Sub

    Private Sub Isin_adi_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        ' The caret is placed at fixed character offset 10900 of the help text, which is then
        ' scrolled into view.
        Galrotia_yardim.RichTextBox1.Select(10900, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub

    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        On Error Resume Next
        ' This selects one character starting at the selection start and clears it, so Delete
        ' removes one character when the key is released. With a longer selection, only its first
        ' character goes.
        If e.KeyCode = Keys.Delete Then
            TextBox1.Select(TextBox1.SelectionStart, 1)
            TextBox1.SelectedText = ""
        End If

    End Sub

End Class
