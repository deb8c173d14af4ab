' Two button handlers load either the building measurement sheet or the reinforcement measurement
' sheet into the main grid, and both follow the same steps. Each one calls Sonkaydet and
' Dugme_Kullan, may check the network link, and resets the undo and redo buffers. It then lays out
' AxMSFlexGrid1 with its own 13 columns and picks base or comparison file names from mukayeselimi,
' mukno, hakno and comboBox1. The saved quantity sheet goes into AxMSFlexGrid2 and the price list
' into AxMSFlexGrid4, and each quantity-sheet position found in the price list becomes a ComboBox3
' entry whose row span is kept in rownok and rownokson. The numbered progress sheet then fills
' AxMSFlexGrid1, falling back to the previous number, before Saydirmetraj runs and the clicked
' button is disabled.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the building sheet. Its flow depends on module state set elsewhere: bilgisayar_sec,
    ''' bagyokdevam, mukayeselimi, mukno, hakno and Topunun, and it writes kze and birmiki for later
    ''' use.
    ''' </summary>
    Private Sub Insaatmetrajformu_Click(sender As Object, e As EventArgs) Handles Insaatmetrajformu.Click
        Dim satirno As Integer, sutunno As Byte
        Dim Satiryaz As String
        ' Sonkaydet and Dugme_Kullan run before any grid is cleared, so they still see the sheet
        ' currently on screen.
        Sonkaydet()
        Dugme_Kullan()
        ' Agbag is called only when bilgisayar_sec is "KULLANICI"; if it leaves bagyokdevam False,
        ' the handler returns before any grid or buffer is touched.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' rownok and rownokson get indices 0 to 525. Index 0 stays unused because entries are
        ' stored at ComboBox3.Items.Count right after each Add, and that count is 1 after the
        ' first entry.
        rownok = Nothing
        rownokson = Nothing
        ReDim rownok(525)
        ReDim rownokson(525)
        ' The undo and redo arrays shrink to two slots and both counters go to -1, so steps
        ' recorded on the previous sheet cannot be undone or redone on this one.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)

        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on a failing statement is skipped and the method carries on. A saved file that
        ' can't be opened or read is reported and ends the load before the sheet is marked open.
        On Error Resume Next
        ' Widens the form and moves the side panels to fixed positions to the right of the
        ' 812-wide grid set up below.
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        ' AxMSFlexGrid1 is wiped and rebuilt. Column 0 is a 10-twip stub and columns 1 to 12 carry
        ' the headers. Column 12 lies outside the later paste, so the progress file never fills
        ' it.
        With AxMSFlexGrid1
            .Clear()

            .Cols = 13

            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1
            .FixedCols = 1
            .MergeCells = 0
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "         PROFİL CİNSİ")
            .set_TextMatrix(0, 4, "KG/MT")
            .set_TextMatrix(0, 5, "BEN")
            .set_TextMatrix(0, 6, "BOY")
            .set_TextMatrix(0, 7, "BOY")
            .set_TextMatrix(0, 8, "BOY")
            .set_TextMatrix(0, 9, "MİNHA")
            .set_TextMatrix(0, 10, "TUTAR")
            .set_TextMatrix(0, 11, "TOPLAM")
            .set_TextMatrix(0, 12, "SATIR")


            ' Fixed_yazibuyuk formats the fixed row. RowHeightMin of 350 keeps every data row at
            ' least as tall as the header.
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .set_RowHeight(0, 350)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 400)
            .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(2, 1000)
            .set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(3, 2400)
            .set_ColAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .set_ColWidth(4, 800)
            .set_ColAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(5, 600)
            .set_ColAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(6, 900)
            .set_ColAlignment(6, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(7, 900)
            .set_ColAlignment(7, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(8, 900)
            .set_ColAlignment(8, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(9, 900)
            .set_ColAlignment(9, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(10, 1100)
            .set_ColAlignment(10, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(11, 1195)
            .set_ColAlignment(11, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(12, 700)
            .set_ColAlignment(12, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        End With
        Satiryaz = ""
        Dim okvar As String = ""
        Dim puranasayfa As String = ""
        ' Chooses base or comparison ("muk") files. With comparison off, the base files are used.
        ' With mukno 0, a hakno of 0 gives the comparison files and a hakno above 0 gives the base
        ' files. Otherwise, a mukno above the comboBox1 number gives the base files. Example: with
        ' mukno 3, comboBox1 "2" loads the base files, while "3" or "4" loads the comparison
        ' files. With mukno 0 and a negative hakno, no branch runs and birmiki keeps its previous
        ' value.
        If mukayeselimi = False Then
            okvar = "metins.met"
            puranasayfa = "purinsbir.met"
            birmiki = False
        ElseIf mukno = 0 Then
            If hakno = 0 Then
                okvar = "metinsmuk.met"
                puranasayfa = "purinsbirmuk.met"
                birmiki = True
            ElseIf hakno > 0 Then
                okvar = "metins.met"
                puranasayfa = "purinsbir.met"
                birmiki = False
            End If
        ElseIf mukno > Val(comboBox1.Text) Then
            okvar = "metins.met"
            puranasayfa = "purinsbir.met"
            birmiki = False
        Else
            okvar = "metinsmuk.met"
            puranasayfa = "purinsbirmuk.met"
            birmiki = True
        End If
        ' birmiki decides which contract price goes into the title: ilksozbed for the base files,
        ' sonsozbed for the comparison files.
        Dim sozbedeli As Double
        If birmiki = False Then
            sozbedeli = ilksozbed
        Else
            sozbedeli = sonsozbed
        End If
        ' The title is appended to textBox1 rather than replacing its text. The "###,###,##0.##"
        ' format prints a value such as 1234567.5 with digit grouping and at most two decimals,
        ' and prints 0 as "0".
        textBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " inşaat hakediş metraj formu" & "/" _
            & "sözleşme bedeli:" & sozbedeli.ToString("###,###,##0.##")

        Text1_yazibuyuk(textBox1, True)

        ' AxMSFlexGrid2 is the work grid for the saved quantity sheet. It gets 4300 rows for the
        ' paste, and the row count is cut back once the last filled row is known.
        AxMSFlexGrid2.Clear()

        AxMSFlexGrid2.Rows = 4300
        AxMSFlexGrid2.Cols = 12

        ' Each Input reads one field and overwrites Satiryaz, so the grid receives the last field
        ' the file holds. Err is checked after every read, so a failing read ends the loop.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & okvar) <> "" Then
            Err.Clear()
            FileOpen(13, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & okvar, OpenMode.Input, OpenAccess.Read)
            Do
                Input(13, Satiryaz)
            Loop Until Err.Number <> 0 OrElse EOF(13)
            If Err.Number <> 0 Then FileClose(13) : MsgBox("Kayıtlı dosya okunamadı: " & okvar, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            ' Selecting from row 1, column 1 to the last cell and then assigning Clip pastes the
            ' tab- and line-separated text across the grid, starting below the fixed row.
            AxMSFlexGrid2.Col = 1
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Satiryaz
            FileClose(13)
        End If
        ' Scans upward from the last row for the last row with any non-blank cell in columns 1 to
        ' 11, and GoTo cikar leaves both loops at the first hit. Example: if row 57 of 4300 is the
        ' last filled row, kze becomes 57, AxMSFlexGrid2 keeps 58 rows and AxMSFlexGrid1 gets 1557
        ' rows. If nothing is filled, kze ends one below FixedRows.
        kze = AxMSFlexGrid2.Rows - 1
        Do While kze >= AxMSFlexGrid2.FixedRows
            For X As Byte = 1 To AxMSFlexGrid2.Cols - 1
                If Trim(AxMSFlexGrid2.get_TextMatrix(kze, X)) <> "" Then GoTo cikar
            Next X
            kze = kze - 1
        Loop
cikar:

        AxMSFlexGrid2.Rows = kze + 1
        AxMSFlexGrid1.Rows = kze + 1500

        ComboBox3.Items.Clear()
        ComboBox3.Text = ""

        ' AxMSFlexGrid4 holds the price list in 525 rows, the same count as the top index of
        ' rownok. Its text passes through Sayi_Yazi before the paste.
        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 9
        Satiryaz = ""


        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & puranasayfa) <> "" Then
            Err.Clear()
            FileOpen(111, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & puranasayfa, OpenMode.Input, OpenAccess.Read)
            Do While Err.Number = 0 AndAlso EOF(111) = False
                Input(111, Satiryaz)
            Loop
            If Err.Number <> 0 Then FileClose(111) : MsgBox("Kayıtlı dosya okunamadı: " & puranasayfa, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            AxMSFlexGrid4.Col = 1
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid4.Clip = Sayi_Yazi(Satiryaz)
            FileClose(111)
        End If
        ' Builds ComboBox3 from positions. Each quantity-sheet row with a position number in
        ' column 2 is compared, with all its spaces removed, to the trimmed column 2 of each
        ' price-list row. Example: "15. 001" in the sheet matches "15.001" in the list, but a list
        ' entry with an inner space is compared as it stands and does not match.
        For satirno = 1 To AxMSFlexGrid2.Rows - 1

            If Trim(AxMSFlexGrid2.get_TextMatrix(satirno, 2)) <> "" Then
                Satiryaz = ""
                For sutunno = 1 To Len(Trim(AxMSFlexGrid2.get_TextMatrix(satirno, 2)))
                    If Mid(Trim(AxMSFlexGrid2.get_TextMatrix(satirno, 2)), sutunno, 1) <> " " Then
                        Satiryaz = Satiryaz + Mid(Trim(AxMSFlexGrid2.get_TextMatrix(satirno, 2)), sutunno, 1)
                    End If
                Next sutunno
                ' On the first match, the entry "position - column 3 text" is added and GoTo
                ' devamet skips the remaining list rows, so a position listed twice in the price
                ' list still adds one entry. rownok gets the row where the position starts.
                ' rownokson gets the row before the next row with any position number, or kze for
                ' the last one. Example: positions on rows 3 and 7 with kze 10 give spans 3–6 and
                ' 7–10, even if the row-7 position is not in the list.
                For X As Integer = 1 To AxMSFlexGrid4.Rows - 1  'pozno listemiz
                    If Satiryaz = Trim(AxMSFlexGrid4.get_TextMatrix(X, 2)) Then
                        ComboBox3.Items.Add(Satiryaz & " - " & AxMSFlexGrid2.get_TextMatrix(satirno, 3))
                        rownok(ComboBox3.Items.Count) = satirno
                        rownokson(ComboBox3.Items.Count) = kze
                        For Y As Integer = satirno + 1 To kze
                            If Trim(AxMSFlexGrid2.get_TextMatrix(Y, 2)) <> "" Then
                                rownokson(ComboBox3.Items.Count) = Y - 1
                                GoTo devamet
                            End If
                        Next Y
                        GoTo devamet
                    End If
                Next X
            End If
devamet:
        Next satirno
        ' Satiryaz is cleared, so the empty test below means the progress file for this number was
        ' absent or its last field was blank.
        Satiryaz = ""
        ' The progress sheet numbered by comboBox1 is pasted into AxMSFlexGrid1 columns 1 to 11.
        ' Column 12 is outside the selection and keeps what Clear left.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakinsfr" & comboBox1.Text) <> "" Then
            Err.Clear()
            FileOpen(25, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakinsfr" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
            Do While Err.Number = 0 AndAlso EOF(25) = False
                Input(25, Satiryaz)
            Loop
            If Err.Number <> 0 Then FileClose(25) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakinsfr" & comboBox1.Text, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            AxMSFlexGrid1.Col = 1
            AxMSFlexGrid1.Row = 1
            AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
            AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.Clip = Satiryaz
            FileClose(25)
        End If
        ' Falls back to the previous number's file when nothing came from the current one and the
        ' number is above 1. Example: comboBox1 "3" with no usable teklifhakinsfr3 loads
        ' teklifhakinsfr2, while "1" has no fallback and leaves the grid empty. A file that did
        ' yield text suppresses the fallback.
        If Trim(Satiryaz) = "" And Val(comboBox1.Text) > 1 Then
            Dim enk_onceki As Byte = Val(comboBox1.Text) - 1
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakinsfr" & enk_onceki.ToString) <> "" Then
                Err.Clear()
                FileOpen(25, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakinsfr" & enk_onceki.ToString, OpenMode.Input, OpenAccess.Read)
                Do While Err.Number = 0 AndAlso EOF(25) = False
                    Input(25, Satiryaz)
                Loop
                If Err.Number <> 0 Then FileClose(25) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakinsfr" & enk_onceki.ToString, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid1.Col = 1
                AxMSFlexGrid1.Row = 1
                AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
                AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Clip = Satiryaz
                FileClose(25)
            End If
        End If
        ' Saydirmetraj runs only after every paste, so it sees the final contents of
        ' AxMSFlexGrid1.
        Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
        ' The button is disabled and greyed, and the undo, redo and add-position tools are
        ' enabled, only when the load gets this far. An unreadable file exits earlier and leaves
        ' all of them as they were.
        Insaatmetrajformu.Enabled = False
        Insaatmetrajformu.BackColor = Color.LightGray

        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True

        AxMSFlexGrid1.Visible = True
        ' Topunun(1) restores the scroll position kept for the building sheet, and a value of 0 or
        ' less starts at row 1.
        If Topunun(1) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(1)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub

    ''' <summary>
    ''' Loads the reinforcement sheet with the same steps as the building handler. It differs in its
    ''' headers, its demins files, a larger work grid, file numbers 7 and 26, its teklifhakinsdm
    ''' progress files and scroll slot 4.
    ''' </summary>
    Private Sub Demirmetraj_Click(sender As Object, e As EventArgs) Handles Demirmetraj.Click
        Dim satirno As Integer, sutunno As Byte
        Dim Satiryaz As String
        Sonkaydet()
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        rownok = Nothing
        rownokson = Nothing
        ReDim rownok(525)
        ReDim rownokson(525)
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
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940
        ' Same grid rebuild, with reinforcement columns for diameter, weight per metre, count, two
        ' BEN columns and length. Column 3 is wider and the quantity columns are narrower.
        With AxMSFlexGrid1
            .Clear()

            .Cols = 13

            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1
            .FixedCols = 1
            .MergeCells = 0
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "           İŞİN MAHALLİ")
            .set_TextMatrix(0, 4, "ÇAP")
            .set_TextMatrix(0, 5, "MT/KG")
            .set_TextMatrix(0, 6, "ADET")
            .set_TextMatrix(0, 7, "BEN")
            .set_TextMatrix(0, 8, "BEN")
            .set_TextMatrix(0, 9, "BOYU")
            .set_TextMatrix(0, 10, "TUTAR")
            .set_TextMatrix(0, 11, "TOPLAM")
            .set_TextMatrix(0, 12, "SATIR")


            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .set_RowHeight(0, 350)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 400)
            .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(2, 1000)
            .set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(3, 2800)
            .set_ColAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignLeftCenter)
            .set_ColWidth(4, 600)
            .set_ColAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(5, 700)
            .set_ColAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(6, 800)
            .set_ColAlignment(6, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(7, 800)
            .set_ColAlignment(7, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(8, 800)
            .set_ColAlignment(8, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(9, 800)
            .set_ColAlignment(9, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(10, 1195)
            .set_ColAlignment(10, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(11, 1200)
            .set_ColAlignment(11, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(12, 700)
            .set_ColAlignment(12, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
        End With
        Satiryaz = ""
        Dim okvar As String = ""
        Dim puranasayfa As String = ""
        ' Same selection rule as the building sheet. It yields demins.met or deminsmuk.met and
        ' shares the purinsbir.met or purinsbirmuk.met price lists.
        If mukayeselimi = False Then
            okvar = "demins.met"
            puranasayfa = "purinsbir.met"
            birmiki = False
        ElseIf mukno = 0 Then
            If hakno = 0 Then
                okvar = "deminsmuk.met"
                puranasayfa = "purinsbirmuk.met"
                birmiki = True
            ElseIf hakno > 0 Then
                okvar = "demins.met"
                puranasayfa = "purinsbir.met"
                birmiki = False
            End If
        ElseIf mukno > Val(comboBox1.Text) Then
            okvar = "demins.met"
            puranasayfa = "purinsbir.met"
            birmiki = False
        Else
            okvar = "deminsmuk.met"
            puranasayfa = "purinsbirmuk.met"
            birmiki = True
        End If
        Dim sozbedeli As Double
        If birmiki = False Then
            sozbedeli = ilksozbed
        Else
            sozbedeli = sonsozbed
        End If
        textBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " inşaat hakediş demir metrajı" & "/" _
            & "sözleşme bedeli:" & sozbedeli.ToString("###,###,##0.##")

        Text1_yazibuyuk(textBox1, True)

        AxMSFlexGrid2.Clear()

        ' The work grid gets 8600 rows here, twice the building sheet's room, before being cut
        ' back to the last filled row.
        AxMSFlexGrid2.Rows = 8600
        AxMSFlexGrid2.Cols = 12

        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & okvar) <> "" Then
            Err.Clear()
            FileOpen(7, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & okvar, OpenMode.Input, OpenAccess.Read)
            ' This loop checks EOF before reading, so an empty file reads nothing and leaves
            ' Satiryaz empty. In the building handler, the first Input runs before any EOF check.
            Do While Err.Number = 0 AndAlso EOF(7) = False
                Input(7, Satiryaz)
            Loop
            If Err.Number <> 0 Then FileClose(7) : MsgBox("Kayıtlı dosya okunamadı: " & okvar, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            AxMSFlexGrid2.Col = 1
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Satiryaz
            FileClose(7)
        End If
        ' Same upward scan. kze becomes the last row with any filled cell, AxMSFlexGrid2 keeps
        ' kze+1 rows and AxMSFlexGrid1 gets kze+1500.
        kze = AxMSFlexGrid2.Rows - 1
        Do While kze >= AxMSFlexGrid2.FixedRows
            For X As Byte = 1 To AxMSFlexGrid2.Cols - 1
                If Trim(AxMSFlexGrid2.get_TextMatrix(kze, X)) <> "" Then GoTo cikar
            Next X
            kze = kze - 1
        Loop
cikar:

        AxMSFlexGrid2.Rows = kze + 1
        AxMSFlexGrid1.Rows = kze + 1500

        ComboBox3.Items.Clear()
        ComboBox3.Text = ""

        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 9
        Satiryaz = ""


        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & puranasayfa) <> "" Then
            Err.Clear()
            FileOpen(111, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & puranasayfa, OpenMode.Input, OpenAccess.Read)
            Do While Err.Number = 0 AndAlso EOF(111) = False
                Input(111, Satiryaz)
            Loop
            If Err.Number <> 0 Then FileClose(111) : MsgBox("Kayıtlı dosya okunamadı: " & puranasayfa, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            AxMSFlexGrid4.Col = 1
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid4.Clip = Sayi_Yazi(Satiryaz)
            FileClose(111)
        End If
        ' Same position matching. Spaces are removed from column 2 and compared against the price
        ' list, and spans run up to the row before the next position number or up to kze.
        For satirno = 1 To AxMSFlexGrid2.Rows - 1

            If Trim(AxMSFlexGrid2.get_TextMatrix(satirno, 2)) <> "" Then
                Satiryaz = ""
                For sutunno = 1 To Len(Trim(AxMSFlexGrid2.get_TextMatrix(satirno, 2)))
                    If Mid(Trim(AxMSFlexGrid2.get_TextMatrix(satirno, 2)), sutunno, 1) <> " " Then
                        Satiryaz = Satiryaz + Mid(Trim(AxMSFlexGrid2.get_TextMatrix(satirno, 2)), sutunno, 1)
                    End If
                Next sutunno
                For X As Integer = 1 To AxMSFlexGrid4.Rows - 1  'pozno listemiz
                    If Satiryaz = Trim(AxMSFlexGrid4.get_TextMatrix(X, 2)) Then
                        ComboBox3.Items.Add(Satiryaz & " - " & AxMSFlexGrid2.get_TextMatrix(satirno, 3))
                        rownok(ComboBox3.Items.Count) = satirno
                        rownokson(ComboBox3.Items.Count) = kze
                        For Y As Integer = satirno + 1 To kze
                            If Trim(AxMSFlexGrid2.get_TextMatrix(Y, 2)) <> "" Then
                                rownokson(ComboBox3.Items.Count) = Y - 1
                                GoTo devamet
                            End If
                        Next Y
                        GoTo devamet
                    End If
                Next X
            End If
devamet:
        Next satirno
        Satiryaz = ""
        ' Reads the reinforcement progress sheet numbered by comboBox1 into columns 1 to 11 of
        ' AxMSFlexGrid1.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakinsdm" & comboBox1.Text) <> "" Then
            Err.Clear()
            FileOpen(26, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakinsdm" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
            Do While Err.Number = 0 AndAlso EOF(26) = False
                Input(26, Satiryaz)
            Loop
            If Err.Number <> 0 Then FileClose(26) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakinsdm" & comboBox1.Text, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            AxMSFlexGrid1.Col = 1
            AxMSFlexGrid1.Row = 1
            AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
            AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.Clip = Satiryaz
            FileClose(26)
        End If
        ' Same fallback as the building sheet. Example: comboBox1 "4" with no usable
        ' teklifhakinsdm4 loads teklifhakinsdm3.
        If Trim(Satiryaz) = "" And Val(comboBox1.Text) > 1 Then
            Dim enk_onceki As Byte = Val(comboBox1.Text) - 1
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakinsdm" & enk_onceki.ToString) <> "" Then
                Err.Clear()
                FileOpen(26, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "teklifhakinsdm" & enk_onceki.ToString, OpenMode.Input, OpenAccess.Read)
                Do While Err.Number = 0 AndAlso EOF(26) = False
                    Input(26, Satiryaz)
                Loop
                If Err.Number <> 0 Then FileClose(26) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakinsdm" & enk_onceki.ToString, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid1.Col = 1
                AxMSFlexGrid1.Row = 1
                AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
                AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Clip = Satiryaz
                FileClose(26)
            End If
        End If
        Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
        Demirmetraj.Enabled = False
        Demirmetraj.BackColor = Color.LightGray

        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True

        AxMSFlexGrid1.Visible = True
        ' The reinforcement sheet keeps its scroll position in Topunun(4), separate from slot 1
        ' used by the building sheet.
        If Topunun(4) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(4)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub

End Class
