' Loads the saved state for a grid form and reloads the grid whenever the user asks for it, with
' work kept per number chosen in comboBox1. On Shown, fixed-numbered records of icsonins.met fill
' comboBox1, comboBox2, mukno, the sem array and a menu check, and the sums ilksozbed and
' sonsozbed are formed. cıkısyap is set last, so the comboBox1 handler ignores the changes made
' during this load. Insaat_metraj_Click picks one of two file sets from mukayeselimi, mukno, hakno
' and the chosen number, stacks three files into AxMSFlexGrid2 one after another and loads
' AxMSFlexGrid4. It then builds ComboBox3 with row ranges in rownok and rownokson and fills
' AxMSFlexGrid1 from teklifhakins plus the number. Sonkaydet runs when the number changes, before
' a reload and when the form closes.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub Birimfiy_teklifhakedis_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown


        Dim okunanveri As String = ""
        ' mukno is zeroed so that, if record 16 is missing or is a single space, the file choice
        ' in Insaat_metraj_Click takes the mukno = 0 branch.
        mukno = 0
        ' From here on, a runtime error moves on to the next statement. A missing record leaves that
        ' field at its earlier value; a record file that can't be read is reported and ends the load.
        On Error Resume Next
        ' kayitno is the record counter and is raised before each FileGet, so it starts at 0 to
        ' make the first read fetch record 1.
        Sifre_reg.kayitno = 0
        ' The network step runs only when bilgisayar_sec is "KULLANICI". If Agbag leaves
        ' bagyokdevam False, the form stays unloaded and cıkısyap is not set here.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Call Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' A positive result from Gorsifirla turns on mukayeselimi, which later decides between the
        ' plain file set and the set with the "muk" names.
        If Gorsifirla() > 0 Then
            mukayeselimi = True
        End If
        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met") <> "" Then
            Err.Clear()
            ' The file is opened for random access with 200-byte records, and each FileGet fetches
            ' one record by its number in kayitno.
            FileOpen(23, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
            ' Reading stops at end of file or at the first error. Records other than 12, 14, 16,
            ' 22 to 25, 33 to 36 and 38 are read but ignored.
            Do While Err.Number = 0 AndAlso Not EOF(23)
                Sifre_reg.kayitno = Sifre_reg.kayitno + 1
                FileGet(23, okunanveri, Sifre_reg.kayitno)
                If Sifre_reg.kayitno = 12 Then
                    If Val(okunanveri) > 0 Then
                        ' The list gets one entry more than the stored number. For example, "3"
                        ' adds items 1 to 4 and selects 3, so the next number can be chosen.
                        For i As Byte = 1 To Val(okunanveri) + 1
                            comboBox1.Items.Add(i.ToString)
                        Next
                        comboBox1.Text = okunanveri
                        ' hakno tracks the number currently in use and changes when the user picks
                        ' another. hakno11 keeps the number read here and is compared against in
                        ' comboBox1_SelectedIndexChanged.
                        hakno = Val(okunanveri)
                        hakno11 = Val(okunanveri)
                    Else
                        comboBox1.Items.Add(1)
                        comboBox1.Text = 1
                    End If
                ElseIf Sifre_reg.kayitno = 14 Then
                    ' Only the two exact strings are accepted. Anything else warns the user and
                    ' colors Panel6 blue, and comboBox2_SelectedIndexChanged resets that color
                    ' once comboBox2 gets text.
                    If okunanveri = "ARA" Or okunanveri = "KESİN" Then
                        comboBox2.Text = okunanveri
                        If okunanveri = "KESİN" Then
                            aramikesmi = True
                        End If
                    Else
                        MsgBox("Hakediş 'ARA' mı 'KESİN' mi?", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "UYARI")
                        Panel6.BackColor = Color.Blue
                    End If
                ElseIf Sifre_reg.kayitno = 16 Then
                    ' A record holding a single space leaves mukno at the 0 set before the load.
                    If okunanveri <> " " Then
                        mukno = Val(okunanveri)
                    End If
                ElseIf Sifre_reg.kayitno = 22 Then
                    ' Each of these records is passed through Sayi_Yazi and stored only if the
                    ' result is numeric. Otherwise that sem entry keeps its earlier value.
                    If IsNumeric(Sifre_reg.Sayi_Yazi(okunanveri)) = True Then
                        sem(0) = Convert.ToDouble(Sifre_reg.Sayi_Yazi(okunanveri))
                    End If
                ElseIf Sifre_reg.kayitno = 23 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(okunanveri)) = True Then
                        sem(1) = Convert.ToDouble(Sifre_reg.Sayi_Yazi(okunanveri))
                    End If
                ElseIf Sifre_reg.kayitno = 24 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(okunanveri)) = True Then
                        sem(2) = Convert.ToDouble(Sifre_reg.Sayi_Yazi(okunanveri))
                    End If
                ElseIf Sifre_reg.kayitno = 25 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(okunanveri)) = True Then
                        sem(3) = Convert.ToDouble(Sifre_reg.Sayi_Yazi(okunanveri))
                    End If
                ElseIf Sifre_reg.kayitno = 33 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(okunanveri)) = True Then
                        sem(4) = Convert.ToDouble(Sifre_reg.Sayi_Yazi(okunanveri))
                    End If
                ElseIf Sifre_reg.kayitno = 34 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(okunanveri)) = True Then
                        sem(5) = Convert.ToDouble(Sifre_reg.Sayi_Yazi(okunanveri))
                    End If
                ElseIf Sifre_reg.kayitno = 35 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(okunanveri)) = True Then
                        sem(6) = Convert.ToDouble(Sifre_reg.Sayi_Yazi(okunanveri))
                    End If
                ElseIf Sifre_reg.kayitno = 36 Then
                    If IsNumeric(Sifre_reg.Sayi_Yazi(okunanveri)) = True Then
                        sem(7) = Convert.ToDouble(Sifre_reg.Sayi_Yazi(okunanveri))
                    End If
                ElseIf Sifre_reg.kayitno = 38 Then
                    ' Only "evet" and "hayır" change the menu check. Any other value leaves it as
                    ' it was.
                    If okunanveri = "evet" Then
                        RevizehesapMenu.Checked = True
                    ElseIf okunanveri = "hayır" Then
                        RevizehesapMenu.Checked = False
                    End If
                End If
            Loop
            FileClose(23)
            ' This check runs after FileClose, so an error raised while reading or closing skips
            ' the sums and leaves cıkısyap unset.
            If Err.Number <> 0 Then MsgBox("Kayıtlı dosya okunamadı: icsonins.met", MsgBoxStyle.Critical, "Uyarı") : Exit Sub
        End If
        ' sem(0) to sem(3) come from records 22 to 25 and sem(4) to sem(7) from records 33 to 36.
        ' Insaat_metraj_Click shows one of these two sums, chosen by birmiki.
        ilksozbed = (sem(0) + sem(1) + sem(2) + sem(3))
        sonsozbed = (sem(4) + sem(5) + sem(6) + sem(7))
        If comboBox1.Text <> "" Then
            MsgBox(comboBox1.Text & " VE " & comboBox2.Text & " hakedişte çalışıyorsunuz.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "UYARI")
        End If
        ' Set only when the load reaches its end. Until then, comboBox1_SelectedIndexChanged does
        ' nothing, so the Text changes made while loading don't trigger a save or a grid reset.
        cıkısyap = True
    End Sub


    Private Sub Birimfiy_teklifhakedis_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' Sonkaydet runs on every close unless silhakedis is True. After that, Calisma_kitaplari
        ' is shown and Klasorsecim is called.
        If silhakedis = False Then
            Sonkaydet()
        End If
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    Private Sub calis_kitap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calis_kitap.Click
        ' Close raises Closed first, so the save and the Klasorsecim call there happen before
        ' these two lines run.
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    Private Sub Ana_sayfaam_Click(sender As Object, e As EventArgs) Handles Ana_sayfaam.Click
        ' Close raises Closed, which saves and shows Calisma_kitaplari. That form is then closed
        ' here before Galrotia is shown.
        Me.Close()
        Calisma_kitaplari.Close()
        Galrotia.Show()
    End Sub

    Private Sub comboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBox1.SelectedIndexChanged
        On Error Resume Next
        ' The reaction is gated on cıkısyap so that the list filling in Shown doesn't trigger it,
        ' and an empty text is ignored.
        If cıkısyap = True And comboBox1.Text <> "" Then
            Panel4.BackColor = panel1.BackColor

            ' comboBox2 becomes "KESİN" only when aramikesmi is True and the number is at least
            ' hakno11. For example, with hakno11 = 5, picking 6 gives "KESİN" and picking 4 gives
            ' "ARA".
            If aramikesmi = False Then
                comboBox2.Text = "ARA"
            ElseIf Val(comboBox1.Text) < hakno11 Then
                comboBox2.Text = "ARA"
            ElseIf aramikesmi = True And Val(comboBox1.Text) >= hakno11 Then
                comboBox2.Text = "KESİN"
            End If
            ' Picking the number already in use does nothing more. Sonkaydet runs before hakno is
            ' updated, so at that call hakno still holds the previous number, and the grid stays
            ' hidden until Insaat_metraj_Click reloads it.
            If Val(comboBox1.Text) <> hakno Then
                Sonkaydet()
                Dugme_Kullan()
                AxMSFlexGrid1.Visible = False
                hakno = Val(comboBox1.Text)
            End If
        End If

    End Sub

    Private Sub comboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboBox2.SelectedIndexChanged
        If comboBox2.Text <> "" Then
            Panel6.BackColor = panel1.BackColor
        End If
    End Sub

    Private Sub ComboBox8_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.DropDownClosed
        ' Indexes other than 0 and 1 leave evethayirsec unchanged. The cell-leave handler is then
        ' called with the combo as sender.
        If ComboBox8.SelectedIndex = 0 Then
            evethayirsec = "Ocaktan"
        ElseIf ComboBox8.SelectedIndex = 1 Then
            evethayirsec = "Fabrikadan"
        End If
        AxMSFlexGrid1_LeaveCell(sender, e)
    End Sub

    Private Sub ComboBox9_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox9.DropDownClosed
        If ComboBox9.SelectedIndex = 0 Then
            evethayirsec = "Evet"
        ElseIf ComboBox9.SelectedIndex = 1 Then
            evethayirsec = "Hayır"
        End If
        AxMSFlexGrid1_LeaveCell(sender, e)
    End Sub

    Private Sub Insaat_metraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Insaat_metraj.Click
        ' Pending work is saved before the network check, so it is kept even if that check ends
        ' the reload.
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Call Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' Both row-range arrays and all the Geri_Al, Al and Top_R arrays are recreated and the
        ' counters set to -1, so nothing from an earlier load carries over into this one.
        rownok = Nothing : rownokson = Nothing
        ReDim rownok(525), rownokson(525), Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1
        ' Errors before this point, including in Sonkaydet and Agbag, are not covered by Resume
        ' Next.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        With AxMSFlexGrid1
            .Clear()
            .Cols = 13
            ' The grid height follows the form height minus 145, while the width and left edge
            ' stay fixed to match the panel positions set above.
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1
            .FixedCols = 1
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "AD."
            .TextMatrix(0, 5) = "BEN"
            .TextMatrix(0, 6) = "EN"
            .TextMatrix(0, 7) = "BOY"
            .TextMatrix(0, 8) = "YÜK"
            .TextMatrix(0, 9) = "MİNHA"
            .TextMatrix(0, 10) = "TUTAR"
            .TextMatrix(0, 11) = "TOPLAM"
            .TextMatrix(0, 12) = "SATIR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .RowHeight(0) = 350
            .ColWidth(0) = 10
            .ColWidth(1) = 400
            ' In MSFlexGrid, alignment 4 centers the cell text and 1 aligns it left, so only the
            ' item name column is left-aligned.
            .ColAlignment(1) = 4
            .ColWidth(2) = 1000
            .ColAlignment(2) = 4
            .ColWidth(3) = 3000
            .ColAlignment(3) = 1
            .ColWidth(4) = 500
            .ColAlignment(4) = 4
            .ColWidth(5) = 500
            .ColAlignment(5) = 4
            .ColWidth(6) = 860
            .ColAlignment(6) = 4
            .ColWidth(7) = 860
            .ColAlignment(7) = 4
            .ColWidth(8) = 860
            .ColAlignment(8) = 4
            .ColWidth(9) = 1013
            .ColAlignment(9) = 4
            .ColWidth(10) = 1013
            .ColAlignment(10) = 4
            .ColWidth(11) = 1100
            .ColAlignment(11) = 4
            .ColWidth(12) = 700
            .ColAlignment(12) = 4

            Dim sontek As Double
            Dim okunanveri, metrajadi, metrajadiek1, metrajadiek2, metrajadipur As String
            okunanveri = "" : metrajadi = "" : metrajadiek1 = "" : metrajadiek2 = "" : metrajadipur = ""
            ' The branches pick the file set. For example, with mukayeselimi True and mukno 3,
            ' number 2 gives ins.met and birmiki False, while number 3 gives insmuk.met and
            ' birmiki True. With mukno 0, the choice depends only on whether hakno is 0.
            If mukayeselimi = False Then
                metrajadi = "ins.met"
                metrajadiek1 = "ek1ins.met"
                metrajadiek2 = "ek2ins.met"
                metrajadipur = "purinsbir.met"
                birmiki = False
            ElseIf mukno = 0 Then
                If hakno = 0 Then
                    metrajadi = "insmuk.met"
                    metrajadiek1 = "ek1insmuk.met"
                    metrajadiek2 = "ek2insmuk.met"
                    metrajadipur = "purinsbirmuk.met"
                    birmiki = True
                ElseIf hakno > 0 Then
                    metrajadi = "ins.met"
                    metrajadiek1 = "ek1ins.met"
                    metrajadiek2 = "ek2ins.met"
                    metrajadipur = "purinsbir.met"
                    birmiki = False
                End If
            ElseIf mukno > Val(comboBox1.Text) Then
                metrajadi = "ins.met"
                metrajadiek1 = "ek1ins.met"
                metrajadiek2 = "ek2ins.met"
                metrajadipur = "purinsbir.met"
                birmiki = False
            Else
                metrajadi = "insmuk.met"
                metrajadiek1 = "ek1insmuk.met"
                metrajadiek2 = "ek2insmuk.met"
                metrajadipur = "purinsbirmuk.met"
                birmiki = True
            End If
            ' birmiki selects which contract sum is shown: ilksozbed for the plain files and
            ' sonsozbed for the "muk" files.
            If birmiki = False Then
                sontek = ilksozbed
            Else
                sontek = sonsozbed
            End If
            With textBox1
                ' The text is appended, not replaced, so each reload adds another segment. The
                ' format uses the current culture's separators, so 1234567.5 shows as
                ' "1,234,567.5" under English settings.
                .Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " inşaat hakediş metrajı /sözleşme bedeli:" & sontek.ToString("###,###,##0.##")
            End With
            Text1_yazibuyuk(textBox1, True)
            AxMSFlexGrid2.Clear()
            ' 4300 rows are made so the clip can fill rows 1 to 4299 across columns 1 to 11.
            AxMSFlexGrid2.Rows = 4300
            AxMSFlexGrid2.Cols = 12
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metrajadi) <> "" Then
                Err.Clear()
                FileOpen(1, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metrajadi, OpenMode.Input, OpenAccess.Read)
                ' Each Input call overwrites okunanveri, so the value pasted is the last field
                ' read.
                Do While Err.Number = 0 AndAlso Not EOF(1)
                    Input(1, okunanveri)
                Loop
                If Err.Number <> 0 Then FileClose(1) : MsgBox("Kayıtlı dosya okunamadı: " & metrajadi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = 4299
                ' Clip spreads the text over the selected block, with tabs splitting columns and
                ' carriage returns splitting rows.
                AxMSFlexGrid2.Clip = okunanveri
                FileClose(1)
            End If

            kze = AxMSFlexGrid2.Rows - 1

            With AxMSFlexGrid2
                ' This scans upward for the last row with any non-blank cell in columns 1 and up.
                ' If every row is blank, the loop ends with kze one below FixedRows.
                For kze = kze To .FixedRows Step -1
                    Dim doluSatir As Boolean = False
                    For ksu As Byte = 1 To .Cols - 1
                        If Trim(.TextMatrix(kze, ksu)) <> "" Then
                            doluSatir = True
                            Exit For
                        End If
                    Next
                    If doluSatir Then Exit For
                Next
            End With
            okunanveri = ""

            ' The grid is grown so that 4300 rows are available after the last filled row. For
            ' example, if row 57 is the last filled row, the next file is pasted from row 58 and
            ' Rows becomes 4357.
            AxMSFlexGrid2.Rows = kze + 4300
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metrajadiek1) <> "" Then
                Err.Clear()
                FileOpen(69, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metrajadiek1, OpenMode.Input, OpenAccess.Read)
                Do While Err.Number = 0 AndAlso Not EOF(69)
                    Input(69, okunanveri)
                Loop
                If Err.Number <> 0 Then FileClose(69) : MsgBox("Kayıtlı dosya okunamadı: " & metrajadiek1, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = kze + 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = kze + 4299
                AxMSFlexGrid2.Clip = okunanveri
                FileClose(69)
            End If

            kze = AxMSFlexGrid2.Rows - 1

            With AxMSFlexGrid2
                For kze = kze To .FixedRows Step -1
                    Dim doluSatir As Boolean = False
                    For ksu As Byte = 1 To .Cols - 1
                        If Trim(.TextMatrix(kze, ksu)) <> "" Then
                            doluSatir = True
                            Exit For
                        End If
                    Next
                    If doluSatir Then Exit For
                Next
            End With
            okunanveri = ""
            ' The same resize lets the third file be pasted directly below whatever the first two
            ' filled.
            AxMSFlexGrid2.Rows = kze + 4300
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metrajadiek2) <> "" Then
                Err.Clear()
                FileOpen(72, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metrajadiek2, OpenMode.Input, OpenAccess.Read)
                Do While Err.Number = 0 AndAlso Not EOF(72)
                    Input(72, okunanveri)
                Loop
                If Err.Number <> 0 Then FileClose(72) : MsgBox("Kayıtlı dosya okunamadı: " & metrajadiek2, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = kze + 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = kze + 4299
                AxMSFlexGrid2.Clip = okunanveri
                FileClose(72)
            End If
            kze = AxMSFlexGrid2.Rows - 1
            With AxMSFlexGrid2
                For kze = kze To .FixedRows Step -1
                    Dim doluSatir As Boolean = False
                    For ksu As Byte = 1 To .Cols - 1
                        If Trim(.TextMatrix(kze, ksu)) <> "" Then
                            doluSatir = True
                            Exit For
                        End If
                    Next
                    If doluSatir Then Exit For
                Next
            End With
            ' kze now marks the last filled row across all three files. .Rows here belongs to the
            ' outer With, so AxMSFlexGrid1 gets kze + 1500 rows.
            AxMSFlexGrid2.RowSel = kze + 1
            .Rows = kze + 1500

            ComboBox3.Items.Clear()
            ComboBox3.Text = ""

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            okunanveri = ""
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metrajadipur) <> "" Then
                Err.Clear()
                FileOpen(111, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metrajadipur, OpenMode.Input, OpenAccess.Read)
                Do While Err.Number = 0 AndAlso Not EOF(111)
                    Input(111, okunanveri)
                Loop
                If Err.Number <> 0 Then FileClose(111) : MsgBox("Kayıtlı dosya okunamadı: " & metrajadipur, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                ' Unlike the other files, this text goes through Sayi_Yazi before being pasted.
                AxMSFlexGrid4.Clip = Sifre_reg.Sayi_Yazi(okunanveri)
                FileClose(111)
            End If


            ' Each row of AxMSFlexGrid2 with a code in column 2 becomes a ComboBox3 entry if that
            ' code, with all spaces removed, equals a trimmed column 2 value in AxMSFlexGrid4.
            ' Only the first match counts.
            For det As Integer = 1 To AxMSFlexGrid2.Rows - 1
                If Trim(AxMSFlexGrid2.TextMatrix(det, 2)) <> "" Then
                    Dim metrajadiek As String = ""
                    For sayac As Byte = 1 To Len(Trim(AxMSFlexGrid2.TextMatrix(det, 2)))
                        If Mid(Trim(AxMSFlexGrid2.TextMatrix(det, 2)), sayac, 1) <> " " Then
                            metrajadiek &= Mid(Trim(AxMSFlexGrid2.TextMatrix(det, 2)), sayac, 1)
                        End If
                    Next
                    For dk As Integer = 1 To AxMSFlexGrid4.Rows - 1
                        If metrajadiek = Trim(AxMSFlexGrid4.TextMatrix(dk, 2)) Then
                            ComboBox3.Items.Add(metrajadiek & " - " & AxMSFlexGrid2.TextMatrix(det, 3))
                            ' The arrays grow once the entry count reaches their upper bound. They
                            ' are indexed by the count after Add, so slot 0 is never used.
                            If ComboBox3.Items.Count >= UBound(rownok) Then ReDim Preserve rownok(ComboBox3.Items.Count + 1), rownokson(ComboBox3.Items.Count + 1)
                            rownok(ComboBox3.Items.Count) = det
                            rownokson(ComboBox3.Items.Count) = kze
                            ' The range ends just before the next row with a code, or at kze if
                            ' there is none. For example, codes in rows 5 and 9 give rownok = 5
                            ' and rownokson = 8.
                            For i As Integer = det + 1 To kze
                                If Trim(AxMSFlexGrid2.TextMatrix(i, 2)) <> "" Then
                                    rownokson(ComboBox3.Items.Count) = i - 1
                                    Exit For
                                End If
                            Next
                            Exit For
                        End If
                    Next
                End If
            Next
            ' okunanveri is cleared so that a missing file leaves it blank, which is what the
            ' fallback below tests.
            okunanveri = ""
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\teklifhakins" & comboBox1.Text) <> "" Then
                Err.Clear()
                FileOpen(22, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\teklifhakins" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                Do While Err.Number = 0 AndAlso Not EOF(22)
                    Input(22, okunanveri)
                Loop
                If Err.Number <> 0 Then FileClose(22) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakins" & comboBox1.Text, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid1.Col = 1
                AxMSFlexGrid1.Row = 1
                ' Columns 1 to 11 are filled, so the last column, headed "SATIR", is not filled
                ' from the file.
                AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
                AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Clip = okunanveri
                FileClose(22)
            End If

            ' When the file for the chosen number is missing or empty, the previous number's file
            ' is used. For example, number 3 falls back to teklifhakins2, while number 1 has no
            ' fallback.
            If Trim(okunanveri) = "" And Val(comboBox1.Text) > 1 Then
                Dim onceki As Byte = Val(comboBox1.Text) - 1
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\teklifhakins" & onceki.ToString) <> "" Then
                    Err.Clear()
                    FileOpen(22, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\teklifhakins" & onceki.ToString, OpenMode.Input, OpenAccess.Read)
                    Do While Err.Number = 0 AndAlso Not EOF(22)
                        Input(22, okunanveri)
                    Loop
                    If Err.Number <> 0 Then FileClose(22) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakins" & onceki.ToString, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    AxMSFlexGrid1.Col = 1
                    AxMSFlexGrid1.Row = 1
                    AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
                    AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
                    AxMSFlexGrid1.Clip = okunanveri
                    FileClose(22)
                End If
            End If
            Call Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)


            ' The reload button is disabled and the editing tools enabled only after every file
            ' has loaded. A read error exits earlier and leaves them as they were.
            Insaat_metraj.Enabled = False
            Insaat_metraj.BackColor = Color.LightGray
            Toolgerial.Enabled = True
            Toolilerigit.Enabled = True
            Toolpozekle.Enabled = True
            AxMSFlexGrid1.Visible = True
            ' A positive value in Topunun(0) restores that top row; otherwise the grid starts at
            ' row 1.
            If Topunun(0) > 0 Then
                .TopRow = Topunun(0)
            Else
                .TopRow = 1
            End If
        End With
    End Sub
End Class
