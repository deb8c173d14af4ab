' Builds report views on the shared grid AxMSFlexGrid1 and opens the Yazi_editoru form with a
' document caption. Three handlers clear and reconfigure AxMSFlexGrid1 with headers, column widths
' and row heights. One fills it from the semis array and a saved clip file. The other two rely on
' Icmaliskal, and Icmalana for one of them, working with AxMSFlexGrid2. Four other handlers lock
' the menus and tool strip, minimize this form and hand over to Yazi_editoru. Every handler starts
' with Sonkaydet then Dugme_Kullan, and each grid handler also runs the Agbag gate before touching
' the grid.
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the four trade shares of the total as percentages. A saved free-text block can be
    ''' restored below them.
    ''' </summary>
    Private Sub Pursantajicmal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pursantajicmal.Click
        Sonkaydet()
        Dugme_Kullan()
        ' In "KULLANICI" mode, Agbag must leave bagyokdevam True or the handler stops before any
        ' grid change. Errors raised up to this point are not suppressed, because On Error Resume
        ' Next is set only after the gate.
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' Resets the shared arrays to two elements and both counters to -1 before the grid is
        ' rebuilt, so that stored cell positions from the previous view are discarded.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on, any runtime error is skipped and execution continues with the next
        ' statement. Failed reads or file operations below therefore leave fields unchanged
        ' instead of aborting.
        On Error Resume Next
        TextBox1.Text += " /işine ait götürü bedel pursantaj icmali tablosu"
        Call Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 5
            .Rows = 25
            ' Rows 0 to 9 are fixed and hold the percentage table. Rows 10 to 24 are the only
            ' scrollable area, and the saved clip is written there.
            .FixedRows = 10
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .GridLines = 0
            .GridLinesFixed = 0
            .MergeCells = 0
            AxMSFlexGrid1.Font = TextBox1.Font
            AxMSFlexGrid4.Font = TextBox1.Font

            .TextMatrix(1, 1) = "                      SN"
            .TextMatrix(1, 2) = "İŞ KISIMLARI"
            .TextMatrix(1, 3) = "TUTARI"
            .TextMatrix(2, 1) = "                        1-)"
            .TextMatrix(3, 1) = "                        2-)"
            .TextMatrix(4, 1) = "                        3-)"
            .TextMatrix(5, 1) = "                        4-)"
            .TextMatrix(2, 2) = "İNŞAAT PURSANTAJI(%):"
            .TextMatrix(3, 2) = "TESİSAT PURSANTAJI(%):"
            .TextMatrix(4, 2) = "ELEKTRİK PURSANTAJI(%):"
            .TextMatrix(5, 2) = "TEFRİŞ PURSANTAJI(%):"
            .TextMatrix(6, 2) = "_____________________________________________________"
            .TextMatrix(6, 3) = "_____________________________________________________"
            .TextMatrix(7, 2) = "TOPLAM(%):"
            .TextMatrix(9, 1) = "HAZIRLIYANLAR :"
            Dim dara As Double
            ' Each share is its semis entry over semis(8) times 100, rounded to 4 decimals. For
            ' example, semis(0)=250 and semis(8)=1000 give 25. dara is reset to 0 between rows, so
            ' a zero or negative entry shows "0" instead of the previous row's value.
            If semis(0) > 0 Then dara = Math.Round((semis(0) / semis(8) * 100), 4)
            .TextMatrix(2, 3) = dara.ToString
            dara = 0
            If semis(1) > 0 Then dara = Math.Round((semis(1) / semis(8) * 100), 4)
            .TextMatrix(3, 3) = dara.ToString
            dara = 0
            If semis(2) > 0 Then dara = Math.Round((semis(2) / semis(8) * 100), 4)
            .TextMatrix(4, 3) = dara.ToString
            dara = 0
            If semis(3) > 0 Then dara = Math.Round((semis(3) / semis(8) * 100), 4)
            .TextMatrix(5, 3) = dara.ToString
            ' The total row shows a literal "100" rather than a sum of the rounded shares, and
            ' only when semis(8) is positive.
            If semis(8) > 0 Then
                .TextMatrix(7, 3) = "100"
            End If
            Call Pusantajkalemleri()
            .RowHeightMin = 620
            .ColWidth(0) = 10
            .ColWidth(1) = 2780
            .ColWidth(2) = 2780
            .ColWidth(3) = 2780
            .ColWidth(4) = 2780
            ' Alignment 4 is the flex centre-centre constant, so every text column is centred.
            .ColAlignment(1) = 4
            .ColAlignment(2) = 4
            .ColAlignment(3) = 4
            .ColAlignment(4) = 4
            For i = 1 To .Rows - 1
                .RowHeight(i) = 620
            Next
            Dim pursgec As String
            pursgec = ""
            ' Dir returns an empty string when the file is absent, so the restore step is skipped
            ' and rows 10 and up stay blank.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\pursanicmal.met") <> "" Then
                ' The error state is cleared before opening because the loop condition reads
                ' Err.Number. Without the clear, an error left over from earlier statements would
                ' stop the loop before any read.
                Err.Clear()
                FileOpen(122, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\pursanicmal.met", OpenMode.Input, OpenAccess.Read, )
                Do While Err.Number = 0 AndAlso Not EOF(122)
                    Input(122, pursgec)
                Loop
                ' Selects from row 10, column 1 to the last row and column. Assigning Clip then
                ' spreads the text across that block, with tabs separating cells and carriage
                ' returns separating rows.
                .Col = 1
                .Row = 10
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = pursgec
                FileClose(122)
            End If

            ' The pressed button is disabled and greyed to mark the view currently shown.
            Pursantajicmal.Enabled = False
            Pursantajicmal.BackColor = Color.LightGray
            .Visible = True
        End With

        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolkaydet.Enabled = True
        Toolonizleme.Enabled = True
        Toolyazdir.Enabled = True
        ' AxMSFlexGrid2 is cleared and left at 25 rows by 5 columns.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 25
        AxMSFlexGrid2.Cols = 5
    End Sub
    ''' <summary>
    ''' Yerteslimi, Geneltekniksart, Ozeltekniksart and Yazi_editor differ only in which button is
    ''' greyed and which caption Yazi_editoru gets. None of the shown code re-enables the menus or
    ''' ToolStrip1 after they are disabled here.
    ''' </summary>
    Private Sub Yerteslimi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Yerteslimi.Click
        Sonkaydet()
        On Error Resume Next
        Dugme_Kullan()
        Yerteslimi.Enabled = False
        Yerteslimi.BackColor = Color.LightGray
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        ToolStrip1.Enabled = False
        BulMenu.Enabled = False
        ' This form is minimized before Yazi_editoru is shown, normalized and brought to front, so
        ' the editor is the visible window.
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()
        Yazi_editoru.Text = "YER TESLİM TUTANAĞI"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub

    Private Sub Geneltekniksart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Geneltekniksart.Click
        Sonkaydet()
        On Error Resume Next
        Dugme_Kullan()
        Geneltekniksart.Enabled = False
        Geneltekniksart.BackColor = Color.LightGray
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        ToolStrip1.Enabled = False
        BulMenu.Enabled = False
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()
        Yazi_editoru.Text = "GENEL TEKNİK ŞARTNAME"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub

    Private Sub Ozeltekniksart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ozeltekniksart.Click
        Sonkaydet()
        On Error Resume Next
        Dugme_Kullan()
        Ozeltekniksart.Enabled = False
        Ozeltekniksart.BackColor = Color.LightGray
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        ToolStrip1.Enabled = False
        BulMenu.Enabled = False
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()
        Yazi_editoru.Text = "ÖZEL TEKNİK ŞARTNAME"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub

    Private Sub Yazi_editor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Yazi_editor.Click
        Sonkaydet()
        On Error Resume Next
        Dugme_Kullan()
        Yazi_editor.Enabled = False
        Yazi_editor.BackColor = Color.LightGray
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        ToolStrip1.Enabled = False
        BulMenu.Enabled = False
        Me.WindowState = FormWindowState.Minimized
        Yazi_editoru.Show()
        Yazi_editoru.Text = "RAPOR"
        Yazi_editoru.Ilk_acilis()
        Yazi_editoru.WindowState = FormWindowState.Normal
        Yazi_editoru.BringToFront()
    End Sub

    ''' <summary>
    ''' Lists the work items in order, with cumulative totals, by copying selected columns of
    ''' AxMSFlexGrid2 after Icmaliskal fills it.
    ''' </summary>
    Private Sub Siraliiskalem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Siraliiskalem.Click
		Sonkaydet()
		
        Call Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
		On Error Resume Next
        TextBox1.Text += " /sıralı iş kalemleri listesi"
		Call Text1_yazibuyuk(TextBox1, False)
		
		With AxMSFlexGrid1
			.Clear
			.Cols = 8
			.Rows = 2
			.FixedCols = 1
			.FixedRows = 1
			.Height = Me.Height - 145
			.Left = 2
			.Top = 98
			.Width = 760
			.GridLines = 1
			.GridLinesFixed = 1
			.MergeCells = 0
			.Font = TextBox1.Font
            AxMSFlexGrid4.Font = TextBox1.Font

			
			.TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                        İMALATIN ADI"
            .TextMatrix(0, 4) = "TUTARI"
            .TextMatrix(0, 5) = "TUTAR/YM"
            .TextMatrix(0, 6) = "Kümülatif Toplam"
            .TextMatrix(0, 7) = "Açıklama Durumu"
			
			Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
			.RowHeightMin = 500
			.RowHeight(0) = 500
			.ColWidth(0) = 10
			.ColWidth(1) = 450
			.ColAlignment(1) = 4
			.ColWidth(2) = 1400
			.ColAlignment(2) = 4
			.ColWidth(3) = 3850
			.ColAlignment(3) = 1
			.ColWidth(4) = 1310
			.ColAlignment(4) = 4
			.ColWidth(5) = 1310
			.ColAlignment(5) = 4
			.ColWidth(6) = 1350
			.ColAlignment(6) = 4
			.ColWidth(7) = 1350
			.ColAlignment(7) = 4
			
			AxMSFlexGrid2.Clear
			AxMSFlexGrid2.Cols = 12
			' AxMSFlexGrid2 gets 3000 rows as working space, but Icmaliskal may change that count.
			' The next line sizes the visible grid from whatever row count Icmaliskal leaves.
			AxMSFlexGrid2.Rows = 3000
		
			Icmaliskal
			.Rows = AxMSFlexGrid2.Rows
			' Font sizes up to 10 get 500-twip rows, and anything larger gets 600. The two
			' branches together cover every size.
			If TextBox5.Font.Size <= 10 Then
				For i = 1 To .Rows - 1
					.RowHeight(i) = 500
				Next
			ElseIf TextBox5.Font.Size > 10 Then
				For i = 1 To .Rows - 1
					.RowHeight(i) = 600
				Next
			End If
		
			' The last row is left out because it receives the total. Source columns map as 2→2,
			' 3→3, 7→4, 0→5, 9→6 and 10→7, and column 1 gets the running index.
			For I = 1 To .Rows - 2
				.TextMatrix(I, 1) = CStr(I)
				.TextMatrix(I, 2) = AxMSFlexGrid2.TextMatrix(I, 2)
				.TextMatrix(I, 3) = AxMSFlexGrid2.TextMatrix(I, 3)
				.TextMatrix(I, 4) = AxMSFlexGrid2.TextMatrix(I, 7)
				.TextMatrix(I, 5) = AxMSFlexGrid2.TextMatrix(I, 0)
				.TextMatrix(I, 6) = AxMSFlexGrid2.TextMatrix(I, 9)
                .TextMatrix(I, 7) = AxMSFlexGrid2.TextMatrix(I, 10)
                ' Rows whose column-10 text trims to "İstenecek" get bold cumulative and status
                ' cells.
                If Trim(AxMSFlexGrid2.TextMatrix(I, 10)) = "İstenecek" Then
                    .Row = I
                    .Col = 6
                    .CellFontBold = True
                    .Row = I
                    .Col = 7
                    .CellFontBold = True
                End If
			Next I
			.TextMatrix(.Rows - 1, 3) = "TOPLAM ="
            ' The format groups thousands and keeps up to two decimals. For example, 1234567.891
            ' becomes 1,234,567.89, with the separators taken from the current culture.
            .TextMatrix(.Rows - 1, 4) = toph.ToString("###,###,##0.##")
            .TextMatrix(.Rows - 1, 5) = "100"

            Siraliiskalem.Enabled = False
            Siraliiskalem.BackColor = Color.LightGray
            .Visible = True
            ' Scrolls back to the row stored in Topunun(5) when it is positive, otherwise to the
            ' first data row.
            If Topunun(5) > 0 Then
                .TopRow = Topunun(5)
            Else
                .TopRow = 1
            End If
            ' The columns are not removed; their text is hidden by setting each cell's fore colour
            ' to the grid back colour. That is why each row must be selected cell by cell.
            If MTGizleMenu.Checked = True Then
                .Col = 4
                .ColSel = 4
                For I = 1 To .Rows - 1
                    .Row = I
                    .RowSel = I
                    .CellForeColor = .BackColor
                Next
                .Col = 5
                .ColSel = 5
                For I = 1 To .Rows - 1
                    .Row = I
                    .RowSel = I
                    .CellForeColor = .BackColor
                Next
            End If
            If KTGizleMenu.Checked = True Then
                .Col = 6
                .ColSel = 6
                For I = 1 To .Rows - 1
                    .Row = I
                    .RowSel = I
                    .CellForeColor = .BackColor
                Next
            End If
        End With

		Toolonizleme.Enabled = True
		Toolyazdir.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the ordered analysis-input table, with 12 columns and 3000 rows, by preparing both
    ''' grids and then calling Icmaliskal followed by Icmalana.
    ''' </summary>
    Private Sub Siralianaliztab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Siralianaliztab.Click
        Sonkaydet()
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        On Error Resume Next
        TextBox1.Text += " /sıralı analiz girdileri tablosu"
        Call Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1
            .Clear()
            .Cols = 12
            .Rows = 3000
            .FixedCols = 1
            .FixedRows = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 816
            .GridLines = 1
            .GridLinesFixed = 1
            .MergeCells = 0
            .Font = TextBox1.Font
            AxMSFlexGrid4.Font = TextBox1.Font

            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "RAYİÇ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİM"
            .TextMatrix(0, 5) = "   MİKTAR"
            .TextMatrix(0, 6) = "B.FİYAT"
            .TextMatrix(0, 7) = "TUTAR"
            .TextMatrix(0, 8) = "Kümülatif Toplam"
            .TextMatrix(0, 9) = "Açıklama Durumu"
            .TextMatrix(0, 10) = "V.B."

            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 400
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 2895
            .ColAlignment(3) = 1
            .ColWidth(4) = 600
            .ColAlignment(4) = 4
            .ColWidth(5) = 1170
            .ColAlignment(5) = 4
            .ColWidth(6) = 1170
            .ColAlignment(6) = 4
            .ColWidth(7) = 1170
            .ColAlignment(7) = 4
            .ColWidth(8) = 1150
            .ColAlignment(8) = 4
            .ColWidth(9) = 1100
            .ColAlignment(9) = 4
            .ColWidth(10) = 800
            .ColAlignment(10) = 4
            ' Column 11 is 1 twip wide, so it is effectively invisible while still holding data.
            .ColWidth(11) = 1

            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Cols = 12
            AxMSFlexGrid2.Rows = 3000

            ' Row heights are set before Icmaliskal and Icmalana run, so they apply to all 3000
            ' rows regardless of how many are filled.
            If TextBox5.Font.Size <= 10 Then
                For i = 1 To .Rows - 1
                    .RowHeight(i) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For i = 1 To .Rows - 1
                    .RowHeight(i) = 600
                Next
            End If
            Icmaliskal()
            Icmalana()
            .Visible = True
            Siralianaliztab.Enabled = False
            Siralianaliztab.BackColor = Color.LightGray
            ' The scroll position comes from Topunun(4), a separate slot from the one the
            ' work-item list uses.
            If Topunun(4) > 0 Then
                .TopRow = Topunun(4)
            Else
                .TopRow = 1
            End If
            ' Quantity, unit price and amount (columns 5 to 7) are hidden together, and
            ' KTGizleMenu separately hides the cumulative column 8. Both use the same back-colour
            ' technique as the work-item list.
            If MTGizleMenu.Checked = True Then
                .Col = 5
                .ColSel = 5
                For I = 1 To .Rows - 1
                    .Row = I
                    .RowSel = I
                    .CellForeColor = .BackColor
                Next
                .Col = 6
                .ColSel = 6
                For I = 1 To .Rows - 1
                    .Row = I
                    .RowSel = I
                    .CellForeColor = .BackColor
                Next
                .Col = 7
                .ColSel = 7
                For I = 1 To .Rows - 1
                    .Row = I
                    .RowSel = I
                    .CellForeColor = .BackColor
                Next
            End If
            If KTGizleMenu.Checked = True Then
                .Col = 8
                .ColSel = 8
                For I = 1 To .Rows - 1
                    .Row = I
                    .RowSel = I
                    .CellForeColor = .BackColor
                Next
            End If
        End With
        ' Unlike the work-item list, this view also enables Toolkaydet.
        Toolkaydet.Enabled = True
        Toolonizleme.Enabled = True
        Toolyazdir.Enabled = True
    End Sub
End Class
