' Builds the measurement sheet for the period chosen in comboBox1. It lays out AxMSFlexGrid1 as a
' 13-column sheet, loads an analysis list into AxMSFlexGrid2 and a position list into
' AxMSFlexGrid4 from saved files, and fills ComboBox3 with each AxMSFlexGrid2 position also found
' in AxMSFlexGrid4, recording its row span in rownok/rownokson. Saved sheet text for this period,
' or for the previous one when that is empty, is pasted into AxMSFlexGrid1 before Saydirmetraj
' runs on it. It reads mukayeselimi, mukno, hakno and the path fields, and sets birmiki and the
' non-local kze for later use.
Imports MSFlexGridLib
Imports System.Math
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form


    Private Sub Tefrismetrajform_Click(sender As Object, e As EventArgs) Handles Tefrismetrajform.Click
        Sonkaydet()
        Dugme_Kullan()
        ' Both statements after Then belong to the single-line If, so bagyokdevam is checked, and
        ' can stop the load, only when bilgisayar_sec is "KULLANICI".
        If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub
        ' rownok and rownokson map a ComboBox3 item number to the first and last AxMSFlexGrid2 row
        ' of that position; slot 0 is never written because the index is the item count taken
        ' after adding.
        Erase rownok, rownokson
        ReDim rownok(525)
        ReDim rownokson(525)

        ' Undo and redo buffers restart with one slot each, and the counters at -1 mark them
        ' empty.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on, any runtime error is skipped and execution continues with the next
        ' statement. A saved file that can't be opened or read is reported and ends the load.
        On Error Resume Next
        Dim sozbedel As Double
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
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
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "         PROFİL CİNSİ")
            .set_TextMatrix(0, 4, "KG/MT")
            .set_TextMatrix(0, 5, "BEN")
            .set_TextMatrix(0, 6, "BOY")
            .set_TextMatrix(0, 7, "BOY")
            .set_TextMatrix(0, 8, "BOY")
            .set_TextMatrix(0, 9, "MİNHA")
            .set_TextMatrix(0, 10, "TUTAR")
            .set_TextMatrix(0, 11, "TOPLAM")
            .set_TextMatrix(0, 12, "SATIR")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .set_RowHeight(0, 350)

            ' Column 0 is the fixed column and is made nearly invisible at width 10.
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 400)   'SN
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1000)   'Poz no
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 2400)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 800)   'Kg m
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 600)   'BEN
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 900)   'BOY1
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 900)   'Boy2
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 900)   'Boy3
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 900)   'MİNHA
            .set_ColAlignment(9, 4)
            .set_ColWidth(10, 1100)
            .set_ColAlignment(10, 4)
            .set_ColWidth(11, 1195)
            .set_ColAlignment(11, 4)
            .set_ColWidth(12, 700)
            .set_ColAlignment(12, 4)
        End With
        Dim satir As String = ""
        Dim satir1 As String = ""
        Dim satir2 As String = ""
        ' Example: with mukayeselimi True, mukno 3 and comboBox1 "2", 3 > 2 picks the plain files;
        ' with comboBox1 "3" the muk files are used and birmiki becomes True. With mukno 0 and a
        ' negative hakno, both names stay empty and birmiki keeps its earlier value.
        If mukayeselimi = False Then
            satir1 = "metris.met"
            satir2 = "purrisbir.met"
            birmiki = False
        Else
            If mukno = 0 Then

                If hakno = 0 Then
                    satir1 = "metrismuk.met"
                    satir2 = "purrisbirmuk.met"
                    birmiki = True
                ElseIf hakno > 0 Then
                    satir1 = "metris.met"
                    satir2 = "purrisbir.met"
                    birmiki = False

                End If
            ElseIf mukno > Val(comboBox1.Text) Then
                satir1 = "metris.met"
                satir2 = "purrisbir.met"
                birmiki = False
            Else
                satir1 = "metrismuk.met"
                satir2 = "purrisbirmuk.met"
                birmiki = True
            End If

        End If
        ' birmiki decides which contract amount is shown: ilksozbed for the plain files, sonsozbed
        ' for the muk files.
        If birmiki = False Then
            sozbedel = ilksozbed
        Else
            sozbedel = sonsozbed
        End If


        ' The title is appended to, not replaced. The format groups thousands and keeps up to two
        ' decimals in the current culture, e.g. 1234567.5 shows as 1,234,567.5 under an English
        ' culture.
        textBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " tefriş-peyzaj hakediş metraj formu /sözleşme bedeli:" & sozbedel.ToString("###,###,##0.##")
        Text1_yazibuyuk(textBox1, True)
        With AxMSFlexGrid2 'ANALIZ FORMU 
            .Clear()
            ' 4300 rows is only room for the pasted text; the empty tail is cut off below.
            .Rows = 4300
            .Cols = 12
        End With

        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & satir1, 0) <> "" Then
            Err.Clear()
            FileOpen(70, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & satir1, OpenMode.Input, OpenAccess.Read)
            ' Each Input overwrites satir, so the text pasted is the last field read; a read error
            ' leaves the loop and is reported below.
            Do Until EOF(70)
                Input(70, satir)
                If Err.Number <> 0 Then Exit Do
            Loop
            If Err.Number <> 0 Then FileClose(70) : MsgBox("Kayıtlı dosya okunamadı: " & satir1, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            With AxMSFlexGrid2 'ANALIZ FORMU 
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                ' Clip spreads tab-separated columns and line-separated rows over the selection,
                ' from row 1, column 1 to the last cell.
                .Clip = satir
            End With
            FileClose(70)
        End If


        With AxMSFlexGrid2 'ANALIZ FORMU 
            ' Scans upward for the last row with text in any data column. Example: last text on
            ' row 57 gives kze 57 and 58 rows. If every row is blank, the loop ends with kze at 0
            ' and one row remains.
            For kze = .Rows - 1 To .FixedRows Step -1
                For sutun As Byte = 1 To .Cols - 1
                    If Trim(.get_TextMatrix(kze, sutun)) <> "" Then GoTo CIK
                Next sutun
            Next kze
CIK:
            .Rows = kze + 1
        End With

        With AxMSFlexGrid1
            ' The sheet gets 1500 spare rows past the analysis length, e.g. 1558 for kze 57.
            .Rows = kze + 1500
        End With

        ComboBox3.Items.Clear()
        ComboBox3.Text = ""

        With AxMSFlexGrid4
            .Clear()
            .Rows = 525
            .Cols = 9

        End With
        satir = ""


        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & satir2, 0) <> "" Then
            Err.Clear()
            FileOpen(63, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & satir2, OpenMode.Input, OpenAccess.Read)
            Do Until Err.Number <> 0 OrElse EOF(63)
                Input(63, satir)
            Loop
            If Err.Number <> 0 Then FileClose(63) : MsgBox("Kayıtlı dosya okunamadı: " & satir2, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            With AxMSFlexGrid4 'ANALIZ FORMU 
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                ' Unlike the other loads, this text passes through Sayi_Yazi before pasting.
                .Clip = Sayi_Yazi(satir)
            End With
            FileClose(63)
        End If
        Dim j As Integer
        Dim poz As String
        For j = 1 To AxMSFlexGrid2.Rows - 1
            If Trim(AxMSFlexGrid2.get_TextMatrix(j, 2)) <> "" Then
                poz = ""
                ' Removes inner spaces from the position code, e.g. "A B 1" becomes "AB1", before
                ' comparing it with the trimmed code in AxMSFlexGrid4 column 2.
                For k As Byte = 1 To Len(Trim(AxMSFlexGrid2.get_TextMatrix(j, 2)))
                    If Mid(Trim(AxMSFlexGrid2.get_TextMatrix(j, 2)), k, 1) <> " " Then poz += Mid(Trim(AxMSFlexGrid2.get_TextMatrix(j, 2)), k, 1)
                Next k
                For Kontrolrow As Integer = 1 To AxMSFlexGrid4.Rows - 1
                    If poz = Trim(AxMSFlexGrid4.get_TextMatrix(Kontrolrow, 2)) Then
                        ComboBox3.Items.Add(poz & " - " & AxMSFlexGrid2.get_TextMatrix(j, 3))
                        ' Arrays grow once the item count reaches their upper bound, keeping room
                        ' for index Count + 1.
                        If ComboBox3.Items.Count >= UBound(rownok) Then ReDim Preserve rownok(ComboBox3.Items.Count + 1), rownokson(ComboBox3.Items.Count + 1)
                        rownok(ComboBox3.Items.Count) = j
                        rownokson(ComboBox3.Items.Count) = kze
                        ' The span ends on the row before the next row with any code in column 2,
                        ' matched or not. Example: start at row 3, next code at row 8, end 7. With
                        ' no later code the end stays kze.
                        For jj As Integer = j + 1 To kze
                            If Trim(AxMSFlexGrid2.get_TextMatrix(jj, 2)) <> "" Then rownokson(ComboBox3.Items.Count) = jj - 1 : GoTo SONRAKI
                        Next jj
                        ' Reached only when no later code exists. Like the GoTo, it stops the
                        ' search, so each analysis row adds at most one item.
                        Exit For
                    End If
                Next Kontrolrow
            End If
SONRAKI:
        Next j


        satir = ""
        ' satir was just cleared, so a missing file leaves it empty and triggers the fallback to
        ' the previous period below.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\teklifhakrisform" & comboBox1.Text, 0) <> "" Then
            Err.Clear()
            FileOpen(38, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\teklifhakrisform" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
            Do Until Err.Number <> 0 OrElse EOF(38)
                Input(38, satir)
            Loop
            If Err.Number <> 0 Then FileClose(38) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakrisform" & comboBox1.Text, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            With AxMSFlexGrid1
                .Col = 1
                .Row = 1
                ' Cols - 2 keeps column 12 out of the pasted range.
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = satir
            End With
            FileClose(38)
        End If

        ' Example: comboBox1 "4" with an empty or missing file falls back to teklifhakrisform3.
        If Trim(satir) = "" And Val(comboBox1.Text) > 1 Then
            Dim eksi As Byte = Val(comboBox1.Text) - 1
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\teklifhakrisform" & eksi.ToString, 0) <> "" Then
                Err.Clear()
                FileOpen(38, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\teklifhakrisform" & eksi.ToString, OpenMode.Input, OpenAccess.Read)
                Do Until Err.Number <> 0 OrElse EOF(38)
                    Input(38, satir)
                Loop
                If Err.Number <> 0 Then FileClose(38) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakrisform" & eksi.ToString, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                With AxMSFlexGrid1
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 2
                    .RowSel = .Rows - 1
                    .Clip = satir
                End With
                FileClose(38)
            End If
        End If

        ' Saydirmetraj works on the sheet only after all pasting is done.
        Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
        ' The button stays disabled, so the sheet is not rebuilt over the loaded data.
        Tefrismetrajform.Enabled = False
        Tefrismetrajform.BackColor = Color.LightGray
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True
        AxMSFlexGrid1.Visible = True

        With AxMSFlexGrid1
            ' Topunun(15) holds a stored scroll position; zero or less scrolls to the first data
            ' row.
            If Topunun(15) > 0 Then
                .TopRow = Topunun(15)
            Else
                .TopRow = 1
            End If
        End With

    End Sub

End Class
