' Writes the entry picked in ComboBox3 into row pozyolu of AxMSFlexGrid1 and then hides the picker
' controls. Rayicyuk and Pozyuk fill ComboBox3 from AxMSFlexGrid2 or AxMSFlexGrid4, joining grid
' cells with " - ", and Kaydet_birfiy splits the chosen text back apart on that separator. The
' state of Ihzaraat, Nakliyeler and metrajiylabir decides which cells receive the pieces. Before
' any cell or block is overwritten, its row, column, selection, top row and Clip text go onto the
' parallel undo arrays in Fonksiyonlar, and the redo counter is reset. pozyolu must already point
' at the target row when the save runs.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub Kaydet_birfiy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kaydet_birfiy.Click
        ' With On Error Resume Next, a failing statement is skipped and the handler carries on. So
        ' a parse that goes wrong leaves cells unchanged rather than stopping the hide steps at
        ' the end.
        On Error Resume Next
        Dim r As Integer
        ' An empty selection returns here, before the undo counters are touched.
        If ComboBox3.Text = "" Then Exit Sub
        Dim pozno As String
        With Me.AxMSFlexGrid1
            ' Any new edit discards the redo history. Geri_Al_Sayac is advanced first, so it
            ' indexes the slot this edit's snapshot is written into.
            Fonksiyonlar.ileri_Sayac = -1
            Fonksiyonlar.Geri_Al_Sayac += 1

            ' The six undo arrays are grown together by one element, which keeps them the same
            ' length so a single counter can index all of them.
            If Fonksiyonlar.Geri_Al_Sayac >= Fonksiyonlar.Geri_Al_Yazi.Count Then
                ReDim Preserve Fonksiyonlar.Geri_Al_Yazi(UBound(Fonksiyonlar.Geri_Al_Yazi) + 1)
                ReDim Preserve Fonksiyonlar.Geri_Al_Row(UBound(Fonksiyonlar.Geri_Al_Row) + 1)
                ReDim Preserve Fonksiyonlar.Geri_Al_Col(UBound(Fonksiyonlar.Geri_Al_Col) + 1)
                ReDim Preserve Fonksiyonlar.Al_Row(UBound(Fonksiyonlar.Al_Row) + 1)
                ReDim Preserve Fonksiyonlar.Al_Col(UBound(Fonksiyonlar.Al_Col) + 1)
                ReDim Preserve Fonksiyonlar.Top_R(UBound(Fonksiyonlar.Top_R) + 1)
            End If


            ' Ihzaraat disabled: columns 2 through 6 of the row are saved for undo as one block,
            ' then filled from five " - "-separated fields.
            If Me.Ihzaraat.Enabled = False Then
                .Row = pozyolu
                .Col = 2
                .RowSel = pozyolu
                .ColSel = 6
                Fonksiyonlar.Geri_Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .Row
                Fonksiyonlar.Geri_Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .Col
                Fonksiyonlar.Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .RowSel
                Fonksiyonlar.Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .ColSel

                Fonksiyonlar.Top_R(Fonksiyonlar.Geri_Al_Sayac) = .TopRow
                Fonksiyonlar.Geri_Al_Yazi(Fonksiyonlar.Geri_Al_Sayac) = .Clip
                ' Each InStr finds the next " - ", and Mid reads from just after the previous one.
                ' For "A - B - C - D - E", first=2 and column 2 gets "A". The next search starts
                ' at 5 and finds 6, so column 3 gets the one character at 5, "B". The remainder
                ' after the last separator goes to column 6. If a separator is missing, InStr
                ' returns 0, the length goes negative and that Mid call fails.
                Dim first As Integer = InStr(1, Me.ComboBox3.Text, " - ", CompareMethod.Text)
                .set_TextMatrix(pozyolu, 2, Trim(Mid(Me.ComboBox3.Text, 1, first)))
                Dim third As Integer = InStr(first + 3, Me.ComboBox3.Text, " - ", CompareMethod.Text)
                .set_TextMatrix(pozyolu, 3, Trim(Mid(Me.ComboBox3.Text, first + 3, third - (first + 3))))
                Dim fourth As Integer = InStr(third + 3, Me.ComboBox3.Text, " - ", CompareMethod.Text)
                .set_TextMatrix(pozyolu, 4, Trim(Mid(Me.ComboBox3.Text, third + 3, fourth - (third + 3))))
                Dim five As Integer = InStr(fourth + 3, Me.ComboBox3.Text, " - ", CompareMethod.Text)
                .set_TextMatrix(pozyolu, 5, Trim(Mid(Me.ComboBox3.Text, fourth + 3, five - (fourth + 3))))
                .set_TextMatrix(pozyolu, 6, Trim(Mid(Me.ComboBox3.Text, five + 3)))
            ElseIf Me.Nakliyeler.Enabled = False Then
                .Row = pozyolu
                .Col = 4
                .RowSel = pozyolu
                .ColSel = 4
                Fonksiyonlar.Geri_Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .Row
                Fonksiyonlar.Geri_Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .Col
                Fonksiyonlar.Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .RowSel
                Fonksiyonlar.Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .ColSel

                Fonksiyonlar.Top_R(Fonksiyonlar.Geri_Al_Sayac) = .TopRow
                Fonksiyonlar.Geri_Al_Yazi(Fonksiyonlar.Geri_Al_Sayac) = .Clip

                Fonksiyonlar.ileri_Sayac = -1
                Fonksiyonlar.Geri_Al_Sayac += 1

                If Fonksiyonlar.Geri_Al_Sayac >= Fonksiyonlar.Geri_Al_Yazi.Count Then
                    ReDim Preserve Fonksiyonlar.Geri_Al_Yazi(UBound(Fonksiyonlar.Geri_Al_Yazi) + 1)
                    ReDim Preserve Fonksiyonlar.Geri_Al_Row(UBound(Fonksiyonlar.Geri_Al_Row) + 1)
                    ReDim Preserve Fonksiyonlar.Geri_Al_Col(UBound(Fonksiyonlar.Geri_Al_Col) + 1)
                    ReDim Preserve Fonksiyonlar.Al_Row(UBound(Fonksiyonlar.Al_Row) + 1)
                    ReDim Preserve Fonksiyonlar.Al_Col(UBound(Fonksiyonlar.Al_Col) + 1)
                    ReDim Preserve Fonksiyonlar.Top_R(UBound(Fonksiyonlar.Top_R) + 1)
                End If

                .Row = pozyolu + 1
                .Col = 4
                .RowSel = pozyolu + 1
                .ColSel = 4
                Fonksiyonlar.Geri_Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .Row
                Fonksiyonlar.Geri_Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .Col
                Fonksiyonlar.Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .RowSel
                Fonksiyonlar.Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .ColSel

                Fonksiyonlar.Top_R(Fonksiyonlar.Geri_Al_Sayac) = .TopRow
                Fonksiyonlar.Geri_Al_Yazi(Fonksiyonlar.Geri_Al_Sayac) = .Clip

                Fonksiyonlar.ileri_Sayac = -1
                Fonksiyonlar.Geri_Al_Sayac += 1

                If Fonksiyonlar.Geri_Al_Sayac >= Fonksiyonlar.Geri_Al_Yazi.Count Then
                    ReDim Preserve Fonksiyonlar.Geri_Al_Yazi(UBound(Fonksiyonlar.Geri_Al_Yazi) + 1)
                    ReDim Preserve Fonksiyonlar.Geri_Al_Row(UBound(Fonksiyonlar.Geri_Al_Row) + 1)
                    ReDim Preserve Fonksiyonlar.Geri_Al_Col(UBound(Fonksiyonlar.Geri_Al_Col) + 1)
                    ReDim Preserve Fonksiyonlar.Al_Row(UBound(Fonksiyonlar.Al_Row) + 1)
                    ReDim Preserve Fonksiyonlar.Al_Col(UBound(Fonksiyonlar.Al_Col) + 1)
                    ReDim Preserve Fonksiyonlar.Top_R(UBound(Fonksiyonlar.Top_R) + 1)
                End If

                .Row = pozyolu + 1
                .Col = 2
                .RowSel = pozyolu + 1
                .ColSel = 2
                Fonksiyonlar.Geri_Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .Row
                Fonksiyonlar.Geri_Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .Col
                Fonksiyonlar.Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .RowSel
                Fonksiyonlar.Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .ColSel

                Fonksiyonlar.Top_R(Fonksiyonlar.Geri_Al_Sayac) = .TopRow
                Fonksiyonlar.Geri_Al_Yazi(Fonksiyonlar.Geri_Al_Sayac) = .Clip

                Fonksiyonlar.ileri_Sayac = -1
                Fonksiyonlar.Geri_Al_Sayac += 1

                If Fonksiyonlar.Geri_Al_Sayac >= Fonksiyonlar.Geri_Al_Yazi.Count Then
                    ReDim Preserve Fonksiyonlar.Geri_Al_Yazi(UBound(Fonksiyonlar.Geri_Al_Yazi) + 1)
                    ReDim Preserve Fonksiyonlar.Geri_Al_Row(UBound(Fonksiyonlar.Geri_Al_Row) + 1)
                    ReDim Preserve Fonksiyonlar.Geri_Al_Col(UBound(Fonksiyonlar.Geri_Al_Col) + 1)
                    ReDim Preserve Fonksiyonlar.Al_Row(UBound(Fonksiyonlar.Al_Row) + 1)
                    ReDim Preserve Fonksiyonlar.Al_Col(UBound(Fonksiyonlar.Al_Col) + 1)
                    ReDim Preserve Fonksiyonlar.Top_R(UBound(Fonksiyonlar.Top_R) + 1)
                End If

                .Row = pozyolu
                .Col = 2
                .RowSel = pozyolu
                .ColSel = 2
                Fonksiyonlar.Geri_Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .Row
                Fonksiyonlar.Geri_Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .Col
                Fonksiyonlar.Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .RowSel
                Fonksiyonlar.Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .ColSel

                Fonksiyonlar.Top_R(Fonksiyonlar.Geri_Al_Sayac) = .TopRow
                Fonksiyonlar.Geri_Al_Yazi(Fonksiyonlar.Geri_Al_Sayac) = .Clip
                ' For an item "P - D - U - X", the first field P goes to row pozyolu+1 column 2
                ' and D goes to row pozyolu column 2. U goes to row pozyolu+1 column 4, and
                ' everything after the third separator, X, goes to row pozyolu column 4.
                Dim first As Integer = InStr(1, Me.ComboBox3.Text, " - ", CompareMethod.Text)
                pozno = Trim(Mid(Me.ComboBox3.Text, 1, first))
                Dim second As Integer = InStr(first + 3, Me.ComboBox3.Text, " - ", CompareMethod.Text)
                .set_TextMatrix(pozyolu, 2, Trim(Mid(Me.ComboBox3.Text, first + 3, second - (first + 3))))
                .set_TextMatrix(pozyolu + 1, 2, pozno)
                Dim five As Integer = InStr(second + 3, Me.ComboBox3.Text, " - ", CompareMethod.Text)
                .set_TextMatrix(pozyolu + 1, 4, Trim(Mid(Me.ComboBox3.Text, second + 3, five - (second + 3))))
                .set_TextMatrix(pozyolu, 4, Trim(Mid(Me.ComboBox3.Text, five + 3)))
                ' The row values are recalculated only after all four cells hold their new text.
                Nakliyehesap()

            ElseIf metrajiylabir.Checked = False Then
                .Row = pozyolu
                .Col = 2
                .RowSel = pozyolu
                .ColSel = 3
                Fonksiyonlar.Geri_Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .Row
                Fonksiyonlar.Geri_Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .Col
                Fonksiyonlar.Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .RowSel
                Fonksiyonlar.Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .ColSel

                Fonksiyonlar.Top_R(Fonksiyonlar.Geri_Al_Sayac) = .TopRow
                Fonksiyonlar.Geri_Al_Yazi(Fonksiyonlar.Geri_Al_Sayac) = .Clip
                ' Because the position is stored in a Byte, the first separator must lie within
                ' the first 255 characters.
                Dim ayracYeri As Byte = InStr(1, Me.ComboBox3.Text, " - ", CompareMethod.Text)
                ' A code longer than 8 characters gets a space after its eighth character. For
                ' "ABCDEFGHIJ - desc", ayracYeri is 11, and the code is written as "ABCDEFGH IJ".
                If ayracYeri > 8 Then
                    sb.Clear()
                    sb.Append(Trim(Mid(Me.ComboBox3.Text, 1, ayracYeri)))
                    sb.Insert(8, " ")
                    .set_TextMatrix(pozyolu, 2, sb.ToString)
                Else

                    .set_TextMatrix(pozyolu, 2, Trim(Mid(Me.ComboBox3.Text, 1, ayracYeri)))

                End If


                ' Column 3 takes everything after the first separator, so any later fields stay
                ' joined with " - ".
                .set_TextMatrix(pozyolu, 3, Trim(Mid(Me.ComboBox3.Text, ayracYeri + 3)))
            ElseIf metrajiylabir.Checked = True Then
                ' Block copy: the target block starts at pozyolu and is as tall as the source
                ' range rownok..rownokson for the chosen item. It runs from column 2 to Cols-2.
                ' The item index is shifted by one because the rownok arrays are read from index
                ' 1.
                .Row = pozyolu
                .Col = 2
                .RowSel = pozyolu + rownokson(Me.ComboBox3.SelectedIndex + 1) - rownok(Me.ComboBox3.SelectedIndex + 1)
                .ColSel = .Cols - 2


                Fonksiyonlar.Geri_Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .Row
                Fonksiyonlar.Geri_Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .Col
                Fonksiyonlar.Al_Row(Fonksiyonlar.Geri_Al_Sayac) = .RowSel
                Fonksiyonlar.Al_Col(Fonksiyonlar.Geri_Al_Sayac) = .ColSel

                Fonksiyonlar.Top_R(Fonksiyonlar.Geri_Al_Sayac) = .TopRow
                Fonksiyonlar.Geri_Al_Yazi(Fonksiyonlar.Geri_Al_Sayac) = .Clip
                ' The source block in AxMSFlexGrid2 spans rows rownok..rownokson and columns 2 to
                ' Cols-1 for the selected item.
                Me.AxMSFlexGrid2.Row = rownok(Me.ComboBox3.SelectedIndex + 1)
                Me.AxMSFlexGrid2.Col = 2
                Me.AxMSFlexGrid2.RowSel = rownokson(Me.ComboBox3.SelectedIndex + 1)
                Me.AxMSFlexGrid2.ColSel = Me.AxMSFlexGrid2.Cols - 1


                ' The target selection is set again just before the paste, so the Clip assignment
                ' lands on the block that was snapshotted.
                .Row = pozyolu
                .Col = 2
                .RowSel = pozyolu + rownokson(Me.ComboBox3.SelectedIndex + 1) - rownok(Me.ComboBox3.SelectedIndex + 1)
                .ColSel = .Cols - 2


                ' Assigning Clip pastes the copied block's cells into the selected range of
                ' AxMSFlexGrid1.
                .Clip = Me.AxMSFlexGrid2.Clip

            End If


            ' The row gets a base height of 500. TextBox2, sized to column 3's width converted
            ' from twips to pixels, measures how many lines the column 3 text wraps into.
            .set_RowHeight(pozyolu, 500)
            TextBox2.Width = Ortateker.ConvertTwipsToPixel(Me, Me.AxMSFlexGrid1.get_ColWidth(3), True)
            TextBox2.Text = .get_TextMatrix(pozyolu, 3)
            TextBox2.SelectionStart = Len(TextBox2.Text)
            ' GetLineFromCharIndex at the end of the text gives the zero-based index of the last
            ' wrapped line. For three lines r is 2, and with a font height of 13 the row becomes
            ' 3*13*17 = 663.
            r = TextBox2.GetLineFromCharIndex(TextBox2.SelectionStart)
            If r > 0 Then
                .set_RowHeight(pozyolu, (r + 1) * .Font.Height * 17)
            End If

        End With
        ' Hiding these controls closes the picker whichever branch ran, even if one of its
        ' statements failed.
        Rayicyuk.Visible = False
        Pozyuk.Visible = False
        ComboBox3.Visible = False
        ComboBox7.Visible = False
        Kaydet_birfiy.Visible = False
        metrajiylabir.Visible = False
        Kaydetyukbos.Visible = False
    End Sub

    ''' <summary>
    ''' Lists AxMSFlexGrid2 rows for selection and highlights this button while resetting the other
    ''' one's color.
    ''' </summary>
    Private Sub Rayicyuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rayicyuk.Click
        Rayicyuk.BackColor = Color.Aqua
        Pozyuk.BackColor = Color.AntiqueWhite
        ComboBox3.Items.Clear()
        ComboBox3.Text = ""
        With AxMSFlexGrid2
            ' Row 0 is skipped, and so are rows with an empty column 2.
            For i As Integer = 1 To .Rows - 1
                If Trim(.get_TextMatrix(i, 2)) <> "" Then
                    ' Rows whose column 4 is "sa" or "saat", compared case-insensitively in the
                    ' current culture, are left out of the list.
                    If Not (String.Compare(Trim(.get_TextMatrix(i, 4).ToString), "sa", StringComparison.CurrentCultureIgnoreCase) = 0 Or String.Compare(Trim(.get_TextMatrix(i, 4).ToString), "saat", StringComparison.CurrentCultureIgnoreCase) = 0) Then
                        ' The item text is column 2, 3, 6, 4 joined by " - ", which is the order
                        ' Kaydet_birfiy splits it back into.
                        ComboBox3.Items.Add(.get_TextMatrix(i, 2) & " - " & .get_TextMatrix(i, 3) & " - " & .get_TextMatrix(i, 6) & " - " & .get_TextMatrix(i, 4))
                    End If

                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Same listing as Rayicyuk, but the rows come from AxMSFlexGrid4 and the button highlight is
    ''' reversed.
    ''' </summary>
    Private Sub Pozyuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pozyuk.Click
        Pozyuk.BackColor = Color.Aqua
        Rayicyuk.BackColor = Color.AntiqueWhite
        ComboBox3.Items.Clear()
        ComboBox3.Text = ""
        With AxMSFlexGrid4
            For i As Integer = 1 To .Rows - 1
                ' Rows whose trimmed column 2 begins with the 12 characters "NAK.ANALİZİ-" are
                ' excluded, as are rows with an empty column 2.
                If (Trim(.get_TextMatrix(i, 2)) <> "") And (Mid(Trim(.get_TextMatrix(i, 2)), 1, 12) <> "NAK.ANALİZİ-") Then
                    ComboBox3.Items.Add(.get_TextMatrix(i, 2) & " - " & .get_TextMatrix(i, 3) & " - " & .get_TextMatrix(i, 6) & " - " & .get_TextMatrix(i, 4))

                End If
            Next
        End With

    End Sub


End Class
