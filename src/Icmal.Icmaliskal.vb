' Builds one combined list in AxMSFlexGrid2 from four saved tables of the current job, then ranks
' the rows by share and marks which ones to request. Icmaliskal pastes each file's converted text
' below the previous section and tags that section's rows in column 11. It blanks rows that have
' column 1 but no column 2, and uses the field yz1 to carry the first free row from one section to
' the next. After compacting, it computes each row's share of semis(8), sorts descending, and
' keeps running totals in column 9 and toph. It then labels rows in column 10 by the 80 percent
' cut.
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    Sub Icmaliskal()

        Dim dizi As String = ""

        ' Any runtime error jumps to Hata, which closes all four file numbers so a half-read file
        ' is not left open.
        On Error GoTo Hata

        Dim j As Integer, i As Byte

        With AxMSFlexGrid2

            If (Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purins.met")) <> "" Then
                FileOpen(4, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purins.met", OpenMode.Input, OpenAccess.Read)
                ' Each Input call overwrites dizi, so only the last field read is converted by
                ' Sayi_Yazi and pasted.
                While Not EOF(4)
                    Input(4, dizi)
                End While
                .Col = 0
                .Row = 1
                ' The selection runs from column 0 to the next-to-last column, so the last column
                ' stays outside the paste, and Clip fills that block from row 1 downward.
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = Sifre_reg.Sayi_Yazi(dizi)
                FileClose(4)

            End If

            dizi = ""

            ' Column 0 is cleared after each paste so the share column filled later starts empty.
            For j = 1 To .Rows - 1
                .TextMatrix(j, 0) = ""
            Next

            For j = 1 To .Rows - 1
                .TextMatrix(j, 11) = "ins"
                ' A row with column 1 text but no column 2 is blanked entirely. The first row with
                ' columns 1 to 3 empty ends the section, and its index goes to yz1 with its tag
                ' removed. If no such row exists, yz1 keeps its earlier value.
                If Trim(.TextMatrix(j, 1)) <> "" And Trim(.TextMatrix(j, 2)) = "" Then
                    For i = 1 To .Cols - 1
                        .TextMatrix(j, i) = ""
                    Next
                ElseIf Trim(.TextMatrix(j, 1)) = "" And Trim(.TextMatrix(j, 2)) = "" And Trim(.TextMatrix(j, 3)) = "" Then
                    yz1 = j
                    .TextMatrix(j, 11) = ""
                    Exit For
                End If
            Next

            ' Leaves 525 rows from yz1 down so the next file is pasted starting on this blank row;
            ' text beyond the grid's rows is not placed.
            .Rows = yz1 + 525

            If (Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purtes.met")) <> "" Then
                FileOpen(12, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purtes.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(12)
                    Input(12, dizi)
                End While
                .Col = 0
                .Row = yz1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = Sifre_reg.Sayi_Yazi(dizi)
                FileClose(12)

            End If

            dizi = ""

            For j = 1 To .Rows - 1
                .TextMatrix(j, 0) = ""
            Next

            ' Scanning starts at yz1 so earlier sections keep their tags and are not checked
            ' again.
            For j = yz1 To .Rows - 1
                .TextMatrix(j, 11) = "tes"
                If Trim(.TextMatrix(j, 1)) <> "" And Trim(.TextMatrix(j, 2)) = "" Then
                    For i = 1 To .Cols - 1
                        .TextMatrix(j, i) = ""
                    Next
                ElseIf Trim(.TextMatrix(j, 1)) = "" And Trim(.TextMatrix(j, 2)) = "" And Trim(.TextMatrix(j, 3)) = "" Then
                    yz1 = j
                    .TextMatrix(j, 11) = ""
                    Exit For
                End If
            Next

            .Rows = yz1 + 525

            If (Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purelk.met")) <> "" Then
                FileOpen(40, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purelk.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(40)
                    Input(40, dizi)
                End While
                .Col = 0
                .Row = yz1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = Sifre_reg.Sayi_Yazi(dizi)
                FileClose(40)

            End If

            dizi = ""

            For j = 1 To .Rows - 1
                .TextMatrix(j, 0) = ""
            Next

            For j = yz1 To .Rows - 1
                .TextMatrix(j, 11) = "elk"
                If Trim(.TextMatrix(j, 1)) <> "" And Trim(.TextMatrix(j, 2)) = "" Then
                    For i = 1 To .Cols - 1
                        .TextMatrix(j, i) = ""
                    Next
                ElseIf Trim(.TextMatrix(j, 1)) = "" And Trim(.TextMatrix(j, 2)) = "" And Trim(.TextMatrix(j, 3)) = "" Then
                    yz1 = j
                    .TextMatrix(j, 11) = ""
                    Exit For
                End If
            Next

            .Rows = yz1 + 525

            If (Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purris.met")) <> "" Then

                FileOpen(64, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purris.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(64)
                    Input(64, dizi)
                End While
                .Col = 0
                .Row = yz1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = Sifre_reg.Sayi_Yazi(dizi)
                FileClose(64)

            End If

            For j = 1 To .Rows - 1
                .TextMatrix(j, 0) = ""
            Next

            For j = yz1 To .Rows - 1
                .TextMatrix(j, 11) = "ris"
                If Trim(.TextMatrix(j, 1)) <> "" And Trim(.TextMatrix(j, 2)) = "" Then
                    For i = 1 To .Cols - 1
                        .TextMatrix(j, i) = ""
                    Next
                ElseIf Trim(.TextMatrix(j, 1)) = "" And Trim(.TextMatrix(j, 2)) = "" And Trim(.TextMatrix(j, 3)) = "" Then
                    .TextMatrix(j, 11) = ""
                    yz1 = j
                    Exit For
                End If
            Next

            ' After the last section the grid ends on its blank row yz1.
            .Rows = yz1 + 1

            'ortanın altındaki boş satırlar siliniyor

            For j = .Rows - 2 To 1 Step -1
                ' Going bottom-up keeps indices valid as RemoveItem shifts rows, and starting
                ' above the final row keeps that blank row as the end marker.
                If Trim(.TextMatrix(j, 1)) = "" And Trim(.TextMatrix(j, 2)) = "" And Trim(.TextMatrix(j, 3)) = "" Then
                    .RemoveItem(j)
                End If
            Next

            ' A yz1 below 2 leaves no data rows to rank.
            If yz1 < 2 Then
                Exit Sub
            End If

            For sira As Integer = 1 To .Rows - 1
                If Trim(.TextMatrix(sira, 2)) <> "" And IsNumeric(.TextMatrix(sira, 7)) Then
                    ' The share is column 7 divided by semis(8), only for rows with column 2 text
                    ' and a numeric column 7; for example, 250 over 1000 gives 0.2500.
                    .TextMatrix(sira, 0) = (CDbl(CDec(.TextMatrix(sira, 7))) / semis(8)).ToString("##0.0000")
                End If
            Next

            .Col = 0
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            ' Sort setting 4 orders the selected rows numerically descending, keyed from column 0,
            ' so the largest shares come first.
            .Sort = 4
            .Refresh()
            Dim toplam_agirlik As Double = 0
            Dim j_icma As Integer = 1
            toph = 0
            ' The loop stops before the final blank row. Column 9 gets the running total of
            ' shares, capped at 1, and toph gets the sum of column 7.
            Do Until j_icma = .Rows - 1
                If IsNumeric(.TextMatrix(j_icma, 0)) Then
                    toplam_agirlik = toplam_agirlik + CDbl(.TextMatrix(j_icma, 0))
                    If toplam_agirlik > 1 Then toplam_agirlik = 1
                End If
                If IsNumeric(.TextMatrix(j_icma, 7)) Then toph = toph + CDbl(.TextMatrix(j_icma, 7))
                .TextMatrix(j_icma, 9) = toplam_agirlik.ToString("##0.0000")
                j_icma = j_icma + 1
            Loop

            For j_icma = 1 To .Rows - 2
                If IsNumeric(.TextMatrix(j_icma, 9)) Then
                    If CDbl(.TextMatrix(j_icma, 9)) > 0.8 Then
                        .TextMatrix(j_icma, 10) = "İstenilmiyecek"
                    Else
                        .TextMatrix(j_icma, 10) = "İstenecek"
                    End If
                    ' The row whose running total first reaches or crosses 0.8 is still
                    ' "İstenecek". For example, totals 0.50, 0.75, 0.90 and 1.00 mark the first
                    ' three rows "İstenecek" and the last "İstenilmiyecek".
                    If j_icma > 1 Then
                        If CDbl(.TextMatrix(j_icma, 9)) >= 0.8 And CDbl(.TextMatrix(j_icma - 1, 9)) < 0.8 Then
                            .TextMatrix(j_icma, 10) = "İstenecek"
                        End If
                    End If
                End If
            Next j_icma
        End With
        Exit Sub
Hata:
        ' Closes every file number this routine may have opened, then shows the error text.
        FileClose(4, 12, 40, 64)
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub
End Class
