' Lets the user pick a row from another grid in a combo box and copy its fields into row pozyolu
' of AxMSFlexGrid1. Rayicyuk_Click and Pozyuk_Click fill ComboBox10 from AxMSFlexGrid4 or
' AxMSFlexGrid2 as "field - field - field - field" text, and Kaydet_birfiy1_Click splits that text
' across rows pozyolu and pozyolu+1. Kaydetyukbos_Click does the same for ComboBox7 within row
' pozyolu. Before each write, both save handlers push entries onto the shared undo arrays indexed
' by Geri_Al_Sayac. After writing they hide the picker controls and call nakliyehesap.
Imports System
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Object
Imports System.Math
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills columns 2 to 4 of row pozyolu from the ComboBox7 entry. Columns 2 to 4 are recorded
    ''' for undo first.
    ''' </summary>
    Private Sub Kaydetyukbos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kaydetyukbos.Click

        ' Any runtime error jumps to the next statement, so a failure partway through leaves
        ' earlier undo entries and cell writes in place.
        On Error Resume Next

        ' Empty text does nothing. Text with fewer than three " - " separators shows a message and
        ' writes nothing, so the three InStr searches below always find a separator.
        If ComboBox7.Text = "" Then
        ElseIf UBound(Split(ComboBox7.Text, " - ")) < 3 Then
            MsgBox("Seçilen kayıt beklenen biçimde değil.")

        Else
            With AxMSFlexGrid1
                TextBox5.Visible = False
                ileri_Sayac = -1
                ' Geri_Al_Sayac advances before use, so it indexes the newest entry. When it
                ' reaches the array length (Count is UBound + 1), all six parallel arrays grow by
                ' one element together, so that index is valid in each of them. ileri_Sayac is set
                ' to -1 every time an entry is pushed.
                Geri_Al_Sayac = Geri_Al_Sayac + 1
                If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                    ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                    ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                    ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                    ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                    ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                    ReDim Preserve Top_R(UBound(Top_R) + 1)
                End If
                ' Selecting the single cell before reading .Clip makes Clip return just that
                ' cell's text. The entry therefore holds the cell's position, selection, top row
                ' and old content.
                .Row = pozyolu
                .Col = 3
                .RowSel = pozyolu
                .ColSel = 3
                Geri_Al_Row(Geri_Al_Sayac) = .Row
                Geri_Al_Col(Geri_Al_Sayac) = .Col
                Al_Row(Geri_Al_Sayac) = .RowSel
                Al_Col(Geri_Al_Sayac) = .ColSel
                Top_R(Geri_Al_Sayac) = .TopRow
                Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

                ileri_Sayac = -1
                Geri_Al_Sayac = Geri_Al_Sayac + 1
                If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                    ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                    ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                    ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                    ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                    ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                    ReDim Preserve Top_R(UBound(Top_R) + 1)
                End If
                .Row = pozyolu
                .Col = 4
                .RowSel = pozyolu
                .ColSel = 4
                Geri_Al_Row(Geri_Al_Sayac) = .Row
                Geri_Al_Col(Geri_Al_Sayac) = .Col
                Al_Row(Geri_Al_Sayac) = .RowSel
                Al_Col(Geri_Al_Sayac) = .ColSel
                Top_R(Geri_Al_Sayac) = .TopRow
                Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

                ' The selection is moved to column 2 of the same row before the grid is passed to
                ' Degis_gerial. Column 2 gets no entry of its own in this method's arrays.
                .Row = pozyolu
                .Col = 2
                .RowSel = pozyolu
                .ColSel = 2
                Degis_gerial(AxMSFlexGrid1)
                Dim A As String
                Dim L As String
                Dim K As Integer
                Dim S As Integer
                ' Example "A1 - Kum - m3 - 12,5": K = 3, and Mid(text, 1, 3) = "A1 " trims to
                ' "A1". S = 9 gives Mid(text, 6, 3) = "Kum", so column 2 becomes "A1 = Kum". M =
                ' 14 gives "m3" for column 3, and Mid(text, 17) gives "12,5" for column 4.
                K = InStr(1, ComboBox7.Text, " - ", CompareMethod.Text)
                A = Trim(Mid(ComboBox7.Text, 1, K))
                S = InStr(K + 3, ComboBox7.Text, " - ", CompareMethod.Text)
                L = Trim(Mid(ComboBox7.Text, K + 3, S - (K + 3)))
                .TextMatrix(pozyolu, 2) = A + " = " + L
                Dim M As Integer
                M = InStr(S + 3, ComboBox7.Text, " - ", CompareMethod.Text)
                L = Trim(Mid(ComboBox7.Text, S + 3, M - (S + 3)))
                .TextMatrix(pozyolu, 3) = L
                ' Column 4 takes everything after the third separator, so a fourth field that
                ' itself contains " - " stays whole.
                L = Trim(Mid(ComboBox7.Text, M + 3))
                .TextMatrix(pozyolu, 4) = L
                ' nakliyehesap runs only after all three cells are written and the pickers are
                ' hidden.
                ComboBox3.Visible = False
                ComboBox4.Visible = False
                ComboBox5.Visible = False
                ComboBox6.Visible = False
                ComboBox7.Visible = False
                ComboBox10.Visible = False
                Kaydet_birfiy1.Visible = False
                Kaydet_birfiy.Visible = False
                Kaydetyukbos.Visible = False
                Rayicyuk.Visible = False
                Pozyuk.Visible = False
                nakliyehesap()
            End With

        End If
    End Sub

    ''' <summary>
    ''' Writes one four-field ComboBox10 entry across two rows, pozyolu and pozyolu+1, in columns 2
    ''' and 4. Empty or short text is handled as in Kaydetyukbos_Click.
    ''' </summary>
    Private Sub Kaydet_birfiy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kaydet_birfiy1.Click
        On Error Resume Next

        If ComboBox10.Text = "" Then
        ElseIf UBound(Split(ComboBox10.Text, " - ")) < 3 Then
            MsgBox("Seçilen kayıt beklenen biçimde değil.")

        Else
            With AxMSFlexGrid1
                ' Four undo entries are pushed, one for each cell written below, in the order
                ' (pozyolu,4), (pozyolu+1,4), (pozyolu+1,2), (pozyolu,2). Unlike
                ' Kaydetyukbos_Click, this handler does not hide TextBox5 or call Degis_gerial.
                ileri_Sayac = -1
                Geri_Al_Sayac = Geri_Al_Sayac + 1
                If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                    ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                    ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                    ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                    ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                    ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                    ReDim Preserve Top_R(UBound(Top_R) + 1)
                End If
                .Row = pozyolu
                .Col = 4
                .RowSel = pozyolu
                .ColSel = 4
                Geri_Al_Row(Geri_Al_Sayac) = .Row
                Geri_Al_Col(Geri_Al_Sayac) = .Col
                Al_Row(Geri_Al_Sayac) = .RowSel
                Al_Col(Geri_Al_Sayac) = .ColSel
                Top_R(Geri_Al_Sayac) = .TopRow
                Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

                ileri_Sayac = -1
                Geri_Al_Sayac = Geri_Al_Sayac + 1
                If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                    ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                    ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                    ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                    ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                    ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                    ReDim Preserve Top_R(UBound(Top_R) + 1)
                End If
                .Row = pozyolu + 1
                .Col = 4
                .RowSel = pozyolu + 1
                .ColSel = 4
                Geri_Al_Row(Geri_Al_Sayac) = .Row
                Geri_Al_Col(Geri_Al_Sayac) = .Col
                Al_Row(Geri_Al_Sayac) = .RowSel
                Al_Col(Geri_Al_Sayac) = .ColSel
                Top_R(Geri_Al_Sayac) = .TopRow
                Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

                ileri_Sayac = -1
                Geri_Al_Sayac = Geri_Al_Sayac + 1
                If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                    ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                    ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                    ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                    ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                    ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                    ReDim Preserve Top_R(UBound(Top_R) + 1)
                End If
                .Row = pozyolu + 1
                .Col = 2
                .RowSel = pozyolu + 1
                .ColSel = 2
                Geri_Al_Row(Geri_Al_Sayac) = .Row
                Geri_Al_Col(Geri_Al_Sayac) = .Col
                Al_Row(Geri_Al_Sayac) = .RowSel
                Al_Col(Geri_Al_Sayac) = .ColSel
                Top_R(Geri_Al_Sayac) = .TopRow
                Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

                ileri_Sayac = -1
                Geri_Al_Sayac = Geri_Al_Sayac + 1
                If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                    ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                    ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                    ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                    ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                    ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                    ReDim Preserve Top_R(UBound(Top_R) + 1)
                End If
                .Row = pozyolu
                .Col = 2
                .RowSel = pozyolu
                .ColSel = 2
                Geri_Al_Row(Geri_Al_Sayac) = .Row
                Geri_Al_Col(Geri_Al_Sayac) = .Col
                Al_Row(Geri_Al_Sayac) = .RowSel
                Al_Col(Geri_Al_Sayac) = .ColSel
                Top_R(Geri_Al_Sayac) = .TopRow
                Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

                Dim additem As String
                Dim A As String
                Dim L As String
                Dim K As Integer
                Dim S As Integer
                ' Same separator search as Kaydetyukbos_Click, with a different placement. For "B7
                ' - Çimento - ton - 40", row pozyolu gets "Çimento" in column 2 and "ton" in
                ' column 4. Row pozyolu+1 gets "B7" in column 2 and "40" in column 4.
                K = InStr(1, ComboBox10.Text, " - ", CompareMethod.Text)
                A = Trim(Mid(ComboBox10.Text, 1, K))
                S = InStr(K + 3, ComboBox10.Text, " - ", CompareMethod.Text)
                L = Trim(Mid(ComboBox10.Text, K + 3, S - (K + 3)))
                .TextMatrix(pozyolu, 2) = L
                additem = A
                .TextMatrix(pozyolu + 1, 2) = additem
                Dim M As Integer
                M = InStr(S + 3, ComboBox10.Text, " - ", CompareMethod.Text)
                L = Trim(Mid(ComboBox10.Text, S + 3, M - (S + 3)))
                .TextMatrix(pozyolu, 4) = L
                additem = Trim(Mid(ComboBox10.Text, M + 3))
                .TextMatrix(pozyolu + 1, 4) = additem
            End With
            ' These lines sit outside the With block but still only run on the valid-entry branch,
            ' so a rejected entry leaves the pickers visible.
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            ComboBox6.Visible = False
            ComboBox7.Visible = False
            ComboBox10.Visible = False
            Kaydet_birfiy1.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydetyukbos.Visible = False
            Rayicyuk.Visible = False
            Pozyuk.Visible = False

            nakliyehesap()
        End If
    End Sub

    ''' <summary>
    ''' Marks Rayicyuk as the active source with Aqua, resets Pozyuk to AntiqueWhite, and refills
    ''' ComboBox10 from AxMSFlexGrid4.
    ''' </summary>
    Private Sub Rayicyuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rayicyuk.Click
        Rayicyuk.BackColor = Color.Aqua
        Pozyuk.BackColor = Color.AntiqueWhite
        ComboBox10.Items.Clear()
        ComboBox10.Text = ""
        With AxMSFlexGrid4
            ' The loop starts at row 1, leaving out row 0. Rows with a blank column 2 are skipped.
            For I = 1 To .Rows - 1
                Dim tempi As String
                If Trim(AxMSFlexGrid4.TextMatrix(I, 2)) <> "" Then
                    tempi = Trim(.TextMatrix(I, 4))
                    ' The empty Then branch is the skip. Rows whose trimmed column 4 equals "sa"
                    ' or "saat", in any letter case, are left out of the list.
                    If (String.Compare(tempi, "sa", StringComparison.CurrentCultureIgnoreCase) = 0 Or String.Compare(tempi, "saat", StringComparison.CurrentCultureIgnoreCase) = 0) Then
                    Else
                        ' Fields go in as columns 2, 3, 4 and 6. Kaydet_birfiy1_Click then sends
                        ' column 2 to row pozyolu+1 column 2, column 3 to row pozyolu column 2,
                        ' column 4 to row pozyolu column 4, and column 6 to row pozyolu+1 column
                        ' 4.
                        ComboBox10.Items.Add(.TextMatrix(I, 2) + " - " + .TextMatrix(I, 3) + " - " + .TextMatrix(I, 4) + " - " + .TextMatrix(I, 6))
                    End If
                End If
            Next I
        End With
    End Sub

    ''' <summary>
    ''' Counterpart of Rayicyuk_Click that swaps the button colours and refills ComboBox10 from
    ''' AxMSFlexGrid2 instead.
    ''' </summary>
    Private Sub Pozyuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pozyuk.Click
        Pozyuk.BackColor = Color.Aqua
        Rayicyuk.BackColor = Color.AntiqueWhite
        ComboBox10.Items.Clear()
        ComboBox10.Text = ""
        With AxMSFlexGrid2
            For I = 1 To .Rows - 1
                ' Mid(..., 1, 12) takes the first 12 characters of the trimmed column 2. Rows
                ' where these equal "NAK.ANALİZİ-" are skipped, as are blank rows.
                If Not Trim(AxMSFlexGrid2.TextMatrix(I, 2)) = "" And Not Mid(Trim(AxMSFlexGrid2.TextMatrix(I, 2)), 1, 12) = "NAK.ANALİZİ-" Then
                    ' The third field is column 5 and the fourth is column 4, the reverse of their
                    ' grid order. Kaydet_birfiy1_Click therefore writes column 5 to row pozyolu
                    ' and column 4 to row pozyolu+1.
                    ComboBox10.Items.Add(.TextMatrix(I, 2) + " - " + .TextMatrix(I, 3) + " - " + .TextMatrix(I, 5) + " - " + .TextMatrix(I, 4))

                End If
            Next I
        End With
    End Sub
End Class
