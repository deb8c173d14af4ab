' Loads a job's settings from the fixed-length random file icsonins.met when the form is shown,
' fills the number and type selectors and the contract amount, and writes the amount back into
' that file when the amount box loses focus. The flag cıkısyap is set only at the end of loading,
' and it keeps the selector and amount handlers idle while the loader is filling those controls.
' Changing the number in comboBox1 saves through Sonkaydet before hakno moves on, and the same
' save runs when the form closes unless silhakedis is set. Insaatpursantaj_Click builds the main
' grid. It uses mukayeselimi, mukno and the selected number to pick the percentage file, the half
' of sem and the stored amount to use, then hands off to Pusantajkalemleri.
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads icsonins.met record by record, and each record number decides what that record feeds.
    ''' Records not listed are read and ignored, and record 37 ends the loop, so later records are
    ''' never read. With On Error Resume Next in force, a failing read or conversion skips only that
    ''' statement.
    ''' </summary>
    Private Sub Anahtar_hakedis_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim okunanlar As String = ""
        ' mukno and kayitno restart at zero because both are shared, and the loop below counts
        ' records up from kayitno.
        mukno = 0
        On Error Resume Next
        Sifre_reg.kayitno = 0
        '------ağ bağlantı kontrol-------------------
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        '-----------------------------------------------
        If Gorsifirla() > 0 Then mukayeselimi = True

        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", FileAttribute.Normal) <> "" Then
            ' The file is opened for random access with 200-byte records, so kayitno is the record
            ' number FileGet reads; the loop increments it before reading, so the first read is
            ' record 1.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
            Do Until EOF(23)
                Sifre_reg.kayitno = Sifre_reg.kayitno + 1
                FileGet(23, okunanlar, Sifre_reg.kayitno)
                If Sifre_reg.kayitno = 1 Then
                    ' Records 1, 3, 5 and 7 fill sem(0) to sem(3), and records 18 to 21 fill
                    ' sem(4) to sem(7); a value that is not numeric after Sayi_Yazi leaves that
                    ' sem entry unchanged.
                    If IsNumeric(Sayi_Yazi(okunanlar)) Then sem(0) = Convert.ToDouble(Sayi_Yazi(okunanlar))
                ElseIf Sifre_reg.kayitno = 3 Then
                    If IsNumeric(Sayi_Yazi(okunanlar)) Then sem(1) = Convert.ToDouble(Sayi_Yazi(okunanlar))
                ElseIf Sifre_reg.kayitno = 5 Then
                    If IsNumeric(Sayi_Yazi(okunanlar)) Then sem(2) = Convert.ToDouble(Sayi_Yazi(okunanlar))
                ElseIf Sifre_reg.kayitno = 6 Then
                    If Val(okunanlar) > 0 Then
                        ' Offers every number up to one past the stored one, so the next number
                        ' can be chosen; for example, a stored "3" gives anaka 4 and items 1 to 4.
                        ' hakno11 keeps the stored value as the limit used by comboBox1's handler.
                        Dim anaka As Byte = Val(okunanlar) + 1
                        For i As Byte = 1 To anaka
                            comboBox1.Items.Add(i.ToString)
                        Next
                        comboBox1.Text = okunanlar
                        hakno = Val(okunanlar)
                        hakno11 = Val(okunanlar)
                    Else
                        ' A stored value of zero or non-numeric text offers only number 1.
                        comboBox1.Items.Add(1)
                        comboBox1.Text = 1
                    End If
                ElseIf Sifre_reg.kayitno = 7 Then
                    If IsNumeric(Sayi_Yazi(okunanlar)) Then sem(3) = Convert.ToDouble(Sayi_Yazi(okunanlar))
                ElseIf Sifre_reg.kayitno = 8 Then
                    ' Any other value shows a warning and marks Panel6 blue; the blue is cleared
                    ' once comboBox2 gets text.
                    If okunanlar = "ARA" Or okunanlar = "KESİN" Then
                        comboBox2.Text = okunanlar
                        If okunanlar = "KESİN" Then aramikesmi = True
                    Else
                        MsgBox("Hakediş 'ARA' mı 'KESİN' mi?", MsgBoxStyle.Critical, "UYARI")
                        Panel6.BackColor = Color.Blue
                    End If
                ElseIf Sifre_reg.kayitno = 10 Then
                    ' A record holding a single space leaves mukno at zero.
                    If okunanlar = " " Then
                    Else
                        mukno = Val(okunanlar)
                    End If
                ElseIf Sifre_reg.kayitno = 18 Then
                    If IsNumeric(Sayi_Yazi(okunanlar)) Then sem(4) = Convert.ToDouble(Sayi_Yazi(okunanlar))
                ElseIf Sifre_reg.kayitno = 19 Then
                    If IsNumeric(Sayi_Yazi(okunanlar)) Then sem(5) = Convert.ToDouble(Sayi_Yazi(okunanlar))
                ElseIf Sifre_reg.kayitno = 20 Then
                    If IsNumeric(Sayi_Yazi(okunanlar)) Then sem(6) = Convert.ToDouble(Sayi_Yazi(okunanlar))
                ElseIf Sifre_reg.kayitno = 21 Then
                    If IsNumeric(Sayi_Yazi(okunanlar)) Then sem(7) = Convert.ToDouble(Sayi_Yazi(okunanlar))
                ElseIf Sifre_reg.kayitno = 27 Then
                    If Val(okunanlar) > 0 Then
                        '------------------toplam bedeli yaziyor-----------
                        ilksozbed = Convert.ToDouble(okunanlar).ToString("###,###,##0.##")
                        If mukayeselimi = False Then TextBox3.Text = Convert.ToDouble(okunanlar).ToString("###,###,##0.##")
                    End If
                ElseIf Sifre_reg.kayitno = 32 Then
                    If Val(okunanlar) > 0 Then
                        '------------------toplam bedeli yaziyor-----------
                        sonsozbed = Convert.ToDouble(okunanlar).ToString("###,###,##0.##")
                        If mukayeselimi = True Then TextBox3.Text = Convert.ToDouble(okunanlar).ToString("###,###,##0.##")
                    End If
                ElseIf Sifre_reg.kayitno = 37 Then
                    If okunanlar = "evet" Then
                        fark5Menu.Checked = True
                    ElseIf okunanlar = "hayır" Then
                        fark5Menu.Checked = False
                    End If
                    Exit Do
                End If
            Loop
            ' Reached only when the file existed, since the open is inside the Dir check.
            FileClose(23)

        End If

        ' The amount is empty here when the file was missing or the matching record was zero or
        ' less; the code then marks Panel3 blue and puts focus on TextBox3 for entry.
        If Trim(TextBox3.Text) = "" Then
            MsgBox("Sözleşme Bedelini Girin.", vbCritical, "UYARI")
            Panel3.BackColor = Color.Blue
            TextBox3.Focus()
        End If
        If comboBox1.Text <> "" Then MsgBox(comboBox1.Text & " VE " & comboBox2.Text & " hakedişte çalışıyorsunuz.", MsgBoxStyle.Information, "UYARI")
        ' Set last so that the assignments to comboBox1 and TextBox3 above do not trigger saving
        ' or rewriting the file.
        cıkısyap = True
    End Sub

    Private Sub Anahtar_hakedis_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Skipped when silhakedis is set, so the data is not written again in that case.
        If silhakedis = False Then Sonkaydet()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    Private Sub Caliskitap_Click(sender As Object, e As EventArgs) Handles Caliskitap.Click
        ' Closing runs the Closed handler, which already saves and shows Calisma_kitaplari.
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    Private Sub Anasay_Click(sender As Object, e As EventArgs) Handles Anasay.Click
        ' Calisma_kitaplari is closed after the Closed handler has shown it, leaving Galrotia as
        ' the form on screen.
        Me.Close()
        Calisma_kitaplari.Close()
        Galrotia.Show()
    End Sub

    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBox1.SelectedIndexChanged
        On Error Resume Next
        If cıkısyap And comboBox1.Text <> "" Then
            Panel4.BackColor = panel1.BackColor
            ' For example, with hakno11 at 3 and aramikesmi True, choosing 2 sets ARA and choosing
            ' 3 or 4 sets KESİN; when aramikesmi is False every choice is ARA.
            If aramikesmi = False Then
                comboBox2.Text = "ARA"
            ElseIf Val(comboBox1.Text) < hakno11 Then
                comboBox2.Text = "ARA"
            ElseIf aramikesmi And Val(comboBox1.Text) >= hakno11 Then
                comboBox2.Text = "KESİN"
            End If

            ' Sonkaydet runs while hakno still holds the previous number; the grid is then hidden
            ' until Insaatpursantaj builds it again for the new number.
            If Val(comboBox1.Text) <> hakno Then
                Sonkaydet()
                Dugme_Kullan()
                AxMSFlexGrid1.Visible = False
                hakno = Val(comboBox1.Text)
            End If
        End If
    End Sub

    Private Sub comboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBox2.SelectedIndexChanged
        If comboBox2.Text <> "" Then Panel6.BackColor = panel1.BackColor
    End Sub

    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.LostFocus
        Try
            If cıkısyap And TextBox3.Text <> "" Then
                If Convert.ToDouble(Trim(TextBox3.Text)) > 0 Then Panel3.BackColor = panel1.BackColor

                With AxMSFlexGrid1
                    If mukayeselimi = False Then
                        ' Copies records 1 to 50 into icsonins1.met, replacing only the amount
                        ' record, and the copy then takes the original's place.
                        FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                        FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                        Sifre_reg.kayitno = 1
                        Do
                            ' Reset before each read so that records past the end of the original
                            ' are written as a single space instead of repeating the last value
                            ' read.
                            Sifre_reg.Karsilasma = " "
                            If EOF(23) = False Then FileGet(23, Sifre_reg.Karsilasma, Sifre_reg.kayitno)

                            If Sifre_reg.kayitno = 27 Then
                                If Trim(TextBox3.Text) <> "" Then
                                    ' The typed text is stored as entered; formatting happens only
                                    ' after the file has been replaced.
                                    FilePut(24, (TextBox3.Text), Sifre_reg.kayitno)
                                    ilksozbed = TextBox3.Text
                                Else
                                    FilePut(24, 0.ToString, Sifre_reg.kayitno)
                                End If
                            Else
                                FilePut(24, (Sifre_reg.Karsilasma), Sifre_reg.kayitno)
                            End If
                            Sifre_reg.kayitno = Sifre_reg.kayitno + 1
                        Loop While Sifre_reg.kayitno <= 50
                        FileClose(23)
                        FileClose(24)
                        ' Deleting first frees the name icsonins.met, because Rename fails when
                        ' the target name already exists.
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
                        Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")

                    ElseIf mukayeselimi = True Then


                        FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                        FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                        Sifre_reg.kayitno = 1
                        Do
                            Sifre_reg.Karsilasma = " "
                            If EOF(23) = False Then FileGet(23, Sifre_reg.Karsilasma, Sifre_reg.kayitno)

                            ' Same copy as above, but the amount goes to record 32 and into
                            ' sonsozbed.
                            If Sifre_reg.kayitno = 32 Then
                                If Trim(TextBox3.Text) <> "" Then
                                    FilePut(24, (TextBox3.Text), Sifre_reg.kayitno)
                                    sonsozbed = TextBox3.Text
                                Else
                                    FilePut(24, 0.ToString, Sifre_reg.kayitno)
                                End If
                            Else
                                FilePut(24, (Sifre_reg.Karsilasma), Sifre_reg.kayitno)
                            End If
                            Sifre_reg.kayitno = Sifre_reg.kayitno + 1
                        Loop While Sifre_reg.kayitno <= 50
                        FileClose(23)
                        FileClose(24)
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
                        Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met")
                    End If
                    ' For example, 1234567.891 becomes 1,234,567.89 under a culture that groups
                    ' with commas and uses a dot for decimals.
                    TextBox3.Text = CDbl(TextBox3.Text).ToString("###,###,##0.##")
                End With
            End If
        Catch ex As Exception
            ' Closes both file numbers in case the exception came after they were opened.
            FileClose(23)
            FileClose(24)
            Dim girilen As Double
            ' Text that is not a number is cleared and flagged; any other failure with numeric
            ' text only shows the exception message.
            If TextBox3.Text <> "" And Not Double.TryParse(Trim(TextBox3.Text), girilen) Then
                MsgBox("Rakam girmelisiniz.", vbCritical, "Hata Mesajı")
                TextBox3.Text = ""
                Panel3.BackColor = Color.Blue
                TextBox3.Focus()
            ElseIf TextBox3.Text <> "" Then
                MsgBox(ex.Message, vbCritical, "Hata Mesajı")
            End If
        End Try
    End Sub

    Private Sub Insaatpursantaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Insaatpursantaj.Click
        ' The current number's data is saved before the network check, so a failed link still
        ' leaves the save done but stops before the grid is rebuilt.
        Sonkaydet()
        Dugme_Kullan()
        '------ağ bağlantı kontrol-------------------------------------
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        '----------------------------------------------------------------
        'geri al dizi olusturma---
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        ' Both counters start at -1, meaning no undo or redo step is stored yet for the new grid.
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        On Error Resume Next
        Dim pozno, poz As String
        Dim Genyuz As Double

        ' Widens the form and moves the side panels and buttons right to make room for the
        ' 765-wide grid.
        Me.Width = 1060
        panel1.Left = 828
        Panel2.Left = 828
        Panel5.Left = 723
        Caliskitap.Left = 881
        Anasay.Left = 881

        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            ' The 525 rows include the fixed header row; AxMSFlexGrid2 and AxMSFlexGrid4 below are
            ' given the same row count.
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "    Genele Yüzdesi")
            .set_TextMatrix(0, 6, "Gerçekleşen Yüzde")
            .set_TextMatrix(0, 7, "TUTARI (söz.bed.x yüzde)")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            ' Rows are made taller when TextBox5's font is above size 10.
            If TextBox5.Font.Size <= 10 Then
                For i As Integer = 1 To .Rows - 1
                    .set_RowHeight(i, 500)
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For i As Integer = 1 To .Rows - 1
                    .set_RowHeight(i, 600)
                Next
            End If
            .set_RowHeight(0, 500)
            ' Column 0 is squeezed to width 10 and gets no header text.
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 4020)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 650)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1800)
            .set_ColAlignment(5, 1)
            .set_ColWidth(6, 1150)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1570)
            .set_ColAlignment(7, 4)


            pozno = ""
            poz = ""
            ' For example, with mukno 4, selecting 3 reads purins.met with ilksozbed, and
            ' selecting 4 or more reads purinsmuk.met with sonsozbed. With mukno 0, purinsmuk.met
            ' is used only when hakno is 0. birmiki records which of the two was chosen.
            If (mukayeselimi = False) Then
                poz = "purins.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            ElseIf mukno = 0 Then
                If hakno = 0 Then
                    poz = "purinsmuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                ElseIf hakno > 0 Then
                    poz = "purins.met"
                    birmiki = False
                    TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                End If
            ElseIf mukno > Val(comboBox1.Text) Then
                poz = "purins.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            Else
                poz = "purinsmuk.met"
                birmiki = True
                TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
            End If

            If birmiki = False Then
                ' Gives the first sem value's share of its group of four; for example, 200, 300,
                ' 400 and 100 give 200 / 1000 * 100 = 20. If all four are zero, the Double
                ' division yields NaN rather than an error.
                Genyuz = (sem(0) / (sem(0) + sem(1) + sem(2) + sem(3)) * 100)
            Else
                Genyuz = (sem(4) / (sem(4) + sem(5) + sem(6) + sem(7)) * 100)
            End If

            ' Appends to whatever TextBox1 already holds.
            TextBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " inşaat hakediş pursantajı /yüzdesi:" & Genyuz.ToString & " /sözleşme bedeli:" & Trim(TextBox3.Text)
            Text1_yazibuyuk(TextBox1, True)
            With AxMSFlexGrid2
                .Clear()
                .Rows = 525
                .Cols = 9
            End With
            '------sart maddeleri----
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & poz, FileAttribute.Normal) <> "" Then
                FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & poz, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                ' Each Input overwrites pozno, so only the last field in the file is kept and
                ' pasted.
                Do Until EOF(4)
                    Input(4, pozno)
                Loop
                With AxMSFlexGrid2
                    .Col = 0
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    ' Clip pastes tab-separated columns and line-separated rows into the
                    ' selection, starting at row 1, column 0.
                    .Clip = Sayi_Yazi(pozno)
                End With
                FileClose(4)
            End If

            '---birinci goturu kontol -----------
            pozno = ""
            ' pozno was cleared just above, so the fallback test below sees only what the
            ' goturuhakins file supplied.
            With AxMSFlexGrid4
                .Clear()
                .Rows = 525
                .Cols = 6
            End With
            ' The file name ends with the selected number, e.g. goturuhakins3.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\goturuhakins" & comboBox1.Text, FileAttribute.Normal) <> "" Then
                FileOpen(17, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\goturuhakins" & comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do Until EOF(17)
                    Input(17, pozno)
                Loop
                With AxMSFlexGrid4
                    .Col = 1
                    .Row = 1
                    .ColSel = 5
                    .RowSel = .Rows - 1
                    .Clip = pozno
                End With
                FileClose(17)
            End If
            ' When the current number has no data, the previous number's file is loaded instead;
            ' for example, number 3 falls back to goturuhakins2, and number 1 has no fallback.
            If Trim(pozno) = "" And Val(comboBox1.Text) > 1 Then
                Dim ksay As Byte = Val(comboBox1.Text) - 1
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\goturuhakins" & ksay.ToString, FileAttribute.Normal) <> "" Then
                    FileOpen(17, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\goturuhakins" & ksay.ToString, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                    Do Until EOF(17)
                        Input(17, pozno)
                    Loop
                    With AxMSFlexGrid4
                        .Col = 1
                        .Row = 1
                        .ColSel = 5
                        .RowSel = .Rows - 1
                        .Clip = pozno
                    End With
                    FileClose(17)
                End If
            End If

            Pusantajkalemleri()

            ' Scrolls to the row held in Topunun(0) when it is above zero; otherwise shows the
            ' first data row.
            If Topunun(0) > 0 Then .TopRow = Topunun(0) Else .TopRow = 1
            ' The button is disabled so the grid is not rebuilt and TextBox1 is not appended again
            ' until something re-enables it.
            Insaatpursantaj.Enabled = False
            Insaatpursantaj.BackColor = Color.LightGray
            .Visible = True
        End With
        ' Undo and redo are enabled only after the grid has been filled.
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True

    End Sub

End Class
