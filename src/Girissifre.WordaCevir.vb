' Copies the rows of an MSFlexGrid into a table in a new Word document through late-bound COM
' automation. It saves the result as a .docx in a folder under My Documents and tells the user
' whether the save worked. The single routine starts Word, sets up the page, and adds a table of
' satir+1 rows by colon columns. It then sizes each column from the grid's widths and copies grid
' cells into the matching table cells. The kind of report is told apart by the exact value or the
' ending of dosya_yaz, and each kind has its own rules for which cells are written, merged and
' aligned. It depends on module-level state set elsewhere: the Word object variables, the folder
' name isinadi, the last grid row yz1, asisinadi, the currency choice simgesay and the progress
' form Form1.
Partial Module Girissifre

    'hakedis fiyatfarkı ile elektrik
    Public Sub Worda_Cevir(ByVal baslik_yaz As String, ByVal dosya_yaz As String, ByVal colon As Byte, ByVal satir As Integer, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid, ByVal ynform As Form, Optional fontum As Boolean = False)
        ' Width in points for one Word column; Option Strict is off, so the Double computed below
        ' is rounded into this Integer.
        Dim fatekstgenislik As Integer
        ' With this in force, a failing Word call or a cell index outside the table is skipped and
        ' the code carries on; only the result of the save is checked later.
        On Error Resume Next
        ' Creates My Documents\isinadi when it is missing, because SaveAs at the end writes into
        ' that folder.
        If Dir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi, FileAttribute.Directory) = "" Then MkDir(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi)

        Form1.Show()
        ' The bar takes the value n+1 in the row loop and yz1+2 after the loop, so it is full just
        ' before saving.
        Form1.ProgressBar1.Maximum = yz1 + 2
        ' Starts its own Word instance; everything below is late-bound, so member names are only
        ' checked at run time.
        objword = CreateObject("Word.Application")
        objdocument = objword.Documents.Add
        objselection = objword.Selection
        objselection.Font.Name = "Arial"
        objselection.Font.Size = 9
        ' Orientation 0 is portrait and 1 is landscape, so fontum chooses a landscape page; it
        ' also chooses the width correction below.
        If fontum = False Then
            objselection.PageSetup.Orientation = 0
        ElseIf fontum = True Then
            objselection.PageSetup.Orientation = 1
        End If


        ' Hesap fişi reports get no title paragraph; their title is written into the first table
        ' row instead (see the n = 1 branch further down). Each Right length equals the length of
        ' its suffix, so only a name ending in that text matches.
        If Microsoft.VisualBasic.Right(dosya_yaz, 29) = "_Birimfiyat_Hakediş_hesapfişi" Or Microsoft.VisualBasic.Right(dosya_yaz, 25) = "_Götürü_Hakediş_hesapfişi" Or Microsoft.VisualBasic.Right(dosya_yaz, 28) = "_Hakediş_kümülatif_hesapfişi" Then
        Else
            objselection.TypeText(baslik_yaz)
            objselection.TypeParagraph()
        End If

        ' The table goes in at the selection, which is after the title paragraph when one was
        ' typed.
        objrange = objselection.Range

        ' One row more than satir; grid row n lands in table row n+1, so yz1 in the row loop is
        ' expected not to exceed satir.
        objdocument.Tables.Add(objrange, satir + 1, colon)
        objtable = objdocument.Tables(1)
        ' Unit 6 is the whole story, so the selection moves past the new table before a trailing
        ' paragraph is added.
        objselection.EndKey(6)
        objselection.TypeParagraph()
        ' Print layout view; the margins below are in points.
        objdocument.ActiveWindow.View.Type = 3
        objdocument.PageSetup.LeftMargin = 25
        objdocument.PageSetup.RightMargin = 20
        objdocument.PageSetup.TopMargin = 30
        objdocument.PageSetup.BottomMargin = 30

        Dim g As Object = objdocument.Range.Tables(1)
        ' Summary (icmal) reports with four columns are printed without lines; every other table
        ' gets single inside and outside lines.
        If (dosya_yaz = "Götürü_Bedel_Icmal" Or dosya_yaz = "Birim_Fiyat_Teklif_Icmal" Or dosya_yaz = "Teklif_Fiyat_Icmal" Or dosya_yaz = "Pursantaj_Icmali" Or dosya_yaz = "Götürü_Bedel_Mukayeseli_Icmal" Or dosya_yaz = "Fiyat_Teklif_Mukayeseli_Icmal") And colon = 4 Then
            g.Borders.OutsideLineStyle = 0
            g.Borders.InsideLineStyle = 0
        Else
            g.Borders.OutsideLineStyle = 1
            g.Borders.InsideLineStyle = 1
        End If

        Dim gr As Graphics = ynform.CreateGraphics()
        Dim i As Byte
        For i = 1 To colon
            If fontum = False Then
                ' ColWidth is in twips: dividing by 1440 gives inches and multiplying by DpiX
                ' gives pixels, then 0.017 per twip is taken off. Example: a 1440-twip column at
                ' 96 DPI gives 96 - 24.48 = 71.52, stored as 72.
                fatekstgenislik = CInt((msflex.ColWidth(i) / 1440) * gr.DpiX) - msflex.ColWidth(i) * 0.017 'her 1 char 17 twip geliyor
            ElseIf fontum = True Then
                ' With fontum the deduction is 0.016 per twip, so the same 1440-twip column at 96
                ' DPI gives 96 - 23.04 = 72.96, stored as 73.
                fatekstgenislik = CInt((msflex.ColWidth(i) / 1440) * gr.DpiX) - msflex.ColWidth(i) * 0.016 'her 1 char 16 twip geliyor
            End If

            ' The second argument 0 sets this column's width without shifting the other columns.
            g.Columns(i).SetWidth(fatekstgenislik, 0)

        Next
        gr.Dispose()
        ' Colour index 0 is automatic, so the first row gets no fill colour.
        g.Rows(1).Cells.Shading.BackgroundPatternColorIndex = 0

        ' Grid row n goes to table row n+1; grid column 0 is never read, because the inner loop
        ' starts at 1.
        For n As Integer = 0 To yz1
            Form1.ProgressBar1.Value = n + 1
            If (Microsoft.VisualBasic.Right(dosya_yaz, 29) = "_Birimfiyat_Hakediş_hesapfişi" Or Microsoft.VisualBasic.Right(dosya_yaz, 25) = "_Götürü_Hakediş_hesapfişi" Or Microsoft.VisualBasic.Right(dosya_yaz, 28) = "_Hakediş_kümülatif_hesapfişi") Then
                ' For hesap fişi only table rows 1 to 19 are set to Arial 9 here.
                If n < 19 Then
                    g.Rows(n + 1).Range.Font.Name = "Arial"
                    g.Rows(n + 1).Range.Font.Size = 9
                End If
            Else
                g.Rows(n + 1).Range.Font.Name = "Arial"
                g.Rows(n + 1).Range.Font.Size = 9
            End If
            ' Merged spans follow one pattern. The text goes into the span's last column, and the
            ' merge runs only when i reaches that column. Continue For skips the other columns, so
            ' no grid text lands in them. Merging earlier would renumber the row's cells, and the
            ' later Cell(n+1, i) calls would miss.
            For i = 1 To colon

                If (dosya_yaz = "Götürü_Bedel_Icmal" Or dosya_yaz = "Birim_Fiyat_Teklif_Icmal" Or dosya_yaz = "Teklif_Fiyat_Icmal" Or dosya_yaz = "Pursantaj_Icmali" Or dosya_yaz = "Götürü_Bedel_Mukayeseli_Icmal" Or dosya_yaz = "Fiyat_Teklif_Mukayeseli_Icmal") Then
                    ' Both statements belong to the single-line If, so only grid row 6, columns 2
                    ' and 3, get a rule line instead of grid text; every other cell goes to the
                    ' shared write at sonum.
                    If (n = 6 And i = 2) Or (n = 6 And i = 3) Then g.Cell(n + 1, i).Range.InsertAfter("______________________") : Continue For
                    GoTo sonum
                End If

                If Microsoft.VisualBasic.Right(dosya_yaz, 27) = "_Birimfiyat_Hakediş_içsayfa" Or Microsoft.VisualBasic.Right(dosya_yaz, 23) = "_Götürü_Hakediş_içsayfa" Then
                    ' Table rows 16 and 17 become one centred cell holding grid column 5's text.
                    If n = 15 Or n = 16 Then
                        If i = 5 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 1
                            g.Cell(n + 1, 1).merge(g.Cell(n + 1, 5))

                        End If
                        Continue For
                    End If

                    ' Grid rows 17 to 19: column 1 goes through sonum, columns 2 to 4 become one
                    ' centred cell with column 4's text, and column 5 stays empty.
                    If (n = 17 Or n = 18 Or n = 19) And i > 1 Then
                        If i = 4 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 1
                            g.Cell(n + 1, 2).merge(g.Cell(n + 1, 4))

                        End If
                        Continue For
                    End If

                    ' Table row 21 is merged across all five columns and gets no text.
                    If n = 20 Then
                        If i = 5 Then g.Cell(n + 1, 1).merge(g.Cell(n + 1, 5))
                        Continue For
                    End If

                    ' Grid row 21 is handled like rows 17 to 19 above.
                    If n = 21 And i > 1 Then
                        If i = 4 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 1
                            g.Cell(n + 1, 2).merge(g.Cell(n + 1, 4))

                        End If
                        Continue For
                    End If
                    GoTo sonum
                End If

                If Microsoft.VisualBasic.Right(dosya_yaz, 25) = "_Birimfiyat_Hakediş_kapak" Or Microsoft.VisualBasic.Right(dosya_yaz, 21) = "_Götürü_Hakediş_kapak" Then
                    ' Removes all borders of the kapak table; this runs again on every pass.
                    g.Borders.Enable = False
                    ' The top row becomes one centred cell holding grid column 4's text.
                    If n = 0 Then
                        If i = 4 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 1
                            g.Cell(n + 1, 1).merge(g.Cell(n + 1, 4))

                        End If
                        Continue For
                    End If

                    ' Grid rows 4 to 15: column 1 goes through sonum, and columns 2 to 4 become
                    ' one left-aligned cell with column 4's text.
                    If n > 3 And n < 16 And i > 1 Then
                        If i = 4 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 0
                            g.Cell(n + 1, 2).merge(g.Cell(n + 1, 4))

                        End If
                        Continue For
                    End If
                    GoTo sonum

                End If

                If Microsoft.VisualBasic.Right(dosya_yaz, 30) = "_Birimfiyat_Hakediş_fiyatfarkı" Or Microsoft.VisualBasic.Right(dosya_yaz, 26) = "_Götürü_Hakediş_fiyatfarkı" Then
                    ' Grid rows 0 and 1: columns 1 and 2 go through sonum, and columns 3 and 4
                    ' become one centred cell.
                    If (n = 0 Or n = 1) And i > 2 Then
                        If i = 4 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 1
                            g.Cell(n + 1, 3).merge(g.Cell(n + 1, 4))

                        End If
                        Continue For
                    End If

                    ' These rows become one full-width centred cell holding grid column 4's text.
                    If n = 2 Or n = 4 Or n = 10 Or n = 19 Then
                        If i = 4 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 1
                            g.Cell(n + 1, 1).merge(g.Cell(n + 1, 4))

                        End If
                        Continue For
                    End If

                    ' Columns 1 to 3 merge into a cell holding column 3's text, and column 4 keeps
                    ' its own text; grid columns 1 and 2 are not copied.
                    If n = 9 Or n = 20 Or n = 21 Then
                        If i = 4 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, 3).Range.InsertAfter(Trim(msflex.TextMatrix(n, 3)))
                            g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 1
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 1
                            g.Cell(n + 1, 1).merge(g.Cell(n + 1, 3))

                        End If
                        Continue For
                    End If
                    GoTo sonum
                End If

                If Microsoft.VisualBasic.Right(dosya_yaz, 29) = "_Birimfiyat_Hakediş_arkasayfa" Or Microsoft.VisualBasic.Right(dosya_yaz, 25) = "_Götürü_Hakediş_arkasayfa" Then

                    ' A full-width, left-aligned cell holding grid column 3's text.
                    If n = 5 Or n = 10 Or n = 23 Or n = 24 Then
                        If i = 3 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 0
                            g.Cell(n + 1, 1).merge(g.Cell(n + 1, 3))

                        End If
                        Continue For
                    End If

                    ' Columns 2 and 3 are written and then columns 1 and 2 are merged, so the
                    ' merged cell shows column 2's text beside column 3.
                    If n = 25 Then
                        If i = 3 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, 2).Range.InsertAfter(Trim(msflex.TextMatrix(n, 2)))
                            g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 0
                            g.Cell(n + 1, i).Range.Paragraphs.Alignment = 0
                            g.Cell(n + 1, 1).merge(g.Cell(n + 1, 2))

                        End If
                        Continue For
                    End If
                    ' Every other arka sayfa row copies all three columns left-aligned and never
                    ' reaches sonum.
                    g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                    g.Cell(n + 1, 1).Range.Paragraphs.Alignment = 0
                    g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 0
                    g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 0

                    Continue For
                End If

                If Microsoft.VisualBasic.Right(dosya_yaz, 29) = "_Birimfiyat_Hakediş_hesapfişi" Or Microsoft.VisualBasic.Right(dosya_yaz, 25) = "_Götürü_Hakediş_hesapfişi" Or Microsoft.VisualBasic.Right(dosya_yaz, 28) = "_Hakediş_kümülatif_hesapfişi" Then
                    ' At i = 5 the title goes into Cell(1, 5), which is row 1 and not n+1, and row
                    ' 1 is merged across. The row already filled from grid row 0 becomes a single
                    ' heading cell. This runs before the label row below is written.
                    If n = 1 Then
                        If i = 5 Then
                            g.Cell(n, i).Range.InsertAfter(baslik_yaz)
                            g.Cell(n, 1).merge(g.Cell(n, i))
                        End If
                    End If

                    ' Table row 12, column 3 is left empty.
                    If n = 11 And i = 3 Then
                        Continue For
                    End If

                    ' Grid row 18 writes only column 2 into table row 19. Columns 1 and 5 are
                    ' merged downward from row 12 to row 19 as two tall cells. The n <> 18 tests
                    ' below keep the fall-through from writing or aligning this row again.
                    If n = 18 Then
                        If i = 2 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                        End If
                        If i = 1 Then g.Cell(12, i).merge(g.Cell(19, i))
                        If i = 5 Then g.Cell(12, i).merge(g.Cell(19, i))
                    End If

                    ' Grid rows 19 and 20 become one full-width cell holding column 5's text.
                    If n = 19 Or n = 20 Then
                        If i = 5 Then
                            g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                            g.Cell(n + 1, 1).merge(g.Cell(n + 1, i))
                        End If
                        Continue For
                    End If

                    ' Table row 2 is a fixed label row: labels in columns 1, 3 and 5, asisinadi
                    ' cut to 58 characters in column 2, and grid text only in column 4.
                    If n = 1 Then
                        If i = 1 Then g.Cell(n + 1, i).Range.InsertAfter("  İşin Adı:")
                        If i = 2 Then g.Cell(n + 1, i).Range.InsertAfter(Strings.Left(asisinadi, 58))
                        If i = 3 Then g.Cell(n + 1, i).Range.InsertAfter("Geçici Kabul İtibar Tarihi:")
                        If i = 4 Then g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                        If i = 5 Then g.Cell(n + 1, i).Range.InsertAfter("AÇIKLAMALAR")
                    Else
                        If n <> 18 Then g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                    End If
                    ' Alignment 0 is left and 1 is centre: two left columns, then three centred.
                    If n <> 18 Then
                        g.Cell(n + 1, 1).Range.Paragraphs.Alignment = 0
                        g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 0
                        g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 4).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 5).Range.Paragraphs.Alignment = 1
                    End If
                    Continue For
                End If
