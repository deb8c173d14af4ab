Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub Tefrismetrajicmali_Click(sender As System.Object, e As System.EventArgs) Handles Tefrismetrajicmali.Click
        Dim toplam As Integer
        ' These two calls run before the KULLANICI check, so they take effect even when the method
        ' exits early.
        Sonkaydet()
        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            ' In KULLANICI mode the rest runs only if Agbag leaves bagyokdevam True.
            If bagyokdevam = True Then
            Else
                Exit Sub
            End If
        End If

        ' From here on, any runtime error, such as a failing grid assignment, is skipped and the
        ' next statement runs; a saved file that can't be opened or read is reported and ends the
        ' load. The calls above still raise errors normally.
        On Error Resume Next
        Width = 1306
        ' The grid spans Left 2 to 2 + 1070 = 1072, so panel1 at 1073 and calis_kitap at 1075 sit
        ' just to its right inside the 1306-wide form.
        panel1.Left = 1073
        Panel2.Left = 969
        calis_kitap.Left = 1075
        Ana_sayfaam.Left = 1186
        Dim sozbedel As Double

        With AxMSFlexGrid1
            .Clear()
            .Cols = 12
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070

            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat

            .TextMatrix(0, 1) = "S.N"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİM"
            .TextMatrix(0, 5) = "Teklif Birim Fiyat"
            .TextMatrix(0, 6) = "Toplam İmalat Miktarı"
            .TextMatrix(0, 7) = "Bir Önceki Hak.İmalat Miktarı"
            .TextMatrix(0, 8) = "Bu Hakediş İmalat Miktarı"
            .TextMatrix(0, 9) = "Toplam İmalat Tutarı"
            .TextMatrix(0, 10) = "Bir Önceki Hakediş Tutarı"
            .TextMatrix(0, 11) = "Bu Hakediş Tutarı"

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 500
            ' Data rows are 500 twips for fonts up to 10 points and 600 above that. The header row
            ' is set to 700 after this.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 600
                Next
            End If
            .RowHeight(0) = 700
            ' A width of 10 practically hides fixed column 0. Alignment 4 centres a column;
            ' alignment 1 left-aligns it, vertically centred.
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1450
            .ColAlignment(2) = 4
            .ColWidth(3) = 3450
            .ColAlignment(3) = 1
            .ColWidth(4) = 650
            .ColAlignment(4) = 4
            .ColWidth(5) = 1300
            .ColAlignment(5) = 4
            .ColWidth(6) = 1400
            .ColAlignment(6) = 4
            .ColWidth(7) = 1400
            .ColAlignment(7) = 4
            .ColWidth(8) = 1400
            .ColAlignment(8) = 4
            .ColWidth(9) = 1400
            .ColAlignment(9) = 4
            .ColWidth(10) = 1400
            .ColAlignment(10) = 4
            .ColWidth(11) = 1400
            .ColAlignment(11) = 4

            'hakedis imalat kalemleri ıcmal goruluyor ise onceki imalat sonraki miktarı listeniyor
            Dim icmalHaki, icmalPozHaki, icmalImalahaki, icmalMiktarHaki As String
            icmalHaki = ""
            icmalPozHaki = ""
            icmalImalahaki = ""
            icmalMiktarHaki = ""

            Dim mukayesekal_icmal_adi As String
            mukayesekal_icmal_adi = ""
            ' kze must be 0 here so the first FileGet reads record 1. It is reset before each file
            ' for the same reason.
            kze = 0
            ' Picks the comparison variant (purrisbirmuk.met with sonsozbed) or the plain one
            ' (purrisbir.met with ilksozbed). Without comparison it is always plain.
            If mukayeselimi = False Then 'mukekayeli degilse eski mukayeseyi temizleney bu hakedisi yaz
                mukayesekal_icmal_adi = "purrisbir.met"
                birmiki = False
            Else
                If mukno = 0 Then 'teklife gore mukayle edildiyse bu hakediste ilk degerler en bastan listeniyor bir mukayesesiz listeniyor
                    ' hakno is a Byte, so every nonzero value takes the ElseIf branch.
                    If hakno = 0 Then
                        mukayesekal_icmal_adi = "purrisbirmuk.met"
                        birmiki = True
                    ElseIf hakno > 0 Then 'bir sonraki yazdırılıyor yani hakedis kaleminin bir mukayesesiz
                        mukayesekal_icmal_adi = "purrisbir.met"
                        birmiki = False
                    End If

                Else
                    ' mukno 3 with payment "2" gives 3 > 2, so the plain file is used. With
                    ' payment "8", the comparison file is used.
                    If mukno > Val(comboBox1.Text) Then
                        mukayesekal_icmal_adi = "purrisbir.met"
                        birmiki = False
                        '8 numarali hakediste 3.mukayeseyi bir mukayesesize göre yapıyor iseniz
                    Else
                        mukayesekal_icmal_adi = "purrisbirmuk.met"
                        birmiki = True
                    End If
                End If
            End If


            'yapılan sözleşme bedeli bir önceki hakedis, katsayı olmadan
            If birmiki = False Then
                sozbedel = ilksozbed
            Else
                sozbedel = sonsozbed
            End If

            ' This appends to textBox1 rather than replacing it. The format shows 1234567.891 as
            ' 1,234,567.89 with the current culture's separators, and 0 as "0".
            textBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " tefriş-peyzaj hakediş metraj icmali(birim fiyat) /sözleşme bedeli:" & sozbedel.ToString("###,###,##0.##")
            Text1_yazibuyuk(textBox1, True)
            AxMSFlexGrid3.Clear()
            ' The 1050 rows hold two blocks of 525: the previous main records from row 1, and the
            ' previous form records from row 526.
            AxMSFlexGrid3.Rows = 1050
            AxMSFlexGrid3.Cols = 5
            Dim sozlesme As String = "ksteklifhakris"
            sozlesme &= comboBox1.Text


            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sozlesme, FileAttribute.Normal) <> "" Then
                ' File number 97 is closed before the previous-payment file reopens it, and file
                ' number 98 is handled the same way.
                Err.Clear()
                FileOpen(97, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sozlesme, OpenMode.Random, OpenAccess.Read, , 1500)
                Do While Err.Number = 0 AndAlso Not EOF(97)
                    toplam += 1
                    kze += 1 'sırtalı no kısmı
                    ' Each grid row takes four consecutive 1500-byte records, so row n reads
                    ' records 4n-3 to 4n (row 2 reads records 5 to 8). The first of the four is
                    ' read but not shown; column 1 gets the running row number instead.
                    FileGet(97, icmalHaki, kze) ' 2 3 4 numara kulaçlar
                    .TextMatrix(toplam, 1) = toplam ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(97, icmalPozHaki, kze) ' 2 3 4 numara kulaçlar
                    .TextMatrix(toplam, 2) = icmalPozHaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(97, icmalImalahaki, kze) ' 2 3 4 numara kulaçlar
                    .TextMatrix(toplam, 3) = icmalImalahaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(97, icmalMiktarHaki, kze) ' 2 3 4 numara kulaçlar
                    .TextMatrix(toplam, 8) = icmalMiktarHaki ' sonra okunan numaara
                Loop
                If Err.Number <> 0 Then FileClose(97) : MsgBox("Kayıtlı dosya okunamadı: " & sozlesme, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(97)
            End If
            icmalHaki = ""
            icmalPozHaki = ""
            icmalImalahaki = ""
            icmalMiktarHaki = ""
            kze = 0
            toplam = 0

            sozlesme = "ksteklifhakris"
            ' Val returns a Double, so payment "5" gives ksteklifhakris4 and payment "1" gives
            ' ksteklifhakris0.
            sozlesme &= Val(comboBox1.Text) - 1
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sozlesme, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(97, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sozlesme, OpenMode.Random, OpenAccess.Read, , 1500)
                Do While Err.Number = 0 AndAlso Not EOF(97)
                    toplam += 1
                    kze += 1 'sırtalı no kısmı
                    FileGet(97, icmalHaki, kze) ' 2 3 4 numara kulaçlar
                    AxMSFlexGrid3.TextMatrix(toplam, 1) = icmalHaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(97, icmalPozHaki, kze) ' 2 3 4 numara kulaçlar
                    AxMSFlexGrid3.TextMatrix(toplam, 2) = icmalPozHaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(97, icmalImalahaki, kze) ' 2 3 4 numara kulaçlar
                    AxMSFlexGrid3.TextMatrix(toplam, 3) = icmalImalahaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(97, icmalMiktarHaki, kze) ' 2 3 4 numara kulaçlar
                    AxMSFlexGrid3.TextMatrix(toplam, 4) = icmalMiktarHaki ' sonra okunan numaara
                Loop
                If Err.Number <> 0 Then FileClose(97) : MsgBox("Kayıtlı dosya okunamadı: " & sozlesme, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(97)
            End If

            Dim sutun As Byte
            ' Scans upward from row 524 for the last row with any non-blank cell in columns 1 to
            ' 11. If every row is blank, the loop ends with yz1 at 0, so the form records start at
            ' row 1.
            For yz1 = (.Rows - 1) To .FixedRows Step -1
                For sutun = 1 To (.Cols - 1)
                    If Trim(.TextMatrix(yz1, sutun)) <> "" Then
                        GoTo sonSatirBulundu
                    End If
                Next
            Next
sonSatirBulundu:

            icmalHaki = ""
            icmalPozHaki = ""
            icmalImalahaki = ""
            icmalMiktarHaki = ""
            kze = 0
            ' Form records continue directly below the last filled row. For example, if the last
            ' filled row is 37, the first form record goes to row 38.
            toplam = yz1 'veriler bittigi yerden sonraya yazılıyor c kisminin kenarindan,olmayan olculer lır gizlenebilir,sonra bina gibi bir kac eklenebilir

            sozlesme = "ksteklifhakrisform"
            sozlesme &= comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sozlesme, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(98, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sozlesme, OpenMode.Random, OpenAccess.Read, , 1500)
                Do While Err.Number = 0 AndAlso Not EOF(98)
                    toplam += 1

                    kze += 1 'sırtalı no kısmı
                    FileGet(98, icmalHaki, kze) ' 2 3 4 numara kulaçlar
                    .TextMatrix(toplam, 1) = toplam ' sonra okunan numaara

                    kze += 1 'sırtalı no kısmı
                    FileGet(98, icmalPozHaki, kze) ' 2 3 4 numara kulaçlar
                    .TextMatrix(toplam, 2) = icmalPozHaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(98, icmalImalahaki, kze) ' 2 3 4 numara kulaçlar

                    .TextMatrix(toplam, 3) = icmalImalahaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(98, icmalMiktarHaki, kze) ' 2 3 4 numara kulaçlar

                    .TextMatrix(toplam, 8) = icmalMiktarHaki ' sonra okunan numaara
                Loop
                If Err.Number <> 0 Then FileClose(98) : MsgBox("Kayıtlı dosya okunamadı: " & sozlesme, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(98)
            End If

            icmalHaki = ""
            icmalPozHaki = ""
            icmalImalahaki = ""
            icmalMiktarHaki = ""
            kze = 0
            ' toplam is incremented before the first write, so the previous form records start at
            ' row 526, below the main block.
            toplam = 525
            sozlesme = "ksteklifhakrisform"
            sozlesme &= Val(comboBox1.Text) - 1
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sozlesme, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(98, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & sozlesme, OpenMode.Random, OpenAccess.Read, , 1500)
                Do While Err.Number = 0 AndAlso Not EOF(98)
                    toplam += 1

                    kze += 1 'sırtalı no kısmı
                    FileGet(98, icmalHaki, kze) ' 2 3 4 numara kulaçlar
                    AxMSFlexGrid3.TextMatrix(toplam, 1) = icmalHaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(98, icmalPozHaki, kze) ' 2 3 4 numara kulaçlar
                    AxMSFlexGrid3.TextMatrix(toplam, 2) = icmalPozHaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(98, icmalImalahaki, kze) ' 2 3 4 numara kulaçlar
                    AxMSFlexGrid3.TextMatrix(toplam, 3) = icmalImalahaki ' sonra okunan numaara
                    kze += 1 'sırtalı no kısmı
                    FileGet(98, icmalMiktarHaki, kze) ' 2 3 4 numara kulaçlar
                    AxMSFlexGrid3.TextMatrix(toplam, 4) = icmalMiktarHaki ' sonra okunan numaara
                Loop
                If Err.Number <> 0 Then FileClose(98) : MsgBox("Kayıtlı dosya okunamadı: " & sozlesme, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(98)
            End If

            '********* birim yaz **********
            With AxMSFlexGrid4
                .Clear()
                .Rows = 525
                .Cols = 9
                icmalHaki = ""
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & mukayesekal_icmal_adi, FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(63, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & mukayesekal_icmal_adi, OpenMode.Input, OpenAccess.Read)
                    Do While Err.Number = 0 AndAlso Not EOF(63)
                        ' Each Input overwrites icmalHaki, so only the last field read from the
                        ' file reaches Sayi_Yazi.
                        Input(63, icmalHaki)
                    Loop
                    If Err.Number <> 0 Then FileClose(63) : MsgBox("Kayıtlı dosya okunamadı: " & mukayesekal_icmal_adi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    .Col = 1
                    .Row = 1
                    ' Selects rows 1 to 524 and columns 1 to 8, so setting Clip fills that block:
                    ' tabs move across cells and carriage returns move down rows.
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = Sayi_Yazi(icmalHaki)
                    FileClose(63)
                End If
            End With

            Icmal_kalemleri()
            '*******************************
            'artık kalenlerde tek seferde sonra ayrı biryerde dairi coklaması yapılacak obasede 4.bolgeyi kurtaracak
            Tefrismetrajicmali.Enabled = False
            Tefrismetrajicmali.BackColor = Color.LightGray
            .Visible = True
            ' A positive Topunun(17) is used as the first visible row; zero falls back to row 1.
            If Topunun(17) > 0 Then
                .TopRow = Topunun(17)
            Else
                .TopRow = 1
            End If

        End With

    End Sub

End Class
