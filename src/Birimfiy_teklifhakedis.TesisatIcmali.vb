' Fills the summary grid shown by the Tesisatmetrajicmali button. The handler first saves pending
' changes and, in KULLANICI mode, checks a connection flag before going on. It then lays out
' AxMSFlexGrid1 and loads item rows for the payment number in comboBox1 into it. Item rows for the
' previous number go into AxMSFlexGrid3, with each grid row built from four consecutive 1500-byte
' random records. A recorded sheet is pasted into AxMSFlexGrid4 through Clip before
' Icmal_kalemleri runs over the filled grids.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

#Region "TESISAT HAKEDIS METRAJ İCMALİ"
    Private Sub Tesisatmetrajicmali_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tesisatmetrajicmali.Click
        Sonkaydet()   ' BAŞKA SAYFALARDA DEĞİŞEN BİR ŞEY OLDUYSA ONU KAYDETMEK İÇİN
        Dugme_Kullan()
        ' Only KULLANICI mode calls Agbag, and the handler stops there when Agbag leaves
        ' bagyokdevam False.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' From here, any runtime error jumps to hata_oku. A failed read or grid write closes the
        ' record files, shows the error and ends the handler.
        On Error GoTo hata_oku
        ' The grid is placed at left 2 with width 1070, so it ends at 1072 and panel1 starts just
        ' past its right edge at 1073.
        Width = 1306 : panel1.Left = 1073 : Panel2.Left = 969 : calis_kitap.Left = 1075 : Ana_sayfaam.Left = 1186
        Dim sona, sonb, sonc As String, toplamb As String
        With AxMSFlexGrid1
            ' Of the data columns, the record loops below write only 1, 2, 3 and 8; the headers
            ' for the other columns are set here for later filling.
            .Clear() : .Cols = 12 : .Rows = 525 : .FixedRows = 1 : .FixedCols = 1 : .Height = Height - 145 : .Left = 2 : .Top = 98 : .Width = 1070 : .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever : .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat : .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat : .set_TextMatrix(0, 1, "S.N") : .set_TextMatrix(0, 2, "POZ NO") : .set_TextMatrix(0, 3, "                   İMALATIN ADI") : .set_TextMatrix(0, 4, "BİRİM") : .set_TextMatrix(0, 5, "Teklif Birim Fiyat") : .set_TextMatrix(0, 6, "Toplam İmalat Miktarı") : .set_TextMatrix(0, 7, "Bir Önceki Hak.İmalat Miktarı") : .set_TextMatrix(0, 8, "Bu Hakediş İmalat Miktarı") : .set_TextMatrix(0, 9, "Toplam İmalat Tutarı") : .set_TextMatrix(0, 10, "Bir Önceki Hakediş Tutarı") : .set_TextMatrix(0, 11, "Bu Hakediş Tutarı")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            ' Fonts up to 10 points get 500-unit rows and larger fonts get 600, so bigger text in
            ' TextBox5 still fits each row.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1 : .set_RowHeight(kze, 500) : Next kze
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1 : .set_RowHeight(kze, 600) : Next kze
            End If
            .set_RowHeight(0, 700) : .set_ColWidth(0, 10) : .set_ColWidth(1, 450) : .set_ColAlignment(1, 4) : .set_ColWidth(2, 1450) : .set_ColAlignment(2, 4) : .set_ColWidth(3, 3450) : .set_ColAlignment(3, 1) : .set_ColWidth(4, 650) : .set_ColAlignment(4, 4) : .set_ColWidth(5, 1300) : .set_ColAlignment(5, 4) : .set_ColWidth(6, 1400) : .set_ColAlignment(6, 4) : .set_ColWidth(7, 1400) : .set_ColAlignment(7, 4) : .set_ColWidth(8, 1400) : .set_ColAlignment(8, 4) : .set_ColWidth(9, 1400) : .set_ColAlignment(9, 4) : .set_ColWidth(10, 1400) : .set_ColAlignment(10, 4) : .set_ColWidth(11, 1400) : .set_ColAlignment(11, 4)
            Dim zs As Int32, dosya_ismi, ksteklifcix As String
            sona = "" : sonb = "" : sonc = "" : toplamb = "" : dosya_ismi = "" : kze = 0
            ' ----------------------------------------------------------------------------------------
            If mukayeselimi = False Then
                dosya_ismi = "purtesbir.met" : birmiki = False  ' ORİJİNAL KAYIT
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        dosya_ismi = "purtesbirmuk.met" : birmiki = True
                    ElseIf hakno > 0 Then
                        dosya_ismi = "purtesbir.met" : birmiki = False  ' ORİJİNAL KAYIT
                    End If
                Else
                    If mukno > Val(comboBox1.Text) Then
                        dosya_ismi = "purtesbir.met" : birmiki = False  ' ORİJİNAL KAYIT
                    Else
                        dosya_ismi = "purtesbirmuk.met" : birmiki = True  ' MUKAYESE KAYIT
                    End If
                End If
            End If
            Dim sozbed As Double
            ' The contract amount shown in the caption follows the same choice: ilksozbed goes
            ' with the original file and sonsozbed with the comparison file.
            If birmiki = False Then sozbed = ilksozbed Else sozbed = sonsozbed
            textBox1.Text = textBox1.Text & " /" & comboBox1.Text & " ve " & comboBox2.Text & " tesisat hakediş metraj icmali(birim fiyat) /sözleşme bedeli:" & sozbed.ToString("###,###,##0.##") : Text1_yazibuyuk(textBox1, True)
            ' AxMSFlexGrid3 keeps the previous payment's rows. Plain records fill it from row 1
            ' and form records from row 526, so it needs twice the 525 rows of the main grid.
            AxMSFlexGrid3.Clear() : AxMSFlexGrid3.Rows = 1050 : AxMSFlexGrid3.Cols = 5   ' TUTANAKTA DAHA FAZLA KALEM VARSA SAYI ARTTIR.
            ' ----------------------------------------------------------------    SİHİRBAZ KODU   ---------------------
            ' ksteklifhaktes  METRAJ BEDELLERİNİN BULUNDUĞU ITEM VERİLERİ
            ksteklifcix = "ksteklifhaktes" : ksteklifcix = ksteklifcix & comboBox1.Text
            ' The file name joins the prefix with the current number, so comboBox1 "3" opens
            ' ksteklifhaktes3.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ksteklifcix) <> "" Then
                FileOpen(60, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ksteklifcix, OpenMode.Random, OpenAccess.Read, , 1500)
                ' Each grid row takes four consecutive records, so kze runs 1 to 4 for row 1, 5 to
                ' 8 for row 2, and so on. The first record is read only to keep this step; column
                ' 1 shows the running row number zs instead.
                Do Until EOF(60)
                    zs = zs + 1
                    kze += 1 : FileGet(60, sona, kze)
                    .set_TextMatrix(zs, 1, zs)
                    kze += 1 : FileGet(60, sonb, kze)
                    .set_TextMatrix(zs, 2, sonb)
                    kze += 1 : FileGet(60, sonc, kze)
                    .set_TextMatrix(zs, 3, sonc)
                    kze += 1 : FileGet(60, toplamb, kze)
                    .set_TextMatrix(zs, 8, toplamb)
                Loop
                FileClose(60)
            End If
            sona = "" : sonb = "" : sonc = "" : toplamb = "" : kze = 0 : zs = 0
            ' Subtraction binds tighter than &, so comboBox1 "3" gives ksteklifhaktes2, the
            ' previous number's file. All four of its records go into columns 1 to 4 of
            ' AxMSFlexGrid3.
            ksteklifcix = "ksteklifhaktes" : ksteklifcix = ksteklifcix & Val(comboBox1.Text) - 1
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ksteklifcix) <> "" Then
                FileOpen(60, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ksteklifcix, OpenMode.Random, OpenAccess.Read, , 1500)
                Do Until EOF(60)
                    zs = zs + 1
                    kze += 1 : FileGet(60, sona, kze)
                    AxMSFlexGrid3.set_TextMatrix(zs, 1, sona)
                    kze += 1 : FileGet(60, sonb, kze)
                    AxMSFlexGrid3.set_TextMatrix(zs, 2, sonb)
                    kze += 1 : FileGet(60, sonc, kze)
                    AxMSFlexGrid3.set_TextMatrix(zs, 3, sonc)
                    kze += 1 : FileGet(60, toplamb, kze)
                    AxMSFlexGrid3.set_TextMatrix(zs, 4, toplamb)
                Loop
                FileClose(60)
            End If
            ' This loop scans upward for the last row of AxMSFlexGrid1 that has text in any
            ' column, and GoTo leaves yz1 on that row. If every row is blank, the loop ends with
            ' yz1 at 0, one below FixedRows.
            For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
                For yz3 As Byte = 1 To AxMSFlexGrid1.Cols - 1
                    If Trim(AxMSFlexGrid1.get_TextMatrix(yz1, yz3)) <> "" Then GoTo son_dolu_satir
                Next yz3
            Next yz1
