' Builds the electrical quantity (metraj) form when its button is clicked. It saves first, runs
' the optional network check and resets the undo/redo buffers. It then picks a standard or
' comparison ("muk") file pair from mukayeselimi, mukno, hakno and comboBox1. The item list goes
' into AxMSFlexGrid2 and the reference list into AxMSFlexGrid4. Items found in both are indexed
' into ComboBox3, and their row ranges go into rownok/rownokson. The saved form for the chosen
' number, or the one before it, is loaded into AxMSFlexGrid1 for editing.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub Elektrikmetrajformu_Click(sender As Object, e As EventArgs) Handles Elektrikmetrajformu.Click
        Dim gecici1 As String
        Dim gecici2 As String
        ' Pending work is saved before the grids are cleared and refilled, so unsaved edits are
        ' not lost.
        Sonkaydet()
        Dugme_Kullan()
        ' Only for the "KULLANICI" mode: Agbag must leave bagyokdevam True, or nothing is rebuilt.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' rownok/rownokson map ComboBox3 entries (1-based) to first and last rows in
        ' AxMSFlexGrid2; they start at 526 slots and grow below if needed.
        Erase rownok
        Erase rownokson
        ReDim rownok(525)
        ReDim rownokson(525)
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        ' -1 marks empty undo and redo histories.
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on runtime errors do not raise; every file read below checks Err.Number
        ' itself.
        On Error Resume Next
        Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        With AxMSFlexGrid1
            .Clear()
            .Cols = 13
            .Height = Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1
            .FixedCols = 1
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            ' Columns 6 to 8 all carry "BOY". Column 12 ("SATIR") is left out of the saved-form
            ' paste further down.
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
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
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
        End With

        gecici1 = ""
        gecici2 = ""
        Dim Geciciadet As String = ""
        Dim Geciciayir As String = ""

        ' birmiki records which pair was chosen: False for metelk/purelkbir, True for the "muk"
        ' pair, and it selects ilksozbed or sonsozbed below.
        If mukayeselimi = False Then
            Geciciadet = "metelk.met"
            Geciciayir = "purelkbir.met"
            birmiki = False
        Else
            If mukno = 0 Then
                If hakno = 0 Then
                    Geciciadet = "metelkmuk.met"
                    Geciciayir = "purelkbirmuk.met"
                    birmiki = True
                ElseIf hakno > 0 Then
                    Geciciadet = "metelk.met"
                    Geciciayir = "purelkbir.met"
                    birmiki = False
                End If
            Else
                ' Example: mukno = 4 with comboBox1 "3" gives the standard files; with "4" or
                ' higher, the comparison files.
                If mukno > Val(comboBox1.Text) Then
                    Geciciadet = "metelk.met"
                    Geciciayir = "purelkbir.met"
                    birmiki = False
                Else
                    Geciciadet = "metelkmuk.met"
                    Geciciayir = "purelkbirmuk.met"
                    birmiki = True
                End If
            End If
        End If
        Dim sozbedel As Double
        If birmiki = False Then
            sozbedel = ilksozbed
        Else
            sozbedel = sonsozbed
        End If
        With textBox1
            ' The title is appended to whatever textBox1 already holds. The contract amount gets
            ' thousands grouping and up to two decimals.
            .Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " elektrik hakediş metraj formu /sözleşme bedeli:" & sozbedel.ToString("###,###,##0.##")
            Text1_yazibuyuk(textBox1, True)
        End With
        With AxMSFlexGrid2
            .Clear()
            .Rows = 4300
            .Cols = 12
            ' Dir returns an empty string when the file is absent, so a missing item file leaves
            ' the grid empty rather than failing.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Geciciadet, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(48, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Geciciadet, OpenMode.Input, OpenAccess.Read)

                ' Each Input overwrites gecici2, so only the last value read is pasted. The loop
                ' also stops on the first read error.
                While Err.Number = 0 AndAlso Not EOF(48)
                    Input(48, gecici2)

                End While
                ' On a read error the file is closed and the whole setup is abandoned, leaving
                ' later grids unloaded.
                If Err.Number <> 0 Then FileClose(48) : MsgBox("Kayıtlı dosya okunamadı: " & Geciciadet, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                ' Selecting from row 1/col 1 to the last cell lets Clip spread the text over the
                ' grid, with tabs splitting columns and line breaks splitting rows.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = gecici2
                FileClose(48)
            End If
            ' Scans from the bottom for the last row with any text. If none is found the loop ends
            ' with kze = 0, so the grid shrinks to the header row.
            For kze = .Rows - 1 To .FixedRows Step -1
                For j As Byte = 1 To .Cols - 1
                    If Trim(.TextMatrix(kze, j)) <> "" Then
                        GoTo Cikisyap
                    End If
                Next
            Next
Cikisyap:
            ' Example: last data in row 37 gives AxMSFlexGrid2 38 rows and the editing grid 1537,
            ' leaving 1500 rows to work in.
            .Rows = kze + 1
            AxMSFlexGrid1.Rows = kze + 1500


        End With
        ComboBox3.Items.Clear()
        ComboBox3.Text = ""
        With AxMSFlexGrid4
            .Clear()
            .Rows = 525
            .Cols = 9
            gecici2 = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Geciciayir, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(59, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Geciciayir, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(59)
                    Input(59, gecici2)

                End While
                If Err.Number <> 0 Then FileClose(59) : MsgBox("Kayıtlı dosya okunamadı: " & Geciciayir, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                ' The reference list is passed through Sayi_Yazi before pasting, unlike the other
                ' two loads.
                .Clip = Sayi_Yazi(gecici2)
                FileClose(59)
            End If

            Dim gececik1 As String

            ' Each row with a code in column 2 starts an item. The code is matched with inner
            ' spaces removed against the trimmed codes in AxMSFlexGrid4.
            For j As Integer = 1 To AxMSFlexGrid2.Rows - 1
                If Trim(AxMSFlexGrid2.TextMatrix(j, 2)) <> "" Then
                    gecici1 = ""
                    For jj As Byte = 1 To Len(Trim(AxMSFlexGrid2.TextMatrix(j, 2)))
                        If Mid(Trim(AxMSFlexGrid2.TextMatrix(j, 2)), jj, 1) <> " " Then
                            gecici1 &= Mid(Trim(AxMSFlexGrid2.TextMatrix(j, 2)), jj, 1)
                        End If
                    Next
                    For k As Integer = 1 To .Rows - 1
                        gececik1 = Trim(.TextMatrix(k, 2))
                        If gecici1 = gececik1 Then
                            ComboBox3.Items.Add(gecici1 & " - " & AxMSFlexGrid2.TextMatrix(j, 3))
                            ' Arrays grow just ahead of the item count, so index Items.Count
                            ' always exists.
                            If ComboBox3.Items.Count >= UBound(rownok) Then ReDim Preserve rownok(ComboBox3.Items.Count + 1), rownokson(ComboBox3.Items.Count + 1)
                            rownok(ComboBox3.Items.Count) = j
                            ' kze is the default end for the last item, when no later coded row
                            ' exists.
                            rownokson(ComboBox3.Items.Count) = kze
                            ' The range ends just before the next coded row, matched or not.
                            ' Example: codes at rows 5 and 9 give rownok = 5, rownokson = 8.
                            For jc As Integer = j + 1 To kze
                                If Trim(AxMSFlexGrid2.TextMatrix(jc, 2)) <> "" Then
                                    rownokson(ComboBox3.Items.Count) = jc - 1
                                    GoTo birdahi
                                End If
                            Next
                            Exit For
                        End If
                    Next

                End If
birdahi:
            Next
            gecici2 = ""
            ' The saved form for the number in comboBox1 fills columns 1 to 11 of AxMSFlexGrid1.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakelkform" & comboBox1.Text, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(35, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakelkform" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(35)
                    Input(35, gecici2)

                End While
                If Err.Number <> 0 Then FileClose(35) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakelkform" & comboBox1.Text, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid1.Col = 1
                AxMSFlexGrid1.Row = 1
                AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
                AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Clip = gecici2
                FileClose(35)
            End If

            ' When no saved form exists for this number, the previous one is copied in. Example:
            ' "3" with no teklifhakelkform3 loads teklifhakelkform2; "1" has no fallback.
            If Trim(gecici2) = "" And Val(comboBox1.Text) > 1 Then
                Dim onceki As Byte = CType(Val(comboBox1.Text) - 1, Byte)
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakelkform" & onceki.ToString, FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(35, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakelkform" & onceki.ToString, OpenMode.Input, OpenAccess.Read)
                    While Err.Number = 0 AndAlso Not EOF(35)
                        Input(35, gecici2)

                    End While
                    If Err.Number <> 0 Then FileClose(35) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakelkform" & onceki.ToString, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    AxMSFlexGrid1.Col = 1
                    AxMSFlexGrid1.Row = 1
                    AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
                    AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
                    AxMSFlexGrid1.Clip = gecici2
                    FileClose(35)
                End If
            End If
            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
            ' The button is locked after the form is built, and the undo, redo and add-item tools
            ' are enabled.
            Elektrikmetrajformu.Enabled = False
            Elektrikmetrajformu.BackColor = Color.LightGray
            Toolgerial.Enabled = True
            Toolilerigit.Enabled = True
            Toolpozekle.Enabled = True
        End With
        With AxMSFlexGrid1
            .Visible = True
            ' Topunun(11) holds a previously stored top row for this grid; 0 or less scrolls to
            ' the first data row.
            If Topunun(11) > 0 Then
                .TopRow = Topunun(11)
            Else
                .TopRow = 1
            End If
        End With


    End Sub

End Class
