''' <summary>
''' Builds a paged print preview of another form's MSFlexGrid. Rows are copied page by page into the
''' local AxMSFlexGrid1, and the grid's rendered Picture is drawn under a two-line heading into a
''' bitmap that is shown in Pic. Flexizle must run first: it copies the layout, records the hidden
''' columns and fills the fields that Onizileri (next page) and Onizgeri (previous page) reuse. The
''' toolbar handlers pick the first visible source form from a fixed list and pass its grid to those
''' methods. yenirow holds each page's first source row so an earlier page can be rebuilt, and
''' sayfasay is the page number shown in TBox1.
''' </summary>
Public Class On_izleme_grid
    ''' <summary>
    ''' Indices of up to four source columns whose heading text is drawn in a background colour.
    ''' Those columns are left empty on every preview page; zero means no column.
    ''' </summary>
    Dim gizle11, gizle22, gizle33, gizle44 As Byte
    ''' <summary>
    ''' Running height of the page being built: the heading row plus each copied row, summed from
    ''' MSFlexGrid RowHeight values. It is passed to ConvertTwipsToPixel both to test the page limit
    ''' and to size the bitmap.
    ''' </summary>
    Dim topcol As Double
    ''' <summary>
    ''' Source row cursor shared by all three builders. After a page is built it holds the first
    ''' source row of the following page.
    ''' </summary>
    Dim ynirow As Integer
    ''' <summary>
    ''' Number of the page on screen, shown in TBox1. Flexizle and Onizileri increment it and
    ''' Onizgeri decrements it; it starts at 0 on a new instance, so the first page shows 1.
    ''' </summary>
    Dim sayfasay As Integer
    ''' <summary>
    ''' Width and height of the page bitmap in pixels. gwidth is fixed by orientation in Flexizle,
    ''' while hheight is recomputed for every page.
    ''' </summary>
    Dim gwidth, hheight As Integer
    ''' <summary>
    ''' Set by Onizgeri for grids with more than 99 columns. The next Onizileri call then keeps the
    ''' rows just built instead of building the following page, and clears the flag.
    ''' </summary>
    Dim gerile As Boolean
    ''' <summary>
    ''' Copies of Flexizle's hangi and mergemi arguments, reused by the paging methods for
    ''' Fixed_yazibuyuk and for the merge rules.
    ''' </summary>
    Dim hangisi, mergemimi As Byte
    ''' <summary>
    ''' Entry k holds the first source row of page k + 1. Flexizle adds 1 for page 1 and Onizileri
    ''' appends each new page, which lets Onizgeri look up where an earlier page starts.
    ''' </summary>
    Private ReadOnly yenirow As New ArrayList
    ''' <summary>
    ''' Heading box drawn above the grid. Its text and font come from the caller's box, and its
    ''' width decides where the heading wraps into a second line.
    ''' </summary>
    Private ReadOnly yenitext As New TextBox
    ''' <summary>
    ''' Builds and shows page 1 of the source grid msflex on form ynform, and stores the settings
    ''' the paging methods reuse. colson is the preview's column count and mergemi picks the merge
    ''' rules below. hangi is passed to Fixed_yazibuyuk unless it is 100 or more; the default 0 does
    ''' call it.
    ''' </summary>
    Sub Flexizle(ByVal ynform As Form, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid, ByVal yntext As TextBox, ByVal colson As Byte, ByVal mergemi As Byte, Optional ByVal hangi As Byte = 0)

        ' Under On Error Resume Next, a line that raises an error is skipped and execution goes on
        ' with the next line, so one bad cell or index does not stop the preview.
        On Error Resume Next
        hangisi = hangi
        mergemimi = mergemi

        ' Pic sits at 30, 45. The bitmap drawing near the end subtracts exactly these offsets, so
        ' moving Pic shifts which part of the grid picture is drawn.
        PictureBox1.Top = 35
        PictureBox1.Left = 5
        Pic.Top = 45
        Pic.Left = 30
        ' A fresh preview starts without the back-navigation flag, so the first Onizileri call
        ' builds the next page.
        gerile = False
        yenitext.Font = yntext.Font
        yenitext.ForeColor = yntext.ForeColor

        ' Multiline is needed so that GetLineFromCharIndex reports the heading's wrapped lines
        ' when the heading is split into two drawn lines.
        yenitext.Multiline = True
        yenitext.Width = yntext.Width
        yenitext.Height = yntext.Height
        yenitext.Text = yntext.Text

        ' Portrait and landscape swap the sizes of the window, frame and Pic, and gwidth sets the
        ' page bitmap width. In landscape the heading box is widened to 980, so it wraps later.
        If Sifre_reg.dikeymi = True Then
            Me.Width = 482
            Me.Height = 720
            PictureBox1.Width = 455
            PictureBox1.Height = 645
            Pic.Width = 418
            Pic.Height = 610
            gwidth = 740

        ElseIf Sifre_reg.dikeymi = False Then
            Me.Width = 680
            Me.Height = 535
            PictureBox1.Width = 645
            PictureBox1.Height = 455
            Pic.Width = 610
            Pic.Height = 418
            gwidth = 1046
            yenitext.Width = 980

        End If

        With AxMSFlexGrid1
            ' The preview grid is emptied first. Then the new column count and the source's fixed
            ' rows, colours, font and grid lines are applied.
            .Clear()
            .Cols = colson
            ' Room for the page's rows, as Onizileri and Onizgeri give it; .Rows = ynirow below
            ' cuts it to the rows copied.
            .Rows = 60

            ' Grids with 118 columns get two fixed rows, so source row 1 stays a heading row.
            ' Other grids copy the source's fixed row count.
            If .Cols = 118 Then
                .FixedRows = 2
            Else
                .FixedRows = msflex.FixedRows
            End If

            .FixedCols = msflex.FixedCols
            .BackColor = msflex.BackColor
            .BackColorFixed = msflex.BackColorFixed
            .Font = msflex.Font
            .ForeColor = msflex.ForeColor
            .ForeColorFixed = msflex.ForeColorFixed
            .GridLinesFixed = msflex.GridLinesFixed
            .GridLines = msflex.GridLines

            ' The named forms with mergemi 5 use MergeCells 1, any other non-zero mergemi uses 2,
            ' and 0 turns merging off. Which rows or columns actually merge is set by the MergeRow
            ' and MergeCol rules after the copy.
            If (ynform.Name = "Hakedis_kapak" Or ynform.Name = "Insaat_metraj" Or ynform.Name = "Tesisat_metraj" Or ynform.Name = "Elektrik_metraj" Or ynform.Name = "Tefris_metraj") And mergemimi = 5 Then
                .MergeCells = 1
            ElseIf mergemimi > 0 Then
                .MergeCells = 2
            Else : .MergeCells = 0
            End If

            ' topcol starts at the heading row's height, and each copied row's height is added to
            ' it in the loop below.
            .RowHeight(0) = msflex.RowHeight(0)
            topcol = msflex.RowHeight(0)
            Dim ii, i As Byte

            ' Column widths, alignments and row 0 text are copied one column at a time from the
            ' source, starting with column 0.
            For i = 0 To .Cols - 1
                .ColWidth(i) = msflex.ColWidth(i)
                .ColAlignment(i) = msflex.ColAlignment(i)
                .TextMatrix(0, i) = msflex.TextMatrix(0, i)

            Next i

            If hangi < 100 Then
                Fixed_yazibuyuk(AxMSFlexGrid1, hangi)
            End If

            ' Page 1 always starts at source row 1, which becomes the first entry of yenirow.
            ynirow = 1
            yenirow.Add(ynirow)

            ' Only gizle11 and gizle22 are reset here; the scan below fills the four slots in
            ' order.
            gizle11 = 0
            gizle22 = 0

            ' Checks the heading cell of every column from 1 on: row 2 for 118-column grids, row 1
            ' otherwise. A column is recorded when its text colour equals the back colour or the
            ' fixed back colour. The first match goes to gizle11, then gizle22, then gizle33, and
            ' any further matches overwrite gizle44. Example: hidden columns 3 and 7 give gizle11
            ' = 3 and gizle22 = 7. For Hakedis_kapak nothing is recorded.
            For ii = 1 To msflex.Cols - 1

                ' Setting Row and Col, with RowSel and ColSel on the same cell, selects exactly
                ' one cell, so CellForeColor below reads that cell's colour.
                If msflex.Cols = 118 Then
                    msflex.Row = 2
                Else
                    msflex.Row = 1
                End If
                msflex.Col = ii
                If msflex.Cols = 118 Then
                    msflex.RowSel = 2
                Else
                    msflex.RowSel = 1
                End If

                msflex.ColSel = ii

                If ynform.Name <> "Hakedis_kapak" Then
                    If msflex.CellForeColor = msflex.BackColor Or msflex.CellForeColor = msflex.BackColorFixed Then

                        If gizle33 > 0 Then
                            gizle44 = ii
                        ElseIf gizle22 > 0 Then
                            gizle33 = ii
                        ElseIf gizle11 > 0 Then
                            gizle22 = ii
                        ElseIf gizle11 = 0 Then
                            gizle11 = ii

                        End If
                    End If
                End If
            Next ii

            ' Copies source rows into the same row numbers of the preview until the page is full
            ' or yz1 is reached. Each cell is copied from column 1 on, except the hidden columns.
            For ynirow = 1 To yz1
                topcol += msflex.RowHeight(ynirow)
                .RowHeight(ynirow) = msflex.RowHeight(ynirow)

                For i = 1 To .Cols - 1

                    ' For a 3-column source, the first hidden column is left out only on even
                    ' rows, so odd rows still copy its text. In every other grid that column is
                    ' always left out.
                    If gizle11 > 0 And i = gizle11 Then
                        If msflex.Cols = 3 Then
                            If ynirow Mod 2 = 0 Then
                                Continue For
                            End If
                        Else
                            Continue For
                        End If
                    End If

                    If gizle22 > 0 And i = gizle22 Then Continue For
                    If gizle33 > 0 And i = gizle33 Then Continue For
                    If gizle44 > 0 And i = gizle44 Then Continue For

                    ' In 6-column metraj grids, column 5 is checked row by row. A cell drawn in a
                    ' background colour stays empty in the preview.
                    If i = 5 And .Cols = 6 Then

                        If ynform.Name = "Insaat_metraj" Or _
                        ynform.Name = "Tesisat_metraj" Or _
                        ynform.Name = "Elektrik_metraj" Or _
                        ynform.Name = "Tefris_metraj" Then

                            msflex.Col = 5
                            msflex.Row = ynirow
                            If msflex.CellForeColor = msflex.BackColor Or msflex.CellForeColor = msflex.BackColorFixed Then Continue For
                        End If
                    End If

                    ' Text goes to the same row and column as in the source, so skipped hidden
                    ' cells simply stay empty.
                    .TextMatrix(ynirow, i) = msflex.TextMatrix(ynirow, i)

                    ' When celpic is set, cell pictures are copied as well for the listed forms.
                    ' Which column carries a picture depends on the form and the column count.
                    If celpic = True Then

                        If ynform.Name = "Icmal" Or _
                        ynform.Name = "Artan_imalat" Or _
                        ynform.Name = "Hakedis_kapak" Or _
                        ynform.Name = "Insaat_metraj" Or _
                        ynform.Name = "Tesisat_metraj" Or _
                        ynform.Name = "Elektrik_metraj" Or _
                        ynform.Name = "Tefris_metraj" Then

                            ' For the last column, Icmal and Artan_imalat align the picture with
                            ' 1, while the metraj forms and a 4-column Hakedis_kapak use 7.
                            If i = msflex.Cols - 1 And (ynform.Name = "Icmal" Or _
                            ynform.Name = "Artan_imalat" Or _
                            (ynform.Name = "Hakedis_kapak" And .Cols = 4) Or _
                            ynform.Name = "Insaat_metraj" Or _
                            ynform.Name = "Tesisat_metraj" Or _
                            ynform.Name = "Elektrik_metraj" Or _
                            ynform.Name = "Tefris_metraj") Then


                                ' CellPicture works on the current cell, so both grids are pointed
                                ' at the same row and column before the picture is copied.
                                .Row = ynirow
                                .Col = .Cols - 1
                                msflex.Row = ynirow
                                msflex.Col = msflex.Cols - 1
                                .CellPicture = msflex.CellPicture

                                If ynform.Name = "Icmal" Or _
                                ynform.Name = "Artan_imalat" Then
                                    .CellPictureAlignment = 1

                                Else : .CellPictureAlignment = 7
                                End If

                            ElseIf i = msflex.Cols - 2 And (ynform.Name = "Hakedis_kapak" And .Cols = 6) Then
                                ' A 6-column Hakedis_kapak carries its picture in the
                                ' second-to-last column instead.
                                .Row = ynirow
                                .Col = .Cols - 2
                                msflex.Row = ynirow
                                msflex.Col = msflex.Cols - 2
                                .CellPicture = msflex.CellPicture

                                .CellPictureAlignment = 7

                            ElseIf colson = 118 And i >= 4 And ynirow = 1 And (ynform.Name = "Insaat_metraj" Or _
                                 ynform.Name = "Tesisat_metraj" Or _
                                 ynform.Name = "Elektrik_metraj" Or _
                                 ynform.Name = "Tefris_metraj") Then

                                ' In 118-column metraj grids, row 1 shows a picture from column 4
                                ' on. Its text is cleared so that only the picture remains.
                                .Row = 1
                                .Col = i
                                msflex.Row = 1
                                msflex.Col = i
                                .TextMatrix(1, i) = ""
                                .CellPicture = msflex.CellPicture
                                .CellPictureAlignment = 1


                            End If
                        End If

                    End If
                Next i

                ' Page break test, with 1030 as the portrait limit. If the converted height equals
                ' the limit, this row ends the page and ynirow moves past it. If it exceeds the
                ' limit, the row's height is taken back out of topcol and ynirow stays on it, so
                ' it opens the next page, and .Rows = ynirow below drops it here. Example: an
                ' overflow at row 28 gives Rows = 28, which keeps rows 0 to 27. Landscape uses
                ' 740.
                If dikeymi Then
                    If ConvertTwipsToPixel(ynform, topcol, False) = 1030 Then
                        ynirow += 1
                        Exit For
                    ElseIf ConvertTwipsToPixel(ynform, topcol, False) > 1030 Then
                        topcol -= msflex.RowHeight(ynirow)
                        Exit For
                    End If
                ElseIf Not dikeymi Then
                    If ConvertTwipsToPixel(ynform, topcol, False) = 740 Then
                        ynirow += 1
                        Exit For
                    ElseIf ConvertTwipsToPixel(ynform, topcol, False) > 740 Then
                        topcol -= msflex.RowHeight(ynirow)
                        Exit For
                    End If
                End If

            Next ynirow


            ' Form-specific MergeRow lists for the chosen mergemi. The row numbers are preview
            ' rows, which on page 1 match the source rows. Hakedis_kapak 2 and 3 also switch some
            ' rows off explicitly, and the rules for mergemi 5 merge columns too.
            If ynform.Name = "Icmal" And mergemimi = 1 Then
                .MergeRow(1) = True
                .MergeRow(2) = True
                .MergeRow(3) = True
                .MergeRow(4) = True
                .MergeRow(5) = True
            ElseIf ynform.Name = "Icmal" And mergemimi = 2 Then
                .MergeRow(1) = True
            ElseIf ynform.Name = "Artan_imalat" And mergemimi = 1 Then
                .MergeRow(0) = True
                .MergeRow(1) = True
                .MergeRow(25) = True
                .MergeRow(26) = True
                .MergeRow(27) = True
            ElseIf ynform.Name = "Artan_imalat" And mergemimi = 2 Then
                .MergeRow(0) = True
                .MergeRow(1) = True
                .MergeRow(2) = True
                .MergeRow(3) = True
                .MergeRow(4) = True
                .MergeRow(10) = True
                .MergeRow(11) = True
                .MergeRow(16) = True
                .MergeRow(17) = True
                .MergeRow(18) = True
                .MergeRow(19) = True
            ElseIf (ynform.Name = "Birimfiy_teklifhakedis" Or ynform.Name = "Insaat_metraj") And mergemimi = 1 Then
                .MergeRow(1) = True
                .MergeRow(4) = True
                .MergeRow(10) = True
                .MergeRow(11) = True
                .MergeRow(12) = True
                .MergeRow(13) = True
                .MergeRow(14) = True
                .MergeRow(15) = True
                .MergeRow(16) = True
                .MergeRow(19) = True
                .MergeRow(25) = True
                .MergeRow(26) = True
                .MergeRow(27) = True
                .MergeRow(28) = True
                .MergeRow(29) = True
                .MergeRow(30) = True
            ElseIf ynform.Name = "Hakedis_kapak" And mergemimi = 1 Then
                .MergeRow(15) = True
                .MergeRow(16) = True
                .MergeRow(17) = True
                .MergeRow(18) = True
                .MergeRow(19) = True
                .MergeRow(20) = True
                .MergeRow(21) = True
            ElseIf ynform.Name = "Hakedis_kapak" And mergemimi = 2 Then
                .MergeRow(0) = True
                .MergeRow(4) = True
                .MergeRow(5) = True
                .MergeRow(6) = True
                .MergeRow(7) = True
                .MergeRow(8) = True
                .MergeRow(9) = True
                .MergeRow(10) = True
                .MergeRow(11) = True
                .MergeRow(12) = True
                .MergeRow(13) = True
                .MergeRow(14) = True
                .MergeRow(15) = True
                .MergeRow(16) = True
                For ii = 18 To 27
                    .MergeRow(ii) = False
                Next

            ElseIf ynform.Name = "Hakedis_kapak" And mergemimi = 3 Then
                .MergeRow(0) = True
                .MergeRow(1) = True
                .MergeRow(2) = True
                .MergeRow(4) = True
                .MergeRow(5) = False
                .MergeRow(6) = False
                .MergeRow(7) = False
                .MergeRow(8) = False
                .MergeRow(9) = True
                .MergeRow(10) = True
                .MergeRow(11) = False
                .MergeRow(12) = False
                .MergeRow(13) = False
                .MergeRow(14) = False
                .MergeRow(15) = False
                .MergeRow(16) = False
                .MergeRow(17) = False
                .MergeRow(18) = False
                .MergeRow(19) = True
                .MergeRow(20) = True
                .MergeRow(21) = True
            ElseIf ynform.Name = "Hakedis_kapak" And mergemimi = 4 Then
                .MergeRow(5) = True
                .MergeRow(10) = True
                .MergeRow(23) = True
                .MergeRow(24) = True
                .MergeRow(25) = True

            ElseIf ynform.Name = "Hakedis_kapak" And mergemimi = 5 Then
                .MergeRow(11) = True
                .MergeRow(12) = True
                .MergeRow(13) = True
                .MergeRow(14) = True
                .MergeRow(15) = True
                .MergeRow(16) = True
                .MergeRow(17) = True
                .MergeRow(18) = True
                .MergeRow(19) = True
                .MergeRow(20) = True
                .MergeCol(1) = True
                .MergeCol(5) = True

            ElseIf (ynform.Name = "Insaat_metraj" Or _
                ynform.Name = "Tesisat_metraj" Or _
                ynform.Name = "Elektrik_metraj" Or _
                ynform.Name = "Tefris_metraj") And mergemimi = 5 Then
                .MergeCol(5) = True
                .MergeCol(6) = True
            End If

            ' Cuts the grid to this page's rows. If no break happened, the For loop leaves ynirow
            ' at yz1 + 1, so every row from 0 to yz1 stays.
            .Rows = ynirow

        End With

        sayfasay += 1
        TBox1.Text = sayfasay

        ' The bitmap height is the page's grid height in pixels plus 34 for the heading band: text
        ' lines at y 0 and 16 and the rule at 32.
        hheight = ConvertTwipsToPixel(ynform, topcol, False) + 34

        If dikeymi = True Then
            ' Pic is shrunk in proportion to how much of a full page is used. Portrait treats 1080
            ' pixels as a full page at Pic height 610. With hheight 574 the loss is (1080 - 574) *
            ' 610 / 1080 ≈ 285.8, so Pic goes from 610 to about 324. Landscape maps 774 to 418.
            Pic.Height -= (1080 - hheight) * 610 / 1080

        ElseIf Not dikeymi Then

            Pic.Height -= (774 - hheight) * 418 / 774

        End If

        ' The picture is taken after .Rows was cut, so it shows only this page's rows. The bitmap
        ' below is cropped from it.
        Pag.Image = AxMSFlexGrid1.Picture

        ' bm1 is the page image; the heading text, a rule and the grid picture are drawn onto it
        ' in that order.
        Dim bm1 As Bitmap = New Bitmap(gwidth, hheight)

        ' The brush and font are rebuilt from the heading box and released once drawing is done.
        Dim brush As New SolidBrush(yenitext.ForeColor)
        Dim yazifont As New Font(yenitext.Font.Name, yenitext.Font.Size)

        Using g1 As Graphics = Graphics.FromImage(bm1)

            g1.Clear(Color.White)

            Dim ii As Integer = Len(yenitext.Text)
            Dim sayfa1 As Integer
            Dim cizgivar As Byte

            ' Finds the first character on the second line of the heading. GetLineFromCharIndex
            ' counts wrapped lines too, so the split depends on the box width; it is taken from
            ' the first character's line, as Mono counts lines from 1. Example: "ABC" +
            ' CrLf + "DE" gives sayfa1 = 5; the first line takes 4 characters and the second
            ' starts at 5. With a single line the loop ends with sayfa1 at Len + 1, so the first
            ' selection takes the whole text and the second DrawString is skipped.
            For sayfa1 = 0 To ii
                cizgivar = yenitext.GetLineFromCharIndex(sayfa1) - yenitext.GetLineFromCharIndex(0)
                If cizgivar = 1 Then
                    Exit For
                End If
            Next sayfa1

            yenitext.SelectionStart = 0

            yenitext.SelectionLength = sayfa1 - 1
            g1.DrawString(yenitext.SelectedText, yazifont, brush, 0, 0)

            ' The second part is drawn 16 pixels lower only when a second line was found, and
            ' everything after the split is drawn as one string.
            If cizgivar = 1 Then

                yenitext.SelectionStart = sayfa1
                yenitext.SelectionLength = Len(yenitext.Text) - sayfa1
                g1.DrawString(yenitext.SelectedText, yazifont, brush, 0, 16)

            End If

            ' A black rule under the heading at y 32, spanning the page width for the current
            ' orientation.
            Dim myPen As Pen = New Pen(Drawing.Color.Black)

            If dikeymi = True Then

                g1.DrawLine(myPen, 0, 32, 740, 32)

            Else
                g1.DrawLine(myPen, 0, 32, 1045, 32)

            End If
            myPen.Dispose()

            ' DrawImage takes the destination rectangle first. So srcRect is where the grid
            ' picture lands, at y 34 under the heading, and destRect selects the part of Pag.Image
            ' to draw. Pic.Left - 30 and Pic.Top - 45 are 0 while Pic stays where it was placed,
            ' so the picture is taken from its top-left corner. Because the bitmap is hheight
            ' tall, exactly hheight - 34 pixels of grid fit below the heading.
            Dim destRect As New Rectangle(Pic.Left - 30, Pic.Top - 45, gwidth, hheight)
            Dim srcRect As New Rectangle(0, 34, gwidth, hheight)
            g1.DrawImage(Pag.Image, srcRect, destRect, GraphicsUnit.Pixel)

        End Using
        ' The Using block has already disposed g1; the brush and font are released here.
        brush.Dispose()
        yazifont.Dispose()

        Pic.Image = bm1

        Pic.Visible = True


        ' Wide grids are shown in column bands. After page 1 is rendered, LeftCol moves to the
        ' second band (42 for 118 columns, 37 for 101), so the next Onizileri call shows that band
        ' of the same rows.
        If AxMSFlexGrid1.Cols = 118 Then
            AxMSFlexGrid1.LeftCol = 42
        ElseIf AxMSFlexGrid1.Cols = 101 Then
            AxMSFlexGrid1.LeftCol = 37
        End If

    End Sub

    ''' <summary>
    ''' Next-page button. The first visible form in this fixed order supplies the grid. The
    ''' preview's own heading box is passed, so every page reuses the heading that Flexizle copied.
    ''' </summary>
    Private Sub ToolStripsayfaileri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripsayfaileri.Click

        On Error Resume Next
        If Insaat_metraj.Visible = True Then
            Onizileri(Insaat_metraj, Insaat_metraj.AxMSFlexGrid1, yenitext)
        ElseIf Elektrik_metraj.Visible = True Then
            Onizileri(Elektrik_metraj, Elektrik_metraj.AxMSFlexGrid1, yenitext)
        ElseIf Tesisat_metraj.Visible = True Then
            Onizileri(Tesisat_metraj, Tesisat_metraj.AxMSFlexGrid1, yenitext)
        ElseIf Tefris_metraj.Visible = True Then
            Onizileri(Tefris_metraj, Tefris_metraj.AxMSFlexGrid1, yenitext)
        ElseIf Icmal.Visible = True Then
            Onizileri(Icmal, Icmal.AxMSFlexGrid1, yenitext)
        ElseIf Analiz.Visible = True Then
            Onizileri(Analiz, Analiz.AxMSFlexGrid1, yenitext)
        ElseIf Artan_imalat.Visible = True Then
            Onizileri(Artan_imalat, Artan_imalat.AxMSFlexGrid1, yenitext)
        ElseIf Anahtar_hakedis.Visible = True Then
            Onizileri(Anahtar_hakedis, Anahtar_hakedis.AxMSFlexGrid1, yenitext)
        ElseIf Birimfiy_teklifhakedis.Visible = True Then
            Onizileri(Birimfiy_teklifhakedis, Birimfiy_teklifhakedis.AxMSFlexGrid1, yenitext)
        ElseIf Hakedis_kapak.Visible = True Then
            Onizileri(Hakedis_kapak, Hakedis_kapak.AxMSFlexGrid1, yenitext)
        End If

    End Sub

  
    ''' <summary>
    ''' Previous-page button, using the same form order as the next-page button.
    ''' </summary>
    Private Sub ToolStripsayfageri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripsayfageri.Click

        On Error Resume Next

        If Insaat_metraj.Visible = True Then
            Onizgeri(Insaat_metraj, Insaat_metraj.AxMSFlexGrid1, yenitext)
        ElseIf Elektrik_metraj.Visible = True Then
            Onizgeri(Elektrik_metraj, Elektrik_metraj.AxMSFlexGrid1, yenitext)
        ElseIf Tesisat_metraj.Visible = True Then
            Onizgeri(Tesisat_metraj, Tesisat_metraj.AxMSFlexGrid1, yenitext)
        ElseIf Tefris_metraj.Visible = True Then
            Onizgeri(Tefris_metraj, Tefris_metraj.AxMSFlexGrid1, yenitext)
        ElseIf Icmal.Visible = True Then

            Onizgeri(Icmal, Icmal.AxMSFlexGrid1, yenitext)

        ElseIf Analiz.Visible = True Then
            Onizgeri(Analiz, Analiz.AxMSFlexGrid1, yenitext)

        ElseIf Artan_imalat.Visible = True Then
            Onizgeri(Artan_imalat, Artan_imalat.AxMSFlexGrid1, yenitext)

        ElseIf Anahtar_hakedis.Visible = True Then
            Onizgeri(Anahtar_hakedis, Anahtar_hakedis.AxMSFlexGrid1, yenitext)

        ElseIf Birimfiy_teklifhakedis.Visible = True Then
            Onizgeri(Birimfiy_teklifhakedis, Birimfiy_teklifhakedis.AxMSFlexGrid1, yenitext)

        ElseIf Hakedis_kapak.Visible = True Then
            Onizgeri(Hakedis_kapak, Hakedis_kapak.AxMSFlexGrid1, yenitext)
        End If

    End Sub

    ''' <summary>
    ''' When the preview closes, Onizcik is called on the first visible form in the same order. This
    ''' also happens after closing with the toolbar close button.
    ''' </summary>
    Private Sub On_izleme_grid_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed

        On Error Resume Next

        If Insaat_metraj.Visible = True Then
            Insaat_metraj.Onizcik()
        ElseIf Elektrik_metraj.Visible = True Then
            Elektrik_metraj.Onizcik()
        ElseIf Tesisat_metraj.Visible = True Then
            Tesisat_metraj.Onizcik()
        ElseIf Tefris_metraj.Visible = True Then
            Tefris_metraj.Onizcik()
        ElseIf Icmal.Visible = True Then
            Icmal.Onizcik()
        ElseIf Analiz.Visible = True Then
            Analiz.Onizcik()
        ElseIf Artan_imalat.Visible = True Then
            Artan_imalat.Onizcik()
        ElseIf Anahtar_hakedis.Visible = True Then
            Anahtar_hakedis.Onizcik()
        ElseIf Birimfiy_teklifhakedis.Visible = True Then
            Birimfiy_teklifhakedis.Onizcik()
        ElseIf Hakedis_kapak.Visible = True Then
            Hakedis_kapak.Onizcik()
        End If

    End Sub

    ''' <summary>
    ''' Print button. The visible form is enabled only while its Onizyazdir runs and is left
    ''' disabled afterwards. Under On Error Resume Next, Enabled = False still runs if printing
    ''' raises an error.
    ''' </summary>
    Private Sub ToolStripyazdir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripyazdir.Click

        On Error Resume Next

        If Insaat_metraj.Visible = True Then

            Insaat_metraj.Enabled = True
            Insaat_metraj.Onizyazdir()
            Insaat_metraj.Enabled = False

        ElseIf Elektrik_metraj.Visible = True Then

            Elektrik_metraj.Enabled = True
            Elektrik_metraj.Onizyazdir()
            Elektrik_metraj.Enabled = False

        ElseIf Tesisat_metraj.Visible = True Then

            Tesisat_metraj.Enabled = True
            Tesisat_metraj.Onizyazdir()
            Tesisat_metraj.Enabled = False

        ElseIf Tefris_metraj.Visible = True Then

            Tefris_metraj.Enabled = True
            Tefris_metraj.Onizyazdir()
            Tefris_metraj.Enabled = False

        ElseIf Icmal.Visible = True Then

            Icmal.Enabled = True
            Icmal.Onizyazdir()
            Icmal.Enabled = False

        ElseIf Analiz.Visible = True Then

            Analiz.Enabled = True
            Analiz.Onizyazdir()
            Analiz.Enabled = False

        ElseIf Artan_imalat.Visible = True Then

            Artan_imalat.Enabled = True
            Artan_imalat.Onizyazdir()
            Artan_imalat.Enabled = False

        ElseIf Anahtar_hakedis.Visible = True Then

            Anahtar_hakedis.Enabled = True
            Anahtar_hakedis.Onizyazdir()
            Anahtar_hakedis.Enabled = False

        ElseIf Birimfiy_teklifhakedis.Visible = True Then

            Birimfiy_teklifhakedis.Enabled = True
            Birimfiy_teklifhakedis.Onizyazdir()
            Birimfiy_teklifhakedis.Enabled = False

        ElseIf Hakedis_kapak.Visible = True Then
            Hakedis_kapak.Enabled = True
            Hakedis_kapak.Onizyazdir()
            Hakedis_kapak.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Closing the form fires the Closed handler above.
    ''' </summary>
    Private Sub ToolStripcik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripcik.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' Shows the next page of rows or, for grids of 99 or more columns, the next column band of the
    ''' current rows. A new page is built only when LeftCol is below 37 and gerile is not set.
    ''' Otherwise the current rows are simply rendered again at the present LeftCol. Relies on the
    ''' fields Flexizle set.
    ''' </summary>
    Public Sub Onizileri(ByVal ynform As Form, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid, ByVal yntext As TextBox)

        On Error Resume Next
        ' Narrow grids stop once every source row has been shown. Wide grids carry on so that
        ' their later column bands can still be shown.
        If AxMSFlexGrid1.Cols < 99 Then
            If ynirow > yz1 Then
                Exit Sub
            End If
        End If
        Dim f As Integer

        With AxMSFlexGrid1

            ' LeftCol below 37 means the first band (4 or 5) is showing, so the next page of rows
            ' is due. At 42 and 80, or 37 and 69, only the picture is redrawn.
            If .LeftCol < 37 Then

                If gerile = False Then

                    ' Pic goes back to full page size before it is shrunk to the new page's
                    ' height.
                    If dikeymi = True Then
                        Pic.Width = 418
                        Pic.Height = 610
                    ElseIf Not dikeymi Then
                        Pic.Width = 610
                        Pic.Height = 418
                    End If

                    ' f is the preview row being written. It starts at 0, and the repeated heading
                    ' rows are counted first.
                    .Clear()

                    .Rows = 60
                    topcol = msflex.RowHeight(0)
                    Dim i, ii As Byte

                    ' A 118-column source repeats its row 1 as preview row 1 on every later page.
                    ' For the metraj forms, columns 4 and later carry that row's pictures instead
                    ' of text.
                    If msflex.Cols = 118 Then

                        topcol += msflex.RowHeight(1)
                        f += 1

                        For ii = 1 To .Cols - 1

                            If ii >= 4 And f = 1 And (ynform.Name = "Insaat_metraj" Or _
                                 ynform.Name = "Tesisat_metraj" Or _
                                 ynform.Name = "Elektrik_metraj" Or _
                                 ynform.Name = "Tefris_metraj") Then

                                .Row = 1
                                .Col = ii
                                msflex.Row = 1
                                msflex.Col = ii
                                .CellPicture = msflex.CellPicture
                                .CellPictureAlignment = 1

                            Else
                                .TextMatrix(f, ii) = msflex.TextMatrix(1, ii)
                            End If

                        Next ii

                    ElseIf msflex.Cols = 101 Then

                        ' A 101-column source repeats rows 1 to 5 under the heading, and their
                        ' heights count toward the page height; f ends at 5.
                        topcol += msflex.RowHeight(1)
                        topcol += msflex.RowHeight(2)
                        topcol += msflex.RowHeight(3)
                        topcol += msflex.RowHeight(4)
                        topcol += msflex.RowHeight(5)

                        For i = 1 To .Cols - 1

                            .TextMatrix(f + 1, i) = msflex.TextMatrix(1, i)
                            .TextMatrix(f + 2, i) = msflex.TextMatrix(2, i)
                            .TextMatrix(f + 3, i) = msflex.TextMatrix(3, i)
                            .TextMatrix(f + 4, i) = msflex.TextMatrix(4, i)
                            .TextMatrix(f + 5, i) = msflex.TextMatrix(5, i)

                        Next i

                        f += 5

                    Else

                        ' Other grids only rewrite row 0's text, because the grid was cleared.
                        For i = 1 To .Cols - 1
                            .TextMatrix(f, i) = msflex.TextMatrix(0, i)
                        Next i

                    End If

                    ' Records this page's first source row only once. Example: after pages 1 to 3,
                    ' yenirow is [1, r2, r3]. Going back to page 2 and forward again finds Count -
                    ' 1 = 2, which is not below sayfasay 2, so r3 is not added twice.
                    If yenirow.Count - 1 < sayfasay Then
                        yenirow.Add(ynirow)
                    End If

                    ' Rows are appended after the heading rows, starting from the source row where
                    ' the previous page stopped.
                    For ynirow = ynirow To yz1
                        f += 1
                        topcol += msflex.RowHeight(ynirow)
                        .RowHeight(f) = msflex.RowHeight(ynirow)

                        For i = 1 To .Cols - 1

                            If gizle11 > 0 And i = gizle11 Then

                                If msflex.Cols = 3 Then
                                    If ynirow Mod 2 = 0 Then
                                        Continue For
                                    End If
                                Else
                                    Continue For
                                End If
                            End If

                            If gizle22 > 0 And i = gizle22 Then Continue For
                            If gizle33 > 0 And i = gizle33 Then Continue For
                            If gizle44 > 0 And i = gizle44 Then Continue For

                            If i = 5 And .Cols = 6 Then

                                If ynform.Name = "Insaat_metraj" Or _
                                ynform.Name = "Tesisat_metraj" Or _
                                ynform.Name = "Elektrik_metraj" Or _
                                ynform.Name = "Tefris_metraj" Then

                                    msflex.Col = 5
                                    msflex.Row = ynirow
                                    If msflex.CellForeColor = msflex.BackColor Or msflex.CellForeColor = msflex.BackColorFixed Then Continue For
                                End If
                            End If

                            .TextMatrix(f, i) = msflex.TextMatrix(ynirow, i)

                            ' On later pages, only the last column of the metraj forms gets a
                            ' picture, aligned with 7.
                            If i = msflex.Cols - 1 And celpic = True Then

                                If ynform.Name = "Insaat_metraj" Or _
                                     ynform.Name = "Tesisat_metraj" Or _
                                     ynform.Name = "Elektrik_metraj" Or _
                                     ynform.Name = "Tefris_metraj" Then

                                    .Row = f
                                    .Col = .Cols - 1
                                    msflex.Row = ynirow
                                    msflex.Col = msflex.Cols - 1
                                    .CellPicture = msflex.CellPicture
                                    .CellPictureAlignment = 7
                                End If
                            End If
                        Next i

                        ' Fixed_yazibuyuk is applied again after every copied row.
                        If hangisi < 100 Then
                            Fixed_yazibuyuk(AxMSFlexGrid1, hangisi)
                        End If

                        ' Same page limits as in Flexizle, but reaching yz1 also ends the page. On
                        ' a full page or the last row, f moves one past the last written row and
                        ' ynirow one past the source row, so .Rows = f keeps that row. On overflow
                        ' both stay put, so the row is dropped here and opens the next page.
                        If dikeymi Then
                            If ConvertTwipsToPixel(ynform, topcol, False) = 1030 Or ynirow = yz1 Then
                                f += 1
                                ynirow += 1
                                Exit For
                            ElseIf ConvertTwipsToPixel(ynform, topcol, False) > 1030 Then
                                topcol -= msflex.RowHeight(ynirow)
                                ynirow = ynirow
                                Exit For
                            End If
                        ElseIf Not dikeymi Then
                            If ConvertTwipsToPixel(ynform, topcol, False) = 740 Or ynirow = yz1 Then
                                f += 1
                                ynirow += 1
                                Exit For
                            ElseIf ConvertTwipsToPixel(ynform, topcol, False) > 740 Then
                                topcol -= msflex.RowHeight(ynirow)
                                ynirow = ynirow
                                Exit For
                            End If
                        End If

                    Next ynirow



                    ' Example: a 101-column page that overflows on its ninth data row has f = 14
                    ' (5 heading rows plus 9 data rows). Rows = 14 keeps rows 0 to 13.
                    .Rows = f

                    sayfasay += 1
                    TBox1.Text = sayfasay

                    hheight = ConvertTwipsToPixel(ynform, topcol, False) + 34

                    If dikeymi = True Then

                        Pic.Height -= (1080 - hheight) * 610 / 1080

                    ElseIf Not dikeymi Then

                        Pic.Height -= (774 - hheight) * 418 / 774

                    End If

                    ' Only three of Flexizle's merge rules are applied to later pages.
                    If ynform.Name = "Icmal" And mergemimi = 1 Then
                        .MergeRow(1) = True
                        .MergeRow(2) = True
                        .MergeRow(3) = True
                        .MergeRow(4) = True
                        .MergeRow(5) = True
                    ElseIf ynform.Name = "Artan_imalat" And mergemimi = 2 Then
                        .MergeRow(0) = True
                        .MergeRow(1) = True
                        .MergeRow(2) = True
                        .MergeRow(3) = True
                        .MergeRow(4) = True
                        .MergeRow(10) = True
                        .MergeRow(11) = True
                        .MergeRow(16) = True
                        .MergeRow(17) = True
                        .MergeRow(18) = True
                        .MergeRow(19) = True
                    ElseIf (ynform.Name = "Birimfiy_teklifhakedis" Or ynform.Name = "Insaat_metraj") And mergemimi = 1 Then
                        .MergeRow(1) = True
                        .MergeRow(4) = True
                        .MergeRow(10) = True
                        .MergeRow(11) = True
                        .MergeRow(12) = True
                        .MergeRow(13) = True
                        .MergeRow(14) = True
                        .MergeRow(15) = True
                        .MergeRow(16) = True
                        .MergeRow(19) = True
                        .MergeRow(25) = True
                        .MergeRow(26) = True
                        .MergeRow(27) = True
                        .MergeRow(28) = True
                        .MergeRow(29) = True
                        .MergeRow(30) = True

                    End If
                End If

            End If

            ' The flag is consumed here, whether or not a page was built.
            gerile = False



            ' The previous page bitmap and grid picture are disposed before new ones are assigned,
            ' so each page change releases its old images.
            Dim eskiresim As Image = Pic.Image
            Pic.Image = Nothing
            If eskiresim IsNot Nothing Then eskiresim.Dispose()
            eskiresim = Pag.Image
            Pag.Image = Nothing
            If eskiresim IsNot Nothing Then eskiresim.Dispose()

            Pag.Image = AxMSFlexGrid1.Picture
            Dim bm1 As Bitmap = New Bitmap(gwidth, hheight)

            ' From here the page is drawn as in Flexizle, but with the heading box the caller
            ' passes.
            Dim brush As New SolidBrush(yntext.ForeColor)
            Dim yazifont As New Font(yntext.Font.Name, yntext.Font.Size)

            Using g1 As Graphics = Graphics.FromImage(bm1)

                g1.Clear(Color.White)

                Dim ii As Integer = Len(yntext.Text)
                Dim sayfa1 As Integer
                Dim cizgivar As Byte

                For sayfa1 = 0 To ii
                    cizgivar = yntext.GetLineFromCharIndex(sayfa1) - yntext.GetLineFromCharIndex(0)
                    If cizgivar = 1 Then
                        Exit For
                    End If
                Next sayfa1

                yntext.SelectionStart = 0

                yntext.SelectionLength = sayfa1 - 1
                g1.DrawString(yntext.SelectedText, yazifont, brush, 0, 0)

                If cizgivar = 1 Then

                    yntext.SelectionStart = sayfa1
                    yntext.SelectionLength = Len(yntext.Text) - sayfa1
                    g1.DrawString(yntext.SelectedText, yazifont, brush, 0, 16)

                End If

                Dim myPen As Pen = New Pen(Drawing.Color.Black)

                If dikeymi = True Then

                    g1.DrawLine(myPen, 0, 32, 740, 32)

                Else
                    g1.DrawLine(myPen, 0, 32, 1045, 32)

                End If
                myPen.Dispose()

                Dim destRect As New Rectangle(Pic.Left - 30, Pic.Top - 45, gwidth, hheight)
                Dim srcRect As New Rectangle(0, 34, gwidth, hheight)
                g1.DrawImage(Pag.Image, srcRect, destRect, GraphicsUnit.Pixel)

            End Using
            brush.Dispose()
            yazifont.Dispose()

            Pic.Image = bm1


            ' Advances the column band for wide grids: 4 → 42 → 80 for 118 columns, and 5 → 37 →
            ' 69 for 101. From the last band it returns to the first only if source rows remain,
            ' so the next call builds a new page. Otherwise LeftCol stays, and further calls
            ' redraw the last band.
            If .Cols = 118 And .LeftCol = 4 Then
                .LeftCol = 42

            ElseIf .Cols = 101 And .LeftCol = 5 Then
                .LeftCol = 37
            ElseIf .Cols = 118 And .LeftCol = 42 Then
                .LeftCol = 80
            ElseIf .Cols = 101 And .LeftCol = 37 Then
                .LeftCol = 69
            ElseIf .Cols = 118 And .LeftCol = 80 Then

                If ynirow <= yz1 Then
                    .LeftCol = 4
                End If

            ElseIf .Cols = 101 And .LeftCol = 69 Then

                If ynirow <= yz1 Then
                    .LeftCol = 5
                End If
            End If


        End With

    End Sub
    ''' <summary>
    ''' Rebuilds the previous page from its start row in yenirow and redraws it, and does nothing on
    ''' page 1. Wide grids are reset to the first column band. gerile is set for them, so the next
    ''' Onizileri redraws this page's bands instead of skipping ahead.
    ''' </summary>
    Public Sub Onizgeri(ByVal ynform As Form, ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid, ByVal yntext As TextBox)

        On Error Resume Next

        If sayfasay <= 1 Then Exit Sub

        ' If a later band was showing, LeftCol returns to the first band so that the rebuilt page
        ' opens on it.
        If AxMSFlexGrid1.Cols = 118 And (AxMSFlexGrid1.LeftCol = 80 Or AxMSFlexGrid1.LeftCol = 42) Then
            AxMSFlexGrid1.LeftCol = 4
        End If
        If AxMSFlexGrid1.Cols = 101 And (AxMSFlexGrid1.LeftCol = 69 Or AxMSFlexGrid1.LeftCol = 37) Then
            AxMSFlexGrid1.LeftCol = 5
        End If
        If AxMSFlexGrid1.Cols > 99 Then
            gerile = True
        End If

        If dikeymi = True Then
            Pic.Width = 418
            Pic.Height = 610
        ElseIf Not dikeymi Then
            Pic.Width = 610
            Pic.Height = 418
        End If

        Dim f As Integer

        With AxMSFlexGrid1

            .Clear()
            .Rows = 60
            ' From here on, sayfasay holds the number of the page being rebuilt.
            sayfasay -= 1
            topcol = msflex.RowHeight(0)
            Dim i, ii As Byte

            ' Pages after the first repeat heading rows as in Onizileri. Page 1 takes the Else
            ' branch, because its rows start at source row 1, which already holds those rows.
            If msflex.Cols = 118 And sayfasay > 1 Then

                topcol += msflex.RowHeight(1)
                f += 1

                For ii = 1 To .Cols - 1

                    If ii >= 4 And (ynform.Name = "Insaat_metraj" Or _
                                 ynform.Name = "Tesisat_metraj" Or _
                                 ynform.Name = "Elektrik_metraj" Or _
                                 ynform.Name = "Tefris_metraj") Then

                        .Row = 1
                        .Col = ii
                        msflex.Row = 1
                        msflex.Col = ii
                        .CellPicture = msflex.CellPicture
                        .CellPictureAlignment = 1

                    Else
                        .TextMatrix(f, ii) = msflex.TextMatrix(1, ii)
                    End If

                Next ii

            ElseIf msflex.Cols = 101 And sayfasay > 1 Then

                topcol += msflex.RowHeight(1)
                topcol += msflex.RowHeight(2)
                topcol += msflex.RowHeight(3)
                topcol += msflex.RowHeight(4)
                topcol += msflex.RowHeight(5)

                For i = 1 To .Cols - 1

                    .TextMatrix(f + 1, i) = msflex.TextMatrix(1, i)
                    .TextMatrix(f + 2, i) = msflex.TextMatrix(2, i)
                    .TextMatrix(f + 3, i) = msflex.TextMatrix(3, i)
                    .TextMatrix(f + 4, i) = msflex.TextMatrix(4, i)
                    .TextMatrix(f + 5, i) = msflex.TextMatrix(5, i)

                Next i

                f += 5

            Else

                For i = 1 To .Cols - 1

                    ' On page 1 of a 118-column metraj grid, row 1's pictures from column 4 on are
                    ' placed now. The row loop later writes empty text into those cells.
                    If msflex.Cols = 118 And i >= 4 And (ynform.Name = "Insaat_metraj" Or _
                         ynform.Name = "Tesisat_metraj" Or _
                         ynform.Name = "Elektrik_metraj" Or _
                         ynform.Name = "Tefris_metraj") Then

                        .Row = 1
                        .Col = i
                        msflex.Row = 1
                        msflex.Col = i

                        .CellPicture = msflex.CellPicture
                        .CellPictureAlignment = 1

                    Else
                        .TextMatrix(f, i) = msflex.TextMatrix(0, i)
                    End If
                Next i
            End If

            TBox1.Text = sayfasay
            ' yenirow(p - 1) is page p's first source row. Example: going from page 3 to page 2
            ' reads yenirow(1), the row recorded when page 2 was first built.
            ynirow = yenirow(sayfasay - 1)

            For ynirow = ynirow To yz1

                f += 1
                topcol += msflex.RowHeight(ynirow)
                .RowHeight(f) = msflex.RowHeight(ynirow)

                For i = 1 To .Cols - 1

                    If gizle11 > 0 And i = gizle11 Then
                        If msflex.Cols = 3 Then
                            If ynirow Mod 2 = 0 Then
                                Continue For
                            End If
                        Else
                            Continue For
                        End If
                    End If

                    If gizle22 > 0 And i = gizle22 Then Continue For
                    If gizle33 > 0 And i = gizle33 Then Continue For
                    If gizle44 > 0 And i = gizle44 Then Continue For

                    If i = 5 And .Cols = 6 Then

                        If ynform.Name = "Insaat_metraj" Or _
                        ynform.Name = "Tesisat_metraj" Or _
                        ynform.Name = "Elektrik_metraj" Or _
                        ynform.Name = "Tefris_metraj" Then

                            msflex.Col = 5
                            msflex.Row = ynirow
                            If msflex.CellForeColor = msflex.BackColor Or msflex.CellForeColor = msflex.BackColorFixed Then Continue For

                        End If
                    End If

                    ' f = 1 only on page 1 of a 118-column grid, where row 1 keeps the pictures
                    ' set above and gets no text.
                    If msflex.Cols = 118 And i >= 4 And f = 1 And (ynform.Name = "Insaat_metraj" Or _
                         ynform.Name = "Tesisat_metraj" Or _
                         ynform.Name = "Elektrik_metraj" Or _
                         ynform.Name = "Tefris_metraj") Then

                        .TextMatrix(f, i) = ""
                    Else
                        .TextMatrix(f, i) = msflex.TextMatrix(ynirow, i)
                    End If

                    If i = msflex.Cols - 1 And celpic = True Then

                        If ynform.Name = "Insaat_metraj" Or _
                             ynform.Name = "Tesisat_metraj" Or _
                             ynform.Name = "Elektrik_metraj" Or _
                             ynform.Name = "Tefris_metraj" Then

                            .Row = f
                            .Col = .Cols - 1

                            msflex.Row = ynirow
                            msflex.Col = msflex.Cols - 1
                            .CellPicture = msflex.CellPicture
                            .CellPictureAlignment = 7
                        End If
                    End If
                Next i

                If hangisi < 100 Then
                    Fixed_yazibuyuk(AxMSFlexGrid1, hangisi)
                End If

                ' Same page limits as Flexizle; unlike Onizileri, reaching yz1 is not a break
                ' condition here.
                If dikeymi Then
                    If ConvertTwipsToPixel(ynform, topcol, False) = 1030 Then
                        f += 1
                        ynirow += 1
                        Exit For
                    ElseIf ConvertTwipsToPixel(ynform, topcol, False) > 1030 Then
                        topcol -= msflex.RowHeight(ynirow)
                        ynirow = ynirow
                        Exit For
                    End If
                ElseIf Not dikeymi Then
                    If ConvertTwipsToPixel(ynform, topcol, False) = 740 Then
                        f += 1
                        ynirow += 1
                        Exit For
                    ElseIf ConvertTwipsToPixel(ynform, topcol, False) > 740 Then
                        topcol -= msflex.RowHeight(ynirow)
                        ynirow = ynirow
                        Exit For
                    End If
                End If
            Next ynirow

            ' Same three merge rules as in Onizileri.
            If ynform.Name = "Icmal" And mergemimi = 1 Then
                .MergeRow(1) = True
                .MergeRow(2) = True
                .MergeRow(3) = True
                .MergeRow(4) = True
                .MergeRow(5) = True
            ElseIf ynform.Name = "Artan_imalat" And mergemimi = 2 Then
                .MergeRow(0) = True
                .MergeRow(1) = True
                .MergeRow(2) = True
                .MergeRow(3) = True
                .MergeRow(4) = True
                .MergeRow(10) = True
                .MergeRow(11) = True
                .MergeRow(16) = True
                .MergeRow(17) = True
                .MergeRow(18) = True
                .MergeRow(19) = True
            ElseIf (ynform.Name = "Birimfiy_teklifhakedis" Or ynform.Name = "Insaat_metraj") And mergemimi = 1 Then
                .MergeRow(1) = True
                .MergeRow(4) = True
                .MergeRow(10) = True
                .MergeRow(11) = True
                .MergeRow(12) = True
                .MergeRow(13) = True
                .MergeRow(14) = True
                .MergeRow(15) = True
                .MergeRow(16) = True
                .MergeRow(19) = True
                .MergeRow(25) = True
                .MergeRow(26) = True
                .MergeRow(27) = True
                .MergeRow(28) = True
                .MergeRow(29) = True
                .MergeRow(30) = True
            End If

            .Rows = f
        End With


        ' Height and Pic size follow the same formulas as in the other two builders.
        hheight = ConvertTwipsToPixel(ynform, topcol, False) + 34

        If dikeymi = True Then

            Pic.Height -= (1080 - hheight) * 610 / 1080

        ElseIf Not dikeymi Then

            Pic.Height -= (774 - hheight) * 418 / 774

        End If

        ' The old images are released before the rebuilt page replaces them.
        Dim eskiresim As Image = Pic.Image
        Pic.Image = Nothing
        If eskiresim IsNot Nothing Then eskiresim.Dispose()
        eskiresim = Pag.Image
        Pag.Image = Nothing
        If eskiresim IsNot Nothing Then eskiresim.Dispose()

        Pag.Image = AxMSFlexGrid1.Picture

        Dim bm1 As Bitmap = New Bitmap(gwidth, hheight)

        Dim brush As New SolidBrush(yntext.ForeColor)
        Dim yazifont As New Font(yntext.Font.Name, yntext.Font.Size)

        Using g1 As Graphics = Graphics.FromImage(bm1)

            g1.Clear(Color.White)

            Dim ii As Integer = Len(yntext.Text)
            Dim sayfa1 As Integer
            Dim cizgivar As Byte

            For sayfa1 = 0 To ii
                cizgivar = yntext.GetLineFromCharIndex(sayfa1) - yntext.GetLineFromCharIndex(0)
                If cizgivar = 1 Then
                    Exit For
                End If
            Next sayfa1

            yntext.SelectionStart = 0

            yntext.SelectionLength = sayfa1 - 1
            g1.DrawString(yntext.SelectedText, yazifont, brush, 0, 0)

            If cizgivar = 1 Then

                yntext.SelectionStart = sayfa1
                yntext.SelectionLength = Len(yntext.Text) - sayfa1
                g1.DrawString(yntext.SelectedText, yazifont, brush, 0, 16)

            End If

            Dim myPen As Pen = New Pen(Drawing.Color.Black)

            If dikeymi = True Then

                g1.DrawLine(myPen, 0, 32, 740, 32)

            Else
                g1.DrawLine(myPen, 0, 32, 1045, 32)

            End If
            myPen.Dispose()

            Dim destRect As New Rectangle(Pic.Left - 30, Pic.Top - 45, gwidth, hheight)
            Dim srcRect As New Rectangle(0, 34, gwidth, hheight)
            g1.DrawImage(Pag.Image, srcRect, destRect, GraphicsUnit.Pixel)

        End Using
        brush.Dispose()
        yazifont.Dispose()

        ' LeftCol is not advanced here. For wide grids the next Onizileri, with gerile set, starts
        ' again from the first band.
        Pic.Image = bm1

    End Sub
End Class
