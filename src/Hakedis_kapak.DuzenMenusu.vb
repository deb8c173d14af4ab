Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

#Region "MENU CLICK"
    ''' <summary>
    ''' Column 0 of an editable row holds a numeric code, and rows without one are never touched.
    ''' Each page branch cuts only the cells its code allows and then recalculates that page's
    ''' totals.
    ''' </summary>
    Private Sub KesMenu_Click(sender As Object, e As EventArgs) Handles KesMenu.Click
        ' The active page is told apart by which view button is disabled, since view handlers such
        ' as Birim_Kesinhesapfisi_Click and Birim_Hakedisozeti_Click disable their own button
        ' after drawing the grid. The branches are tried in order and the first match wins.
        With AxMSFlexGrid1
            ' A grid error, such as a Row or Col out of range, skips to the next statement instead
            ' of ending the handler.
            On Error Resume Next
            ' Cleared before any branch, so a plain single-cell cut leaves 0 and only the
            ' merged-row branches below set 1 to 4. Paste demands the same number, so a value left
            ' from an earlier cut cannot carry a merged block into an ordinary cell.
            mergeikidefa = 0
            ' Stays False when the current row has no numeric code, so a cut on a label row leaves
            ' paste blocked until a later cut or copy on an editable row.
            hepkoyavarmi = False
            'burada kes menüsü aktif
            If IsNumeric(.TextMatrix(.Row, 0)) Then
                ' Narrows any dragged selection to the current row before the page checks, so no
                ' branch acts on more than one row.
                .RowSel = .Row
                ' Set as soon as the row has a code, even if no branch below matches and nothing
                ' is cut.
                hepkoyavarmi = True
                'kes sil yapıştır form buton_click
                If Birim_hakicsayfa.Enabled = False And Val(.TextMatrix(.Row, 0)) = 2 And .Col < 5 Then
                    .RowSel = .Row
                    ' Col is set before ColSel because setting Col collapses the selection to one
                    ' cell. The cut then covers columns 2 to Cols-2 of the merged row, the same
                    ' range passed to Yazı_kes.
                    .Col = 2
                    ' On the inner page the merged heading row spans columns 2 to Cols-2 and
                    ' leaves the last column out.
                    .ColSel = .Cols - 2
                    mergeikidefa = 1
                    ' Receives the column span 2 to Cols-2 and the data rows from FixedRows to the
                    ' last row.
                    Yazı_kes(AxMSFlexGrid1, 2, .Cols - 2, .FixedRows, .Rows - 1)
                    ' Recalculates the inner page's totals once the cut is done.
                    Hakbirimicsyhesap()
                ElseIf Gotur_Hakicsayfa.Enabled = False And Val(.TextMatrix(.Row, 0)) = 2 And .Col < 5 Then
                    ' Same steps as the branch above, for the other inner-page button.
                    .RowSel = .Row
                    .Col = 2
                    .ColSel = .Cols - 2
                    mergeikidefa = 1
                    Yazı_kes(AxMSFlexGrid1, 2, .Cols - 2, .FixedRows, .Rows - 1)
                    Hakbirimicsyhesap()
                ElseIf (Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False) And .Col >= Val(.TextMatrix(.Row, 0)) Then
                    ' Here the code is the first column that may be cut. On a row coded 3, a cut
                    ' in column 3 or later goes through, while a cut in column 1 or 2 falls
                    ' through to the tests for the other pages.
                    Yazı_kes(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    Hakbirimicsyhesap()
                ElseIf (Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False) And (Val(.TextMatrix(.Row, 0)) = 2) Then
                    ' Unlike the inner page, no column limit applies, so a click in any column of
                    ' a code-2 cover row cuts the whole merged span.
                    .RowSel = .Row
                    .Col = 2
                    ' On the cover page the merged row runs to the last column, not to Cols-2 as
                    ' on the inner page.
                    .ColSel = .Cols - 1
                    mergeikidefa = 1
                    ' The cover branches call no recalculation method, unlike the inner, material,
                    ' back-page and slip branches.
                    Yazı_kes(AxMSFlexGrid1, 2, .Cols - 1, .FixedRows, .Rows - 1)
                ElseIf (Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False) And (.Col >= Val(.TextMatrix(.Row, 0))) Then
                    ' Single cells on the cover follow the same first-editable-column rule as the
                    ' inner page.
                    Yazı_kes(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
                    ' On the material price difference page the code's digits list the editable
                    ' columns. For example, 24 allows columns 2 and 4, and 123 allows columns 1 to
                    ' 3. The totals are recalculated even when the clicked cell is not editable.
                    If (Val(.TextMatrix(.Row, 0)) = 2 And .Col = 2) Or
                                    (Val(.TextMatrix(.Row, 0)) = 24 And (.Col = 2 Or .Col = 4)) Or
                                    (Val(.TextMatrix(.Row, 0)) = 123 And (.Col = 1 Or .Col = 2 Or .Col = 3)) Or
                                    (Val(.TextMatrix(.Row, 0)) = 1234 And .Col >= 1) Or
                                    (Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4) Then
                        ' Reached only when the clicked column is one the row's code lists; a row
                        ' coded 24 with the cursor in column 3 cuts nothing.
                        Yazı_kes(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    End If
                    Hakbirimmalfarkhesap()
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Row = 24 Then
                    ' Row 24 of the back page is picked by its row number, not its code, and is
                    ' cut as one span over columns 1 to Cols-1, recorded as mergeikidefa 2.
                    .RowSel = .Row
                    .Col = 1
                    .ColSel = .Cols - 1
                    mergeikidefa = 2
                    Yazı_kes(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    Hakbirimarkahesap()
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Row = 25 And (.Col = 1 Or .Col = 2) Then
                    ' In row 25 only columns 1 and 2 form the merged span, 1 to Cols-2, recorded
                    ' as 3. A click in a later column of row 25 falls to the next branch if the
                    ' row has a positive code.
                    .RowSel = .Row
                    .Col = 1
                    .ColSel = .Cols - 2
                    mergeikidefa = 3
                    Yazı_kes(AxMSFlexGrid1, 1, .Cols - 2, .FixedRows, .Rows - 1)
                    Hakbirimarkahesap()
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And Val(.TextMatrix(.Row, 0)) > 0 Then
                    ' Any other back-page row with a positive code is cut as a single cell; row
                    ' 24, and columns 1 and 2 of row 25, never get here because the branches above
                    ' catch them first.
                    Yazı_kes(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    Hakbirimarkahesap()
                    ' Only the general back-page edit also recalculates the currency amounts.
                    Hakparabirim()
                ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
                    ' The codes tested here match what the slip view writes into column 0: 245 on
                    ' rows 1 and 2, 25 on rows 3 to 10, 4 on rows 12 to 17 and 1 on row 20, the
                    ' merged signature row.
                    If Val(.TextMatrix(.Row, 0)) = 1 Then
                        .RowSel = .Row
                        ' Columns 1 to Cols-1 are 1 to 5 on the 6-column slip, so the whole
                        ' signature row is cut and recorded as mergeikidefa 4.
                        .Col = 1
                        .ColSel = .Cols - 1
                        mergeikidefa = 4
                        Yazı_kes(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 25 And (.Col = 2 Or .Col = 5)) Then
                        ' On rows 3 to 10 only columns 2 and 5 may be cut; column 4, where the
                        ' currency pictures go, is left out.
                        Yazı_kes(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 245 And (.Col = 2 Or .Col = 4 Or .Col = 5)) Then
                        ' Rows 1 and 2 allow columns 2, 4 and 5. For example, a cut at row 1,
                        ' column 3, lands on the label "Geçici Kabul İtibar Tarihi:" and does
                        ' nothing.
                        Yazı_kes(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    ElseIf Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4 Then
                        ' Rows 12 to 17 allow only column 4, beside the numbered deduction labels
                        ' in column 2.
                        Yazı_kes(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    End If
                    ' Recalculates the slip for each row that reached this branch, whether or not
                    ' a cell was cut.
                    Hakbirimkesfishesap()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Copies text and remembers whether a later paste may use it. The selection is widened here
    ''' exactly as cut widens it, so paste sees the same block.
    ''' </summary>
    Private Sub KopyalaMenu_Click(sender As Object, e As EventArgs) Handles KopyalaMenu.Click
        ' Cleared at each copy, so a new copy replaces the state left by an earlier cut or copy.
        mergeikidefa = 0
        hepkoyavarmi = False
        ' Summary pages copy the selection with no checks and leave hepkoyavarmi False, so nothing
        ' copied there can be pasted.
        If Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then
            ' Neither the row code nor BackColor is checked on this path.
            Yazı_kopyala(AxMSFlexGrid1)
        Else
            With AxMSFlexGrid1
                ' A failing grid call, such as reading TextMatrix on a bad Row, skips ahead
                ' instead of ending the copy.
                On Error Resume Next
                ' After select-all BackColor is LightCyan. A copy then still runs Yazı_kopyala but
                ' leaves hepkoyavarmi False, which blocks paste.
                If IsNumeric(.TextMatrix(.Row, 0)) And .BackColor = Color.White Then
                    ' Narrows the selection to one row, as cut does, before the span is widened
                    ' for merged rows.
                    .RowSel = .Row
                    ' Set before the page checks. A single editable cell on any non-summary page,
                    ' including the material page, which has no branch here, keeps mergeikidefa 0
                    ' and so matches the single-cell paste branches.
                    hepkoyavarmi = True
                    ' The widening mirrors cut's first branch, but no text is removed.
                    If Birim_hakicsayfa.Enabled = False And Val(.TextMatrix(.Row, 0)) = 2 And .Col < 5 Then
                        .RowSel = .Row
                        .Col = 2
                        .ColSel = .Cols - 2
                        mergeikidefa = 1
                    ElseIf Gotur_Hakicsayfa.Enabled = False And Val(.TextMatrix(.Row, 0)) = 2 And .Col < 5 Then
                        .RowSel = .Row
                        .Col = 2
                        .ColSel = .Cols - 2
                        mergeikidefa = 1
                    ElseIf (Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False) And (Val(.TextMatrix(.Row, 0)) = 2) Then
                        ' Cover merged rows span to Cols-1, as in cut.
                        .RowSel = .Row
                        .Col = 2
                        .ColSel = .Cols - 1
                        mergeikidefa = 1
                    ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Row = 24 Then
                        ' Row 24 is recorded as 2, the value paste requires for that row.
                        .RowSel = .Row
                        .Col = 1
                        .ColSel = .Cols - 1
                        mergeikidefa = 2
                    ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Row = 25 And (.Col = 1 Or .Col = 2) Then
                        ' Row 25 is recorded as 3, matching paste's row-25 branch.
                        .RowSel = .Row
                        .Col = 1
                        .ColSel = .Cols - 2
                        mergeikidefa = 3
                    ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
                        ' Only the signature row gets a merged span; other slip codes copy as
                        ' single cells with mergeikidefa 0.
                        If Val(.TextMatrix(.Row, 0)) = 1 Then
                            .RowSel = .Row
                            .Col = 1
                            .ColSel = .Cols - 1
                            mergeikidefa = 4
                        End If
                    End If
                End If
                ' Runs even when the row has no numeric code or the colour check fails. Only paste
                ' is gated.
                Yazı_kopyala(AxMSFlexGrid1)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Pastes only when the current page, the row code and mergeikidefa all agree with what was cut
    ''' or copied.
    ''' </summary>
    Private Sub YapistirMenu_Click(sender As Object, e As EventArgs) Handles YapistirMenu.Click
        ' Works on the target cell under the cursor; what was cut or copied is remembered only
        ' through hepkoyavarmi and mergeikidefa.
        With AxMSFlexGrid1
            On Error Resume Next
            ' Both the target row's code and the flag from the last cut or copy must hold.
            ' Otherwise nothing is pasted and only mergeikidefa is reset below.
            If IsNumeric(.TextMatrix(.Row, 0)) And hepkoyavarmi = True Then
                .RowSel = .Row
                ' A merged heading block (mergeikidefa 1) goes only into another code-2 row left
                ' of column 5.
                If Birim_hakicsayfa.Enabled = False And Val(.TextMatrix(.Row, 0)) = 2 And .Col < 5 And mergeikidefa = 1 Then
                    .RowSel = .Row
                    .Col = 2
                    .ColSel = .Cols - 2
                    Yazı_yapis(AxMSFlexGrid1, 2, .Cols - 2, .FixedRows, .Rows - 1)
                    Hakbirimicsyhesap()
                ElseIf Gotur_Hakicsayfa.Enabled = False And Val(.TextMatrix(.Row, 0)) = 2 And .Col < 5 And mergeikidefa = 1 Then
                    .RowSel = .Row
                    .Col = 2
                    .ColSel = .Cols - 2
                    Yazı_yapis(AxMSFlexGrid1, 2, .Cols - 2, .FixedRows, .Rows - 1)
                    Hakbirimicsyhesap()
                ElseIf (Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False) And (.Col >= Val(.TextMatrix(.Row, 0))) And Not (Val(.TextMatrix(.Row, 0)) = 2) And mergeikidefa = 0 Then
                    ' Single-cell paste needs mergeikidefa 0 and excludes code-2 rows outright, so
                    ' a single value aimed at column 5 of a code-2 row, which cut allows, finds no
                    ' matching branch here.
                    Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    Hakbirimicsyhesap()
                ElseIf (Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False) And (Val(.TextMatrix(.Row, 0)) = 2) And mergeikidefa = 1 Then
                    ' A merged cover block goes only into another code-2 cover row, over columns 2
                    ' to Cols-1.
                    .RowSel = .Row
                    .Col = 2
                    .ColSel = .Cols - 1
                    Yazı_yapis(AxMSFlexGrid1, 2, .Cols - 1, .FixedRows, .Rows - 1)
                ElseIf (Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False) And (.Col >= Val(.TextMatrix(.Row, 0))) And Not (Val(.TextMatrix(.Row, 0)) = 2) And mergeikidefa = 0 Then
                    ' Single cover cells need mergeikidefa 0 and follow the first-editable-column
                    ' rule, with code-2 rows excluded.
                    Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
                    ' The material branch does not check mergeikidefa, so a block recorded as
                    ' merged is still pasted here through the single-cell range.
                    If (Val(.TextMatrix(.Row, 0)) = 2 And .Col = 2) Or _
                                    (Val(.TextMatrix(.Row, 0)) = 24 And (.Col = 2 Or .Col = 4)) Or _
                                    (Val(.TextMatrix(.Row, 0)) = 123 And (.Col = 1 Or .Col = 2 Or .Col = 3)) Or _
                                    (Val(.TextMatrix(.Row, 0)) = 1234 And .Col >= 1) Or _
                                    (Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4) Then
                        Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    End If
                    Hakbirimmalfarkhesap()
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Row = 24 And mergeikidefa = 2 Then
                    ' Row 24 accepts only a block recorded as 2.
                    .RowSel = .Row
                    .Col = 1
                    .ColSel = .Cols - 1
                    Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    Hakbirimarkahesap()
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Row = 25 And (.Col = 1 Or .Col = 2) And mergeikidefa = 3 Then
                    ' Row 25 accepts only a block recorded as 3.
                    .RowSel = .Row
                    .Col = 1
                    .ColSel = .Cols - 2
                    Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 2, .FixedRows, .Rows - 1)
                    Hakbirimarkahesap()
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And Val(.TextMatrix(.Row, 0)) > 0 And mergeikidefa = 0 Then
                    ' The general back-page paste needs mergeikidefa 0 and, like cut, also calls
                    ' Hakparabirim.
                    Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    Hakbirimarkahesap()
                    Hakparabirim()
                ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
                    ' The signature row accepts only a block recorded as 4.
                    If Val(.TextMatrix(.Row, 0)) = 1 And mergeikidefa = 4 Then
                        .RowSel = .Row
                        .Col = 1
                        .ColSel = .Cols - 1
                        Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 25 And (.Col = 2 Or .Col = 5)) And mergeikidefa = 0 Then
                        Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 245 And (.Col = 2 Or .Col = 4 Or .Col = 5)) And mergeikidefa = 0 Then
                        Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    ElseIf Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4 And mergeikidefa = 0 Then
                        Yazı_yapis(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    End If
                    ' Recalculates the slip for each row that reached this branch, pasted or not.
                    Hakbirimkesfishesap()
                End If
            End If
            ' Reset after every paste attempt, matched or not, so a merged block pastes once.
            ' hepkoyavarmi stays True, so a second paste follows the single-cell branches.
            mergeikidefa = 0
        End With
    End Sub

    ''' <summary>
    ''' Uses the same page and cell rules as cut but leaves hepkoyavarmi and mergeikidefa unchanged,
    ''' so a pending paste survives a delete.
    ''' </summary>
    Private Sub SilMenu_Click(sender As Object, e As EventArgs) Handles SilMenu.Click
        ' Delete needs only a numeric code and ignores hepkoyavarmi, so it works whether or not
        ' anything was cut or copied.
        With AxMSFlexGrid1
            On Error Resume Next
            If IsNumeric(.TextMatrix(.Row, 0)) Then
                .RowSel = .Row
                ' Row and column tests match cut's first branch, and Yazı_sil gets the same span.
                If Birim_hakicsayfa.Enabled = False And Val(.TextMatrix(.Row, 0)) = 2 And .Col < 5 Then ' ick sayfanın başı
                    .RowSel = .Row
                    .Col = 2
                    .ColSel = .Cols - 2
                    Yazı_sil(AxMSFlexGrid1, 2, .Cols - 2, .FixedRows, .Rows - 1)
                    Hakbirimicsyhesap()
                ElseIf Gotur_Hakicsayfa.Enabled = False And Val(.TextMatrix(.Row, 0)) = 2 And .Col < 5 Then ' ick sayfanın başı
                    .RowSel = .Row
                    .Col = 2
                    .ColSel = .Cols - 2
                    Yazı_sil(AxMSFlexGrid1, 2, .Cols - 2, .FixedRows, .Rows - 1)
                    Hakbirimicsyhesap()
                ElseIf (Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False) And .Col >= Val(.TextMatrix(.Row, 0)) Then ' ick sayfanın ilk sayfadan başka olan yerleri
                    ' As in cut, code 2 at column 5 or beyond is deleted here as a single cell.
                    Yazı_sil(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    Hakbirimicsyhesap()
                ElseIf (Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False) And Val(.TextMatrix(.Row, 0)) = 2 Then
                    ' Cover deletes, like cover cuts, call no recalculation.
                    .RowSel = .Row
                    .Col = 2
                    .ColSel = .Cols - 1
                    Yazı_sil(AxMSFlexGrid1, 2, .Cols - 1, .FixedRows, .Rows - 1)
                ElseIf (Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False) And (.Col >= Val(.TextMatrix(.Row, 0))) Then
                    Yazı_sil(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
                    If (Val(.TextMatrix(.Row, 0)) = 2 And .Col = 2) Or _
                                    (Val(.TextMatrix(.Row, 0)) = 24 And (.Col = 2 Or .Col = 4)) Or _
                                    (Val(.TextMatrix(.Row, 0)) = 123 And (.Col = 1 Or .Col = 2 Or .Col = 3)) Or _
                                    (Val(.TextMatrix(.Row, 0)) = 1234 And .Col >= 1) Or _
                                    (Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4) Then
                        ' Reached only when the clicked column is listed by the row's code.
                        Yazı_sil(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    End If
                    Hakbirimmalfarkhesap()

                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Row = 24 Then
                    ' Row 24 is cleared as one span, chosen by row number.
                    .RowSel = .Row
                    .Col = 1
                    .ColSel = .Cols - 1
                    Yazı_sil(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    Hakbirimarkahesap()
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And .Row = 25 And (.Col = 1 Or .Col = 2) Then
                    .RowSel = .Row
                    .Col = 1
                    .ColSel = .Cols - 2
                    Yazı_sil(AxMSFlexGrid1, 1, .Cols - 2, .FixedRows, .Rows - 1)
                    Hakbirimarkahesap()
                ElseIf (Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False) And Val(.TextMatrix(.Row, 0)) > 0 Then
                    ' As with cut, the general back-page branch also calls Hakparabirim.
                    Yazı_sil(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    Hakbirimarkahesap()
                    Hakparabirim()
                ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
                    If Val(.TextMatrix(.Row, 0)) = 1 Then
                        ' The signature row is cleared over its full span, columns 1 to Cols-1.
                        .RowSel = .Row
                        .Col = 1
                        .ColSel = .Cols - 1
                        Yazı_sil(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 25 And (.Col = 2 Or .Col = 5)) Then
                        Yazı_sil(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    ElseIf (Val(.TextMatrix(.Row, 0)) = 245 And (.Col = 2 Or .Col = 4 Or .Col = 5)) Then
                        Yazı_sil(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    ElseIf Val(.TextMatrix(.Row, 0)) = 4 And .Col = 4 Then
                        Yazı_sil(AxMSFlexGrid1, 1, .Cols - 1, .FixedRows, .Rows - 1)
                    End If
                    ' Runs for each slip row that reached this branch.
                    Hakbirimkesfishesap()

                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Selects the page's cells through Hep_sec. Every page except the summaries is then coloured
    ''' LightCyan, which turns off paste from a later copy.
    ''' </summary>
    Private Sub HepsinisecMenu_Click(sender As Object, e As EventArgs) Handles HepsinisecMenu.Click
        ' The number given to Hep_sec differs by page: 5 for the inner page and the slip, 4 for
        ' the cover and material pages, 3 for the back page and 10 for the summaries. For the
        ' 6-column slip and the 11-column summary grids built above, it is the last column index.
        If Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 5)
            AxMSFlexGrid1.BackColor = Color.LightCyan
        ElseIf Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 4)
            AxMSFlexGrid1.BackColor = Color.LightCyan
        ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 4)
            AxMSFlexGrid1.BackColor = Color.LightCyan
        ElseIf Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 3)
            AxMSFlexGrid1.BackColor = Color.LightCyan
        ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
            ' The slip uses 5, its last column index, the same number as the inner page.
            Hep_sec(AxMSFlexGrid1, 5)
            AxMSFlexGrid1.BackColor = Color.LightCyan
        ElseIf Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then
            ' Summary pages keep their colour, since their copy path never checks BackColor.
            Hep_sec(AxMSFlexGrid1, 10)
        End If
    End Sub
#End Region


End Class
