' Two click handlers on the cover form build printable views for unit-price-offer payments: a
' final account slip and a payment summary. Each handler first checks the network link in user
' mode, calls Sonkaydet and Dugme_Kullan, widens the form and lays out AxMSFlexGrid1. It then
' fills helper grids from text files in the job folder built from the Sifre_reg path fields,
' mostly named with comboBox1's payment number. Each file is pasted into a grid through the Clip
' property. The Hakbirim routines then fill the main grid, and the pressed button is disabled and
' greyed.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the final account slip. The grid gets its fixed labels first; saved data is loaded
    ''' only when the intermediate-page file for the selected payment exists.
    ''' </summary>
    Private Sub Birim_Kesinhesapfisi_Click(sender As Object, e As EventArgs) Handles Birim_Kesinhesapfisi.Click
        ' In "KULLANICI" mode, Agbag is called and the handler stops when bagyokdevam is False, so
        ' nothing is saved or redrawn without the connection.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Not Ag_baglanti.bagyokdevam Then Exit Sub
        End If

        Sonkaydet()
        Dugme_Kullan()
        ' Shrinks the undo/redo buffers to two elements and sets both counters to -1, so history
        ' from the previous view does not carry over to this newly laid-out grid.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1
        ' From here on, any failing statement, such as a missing file or a bad grid index, is
        ' skipped and execution goes on with the next line.
        On Error Resume Next
        ' The grid sits at Left 2 and is 1070 wide, ending at 1072, so the panels at 1073 and the
        ' buttons at 1121 sit just to its right on the 1306-wide form.
        Me.Width = 1306
        panel1.Left = 1073
        Panel2.Left = 1073
        Panel3.Left = 1073
        Calis_Kitap.Left = 1121
        Ana_Sayfam.Left = 1121
        ' The title is appended with &=, so any text already in textBox1 stays in front of it.
        textBox1.Text &= comboBox1.Text & " ve " & comboBox2.Text & " Hakediş Kesin Hesap Fişi (Birim Fiyat Teklif)"
        Text1_yazibuyuk(textBox1, True)
        ' 21 rows by 6 columns with row 0 and column 0 fixed. Labels go in column 1 (rows 1-9) and
        ' column 3 (rows 1-10). Values belong in columns 2 and 4, which is where the project name
        ' and the currency check below read and write.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 6
            .Rows = 21
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeFree
            .set_TextMatrix(1, 1, "  İşin Adı:")
            .set_TextMatrix(2, 1, "  Yüklenici:")
            .set_TextMatrix(3, 1, " Sözleşme Bedeli:")
            .set_TextMatrix(4, 1, " Ek Söz.Bedeli:")
            .set_TextMatrix(5, 1, " Toplam Söz.Bedeli:")
            .set_TextMatrix(6, 1, "  İşin Biteceği Tarih:")
            .set_TextMatrix(7, 1, "  İşin Bittiği Tarih:")
            .set_TextMatrix(8, 1, "  1.Süre Uzatımı:")
            .set_TextMatrix(9, 1, "  2.Süre Uzatımı:")
            .set_TextMatrix(1, 3, "Geçici Kabul İtibar Tarihi:")
            .set_TextMatrix(2, 3, "Geçici Kabul Tarihi:         ")
            .set_TextMatrix(3, 3, "Bu Hakediş Tutarı:         ")
            .set_TextMatrix(4, 3, "Fiyat Farkı Tutarı:            ")
            .set_TextMatrix(5, 3, "Önceki Hakediş Tutarı:  ")
            .set_TextMatrix(6, 3, "Toplam Hakediş Tutarı:  ")
            .set_TextMatrix(7, 3, "% " & Sifre_reg.kdv & " KDV si:                   ")
            .set_TextMatrix(8, 3, "Tahakkuk Tutarı:             ")
            .set_TextMatrix(9, 3, "Kesintiler:                      ")
            .set_TextMatrix(10, 3, "Yüklenicinin Alacağı:        ")
            ' The same heading is written to columns 2 and 3. With flexMergeFree and MergeRow(11),
            ' equal adjacent cells join, so it shows once across both columns.
            .set_TextMatrix(11, 2, "                            Hakedişlerle Kesilmemiş Olan Kesintiler")
            .set_TextMatrix(11, 3, "                            Hakedişlerle Kesilmemiş Olan Kesintiler")
            .set_TextMatrix(12, 2, "1.Geçici ve kesin Kabulde tespit edilen Nefaset:")
            .set_TextMatrix(13, 2, "2.Gecikme Cezası:")
            .set_TextMatrix(14, 2, "3.İdare Makinesi Kiraları:")
            .set_TextMatrix(15, 2, "4.Teknik Personel Cezaları:")
            .set_TextMatrix(16, 2, "5.Avans Bakiyesi:")
            .set_TextMatrix(17, 2, "6.Sair Kesintiler (işçi alacakları, vergiler v.s.):")
            .set_TextMatrix(18, 2, "       Kesintiler Toplamı:")
            .set_TextMatrix(1, 5, "AÇIKLAMALAR")
            .set_TextMatrix(11, 4, "AÇIKLAMALAR")
            ' Column 0 is only 10 twips wide, so these entries sit in the grid text without being
            ' visible.
            .set_TextMatrix(1, 0, "245")
            .set_TextMatrix(2, 0, "245")
            For i As Byte = 3 To 10
                .set_TextMatrix(i, 0, "25")
            Next i
            For i As Byte = 12 To 17
                .set_TextMatrix(i, 0, "4")
            Next i
            .set_TextMatrix(20, 0, "1")
            ' Row 19 gets the same signature caption in columns 1-5 and row 20 a single space in
            ' each. Merging then shows one caption and one blank 1900-twip signature block across
            ' the width.
            For i As Byte = 1 To 5
                .set_TextMatrix(19, i, "                                YÜKLENİCİ                                                                                                                  YAPI DENETİM GÖREVLİLERİ")
                .set_TextMatrix(20, i, " ")
            Next i
            ' A single space in columns 1 and 5 of rows 11-18 makes the cells equal, so
            ' MergeCol(1) and MergeCol(5) stack them into two tall blank blocks beside the
            ' deductions list.
            For i As Byte = 11 To 18
                .set_TextMatrix(i, 1, " ")
                .set_TextMatrix(i, 5, " ")
            Next i
            .set_MergeRow(11, True)
            .set_MergeRow(12, True)
            .set_MergeRow(13, True)
            .set_MergeRow(14, True)
            .set_MergeRow(15, True)
            .set_MergeRow(16, True)
            .set_MergeRow(17, True)
            .set_MergeRow(18, True)
            .set_MergeRow(19, True)
            .set_MergeRow(20, True)
            .set_MergeCol(1, True)
            .set_MergeCol(5, True)
            .RowHeightMin = 600
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 2300)
            .set_ColWidth(2, 5600)
            .set_ColWidth(3, 2700)
            .set_ColWidth(4, 2500)
            .set_ColWidth(5, 2580)
            .set_ColAlignment(1, 1)
            .set_ColAlignment(2, 1)
            .set_ColAlignment(3, 4)
            .set_ColAlignment(4, 4)
            .set_ColAlignment(5, 4)
            ' .Rows - 2 is 19, so rows 2-19 get 470 twips. Rows 0, 1 and 20 are then set on their
            ' own: row 0 at 10 twips nearly hides the header.
            For i As Integer = 2 To .Rows - 2
                .set_RowHeight(i, 470)
            Next i
            .set_RowHeight(0, 10)
            .set_RowHeight(1, 600)
            .set_RowHeight(20, 1900)
        End With

        ' Everything below, including loading and calculation, runs only if the intermediate-page
        ' file for this payment exists. Otherwise only the labels are shown.
        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimarkasayfa" & comboBox1.Text) <> "" Then

            Dim dosyatext As String = ""
            AxMSFlexGrid3.Clear()
            AxMSFlexGrid3.Cols = 6
            AxMSFlexGrid3.Rows = 21
            ' The saved slip file has no payment-number suffix, so one file serves whichever
            ' payment is selected.
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimkesinhesap") <> "" Then
                FileOpen(113, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimkesinhesap", OpenMode.Input, OpenAccess.Read)
                ' Each Input call overwrites dosyatext, so only the last comma-delimited field in the
                ' file is kept; the file must hold the whole grid text as one field.
                While Not EOF(113)
                    Input(113, dosyatext)
                End While
                ' Selecting (1,1) through (20,5) and assigning Clip spreads tab-separated columns
                ' and carriage-return-separated rows across the selection, cell by cell.
                AxMSFlexGrid3.Col = 1
                AxMSFlexGrid3.Row = 1
                AxMSFlexGrid3.ColSel = AxMSFlexGrid3.Cols - 1
                AxMSFlexGrid3.RowSel = AxMSFlexGrid3.Rows - 1
                AxMSFlexGrid3.Clip = dosyatext
                FileClose(113)
                Hakbirimkesfissayfames()
            End If

            ' An empty dosyatext means no saved slip was loaded, so the project name and the cover
            ' file for this payment are used instead.
            If Trim(dosyatext) = "" Then
                AxMSFlexGrid1.set_TextMatrix(1, 2, Sifre_reg.asisinadi)

                ' The cover grid is 29 rows by 5 columns and is filled from the birimkapak file of
                ' the selected payment when that file exists.
                With AxMSFlexGrid2
                    .Clear()
                    .Cols = 5
                    .Rows = 29
                    Dim dizi As String = ""
                    If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimkapak" & comboBox1.Text) <> "" Then
                        FileOpen(56, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimkapak" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                        While Not EOF(56)
                            Input(56, dizi)
                        End While
                        .Col = 1
                        .Row = 1
                        .ColSel = AxMSFlexGrid2.Cols - 1
                        .RowSel = AxMSFlexGrid2.Rows - 1
                        .Clip = dizi
                        FileClose(56)
                    End If
                End With
            End If

            ' The intermediate-page file, which is known to exist here, is pasted into a 26-row by
            ' 4-column grid for the routines below.
            With AxMSFlexGrid4
                .Clear()
                .Cols = 4
                .Rows = 26
                Dim bir As String = ""
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimarkasayfa" & comboBox1.Text) <> "" Then
                    FileOpen(112, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimarkasayfa" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                    While Not EOF(112)
                        Input(112, bir)
                    End While
                    .Col = 1
                    .Row = 1
                    .ColSel = AxMSFlexGrid4.Cols - 1
                    .RowSel = AxMSFlexGrid4.Rows - 1
                    .Clip = bir
                    FileClose(112)
                End If
            End With

            ' The flag tells Hakbirimkesfissayfam whether the saved slip text was empty (True) or
            ' loaded (False).
            If Trim(dosyatext) = "" Then
                Hakbirimkesfissayfam(True)
            Else
                Hakbirimkesfissayfam(False)
            End If

            Hakbirimkesfishesap()
            With AxMSFlexGrid1
                ' The currency text in semisye(1) picks an image index: TL or blank gives 0, $
                ' gives 1, € gives 2. Any other value leaves simgesay as it was.
                If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
                    Girissifre.simgesay = 0
                ElseIf semisye(1) = "$" Then
                    Girissifre.simgesay = 1
                ElseIf semisye(1) = "€" Then
                    Girissifre.simgesay = 2
                End If
                ' Only value cells in column 4 of rows 3-10 whose Val is nonzero get the currency
                ' image. For example, "0" yields 0 and gets no icon, while "1500" gets one.
                For i As Byte = 3 To 10
                    If Val(.get_TextMatrix(i, 4)) <> 0 Then
                        .Row = i
                        .Col = 4
                        .CellPicture = imageList1.Images(CInt(Girissifre.simgesay))
                        .CellPictureAlignment = 7
                    End If
                Next i
            End With

        End If

        ' The grid is shown only after all loading is done. Disabling the button stops the same
        ' slip from being rebuilt over itself.
        AxMSFlexGrid1.Visible = True
        Birim_Kesinhesapfisi.Enabled = False
        Birim_Kesinhesapfisi.BackColor = Color.LightGray
    End Sub

    ''' <summary>
    ''' Builds the payment summary. It runs the same connection check and save as the slip handler,
    ''' but leaves the undo buffers untouched.
    ''' </summary>
    Private Sub Birim_Hakedisozeti_Click(sender As Object, e As EventArgs) Handles Birim_Hakedisozeti.Click
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Not Ag_baglanti.bagyokdevam Then Exit Sub
        End If

        Sonkaydet()
        Dugme_Kullan()
        On Error Resume Next
        Me.Width = 1306
        panel1.Left = 1073
        Panel2.Left = 1073
        Panel3.Left = 1073
        Calis_Kitap.Left = 1121
        Ana_Sayfam.Left = 1121
        ' Appended like the slip title, so the existing textBox1 text stays in front.
        textBox1.Text &= " /işine ait " & comboBox1.Text & " ve " & comboBox2.Text & " hakediş özeti (Birim Fiyat Teklif)"
        Text1_yazibuyuk(textBox1, True)
        With AxMSFlexGrid1
            .Clear()
            ' 200 rows by 11 columns with no merging. Row 0 carries the column captions, whose
            ' formulas (c=a-b, An=c-d, c+F) relate the columns by letter.
            .Cols = 11
            .Rows = 200
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .set_TextMatrix(0, 1, "Hakediş Tarihi")
            .set_TextMatrix(0, 2, "Hakediş No")
            .set_TextMatrix(0, 3, "Hakediş Tutarı (Kümülatif) (a)")
            .set_TextMatrix(0, 4, "Bir Önceki Hakediş Tutarı (Kümülatif) (b)")
            .set_TextMatrix(0, 5, "Uygulama Ayları Hakediş Tutarı c=a-b")
            .set_TextMatrix(0, 6, "Avans Kesintisi (d)")
            .set_TextMatrix(0, 7, "Uygulama Ayları Fiyat Farkına Esas Tutar An=c-d")
            .set_TextMatrix(0, 8, "Dönem Fiyat Farkı Katsayısı")
            .set_TextMatrix(0, 9, "Dönem Fiyat Farkı Tutarı F=AnxBx(Pn-1)")
            .set_TextMatrix(0, 10, "Toplam Hakediş Tutarı c + F")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 600
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 1540)
            .set_ColWidth(2, 1340)
            .set_ColWidth(3, 1680)
            .set_ColWidth(4, 1680)
            .set_ColWidth(5, 1680)
            .set_ColWidth(6, 1680)
            .set_ColWidth(7, 1680)
            .set_ColWidth(8, 1000)
            .set_ColWidth(9, 1700)
            .set_ColWidth(10, 1700)
            .set_ColAlignment(1, 4)
            .set_ColAlignment(2, 4)
            .set_ColAlignment(3, 4)
            .set_ColAlignment(4, 4)
            .set_ColAlignment(5, 4)
            .set_ColAlignment(6, 4)
            .set_ColAlignment(7, 4)
            .set_ColAlignment(8, 4)
            .set_ColAlignment(9, 4)
            .set_ColAlignment(10, 4)
            .set_RowHeight(0, 740)
            For i As Integer = 1 To .Rows - 1
                .set_RowHeight(i, 500)
            Next i
            Dim dizi As String = ""
            ' The saved summary is a single file for the job and is pasted from cell (1,1) over
            ' the whole grid.
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimhesapozet") <> "" Then
                FileOpen(113, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimhesapozet", OpenMode.Input, OpenAccess.Read)
                While Not EOF(113)
                    Input(113, dizi)
                End While
                .Col = 1
                .Row = 1
                .ColSel = AxMSFlexGrid1.Cols - 1
                .RowSel = AxMSFlexGrid1.Rows - 1
                .Clip = dizi
                FileClose(113)
            End If
        End With

        ' AxMSFlexGrid2 is reused here as a 26-row by 4-column holder for the intermediate-page
        ' file.
        With AxMSFlexGrid2
            .Clear()
            .Cols = 4
            .Rows = 26
            Dim bir As String = ""
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimarkasayfa" & comboBox1.Text) <> "" Then
                FileOpen(112, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimarkasayfa" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                While Not EOF(112)
                    Input(112, bir)
                End While
                .Col = 1
                .Row = 1
                .ColSel = AxMSFlexGrid2.Cols - 1
                .RowSel = AxMSFlexGrid2.Rows - 1
                .Clip = bir
                FileClose(112)
            End If
        End With

        ' 40 rows hold two price-difference tables: the selected payment's file from row 1 and the
        ' previous payment's file from row 20.
        With AxMSFlexGrid4
            .Clear()
            .Cols = 5
            .Rows = 40
            Dim bir As String = ""
            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimfiyatfark" & comboBox1.Text) <> "" Then
                FileOpen(110, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimfiyatfark" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                While Not EOF(110)
                    Input(110, bir)
                End While
                .Col = 1
                .Row = 1
                .ColSel = AxMSFlexGrid4.Cols - 1
                .RowSel = AxMSFlexGrid4.Rows - 1
                .Clip = bir
                FileClose(110)
            End If
            ' Cleared so that, if the previous file exists but holds no field, Clip pastes empty
            ' text instead of the current payment's text again.
            bir = ""
            ' The previous payment number is derived from the combo text. For "3", ks is 2 and
            ' birimfiyatfark2 is read. The Val > 0 check keeps the subtraction from going
            ' negative, which a Byte cannot hold.
            If Val(comboBox1.Text) > 0 Then
                Dim ks As Byte = CByte(Val(comboBox1.Text) - 1)
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimfiyatfark" & ks.ToString) <> "" Then
                    FileOpen(110, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimfiyatfark" & ks.ToString, OpenMode.Input, OpenAccess.Read)
                    While Not EOF(110)
                        Input(110, bir)
                    End While
                    .Col = 1
                    ' The second selection spans rows 20-39, so the previous table fills only the
                    ' lower half and leaves rows 1-19 intact.
                    .Row = 20
                    .ColSel = AxMSFlexGrid4.Cols - 1
                    .RowSel = AxMSFlexGrid4.Rows - 1
                    .Clip = bir
                    FileClose(110)
                End If
            End If
        End With
        Birim_Hakedisozeti.Enabled = False
        Birim_Hakedisozeti.BackColor = Color.LightGray
        Hakbirimozetsayfam()
        AxMSFlexGrid1.Visible = True
        ' A positive Topunun(0) scrolls the grid back to that first visible row; otherwise the
        ' view starts at row 1.
        If Topunun(0) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(0)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        ' Undo and redo toolbar buttons are turned off while the summary view is shown.
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub

End Class
