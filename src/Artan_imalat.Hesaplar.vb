' Builds comparison summaries for a job on this form. Line items read from AxMSFlexGrid2 are
' sorted into decreased, increased and new work in AxMSFlexGrid1, carried either discounted or at
' full value. Other routines fill fixed summary cells and page totals in AxMSFlexGrid1 and keep
' its height in step with the form. Source rows are classed by the sign of the quantity difference
' in column 10 and by whether columns 4 and 7 are blank. The YGPozindirTOMenu check state decides
' whether new items and the summary figure get the discount. Computed amounts are written back as
' text in the ###,###,##0.## pattern, and later sums and checks parse that text again.
Imports System.Data.SQLite

Partial Public Class Artan_imalat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds AxMSFlexGrid1 from row 2 down as three sections, each numbered from 1 with a
    ''' heading in column 3 and a Toplam row, then a Genel Toplam row. Column 7 holds the amount
    ''' from source column 11 and column 8 that amount reduced by yuzde1. sat1 is the next free
    ''' output row throughout.
    ''' </summary>
    Sub mukahesapgotur()
        On Error Resume Next
        Dim sat1, Sayi1, sayi2, i As Integer, toplam11, toplam12, toplam21, toplam22, toplam31, toplam32, yuzde1 As Double
        With AxMSFlexGrid2
            If ilksozbed > 0 Then
                ' yuzde1 is the share by which ilksozbed falls short of semis(16): with
                ' semis(16)=1000 and ilksozbed=900 it is 0.1, so a 500 item is carried as 450 in
                ' column 8.
                yuzde1 = (semis(16) - ilksozbed) / semis(16)
            ElseIf ilksozbed <= 0 Then
                ' Without a positive first contract amount nothing is written and the grid keeps
                ' its earlier contents.
                MsgBox("İlk önce 'Artış (Anahtar Teslimi Mukayeseli İcmal)' sayfasına gidin ve 1.Sözleşme bedelini girin !") : Return
            End If
            sat1 = 2
            AxMSFlexGrid1.TextMatrix(1, 3) = "         EKSİLEN  İMALATLAR"
            For i = 1 To .Rows - 1
                ' Val reads the leading number of the text, so a blank or non-numeric column 10
                ' gives 0 and the row falls into no section.
                If Val(.TextMatrix(i, 10)) < 0 Then
                    Sayi1 += 1
                    ' Sayi1 numbers the items within a section and is reset to 0 before each
                    ' following pass.
                    AxMSFlexGrid1.TextMatrix(sat1, 1) = Sayi1
                    AxMSFlexGrid1.TextMatrix(sat1, 2) = .TextMatrix(i, 2)
                    AxMSFlexGrid1.TextMatrix(sat1, 3) = .TextMatrix(i, 3)
                    AxMSFlexGrid1.TextMatrix(sat1, 4) = .TextMatrix(i, 10)
                    AxMSFlexGrid1.TextMatrix(sat1, 5) = .TextMatrix(i, 5)
                    AxMSFlexGrid1.TextMatrix(sat1, 6) = .TextMatrix(i, 6)
                    AxMSFlexGrid1.TextMatrix(sat1, 7) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                    ' Totals add the value parsed back from the formatted cell, so they sum
                    ' amounts already rounded to two decimals.
                    toplam11 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 7))
                    AxMSFlexGrid1.TextMatrix(sat1, 8) = (CDbl(.TextMatrix(i, 11)) - CDbl(.TextMatrix(i, 11)) * yuzde1).ToString("###,###,##0.##")
                    toplam12 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 8))
                    sat1 += 1
                End If
            Next i
            ' sat1 > 2 means at least one decreased row was written; the total and the next
            ' heading then follow below it, otherwise the next section takes over the heading in
            ' row 1.
            If sat1 > 2 Then
                AxMSFlexGrid1.TextMatrix(sat1, 6) = "Toplam ="
                AxMSFlexGrid1.TextMatrix(sat1, 7) = toplam11.ToString("###,###,##0.##")
                AxMSFlexGrid1.TextMatrix(sat1, 8) = toplam12.ToString("###,###,##0.##")
                sat1 += 1
                AxMSFlexGrid1.TextMatrix(sat1, 3) = "         ARTAN  İMALATLAR"
                sat1 += 1
            Else
                AxMSFlexGrid1.TextMatrix(1, 3) = "         ARTAN  İMALATLAR"
            End If
            Sayi1 = 0
            For i = 1 To .Rows - 1
                ' Increased rows have a positive difference and text in both columns 4 and 7; the
                ' third pass takes positive rows with both blank, so a positive row with only one
                ' of them filled appears in neither.
                If Val(.TextMatrix(i, 10)) > 0 And Trim(.TextMatrix(i, 4)) <> "" And Trim(.TextMatrix(i, 7)) <> "" Then
                    Sayi1 += 1
                    AxMSFlexGrid1.TextMatrix(sat1, 1) = Sayi1
                    AxMSFlexGrid1.TextMatrix(sat1, 2) = .TextMatrix(i, 2)
                    AxMSFlexGrid1.TextMatrix(sat1, 3) = .TextMatrix(i, 3)
                    AxMSFlexGrid1.TextMatrix(sat1, 4) = .TextMatrix(i, 10)
                    AxMSFlexGrid1.TextMatrix(sat1, 5) = .TextMatrix(i, 5)
                    AxMSFlexGrid1.TextMatrix(sat1, 6) = .TextMatrix(i, 6)
                    AxMSFlexGrid1.TextMatrix(sat1, 7) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                    toplam21 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 7))
                    AxMSFlexGrid1.TextMatrix(sat1, 8) = (CDbl(.TextMatrix(i, 11)) - CDbl(.TextMatrix(i, 11)) * yuzde1).ToString("###,###,##0.##")
                    toplam22 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 8))
                    sat1 += 1
                End If
            Next i
            ' sat1 is the running output row, so this holds when either of the first two sections
            ' wrote anything, and the Toplam row then carries toplam21 and toplam22, which are 0
            ' when no increased rows exist.
            If sat1 > 2 Then
                AxMSFlexGrid1.TextMatrix(sat1, 6) = "Toplam ="
                AxMSFlexGrid1.TextMatrix(sat1, 7) = toplam21.ToString("###,###,##0.##")
                AxMSFlexGrid1.TextMatrix(sat1, 8) = toplam22.ToString("###,###,##0.##")
                sat1 += 1
                AxMSFlexGrid1.TextMatrix(sat1, 3) = "          YENİ İMALATLAR"
                sat1 += 1
            Else
                AxMSFlexGrid1.TextMatrix(1, 3) = "          YENİ İMALATLAR"
            End If
            Sayi1 = 0
            For i = 1 To .Rows - 1
                If Val(.TextMatrix(i, 10)) > 0 And Trim(.TextMatrix(i, 4)) = "" And Trim(.TextMatrix(i, 7)) = "" Then
                    Sayi1 += 1
                    AxMSFlexGrid1.TextMatrix(sat1, 1) = Sayi1
                    AxMSFlexGrid1.TextMatrix(sat1, 2) = .TextMatrix(i, 2)
                    AxMSFlexGrid1.TextMatrix(sat1, 3) = .TextMatrix(i, 3)
                    AxMSFlexGrid1.TextMatrix(sat1, 4) = .TextMatrix(i, 10)
                    AxMSFlexGrid1.TextMatrix(sat1, 5) = .TextMatrix(i, 5)
                    AxMSFlexGrid1.TextMatrix(sat1, 6) = .TextMatrix(i, 6)
                    AxMSFlexGrid1.TextMatrix(sat1, 7) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                    toplam31 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 7))
                    ' Only new items depend on the menu check: when checked they get the same
                    ' yuzde1 discount, otherwise column 8 repeats column 7.
                    If YGPozindirTOMenu.Checked = True Then
                        AxMSFlexGrid1.TextMatrix(sat1, 8) = (CDbl(.TextMatrix(i, 11)) - CDbl(.TextMatrix(i, 11)) * yuzde1).ToString("###,###,##0.##")
                        toplam32 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 8))
                    ElseIf YGPozindirTOMenu.Checked = False Then
                        AxMSFlexGrid1.TextMatrix(sat1, 8) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                        toplam32 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 8))
                    End If
                    sat1 += 1
                End If
            Next i
        End With
        ' The last section's total is written even when that section has no rows, followed by the
        ' grand total of all three sections on the next row.
        AxMSFlexGrid1.TextMatrix(sat1, 6) = "Toplam ="
        AxMSFlexGrid1.TextMatrix(sat1, 7) = toplam31.ToString("###,###,##0.##")
        AxMSFlexGrid1.TextMatrix(sat1, 8) = toplam32.ToString("###,###,##0.##")
        AxMSFlexGrid1.TextMatrix(sat1 + 1, 6) = "Genel Toplam="
        AxMSFlexGrid1.TextMatrix(sat1 + 1, 7) = (toplam11 + toplam21 + toplam31).ToString("###,###,##0.##")
        AxMSFlexGrid1.TextMatrix(sat1 + 1, 8) = (toplam12 + toplam22 + toplam32).ToString("###,###,##0.##")
        ' Setting Rows to sat1 + 2 keeps the grand total row as the last one and drops rows left
        ' over from an earlier, longer listing.
        AxMSFlexGrid1.Rows = sat1 + 2
    End Sub
    ''' <summary>
    ''' Same three-section listing as mukahesapgotur, but no discount is applied, so column 8 always
    ''' equals column 7 and no first contract amount is needed.
    ''' </summary>
    Sub mukahesapbirim()
        On Error Resume Next
        Dim sat1, Sayi1, sayi2, i As Integer
        Dim toplam1, toplam2, toplam3 As Double
        With AxMSFlexGrid2
            sat1 = 2
            AxMSFlexGrid1.TextMatrix(1, 3) = "         EKSİLEN  İMALATLAR"
            For i = 1 To .Rows - 1
                If Val(.TextMatrix(i, 10)) < 0 Then
                    Sayi1 += 1
                    AxMSFlexGrid1.TextMatrix(sat1, 1) = Sayi1
                    AxMSFlexGrid1.TextMatrix(sat1, 2) = .TextMatrix(i, 2)
                    AxMSFlexGrid1.TextMatrix(sat1, 3) = .TextMatrix(i, 3)
                    AxMSFlexGrid1.TextMatrix(sat1, 4) = .TextMatrix(i, 10)
                    AxMSFlexGrid1.TextMatrix(sat1, 5) = .TextMatrix(i, 5)
                    AxMSFlexGrid1.TextMatrix(sat1, 6) = .TextMatrix(i, 6)
                    AxMSFlexGrid1.TextMatrix(sat1, 7) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                    toplam1 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 7))
                    AxMSFlexGrid1.TextMatrix(sat1, 8) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                    sat1 += 1
                End If
            Next i
            If sat1 > 2 Then
                AxMSFlexGrid1.TextMatrix(sat1, 6) = "Toplam ="
                AxMSFlexGrid1.TextMatrix(sat1, 7) = toplam1.ToString("###,###,##0.##")
                AxMSFlexGrid1.TextMatrix(sat1, 8) = toplam1.ToString("###,###,##0.##")
                sat1 += 1
                AxMSFlexGrid1.TextMatrix(sat1, 3) = "         ARTAN  İMALATLAR"
                sat1 += 1
            Else
                AxMSFlexGrid1.TextMatrix(1, 3) = "         ARTAN  İMALATLAR"
            End If
            Sayi1 = 0
            For i = 1 To .Rows - 1
                If Val(.TextMatrix(i, 10)) > 0 And Trim(.TextMatrix(i, 4)) <> "" And Trim(.TextMatrix(i, 7)) <> "" Then
                    Sayi1 += 1
                    AxMSFlexGrid1.TextMatrix(sat1, 1) = Sayi1
                    AxMSFlexGrid1.TextMatrix(sat1, 2) = .TextMatrix(i, 2)
                    AxMSFlexGrid1.TextMatrix(sat1, 3) = .TextMatrix(i, 3)
                    AxMSFlexGrid1.TextMatrix(sat1, 4) = .TextMatrix(i, 10)
                    AxMSFlexGrid1.TextMatrix(sat1, 5) = .TextMatrix(i, 5)
                    AxMSFlexGrid1.TextMatrix(sat1, 6) = .TextMatrix(i, 6)
                    AxMSFlexGrid1.TextMatrix(sat1, 7) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                    toplam2 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 7))
                    AxMSFlexGrid1.TextMatrix(sat1, 8) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                    sat1 += 1
                End If
            Next i
            If sat1 > 2 Then
                AxMSFlexGrid1.TextMatrix(sat1, 6) = "Toplam ="
                AxMSFlexGrid1.TextMatrix(sat1, 7) = toplam2.ToString("###,###,##0.##")
                AxMSFlexGrid1.TextMatrix(sat1, 8) = toplam2.ToString("###,###,##0.##")
                sat1 += 1
                AxMSFlexGrid1.TextMatrix(sat1, 3) = "          YENİ İMALATLAR"
                sat1 += 1
            Else
                AxMSFlexGrid1.TextMatrix(1, 3) = "          YENİ İMALATLAR"
            End If
            Sayi1 = 0
            For i = 1 To .Rows - 1
                If Val(.TextMatrix(i, 10)) > 0 And Trim(.TextMatrix(i, 4)) = "" And Trim(.TextMatrix(i, 7)) = "" Then
                    Sayi1 += 1
                    AxMSFlexGrid1.TextMatrix(sat1, 1) = Sayi1
                    AxMSFlexGrid1.TextMatrix(sat1, 2) = .TextMatrix(i, 2)
                    AxMSFlexGrid1.TextMatrix(sat1, 3) = .TextMatrix(i, 3)
                    AxMSFlexGrid1.TextMatrix(sat1, 4) = .TextMatrix(i, 10)
                    AxMSFlexGrid1.TextMatrix(sat1, 5) = .TextMatrix(i, 5)
                    AxMSFlexGrid1.TextMatrix(sat1, 6) = .TextMatrix(i, 6)
                    AxMSFlexGrid1.TextMatrix(sat1, 7) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                    toplam3 += CDbl(AxMSFlexGrid1.TextMatrix(sat1, 7))
                    AxMSFlexGrid1.TextMatrix(sat1, 8) = CDbl(.TextMatrix(i, 11)).ToString("###,###,##0.##")
                    sat1 += 1
                End If
            Next i
        End With
        ' The grand total in both columns is the sum of the three section totals, each built from
        ' two-decimal rounded cell values.
        AxMSFlexGrid1.TextMatrix(sat1, 6) = "Toplam ="
        AxMSFlexGrid1.TextMatrix(sat1, 7) = toplam3.ToString("###,###,##0.##")
        AxMSFlexGrid1.TextMatrix(sat1, 8) = toplam3.ToString("###,###,##0.##")
        AxMSFlexGrid1.TextMatrix(sat1 + 1, 6) = "Genel Toplam="
        AxMSFlexGrid1.TextMatrix(sat1 + 1, 7) = (toplam1 + toplam2 + toplam3).ToString("###,###,##0.##")
        AxMSFlexGrid1.TextMatrix(sat1 + 1, 8) = (toplam1 + toplam2 + toplam3).ToString("###,###,##0.##")
        AxMSFlexGrid1.Rows = sat1 + 2
    End Sub
    ''' <summary>
    ''' Works on fixed cells of column 3 in rows 7 to 11 of AxMSFlexGrid1. Row 8 gets the percentage
    ''' change of row 7 against row 9 and row 10 the discounted figure. Rows 9 to 11 are then
    ''' reformatted and given row 7's column 4 text.
    ''' </summary>
    Sub Hesapgotur()
        On Error Resume Next
        Dim toplam, farktoplam, yenitoplam, yuzde As Double
        With AxMSFlexGrid1
            ' Both cells must be numeric; otherwise row 8 is cleared rather than left with an old
            ' figure.
            If IsNumeric(.TextMatrix(7, 3)) And IsNumeric(.TextMatrix(9, 3)) Then
                ' Example: row 7 = 1200 and row 9 = 1000 give (1200 - 1000) / 1000 * 100 = 20; the
                ' result is written unformatted.
                yuzde = (CDbl(.TextMatrix(7, 3)) - CDbl(.TextMatrix(9, 3))) / CDbl(.TextMatrix(9, 3))
                yuzde = yuzde * 100
                .TextMatrix(8, 3) = yuzde.ToString
            Else
                .TextMatrix(8, 3) = ""
            End If
            If YGPozindirTOMenu.Checked = False Then
                If IsNumeric(.TextMatrix(7, 3)) And IsNumeric(.TextMatrix(9, 3)) And IsNumeric(.TextMatrix(11, 3)) Then
                    ' Unchecked: only the part of row 7 above row 9, less yenikalem, is discounted
                    ' by the share by which row 11 falls below row 9. With 1200, 1000, 900 and
                    ' yenikalem 50: toplam = 150, yuzde = 0.1, row 10 = 150 - 15 + 50 + 900 =
                    ' 1085.
                    toplam = CDbl(.TextMatrix(7, 3)) - CDbl(.TextMatrix(9, 3)) - yenikalem
                    yuzde = (CDbl(.TextMatrix(9, 3)) - CDbl(.TextMatrix(11, 3))) / CDbl(.TextMatrix(9, 3))
                    .TextMatrix(10, 3) = toplam - toplam * yuzde + yenikalem + CDbl(.TextMatrix(11, 3))
                Else
                    .TextMatrix(10, 3) = ""
                End If
                'mukayeseli artış virgülleme
                If IsNumeric(.TextMatrix(10, 3)) Then
                    ' Formatting comes after all arithmetic on the raw cell values; IsNumeric
                    ' still accepts the grouped text, so the routine can run again on its own
                    ' output.
                    .TextMatrix(10, 3) = CDbl(.TextMatrix(10, 3)).ToString("###,###,##0.##")
                End If
                .TextMatrix(10, 4) = .TextMatrix(7, 4)
                If IsNumeric(.TextMatrix(9, 3)) Then
                    .TextMatrix(9, 3) = CDbl(.TextMatrix(9, 3)).ToString("###,###,##0.##")
                End If
                .TextMatrix(9, 4) = .TextMatrix(7, 4)
                If IsNumeric(.TextMatrix(11, 3)) Then
                    .TextMatrix(11, 3) = CDbl(.TextMatrix(11, 3)).ToString("###,###,##0.##")
                End If
                .TextMatrix(11, 4) = .TextMatrix(7, 4)
            ElseIf YGPozindirTOMenu.Checked = True Then
                If IsNumeric(.TextMatrix(7, 3)) And IsNumeric(.TextMatrix(9, 3)) And IsNumeric(.TextMatrix(11, 3)) Then
                    yuzde = (CDbl(.TextMatrix(9, 3)) - CDbl(.TextMatrix(11, 3))) / CDbl(.TextMatrix(9, 3))
                    ' Checked: the whole of row 7 gets the discount, so the same 1200, 1000 and
                    ' 900 give 1200 - 120 = 1080.
                    .TextMatrix(10, 3) = CDbl(.TextMatrix(7, 3)) - CDbl(.TextMatrix(7, 3)) * yuzde
                Else
                    .TextMatrix(10, 3) = ""
                End If
                'mukayeseli artış virgülleme
                If IsNumeric(.TextMatrix(10, 3)) Then
                    .TextMatrix(10, 3) = CDbl(.TextMatrix(10, 3)).ToString("###,###,##0.##")
                End If
                .TextMatrix(10, 4) = .TextMatrix(7, 4)
                If IsNumeric(.TextMatrix(9, 3)) Then
                    .TextMatrix(9, 3) = CDbl(.TextMatrix(9, 3)).ToString("###,###,##0.##")
                End If
                .TextMatrix(9, 4) = .TextMatrix(7, 4)
                If IsNumeric(.TextMatrix(11, 3)) Then
                    .TextMatrix(11, 3) = CDbl(.TextMatrix(11, 3)).ToString("###,###,##0.##")
                End If
                .TextMatrix(11, 4) = .TextMatrix(7, 4)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Treats AxMSFlexGrid1 as pages of 28 rows starting at rows 1, 29, 57 and so on. In each page,
    ''' rows 2 to 21 below the start are priced as column 5 times column 6 into column 7. Row 22
    ''' adds a percentage of their sum, and row 23 gets the total.
    ''' </summary>
    Sub Fiyattuthesap()
        Dim toplam As Double
        Dim Satirsayi As Integer = 0
        On Error Resume Next
        With AxMSFlexGrid1
            For j As Integer = 1 To .Rows - 1 Step 28
                toplam = 0 : Satirsayi = 2
                Do Until Satirsayi > 21
                    If IsNumeric(.TextMatrix(j + Satirsayi, 5)) And IsNumeric(.TextMatrix(j + Satirsayi, 6)) Then
                        .TextMatrix(j + Satirsayi, 7) = CDbl(.TextMatrix(j + Satirsayi, 5)) * CDbl(.TextMatrix(j + Satirsayi, 6))
                        ' The sum uses the unrounded product, read back before the cell is
                        ' formatted, so a page total can differ slightly from adding the displayed
                        ' values.
                        toplam += CDbl(.TextMatrix(j + Satirsayi, 7))
                        .TextMatrix(j + Satirsayi, 7) = CDbl(.TextMatrix(j + Satirsayi, 7)).ToString("###,###,##0.##")
                    Else
                        .TextMatrix(j + Satirsayi, 7) = ""
                    End If
                    Satirsayi += 1
                Loop
                If IsNumeric(.TextMatrix(j + Satirsayi, 5)) Then
                    ' Column 5 of row 22 is a percentage of the page sum: a sum of 1000 with 18
                    ' gives 180 here and 1,180 in row 23. When it is not numeric the cell is
                    ' cleared and row 23 shows the plain sum.
                    .TextMatrix(j + Satirsayi, 7) = toplam * CDbl(.TextMatrix(j + Satirsayi, 5)) / 100
                    .TextMatrix(j + Satirsayi, 7) = CDbl(.TextMatrix(j + Satirsayi, 7)).ToString("###,###,##0.##")
                Else
                    .TextMatrix(j + Satirsayi, 7) = ""
                End If
                If IsNumeric(.TextMatrix(j + Satirsayi, 7)) Then
                    .TextMatrix(j + Satirsayi + 1, 7) = toplam + CDbl(.TextMatrix(j + Satirsayi, 7))
                    .TextMatrix(j + Satirsayi + 1, 7) = CDbl(.TextMatrix(j + Satirsayi + 1, 7)).ToString("###,###,##0.##")
                Else
                    .TextMatrix(j + Satirsayi + 1, 7) = toplam.ToString("###,###,##0.##")
                End If
            Next j
        End With
    End Sub
    ''' <summary>
    ''' Deletes anahtaricmal.met from the job folder when none of the four *muk.met files exist
    ''' there, and birimfiyaticmal.met when none of the four *birmuk.met files exist. Dir returns an
    ''' empty string for a missing file, so each flag stays False until a match is found.
    ''' </summary>
    Sub Gorsifirla()
        On Error Resume Next
        Dim cevap1 As Boolean
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purinsmuk.met") <> "" Then cevap1 = True
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesmuk.met") <> "" Then cevap1 = True
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met") <> "" Then cevap1 = True
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met") <> "" Then cevap1 = True
        Dim cevap2 As Boolean
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purinsbirmuk.met") <> "" Then cevap2 = True
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesbirmuk.met") <> "" Then cevap2 = True
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkbirmuk.met") <> "" Then cevap2 = True
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrisbirmuk.met") <> "" Then cevap2 = True
        ' File.Delete raises no error when the file is already absent, so this can run repeatedly.
        If cevap1 = False Then System.IO.File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\anahtaricmal.met")
        If cevap2 = False Then System.IO.File.Delete(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimfiyaticmal.met")
    End Sub
    Private Sub Artan_imalat_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Keeps the grid 145 pixels shorter than the form so it follows resizing.
        AxMSFlexGrid1.Height = Me.Height - 145
    End Sub

End Class