son_dolu_satir:
            ' ------------ KAYDOLAN MİKTAR YERİNE BU HAKEDİŞ MİKTARINI YAZMA       SİHİRBAZ İCMAL İLE DOĞRUDAN İLGİSİ YOKTUR 
            sona = "" : sonb = "" : sonc = "" : toplamb = "" : kze = 0 : zs = yz1   ' burda kz yerine zs kullanıyoruz. SİHİRBAZ KODUNA KARIŞMASIN
            ksteklifcix = "ksteklifhaktesform" : ksteklifcix = ksteklifcix & comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ksteklifcix) <> "" Then
                FileOpen(67, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ksteklifcix, OpenMode.Random, OpenAccess.Read, , 1500)
                Do Until EOF(67)
                    zs += 1
                    kze += 1 : FileGet(67, sona, kze)
                    AxMSFlexGrid1.set_TextMatrix(zs, 1, zs)
                    kze += 1 : FileGet(67, sonb, kze)
                    AxMSFlexGrid1.set_TextMatrix(zs, 2, sonb)
                    kze += 1 : FileGet(67, sonc, kze)
                    AxMSFlexGrid1.set_TextMatrix(zs, 3, sonc)
                    kze += 1 : FileGet(67, toplamb, kze)
                    AxMSFlexGrid1.set_TextMatrix(zs, 8, toplamb)
                Loop
                FileClose(67)
            End If
            ' zs starts at 525, so the previous number's form records land in rows 526 onward of
            ' AxMSFlexGrid3, after the area used by the plain records.
            sona = "" : sonb = "" : sonc = "" : toplamb = "" : kze = 0 : zs = 525
            ksteklifcix = "ksteklifhaktesform" : ksteklifcix = ksteklifcix & Val(comboBox1.Text) - 1
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ksteklifcix) <> "" Then
                FileOpen(67, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & ksteklifcix, OpenMode.Random, OpenAccess.Read, , 1500)
                Do Until EOF(67)
                    zs += 1
                    kze += 1 : FileGet(67, sona, kze)
                    AxMSFlexGrid3.set_TextMatrix(zs, 1, sona)
                    kze += 1 : FileGet(67, sonb, kze)
                    AxMSFlexGrid3.set_TextMatrix(zs, 2, sonb)
                    kze += 1 : FileGet(67, sonc, kze)
                    AxMSFlexGrid3.set_TextMatrix(zs, 3, sonc)
                    kze += 1 : FileGet(67, toplamb, kze)
                    AxMSFlexGrid3.set_TextMatrix(zs, 4, toplamb)
                Loop
                FileClose(67)
            End If
            ' MALZEME MİKTAR EKLEMESİ BİTTİ
            ' --------------------------------------------------------------------- TUTANAK METRAJI ACILIYOR FORM
            AxMSFlexGrid4.Clear() : AxMSFlexGrid4.Rows = 525 : AxMSFlexGrid4.Cols = 9  ' TUTANAK YETERLİ GELMEZSE SAYIYI ARTIR.
            sona = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_ismi) <> "" Then
                FileOpen(37, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_ismi, OpenMode.Input, OpenAccess.Read)
                ' Input is repeated until end of file, so only the last field read stays in sona.
                Do Until EOF(37)
                    Input(37, sona)
                Loop
                ' The selection covers rows 1 to 524 and columns 1 to 8. Clip then splits the
                ' assigned string at tabs into columns and at carriage returns into rows.
                AxMSFlexGrid4.Col = 1 : AxMSFlexGrid4.Row = 1 : AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1 : AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Sayi_Yazi(sona) : FileClose(37)
            End If
            Icmal_kalemleri()  'sihirbaz tarafında toplamlar bu yordam ile hesaplanıyor... Kullanıcı düzeltmesi sonrası kaldığı yerden yapacak..
            ' The button is disabled and greyed while the finished summary is shown.
            Tesisatmetrajicmali.Enabled = False : Tesisatmetrajicmali.BackColor = Color.LightGray : AxMSFlexGrid1.Visible = True
            ' A positive Topunun(9) becomes the first visible row; zero or less shows row 1.
            If Topunun(9) > 0 Then
                AxMSFlexGrid1.TopRow = Topunun(9)
            Else
                AxMSFlexGrid1.TopRow = 1
            End If
        End With
        ' Exit Sub keeps the normal path from falling through into the error block below.
        Exit Sub
hata_oku:
        FileClose(60, 67, 37)
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub
#End Region
End Class
