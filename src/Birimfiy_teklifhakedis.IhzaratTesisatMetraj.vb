' Two click handlers rebuild the shared AxMSFlexGrid1 sheet for the payment number in comboBox1:
' one builds the ten-column ihzarat summary and the other the thirteen-column installation
' quantity sheet. Each first calls Sonkaydet and Dugme_Kullan, checks the network link in the
' "KULLANICI" role, and empties the undo/redo buffers. It then lays out the grid and fills it by
' pasting whole saved files through the grid's Clip property. The flags mukayeselimi, mukno and
' hakno decide birmiki, which chooses the contract amount shown in textBox1 and, for the
' installation sheet, which file set is read. AxMSFlexGrid2, 3 and 4 hold reference data used to
' fill ComboBox3, and rownok/rownokson map its entries back to row ranges of AxMSFlexGrid2.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the current payment's saved ihzarat sheet if it has one; otherwise it loads the
    ''' previous payment's sheet and shifts its totals into the "previous" columns.
    ''' </summary>
    Private Sub Ihzaraat_Click(sender As Object, e As EventArgs) Handles Ihzaraat.Click
        ' Sonkaydet and Dugme_Kullan run first, while the previously shown sheet is still in the
        ' grid and before anything is cleared.
        Sonkaydet()
        Dugme_Kullan()
        ' The network link is checked only in the "KULLANICI" role; if Agbag leaves bagyokdevam
        ' False the handler stops before touching the grid or the undo state.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' The undo/redo buffers shrink to two slots and both counters go back to -1, so history
        ' recorded on the previous sheet cannot be replayed onto this one.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' From here on any runtime error skips to the next statement, so a failed grid call
        ' leaves the sheet partly filled with no message. A saved file that cannot be read is
        ' reported and the action stops.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        With AxMSFlexGrid1
            .Clear()

            .Cols = 10
            ' 525 rows means 524 data rows under the header; each Clip paste below spans rows 1 to
            ' Rows-1, so at most 524 records are shown.
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1


            .Height = Me.Height - 145


            .Left = 2
            .Top = 98
            .Width = 765


            .MergeCells = 0
            .GridLines = 1
            .GridLinesFixed = 1

                .TextMatrix(0, 1) = "SN"
                .TextMatrix(0, 2) = "Rayiç No"
                .TextMatrix(0, 3) = "İhzarat Malzemesinin Cinsi"
                .TextMatrix(0, 4) = "BİRİM"
                .TextMatrix(0, 5) = "İhzarat Birim Fiyatı"
                .TextMatrix(0, 6) = "Toplam İhzarat Miktarı"
                .TextMatrix(0, 7) = "Bir Önceki İhzarat Miktarı"
                .TextMatrix(0, 8) = "Toplam İhzarat Tutarı"
                .TextMatrix(0, 9) = "Bir Önceki İhzarat Tutarı"
                Fixed_yazibuyuk(AxMSFlexGrid1, 0)

                .RowHeightMin = 500
                ' Rows are made taller (600 instead of 500) when TextBox5's font is larger than 10
                ' points, so enlarged text still fits.
                If TextBox5.Font.Size <= 10 Then
                    For kze = 1 To .Rows - 1
                        .RowHeight(kze) = 500
                    Next
                ElseIf TextBox5.Font.Size > 10 Then
                    For kze = 1 To .Rows - 1
                        .RowHeight(kze) = 600
                    Next
                End If
                .RowHeight(0) = 500


                ' Fixed column 0 is squeezed to width 10; the visible numbering lives in column 1.
                .ColWidth(0) = 10
                .ColWidth(1) = 425
                .ColAlignment(1) = 4
                .ColWidth(2) = 1400
                .ColAlignment(2) = 4
                .ColWidth(3) = 2600
                .ColAlignment(3) = 1
                .ColWidth(4) = 650
                .ColAlignment(4) = 4

                .ColWidth(5) = 1200
                .ColAlignment(5) = 4
                .ColWidth(6) = 1160
                .ColAlignment(6) = 4
                .ColWidth(7) = 1160
                .ColAlignment(7) = 4
                .ColWidth(8) = 1260
                .ColAlignment(8) = 4
                .ColWidth(9) = 1260
                .ColAlignment(9) = 4

            End With

        ' birmiki is False outside comparison mode. With mukno 0 it is True only when hakno is 0,
        ' and a negative hakno leaves its earlier value. Otherwise it is True when mukno is at or
        ' below the payment number, e.g. mukno 2 with comboBox1 "3" gives True and mukno 4 gives
        ' False.
        If mukayeselimi = False Then
            birmiki = False
        Else
            If mukno = 0 Then
                If hakno = 0 Then
                    birmiki = True
                Else
                    If hakno > 0 Then
                        birmiki = False
                    End If

                End If
            Else
                If mukno <= Val(comboBox1.Text) Then
                    birmiki = True
                Else
                    birmiki = False
                End If
            End If
        End If
        Dim sonsozbe As Double
        ' birmiki picks the contract amount for the title: ilksozbed when False, sonsozbed when
        ' True.
        If birmiki = False Then
            sonsozbe = ilksozbed
        Else
            sonsozbe = sonsozbed
        End If
        ' The format adds group separators and at most two decimals, e.g. 1234567.5 shows as
        ' 1,234,567.5 under comma grouping. The text is appended, so each click extends whatever
        ' textBox1 already holds.
        textBox1.Text = textBox1.Text + " /" + comboBox1.Text + " ve " + comboBox2.Text + " hakediş ihzarat icmali /sözleşme bedeli:" + sonsozbe.ToString("###,###,##0.##")
        Text1_yazibuyuk(textBox1, True)

        Dim satir As String = ""
        ' AxMSFlexGrid3 gets nine columns so a previous payment's sheet can be pasted into columns
        ' 1–8.
        AxMSFlexGrid3.Clear()
        AxMSFlexGrid3.Rows = 525
        AxMSFlexGrid3.Cols = 9


        Dim metrajneyi As String
        metrajneyi = "ihzarat"
        ' The file name is "ihzarat" plus the payment number, e.g. "ihzarat3" for comboBox1 "3",
        ' read from the job folder under galrotiadosyayolu.
        metrajneyi = metrajneyi + comboBox1.Text
        ' Err is cleared first, so the check after FileOpen reacts only to a failure to open this
        ' file.
        Err.Clear()
        If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajneyi, FileAttribute.Normal) <> "" Then
            FileOpen(99, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajneyi, OpenMode.Input, OpenAccess.Read)
            If Err.Number <> 0 Then
                MsgBox(metrajneyi + ": " + Err.Description)
                Exit Sub
            End If

            ' Input overwrites satir on every pass, so only the last field read from the file
            ' reaches the grid.
            Do While Not EOF(99)
                Input(99, satir)
            Loop

            ' The paste starts at row 1, column 1. ColSel of Cols-2 stops at column 8, so column 9
            ' is not filled from the current payment's file.
            With AxMSFlexGrid1
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = satir
            End With
            FileClose(99)

            ' Column 7, the previous quantity, is blanked on every row after the current payment's
            ' own sheet is loaded.
            For sira As Integer = 1 To AxMSFlexGrid1.Rows - 1

                AxMSFlexGrid1.TextMatrix(sira, 7) = ""

            Next

        End If
        metrajneyi = "ihzarat"
        metrajneyi = metrajneyi + (Val(comboBox1.Text) - 1).ToString
        ' The fallback runs when nothing usable was read for this payment and the payment number
        ' is above 1. For example, comboBox1 "3" reads "ihzarat2".
        If Trim(satir) = "" And Val(comboBox1.Text) > 1 Then

            Err.Clear()
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajneyi, FileAttribute.Normal) <> "" Then
                FileOpen(99, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajneyi, OpenMode.Input, OpenAccess.Read)
                If Err.Number <> 0 Then
                    MsgBox(metrajneyi + ": " + Err.Description)
                    Exit Sub
                End If

                Do While Not EOF(99)
                    Input(99, satir)
                Loop

                With AxMSFlexGrid1
                    .Col = 1
                    .Row = 1
                    ' Here ColSel is Cols-1, so all nine data columns of the previous sheet are
                    ' pasted.
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = satir
                End With
                FileClose(99)
            End If
            ' The previous payment's totals become this payment's previous figures: column 6 is
            ' copied into 7 and column 8 into 9 on every row, and Ihzaratkalemleriiki then runs on
            ' the result.
            For sira As Integer = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.TextMatrix(sira, 7) = AxMSFlexGrid1.TextMatrix(sira, 6)
                AxMSFlexGrid1.TextMatrix(sira, 9) = AxMSFlexGrid1.TextMatrix(sira, 8)
            Next
            Ihzaratkalemleriiki()
        Else
            ' Otherwise, meaning the current sheet was loaded or this is payment 1, the previous
            ' file ("ihzarat0" for payment 1) goes into the hidden AxMSFlexGrid3 instead of the
            ' visible grid, and Ihzaratkalemleri runs.
            satir = ""
            Err.Clear()
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajneyi, FileAttribute.Normal) <> "" Then
                FileOpen(99, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajneyi, OpenMode.Input, OpenAccess.Read)
                If Err.Number <> 0 Then
                    MsgBox(metrajneyi + ": " + Err.Description)
                    Exit Sub
                End If

                Do While Not EOF(99)
                    Input(99, satir)
                Loop

                With AxMSFlexGrid3
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = satir
                End With
                FileClose(99)
            End If
            Ihzaratkalemleri()
        End If


        satir = ""
        ' analizins.met fills AxMSFlexGrid2, 1000 rows across columns 1–7. Unlike the ihzarat
        ' reads, Err is tested on every Input, so a read failure closes the file, shows a message
        ' and stops.
        With AxMSFlexGrid2
            .Clear()
            .Rows = 1000
            .Cols = 8
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\analizins.met", FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(136, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\analizins.met", OpenMode.Input, OpenAccess.Read)

                Do While Err.Number = 0 AndAlso Not EOF(136)
                    Input(136, satir)
                Loop
                If Err.Number <> 0 Then FileClose(136) : MsgBox("Kayıtlı dosya okunamadı: analizins.met", MsgBoxStyle.Critical, "Uyarı") : Exit Sub

                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir
                FileClose(136)

            End If
        End With

        ' ComboBox3 is rebuilt from each analysis row that has a column-2 value, skipping rows
        ' whose column-4 unit is "sa" or "saat" in any letter case. Each entry joins columns 2 to
        ' 6 with " - ".
        ComboBox3.Items.Clear()
        ComboBox3.Text = ""
        For beyaz As Integer = 1 To AxMSFlexGrid2.Rows - 1

            If Trim(AxMSFlexGrid2.TextMatrix(beyaz, 2)) <> "" Then
                If (String.Compare(Trim(AxMSFlexGrid2.TextMatrix(beyaz, 4).ToString), "sa", StringComparison.CurrentCultureIgnoreCase) = 0) _
                    Or (String.Compare(Trim(AxMSFlexGrid2.TextMatrix(beyaz, 4).ToString), "saat", StringComparison.CurrentCultureIgnoreCase) = 0) Then
                Else
                    ComboBox3.Items.Add(AxMSFlexGrid2.TextMatrix(beyaz, 2) + " - " + AxMSFlexGrid2.TextMatrix(beyaz, 3) _
                                    + " - " + AxMSFlexGrid2.TextMatrix(beyaz, 4) + " - " + AxMSFlexGrid2.TextMatrix(beyaz, 5) _
                                    + " - " + AxMSFlexGrid2.TextMatrix(beyaz, 6))
                End If
            End If
        Next


        ' The button is disabled and greyed while its sheet is shown, and the undo, redo and add
        ' tools are enabled.
        Ihzaraat.Enabled = False
        Ihzaraat.BackColor = System.Drawing.Color.LightGray
        AxMSFlexGrid1.Visible = True
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True
        ' Topunun(5) holds the saved scroll row for this sheet; zero or less falls back to row 1.
        If Topunun(5) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(5)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub
    ''' <summary>
    ''' Loads the main and extra quantity files into AxMSFlexGrid2, a reference list into
    ''' AxMSFlexGrid4 and the saved payment sheet into AxMSFlexGrid1, then links ComboBox3 entries
    ''' to row ranges of AxMSFlexGrid2.
    ''' </summary>
    Private Sub Tesisatmetraj_Click(sender As Object, e As EventArgs) Handles Tesisatmetraj.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' rownok and rownokson are recreated with indexes 0–525 and are filled below by 1-based
        ' ComboBox3 item number.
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
        Geri_Al_Sayac = -1
        ileri_Sayac = -1


        On Error Resume Next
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

            .MergeCells = 0
            .GridLines = 1
            .GridLinesFixed = 1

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
        Dim metrajneyi As String = ""
        Dim metrajekpozneyi As String = ""

        Dim metrajyeknakliyeneyi As String = ""
        Dim meyi As String = ""
        ' This is the same birmiki decision as the ihzarat sheet, but it also picks the file set:
        ' the "muk" names when True, the plain names when False. With mukno 0 and a negative
        ' hakno, all three names stay empty.
        If mukayeselimi = False Then
            metrajneyi = "tes.met"
            metrajekpozneyi = "ek1tes.met"
            metrajyeknakliyeneyi = "purtesbir.met"
            birmiki = False
        Else
            If mukno = 0 Then

                If hakno = 0 Then
                    metrajneyi = "tesmuk.met"
                    metrajekpozneyi = "ek1tesmuk.met"
                    metrajyeknakliyeneyi = "purtesbirmuk.met"
                    birmiki = True
                Else
                    If hakno > 0 Then
                        metrajneyi = "tes.met"
                        metrajekpozneyi = "ek1tes.met"
                        metrajyeknakliyeneyi = "purtesbir.met"
                        birmiki = False
                    End If

                End If
            Else
                If mukno <= Val(comboBox1.Text) Then
                    metrajneyi = "tesmuk.met"
                    metrajekpozneyi = "ek1tesmuk.met"
                    metrajyeknakliyeneyi = "purtesbirmuk.met"
                    birmiki = True
                Else
                    metrajneyi = "tes.met"
                    metrajekpozneyi = "ek1tes.met"
                    metrajyeknakliyeneyi = "purtesbir.met"
                    birmiki = False
                End If
            End If
        End If
        Dim sonsozbe As Double
        If birmiki = False Then
            sonsozbe = ilksozbed
        Else
            sonsozbe = sonsozbed
        End If

        textBox1.Text = textBox1.Text + " /" + comboBox1.Text + " ve " + comboBox2.Text + " tesisat hakediş metrajı /sözleşme bedeli:" + sonsozbe.ToString("###,###,##0.##")
        Text1_yazibuyuk(textBox1, True)

        Dim satir As String = ""
        Dim bulundu As Boolean
        AxMSFlexGrid2.Clear()
        With AxMSFlexGrid2
            ' 8600 rows leave room for the main file in rows 1–4299 and up to 4300 rows of the
            ' extra file after it.
            .Rows = 8600
            .Cols = 12

            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajneyi, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(10, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajneyi, OpenMode.Input, OpenAccess.Read)

                Do While Err.Number = 0 AndAlso Not EOF(10)
                    Input(10, satir)
                Loop
                If Err.Number <> 0 Then FileClose(10) : MsgBox("Kayıtlı dosya okunamadı: " & metrajneyi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                ' The main file is pasted into rows 1–4299, columns 1–11.
                .RowSel = 4299
                .Clip = satir
                FileClose(10)
            End If
            ' This scans upward for the last row with any non-blank cell in columns 1–11. kze
            ' keeps that row, or ends at 0 when the grid is empty, because a finished For counter
            ' steps one past FixedRows.
            For kze = .Rows - 1 To .FixedRows Step -1
                bulundu = False
                For beyaz As Byte = 1 To .Cols - 1
                    If Trim(.TextMatrix(kze, beyaz)) <> "" Then
                        bulundu = True
                        Exit For
                    End If
                Next
                If bulundu Then Exit For
            Next
        End With

        satir = ""
        If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajekpozneyi, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(75, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajekpozneyi, OpenMode.Input, OpenAccess.Read)

            Do While Err.Number = 0 AndAlso Not EOF(75)
                Input(75, satir)
            Loop
            If Err.Number <> 0 Then FileClose(75) : MsgBox("Kayıtlı dosya okunamadı: " & metrajekpozneyi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

            With AxMSFlexGrid2
                .Col = 1
                ' The extra-items file is appended right after the last filled row, e.g. main data
                ' ending at row 120 places it in rows 121 to 4420.
                .Row = kze + 1
                .ColSel = .Cols - 1
                .RowSel = kze + 4300
                .Clip = satir
            End With

            FileClose(75)
        End If

        ' A second scan after the append makes kze the final last filled row. AxMSFlexGrid2 is
        ' trimmed to it, and AxMSFlexGrid1 gets kze + 1500 rows, e.g. 1620 when kze is 120.
        For kze = AxMSFlexGrid2.Rows - 1 To AxMSFlexGrid2.FixedRows Step -1
            bulundu = False
            For beyaz As Byte = 1 To AxMSFlexGrid2.Cols - 1
                If Trim(AxMSFlexGrid2.TextMatrix(kze, beyaz)) <> "" Then
                    bulundu = True
                    Exit For
                End If
            Next
            If bulundu Then Exit For
        Next

        AxMSFlexGrid2.Rows = kze + 1
        AxMSFlexGrid1.Rows = kze + 1500
        ComboBox3.Items.Clear()
        ComboBox3.Text = ""

        satir = ""
        ' The reference list named by metrajyeknakliyeneyi is passed through Sayi_Yazi and pasted
        ' into AxMSFlexGrid4, columns 1–8.
        With AxMSFlexGrid4
            .Clear()
            .Rows = 525
            .Cols = 9

            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajyeknakliyeneyi, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(37, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metrajyeknakliyeneyi, OpenMode.Input, OpenAccess.Read)

                Do While Err.Number = 0 AndAlso Not EOF(37)
                    Input(37, satir)
                Loop
                If Err.Number <> 0 Then FileClose(37) : MsgBox("Kayıtlı dosya okunamadı: " & metrajyeknakliyeneyi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(satir)
                FileClose(37)
            End If
        End With

        ' For each AxMSFlexGrid2 row with a column-2 code, meyi becomes that code with every space
        ' removed, e.g. "A 12" becomes "A12".
        For beyaz As Integer = 1 To AxMSFlexGrid2.Rows - 1
            If Trim(AxMSFlexGrid2.TextMatrix(beyaz, 2)) <> "" Then
                meyi = ""
                For i As Byte = 1 To Len(Trim(AxMSFlexGrid2.TextMatrix(beyaz, 2)))
                    If Mid(Trim(AxMSFlexGrid2.TextMatrix(beyaz, 2)), i, 1) <> " " Then meyi = meyi + Mid(Trim(AxMSFlexGrid2.TextMatrix(beyaz, 2)), i, 1)
                Next


                ' The first AxMSFlexGrid4 row whose trimmed column 2 equals meyi adds one
                ' ComboBox3 entry. Under its 1-based index, rownok stores the start row. rownokson
                ' stores the row before the next AxMSFlexGrid2 row with a column-2 code, or kze if
                ' none follows; a match at row 10 with the next code at row 14 stores 10 and 13.
                For sira As Integer = 1 To AxMSFlexGrid4.Rows - 1
                    If meyi = Trim(AxMSFlexGrid4.TextMatrix(sira, 2)) Then
                        ComboBox3.Items.Add(meyi + " - " + AxMSFlexGrid2.TextMatrix(beyaz, 3))
                        rownok(ComboBox3.Items.Count) = beyaz
                        rownokson(ComboBox3.Items.Count) = kze
                        For ikinci As Integer = beyaz + 1 To kze
                            If Trim(AxMSFlexGrid2.TextMatrix(ikinci, 2)) <> "" Then
                                rownokson(ComboBox3.Items.Count) = ikinci - 1
                                Exit For
                            End If
                        Next
                        Exit For
                    End If
                Next
            End If
        Next

        satir = ""
        ' The saved sheet for this payment is "teklifhaktes" plus the comboBox1 text. It is pasted
        ' into columns 1–11, so column 12 ("SATIR") is not written from the file.
        If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\teklifhaktes" + comboBox1.Text, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(30, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\teklifhaktes" + comboBox1.Text, OpenMode.Input, OpenAccess.Read)

            Do While Err.Number = 0 AndAlso Not EOF(30)
                Input(30, satir)
            Loop
            If Err.Number <> 0 Then FileClose(30) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhaktes" + comboBox1.Text, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

            With AxMSFlexGrid1
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = satir
            End With
            FileClose(30)
        End If
        ' If nothing was read and the payment is above 1, the previous payment's file is used,
        ' e.g. "teklifhaktes2" for payment 3; unlike the ihzarat sheet, no columns are shifted
        ' afterwards.
        If Trim(satir) = "" And Val(comboBox1.Text) > 1 Then
            Dim onceki As Byte
            onceki = Val(comboBox1.Text) - 1
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\teklifhaktes" + onceki.ToString, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(30, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\teklifhaktes" + onceki.ToString, OpenMode.Input, OpenAccess.Read)

                Do While Err.Number = 0 AndAlso Not EOF(30)
                    Input(30, satir)
                Loop
                If Err.Number <> 0 Then FileClose(30) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhaktes" + onceki.ToString, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

                With AxMSFlexGrid1
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 2
                    .RowSel = .Rows - 1
                    .Clip = satir
                End With
                FileClose(30)
            End If

        End If
        ' Saydirmetraj runs on the filled grid together with TextBox2 before the button is
        ' disabled.
        Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
        Tesisatmetraj.Enabled = False
        Tesisatmetraj.BackColor = System.Drawing.Color.LightGray
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True
        AxMSFlexGrid1.Visible = True
        ' Topunun(6) is this sheet's saved scroll row; zero or less falls back to row 1.
        If Topunun(6) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(6)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub

End Class
