' Two click handlers on the progress-payment form build printable unit-price sheets in
' AxMSFlexGrid1: a cover page and a material price-difference sheet. Each one runs the
' KULLANICI-mode check, calls Sonkaydet and Dugme_Kullan, and empties the undo/redo buffers. It
' then lays out captions and merge settings and fills the value cells from files in the job folder
' galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi, whose names end in the number chosen in
' comboBox1. Saved text is pasted into a hidden grid through Clip and passed to a helper routine.
' If the current number has no file, the file for the preceding number is used, and at the end the
' clicked button is disabled and greyed.
Imports Microsoft.VisualBasic.FileIO
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the cover sheet. It resets editing state, lays out captions and placeholders, then
    ''' fills value cells from the saved cover file, from the previous number's file, or from
    ''' job-wide values, in that order of preference.
    ''' </summary>
    Private Sub Birim_Hakapak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Birim_Hakapak.Click
        ' In KULLANICI mode Agbag runs first and its flag bagyokdevam decides whether to continue;
        ' False abandons the click before anything on screen is changed.
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' Sonkaydet and Dugme_Kullan run before any grid is cleared below, so they still see the
        ' sheet that was on screen.
        Call Sonkaydet()
        Call Dugme_Kullan()

        ' ReDim without Preserve discards the old undo text, row and column entries and the redo
        ' positions, leaving two empty slots each; both counters go back to -1 for the new sheet.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)

        ReDim Al_Row(1)
        ReDim Al_Col(1)

        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' From here on a runtime error moves on to the next statement, so a missing file or failed
        ' read does not stop the layout; the Err checks in the read loops depend on this mode.
        On Error Resume Next
        ' The form is widened, and the panels and buttons are moved to the right of the 765-wide
        ' grid placed below.
        Width = 1060

        panel1.Left = 827
        Panel2.Left = 827
        Panel3.Left = 827
        Calis_Kitap.Left = 875
        Ana_Sayfam.Left = 875
        textBox1.Text = " "

        ' Grid1 becomes a 29-row by 5-column page whose fixed column 0 is narrowed to width 10
        ' further down, so the codes written into it stay practically out of sight while the
        ' visible text sits in columns 1 to 4.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 5
            .Rows = 29
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridNone
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone
            ' With flexMergeRestrictRows, adjacent cells in a row marked by set_MergeRow(row,
            ' True) join when their text is equal, so the title written into columns 2 to 4 of row
            ' 0 shows as one wide heading.
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictRows
            .set_TextMatrix(0, 2, "YAPIM İŞLERİ HAKEDİŞ RAPORU (BİRİM FİYAT TEKLİF)")
            .set_TextMatrix(0, 3, "YAPIM İŞLERİ HAKEDİŞ RAPORU (BİRİM FİYAT TEKLİF)")
            .set_TextMatrix(0, 4, "YAPIM İŞLERİ HAKEDİŞ RAPORU (BİRİM FİYAT TEKLİF)")

            ' Date, number and year captions go in column 2 of rows 1 to 3, and their values are
            ' later written to column 3.
            .set_TextMatrix(1, 2, "                                  Tarihi:")
            .set_TextMatrix(2, 2, "                                No.su:")
            .set_TextMatrix(3, 2, "                   Uygulama Yılı:")

            .set_TextMatrix(4, 1, "Yapılan İşin Adı :")
            .set_TextMatrix(5, 1, "Yapılan İşin Etüt/Proje Nosu:")
            .set_TextMatrix(6, 1, "Yüklenici Adı/Ticari Ünvanı:")
            .set_TextMatrix(7, 1, "Sözleşme Bedeli :")
            .set_TextMatrix(8, 1, "İhale Tarihi :")
            .set_TextMatrix(9, 1, "İhale Karar Tarihi ve No.su:")
            .set_TextMatrix(10, 1, "Sözleşme Tarihi ve No.su:")
            .set_TextMatrix(11, 1, "İşyeri Teslim Tarihi :")
            .set_TextMatrix(12, 1, "Sözleşmeye göre işin Süresi:")
            .set_TextMatrix(13, 1, "Sözleşmeye göre iş Bitim Tarihi:")
            .set_TextMatrix(14, 1, "Verilen Avanslar Toplamı:")
            .set_TextMatrix(15, 1, "Mahsubu Yapılan Avansın Toplamı:")
            ' Row 17 captions the contract-increase table in dotted rows 18 to 21, and row 23 does
            ' the same for the time-extension rows 24 to 27.
            .set_TextMatrix(17, 1, "      Sözleşme Bedeli :")
            .set_TextMatrix(17, 2, "Sözleşme Artış Tarih/No:")
            .set_TextMatrix(17, 3, "  Ek Sözleşme Bedeli :")
            .set_TextMatrix(17, 4, "Toplam Sözleşme Bedeli:")
            .set_TextMatrix(22, 1, "Süre Uzatım Kararının:")
            .set_TextMatrix(23, 1, "             Tarihi :")
            .set_TextMatrix(23, 2, "             Sayısı :")
            .set_TextMatrix(23, 3, "        Verilen Süre :")
            .set_TextMatrix(23, 4, "     İş Bitim Tarihi :")
            ' Rows 1 to 3 get code "3" in the fixed column, and the loop below gives rows 4 to 15
            ' code "2" and rows 18 to 21 and 24 to 27 code "1".
            .set_TextMatrix(1, 0, "3")
            .set_TextMatrix(2, 0, "3")
            .set_TextMatrix(3, 0, "3")
            ' All five variables are Byte; satr walks the visible columns 1 to 4 (sn = Cols - 1 =
            ' 4), and the inner loops fill rows of that column.
            Dim sn, satr, sutn As Byte, satr18 As Byte, satr24 As Byte
            sn = .Cols - 1
            For satr = 1 To sn
                For sutn = 4 To 15
                    .set_TextMatrix(sutn, 0, "2")
                    ' Blanking is skipped when satr is 1 so column 1 keeps its captions, while
                    ' columns 2 to 4 of rows 4 to 15 get one space each; being equal, they merge
                    ' into one value cell per row. The column 0 code is rewritten with the same
                    ' value on every pass.
                    If satr > 1 Then .set_TextMatrix(sutn, satr, " ")
                Next
                .set_TextMatrix(16, satr, " ")
                For satr18 = 18 To 21
                    ' Rows 18 to 21 and 24 to 27 get the dotted placeholder in every column,
                    ' including column 1, and merging is switched off there so each column keeps
                    ' its own cell despite the identical text.
                    .set_TextMatrix(satr18, satr, "            ....................")
                    .set_TextMatrix(satr18, 0, "1")
                    .set_MergeRow(satr18, False)
                Next
                .set_MergeRow(22, False)
                .set_MergeRow(23, False)
                For satr24 = 24 To 27
                    .set_TextMatrix(satr24, satr, "            ....................")
                    .set_TextMatrix(satr24, 0, "1")
                    .set_MergeRow(satr24, False)
                Next
            Next
            ' The heading row and rows 4 to 16 are set to merge, which joins their equal blank or
            ' repeated texts across columns 2 to 4.
            .set_MergeRow(0, True)
            .set_MergeRow(4, True)
            .set_MergeRow(5, True)
            .set_MergeRow(6, True)
            .set_MergeRow(7, True)
            .set_MergeRow(8, True)
            .set_MergeRow(9, True)
            .set_MergeRow(10, True)
            .set_MergeRow(11, True)
            .set_MergeRow(12, True)
            .set_MergeRow(13, True)
            .set_MergeRow(14, True)
            .set_MergeRow(15, True)
            .set_MergeRow(16, True)
            .RowHeightMin = 480
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 2770)
            .set_ColWidth(2, 2770)
            .set_ColWidth(3, 2770)
            .set_ColWidth(4, 2770)
            .set_ColAlignment(1, 1)
            .set_ColAlignment(2, 1)
            .set_ColAlignment(3, 1)
            .set_ColAlignment(4, 1)
            ' Rows 4 to 15, the labelled job fields, get height 600 and every other row, header
            ' included, gets 480.
            For i = 0 To .Rows - 1 'Satır yükseklikleri
                If i > 3 And i < 16 Then .set_RowHeight(i, 600) Else .set_RowHeight(i, 480)
            Next
        End With

        ' Grid2 is a buffer for the saved cover data and is sized 29 x 5 like Grid1.
        With AxMSFlexGrid2
            .Clear()
            .Cols = 5
            .Rows = 29
            Dim dosyatext As String
            dosyatext = ""
            Dim birimkapaksayfa As String
            birimkapaksayfa = "birimkapak"
            ' The file name is birimkapak followed by the comboBox1 text, for example birimkapak3;
            ' Dir gives no name back when the file is absent and this branch is skipped.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & birimkapaksayfa & comboBox1.Text) <> "" Then
                Err.Clear()
                ' Err is cleared just before file 56 is opened, so the check inside the loop
                ' reacts only to errors from opening or reading.
                FileOpen(56, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & birimkapaksayfa & comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                ' Input reads delimited fields, and each pass overwrites dosyatext, so only the last
                ' field in the file is kept.
                While Not EOF(56)
                    Input(56, dosyatext)
                    ' Reading stops at the first error instead of carrying on under Resume Next.
                    If Err.Number <> 0 Then Exit While
                End While
                ' Selecting from cell (1,1) to the last row and column and then setting Clip
                ' pastes the text into that block, tab-separated fields across columns and
                ' carriage-return-separated lines down rows; row 0 and column 0 are left as they
                ' are.
                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = dosyatext
                FileClose(56)
                ' Hakbirimkapaksayfam is called only after Grid2 holds the freshly pasted data.
                Call Hakbirimkapaksayfam()
            End If
            ' Fallback: if nothing was read and the number is above 1, the previous number's file
            ' is tried. Example: comboBox1 = "3" with no birimkapak3 gives ilay = 2 and reads
            ' birimkapak2.
            If Trim(dosyatext) = "" And Val(comboBox1.Text) > 1 Then

                Dim ilay As Byte = Val(comboBox1.Text) - 1

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & birimkapaksayfa & ilay.ToString) <> "" Then
                    Err.Clear()
                    FileOpen(56, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & birimkapaksayfa & ilay.ToString, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                    While Not EOF(56)
                        Input(56, dosyatext)
                        If Err.Number <> 0 Then Exit While
                    End While
                    AxMSFlexGrid2.Col = 1
                    AxMSFlexGrid2.Row = 1
                    AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                    AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                    AxMSFlexGrid2.Clip = dosyatext
                    FileClose(56)
                    Call Hakbirimkapaksayfam()

                    ' These writes come after Hakbirimkapaksayfam, so they take precedence: the
                    ' date cell is blanked, and the number pair and the current year go into
                    ' column 3 of rows 2 and 3.
                    AxMSFlexGrid1.set_TextMatrix(1, 3, "")
                    AxMSFlexGrid1.set_TextMatrix(2, 3, comboBox1.Text & " ve " & comboBox2.Text)
                    AxMSFlexGrid1.set_TextMatrix(3, 3, Year(Now).ToString)
                End If
            End If

            ' When neither file gave text, the value cells are seeded from job-wide values: job
            ' name in row 4, contract price in row 7, and start date, duration in days and end
            ' date in rows 11 to 13. Each is written to columns 2 to 4 so the merged cell shows it
            ' once.
            If Trim(dosyatext) = "" Then
                AxMSFlexGrid1.set_TextMatrix(2, 3, comboBox1.Text & " ve " & comboBox2.Text)
                AxMSFlexGrid1.set_TextMatrix(3, 3, Year(Now).ToString)
                AxMSFlexGrid1.set_TextMatrix(4, 2, asisinadi)
                AxMSFlexGrid1.set_TextMatrix(4, 3, asisinadi)
                AxMSFlexGrid1.set_TextMatrix(4, 4, asisinadi)

                ' The format groups thousands and keeps up to two decimals without trailing zeros,
                ' so 1234567.5 becomes 1,234,567.5 and 0 becomes 0; the actual separators follow
                ' the current culture.
                AxMSFlexGrid1.set_TextMatrix(7, 2, birimilksozbed.ToString("###,###,##0.##"))
                AxMSFlexGrid1.set_TextMatrix(7, 3, birimilksozbed.ToString("###,###,##0.##"))
                AxMSFlexGrid1.set_TextMatrix(7, 4, birimilksozbed.ToString("###,###,##0.##"))
                AxMSFlexGrid1.set_TextMatrix(11, 2, "   " & isbaslama)
                AxMSFlexGrid1.set_TextMatrix(11, 3, "   " & isbaslama)
                AxMSFlexGrid1.set_TextMatrix(11, 4, "   " & isbaslama)
                AxMSFlexGrid1.set_TextMatrix(12, 2, "   " & issure & " gün")
                AxMSFlexGrid1.set_TextMatrix(12, 3, "   " & issure & " gün")
                AxMSFlexGrid1.set_TextMatrix(12, 4, "   " & issure & " gün")
                AxMSFlexGrid1.set_TextMatrix(13, 2, "   " & isbitim)
                AxMSFlexGrid1.set_TextMatrix(13, 3, "   " & isbitim)
                AxMSFlexGrid1.set_TextMatrix(13, 4, "   " & isbitim)

            End If

        End With

        ' The contract-increase row is filled only when birimsonsozbed is positive and cell (18,4)
        ' does not already hold a number, so a loaded total is kept. Example: initial 1,000,000
        ' and final 1,200,000 put 1,000,000 in column 1, 200,000 in column 3 and 1,200,000 in
        ' column 4.
        If birimsonsozbed > 0 And IsNumeric(AxMSFlexGrid1.get_TextMatrix(18, 4)) = False Then
            AxMSFlexGrid1.set_TextMatrix(18, 4, birimsonsozbed.ToString("###,###,##0.##"))
            AxMSFlexGrid1.set_TextMatrix(18, 3, (birimsonsozbed - birimilksozbed).ToString("###,###,##0.##"))
            AxMSFlexGrid1.set_TextMatrix(18, 1, birimilksozbed.ToString("###,###,##0.##"))
        End If

        ' The grid is shown, and the button disabled and greyed, only after all cells have been
        ' filled.
        AxMSFlexGrid1.Visible = True

        Birim_Hakapak.Enabled = False
        Birim_Hakapak.BackColor = Color.LightGray
    End Sub

    ''' <summary>
    ''' Builds the price-difference sheet. It lays out the A, B and A - B header, the weight-ratio
    ''' and index cells and the F = An x B x (Pn - 1) rows, takes A from the inner sheet total,
    ''' loads saved entries into Grid4 and finally runs Hakbirimmalfarkhesap.
    ''' </summary>
    Private Sub Birim_Malfiyfark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Birim_Malfiyfark.Click
        ' Same check, save call, undo/redo reset and control moves as in the cover sheet handler.
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        Call Sonkaydet()
        Call Dugme_Kullan()
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)

        ReDim Al_Row(1)
        ReDim Al_Col(1)

        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        On Error Resume Next
        Width = 1060

        panel1.Left = 827
        Panel2.Left = 827
        Panel3.Left = 827
        Calis_Kitap.Left = 875
        Ana_Sayfam.Left = 875

        ' The period and number description is appended to whatever textBox1 already holds; unlike
        ' the cover handler, the box is not reset first.
        textBox1.Text &= " /işine ait " & comboBox1.Text & " ve " & comboBox2.Text & " malzeme fiyat farkı (Birim Fiyat Teklif)"

        Call Text1_yazibuyuk(textBox1, True)

        With AxMSFlexGrid1
            .Clear()
            .Cols = 5
            .Rows = 22
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictRows
            .set_TextMatrix(0, 1, "Hakediş Tutarı (A):")
            .set_TextMatrix(0, 2, "Avans Mahsubu (Varsa) (B):")
            ' Columns 3 and 4 share the A - B caption, and row 1 has the same two-space text in
            ' both, so with rows 0 and 1 merged they form one header and one value cell for An.
            .set_TextMatrix(0, 3, "Fiyat Farkına Esas Tutar An (A - B):")
            .set_TextMatrix(0, 4, "Fiyat Farkına Esas Tutar An (A - B):")
            .set_TextMatrix(1, 3, "  ")
            .set_TextMatrix(1, 4, "  ")
            .set_TextMatrix(1, 0, "2")
            .set_TextMatrix(2, 1, "GENEL ENDEKSE GÖRE HESAPLANMASI İÇİN GİRİNİZ")
            .set_TextMatrix(2, 2, "GENEL ENDEKSE GÖRE HESAPLANMASI İÇİN GİRİNİZ")
            .set_TextMatrix(2, 3, "GENEL ENDEKSE GÖRE HESAPLANMASI İÇİN GİRİNİZ")
            .set_TextMatrix(2, 4, "GENEL ENDEKSE GÖRE HESAPLANMASI İÇİN GİRİNİZ")
            .set_TextMatrix(3, 1, "TEMEL ÜRETİCİ  FİYAT ENDEKSİ (Yİ-ÜFE)=")
            .set_TextMatrix(3, 3, "GÜNCEL ÜRETİCİ  FİYAT ENDEKSİ (Yİ-ÜFE)=")
            .set_TextMatrix(3, 0, "24")
            .set_TextMatrix(4, 1, "AĞIRLIK ORANLARI TEMSİL KATSAYILARINA GÖRE HESAPLANMASI İÇİN GİRİNİZ")
            .set_TextMatrix(4, 2, "AĞIRLIK ORANLARI TEMSİL KATSAYILARINA GÖRE HESAPLANMASI İÇİN GİRİNİZ")
            .set_TextMatrix(4, 3, "AĞIRLIK ORANLARI TEMSİL KATSAYILARINA GÖRE HESAPLANMASI İÇİN GİRİNİZ")
            .set_TextMatrix(4, 4, "AĞIRLIK ORANLARI TEMSİL KATSAYILARINA GÖRE HESAPLANMASI İÇİN GİRİNİZ")
            .set_TextMatrix(5, 1, "İşçilik Ağırlık Oranı (a):")
            .set_TextMatrix(5, 2, "Çimento Ağırlık Oranı (b1):")
            .set_TextMatrix(5, 3, "Demir Ağırlık Oranı (b2):")
            .set_TextMatrix(5, 4, "Akaryakıt Ağırlık Oranı (b3):")
            .set_TextMatrix(7, 1, "Diğer katı ve sıvı yakıt Ağırlık Oranı (b4):")
            .set_TextMatrix(7, 2, "Ağaç ve mantar ürün Ağırlık Oranı (b5):")
            .set_TextMatrix(7, 3, "Diğer Malzemelerin Ağırlık Oranı (b6):")
            .set_TextMatrix(7, 4, "Makine ve Ekipman Ağırlık Oranı (c):")
            ' Rows 6 and 8 are the entry rows under the ratio captions of rows 5 and 7; merging is
            ' off for rows 5 to 8 so each of the eight ratios a, b1 to b6 and c keeps its own
            ' cell.
            .set_TextMatrix(6, 0, "1234")
            .set_TextMatrix(8, 0, "1234")
            .set_TextMatrix(9, 1, "Ağırlık Oranları Toplamı:")
            .set_TextMatrix(9, 2, "Ağırlık Oranları Toplamı:")
            .set_TextMatrix(9, 3, "Ağırlık Oranları Toplamı:")
            .set_TextMatrix(10, 1, "Pn=(a x (In/Io) + b1 x (Çn/Ço) + b2 x (Dn/Do) + b3 x (AYn/AYo) + b4 x (Yn/Yo) + b5 x (Kn/Ko) + b6 x (Gn/Go) + c x (Mn/Mo)")
            .set_TextMatrix(10, 2, "Pn=(a x (In/Io) + b1 x (Çn/Ço) + b2 x (Dn/Do) + b3 x (AYn/AYo) + b4 x (Yn/Yo) + b5 x (Kn/Ko) + b6 x (Gn/Go) + c x (Mn/Mo)")
            .set_TextMatrix(10, 3, "Pn=(a x (In/Io) + b1 x (Çn/Ço) + b2 x (Dn/Do) + b3 x (AYn/AYo) + b4 x (Yn/Yo) + b5 x (Kn/Ko) + b6 x (Gn/Go) + c x (Mn/Mo)")
            .set_TextMatrix(10, 4, "Pn=(a x (In/Io) + b1 x (Çn/Ço) + b2 x (Dn/Do) + b3 x (AYn/AYo) + b4 x (Yn/Yo) + b5 x (Kn/Ko) + b6 x (Gn/Go) + c x (Mn/Mo)")
            ' Rows 11 to 18 pair each base index caption in column 1 with its current index
            ' caption in column 3, leaving columns 2 and 4 unwritten; merging is off for these
            ' rows so the four cells stay separate.
            .set_TextMatrix(11, 1, "I0 (İşçilik temel):")
            .set_TextMatrix(12, 1, "Ç0 (Metalik olmayan temel):")
            .set_TextMatrix(13, 1, "D0 (Demir çelik temel):")
            .set_TextMatrix(14, 1, "AY0 (Akaryakıtlar temel):")
            .set_TextMatrix(15, 1, "Y0 (Diğer yakıtlar temel):")
            .set_TextMatrix(16, 1, "K0 (Ağaç mantar temel):")
            .set_TextMatrix(17, 1, "G0 (Diğer malzeme temel):")
            .set_TextMatrix(18, 1, "M0 (Makine ekipman temel):")
            .set_TextMatrix(11, 3, "In (İşçilik güncel):")
            .set_TextMatrix(12, 3, "Çn (Metalik olmayan güncel):")
            .set_TextMatrix(13, 3, "Dn (Demir çelik güncel):")
            .set_TextMatrix(14, 3, "AYn (Akaryakıtlar güncel):")
            .set_TextMatrix(15, 3, "Yn (Diğer yakıtlar güncel):")
            .set_TextMatrix(16, 3, "Kn (Ağaç mantar güncel):")
            .set_TextMatrix(17, 3, "Gn (Diğer malzeme güncel):")
            .set_TextMatrix(18, 3, "Mn (Makine ekipman güncel):")
            .set_TextMatrix(11, 0, "24")
            .set_TextMatrix(12, 0, "24")
            .set_TextMatrix(13, 0, "24")
            .set_TextMatrix(14, 0, "24")
            .set_TextMatrix(15, 0, "24")
            .set_TextMatrix(16, 0, "24")
            .set_TextMatrix(17, 0, "24")
            .set_TextMatrix(18, 0, "24")

            .set_TextMatrix(19, 1, "FİYAT FARKI FORMÜLÜ                           F = An x B x (Pn - 1)")
            .set_TextMatrix(19, 2, "FİYAT FARKI FORMÜLÜ                           F = An x B x (Pn - 1)")
            .set_TextMatrix(19, 3, "FİYAT FARKI FORMÜLÜ                           F = An x B x (Pn - 1)")
            .set_TextMatrix(19, 4, "FİYAT FARKI FORMÜLÜ                           F = An x B x (Pn - 1)")

            .set_TextMatrix(20, 1, "'B'   Katsayısı =")
            .set_TextMatrix(20, 2, "'B'   Katsayısı =")
            .set_TextMatrix(20, 3, "'B'   Katsayısı =")
            ' The B coefficient from bkat goes into (20,4), the only cell of row 20 with different
            ' text, so columns 1 to 3 merge into the caption while column 4 stays on its own.
            .set_TextMatrix(20, 4, bkat)
            .set_TextMatrix(20, 0, "4")
            ' Row 21 leaves column 4 unwritten beside the merged caption for the amount due.
            .set_TextMatrix(21, 1, "Bu Hakediş Ödenecek Fiyat Farkı =")
            .set_TextMatrix(21, 2, "Bu Hakediş Ödenecek Fiyat Farkı =")
            .set_TextMatrix(21, 3, "Bu Hakediş Ödenecek Fiyat Farkı =")
            .set_MergeRow(0, True)
            .set_MergeRow(1, True)
            .set_MergeRow(2, True)
            .set_MergeRow(4, True)
            .set_MergeRow(5, False)
            .set_MergeRow(6, False)
            .set_MergeRow(7, False)
            .set_MergeRow(8, False)
            .set_MergeRow(9, True)
            .set_MergeRow(10, True)
            .set_MergeRow(11, False)
            .set_MergeRow(12, False)
            .set_MergeRow(13, False)
            .set_MergeRow(14, False)
            .set_MergeRow(15, False)
            .set_MergeRow(16, False)
            .set_MergeRow(17, False)
            .set_MergeRow(18, False)
            .set_MergeRow(19, True)
            .set_MergeRow(20, True)
            .set_MergeRow(21, True)

            .RowHeightMin = 600
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 2770)
            .set_ColWidth(2, 2770)
            .set_ColWidth(3, 2770)
            .set_ColWidth(4, 2770)
            ' Alignment 4 centres the text horizontally and vertically, where the cover sheet used
            ' 1, left and vertically centred.
            .set_ColAlignment(1, 4)
            .set_ColAlignment(2, 4)
            .set_ColAlignment(3, 4)
            .set_ColAlignment(4, 4)
            ' Every row is first set to 650, and then the four banner rows 2, 4, 10 and 19 are
            ' lowered to 480.
            For i = 0 To .Rows - 1 'Satır yükseklikleri

                .set_RowHeight(i, 650)
            Next
            .set_RowHeight(2, 480)
            .set_RowHeight(4, 480)
            .set_RowHeight(10, 480)
            .set_RowHeight(19, 480)
        End With

        ' Grid2 is resized to 22 x 6 to take the saved inner sheet, birimicsayfa plus the current
        ' number, through file 47. There is no Err check and no fallback to the previous number
        ' here; without the file, Grid2 stays cleared and A is blank.
        With AxMSFlexGrid2   'birimicsayfam deki toplam tutar alınacak
            .Clear()
            .Cols = 6
            .Rows = 22
            Dim dosyatext As String
            dosyatext = ""

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimicsayfa" & comboBox1.Text) <> "" Then
                FileOpen(47, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimicsayfa" & comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                While Not EOF(47)
                    Input(47, dosyatext)
                End While
                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = dosyatext
                FileClose(47)
            End If
        End With
        ' Amount A is copied as plain, unformatted text from cell (21,5), the last row and column
        ' of the pasted block.
        AxMSFlexGrid1.set_TextMatrix(1, 1, AxMSFlexGrid2.get_TextMatrix(21, 5))


        ' Grid4, 22 x 5 like Grid1, receives the saved price-difference entries from
        ' birimfiyatfark plus the number, read through file 110.
        With AxMSFlexGrid4
            .Clear()
            .Cols = 5
            .Rows = 22
            Dim dosyatext As String
            dosyatext = ""
            Dim birimfiyatfark As String
            birimfiyatfark = "birimfiyatfark"
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & birimfiyatfark & comboBox1.Text) <> "" Then
                FileOpen(110, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & birimfiyatfark & comboBox1.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                While Not EOF(110)
                    Input(110, dosyatext)
                End While
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = dosyatext
                FileClose(110)
                ' Hakbirimmalfarksayfam gets True when the data came from the current number's
                ' file and False when it came from the previous number's file.
                Call Hakbirimmalfarksayfam(True)
            End If
            ' Fallback example: comboBox1 = "4" with no birimfiyatfark4 file reads birimfiyatfark3
            ' instead.
            If Trim(dosyatext) = "" And Val(comboBox1.Text) > 1 Then
                Dim ilay As Byte = Val(comboBox1.Text) - 1
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & birimfiyatfark & ilay.ToString) <> "" Then
                    FileOpen(110, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & birimfiyatfark & ilay.ToString, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                    While Not EOF(110)
                        Input(110, dosyatext)
                    End While
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                    AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                    AxMSFlexGrid4.Clip = dosyatext
                    FileClose(110)
                    Call Hakbirimmalfarksayfam(False)
                End If
            End If
        End With

        ' Hakbirimmalfarkhesap runs once A is in (1,1) and any saved entries have been handed
        ' over, and it also runs when no file was loaded.
        Call Hakbirimmalfarkhesap()

        AxMSFlexGrid1.Visible = True
        Birim_Malfiyfark.Enabled = False
        Birim_Malfiyfark.BackColor = Color.LightGray
    End Sub

End Class
