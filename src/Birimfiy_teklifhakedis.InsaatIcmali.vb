' Builds the construction quantity summary for the selected payment. It lays out a 12-column grid,
' then fills it from three random-access record files for the current payment number, appending
' each file's entries after the last occupied row. The matching files for the previous payment
' number go into AxMSFlexGrid3 in three fixed 525-row blocks. A text file, chosen from the
' comparison state, fills AxMSFlexGrid4 through its Clip property. The handler then calls
' Icmal_kalemleri, disables its own button and scrolls grid 1 to a saved top row.
Imports MSFlexGridLib

Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form


    Private Sub Insaatmetrajicmali_Click(sender As Object, e As EventArgs) Handles Insaatmetrajicmali.Click
        Dim satirsay As Integer
        Sonkaydet()
        Dugme_Kullan()
        ' Sonkaydet and Dugme_Kullan run first. In "KULLANICI" mode, Agbag must then report a
        ' usable connection through bagyokdevam, or the handler returns before any grid is
        ' touched.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Call Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' From here on, a failing statement stops the summary and closes the data files. A bad
        ' read or an out-of-range cell is reported instead of leaving the grids partly filled.
        On Error GoTo hata

        ' The form is widened and the panels and buttons are moved right to make room for the
        ' 1070-wide grid placed at left 2.
        Me.Width = 1306
        panel1.left = 1073
        Panel2.left = 969
        calis_kitap.left = 1075
        Ana_sayfaam.left = 1186
        With AxMSFlexGrid1
            .Clear()
            ' Column 0 is the fixed column and is narrowed to 10 twips below, so the headings sit
            ' in columns 1 to 11. The 525 rows give one header row and 524 data rows, and all
            ' three current-payment files share them.
            .Cols = 12
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .left = 2 : .Top = 98
            .Width = 1070
            .MergeCells = MergeCellsSettings.flexMergeNever
            .GridLines = GridLineSettings.flexGridFlat
            .GridLinesFixed = GridLineSettings.flexGridFlat
            .set_TextMatrix(0, 1, "S.N")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "Teklif Birim Fiyat")
            .set_TextMatrix(0, 6, "Toplam İmalat Miktarı")
            .set_TextMatrix(0, 7, "Bir Önceki Hak.İmalat Miktarı")
            .set_TextMatrix(0, 8, "Bu Hakediş İmalat Miktarı")
            .set_TextMatrix(0, 9, "Toplam İmalat Tutarı")
            .set_TextMatrix(0, 10, "Bir Önceki Hakediş Tutarı")
            .set_TextMatrix(0, 11, "Bu Hakediş Tutarı")
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            ' Row height follows TextBox5's font: size 10 or below gives 500 and anything larger
            ' gives 600. The header row is then set to 700 on its own.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 500)
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 600)
                Next
            End If
            .set_RowHeight(0, 700)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            ' Alignment 4 centres text both ways; column 3 uses 1, so names stay left-aligned and
            ' vertically centred.
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3450)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 650)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1300)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1400)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1400)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 1400)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 1400)
            .set_ColAlignment(9, 4)
            .set_ColWidth(10, 1400)
            .set_ColAlignment(10, 4)
            .set_ColWidth(11, 1400)
            .set_ColAlignment(11, 4)

            ' pozdsomik and pozsebosrz both receive the fourth record of an entry. pozdsomik is
            ' used for current-payment files and pozsebosrz for previous-payment files.
            Dim pozno, pozisim, pozbirmik, pozdsomik, pozsebosrz As String
            pozno = "" : pozisim = "" : pozbirmik = "" : pozdsomik = "" : pozsebosrz = ""
            kze = 0
            Dim sozbedel As Double, sebozek As String, isinadi As String
            ' isinadi here is a local file name that hides Sifre_reg.isinadi, which every path
            ' still uses as its folder. birmiki records which file was picked and selects the
            ' contract amount. Example: with comparison on and mukno 3, payment "2" gives 3 > 2,
            ' so purinsbir.met and ilksozbed are used. Payment "3" gives purinsbirmuk.met and
            ' sonsozbed.
            If mukayeselimi = False Then
                isinadi = "purinsbir.met"
                birmiki = False
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        isinadi = "purinsbirmuk.met"
                        birmiki = True
                    ElseIf hakno > 0 Then
                        isinadi = "purinsbir.met"
                        birmiki = False
                    End If
                Else 'mukayeseli
                    If mukno > Val(comboBox1.Text) Then
                        isinadi = "purinsbir.met"
                        birmiki = False
                    Else
                        isinadi = "purinsbirmuk.met"
                        birmiki = True
                    End If
                End If
            End If
            If birmiki = False Then : sozbedel = ilksozbed : Else : sozbedel = sonsozbed : End If
            ' The title is appended to whatever textBox1 already holds. The format shows 1234567.5
            ' as 1,234,567.5, using the current culture's separators.
            textBox1.Text = textBox1.Text & " /" & comboBox1.Text & " ve " & comboBox2.Text & " inşaat hakediş metraj icmali(birim fiyat) /sözleşme bedeli:" & sozbedel.ToString("###,###,##0.##")
            Fonksiyonlar.Text1_yazibuyuk(textBox1, True)

            ' Grid 3 holds three fixed 525-row blocks, one per file kind, for the previous
            ' payment: the base file from row 1, "fr" from row 526 and "dm" from row 1051.
            AxMSFlexGrid3.Clear()
            AxMSFlexGrid3.Rows = 1575
            AxMSFlexGrid3.Cols = 5
            sebozek = "ksteklifhakins" : sebozek &= comboBox1.Text
            ' Each entry takes four consecutive 1500-byte records, and kze is the record number,
            ' so entry n uses records 4n-3 to 4n. FileGet with False reads a variable-length
            ' string from each record.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek) <> "" Then
                FileOpen(55, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                Do Until EOF(55)
                    satirsay = satirsay + 1
                    kze += 1 : FileGet(55, pozno, kze, False)
                    ' Column 1 gets the running row number rather than the first record. That
                    ' record is read only to move kze on. The second record lands under "POZ NO",
                    ' the third under the name heading and the fourth in column 8.
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 1, satirsay)
                    kze += 1 : FileGet(55, pozisim, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 2, pozisim)
                    kze += 1 : FileGet(55, pozbirmik, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 3, pozbirmik)
                    kze += 1 : FileGet(55, pozdsomik, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 8, pozdsomik)

                Loop
                FileClose(55)
            End If
            pozno = "" : pozisim = "" : pozbirmik = "" : pozdsomik = "" : kze = 0 : satirsay = 0
            sebozek = "ksteklifhakins"
            ' The payment number minus one names the previous payment's file; for example, "4"
            ' opens ksteklifhakins3.
            sebozek &= (Val(comboBox1.Text) - 1).ToString
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek) <> "" Then
                FileOpen(55, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                Do Until EOF(55)
                    satirsay = satirsay + 1
                    kze += 1 : FileGet(55, pozno, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 1, pozno)
                    kze += 1 : FileGet(55, pozisim, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 2, pozisim)
                    kze += 1 : FileGet(55, pozbirmik, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 3, pozbirmik)
                    kze += 1 : FileGet(55, pozsebosrz, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 4, pozsebosrz)

                Loop
                FileClose(55)
            End If
            ' The scan moves up from the bottom to the last row with text in any of columns 1 to
            ' 11, and the jump leaves that row in Fonksiyonlar.yz1. If grid 1 is empty, the loop
            ' ends with yz1 at FixedRows - 1, which is 0, so the next file starts at row 1.
            ' Example: a base file with 7 entries gives yz1 = 7, and the "fr" entries start at row
            ' 8.
            For Fonksiyonlar.yz1 = .Rows - 1 To .FixedRows Step -1
                For say As Byte = 1 To .Cols - 1
                    If Trim(.get_TextMatrix(Fonksiyonlar.yz1, say)) <> "" Then GoTo sonsatir1
                Next
            Next
sonsatir1:
            pozno = "" : pozisim = "" : pozbirmik = "" : pozdsomik = "" : kze = 0 : satirsay = Fonksiyonlar.yz1
            sebozek = "ksteklifhakinsfr"
            sebozek &= comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek) <> "" Then
                FileOpen(57, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                Do Until EOF(57)
                    satirsay = satirsay + 1
                    kze += 1 : FileGet(57, pozno, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 1, satirsay)
                    kze += 1 : FileGet(57, pozisim, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 2, pozisim)
                    kze += 1 : FileGet(57, pozbirmik, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 3, pozbirmik)
                    kze += 1 : FileGet(57, pozdsomik, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 8, pozdsomik)

                Loop
                FileClose(57)
            End If
            ' satirsay is incremented before each write, so starting at 525 puts the first
            ' previous "fr" entry in row 526.
            pozno = "" : pozisim = "" : pozbirmik = "" : pozsebosrz = "" : kze = 0 : satirsay = 525
            sebozek = "ksteklifhakinsfr"
            sebozek &= (Val(comboBox1.Text) - 1).ToString
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek) <> "" Then
                FileOpen(57, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                Do Until EOF(57)
                    satirsay = satirsay + 1
                    kze += 1 : FileGet(57, pozno, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 1, pozno)
                    kze += 1 : FileGet(57, pozisim, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 2, pozisim)
                    kze += 1 : FileGet(57, pozbirmik, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 3, pozbirmik)
                    kze += 1 : FileGet(57, pozsebosrz, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 4, pozsebosrz)

                Loop
                FileClose(57)
            End If
            ' The scan is repeated so the "dm" entries follow the "fr" ones. If no "fr" file
            ' exists, they follow the base entries.
            For Fonksiyonlar.yz1 = .Rows - 1 To .FixedRows Step -1
                For say As Byte = 1 To .Cols - 1
                    If Trim(.get_TextMatrix(Fonksiyonlar.yz1, say)) <> "" Then GoTo sonsatir2
                Next
            Next
sonsatir2:
            pozno = "" : pozisim = "" : pozbirmik = "" : pozdsomik = "" : kze = 0 : satirsay = Fonksiyonlar.yz1
            sebozek = "ksteklifhakinsdm"
            sebozek &= comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek) <> "" Then
                FileOpen(58, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                Do Until EOF(58)
                    satirsay = satirsay + 1
                    kze += 1 : FileGet(58, pozno, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 1, satirsay)
                    kze += 1 : FileGet(58, pozisim, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 2, pozisim)
                    kze += 1 : FileGet(58, pozbirmik, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 3, pozbirmik)
                    kze += 1 : FileGet(58, pozdsomik, kze, False)
                    AxMSFlexGrid1.set_TextMatrix(satirsay, 8, pozdsomik)

                Loop
                FileClose(58)
            End If
            ' Starting at 1050 puts the first previous "dm" entry in row 1051, the third block of
            ' grid 3.
            pozno = "" : pozisim = "" : pozbirmik = "" : pozdsomik = "" : kze = 0 : satirsay = 1050
            sebozek = "ksteklifhakinsdm"
            sebozek &= (Val(comboBox1.Text) - 1).ToString
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek) <> "" Then
                FileOpen(58, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & sebozek, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                Do Until EOF(58)
                    satirsay = satirsay + 1
                    kze += 1 : FileGet(58, pozno, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 1, pozno)
                    kze += 1 : FileGet(58, pozisim, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 2, pozisim)
                    kze += 1 : FileGet(58, pozbirmik, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 3, pozbirmik)
                    kze += 1 : FileGet(58, pozsebosrz, kze, False)
                    AxMSFlexGrid3.set_TextMatrix(satirsay, 4, pozsebosrz)

                Loop
                FileClose(58)
            End If

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9

            sebozek = ""
            ' Each Input overwrites sebozek, so only the last field read from the file is passed
            ' to Sayi_Yazi.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & isinadi) <> "" Then
                FileOpen(111, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & isinadi, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do Until EOF(111)
                    Input(111, sebozek)
                Loop
                ' The selection is set from cell (1,1) to the last cell before Clip is assigned.
                ' This makes the text fill grid 4 from row 1, column 1, with tabs separating
                ' columns and carriage returns separating rows.
                AxMSFlexGrid4.Col = 1 : AxMSFlexGrid4.Row = 1 : AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1 : AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Sifre_reg.Sayi_Yazi(sebozek)
                FileClose(111)

            End If
            Call Icmal_kalemleri()
            ' The button is disabled only after a run that reaches this point. An error jumps to
            ' hata first, so the button stays enabled.
            Insaatmetrajicmali.Enabled = False : Insaatmetrajicmali.BackColor = Color.LightGray
            .Visible = True
            ' Topunun(3) holds a saved top row. A value of 0 or less falls back to the first data
            ' row.
            If Topunun(3) > 0 Then
                .TopRow = Topunun(3)
            Else
                .TopRow = 1
            End If

        End With
        Exit Sub
hata:
        FileClose(55, 57, 58, 111)
        MsgBox(Err.Description)
    End Sub


End Class
