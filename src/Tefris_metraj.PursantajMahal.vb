' Three button handlers fill the main grid, AxMSFlexGrid1, with one of three tefriş-peyzaj pages:
' a percentage (pursantaj) table, a mahal list, and a list that joins each item with its mahal
' text. Each handler runs the same gate first (Sonkaydet, the geridonus and kesifguncel checks,
' Dugme_Kullan and, in KULLANICI mode, Agbag). It then widens the form, appends a breadcrumb to
' TextBox1, rebuilds the grid and loads .met files from the job folder built from
' galrotiadosyayolu, DosyaAdlari and isinadi. When Mukayeseli is visible, a "muk" file is
' preferred if it exists. AxMSFlexGrid2 and AxMSFlexGrid4 are working grids, Topunun restores each
' page's scroll row, and the pressed button and several toolbar buttons are disabled once the page
' is shown.
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the pursantaj page in three steps. Four totals from icsonins.met go into sem, and
    ''' sem(3) is shown as a percent of their sum in TextBox1. The item list is loaded into
    ''' AxMSFlexGrid2 and turned into AxMSFlexGrid4 by Goturubirimyerles and Keshesap. That grid is
    ''' then copied into AxMSFlexGrid1, with each row's column 7 value turned into a percentage.
    ''' </summary>
    Private Sub Pursantaj_Click(sender As System.Object, e As System.EventArgs) Handles Pursantaj.Click
        ' Sonkaydet runs first because it can set geridonus or kesifguncel, which the next two
        ' checks read. A set geridonus is consumed (reset to False) and cancels this page switch.
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        ' When kesifguncel is set, the page is not built; the user is told to open the METRAJ
        ' İCMALİ page, and that button is painted aqua instead.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Me.Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If

        Dugme_Kullan()

        ' Both statements after Then belong to the single-line If, so bagyokdevam is only tested
        ' when bilgisayar_sec is "KULLANICI". In other modes Agbag is not called and the handler
        ' carries on.
        If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub

        ' From here on, any runtime error skips to the next statement, so a failing file read or
        ' cell access leaves that step undone instead of stopping the page. Errors also set Err,
        ' which the record loops below test.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 827
        panel2.Left = 827
        Panel3.Left = 827
        Panel4.Left = 723
        Panel5.Left = 827
        TreeView1.Left = 290
        Label1.Left = 841
        Calismakitap.Left = 880
        Anasayfa.Left = 880

        ' The second breadcrumb ends with "= " because the total percentage computed below is
        ' appended right after it.
        TextBox1.Text = TextBox1.Text & " /tefriş-peyzaj pursantajı "
        TextBox1.Text = TextBox1.Text & " /tefriş-peyzaj imalatları yüzdesi= "

        ' The grid is cleared and set to 525 rows by 6 columns, with row 0 and column 0 fixed;
        ' column 0 gets width 10, so it is effectively hidden.
        With Me.AxMSFlexGrid1
            .Clear()
            .Cols = 6
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                          İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "YÜZDESİ (%)")

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 5300)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 800)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 3100)
            .set_ColAlignment(5, 4)

            Dim yz1 As String
            yz1 = ""
            ' kze is the FileGet record number and must start at 0, because it is incremented
            ' before each read, so the first read is record 1.
            kze = 0

            Dim isimm1 As String
            If Me.Mukayeseli.Visible = True Then
                ' In the comparative view, purrismuk.met is used when it exists, and purris.met is
                ' the fallback.
                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrismuk.met", FileAttribute.Normal) <> "" Then
                    isimm1 = "purrismuk.met"
                Else
                    isimm1 = "purris.met"
                End If

                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    ' The file is opened for random access with 200-byte records. The loop stops
                    ' at end of file or at the first error, reading every record even though only
                    ' records 18 to 21 are kept in this branch.
                    FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
                    Do While Err.Number = 0 AndAlso Not EOF(23)
                        kze += 1
                        FileGet(23, yz1, kze, False)
                        If kze = 18 Then
                            ' A value is stored only when its Sayi_Yazi result is numeric;
                            ' otherwise that sem entry keeps whatever it held before.
                            If IsNumeric(Sayi_Yazi(yz1)) = True Then
                                sem(0) = Convert.ToDouble(Sayi_Yazi(yz1))
                            End If
                        ElseIf kze = 19 Then
                            If IsNumeric(Sayi_Yazi(yz1)) = True Then
                                sem(1) = Convert.ToDouble(Sayi_Yazi(yz1))
                            End If
                        ElseIf kze = 20 Then
                            If IsNumeric(Sayi_Yazi(yz1)) = True Then
                                sem(2) = Convert.ToDouble(Sayi_Yazi(yz1))
                            End If
                        ElseIf kze = 21 Then
                            If IsNumeric(Sayi_Yazi(yz1)) = True Then
                                sem(3) = Convert.ToDouble(Sayi_Yazi(yz1))
                            End If
                        End If
                    Loop
                    FileClose(23)
                End If
                ' tem is the sum of the four totals, and sem(3) is the one shown. For example, sem
                ' = 1000, 2000, 1500, 500 gives tem = 5000 and appends 10. With tem at zero,
                ' Double division yields NaN or Infinity rather than an exception.
                tem = sem(0) + sem(1) + sem(2) + sem(3)
                Me.TextBox1.Text = Me.TextBox1.Text & (sem(3) / tem * 100).ToString
                Text1_yazibuyuk(Me.TextBox1, False)
            Else

                ' The normal view uses purris.met, and the same four totals come from records 1,
                ' 3, 5 and 7 instead of 18 to 21.
                isimm1 = "purris.met"

                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
                    Do While Err.Number = 0 AndAlso Not EOF(23)
                        kze += 1
                        FileGet(23, yz1, kze, False)
                        If kze = 1 Then
                            If IsNumeric(Sayi_Yazi(yz1)) = True Then
                                sem(0) = Convert.ToDouble(Sayi_Yazi(yz1))
                            End If
                        ElseIf kze = 3 Then
                            If IsNumeric(Sayi_Yazi(yz1)) = True Then
                                sem(1) = Convert.ToDouble(Sayi_Yazi(yz1))
                            End If
                        ElseIf kze = 5 Then
                            If IsNumeric(Sayi_Yazi(yz1)) = True Then
                                sem(2) = Convert.ToDouble(Sayi_Yazi(yz1))
                            End If
                        ElseIf kze = 7 Then
                            If IsNumeric(Sayi_Yazi(yz1)) = True Then
                                sem(3) = Convert.ToDouble(Sayi_Yazi(yz1))
                            End If
                        End If
                    Loop
                    FileClose(23)
                End If
                tem = sem(0) + sem(1) + sem(2) + sem(3)
                Me.TextBox1.Text = Me.TextBox1.Text & (sem(3) / tem * 100).ToString
                Text1_yazibuyuk(Me.TextBox1, False)
            End If

            yz1 = ""

            ' Both working grids are cleared and sized to 525 by 9 before loading, so rows from an
            ' earlier page do not remain.
            Me.AxMSFlexGrid2.Clear()
            Me.AxMSFlexGrid2.Rows = 525
            Me.AxMSFlexGrid2.Cols = 9
            Me.AxMSFlexGrid4.Clear()
            Me.AxMSFlexGrid4.Rows = 525
            Me.AxMSFlexGrid4.Cols = 9
            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isimm1, FileAttribute.Normal) <> "" Then
                ' Input reads one field per call and each read overwrites yz1, so only the file's
                ' last field reaches the grid.
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isimm1, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                '''''''_______________________TEFRİŞ İMALATI YERİNE KONULUYOR
                While Not EOF(64)
                    Input(64, yz1)
                End While
                ' Selecting from row 1, column 0 to the last cell and assigning Clip pastes the
                ' text from that cell on: tabs separate columns and carriage returns separate
                ' rows.
                Me.AxMSFlexGrid2.Col = 0
                Me.AxMSFlexGrid2.Row = 1
                Me.AxMSFlexGrid2.ColSel = Me.AxMSFlexGrid2.Cols - 1
                Me.AxMSFlexGrid2.RowSel = Me.AxMSFlexGrid2.Rows - 1
                Me.AxMSFlexGrid2.Clip = Sayi_Yazi(yz1)
                FileClose(64)
            End If
            ' AxMSFlexGrid4 is built from the raw list in AxMSFlexGrid2 and then handed to
            ' Keshesap. The copy loop below reads only AxMSFlexGrid4 (columns 1 to 3 and 5 to 7).
            Goturubirimyerles(Me.AxMSFlexGrid4, Me.AxMSFlexGrid2)
            Keshesap(Me.AxMSFlexGrid4, True)
            ' yuzdesat ends as the last row number that received a percentage, or 0 if none did.
            yuzdesat = 0
            For I = 1 To Me.AxMSFlexGrid4.Rows - 1
                .set_TextMatrix(I, 1, Me.AxMSFlexGrid4.get_TextMatrix(I, 1))
                .set_TextMatrix(I, 2, Me.AxMSFlexGrid4.get_TextMatrix(I, 2))
                .set_TextMatrix(I, 3, Me.AxMSFlexGrid4.get_TextMatrix(I, 3))
                '''''''''''''''''___________________________________^^^^^__BİRİMİNİ GÖSTERİYOR Bİ AŞAĞIDA KOD İLE 
                .set_TextMatrix(I, 4, Me.AxMSFlexGrid4.get_TextMatrix(I, 5))
                ' The test reduces to column 2 being blank. Rows without a poz number get their
                ' column 3 text replaced by column 6 of AxMSFlexGrid4, pushed right with leading
                ' spaces.
                If (Trim(Me.AxMSFlexGrid4.get_TextMatrix(I, 1)) <> "" And Trim(Me.AxMSFlexGrid4.get_TextMatrix(I, 2)) = "") Or (Trim(Me.AxMSFlexGrid4.get_TextMatrix(I, 1)) = "" And Trim(Me.AxMSFlexGrid4.get_TextMatrix(I, 2)) = "") Then
                    .set_TextMatrix(I, 3, "                               " + Me.AxMSFlexGrid4.get_TextMatrix(I, 6))
                End If
                ' Column 7 becomes a percentage: it is divided by sem(3) when GruplaraOranMenu is
                ' checked, or by tem when GeneleOranMenu is. For example, 250 gives 25 against
                ' sem(3) = 1000, and 5 against tem = 5000. If neither is checked, or the cell is
                ' not numeric, column 5 stays blank.
                If IsNumeric(Me.AxMSFlexGrid4.get_TextMatrix(I, 7)) = True And Me.GruplaraOranMenu.Checked = True Then
                    .set_TextMatrix(I, 5, CDbl(Me.AxMSFlexGrid4.get_TextMatrix(I, 7)) / sem(3) * 100)
                    yuzdesat = I

                ElseIf IsNumeric(Me.AxMSFlexGrid4.get_TextMatrix(I, 7)) = True And Me.GeneleOranMenu.Checked = True Then
                    .set_TextMatrix(I, 5, CDbl(Me.AxMSFlexGrid4.get_TextMatrix(I, 7)) / tem * 100)
                    yuzdesat = I
                End If
            Next
            Man_sirakoyilk(Me, Me.AxMSFlexGrid1, Me.TextBox2)
            .Visible = True

            ' Topunun(3) holds this page's scroll row; a value of zero or less falls back to the
            ' first data row.
            If Topunun(3) > 0 Then
                .TopRow = Topunun(3)
            Else
                .TopRow = 1
            End If

            ' Poz numbers are hidden by painting each column 2 cell's text in the grid's
            ' background colour, so the values stay in the cells.
            If Me.PozNGizleMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    .Row = kze
                    .Col = 2
                    .RowSel = kze
                    .ColSel = 2
                    .CellForeColor = .BackColor

                Next
            End If

            ' Only rows that have a poz number in column 2 get their column 5 percentage hidden;
            ' group and text rows keep visible percentages.
            If Me.PozOranlarigizMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    If Trim(.get_TextMatrix(kze, 2)) <> "" Then
                        .Row = kze
                        .Col = 5
                        .RowSel = kze
                        .ColSel = 5
                        .CellForeColor = .BackColor
                    End If
                Next
            End If

        End With

        ' The grey, disabled button marks this page as open. toolgerial and toolilerigit are
        ' disabled here as well, while the mahal handlers leave them unchanged.
        Pursantaj.Enabled = False
        Pursantaj.BackColor = Color.LightGray
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False
        toolgerial.Enabled = False
        toolilerigit.Enabled = False

    End Sub
   
    ''' <summary>
    ''' Builds the first mahal page: the mahal file is pasted straight into AxMSFlexGrid1 as three
    ''' visible columns, with no merging step.
    ''' </summary>
    Private Sub Mahal1_Click(sender As System.Object, e As System.EventArgs) Handles Mahal1.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Me.Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If

        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub

        ' The undo and redo arrays are reset to two elements, with both counters at -1, so history
        ' from an earlier page is discarded.
        ReDim Geri_Al_Yazi(0 To 1) : ReDim Geri_Al_Row(0 To 1) : ReDim Geri_Al_Col(0 To 1) : ReDim Al_Row(0 To 1) : ReDim Al_Col(0 To 1) : ReDim Top_R(0 To 1) : Geri_Al_Sayac = -1 : ileri_Sayac = -1

        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 827
        panel2.Left = 827
        Panel3.Left = 827
        Panel4.Left = 723
        Panel5.Left = 827
        TreeView1.Left = 290
        Label1.Left = 841
        Calismakitap.Left = 880
        Anasayfa.Left = 880

        TextBox1.Text = TextBox1.Text & " /tefriş-peyzaj mahal listesi"
        Text1_yazibuyuk(TextBox1, False)

        ' The grid has 400 rows by 4 columns, with column 0 hidden; the header row here is 400
        ' tall, while data rows are set to 500 below.
        With Me.AxMSFlexGrid1
            .Clear()
            .Cols = 4
            .Rows = 400
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "MAHAL NO")
            .set_TextMatrix(0, 2, "      MAHAL ADI")
            .set_TextMatrix(0, 3, "                                YAPILACAK İMALATLAR")

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 500
            .set_RowHeight(0, 400)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 1200)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 2250)
            .set_ColAlignment(2, 1)
            .set_ColWidth(3, 7650)
            .set_ColAlignment(3, 1)

            Dim yz1, isimm As String
            yz1 = ""

            ' In the comparative view, mahrismuk.met is used when present; otherwise, and in the
            ' normal view, mahris.met is used.
            If Me.Mukayeseli.Visible = True Then
                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahrismuk.met", FileAttribute.Normal) <> "" Then
                    isimm = "mahrismuk.met"
                Else
                    isimm = "mahris.met"
                End If
            Else
                isimm = "mahris.met"
            End If

            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isimm, FileAttribute.Normal) <> "" Then
                FileOpen(65, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isimm, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                While Not EOF(65)
                    Input(65, yz1)
                End While

                ' Pasting starts at column 1, so the file's first field lands under MAHAL NO and
                ' the hidden column 0 stays empty.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = yz1
                FileClose(65)
            End If

            ' Every data row, filled or not, is forced to height 500.
            For kze = 1 To .Rows - 1
                .set_RowHeight(kze, 500)
            Next

            ' Sonbuyuk receives columns 2 and 3, the name and work columns of this layout.
            Sonbuyuk(Me, Me.AxMSFlexGrid1, Me.TextBox2, 2, 3)
            .Visible = True
            ' Topunun(4) is this page's scroll slot, as Topunun(3) is the pursantaj page's.
            If Topunun(4) > 0 Then
                .TopRow = Topunun(4)
            Else
                .TopRow = 1
            End If

        End With

        Mahal1.Enabled = False
        Mahal1.BackColor = Color.LightGray
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False

        ' AxMSFlexGrid2 is resized to the same 400 by 4 shape as the page grid, without being
        ' cleared.
        Me.AxMSFlexGrid2.Rows = 400
        Me.AxMSFlexGrid2.Cols = 4
    End Sub
   
    ''' <summary>
    ''' Builds the second mahal page from two files. The item list (purris) fills columns 0 to 3 of
    ''' AxMSFlexGrid1, and the mahal file (mahalris) goes into AxMSFlexGrid2, which Man_mah2 then
    ''' combines with the page grid.
    ''' </summary>
    Private Sub Mahal2_Click(sender As System.Object, e As System.EventArgs) Handles Mahal2.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Me.Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If

        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub

        ReDim Geri_Al_Yazi(0 To 1) : ReDim Geri_Al_Row(0 To 1) : ReDim Geri_Al_Col(0 To 1) : ReDim Al_Row(0 To 1) : ReDim Al_Col(0 To 1) : ReDim Top_R(0 To 1) : Geri_Al_Sayac = -1 : ileri_Sayac = -1

        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 827
        panel2.Left = 827
        Panel3.Left = 827
        Panel4.Left = 723
        Panel5.Left = 827
        TreeView1.Left = 290
        Label1.Left = 841
        Calismakitap.Left = 880
        Anasayfa.Left = 880

        TextBox1.Text = TextBox1.Text & " /tefriş-peyzaj mahal listesi"
        Text1_yazibuyuk(TextBox1, False)

        With Me.AxMSFlexGrid1
            .Clear()
            .Cols = 5
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98

            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "           İMALATIN ADI")
            .set_TextMatrix(0, 4, "                   MAHALLERİ VE YAPILACAK İMALATLAR")

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 500
            .set_RowHeight(0, 400)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3340)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 5850)
            .set_ColAlignment(4, 1)

            ' All three variables are String, since in VB.NET one As clause applies to every name
            ' in the list.
            Dim yz1, isimm, isimm1 As String
            yz1 = ""

            ' In the comparative view, each file falls back on its own, so a "muk" file may be
            ' paired with the plain version of the other.
            If Me.Mukayeseli.Visible = True Then
                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahalrismuk.met", FileAttribute.Normal) <> "" Then
                    isimm = "mahalrismuk.met"
                Else
                    isimm = "mahalris.met"
                End If

                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrismuk.met", FileAttribute.Normal) <> "" Then
                    isimm1 = "purrismuk.met"
                Else
                    isimm1 = "purris.met"
                End If
            Else
                isimm = "mahalris.met"
                isimm1 = "purris.met"
            End If

            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isimm1, FileAttribute.Normal) <> "" Then
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isimm1, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                '''''''_______________________TEFRİŞ İMALATI YERİNE KONULUYOR
                While Not EOF(64)
                    Input(64, yz1)
                End While
                ' The selection ends at Cols - 2, so the pasted item list fills columns 0 to 3 and
                ' column 4 is left free for Man_mah2.
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(yz1)
                FileClose(64)
            End If

            ' The second grid is cleared and sized 525 by 5, matching the page grid, before the
            ' mahal file is pasted into it from column 1.
            Me.AxMSFlexGrid2.Clear()
            Me.AxMSFlexGrid2.Rows = 525
            Me.AxMSFlexGrid2.Cols = 5

            yz1 = ""
            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isimm, FileAttribute.Normal) <> "" Then
                FileOpen(66, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isimm, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                While Not EOF(66)
                    Input(66, yz1)
                End While

                Me.AxMSFlexGrid2.Col = 1
                Me.AxMSFlexGrid2.Row = 1
                Me.AxMSFlexGrid2.ColSel = Me.AxMSFlexGrid2.Cols - 1
                Me.AxMSFlexGrid2.RowSel = Me.AxMSFlexGrid2.Rows - 1
                Me.AxMSFlexGrid2.Clip = yz1
                FileClose(66)
            End If

            ' Man_mah2 takes the page grid and the loaded mahal grid, so it has to run after both
            ' pastes.
            Man_mah2(Me.AxMSFlexGrid1, Me.AxMSFlexGrid2)

            For kze = 1 To .Rows - 1
                .set_RowHeight(kze, 500)
            Next

            Sonbuyuk(Me, Me.AxMSFlexGrid1, Me.TextBox2, 3, 4)
            .Visible = True
            ' Topunun(5) is this page's scroll slot.
            If Topunun(5) > 0 Then
                .TopRow = Topunun(5)
            Else
                .TopRow = 1
            End If
          
            ' Poz numbers are hidden by colour as on the pursantaj page; this layout has no
            ' percentage column, so PozOranlarigizMenu is not consulted.
            If Me.PozNGizleMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    .Row = kze
                    .Col = 2
                    .RowSel = kze
                    .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If

        End With
        Mahal2.Enabled = False
        Mahal2.BackColor = Color.LightGray
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False

        ' After Man_mah2 has used it, AxMSFlexGrid2 is cut to 2 columns, dropping columns 2 to 4
        ' of the loaded mahal data.
        Me.AxMSFlexGrid2.Cols = 2
    End Sub
   
End Class
