' Lays out and fills a price-difference sheet on the form when the Gotur_Malzmfiyfark button is
' clicked, then disables that button. The handler runs in a fixed order: an optional guard,
' Sonkaydet and Dugme_Kullan, resetting the shared arrays and counters, widening the form, writing
' the fixed captions and formula rows into AxMSFlexGrid1, loading saved text into AxMSFlexGrid2
' and AxMSFlexGrid4 from files named after ComboBox3, and finally calling Hakbirimmalfarkhesap.
' The value in AxMSFlexGrid1 cell (1,1) comes from the AxMSFlexGrid2 load. So that load must come
' before the calculation call.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    Private Sub Gotur_Malzmfiyfark_Click(sender As Object, e As EventArgs) Handles Gotur_Malzmfiyfark.Click
        ' Only in the "KULLANICI" mode is Agbag called first. If it leaves bagyokdevam False, the
        ' handler stops before anything is saved, reset or redrawn.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        Sonkaydet()
        Dugme_Kullan()
        ' Each of these six form-level arrays is reallocated with indexes 0 and 1, and its old
        ' contents are dropped. The two counters are set to -1, so they start empty for the new
        ' sheet.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1

        ' From here on, any statement that raises an error is skipped and execution continues with
        ' the next one. This covers a missing control, a failed FileOpen or a bad conversion.
        On Error Resume Next

        ' Pencereyi şekillendiriyor
        Me.Width = 1060
        panel1.Left = 827 : Panel2.Left = 827 : Panel3.Left = 827
        Calis_Kitap.Left = 875 : Ana_Sayfam.Left = 875
        ' The caption is appended to whatever textBox1 already holds, using the current ComboBox3
        ' and ComboBox4 texts.
        textBox1.Text = textBox1.Text + " /işine ait " + ComboBox3.Text + " ve " + ComboBox4.Text + " malzeme fiyat farkı (Götürü Bedel)"
        Text1_yazibuyuk(textBox1, True)
        ' Flexgrid başlık oluşturma, genişlik ve çizgi ayarlarını yapıyoruz.
        ' Ondan sonra başlıkları oluşturup satır ve sütun birleştirme işlemini yapıyoruz. Ve sonrada grid sütun genişliğini yapıyoruz.
        '================================================= Flex grid 1
        With AxMSFlexGrid1
            .Clear()
            .Cols = 5 : .Rows = 22 : .FixedRows = 1 : .FixedCols = 1
            ' The grid height follows the form height, leaving 145 units for the surrounding
            ' controls.
            .Height = Me.Height - 145 : .Left = 2 : .Top = 98 : .Width = 765 : .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat : .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat : .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeFree
            .TextMatrix(0, 1) = "Hakediş Tutarı (A):"
            .TextMatrix(0, 2) = "Avans Mahsubu (Varsa) (B):"
            .TextMatrix(0, 3) = "Fiyat Farkına Esas Tutar An (A - B):"
            ' Columns 3 and 4 carry the same text so that MergeRow(0) joins them into one wide
            ' header cell. The same trick is used in rows 2, 4, 9, 10 and 19–21 below.
            .TextMatrix(0, 4) = "Fiyat Farkına Esas Tutar An (A - B):"
            ' Two identical blank strings let row 1 merge columns 3 and 4 into one empty area.
            .TextMatrix(1, 3) = "  "
            .TextMatrix(1, 4) = "  "
            .TextMatrix(1, 0) = "2"
            .TextMatrix(2, 1) = "GENEL ENDEKSE GÖRE HESAPLANMASI İÇİN GİRİNİZ"
            .TextMatrix(2, 2) = "GENEL ENDEKSE GÖRE HESAPLANMASI İÇİN GİRİNİZ"
            .TextMatrix(2, 3) = "GENEL ENDEKSE GÖRE HESAPLANMASI İÇİN GİRİNİZ"
            .TextMatrix(2, 4) = "GENEL ENDEKSE GÖRE HESAPLANMASI İÇİN GİRİNİZ"
            .TextMatrix(3, 1) = "TEMEL ÜRETİCİ  FİYAT ENDEKSİ (Yİ-ÜFE)="
            .TextMatrix(3, 3) = "GÜNCEL ÜRETİCİ  FİYAT ENDEKSİ (Yİ-ÜFE)="
            .TextMatrix(3, 0) = "24"
            .TextMatrix(4, 1) = "AĞIRLIK ORANLARI TEMSİL KATSAYILARINA GÖRE HESAPLANMASI İÇİN GİRİNİZ"
            .TextMatrix(4, 2) = "AĞIRLIK ORANLARI TEMSİL KATSAYILARINA GÖRE HESAPLANMASI İÇİN GİRİNİZ"
            .TextMatrix(4, 3) = "AĞIRLIK ORANLARI TEMSİL KATSAYILARINA GÖRE HESAPLANMASI İÇİN GİRİNİZ"
            .TextMatrix(4, 4) = "AĞIRLIK ORANLARI TEMSİL KATSAYILARINA GÖRE HESAPLANMASI İÇİN GİRİNİZ"
            .TextMatrix(5, 1) = "İşçilik Ağırlık Oranı (a):"
            .TextMatrix(5, 2) = "Çimento Ağırlık Oranı (b1):"
            .TextMatrix(5, 3) = "Demir Ağırlık Oranı (b2):"
            .TextMatrix(5, 4) = "Akaryakıt Ağırlık Oranı (b3):"
            .TextMatrix(7, 1) = "Diğer katı ve sıvı yakıt Ağırlık Oranı (b4):"
            .TextMatrix(7, 2) = "Ağaç ve mantar ürün Ağırlık Oranı (b5):"
            .TextMatrix(7, 3) = "Diğer Malzemelerin Ağırlık Oranı (b6):"
            .TextMatrix(7, 4) = "Makine ve Ekipman Ağırlık Oranı (c):"
            .TextMatrix(6, 0) = "1234"
            .TextMatrix(8, 0) = "1234"
            .TextMatrix(9, 1) = "Ağırlık Oranları Toplamı:"
            .TextMatrix(9, 2) = "Ağırlık Oranları Toplamı:"
            .TextMatrix(9, 3) = "Ağırlık Oranları Toplamı:"
            .TextMatrix(10, 1) = "Pn=(a x (In/Io) + b1 x (Çn/Ço) + b2 x (Dn/Do) + b3 x (AYn/AYo) + b4 x (Yn/Yo) + b5 x (Kn/Ko) + b6 x (Gn/Go) + c x (Mn/Mo)"
            .TextMatrix(10, 2) = "Pn=(a x (In/Io) + b1 x (Çn/Ço) + b2 x (Dn/Do) + b3 x (AYn/AYo) + b4 x (Yn/Yo) + b5 x (Kn/Ko) + b6 x (Gn/Go) + c x (Mn/Mo)"
            .TextMatrix(10, 3) = "Pn=(a x (In/Io) + b1 x (Çn/Ço) + b2 x (Dn/Do) + b3 x (AYn/AYo) + b4 x (Yn/Yo) + b5 x (Kn/Ko) + b6 x (Gn/Go) + c x (Mn/Mo)"
            .TextMatrix(10, 4) = "Pn=(a x (In/Io) + b1 x (Çn/Ço) + b2 x (Dn/Do) + b3 x (AYn/AYo) + b4 x (Yn/Yo) + b5 x (Kn/Ko) + b6 x (Gn/Go) + c x (Mn/Mo)"
            .TextMatrix(11, 1) = "I0 (İşçilik temel):"
            .TextMatrix(12, 1) = "Ç0 (Metalik olmayan temel):"
            .TextMatrix(13, 1) = "D0 (Demir çelik temel):"
            .TextMatrix(14, 1) = "AY0 (Akaryakıtlar temel):"
            .TextMatrix(15, 1) = "Y0 (Diğer yakıtlar temel):"
            .TextMatrix(16, 1) = "K0 (Ağaç mantar temel):"
            .TextMatrix(17, 1) = "G0 (Diğer malzeme temel):"
            .TextMatrix(18, 1) = "M0 (Makine ekipman temel):"
            .TextMatrix(11, 3) = "In (İşçilik güncel):"
            .TextMatrix(12, 3) = "Çn (Metalik olmayan güncel):"
            .TextMatrix(13, 3) = "Dn (Demir çelik güncel):"
            .TextMatrix(14, 3) = "AYn (Akaryakıtlar güncel):"
            .TextMatrix(15, 3) = "Yn (Diğer yakıtlar güncel):"
            .TextMatrix(16, 3) = "Kn (Ağaç mantar güncel):"
            .TextMatrix(17, 3) = "Gn (Diğer malzeme güncel):"
            .TextMatrix(18, 3) = "Mn (Makine ekipman güncel):"
            .TextMatrix(11, 0) = "24" : .TextMatrix(12, 0) = "24" : .TextMatrix(13, 0) = "24" : .TextMatrix(14, 0) = "24"
            .TextMatrix(15, 0) = "24" : .TextMatrix(16, 0) = "24" : .TextMatrix(17, 0) = "24" : .TextMatrix(18, 0) = "24"
            .TextMatrix(19, 1) = "FİYAT FARKI FORMÜLÜ                           F = An x B x (Pn - 1)"
            .TextMatrix(19, 2) = "FİYAT FARKI FORMÜLÜ                           F = An x B x (Pn - 1)"
            .TextMatrix(19, 3) = "FİYAT FARKI FORMÜLÜ                           F = An x B x (Pn - 1)"
            .TextMatrix(19, 4) = "FİYAT FARKI FORMÜLÜ                           F = An x B x (Pn - 1)"
            .TextMatrix(20, 1) = "'B'   Katsayısı ="
            .TextMatrix(20, 2) = "'B'   Katsayısı ="
            .TextMatrix(20, 3) = "'B'   Katsayısı ="
            ' Only column 4 of row 20 differs from the merged label, so it shows bkat in its own
            ' cell beside the three-column label.
            .TextMatrix(20, 4) = CStr(bkat)
            .TextMatrix(20, 0) = "4"
            .TextMatrix(21, 1) = "Bu Hakediş Ödenecek Fiyat Farkı ="
            .TextMatrix(21, 2) = "Bu Hakediş Ödenecek Fiyat Farkı ="
            .TextMatrix(21, 3) = "Bu Hakediş Ödenecek Fiyat Farkı ="


            ' With flexMergeFree, a row marked True merges neighbouring cells whose text is
            ' identical. Rows 5–8 and 11–18 stay False so each input label keeps its own cell.
            .MergeRow(0) = True : .MergeRow(1) = True : .MergeRow(2) = True : .MergeRow(4) = True : .MergeRow(5) = False
            .MergeRow(6) = False : .MergeRow(7) = False : .MergeRow(8) = False : .MergeRow(9) = True : .MergeRow(10) = True
            .MergeRow(11) = False : .MergeRow(12) = False : .MergeRow(13) = False : .MergeRow(14) = False
            .MergeRow(15) = False : .MergeRow(16) = False : .MergeRow(17) = False : .MergeRow(18) = False : .MergeRow(19) = True
            .MergeRow(20) = True : .MergeRow(21) = True

            .RowHeightMin = 600
            ' Column 0 is only 10 units wide, so the digits written there are effectively hidden.
            ' The four data columns share the remaining 11080 units equally.
            .ColWidth(0) = 10 : .ColWidth(1) = 2770 : .ColWidth(2) = 2770 : .ColWidth(3) = 2770 : .ColWidth(4) = 2770
            ' Alignment value 4 centres the text both vertically and horizontally in the four
            ' visible columns.
            .ColAlignment(1) = 4 : .ColAlignment(2) = 4 : .ColAlignment(3) = 4 : .ColAlignment(4) = 4
            For i = 0 To .Rows - 1
                .RowHeight(i) = 650
            Next i
            ' All rows are first set to 650. Then the four single-line caption rows are reduced to
            ' 480.
            .RowHeight(2) = 480 : .RowHeight(4) = 480 : .RowHeight(10) = 480 : .RowHeight(19) = 480
        End With
        '================================================= Flex grid 2 Formda kullanılan bir flexgriddir.
        With AxMSFlexGrid2
            .Clear()
            .Cols = 6
            .Rows = 22
            Dim Dosyayazisatiri1 As String = ""
            Dim ExcelDosyaAdi1 As String = "goturicsayfa"
            ExcelDosyaAdi1 = ExcelDosyaAdi1 + ComboBox3.Text
            ' Dir returns an empty string when the file is absent. In that case AxMSFlexGrid2
            ' stays cleared and cell (21,5) is blank.
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ExcelDosyaAdi1) <> "" Then
                FileOpen(115, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ExcelDosyaAdi1, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                ' Input reads one field per call, and each read overwrites the variable. Only the
                ' last field in the file survives to be pasted.
                Do Until EOF(115)
                    Input(115, Dosyayazisatiri1)
                Loop
                .Col = 1
                .Row = 1
                ' The selection spans rows 1–21 and columns 1–5. Assigning Clip then pastes the
                ' text into it, with tabs moving to the next column and carriage returns to the
                ' next row.
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Dosyayazisatiri1
                FileClose(115)
            End If
            ' The bottom-right cell of the pasted block becomes the amount (A) shown under the
            ' first header of AxMSFlexGrid1.
            AxMSFlexGrid1.TextMatrix(1, 1) = .TextMatrix(21, 5)
        End With

        '================================================= Flex grid 3
        With AxMSFlexGrid4
            .Clear()
            .Cols = 5
            .Rows = 22
            Dim Dosyayazisatiri1 As String = ""
            Dim ExcelDosyaAdi1 As String = "goturfiyatfark"
            ' The file name is "goturfiyatfark" followed by the ComboBox3 text. For example, "3"
            ' gives goturfiyatfark3.
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ExcelDosyaAdi1 + ComboBox3.Text) <> "" Then
                FileOpen(117, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ExcelDosyaAdi1 + ComboBox3.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                Do Until EOF(117)
                    Input(117, Dosyayazisatiri1)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Dosyayazisatiri1
                FileClose(117)

                ' True is passed when the data came from the file for the current ComboBox3 value.
                Hakbirimmalfarksayfam(True)
            End If
            ' This fallback runs when nothing usable was read, whether the file was missing or its
            ' last field was blank, and the ComboBox3 number is above 1. For example, if ComboBox3
            ' holds "5" and goturfiyatfark5 yields nothing, goturfiyatfark4 is loaded instead.
            If Trim(Dosyayazisatiri1) = "" And Val(ComboBox3.Text) > 1 Then
                Dim aksayfa As Byte = CByte(Val(ComboBox3.Text) - 1)
                If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ExcelDosyaAdi1 + aksayfa.ToString) <> "" Then
                    FileOpen(117, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ExcelDosyaAdi1 + aksayfa.ToString, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                    Do Until EOF(117)
                        Input(117, Dosyayazisatiri1)
                    Loop
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = Dosyayazisatiri1
                    FileClose(117)
                    ' False is passed here, which distinguishes data taken from the previous
                    ' number's file from data taken from the current one.
                    Hakbirimmalfarksayfam(False)
                End If
            End If
        End With
        ' Called after both grids are loaded, so it sees whichever file's contents ended up in
        ' AxMSFlexGrid4.
        Hakbirimmalfarkhesap()
        AxMSFlexGrid1.Visible = True
        ' Disabling and greying the button stops this handler from being run again from the
        ' button. A second run would append the caption to textBox1 again.
        Gotur_Malzmfiyfark.Enabled = False
        Gotur_Malzmfiyfark.BackColor = Color.LightGray
    End Sub

End Class