' Shared path: copies the cell, centres column 1, and sets other alignments by column count. A
' count not listed below leaves the other columns' alignment unchanged. The alignments are
' reapplied on every pass of i.
sonum:
                g.Cell(n + 1, i).Range.InsertAfter(Trim(msflex.TextMatrix(n, i)))
                g.Cell(n + 1, 1).Range.Paragraphs.Alignment = 1

                If colon = 2 Then
                    g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 0
                ElseIf colon = 3 Then
                    g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 0
                ElseIf colon = 4 Then
                    If dosya_yaz = "insaat_mahallistesi_2" Or dosya_yaz = "elektrik_mahallistesi_2" Or dosya_yaz = "tefris_mahallistesi_2" Or dosya_yaz = "tesisat_mahallistesi_2" Then
                        g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 0
                        g.Cell(n + 1, 4).Range.Paragraphs.Alignment = 0
                    ElseIf dosya_yaz = "Götürü_Bedel_Icmal" Or dosya_yaz = "Birim_Fiyat_Teklif_Icmal" Or dosya_yaz = "Teklif_Fiyat_Icmal" Or dosya_yaz = "Pursantaj_Icmali" Or dosya_yaz = "Götürü_Bedel_Mukayeseli_Icmal" Or dosya_yaz = "Fiyat_Teklif_Mukayeseli_Icmal" Then
                        ' For icmal grid rows 2 to 7 (not Pursantaj), a currency sign is appended
                        ' after column 4's text when column 3 reads as a positive number. simgesay
                        ' 0, 1 or 2 picks ₺, $ or €, and other values add nothing. Example: column
                        ' 3 "1500" with simgesay 1 adds "$" after the column 4 text.
                        If i = 4 And n < 8 And n > 1 And dosya_yaz <> "Pursantaj_Icmali" Then
                            If simgesay = 0 Then _
                                If Val(msflex.TextMatrix(n, 3)) > 0 Then g.Cell(n + 1, i).Range.InsertAfter("₺")
                            If simgesay = 1 Then _
                                    If Val(msflex.TextMatrix(n, 3)) > 0 Then g.Cell(n + 1, i).Range.InsertAfter("$")
                            If simgesay = 2 Then _
                                    If Val(msflex.TextMatrix(n, 3)) > 0 Then g.Cell(n + 1, i).Range.InsertAfter("€")
                        End If
                        g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 4).Range.Paragraphs.Alignment = 0
                    ElseIf Microsoft.VisualBasic.Right(dosya_yaz, 30) = "_Birimfiyat_Hakediş_fiyatfarkı" Or Microsoft.VisualBasic.Right(dosya_yaz, 26) = "_Götürü_Hakediş_fiyatfarkı" Then

                        g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 4).Range.Paragraphs.Alignment = 1
                    End If

                ElseIf colon = 5 Then
                    ' İçsayfa rows centre columns 2 to 5; other five-column tables leave column 3
                    ' left-aligned.
                    If Microsoft.VisualBasic.Right(dosya_yaz, 27) = "_Birimfiyat_Hakediş_içsayfa" Or Microsoft.VisualBasic.Right(dosya_yaz, 23) = "_Götürü_Hakediş_içsayfa" Then

                        g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 4).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 5).Range.Paragraphs.Alignment = 1
                    Else
                        g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 0
                        g.Cell(n + 1, 4).Range.Paragraphs.Alignment = 1
                        g.Cell(n + 1, 5).Range.Paragraphs.Alignment = 1
                    End If

                ElseIf colon = 7 Then

                    g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 0
                    g.Cell(n + 1, 4).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 5).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 6).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 7).Range.Paragraphs.Alignment = 1
                ElseIf colon = 9 Then
                    g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 0
                    g.Cell(n + 1, 4).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 5).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 6).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 7).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 8).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 9).Range.Paragraphs.Alignment = 1
                ElseIf colon = 10 Then
                    g.Cell(n + 1, 2).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 3).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 4).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 5).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 6).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 7).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 8).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 9).Range.Paragraphs.Alignment = 1
                    g.Cell(n + 1, 10).Range.Paragraphs.Alignment = 1
                End If
            Next

        Next
        ' For arka sayfa the first table row, filled from grid row 0, is removed after filling.
        If (Microsoft.VisualBasic.Right(dosya_yaz, 29) = "_Birimfiyat_Hakediş_arkasayfa" Or Microsoft.VisualBasic.Right(dosya_yaz, 25) = "_Götürü_Hakediş_arkasayfa") Then g.Rows(1).Delete()
        g = Nothing
        Form1.ProgressBar1.Value = yz1 + 2

        ' Clears errors left by the skipped calls above, so kayithata reflects only SaveAs.
        Err.Clear()
        objword.ActiveDocument.SaveAs(FileName:=My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & isinadi & "\" & dosya_yaz & ".docx")
        Dim kayithata As Boolean = (Err.Number <> 0)
        ' Word is closed and quit whatever the save result, so an unsaved document is discarded.
        Form1.Close()
        objdocument.Close()
        objword.Quit()

        objdocument = Nothing
        objword = Nothing
        ' Dropping the references and forcing a collection lets the runtime release the Word COM
        ' objects.
        GC.Collect()
        If kayithata Then
            MsgBox("Word belgesi kaydedilemedi.", MsgBoxStyle.Critical, "Word Belgesi Oluştur")
        Else
            MsgBox("'Belgeler'in içindeki: " & isinadi & " Klasörü içine kaydedildi.", MsgBoxStyle.Information, "Word Belgesi Oluştur")
        End If

    End Sub

End Module
