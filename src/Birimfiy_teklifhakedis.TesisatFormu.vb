' Prepares the measurement form grid AxMSFlexGrid1 when its button is clicked. A source grid
' (AxMSFlexGrid2) and a poz list (AxMSFlexGrid4) are loaded from files chosen by the comparison
' state (mukayeselimi, mukno, hakno, comboBox1). Each source row whose poz is in the list becomes
' a ComboBox3 entry, and rownok/rownokson record that entry's row range. The saved form for the
' period in comboBox1 is then pasted into AxMSFlexGrid1, or the previous period's form if none is
' found, and handed to Saydirmetraj. The source grid must be loaded and trimmed first, because kze
' bounds both the combo ranges and AxMSFlexGrid1's row count.
Imports MSFlexGridLib

Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub tesisatmetrajformu_Click(sender As Object, e As EventArgs) Handles tesisatmetrajformu.Click
        Sonkaydet()
        Dugme_Kullan()
        ' Only the "KULLANICI" mode runs Agbag, and the form is built only if bagyokdevam comes
        ' back True.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' rownok and rownokson are indexed by ComboBox3's 1-based item count, so slots 1 to 525
        ' are usable.
        rownok = Nothing : rownokson = Nothing
        ReDim rownok(525)
        ReDim rownokson(525)
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        ' -1 marks the undo and redo stacks as empty before any edit on the new form.
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on, errors do not stop the handler. Each file read instead checks Err.Number
        ' and gives up with a message.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        Dim soz_bed As Double
        With AxMSFlexGrid1
            .Clear()
            .Cols = 13
            AxMSFlexGrid1.Height = Me.Height - 145
            AxMSFlexGrid1.Left = 2
            AxMSFlexGrid1.Top = 98
            AxMSFlexGrid1.Width = 812
            .FixedRows = 1
            .FixedCols = 1
            .MergeCells = MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "         PROFİL CİNSİ"
            .TextMatrix(0, 4) = "KG/MT"
            .TextMatrix(0, 5) = "BEN"
            .TextMatrix(0, 6) = "BOY"
            .TextMatrix(0, 7) = "BOY"
            .TextMatrix(0, 8) = "BOY"
            .TextMatrix(0, 9) = "MİNHA"
            .TextMatrix(0, 10) = "TUTAR"
            .TextMatrix(0, 11) = "TOPLAM"
            .TextMatrix(0, 12) = "SATIR"
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .RowHeight(0) = 350
            .ColWidth(0) = 10
            .ColWidth(1) = 400
            .ColAlignment(1) = 4
            .ColWidth(2) = 1000
            .ColAlignment(2) = 4
            .ColWidth(3) = 2400
            .ColAlignment(3) = 1
            .ColWidth(4) = 800
            .ColAlignment(4) = 4
            .ColWidth(5) = 600
            .ColAlignment(5) = 4
            .ColWidth(6) = 900
            .ColAlignment(6) = 4
            .ColWidth(7) = 900
            .ColAlignment(7) = 4
            .ColWidth(8) = 900
            .ColAlignment(8) = 4
            .ColWidth(9) = 900
            .ColAlignment(9) = 4
            .ColWidth(10) = 1100
            .ColAlignment(10) = 4
            .ColWidth(11) = 1195
            .ColAlignment(11) = 4
            .ColWidth(12) = 700
            .ColAlignment(12) = 4
            Dim geciciyaz As String = ""
            Dim dosyadi As String = ""
            Dim dosyadimuk As String = ""

            ' Without comparison the base files are used. With comparison, mukno 0 picks the
            ' comparison files only when hakno is also 0. Otherwise they are picked when mukno
            ' does not exceed comboBox1. For example, mukno 3 with comboBox1 "2" gives mettes.met,
            ' while comboBox1 "3" gives mettesmuk.met.
            If mukayeselimi = False Then
                dosyadi = "mettes.met"
                dosyadimuk = "purtesbir.met"
                birmiki = False
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        dosyadi = "mettesmuk.met"
                        dosyadimuk = "purtesbirmuk.met"
                        birmiki = True
                    ElseIf hakno > 0 Then
                        dosyadi = "mettes.met"
                        dosyadimuk = "purtesbir.met"
                        birmiki = False
                    End If
                Else
                    If mukno > Val(comboBox1.Text) Then
                        dosyadi = "mettes.met"
                        dosyadimuk = "purtesbir.met"
                        birmiki = False
                    Else
                        dosyadi = "mettesmuk.met"
                        dosyadimuk = "purtesbirmuk.met"
                        birmiki = True
                    End If
                End If
            End If
            ' birmiki also decides which contract amount goes into the title: ilksozbed for the
            ' base files, sonsozbed for the comparison ones.
            If birmiki = False Then
                soz_bed = ilksozbed
            Else
                soz_bed = sonsozbed
            End If
            textBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " tesisat hakediş metraj formu /sözleşme bedeli:" & soz_bed.ToString("###,###,##0.##")
            Fonksiyonlar.Text1_yazibuyuk(textBox1, True)
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 4300 : AxMSFlexGrid2.Cols = 12
            ' If the file is missing, AxMSFlexGrid2 stays cleared and the scan below finds no
            ' filled row.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyadi) <> "" Then
                Err.Clear()
                FileOpen(29, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyadi, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                ' Each Input call overwrites geciciyaz, so only the last field read is pasted into
                ' the grid.
                Do While Not EOF(29)
                    If Err.Number <> 0 Then geciciyaz = "" : Exit Do
                    Input(29, geciciyaz)
                Loop
                If Err.Number <> 0 Then FileClose(29) : MsgBox("Kayıtlı dosya okunamadı: " & dosyadi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                ' Selecting from row 1, column 1 to the last cell makes the Clip assignment paste
                ' the text across the whole body of the grid.
                AxMSFlexGrid2.Col = 1 : AxMSFlexGrid2.Row = 1 : AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1 : AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = geciciyaz
                FileClose(29)
            End If
            ' Walks up from the bottom row to the last row with any non-blank cell. If every row
            ' is blank, the loop ends with kze at 0.
            For kze = AxMSFlexGrid2.Rows - 1 To AxMSFlexGrid2.FixedRows Step -1
                Dim cols As Byte
                For cols = 1 To AxMSFlexGrid2.Cols - 1
                    If Trim(AxMSFlexGrid2.TextMatrix(kze, cols)) <> "" Then
                        GoTo cik_dongu
                    End If
                Next cols
            Next kze
cik_dongu:
            ' Trims the source grid to its data. AxMSFlexGrid1 gets 1500 spare rows beyond it.
            AxMSFlexGrid2.Rows = (kze + 1)
            .Rows = (kze + 1500)
            ComboBox3.Items.Clear()
            ComboBox3.Text = ""
            With AxMSFlexGrid4
                .Clear()
                .Rows = 525 : .Cols = 9
                geciciyaz = ""
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyadimuk) <> "" Then
                    Err.Clear()
                    FileOpen(37, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyadimuk, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                    Do While Not EOF(37)
                        If Err.Number <> 0 Then geciciyaz = "" : Exit Do
                        Input(37, geciciyaz)
                    Loop
                    If Err.Number <> 0 Then FileClose(37) : MsgBox("Kayıtlı dosya okunamadı: " & dosyadimuk, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                    ' The poz list text goes through Sifre_reg.Sayi_Yazi before pasting, unlike
                    ' the other two files.
                    .Clip = Sifre_reg.Sayi_Yazi(geciciyaz)
                    FileClose(37)
                End If
            End With
            Dim satirsayac As Integer = 0
            ' Only rows with a poz in column 2 are candidates. Rows below a poz row belong to it
            ' until the next poz row.
            For satirsayac = 1 To AxMSFlexGrid2.Rows - 1
                Dim satirs As Byte
                If Trim(AxMSFlexGrid2.TextMatrix(satirsayac, 2)) <> "" Then
                    ' Removes inner spaces from the trimmed poz, so "15.100. 1001" becomes
                    ' "15.100.1001" before comparing with the list's column 2.
                    geciciyaz = "" : Dim sonsay As Byte = Len(Trim(AxMSFlexGrid2.TextMatrix(satirsayac, 2)))
                    For satirs = 1 To sonsay
                        If Mid(Trim(AxMSFlexGrid2.TextMatrix(satirsayac, 2)), satirs, 1) <> " " Then
                            geciciyaz &= Mid(Trim(AxMSFlexGrid2.TextMatrix(satirsayac, 2)), satirs, 1)
                        End If
                    Next satirs
                    Dim pozsatir As Integer
                    For pozsatir = 1 To AxMSFlexGrid4.Rows - 1
                        If geciciyaz = Trim(AxMSFlexGrid4.TextMatrix(pozsatir, 2)) Then
                            ComboBox3.Items.Add(geciciyaz & " - " & AxMSFlexGrid2.TextMatrix(satirsayac, 3))
                            ' Items.Count after Add is the new item's 1-based index. The range
                            ' defaults to ending at kze, the last filled row.
                            rownok(ComboBox3.Items.Count) = satirsayac
                            rownokson(ComboBox3.Items.Count) = kze
                            Dim rows As Integer
                            ' The range ends just before the next row carrying a poz. For example,
                            ' a poz at row 4 and the next at row 9 give rows 4 to 8. The GoTo and
                            ' the Exit For both move on to the next source row, so each row adds
                            ' at most one item.
                            For rows = (satirsayac + 1) To kze
                                If Trim(AxMSFlexGrid2.TextMatrix(rows, 2)) <> "" Then
                                    rownokson(ComboBox3.Items.Count) = rows - 1

                                    GoTo cik_dongu2
                                End If
                            Next rows
                            Exit For
                        End If
                    Next pozsatir
                End If
cik_dongu2:
            Next satirsayac
            geciciyaz = ""
            ' geciciyaz was just cleared, so it stays empty if this period's form file is missing
            ' or holds nothing.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhaktesform" & comboBox1.Text) <> "" Then
                Err.Clear()
                FileOpen(31, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhaktesform" & comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do While Not EOF(31)
                    If Err.Number <> 0 Then geciciyaz = "" : Exit Do
                    Input(31, geciciyaz)
                Loop
                If Err.Number <> 0 Then FileClose(31) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhaktesform" & comboBox1.Text, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                ' The selection stops at Cols - 2, so the saved text fills columns 1 to 11 and
                ' leaves SATIR (column 12) untouched.
                .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1
                .Clip = geciciyaz
                FileClose(31)
            End If
            ' When no form is saved for the current period, the form of period comboBox1 - 1 is
            ' loaded instead. Period 1 has no fallback.
            If Trim(geciciyaz) = "" And Val(comboBox1.Text) > 1 Then
                Dim say As Byte = Val(comboBox1.Text) - 1
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhaktesform" & say.ToString) <> "" Then
                    Err.Clear()
                    FileOpen(31, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhaktesform" & say.ToString, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                    Do While Not EOF(31)
                        If Err.Number <> 0 Then geciciyaz = "" : Exit Do
                        Input(31, geciciyaz)
                    Loop
                    If Err.Number <> 0 Then FileClose(31) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhaktesform" & say.ToString, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1
                    .Clip = geciciyaz
                    FileClose(31)
                End If
            End If
            ' Saydirmetraj runs only after all saved values are in place.
            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
            ' The button stays disabled while this form is shown, so the grid is not rebuilt over
            ' it.
            tesisatmetrajformu.Enabled = False
            tesisatmetrajformu.BackColor = System.Drawing.Color.LightGray
            Toolgerial.Enabled = True
            Toolilerigit.Enabled = True
            Toolpozekle.Enabled = True
            .Visible = True
            ' Topunun(7) restores a saved scroll position. A value of 0 or less starts at the
            ' first body row.
            If Topunun(7) > 0 Then
                .TopRow = Topunun(7)
            Else
                .TopRow = (1)
            End If

        End With

    End Sub

End Class
