' Fills in and totals the rows of AxMSFlexGrid1 for this form. Kaydetyukbos_Click splits the
' ComboBox7 choice into columns 2 to 4 of row pozyolu and then calls Nakliyehesap. Before it
' writes, it saves the old text of columns 3 and 4 in the parallel Geri_Al_Yazi, Geri_Al_Row,
' Geri_Al_Col, Al_Row, Al_Col and Top_R arrays. The other routines match AxMSFlexGrid1 rows to
' AxMSFlexGrid3 and AxMSFlexGrid4 rows by the trimmed column-2 text and copy values from the first
' match. All but Yesildefterkalemleri then multiply into amount columns and write a "Toplam=" row
' below the last filled row. Every routine runs under On Error Resume Next, so a statement that
' fails is skipped and the rest still run.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns before touching the grid unless ComboBox7 holds at least three " - " separators,
    ''' which means four parts. It pushes two history entries, one per changed cell, before the text
    ''' is parsed.
    ''' </summary>
    Private Sub Kaydetyukbos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kaydetyukbos.Click
        On Error Resume Next
        If ComboBox7.Text = "" Then Exit Sub
        If UBound(Split(ComboBox7.Text, " - ")) < 3 Then Exit Sub
        With AxMSFlexGrid1
        TextBox5.Visible = False
        ' Each push advances Geri_Al_Sayac and sets ileri_Sayac to -1. All six arrays are indexed
        ' by the same counter, so they grow together once the counter reaches the current length.
        ileri_Sayac = -1 : Geri_Al_Sayac = Geri_Al_Sayac + 1
        If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
            ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
            ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
            ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
            ReDim Preserve Al_Row(UBound(Al_Row) + 1)
            ReDim Preserve Al_Col(UBound(Al_Col) + 1)
            ReDim Preserve Top_R(UBound(Top_R) + 1)
        End If
        ' Selecting only the cell (pozyolu, 3) makes .Clip return just that cell's current text.
        ' The text is stored with its position, selection and TopRow before it is overwritten
        ' below.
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

        ' Same push for column 4. Both pushes must come before the TextMatrix writes, or they
        ' would record the new text.
        ileri_Sayac = -1 : Geri_Al_Sayac = Geri_Al_Sayac + 1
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

        Dim poztuzutut As String
        Dim ilkpoz As Integer
        Dim ilkpoz1 As Integer
        Dim kaclinci As Integer
        ' The parts are cut by separator positions. For "A - B - C - D", ilkpoz is 2, kaclinci is
        ' 6 and ilkpoz1 is 10, giving column 2 "A = B", column 3 "C" and column 4 "D". Column 4
        ' takes everything after the third separator, so a fifth part stays joined to the fourth.
        ilkpoz = InStr(1, ComboBox7.Text, " - ", CompareMethod.Text)
        poztuzutut = Trim(Mid(ComboBox7.Text, 1, ilkpoz))
        kaclinci = InStr(ilkpoz + 3, ComboBox7.Text, " - ", CompareMethod.Text)
        .TextMatrix(pozyolu, 2) = poztuzutut & " = " & Trim(Mid(ComboBox7.Text, ilkpoz + 3, kaclinci - (ilkpoz + 3)))
        ilkpoz1 = InStr(kaclinci + 3, ComboBox7.Text, " - ", CompareMethod.Text)
        .TextMatrix(pozyolu, 3) = Trim(Mid(ComboBox7.Text, kaclinci + 3, ilkpoz1 - (kaclinci + 3)))
        .TextMatrix(pozyolu, 4) = Trim(Mid(ComboBox7.Text, ilkpoz1 + 3))

            ComboBox3.Visible = False
            ComboBox7.Visible = False
            Kaydet_birfiy.Visible = False
            metrajiylabir.Visible = False
            Kaydetyukbos.Visible = False


        End With
        ' Runs after the row is written, so Nakliyehesap sees the new column 3 and 4 values.
        Nakliyehesap()


    End Sub
    ''' <summary>
    ''' The first pass writes column 4 of each keyed AxMSFlexGrid3 row into column 6 of the
    ''' AxMSFlexGrid1 row with the same key. The second pass gives each keyed AxMSFlexGrid1 row
    ''' columns 4 and 5 of its AxMSFlexGrid4 match. Exit For stops at the first match, so with
    ''' duplicate keys only the first row found is used. Rows with no match keep their old values.
    ''' </summary>
    Sub Yesildefterkalemleri()
        On Error Resume Next
        With AxMSFlexGrid1
            Dim ucgun As Integer
            Dim i As Integer
            ucgun = AxMSFlexGrid3.Rows - 1
            For i = 1 To ucgun
            If Trim(AxMSFlexGrid3.TextMatrix(i, 2)) = "" Then
            Else
            Dim ikialtgun As Integer
            Dim a As Integer
            ikialtgun = .Rows - 1
            For a = 1 To ikialtgun
            If Trim(AxMSFlexGrid3.TextMatrix(i, 2)) = Trim(.TextMatrix(a, 2)) Then
            .TextMatrix(a, 6) = AxMSFlexGrid3.TextMatrix(i, 4)
            Exit For
            End If
            Next
            End If
            Next
            Dim ucgun2 As Integer
            Dim i2 As Integer
            ucgun2 = .Rows - 1
            For i2 = 1 To ucgun2
            If Trim(.TextMatrix(i2, 2)) = "" Then
            Else
            Dim ikialtgun2 As Integer
            Dim a2 As Integer
            ikialtgun2 = AxMSFlexGrid4.Rows - 1
            For a2 = 1 To ikialtgun2
            If Trim(.TextMatrix(i2, 2)) = Trim(AxMSFlexGrid4.TextMatrix(a2, 2)) Then
            .TextMatrix(i2, 4) = AxMSFlexGrid4.TextMatrix(a2, 4)
            .TextMatrix(i2, 5) = AxMSFlexGrid4.TextMatrix(a2, 5)
            Exit For
            End If
            Next
            End If
            Next

        End With
    End Sub

    ''' <summary>
    ''' The first pass matches Yesildefterkalemleri's but writes into column 7. The second pass
    ''' copies AxMSFlexGrid4 columns 5, 6, 4 and 7 into columns 4, 5, 6 and 9, then works out the
    ''' amounts for each keyed row.
    ''' </summary>
    Sub Icmal_kalemleri()
        On Error Resume Next
        Dim toplamik As Double
        Dim toplamuc As Double
        Dim toplamdort As Double
        Dim sonsatir As Integer
        With AxMSFlexGrid1
            Dim ucgun As Integer
            Dim i As Integer
            ucgun = AxMSFlexGrid3.Rows - 1
            For i = 1 To ucgun
            If Trim(AxMSFlexGrid3.TextMatrix(i, 2)) = "" Then
            Else
            Dim ikialtgun As Integer
            Dim a As Integer
            ikialtgun = .Rows - 1
            For a = 1 To ikialtgun
            If Trim(AxMSFlexGrid3.TextMatrix(i, 2)) = Trim(.TextMatrix(a, 2)) Then
            .TextMatrix(a, 7) = AxMSFlexGrid3.TextMatrix(i, 4)
            Exit For
            End If
            Next
            End If
            Next
            Dim ucgun2 As Integer
            Dim i2 As Integer
            ucgun2 = .Rows - 1
            For i2 = 1 To ucgun2
            If Trim(.TextMatrix(i2, 2)) = "" Then
            Else
            Dim ikialtgun2 As Integer
            Dim a2 As Integer
            ikialtgun2 = AxMSFlexGrid4.Rows - 1
            For a2 = 1 To ikialtgun2
            If Trim(.TextMatrix(i2, 2)) = Trim(AxMSFlexGrid4.TextMatrix(a2, 2)) Then
            .TextMatrix(i2, 4) = AxMSFlexGrid4.TextMatrix(a2, 5)
            .TextMatrix(i2, 5) = AxMSFlexGrid4.TextMatrix(a2, 6)
            .TextMatrix(i2, 6) = AxMSFlexGrid4.TextMatrix(a2, 4)
            .TextMatrix(i2, 9) = AxMSFlexGrid4.TextMatrix(a2, 7)
            Exit For
            End If
            Next
            ' Column 9 is summed as copied. Column 10 is column 5 times column 7, and column 11 is
            ' column 5 times column 8.
            If IsNumeric(.TextMatrix(i2, 9)) Then
                toplamik += .TextMatrix(i2, 9)
            End If
            If IsNumeric(.TextMatrix(i2, 5)) And IsNumeric(.TextMatrix(i2, 7)) Then
                .TextMatrix(i2, 10) = (.TextMatrix(i2, 5) * .TextMatrix(i2, 7)).ToString("###,###,##0.##")
                ' The sum converts the formatted text back to Double, so totals add the values
                ' rounded to two decimals. For example, 1234.567 shows as "1,234.57" and adds
                ' 1234.57.
                toplamuc += .TextMatrix(i2, 10)
            End If
            If IsNumeric(.TextMatrix(i2, 5)) And IsNumeric(.TextMatrix(i2, 8)) Then
                .TextMatrix(i2, 11) = (.TextMatrix(i2, 5) * .TextMatrix(i2, 8)).ToString("###,###,##0.##")
                toplamdort += .TextMatrix(i2, 11)
            End If
            ' This check sits inside the keyed-row branch, so sonsatir ends as the last row with
            ' text in column 2.
            If Trim(.TextMatrix(i2, 1)) <> "" Or Trim(.TextMatrix(i2, 2)) <> "" Or Trim(.TextMatrix(i2, 3)) <> "" Then
                sonsatir = i2
                End If
            End If

            Next
            ' sonsatir starts at 0, so when no row qualifies the totals go to row 1.
            .TextMatrix(sonsatir + 1, 8) = "Toplam="
            .TextMatrix(sonsatir + 1, 9) = toplamik.ToString("###,###,##0.##")
            .TextMatrix(sonsatir + 1, 10) = toplamuc.ToString("###,###,##0.##")
            .TextMatrix(sonsatir + 1, 11) = toplamdort.ToString("###,###,##0.##")



        End With
    End Sub
    ''' <summary>
    ''' For keyed rows, column 7 is taken from column 6 of the first AxMSFlexGrid3 row with the same
    ''' key. The amounts are then recomputed for every row, keyed or not.
    ''' </summary>
    Sub Ihzaratkalemleri()
        On Error Resume Next
        Dim toplamik As Double
        Dim toplamuc As Double
        Dim sonsatir As Integer
        With AxMSFlexGrid1
            Dim ucgun2 As Integer
            Dim i2 As Integer
            ucgun2 = .Rows - 1
            For i2 = 1 To ucgun2
            If Trim(.TextMatrix(i2, 2)) = "" Then
                Else
                    Dim ikialtgun2 As Integer
                    Dim a2 As Integer
                    ikialtgun2 = AxMSFlexGrid3.Rows - 1
                    For a2 = 1 To ikialtgun2
                        If Trim(AxMSFlexGrid3.TextMatrix(a2, 2)) = Trim(.TextMatrix(i2, 2)) Then
                            .TextMatrix(i2, 7) = AxMSFlexGrid3.TextMatrix(a2, 6)
                            Exit For
                        End If
                    Next
                End If
                ' Column 8 is column 6 times column 5, and column 9 is column 7 times column 5;
                ' for example, 12 and 2.5 give "30". When either factor is not numeric, that
                ' amount is blanked so an earlier value does not stay behind.
                If IsNumeric(.TextMatrix(i2, 6)) And IsNumeric(.TextMatrix(i2, 5)) Then
                    .TextMatrix(i2, 8) = (.TextMatrix(i2, 6) * .TextMatrix(i2, 5)).ToString("###,###,##0.##")
                    toplamik += .TextMatrix(i2, 8)
                Else
                    .TextMatrix(i2, 8) = ""
                End If
                If IsNumeric(.TextMatrix(i2, 7)) And IsNumeric(.TextMatrix(i2, 5)) Then
                    .TextMatrix(i2, 9) = (.TextMatrix(i2, 7) * .TextMatrix(i2, 5)).ToString("###,###,##0.##")
                    toplamuc += .TextMatrix(i2, 9)
                Else
                    .TextMatrix(i2, 9) = ""
                End If
                ' Here a row counts for sonsatir if column 1 or column 2 has text.
                If Trim(.TextMatrix(i2, 1)) <> "" Or Trim(.TextMatrix(i2, 2)) <> "" Then
                    sonsatir = i2
                End If
            Next
            .TextMatrix(sonsatir + 1, 7) = "Toplam="
            .TextMatrix(sonsatir + 1, 8) = toplamik.ToString("###,###,##0.##")
            .TextMatrix(sonsatir + 1, 9) = toplamuc.ToString("###,###,##0.##")


        End With
    End Sub

    ''' <summary>
    ''' Recomputes the same amounts and totals as Ihzaratkalemleri from the values already in
    ''' columns 5 to 7, without reading AxMSFlexGrid3.
    ''' </summary>
    Sub Ihzaratkalemleriiki()
        On Error Resume Next
        Dim toplamik As Double
        Dim toplamuc As Double
        Dim sonsatir As Integer
        With AxMSFlexGrid1

            Dim ikialtgun2 As Integer
            Dim a2 As Integer
            ikialtgun2 = .Rows - 1
            For a2 = 1 To ikialtgun2
                ' Clears an earlier totals row so only the new one at sonsatir+1 keeps the label. It
                ' is cleared before the amounts are worked out, so an item written on that row keeps
                ' its own amounts.
                If Trim(.TextMatrix(a2, 7)) = "Toplam=" Then
                    .TextMatrix(a2, 7) = ""
                    .TextMatrix(a2, 8) = ""
                    .TextMatrix(a2, 9) = ""
                End If
                If IsNumeric(.TextMatrix(a2, 6)) And IsNumeric(.TextMatrix(a2, 5)) Then
                    .TextMatrix(a2, 8) = (.TextMatrix(a2, 6) * .TextMatrix(a2, 5)).ToString("###,###,##0.##")
                    toplamik += .TextMatrix(a2, 8)
                Else
                    .TextMatrix(a2, 8) = ""
                End If
                If IsNumeric(.TextMatrix(a2, 7)) And IsNumeric(.TextMatrix(a2, 5)) Then
                    .TextMatrix(a2, 9) = (.TextMatrix(a2, 7) * .TextMatrix(a2, 5)).ToString("###,###,##0.##")
                    toplamuc += .TextMatrix(a2, 9)
                Else
                    .TextMatrix(a2, 9) = ""
                End If
                If Trim(.TextMatrix(a2, 1)) <> "" Or Trim(.TextMatrix(a2, 2)) <> "" Then
                    sonsatir = a2
                End If
            Next

            ' The totals are written after the loop, so the new totals row is not added into its
            ' own sums. With no filled row, sonsatir stays 0 and the totals go to row 1.
            .TextMatrix(sonsatir + 1, 7) = "Toplam="
            .TextMatrix(sonsatir + 1, 8) = toplamik.ToString("###,###,##0.##")
            .TextMatrix(sonsatir + 1, 9) = toplamuc.ToString("###,###,##0.##")


        End With
    End Sub
End Class
