' Builds the furnishing and landscaping (tefriş-peyzaj) green-book view of a unit-price progress
' payment. The click handler saves and optionally checks the network, then lays out AxMSFlexGrid1.
' It fills that grid from the current payment's item file and then its form file, appending the
' second list below the first. It loads the previous payment's two files into AxMSFlexGrid3 as two
' separate row blocks, and pastes a measurement file chosen by the comparison state into
' AxMSFlexGrid4 before calling Yesildefterkalemleri.
Option Explicit On
Imports Microsoft.VisualBasic

Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The button disables itself at the end, so this runs once until something else re-enables it.
    ''' </summary>
    Private Sub Tefrisyesildefter_Click(sender As Object, e As EventArgs) Handles Tefrisyesildefter.Click
        '#TEfris yeşil defter
        Dim toplama As Int32
        Sonkaydet()

        Dugme_Kullan()

        ' Only in "KULLANICI" mode is the Agbag check run, and the handler stops if it leaves
        ' bagyokdevam False.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' From here on, runtime errors do not stop the method; each file loop instead watches
        ' Err.Number and reports a failed read itself.
        On Error Resume Next
        Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940


        Dim sozbedel As Double
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Height - 145
            .Left = 2
            .Top = 98
            .Width = 765

            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat

            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "İmalatın Toplam Miktarı"
            .TextMatrix(0, 5) = "BİRİM"
            .TextMatrix(0, 6) = "Bir Önceki Hakediş Miktarı"
            .TextMatrix(0, 7) = "Gerçekleşen Hakediş Miktarı"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            ' Data rows are 500 twips tall for fonts up to 10 points and 600 above that, while the
            ' header row stays at 500.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 500
                Next kze
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 600
                Next kze
            End If
            .RowHeight(0) = 500

            ' A width of 10 hides the fixed column 0. Alignment 4 centres a column and 1
            ' left-aligns it, so only the long text column 3 is left-aligned.
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 3950
            .ColAlignment(3) = 1
            .ColWidth(4) = 1560
            .ColAlignment(4) = 4
            .ColWidth(5) = 650
            .ColAlignment(5) = 4
            .ColWidth(6) = 1550
            .ColAlignment(6) = 4
            .ColWidth(7) = 1560
            .ColAlignment(7) = 4
            Dim pozno As String, adi As String, miktari As String, bir As String, kimden As String, dosya_olayi As String

            pozno = ""
            adi = ""
            miktari = ""
            bir = ""
            kimden = ""
            kze = 0
            ' This chooses the measurement file and birmiki. Without comparison, or with mukno
            ' above the selected payment (for example mukno 3 with payment "2"), it uses
            ' purrisbir.met. With mukno 0 and hakno 0, or mukno at most the payment number, it
            ' uses purrisbirmuk.met. With mukno 0 and a negative hakno, no branch assigns, so
            ' kimden stays empty and birmiki keeps its old value.
            If (mukayeselimi) = False Then
                kimden = "purrisbir.met"
                birmiki = False
            ElseIf mukno = 0 Then
                If hakno = 0 Then
                    kimden = "purrisbirmuk.met"
                    birmiki = True
                ElseIf hakno > 0 Then
                    kimden = "purrisbir.met"
                    birmiki = False
                End If
            ElseIf mukno > Val(comboBox1.Text) Then
                kimden = "purrisbir.met"
                birmiki = False
            Else
                kimden = "purrisbirmuk.met"
                birmiki = True
            End If

            ' The contract amount shown in the title follows the same choice: ilksozbed for the
            ' plain file and sonsozbed for the comparison file.
            If (birmiki) = False Then

                sozbedel = ilksozbed
            Else
                sozbedel = sonsozbed
            End If

            ' The title is appended to textBox1 rather than replacing it.
            textBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " tefriş-peyzaj hakediş metraj icmali(birim fiyat) /sözleşme bedeli:" & sozbedel.ToString("###,###,##0.##")
            Text1_yazibuyuk(textBox1, True)
            AxMSFlexGrid3.Clear()
            ' AxMSFlexGrid3 needs 1050 rows because rows 1–525 take the previous item list and
            ' rows from 526 take the previous form list.
            AxMSFlexGrid3.Rows = 1050
            AxMSFlexGrid3.Cols = 5
            '############# ÖNCE EKSTRE DOSYALARINI YAZ
            dosya_olayi = "ksteklifhakris"
            dosya_olayi = dosya_olayi & comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_olayi) <> "" Then
                Err.Clear()
                ' The file is read as random-access records of 1500 bytes. Each grid row uses four
                ' consecutive records, and kze is incremented before each read, so row 3 reads
                ' records 9 to 12.
                FileOpen(97, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_olayi, OpenMode.Random, OpenAccess.Read, , 1500)
                ' Err.Clear just before FileOpen means only an open or read failure can end this
                ' loop early. End of file ends it normally.
                Do Until Err.Number <> 0 OrElse EOF(97)
                    toplama += 1
                    kze += 1
                    FileGet(97, pozno, kze)
                    ' Column 1 gets the running row number instead of the first record, which is
                    ' read but not displayed. The fourth record goes to column 7, leaving columns
                    ' 4–6 empty.
                    .TextMatrix(toplama, 1) = toplama
                    kze += 1
                    FileGet(97, adi, kze)
                    .TextMatrix(toplama, 2) = adi

                    kze += 1
                    FileGet(97, miktari, kze)
                    .TextMatrix(toplama, 3) = miktari

                    kze += 1
                    FileGet(97, bir, kze)
                    .TextMatrix(toplama, 7) = bir
                Loop
                ' On a read error the file is closed and the whole build stops, leaving the grid
                ' partly filled.
                If Err.Number <> 0 Then FileClose(97) : MsgBox("Kayıtlı dosya okunamadı: " & dosya_olayi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(97)
            End If

            pozno = ""
            adi = ""
            miktari = ""
            bir = ""
            kze = 0
            toplama = 0
            dosya_olayi = "ksteklifhakris"
            ' The previous payment's file name uses the selected number minus one, so payment "3"
            ' reads ksteklifhakris2.
            dosya_olayi = dosya_olayi & (Val(comboBox1.Text) - 1).ToString
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_olayi) <> "" Then
                Err.Clear()
                FileOpen(97, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_olayi, OpenMode.Random, OpenAccess.Read, , 1500)
                Do Until Err.Number <> 0 OrElse EOF(97)
                    toplama += 1
                    kze += 1
                    FileGet(97, pozno, kze)
                    AxMSFlexGrid3.TextMatrix(toplama, 1) = pozno
                    kze += 1
                    FileGet(97, adi, kze)
                    AxMSFlexGrid3.TextMatrix(toplama, 2) = adi

                    kze += 1
                    FileGet(97, miktari, kze)
                    AxMSFlexGrid3.TextMatrix(toplama, 3) = miktari

                    kze += 1
                    FileGet(97, bir, kze)
                    AxMSFlexGrid3.TextMatrix(toplama, 4) = bir

                Loop
                If Err.Number <> 0 Then FileClose(97) : MsgBox("Kayıtlı dosya okunamadı: " & dosya_olayi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(97)
            End If
            Dim birinci As Byte, bulundu As Boolean
            ' This scans upward for the last row with any non-blank cell in columns 1 and up. If
            ' every row is blank, the loop finishes with yz1 equal to FixedRows − 1, which is 0.
            For yz1 = (.Rows - 1) To .FixedRows Step -1

                For birinci = 1 To .Cols - 1
                    If Trim(.TextMatrix(yz1, birinci)) = "" Then

                    Else
                        bulundu = True
                        Exit For
                    End If
                Next birinci
                If bulundu Then
                    Exit For
                End If

            Next yz1
            pozno = ""
            adi = ""
            miktari = ""
            bir = ""
            kze = 0
            ' Starting from that last filled row appends the form file's rows directly below the
            ' item rows. Their row numbers in column 1 continue the same count.
            toplama = yz1
            dosya_olayi = "ksteklifhakrisform"
            dosya_olayi = dosya_olayi & comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_olayi) <> "" Then
                Err.Clear()
                FileOpen(98, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_olayi, OpenMode.Random, OpenAccess.Read, , 1500)
                Do Until Err.Number <> 0 OrElse EOF(98)
                    toplama += 1
                    kze += 1
                    FileGet(98, pozno, kze)
                    .TextMatrix(toplama, 1) = toplama
                    kze += 1
                    FileGet(98, adi, kze)
                    .TextMatrix(toplama, 2) = adi

                    kze += 1
                    FileGet(98, miktari, kze)
                    .TextMatrix(toplama, 3) = miktari

                    kze += 1
                    FileGet(98, bir, kze)
                    .TextMatrix(toplama, 7) = bir
                Loop
                If Err.Number <> 0 Then FileClose(98) : MsgBox("Kayıtlı dosya okunamadı: " & dosya_olayi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(98)
            End If

            pozno = ""
            adi = ""
            miktari = ""
            bir = ""
            kze = 0
            ' Rows are incremented before writing, so the previous form list starts at row 526,
            ' just past the block the previous item list can occupy.
            toplama = 525
            dosya_olayi = "ksteklifhakrisform"
            dosya_olayi = dosya_olayi & (Val(comboBox1.Text) - 1).ToString
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_olayi) <> "" Then
                Err.Clear()
                FileOpen(98, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_olayi, OpenMode.Random, OpenAccess.Read, , 1500)
                Do Until Err.Number <> 0 OrElse EOF(98)
                    toplama += 1
                    kze += 1
                    FileGet(98, pozno, kze)
                    AxMSFlexGrid3.TextMatrix(toplama, 1) = pozno
                    kze += 1
                    FileGet(98, adi, kze)
                    AxMSFlexGrid3.TextMatrix(toplama, 2) = adi

                    kze += 1
                    FileGet(98, miktari, kze)
                    AxMSFlexGrid3.TextMatrix(toplama, 3) = miktari

                    kze += 1
                    FileGet(98, bir, kze)
                    AxMSFlexGrid3.TextMatrix(toplama, 4) = bir
                Loop
                If Err.Number <> 0 Then FileClose(98) : MsgBox("Kayıtlı dosya okunamadı: " & dosya_olayi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(98)
            End If


            With AxMSFlexGrid4
                .Clear()
                .Rows = 525
                .Cols = 9
                pozno = ""

                '####################KULLANILMIŞ OLAN POZLAR  SAYFANIN SON BAYTINDA TUTULUYOR ############
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kimden) <> "" Then

                    Err.Clear()
                    FileOpen(63, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kimden, OpenMode.Input, OpenAccess.Read)
                    ' Each Input overwrites pozno, so after the loop only the last field read is
                    ' kept. This matches the note above about where the used items are stored.
                    Do Until Err.Number <> 0 OrElse EOF(63)
                        Input(63, pozno)

                    Loop
                    If Err.Number <> 0 Then FileClose(63) : MsgBox("Kayıtlı dosya okunamadı: " & kimden, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    ' The selection spans from row 1, column 1 to the last cell, so setting Clip
                    ' pastes the converted text across the whole data area. Tab-separated fields
                    ' fill columns and line breaks fill rows.
                    AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                    AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                    AxMSFlexGrid4.Clip = Sayi_Yazi(pozno)
                    FileClose(63)
                End If
                Yesildefterkalemleri()

            End With

            ' Disabling this button and Toolkaydet prevents a second build from appending the
            ' title again while the grids are in this state.
            Tefrisyesildefter.Enabled = False
            Tefrisyesildefter.BackColor = Color.LightGray

            Toolkaydet.Enabled = False

            .Visible = True
            ' A stored top row in Topunun(16) restores the earlier scroll position; otherwise the
            ' grid starts at its first data row.
            If (Topunun(16) > 0) Then
                .TopRow = Topunun(16)
            Else
                .TopRow = 1
            End If
        End With
    End Sub

End Class
