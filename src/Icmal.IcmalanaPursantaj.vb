' Builds a cost breakdown in AxMSFlexGrid1 from the AxMSFlexGrid2 rows marked "İstenecek" and
' adjusts a few percentages in it afterwards. For each marked item, Icmalana looks up its
' components in a chain of SQLite analysis tables and prices each component from one of four price
' columns, chosen by Sifre_reg.yilad relative to Sifre_reg.Veri_tarihi. It then ranks the
' components by their share of the item total. Pusantajkalemleri nudges the values in column 3 of
' grid rows 2 to 5 so that their running sums match running shares computed from semis. The
' form-level baglanti, adaptor and table are shared by every lookup. Icmalana opens the connection
' if it is closed and closes it when it finishes.
Imports System.Data.SQLite

Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes each marked item as a header row, with its components on the rows below it and one
    ''' blank row after each group. sat is the next row to write, starting at 0, so the first header
    ''' lands on row 1. The grid must already have enough rows for all of these writes, because the
    ''' row count is only set at the end. A failing write raises an exception, which is caught and
    ''' shown.
    ''' </summary>
    Public Sub Icmalana()
        Dim veribulundu As Boolean
        Dim sat As Integer
        ' First component row of the current item, one below its header; the ranking below works
        ' on the block from here to sat.
        Dim balangickalemi As Integer
        Dim sirano As Integer
        ' Running total of the current item's component amounts, used as the 100% base for the
        ' shares; reset after each item.
        Dim tutar As Double
        Try
            If baglanti.State = ConnectionState.Closed Then
                baglanti.Open()
            End If

            ds.Clear()

            With AxMSFlexGrid1


                ' Skips header row 0 and the grid's last row.
                For i = 1 To AxMSFlexGrid2.Rows - 2
                    If Trim(AxMSFlexGrid2.TextMatrix(i, 10)) = "İstenecek" Then
                        sat = sat + 1
                        sirano = sirano + 1
                        balangickalemi = sat + 1
                        veribulundu = False
                        .TextMatrix(sat, 1) = sirano
                        .TextMatrix(sat, 2) = AxMSFlexGrid2.TextMatrix(i, 2)
                        .TextMatrix(sat, 3) = AxMSFlexGrid2.TextMatrix(i, 3)
                        ' Columns 4 and 5 are deliberately swapped between the two grids.
                        .TextMatrix(sat, 4) = AxMSFlexGrid2.TextMatrix(i, 5)
                        .TextMatrix(sat, 5) = AxMSFlexGrid2.TextMatrix(i, 4)
                        .TextMatrix(sat, 6) = AxMSFlexGrid2.TextMatrix(i, 6)
                        .TextMatrix(sat, 10) = "Analize Git"
                        .TextMatrix(sat, 11) = AxMSFlexGrid2.TextMatrix(i, 11)

                        ' Selecting the cell is how the flex grid lets CellBackColor colour just
                        ' column 10 of the header row.
                        .Col = 10
                        .Row = sat
                        .CellBackColor = Color.AntiqueWhite

                        ' The shared table is emptied before each fill so that rows from an
                        ' earlier item or query do not mix in.
                        table.Clear()
                        ' No wildcards are added, so LIKE matches the trimmed poz number itself,
                        ' ignoring ASCII case in SQLite; a % or _ inside it would still act as a
                        ' wildcard. UNION drops rows that are identical in both tables.
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Analizler WHERE Poz_No LIKE @pozno UNION SELECT * FROM Analizler2 WHERE Poz_No LIKE @pozno", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid2.TextMatrix(i, 2)))
                        adaptor.Fill(table)
                        For Each row As DataRow In table.Rows
                            ' Rows with a blank Rayic_No add no grid row and do not count as found
                            ' data.
                            If Trim(row("Rayic_No")) <> "" Then
                                sat = sat + 1
                                veribulundu = True
                                .TextMatrix(sat, 2) = row("Rayic_No")
                                .TextMatrix(sat, 3) = row("Rayic_Adi")
                                .TextMatrix(sat, 4) = row("Rayic_Olcu_Birimi")
                                .TextMatrix(sat, 5) = row("Rayic_Miktar")

                                ' Picks the price column by (yilad − Veri_tarihi) mod 4 for
                                ' differences 0 to 19; for example, a difference of 6 gives
                                ' Rayic_Birim_Fiyat2. For any other difference, including a
                                ' negative one, column 6 keeps whatever text it already had.
                                If Sifre_reg.yilad = Sifre_reg.Veri_tarihi Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 4 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 8 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 12 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 16 Then
                                    .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyati")
                                ElseIf Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 1 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 5 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 9 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 13 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 17 Then
                                    .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyat1")
                                ElseIf Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 2 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 6 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 10 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 14 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 18 Then
                                    .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyat2")
                                ElseIf Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 3 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 7 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 11 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 15 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 19 Then
                                    .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyat3")
                                End If
                                ' The price is zeroed once the current year is more than three
                                ' years past yilad, whichever column was chosen above.
                                If (Sifre_reg.yilad + 3) < Date.Now.Year Then
                                    .TextMatrix(sat, 6) = "0"
                                End If
                                If IsNumeric(.TextMatrix(sat, 5)) And IsNumeric(.TextMatrix(sat, 6)) Then
                                    ' Amount = quantity × price, formatted with group separators
                                    ' and up to two decimals. A copy goes into column 0 so that
                                    ' the sort below can use it as its key.
                                    .TextMatrix(sat, 7) = (.TextMatrix(sat, 5) * .TextMatrix(sat, 6)).ToString("###,###,##0.##")
                                    tutar = tutar + .TextMatrix(sat, 7)
                                    .TextMatrix(sat, 0) = .TextMatrix(sat, 7)
                                End If
                            End If
                        Next
                        ' Falls back to the tefris and tesisat tables only when the first query
                        ' gave no usable component row; the electrical table below is tried only
                        ' if this also finds none.
                        If veribulundu = False Then
                            table.Clear()
                            adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Analizlertefris WHERE Poz_No LIKE @pozno UNION SELECT * FROM Analizlertesisat WHERE Poz_No LIKE @pozno", baglanti)
                            adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid2.TextMatrix(i, 2)))
                            adaptor.Fill(table)
                            For Each row As DataRow In table.Rows
                                If Trim(row("Rayic_No")) <> "" Then
                                    sat = sat + 1
                                    veribulundu = True
                                    .TextMatrix(sat, 2) = row("Rayic_No")
                                    .TextMatrix(sat, 3) = row("Rayic_Adi")
                                    .TextMatrix(sat, 4) = row("Rayic_Olcu_Birimi")
                                    .TextMatrix(sat, 5) = row("Rayic_Miktar")

                                    If Sifre_reg.yilad = Sifre_reg.Veri_tarihi Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 4 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 8 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 12 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 16 Then
                                        .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyati")
                                    ElseIf Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 1 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 5 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 9 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 13 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 17 Then
                                        .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyat1")
                                    ElseIf Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 2 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 6 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 10 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 14 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 18 Then
                                        .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyat2")
                                    ElseIf Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 3 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 7 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 11 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 15 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 19 Then
                                        .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyat3")
                                    End If
                                    If (Sifre_reg.yilad + 3) < Date.Now.Year Then
                                        .TextMatrix(sat, 6) = "0"
                                    End If
                                    If IsNumeric(.TextMatrix(sat, 5)) And IsNumeric(.TextMatrix(sat, 6)) Then
                                        .TextMatrix(sat, 7) = (.TextMatrix(sat, 5) * .TextMatrix(sat, 6)).ToString("###,###,##0.##")
                                        tutar = tutar + .TextMatrix(sat, 7)
                                        .TextMatrix(sat, 0) = .TextMatrix(sat, 7)
                                    End If
                                End If
                            Next
                        End If
                        If veribulundu = False Then
                            table.Clear()
                            adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Analizlerelektrik WHERE Poz_No LIKE @pozno", baglanti)
                            adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid2.TextMatrix(i, 2)))
                            adaptor.Fill(table)
                            For Each row As DataRow In table.Rows
                                If Trim(row("Rayic_No")) <> "" Then
                                    sat = sat + 1
                                    veribulundu = True
                                    .TextMatrix(sat, 2) = row("Rayic_No")
                                    .TextMatrix(sat, 3) = row("Rayic_Adi")
                                    .TextMatrix(sat, 4) = row("Rayic_Olcu_Birimi")
                                    .TextMatrix(sat, 5) = row("Rayic_Miktar")

                                    If Sifre_reg.yilad = Sifre_reg.Veri_tarihi Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 4 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 8 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 12 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 16 Then
                                        .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyati")
                                    ElseIf Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 1 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 5 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 9 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 13 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 17 Then
                                        .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyat1")
                                    ElseIf Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 2 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 6 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 10 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 14 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 18 Then
                                        .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyat2")
                                    ElseIf Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 3 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 7 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 11 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 15 Or Sifre_reg.yilad = Sifre_reg.Veri_tarihi + 19 Then
                                        .TextMatrix(sat, 6) = row("Rayic_Birim_Fiyat3")
                                    End If
                                    If (Sifre_reg.yilad + 3) < Date.Now.Year Then
                                        .TextMatrix(sat, 6) = "0"
                                    End If
                                    If IsNumeric(.TextMatrix(sat, 5)) And IsNumeric(.TextMatrix(sat, 6)) Then
                                        .TextMatrix(sat, 7) = (.TextMatrix(sat, 5) * .TextMatrix(sat, 6)).ToString("###,###,##0.##")
                                        tutar = tutar + .TextMatrix(sat, 7)
                                        .TextMatrix(sat, 0) = .TextMatrix(sat, 7)
                                    End If
                                End If
                            Next
                        End If
                        ' The ranking runs only when the item produced at least one component row.
                        If veribulundu = True Then
                            ' A single component needs no sorting.
                            If sat > balangickalemi Then
                                .Col = 0
                                .Row = balangickalemi
                                ' The selection spans the component rows and columns 0 to Cols−3.
                                ' Sort = 4 is the flex grid's numeric descending sort, keyed from
                                ' column 0 (the copied amount), so the largest amounts end up
                                ' first.
                                .ColSel = .Cols - 3
                                .RowSel = sat
                                .Sort = 4
                                .Refresh()
                            End If
                            Dim p As Integer = sat
                            Dim toplam As Double = 0
                            Dim oran As Double = 0
                            ' Walks from the last row up to balangickalemi, so after the
                            ' descending sort the shares build up from the smallest amount.
                            While p <> (balangickalemi - 1)

                                If IsNumeric(.TextMatrix(p, 7)) Then
                                    ' Worked example: amounts 70, 20, 8 and 2 (total 100), walked
                                    ' bottom-up. The 2 gives a share of 2 and a running total of
                                    ' 2, so it is marked "İstenil- miyecek". The 8 brings the
                                    ' running total to 10 but has a share of 8, so it is marked
                                    ' "İstenecek". The 20 and 70 bring the running total to 30 and
                                    ' then 100.
                                    oran = CDbl(.TextMatrix(p, 7)) / tutar * 100
                                    toplam = toplam + oran
                                    ' Caps the running total at 100 in case rounding pushes the
                                    ' sum slightly over.
                                    If toplam > 100 Then
                                        toplam = 100
                                    End If
                                    .TextMatrix(p, 8) = toplam.ToString("##0.0000")
                                    ' A component is marked as not needed only if the cumulative
                                    ' share up to it is under 15% and its own share is under 3%.
                                    If toplam < 15 And oran < 3 Then
                                        .TextMatrix(p, 9) = "İstenil- miyecek"
                                    Else
                                        .TextMatrix(p, 9) = "İstenecek"
                                    End If
                                End If
                                ' Clears the sort key for every row in the block, including rows
                                ' that have no numeric amount.
                                .TextMatrix(p, 0) = ""
                                p = p - 1
                            End While
                        End If
                        ' Resets the total for the next item; the extra increment of sat leaves a
                        ' blank row between groups.
                        tutar = 0
                        sat = sat + 1
                    End If
                Next
                ' Leaves 1500 spare rows below the last written row.
                .Rows = sat + 1500
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Runs after a caught error as well, because the Catch block does not rethrow.
        baglanti.Close()
    End Sub
    ''' <summary>
    ''' For each grid row 2 to 5 whose column 3 is numeric, keeps a running sum of the grid values
    ''' and a running target of semis(d−2) as a percentage of semis(8). The row's value is stepped
    ''' by 0.0001 until both sums agree to four decimals, so rounding errors are pushed onto that
    ''' row instead of accumulating.
    ''' </summary>
    Public Sub Pusantajkalemleri()
        ' Any error, such as semis being too short, skips the failing statement silently. A zero
        ' semis(8) raises none (the shares come out infinite and the steps below would never reach
        ' them), so there are then no shares to carry.
        On Error Resume Next
        If semis(8) = 0 Then Exit Sub
        Dim deger As Double
        Dim toplamoran As Double
        Dim calismanecek As Double
        ' Rows whose column 3 is not numeric add nothing to either sum, including their semis
        ' share.
        For d = 2 To 5
            With AxMSFlexGrid1
                If IsNumeric(.TextMatrix(d, 3)) Then
                    toplamoran = toplamoran + CDbl(.TextMatrix(d, 3))
                    ' Worked example: semis(0) = 1 and semis(8) = 3 give a target of 33.3333. If
                    ' row 2 holds 33.33, the loop adds 0.0001 thirty-three times and writes back
                    ' 33.3333.
                    calismanecek = calismanecek + semis(d - 2) / semis(8) * 100
                    If Math.Round(calismanecek, 4) > Math.Round(toplamoran, 4) Then
                        deger = CDbl(.TextMatrix(d, 3))
                        Do Until Math.Round(calismanecek, 4) = Math.Round(toplamoran, 4)
                            deger = deger + 0.0001
                            toplamoran = toplamoran + 0.0001
                        Loop
                        .TextMatrix(d, 3) = deger.ToString("#0.####")
                    ElseIf Math.Round(calismanecek, 4) < Math.Round(toplamoran, 4) Then
                        deger = CDbl(.TextMatrix(d, 3))
                        Do Until Math.Round(calismanecek, 4) = Math.Round(toplamoran, 4)
                            deger = deger - 0.0001
                            toplamoran = toplamoran - 0.0001
                        Loop
                        .TextMatrix(d, 3) = deger.ToString("#0.####")
                    End If
                End If
            End With
        Next
    End Sub
    Private Sub Icmal_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the grid's height a fixed 145 pixels shorter than the form.
        AxMSFlexGrid1.Height = Me.Height - 145
    End Sub
End Class
