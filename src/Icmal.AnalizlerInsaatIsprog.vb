' Three click handlers each rebuild the shared grid AxMSFlexGrid1 into a different report. The
' first is a list of analysis inputs read from a saved file and merged by number. The second is an
' empty analysis template. The third is a work-schedule grid filled from two saved files. Each
' handler calls Dugme_Kullan, appends a suffix to the TextBox1 text, disables and greys its own
' button, and enables the preview and print tool buttons. The two file-reading handlers first call
' Sonkaydet and, when the machine choice is "KULLANICI", call Ag_baglanti.Agbag and return early
' when bagyokdevam is False.
Option Strict Off
Option Explicit On


Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    'ara tablosu
    Private Sub Siralianalizlis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Siralianalizlis.Click
        ' Sonkaydet runs before the network check, so it runs even when the handler then returns
        ' without touching the grid.
        Sonkaydet()
        Dugme_Kullan()

        ' Any other value of bilgisayar_sec skips the connection step entirely.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If

        ' From here on, a failing statement is skipped. A bad number, for example, leaves miktar at
        ' its previous value, and entries past row 999 are not written.
        On Error Resume Next
        TextBox1.Text = TextBox1.Text + " /sıralı analiz girdileri(rayiçler) listesi"
        Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            ' 1000 rows are opened for writing and trimmed to the rows actually filled once both
            ' passes are done.
            .Rows = 1000
            .FixedCols = 1
            .FixedRows = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 750
            .GridLines = 1
            .GridLinesFixed = 1
            .MergeCells = 0
            .Font = TextBox1.Font
            AxMSFlexGrid4.Font = TextBox1.Font
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "RAYİÇ NO"
            .TextMatrix(0, 3) = "                        İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİMİ"
            .TextMatrix(0, 5) = "B.FİYAT"
            .TextMatrix(0, 6) = "Kümülatif Miktar"
            .TextMatrix(0, 7) = "Açıklama Durumu"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 500
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 4000
            .ColAlignment(3) = 1
            .ColWidth(4) = 800
            .ColAlignment(4) = 4
            .ColWidth(5) = 1250
            .ColAlignment(5) = 4
            .ColWidth(6) = 1500
            .ColAlignment(6) = 1
            .ColWidth(7) = 1450
            .ColAlignment(7) = 4
            Dim CC, ACC, ARR As Integer
            Dim pozno As String
            Dim miktar As Double
            ' Row heights follow the TextBox5 font size: 500 at size 10 or less, 600 above it.
            If TextBox5.Font.Size <= 10 Then
                For CC = 1 To .Rows - 1
                    .RowHeight(CC) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For CC = 1 To .Rows - 1
                    .RowHeight(CC) = 600
                Next
            End If
            ' AxMSFlexGrid2 is a scratch grid of 10 columns by 3000 rows that receives the file
            ' text before rows are copied out of it.
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Cols = 10
            AxMSFlexGrid2.Rows = 3000
            Dim SIRAARAALIS As String
            SIRAARAALIS = ""
            ' When the file is missing, nothing is read, ACC stays 0 and the list ends up with
            ' only its header row and one empty row.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\siraanaliz.met") <> "" Then
                Err.Clear()
                FileOpen(107, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\siraanaliz.met", OpenMode.Input, OpenAccess.Read)
                ' Each Input call overwrites SIRAARAALIS, so only the last field read reaches the
                ' Clip assignment; reading stops at end of file or at the first error.
                While Err.Number = 0 AndAlso Not EOF(107)
                    Input(107, SIRAARAALIS)
                End While
                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                ' Clip pastes tab-separated cells and line-separated rows into the selection that
                ' starts at row 1, column 1, so file column n lands in scratch column n.
                AxMSFlexGrid2.Clip = SIRAARAALIS
                FileClose(107)
                ' First pass: rows whose status column 9 is "İstenecek" are listed first, and the
                ' second pass then appends the other status, so the output is grouped by status.
                ' The first row with a given number opens an output row; later rows with the same
                ' number add their amounts and are blanked. For example, amounts 2, 3.5 and an
                ' empty cell for one number give a single row showing 5.5.
                For ARR = 1 To AxMSFlexGrid2.Rows - 1
                    If AxMSFlexGrid2.TextMatrix(ARR, 9) = "İstenecek" Then
                        ACC = ACC + 1
                        miktar = 0
                        ' ACC is both the output row index and the serial number shown in column
                        ' 1; it starts at 0.
                        .TextMatrix(ACC, 1) = ACC
                        .TextMatrix(ACC, 2) = AxMSFlexGrid2.TextMatrix(ARR, 2)
                        pozno = Trim(AxMSFlexGrid2.TextMatrix(ARR, 2))
                        .TextMatrix(ACC, 3) = AxMSFlexGrid2.TextMatrix(ARR, 3)
                        .TextMatrix(ACC, 4) = AxMSFlexGrid2.TextMatrix(ARR, 4)
                        ' The scratch columns are swapped on output: scratch column 6 becomes the
                        ' price column 5 and scratch column 5 becomes the quantity column 6.
                        .TextMatrix(ACC, 5) = AxMSFlexGrid2.TextMatrix(ARR, 6)
                        If Trim(AxMSFlexGrid2.TextMatrix(ARR, 5)) <> "" Then
                            miktar = Convert.ToDouble(AxMSFlexGrid2.TextMatrix(ARR, 5))
                        End If
                        .TextMatrix(ACC, 6) = miktar.ToString
                        .TextMatrix(ACC, 7) = AxMSFlexGrid2.TextMatrix(ARR, 9)
                        ' Clearing column 9 removes the row from the status test of both passes,
                        ' so a consumed row is never listed again.
                        AxMSFlexGrid2.TextMatrix(ARR, 2) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 3) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 4) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 5) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 6) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 7) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 8) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 9) = ""
                        ' Only rows after ARR are scanned, because any earlier row with this
                        ' number would already have opened its own output row.
                        For k As Integer = ARR + 1 To AxMSFlexGrid2.Rows - 1
                            ' pozno keeps the first row's number trimmed, as later rows are
                            ' trimmed before comparing, so a later row merges when the trimmed
                            ' texts match.
                            If AxMSFlexGrid2.TextMatrix(k, 9) = "İstenecek" And Trim(AxMSFlexGrid2.TextMatrix(k, 2)) = pozno Then
                                If Trim(AxMSFlexGrid2.TextMatrix(k, 5)) <> "" Then
                                    miktar = miktar + Convert.ToDouble(AxMSFlexGrid2.TextMatrix(k, 5))
                                    .TextMatrix(ACC, 6) = miktar.ToString
                                End If
                                AxMSFlexGrid2.TextMatrix(k, 2) = ""
                                AxMSFlexGrid2.TextMatrix(k, 3) = ""
                                AxMSFlexGrid2.TextMatrix(k, 4) = ""
                                AxMSFlexGrid2.TextMatrix(k, 5) = ""
                                AxMSFlexGrid2.TextMatrix(k, 6) = ""
                                AxMSFlexGrid2.TextMatrix(k, 7) = ""
                                AxMSFlexGrid2.TextMatrix(k, 8) = ""
                                AxMSFlexGrid2.TextMatrix(k, 9) = ""
                            End If
                        Next
                    End If
                Next
                For ARR = 1 To AxMSFlexGrid2.Rows - 1
                    ' Status text is matched here with a hyphen and space, but column 7 below gets
                    ' the fixed text "İstenilmiyecek" instead of a copy of the source cell.
                    If AxMSFlexGrid2.TextMatrix(ARR, 9) = "İstenil- miyecek" Then
                        ACC = ACC + 1
                        miktar = 0
                        .TextMatrix(ACC, 1) = ACC
                        .TextMatrix(ACC, 2) = AxMSFlexGrid2.TextMatrix(ARR, 2)
                        pozno = Trim(AxMSFlexGrid2.TextMatrix(ARR, 2))
                        .TextMatrix(ACC, 3) = AxMSFlexGrid2.TextMatrix(ARR, 3)
                        .TextMatrix(ACC, 4) = AxMSFlexGrid2.TextMatrix(ARR, 4)
                        .TextMatrix(ACC, 5) = AxMSFlexGrid2.TextMatrix(ARR, 6)
                        ' The first row's amount is taken only when IsNumeric accepts it, while
                        ' merged rows below are converted whenever their trimmed text is
                        ' non-empty.
                        If IsNumeric(AxMSFlexGrid2.TextMatrix(ARR, 5)) Then
                            miktar = Convert.ToDouble(AxMSFlexGrid2.TextMatrix(ARR, 5))
                        End If
                        .TextMatrix(ACC, 6) = miktar.ToString
                        .TextMatrix(ACC, 7) = "İstenilmiyecek"
                        AxMSFlexGrid2.TextMatrix(ARR, 2) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 3) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 4) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 5) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 6) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 7) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 8) = ""
                        AxMSFlexGrid2.TextMatrix(ARR, 9) = ""
                        For k As Integer = ARR + 1 To AxMSFlexGrid2.Rows - 1
                            If AxMSFlexGrid2.TextMatrix(k, 9) = "İstenil- miyecek" And Trim(AxMSFlexGrid2.TextMatrix(k, 2)) = pozno Then
                                If Trim(AxMSFlexGrid2.TextMatrix(k, 5)) <> "" Then
                                    miktar = miktar + Convert.ToDouble(AxMSFlexGrid2.TextMatrix(k, 5))
                                    .TextMatrix(ACC, 6) = miktar.ToString
                                End If
                                AxMSFlexGrid2.TextMatrix(k, 2) = ""
                                AxMSFlexGrid2.TextMatrix(k, 3) = ""
                                AxMSFlexGrid2.TextMatrix(k, 4) = ""
                                AxMSFlexGrid2.TextMatrix(k, 5) = ""
                                AxMSFlexGrid2.TextMatrix(k, 6) = ""
                                AxMSFlexGrid2.TextMatrix(k, 7) = ""
                                AxMSFlexGrid2.TextMatrix(k, 8) = ""
                                AxMSFlexGrid2.TextMatrix(k, 9) = ""
                            End If
                        Next
                    End If
                Next
            End If
            ' Keeps the header, the ACC filled rows and one empty row; with no matching rows the
            ' grid has 2 rows.
            .Rows = ACC + 2
            Siralianalizlis.Enabled = False
            Siralianalizlis.BackColor = Color.LightGray
            .Visible = True
            ' A positive value stored at index 6 of Topunun restores the earlier scroll position;
            ' otherwise the list starts at row 1.
            If Topunun(6) > 0 Then
                .TopRow = Topunun(6) ' kullanıcı alanındaki topun değeri okunacak
            Else
                .TopRow = 1
            End If
            ' Hiding sets each cell's text colour in column 5 to the grid background; the values
            ' stay in the cells.
            If MTGizleMenu.Checked = True Then
                .Col = 5
                .ColSel = 5
                For ARR = 1 To .Rows - 1
                    ' Row/RowSel and Col/ColSel together select a single cell, which is what
                    ' CellForeColor acts on.
                    .Row = ARR
                    .RowSel = ARR
                    .CellForeColor = .BackColor
                Next
            End If
            ' Same hiding for the quantity column 6.
            If KTGizleMenu.Checked = True Then
                .Col = 6
                .ColSel = 6
                For ARR = 1 To .Rows - 1
                    .Row = ARR
                    .RowSel = ARR
                    .CellForeColor = .BackColor
                Next
            End If
        End With
        Toolonizleme.Enabled = True
        Toolyazdir.Enabled = True
    End Sub

    'boş analiz formatı'
    Private Sub Bosanalizformat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bosanalizformat.Click
        ' No save, no network check and no file read here; the template is built entirely from
        ' fixed text.
        Dugme_Kullan()
        On Error Resume Next
        TextBox1.Text = TextBox1.Text + " /analiz formatı"
        Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 9
            .Rows = 23
            .FixedCols = 1
            .FixedRows = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 755
            .GridLines = 1
            .GridLinesFixed = 1
            ' With MergeRow set on rows 1 and 22 further down, adjacent cells holding identical
            ' text in those rows are merged.
            .MergeCells = 2
            .Font = TextBox1.Font
            AxMSFlexGrid4.Font = TextBox1.Font
            ' Columns 7 and 8 of row 1 get the same text so they merge into one cell, separate
            ' from the block formed by columns 1 to 6.
            .TextMatrix(1, 7) = "Ölçü Birimi:" & Space(80)
            .TextMatrix(1, 8) = "Ölçü Birimi:" & Space(80)
            .TextMatrix(2, 1) = "SN"
            .TextMatrix(2, 2) = "POZ NO"
            .TextMatrix(2, 3) = "                    İMALATIN ADI"
            .TextMatrix(2, 4) = "BİRİM"
            .TextMatrix(2, 5) = "MİKTAR"
            .TextMatrix(2, 6) = "BİRİM FİYAT"
            .TextMatrix(2, 7) = "TUTARI"
            .TextMatrix(2, 8) = "P.B"
            .TextMatrix(20, 3) = "Müteahhit karı ve genel giderler:"
            .TextMatrix(20, 4) = "%"
            .TextMatrix(20, 6) = "="
            .TextMatrix(21, 3) = "TOPLAM :"
            .TextMatrix(21, 6) = "="
            .TextMatrix(5, 3) = "Malzeme"
            .TextMatrix(6, 3) = "İşçilik"
            .TextMatrix(7, 3) = "Makine"
            .TextMatrix(8, 3) = "Diğerleri"
            Fixed_yazibuyuk(AxMSFlexGrid1, 2)
            ' Columns 1 to 6 of row 1 share one padded text and merge; row 22 gets a single space
            ' in columns 1 to 8 so the whole row merges into one block.
            For YY As Byte = 1 To 6
                .TextMatrix(1, YY) = "Analiz No ve Adı:" & Space(400)
                .TextMatrix(22, YY) = " "
            Next
            .TextMatrix(22, 7) = " "
            .TextMatrix(22, 8) = " "
            .RowHeightMin = 500
            ' Rows 2 to 21 get 500; the header row 0 is then shrunk to 10, row 1 is set to 1500
            ' and row 22 to 2500.
            For CC As Integer = 2 To .Rows - 2
                .RowHeight(CC) = 500
            Next
            .RowHeight(0) = 10
            .RowHeight(1) = 1500
            .RowHeight(22) = 2500
            .ColWidth(0) = 10
            .ColWidth(1) = 500
            .ColAlignment(1) = 1
            .ColWidth(2) = 1350
            .ColAlignment(2) = 4
            .ColWidth(3) = 3850
            .ColAlignment(3) = 1
            .ColWidth(4) = 700
            .ColAlignment(4) = 4
            .ColWidth(5) = 1350
            .ColAlignment(5) = 4
            .ColWidth(6) = 1350
            .ColAlignment(6) = 4
            .ColWidth(7) = 1350
            .ColAlignment(7) = 4
            .ColWidth(8) = 500
            .ColAlignment(8) = 4
            .MergeRow(1) = True
            .MergeRow(22) = True
            .Visible = True
            Bosanalizformat.Enabled = False
            Bosanalizformat.BackColor = Color.LightGray
            .TopRow = 1
        End With
        Toolonizleme.Enabled = True
        Toolyazdir.Enabled = True
    End Sub
    'inşaat imalatları işprogramı
    Private Sub Insaatisprog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Insaatisprog.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' The Geri_Al arrays are recreated with two elements and both counters are set to -1
        ' before the grid is rebuilt.
        Geri_Al_Yazi = New String(1) {}
        Geri_Al_Row = New Integer(1) {}
        Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {}
        Al_Col = New Integer(1) {}
        Top_R = New Integer(1) {}
        Geri_Al_Sayac = -1            'geri al/yinele sayaç
        ileri_Sayac = -1
        On Error Resume Next
        ' The form is widened and the side panels are moved right to leave room for the 1070-wide
        ' grid.
        Me.Width = 1306
        panel1.Left = 1074
        panel2.Left = 1074
        panel3.Left = 1074
        Panel4.Left = 1074
        Panel5.Left = 968
        TreeView1.Left = 537
        label1.Left = 1079
        label2.Left = 1085
        label6.Left = 1128
        Calismakitap.Left = 1121
        Anasayfa.Left = 1121
        TextBox1.Text = TextBox1.Text + " /inşaat imalatları iş programı"
        Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            AxMSFlexGrid4.Clear()
            ' Columns 0 to 4 are fixed and columns 5 to 100 give 96 period columns; rows 1 to 5
            ' are the fixed header and data starts at row 6.
            .Cols = 101
            .Rows = 530
            .FixedCols = 5
            .FixedRows = 6
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            ' AxMSFlexGrid4 is placed over the header area and mirrors header rows 1 to 4, with
            ' its column n showing main column n+5.
            AxMSFlexGrid4.Height = 110
            AxMSFlexGrid4.Left = 347
            AxMSFlexGrid4.Top = 101
            AxMSFlexGrid4.Width = 705
            .GridLines = 1
            .GridLinesFixed = 1
            .MergeCells = 0
            .FontSize = 9
            AxMSFlexGrid4.FontSize = 9
            .TextMatrix(1, 1) = "İŞE"
            .TextMatrix(2, 1) = "İŞİN"
            .TextMatrix(3, 1) = "İŞ"
            .TextMatrix(4, 1) = "Süre"
            .TextMatrix(1, 2) = "BAŞLAMA"
            .TextMatrix(2, 2) = "SÜRESİ"
            .TextMatrix(3, 2) = "BİTİMİ"
            .TextMatrix(4, 2) = "DİLİMLERİ"
            .TextMatrix(5, 1) = "S.N"
            .TextMatrix(5, 2) = "POZ NO"
            .TextMatrix(5, 3) = "           İMALATIN ADI"
            .TextMatrix(5, 4) = "BİRİM"
            .TextMatrix(1, 4) = "YIL"
            .TextMatrix(2, 4) = "AY"
            .TextMatrix(3, 4) = "HAFTA"
            .TextMatrix(4, 4) = "GÜN"
            .RowHeight(0) = 10
            Dim CC As Integer
            Dim dosya, dosyatext As String
            ' Header rows 1 to 5 get 330 and data rows get 500.
            For CC = 1 To .Rows - 1
                If CC < 6 Then
                    .RowHeight(CC) = 330
                ElseIf CC >= 6 Then
                    .RowHeight(CC) = 500
                End If
            Next
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 2490
            .ColAlignment(3) = 1
            .ColWidth(4) = 800
            .ColAlignment(4) = 4
            For CC = 5 To .Cols - 1
                .ColWidth(CC) = 330
                .ColAlignment(CC) = 4
                AxMSFlexGrid4.ColWidth(CC - 5) = 330
                AxMSFlexGrid4.ColAlignment(CC - 5) = 4
            Next
            ' When both files exist, purinsmuk.met is used in preference to purins.met.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purinsmuk.met") <> "" Then
                dosya = "purinsmuk.met"
            Else
                dosya = "purins.met"
            End If
            dosyatext = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya) <> "" Then
                Err.Clear()
                FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(4)
                    Input(4, dosyatext)
                End While
                ' The selection covers columns 0 to 5 (Cols - 96 = 5) and rows 6 to 529; the file
                ' text is passed through Sifre_reg.Sayi_Yazi before it is pasted.
                .Col = 0
                .Row = 6
                .ColSel = .Cols - 96
                .RowSel = .Rows - 1
                .Clip = Sifre_reg.Sayi_Yazi(dosyatext)
                FileClose(4)
            End If
            ' The pasted column 5 moves into the unit column 4, and column 5 is emptied before the
            ' schedule file is pasted over columns 5 onward.
            For CC = 6 To .Rows - 1
                .TextMatrix(CC, 4) = .TextMatrix(CC, 5)
                .TextMatrix(CC, 5) = ""
            Next
            dosyatext = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\isprog.met") <> "" Then
                Err.Clear()
                FileOpen(83, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\isprog.met", OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(83)
                    Input(83, dosyatext)
                End While
                ' The paste starts at row 1, so isprog.met supplies the header rows 1 to 5 as well
                ' as the schedule cells of the data rows.
                .Col = 5
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = dosyatext
                FileClose(83)
            End If
            ' Overlay rows 0 to 3 receive main rows 1 to 4 before row 5 is blanked; row 5 is not
            ' mirrored.
            For CC = 1 To 4
                For YU As Byte = 5 To .Cols - 1
                    AxMSFlexGrid4.TextMatrix(CC - 1, YU - 5) = .TextMatrix(CC, YU)
                Next
            Next
            Insaatisprog.Enabled = False
            Insaatisprog.BackColor = Color.LightGray
            TextBox3.Text = isbaslama
            TextBox12.Text = issure
            TextBox13.Text = isbitim
            ' Row 5, columns 5 to 8, carries the start, duration, end and period values read from
            ' the file; they are shown in column 3 of rows 1 to 4.
            .TextMatrix(1, 3) = .TextMatrix(5, 5)
            .TextMatrix(2, 3) = .TextMatrix(5, 6)
            .TextMatrix(3, 3) = .TextMatrix(5, 7)
            .TextMatrix(4, 3) = .TextMatrix(5, 8)
            ' Index 0 to 3 matches "GÜNLÜK", "7 GÜNLÜK", "14 GÜNLÜK" and "21 GÜNLÜK"; any other
            ' text, including an empty cell when isprog.met is missing, clears the selection.
            If .TextMatrix(5, 8) = "GÜNLÜK" Then
                ComboBox1.SelectedIndex = 0
            ElseIf .TextMatrix(5, 8) = "7 GÜNLÜK" Then
                ComboBox1.SelectedIndex = 1
            ElseIf .TextMatrix(5, 8) = "14 GÜNLÜK" Then
                ComboBox1.SelectedIndex = 2
            ElseIf .TextMatrix(5, 8) = "21 GÜNLÜK" Then
                ComboBox1.SelectedIndex = 3
            Else
                ComboBox1.SelectedIndex = -1
            End If
            ' Once copied out, row 5 from column 5 onward is overwritten with single spaces.
            For CC = 5 To .Cols - 1
                .TextMatrix(5, CC) = " "
            Next
            ' Overlay rows 0 to 3 are marked so that equal adjacent labels can merge, as the
            ' grid's MergeCells setting allows.
            AxMSFlexGrid4.MergeRow(0) = True
            AxMSFlexGrid4.MergeRow(1) = True
            AxMSFlexGrid4.MergeRow(2) = True
            AxMSFlexGrid4.MergeRow(3) = True
            .Visible = True
            AxMSFlexGrid4.Visible = True
            ' A positive value at index 0 of Topunun restores the earlier scroll position;
            ' otherwise the view starts at the first data row, 6.
            If Topunun(0) > 0 Then
                .TopRow = Topunun(0)
            Else
                .TopRow = 6
            End If
            ComboBox1.Visible = True
            TextBox3.Visible = True
            TextBox12.Visible = True
            TextBox13.Visible = True
            ' Main LeftCol 5 and overlay LeftCol 0 line up, because overlay column n shows main
            ' column n+5.
            .LeftCol = 5
            AxMSFlexGrid4.LeftCol = 0
            .Row = 6 : .Col = 6
            .Focus()
        End With
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolsayfageri.Enabled = True
        Toolsayfaileri.Enabled = True
        Toolkaydet.Enabled = True
        Toolonizleme.Enabled = True
        Toolyazdir.Enabled = True
        ' AxMSFlexGrid2 is cleared and given the same 101 by 530 size as the schedule grid.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 101
        AxMSFlexGrid2.Rows = 530
    End Sub

End Class
