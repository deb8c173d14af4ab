' Expands each item row of the AxMSFlexGrid2 grid into a breakdown in the grid passed in: a header
' line per item, its component lines from Analizlertesisat, and a total line. A price date for
' each item, looked up in the two Veribankasitesisat tables and kept in yenitarih, picks which of
' four unit-price columns supplies each component's price. A component that has its own rows in
' Analizlertesisat is marked "Y.A" and its sub-components are listed under it. The method opens
' and closes baglanti itself and reuses the form's shared tables and adaptors, clearing each
' before it is filled.
Imports System.Data.SQLite
Imports AxMSFlexGridLib

Partial Public Class Analiz
    Inherits System.Windows.Forms.Form

    Public Sub Icmalanates(msflex As AxMSFlexGrid)
        yenitarih = Nothing
        ' Holds indices 0 to 500, and dizi_say starts at 1, so at most 500 source rows fit; a
        ' 501st raises an exception that the Catch below reports.
        yenitarih = New String(500) {}
        Dim pozfiyat As String
        Dim satirsay As Integer
        Dim dizi_say As Integer
        Dim poztoplam As Double
        Dim pozkatsayi As Double
        Dim BoslukVarMi As Boolean
        Dim msflexgrid2 As AxMSFlexGrid
        Try
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()
            msflexgrid2 = msflex
            ' Rows 0 and Rows-1 of the source grid are skipped, so a source grid with two rows or
            ' fewer produces no output.
            For i = 1 To AxMSFlexGrid2.Rows - 2
                satirsay += 1
                dizi_say += 1
                msflexgrid2.TextMatrix(satirsay, 1) = dizi_say
                msflexgrid2.TextMatrix(satirsay, 2) = AxMSFlexGrid2.TextMatrix(i, 2)
                msflexgrid2.TextMatrix(satirsay, 3) = AxMSFlexGrid2.TextMatrix(i, 3)
                msflexgrid2.TextMatrix(satirsay, 4) = AxMSFlexGrid2.TextMatrix(i, 5)
                msflexgrid2.TextMatrix(satirsay, 5) = AxMSFlexGrid2.TextMatrix(i, 4)
                msflexgrid2.TextMatrix(satirsay, 9) = "Analize Git"
                msflexgrid2.Col = 9
                msflexgrid2.Row = satirsay
                msflexgrid2.CellBackColor = Drawing.Color.AntiqueWhite

                ' Commas become dots so the price text matches the stored Poz_Birim_Fiyati text,
                ' e.g. "12,50" becomes "12.50".
                pozfiyat = Trim(AxMSFlexGrid2.TextMatrix(i, 6)).Replace(",", ".")

                table22.Clear()
                Dim komut22 As New SQLiteCommand("SELECT * FROM Veribankasitesisat WHERE Poz_No=@PozNo AND Poz_Birim_Fiyati=@PozFiyat UNION SELECT * FROM Veribankasitesisat2 WHERE Poz_No=@PozNo AND Poz_Birim_Fiyati=@PozFiyat", baglanti)
                komut22.Parameters.AddWithValue("@PozNo", Trim(AxMSFlexGrid2.TextMatrix(i, 2)))
                komut22.Parameters.AddWithValue("@PozFiyat", pozfiyat)
                adaptor22.SelectCommand = komut22
                adaptor22.Fill(table22)
                ' When several rows match, the last one's date wins. When none match, the slot
                ' stays Nothing, which VB treats as equal to "", so the fallback below applies.
                For Each r As DataRow In table22.Rows
                    yenitarih(dizi_say) = r("Poz_Fiyat_Tarihi")
                Next

                If yenitarih(dizi_say) = "" Then
                    yenitarih(dizi_say) = Sifre_reg.DosyaAdlari
                End If

                table.Clear()
                ' LIKE is given no wildcards, so it matches the poz number as written, except that
                ' any % or _ inside it act as wildcards.
                Dim komut As New SQLiteCommand("SELECT * FROM Analizlertesisat WHERE Poz_No Like @PozNo", baglanti)
                komut.Parameters.AddWithValue("@PozNo", Trim(AxMSFlexGrid2.TextMatrix(i, 2)))
                adaptor.SelectCommand = komut
                adaptor.Fill(table)

                ' Only rows with a non-blank Rayic_No become component lines; each one takes the
                ' next target row.
                For Each r As DataRow In table.Rows
                    If Not Trim(r("Rayic_No")) = "" Then
                        satirsay += 1
                        msflexgrid2.TextMatrix(satirsay, 2) = r("Rayic_No")
                        msflexgrid2.TextMatrix(satirsay, 3) = r("Rayic_Adi")
                        msflexgrid2.TextMatrix(satirsay, 4) = r("Rayic_Olcu_Birimi")
                        msflexgrid2.TextMatrix(satirsay, 5) = r("Rayic_Miktar")
                        ' The offset of the price date from Veri_tarihi selects the price column
                        ' by offset mod 4, for offsets 0 to 19: for example, an offset of 6 gives
                        ' 2 and picks Rayic_Birim_Fiyat2. Any other offset leaves column 6
                        ' untouched.
                        If Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 4 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 8 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 12 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 16 Then
                            msflexgrid2.TextMatrix(satirsay, 6) = r("Rayic_Birim_Fiyati")
                        Else
                            If Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 1 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 5 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 9 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 13 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 17 Then
                                msflexgrid2.TextMatrix(satirsay, 6) = r("Rayic_Birim_Fiyat1")
                            Else
                                If Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 2 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 6 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 10 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 14 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 18 Then
                                    msflexgrid2.TextMatrix(satirsay, 6) = r("Rayic_Birim_Fiyat2")
                                Else
                                    If Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 3 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 7 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 11 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 15 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 19 Then
                                        msflexgrid2.TextMatrix(satirsay, 6) = r("Rayic_Birim_Fiyat3")
                                    End If
                                End If
                            End If
                        End If
                        ' When yilad is more than three years behind the current year, every price
                        ' becomes "0", so the amount and the item total come out as zero.
                        If Sifre_reg.yilad + 3 < DateTime.Now.Year Then msflexgrid2.TextMatrix(satirsay, 6) = "0"
                        If IsNumeric(msflexgrid2.TextMatrix(satirsay, 5)) And IsNumeric(msflexgrid2.TextMatrix(satirsay, 6)) Then
                            ' Quantity is the component's unit quantity times the item's
                            ' multiplier. The cells are strings, and late-bound conversion does
                            ' the arithmetic.
                            msflexgrid2.TextMatrix(satirsay, 7) = msflexgrid2.TextMatrix(satirsay, 5) * AxMSFlexGrid2.TextMatrix(i, 4)
                            ' The amount is rounded to two decimals when it is formatted, and the
                            ' total adds the rounded value: 2.5 × 3.333 = 8.3325 is shown as
                            ' "8.33", and 8.33 is added.
                            msflexgrid2.TextMatrix(satirsay, 8) = (msflexgrid2.TextMatrix(satirsay, 7) * msflexgrid2.TextMatrix(satirsay, 6)).ToString("###,###,##0.##")
                            poztoplam += CDbl(msflexgrid2.TextMatrix(satirsay, 8))
                        End If
                        table11.Clear()
                        ' Checks whether this component is itself an analysis by using its
                        ' Rayic_No as a Poz_No.
                        Dim komut11 As New SQLiteCommand("SELECT * FROM Analizlertesisat WHERE Poz_No LIKE @PozNo", baglanti)
                        komut11.Parameters.AddWithValue("@PozNo", Trim(msflexgrid2.TextMatrix(satirsay, 2)))
                        adaptor11.SelectCommand = komut11
                        adaptor11.Fill(table11)
                        ' Reset for each component, so that the header conversion below runs only
                        ' once, on the first sub-row found.
                        BoslukVarMi = True
                        ' Read after column 7 is written, so sub-components scale by this
                        ' component's computed quantity; a non-numeric quantity gives 0.
                        pozkatsayi = If(IsNumeric(msflexgrid2.TextMatrix(satirsay, 7)), CDbl(msflexgrid2.TextMatrix(satirsay, 7)), 0)
                        For Each R1 As DataRow In table11.Rows
                            If BoslukVarMi Then
                                ' The component's own amount is taken back out of the total,
                                ' because its sub-components' amounts replace it; without this,
                                ' the total would count it twice.
                                If IsNumeric(msflexgrid2.TextMatrix(satirsay, 8)) Then poztoplam -= CDbl(msflexgrid2.TextMatrix(satirsay, 8))
                                msflexgrid2.TextMatrix(satirsay, 1) = "Y.A"
                                msflexgrid2.TextMatrix(satirsay, 8) = ""
                                msflexgrid2.TextMatrix(satirsay, 9) = "Analize Git"
                                msflexgrid2.Col = 9
                                msflexgrid2.Row = satirsay
                                msflexgrid2.CellBackColor = Drawing.Color.AntiqueWhite
                                BoslukVarMi = False
                            End If
                            If Not Trim(R1("Rayic_No")) = "" Then
                                satirsay = satirsay + 1
                                msflexgrid2.TextMatrix(satirsay, 2) = R1("Rayic_No")
                                msflexgrid2.TextMatrix(satirsay, 3) = R1("Rayic_Adi")
                                msflexgrid2.TextMatrix(satirsay, 4) = R1("Rayic_Olcu_Birimi")
                                msflexgrid2.TextMatrix(satirsay, 5) = R1("Rayic_Miktar")
                                If Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 4 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 8 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 12 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 16 Then
                                    msflexgrid2.TextMatrix(satirsay, 6) = R1("Rayic_Birim_Fiyati")
                                Else
                                    If Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 1 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 5 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 9 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 13 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 17 Then
                                        msflexgrid2.TextMatrix(satirsay, 6) = R1("Rayic_Birim_Fiyat1")
                                    Else
                                        If Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 2 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 6 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 10 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 14 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 18 Then
                                            msflexgrid2.TextMatrix(satirsay, 6) = R1("Rayic_Birim_Fiyat2")
                                        Else
                                            If Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 3 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 7 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 11 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 15 Or Val(yenitarih(dizi_say)) = Sifre_reg.Veri_tarihi + 19 Then
                                                msflexgrid2.TextMatrix(satirsay, 6) = R1("Rayic_Birim_Fiyat3")
                                            End If
                                        End If
                                    End If
                                End If
                                If Sifre_reg.yilad + 3 < DateTime.Now.Year Then msflexgrid2.TextMatrix(satirsay, 6) = "0"
                                If IsNumeric(msflexgrid2.TextMatrix(satirsay, 5)) And IsNumeric(msflexgrid2.TextMatrix(satirsay, 6)) Then
                                    ' Sub-component quantity is its unit quantity times the parent
                                    ' component's quantity, so the multiplier chains from item to
                                    ' component to sub-component.
                                    msflexgrid2.TextMatrix(satirsay, 7) = msflexgrid2.TextMatrix(satirsay, 5) * pozkatsayi
                                    msflexgrid2.TextMatrix(satirsay, 8) = (msflexgrid2.TextMatrix(satirsay, 7) * msflexgrid2.TextMatrix(satirsay, 6)).ToString("###,###,##0.##")
                                    poztoplam += CDbl(msflexgrid2.TextMatrix(satirsay, 8))
                                End If
                            End If
                        Next
                    End If
                Next
                ' A total line follows each item's lines, and the sum is reset so that each item
                ' totals separately.
                satirsay += 1
                msflexgrid2.TextMatrix(satirsay, 7) = "Poz Toplamı="
                msflexgrid2.TextMatrix(satirsay, 8) = poztoplam.ToString("###,###,##0.##")
                poztoplam = 0.0
            Next
            ' The row count is set only after writing, so the target grid must already have enough
            ' rows for every line written above. The 1500 spare rows give the next run room.
            msflexgrid2.Rows = satirsay + 1500

            ' Clears only the local reference; the caller's grid is not affected.
            msflexgrid2 = Nothing

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Runs after both the normal path and the Catch, so the connection is closed even when an
        ' error was reported.
        baglanti.Close()

    End Sub
End Class
