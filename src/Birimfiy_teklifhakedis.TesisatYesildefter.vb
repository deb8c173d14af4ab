' When the button is clicked, saved item lists for the selected payment and the one before it are
' loaded into grids, and a third grid is filled from a quantities file chosen by the comparison
' settings. AxMSFlexGrid1 gets the current payment's item file, then its form file appended below
' the last filled row. AxMSFlexGrid3 holds the previous payment's item rows in its first half and
' its form rows from row 526. Saved files are random-access with record length 1500 and four
' string records per grid row. After AxMSFlexGrid4 is filled, Yesildefterkalemleri runs, the
' buttons are disabled and the grid scrolls to a remembered row.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saving and button setup come first; on a KULLANICI machine, Agbag must leave bagyokdevam
    ''' True or nothing is loaded.
    ''' </summary>
    Private Sub Tesisatyesildefter_Click(sender As Object, e As EventArgs) Handles Tesisatyesildefter.Click
        Sonkaydet()
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' From here a statement that raises an error is skipped and execution goes on with the
        ' next one. A missing row does not stop the fill. Past this payment's item file, a saved
        ' file that can't be opened or read is reported and ends the fill.
        On Error Resume Next
        ' Widens the form and moves the side controls right to make room for the 765-wide grid
        ' placed at left 2.
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        Dim toplambedel As Double
        With AxMSFlexGrid1
            .Clear()
            ' 525 rows give row 0 for headings and rows 1 to 524 for items.
            .Cols = 8
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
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
            ' Up to font size 10 every item row gets height 500, larger fonts get 600; the heading
            ' row is set back to 500 afterwards either way.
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
            ' Column 0 is the fixed column, kept nearly hidden at width 10; ColAlignment 4 centers
            ' a column and 1 left-aligns it.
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
            Dim pozhak, pozmadi, birimi, fiyati As String
            pozhak = ""
            pozmadi = ""
            birimi = ""
            fiyati = ""
            Dim dosyalar As String
            dosyalar = ""
            kze = 0
            ' Without comparison the plain file is always used; with comparison, mukno and hakno
            ' pick between the plain and the comparison file, and birmiki records which one was
            ' picked.
            If mukayeselimi = False Then
                dosyalar = "purtesbir.met"
                birmiki = False
            Else
                If mukno = 0 Then
                    ' A negative hakno matches neither branch, so dosyalar stays empty and birmiki
                    ' keeps its earlier value.
                    If hakno = 0 Then
                        dosyalar = "purtesbirmuk.met"
                        birmiki = True
                    ElseIf hakno > 0 Then
                        dosyalar = "purtesbir.met"
                        birmiki = False
                    End If
                ElseIf mukno > Val(comboBox1.Text) Then
                    dosyalar = "purtesbir.met"
                    birmiki = False
                Else
                    dosyalar = "purtesbirmuk.met"
                    birmiki = True
                End If
            End If
            ' birmiki also picks the contract amount shown: ilksozbed with the plain file,
            ' sonsozbed with the comparison file.
            If birmiki = False Then
                toplambedel = ilksozbed
            Else
                toplambedel = sonsozbed
            End If
            ' Appends to the existing title rather than replacing it; 1234567.5 is shown as
            ' 1,234,567.5, with the current culture's separators.
            textBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " " & "tesisat hakediş metraj icmali(birim fiyat) /sözleşme bedeli:" & toplambedel.ToString("###,###,##0.##")
            Text1_yazibuyuk(textBox1, True)

            ' 1050 rows, twice the main grid's 525, give the previous item file and the previous
            ' form file a half each.
            AxMSFlexGrid3.Clear()
            AxMSFlexGrid3.Rows = 1050
            AxMSFlexGrid3.Cols = 5
            Dim dosyaadi As String
            dosyaadi = "ksteklifhaktes"
            ' The file name is the prefix followed by the payment number exactly as it appears in
            ' comboBox1.
            dosyaadi = dosyaadi & comboBox1.Text
            Dim varmi As String
            varmi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, FileAttribute.Normal)
            Dim sayac As Integer
            If varmi <> "" Then
                Err.Clear()
                FileOpen(60, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, OpenMode.Random, OpenAccess.Read, , 1500)
                If Err.Number = 0 Then
                ' Row k reads records 4k-3 to 4k, so row 2 reads records 5 to 8.
                While Not EOF(60)
                    sayac += 1
                    kze += 1
                    FileGet(60, pozhak, kze)
                    ' The first record of each group is read but column 1 shows the running row
                    ' number instead; the fourth goes to column 7, leaving columns 4 to 6 empty
                    ' here.
                    .TextMatrix(sayac, 1) = sayac
                    kze += 1
                    FileGet(60, pozmadi, kze)
                    .TextMatrix(sayac, 2) = pozmadi
                    kze += 1
                    FileGet(60, birimi, kze)
                    .TextMatrix(sayac, 3) = birimi
                    kze += 1
                    FileGet(60, fiyati, kze)
                    .TextMatrix(sayac, 7) = fiyati
                End While
                End If
                FileClose(60)
            End If
            pozhak = ""
            pozmadi = ""
            birimi = ""
            fiyati = ""
            kze = 0
            sayac = 0
            dosyaadi = "ksteklifhaktes"
            ' Val makes "5" give ksteklifhaktes4, while an empty or non-numeric selection gives
            ' ksteklifhaktes-1.
            dosyaadi &= CStr(Val(comboBox1.Text) - 1)
            varmi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, FileAttribute.Normal)

            If varmi <> "" Then
                Err.Clear()
                FileOpen(60, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, OpenMode.Random, OpenAccess.Read, , 1500)
                While Err.Number = 0 AndAlso Not EOF(60)
                    sayac += 1
                    kze += 1
                    FileGet(60, pozhak, kze)
                    ' Here all four records go to AxMSFlexGrid3 columns 1 to 4 as stored, the
                    ' first one included.
                    AxMSFlexGrid3.TextMatrix(sayac, 1) = pozhak
                    kze += 1
                    FileGet(60, pozmadi, kze)
                    AxMSFlexGrid3.TextMatrix(sayac, 2) = pozmadi
                    kze += 1
                    FileGet(60, birimi, kze)
                    AxMSFlexGrid3.TextMatrix(sayac, 3) = birimi
                    kze += 1
                    FileGet(60, fiyati, kze)
                    AxMSFlexGrid3.TextMatrix(sayac, 4) = fiyati
                End While
                If Err.Number <> 0 Then FileClose(60) : MsgBox("Kayıtlı dosya okunamadı: " & dosyaadi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(60)
            End If
            ' Scans upward from the last row across columns 1 to 7 and jumps out at the first row
            ' with any non-blank cell; if every row is blank the loop ends with yz1 at 0.
            For yz1 = .Rows - 1 To .FixedRows Step -1
                For putunsut As Byte = 1 To .Cols - 1
                    If Trim(.TextMatrix(yz1, putunsut)) <> "" Then
                        GoTo dolu1
                    End If
                Next
            Next
dolu1:
            pozhak = ""
            pozmadi = ""
            birimi = ""
            fiyati = ""
            kze = 0
            ' Starting from the last filled row makes the form rows continue right below the item
            ' rows and numbering; with 12 filled rows the first form row goes to row 13.
            sayac = yz1
            dosyaadi = "ksteklifhaktesform"
            dosyaadi &= comboBox1.Text
            varmi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, FileAttribute.Normal)
            If varmi <> "" Then
                Err.Clear()
                FileOpen(67, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, OpenMode.Random, OpenAccess.Read, , 1500)
                While Err.Number = 0 AndAlso Not EOF(67)
                    sayac += 1
                    kze += 1
                    FileGet(67, pozhak, kze)
                    .TextMatrix(sayac, 1) = CStr(sayac)
                    kze += 1
                    FileGet(67, pozmadi, kze)
                    .TextMatrix(sayac, 2) = pozmadi
                    kze += 1
                    FileGet(67, birimi, kze)
                    .TextMatrix(sayac, 3) = birimi
                    kze += 1
                    FileGet(67, fiyati, kze)
                    .TextMatrix(sayac, 7) = fiyati
                End While
                If Err.Number <> 0 Then FileClose(67) : MsgBox("Kayıtlı dosya okunamadı: " & dosyaadi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(67)
            End If
            pozhak = ""
            pozmadi = ""
            birimi = ""
            fiyati = ""
            kze = 0
            ' Starting at 525 places the previous form rows from row 526 onward, in the second
            ' half of AxMSFlexGrid3.
            sayac = 525
            dosyaadi = "ksteklifhaktesform"
            dosyaadi &= CStr(Val(comboBox1.Text) - 1)
            varmi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, FileAttribute.Normal)
            If varmi <> "" Then
                Err.Clear()
                FileOpen(67, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, OpenMode.Random, OpenAccess.Read, , 1500)
                While Err.Number = 0 AndAlso Not EOF(67)
                    sayac += 1
                    kze += 1
                    FileGet(67, pozhak, kze)
                    AxMSFlexGrid3.TextMatrix(sayac, 1) = pozhak
                    kze += 1
                    FileGet(67, pozmadi, kze)
                    AxMSFlexGrid3.TextMatrix(sayac, 2) = pozmadi
                    kze += 1
                    FileGet(67, birimi, kze)
                    AxMSFlexGrid3.TextMatrix(sayac, 3) = birimi
                    kze += 1
                    FileGet(67, fiyati, kze)
                    AxMSFlexGrid3.TextMatrix(sayac, 4) = fiyati
                End While
                If Err.Number <> 0 Then FileClose(67) : MsgBox("Kayıtlı dosya okunamadı: " & dosyaadi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                FileClose(67)
            End If

            AxMSFlexGrid4.Clear()
            ' Same 525 rows as the main grid, but 9 columns.
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            pozhak = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyalar, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(37, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyalar, OpenMode.Input, OpenAccess.Read)
                ' Input reads one comma-delimited field per call into the same variable, so after
                ' the loop pozhak holds only the last field read.
                Do While Err.Number = 0 AndAlso Not EOF(37)
                    Input(37, pozhak)
                Loop
                If Err.Number <> 0 Then FileClose(37) : MsgBox("Kayıtlı dosya okunamadı: " & dosyalar, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                ' Selecting from cell (1,1) to the last row and column and assigning Clip pastes
                ' Sayi_Yazi's result across that block, tab-separated by column and
                ' carriage-return-separated by row.
                AxMSFlexGrid4.Clip = Sayi_Yazi(pozhak)
                FileClose(37)
            End If
            ' Runs only once all grids are loaded.
            Yesildefterkalemleri()
            ' After the load the button is grayed and disabled and Toolkaydet is disabled, so a
            ' second click cannot run the fill again.
            Tesisatyesildefter.Enabled = False
            Tesisatyesildefter.BackColor = Color.LightGray
            Toolkaydet.Enabled = False
            .Visible = True
            ' A positive Topunun(8) becomes the first visible row; zero or less shows row 1.
            If Topunun(8) > 0 Then
                .TopRow = Topunun(8)
            Else
                .TopRow = 1
            End If
        End With
    End Sub
End Class
