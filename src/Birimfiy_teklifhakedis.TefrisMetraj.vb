' Builds the form's measurement view when the Tefrismetraj button is clicked, filling four flex
' grids from saved files in the job folder. It first resets the row-range and undo arrays, then
' picks either the base or the comparison file set from mukayeselimi, mukno and the period in
' comboBox1. It stacks two files into AxMSFlexGrid2 and loads a reference list into AxMSFlexGrid4.
' Each AxMSFlexGrid2 item found in that list becomes a ComboBox3 entry, with its first and last
' row kept in rownok and rownokson. The period's saved sheet, or the previous period's, then goes
' into AxMSFlexGrid1 before Saydirmetraj runs on it.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub Tefrismetraj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tefrismetraj.Click
        Dim yol, yol1, yol2, sontefri As String

        Sonkaydet()

        Dugme_Kullan()

        ' When bilgisayar_sec is "KULLANICI", Agbag runs first and a false bagyokdevam ends the
        ' handler before any grid or array is touched.
        If bilgisayar_sec = "KULLANICI" Then

            Agbag()

            If bagyokdevam = False Then Exit Sub

        End If

        rownok = Nothing : rownokson = Nothing

        ReDim rownok(525), rownokson(525)
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        ' Both counters start at -1 so that each reload begins with empty undo and redo buffers.
        Geri_Al_Sayac = -1 : ileri_Sayac = -1

        ' From here on, a failing statement is skipped rather than raised. A saved file that
        ' can't be opened or read is reported and ends the load.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940

        Dim sozbedel As Double

        ' The sheet grid has 13 columns. Column 0 is a fixed column only 10 twips wide, so the
        ' visible data runs from column 1 (SN) to column 12 (SATIR).
        With AxMSFlexGrid1

            .Clear()

            .Cols = 13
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

        End With

        yol = "" : yol1 = "" : yol2 = "" : sontefri = ""

        ' Outside comparison mode, the base files and the first contract amount are always used.
        If mukayeselimi = False Then

            yol1 = "ris.met"
            yol2 = "ek1ris.met"
            sontefri = "purrisbir.met"
            birmiki = False
        Else
            ' A comparison applies from period mukno onward, e.g. mukno 2 keeps period 1 on the base
            ' files and sends periods 2 and 3 to the comparison files. With mukno 0, only hakno 0
            ' selects them.
            If mukno = 0 Then
                If hakno = 0 Then
                    yol1 = "rismuk.met"
                    yol2 = "ek1rismuk.met"
                    sontefri = "purrisbirmuk.met"
                    birmiki = True
                ElseIf hakno > 0 Then
                    yol1 = "ris.met"
                    yol2 = "ek1ris.met"
                    sontefri = "purrisbir.met"
                    birmiki = False
                End If
            Else
                ' For example, with mukno 3 and period "2" in comboBox1, 3 > 2 selects the base
                ' files.
                If mukno > Val(comboBox1.Text) Then
                    yol1 = "ris.met"
                    yol2 = "ek1ris.met"
                    sontefri = "purrisbir.met"
                    birmiki = False
                Else
                    yol1 = "rismuk.met"
                    yol2 = "ek1rismuk.met"
                    sontefri = "purrisbirmuk.met"
                    birmiki = True
                End If
            End If
        End If


        ' birmiki decides which contract amount goes into the heading: ilksozbed for base files,
        ' sonsozbed for comparison files.
        If birmiki = False Then
            sozbedel = ilksozbed
        Else
            sozbedel = sonsozbed
        End If

        ' The text is appended to textBox1, not assigned. The amount is formatted with grouping
        ' and at most two decimals, so 1234567.5 shows as 1,234,567.5 under comma grouping.
        textBox1.Text += " /" + comboBox1.Text + " ve " + comboBox2.Text + " tefriş-peyzaj hakediş metrajı" + " /" + "sözleşme bedeli:" + ((sozbedel).ToString("###,###,##0.##"))

        Text1_yazibuyuk(textBox1, True)

        With AxMSFlexGrid2

            .Clear()

            .Rows = 8600
            .Cols = 12

            ' Dir returns an empty string for a missing file. The block is then skipped and the
            ' grid stays cleared.
            If Dir(galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" + yol1, FileAttribute.Normal) <> "" Then

                Err.Clear()
                FileOpen(61, galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" + yol1, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

                Dim dos As String
                dos = ""

                ' Input reads one comma-delimited field per call, so dos ends up holding the last
                ' field read. The loop also stops as soon as a read fails.
                Do Until Err.Number <> 0 OrElse EOF(61)
                    Input(61, dos)
                Loop
                ' A failed read closes the handle and ends the whole handler. Later files are then
                ' not loaded and the button stays enabled.
                If Err.Number <> 0 Then FileClose(61) : MsgBox("Kayıtlı dosya okunamadı: " & yol1, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

                .Col = 1 : .Row = 1
                ' The first file is pasted over rows 1–4299 and columns 1–11 of AxMSFlexGrid2.
                .ColSel = .Cols - 1 : .RowSel = 4299
                .Clip = dos

                FileClose(61)

            End If

            ' Scans from the bottom for the last row with any non-blank cell. If every row is
            ' blank, the loop runs out and kze is 0.
            For kze = .Rows - 1 To .FixedRows Step -1
                For i As Byte = 1 To AxMSFlexGrid2.Cols - 1
                    If Trim(.TextMatrix(kze, i)) <> "" Then GoTo sor
                Next i
            Next kze

sor:

            If Dir(galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" + yol2, FileAttribute.Normal) <> "" Then

                Err.Clear()
                FileOpen(82, galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" + yol2, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

                Dim dos As String
                dos = ""

                Do Until Err.Number <> 0 OrElse EOF(82)
                    Input(82, dos)
                Loop
                If Err.Number <> 0 Then FileClose(82) : MsgBox("Kayıtlı dosya okunamadı: " & yol2, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

                ' The second file is pasted directly under the last filled row. If kze is 120, it
                ' fills rows 121–4420.
                .Col = 1 : .Row = kze + 1
                .ColSel = .Cols - 1 : .RowSel = kze + 4300
                .Clip = dos

                FileClose(82)

            End If

            ' The scan is repeated so that kze becomes the last filled row of both files together.
            For kze = .Rows - 1 To .FixedRows Step -1
                For i As Byte = 1 To AxMSFlexGrid2.Cols - 1
                    If Trim(.TextMatrix(kze, i)) <> "" Then GoTo sor1
                Next i
            Next kze

sor1:


            ' Cuts AxMSFlexGrid2 to kze + 1 rows, so row kze is its last row. Later loops rely on
            ' this for their bounds.
            .Rows = kze + 1

        End With

        ' The sheet grid gets 1500 rows beyond the item grid's filled length.
        AxMSFlexGrid1.Rows = kze + 1500

        ComboBox3.Items.Clear()
        ComboBox3.Text = ""

        AxMSFlexGrid4.Clear()

        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 9

        If Dir(galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" + sontefri, FileAttribute.Normal) <> "" Then

            Err.Clear()
            FileOpen(63, galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" + sontefri, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

            Dim dos As String
            dos = ""

            Do Until Err.Number <> 0 OrElse EOF(63)
                Input(63, dos)
            Loop
            If Err.Number <> 0 Then FileClose(63) : MsgBox("Kayıtlı dosya okunamadı: " & sontefri, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

            With AxMSFlexGrid4
                .Col = 1 : .Row = 1
                .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(dos)
            End With

            FileClose(63)

        End If



        ' Only rows with a non-blank column 2 can start an item. The code in column 2 has every
        ' space removed, so " A 1 " becomes "A1", and is then compared with the trimmed column 2
        ' of each AxMSFlexGrid4 row.
        For i As Integer = 1 To AxMSFlexGrid2.Rows - 1
            With AxMSFlexGrid2
                If Trim((.TextMatrix(i, 2))) <> "" Then
                    sontefri = ""

                    For j As Byte = 1 To Len(Trim((.TextMatrix(i, 2))))
                        If Mid(Trim((.TextMatrix(i, 2))), j, 1) <> " " Then
                            sontefri = sontefri + Mid(Trim((.TextMatrix(i, 2))), j, 1)
                        End If
                    Next j
                    For k As Integer = 1 To AxMSFlexGrid4.Rows - 1
                        If sontefri = Trim(AxMSFlexGrid4.TextMatrix(k, 2)) Then
                            ComboBox3.Items.Add(sontefri + " - " + .TextMatrix(i, 3))

                            ' The combo count is the array index, so the arrays grow once the
                            ' count reaches their upper bound.
                            If ComboBox3.Items.Count >= UBound(rownok) Then ReDim Preserve rownok(ComboBox3.Items.Count + 1), rownokson(ComboBox3.Items.Count + 1)
                            rownok(ComboBox3.Items.Count) = i
                            ' kze is the default end row, used when no later row starts a new
                            ' item.
                            rownokson(ComboBox3.Items.Count) = kze

                            ' The item ends just above the next row with a non-blank column 2.
                            ' With items at rows 5 and 9, rownok is 5 and rownokson is 8.
                            For l As Integer = i + 1 To kze
                                If Trim(.TextMatrix(l, 2)) <> "" Then
                                    rownokson(ComboBox3.Items.Count) = l - 1
                                    GoTo son
                                End If
                            Next l

                            ' Only the first matching AxMSFlexGrid4 row counts, so a code listed
                            ' twice adds a single entry.
                            Exit For
                        End If
                    Next k
                End If
            End With
son:
        Next i

        yol = ""

        If Dir(galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" + "teklifhakris" + comboBox1.Text, FileAttribute.Normal) <> "" Then

            Err.Clear()
            FileOpen(36, galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" + "teklifhakris" + comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

            Do Until Err.Number <> 0 OrElse EOF(36)
                Input(36, yol)
            Loop
            If Err.Number <> 0 Then FileClose(36) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakris" + comboBox1.Text, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

            With AxMSFlexGrid1
                .Col = 1 : .Row = 1
                ' Pastes into columns 1–11 only, leaving column 12 of the sheet untouched.
                .ColSel = .Cols - 2 : .RowSel = .Rows - 1
                .Clip = yol
            End With

            FileClose(36)

        End If

        ' When no sheet was read for period N > 1, the sheet of period N − 1 is loaded in its
        ' place. Period 3 with no teklifhakris3 file falls back to teklifhakris2.
        If Trim(yol) = "" And Val(comboBox1.Text) > 1 Then
            Dim i As Byte = CByte(Val(comboBox1.Text) - 1)
            If Dir(galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakris" & CStr(i), FileAttribute.Normal) <> "" Then

                Err.Clear()
                FileOpen(36, galrotiadosyayolu + "\" + "Galrotia Dosyalar" + "\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakris" & CStr(i), OpenMode.Input, OpenAccess.Read, OpenShare.Default)

                Do Until Err.Number <> 0 OrElse EOF(36)
                    Input(36, yol)
                Loop
                If Err.Number <> 0 Then FileClose(36) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakris" & CStr(i), MsgBoxStyle.Critical, "Uyarı") : Exit Sub

                With AxMSFlexGrid1
                    .Col = 1 : .Row = 1
                    .ColSel = .Cols - 2 : .RowSel = .Rows - 1
                    .Clip = yol
                End With

                FileClose(36)

            End If

        End If

        Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)

        ' Disabling the button stops the handler from running again on the same form. This matters
        ' because a second run would append to textBox1 again.
        Tefrismetraj.Enabled = False
        Tefrismetraj.BackColor = Color.LightGray
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True

        AxMSFlexGrid1.Visible = True

        ' A positive Topunun(14) restores that scroll position; otherwise the grid shows its first
        ' data row.
        If Topunun(14) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(14)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If

    End Sub

End Class
