' Two click handlers build the same work-schedule view in the form's main grid, one for the
' installation items and one for the electrical items. Each one runs the shared pre-steps, resets
' the undo and redo state, and lays out the form. It loads the item list and then the schedule
' cells from files in the job's folder, mirrors the four timeline header rows into AxMSFlexGrid4
' and restores the saved scroll position. Within each handler the order matters: the item columns
' must be shifted before the schedule load, and row 5 must be read before it is blanked.
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the installation schedule view from purtesmuk.met or purtes.met and from tesprog.met,
    ''' and restores the scroll row kept in Topunun(1).
    ''' </summary>
    Private Sub Tesisatisprog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tesisatisprog.Click

        Sonkaydet()
        Dugme_Kullan()
        ' When bilgisayar_sec is "KULLANICI", Agbag runs and a False bagyokdevam ends the handler
        ' before any undo state, layout or grid contents are touched.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        ' ReDim without Preserve throws away the undo history of the previously shown grid, so
        ' undo cannot reach back into another view's cells.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1) ' Geri Al Sayacˇna göre row deeri tutar 
        ReDim Al_Col(1) ' Geri Al Sayacˇna göre Col deeri tutar 
        ReDim Top_R(1)  ' Seçili satˇr saylar listesi 

        ' A value of -1 on both counters means there is nothing to undo or redo yet.
        Geri_Al_Sayac = -1  ' Geri Al Sayac baþlangar deeri 
        ileri_Sayac = -1    ' Ýleri Al Sayac baþlangar deeri 

        ' From here on, any runtime error skips to the next statement, so a missing file or failed
        ' FileOpen does not stop the handler; the read loops test Err.Number to stop reading.
        On Error Resume Next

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

        ' The caption is appended to the existing TextBox1 text rather than replacing it.
        TextBox1.Text &= " /tesisat imalatları iş programı"
        Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1
            .Clear()
            AxMSFlexGrid4.Clear()
            ' The grid has 101 columns and 530 rows. Columns 0-4 and rows 0-5 are fixed, so
            ' scrolling starts at column 5 and row 6, which later code relies on.
            .Cols = 101
            .Rows = 530
            .FixedCols = 5
            .FixedRows = 6
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            ' AxMSFlexGrid4 is a strip placed over the top of the main grid; the column setup
            ' below keeps its columns aligned with the main grid's scrollable columns.
            AxMSFlexGrid4.Height = 110
            AxMSFlexGrid4.Left = 347
            AxMSFlexGrid4.Top = 101
            AxMSFlexGrid4.Width = 705

            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever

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

            ' Deiþken satˇr geniliklerinin verilmesi
            .RowHeight(0) = 10
            Dim i As Integer
            ' Header rows 1-5 get height 330 and data rows 6-529 get 500; row 0, like column 0, is
            ' set to 10 so it is effectively hidden.
            For i = 1 To .Rows - 1
                If i < 6 Then
                    .RowHeight(i) = 330
                ElseIf i >= 6 Then
                    .RowHeight(i) = 500
                End If
            Next i
            .ColWidth(0) = 10          ' Birinci sütun geniliinin belirlenmesi
            .ColWidth(1) = 450          ' Ýkinci sütun geniliinin belirlenmesi
            ' Alignment 4 is the MSFlexGrid centre-centre setting and 1 is left-centre, so only
            ' the item-name column is left aligned.
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400         ' Üçüncü sütun geniliinin belirlenmesi
            .ColAlignment(2) = 4
            .ColWidth(3) = 2490           ' Dördüncü sütun geniliinin belirlenmesi
            .ColAlignment(3) = 1
            .ColWidth(4) = 800         ' Beinci sütun geniliinin belirlenmesi
            .ColAlignment(4) = 4

            ' AxMSFlexGrid4 column i-5 mirrors main grid column i. For example, grid column 5
            ' matches strip column 0, and both are 330 wide.
            For i = 5 To .Cols - 1
                .ColWidth(i) = 330
                .ColAlignment(i) = 4
                AxMSFlexGrid4.ColWidth(i - 5) = 330
                AxMSFlexGrid4.ColAlignment(i - 5) = 4
            Next i
            Dim dosya, dosyatext As String
            ' A purtesmuk.met file, when present, is used in place of purtes.met.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesmuk.met", vbNormal) <> "" Then
                dosya = "purtesmuk.met"
            Else
                dosya = "purtes.met"
            End If
            dosyatext = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, vbNormal) <> "" Then
                Err.Clear()
                FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, OpenMode.Input, OpenAccess.Read)
                ' Each Input overwrites dosyatext, so only the last field read from the file is used;
                ' the whole clip must therefore be saved as a single field.
                Do While Err.Number = 0 AndAlso Not EOF(12)
                    Input(12, dosyatext)
                Loop
                ' ColSel = Cols - 96 = 5, so the clip spans columns 0-5 over rows 6-529, and each
                ' tab-separated field of a line fills one column of one row.
                .Col = 0
                .Row = 6
                .ColSel = .Cols - 96
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(dosyatext)
                FileClose(12)
            End If
            ' Each data row's column 5 value moves into column 4 (BİRİM) and column 5 is cleared.
            ' For a row loaded as a,b,c,d,e,f, column 4 ends as f and e is dropped. This must run
            ' before the schedule load, which writes into column 5.
            For i = 6 To .Rows - 1
                .TextMatrix(i, 4) = .TextMatrix(i, 5)
                .TextMatrix(i, 5) = ""
            Next
            dosyatext = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\tesprog.met", vbNormal) <> "" Then
                Err.Clear()
                FileOpen(85, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\tesprog.met", OpenMode.Input, OpenAccess.Read)
                Do While Err.Number = 0 AndAlso Not EOF(85)
                    Input(85, dosyatext)
                Loop
                ' Schedule cells are pasted from row 1, column 5 through column 100, covering the
                ' timeline header rows 1-5 and all data rows. Unlike the item list, this text is
                ' not passed through Sayi_Yazi.
                .Col = 5
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = dosyatext
                FileClose(85)
            End If

            ' Rows 1-4 of columns 5-100 are copied into strip rows 0-3, columns 0-95; the Byte
            ' counter is large enough because the grid has 101 columns.
            For i = 1 To 4
                For j As Byte = 5 To .Cols - 1
                    AxMSFlexGrid4.TextMatrix(i - 1, j - 5) = .TextMatrix(i, j)
                Next
            Next

            ' The button is disabled while its view is shown, so the view cannot be reloaded over
            ' itself.
            Tesisatisprog.Enabled = False
            Tesisatisprog.BackColor = Color.LightGray

            TextBox3.Text = isbaslama
            TextBox12.Text = issure
            TextBox13.Text = isbitim

            ' Row 5, columns 5-8 of the schedule file hold four header values. They are shown
            ' beside the labels in column 3 and must be read before row 5 is blanked below.
            .TextMatrix(1, 3) = .TextMatrix(5, 5)
            .TextMatrix(2, 3) = .TextMatrix(5, 6)
            .TextMatrix(3, 3) = .TextMatrix(5, 7)
            .TextMatrix(4, 3) = .TextMatrix(5, 8)

            ' Column 8 picks the time-slice option. For example, "14 GÜNLÜK" selects index 2, and
            ' any unmatched text gives -1, which leaves ComboBox1 with no selection.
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

            ' Row 5 of the timeline columns is set to a single space, replacing the header values
            ' just copied out.
            For i = 5 To .Cols - 1
                .TextMatrix(5, i) = " "
            Next
            ' Strip rows 0-3 are marked for merging, so runs of equal header text such as a
            ' repeated year can share one cell.
            AxMSFlexGrid4.MergeRow(0) = True
            AxMSFlexGrid4.MergeRow(1) = True
            AxMSFlexGrid4.MergeRow(2) = True
            AxMSFlexGrid4.MergeRow(3) = True


            .Visible = True
            AxMSFlexGrid4.Visible = True

            ' A stored top row above zero is restored; otherwise the view starts at row 6, the
            ' first data row.
            If Topunun(1) > 0 Then
                .TopRow = Topunun(1)
            Else
                .TopRow = 6
            End If
            ComboBox1.Visible = True
            TextBox3.Visible = True
            TextBox12.Visible = True
            TextBox13.Visible = True
            ' The view scrolls fully left to column 5, the first scrollable column, and the strip
            ' scrolls to column 0 so the two stay aligned. The cursor is placed on row 6, column
            ' 6.
            .LeftCol = 5
            AxMSFlexGrid4.LeftCol = 0
            .Row = 6
            .Col = 6
            .Focus()
        End With

        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolsayfageri.Enabled = True
        Toolsayfaileri.Enabled = True
        Toolkaydet.Enabled = True
        Toolonizleme.Enabled = True
        Toolyazdir.Enabled = True

        ' AxMSFlexGrid2 is emptied and given the same 101 x 530 shape as the main grid.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 101
        AxMSFlexGrid2.Rows = 530
    End Sub

    ''' <summary>
    ''' Builds the electrical schedule view the same way as the installation handler, using
    ''' purelkmuk.met or purelk.met and elkprog.met, and restores the scroll row kept in Topunun(2).
    ''' </summary>
    Private Sub Elektrikisprog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Elektrikisprog.Click

        Sonkaydet()
        Dugme_Kullan()
        ' If Agbag leaves bagyokdevam False, the handler exits before any state or layout changes.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1) ' Geri Al Sayacˇna göre row deeri tutar 
        ReDim Al_Col(1) ' Geri Al Sayacˇna göre Col deeri tutar 
        ReDim Top_R(1)  ' Seçili satˇr saylar listesi 

        Geri_Al_Sayac = -1  ' Geri Al Sayac baþlangar deeri 
        ileri_Sayac = -1    ' Ýleri Al Sayac baþlangar deeri 

        ' Errors are skipped from here on, so absent files simply leave the grid cells empty.
        On Error Resume Next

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

        TextBox1.Text &= " /elektrik imalatları iş programı"
        Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1
            .Clear()
            AxMSFlexGrid4.Clear()
            .Cols = 101
            .Rows = 530
            .FixedCols = 5
            .FixedRows = 6
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            AxMSFlexGrid4.Height = 110
            AxMSFlexGrid4.Left = 347
            AxMSFlexGrid4.Top = 101
            AxMSFlexGrid4.Width = 705

            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever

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

            ' Deiþken satˇr geniliklerinin verilmesi
            .RowHeight(0) = 10
            Dim i As Integer
            For i = 1 To .Rows - 1
                If i < 6 Then
                    .RowHeight(i) = 330
                ElseIf i >= 6 Then
                    .RowHeight(i) = 500
                End If
            Next i
            .ColWidth(0) = 10          ' Birinci sütun geniliinin belirlenmesi
            .ColWidth(1) = 450          ' Ýkinci sütun geniliinin belirlenmesi
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400         ' Üçüncü sütun geniliinin belirlenmesi
            .ColAlignment(2) = 4
            .ColWidth(3) = 2490           ' Dördüncü sütun geniliinin belirlenmesi
            .ColAlignment(3) = 1
            .ColWidth(4) = 800         ' Beinci sütun geniliinin belirlenmesi
            .ColAlignment(4) = 4

            For i = 5 To .Cols - 1
                .ColWidth(i) = 330
                .ColAlignment(i) = 4
                AxMSFlexGrid4.ColWidth(i - 5) = 330
                AxMSFlexGrid4.ColAlignment(i - 5) = 4
            Next i
            Dim dosya, dosyatext As String
            ' A purelkmuk.met file, when present, is used in place of purelk.met.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met", vbNormal) <> "" Then
                dosya = "purelkmuk.met"
            Else
                dosya = "purelk.met"
            End If
            dosyatext = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, vbNormal) <> "" Then
                Err.Clear()
                ' File numbers 40 and 87 are used here, while the installation handler uses 12 and
                ' 85.
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, OpenMode.Input, OpenAccess.Read)
                Do While Err.Number = 0 AndAlso Not EOF(40)
                    Input(40, dosyatext)
                Loop
                .Col = 0
                .Row = 6
                ' Cols - 96 = 5 gives the same six-column clip over rows 6-529 as the installation
                ' view.
                .ColSel = .Cols - 96
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(dosyatext)
                FileClose(40)
            End If
            ' Column 5 moves into column 4 before elkprog.met fills column 5 onward, so the
            ' schedule data is not shifted.
            For i = 6 To .Rows - 1
                .TextMatrix(i, 4) = .TextMatrix(i, 5)
                .TextMatrix(i, 5) = ""
            Next
            dosyatext = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\elkprog.met", vbNormal) <> "" Then
                Err.Clear()
                ' The electrical schedule text fills row 1 onward from column 5, including the
                ' header rows that the strip mirrors.
                FileOpen(87, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\elkprog.met", OpenMode.Input, OpenAccess.Read)
                Do While Err.Number = 0 AndAlso Not EOF(87)
                    Input(87, dosyatext)
                Loop
                .Col = 5
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = dosyatext
                FileClose(87)
            End If

            For i = 1 To 4
                For j As Byte = 5 To .Cols - 1
                    AxMSFlexGrid4.TextMatrix(i - 1, j - 5) = .TextMatrix(i, j)
                Next
            Next

            Elektrikisprog.Enabled = False
            Elektrikisprog.BackColor = Color.LightGray

            TextBox3.Text = isbaslama
            TextBox12.Text = issure
            TextBox13.Text = isbitim

            ' The header values must be copied from row 5 before the loop below blanks that row.
            .TextMatrix(1, 3) = .TextMatrix(5, 5)
            .TextMatrix(2, 3) = .TextMatrix(5, 6)
            .TextMatrix(3, 3) = .TextMatrix(5, 7)
            .TextMatrix(4, 3) = .TextMatrix(5, 8)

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

            For i = 5 To .Cols - 1
                .TextMatrix(5, i) = " "
            Next
            AxMSFlexGrid4.MergeRow(0) = True
            AxMSFlexGrid4.MergeRow(1) = True
            AxMSFlexGrid4.MergeRow(2) = True
            AxMSFlexGrid4.MergeRow(3) = True

            .Visible = True
            AxMSFlexGrid4.Visible = True

            ' Topunun(2) holds the electrical view's saved top row; zero or less falls back to row
            ' 6.
            If Topunun(2) > 0 Then
                .TopRow = Topunun(2)
            Else
                .TopRow = 6
            End If
            ComboBox1.Visible = True
            TextBox3.Visible = True
            TextBox12.Visible = True
            TextBox13.Visible = True
            .LeftCol = 5
            AxMSFlexGrid4.LeftCol = 0
            .Row = 6
            .Col = 6
            .Focus()
        End With

        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolsayfageri.Enabled = True
        Toolsayfaileri.Enabled = True
        Toolkaydet.Enabled = True
        Toolonizleme.Enabled = True
        Toolyazdir.Enabled = True

        ' The secondary grid is reset to the main grid's 101 x 530 shape.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 101
        AxMSFlexGrid2.Rows = 530


    End Sub
End Class
