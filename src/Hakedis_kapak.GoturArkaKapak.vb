' Builds the back summary page of a lump-sum progress payment in AxMSFlexGrid1 when the button is
' clicked. It first runs an optional connection check, saves, and clears the undo and redo
' buffers. Then it lays out the labelled rows A to H and the signature rows, and loads saved files
' for the payment number in ComboBox3 into AxMSFlexGrid2, 3 and 4. Totals from those grids become
' A, B and D in column 3, and the previous payment's back page supplies D. Hakbirimarkahesap then
' runs on the filled grids, currency icons are drawn, and the button is disabled.
Imports System.Math
Imports System.ComponentModel
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    Private Sub Gotur_hakarkakap_Click(sender As System.Object, e As System.EventArgs) Handles Gotur_hakarkakap.Click
        ' In "KULLANICI" mode, Agbag runs first, and the handler stops unless bagyokdevam is True
        ' afterwards.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If Not bagyokdevam Then
                Exit Sub
            End If
        End If
        Sonkaydet()
        Dugme_Kullan()
        ' ReDim without Preserve throws away the old undo and redo entries and leaves two slots
        ' each, so history from the previous grid contents is not kept.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' From here on, every runtime error is skipped and execution goes on with the next
        ' statement, so an unreadable file or a bad number leaves the affected cell or value as it
        ' was.
        On Error Resume Next
        ' The grid spans x=2 to 767, so panels moved to x=827 sit to its right, and Calis_Kitap
        ' and Ana_Sayfam are placed 48 further right.
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 827
        Panel3.Left = 827

        Calis_Kitap.Left = 827 + 48
        Ana_Sayfam.Left = 827 + 48
        ' This appends to whatever the title already holds. ComboBox3 is the payment number, as
        ' its value minus one selects the previous payment's file below.
        textBox1.Text = textBox1.Text + " /işine ait " + ComboBox3.Text +
                        " ve " + ComboBox4.Text + " hakediş son sayfa (Götürü Bedel)"
        Text1_yazibuyuk(textBox1, True)

        ' Row 0 and column 0 are fixed and shrunk to 10 twips, so they are effectively hidden.
        ' Column 0 carries the "2" and "1" markers set further down.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 4
            .Rows = 26
            .FixedRows = 1
            .FixedCols = 1
            .Height = (Me.Height) - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeFree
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
            .TextMatrix(8, 2) = " KDV si (%) = " & kdv
            .TextMatrix(9, 1) = "   G"
            .TextMatrix(9, 2) = " Tahakkuk Tutarı:"
            ' The same text goes in every cell of row 10, so MergeRow with flexMergeFree joins
            ' them into one heading. Rows 5, 23 and 24 work the same way, while row 25 merges only
            ' columns 1 and 2 because column 3 differs.
            .TextMatrix(10, 1) = "       KESİNTİLER VE MAHSUPLAR"
            .TextMatrix(10, 2) = "       KESİNTİLER VE MAHSUPLAR"
            .TextMatrix(10, 3) = "       KESİNTİLER VE MAHSUPLAR"
            .TextMatrix(11, 1) = "   a)"
            .TextMatrix(11, 2) = " Gelir / Kurumlar Vergisi E x % ..."
            .TextMatrix(12, 1) = "   b)"
            .TextMatrix(12, 2) = " Damga Vergisi: E x % " & " " & damgav
            .TextMatrix(13, 1) = "   c)"
            .TextMatrix(13, 2) = " KDV Tevkifatı: F x " & " " & kdvtev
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

            .ColAlignment(1) = 1
            .ColAlignment(2) = 1
            .ColAlignment(3) = 4
            .TextMatrix(1, 0) = "2"
            .TextMatrix(8, 0) = "2"
            ' Marker "2" goes on rows 1 to 20 except heading row 10. Rows 21 to 23 get no marker.
            ' Every row 1 to 22 starts at height 500, and the lines after the loop override
            ' individual rows.
            For i = 1 To 22
                If i < 21 And i <> 10 Then .TextMatrix(i, 0) = "2"
                .RowHeight(i) = 500
            Next i
            .TextMatrix(24, 0) = "1"
            .TextMatrix(25, 0) = "1"
            .RowHeight(0) = 10
            .RowHeight(5) = 300
            .RowHeight(10) = 450
            .RowHeight(23) = 450
            .RowHeight(24) = 2600
            .RowHeight(25) = 1500
        End With

        ' Input reads one delimited field per call, and the loop overwrites dtxt2 each time, so
        ' only the last field read reaches Clip. Clip then pastes its tab- and CR-separated text
        ' into the block that starts at cell (1,1).
        With AxMSFlexGrid2
            .Clear()
            .Cols = 6
            .Rows = 22
            Dim dtxt2 As String = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" _
                   & "goturicsayfa" & ComboBox3.Text) <> "" Then
                FileOpen(115, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi _
                       & "\goturicsayfa" & ComboBox3.Text, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(115)
                    Input(115, dtxt2)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = dtxt2
                FileClose(115)
            End If
            ' Cell (21,5) of this grid becomes A. For example, 1234567.5 is formatted as
            ' "1,234,567.5".
            If IsNumeric(.TextMatrix(21, 5)) Then AxMSFlexGrid1.TextMatrix(2, 3) = (CDbl(.TextMatrix(21, 5))).ToString("###,###,##0.##")
        End With
        With AxMSFlexGrid3
            .Clear()
            .Cols = 5
            .Rows = 22
            Dim dtxt2 As String = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" _
                   & "goturfiyatfark" & ComboBox3.Text) <> "" Then
                FileOpen(117, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi _
                       & "\goturfiyatfark" & ComboBox3.Text, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(117)
                    Input(117, dtxt2)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = dtxt2
                FileClose(117)
            End If
            ' Cell (21,4) of the price difference grid becomes B.
            If IsNumeric(.TextMatrix(21, 4)) Then AxMSFlexGrid1.TextMatrix(3, 3) = (CDbl(.TextMatrix(21, 4))).ToString("###,###,##0.##")
        End With
        ' The 52 rows hold two pages: the current back page from row 1, and the previous payment's
        ' page from row 26. Hakbirimarkasayfam(True) runs only when the current file exists.
        With AxMSFlexGrid4
            .Clear()
            .Cols = 4
            .Rows = 52
            Dim dtxt2 As String = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" _
                   & "goturarkasayfa" & ComboBox3.Text) <> "" Then
                FileOpen(118, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi _
                       & "\goturarkasayfa" & ComboBox3.Text, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(118)
                    Input(118, dtxt2)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = dtxt2
                FileClose(118)
                Hakbirimarkasayfam(True)
            End If
            ' For payment "3", onceki_hakedis is 2, so goturarkasayfa2 is pasted into rows 26 to
            ' 51. Its cell (29,3) then becomes D. Payment 1 has no predecessor, so D stays empty.
            If Val(ComboBox3.Text) > 1 Then
                Dim onceki_hakedis = CByte(Val(ComboBox3.Text) - 1)
                Dim dtxt3 As String = ""
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" _
                       & "goturarkasayfa" & onceki_hakedis.ToString) <> "" Then
                    FileOpen(118, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi _
                           & "\goturarkasayfa" & onceki_hakedis.ToString, OpenMode.Input, OpenAccess.Read)
                    Do Until EOF(118)
                        Input(118, dtxt3)
                    Loop

                    .Col = 1
                    .Row = 26
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = dtxt3
                    FileClose(118)
                    If IsNumeric(.TextMatrix(29, 3)) Then AxMSFlexGrid1.TextMatrix(6, 3) = (CDbl(.TextMatrix(29, 3))).ToString("###,###,##0.##")
                    ' dtxt2 here is this block's variable, and it is still empty when the current
                    ' file was missing or held nothing. In that case Hakbirimarkasayfam(False)
                    ' runs instead of the True call.
                    If Trim(dtxt2) = "" Then
                        Hakbirimarkasayfam(False)
                    End If
                End If
            End If
        End With
        ' This runs only after all four grids are filled, so it sees A, B and D in column 3.
        Hakbirimarkahesap()
        With AxMSFlexGrid1
            ' "TL" or blank picks image 0, "$" picks 1 and "€" picks 2. Any other symbol leaves
            ' simgesay at its earlier value.
            If semisye(0) = "TL" Or Trim(semisye(0)) = "" Then
                simgesay = 0
            ElseIf semisye(0) = "$" Then
                simgesay = 1
            ElseIf semisye(0) = "€" Then
                simgesay = 2
            End If
            ' Only rows whose column 3 has a nonzero Val get the icon. Val stops at the first
            ' comma, so "1,234,567.5" gives 1 and still counts, while blank or "0" gives no icon.
            For j As Byte = 2 To 22
                If Val(.TextMatrix(j, 3)) <> 0 Then
                    .Row = j
                    .Col = 3
                    .CellPicture = imageList1.Images(simgesay)
                    .CellPictureAlignment = 7
                End If
            Next j
        End With

        ' Disabling and greying the button stops a second click from appending to the title again
        ' and rebuilding the page.
        AxMSFlexGrid1.Visible = True
        Gotur_hakarkakap.Enabled = False
        Gotur_hakarkakap.BackColor = Color.LightGray

    End Sub
End Class
