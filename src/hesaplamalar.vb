' Computes derived columns in an MSFlexGrid: per-row products of a column range split by sign into
' two columns, group subtotals and footers, cost estimates with work-group totals, two-sided
' differences, and percentage columns. Every routine reads and writes cell text through
' TextMatrix, and it multiplies strings by numbers through implicit conversion, which compiles
' only with Option Strict off. Each routine runs under On Error Resume Next, so a failing
' statement is skipped and the pass carries on. Several routines recognise rows by layout: what
' column 1 holds, whether column 2 is empty, or label text in column 6.
Imports AxMSFlexGridLib
Module hesaplamalar
    ''' <summary>
    ''' Works on the current row (.Row) only. The product starts at 1 and multiplies each numeric
    ''' cell from colbas to colson, skipping blank and text cells. a records whether any cell was
    ''' numeric, so an all-blank row clears both result columns instead of showing 1. Example: 2,
    ''' blank, -1.5 and 3 give -9, which goes to minha with tutar blanked. 2 and 0 give 0, which
    ''' goes to tutar because that test is &gt;= 0.
    ''' </summary>
    Public Function Yerhesap(ByVal msflex As AxMSFlexGrid, ByVal colbas As Byte, ByVal colson As Byte, ByVal minha As Byte, ByVal tutar As Byte) As Double

        'verilen kolonlardaki değerler çarpılarak bi sonuç bulunur.

        Dim a As Boolean = False
        ' Any runtime error after this point, such as a column index past the grid, skips only the
        ' failing statement.
        On Error Resume Next

        ' The function name serves as the running product until the final assignment replaces it.
        Yerhesap = 1
        With msflex
            Dim i As Byte

            For i = colbas To colson

                If IsNumeric(.TextMatrix(.Row, i)) Then a = True : Yerhesap = .TextMatrix(.Row, i) * Yerhesap

            Next
            'hesap sonucu borç yada alacağı ilgili kolonlara yazar.
            If Yerhesap < 0 And a = True Then
                .TextMatrix(.Row, tutar) = ""
                ' The opposite column is emptied first, so a row never shows a value in both
                ' columns.
                .TextMatrix(.Row, minha) = Math.Round(Yerhesap, 3)

            ElseIf Yerhesap >= 0 And a = True Then
                .TextMatrix(.Row, minha) = ""
                .TextMatrix(.Row, tutar) = Math.Round(Yerhesap, 3)

            Else
                .TextMatrix(.Row, minha) = ""
                .TextMatrix(.Row, tutar) = ""

            End If
        End With

        ' This overwrites the product, so callers always get -1 and must read the result from the
        ' grid.
        Yerhesap = -1

    End Function

    ''' <summary>
    ''' Runs the same per-row product as Yerhesap on every row between Row and RowSel, whichever end
    ''' of the selection is higher.
    ''' </summary>
    Public Function Metraj_hesap(ByVal msflex As AxMSFlexGrid, ByVal yntext As TextBox, ByVal colbas As Byte, ByVal colson As Byte, ByVal minha As Byte, ByVal tutar As Byte) As Double

        Dim bsln, btln As Integer

        ' While yntext is visible, the grid is left untouched and -1 is returned at once.
        If yntext.Visible = True Then Metraj_hesap = -1 : Exit Function

        On Error Resume Next

        With msflex
            ' Normalises the selection so the loop counts upward. A selection dragged upward has
            ' RowSel below Row.
            If .Row <= .RowSel Then
                bsln = .Row
                btln = .RowSel
            Else
                bsln = .RowSel
                btln = .Row
            End If
            Dim k As Integer
            For k = bsln To btln
                ' Reset for each row. The Dim with an initializer inside the loop also resets a to
                ' False on each pass, so one row's numbers never leak into the next.
                Metraj_hesap = 1
                Dim a As Boolean = False
                Dim i As Byte
                For i = colbas To colson

                    If IsNumeric(.TextMatrix(k, i)) Then a = True : Metraj_hesap = .TextMatrix(k, i) * Metraj_hesap

                Next


                If Metraj_hesap < 0 And a = True Then

                    .TextMatrix(k, tutar) = ""
                    .TextMatrix(k, minha) = Math.Round(Metraj_hesap, 3)
                ElseIf Metraj_hesap >= 0 And a = True Then

                    .TextMatrix(k, minha) = ""
                    .TextMatrix(k, tutar) = Math.Round(Metraj_hesap, 3)
                Else

                    .TextMatrix(k, minha) = ""
                    .TextMatrix(k, tutar) = ""

                End If
            Next
        End With
        ' Always -1 on this path as well.
        Metraj_hesap = -1

    End Function
    ''' <summary>
    ''' Runs the same computation over every row from 1 to Rows - 1, ignoring the selection. Row 0
    ''' is never written.
    ''' </summary>
    Public Function Metraj_hesaptt(ByVal msflex As AxMSFlexGrid, ByVal colbas As Byte, ByVal colson As Byte, ByVal minha As Byte, ByVal tutar As Byte) As Double

        On Error Resume Next


        With msflex
            Dim k As Integer, i As Byte
            For k = 1 To .Rows - 1

                Metraj_hesaptt = 1
                Dim a As Boolean = False
                For i = colbas To colson

                    If IsNumeric(.TextMatrix(k, i)) Then a = True : Metraj_hesaptt = .TextMatrix(k, i) * Metraj_hesaptt

                Next

                If Metraj_hesaptt < 0 And a = True Then

                    .TextMatrix(k, tutar) = ""
                    .TextMatrix(k, minha) = Math.Round(Metraj_hesaptt, 3)

                ElseIf Metraj_hesaptt >= 0 And a = True Then

                    .TextMatrix(k, minha) = ""
                    .TextMatrix(k, tutar) = Math.Round(Metraj_hesaptt, 3)

                Else

                    .TextMatrix(k, minha) = ""
                    .TextMatrix(k, tutar) = ""

                End If
            Next
        End With
        Metraj_hesaptt = -1

    End Function

    ''' <summary>
    ''' Recomputes two-column row products and writes group subtotals and a final footer. Columns 4
    ''' to 8 are multiplied into column 9 when negative or column 10 when positive. Column 11 gets
    ''' "." on heading rows and the subtotal sum on the last row of each numbered group. Sums left
    ''' over go into the row after the last row with content.
    ''' </summary>
    Public Sub Metraj_topla(ByVal msflex As AxMSFlexGrid)
        Dim toplamminha, toplamtutar As Double
        Dim b As Integer
        Dim sontoplamsatir As Integer
        Dim sifirvarmi As Boolean

        On Error Resume Next

        '-------------Yatay toplam işlemleri yapar.-------------------------
        With msflex
            For b = 1 To .Rows - 1
                'Toplam satırı yoksa

                If b < .Rows - 1 Then

                    'YATAY TOPLAM İŞLEMLERİ

                    If Trim(.TextMatrix(b, 11) <> "") Then


                        ' Only rows whose column 11 holds text when reached are recomputed, and
                        ' never the last grid row. A footer from an earlier pass has text there
                        ' and no numbers in columns 4 to 8, so it is blanked here and is not
                        ' counted as content.
                        .TextMatrix(b, 9) = "" : .TextMatrix(b, 10) = ""

                        'toplaması

                        Dim sifirvarmi2 As Boolean = False
                        Dim yatayhesap As Double = 1
                        Dim a As Byte = 4
                        Do
                            If IsNumeric(.TextMatrix(b, a)) Then sifirvarmi2 = True : yatayhesap = .TextMatrix(b, a) * yatayhesap
                            a += 1
                        Loop Until a > 8

                        ' Unlike Yerhesap, a product of exactly 0 falls to the Else branch and
                        ' clears both cells, because the positive test is > 0. Example: 5 and 0
                        ' leave columns 9 and 10 empty.
                        If yatayhesap < 0 And sifirvarmi2 = True Then
                            .TextMatrix(b, 10) = ""
                            .TextMatrix(b, 9) = Math.Round(yatayhesap, 3)

                        ElseIf yatayhesap > 0 And sifirvarmi2 = True Then
                            .TextMatrix(b, 9) = ""
                            .TextMatrix(b, 10) = Math.Round(yatayhesap, 3)

                        Else
                            .TextMatrix(b, 9) = ""
                            .TextMatrix(b, 10) = ""
                        End If

                    End If

                End If
                ' Column 11 is cleared on every row and only rewritten below, so markers and
                ' subtotals from an earlier pass disappear.
                .TextMatrix(b, 11) = ""
                If (Trim(.TextMatrix(b, 1)) <> "" And Not IsNumeric(.TextMatrix(b, 1))) Then

                    'Başlık satırındaki toplamları siler

                    Dim f As Byte

                    For f = 4 To 10

                        .TextMatrix(b, f) = ""

                    Next

                    .TextMatrix(b, 11) = "."

                End If
                ' Numeric text in column 1 opens a numbered group. sifirvarmi stays True until
                ' that group's subtotal is written, so continuation rows with an empty column 1
                ' are summed into it.
                If IsNumeric(.TextMatrix(b, 1)) Then sifirvarmi = True


                ' Added after the horizontal recompute, so each row contributes its fresh values.
                If Trim(.TextMatrix(b, 9)) <> "" And sifirvarmi = True Then toplamminha += .TextMatrix(b, 9)
                If Trim(.TextMatrix(b, 10)) <> "" And sifirvarmi = True Then toplamtutar += .TextMatrix(b, 10)

                If b < .Rows - 1 Then

                    ' A group's last row is the one followed by a row with text in column 1. Its
                    ' own values are already in the sums and are then replaced by the subtotals.
                    ' Example: row 1 is numbered with 5 in column 10, row 2 has 3, and row 3 is
                    ' numbered. Row 2 then gets 0, 8 and 8 in columns 9 to 11.
                    If Trim(.TextMatrix(b + 1, 1)) <> "" And sifirvarmi = True Then

                        .TextMatrix(b, 9) = toplamminha
                        .TextMatrix(b, 10) = toplamtutar

                        .TextMatrix(b, 11) = Math.Round(toplamtutar + toplamminha, 3)

                        toplamminha = 0
                        toplamtutar = 0
                        sifirvarmi = False


                    End If

                End If
                Dim c As Integer

                ' sontoplamsatir ends as the last row with text in any of columns 1 to 11 except
                ' column 3. Text in column 3 alone does not extend the range.
                For c = 1 To 11
                    If c = 3 Then Continue For
                    If Trim(.TextMatrix(b, c)) <> "" Then sontoplamsatir = b

                Next

            Next
            ' Clamped so the footer row sontoplamsatir + 1 stays inside the grid, in which case
            ' the last row itself receives the footer. When no row has content, sontoplamsatir
            ' stays 0 and no footer is written.
            If sontoplamsatir >= .Rows - 1 Then sontoplamsatir = .Rows - 2
            If sontoplamsatir > 0 Then
                .TextMatrix(sontoplamsatir + 1, 9) = Math.Round(toplamminha, 3)
                .TextMatrix(sontoplamsatir + 1, 10) = Math.Round(toplamtutar, 3)
                .TextMatrix(sontoplamsatir + 1, 11) = Math.Round(toplamtutar + toplamminha, 3)
            End If
        End With

    End Sub

    ''' <summary>
    ''' A single-column variant. Columns 5 to 9 are multiplied into column 10 for any sign, zero
    ''' included, when at least one cell is numeric. Group subtotals of column 10 go into column 11
    ''' of each group's last row. The leftover sum goes into column 11 of the row after the last
    ''' content row.
    ''' </summary>
    Public Sub Metraj_topladem(ByVal msflex As AxMSFlexGrid)
        Dim toplam As Double
        Dim b As Integer
        Dim sontoplamsatir As Integer
        Dim sifirvarmi As Boolean

        On Error Resume Next

        '-------------Yatay toplam işlemleri yapar.-------------------------
        With msflex
            For b = 1 To .Rows - 1
                'Toplam satırı yoksa

                If b < .Rows - 1 Then

                    'YATAY TOPLAM İŞLEMLERİ

                    If Trim(.TextMatrix(b, 11) <> "") Then


                        ' Same trigger as in Metraj_topla: only rows with text in column 11 at
                        ' this point, excluding the last row, are recomputed.
                        .TextMatrix(b, 10) = ""

                        'toplaması

                        Dim sifirvarmi2 As Boolean = False
                        Dim yatayhesap As Double = 1
                        Dim a As Byte = 5
                        Do

                            If IsNumeric(.TextMatrix(b, a)) Then sifirvarmi2 = True : yatayhesap = .TextMatrix(b, a) * yatayhesap

                            a += 1
                        Loop Until a > 9

                        If sifirvarmi2 = True Then
                            .TextMatrix(b, 10) = Math.Round(yatayhesap, 3)
                        Else
                            .TextMatrix(b, 10) = ""
                        End If
                    End If

                End If
                .TextMatrix(b, 11) = ""
                If (Trim(.TextMatrix(b, 1)) <> "" And Not IsNumeric(.TextMatrix(b, 1))) Then

                    'Başlık satırındaki toplamları siler

                    Dim f As Byte

                    For f = 4 To 10

                        .TextMatrix(b, f) = ""

                    Next

                    .TextMatrix(b, 11) = "."

                End If
                If IsNumeric(.TextMatrix(b, 1)) Then sifirvarmi = True


                If Trim(.TextMatrix(b, 10)) <> "" And sifirvarmi = True Then toplam += .TextMatrix(b, 10)

                If b < .Rows - 1 Then

                    If Trim(.TextMatrix(b + 1, 1)) <> "" And sifirvarmi = True Then

                        ' Only column 11 carries the subtotal here; the row's own column 10 value
                        ' stays.
                        .TextMatrix(b, 11) = Math.Round(toplam, 3)


                        toplam = 0

                        sifirvarmi = False


                    End If

                End If
                Dim c As Integer

                For c = 1 To 11
                    If c = 3 Then Continue For
                    If Trim(.TextMatrix(b, c)) <> "" Then sontoplamsatir = b

                Next

            Next
            ' Same clamp as in Metraj_topla, keeping the footer row inside the grid.
            If sontoplamsatir >= .Rows - 1 Then sontoplamsatir = .Rows - 2
            If sontoplamsatir > 0 Then
                .TextMatrix(sontoplamsatir + 1, 11) = Math.Round(toplam, 3)

            End If
        End With

    End Sub

    ''' <summary>
    ''' Writes the product of the numeric cells from colonbas to colonson into sonuc for each
    ''' selected row. c copies the running product only when a numeric cell is seen, so it is 0 both
    ''' when the row has no numbers and when the product is 0; either way the result cell is
    ''' emptied. Example: 4 and 2.5 give 10, while 4 and 0 give an empty cell.
    ''' </summary>
    Public Function GenelHesap(ByVal msflex As AxMSFlexGrid, ByVal colonbas As Byte, ByVal colonson As Byte, ByVal sonuc As Byte) As Double

        '--------------------------Genel Hesaplamalar Yapar----------------------------

        On Error Resume Next
        With msflex
            Dim a As Double
            Dim c As Double
            Dim d As Byte

            'kolonlardaki değerleri alır sonuçta verilern
            'colonsonucu kolonuna aktarır
            If .Row <= .RowSel Then



                Dim i As Integer
                For i = .Row To .RowSel

                    a = 1
                    c = 0

                    For d = colonbas To colonson


                        If IsNumeric(.TextMatrix(i, d)) Then a = .TextMatrix(i, d) * a : c = a

                    Next

                    If c <> 0 Then

                        .TextMatrix(i, sonuc) = Math.Round(a, 3)
                    Else
                        .TextMatrix(i, sonuc) = ""

                    End If
                Next

            ' The same loop with its bounds swapped, for a selection dragged upward.
            ElseIf .RowSel < .Row Then
                Dim i As Integer
                For i = .RowSel To .Row

                    a = 1
                    c = 0

                    For d = colonbas To colonson

                        If IsNumeric(.TextMatrix(i, d)) Then a = .TextMatrix(i, d) * a : c = a

                    Next

                    If c <> 0 Then
                        .TextMatrix(i, sonuc) = Math.Round(a, 3)
                    Else
                        .TextMatrix(i, sonuc) = ""

                    End If
                Next

            End If

        End With

        ' Always -1; the results live only in the grid.
        Return -1


    End Function
    ''' <summary>
    ''' Rebuilds a three-row footer with a percentage markup. Line amounts in column 7 are column 4
    ''' times column 6. "Toplam=" gets their sum, the "MÜT.KARI=" row gets karyuz percent of that
    ''' sum, and "GENEL TOPLAM=" gets the sum plus that share.
    ''' </summary>
    Public Sub Metraj_toplanaliz(ByVal msflex As AxMSFlexGrid, ByVal karyuz As Integer)


        On Error Resume Next

        Dim toplamm As Double

        Dim b As Integer
        With msflex
            For b = 1 To .Rows - 1

                ' This first pass removes the labels and values of any earlier footer, so repeated
                ' calls neither stack footers nor add old totals.
                If Trim(.TextMatrix(b, 6)) = "Toplam=" Or Trim(.TextMatrix(b, 6)) = "GENEL TOPLAM=" Then

                    .TextMatrix(b, 6) = ""
                    .TextMatrix(b, 7) = ""

                ElseIf Trim(.TextMatrix(b, 4)) = "MÜT.KARI=" Then

                    .TextMatrix(b, 4) = ""
                    .TextMatrix(b, 5) = ""
                    .TextMatrix(b, 6) = ""
                    .TextMatrix(b, 7) = ""

                ElseIf Trim(.TextMatrix(b, 5)) = "%" Then

                    .TextMatrix(b, 5) = ""
                    .TextMatrix(b, 6) = ""
                    .TextMatrix(b, 7) = ""

                End If

            Next

            ' The grid grows when needed so the three footer rows fit inside it. The footer goes
            ' right below the last row with text in columns 1 to 3; a grid without such a row gets
            ' none.
            For b = .Rows - 1 To 1 Step -1

                If Trim(.TextMatrix(b, 1)) <> "" Or Trim(.TextMatrix(b, 2)) <> "" Or Trim(.TextMatrix(b, 3)) <> "" Then
                    If b + 3 > .Rows - 1 Then .Rows = b + 4
                    .TextMatrix(b + 1, 6) = "Toplam="

                    .TextMatrix(b + 2, 4) = "MÜT.KARI="
                    .TextMatrix(b + 2, 5) = "%"
                    .TextMatrix(b + 2, 6) = karyuz

                    .TextMatrix(b + 3, 6) = "GENEL TOPLAM="


                    Exit For
                End If

            Next
            Dim yuzdevarmı As Double
            For b = 1 To .Rows - 1
                ' Footer rows fall to Else because column 4 holds a label or nothing, so their
                ' column 7 is blanked before summing. Column 6 is rewritten in the grouped format
                ' only on rows that are multiplied.
                If IsNumeric(.TextMatrix(b, 4)) And IsNumeric(.TextMatrix(b, 6)) Then

                    yuzdevarmı = .TextMatrix(b, 6)
                    toplamm = .TextMatrix(b, 4) * yuzdevarmı
                    .TextMatrix(b, 6) = yuzdevarmı.ToString("###,###,##0.##")
                    .TextMatrix(b, 7) = toplamm.ToString("###,###,##0.##")

                Else
                    .TextMatrix(b, 7) = ""

                End If

            Next
            toplamm = 0

            ' Keeps a running sum of column 7. The "Toplam=" row's own cell was blanked above, so
            ' nothing is counted twice before the label is reached.
            For b = 1 To .Rows - 1

                If IsNumeric(.TextMatrix(b, 7)) Then toplamm += .TextMatrix(b, 7)

                If .TextMatrix(b, 6) = "Toplam=" Then
                    .TextMatrix(b, 7) = toplamm.ToString("###,###,##0.##")
                    ' The percentage is read from column 6 of the row below, where karyuz was
                    ' placed. Example: a sum of 1000 with karyuz 18 gives 180, then 1180.
                    .TextMatrix(b + 1, 7) = (toplamm * .TextMatrix(b + 1, 6) / 100).ToString("###,###,##0.##")
                    .TextMatrix(b + 2, 7) = (toplamm + ((toplamm * .TextMatrix(b + 1, 6)) / 100)).ToString("###,###,##0.##")

                End If
            Next


        End With

    End Sub


    ''' <summary>
    ''' Computes a cost estimate. Column 7 becomes column 4 times column 6. Total labels are then
    ''' placed in column 6 for each work group, plus a final "GENEL TOPLAM=". Finally, group sums
    ''' and the grand sum are written beside those labels. A group heading has text in column 1, an
    ''' empty column 2 and "." in column 4. yazim picks the longer group label.
    ''' </summary>
    Public Function Keshesap(ByVal msflex As AxMSFlexGrid, Optional ByVal yazim As Boolean = False) As Double

        Dim yuzdevarmı As Double
        Dim isgrubu As String = ""
        Dim toplamm As Double
        Dim b As Integer
        Dim genel As Double
        On Error Resume Next
        With msflex

            'Keşif işlmelerini yapar

            'indirimsiz toplam hesaplar
            For b = 1 To msflex.Rows - 1
                ' Heading rows have "." in column 4, so their column 7 is blanked here and they
                ' add nothing to the sums.
                If IsNumeric(.TextMatrix(b, 4)) And IsNumeric(.TextMatrix(b, 6)) Then

                    yuzdevarmı = .TextMatrix(b, 6)
                    toplamm = .TextMatrix(b, 4) * yuzdevarmı
                    .TextMatrix(b, 7) = toplamm.ToString("###,###,##0.##")

                Else
                    .TextMatrix(b, 7) = ""

                End If
            Next
            ' indirimsiz processde indirimli alana geçer
            For b = 1 To .Rows - 2
                'iş grubu hariç işlerin toplamıdır.
                If Trim(.TextMatrix(b, 1)) <> "" And Trim(.TextMatrix(b, 2)) = "" And Trim(.TextMatrix(b, 4)) = "." Then
                    ' A heading after the first row receives, in its column 6, the total label of
                    ' the group before it. Both that label and the reset of isgrubu sit under If b
                    ' > 1, so the first heading gets no label.
                    If yazim = True Then
                        If b > 1 Then .TextMatrix(b, 6) = "(" & isgrubu & ") İŞ GRUBU TOPLAMI=" : isgrubu = ""

                    Else
                        If b > 1 Then .TextMatrix(b, 6) = "(" & isgrubu & ") TOPLAM=" : isgrubu = ""

                    End If


                ElseIf Trim(.TextMatrix(b, 1)) <> "" And Trim(.TextMatrix(b + 1, 1)) = "" Then

                    ' The content ends at the first row with text in column 1 whose next row has
                    ' an empty column 1. The last group's label goes one row below it and "GENEL
                    ' TOPLAM=" one row further. Without any heading, only "GENEL TOPLAM=" is
                    ' written. The loop stops at Rows - 2 so that b + 1 exists.
                    If isgrubu <> "" Then
                        If yazim = True Then
                            .TextMatrix(b + 1, 6) = "(" & isgrubu & ") İŞ GRUBU TOPLAMI="


                        Else
                            .TextMatrix(b + 1, 6) = "(" & isgrubu & ") TOPLAM="


                        End If
                        .TextMatrix(b + 2, 6) = "GENEL TOPLAM="


                    Else
                        .TextMatrix(b + 1, 6) = "GENEL TOPLAM="

                    End If

                    Exit For

                End If


                'iş grubu başlığını al

                If Trim(.TextMatrix(b, 1)) <> "" And Trim(.TextMatrix(b, 2)) = "" And Trim(.TextMatrix(b, 4)) = "." Then

                    ' The heading name is taken after the label above is written, so the heading
                    ' row first closes the previous group and then opens its own.
                    isgrubu = Trim(.TextMatrix(b, 1))

                End If

            Next
            toplamm = 0

            For b = 1 To .Rows - 1
                'topla



                If Trim(.TextMatrix(b, 7)) <> "" Then

                    ' Each non-empty column 7 value feeds both the group sum and the grand sum.
                    ' Label rows had column 7 blanked earlier, so written totals are not added
                    ' back.
                    toplamm += .TextMatrix(b, 7)
                    genel += .TextMatrix(b, 7)

                End If


                ' Any non-numeric column 6 text other than "GENEL TOPLAM=" counts as a group total
                ' label. It receives the sum since the previous label, and the sum restarts.
                ' Example: items of 100 and 250 followed by a labelled heading give 350 there.
                If Trim(.TextMatrix(b, 6)) <> "" And Not IsNumeric(.TextMatrix(b, 6)) And .TextMatrix(b, 6) <> "GENEL TOPLAM=" Then

                    .TextMatrix(b, 7) = toplamm.ToString("###,###,##0.##")
                    toplamm = 0


                End If

                ' Receives the sum of every line amount in the grid.
                If .TextMatrix(b, 6) = "GENEL TOPLAM=" Then .TextMatrix(b, 7) = genel.ToString("###,###,##0.##")

            Next
            ' Always -1; callers read the totals from the grid.
            Keshesap = -1
        End With

    End Function


    ''' <summary>
    ''' Compares two sets of figures. Column 10 becomes column 8 minus column 4, and column 11
    ''' becomes column 9 minus column 7, treating a missing side as zero. Item rows' columns 7, 9
    ''' and 11 are summed per group and overall. Subtotals go on group total rows and totals on the
    ''' first "GENEL TOPLAM=" row, where the pass stops.
    ''' </summary>
    Public Sub Mukayesehesap(ByVal msflex As AxMSFlexGrid)
        On Error Resume Next

        Dim b As Integer
        With msflex
            Dim yazilata As Double

            Dim yazilatagenel As Double

            Dim duztes As Double
            Dim genel As Double
            Dim toplamfark As Double

            For b = 1 To .Rows - 1

                ' A total row is either a heading after row 1 (text in column 1, empty column 2)
                ' or a row whose only text among columns 1, 2 and 6 is in column 6. Such rows are
                ' left out of the sums.
                Dim toplamsatiri As Boolean = (b > 1 And (Trim(.TextMatrix(b, 1)) <> "" And Trim(.TextMatrix(b, 2)) = "")) Or (Trim(.TextMatrix(b, 1)) = "" And Trim(.TextMatrix(b, 2)) = "" And Trim(.TextMatrix(b, 6)) <> "")
                If Not toplamsatiri And IsNumeric(.TextMatrix(b, 7)) Then yazilata += .TextMatrix(b, 7)
                If Not toplamsatiri And IsNumeric(.TextMatrix(b, 9)) Then duztes += .TextMatrix(b, 9)


                If IsNumeric(.TextMatrix(b, 8)) And IsNumeric(.TextMatrix(b, 4)) Then

                    ' Example: 12 in column 8 and 10 in column 4 give "2". Only 10 in column 4
                    ' gives "-10". If neither is numeric, column 10 keeps its old text.
                    .TextMatrix(b, 10) = (.TextMatrix(b, 8) - .TextMatrix(b, 4)).ToString("########0.###")

                ElseIf IsNumeric(.TextMatrix(b, 8)) And Not IsNumeric(.TextMatrix(b, 4)) Then
                    .TextMatrix(b, 10) = CDbl(.TextMatrix(b, 8)).ToString("########0.###")
                ElseIf Not IsNumeric(.TextMatrix(b, 8)) And IsNumeric(.TextMatrix(b, 4)) Then
                    .TextMatrix(b, 10) = ((.TextMatrix(b, 4)) * -1).ToString("########0.###")

                End If
                ' On total rows this difference uses columns 9 and 7 as they stand before this
                ' pass rewrites them below.
                If IsNumeric(.TextMatrix(b, 9)) And IsNumeric(.TextMatrix(b, 7)) Then

                    .TextMatrix(b, 11) = (.TextMatrix(b, 9) - .TextMatrix(b, 7)).ToString("###,###,##0.##")

                ElseIf IsNumeric(.TextMatrix(b, 9)) And Not IsNumeric(.TextMatrix(b, 7)) Then
                    .TextMatrix(b, 11) = CDbl(.TextMatrix(b, 9)).ToString("###,###,##0.##")
                ElseIf Not IsNumeric(.TextMatrix(b, 9)) And IsNumeric(.TextMatrix(b, 7)) Then
                    .TextMatrix(b, 11) = ((.TextMatrix(b, 7)) * -1).ToString("###,###,##0.##")

                End If


                If Not toplamsatiri And IsNumeric(.TextMatrix(b, 11)) Then toplamfark += .TextMatrix(b, 11)
                ' And binds tighter than Or, so this is the total-row test minus rows labelled
                ' "GENEL TOPLAM=". Each such row gets the subtotals gathered since the previous
                ' one, and those subtotals also feed the grand sums.
                If b > 1 And (Trim(.TextMatrix(b, 1)) <> "" And Trim(.TextMatrix(b, 2)) = "") Or (Trim(.TextMatrix(b, 1)) = "" And Trim(.TextMatrix(b, 2)) = "" And Trim(.TextMatrix(b, 6)) <> "" And Trim(.TextMatrix(b, 6)) <> "GENEL TOPLAM=") Then

                    .TextMatrix(b, 7) = yazilata.ToString("###,###,##0.##")

                    .TextMatrix(b, 9) = duztes.ToString("###,###,##0.##")

                    yazilatagenel += yazilata
                    yazilata = 0
                    genel += duztes
                    duztes = 0

                End If

                If Trim(.TextMatrix(b, 6)) = "GENEL TOPLAM=" Then

                    ' When no group subtotal is positive, the sums gathered since the last
                    ' subtotal are shown instead. The difference total is the same in both
                    ' branches.
                    If yazilatagenel > 0 Or genel > 0 Then
                        .TextMatrix(b, 7) = yazilatagenel.ToString("###,###,##0.##")
                        .TextMatrix(b, 9) = genel.ToString("###,###,##0.##")
                        .TextMatrix(b, 11) = toplamfark.ToString("###,###,##0.##")

                    Else
                        .TextMatrix(b, 7) = yazilata.ToString("###,###,##0.##")
                        .TextMatrix(b, 9) = duztes.ToString("###,###,##0.##")
                        .TextMatrix(b, 11) = toplamfark.ToString("###,###,##0.##")
                    End If

                    Exit For
                End If

            Next
        End With
    End Sub

    ''' <summary>
    ''' Sets column 6 to column 4 as a percentage of column 5, or empties it otherwise. Example: 25
    ''' and 200 give 12.5. A zero in column 5 raises no error, because the division is
    ''' floating-point; the cell gets the text of an infinite or NaN value.
    ''' </summary>
    Public Sub Hesapihal(ByVal msflex As AxMSFlexGrid)


        On Error Resume Next

        Dim isyuzdesi As Double
        With msflex
            Dim a As Integer
            For a = 1 To .Rows - 1
                If IsNumeric(.TextMatrix(a, 4)) And IsNumeric(.TextMatrix(a, 5)) Then
                    isyuzdesi = ((100 * (.TextMatrix(a, 4))) / .TextMatrix(a, 5))
                    .TextMatrix(a, 6) = isyuzdesi.ToString("###,###,##0.##")
                Else
                    .TextMatrix(a, 6) = ""
                End If


            Next

        End With
    End Sub

    ''' <summary>
    ''' Computes two chained percentages per row. Column 6 is computed as in Hesapihal but is left
    ''' unchanged when either input is not numeric. Column 8 then becomes column 6 as a percentage
    ''' of column 7. Example: 50 and 200 give 25, and with 50 in column 7, column 8 becomes 50.
    ''' </summary>
    Public Sub Hesapihalbrans(ByVal msflex As AxMSFlexGrid)


        On Error Resume Next

        Dim isyuzdesi As Double
        With msflex
            Dim a As Integer
            'Yaktaki hesaplar
            For a = 1 To .Rows - 1
                If IsNumeric(.TextMatrix(a, 4)) And IsNumeric(.TextMatrix(a, 5)) Then
                    isyuzdesi = ((100 * (.TextMatrix(a, 4))) / .TextMatrix(a, 5))
                    .TextMatrix(a, 6) = isyuzdesi.ToString("###,###,##0.##")

                End If

                ' Reads column 6 after the step above may have rewritten it, so column 8 follows
                ' the fresh value.
                If IsNumeric(.TextMatrix(a, 6)) And IsNumeric(.TextMatrix(a, 7)) Then
                    isyuzdesi = ((100 * (.TextMatrix(a, 6))) / .TextMatrix(a, 7))
                    .TextMatrix(a, 8) = isyuzdesi.ToString("###,###,##0.##")
                Else
                    .TextMatrix(a, 8) = ""
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Rows with text in column 2 are group items. A row with an empty column 2, or the end of the
    ''' grid, closes the group and writes the same percentage into column 6 of every item row in it:
    ''' the sum of column 4 times 100, divided by column 5.
    ''' </summary>
    Public Sub Hesapihalisgrub(ByVal msflex As AxMSFlexGrid)


        On Error Resume Next
        Dim hesap, hesap2 As Double
        With msflex
            Dim a As Integer
            For a = 1 To .Rows - 1

                'iş gruplarınıda hesapla
                'ara toplamları al
                If Trim(.TextMatrix(a, 2)) <> "" Then
                    If IsNumeric(.TextMatrix(a, 4)) Then
                        hesap += .TextMatrix(a, 4)
                    End If
                    If IsNumeric(.TextMatrix(a, 5)) Then
                        ' Column 5 is not summed; the last numeric value in the group is used.
                        ' Example: items with 10 and 30 in column 4 and a last column 5 of 200
                        ' each get 20.
                        hesap2 = .TextMatrix(a, 5)

                    End If

                End If
                'iş grubunu hesapla
                If Trim(.TextMatrix(a, 2)) = "" Then
                    ' Walks back from the row above the closer until it meets the previous row
                    ' with an empty column 2.
                    For b As Integer = a - 1 To 1 Step -1
                        If Trim(.TextMatrix(b, 2)) = "" Then Exit For

                        .TextMatrix(b, 6) = (hesap * 100 / hesap2).ToString("###,###,##0.##")
                    Next
                    hesap = 0 : hesap2 = 0

                    'iş grubunu hesapla
                End If
                ' The last row also closes a group, with the walk starting at that row itself. If
                ' that row already closed a group above, the walk stops at once because its column
                ' 2 is empty.
                If a = .Rows - 1 Then
                    For b As Integer = a To 1 Step -1




                        If Trim(.TextMatrix(b, 2)) = "" Then Exit For

                        .TextMatrix(b, 6) = (hesap * 100 / hesap2).ToString("###,###,##0.##")
                    Next
                    hesap = 0 : hesap2 = 0

                End If
            Next

        End With
    End Sub

    ''' <summary>
    ''' Works on fixed cells. (9, 4) becomes (9, 1) times (9, 3) divided by (9, 2), plus how far (7,
    ''' 3) exceeds (9, 1). Example: 1000 in (7, 3), 800 in (9, 1), 400 in (9, 2) and 100 in (9, 3)
    ''' give 200 + 200 = 400.
    ''' </summary>
    Public Sub HesapYakMGun(ByVal msflex As AxMSFlexGrid)


        On Error Resume Next

        With msflex
            Dim yakhesap, kalanhesap, Yenitoplam As Double
            'yakın maliyete soldan toplamı ekler ve yakın maliyeti gösterir
            If IsNumeric(.TextMatrix(7, 3)) And IsNumeric(.TextMatrix(9, 1)) And IsNumeric(.TextMatrix(9, 2)) And IsNumeric(.TextMatrix(9, 3)) Then
                ' CDbl makes this a numeric comparison; the raw cells are strings and would
                ' otherwise compare as text. When (9, 1) is larger, a message box is shown and
                ' yakhesap stays 0, so (9, 4) still gets the proportional part.
                If CDbl(.TextMatrix(7, 3)) >= CDbl(.TextMatrix(9, 1)) Then
                    yakhesap = .TextMatrix(7, 3) - .TextMatrix(9, 1)
                Else
                    MsgBox("Yaklaşık Maliyeti Aştınız.")
                End If

                kalanhesap = (.TextMatrix(9, 1) * .TextMatrix(9, 3)) / .TextMatrix(9, 2)
                .TextMatrix(9, 4) = (kalanhesap + yakhesap).ToString("###,###,##0.##")
            Else
                .TextMatrix(9, 4) = ""

            End If

            ' Reformatted only after it has been read, so the calculation above used its earlier
            ' text.
            If IsNumeric(.TextMatrix(9, 1)) Then
                Yenitoplam = .TextMatrix(9, 1)
                .TextMatrix(9, 1) = Yenitoplam.ToString("###,###,##0.##")

            End If

        End With
    End Sub
End Module
