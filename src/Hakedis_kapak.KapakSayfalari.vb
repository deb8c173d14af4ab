' Hakedis_kapak fills and totals the cover-page grid AxMSFlexGrid1 for several hakediş page
' layouts: the "sayfam"/"sayfames" methods copy cells from AxMSFlexGrid2, AxMSFlexGrid3 or
' AxMSFlexGrid4 into it, and the "hesap" methods then compute derived cells from what is there.
' The grid cells are the only shared state, and amounts are stored as strings formatted with
' "###,###,##0.##", so later steps read them back through IsNumeric and CDbl. A value only counts
' once its cell has been filled, so the copy step for a layout has to run before its calculation
' step. Hakparabirim is separate: it places a currency icon in column 3 of the selected row. Every
' method runs under On Error Resume Next, so a failing cell access is skipped and leaves that
' cell's previous content in place.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

#Region "hakediş kapak sayfaları"
    ''' <summary>
    ''' Works out the price-difference amount into (21,4). Row 1 gives the base amount ara1, and
    ''' ara3 is a ratio, either taken straight from row 3 or built as a weighted sum. The result is
    ''' ara1 × (20,4) × (ara3 − 1), floored at zero.
    ''' </summary>
    Public Sub Hakbirimmalfarkhesap()
        Dim toplam, ara1, ara2, ara3, ara4, endee As Double
        Dim durum As Byte = 1
        Dim durum2, durum3 As Byte
        durum2 = 6
        durum3 = 1
        On Error Resume Next
        With AxMSFlexGrid1
        ' Columns 3 and 4 of row 1 both receive column 1 minus column 2. If column 2 is not
        ' numeric they receive column 1 alone. If column 1 is not numeric, ara1 stays 0 and the
        ' cells keep their old text.
        If IsNumeric(.TextMatrix(1, 1)) And IsNumeric(.TextMatrix(1, 2)) Then '2.5
            ara1 = CDbl(.TextMatrix(1, 1)) - CDbl(.TextMatrix(1, 2))
            .TextMatrix(1, 3) = ara1.ToString("###,###,##0.##")
            .TextMatrix(1, 4) = ara1.ToString("###,###,##0.##")
        ElseIf IsNumeric(.TextMatrix(1, 1)) Then
            ara1 = CDbl(.TextMatrix(1, 1))
            .TextMatrix(1, 3) = CDbl(.TextMatrix(1, 1)).ToString("###,###,##0.##")
            .TextMatrix(1, 4) = CDbl(.TextMatrix(1, 1)).ToString("###,###,##0.##")
        End If
            ' Adds columns 1–4 of rows 6 and 8. The total is written with CStr rather than the
            ' grid format, so (9,4) has no thousands grouping.
            Do Until durum > 4
                If IsNumeric(.TextMatrix(6, durum)) Then
                toplam = toplam + CDbl(.TextMatrix(6, durum))
                End If
                If IsNumeric(.TextMatrix(8, durum)) Then
                toplam = toplam + CDbl(.TextMatrix(8, durum))
                End If
                durum = durum + 1
            Loop
            .TextMatrix(9, 4) = CStr(toplam)
        ' A numeric pair in row 3 overrides the weighted sum below; only when either cell is blank
        ' or non-numeric does the loop run.
        If IsNumeric(.TextMatrix(3, 2)) And IsNumeric(.TextMatrix(3, 4)) Then
            ara3 = CDbl(.TextMatrix(3, 4)) / CDbl(.TextMatrix(3, 2))
        Else
            durum = 1
            Do Until durum > 8
                ' The loop counts durum from 1 to 8. Passes 1–4 read row 6, columns 1–4, and
                ' passes 5–8 read row 8, columns 1–4. Each weight is multiplied by column 4 /
                ' column 2 of row 10+durum (rows 11–18), and terms with any non-numeric cell are
                ' skipped.
                If durum3 = 5 Then
                    durum2 = 8
                    durum3 = 1
                End If
                If IsNumeric(.TextMatrix(durum2, durum3)) And IsNumeric(.TextMatrix(10 + durum, 2)) And IsNumeric(.TextMatrix(10 + durum, 4)) Then
                    ara3 = ara3 + (CDbl(.TextMatrix(durum2, durum3)) * (CDbl(.TextMatrix(10 + durum, 4)) / CDbl(.TextMatrix(10 + durum, 2))))
                End If
                durum = durum + 1
                durum3 = durum3 + 1
            Loop
        End If
        If IsNumeric(.TextMatrix(20, 4)) Then
            ' Example: ara1 = 1000, (20,4) = 0.9 and ara3 = 1.2 give 1000 × 0.9 × 0.2 = 180.
            ara4=ara1 * CDbl(.TextMatrix(20, 4)) * (ara3 - 1)
        End If
        ' A ratio below 1 would give a negative amount, so it is shown as "0.00". If (20,4) is not
        ' numeric, ara4 stays 0 and the cell shows "0".
        If ara4 < 0 Then
            .TextMatrix(21, 4) = "0.00"
        Else
            .TextMatrix(21, 4) = ara4.ToString("###,###,##0.##")
        End If
        End With
    End Sub
    ''' <summary>
    ''' tamam picks the source layout in AxMSFlexGrid4. False reads the lower block, rows 33–38 and
    ''' 49–50. True reads the same row numbers that it writes.
    ''' </summary>
    Public Sub Hakbirimarkasayfam(tamam as boolean)
        Dim no As Byte
        On Error Resume Next
        With AxMSFlexGrid4
            If tamam=False Then
                ' Rows 8–13 of AxMSFlexGrid1 take rows 33–38 of AxMSFlexGrid4, an offset of 25, in
                ' columns 2 and 3.
                For no = 8 To 13
                    AxMSFlexGrid1.TextMatrix(no, 2) = .TextMatrix(no + 25, 2)
                    AxMSFlexGrid1.TextMatrix(no, 3) = .TextMatrix(no + 25, 3)
                Next
                ' A single source cell is repeated across row 24, columns 1–3, and row 25, columns
                ' 1–2.
                AxMSFlexGrid1.TextMatrix(24, 1) = .TextMatrix(49, 1)
                AxMSFlexGrid1.TextMatrix(24, 2) = .TextMatrix(49, 1)
                AxMSFlexGrid1.TextMatrix(24, 3) = .TextMatrix(49, 1)
                AxMSFlexGrid1.TextMatrix(25, 1) = .TextMatrix(50, 1)
                AxMSFlexGrid1.TextMatrix(25, 2) = .TextMatrix(50, 1)
            Else
                AxMSFlexGrid1.TextMatrix(1, 2) = .TextMatrix(1, 2)
                For no = 8 To 20
                    AxMSFlexGrid1.TextMatrix(no, 2) = .TextMatrix(no, 2)
                    AxMSFlexGrid1.TextMatrix(no, 3) = .TextMatrix(no, 3)
                Next
                AxMSFlexGrid1.TextMatrix(24, 1) = .TextMatrix(24, 1)
                AxMSFlexGrid1.TextMatrix(24, 2) = .TextMatrix(24, 1)
                AxMSFlexGrid1.TextMatrix(24, 3) = .TextMatrix(24, 1)
                AxMSFlexGrid1.TextMatrix(25, 1) = .TextMatrix(25, 1)
                AxMSFlexGrid1.TextMatrix(25, 2) = .TextMatrix(25, 1)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Builds the column-3 chain. Row 4 is row 2 plus row 3, row 7 is row 4 less row 6, and rows 8
    ''' and 11–13 are derived from row 7 using rates parsed from the text in column 2. Row 21 totals
    ''' rows 11–20, and row 22 is row 9 less that total.
    ''' </summary>
    Public Sub Hakbirimarkahesap()
        Dim toplam, ara1, ara2, ara3, ara4, ara5, ara6, ara7, endee As Double
        Dim durum As Byte
        Dim yazi1 As String = ""
        durum = 1
        On Error Resume Next
        With AxMSFlexGrid1
            If IsNumeric(.TextMatrix(2, 3)) And IsNumeric(.TextMatrix(3, 3)) Then
                .TextMatrix(4, 3) = (CDbl(.TextMatrix(2, 3)) + CDbl(.TextMatrix(3, 3))).ToString("###,###,##0.##")
            ElseIf IsNumeric(.TextMatrix(2, 3)) Then
                .TextMatrix(4, 3) = CDbl(.TextMatrix(2, 3)).ToString("###,###,##0.##")
            End If
            If IsNumeric(.TextMatrix(4, 3)) And IsNumeric(.TextMatrix(6, 3)) Then
                ara1 = CDbl(.TextMatrix(4, 3)) - CDbl(.TextMatrix(6, 3))
                .TextMatrix(7, 3) = ara1.ToString("###,###,##0.##")
            ElseIf IsNumeric(.TextMatrix(4, 3)) Then
                ara1 = CDbl(.TextMatrix(4, 3))
                .TextMatrix(7, 3) = ara1.ToString("###,###,##0.##")
            End If
            ' Reads the rate at the end of the label by testing ever longer suffixes until one is
            ' no longer numeric; the last numeric suffix is kept. Example: "KDV %18" passes "8"
            ' and "18", stops at "%18", and gives ara2 = 18. With ara1 = 1000, row 8 becomes 180
            ' and row 9 becomes 1180.
            If Len(Trim(.TextMatrix(8, 2))) > 0 Then
                Do While (IsNumeric(Strings.Right(Trim(.TextMatrix(8, 2)), durum))) Or yazi1 = ","
                    yazi1 = Strings.Right(Trim(.TextMatrix(8, 2)), durum)
                    durum = durum + 1
                Loop
                If IsNumeric(yazi1) Then
                    ara2 = CDbl(Trim(yazi1))
                End If
            End If
            .TextMatrix(8, 3) = ((ara1 * ara2) / 100).ToString("###,###,##0.##")
            If IsNumeric(.TextMatrix(8, 3)) Then
                .TextMatrix(9, 3) = (ara1 + CDbl(.TextMatrix(8, 3))).ToString("###,###,##0.##")
            Else
                .TextMatrix(9, 3) = ara1.ToString("###,###,##0.##")
            End If
            durum = 1
            yazi1 = ""
            If Len(Trim(.TextMatrix(11, 2))) > 0 Then
                Do While (IsNumeric(Strings.Right(Trim(.TextMatrix(11, 2)), durum))) Or yazi1 = ","
                    yazi1 = Strings.Right(Trim(.TextMatrix(11, 2)), durum)
                    durum = durum + 1
                Loop
                If IsNumeric(yazi1) Then
                    ara3 = CDbl(Trim(yazi1))
                End If
            End If
            ' Rows 11 and 12 are percentages of ara1 (row 7), not of row 9. A label with no
            ' trailing number gives 0.
            .TextMatrix(11, 3) = ((ara1 * ara3) / 100).ToString("###,###,##0.##")
            durum = 1
            yazi1 = ""
            If Len(Trim(.TextMatrix(12, 2))) > 0 Then
                Do While (IsNumeric(Strings.Right(Trim(.TextMatrix(12, 2)), durum))) Or yazi1 = ","
                    yazi1 = Strings.Right(Trim(.TextMatrix(12, 2)), durum)
                    durum = durum + 1
                Loop
                If IsNumeric(yazi1) Then
                    ara4 = CDbl(Trim(yazi1))
                End If
            End If
            .TextMatrix(12, 3) = ((ara1 * ara4) / 100).ToString("###,###,##0.##")
            durum = 1
            yazi1 = ""
            If Len(Trim(.TextMatrix(13, 2))) > 0 Then
                Do While (IsNumeric(Strings.Right(Trim(.TextMatrix(13, 2)), durum))) Or yazi1 = ","
                    yazi1 = Strings.Right(Trim(.TextMatrix(13, 2)), durum)
                    durum = durum + 1
                Loop
                If IsNumeric(yazi1) Then
                    ara5 = CDbl(Trim(yazi1))
                End If
            End If
            ' The number parsed from row 13's label is used as a plain multiplier of row 8, with
            ' no division by 100.
            If IsNumeric(.TextMatrix(8, 3)) Then
                .TextMatrix(13, 3) = (CDbl(.TextMatrix(8, 3)) * ara5).ToString("###,###,##0.##")
            End If
            ' Rows 11–20 are reformatted and summed. This includes rows 11–13 just computed and
            ' any values typed into rows 14–20.
            For durum = 11 To 20
                If IsNumeric(.TextMatrix(durum, 3)) Then
                    .TextMatrix(durum, 3) = CDbl(.TextMatrix(durum, 3)).ToString("###,###,##0.##")
                    ara6 = ara6 + CDbl(.TextMatrix(durum, 3))
                End If
            Next
            .TextMatrix(21, 3) = ara6.ToString("###,###,##0.##")
            ' Row 22 is G - H, row 9 less the deductions; a row 9 that is not numeric counts as 0.
            If IsNumeric(.TextMatrix(9, 3)) Then
                .TextMatrix(22, 3) = (CDbl(.TextMatrix(9, 3)) - ara6).ToString("###,###,##0.##")
            Else
                .TextMatrix(22, 3) = (0 - ara6).ToString("###,###,##0.##")
            End If
        End With
    End Sub
    Public Sub Hakparabirim()
        Dim durum As Byte
        On Error Resume Next
        ' semisye is read at index 1 when either of the two menu items is disabled, otherwise at
        ' index 0.
        If Not Birim_Hakarkasayfa.Enabled Or Not Birim_Kesinhesapfisi.Enabled Then
            durum = 1
        Else
            durum = 0
        End If
        With AxMSFlexGrid1
            ' TL or a blank symbol selects image 0, "$" selects 1 and "€" selects 2. Any other
            ' symbol leaves Girissifre.simgesay as it was.
            If semisye(durum) = "TL" Or Trim(semisye(durum)) = "" Then
                Girissifre.simgesay = 0
            ElseIf semisye(durum)="$" Then
                Girissifre.simgesay=1
            ElseIf semisye(durum)="€" Then
                Girissifre.simgesay=2
            End If
            ' The Cell* properties of the flex grid act on the current cell, so Row and Col are
            ' set first. The picture is cleared before the test so that a zero or non-numeric
            ' value loses its icon.
            .Row = .RowSel
            .Col = 3
            .CellPicture=Nothing
            If Val(.TextMatrix(.Row, 3)) <> 0 Then
                .Row = .RowSel
                .Col = 3
                .CellPicture = imageList1.Images.Item(Girissifre.simgesay)
                .CellPictureAlignment = 7
            End If
            End With
    End Sub
    ''' <summary>
    ''' When tamam is True, rows 2–6 of column 2 are first filled from AxMSFlexGrid2. The two row-18
    ''' cells are copied only if numeric, so an empty source keeps the existing value.
    ''' </summary>
    Public Sub Hakbirimkesfissayfam(tamam as boolean)
        Dim detay As Double
        Dim no, no1 As Byte
        no = 2
        On Error Resume Next
        If tamam Then
            With AxMSFlexGrid2
                AxMSFlexGrid1.TextMatrix(2, 2) = .TextMatrix(6, 2)
                AxMSFlexGrid1.TextMatrix(3, 2) = .TextMatrix(7, 2)
                If IsNumeric(.TextMatrix(18, 3)) Then
                    AxMSFlexGrid1.TextMatrix(4, 2) = .TextMatrix(18, 3)
                End If
                If IsNumeric(.TextMatrix(18, 4)) Then
                    AxMSFlexGrid1.TextMatrix(5, 2) = .TextMatrix(18, 4)
                End If
                AxMSFlexGrid1.TextMatrix(6, 2) = .TextMatrix(13, 2)
            End With
        End If
        With AxMSFlexGrid4
            For no1 = 3 To 10
                ' Source rows skip 4–5 and jump from 10 to 21. Target rows 3–10 of column 4
                ' therefore take AxMSFlexGrid4 rows 2, 3, 6, 7, 8, 9, 21 and 22 of column 3.
                If no = 4 Then
                    no = 6
                End If
                If no = 10 Then
                    no = 21
                End If
                AxMSFlexGrid1.TextMatrix(no1, 4) = .TextMatrix(no, 3)
                no = no + 1
            Next
            AxMSFlexGrid1.TextMatrix(12, 3) = .TextMatrix(20, 3)
            AxMSFlexGrid1.TextMatrix(12, 2) = .TextMatrix(20, 2)
            AxMSFlexGrid1.TextMatrix(13, 3) = .TextMatrix(16, 3)
            AxMSFlexGrid1.TextMatrix(13, 2) = .TextMatrix(16, 2)
            AxMSFlexGrid1.TextMatrix(14, 3) = .TextMatrix(15, 3)
            AxMSFlexGrid1.TextMatrix(14, 2) = .TextMatrix(15, 2)
            AxMSFlexGrid1.TextMatrix(15, 3) = .TextMatrix(19, 3)
            AxMSFlexGrid1.TextMatrix(15, 2) = .TextMatrix(19, 2)
            AxMSFlexGrid1.TextMatrix(16, 3) = .TextMatrix(17, 3)
            AxMSFlexGrid1.TextMatrix(16, 2) = .TextMatrix(17, 2)
            ' Row 17 is the sum of AxMSFlexGrid4 rows 11–14 and 18 in column 3, counting only
            ' numeric cells.
            For no = 11 To 14
                If IsNumeric(.TextMatrix(no, 3)) Then
                    detay = detay + CDbl(.TextMatrix(no, 3))
                End If
            Next
            If IsNumeric(.TextMatrix(18, 3)) Then
                detay = detay + CDbl(.TextMatrix(18, 3))
            End If
            AxMSFlexGrid1.TextMatrix(17, 3) = detay.ToString("###,###,##0.##")
            AxMSFlexGrid1.TextMatrix(18, 3) = .TextMatrix(21, 3)
        End With
    End Sub
    ''' <summary>
    ''' Copies columns 2 and 5 of rows 1–10 from AxMSFlexGrid3. Column 4 is copied only for rows 1–2
    ''' and 12–17, so rows 3–10 of column 4 keep their values.
    ''' </summary>
    Public Sub Hakbirimkesfissayfames()
        Dim no As Byte
        On Error Resume Next
        With AxMSFlexGrid3
            For no = 1 To 10
                AxMSFlexGrid1.TextMatrix(no, 2) = .TextMatrix(no, 2)
                AxMSFlexGrid1.TextMatrix(no, 5) = .TextMatrix(no, 5)
                If no < 3 Then  'pozno ve birimi.
                    AxMSFlexGrid1.TextMatrix(no, 4) = .TextMatrix(no, 4)
                End If
            Next
            For no = 12 To 17
                AxMSFlexGrid1.TextMatrix(no, 4) = .TextMatrix(no, 4)
            Next
            ' The value in column 1 of row 20 is repeated into columns 1–5 of the target row.
            For no = 1 To 5
                AxMSFlexGrid1.TextMatrix(20, no) = .TextMatrix(20, 1)
            Next
        End With
    End Sub
    Public Sub Hakbirimkesfishesapiki()
        Dim detay As Double
        Dim no As Byte
        On Error Resume Next
        With AxMSFlexGrid1
            For no = 3 To 4
                If IsNumeric(.TextMatrix(no, 4)) Then
                    detay = detay + CDbl(.TextMatrix(no, 4))
                End If
            Next
            ' Row 6 is the sum of rows 3 and 4 less row 5. When that sum is zero or negative, row
            ' 6 is left unchanged and row 8 is built from the old value.
            If detay > 0 And IsNumeric(.TextMatrix(5, 4)) Then
                .TextMatrix(6, 4) = (detay - CDbl(.TextMatrix(5, 4))).ToString("###,###,##0.##")
            ElseIf detay > 0 Then
                .TextMatrix(6, 4) = detay.ToString("###,###,##0.##")
            End If
            If IsNumeric(.TextMatrix(6, 4)) And IsNumeric(.TextMatrix(7, 4)) Then
                .TextMatrix(8, 4) = (CDbl(.TextMatrix(6, 4)) + CDbl(.TextMatrix(7, 4))).ToString("###,###,##0.##")
            ElseIf IsNumeric(.TextMatrix(6, 4)) Then
                .TextMatrix(8, 4) = CDbl(.TextMatrix(6, 4)).ToString("###,###,##0.##")
            End If
        End With
    End Sub
    Public Sub Hakbirimkesfishesap()
        Dim detay As Double
        Dim no As Byte
        On Error Resume Next
        With AxMSFlexGrid1
            ' Reformats rows 12–17 of column 3 and writes their sum to both (18,3) and (9,4).
            For no = 12 To 17
                If IsNumeric(.TextMatrix(no, 3)) Then
                    detay = detay + CDbl(.TextMatrix(no, 3))
                    .TextMatrix(no, 3) = CDbl(.TextMatrix(no, 3)).ToString("###,###,##0.##")
                End If
            Next
            .TextMatrix(18, 3) = detay.ToString("###,###,##0.##")
            .TextMatrix(9, 4) = detay.ToString("###,###,##0.##")
            ' Row 10 is row 8 less this total. Row 8 is produced by Hakbirimkesfishesapiki, so
            ' that method has to run first for row 10 to use a current value.
            If IsNumeric(.TextMatrix(8, 4)) And IsNumeric(.TextMatrix(9, 4)) Then
                .TextMatrix(10, 4) = (CDbl(.TextMatrix(8, 4)) - CDbl(.TextMatrix(9, 4))).ToString("###,###,##0.##")
            ElseIf IsNumeric(.TextMatrix(8, 4)) Then
                .TextMatrix(10, 4) = CDbl(.TextMatrix(8, 4)).ToString("###,###,##0.##")
            End If
        End With
    End Sub
#End Region
End Class
