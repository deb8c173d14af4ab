' Handles the Nakliyeler button: it rebuilds the main grid as a column of identical fifteen-row
' labelled blocks, loads a saved summary into a helper grid to fill ComboBox3, and loads saved
' data for the current number into a second grid. It then calls Nakliyehaktar, Nakliyehesap and
' Nakliyehaktarpoz in that order, with AxMSFlexGrid1 made visible before the last. Any runtime
' error after setup goes to one handler that closes file numbers 100 and 101. On success the
' button disables itself.
Imports System
Imports System.Data.OleDb
Imports System.Data.SQLite

Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub Nakliyeler_Click(sender As Object, e As EventArgs) Handles Nakliyeler.Click
        Call Sonkaydet()
        Call Dugme_Kullan()
        ' When bilgisayar_sec is "KULLANICI", the rest runs only if Agbag leaves bagyokdevam True;
        ' otherwise nothing below changes.
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If Not bagyokdevam Then Exit Sub
        End If
        ' These arrays are reset to two elements and both counters to -1, discarding entries
        ' recorded before this rebuild.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' From here on any runtime error stops the rebuild, closes the data files and is
        ' reported.
        On Error GoTo Nakliye_Hata
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        ' Appends to the title text rather than replacing it.
        textBox1.Text += " /Nakliyeler"

        Call Text1_yazibuyuk(textBox1, True)


        With AxMSFlexGrid1
            .Clear()
            .Cols = 5
            ' Row 0 is fixed, and each block uses 15 rows, so 2250 data rows hold exactly 150
            ' blocks. The last block starts at 1 + 149 × 15 = 2236 and ends at 2250.
            .Rows = 2251
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictRows
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .RowHeightMin = 600

            ' Gives every row a base height; the block loop below raises or lowers chosen rows.
            For kze = 1 To .Rows - 1
                .RowHeight(kze) = 480
            Next kze
            Dim sıra As Integer
            For kze = 1 To .Rows - 1
                ' Counts blocks, so headers read "NAK.ANALİZİ- 1" through "NAK.ANALİZİ- 150".
                sıra += 1
                .TextMatrix(kze, 1) = "NAK.ANALİZİ- " & sıra
                ' Columns 2 to 4 get identical text so that, with MergeRow set on this row below,
                ' they merge into one header cell.
                .TextMatrix(kze, 2) = "İNŞAAT KALEMLERİ NAKLİYE ANALİZİ                             "
                .TextMatrix(kze, 3) = "İNŞAAT KALEMLERİ NAKLİYE ANALİZİ                             "
                .TextMatrix(kze, 4) = "İNŞAAT KALEMLERİ NAKLİYE ANALİZİ                             "
                ' Column 0 is only 10 twips wide, so these tags are stored in the grid but
                ' practically hidden.
                .TextMatrix(kze + 1, 0) = "m"
                .TextMatrix(kze + 1, 1) = "Malzeme Adı:"
                .TextMatrix(kze + 1, 3) = "Ölçü birimi:"
                .RowHeight(kze + 1) = 800

                .TextMatrix(kze + 2, 0) = "m"
                .TextMatrix(kze + 2, 1) = "Rayiçno:"
                .TextMatrix(kze + 2, 3) = "Malzeme Miktarı:"

                .TextMatrix(kze + 3, 1) = " "
                .TextMatrix(kze + 3, 2) = " "
                .TextMatrix(kze + 3, 3) = " "
                .TextMatrix(kze + 3, 4) = " "
                .RowHeight(kze + 3) = 400

                .TextMatrix(kze + 4, 0) = "ma"
                .TextMatrix(kze + 4, 1) = "G= M. Yoğunluk:"
                .TextMatrix(kze + 4, 3) = "Nerden taşınacağı:"
                ' Setting Row and Col first makes CellBackColor apply to that single cell.
                .Col = 4
                .Row = kze + 4
                .CellBackColor = Color.AntiqueWhite

                .TextMatrix(kze + 5, 0) = "ma"
                .TextMatrix(kze + 5, 1) = "M= Mesafe(metre):"
                .TextMatrix(kze + 5, 3) = "Pls.boru-kaneletmi:"
                .Col = 4
                .Row = kze + 5
                .CellBackColor = Color.AntiqueWhite

                .TextMatrix(kze + 6, 0) = "ma"
                .TextMatrix(kze + 6, 1) = "K= Katsayısı:"
                .TextMatrix(kze + 6, 3) = "Kazı malzemesimi:"
                .Col = 4
                .Row = kze + 6
                .CellBackColor = Color.AntiqueWhite

                .TextMatrix(kze + 7, 0) = "ma"
                .TextMatrix(kze + 7, 1) = "A= Zorluk katsayısı:"
                .TextMatrix(kze + 7, 3) = "F= Formül:"
                .TextMatrix(kze + 8, 0) = "mam"
                .TextMatrix(kze + 8, 1) = "Yük.+ Boş.+ İstif:"
                .RowHeight(kze + 8) = 700
                .Col = 2
                .Row = kze + 8
                .CellBackColor = Color.AntiqueWhite

                .TextMatrix(kze + 9, 1) = " "
                .TextMatrix(kze + 9, 2) = " "
                .TextMatrix(kze + 9, 3) = " "
                .TextMatrix(kze + 9, 4) = " "
                .RowHeight(kze + 9) = 400


                ' The same caption goes into columns 1 to 3 so the merge spans them, leaving
                ' column 4 apart from it.
                For I As Byte = 1 To 3
                    .TextMatrix(kze + 10, I) = "Birim Formül Sonucu + Yükleme Boşaltma İstif =   "
                    .TextMatrix(kze + 11, I) = "Birim Sonuç x Malzeme Miktarı =   "
                    .TextMatrix(kze + 12, I) = "% 25 Müteahhit Karı ve Genel Giderler =   "
                    .TextMatrix(kze + 13, I) = "GENEL TOPLAM =   "

                Next
                .TextMatrix(kze + 14, 1) = " "
                .TextMatrix(kze + 14, 2) = " "
                .TextMatrix(kze + 14, 3) = " "
                .TextMatrix(kze + 14, 4) = " "
                .RowHeight(kze + 14) = 600

                ' Together with the loop's own step of 1, this advances kze by 15 to the next
                ' block start.
                kze += 14
            Next kze

            .RowHeight(0) = 10
            .ColWidth(0) = 10
            .ColWidth(1) = 2200
            ' In MSFlexGrid, 7 is right-centre alignment and 4 is centre-centre.
            .ColAlignment(1) = 7
            .ColWidth(2) = 4200
            .ColAlignment(2) = 4
            .ColWidth(3) = 2100
            .ColAlignment(3) = 4
            .ColWidth(4) = 2600
            .ColAlignment(4) = 4

            ' Uses the same 15-row stepping as the fill loop, so the merge flags land on each
            ' block's header, spacer and total rows.
            For kze = 1 To .Rows - 1
                .MergeRow(kze) = True
                .MergeRow(kze + 3) = True
                .MergeRow(kze + 9) = True
                .MergeRow(kze + 10) = True
                .MergeRow(kze + 11) = True
                .MergeRow(kze + 12) = True
                .MergeRow(kze + 13) = True
                .MergeRow(kze + 14) = True
                kze += 14
            Next kze

            Dim yoluson As String = ""
            ' The summary file name is "insaatbirimicmal" followed by the text of comboBox1, e.g.
            ' "insaatbirimicmal3".
            Dim dosyaadi As String = "insaatbirimicmal"
            dosyaadi += comboBox1.Text

            If mukayeselimi = False Then
                birmiki = False
            Else
                birmiki = True
            End If
            Dim deger As Double
            ' Chooses which contract amount goes into the title, based on mukayeselimi.
            If birmiki = False Then
                deger = ilksozbed
            Else
                deger = sonsozbed
            End If
            ' For example, 1234567.5 is shown as 1,234,567.5, with separators taken from the
            ' current culture.
            textBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " Nakliyeler /sözleşme bedeli:" & deger.ToString("###,###,##0.##")

            ComboBox3.Items.Clear()
            ComboBox3.Text = ""

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 12
            yoluson = ""
            ' Dir returns an empty string when the file is absent, so the helper grid stays
            ' cleared.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, FileAttribute.Normal) <> "" Then
                FileOpen(101, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, OpenMode.Input, OpenAccess.Read)
                Do While EOF(101) = False
                    ' Each Input overwrites yoluson, so Clip receives the last field read. Clip
                    ' pastes tab-separated columns and line-separated rows into the selection
                    ' starting at row 1, column 1.
                    Input(101, yoluson)
                Loop
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = yoluson
                FileClose(101)
            End If

            For satir As Integer = 1 To AxMSFlexGrid4.Rows - 1

                ' Rows whose column 2 is empty or begins with "NAK.ANALİZİ-" are skipped. Each
                ' remaining row becomes one entry joining columns 2, 3, 6 and 4 with " - ".
                If Not Trim(AxMSFlexGrid4.TextMatrix(satir, 2)) = "" And Not Mid(Trim(AxMSFlexGrid4.TextMatrix(satir, 2)), 1, 12) = "NAK.ANALİZİ-" Then
                    ComboBox3.Items.Add(AxMSFlexGrid4.TextMatrix(satir, 2) & " - " & AxMSFlexGrid4.TextMatrix(satir, 3) & " - " & AxMSFlexGrid4.TextMatrix(satir, 6) & " - " & AxMSFlexGrid4.TextMatrix(satir, 4))

                End If
            Next satir


        End With

        With AxMSFlexGrid2
            .Clear()
            .Rows = 2401
            .Cols = 5
            Dim yoluson As String = ""
            ' Loads the grid from "nakliye" plus the comboBox1 text, e.g. "nakliye3".
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\nakliye" & comboBox1.Text, FileAttribute.Normal) <> "" Then
                FileOpen(100, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\nakliye" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                Do While EOF(100) = False
                    Input(100, yoluson)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = yoluson
                FileClose(100)
            End If
            ' If nothing was loaded, either because the file is missing or because it is empty,
            ' and the number is above 1, the previous number's file is used. For example, "3"
            ' falls back to "nakliye2". CByte raises an overflow for values above 256, which jumps
            ' to the error handler.
            If Trim(yoluson) = "" And Val(comboBox1.Text) > 1 Then
                Dim I As Byte = CByte(Val(comboBox1.Text) - 1)
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\nakliye" & I.ToString, FileAttribute.Normal) <> "" Then
                    FileOpen(100, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\nakliye" & I.ToString, OpenMode.Input, OpenAccess.Read)
                    Do While EOF(100) = False
                        Input(100, yoluson)
                    Loop
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = yoluson
                    FileClose(100)
                End If
            End If
            ' Restores the scroll position saved in Topunun(18); a zero or negative value starts
            ' at row 1.
            If Topunun(18) > 0 Then
                .TopRow = Topunun(18)
            Else
                .TopRow = 1
            End If

            ' The grids are filled before these calls run, so they see the rebuilt template and
            ' the loaded data.
            Call Nakliyehaktar()
            Call Nakliyehesap()

            AxMSFlexGrid1.Visible = True
            Call Nakliyehaktarpoz()
        End With

        ' Disabling the button stops this rebuild from running again until something re-enables
        ' it.
        Nakliyeler.Enabled = False
        Nakliyeler.BackColor = Color.LightGray

        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True

        ' Without this exit, a successful run would fall through into the error handler.
        Exit Sub
Nakliye_Hata:
        ' Both file numbers are closed, because the error may occur while either file is open.
        FileClose(100)
        FileClose(101)
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

End Class
