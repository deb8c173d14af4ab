' Builds a fixed summary sheet in AxMSFlexGrid1 with lettered rows (A, B, C = A + B, D, E = C - D,
' F, G), then deduction rows a) to h), a total H, the amount G - H and signature rows. The handler
' reloads saved contents into AxMSFlexGrid2, AxMSFlexGrid3 and AxMSFlexGrid4 from per-job files
' named after the period in comboBox1. It copies their totals into column 3 of the sheet.
' AxMSFlexGrid4 also receives the previous period's saved page, from which row D comes.
' Hakbirimarkahesap then runs, currency icons are added to non-zero amounts, and the button is
' disabled.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    Private Sub Birim_Hakarkasayfa_Click(sender As Object, e As EventArgs) Handles Birim_Hakarkasayfa.Click

        ' For "KULLANICI", Agbag runs first and the whole rebuild is abandoned when it leaves
        ' bagyokdevam False.
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' Sonkaydet and Dugme_Kullan run before any grid is cleared, so they still see the sheet
        ' that was on screen.
        Call Sonkaydet()
        Call Dugme_Kullan()
        ' Undo and redo buffers restart as two-slot arrays, and the counters go to -1 so that no
        ' earlier step can be undone or redone on the new sheet.
        Geri_Al_Yazi = New String(1) {}
        Geri_Al_Row = New Integer(1) {}
        Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {}
        Al_Col = New Integer(1) {}
        Top_R = New Integer(1) {}
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on, any runtime error skips to the next statement, so a missing or malformed
        ' file, or a bad conversion, leaves the affected cells as they were instead of aborting.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 827
        Panel3.Left = 827
        Calis_Kitap.Left = 875
        Ana_Sayfam.Left = 875
        ' The text is appended to what textBox1 already holds, not replaced.
        textBox1.Text += " /işine ait " & comboBox1.Text & " ve " & comboBox2.Text & " hakediş son sayfa (Birim Fiyat Teklif)"
        Call Text1_yazibuyuk(textBox1, True)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 4
            .Rows = 26
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            ' With restricted row merging, only rows flagged by MergeRow join neighbouring cells
            ' that hold identical text. That is why headings are repeated across columns 1 to 3,
            ' and why in row 25 only columns 1 and 2 merge.
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictRows
            .TextMatrix(1, 2) = "          ....../....../...... "
            .TextMatrix(1, 3) = "Tarihine kadar yapılan iş"
            .TextMatrix(2, 1) = "   A"
            .TextMatrix(2, 2) = " Sözleşme Fiyatları İle Yapılan İş:"
            .TextMatrix(3, 1) = "   B"
            .TextMatrix(3, 2) = " Fiyat Farkı Tutarı:"
            .TextMatrix(4, 1) = "   C"
            .TextMatrix(4, 2) = " Toplam Tutar (A + B):"
            .TextMatrix(5, 1) = "  "
            .TextMatrix(5, 2) = "  "
            .TextMatrix(5, 3) = "  "
            .TextMatrix(6, 1) = "   D"
            .TextMatrix(6, 2) = " Bir Önceki Hakedişin Toplam Tutarı:"
            .TextMatrix(7, 1) = "   E"
            .TextMatrix(7, 2) = " Bu Hakedişin Tutarı (C - D):"
            .TextMatrix(8, 1) = "   F"
            ' The rates kdv, damgav and kdvtev are shown as they stand, with no formatting.
            .TextMatrix(8, 2) = " KDV si (%) = " & kdv
            .TextMatrix(9, 1) = "   G"
            .TextMatrix(9, 2) = " Tahakkuk Tutarı:"
            .TextMatrix(10, 1) = "       KESİNTİLER VE MAHSUPLAR"
            .TextMatrix(10, 2) = "       KESİNTİLER VE MAHSUPLAR"
            .TextMatrix(10, 3) = "       KESİNTİLER VE MAHSUPLAR"
            .TextMatrix(11, 1) = "   a)"
            .TextMatrix(11, 2) = " Gelir / Kurumlar Vergisi E x % ..."
            .TextMatrix(12, 1) = "   b)"
            .TextMatrix(12, 2) = " Damga Vergisi: E x %  " & damgav
            .TextMatrix(13, 1) = "   c)"
            .TextMatrix(13, 2) = " KDV Tevkifatı: F x  " & kdvtev
            .TextMatrix(14, 1) = "   d)"
            .TextMatrix(14, 2) = " Sosyal Sigortalar Kurumu Kesintisi:"
            .TextMatrix(15, 1) = "   e)"
            .TextMatrix(15, 2) = " İdare Makinesi Kiraları:"
            .TextMatrix(16, 1) = "   f)"
            .TextMatrix(16, 2) = " Gecikme Cezası:"
            .TextMatrix(17, 1) = "   g)"
            .TextMatrix(17, 2) = " Avans Mahsubu:"
            .TextMatrix(18, 1) = "   h)"
            .TextMatrix(18, 2) = " Bu Hakedişte Ödenen Fiyat Farkı Teminat Kesintisi:"
            .TextMatrix(19, 2) = " Teknik Personel Cezası:"
            .TextMatrix(20, 2) = " Nefaset:"
            .TextMatrix(21, 1) = "   H"
            .TextMatrix(21, 2) = " Kesintiler ve Mahsuplar Toplamı:"
            .TextMatrix(22, 2) = " Yükleniciye Ödenecek Tutar (G - H):"
            .TextMatrix(23, 1) = "     DÜZENLEYENLER:"
            .TextMatrix(23, 2) = "     DÜZENLEYENLER:"
            .TextMatrix(23, 3) = "     DÜZENLEYENLER:"
            .TextMatrix(24, 1) = " "
            .TextMatrix(24, 2) = " "
            .TextMatrix(24, 3) = " "
            .TextMatrix(25, 1) = "                          YÜKLENİCİ"
            .TextMatrix(25, 2) = "                          YÜKLENİCİ"
            .TextMatrix(25, 3) = "        ONAYLAYAN"
            .MergeRow(5) = True
            .MergeRow(10) = True
            .MergeRow(23) = True
            .MergeRow(24) = True
            .MergeRow(25) = True
            .RowHeightMin = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 600
            .ColWidth(2) = 6000
            .ColWidth(3) = 4500
            .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            .ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter
            .ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .TextMatrix(1, 0) = "2"
            .TextMatrix(8, 0) = "2"
            ' Rows 1 to 20, except heading row 10, get "2" in the narrow column 0; rows 21 and 22
            ' get none. All 22 rows get height 500 here, and rows 5 and 10 are overridden below.
            For j = 1 To 22
                If j < 21 And j <> 10 Then .TextMatrix(j, 0) = "2"
                .RowHeight(j) = 500
            Next
            .TextMatrix(24, 0) = "1"
            .TextMatrix(25, 0) = "1"
            ' Row 0 is shrunk to 10 so the fixed header is practically hidden. Row 24 is made tall
            ' to leave space for signatures.
            .RowHeight(0) = 10
            .RowHeight(5) = 300
            .RowHeight(10) = 450
            .RowHeight(23) = 450
            .RowHeight(24) = 2600
            .RowHeight(25) = 1500
        End With
        With AxMSFlexGrid2
            .Clear()
            .Cols = 6
            .Rows = 22
            Dim RowsDegerOku As String = ""
            ' Dir returns an empty string when the file is absent, so the grid then stays cleared
            ' and the sheet cell it feeds keeps its prior text.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimicsayfa" & comboBox1.Text, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(47, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimicsayfa" & comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                ' Each Input call overwrites RowsDegerOku, so only the last field read remains. An
                ' error stops the loop here because error resumption is active.
                While Not EOF(47)
                    If Err.Number <> 0 Then Exit While
                    Input(47, RowsDegerOku)
                End While
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                ' Assigning Clip spreads the text over the selection from row 1, column 1 to the
                ' last cell, with tabs separating columns and carriage returns separating rows.
                .Clip = RowsDegerOku
                FileClose(47)
            End If
            ' The total in row 21, column 5 becomes amount A. For example, 1234567.891 is shown as
            ' "1,234,567.89" under en-US separators; non-numeric text leaves A unchanged.
            If IsNumeric(.TextMatrix(21, 5)) Then AxMSFlexGrid1.TextMatrix(2, 3) = CDbl(.TextMatrix(21, 5)).ToString("###,###,##0.##")
        End With
        With AxMSFlexGrid3
            .Clear()
            .Cols = 5
            .Rows = 22
            Dim RowsDegerOku As String = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimfiyatfark" & comboBox1.Text, FileAttribute.Normal) <> "" Then
                FileOpen(110, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimfiyatfark" & comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                While Not EOF(110)
                    Input(110, RowsDegerOku)
                End While
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = RowsDegerOku
                FileClose(110)
            End If
            ' Row 21, column 4 of this grid supplies amount B in the same format.
            If IsNumeric(.TextMatrix(21, 4)) Then AxMSFlexGrid1.TextMatrix(3, 3) = CDbl(.TextMatrix(21, 4)).ToString("###,###,##0.##")
        End With
        With AxMSFlexGrid4
            .Clear()
            .Cols = 4
            .Rows = 52
            Dim RowsDegerOku As String = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimarkasayfa" & comboBox1.Text, FileAttribute.Normal) <> "" Then
                FileOpen(112, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimarkasayfa" & comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                While Not EOF(112)
                    Input(112, RowsDegerOku)
                End While
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = RowsDegerOku
                FileClose(112)
                ' Hakbirimarkasayfam(True) runs only when the current period's page file exists.
                Call Hakbirimarkasayfam(True)
            End If
            ' The previous period is comboBox1's value minus one; period "3", for example, reads
            ' "birimarkasayfa2". Period 1 has no predecessor, so D is left as cleared.
            If Val(comboBox1.Text) > 1 Then
                Dim onceki As Byte = CByte(Val(comboBox1.Text) - 1)
                Dim RowsDegerOku1 As String = ""
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimarkasayfa" & onceki.ToString, FileAttribute.Normal) <> "" Then
                    FileOpen(112, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimarkasayfa" & onceki.ToString, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                    While Not EOF(112)
                        Input(112, RowsDegerOku1)
                    End While
                    .Col = 1
                    .Row = 26
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    ' The previous page is pasted from row 26 downward, so rows 1 to 25 keep the
                    ' current page and both can be read from one grid.
                    .Clip = RowsDegerOku1
                    FileClose(112)
                    ' Cell (29, 3) of the pasted previous page becomes amount D, the previous
                    ' total.
                    If IsNumeric(.TextMatrix(29, 3)) Then
                        AxMSFlexGrid1.TextMatrix(6, 3) = CDbl(.TextMatrix(29, 3)).ToString("###,###,##0.##")
                    End If
                    ' When the current page was absent or blank, Hakbirimarkasayfam(False) is
                    ' called instead.
                    If Trim(RowsDegerOku) = "" Then
                        Call Hakbirimarkasayfam(False)
                    End If
                End If
            End If
        End With
        ' The calculation runs only after all three source grids and the previous page are loaded,
        ' because it reads from them.
        Call Hakbirimarkahesap()
        With AxMSFlexGrid1
            ' The currency text picks the image index: TL or blank gives 0, $ gives 1 and € gives
            ' 2. Any other text leaves simgesay at its earlier value.
            If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
                simgesay = 0
            ElseIf semisye(1) = "$" Then
                simgesay = 1
            ElseIf semisye(1) = "€" Then
                simgesay = 2
            End If
            For sira As Byte = 2 To 22
                ' Val reads only the leading number, so "1,234.5" counts as 1 and still gets an
                ' icon. Empty or zero cells get none.
                If Val((.TextMatrix(sira, 3))) <> 0 Then
                    .Row = sira
                    .Col = 3
                    .CellPicture = imageList1.Images(simgesay)
                    .CellPictureAlignment = MSFlexGridLib.PictureAlignmentSettings.flexPicAlignRightCenter
                End If
            Next
        End With
        AxMSFlexGrid1.Visible = True
        ' Disabling and greying the button stops the sheet from being rebuilt while it is already
        ' shown.
        Birim_Hakarkasayfa.Enabled = False
        Birim_Hakarkasayfa.BackColor = Color.LightGray
    End Sub

End Class
