' Computes charges for repeated 15-row blocks in AxMSFlexGrid1, where each block starts at row 1,
' 16, 31 and so on. Nakliyehaktar reads candidate items and a reference unit price from the SQLite
' price tables, trying the previous period when nothing is found, and then fills each block's
' inputs from AxMSFlexGrid2 with defaults. Nakliyehaktarpoz rebuilds AxMSFlexGrid2 as a flat list
' of resources, expanded up to three levels from the analyses of the items in AxMSFlexGrid4, and
' merges repeated resources. Nakliyehesap reads each block's inputs and writes a formula label, a
' base amount, a total, a 25% addition and a grand total. The two loading methods share the form's
' connection, adapters and tables, and they clear those tables before filling them.
Imports System.Data.SQLite
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Sub Nakliyehaktar()
        ' A failing query or grid write is skipped silently, so a missing table or a block that
        ' runs past the grid's last row leaves the affected cells unchanged instead of stopping
        ' the load.
        On Error Resume Next
        If baglanti.State = ConnectionState.Closed Then baglanti.Open()
        ds.Clear : table.Clear()
        ComboBox7.Items.Clear()
        ' Both price tables are searched for items whose number starts with 15.100 at the period
        ' in DosyaAdlari. Each match becomes a combo entry that joins the number, name, unit and
        ' unit price with " - ".
        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No LIKE '15.100%' AND Poz_Fiyat_Tarihi=@tarih UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No LIKE '15.100%' And Poz_Fiyat_Tarihi =@tarih", baglanti) : adaptor.SelectCommand.Parameters.AddWithValue("@tarih", DosyaAdlari) : adaptor.Fill(table)
        Dim fiyat As Double
        For Each r As DataRow In table.Rows
            ComboBox7.Items.Add(r("Poz_No") & " - " & r("Poz_Adi") & " - " & r("Poz_Olcu_Birimi") & " - " & r("Poz_Birim_Fiyati"))
        Next
        ' When the current period gives no entries, the query runs again for the previous period
        ' by reading DosyaAdlari as a number, so 12 is retried as 11. Val gives 0 for non-numeric
        ' text, which turns into -1.
        If ComboBox7.Items.Count < 1 Then
            adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No LIKE '15.100%' AND Poz_Fiyat_Tarihi=@tarih UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No LIKE '15.100%' And Poz_Fiyat_Tarihi =@tarih", baglanti) : adaptor.SelectCommand.Parameters.AddWithValue("@tarih", (Val(DosyaAdlari) - 1).ToString) : adaptor.Fill(table)
            For Each r As DataRow In table.Rows
                ComboBox7.Items.Add(r("Poz_No") & " - " & r("Poz_Adi") & " - " & r("Poz_Olcu_Birimi") & " - " & r("Poz_Birim_Fiyati"))
            Next
        End If
        ds.Clear() : table.Clear()
        ' Reads the unit price of item 10.110.1003. If several rows match, the last row read wins,
        ' and fiyat stays 0 when no row matches.
        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No LIKE '10.110.1003' AND Poz_Fiyat_Tarihi=@tarih UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No LIKE '10.110.1003' And Poz_Fiyat_Tarihi =@tarih", baglanti) : adaptor.SelectCommand.Parameters.AddWithValue("@tarih", DosyaAdlari) : adaptor.Fill(table)
        For Each r As DataRow In table.Rows
            fiyat = r("Poz_Birim_Fiyati")
        Next
        ' A price below 1, including the 0 left when nothing matches, triggers the previous-period
        ' retry. This price becomes the default for offset 6, column 2 of each block.
        If fiyat < 1 Then
            adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No LIKE '10.110.1003' AND Poz_Fiyat_Tarihi=@tarih UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No LIKE '10.110.1003' And Poz_Fiyat_Tarihi =@tarih", baglanti) : adaptor.SelectCommand.Parameters.AddWithValue("@tarih", (Val(DosyaAdlari) - 1).ToString) : adaptor.Fill(table)
            For Each r As DataRow In table.Rows
                fiyat = r("Poz_Birim_Fiyati")
            Next
        End If
        baglanti.Close()
        With AxMSFlexGrid1
            ' Only offsets 1, 2 and 4 to 8 are copied from the same positions in AxMSFlexGrid2.
            ' Offsets 10 to 13 hold results and are left to Nakliyehesap.
            For i As Integer = 1 To .Rows - 1 Step 15
                .TextMatrix(i + 1, 2) = AxMSFlexGrid2.TextMatrix(i + 1, 2)
                .TextMatrix(i + 1, 4) = AxMSFlexGrid2.TextMatrix(i + 1, 4)
                .TextMatrix(i + 2, 2) = AxMSFlexGrid2.TextMatrix(i + 2, 2)
                .TextMatrix(i + 2, 4) = AxMSFlexGrid2.TextMatrix(i + 2, 4)
                .TextMatrix(i + 4, 2) = AxMSFlexGrid2.TextMatrix(i + 4, 2)
                ' Defaults that Nakliyehesap relies on: an empty offset 4, column 2 becomes 1, and
                ' its column 4 becomes "Ocaktan", which is not "Fabrikadan", so the two-thirds
                ' load reduction does not apply.
                If Trim(.TextMatrix(i + 4, 2)) = "" Then .TextMatrix(i + 4, 2) = "1"
                .TextMatrix(i + 4, 4) = AxMSFlexGrid2.TextMatrix(i + 4, 4)
                If Trim(.TextMatrix(i + 4, 4)) = "" Then .TextMatrix(i + 4, 4) = "Ocaktan"
                .TextMatrix(i + 5, 2) = AxMSFlexGrid2.TextMatrix(i + 5, 2)
                .TextMatrix(i + 5, 4) = AxMSFlexGrid2.TextMatrix(i + 5, 4)
                If Trim(.TextMatrix(i + 5, 4)) = "" Then .TextMatrix(i + 5, 4) = "Hayır"
                .TextMatrix(i + 6, 2) = AxMSFlexGrid2.TextMatrix(i + 6, 2)
                ' An empty offset 6, column 2 takes the reference price, formatted with group
                ' separators and at most two decimals under the current culture. Nakliyehesap
                ' multiplies by this value.
                If Trim(.TextMatrix(i + 6, 2)) = "" Then .TextMatrix(i + 6, 2) = fiyat.ToString("###,###,##0.##")
                .TextMatrix(i + 6, 4) = AxMSFlexGrid2.TextMatrix(i + 6, 4)
                ' Defaulting to "Hayır" makes Nakliyehesap use one of the two non-"Evet" formulas,
                ' chosen by whether offset 5, column 2 is above 10000.
                If Trim(.TextMatrix(i + 6, 4)) = "" Then .TextMatrix(i + 6, 4) = "Hayır"
                .TextMatrix(i + 7, 2) = AxMSFlexGrid2.TextMatrix(i + 7, 2)
                ' Offset 7, column 2 is a factor in every formula, so the default of 1 lets an
                ' untouched block still produce a result instead of failing the multiplication.
                If Trim(.TextMatrix(i + 7, 2)) = "" Then .TextMatrix(i + 7, 2) = "1"
                .TextMatrix(i + 7, 4) = AxMSFlexGrid2.TextMatrix(i + 7, 4)
                .TextMatrix(i + 8, 2) = AxMSFlexGrid2.TextMatrix(i + 8, 2)
                .TextMatrix(i + 8, 3) = AxMSFlexGrid2.TextMatrix(i + 8, 3)
                .TextMatrix(i + 8, 4) = AxMSFlexGrid2.TextMatrix(i + 8, 4)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Expands the analyses of the items listed in AxMSFlexGrid4 into a flat resource list in
    ''' AxMSFlexGrid2, down to three nesting levels, and then merges repeated resource numbers by
    ''' summing column 6.
    ''' </summary>
    Sub Nakliyehaktarpoz()

        Dim kilometre, kilometre2, kilometre5 As Double
        Dim deg As Integer
        ' deg is the last row written, so output starts at row 1 and each resource takes the next
        ' free row of the 6000.
        AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Cols = 9 : AxMSFlexGrid2.Rows = 6000
        Try
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()
            With AxMSFlexGrid2
                For i As Integer = 1 To AxMSFlexGrid4.Rows - 1
                    If IsNumeric(AxMSFlexGrid4.TextMatrix(i, 1)) And AxMSFlexGrid4.TextMatrix(i, 2) <> "" Then
                        table.Clear()
                        ' Poz_No is matched with LIKE, so a % or _ in the cell text works as a
                        ' wildcard. table is cleared for each source row because Fill appends
                        ' rows.
                        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Analizler WHERE Poz_No LIKE @poz UNION SELECT * FROM Analizler2 WHERE Poz_No LIKE @poz", baglanti) : adaptor.SelectCommand.Parameters.AddWithValue("@poz", Trim(AxMSFlexGrid4.TextMatrix(i, 2).ToString)) : adaptor.Fill(table)
                        For Each row As DataRow In table.Rows
                            If Trim(row("Rayic_No")) <> "" Then
                                ' Column 6 holds the scaled quantity: column 6 of the source row
                                ' times this resource's Rayic_Miktar. For example, 10 times 0.5
                                ' gives 5, and that value then scales the next level.
                                deg += 1 : .TextMatrix(deg, 1) = deg : .TextMatrix(deg, 2) = row("Rayic_No") : .TextMatrix(deg, 3) = row("Rayic_Adi") : .TextMatrix(deg, 4) = row("Rayic_Olcu_Birimi") : .TextMatrix(deg, 5) = row("Rayic_Miktar") : .TextMatrix(deg, 6) = (AxMSFlexGrid4.TextMatrix(i, 6)) * row("Rayic_Miktar")
                                kilometre = AxMSFlexGrid2.TextMatrix(deg, 6)
                                ' The resource number is looked up as an analysis in its own
                                ' right. It uses a separate adapter and table so that table.Rows
                                ' is not cleared while the outer loop is still reading it. For
                                ' example, a parent value of 5 times 2 gives 10.
                                table11.Clear() : adaptor11.SelectCommand = New SQLiteCommand("SELECT * FROM Analizler WHERE Poz_No LIKE @poz UNION SELECT * FROM Analizler2 WHERE Poz_No LIKE @poz", baglanti) : adaptor11.SelectCommand.Parameters.AddWithValue("@poz", CStr(row("Rayic_No"))) : adaptor11.Fill(table11)
                                For Each row11 As DataRow In table11.Rows
                                    If Trim(row11("Rayic_No")) <> "" Then
                                        deg += 1 : .TextMatrix(deg, 1) = deg : .TextMatrix(deg, 2) = row11("Rayic_No") : .TextMatrix(deg, 3) = row11("Rayic_Adi") : .TextMatrix(deg, 4) = row11("Rayic_Olcu_Birimi") : .TextMatrix(deg, 5) = row11("Rayic_Miktar") : .TextMatrix(deg, 6) = kilometre * row11("Rayic_Miktar")
                                        kilometre2 = AxMSFlexGrid2.TextMatrix(deg, 6)
                                        ' The third level repeats the same lookup and stops there,
                                        ' so deeper analyses are not expanded.
                                        table22.Clear() : adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM Analizler WHERE Poz_No LIKE @poz UNION SELECT * FROM Analizler2 WHERE Poz_No LIKE @poz", baglanti) : adaptor22.SelectCommand.Parameters.AddWithValue("@poz", CStr(row11("Rayic_No"))) : adaptor22.Fill(table22)
                                        For Each row22 As DataRow In table22.Rows
                                            If Trim(row22("Rayic_No")) <> "" Then
                                                deg += 1 : .TextMatrix(deg, 1) = deg : .TextMatrix(deg, 2) = row22("Rayic_No") : .TextMatrix(deg, 3) = row22("Rayic_Adi") : .TextMatrix(deg, 4) = row22("Rayic_Olcu_Birimi") : .TextMatrix(deg, 5) = row22("Rayic_Miktar") : .TextMatrix(deg, 6) = kilometre2 * row22("Rayic_Miktar")
                                                kilometre5 = AxMSFlexGrid2.TextMatrix(deg, 6)
                                            End If
                                        Next
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next
                ' Merge pass: each kept row adds column 6 of every later row with the same trimmed
                ' number, then blanks columns 1 and 2 of those rows so the IsNumeric test skips
                ' them. If rows 3 and 7 hold 2 and 5, row 3 ends with 7 and row 7 keeps only
                ' columns 3 to 6.
                For i As Integer = 1 To .Rows - 1
                    If IsNumeric(.TextMatrix(i, 1)) And .TextMatrix(i, 2) <> "" Then
                        kilometre2 = .TextMatrix(i, 6)
                        For k As Integer = i + 1 To .Rows - 1
                            If Trim(.TextMatrix(i, 2)) = Trim(.TextMatrix(k, 2)) Then
                                kilometre2 = kilometre2 + .TextMatrix(k, 6) : .TextMatrix(k, 1) = "" : .TextMatrix(k, 2) = ""
                            End If
                        Next
                        .TextMatrix(i, 6) = kilometre2.ToString
                    End If
                Next
            End With
        Catch ex As Exception
            ' An error in any lookup, conversion or grid write ends both the expansion and the
            ' merge. The rows already written stay in place.
            MessageBox.Show(ex.Message)
        End Try
        baglanti.Close()
    End Sub
    ''' <summary>
    ''' For each block, selects a formula, checks the inputs, works out a load term, and then writes
    ''' a chain of results into column 4 at offsets 10 to 13.
    ''' </summary>
    Sub Nakliyehesap()
        Dim yuk As Double
        Dim sec As String

        Dim sec2 As Byte = 0
        ' Any failing statement is skipped; the first result cell is cleared beforehand so a failed
        ' step leaves it blank.
        On Error Resume Next
        With AxMSFlexGrid1
            For i As Integer = 1 To .Rows - 1 Step 15
                ' sec2 is reset per block, so a block whose route cell is neither "Evet" nor
                ' "Hayır" gets no formula result.
                sec2 = 0
                ' Case 1 uses factor 0.00023 and divides offset 5 by 1000. Case 2 uses 0.00017
                ' with offset 5 undivided. Case 3 is a linear term in offset 5 / 1000.
                If .TextMatrix(i + 6, 4) = "Evet" Then
                    .TextMatrix(i + 7, 4) = "A x 0,00023 x K x M x G"
                    sec2 = 1
                ElseIf .TextMatrix(i + 6, 4) = "Hayır" And Val(.TextMatrix(i + 5, 2)) <= 10000 Then
                    .TextMatrix(i + 7, 4) = "A x 0,00017 x K x M x G"
                    sec2 = 2
                ElseIf .TextMatrix(i + 6, 4) = "Hayır" And Val(.TextMatrix(i + 5, 2)) > 10000 Then
                    .TextMatrix(i + 7, 4) = "AxKx(0,0007xM+0,01)xG"
                    sec2 = 3
                End If
                ' A non-empty, non-numeric input at offsets 4 to 7 of column 2 is cleared and the
                ' whole routine stops. Later blocks keep their old results, and this block's
                ' formula label has already been written.
                If Trim(.TextMatrix(i + 4, 2)) <> "" And Not IsNumeric(.TextMatrix(i + 4, 2)) Then
                    MsgBox("Rakam Giriniz.", MsgBoxStyle.Exclamation, "UYARI")
                    .TextMatrix(i + 4, 2) = ""
                    .Focus()
                    Exit Sub
                End If
                If Trim(.TextMatrix(i + 5, 2)) <> "" And Not IsNumeric(.TextMatrix(i + 5, 2)) Then
                    MsgBox("Rakam Giriniz.", MsgBoxStyle.Exclamation, "UYARI")
                    .TextMatrix(i + 5, 2) = ""
                    .Focus()
                    Exit Sub
                End If
                If Trim(.TextMatrix(i + 6, 2)) <> "" And Not IsNumeric(.TextMatrix(i + 6, 2)) Then
                    MsgBox("Rakam Giriniz.", MsgBoxStyle.Exclamation, "UYARI")
                    .TextMatrix(i + 6, 2) = ""
                    .Focus()
                    Exit Sub
                End If
                If Trim(.TextMatrix(i + 7, 2)) <> "" And Not IsNumeric(.TextMatrix(i + 7, 2)) Then
                    MsgBox("Rakam Giriniz.", MsgBoxStyle.Exclamation, "UYARI")
                    .TextMatrix(i + 7, 2) = ""
                    .Focus()
                    Exit Sub
                End If

                Dim konum As Integer
                ' The item code is the text of offset 8, column 2 before " = ", compared without
                ' regard to case. If the marker is missing, InStr returns 0 and Mid returns an
                ' empty code.
                konum = InStr(1, .TextMatrix(i + 8, 2), " = ", CompareMethod.Text)
                sec = Trim(Mid(.TextMatrix(i + 8, 2), 1, konum).ToString)
                ' For "Fabrikadan" with item 15.100.1001 or 15.100.1004, the load in offset 8,
                ' column 4 is cut to two thirds, so 30 becomes 20. Otherwise it is used unchanged,
                ' and non-numeric text counts as 0.
                If .TextMatrix(i + 4, 4) = "Fabrikadan" And (Trim(sec) = "15.100.1001" Or Trim(sec) = "15.100.1004") Then
                    If IsNumeric(.TextMatrix(i + 8, 4)) Then
                        yuk = (.TextMatrix(i + 8, 4) / 3) * 2
                    Else
                        yuk = 0
                    End If
                Else
                    If IsNumeric(.TextMatrix(i + 8, 4)) Then
                        yuk = (.TextMatrix(i + 8, 4))
                    Else
                        yuk = 0
                    End If
                End If
                .TextMatrix(i + 10, 4) = ""
                If sec2 = 1 And IsNumeric(.TextMatrix(i + 5, 2)) Then
                    ' offset 7 × 0.00023 × offset 6 × (offset 5 / 1000) × offset 4, plus the load,
                    ' rounded to 4 places. With 1, 100, 10000, 1 and no load, the result is 0.23.
                    .TextMatrix(i + 10, 4) = Math.Round(((.TextMatrix(i + 7, 2) * 0.00023) * .TextMatrix(i + 6, 2) * ((.TextMatrix(i + 5, 2)) / 1000) * (.TextMatrix(i + 4, 2)) + yuk), 4).ToString("###,###,##0.##")
                ElseIf sec2 = 2 And IsNumeric(.TextMatrix(i + 5, 2)) Then
                    ' With 1, 100, 5000 and 1 this gives 1 × 0.00017 × 100 × 5000 × 1 = 85.
                    .TextMatrix(i + 10, 4) = Math.Round(((.TextMatrix(i + 7, 2) * 0.00017) * .TextMatrix(i + 6, 2) * (.TextMatrix(i + 5, 2)) * (.TextMatrix(i + 4, 2)) + yuk), 4).ToString("###,###,##0.##")
                ElseIf sec2 = 3 And IsNumeric(.TextMatrix(i + 5, 2)) Then
                    ' With 1, 100, 20000 and 1 this gives 100 × (0.014 + 0.01) = 2.4.
                    .TextMatrix(i + 10, 4) = Math.Round(((.TextMatrix(i + 7, 2)) * .TextMatrix(i + 6, 2) * (0.0007 * ((.TextMatrix(i + 5, 2)) / 1000) + 0.01) * (.TextMatrix(i + 4, 2)) + yuk), 4).ToString("###,###,##0.##")
                Else
                    .TextMatrix(i + 10, 4) = ""
                End If
                ' The following steps read the formatted strings back through IsNumeric and
                ' implicit conversion, so a blank cell blanks every result after it. With 85 and
                ' 10 in offset 2, column 4, the results are 850, then 212.5, then 1062.5.
                If IsNumeric(.TextMatrix(i + 10, 4)) And IsNumeric(.TextMatrix(i + 2, 4)) Then
                    .TextMatrix(i + 11, 4) = ((.TextMatrix(i + 10, 4)) * (.TextMatrix(i + 2, 4))).ToString("###,###,##0.##")
                Else
                    .TextMatrix(i + 11, 4) = ""
                End If
                If IsNumeric(.TextMatrix(i + 11, 4)) Then
                    .TextMatrix(i + 12, 4) = ((.TextMatrix(i + 11, 4)) * 25 / 100).ToString("###,###,##0.##")
                Else
                    .TextMatrix(i + 12, 4) = ""
                End If
                If IsNumeric(.TextMatrix(i + 11, 4)) And IsNumeric(.TextMatrix(i + 12, 4)) Then
                    .TextMatrix(i + 13, 4) = (CDbl(.TextMatrix(i + 11, 4)) + CDbl(.TextMatrix(i + 12, 4))).ToString("###,###,##0.##")
                Else
                    .TextMatrix(i + 13, 4) = ""
                End If
            Next
        End With
    End Sub
End Class
