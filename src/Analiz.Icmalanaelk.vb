' Builds a priced summary in the grid passed in, one block per data row of AxMSFlexGrid2, using
' the SQLite connection baglanti. Each block starts with a numbered item row. A date value is
' looked up for the item, and that value picks which of four price columns to read for its
' component rows from Analizlerelektrik. A component that has its own analysis rows is expanded
' one level below it. Each block ends with a total row. The output row counter satir runs across
' all blocks, and the connection is closed when the method ends.
Imports System.Data.SQLite

Partial Public Class Analiz
    Inherits System.Windows.Forms.Form

#Region "Icmal"
    'icmali analizli olarak olusturuyorum
    Sub Icmalanaelk(ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid)
        ' ReDim without Preserve empties every entry, so no dates carry over from an earlier call.
        ' Entries are indexed by rayicno from 1 to 500, and a 501st item raises an out-of-range
        ' exception that the Catch below reports.
        ReDim yenitarih(500)

        Try
            ' The connection is opened only when it is closed; the Close after the Try block runs
            ' on both success and a caught exception.
            If baglanti.State = ConnectionState.Closed Then
                baglanti.Open()
            End If
            ds.Clear()
            Dim pozfiyat As String
            Dim satir As Integer
            Dim rayicno As Integer
            Dim poztoplami As Double
            Dim ilkdongu As Boolean
            Dim listeyeekle As Double
            Dim sonuc As AxMSFlexGridLib.AxMSFlexGrid
            sonuc = msflex
            ' The loop skips row 0 and the last row of the source grid, so a grid with two rows or
            ' fewer writes nothing. Both counters start at 0, so the first item lands on output
            ' row 1 with sequence number 1.
            For x = 1 To AxMSFlexGrid2.Rows - 2
                satir = satir + 1
                rayicno = rayicno + 1
                sonuc.TextMatrix(satir, 1) = rayicno
                sonuc.TextMatrix(satir, 2) = AxMSFlexGrid2.TextMatrix(x, 2)
                sonuc.TextMatrix(satir, 3) = AxMSFlexGrid2.TextMatrix(x, 3)

                ' Source columns 4 and 5 are swapped here. Output column 5 holds the item
                ' quantity, which is what the component rows also use for Rayic_Miktar.
                sonuc.TextMatrix(satir, 4) = AxMSFlexGrid2.TextMatrix(x, 5)
                sonuc.TextMatrix(satir, 5) = AxMSFlexGrid2.TextMatrix(x, 4)
                sonuc.TextMatrix(satir, 9) = "Analize Git"
                ' CellBackColor affects only the current cell, so Col and Row must be set first.
                sonuc.Col = 9
                sonuc.Row = satir
                sonuc.CellBackColor = Color.AntiqueWhite
                ' The price text gets dots instead of commas, and the query below matches
                ' Poz_Birim_Fiyati against this form.
                pozfiyat = Trim(AxMSFlexGrid2.TextMatrix(x, 6)).Replace(",", ".")
                table22.Clear()

                adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasielektrik WHERE Poz_No=@pozno AND Poz_Birim_Fiyati=@pozfiyat UNION SELECT * FROM Veribankasielektrik2 WHERE Poz_No=@pozno AND Poz_Birim_Fiyati=@pozfiyat", baglanti)
                adaptor22.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid2.TextMatrix(x, 2)))
                adaptor22.SelectCommand.Parameters.AddWithValue("@pozfiyat", pozfiyat)
                adaptor22.Fill(table22)

                ' When several rows match, the last one's date is kept.
                For Each r As DataRow In table22.Rows
                    yenitarih(rayicno) = r("Poz_Fiyat_Tarihi")

                Next

                ' With no match the entry is still Nothing from the ReDim, which VB treats as
                ' equal to "", so the fallback value is used.
                If yenitarih(rayicno) = "" Then
                    yenitarih(rayicno) = Sifre_reg.DosyaAdlari
                End If
                table.Clear()
                ' LIKE with a parameter that has no wildcards behaves as an exact match, unless
                ' the pos number itself contains % or _.
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Analizlerelektrik WHERE Poz_No LIKE @pozno", baglanti) 'ANALIZLER
                adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid2.TextMatrix(x, 2)))
                adaptor.Fill(table)
                For Each r As DataRow In table.Rows
                    ' Rows with a blank Rayic_No produce no output line.
                    If Trim(r.Item("Rayic_No")) <> "" Then
                        satir = satir + 1
                        sonuc.TextMatrix(satir, 2) = r.Item("Rayic_No")
                        sonuc.TextMatrix(satir, 3) = r.Item("Rayic_Adi")
                        sonuc.TextMatrix(satir, 4) = r.Item("Rayic_Olcu_Birimi")
                        sonuc.TextMatrix(satir, 5) = r.Item("Rayic_Miktar")
                        ' The price column follows the offset of the item's date value from
                        ' Veri_tarihi, taken modulo 4, for offsets 0 to 19. For example, with
                        ' Veri_tarihi 10 and a value of 17, the offset is 7, which selects
                        ' Rayic_Birim_Fiyat3. An offset outside 0 to 19 matches no branch, and
                        ' column 6 keeps whatever the cell already held.
                        If Val(yenitarih(rayicno)) = Veri_tarihi Or Val(yenitarih(rayicno)) = Veri_tarihi + 4 Or Val(yenitarih(rayicno)) = Veri_tarihi + 8 Or Val(yenitarih(rayicno)) = Veri_tarihi + 12 Or Val(yenitarih(rayicno)) = Veri_tarihi + 16 Then
                            sonuc.TextMatrix(satir, 6) = r.Item("Rayic_Birim_Fiyati")
                        ElseIf Val(yenitarih(rayicno)) = Veri_tarihi + 1 Or Val(yenitarih(rayicno)) = Veri_tarihi + 5 Or Val(yenitarih(rayicno)) = Veri_tarihi + 9 Or Val(yenitarih(rayicno)) = Veri_tarihi + 13 Or Val(yenitarih(rayicno)) = Veri_tarihi + 17 Then
                            sonuc.TextMatrix(satir, 6) = r.Item("Rayic_Birim_Fiyat1")
                        ElseIf Val(yenitarih(rayicno)) = Veri_tarihi + 2 Or Val(yenitarih(rayicno)) = Veri_tarihi + 6 Or Val(yenitarih(rayicno)) = Veri_tarihi + 10 Or Val(yenitarih(rayicno)) = Veri_tarihi + 14 Or Val(yenitarih(rayicno)) = Veri_tarihi + 18 Then
                            sonuc.TextMatrix(satir, 6) = r.Item("Rayic_Birim_Fiyat2")
                        ElseIf Val(yenitarih(rayicno)) = Veri_tarihi + 3 Or Val(yenitarih(rayicno)) = Veri_tarihi + 7 Or Val(yenitarih(rayicno)) = Veri_tarihi + 11 Or Val(yenitarih(rayicno)) = Veri_tarihi + 15 Or Val(yenitarih(rayicno)) = Veri_tarihi + 19 Then
                            sonuc.TextMatrix(satir, 6) = r.Item("Rayic_Birim_Fiyat3")
                        End If
                        ' When yilad is more than three years before the current year, every price
                        ' is forced to zero, and so is every amount.
                        If yilad + 3 < Date.Now.Year Then
                            sonuc.TextMatrix(satir, 6) = "0"
                        End If
                        ' Line quantity is the component amount times the item quantity: 0.5 × 10
                        ' = 5. At a price of 20 the amount is 100. The amount is formatted to at
                        ' most two decimals, and the total adds this rounded value.
                        If IsNumeric(sonuc.TextMatrix(satir, 5)) And IsNumeric(sonuc.TextMatrix(satir, 6)) Then
                            sonuc.TextMatrix(satir, 7) = sonuc.TextMatrix(satir, 5) * AxMSFlexGrid2.TextMatrix(x, 4)
                            sonuc.TextMatrix(satir, 8) = (sonuc.TextMatrix(satir, 7) * sonuc.TextMatrix(satir, 6)).ToString("###,###,##0.##")
                            poztoplami = poztoplami + sonuc.TextMatrix(satir, 8)
                        End If
                        ' The component's own Rayic_No is looked up as a Poz_No; any matching rows
                        ' make it a sub-analysis.
                        table11.Clear()
                        adaptor11.SelectCommand = New SQLiteCommand("SELECT * FROM Analizlerelektrik WHERE Poz_No LIKE @pozno", baglanti)
                        adaptor11.SelectCommand.Parameters.AddWithValue("@pozno", Trim(sonuc.TextMatrix(satir, 2)))
                        adaptor11.Fill(table11)

                        ilkdongu = True
                        ' The component's computed quantity becomes the multiplier for its
                        ' sub-rows, or 0 when that cell is not numeric.
                        If IsNumeric(sonuc.TextMatrix(satir, 7)) Then
                            listeyeekle = sonuc.TextMatrix(satir, 7)
                        Else
                            listeyeekle = 0
                        End If
                        For Each altrayic As DataRow In table11.Rows 'alt analizler
                            ' This runs only once, and only if sub-rows exist. It removes the
                            ' component's amount from the total and blanks it, so only the
                            ' sub-rows are counted, then marks the row "Y.A" with a link cell.
                            If ilkdongu = True Then
                                If IsNumeric(sonuc.TextMatrix(satir, 8)) Then
                                    poztoplami = poztoplami - sonuc.TextMatrix(satir, 8)
                                End If
                                sonuc.TextMatrix(satir, 1) = "Y.A"
                                sonuc.TextMatrix(satir, 8) = ""
                                sonuc.TextMatrix(satir, 9) = "Analize Git"
                                sonuc.Col = 9
                                sonuc.Row = satir
                                sonuc.CellBackColor = Color.AntiqueWhite
                                ilkdongu = False
                            End If
                            If Trim(altrayic.Item("Rayic_No")) <> "" Then
                                satir = satir + 1
                                sonuc.TextMatrix(satir, 2) = altrayic.Item("Rayic_No")
                                sonuc.TextMatrix(satir, 3) = altrayic.Item("Rayic_Adi")
                                sonuc.TextMatrix(satir, 4) = altrayic.Item("Rayic_Olcu_Birimi")
                                sonuc.TextMatrix(satir, 5) = altrayic.Item("Rayic_Miktar")
                                ' Sub-rows use the parent item's date value and the same modulo-4
                                ' column rule.
                                If Val(yenitarih(rayicno)) = Veri_tarihi Or Val(yenitarih(rayicno)) = Veri_tarihi + 4 Or Val(yenitarih(rayicno)) = Veri_tarihi + 8 Or Val(yenitarih(rayicno)) = Veri_tarihi + 12 Or Val(yenitarih(rayicno)) = Veri_tarihi + 16 Then
                                    sonuc.TextMatrix(satir, 6) = altrayic.Item("Rayic_Birim_Fiyati")
                                ElseIf Val(yenitarih(rayicno)) = Veri_tarihi + 1 Or Val(yenitarih(rayicno)) = Veri_tarihi + 5 Or Val(yenitarih(rayicno)) = Veri_tarihi + 9 Or Val(yenitarih(rayicno)) = Veri_tarihi + 13 Or Val(yenitarih(rayicno)) = Veri_tarihi + 17 Then
                                    sonuc.TextMatrix(satir, 6) = altrayic.Item("Rayic_Birim_Fiyat1")
                                ElseIf Val(yenitarih(rayicno)) = Veri_tarihi + 2 Or Val(yenitarih(rayicno)) = Veri_tarihi + 6 Or Val(yenitarih(rayicno)) = Veri_tarihi + 10 Or Val(yenitarih(rayicno)) = Veri_tarihi + 14 Or Val(yenitarih(rayicno)) = Veri_tarihi + 18 Then
                                    sonuc.TextMatrix(satir, 6) = altrayic.Item("Rayic_Birim_Fiyat2")
                                ElseIf Val(yenitarih(rayicno)) = Veri_tarihi + 3 Or Val(yenitarih(rayicno)) = Veri_tarihi + 7 Or Val(yenitarih(rayicno)) = Veri_tarihi + 11 Or Val(yenitarih(rayicno)) = Veri_tarihi + 15 Or Val(yenitarih(rayicno)) = Veri_tarihi + 19 Then
                                    sonuc.TextMatrix(satir, 6) = altrayic.Item("Rayic_Birim_Fiyat3")
                                End If
                                If yilad + 3 < Date.Now.Year Then
                                    sonuc.TextMatrix(satir, 6) = "0"
                                End If
                                If IsNumeric(sonuc.TextMatrix(satir, 5)) And IsNumeric(sonuc.TextMatrix(satir, 6)) Then
                                    ' For example, a component quantity of 5 and a sub-amount of 2
                                    ' give 10. Sub-rows are not looked up again, so expansion
                                    ' stops at one level.
                                    sonuc.TextMatrix(satir, 7) = sonuc.TextMatrix(satir, 5) * listeyeekle
                                    sonuc.TextMatrix(satir, 8) = (sonuc.TextMatrix(satir, 7) * sonuc.TextMatrix(satir, 6)).ToString("###,###,##0.##")
                                    poztoplami = poztoplami + sonuc.TextMatrix(satir, 8)
                                End If
                            End If
                        Next
                    End If
                Next

                ' The total row closes the block, and the reset keeps the next item's total
                ' separate.
                satir = satir + 1
                sonuc.TextMatrix(satir, 7) = "Poz Toplamı="
                sonuc.TextMatrix(satir, 8) = poztoplami.ToString("###,###,##0.##")
                poztoplami = 0
            Next
            ' The rows written above must already exist in the grid; the count is set only
            ' afterwards, leaving 1500 spare rows past the last one.
            sonuc.Rows = satir + 1500
            sonuc = Nothing
        Catch ex As Exception
            ' An exception stops the remaining items, but rows already written stay in the grid.
            MessageBox.Show(ex.Message)
        End Try
        baglanti.Close()
    End Sub
#End Region
End Class
