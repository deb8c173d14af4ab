' Builds one of three sheets in AxMSFlexGrid1 when Pursantaj, Mahal1 or Mahal2 is clicked: a
' percentage sheet with a YÜZDESİ column, and two MAHAL sheets. Each handler first runs the same
' gate: Sonkaydet, the geridonus and kesifguncel checks, Dugme_Kullan and, in KULLANICI mode,
' Agbag. It then resizes the form, appends a label to TextBox1 and fills the grid from .met files
' under galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi. When Mukayeseli is visible, a
' *muk.met file is read instead if it exists. AxMSFlexGrid2 and AxMSFlexGrid4 serve as scratch
' grids, each handler leaves their size changed, and Topunun holds a saved top row for each sheet.
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Pursantaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pursantaj.Click

        ' Sonkaydet runs before any check. If it leaves geridonus set, the flag is cleared here
        ' and the click does nothing, so the next click starts fresh.
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If

        ' While kesifguncel is set, the sheet is not built. The user is warned and Metrajicmali is
        ' highlighted instead, and the flag is not cleared here.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If

        Dugme_Kullan()

        ' Agbag is called only in KULLANICI mode. If bagyokdevam is False afterwards, the handler
        ' aborts before any layout change.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If


        ' From here on, a runtime error skips to the next statement instead of leaving the
        ' handler, so a failed file call or cell access does not stop the rest of the layout.
        On Error Resume Next
        ' The form is widened and the side panels and buttons are moved to fixed positions shared
        ' by all three sheets. Panel4 sits at 724 and the others at 828 or 891.
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        ' Both labels are appended to whatever TextBox1 already holds, and the share computed
        ' below is appended directly after the second.
        TextBox1.Text = TextBox1.Text & " /inşaat pursantajı "
        TextBox1.Text = TextBox1.Text & " /inşaat imalatları yüzdesi= "

        ' Column 0 is a 10-wide fixed spacer. Columns 1 to 5 hold SN, POZ NO, the item name, the
        ' unit and the percentage.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 6
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                          İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİM"
            .TextMatrix(0, 5) = "YÜZDESİ (%)"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1450
            .ColAlignment(2) = 4
            .ColWidth(3) = 5300
            .ColAlignment(3) = 1
            .ColWidth(4) = 800
            .ColAlignment(4) = 4
            .ColWidth(5) = 3100
            .ColAlignment(5) = 4

            Dim str As String = ""
            ' kze is a class-level counter that is used as the record number below and later as a
            ' loop variable, so it is reset here.
            kze = 0

            Dim purinsplan As String

            ' purinsmuk.met is chosen only when Mukayeseli is visible and that file exists;
            ' otherwise purins.met is used.
            If Mukayeseli.Visible = True Then
                If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purinsmuk.met") <> "" Then
                    purinsplan = "purinsmuk.met"
                Else
                    purinsplan = "purins.met"
                End If
                If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\icsonins.met") <> "" Then
                    ' icsonins.met is opened as fixed 200-byte random records and read by record
                    ' number, with kze starting at 1.
                    FileOpen(23, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, , 200)
                    Do While Not EOF(23)
                        kze += 1
                        FileGet(23, str, kze)
                        ' In this mode the four totals come from records 18 to 21. A non-numeric
                        ' record leaves its sem entry unchanged, and so does a missing file, so
                        ' earlier values carry over.
                        If kze = 18 Then
                            If IsNumeric(Sayi_Yazi(str)) = True Then sem(0) = Convert.ToDouble(Sayi_Yazi(str))
                        ElseIf kze = 19 Then
                            If IsNumeric(Sayi_Yazi(str)) = True Then sem(1) = Convert.ToDouble(Sayi_Yazi(str))
                        ElseIf kze = 20 Then
                            If IsNumeric(Sayi_Yazi(str)) = True Then sem(2) = Convert.ToDouble(Sayi_Yazi(str))
                        ElseIf kze = 21 Then
                            If IsNumeric(Sayi_Yazi(str)) = True Then sem(3) = Convert.ToDouble(Sayi_Yazi(str))
                        End If
                    Loop
                    FileClose(23)
                End If
                ' tem is the sum of the four totals, and the share of the first total is appended.
                ' For example, sem = 60, 20, 10, 10 gives tem = 100 and appends 60.
                tem = sem(0) + sem(1) + sem(2) + sem(3)
                TextBox1.Text = TextBox1.Text & (sem(0) / tem * 100).ToString
                Text1_yazibuyuk(TextBox1, False)
            Else
                purinsplan = "purins.met"
                If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\icsonins.met") <> "" Then
                    FileOpen(23, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, , 200)
                    Do While Not EOF(23)
                        kze += 1
                        FileGet(23, str, kze)
                        ' Without Mukayeseli the same four totals are taken from records 1, 3, 5
                        ' and 7 instead.
                        If kze = 1 Then
                            If IsNumeric(Sayi_Yazi(str)) = True Then sem(0) = Convert.ToDouble(Sayi_Yazi(str))
                        ElseIf kze = 3 Then
                            If IsNumeric(Sayi_Yazi(str)) = True Then sem(1) = Convert.ToDouble(Sayi_Yazi(str))
                        ElseIf kze = 5 Then
                            If IsNumeric(Sayi_Yazi(str)) = True Then sem(2) = Convert.ToDouble(Sayi_Yazi(str))
                        ElseIf kze = 7 Then
                            If IsNumeric(Sayi_Yazi(str)) = True Then sem(3) = Convert.ToDouble(Sayi_Yazi(str))
                        End If
                    Loop
                    FileClose(23)
                End If
                tem = sem(0) + sem(1) + sem(2) + sem(3)
                TextBox1.Text = TextBox1.Text & (sem(0) / tem * 100).ToString
                Text1_yazibuyuk(TextBox1, False)
            End If

            str = ""
            ' AxMSFlexGrid2 receives the raw file text and AxMSFlexGrid4 is cleared for the calls
            ' below. Both are sized 525 rows by 9 columns, matching the row count of the visible
            ' grid.
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9

            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & purinsplan) <> "" Then
                FileOpen(4, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & purinsplan, OpenMode.Input, OpenAccess.Read, , -1)
                ' Each Input call overwrites str, so only the last field read from the file is
                ' pasted.
                Do While Not EOF(4)
                    Input(4, str)
                Loop
                ' Column 0 to 8 and row 1 to 524 are selected, so Clip spreads the tab- and
                ' carriage-return-separated text over that block from its top-left cell.
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(str)
                FileClose(4)
            End If

            ' These two calls receive AxMSFlexGrid4 and AxMSFlexGrid2. The loop below then reads
            ' only AxMSFlexGrid4.
            Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)

            Keshesap(AxMSFlexGrid4, True)
            yuzdesat = 0
            ' Columns 1, 2, 3 and 5 of AxMSFlexGrid4 are copied into columns 1 to 4 of the visible
            ' grid, row for row.
            For i As Integer = 1 To AxMSFlexGrid4.Rows - 1
                .TextMatrix(i, 1) = AxMSFlexGrid4.TextMatrix(i, 1)
                .TextMatrix(i, 2) = AxMSFlexGrid4.TextMatrix(i, 2)

                .TextMatrix(i, 3) = AxMSFlexGrid4.TextMatrix(i, 3)
                .TextMatrix(i, 4) = AxMSFlexGrid4.TextMatrix(i, 5)

                ' The condition reduces to column 2 of the source being blank, whatever column 1
                ' holds. Such rows show column 6 of the source, indented, as the item name.
                If (Trim(AxMSFlexGrid4.TextMatrix(i, 1)) <> "" And Trim(AxMSFlexGrid4.TextMatrix(i, 2)) = "") Or (Trim(AxMSFlexGrid4.TextMatrix(i, 1)) = "" And Trim(AxMSFlexGrid4.TextMatrix(i, 2)) = "") Then
                    .TextMatrix(i, 3) = "                               " & AxMSFlexGrid4.TextMatrix(i, 6)
                End If

                ' With GruplaraOranMenu checked, a numeric column 7 value is shown as a share of
                ' sem(0); with GeneleOranMenu checked, as a share of tem. For example, 15 gives 25
                ' with sem(0) = 60, or 15 with tem = 100. If neither menu is checked the column
                ' stays blank, and yuzdesat ends as the last row that got a value.
                If IsNumeric(AxMSFlexGrid4.TextMatrix(i, 7)) And GruplaraOranMenu.Checked = True Then
                    .TextMatrix(i, 5) = AxMSFlexGrid4.TextMatrix(i, 7) / sem(0) * 100
                    yuzdesat = i
                ElseIf IsNumeric(AxMSFlexGrid4.TextMatrix(i, 7)) And GeneleOranMenu.Checked = True Then
                    .TextMatrix(i, 5) = AxMSFlexGrid4.TextMatrix(i, 7) / tem * 100
                    yuzdesat = i
                End If

            Next i
            Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            .Visible = True
            ' Topunun(10) is this sheet's saved top row. A value of zero or less scrolls to the
            ' first data row.
            If Topunun(10) > 0 Then
                .TopRow = Topunun(10)
            Else
                .TopRow = 1
            End If

            ' Hiding paints the POZ NO cells in the grid's background colour, so the text stays in
            ' the cells and is still returned by TextMatrix.
            If PozNGizleMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    .Row = kze 'seçilen grid hücresini ayarlar
                    .Col = 2
                    .RowSel = kze 'Row değerine kadar yapılacak işlemleri kapsar
                    .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If

            ' Percentages are hidden the same way, but only on rows that have a POZ NO. Rows
            ' without one keep their value visible.
            If PozOranlarigizMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    If Trim(.TextMatrix(kze, 2)) <> "" Then
                        .Row = kze 'seçilen grid hücresini ayarlar
                        .Col = 5
                        .RowSel = kze 'Row değerine kadar yapılacak işlemleri kapsar
                        .ColSel = 5
                        .CellForeColor = .BackColor
                    End If
                Next
            End If

        End With

        ' The button for the sheet now shown is disabled and greyed, together with the page and
        ' position tool items, Toolgerial and Toolilerigit.
        Pursantaj.Enabled = False
        Pursantaj.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False

    End Sub

    ''' <summary>
    ''' Builds the three-column MAHAL list from mahins.met, or from mahinsmuk.met when Mukayeseli is
    ''' visible, after the same gate as the percentage sheet.
    ''' </summary>
    Private Sub Mahal1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mahal1.Click

        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If

        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If

        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If


        ' Unlike the percentage sheet, this handler resets the Geri_Al, Al and Top_R arrays to two
        ' elements and both counters to -1 before building.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        TextBox1.Text = TextBox1.Text & " /inşaat mahal listesi"
        Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1
            .Clear()
            .Cols = 4
            .Rows = 400

            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "MAHAL NO"
            .TextMatrix(0, 2) = "      MAHAL ADI"
            .TextMatrix(0, 3) = "                                YAPILACAK İMALATLAR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500

            .RowHeight(0) = 400

            .ColWidth(0) = 10
            .ColWidth(1) = 1200
            .ColAlignment(1) = 4
            .ColWidth(2) = 2250
            .ColAlignment(2) = 1
            .ColWidth(3) = 7650
            .ColAlignment(3) = 1

            Dim str As String = ""

            Dim mahinsplan As String
            ' The muk file is used only when Mukayeseli is visible and that file exists.
            If Mukayeseli.Visible = True Then
                If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\mahinsmuk.met") <> "" Then
                    mahinsplan = "mahinsmuk.met"
                Else
                    mahinsplan = "mahins.met"
                End If
            Else
                mahinsplan = "mahins.met"
            End If

            If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & mahinsplan) <> "" Then
                ' Only the last field read remains in str. It is pasted as read, without the
                ' Sayi_Yazi step the other sheets apply.
                FileOpen(5, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & mahinsplan, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not EOF(5)
                    Input(5, str)
                Loop
                ' The paste starts at column 1, skipping the spacer, and spans every remaining
                ' column and row.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = str
                FileClose(5)
            End If

            ' Every data row is set to 500, the same as RowHeightMin.
            For kze = 1 To .Rows - 1

                .RowHeight(kze) = 500
            Next

            ' Columns 2 and 3, the name and work columns, are the ones passed to Sonbuyuk.
            Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, {2, 3})

            .Visible = True
            ' Topunun(3) holds this sheet's saved top row.
            If Topunun(3) > 0 Then
                .TopRow = Topunun(3)
            Else
                .TopRow = 1
            End If

        End With

        Mahal1.Enabled = False
        Mahal1.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False

        ' AxMSFlexGrid2 is left at 400 by 4, the same shape as the visible grid. Mahal2 sets it
        ' again before use.
        AxMSFlexGrid2.Rows = 400
        AxMSFlexGrid2.Cols = 4

    End Sub

    ''' <summary>
    ''' Builds a five-column sheet from purins.met and mahalins.met, or their muk variants, then
    ''' passes both grids to Man_mah2.
    ''' </summary>
    Private Sub Mahal2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mahal2.Click

        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If

        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If


        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If

        ' The same reset as Mahal1 is applied before this sheet is built.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1


        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        TextBox1.Text = TextBox1.Text & " /inşaat mahal listesi"
        Text1_yazibuyuk(TextBox1, False)


        With AxMSFlexGrid1
            .Clear()
            .Cols = 5
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "           İMALATIN ADI"
            .TextMatrix(0, 4) = "                   MAHALLERİ VE YAPILACAK İMALATLAR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 400

            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1450
            .ColAlignment(2) = 4
            .ColWidth(3) = 3340
            .ColAlignment(3) = 1
            .ColWidth(4) = 5850
            .ColAlignment(4) = 1
            Dim str As String = ""
            Dim mahalinsplan As String
            Dim purinsplan As String
            ' Each file falls back to its own base name when its muk variant is missing, so the
            ' two choices are independent.
            If Mukayeseli.Visible = True Then
                If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\mahalinsmuk.met") <> "" Then
                    mahalinsplan = "mahalinsmuk.met"
                Else
                    mahalinsplan = "mahalins.met"
                End If

                If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purinsmuk.met") <> "" Then
                    purinsplan = "purinsmuk.met"
                Else
                    purinsplan = "purins.met"
                End If

            Else
                mahalinsplan = "mahalins.met"
                purinsplan = "purins.met"
            End If

            If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & purinsplan) <> "" Then
                FileOpen(4, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & purinsplan, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not EOF(4)
                    Input(4, str)
                Loop

                ' The purins data is pasted from column 0 to Cols - 2, which fills columns 0 to 3
                ' and leaves column 4 empty.
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(str)

                FileClose(4)
            End If

            ' AxMSFlexGrid2 is cleared and sized 525 by 5 so its rows line up with the visible
            ' grid. The mahalins data then goes into its columns 1 to 4.
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 5

            str = ""

            If Dir$(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & mahalinsplan) <> "" Then
                FileOpen(6, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & mahalinsplan, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not EOF(6)
                    Input(6, str)
                Loop

                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = str
                FileClose(6)

            End If

            ' Man_mah2 receives the visible grid and the MAHAL grid after both are filled. Row
            ' heights and Sonbuyuk are applied after it returns.
            Man_mah2(AxMSFlexGrid1, AxMSFlexGrid2)

            For kze = 1 To .Rows - 1

                .RowHeight(kze) = 500
            Next

            ' Columns 3 and 4 are the ones passed to Sonbuyuk on this sheet.
            Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, {3, 4})

            .Visible = True
            ' Topunun(4) holds this sheet's saved top row.
            If Topunun(4) > 0 Then
                .TopRow = Topunun(4)
            Else
                .TopRow = 1
            End If

            ' Only POZ NO hiding applies here, since this sheet has no percentage column.
            If PozNGizleMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    .Row = kze 'seçilen grid hücresini ayarlar
                    .Col = 2
                    .RowSel = kze 'Row değerine kadar yapılacak işlemleri kapsar
                    .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If

        End With

        ' Unlike the percentage handler, Toolgerial and Toolilerigit are left as they were.
        Mahal2.Enabled = False
        Mahal2.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False

        ' AxMSFlexGrid2 is reduced to two columns once Man_mah2 has used it.
        AxMSFlexGrid2.Cols = 2

    End Sub

End Class
