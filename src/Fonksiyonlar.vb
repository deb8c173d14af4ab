' Supplies the editing toolkit for MSFlexGrid sheets: in-cell editor placement, row-height
' fitting, cut, copy and paste (including pasting outside text through a scratch grid), row insert
' and delete, fill, find and replace, and poz-based transfer, merging and reordering between two
' grids. Each routine that records history pushes an entry onto the Geri_Al_* undo arrays, or onto
' the *veri set that keeps a second, independent history, and first empties the matching redo
' stack; Men_gerialmak and Men_ileri then move entries between the two stacks. Copy and cut leave
' the normalized selection corners in the shared rw1/rw2/cl1/cl2 (or verirw/vericl) variables and
' the copied text in Geri_Dene, and the paste routines read both, so a paste works only after a
' cut or copy made here. Each routine switches on On Error Resume Next near its start, so a
' failing grid call is skipped and execution carries on with the next statement.
Imports System.Text

Module Fonksiyonlar
    ''' <summary>
    ''' Undo stack, kept as six parallel arrays that share one index, with Geri_Al_Sayac pointing at
    ''' the newest entry. Each entry holds the top-left row and column of the changed block, its
    ''' bottom-right row and column, the grid's TopRow for scrolling back, and the block's old text
    ''' as .Clip. A column value of -1 marks removed rows and -2 marks inserted rows; Men_gerialmak
    ''' and Men_ileri treat those two markers specially.
    ''' </summary>
    Public Geri_Al_Yazi() As String, Geri_Al_Row(), Geri_Al_Col(), Al_Row(), Al_Col(), Top_R() As Integer, Geri_Al_Sayac As Integer
    ''' <summary>
    ''' Redo stack with the same six-array layout, filled by Men_gerialmak and drained by Men_ileri.
    ''' An ileri_Sayac of -1 means it is empty, and every newly recorded edit sets it back to -1, so
    ''' an undone step cannot be redone after a fresh edit.
    ''' </summary>
    Public ileri_Yazi() As String, ileri_Row(), ileri_Col(), ilerial_Row(), ilerial_Col(), ileri_Top() As Integer, ileri_Sayac As Integer

    ''' <summary>
    ''' Second undo history with the same layout, used only by the *veri routines, so edits made
    ''' through them never mix with the main history. It has no row markers; every entry is restored
    ''' by pasting its text back.
    ''' </summary>
    Public Geri_Al_Yaziveri() As String, Geri_Al_Rowveri(), Geri_Al_Colveri(), Al_Rowveri(), Al_Colveri(), Top_Rveri() As Integer, Geri_Al_Sayacveri As Integer
    ''' <summary>
    ''' Redo side of the *veri history; Men_gerialmakveri fills it and Men_ileriveri drains it.
    ''' </summary>
    Public ileri_Yaziveri() As String, ileri_Rowveri(), ileri_Colveri(), ilerial_Rowveri(), ilerial_Colveri(), ileri_Topveri() As Integer, ileri_Sayacveri As Integer
    ''' <summary>
    ''' Row-0 header texts, one per column in left-to-right order, saved by Yazı_kesm3 and
    ''' Yazı_kopyalam3 and written back by Yazı_yapism3 together with their rotated pictures.
    ''' </summary>
    Dim Mah3_Yazi() As String
    ''' <summary>
    ''' Text this module last put on the clipboard. The paste routines compare it with the clipboard
    ''' and refuse to paste anything else; Geri_Deneveri plays the same role for the *veri routines.
    ''' </summary>
    Private Geri_Dene, Geri_Deneveri As String
    Public insaatlist() As String, tesisatlist() As String, eleklist() As String, tefrislist() As String, profillist() As String
    ''' <summary>
    ''' a12 and a13 are the row cursors of Kelime_bul and Kelime_degis and keep their values between
    ''' calls, which is what lets a repeated call continue a search. yz1 receives the last row
    ''' holding data, found by the row routines and Hep_sec. geridonus is set when the user cancels
    ''' in Man_hataduzelt so that Man_sirayakoy stops, and artimiki is cleared after each fill.
    ''' </summary>
    Public a12, a13, yz1, sonyilsecim As Integer, geridonus, artimiki As Boolean
    ''' <summary>
    ''' Reused by Yazı_kopyalapoz and cleared before each use, so no text carries over from one call
    ''' to the next.
    ''' </summary>
    Private ReadOnly sb As New System.Text.StringBuilder
    ''' <summary>
    ''' Poz codes gathered by the last pass of Man_hataduzelt and sorted by Man_sirayakoy to drive
    ''' the reordering; Man_hataduzelt clears it at its start.
    ''' </summary>
    Private ReadOnly pozlar As New ArrayList
    ''' <summary>
    ''' Lays a TextBox over the grid's current cell so the cell can be edited in place. Cell metrics
    ''' are passed through Ortateker.ConvertTwipsToPixel, with True for horizontal and False for
    ''' vertical values, and then offset by the grid's own position on the form. The box is loaded
    ''' with the cell text, shown and focused with the caret at the start; Kelime_degis relies on
    ''' this load to get the text it rewrites.
    ''' </summary>
    Public Sub GridEditorta(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox)
        On Error Resume Next
        yntext.Left = msflex.Left + Ortateker.ConvertTwipsToPixel(ynform, msflex.CellLeft, True)
        yntext.Top = msflex.Top + Ortateker.ConvertTwipsToPixel(ynform, msflex.CellTop, False)
        yntext.Width = Ortateker.ConvertTwipsToPixel(ynform, msflex.CellWidth, True)
        yntext.Height = Ortateker.ConvertTwipsToPixel(ynform, msflex.CellHeight, False)
        yntext.Text = msflex.Text
        yntext.Visible = True
        yntext.SelectionStart = 0
        yntext.Focus()
    End Sub
    ''' <summary>
    ''' Places a ComboBox over the current cell in the same way, without setting its height, loads
    ''' the cell text and opens the list at once so a value can be picked.
    ''' </summary>
    Public Sub GridEditortacombo(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As ComboBox)
        On Error Resume Next
        yntext.Left = msflex.Left + Ortateker.ConvertTwipsToPixel(ynform, msflex.CellLeft, True)
        yntext.Top = msflex.Top + Ortateker.ConvertTwipsToPixel(ynform, msflex.CellTop, False)
        yntext.Width = Ortateker.ConvertTwipsToPixel(ynform, msflex.CellWidth, True)
        yntext.Text = msflex.Text
        yntext.Visible = True
        yntext.DroppedDown = True
    End Sub
    ''' <summary>
    ''' Editor for a column header. Its width and height are taken crosswise from the cell's height
    ''' and width, matching the header text that Man_mah3 and Yazı_yapism3 draw turned by 270
    ''' degrees, and the box is shifted 180 below the cell top. Its text comes from row 0 of the
    ''' current column, not from the current cell.
    ''' </summary>
    Public Sub GridEditortamah3(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox)
        On Error Resume Next

        yntext.Left = msflex.Left + Ortateker.ConvertTwipsToPixel(ynform, msflex.CellLeft, True)
        yntext.Top = msflex.Top + Ortateker.ConvertTwipsToPixel(ynform, msflex.CellTop, False) + 180
        yntext.Width = Ortateker.ConvertTwipsToPixel(ynform, msflex.CellHeight, False) + 10
        yntext.Height = Ortateker.ConvertTwipsToPixel(ynform, msflex.CellWidth, True) + 3
        yntext.Text = msflex.TextMatrix(0, msflex.Col)
        yntext.Visible = True
        yntext.SelectionStart = 0
        yntext.Focus()
    End Sub
    ''' <summary>
    ''' Undoes the newest main-history entry and pushes a matching redo entry. It first copies the
    ''' entry's range into the redo arrays, then selects that range and saves the text now in it as
    ''' the redo text, so redo can restore what undo is about to overwrite. Plain entries end by
    ''' pasting the old text back, while row-delete (-1) and row-insert (-2) entries rebuild rows
    ''' instead. The undo slot is only uncounted, not cleared, and Men_ileri relies on that.
    ''' </summary>
    Public Sub Men_gerialmak(msflex As AxMSFlexGridLib.AxMSFlexGrid)
        On Error Resume Next
        ' A counter below zero means there is nothing to undo.
        If Geri_Al_Sayac <= -1 Then Exit Sub
        ' An empty redo stack is reset to two slots, indices 0 and 1, before the first push.
        If ileri_Sayac <= -1 Then
            ReDim ileri_Yazi(1)
            ReDim ileri_Row(1)
            ReDim ileri_Col(1)
            ReDim ilerial_Row(1)
            ReDim ilerial_Col(1)
            ReDim ileri_Top(1)
        End If
        Dim i As Integer
        With msflex
            'ileri
            ileri_Sayac += 1
            ' All six redo arrays grow together by one slot once the counter reaches their length;
            ' they share one index, so growing only some of them would leave the rest out of
            ' range.
            If ileri_Sayac >= ileri_Yazi.Count Then
                ReDim Preserve ileri_Yazi(UBound(ileri_Yazi) + 1)
                ReDim Preserve ileri_Row(UBound(ileri_Row) + 1)
                ReDim Preserve ileri_Col(UBound(ileri_Col) + 1)
                ReDim Preserve ilerial_Row(UBound(ilerial_Row) + 1)
                ReDim Preserve ilerial_Col(UBound(ilerial_Col) + 1)
                ReDim Preserve ileri_Top(UBound(ileri_Top) + 1)
            End If
            ileri_Row(ileri_Sayac) = Geri_Al_Row(Geri_Al_Sayac)
            ileri_Col(ileri_Sayac) = Geri_Al_Col(Geri_Al_Sayac)
            ilerial_Row(ileri_Sayac) = Al_Row(Geri_Al_Sayac)
            ilerial_Col(ileri_Sayac) = Al_Col(Geri_Al_Sayac)
            ileri_Top(ileri_Sayac) = Top_R(Geri_Al_Sayac)

            'geri
            .Row = Geri_Al_Row(Geri_Al_Sayac)
            ' Negative columns are markers rather than real columns, so column 1 anchors the
            ' selection for them.
            If Geri_Al_Col(Geri_Al_Sayac) < 0 Then
                .Col = 1
            Else
                .Col = Geri_Al_Col(Geri_Al_Sayac)
            End If
            .RowSel = Al_Row(Geri_Al_Sayac)
            .ColSel = Al_Col(Geri_Al_Sayac)
            .TopRow = Top_R(Geri_Al_Sayac)
            ' The text currently in the range becomes the redo text; for a row-delete entry this
            ' is whatever sits there after the deletion.
            ileri_Yazi(ileri_Sayac) = .Clip
            ' Row-delete entry: one blank row is inserted at each removed position and the last
            ' grid row dropped each time, so the row count stays fixed. Example: rows 4 to 6
            ' removed gives inserts at 4, 5 and 6.
            If Geri_Al_Col(Geri_Al_Sayac) = -1 Then
                For i = Geri_Al_Row(Geri_Al_Sayac) To Al_Row(Geri_Al_Sayac)
                    .AddItem("", i)
                    .RemoveItem(.Rows - 1)
                Next i
                ' Al_Col holds the column count used when the entry was made; above 5 the grid
                ' keeps a row number in column 12, which is rewritten from the first touched row
                ' down because every row below has moved.
                If Al_Col(Geri_Al_Sayac) > 5 Then
                    For i = Geri_Al_Row(Geri_Al_Sayac) To .Rows - 1
                        .TextMatrix(i, 12) = i
                    Next i
                End If
                ' A multi-row delete comes from Sat_silmekbos, which removes only blank rows, so
                ' the blank inserts already restore it. A single-row delete falls through to paste
                ' the saved row text back.
                If Al_Row(Geri_Al_Sayac) <> Geri_Al_Row(Geri_Al_Sayac) Then
                    Geri_Al_Sayac -= 1
                    Exit Sub
                End If
            ElseIf Geri_Al_Col(Geri_Al_Sayac) = -2 Then
                ' Row-insert entry: the inserted rows are removed from the bottom up, so each
                ' index still points at an inserted row, and a blank row is appended at the end
                ' for each to keep the count.
                For i = Al_Row(Geri_Al_Sayac) To Geri_Al_Row(Geri_Al_Sayac) Step -1
                    .RemoveItem(i)
                    .AddItem("", .Rows - 1)
                Next i
                If Al_Col(Geri_Al_Sayac) > 5 Then
                    For i = Geri_Al_Row(Geri_Al_Sayac) To .Rows - 1
                        .TextMatrix(i, 12) = i
                    Next i
                End If
                ' The inserted rows were blank, so removing them is the whole undo and the text
                ' paste below is skipped.
                Geri_Al_Sayac -= 1
                Exit Sub
            End If
            ' Plain entry, or a single deleted row whose blank row was just put back: the recorded
            ' block is selected again, scrolled into view and given its saved text.
            .Row = Geri_Al_Row(Geri_Al_Sayac)
            If Geri_Al_Col(Geri_Al_Sayac) < 0 Then
                .Col = 1
            Else
                .Col = Geri_Al_Col(Geri_Al_Sayac)
            End If
            .RowSel = Al_Row(Geri_Al_Sayac)
            .ColSel = Al_Col(Geri_Al_Sayac)
            .TopRow = Top_R(Geri_Al_Sayac)
            .Clip = Geri_Al_Yazi(Geri_Al_Sayac)

            ' Only the counter moves; the entry stays in the arrays for Men_ileri to reuse.
            Geri_Al_Sayac -= 1
        End With
    End Sub
    ''' <summary>
    ''' Undo for the *veri history. It pushes onto the *veri redo arrays as Men_gerialmak does, but
    ''' every entry is a plain block, so it always reselects the range, saves the text now in it for
    ''' redo and pastes the old text back.
    ''' </summary>
    Public Sub Men_gerialmakveri(msflex As AxMSFlexGridLib.AxMSFlexGrid)
        On Error Resume Next
        If Geri_Al_Sayacveri <= -1 Then Exit Sub
        ' An empty *veri redo stack starts again with two slots.
        If ileri_Sayacveri <= -1 Then
            ReDim ileri_Yaziveri(1)
            ReDim ileri_Rowveri(1)
            ReDim ileri_Colveri(1)
            ReDim ilerial_Rowveri(1)
            ReDim ilerial_Colveri(1)
            ReDim ileri_Topveri(1)
        End If

        With msflex
            'ileri
            ileri_Sayacveri += 1
            ' The six *veri redo arrays grow in step, one slot at a time, because they share one
            ' index.
            If ileri_Sayacveri >= ileri_Yaziveri.Count Then
                ReDim Preserve ileri_Yaziveri(UBound(ileri_Yaziveri) + 1)
                ReDim Preserve ileri_Rowveri(UBound(ileri_Rowveri) + 1)
                ReDim Preserve ileri_Colveri(UBound(ileri_Colveri) + 1)
                ReDim Preserve ilerial_Rowveri(UBound(ilerial_Rowveri) + 1)
                ReDim Preserve ilerial_Colveri(UBound(ilerial_Colveri) + 1)
                ReDim Preserve ileri_Topveri(UBound(ileri_Topveri) + 1)
            End If
            ileri_Rowveri(ileri_Sayacveri) = Geri_Al_Rowveri(Geri_Al_Sayacveri)
            ileri_Colveri(ileri_Sayacveri) = Geri_Al_Colveri(Geri_Al_Sayacveri)
            ilerial_Rowveri(ileri_Sayacveri) = Al_Rowveri(Geri_Al_Sayacveri)
            ilerial_Colveri(ileri_Sayacveri) = Al_Colveri(Geri_Al_Sayacveri)
            ileri_Topveri(ileri_Sayacveri) = Top_Rveri(Geri_Al_Sayacveri)

            'geri
            .Row = Geri_Al_Rowveri(Geri_Al_Sayacveri)
            .Col = Geri_Al_Colveri(Geri_Al_Sayacveri)
            .RowSel = Al_Rowveri(Geri_Al_Sayacveri)
            .ColSel = Al_Colveri(Geri_Al_Sayacveri)
            .TopRow = Top_Rveri(Geri_Al_Sayacveri)

            ' The current text is saved for redo before the old text is pasted over it.
            ileri_Yaziveri(ileri_Sayacveri) = .Clip

            .Row = Geri_Al_Rowveri(Geri_Al_Sayacveri)
            .Col = Geri_Al_Colveri(Geri_Al_Sayacveri)
            .RowSel = Al_Rowveri(Geri_Al_Sayacveri)
            .ColSel = Al_Colveri(Geri_Al_Sayacveri)
            .TopRow = Top_Rveri(Geri_Al_Sayacveri)
            .Clip = Geri_Al_Yaziveri(Geri_Al_Sayacveri)

            Geri_Al_Sayacveri -= 1
        End With
    End Sub
    ''' <summary>
    ''' Redoes the newest undone step. It reads the redo arrays at ileri_Sayac and hands the step
    ''' back to the undo side by raising Geri_Al_Sayac, which finds the original entry still in its
    ''' slot because undo only lowered the counter. Row markers replay the structural change, and a
    ''' plain entry pastes back the text that was present just before the undo.
    ''' </summary>
    Public Sub Men_ileri(msflex As AxMSFlexGridLib.AxMSFlexGrid, ParamArray Butn() As Button)
        On Error Resume Next
        If ileri_Sayac <= -1 Then Exit Sub
        Dim i As Integer
        With msflex
            'ileri
            If ileri_Col(ileri_Sayac) = -1 Then
                For i = ilerial_Row(ileri_Sayac) To ileri_Row(ileri_Sayac) Step -1
                    .RemoveItem(i)
                    .AddItem("", .Rows - 1)
                Next i
                If ilerial_Col(ileri_Sayac) > 5 Then
                    For i = ileri_Row(ileri_Sayac) To .Rows - 1
                        .TextMatrix(i, 12) = i
                    Next i
                End If
                ileri_Sayac -= 1
                Geri_Al_Sayac += 1
            ElseIf ileri_Col(ileri_Sayac) = -2 Then
                ' Redo of a row insert: blank rows are inserted top-down at the recorded positions
                ' and the last row dropped each time.
                For i = ileri_Row(ileri_Sayac) To ilerial_Row(ileri_Sayac)
                    .AddItem("", i)
                    .RemoveItem(.Rows - 1)
                Next i
                If ilerial_Col(ileri_Sayac) > 5 Then
                    For i = ileri_Row(ileri_Sayac) To .Rows - 1
                        .TextMatrix(i, 12) = i
                    Next i
                End If
                ileri_Sayac -= 1
                Geri_Al_Sayac += 1
            Else
                ' Plain redo: the block is selected and the text that undo replaced is put back.
                .Row = ileri_Row(ileri_Sayac)
                If ileri_Col(ileri_Sayac) < 0 Then
                    .Col = 1
                Else
                    .Col = ileri_Col(ileri_Sayac)
                End If
                .RowSel = ilerial_Row(ileri_Sayac)
                .ColSel = ilerial_Col(ileri_Sayac)
                .TopRow = ileri_Top(ileri_Sayac)
                .Clip = ileri_Yazi(ileri_Sayac)
                ileri_Sayac -= 1
                Geri_Al_Sayac += 1
            End If
        End With
    End Sub
    ''' <summary>
    ''' Redo for the *veri history: pastes the saved text into the recorded block, then moves the
    ''' entry back to the *veri undo side.
    ''' </summary>
    Public Sub Men_ileriveri(msflex As AxMSFlexGridLib.AxMSFlexGrid, ParamArray Butn() As Button)
        On Error Resume Next
        If ileri_Sayacveri <= -1 Then Exit Sub
        With msflex
            'ileri
            .Row = ileri_Rowveri(ileri_Sayacveri)
            .Col = ileri_Colveri(ileri_Sayacveri)
            .RowSel = ilerial_Rowveri(ileri_Sayacveri)
            .ColSel = ilerial_Colveri(ileri_Sayacveri)
            .TopRow = ileri_Topveri(ileri_Sayacveri)
            .Clip = ileri_Yaziveri(ileri_Sayacveri)
            ileri_Sayacveri -= 1
            Geri_Al_Sayacveri += 1
        End With
    End Sub
    ''' <summary>
    ''' Records the current selection and its text as a new undo entry without changing the grid,
    ''' after dropping any pending redo steps. Callers invoke it just before they write, as
    ''' Kelime_degis does for each replaced cell.
    ''' </summary>
    Public Sub Degis_gerial(msflex As AxMSFlexGridLib.AxMSFlexGrid)
        On Error Resume Next
        ileri_Sayac = -1

        Geri_Al_Sayac += 1
        ' The six undo arrays grow together when the new index reaches their length.
        If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
            ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
            ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
            ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
            ReDim Preserve Al_Row(UBound(Al_Row) + 1)
            ReDim Preserve Al_Col(UBound(Al_Col) + 1)
            ReDim Preserve Top_R(UBound(Top_R) + 1)
        End If
        With msflex
            Geri_Al_Row(Geri_Al_Sayac) = .Row
            Geri_Al_Col(Geri_Al_Sayac) = .Col
            Al_Row(Geri_Al_Sayac) = .RowSel
            Al_Col(Geri_Al_Sayac) = .ColSel
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
        End With
    End Sub
    ''' <summary>
    ''' Refits the height of every data row and writes each row's own index into column 12. The wrap
    ''' count is measured with the given TextBox: set to the width of column 3 and loaded with the
    ''' row's column-3 text, GetLineFromCharIndex at the end of the text gives the zero-based index
    ''' of the last wrapped line. Rows with something in column 1 start at 500, while the others get
    ''' 350 and are not measured.
    ''' </summary>
    Public Sub Saydirmetraj(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox)
        On Error Resume Next
        With msflex
            Dim sayi As Integer
            yntext.Width = Ortateker.ConvertTwipsToPixel(ynform, msflex.ColWidth(3), True)
            For i = 1 To .Rows - 1
                .TextMatrix(i, 12) = i
                If .TextMatrix(i, 1) <> "" Then
                    .RowHeight(i) = 500
                    yntext.Text = Trim(.TextMatrix(i, 3))
                    yntext.SelectionStart = Len(yntext.Text)
                    sayi = yntext.GetLineFromCharIndex(yntext.SelectionStart)
                    ' Only wrapped text grows the row. Example: index 2 means three lines, and
                    ' with a grid font height of 15 the row becomes 3 * 15 * 17 = 765.
                    If sayi > 0 Then
                        .RowHeight(i) = (sayi + 1) * .Font.Height * 17
                    End If
                Else
                    .RowHeight(i) = 350
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Same height fitting, limited to the rows from .Row to .RowSel: rows with text in column 1 or
    ''' 2 are measured and the rest drop to 350. The loop counts upward, so a selection whose
    ''' .RowSel lies above .Row visits no rows.
    ''' </summary>
    Public Sub Saydirmetkes(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox)
        On Error Resume Next
        With msflex
            yntext.Width = Ortateker.ConvertTwipsToPixel(ynform, msflex.ColWidth(3), True)
            For i = .Row To .RowSel
                If Trim(.TextMatrix(i, 1)) <> "" Or Trim(.TextMatrix(i, 2)) <> "" Then
                    .RowHeight(i) = 500
                    yntext.Text = Trim(.TextMatrix(i, 3))
                    yntext.SelectionStart = Len(yntext.Text)
                    If yntext.GetLineFromCharIndex(yntext.SelectionStart) > 0 Then
                        .RowHeight(i) = (yntext.GetLineFromCharIndex(yntext.SelectionStart) + 1) * .Font.Height * 17
                    End If
                Else
                    .RowHeight(i) = 350
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Selection-only fitting that measures every row from .Row to .RowSel, without the column 1 or
    ''' 2 test; every row starts at 500.
    ''' </summary>
    Public Sub Saydirmetkesveri(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox)
        On Error Resume Next
        With msflex
            yntext.Width = Ortateker.ConvertTwipsToPixel(ynform, msflex.ColWidth(3), True)
            For i = .Row To .RowSel
                .RowHeight(i) = 500
                yntext.Text = Trim(.TextMatrix(i, 3))
                yntext.SelectionStart = Len(yntext.Text)
                If yntext.GetLineFromCharIndex(yntext.SelectionStart) > 0 Then
                    .RowHeight(i) = (yntext.GetLineFromCharIndex(yntext.SelectionStart) + 1) * .Font.Height * 17
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Grows row heights to fit the tallest wrapped text among several columns, for every data row.
    ''' colsay.Min and colsay.Max bound the loop, so every column between the smallest and largest
    ''' given is measured: passing 3 and 7 measures columns 3 through 7. The TextBox width is reset
    ''' for each column to that column's width.
    ''' </summary>
    Public Sub Sonbuyuk(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox, ParamArray colsay() As Integer)
        On Error Resume Next
        With msflex
            Dim sonra As Integer
            For c1 = colsay.Min To colsay.Max
                yntext.Width = Ortateker.ConvertTwipsToPixel(ynform, msflex.ColWidth(c1), True)
                For i = 1 To .Rows - 1
                    yntext.Text = .TextMatrix(i, c1)
                    yntext.SelectionStart = Len(yntext.Text)
                    sonra = yntext.GetLineFromCharIndex(yntext.SelectionStart)
                    If sonra > 0 Then
                        ' Heights only rise here, so a row already taller than this column's text
                        ' needs, for example after an earlier column, keeps its height.
                        If .RowHeight(i) < (sonra + 1) * .Font.Height * 17 Then
                            .RowHeight(i) = (sonra + 1) * .Font.Height * 17
                        End If
                    End If
                Next i
            Next
        End With
    End Sub
    ''' <summary>
    ''' Selection-only version: the rows from .Row to .RowSel are first reset to 500 so they can
    ''' also shrink, then grown to the tallest wrapped text among the columns from colsay.Min to
    ''' colsay.Max.
    ''' </summary>
    Public Sub Sonbuyukkes(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox, ParamArray colsay() As Integer)
        On Error Resume Next
        With msflex
            Dim sonrar As Integer
            For i = .Row To .RowSel
                .RowHeight(i) = 500
            Next i
            For c1 = colsay.Min To colsay.Max
                yntext.Width = Ortateker.ConvertTwipsToPixel(ynform, msflex.ColWidth(c1), True)
                For i = .Row To .RowSel
                    yntext.Text = .TextMatrix(i, c1)
                    yntext.SelectionStart = Len(yntext.Text)
                    sonrar = yntext.GetLineFromCharIndex(yntext.SelectionStart)
                    If sonrar > 0 Then
                        If .RowHeight(i) < (sonrar + 1) * .Font.Height * 17 Then
                            .RowHeight(i) = (sonrar + 1) * .Font.Height * 17
                        End If
                    End If
                Next i
            Next
        End With
    End Sub
    ''' <summary>
    ''' Builds a compact list in msflex from the rows of msflex2 that are either pozes with "Götürü
    ''' Bedel" in column 8 or headings, meaning text in column 1 with an empty column 2. Pozes get
    ''' fresh sequence numbers in column 1, headings keep their own text, and columns 2 to 7 are
    ''' copied. Target rows are written in order from row 1, so rows beyond the last one written
    ''' keep whatever they held.
    ''' </summary>
    Public Sub Goturubirimyerles(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid)
        On Error Resume Next
        Dim say, sayn As Integer
        With msflex
            For i = 1 To msflex2.Rows - 1
                ' And binds tighter than Or, so this reads as (poz present and column 8 matches)
                ' or (heading row).
                If Trim(msflex2.TextMatrix(i, 2)) <> "" And msflex2.TextMatrix(i, 8) = "Götürü Bedel" Or Trim(msflex2.TextMatrix(i, 1)) <> "" And Trim(msflex2.TextMatrix(i, 2)) = "" Then
                    say += 1
                    ' Two headings in a row make the write position step back, so the newer
                    ' heading overwrites the older and only the last heading before a poz
                    ' survives. Example: heading A, heading B, poz P gives row 1 = B and row 2 = P
                    ' numbered 1.
                    If say > 1 And Trim(.TextMatrix(say - 1, 1)) <> "" And Trim(.TextMatrix(say - 1, 2)) = "" And (Trim(msflex2.TextMatrix(i, 1)) <> "" And Trim(msflex2.TextMatrix(i, 2)) = "") Then
                        say -= 1
                    End If
                    If Trim(msflex2.TextMatrix(i, 1)) <> "" And Trim(msflex2.TextMatrix(i, 2)) = "" Then
                        .TextMatrix(say, 1) = msflex2.TextMatrix(i, 1)
                    Else
                        sayn += 1
                        .TextMatrix(say, 1) = sayn.ToString
                    End If
                    .TextMatrix(say, 2) = msflex2.TextMatrix(i, 2)
                    .TextMatrix(say, 3) = msflex2.TextMatrix(i, 3)
                    .TextMatrix(say, 4) = msflex2.TextMatrix(i, 4)
                    .TextMatrix(say, 5) = msflex2.TextMatrix(i, 5)
                    .TextMatrix(say, 6) = msflex2.TextMatrix(i, 6)
                    .TextMatrix(say, 7) = msflex2.TextMatrix(i, 7)
                End If
            Next i
            ' A heading left as the last written row has no poz under it, so that row is cleared;
            ' a lone heading in row 1 stays because say must exceed 1.
            If say > 1 And (Trim(.TextMatrix(say, 1)) <> "" And Trim(.TextMatrix(say, 2)) = "") Then
                .TextMatrix(say, 1) = ""
                .TextMatrix(say, 2) = ""
                .TextMatrix(say, 3) = ""
                .TextMatrix(say, 4) = ""
                .TextMatrix(say, 5) = ""
                .TextMatrix(say, 6) = ""
                .TextMatrix(say, 7) = ""
            End If
        End With

    End Sub
    ''' <summary>
    ''' Sets every data row to a base height of 500, or 600 when the TextBox font is larger than 10
    ''' points, then raises rows whose column-3 text wraps in a box as wide as column 3 to lines *
    ''' grid font height * 17.
    ''' </summary>
    Public Sub Man_sirakoyilk(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox)
        On Error Resume Next
        Dim sayi As Integer
        With msflex
            yntext.Width = Ortateker.ConvertTwipsToPixel(ynform, msflex.ColWidth(3), True)
            For i = 1 To .Rows - 1
                If yntext.Font.Size <= 10 Then
                    .RowHeight(i) = 500
                ElseIf yntext.Font.Size > 10 Then
                    .RowHeight(i) = 600
                End If
                yntext.Text = Trim(.TextMatrix(i, 3))
                yntext.SelectionStart = Len(yntext.Text)
                sayi = yntext.GetLineFromCharIndex(yntext.SelectionStart)
                If sayi > 0 Then
                    .RowHeight(i) = (sayi + 1) * .Font.Height * 17
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Copies column 0 row by row from msflex2, then, for each row of msflex, finds the first row
    ''' of msflex2 with the same trimmed poz in column 2 and copies columns 5, 6 and 8 from it.
    ''' Column 0 is copied by row index, so both grids are read as lining up row for row.
    ''' </summary>
    Public Sub Man_pozfiyat(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid)
        On Error Resume Next
        Dim tmppoz As String
        With msflex
            For i = 1 To .Rows - 1
                .TextMatrix(i, 0) = msflex2.TextMatrix(i, 0)
                tmppoz = Trim(.TextMatrix(i, 2))
                For j = 1 To msflex2.Rows - 1
                    ' A row with an empty poz never matches, so blank rows of msflex get no values
                    ' from the lookup.
                    If Trim(msflex2.TextMatrix(j, 2)) <> "" And tmppoz = Trim(msflex2.TextMatrix(j, 2)) Then
                        .TextMatrix(i, 5) = msflex2.TextMatrix(j, 5)
                        .TextMatrix(i, 6) = msflex2.TextMatrix(j, 6)
                        .TextMatrix(i, 8) = msflex2.TextMatrix(j, 8)
                        ' The matched poz in msflex2 is blanked, so a poz that appears twice in
                        ' msflex takes its values from successive occurrences in msflex2 rather
                        ' than from the first one twice. msflex2 is changed by this call.
                        msflex2.TextMatrix(j, 2) = ""
                        Exit For
                    End If
                Next j
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Same compaction as Goturubirimyerles but keeps pozes whose column 8 is "Birim Fiyat Teklif".
    ''' Columns 6 and 7 are copied only when varmi is True, so without it those target cells keep
    ''' their previous content.
    ''' </summary>
    Public Sub Man_birimfiyduz(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid, varmi As Boolean)
        On Error Resume Next
        Dim say, sayn As Integer
        With msflex
            For i = 1 To msflex2.Rows - 1
                ' Parsed as (poz present and column 8 matches) or (heading row).
                If Trim(msflex2.TextMatrix(i, 2)) <> "" And msflex2.TextMatrix(i, 8) = "Birim Fiyat Teklif" Or Trim(msflex2.TextMatrix(i, 1)) <> "" And Trim(msflex2.TextMatrix(i, 2)) = "" Then
                    say += 1
                    ' Consecutive headings collapse onto one target row, keeping the last.
                    If say > 1 And Trim(.TextMatrix(say - 1, 1)) <> "" And Trim(.TextMatrix(say - 1, 2)) = "" And (Trim(msflex2.TextMatrix(i, 1)) <> "" And Trim(msflex2.TextMatrix(i, 2)) = "") Then
                        say -= 1
                    End If
                    If Trim(msflex2.TextMatrix(i, 1)) <> "" And Trim(msflex2.TextMatrix(i, 2)) = "" Then
                        .TextMatrix(say, 1) = msflex2.TextMatrix(i, 1)
                    Else
                        sayn += 1
                        .TextMatrix(say, 1) = sayn.ToString
                    End If
                    .TextMatrix(say, 2) = msflex2.TextMatrix(i, 2)
                    .TextMatrix(say, 3) = msflex2.TextMatrix(i, 3)
                    .TextMatrix(say, 4) = msflex2.TextMatrix(i, 4)
                    .TextMatrix(say, 5) = msflex2.TextMatrix(i, 5)
                    If varmi Then .TextMatrix(say, 6) = msflex2.TextMatrix(i, 6)
                    If varmi Then .TextMatrix(say, 7) = msflex2.TextMatrix(i, 7)
                End If
            Next i
            ' A trailing heading with no poz under it is blanked.
            If say > 1 And (Trim(.TextMatrix(say, 1)) <> "" And Trim(.TextMatrix(say, 2)) = "") Then
                .TextMatrix(say, 1) = ""
                .TextMatrix(say, 2) = ""
                .TextMatrix(say, 3) = ""
                .TextMatrix(say, 4) = ""
                .TextMatrix(say, 5) = ""
                .TextMatrix(say, 6) = ""
                .TextMatrix(say, 7) = ""
            End If

        End With

    End Sub
    ''' <summary>
    ''' Rearranges total cells after a compaction: the row whose column 6 holds "GENEL TOPLAM="
    ''' loses columns 6 and 7, while heading rows and rows with only a column-6 value get column 7
    ''' cleared and column 6 copied into column 8, with column 6 kept.
    ''' </summary>
    Public Sub Man_birimfiyduzmuk(msflex As AxMSFlexGridLib.AxMSFlexGrid)
        On Error Resume Next
        With msflex
            For i = 1 To .Rows - 1
                If .TextMatrix(i, 6) = "GENEL TOPLAM=" Then
                    .TextMatrix(i, 6) = ""
                    .TextMatrix(i, 7) = ""
                ElseIf Trim(.TextMatrix(i, 1)) <> "" And Trim(.TextMatrix(i, 2)) = "" Or (Trim(.TextMatrix(i, 1)) = "" And Trim(.TextMatrix(i, 2)) = "" And Trim(.TextMatrix(i, 6)) <> "") Then
                    .TextMatrix(i, 7) = ""
                    .TextMatrix(i, 8) = .TextMatrix(i, 6)
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' For each row of msflex, copies column 6 from the first row of msflex2 with the same trimmed
    ''' poz in column 2. Unlike Man_pozfiyat, msflex2 is left unchanged, so repeated pozes all take
    ''' the first match.
    ''' </summary>
    Public Sub Man_pozfiyatbirim(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid)
        Dim tmppoz As String = ""
        On Error Resume Next
        With msflex
            For i = 1 To .Rows - 1
                tmppoz = Trim(.TextMatrix(i, 2))
                For j = 1 To msflex2.Rows - 1
                    If Trim(msflex2.TextMatrix(j, 2)) <> "" And tmppoz = Trim(msflex2.TextMatrix(j, 2)) Then
                        .TextMatrix(i, 6) = msflex2.TextMatrix(j, 6)
                        Exit For
                    End If
                Next j
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Same poz lookup as Man_pozfiyatbirim, copying column 4 from the first match.
    ''' </summary>
    Public Sub Man_mah2(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid)
        Dim tmppoz As String = ""
        On Error Resume Next
        With msflex
            For i = 1 To .Rows - 1
                tmppoz = Trim(.TextMatrix(i, 2))
                For j = 1 To msflex2.Rows - 1
                    If Trim(msflex2.TextMatrix(j, 2)) <> "" And tmppoz = Trim(msflex2.TextMatrix(j, 2)) Then
                        .TextMatrix(i, 4) = msflex2.TextMatrix(j, 4)
                        Exit For
                    End If
                Next j
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Copies the headers from column 4 onward out of msflex2 and renders each one sideways as a
    ''' cell picture in row 1. It then fills columns 4 to the end of every data row from row 2 down,
    ''' matching rows by trimmed poz in column 2 and using the first match.
    ''' </summary>
    Public Sub Man_mah3(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid)
        Dim tmppoz As String = ""
        On Error Resume Next
        With msflex
            ' Column counters are Byte, so this walk covers column indices up to 255 only.
            Dim SayiSutun As Byte = .Cols - 1
            For c As Byte = 4 To SayiSutun
                .TextMatrix(0, c) = msflex2.TextMatrix(0, c)
                ' The header text is drawn in the grid's fore colour and font on a white 199 x 22
                ' bitmap and turned 270 degrees, so it reads upward in a tall, narrow cell. The
                ' brush, font and graphics object are disposed after drawing, and the bitmap
                ' itself goes to the grid.
                Dim resim As New Bitmap(199, 22)
                Dim g As Graphics = Graphics.FromImage(resim)
                g.Clear(Color.White)
                Dim sb1 As New SolidBrush(.ForeColor)
                Dim fnt As New Font(.Font.Name, .Font.Size)
                g.DrawString(.TextMatrix(0, c), fnt, sb1, 0, 0)
                fnt.Dispose()
                sb1.Dispose()
                g.Dispose()
                resim.RotateFlip(RotateFlipType.Rotate270FlipNone)
                .Row = 1
                .Col = c
                .CellPicture = Nothing
                .CellPicture = resim
                .CellPictureAlignment = 1
            Next
            ' Data rows start at 2 on both grids because row 1 holds the header pictures.
            For i = 2 To .Rows - 1
                tmppoz = Trim(.TextMatrix(i, 2))
                For j = 2 To msflex2.Rows - 1
                    If Trim(msflex2.TextMatrix(j, 2)) <> "" And tmppoz = Trim(msflex2.TextMatrix(j, 2)) Then
                        For c As Byte = 4 To .Cols - 1
                            .TextMatrix(i, c) = msflex2.TextMatrix(j, c)
                        Next
                        Exit For
                    End If
                Next j
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Copies one or two columns, colonbas and colonson, from the first row of msflex2 with the
    ''' same trimmed poz; passing 0 for colonson copies colonbas alone.
    ''' </summary>
    Public Sub Man_mahihal(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte)
        Dim tmppoz As String = ""
        On Error Resume Next
        With msflex
            For i = 1 To .Rows - 1
                tmppoz = Trim(.TextMatrix(i, 2))
                For j = 1 To msflex2.Rows - 1
                    If Trim(msflex2.TextMatrix(j, 2)) <> "" And tmppoz = Trim(msflex2.TextMatrix(j, 2)) And colonson > 0 Then
                        .TextMatrix(i, colonbas) = msflex2.TextMatrix(j, colonbas)
                        .TextMatrix(i, colonson) = msflex2.TextMatrix(j, colonson)
                        Exit For
                    ElseIf Trim(msflex2.TextMatrix(j, 2)) <> "" And tmppoz = Trim(msflex2.TextMatrix(j, 2)) And colonson = 0 Then
                        .TextMatrix(i, colonbas) = msflex2.TextMatrix(j, colonbas)
                        Exit For
                    End If
                Next j
            Next i

        End With
    End Sub
    ''' <summary>
    ''' Find-next over the grid. a12 and a13 hold the last row examined by each search phase and
    ''' persist between calls, and eskistr keeps the last search text, so calling again with the
    ''' same text continues after the previous hit while a changed text restarts from the top. An
    ''' empty search text only resets both cursors.
    ''' </summary>
    Public Sub Kelime_bul(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox, yntext1 As TextBox, chcbox As CheckBox, col_1 As Byte, ParamArray colsay() As Byte)
        On Error Resume Next
        Dim sayi As Integer
        Static eskistr As String
        If Trim(yntext1.Text) = "" Then
            a12 = 0
            a13 = 0
            Exit Sub
        ElseIf Trim(yntext1.Text) <> eskistr Then
            a12 = 0
            a13 = 0
        End If
        With msflex
            ' Phase one, used when col_1 is above 0: an exact trimmed match in column col_1, row
            ' by row after a12. The selection is first reset to the top-left scrollable cell.
            If a12 < .Rows - 1 Then
                .Col = .FixedCols
                .Row = .FixedRows
                .ColSel = .FixedCols
                .RowSel = .FixedRows
                If col_1 > 0 Then
                    While a12 < .Rows - 1
                        a12 += 1
                        If Trim(.TextMatrix(a12, col_1)) = Trim(yntext1.Text) Then
                            .TopRow = a12
                            .Col = col_1
                            .Row = a12
                            .ColSel = col_1
                            .RowSel = a12
                            .Focus()
                            eskistr = Trim(yntext1.Text)
                            Exit Sub
                        End If
                    End While
                End If
            End If
            ' Phase two, reached once phase one is used up: a case-insensitive substring search
            ' (CompareMethod.Text) in the columns from colsay.Min to colsay.Max, row by row after
            ' a13. After a hit the next call resumes with the following row, so a second hit in
            ' the same row is not shown; cells shorter than the search text are skipped.
            If chcbox.Checked = False Then
                If a13 < .Rows - 1 Then
                    If colsay.Min > 0 Then
                        sayi = 0
                        While a13 < .Rows - 1
                            a13 += 1
                            For i = colsay.Min To colsay.Max
                                If Len(Trim(yntext1.Text)) <= Len(.TextMatrix(a13, i)) Then
                                    sayi = InStr(1, .TextMatrix(a13, i), Trim(yntext1.Text), CompareMethod.Text)
                                    If sayi > 0 Then
                                        .TopRow = a13
                                        .Col = i
                                        .Row = a13
                                        .ColSel = i
                                        .RowSel = a13
                                        .Focus()
                                        eskistr = Trim(yntext1.Text)
                                        Exit Sub
                                    End If
                                End If
                            Next i
                        End While
                    End If
                End If
            ElseIf chcbox.Checked Then
                ' Whole-word mode: only the first occurrence in each cell is tested, and it must
                ' begin the cell or follow a space, and be followed by a space or reach the end of
                ' the trimmed cell text.
                If a13 < .Rows - 1 Then
                    If colsay.Min > 0 Then
                        sayi = 0
                        While a13 < .Rows - 1
                            a13 += 1
                            For i = colsay.Min To colsay.Max
                                If Len(Trim(yntext1.Text)) <= Len(.TextMatrix(a13, i)) Then
                                    sayi = InStr(1, .TextMatrix(a13, i), Trim(yntext1.Text), CompareMethod.Text)
                                    If sayi > 0 Then
                                        ' Example: "beton" in "demir beton" is found at 7,
                                        ' position 6 is a space and 7 + 5 = 12 exceeds the length
                                        ' 11, so it matches. In "betonarme" it is found at 1, but
                                        ' position 6 is not a space and 6 does not exceed 9, so
                                        ' that cell is skipped.
                                        If sayi = 1 Then
                                        ElseIf Mid(.TextMatrix(a13, i), sayi - 1, 1) = " " Then
                                        Else
                                            Continue For
                                        End If
                                        If Mid(.TextMatrix(a13, i), Len(Trim(yntext1.Text)) + sayi, 1) = " " Or Len(Trim(yntext1.Text)) + sayi > (Len(Trim(.TextMatrix(a13, i)))) Then
                                            .TopRow = a13
                                            .Col = i
                                            .Row = a13
                                            .ColSel = i
                                            .RowSel = a13
                                            .Focus()
                                            eskistr = Trim(yntext1.Text)
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            Next i
                        End While
                    End If
                End If
            End If
            ' Both phases are used up: the cursors are reset so the next call starts from the top,
            ' and a message tells the user the search has ended.
            a12 = 0
            a13 = 0
            MsgBox("Arama Bitti")
        End With
    End Sub
    ''' <summary>
    ''' Replace-all in the columns from colsay.Min to colsay.Max, from the row after a13 to the last
    ''' row in one call. For each hit the cell is opened through GridEditorta, which loads its text,
    ''' the new text is built in the editor, the old cell content is recorded with Degis_gerial and
    ''' the cell is overwritten, so each replaced cell becomes its own undo step. Only the first
    ''' occurrence in each cell is replaced, matching ignores case, and the number of changes is
    ''' reported at the end.
    ''' </summary>
    Public Sub Kelime_degis(ynform As Form, msflex As AxMSFlexGridLib.AxMSFlexGrid, yntext As TextBox, yntext1 As TextBox, yntext2 As TextBox, chcbox As CheckBox, ParamArray colsay() As Byte)
        On Error Resume Next
        Dim sayi As Integer
        Dim say As Integer
        If Trim(yntext1.Text) = "" Then
            a12 = 0
            a13 = 0
            say = 0
            Exit Sub
        End If
        With msflex
            If chcbox.Checked = False Then
                If a13 < .Rows - 1 Then
                    If colsay.Min > 0 Then
                        sayi = 0
                        While a13 < .Rows - 1
                            a13 += 1
                            For c1 = colsay.Min To colsay.Max
                                If Len(Trim(yntext1.Text)) <= Len(.TextMatrix(a13, c1)) Then
                                    sayi = InStr(1, .TextMatrix(a13, c1), Trim(yntext1.Text), CompareMethod.Text)
                                    If sayi > 0 Then
                                        .Col = c1
                                        .Row = a13
                                        .ColSel = c1
                                        .RowSel = a13
                                        .TopRow = a13
                                        GridEditorta(ynform, msflex, yntext)
                                        If sayi = 1 Then
                                            ' Match at position 1: the trimmed replacement plus
                                            ' everything after the matched text. Mid accepts a
                                            ' length that runs past the end and returns the rest,
                                            ' so the tail is taken whole.
                                            yntext.Text = Trim(yntext2.Text) & Mid(yntext.Text, sayi + Len(Trim(yntext1.Text)), Len(yntext.Text) - Len(Trim(yntext1.Text)))
                                        ElseIf sayi - 1 > 0 Then
                                            ' Example: "eski duvar" with find "duvar" and
                                            ' replacement "tavan" gives sayi = 6, head "eski " and
                                            ' an empty tail from position 11, so the cell becomes
                                            ' "eski tavan".
                                            yntext.Text = Mid(yntext.Text, 1, sayi - 1) & Trim(yntext2.Text) & Mid(yntext.Text, sayi + Len(Trim(yntext1.Text)), Len(yntext.Text) - Len(Trim(yntext1.Text)))
                                        End If
                                        ' Recorded before the write, while the selection is the
                                        ' single matched cell, so the undo entry holds that cell's
                                        ' old text.
                                        Degis_gerial(msflex)
                                        .TextMatrix(a13, c1) = yntext.Text
                                        say += 1
                                    End If
                                End If
                            Next c1
                        End While
                    End If
                End If
            ElseIf chcbox.Checked Then
                If a13 < .Rows - 1 Then
                    If colsay.Min > 0 Then
                        sayi = 0
                        While a13 < .Rows - 1
                            a13 += 1
                            For c1 = colsay.Min To colsay.Max
                                If Len(Trim(yntext1.Text)) <= Len(.TextMatrix(a13, c1)) Then
                                    sayi = InStr(1, .TextMatrix(a13, c1), Trim(yntext1.Text), CompareMethod.Text)
                                    If sayi > 0 Then
                                        ' Whole-word mode uses the same boundary test as
                                        ' Kelime_bul: start of the cell or a preceding space, and
                                        ' a following space or the end of the trimmed text.
                                        If sayi - 1 = 0 Then
                                        ElseIf Mid(.TextMatrix(a13, c1), sayi - 1, 1) = " " Then
                                        Else
                                            Continue For
                                        End If
                                        If Mid(.TextMatrix(a13, c1), Len(Trim(yntext1.Text)) + sayi, 1) = " " Or Len(Trim(yntext1.Text)) + sayi > (Len(Trim(.TextMatrix(a13, c1)))) Then
                                            .Col = c1
                                            .Row = a13
                                            .ColSel = c1
                                            .RowSel = a13
                                            .TopRow = a13
                                            GridEditorta(ynform, msflex, yntext)
                                            If sayi - 1 = 0 Then
                                                yntext.Text = Trim(yntext2.Text) & Mid(yntext.Text, sayi + Len(Trim(yntext1.Text)), Len(yntext.Text) - Len(Trim(yntext1.Text)))
                                            ElseIf sayi - 1 > 0 Then
                                                yntext.Text = Mid(yntext.Text, 1, sayi - 1) & Trim(yntext2.Text) & Mid(yntext.Text, sayi + Len(Trim(yntext1.Text)), Len(yntext.Text) - Len(Trim(yntext1.Text)))
                                            End If
                                            Degis_gerial(msflex)
                                            .TextMatrix(a13, c1) = yntext.Text
                                            say += 1
                                        End If
                                    End If
                                End If
                            Next c1
                        End While
                    End If
                End If
            End If
            ' The cursors are reset so the next call starts from the top.
            a12 = 0
            a13 = 0
            MsgBox("Toplam= " & say & " adet değişiklik yapıldı")
        End With
    End Sub
    ''' <summary>
    ''' Cut. The selection is normalized so rw1/cl1 are its top-left and rw2/cl2 its bottom-right
    ''' corner, whichever way it was dragged, and these shared bounds stay set for Yazı_yapis to
    ''' size the paste. The cut is refused when the top-left lies outside rows rowbas..rowson and
    ''' columns colonbas..colonson, and the bottom-right is clamped into that block.
    ''' </summary>
    Public Sub Yazı_kes(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                rw1 = .Row
                rw2 = .RowSel
            Else
                rw1 = .RowSel
                rw2 = .Row
            End If
            If .Col <= .ColSel Then
                cl1 = .Col
                cl2 = .ColSel
            Else
                cl1 = .ColSel
                cl2 = .Col
            End If
            If cl1 > colonson Then Exit Sub
            If rw1 > rowson Then Exit Sub
            If cl1 < colonbas Then Exit Sub
            If rw1 < rowbas Then Exit Sub
            If cl2 > colonson Then cl2 = colonson
            If rw2 > rowson Then rw2 = rowson

            ' A new edit drops pending redo steps, and the block with its old text is pushed as an
            ' undo entry.
            ileri_Sayac = -1

            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If

            Geri_Al_Row(Geri_Al_Sayac) = rw1
            Geri_Al_Col(Geri_Al_Sayac) = cl1
            Al_Row(Geri_Al_Sayac) = rw2
            Al_Col(Geri_Al_Sayac) = cl2
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
            Clipboard.Clear()
            ' An empty selection puts a single space on the clipboard but leaves Geri_Dene empty,
            ' so the two differ and a later Yazı_yapis refuses to paste; otherwise Geri_Dene
            ' mirrors the clipboard text that paste checks.
            If .Clip = "" Then
                Clipboard.SetText(" ")
                Geri_Dene = ""
            Else
                Clipboard.SetText(.Clip)
                Geri_Dene = .Clip
            End If
            ' Cut cells are set to a single space rather than to an empty string.
            For c1 As Byte = cl1 To cl2
                For r1 = rw1 To rw2
                    .TextMatrix(r1, c1) = " "
                Next r1
            Next c1
        End With
    End Sub
    ''' <summary>
    ''' Cut for the *veri history, using the verirw/vericl bounds and Geri_Deneveri so that it pairs
    ''' with Yazı_yapisveri.
    ''' </summary>
    Public Sub Yazı_kesveri(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                verirw1 = .Row
                verirw2 = .RowSel
            Else
                verirw1 = .RowSel
                verirw2 = .Row
            End If
            If .Col <= .ColSel Then
                vericl1 = .Col
                vericl2 = .ColSel
            Else
                vericl1 = .ColSel
                vericl2 = .Col
            End If
            If vericl1 > colonson Then Exit Sub
            If verirw1 > rowson Then Exit Sub
            If vericl1 < colonbas Then Exit Sub
            If verirw1 < rowbas Then Exit Sub
            If vericl2 > colonson Then vericl2 = colonson
            If verirw2 > rowson Then verirw2 = rowson

            ileri_Sayacveri = -1
            Geri_Al_Sayacveri += 1
            If Geri_Al_Sayacveri >= Geri_Al_Yaziveri.Count Then
                ReDim Preserve Geri_Al_Yaziveri(UBound(Geri_Al_Yaziveri) + 1)
                ReDim Preserve Geri_Al_Rowveri(UBound(Geri_Al_Rowveri) + 1)
                ReDim Preserve Geri_Al_Colveri(UBound(Geri_Al_Colveri) + 1)
                ReDim Preserve Al_Rowveri(UBound(Al_Rowveri) + 1)
                ReDim Preserve Al_Colveri(UBound(Al_Colveri) + 1)
                ReDim Preserve Top_Rveri(UBound(Top_Rveri) + 1)
            End If
            Geri_Al_Rowveri(Geri_Al_Sayacveri) = verirw1
            Geri_Al_Colveri(Geri_Al_Sayacveri) = vericl1
            Al_Rowveri(Geri_Al_Sayacveri) = verirw2
            Al_Colveri(Geri_Al_Sayacveri) = vericl2
            Top_Rveri(Geri_Al_Sayacveri) = .TopRow
            Geri_Al_Yaziveri(Geri_Al_Sayacveri) = .Clip
            Clipboard.Clear()
            ' An empty selection puts a space on the clipboard while Geri_Deneveri stays empty, so
            ' Yazı_yapisveri will not paste it.
            If .Clip = "" Then
                Clipboard.SetText(" ")
                Geri_Deneveri = ""
            Else
                Clipboard.SetText(.Clip)
                Geri_Deneveri = .Clip
            End If

            For c1 As Byte = vericl1 To vericl2
                For r1 = verirw1 To verirw2
                    .TextMatrix(r1, c1) = " "
                Next r1
            Next c1

        End With

    End Sub
    ''' <summary>
    ''' Cuts column headers. The selection must start in row 0 or 1; its left edge is moved in to
    ''' colonbas and its right edge clamped to colonson. Each header text from row 0 is kept in
    ''' Mah3_Yazi, the header and its row-1 picture are cleared, and no undo entry is recorded.
    ''' </summary>
    Public Sub Yazı_kesm3(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte)
        Dim say As Integer = 0
        ReDim Mah3_Yazi(1)
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                rw1 = .Row
                rw2 = .RowSel
            Else
                rw1 = .RowSel
                rw2 = .Row
            End If
            If .Col <= .ColSel Then
                cl1 = .Col
                cl2 = .ColSel
            Else
                cl1 = .ColSel
                cl2 = .Col
            End If
            If cl1 > colonson Then Exit Sub
            If rw1 > 1 Then Exit Sub
            If cl1 < colonbas Then cl1 = colonbas
            If cl2 > colonson Then cl2 = colonson
            Clipboard.Clear()
            ' Mah3_Yazi starts with slots 0 and 1 and grows by one from the third column on, so
            ' slot n holds the nth column from the left.
            For c1 As Byte = cl1 To cl2
                If say > 1 Then
                    ReDim Preserve Mah3_Yazi(UBound(Mah3_Yazi) + 1)
                End If
                Mah3_Yazi(say) = .TextMatrix(0, c1)
                ' The clipboard is overwritten for each column and ends holding only the last
                ' header; Geri_Dene matches it, which lets Yazı_yapism3 pass its clipboard check.
                Geri_Dene = .TextMatrix(0, c1)
                Clipboard.SetText(Geri_Dene)
                .TextMatrix(0, c1) = ""
                .Row = 1
                .Col = c1
                .CellPicture = Nothing
                say += 1
            Next c1
        End With
    End Sub
    ''' <summary>
    ''' Delete with undo, following the same bounds rules as Yazı_kes but putting nothing on the
    ''' clipboard. After the block is set to spaces, the clipboard is cleared and the shared bounds
    ''' are zeroed, so any later paste sizes its target from a zero extent.
    ''' </summary>
    Public Sub Yazı_sil(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                rw1 = .Row
                rw2 = .RowSel
            Else
                rw1 = .RowSel
                rw2 = .Row
            End If
            If .Col <= .ColSel Then
                cl1 = .Col
                cl2 = .ColSel
            Else
                cl1 = .ColSel
                cl2 = .Col
            End If
            If cl1 > colonson Then Exit Sub
            If rw1 > rowson Then Exit Sub
            If cl1 < colonbas Then Exit Sub
            If rw1 < rowbas Then Exit Sub
            If cl2 > colonson Then cl2 = colonson
            If rw2 > rowson Then rw2 = rowson
            ileri_Sayac = -1

            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If
            Geri_Al_Row(Geri_Al_Sayac) = rw1
            Geri_Al_Col(Geri_Al_Sayac) = cl1
            Al_Row(Geri_Al_Sayac) = rw2
            Al_Col(Geri_Al_Sayac) = cl2
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
            For c1 As Byte = cl1 To cl2
                For r1 = rw1 To rw2
                    .TextMatrix(r1, c1) = " "
                Next r1
            Next c1
            Clipboard.Clear()
            rw1 = 0
            rw2 = 0
            cl1 = 0
            cl2 = 0
        End With
    End Sub
    ''' <summary>
    ''' Delete without an undo entry. Besides the selected block, column 5 is cleared in the run of
    ''' rows around the current row whose column 2 is filled: the scan goes down and then up from
    ''' .Row and stops at the first empty column 2 each way.
    ''' </summary>
    Public Sub Yazı_silihal(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                rw1 = .Row
                rw2 = .RowSel
            Else
                rw1 = .RowSel
                rw2 = .Row
            End If
            If .Col <= .ColSel Then
                cl1 = .Col
                cl2 = .ColSel
            Else
                cl1 = .ColSel
                cl2 = .Col
            End If
            If cl1 > colonson Then Exit Sub
            If rw1 > rowson Then Exit Sub
            If cl1 < colonbas Then Exit Sub
            If rw1 < rowbas Then Exit Sub
            If cl2 > colonson Then cl2 = colonson
            If rw2 > rowson Then rw2 = rowson

            For c1 As Byte = cl1 To cl2
                For r1 = rw1 To rw2
                    .TextMatrix(r1, c1) = " "
                Next r1
            Next c1
            ' Example: rows 3 to 6 hold pozes and the current row is 4; the downward scan clears
            ' rows 4, 5 and 6 and the upward scan rows 4 and 3.
            For i = .Row To .Rows - 1
                If Trim(.TextMatrix(i, 2)) = "" Then Exit For
                .TextMatrix(i, 5) = " "
            Next i
            For i = .Row To 1 Step -1
                If Trim(.TextMatrix(i, 2)) = "" Then Exit For
                .TextMatrix(i, 5) = " "
            Next i
            Clipboard.Clear()
            rw1 = 0
            rw2 = 0
            cl1 = 0
            cl2 = 0
        End With
    End Sub
    ''' <summary>
    ''' Delete without undo. When the selection starts at row 1, each column in it also loses its
    ''' row-0 header text, and the picture of each visited cell is cleared, which includes row 1
    ''' where the rotated header is drawn. Moving .Row and .Col inside the loop does not change its
    ''' range, because For bounds are read once.
    ''' </summary>
    Public Sub Yazı_silmah3(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                rw1 = .Row
                rw2 = .RowSel
            Else
                rw1 = .RowSel
                rw2 = .Row
            End If
            If .Col <= .ColSel Then
                cl1 = .Col
                cl2 = .ColSel
            Else
                cl1 = .ColSel
                cl2 = .Col
            End If
            If cl1 > colonson Then Exit Sub
            If rw1 > rowson Then Exit Sub
            If cl1 < colonbas Then Exit Sub
            If rw1 < rowbas Then Exit Sub
            If cl2 > colonson Then cl2 = colonson
            If rw2 > rowson Then rw2 = rowson

            For c1 As Byte = cl1 To cl2
                For r1 = rw1 To rw2
                    .TextMatrix(r1, c1) = " "
                    If rw1 = 1 Then
                        .TextMatrix(0, c1) = " "
                        .Row = r1
                        .Col = c1
                        .CellPicture = Nothing
                    End If
                Next r1
            Next c1
            Clipboard.Clear()
            rw1 = 0
            rw2 = 0
            cl1 = 0
            cl2 = 0
        End With

    End Sub
    ''' <summary>
    ''' Delete with undo on the *veri history; bounds, spaces and the reset of verirw/vericl follow
    ''' Yazı_sil.
    ''' </summary>
    Public Sub Yazı_silveri(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                verirw1 = .Row
                verirw2 = .RowSel
            Else
                verirw1 = .RowSel
                verirw2 = .Row
            End If
            If .Col <= .ColSel Then
                vericl1 = .Col
                vericl2 = .ColSel
            Else
                vericl1 = .ColSel
                vericl2 = .Col
            End If
            If vericl1 > colonson Then Exit Sub
            If verirw1 > rowson Then Exit Sub
            If vericl1 < colonbas Then Exit Sub
            If verirw1 < rowbas Then Exit Sub
            If vericl2 > colonson Then vericl2 = colonson
            If verirw2 > rowson Then verirw2 = rowson


            ileri_Sayacveri = -1
            Geri_Al_Sayacveri += 1
            If Geri_Al_Sayacveri >= Geri_Al_Yaziveri.Count Then
                ReDim Preserve Geri_Al_Yaziveri(UBound(Geri_Al_Yaziveri) + 1)
                ReDim Preserve Geri_Al_Rowveri(UBound(Geri_Al_Rowveri) + 1)
                ReDim Preserve Geri_Al_Colveri(UBound(Geri_Al_Colveri) + 1)
                ReDim Preserve Al_Rowveri(UBound(Al_Rowveri) + 1)
                ReDim Preserve Al_Colveri(UBound(Al_Colveri) + 1)
                ReDim Preserve Top_Rveri(UBound(Top_Rveri) + 1)
            End If

            Geri_Al_Rowveri(Geri_Al_Sayacveri) = verirw1
            Geri_Al_Colveri(Geri_Al_Sayacveri) = vericl1
            Al_Rowveri(Geri_Al_Sayacveri) = verirw2
            Al_Colveri(Geri_Al_Sayacveri) = vericl2
            Top_Rveri(Geri_Al_Sayacveri) = .TopRow
            Geri_Al_Yaziveri(Geri_Al_Sayacveri) = .Clip

            For c1 As Byte = vericl1 To vericl2
                For r1 = verirw1 To verirw2
                    .TextMatrix(r1, c1) = " "
                Next r1
            Next c1
            Clipboard.Clear()
            verirw1 = 0
            verirw2 = 0
            vericl1 = 0
            vericl2 = 0
        End With

    End Sub
    ''' <summary>
    ''' Copy: stores the normalized selection corners in rw1/rw2/cl1/cl2 for the paste routines and
    ''' puts the selection text on the clipboard. Geri_Dene is set to .Clip in every case, while the
    ''' clipboard is filled only for non-blank text.
    ''' </summary>
    Public Sub Yazı_kopyala(msflex As AxMSFlexGridLib.AxMSFlexGrid)
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                rw1 = .Row
                rw2 = .RowSel
            Else
                rw1 = .RowSel
                rw2 = .Row
            End If
            If .Col <= .ColSel Then
                cl1 = .Col
                cl2 = .ColSel
            Else
                cl1 = .ColSel
                cl2 = .Col
            End If
            Clipboard.Clear()
            If Trim(.Clip) <> "" Then Clipboard.SetText(.Clip)
            Geri_Dene = .Clip
        End With

    End Sub
    ''' <summary>
    ''' Copy for the *veri history. Before copying, it rewrites every non-blank cell from row 1 and
    ''' column 1 onward across the whole grid, not just the selection: each double quote becomes two
    ''' single quotes, CR and LF are dropped and the result is trimmed, so 12"x" becomes 12''x''.
    ''' The grid is changed by this call.
    ''' </summary>
    Public Sub Yazı_kopyalaveri(msflex As AxMSFlexGridLib.AxMSFlexGrid)
        Dim uz, sayi As Integer
        Dim kar As String
        Dim artistr As String = ""
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                verirw1 = .Row
                verirw2 = .RowSel
            Else
                verirw1 = .RowSel
                verirw2 = .Row
            End If
            If .Col <= .ColSel Then
                vericl1 = .Col
                vericl2 = .ColSel
            Else
                vericl1 = .ColSel
                vericl2 = .Col
            End If
            Clipboard.Clear()
            For r1 = 1 To msflex.Rows - 1
                For c1 As Byte = 1 To msflex.Cols - 1
                    If Trim(msflex.TextMatrix(r1, c1)) <> "" Then
                        uz = Len(Trim(msflex.TextMatrix(r1, c1)))
                        If uz > 0 Then
                            For sayi = 1 To uz
                                kar = Mid(Trim(msflex.TextMatrix(r1, c1)), sayi, 1)
                                If kar = ControlChars.Quote Then
                                    artistr = artistr & "''"
                                ElseIf kar = vbLf Or kar = vbCr Then
                                    kar = ""
                                Else
                                    artistr = artistr & kar
                                End If
                            Next
                            msflex.TextMatrix(r1, c1) = Trim(artistr)
                            kar = ""
                            artistr = ""
                        End If
                    End If
                Next c1
            Next r1
            If Trim(msflex.Clip) <> "" Then Clipboard.SetText(msflex.Clip)
            Geri_Deneveri = msflex.Clip

        End With
    End Sub
    ''' <summary>
    ''' Copies the selected rows across columns colonbas to colonson, widening the selection to
    ''' those columns. When copying from column 2 and the current row's poz text is longer than 8
    ''' characters, a space is inserted at index 8, so ABCDEFGHIJ becomes ABCDEFGH IJ; otherwise the
    ''' poz text of the first selected row is put in front of the copied text.
    ''' </summary>
    Public Sub Yazı_kopyalapoz(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte)
        Dim tmp As String = ""
        Dim pozno As Integer = msflex.TextMatrix(msflex.Row, 2).Length
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                rw1 = .Row
                rw2 = .RowSel
            Else
                rw1 = .RowSel
                rw2 = .Row
            End If

            .Col = colonbas
            .ColSel = colonson
            cl1 = colonbas
            cl2 = colonson

            If Trim(.Clip) <> "" Then tmp = .Clip

            If pozno > 8 And colonbas = 2 Then
                sb.Clear()
                sb.Append(Trim(Mid(tmp, 1, tmp.Length)))
                sb.Insert(8, " ", 1)
                tmp = sb.ToString()
            Else
                sb.Clear()
                sb.Append(Trim(Mid(tmp, 1, tmp.Length)))
                sb.Insert(0, .TextMatrix(rw1, 2), 1)
                tmp = sb.ToString()
            End If
            Clipboard.Clear()
            If Trim(tmp) <> "" Then Clipboard.SetText(tmp)
            Geri_Dene = tmp
        End With

    End Sub
    ''' <summary>
    ''' Copy that also fills Mah3_Yazi with the row-0 header of each selected column, so
    ''' Yazı_yapism3 can paste headers; the clipboard and Geri_Dene are set as in Yazı_kopyala.
    ''' </summary>
    Public Sub Yazı_kopyalam3(msflex As AxMSFlexGridLib.AxMSFlexGrid)
        Dim say As Integer = 0
        ReDim Mah3_Yazi(1)
        On Error Resume Next
        With msflex
            If .Row <= .RowSel Then
                rw1 = .Row
                rw2 = .RowSel
            Else
                rw1 = .RowSel
                rw2 = .Row
            End If
            If .Col <= .ColSel Then
                cl1 = .Col
                cl2 = .ColSel
            Else
                cl1 = .ColSel
                cl2 = .Col
            End If
            Clipboard.Clear()
            If Trim(.Clip) <> "" Then Clipboard.SetText(.Clip)
            Geri_Dene = .Clip
            For c1 As Byte = cl1 To cl2
                If say > 1 Then
                    ReDim Preserve Mah3_Yazi(UBound(Mah3_Yazi) + 1)
                End If
                Mah3_Yazi(say) = .TextMatrix(0, c1)
                say += 1
            Next c1
        End With
    End Sub
    ''' <summary>
    ''' Paste with undo. The clipboard must still hold exactly the text of the last cut or copy
    ''' (Geri_Dene), so outside text is not pasted here. The target starts at the current cell and
    ''' keeps the size of the last copied block, clamped to colonson and rowson.
    ''' </summary>
    Public Sub Yazı_yapis(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        If Geri_Dene <> Clipboard.GetText Then Exit Sub
        With msflex
            If .Col > colonson Then Exit Sub
            If .Row > rowson Then Exit Sub
            If .Col < colonbas Then Exit Sub
            If .Row < rowbas Then Exit Sub
            ileri_Sayac = -1

            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If

            ' Example: copied rows 3 to 5 and columns 2 to 3, pasted at row 10, column 4 with
            ' colonson 4 and rowson 12, gives ColSel 4 (5 clamped) and RowSel 12.
            If .Col + cl2 - cl1 > colonson Then
                .ColSel = colonson
            Else
                .ColSel = .Col + cl2 - cl1
            End If
            If .Row + rw2 - rw1 > rowson Then
                .RowSel = rowson
            Else
                .RowSel = .Row + rw2 - rw1
            End If
            ' The undo entry is taken after the target range is set, so it holds exactly the text
            ' the paste overwrites.
            Geri_Al_Row(Geri_Al_Sayac) = .Row
            Geri_Al_Col(Geri_Al_Sayac) = .Col
            Al_Row(Geri_Al_Sayac) = .RowSel
            Al_Col(Geri_Al_Sayac) = .ColSel
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
            .Clip = Clipboard.GetText()
        End With
    End Sub
    ''' <summary>
    ''' Paste without undo. After the block it also writes the whole clipboard text into column 5 of
    ''' the run of poz rows around the current row, scanning down and up until column 2 is empty.
    ''' </summary>
    Public Sub Yazı_yapisihal(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        If Geri_Dene <> Clipboard.GetText Then Exit Sub
        With msflex
            If .Col > colonson Then Exit Sub
            If .Row > rowson Then Exit Sub
            If .Col < colonbas Then Exit Sub
            If .Row < rowbas Then Exit Sub

            If .Col + cl2 - cl1 > colonson Then
                .ColSel = colonson
            Else
                .ColSel = .Col + cl2 - cl1
            End If
            If .Row + rw2 - rw1 > rowson Then
                .RowSel = rowson
            Else
                .RowSel = .Row + rw2 - rw1
            End If

            .Clip = Clipboard.GetText()
            For i = .Row To .Rows - 1
                If Trim(.TextMatrix(i, 2)) = "" Then Exit For
                .TextMatrix(i, 5) = Clipboard.GetText()
            Next i
            For i = .Row To 1 Step -1
                If Trim(.TextMatrix(i, 2)) = "" Then Exit For
                .TextMatrix(i, 5) = Clipboard.GetText()
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Paste with undo for the *veri history, checked against Geri_Deneveri and sized from the
    ''' verirw/vericl bounds.
    ''' </summary>
    Public Sub Yazı_yapisveri(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        If Geri_Deneveri <> Clipboard.GetText Then Exit Sub
        With msflex
            If .Col > colonson Then Exit Sub
            If .Row > rowson Then Exit Sub
            If .Col < colonbas Then Exit Sub
            If .Row < rowbas Then Exit Sub
            ileri_Sayacveri = -1
            Geri_Al_Sayacveri += 1
            If Geri_Al_Sayacveri >= Geri_Al_Yaziveri.Count Then
                ReDim Preserve Geri_Al_Yaziveri(UBound(Geri_Al_Yaziveri) + 1)
                ReDim Preserve Geri_Al_Rowveri(UBound(Geri_Al_Rowveri) + 1)
                ReDim Preserve Geri_Al_Colveri(UBound(Geri_Al_Colveri) + 1)
                ReDim Preserve Al_Rowveri(UBound(Al_Rowveri) + 1)
                ReDim Preserve Al_Colveri(UBound(Al_Colveri) + 1)
                ReDim Preserve Top_Rveri(UBound(Top_Rveri) + 1)
            End If

            If .Col + vericl2 - vericl1 > colonson Then
                .ColSel = colonson
            Else
                .ColSel = .Col + vericl2 - vericl1
            End If
            If .Row + verirw2 - verirw1 > rowson Then
                .RowSel = rowson
            Else
                .RowSel = .Row + verirw2 - verirw1
            End If

            Geri_Al_Rowveri(Geri_Al_Sayacveri) = .Row
            Geri_Al_Colveri(Geri_Al_Sayacveri) = .Col
            Al_Rowveri(Geri_Al_Sayacveri) = .RowSel
            Al_Colveri(Geri_Al_Sayacveri) = .ColSel
            Top_Rveri(Geri_Al_Sayacveri) = .TopRow
            Geri_Al_Yaziveri(Geri_Al_Sayacveri) = .Clip
            .Clip = Clipboard.GetText()
        End With

    End Sub
    ''' <summary>
    ''' Empties column 6 in every data row whose value IsNumeric rejects, including cells holding
    ''' only a space.
    ''' </summary>
    Public Sub Yazı_temiz(msflex As AxMSFlexGridLib.AxMSFlexGrid)
        On Error Resume Next
        With msflex
            For i = 1 To .Rows - 1
                If Not IsNumeric(.TextMatrix(i, 6)) Then .TextMatrix(i, 6) = ""
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Pastes headers saved by Yazı_kesm3 or Yazı_kopyalam3. It runs only with the current row at 0
    ''' or 1, moves the left edge in to colonbas and takes the width from the last copy, clamped to
    ''' colonson. Each column gets the next Mah3_Yazi text in row 0 and a rotated picture of it in
    ''' row 1, drawn as in Man_mah3.
    ''' </summary>
    Public Sub Yazı_yapism3(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte)
        Dim say As Integer = 0
        On Error Resume Next
        If Geri_Dene <> Clipboard.GetText Then Exit Sub
        With msflex
            If .Col > colonson Then Exit Sub
            If .Row > 1 Then Exit Sub
            If .Col < colonbas Then .Col = colonbas
            .Row = 1

            If .Col + cl2 - cl1 > colonson Then
                .ColSel = colonson
            Else
                .ColSel = .Col + cl2 - cl1
            End If
            .RowSel = 1

            ' The For range is read once, so setting .Col inside the loop for the picture does not
            ' change which columns are filled.
            For i As Byte = .Col To .ColSel
                .TextMatrix(0, i) = Mah3_Yazi(say)
                say += 1
                Dim resim As New Bitmap(199, 22)
                Dim g As Graphics = Graphics.FromImage(resim)
                g.Clear(Color.White)
                Dim sb1 As New SolidBrush(.ForeColor)
                Dim fnt As New Font(.Font.Name, .Font.Size)
                g.DrawString(.TextMatrix(0, i), fnt, sb1, 0, 0)
                fnt.Dispose()
                sb1.Dispose()
                g.Dispose()
                resim.RotateFlip(RotateFlipType.Rotate270FlipNone)
                .Row = 1
                .Col = i
                .CellPicture = Nothing
                .CellPicture = resim
                .CellPictureAlignment = 1

            Next
        End With
    End Sub
    ''' <summary>
    ''' Pastes outside text, such as a spreadsheet selection, with undo. The clipboard is first
    ''' assigned to a scratch grid sized like the target, which splits it into cells; each cell is
    ''' then trimmed, cleared of CR and LF, and has its double quotes turned into two single quotes.
    ''' rw2 and cl2 become the last row and widest column holding data, so the pasted block is cut
    ''' to the real content.
    ''' </summary>
    Public Sub Yapisexel(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        Dim uz, sayi As Integer
        Dim kar As String
        Dim artistr As String = ""
        If msflex.Col > colonson Then Exit Sub
        If msflex.Row > rowson Then Exit Sub
        If msflex.Col < colonbas Then Exit Sub
        If msflex.Row < rowbas Then Exit Sub
        ' A blank clipboard leaves both grids untouched.
        If Trim(Clipboard.GetText()) = "" Then Exit Sub


        With msflex2
            .Cols = msflex.Cols
            .Rows = msflex.Rows
            .Clear()
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            .Clip = Clipboard.GetText()
            ' The scratch block starts at 1,1, so rw1 and cl1 are 1 and the extent is rw2 - 1 by
            ' cl2 - 1. These shared bounds stay set afterwards, so a later Yazı_yapis uses this
            ' extent.
            rw1 = 1
            cl1 = 1
            rw2 = 0
            cl2 = 0
            For r1 = 1 To .Rows - 1
                For c1 As Byte = 1 To .Cols - 1
                    ' A spreadsheet row ends in CR LF, so an empty first cell of the next row holds
                    ' the lone LF; it is emptied, or the row would read as a heading.
                    If .TextMatrix(r1, c1) = vbLf Then .TextMatrix(r1, c1) = ""
                    If Trim(.TextMatrix(r1, c1)) <> "" And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbCr Then
                        rw2 = r1
                        If cl2 < c1 Then cl2 = c1
                        uz = Len(Trim(.TextMatrix(r1, c1)))
                        If uz > 0 Then
                            For sayi = 1 To uz
                                kar = Mid(Trim(.TextMatrix(r1, c1)), sayi, 1)
                                If kar = ControlChars.Quote Then
                                    ' A double quote is written as two single quotes, so 5"
                                    ' becomes 5''.
                                    artistr = artistr & "''"
                                ElseIf kar = vbLf Or kar = vbLf Or kar = vbCr Then
                                    kar = ""
                                Else
                                    artistr = artistr & kar
                                End If
                            Next
                            .TextMatrix(r1, c1) = Trim(artistr)
                            kar = ""
                            artistr = ""
                        End If
                    End If
                Next c1
            Next r1
        End With
        With msflex

            ileri_Sayac = -1

            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If

            ' Example: three rows of two columns give rw2 = 3 and cl2 = 2; pasted at row 5, column
            ' 3, they fill rows 5 to 7 and columns 3 to 4 unless clamped.
            If .Col + cl2 - cl1 > colonson Then
                .ColSel = colonson
            Else
                .ColSel = .Col + cl2 - cl1
            End If
            If .Row + rw2 - rw1 > rowson Then
                .RowSel = rowson
            Else
                .RowSel = .Row + rw2 - rw1
            End If
            Geri_Al_Row(Geri_Al_Sayac) = .Row
            Geri_Al_Col(Geri_Al_Sayac) = .Col
            Al_Row(Geri_Al_Sayac) = .RowSel
            Al_Col(Geri_Al_Sayac) = .ColSel
            Top_R(Geri_Al_Sayac) = .TopRow
            ' The scratch selection is narrowed to the measured block before its .Clip is copied
            ' into the target.
            msflex2.Col = 1
            msflex2.Row = 1
            msflex2.ColSel = cl2
            msflex2.RowSel = rw2
            ' The undo text is read from the target range after its size is set and before the
            ' paste overwrites it.
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
            .Clip = msflex2.Clip
        End With
    End Sub
    ''' <summary>
    ''' Spreadsheet paste without undo and without the lone-LF cleanup. After filling the block it
    ''' also writes the scratch block text into column 5 of the poz rows around the current row.
    ''' </summary>
    Public Sub Yapisexelihal(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        Dim uz, sayi As Integer
        Dim kar As String
        Dim artistr As String = ""
        If msflex.Col > colonson Then Exit Sub
        If msflex.Row > rowson Then Exit Sub
        If msflex.Col < colonbas Then Exit Sub
        If msflex.Row < rowbas Then Exit Sub
        If Trim(Clipboard.GetText()) = "" Then Exit Sub


        With msflex2
            .Cols = msflex.Cols
            .Rows = msflex.Rows
            .Clear()
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            .Clip = Clipboard.GetText()
            rw1 = 1
            cl1 = 1
            rw2 = 0
            cl2 = 0
            For r1 = 1 To .Rows - 1
                For c1 As Byte = 1 To .Cols - 1
                    If Trim(.TextMatrix(r1, c1)) <> "" And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbCr Then
                        rw2 = r1
                        If cl2 < c1 Then cl2 = c1
                        uz = Len(Trim(.TextMatrix(r1, c1)))
                        If uz > 0 Then
                            For sayi = 1 To uz

                                kar = Mid(Trim(.TextMatrix(r1, c1)), sayi, 1)
                                If kar = ControlChars.Quote Then
                                    artistr = artistr & "''"
                                ElseIf kar = vbLf Or kar = vbLf Or kar = vbCr Then
                                    kar = ""
                                Else
                                    artistr = artistr & kar
                                End If
                            Next
                            .TextMatrix(r1, c1) = Trim(artistr)
                            kar = ""
                            artistr = ""
                        End If
                    End If
                Next c1
            Next r1
        End With
        With msflex
            If .Col + cl2 - cl1 > colonson Then
                .ColSel = colonson
            Else
                .ColSel = .Col + cl2 - cl1
            End If
            If .Row + rw2 - rw1 > rowson Then
                .RowSel = rowson
            Else
                .RowSel = .Row + rw2 - rw1
            End If

            msflex2.Col = 1
            msflex2.Row = 1
            msflex2.ColSel = cl2
            msflex2.RowSel = rw2
            .Clip = msflex2.Clip

            For i = .Row To .Rows - 1
                If Trim(.TextMatrix(i, 2)) = "" Then Exit For
                ' The whole measured block text, with its tabs and line breaks, goes into each of
                ' those cells.
                .TextMatrix(i, 5) = msflex2.Clip
            Next
            For i = .Row To 1 Step -1
                If Trim(.TextMatrix(i, 2)) = "" Then Exit For
                .TextMatrix(i, 5) = msflex2.Clip
            Next
        End With
    End Sub
    ''' <summary>
    ''' Spreadsheet paste for the *veri history. The scratch grid keeps its own size here, so only
    ''' as much text as fits its rows and columns is taken, and double quotes are dropped rather
    ''' than doubled. Bounds go to verirw/vericl and the undo entry to the *veri arrays.
    ''' </summary>
    Public Sub Yapisexelveri(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        Dim uz, sayi As Integer
        Dim kar As String
        Dim artistr As String = ""
        If msflex.Col > colonson Then Exit Sub
        If msflex.Row > rowson Then Exit Sub
        If msflex.Col < colonbas Then Exit Sub
        If msflex.Row < rowbas Then Exit Sub
        If Trim(Clipboard.GetText()) = "" Then Exit Sub


        With msflex2
            .Clear()
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            .Clip = Clipboard.GetText()
            verirw1 = 1
            vericl1 = 1
            verirw2 = 0
            vericl2 = 0
            For r1 = 1 To .Rows - 1
                For c1 As Byte = 1 To .Cols - 1
                    If Trim(.TextMatrix(r1, c1)) <> "" And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbCr Then
                        verirw2 = r1
                        If vericl2 < c1 Then vericl2 = c1
                        uz = Len(Trim(.TextMatrix(r1, c1)))
                        If uz > 0 Then
                            For sayi = 1 To uz
                                kar = Mid(Trim(.TextMatrix(r1, c1)), sayi, 1)
                                If kar = ControlChars.Quote Then
                                    kar = ""
                                ElseIf kar = vbLf Or kar = vbCr Then
                                    kar = ""
                                Else
                                    artistr = artistr & kar
                                End If
                            Next
                            .TextMatrix(r1, c1) = Trim(artistr)
                            kar = ""
                            artistr = ""
                        End If
                    End If
                Next c1
            Next r1
        End With
        With msflex

            ileri_Sayacveri = -1
            Geri_Al_Sayacveri += 1
            If Geri_Al_Sayacveri >= Geri_Al_Yaziveri.Count Then
                ReDim Preserve Geri_Al_Yaziveri(UBound(Geri_Al_Yaziveri) + 1)
                ReDim Preserve Geri_Al_Rowveri(UBound(Geri_Al_Rowveri) + 1)
                ReDim Preserve Geri_Al_Colveri(UBound(Geri_Al_Colveri) + 1)
                ReDim Preserve Al_Rowveri(UBound(Al_Rowveri) + 1)
                ReDim Preserve Al_Colveri(UBound(Al_Colveri) + 1)
                ReDim Preserve Top_Rveri(UBound(Top_Rveri) + 1)
            End If

            If .Col + vericl2 - vericl1 > colonson Then
                .ColSel = colonson
            Else
                .ColSel = .Col + vericl2 - vericl1
            End If
            If .Row + verirw2 - verirw1 > rowson Then
                .RowSel = rowson
            Else
                .RowSel = .Row + verirw2 - verirw1
            End If

            Geri_Al_Rowveri(Geri_Al_Sayacveri) = .Row
            Geri_Al_Colveri(Geri_Al_Sayacveri) = .Col
            Al_Rowveri(Geri_Al_Sayacveri) = .RowSel
            Al_Colveri(Geri_Al_Sayacveri) = .ColSel
            Top_Rveri(Geri_Al_Sayacveri) = .TopRow
            msflex2.Col = 1
            msflex2.Row = 1
            msflex2.ColSel = vericl2
            msflex2.RowSel = verirw2
            Geri_Al_Yaziveri(Geri_Al_Sayacveri) = .Clip
            .Clip = msflex2.Clip

        End With
    End Sub
    ''' <summary>
    ''' Writes clipboard text straight into msflex cell by cell, starting at the current cell, with
    ''' no undo entry and no bound checks. Scratch column c lands in target column bakcol + c - 1.
    ''' Inside a cell, each CR or LF ends a line and the next line goes one target row lower, so a
    ''' multi-line cell spreads down the sheet.
    ''' </summary>
    Public Sub Yapisexelveriduz(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        Dim uz, sayi, enuz As Integer
        Dim Enson As Integer
        Dim kar As String
        Dim artistr As String = ""
        Dim incrw, inccl, bakcol As Integer
        incrw = msflex.Row
        inccl = msflex.Col
        bakcol = msflex.Col
        If Trim(Clipboard.GetText()) = "" Then Exit Sub

        With msflex2
            .Clear()
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            .Clip = Clipboard.GetText()
            For r1 = 1 To .Rows - 1
                For c1 As Byte = 1 To .Cols - 1
                    ' At the first column of each scratch row the target column resets and the row
                    ' moves down by enuz, the most extra lines any cell of the previous scratch
                    ' row produced.
                    If c1 = 1 Then
                        inccl = bakcol
                        incrw = incrw + enuz
                        enuz = 0
                        Enson = 0
                    Else
                        inccl = inccl + 1
                    End If
                    If Trim(.TextMatrix(r1, c1)) <> "" And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbCr Then
                        uz = Len(Trim(.TextMatrix(r1, c1)))
                        If uz > 0 Then
                            For sayi = 1 To uz
                                kar = Mid(Trim(.TextMatrix(r1, c1)), sayi, 1)
                                If kar = ControlChars.Quote Then
                                    kar = ""
                                ElseIf kar = vbLf Or kar = vbCr Then
                                    ' A CR directly followed by LF counts as two breaks and leaves
                                    ' an empty row between the lines.
                                    msflex.TextMatrix(incrw + Enson, inccl) = Trim(artistr)
                                    Enson = Enson + 1
                                    kar = ""
                                    artistr = ""
                                Else
                                    artistr = artistr & kar
                                End If
                            Next
                        End If
                        ' The text after the last break, or the whole cell when it had none, goes
                        ' to the last row this cell uses.
                        msflex.TextMatrix(incrw + Enson, inccl) = Trim(artistr)
                        kar = ""
                        artistr = ""
                        If enuz < Enson Then
                            enuz = Enson
                        End If
                        Enson = 0
                    End If
                Next
                ' Example: starting at row 10, a first scratch row whose cell holds a, LF, b
                ' writes a at 10 and b at 11; enuz is 1, so incrw becomes 11 here and 12 at the
                ' next row's first column, placing the next scratch row at 12.
                incrw = incrw + 1
            Next r1
        End With
    End Sub
    ''' <summary>
    ''' Like Yapisexelveriduz, but spaces also split a cell, so each word goes one row below the
    ''' previous. Example: 12 15 in one cell writes 12 in the start row and 15 in the next; two
    ''' spaces in a row leave an empty cell between the words.
    ''' </summary>
    Public Sub Yapisexelveribos(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer)
        On Error Resume Next
        Dim uz, sayi, enuz As Integer
        Dim Enson As Integer
        Dim kar As String
        Dim artistr As String = ""
        Dim incrw, inccl, bakcol As Integer
        incrw = msflex.Row
        inccl = msflex.Col
        bakcol = msflex.Col
        If Trim(Clipboard.GetText()) = "" Then Exit Sub

        With msflex2
            .Clear()
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            .Clip = Clipboard.GetText()
            For r1 = 1 To .Rows - 1
                For c1 As Byte = 1 To .Cols - 1
                    If c1 = 1 Then
                        inccl = bakcol
                        incrw = incrw + enuz
                        enuz = 0
                        Enson = 0
                    Else
                        inccl = inccl + 1
                    End If
                    If Trim(.TextMatrix(r1, c1)) <> "" And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbLf And .TextMatrix(r1, c1) <> vbCr Then
                        uz = Len(Trim(.TextMatrix(r1, c1)))
                        If uz > 0 Then
                            For sayi = 1 To uz
                                kar = Mid(Trim(.TextMatrix(r1, c1)), sayi, 1)
                                If kar = ControlChars.Quote Then
                                    kar = ""
                                ElseIf kar = " " Then
                                    kar = ""
                                    msflex.TextMatrix(incrw + Enson, inccl) = Trim(artistr)
                                    Enson = Enson + 1
                                    kar = ""
                                    artistr = ""
                                ElseIf kar = vbLf Or kar = vbCr Then
                                    msflex.TextMatrix(incrw + Enson, inccl) = Trim(artistr)
                                    Enson = Enson + 1
                                    kar = ""
                                    artistr = ""
                                Else
                                    artistr = artistr & kar
                                End If
                            Next
                        End If
                        msflex.TextMatrix(incrw + Enson, inccl) = Trim(artistr)
                        kar = ""
                        artistr = ""
                        If enuz < Enson Then
                            enuz = Enson
                        End If
                        Enson = 0
                    End If
                Next
                incrw = incrw + 1
            Next r1
        End With
    End Sub
    ''' <summary>
    ''' Deletes the current row over columns 1..colon with an undo entry. yz1 is first set to the
    ''' last row holding data in those columns, and the call does nothing when the current row is at
    ''' or below it. The row text is saved, the row removed and a blank row appended, so the grid
    ''' keeps its row count.
    ''' </summary>
    Public Sub Sat_silmek(msflex As AxMSFlexGridLib.AxMSFlexGrid, colon As Byte)
        On Error Resume Next
        Dim i As Integer
        Dim c1 As Byte
        With msflex
            For i = .Rows - 1 To 1 Step -1
                For c1 = 1 To colon
                    If Trim(.TextMatrix(i, c1)) <> "" Then
                        yz1 = i
                        GoTo cik
                    End If
                Next c1
            Next i
cik:
            If yz1 <= .Row Then Exit Sub
            ileri_Sayac = -1

            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If

            Geri_Al_Row(Geri_Al_Sayac) = .Row
            ' -1 marks a row delete for Men_gerialmak, which reinserts a blank row and, this being
            ' a single row, pastes the saved text back.
            Geri_Al_Col(Geri_Al_Sayac) = -1
            Al_Row(Geri_Al_Sayac) = .Row
            Al_Col(Geri_Al_Sayac) = colon
            Top_R(Geri_Al_Sayac) = .TopRow
            ' The selection is set to columns 1..colon of the row before .Clip is read, so the
            ' saved text covers exactly what is deleted.
            .Col = 1
            .RowSel = .Row
            .ColSel = colon
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

            .RowSel = .Row
            .RemoveItem(.RowSel)
            .AddItem("", .Rows - 1)
            ' With more than five columns the grid keeps a row number in column 12, rewritten from
            ' the current row down because every row below moved up.
            If colon > 5 Then
                For i = .Row To .Rows - 1
                    .TextMatrix(i, 12) = i
                Next i
            End If
        End With
    End Sub
    ''' <summary>
    ''' Removes the run of blank rows that starts at the current row, pulling the next data row up
    ''' to it. mm becomes the first row at or after the current one with data in columns 1..colon,
    ''' and if that is the current row there is nothing to remove. Example: current row 4, rows 4 to
    ''' 6 empty and data at 7: rows 6, 5 and 4 are removed and three blanks appended, so the data
    ''' moves to row 4.
    ''' </summary>
    Public Sub Sat_silmekbos(msflex As AxMSFlexGridLib.AxMSFlexGrid, colon As Byte)
        On Error Resume Next
        Dim i As Integer
        Dim mm, mm1 As Integer
        Dim c1 As Byte
        With msflex
            mm1 = .Row
            For i = .Rows - 1 To 1 Step -1
                For c1 = 1 To colon
                    If Trim(.TextMatrix(i, c1)) <> "" Then
                        yz1 = i
                        GoTo GUNCELLE
                    End If
                Next c1
            Next i
GUNCELLE:
            ' Nothing is done either when no data lies below the current row.
            If yz1 <= mm1 Then Exit Sub

            For i = mm1 To .Rows - 1
                For c1 = 1 To colon
                    If Trim(.TextMatrix(i, c1)) <> "" Then
                        mm = i
                        GoTo cik
                    End If
                Next c1
            Next i
cik:
            If mm1 = mm Then Exit Sub
            ileri_Sayac = -1

            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If

            ' The undo entry covers rows mm1 to mm - 1 with an empty text, since only blank rows
            ' are taken out.
            Geri_Al_Row(Geri_Al_Sayac) = mm1
            Geri_Al_Col(Geri_Al_Sayac) = -1
            Al_Row(Geri_Al_Sayac) = mm - 1
            Al_Col(Geri_Al_Sayac) = colon
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = ""
            ' Removing from the bottom up keeps the lower indices valid while rows shift.
            For i = mm - 1 To mm1 Step -1
                .RemoveItem(i)
                .AddItem("", .Rows - 1)
            Next i
            If colon > 5 Then
                For i = mm1 To .Rows - 1
                    .TextMatrix(i, 12) = i
                Next i
            End If
        End With
    End Sub
    ''' <summary>
    ''' Inserts one blank row at the current row, with undo, and requires data below the current
    ''' row. The last grid row is dropped to keep the row count, so when that row holds data the
    ''' user is asked first and the call stops on No.
    ''' </summary>
    Public Sub Sat_ekle(msflex As AxMSFlexGridLib.AxMSFlexGrid, colon As Byte)
        On Error Resume Next
        Dim i As Integer
        Dim c1 As Byte
        With msflex
            For i = .Rows - 1 To 1 Step -1
                For c1 = 1 To colon
                    If Trim(.TextMatrix(i, c1)) <> "" Then
                        yz1 = i
                        GoTo cik
                    End If
                Next c1
            Next i
cik:
            If yz1 <= .Row Then Exit Sub
            If yz1 = .Rows - 1 Then
                mesaj = MsgBox("Metraj sonundaki tek satırda veriniz var, kalıcı olarak silinecek, devam etmek istiyormusunuz?", vbQuestion + vbYesNo, "UYARI")
                If mesaj = vbNo Then Exit Sub
            End If

            ileri_Sayac = -1
            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If
            Geri_Al_Row(Geri_Al_Sayac) = .Row
            ' -2 marks a row insert, which Men_gerialmak undoes by removing the inserted row
            ' instead of pasting.
            Geri_Al_Col(Geri_Al_Sayac) = -2
            Al_Row(Geri_Al_Sayac) = .Row
            Al_Col(Geri_Al_Sayac) = colon
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = ""
            .RowSel = .Row
            .AddItem("", .RowSel)
            .RemoveItem(.Rows - 1)
            If colon > 5 Then
                For i = .Row To .Rows - 1
                    .TextMatrix(i, 12) = i
                Next i
            End If
        End With
    End Sub
    ''' <summary>
    ''' Inserts kacrow blank rows at the current row, with undo, dropping as many rows from the end.
    ''' The user is asked first when data lies in the last kacrow rows, because those rows are lost.
    ''' </summary>
    Public Sub Sat_ekle10(msflex As AxMSFlexGridLib.AxMSFlexGrid, colon As Byte, kacrow As Byte)
        On Error Resume Next
        Dim i As Integer
        Dim mm1 As Integer
        Dim c1 As Byte
        With msflex
            mm1 = .Row
            For i = .Rows - 1 To 1 Step -1
                For c1 = 1 To colon
                    If Trim(.TextMatrix(i, c1)) <> "" Then
                        yz1 = i
                        GoTo cik
                    End If
                Next c1
            Next i
cik:
            If yz1 <= mm1 Then Exit Sub
            ' Example: 100 rows (0 to 99) and kacrow 10: data in row 90 or later exceeds 99 - 10 =
            ' 89 and triggers the question.
            If yz1 > .Rows - 1 - kacrow Then
                mesaj = MsgBox("Metraj sonundaki son " & kacrow & " satırda verileriniz var, kalıcı olarak silinecek, devam etmek istiyormusunuz?", vbQuestion + vbYesNo, "UYARI")
                If mesaj = vbNo Then Exit Sub
            End If
            ileri_Sayac = -1

            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If
            Geri_Al_Row(Geri_Al_Sayac) = mm1
            Geri_Al_Col(Geri_Al_Sayac) = -2
            Al_Row(Geri_Al_Sayac) = mm1 + (kacrow - 1)
            Al_Col(Geri_Al_Sayac) = colon
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = ""
            ' Inserting at consecutive indices builds one contiguous blank block mm1..mm1 + kacrow
            ' - 1, the range the undo entry names.
            For i = mm1 To mm1 + (kacrow - 1)
                .AddItem("", i)
                .RemoveItem(.Rows - 1)
            Next i
            If colon > 5 Then
                For i = mm1 To .Rows - 1
                    .TextMatrix(i, 12) = i
                Next i
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fill with undo: the value of the active cell (.Row, .Col) is copied into every cell of the
    ''' other selected rows across the selected columns, for downward and upward selections alike.
    ''' When artimi is True and that value is numeric, each filled cell instead gets the value plus
    ''' a running count. Example: downward from 5 over three rows and two columns gives 6 and 7 in
    ''' the second row and 8 and 9 in the third.
    ''' </summary>
    Public Sub Satirkopyala(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer, artimi As Boolean)
        On Error Resume Next
        Dim i As Integer
        Dim cc As Byte
        Dim say As Integer
        With msflex
            If .Col > colonson Then Exit Sub
            If .Row > rowson Then Exit Sub
            If .Col < colonbas Then Exit Sub
            If .Row < rowbas Then Exit Sub
            ileri_Sayac = -1

            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If

            Geri_Al_Row(Geri_Al_Sayac) = .Row
            Geri_Al_Col(Geri_Al_Sayac) = .Col
            Al_Row(Geri_Al_Sayac) = .RowSel
            Al_Col(Geri_Al_Sayac) = .ColSel
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

            If .Row <= .RowSel Then
                For i = .Row To .RowSel

                    ' Columns run from .Col up to .ColSel, so a selection whose .ColSel lies left
                    ' of .Col fills no cells.
                    For cc = .Col To .ColSel
                        If i <> .Row Then
                            If artimi And IsNumeric(Trim(.TextMatrix(.Row, .Col))) Then
                                say = say + 1
                                ' Commas become dots before Val, which reads only a dot as the
                                ' decimal separator: 2,5 is read as 2.5, so the first filled cell
                                ' gets 3.5.
                                .TextMatrix(i, cc) = Val(Replace(.TextMatrix(.Row, .Col), ",", ".")) + say
                            Else
                                .TextMatrix(i, cc) = .TextMatrix(.Row, .Col)
                            End If
                        End If
                    Next cc
                Next i
            Else
                For i = .Row To .RowSel Step -1
                    For cc = .Col To .ColSel
                        If i <> .Row Then
                            If artimi And IsNumeric(Trim(.TextMatrix(.Row, .Col))) Then
                                say = say + 1
                                .TextMatrix(i, cc) = Val(.TextMatrix(.Row, .Col)) + say
                            Else
                                .TextMatrix(i, cc) = .TextMatrix(.Row, .Col)
                            End If
                        End If
                    Next cc
                Next i
            End If
            artimiki = False
        End With
    End Sub
    ''' <summary>
    ''' Same fill on the *veri history; here Val is applied to the raw cell text with no comma
    ''' handling.
    ''' </summary>
    Public Sub Satirkopyalaveri(msflex As AxMSFlexGridLib.AxMSFlexGrid, colonbas As Byte, colonson As Byte, rowbas As Integer, rowson As Integer, artimi As Boolean)
        On Error Resume Next
        Dim i As Integer
        Dim cc As Byte
        Dim say As Integer
        With msflex
            If .Col > colonson Then Exit Sub
            If .Row > rowson Then Exit Sub
            If .Col < colonbas Then Exit Sub
            If .Row < rowbas Then Exit Sub
            ileri_Sayacveri = -1

            Geri_Al_Sayacveri += 1
            If Geri_Al_Sayacveri >= Geri_Al_Yaziveri.Count Then
                ReDim Preserve Geri_Al_Yaziveri(UBound(Geri_Al_Yaziveri) + 1)
                ReDim Preserve Geri_Al_Rowveri(UBound(Geri_Al_Rowveri) + 1)
                ReDim Preserve Geri_Al_Colveri(UBound(Geri_Al_Colveri) + 1)
                ReDim Preserve Al_Rowveri(UBound(Al_Rowveri) + 1)
                ReDim Preserve Al_Colveri(UBound(Al_Colveri) + 1)
                ReDim Preserve Top_Rveri(UBound(Top_Rveri) + 1)
            End If

            Geri_Al_Rowveri(Geri_Al_Sayacveri) = .Row
            Geri_Al_Colveri(Geri_Al_Sayacveri) = .Col
            Al_Rowveri(Geri_Al_Sayacveri) = .RowSel
            Al_Colveri(Geri_Al_Sayacveri) = .ColSel
            Top_Rveri(Geri_Al_Sayacveri) = .TopRow
            Geri_Al_Yaziveri(Geri_Al_Sayacveri) = .Clip

            If .Row <= .RowSel Then
                For i = .Row To .RowSel

                    For cc = .Col To .ColSel
                        If i <> .Row Then
                            If artimi And IsNumeric(Trim(.TextMatrix(.Row, .Col))) Then
                                say = say + 1
                                .TextMatrix(i, cc) = Val(.TextMatrix(.Row, .Col)) + say
                            Else
                                .TextMatrix(i, cc) = .TextMatrix(.Row, .Col)
                            End If
                        End If
                    Next cc
                Next i
            Else
                For i = .Row To .RowSel Step -1
                    For cc = .Col To .ColSel
                        If i <> .Row Then
                            If artimi And IsNumeric(Trim(.TextMatrix(.Row, .Col))) Then
                                say = say + 1
                                .TextMatrix(i, cc) = Val(.TextMatrix(.Row, .Col)) + say
                            Else
                                .TextMatrix(i, cc) = .TextMatrix(.Row, .Col)
                            End If
                        End If
                    Next cc
                Next i
            End If
            artimiki = False
        End With
    End Sub
    ''' <summary>
    ''' Selects from the first scrollable row in column 1 down to the last row with data in columns
    ''' 1..con, found by scanning up from the bottom. The module-level yz1 is the loop variable, so
    ''' after the jump it holds that last data row for other routines too. Long selections scroll so
    ''' their end is in view: with data down to row 40, TopRow becomes 35.
    ''' </summary>
    Public Sub Hep_sec(msflex As AxMSFlexGridLib.AxMSFlexGrid, con As Byte)
        On Error Resume Next
        Dim c1 As Byte
        With msflex
            For yz1 = .Rows - 1 To .FixedRows Step -1
                For c1 = 1 To con
                    If Trim(.TextMatrix(yz1, c1)) <> "" Then GoTo cik
                Next c1
            Next yz1
cik:
            .Row = .FixedRows
            .Col = 1
            .RowSel = yz1
            .ColSel = CInt(con)
            If yz1 > 20 Then .TopRow = yz1 - 5
        End With
    End Sub
    ''' <summary>
    ''' Builds a two-rows-per-item list in msflex from the numbered rows of msflex2 (numeric column
    ''' 1). For the nth item, row 2n - 1 gets the poz in column 1 and the description in column 2,
    ''' and the row below gets the source's own number followed by -) in column 1. A second pass
    ''' fills column 2 of each of those lower rows with column 5 of the row after the first msflex2
    ''' row whose column 4 equals that item's poz.
    ''' </summary>
    Public Sub Tarif_duzelt(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid)
        Dim sayi1 As Integer
        Dim tmppoz As String = ""
        On Error Resume Next
        With msflex
            For i = 1 To msflex2.Rows - 1
                If IsNumeric(msflex2.TextMatrix(i, 1)) Then
                    sayi1 += 1
                    If i < .Rows - 2 Then
                        .TextMatrix(sayi1 + 1, 1) = msflex2.TextMatrix(i, 1) & "-)"
                    End If
                    .TextMatrix(sayi1, 1) = msflex2.TextMatrix(i, 2)
                    .TextMatrix(sayi1, 2) = msflex2.TextMatrix(i, 3)
                    sayi1 += 1
                End If
            Next i
            ' Step 2 visits only the odd rows, where the pozes were written.
            For i = 1 To .Rows - 1 Step 2
                If Trim(.TextMatrix(i, 1)) <> "" Then
                    tmppoz = Trim(.TextMatrix(i, 1))
                    For j = 1 To msflex2.Rows - 1
                        If Trim(msflex2.TextMatrix(j, 4)) <> "" And tmppoz = Trim(msflex2.TextMatrix(j, 4)) Then
                            If i < .Rows - 2 Then
                                .TextMatrix(i + 1, 2) = msflex2.TextMatrix(j + 1, 5)
                            Else
                                Exit For
                            End If
                            Exit For
                        End If
                    Next
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Checks and renumbers the poz rows in three passes, asking the user at each problem; Cancel
    ''' at any question sets geridonus and leaves the grid as it stands. Pass one pairs numbers with
    ''' pozes, pass two offers to remove pozes that have no quantity data, and pass three renumbers,
    ''' writes row indices to column 12, gathers the pozes into pozlar and offers to merge a poz
    ''' that appears twice. Between passes the selection returns to the top-left scrollable cell.
    ''' </summary>
    Public Sub Man_hataduzelt(msflex As AxMSFlexGridLib.AxMSFlexGrid)
        On Error Resume Next
        geridonus = False
        pozlar.Clear()
        Dim say As Integer = 1
        Dim i, j, k As Integer
        Dim rvt As Boolean
        With msflex
            .Col = .FixedCols
            .Row = .FixedRows
            .ColSel = .FixedCols
            .RowSel = .FixedRows
            For i = 1 To .Rows - 1
                ' A numbered row with a poz is renumbered in order.
                If IsNumeric(.TextMatrix(i, 1)) And Trim(.TextMatrix(i, 2)) <> "" Then
                    .TextMatrix(i, 1) = say
                    say += 1
                    .TopRow = i
                ElseIf IsNumeric(.TextMatrix(i, 1)) And Trim(.TextMatrix(i, 2)) = "" Then
                    ' Number without a poz: Yes removes the number and shrinks the row to 350; No
                    ' keeps it numbered and writes a placeholder poz text.
                    .Col = 2
                    .RowSel = i
                    .TopRow = i
                    .Focus()
                    mesaj = MsgBox("Sıra Numarası Girmişsiniz Silinsinmi?", vbQuestion + vbYesNoCancel, "DÜZELTME")
                    If mesaj = vbYes Then
                        .TextMatrix(i, 1) = ""
                        .RowHeight(i) = 350
                        Continue For
                    ElseIf mesaj = vbNo Then
                        .TextMatrix(i, 2) = "Poz Gir"
                        .TextMatrix(i, 1) = say
                        say += 1
                        Continue For
                    ElseIf mesaj = vbCancel Then
                        geridonus = True
                        Exit Sub
                    End If
                ElseIf Trim(.TextMatrix(i, 1)) = "" And Trim(.TextMatrix(i, 2)) <> "" Then
                    ' Poz without a number: Yes numbers it and sets the height to 500; No clears
                    ' the poz.
                    .Col = 2
                    .RowSel = i
                    .TopRow = i
                    .Focus()
                    mesaj = MsgBox("Poz Numarası Girmişsiniz Sıraya Girsinmi?", vbQuestion + vbYesNoCancel, "DÜZELTME")
                    If mesaj = vbYes Then
                        .TextMatrix(i, 1) = say
                        .RowHeight(i) = 500
                        say += 1
                        GoTo devam
                    ElseIf mesaj = vbNo Then
                        .TextMatrix(i, 2) = ""
                        GoTo devam
                    ElseIf mesaj = vbCancel Then
                        geridonus = True
                        Exit Sub
                    End If
                End If
devam:
            Next i
            .Col = .FixedCols
            .Row = .FixedRows
            .ColSel = .FixedCols
            .RowSel = .FixedRows
            say = 1
            For i = 1 To .Rows - 1
                If IsNumeric(.TextMatrix(i, 1)) Then
                    .TextMatrix(i, 1) = say
                    say += 1
                    rvt = False
                    ' The data columns checked depend on the layout: with ÇAP in header column 4,
                    ' as Man_sirayakoy writes for hangi 3, columns 4 to Cols - 4 count, otherwise
                    ' 4 to Cols - 5. The scan covers the poz row and the rows below it until the
                    ' next row with column 1 filled, leaving k at the last row of that block.
                    If msflex.TextMatrix(0, 4) = "ÇAP" Then
                        For k = i To .Rows - 1
                            For j = 4 To .Cols - 4
                                If Trim(.TextMatrix(k, j)) <> "" Then
                                    rvt = True
                                    Exit For
                                End If
                            Next j
                            If k + 1 < .Rows - 1 Then
                                If Trim(.TextMatrix(k + 1, 1)) <> "" Then
                                    Exit For
                                End If
                            End If
                        Next k
                    Else
                        For k = i To .Rows - 1
                            For j = 4 To .Cols - 5
                                If Trim(.TextMatrix(k, j)) <> "" Then
                                    rvt = True
                                    Exit For
                                End If
                            Next j
                            If k + 1 < .Rows - 1 Then
                                If Trim(.TextMatrix(k + 1, 1)) <> "" Then
                                    Exit For
                                End If
                            End If
                        Next k
                    End If
                    If rvt = False Then
                        .Col = 2
                        .RowSel = i
                        .TopRow = i
                        .Focus()
                        mesaj = MsgBox("BU POZA HİÇ BİR VERİ GİRMEMİŞSİNİZ, SİLMEK İSTİYORMUSUNUZ? ", vbQuestion + vbYesNoCancel, "DÜZELTME")
                        ' Yes removes the whole block from its last row up to the poz row,
                        ' appending blanks, or only the poz row when the block reaches the grid
                        ' end. i is stepped back so the row that moved into position i is checked
                        ' next, and the count is lowered so numbering stays continuous.
                        If mesaj = vbYes Then
                            .RowHeight(i) = 350
                            say -= 1
                            If k < .Rows - 1 Then
                                For n = k To i Step -1
                                    .RemoveItem(n)
                                    .AddItem("", .Rows - 1)
                                Next n
                            Else
                                .RemoveItem(i)
                                .AddItem("", .Rows - 1)
                            End If
                            i -= 1
                        ElseIf mesaj = vbCancel Then
                            geridonus = True
                            Exit Sub
                        End If
                    End If
                End If
            Next i
            .Col = .FixedCols
            .Row = .FixedRows
            .ColSel = .FixedCols
            .RowSel = .FixedRows
            say = 1
            For i = 1 To .Rows - 1
                ' Column 12 gets each row's index, and the poz list is rebuilt here, after the
                ' deletions of pass two.
                .TextMatrix(i, 12) = i
                If IsNumeric(.TextMatrix(i, 1)) Then
                    .TextMatrix(i, 1) = say
                    pozlar.Add(Trim(.TextMatrix(i, 2)))
                    say += 1
                    For j = i + 1 To .Rows - 1
                        ' A later numbered row with the same trimmed poz is offered for merging
                        ' into the first occurrence.
                        If IsNumeric(.TextMatrix(j, 1)) And Trim(.TextMatrix(i, 2)) = Trim(.TextMatrix(j, 2)) Then
                            .Col = 2
                            .RowSel = j
                            .TopRow = j
                            .Focus()
                            mesaj = MsgBox("Aynı Pozu Bir Daha Kullanmışsınız. Birleştirilsinmi?", vbQuestion + vbYesNoCancel, "DÜZELTME")
                            If mesaj = vbYes Then
                                ' Merge: toplambir counts the rows of the duplicate's block,
                                ' adjusted with the last row holding detail data when that block
                                ' runs to the end of the grid. Blank rows are then inserted after
                                ' the first poz's block and filled from detail columns 3 to Cols -
                                ' 3 of the duplicate's rows, whose positions j + say1 + sayic
                                ' follow them as each insertion pushes them down. The copied rows
                                ' are finally removed from the bottom up.
                                Dim toplambir As Integer = 0, say1 As Integer = 0, sayic As Integer = 0, sayico As Integer = 0
                                For k = j + 1 To .Rows - 1
                                    toplambir += 1
                                    If Trim(.TextMatrix(k, 1)) <> "" Then
                                        Exit For
                                    End If
                                Next k
                                If k >= .Rows - 1 Then
                                    For sayico = .Rows - 1 To 1 Step -1
                                        For j1 As Byte = 3 To .Cols - 3
                                            If Trim(.TextMatrix(sayico, j1)) <> "" Then
                                                GoTo sonraki
                                            End If
                                        Next j1
                                    Next sayico
sonraki:
                                    toplambir = toplambir - ((.Rows - 3) - sayico)
                                End If
                                For m1 = i + 1 To .Rows - 1
                                    If Trim(.TextMatrix(m1, 1)) <> "" Then
                                        say1 += 1
                                    End If
                                    If say1 > 0 Then
                                        .AddItem("", m1)
                                        For j1 As Byte = 3 To .Cols - 3
                                            .TextMatrix(m1, j1) = .TextMatrix(j + say1 + sayic, j1)
                                        Next
                                        sayic += 1
                                    End If
                                    If toplambir = say1 Then
                                        Exit For
                                    End If
                                Next m1
                                For d1 = j + say1 + sayic - 1 To j + say1 Step -1
                                    .RemoveItem(d1)
                                Next d1
                            ElseIf mesaj = vbCancel Then
                                geridonus = True
                                Exit Sub
                            End If
                        End If
                    Next j
                End If
            Next i
        End With
    End Sub
    ''' <summary>
    ''' Reorders the grid by poz code. After Man_hataduzelt has checked and numbered the rows, and
    ''' unless the user cancelled, columns 1 to Cols - 5 are moved into msflex2, msflex is cleared
    ''' and given the header row for layout hangi 1, 2 or 3, and each poz block is copied back in
    ''' sorted poz order. The first row of each block gets the new sequence number i + 1.
    ''' </summary>
    Public Sub Man_sirayakoy(msflex As AxMSFlexGridLib.AxMSFlexGrid, msflex2 As AxMSFlexGridLib.AxMSFlexGrid, hangi As Byte)
        On Error Resume Next
        Man_hataduzelt(msflex)
        If geridonus Then Exit Sub
        msflex2.Clear()
        Dim i, j, k As Integer
        Dim boyut As Integer
        Dim boyut1, boyut2 As Boolean
        With msflex
            .Col = 1
            .Row = 1
            ' Only columns 1 to Cols - 5 pass through the scratch grid; the columns after them
            ' stay empty after .Clear.
            .ColSel = .Cols - 5
            .RowSel = .Rows - 1
            msflex2.Col = 1
            msflex2.Row = 1
            msflex2.ColSel = msflex2.Cols - 1
            msflex2.RowSel = msflex2.Rows - 1
            msflex2.Clip = .Clip
            ' .Clear empties the header row as well, which is why the labels are written again
            ' below.
            .Clear()
            If CInt(hangi) = 1 Then
                .TextMatrix(0, 1) = "SN"
                .TextMatrix(0, 2) = "POZ NO"
                .TextMatrix(0, 3) = "                   İMALATIN ADI"
                .TextMatrix(0, 4) = "AD."
                .TextMatrix(0, 5) = "BEN"
                .TextMatrix(0, 6) = "EN"
                .TextMatrix(0, 7) = "BOY"
                .TextMatrix(0, 8) = "YÜK"
                .TextMatrix(0, 9) = "MİNHA"
                .TextMatrix(0, 10) = "TUTAR"
                .TextMatrix(0, 11) = "TOPLAM"
                .TextMatrix(0, 12) = "SATIR"
            ElseIf CInt(hangi) = 2 Then
                .TextMatrix(0, 1) = "SN"
                .TextMatrix(0, 2) = "POZ NO"
                .TextMatrix(0, 3) = "         PROFİL CİNSİ"
                .TextMatrix(0, 4) = "KG/MT"
                .TextMatrix(0, 5) = "BEN"
                .TextMatrix(0, 6) = "BOY"
                .TextMatrix(0, 7) = "BOY"
                .TextMatrix(0, 8) = "BOY"
                .TextMatrix(0, 9) = "MİNHA"
                .TextMatrix(0, 10) = "TUTAR"
                .TextMatrix(0, 11) = "TOPLAM"
                .TextMatrix(0, 12) = "SATIR"
            ElseIf CInt(hangi) = 3 Then
                .TextMatrix(0, 1) = "SN"
                .TextMatrix(0, 2) = "POZ NO"
                .TextMatrix(0, 3) = "           İŞİN MAHALLİ"
                .TextMatrix(0, 4) = "ÇAP"
                .TextMatrix(0, 5) = "MT/KG"
                .TextMatrix(0, 6) = "ADET"
                .TextMatrix(0, 7) = "BEN"
                .TextMatrix(0, 8) = "BEN"
                .TextMatrix(0, 9) = "BOYU"
                .TextMatrix(0, 10) = "TUTAR"
                .TextMatrix(0, 11) = "TOPLAM"
                .TextMatrix(0, 12) = "SATIR"
            End If
            ' j becomes the last scratch row holding any data; copying a block stops once past it.
            For j = msflex2.Rows - 1 To 1 Step -1
                For c1 As Byte = 1 To msflex2.Cols - 1
                    If Trim(msflex2.TextMatrix(j, c1)) <> "" Then
                        GoTo sonucik
                    End If
                Next
            Next j
sonucik:
            ' ArrayList.Sort compares the poz strings as text, so 10 sorts before 9.
            pozlar.Sort()
            For i = 0 To pozlar.Count - 1
                boyut1 = True
                boyut2 = False
                For k = 1 To msflex2.Rows - 1
                    ' Copying starts at the first scratch row carrying the poz and runs down its
                    ' block. Blanking the scratch poz after each copied row means that a poz
                    ' listed twice in pozlar picks up its next occurrence on its second turn.
                    If Trim(msflex2.TextMatrix(k, 2)) = pozlar(i) Then
                        boyut2 = True
                    End If
                    If boyut2 = True Then
                        If boyut < .Rows - 1 Then boyut += 1
                        For c1 As Byte = 1 To msflex2.Cols - 1
                            .TextMatrix(boyut, c1) = msflex2.TextMatrix(k, c1)
                        Next c1
                        msflex2.TextMatrix(k, 2) = ""
                        If boyut1 = True Then .TextMatrix(boyut, 1) = i + 1
                        boyut1 = False
                        If k >= msflex2.Rows - 1 Then Exit For
                        ' A block ends before the next numbered scratch row, at the last scratch
                        ' row, or once past the last data row j.
                        If IsNumeric(msflex2.TextMatrix(k + 1, 1)) Or k > j Then Exit For
                    End If
                Next k
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Sets a 9-point font on every cell of row hangi by moving the current cell across each
    ''' column, since CellFontSize applies to the current cell; the current cell ends on that row's
    ''' last column.
    ''' </summary>
    Public Sub Fixed_yazibuyuk(msflex As AxMSFlexGridLib.AxMSFlexGrid, hangi As Integer)
        On Error Resume Next
        With msflex
            .Row = hangi
            .RowSel = hangi
            For c1 As Byte = 0 To .Cols - 1
                .Col = c1
                .ColSel = c1
                .CellFontSize = 9
            Next
        End With
    End Sub
    ''' <summary>
    ''' Loads the TextBox font from My.Settings (fonttipi, or Hakedisfont when fontum is True), then
    ''' shrinks it one point at a time while the text still wraps onto three or more lines. The loop
    ''' stops once the size is 6.7 or less, so from 10 points the sizes tried are 9, 8, 7 and
    ''' finally 6.
    ''' </summary>
    Public Sub Text1_yazibuyuk(yntext As TextBox, Optional fontum As Boolean = False)
        On Error Resume Next
        Dim sayi As Byte
        If fontum = False Then
            yntext.Font = My.Settings.fonttipi
        ElseIf fontum = True Then
            yntext.Font = My.Settings.Hakedisfont
        End If

        While yntext.Font.Size > 6.7
            yntext.SelectionStart = Len(yntext.Text)
            sayi = yntext.GetLineFromCharIndex(yntext.SelectionStart)
            ' GetLineFromCharIndex at the end of the text is zero-based, so 2 means a third line.
            If sayi >= 2 Then
                yntext.Font = New Font(yntext.Font.Name, yntext.Font.Size - 1)
            Else
                Exit Sub
            End If
        End While
    End Sub
End Module
