' Fills the grid AxMSFlexGrid1 from the lump-sum rows of AxMSFlexGrid2, works out each row's share
' and amount from rates looked up by the column 2 key in AxMSFlexGrid4, and adds total rows. One
' path computes amounts from a share, the base in TextBox3 and a rate (Pusantajkalemleri, re-run
' on existing rows by Purkalemyeni). Another puts rate-scaled values in columns 6 and 7
' (Yesildefterkalemleri). A third builds a list (Listekalemleri) that Listekalemaktar then extends
' with comparison columns, and it expects the "Toplam=" row left by the list fill. The routines
' share the form fields toptrem, birmiki and sem, and all run under On Error Resume Next, so a
' cell that fails to convert leaves its target unchanged instead of stopping the fill.
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies qualifying rows of AxMSFlexGrid2 into consecutive rows of AxMSFlexGrid1, derives a
    ''' share and a rate for each, then writes amounts in column 7, optional five-percent difference
    ''' rows and a closing total row.
    ''' </summary>
    Sub Pusantajkalemleri()

        On Error Resume Next

        Dim ser As Double
        Dim remmiki, remiki As Double
        Dim sonraki As Integer
        Dim f1 As Boolean
        With AxMSFlexGrid2
            For j = 1 To .Rows - 1
                ' A row qualifies only when columns 1 and 2 are filled and column 8 is exactly
                ' "Götürü Bedel" after trimming; sonraki numbers the copies 1, 2, 3 whatever the
                ' gaps in the source.
                If Trim(.TextMatrix(j, 1)) <> "" And Trim(.TextMatrix(j, 2)) <> "" And Trim(.TextMatrix(j, 8)) = "Götürü Bedel" Then
                    sonraki = sonraki + 1
                    AxMSFlexGrid1.TextMatrix(sonraki, 1) = sonraki.ToString
                    AxMSFlexGrid1.TextMatrix(sonraki, 2) = .TextMatrix(j, 2)
                    AxMSFlexGrid1.TextMatrix(sonraki, 3) = .TextMatrix(j, 3)
                    AxMSFlexGrid1.TextMatrix(sonraki, 4) = .TextMatrix(j, 5)

                    'pursantaj turu uygulanmayacak diye gönderilen teklif satır yüzdesi toplanan birim fiyatlardaki değişiklik 0
                    remmiki = 0
                    ' Column 7 becomes a percentage of the first four sem entries, or of entries
                    ' four to seven when birmiki is set; e.g. 25,000 over 200,000 gives 12.5. The
                    ' reset just above matters because a failed CDbl is skipped, so a blank cell
                    ' yields 0 instead of the previous row's share.
                    If birmiki = False Then
                        remmiki = CDbl(.TextMatrix(j, 7)) / (sem(0) + sem(1) + sem(2) + sem(3)) * 100
                    Else
                        remmiki = CDbl(.TextMatrix(j, 7)) / (sem(4) + sem(5) + sem(6) + sem(7)) * 100
                    End If
                    AxMSFlexGrid1.TextMatrix(sonraki, 5) = remmiki.ToString

                    ' The first AxMSFlexGrid4 row whose column 1 matches the copied key supplies
                    ' column 6; with no match column 6 keeps whatever it held.
                    For x = 1 To AxMSFlexGrid4.Rows - 1
                        If Trim(AxMSFlexGrid4.TextMatrix(x, 1)) <> "" Then
                            If Trim(AxMSFlexGrid1.TextMatrix(sonraki, 2)) = Trim(AxMSFlexGrid4.TextMatrix(x, 1)) Then
                                AxMSFlexGrid1.TextMatrix(sonraki, 6) = AxMSFlexGrid4.TextMatrix(x, 5)
                                Exit For
                            End If
                        End If
                    Next

                    ' One row with a numeric rate below 100 sets f1 for the whole grid, which
                    ' turns off the cent-balancing path in the next loop.
                    If IsNumeric(AxMSFlexGrid1.TextMatrix(sonraki, 6)) Then
                        If AxMSFlexGrid1.TextMatrix(sonraki, 6) < 100 Then
                            f1 = True
                        End If
                    End If

                End If
            Next
        End With

        With AxMSFlexGrid1

            toptrem = 0
            Dim topsa As Double
            For k = 1 To .Rows - 1
                If f1 = False Then
                    If IsNumeric(.TextMatrix(k, 6)) Then
                        ' Amount = share percent × TextBox3 × rate percent; e.g. 10 × 1,000,000 ×
                        ' 50/100 / 100 = 50,000.
                        ser = CDbl(.TextMatrix(k, 5)) * CDbl(TextBox3.Text) * (CDbl(.TextMatrix(k, 6)) / 100) / 100
                        .TextMatrix(k, 7) = ser.ToString("###,###,##0.##")


                        ' topsa sums amounts as displayed to two decimals while toptrem sums the
                        ' exact values, so the two drift apart by rounding.
                        topsa = topsa + Math.Round(CDbl(.TextMatrix(k, 7)), 2)

                        toptrem = toptrem + ser

                        ' When the rounded exact total runs ahead of or behind the displayed one,
                        ' topsa is stepped by a cent until they agree and this row is rewritten
                        ' one cent higher or lower. E.g. three exact amounts of 10.004 each show
                        ' 10; at the second row toptrem rounds to 20.01 against topsa 20.00, so
                        ' that row becomes 10.01 and the third balances at 30.01.
                        If Math.Round(toptrem, 2) > Math.Round(topsa, 2) Then
                            Do Until Math.Round(toptrem, 2) = Math.Round(topsa, 2)
                                remiki = CDbl(.TextMatrix(k, 7)) + 0.01
                                topsa = topsa + 0.01
                            Loop
                            .TextMatrix(k, 7) = remiki.ToString("###,###,##0.##")
                        ElseIf Math.Round(toptrem, 2) < Math.Round(topsa, 2) Then
                            Do Until Math.Round(toptrem, 2) = Math.Round(topsa, 2)
                                remiki = CDbl(.TextMatrix(k, 7)) - 0.01
                                topsa = topsa - 0.01
                            Loop
                            .TextMatrix(k, 7) = remiki.ToString("###,###,##0.##")
                        End If


                    End If
                Else
                    If IsNumeric(.TextMatrix(k, 6)) Then
                        ser = CDbl(.TextMatrix(k, 5)) * CDbl(TextBox3.Text) * (CDbl(.TextMatrix(k, 6)) / 100) / 100
                        .TextMatrix(k, 7) = ser.ToString("###,###,##0.##")

                        ' With f1 set no balancing happens, and toptrem adds the displayed,
                        ' already rounded values rather than the exact ones.
                        toptrem = toptrem + CDbl(.TextMatrix(k, 7))
                    End If

                End If
            Next
            If fark5Menu.Checked = True Then
                For k = 1 To .Rows - 1
                    ' A "Toplam=" marker left in column 6 by an earlier run is blanked so it can't
                    ' be read as a rate.
                    If .TextMatrix(k, 6) = "Toplam=" Then
                        .TextMatrix(k, 6) = ""
                    End If
                    ' A row with a rate above 0 and below 80 gets an appended row holding five
                    ' percent of the gap between its amount at 80 percent and its own amount. E.g.
                    ' share 10, base 1,000,000, rate 60: 80,000 − 60,000 = 20,000, five percent is
                    ' 1,000, also added to toptrem. Appended rows have no column 1, so this loop
                    ' skips them on reaching them. Val reads the rate here, not the culture-aware
                    ' CDbl.
                    If Trim(.TextMatrix(k, 1)) <> "" And Trim(.TextMatrix(k, 2)) <> "" And Val(.TextMatrix(k, 6)) > 0 And Val(.TextMatrix(k, 6)) < 80 Then
                        ser = CDbl(.TextMatrix(k, 5)) * CDbl(TextBox3.Text) * 0.8 / 100
                        sonraki = sonraki + 1
                        .TextMatrix(sonraki, 3) = .TextMatrix(k, 2) & " Pozunun % " & .TextMatrix(k, 6) & " ile % 80 nin % 5 farkı"
                        .TextMatrix(sonraki, 4) = .TextMatrix(k, 4)
                        .TextMatrix(sonraki, 7) = ((ser - CDbl(.TextMatrix(k, 7))) * 5 / 100).ToString("###,###,##0.##")
                        toptrem = toptrem + CDbl(.TextMatrix(sonraki, 7))
                    End If
                Next
            End If

            ' The total row goes straight after the last copied or appended row, with its label in
            ' column 6 and toptrem in column 7.
            sonraki = sonraki + 1
            .TextMatrix(sonraki, 6) = "Toplam="
            .TextMatrix(sonraki, 7) = toptrem.ToString("###,###,##0.##")


        End With


    End Sub


    ''' <summary>
    ''' Recomputes the amounts and total for rows already in AxMSFlexGrid1, with the same formulas
    ''' as Pusantajkalemleri and without reading AxMSFlexGrid2. Rows missing column 1 or 2 are
    ''' wiped, which removes the previous total and difference rows before new ones are written.
    ''' </summary>
    Sub Purkalemyeni()
        On Error Resume Next

        Dim ser As Double
        Dim remmiki, remiki As Double
        Dim sonraki As Integer
        Dim f1 As Boolean

        With AxMSFlexGrid1
            ' f1 is settled over all filled rows before any amount is computed, so one rate under
            ' 100 anywhere disables balancing for every row.
            For j = 1 To .Rows - 1
                If Trim(.TextMatrix(j, 1)) <> "" And Trim(.TextMatrix(j, 2)) <> "" Then
                    If IsNumeric(.TextMatrix(j, 6)) AndAlso .TextMatrix(j, 6) < 100 Then
                        f1 = True
                    End If
                End If
            Next
            toptrem = 0
            Dim topsa As Double
            For k = 1 To .Rows - 1
                If Trim(.TextMatrix(k, 1)) <> "" And Trim(.TextMatrix(k, 2)) <> "" Then
                    ' sonraki counts filled rows only, so appended rows follow the last filled row
                    ' only when filled rows occupy 1 to n with no gaps.
                    sonraki = sonraki + 1
                    If f1 = False Then
                        If IsNumeric(.TextMatrix(k, 6)) Then
                            ser = CDbl(.TextMatrix(k, 5)) * CDbl(TextBox3.Text) * (CDbl(.TextMatrix(k, 6)) / 100) / 100
                            .TextMatrix(k, 7) = ser.ToString("###,###,##0.##")


                            topsa = topsa + Math.Round(CDbl(.TextMatrix(k, 7)), 2)

                            toptrem = toptrem + ser

                            If Math.Round(toptrem, 2) > Math.Round(topsa, 2) Then
                                Do Until Math.Round(toptrem, 2) = Math.Round(topsa, 2)
                                    remiki = CDbl(.TextMatrix(k, 7)) + 0.01
                                    topsa = topsa + 0.01
                                Loop
                                .TextMatrix(k, 7) = remiki.ToString("###,###,##0.##")
                            ElseIf Math.Round(toptrem, 2) < Math.Round(topsa, 2) Then
                                Do Until Math.Round(toptrem, 2) = Math.Round(topsa, 2)
                                    remiki = CDbl(.TextMatrix(k, 7)) - 0.01
                                    topsa = topsa - 0.01
                                Loop
                                .TextMatrix(k, 7) = remiki.ToString("###,###,##0.##")
                            End If

                        Else
                            ' A non-numeric rate clears the old amount here rather than leaving it
                            ' in place.
                            .TextMatrix(k, 7) = ""
                        End If
                    Else
                        If IsNumeric(.TextMatrix(k, 6)) Then
                            ser = CDbl(.TextMatrix(k, 5)) * CDbl(TextBox3.Text) * (CDbl(.TextMatrix(k, 6)) / 100) / 100
                            .TextMatrix(k, 7) = ser.ToString("###,###,##0.##")
                            toptrem = toptrem + ser
                        Else
                            .TextMatrix(k, 7) = ""
                        End If

                    End If
                Else
                    ' The loop index is a Byte, so it can only reach column numbers up to 255.
                    For v As Byte = 1 To .Cols - 1
                        .TextMatrix(k, v) = ""
                    Next
                End If

            Next

            ' No "Toplam=" cleanup is needed here: the previous total row has no column 1 value
            ' and was wiped in the loop above.
            If fark5Menu.Checked = True Then
                For k = 1 To .Rows - 1
                    If Trim(.TextMatrix(k, 1)) <> "" And Trim(.TextMatrix(k, 2)) <> "" And Val(.TextMatrix(k, 6)) > 0 And Val(.TextMatrix(k, 6)) < 80 Then
                        ser = CDbl(.TextMatrix(k, 5)) * CDbl(TextBox3.Text) * 0.8 / 100
                        sonraki = sonraki + 1
                        .TextMatrix(sonraki, 3) = .TextMatrix(k, 2) & " Pozunun % " & .TextMatrix(k, 6) & " ile % 80 nin % 5 farkı"
                        .TextMatrix(sonraki, 4) = .TextMatrix(k, 4)
                        .TextMatrix(sonraki, 7) = ((ser - CDbl(.TextMatrix(k, 7))) * 5 / 100).ToString("###,###,##0.##")
                        toptrem = toptrem + CDbl(.TextMatrix(sonraki, 7))
                    End If
                Next
            End If


            sonraki = sonraki + 1
            .TextMatrix(sonraki, 6) = "Toplam="
            .TextMatrix(sonraki, 7) = toptrem.ToString("###,###,##0.##")

        End With


    End Sub


    ''' <summary>
    ''' Turns the form back on by setting Enabled.
    ''' </summary>
    Sub Onizcik()
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the same lump-sum rows into columns 1 to 5, taking source columns 4 and 5 one-to-one,
    ''' then fills columns 6 and 7 from two rate lookups in AxMSFlexGrid4; no total row is written.
    ''' </summary>
    Sub Yesildefterkalemleri()

        On Error Resume Next
        Dim sonraki As Integer
        With AxMSFlexGrid1
            For i = 1 To AxMSFlexGrid2.Rows - 1
                If Trim(AxMSFlexGrid2.TextMatrix(i, 1)) <> "" And Trim(AxMSFlexGrid2.TextMatrix(i, 2)) <> "" And Trim(AxMSFlexGrid2.TextMatrix(i, 8)) = "Götürü Bedel" Then
                    sonraki = sonraki + 1
                    .TextMatrix(sonraki, 1) = sonraki.ToString
                    .TextMatrix(sonraki, 2) = AxMSFlexGrid2.TextMatrix(i, 2)
                    .TextMatrix(sonraki, 3) = AxMSFlexGrid2.TextMatrix(i, 3)
                    .TextMatrix(sonraki, 4) = AxMSFlexGrid2.TextMatrix(i, 4)
                    .TextMatrix(sonraki, 5) = AxMSFlexGrid2.TextMatrix(i, 5)
                End If
            Next
            For i = 1 To .Rows - 1
                If IsNumeric(.TextMatrix(i, 4)) Then
                    ' Column 6 is column 4 times the rate in AxMSFlexGrid4 column 5 of the first
                    ' row whose column 1 matches; e.g. 250,000 at 40 gives 100,000. The search
                    ' stops at that first match even if its rate isn't numeric, and the Double is
                    ' stored unformatted.
                    For j = 1 To AxMSFlexGrid4.Rows - 1
                        If Trim(.TextMatrix(i, 2)) = Trim(AxMSFlexGrid4.TextMatrix(j, 1)) Then
                            If IsNumeric(AxMSFlexGrid4.TextMatrix(j, 5)) Then
                                .TextMatrix(i, 6) = (CDbl(.TextMatrix(i, 4)) * CDbl(AxMSFlexGrid4.TextMatrix(j, 5)) / 100)
                            End If
                            Exit For
                        End If
                    Next
                End If
            Next
            For i = 1 To .Rows - 1
                If IsNumeric(.TextMatrix(i, 4)) Then
                    ' Column 7 repeats the lookup against the key in AxMSFlexGrid4 column 6 with
                    ' the rate in column 10, so an item may be matched on either side, both or
                    ' neither.
                    For j = 1 To AxMSFlexGrid4.Rows - 1
                        If Trim(.TextMatrix(i, 2)) = Trim(AxMSFlexGrid4.TextMatrix(j, 6)) Then
                            If IsNumeric(AxMSFlexGrid4.TextMatrix(j, 10)) Then
                                .TextMatrix(i, 7) = (CDbl(.TextMatrix(i, 4)) * CDbl(AxMSFlexGrid4.TextMatrix(j, 10)) / 100)
                            End If
                            Exit For
                        End If
                    Next
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Copies the lump-sum rows with the source amount (source column 7) in column 6 and its share
    ''' of the sem totals in column 5, then writes a total row labelled in column 5.
    ''' </summary>
    Sub Listekalemleri()
        On Error Resume Next
        Dim sonraki As Integer
        Dim remmiki As Double
        Dim toplam As Double
        With AxMSFlexGrid1
            For j = 1 To AxMSFlexGrid2.Rows - 1
                If Trim(AxMSFlexGrid2.TextMatrix(j, 1)) <> "" And Trim(AxMSFlexGrid2.TextMatrix(j, 2)) <> "" And Trim(AxMSFlexGrid2.TextMatrix(j, 8)) = "Götürü Bedel" Then
                    sonraki = sonraki + 1
                    .TextMatrix(sonraki, 1) = sonraki.ToString
                    .TextMatrix(sonraki, 2) = AxMSFlexGrid2.TextMatrix(j, 2)
                    .TextMatrix(sonraki, 3) = AxMSFlexGrid2.TextMatrix(j, 3)
                    .TextMatrix(sonraki, 4) = AxMSFlexGrid2.TextMatrix(j, 5)
                    .TextMatrix(sonraki, 6) = AxMSFlexGrid2.TextMatrix(j, 7)

                    'pursantaj turu uygulanmayacak diye gönderilen teklif satır yüzdesi toplanan birim fiyatlardaki değişiklik 0
                    remmiki = 0
                    If birmiki = False Then
                        remmiki = CDbl(.TextMatrix(sonraki, 6)) / (sem(0) + sem(1) + sem(2) + sem(3)) * 100
                    Else
                        remmiki = CDbl(.TextMatrix(sonraki, 6)) / (sem(4) + sem(5) + sem(6) + sem(7)) * 100
                    End If

                    ' Only numeric amounts reach toplam; the share is still written for other
                    ' rows, staying 0 when the amount can't convert.
                    If IsNumeric(.TextMatrix(sonraki, 6)) Then
                        toplam = toplam + .TextMatrix(sonraki, 6)
                    End If

                    .TextMatrix(sonraki, 5) = remmiki.ToString
                End If

            Next
            ' The total sits directly under the last copied row, where Listekalemaktar later finds
            ' it by the "Toplam=" text in column 5.
            .TextMatrix(sonraki + 1, 5) = "Toplam="
            .TextMatrix(sonraki + 1, 6) = toplam.ToString("###,###,##0.##")
        End With

    End Sub

    ''' <summary>
    ''' Extends the list with comparison columns. Columns 9–10 come from AxMSFlexGrid4 columns 5–6
    ''' keyed by its column 1, and columns 11–12 from its columns 11–12 keyed by column 7. Columns 7
    ''' and 8 hold the differences, and items found only under the second key are appended before a
    ''' row of four totals.
    ''' </summary>
    Sub Listekalemaktar()
        On Error Resume Next

        Dim sonraki As Integer

        With AxMSFlexGrid1
            Dim ser, top, king, tremm As Double
            For i = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 2)) <> "" Then
                    ' sonraki counts keyed rows so that appended rows land after them; top sums
                    ' column 10 for matched rows.
                    sonraki = sonraki + 1
                    For x = 1 To AxMSFlexGrid4.Rows - 1
                        If Trim(.TextMatrix(i, 2)) = Trim(AxMSFlexGrid4.TextMatrix(x, 1)) Then
                            .TextMatrix(i, 9) = AxMSFlexGrid4.TextMatrix(x, 5)
                            .TextMatrix(i, 10) = AxMSFlexGrid4.TextMatrix(x, 6)
                            If IsNumeric(.TextMatrix(i, 10)) Then
                                top = top + .TextMatrix(i, 10)
                            End If
                            Exit For
                        End If
                    Next

                End If
            Next


            For i = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 2)) <> "" Then

                    For x = 1 To AxMSFlexGrid4.Rows - 1
                        If Trim(.TextMatrix(i, 2)) = Trim(AxMSFlexGrid4.TextMatrix(x, 7)) Then
                            .TextMatrix(i, 11) = AxMSFlexGrid4.TextMatrix(x, 11)
                            .TextMatrix(i, 12) = AxMSFlexGrid4.TextMatrix(x, 12)
                            ' Column 7 is column 11 minus column 9, falling back to column 11
                            ' alone or to minus column 9 when only one side is numeric; e.g. 55
                            ' and 40 give 15, while 40 with no column 11 gives −40.
                            If IsNumeric(.TextMatrix(i, 11)) And IsNumeric(.TextMatrix(i, 9)) Then
                                .TextMatrix(i, 7) = (.TextMatrix(i, 11) - .TextMatrix(i, 9))
                            ElseIf IsNumeric(.TextMatrix(i, 11)) Then
                                .TextMatrix(i, 7) = .TextMatrix(i, 11)
                            ElseIf IsNumeric(.TextMatrix(i, 9)) Then
                                .TextMatrix(i, 7) = (.TextMatrix(i, 9) * -1)
                            End If

                            If IsNumeric(.TextMatrix(i, 12)) Then
                                ser = ser + .TextMatrix(i, 12)
                            End If

                            ' Column 8 does the same for columns 12 and 10, except that a column 7
                            ' of exactly "0" forces "0"; e.g. 137,500 against 100,000 gives
                            ' 37,500. king sums column 8 and ser sums column 12.
                            If Trim(.TextMatrix(i, 7)) = "0" Then
                                .TextMatrix(i, 8) = "0"
                            ElseIf IsNumeric(.TextMatrix(i, 12)) And IsNumeric(.TextMatrix(i, 10)) Then
                                .TextMatrix(i, 8) = (.TextMatrix(i, 12) - .TextMatrix(i, 10)).ToString("###,###,##0.##")
                            ElseIf IsNumeric(.TextMatrix(i, 12)) Then
                                .TextMatrix(i, 8) = CDbl(.TextMatrix(i, 12)).ToString("###,###,##0.##")
                            ElseIf IsNumeric(.TextMatrix(i, 10)) Then
                                .TextMatrix(i, 8) = (.TextMatrix(i, 10) * -1).ToString("###,###,##0.##")
                            End If

                            If IsNumeric(.TextMatrix(i, 8)) Then
                                king = king + .TextMatrix(i, 8)

                            End If

                            Exit For

                        End If

                    Next

                ' The total row left by Listekalemleri has no key, so it is found by its label;
                ' its amount is kept in tremm and the row blanked so new totals can go after any
                ' appended rows.
                ElseIf .TextMatrix(i, 5) = "Toplam=" Then
                    tremm = .TextMatrix(i, 6)
                    .TextMatrix(i, 5) = ""
                    .TextMatrix(i, 6) = ""

                End If
            Next

            ' Rows of AxMSFlexGrid4 with a description in column 8 but no key in column 7 become
            ' new rows, their column 12 amount copied into column 8 as well and added to both ser
            ' and king.
            For x = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.TextMatrix(x, 7)) = "" And Trim(AxMSFlexGrid4.TextMatrix(x, 8)) <> "" Then
                    sonraki = sonraki + 1
                    .TextMatrix(sonraki, 3) = AxMSFlexGrid4.TextMatrix(x, 8)
                    .TextMatrix(sonraki, 4) = AxMSFlexGrid4.TextMatrix(x, 9)
                    .TextMatrix(sonraki, 12) = CDbl(AxMSFlexGrid4.TextMatrix(x, 12)).ToString("###,###,##0.##")

                    If IsNumeric(.TextMatrix(sonraki, 12)) Then
                        .TextMatrix(sonraki, 8) = CDbl(.TextMatrix(sonraki, 12)).ToString("###,###,##0.##")

                        ser = ser + .TextMatrix(sonraki, 12)
                        king = king + .TextMatrix(sonraki, 8)
                    End If
                End If
            Next
            ' This label carries a leading space, so the "Toplam=" test above does not match this
            ' row on a later call.
            .TextMatrix(sonraki + 1, 5) = " Toplam="
            .TextMatrix(sonraki + 1, 6) = (tremm).ToString("###,###,##0.##")
            .TextMatrix(sonraki + 1, 7) = "Toplam="
            .TextMatrix(sonraki + 1, 8) = (king).ToString("###,###,##0.##")

            .TextMatrix(sonraki + 1, 9) = "Toplam="
            .TextMatrix(sonraki + 1, 10) = (top).ToString("###,###,##0.##")

            .TextMatrix(sonraki + 1, 11) = "Toplam="
            .TextMatrix(sonraki + 1, 12) = (ser).ToString("###,###,##0.##")

        End With

    End Sub

    ''' <summary>
    ''' Prints only when Fonksiyonlar.yz1 is at least 1, choosing the call by which menu group has a
    ''' disabled item. Percentage and ledger items, checked first, lead to the call with 8, and list
    ''' items to the call with 13. If none is disabled, nothing is printed.
    ''' </summary>
    Sub Onizyazdir()

        On Error Resume Next


        If Fonksiyonlar.yz1 < 1 Then
            Exit Sub
        End If

        If Insaatpursantaj.Enabled = False Or Tesisatpursantaj.Enabled = False Or Elektrikpursantaj.Enabled = False Or Tefrispursantaj.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
        ElseIf Insaatyesildefter.Enabled = False Or Tesisatyesildefter.Enabled = False Or Elektrikyesildefter.Enabled = False Or Tefrisyesildefter.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
        ElseIf Insaatliste.Enabled = False Or Tesisatliste.Enabled = False Or Elektrikliste.Enabled = False Or Tefrisliste.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 13, 0, 0)
        End If

    End Sub

End Class
