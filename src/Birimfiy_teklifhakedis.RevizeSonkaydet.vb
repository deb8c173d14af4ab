' Saves the view being left and then builds a revised-price summary for the selected progress
' payment, in grids on this form. Revizehesap_Click calls Sonkaydet first, while AxMSFlexGrid1
' still holds the previous view. It then rebuilds AxMSFlexGrid1 as a 13-column table and loads
' four saved summary files into AxMSFlexGrid2 in 525-row bands. It loads four companion files into
' AxMSFlexGrid4 in the same bands, copies matching values across and hands off to Revizebir_hesap.
' Sonkaydet rewrites a 50-record settings file through a copy, then finds the current view by its
' disabled button, records its scroll position in Topunun and runs that view's save routine. The
' two methods share Topunun, mukno, hakno and mukayeselimi, and a disabled button marks which view
' is showing.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form


#Region "HAKEDİSLER"
    ''' <summary>
    ''' Sonkaydet must run before AxMSFlexGrid1 is cleared below, because the save routines it picks
    ''' read the grid of the view being left. The network check comes after the save, so a failed
    ''' connection still leaves that save done and only stops the revised view from being built.
    ''' </summary>
    Private Sub Revizehesap_Click(sender As Object, e As EventArgs) Handles Revizehesap.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' This applies only from here on. A failing step is skipped and the next statement runs,
        ' but a saved file that can't be opened or read is reported and ends the method.
        On Error Resume Next
        ' The form is widened and the side panels are moved right, so the grid placed at Left 2
        ' with width 1070 fits beside panel1 at 1073.
        Me.Width = 1306
        panel1.Left = 1073
        Panel2.Left = 969
        calis_kitap.Left = 1075
        Ana_sayfaam.Left = 1186
        Dim icsozbed As Double
        With AxMSFlexGrid1
            ' The grid is sized for 525 rows, with row 0 as headers and column 0 fixed. Column 0
            ' is later set to width 10, so it is practically hidden.
            .Clear()
            .Cols = 13
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .set_TextMatrix(0, 1, "S.N")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "Sözleşme Fiyatı")
            .set_TextMatrix(0, 6, "Sözleşme Miktarı")
            .set_TextMatrix(0, 7, "Hakediş Miktarı")
            .set_TextMatrix(0, 8, "Hakediş Tutarı")
            .set_TextMatrix(0, 9, "Revize Miktar")
            .set_TextMatrix(0, 10, "Revize Birim Fiyat")
            .set_TextMatrix(0, 11, "Revizeli Tutar")
            .set_TextMatrix(0, 12, "Kesinti Tutarı")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            ' Data rows get height 500 when TextBox5 uses a font size of 10 or less, and 600 when
            ' it is larger. The header row is set to 600 afterwards in both cases.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1 Step 1
                    .set_RowHeight(kze, 500)
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1 Step 1
                    .set_RowHeight(kze, 600)
                Next
            End If
            .set_RowHeight(0, 600)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 410)
            ' In MSFlexGrid, alignment 4 centres text in the cell. Only column 3, the work-item
            ' name, uses 1, which aligns left.
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1400)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3000)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 620)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1300)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1200)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1200)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 1350)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 1200)
            .set_ColAlignment(9, 4)
            .set_ColWidth(10, 1300)
            .set_ColAlignment(10, 4)
            .set_ColWidth(11, 1350)
            .set_ColAlignment(11, 4)
            .set_ColWidth(12, 1350)
            .set_ColAlignment(12, 4)


            ' birmiki decides which contract amount appears in the title. Without comparison it is
            ' False. With comparison and mukno 0, it is True only while hakno is 0. Otherwise it
            ' is True when the selected number is at least mukno. For example, mukno 3 with
            ' comboBox1 "5" gives True, so sonsozbed is used, while comboBox1 "2" gives False, so
            ' ilksozbed is used.
            If mukayeselimi = False Then
                birmiki = False
            ElseIf mukno = 0 Then
                If hakno = 0 Then
                    birmiki = True
                ElseIf hakno > 0 Then
                    birmiki = False
                End If
            Else
                If mukno > Val(comboBox1.Text) Then
                    birmiki = False
                Else
                    birmiki = True
                End If
            End If
        End With
        If birmiki = False Then
            icsozbed = ilksozbed
        Else
            icsozbed = sonsozbed
        End If
        ' The amount format groups thousands and keeps up to two decimals, so 1234567.5 is shown
        ' as "1,234,567.5". The text is appended to whatever textBox1 already holds.
        textBox1.Text = textBox1.Text & " /" & comboBox1.Text & " ve " & comboBox2.Text & " revize hesap icmal tablosu /sözleşme bedeli:" & icsozbed.ToString("###,###,##0.##")
        Text1_yazibuyuk(textBox1, True)
        With AxMSFlexGrid2
            .Clear()
            ' The 2100 rows hold four bands of 525, starting at rows 1, 525, 1050 and 1575. Each
            ' band comes from a file whose name is a fixed prefix plus the selected payment
            ' number, for example "insaatbirimicmal3". A missing file leaves its band empty after
            ' Clear.
            .Rows = 2100
            .Cols = 12
            Dim icmal As String = ""
            Dim imalatadi As String = "insaatbirimicmal"
            imalatadi = imalatadi & (comboBox1.Text)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & imalatadi, FileAttribute.Normal) <> "" Then
                Err.Clear()
                ' Err is cleared just before the open, so the check after the loop only sees
                ' errors from this file and not earlier steps skipped under Resume Next. If the
                ' open fails, the loop does not run and the message is shown.
                FileOpen(101, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & imalatadi, OpenMode.Input, OpenAccess.Read)
                Do Until Err.Number <> 0 OrElse EOF(101)
                    ' Input reads one delimited field per call into the same variable, so only the
                    ' last field read remains in icmal. That field is pasted through Clip.
                    Input(101, icmal)
                Loop
                ' Leaving here skips Revizebir_hesap and the lines that show the grid and disable
                ' the button, so Revizehesap stays clickable.
                If Err.Number <> 0 Then FileClose(101) : MsgBox("Kayıtlı dosya okunamadı: " & imalatadi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                ' Clip pastes tab-separated columns and carriage-return-separated rows into the
                ' selection, starting at Row 1 and Col 1. The selection runs to the last row, and
                ' each later band is pasted from its own start row afterwards.
                .Clip = icmal
                FileClose(101)
            End If

            imalatadi = "tesisatbirimicmal"
            icmal = ""
            imalatadi = imalatadi & (comboBox1.Text)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & imalatadi, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(102, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & imalatadi, OpenMode.Input, OpenAccess.Read)
                Do Until Err.Number <> 0 OrElse EOF(102)
                    Input(102, icmal)
                Loop
                If Err.Number <> 0 Then FileClose(102) : MsgBox("Kayıtlı dosya okunamadı: " & imalatadi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                .Col = 1
                ' The second band starts at row 525, matching the band layout used in
                ' AxMSFlexGrid4 below.
                .Row = 525
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = icmal
                FileClose(102)
            End If


            imalatadi = "elektrikbirimicmal"
            icmal = ""
            imalatadi = imalatadi & (comboBox1.Text)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & imalatadi, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(103, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & imalatadi, OpenMode.Input, OpenAccess.Read)
                Do Until Err.Number <> 0 OrElse EOF(103)
                    Input(103, icmal)
                Loop
                If Err.Number <> 0 Then FileClose(103) : MsgBox("Kayıtlı dosya okunamadı: " & imalatadi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                .Col = 1
                .Row = 1050
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = icmal
                FileClose(103)
            End If

            imalatadi = "tefrisbirimicmal"
            icmal = ""
            imalatadi = imalatadi & (comboBox1.Text)
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & imalatadi, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(104, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & imalatadi, OpenMode.Input, OpenAccess.Read)
                Do Until Err.Number <> 0 OrElse EOF(104)
                    Input(104, icmal)
                Loop
                If Err.Number <> 0 Then FileClose(104) : MsgBox("Kayıtlı dosya okunamadı: " & imalatadi, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                .Col = 1
                .Row = 1575
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = icmal
                FileClose(104)
            End If

            ' AxMSFlexGrid4 uses the same four 525-row bands but only five columns. Its files have
            ' fixed names that do not depend on the selected payment. Its file numbers differ from
            ' 101–104, so no handle is reused while AxMSFlexGrid2 is being filled.
            With AxMSFlexGrid4
                .Clear()
                .Rows = 2100
                .Cols = 5
                icmal = ""
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsbir.met", FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(111, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsbir.met", OpenMode.Input, OpenAccess.Read)
                    Do Until Err.Number <> 0 OrElse EOF(111)
                        Input(111, icmal)
                    Loop
                    If Err.Number <> 0 Then FileClose(111) : MsgBox("Kayıtlı dosya okunamadı: purinsbir.met", MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    .Col = 1
                    .Row = 1
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = icmal
                    FileClose(111)
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesbir.met", FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(37, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesbir.met", OpenMode.Input, OpenAccess.Read)
                    Do Until Err.Number <> 0 OrElse EOF(37)
                        Input(37, icmal)
                    Loop
                    If Err.Number <> 0 Then FileClose(37) : MsgBox("Kayıtlı dosya okunamadı: purtesbir.met", MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    .Col = 1
                    .Row = 525
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = icmal
                    FileClose(37)
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelkbir.met", FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(59, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelkbir.met", OpenMode.Input, OpenAccess.Read)
                    Do Until Err.Number <> 0 OrElse EOF(59)
                        Input(59, icmal)
                    Loop
                    If Err.Number <> 0 Then FileClose(59) : MsgBox("Kayıtlı dosya okunamadı: purelkbir.met", MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    .Col = 1
                    .Row = 1050
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = icmal
                    FileClose(59)
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrisbir.met", FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(63, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrisbir.met", OpenMode.Input, OpenAccess.Read)
                    Do Until Err.Number <> 0 OrElse EOF(63)
                        Input(63, icmal)
                    Loop
                    If Err.Number <> 0 Then FileClose(63) : MsgBox("Kayıtlı dosya okunamadı: purrisbir.met", MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                    .Col = 1
                    .Row = 1575
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = icmal
                    FileClose(63)
                End If
                ' Each AxMSFlexGrid4 row with a non-blank column 2 is matched by trimmed column 2
                ' text against AxMSFlexGrid2. The first match receives column 4 into its column 6,
                ' and rows with no match are ignored. For example, if AxMSFlexGrid4 holds "15.001"
                ' with 12,5 in column 4, the first AxMSFlexGrid2 row whose column 2 is "15.001"
                ' gets 12,5 in column 6. Both grids have 2100 rows, so the scan can make millions
                ' of comparisons.
                For i As Integer = 1 To .Rows - 1 Step 1
                    If Trim(.get_TextMatrix(i, 2)) <> "" Then
                        For j As Integer = 1 To AxMSFlexGrid2.Rows - 1 Step 1
                            If Trim(.get_TextMatrix(i, 2)) = Trim(AxMSFlexGrid2.get_TextMatrix(j, 2)) Then
                                AxMSFlexGrid2.set_TextMatrix(j, 6, .get_TextMatrix(i, 4))
                                Exit For
                            End If
                        Next
                    End If
                Next
            End With
            ' This runs only after all eight files are loaded and the column 6 values have been
            ' copied.
            Revizebir_hesap()

        End With
        AxMSFlexGrid1.Visible = True
        ' Topunun(19) holds the scroll position that Sonkaydet stored when the revised view was
        ' last left. A value of 0 or less starts at row 1.
        If Topunun(19) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(19)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        ' A disabled button marks the revised view as current. Sonkaydet's chain relies on this to
        ' store Topunun(19) and call Kaydet_Revizefiyat.
        Revizehesap.Enabled = False
        Revizehesap.BackColor = Drawing.Color.LightGray
    End Sub


    ''' <summary>
    ''' Runs entirely under Resume Next, so a failing call is skipped and the method carries on to
    ''' the automatic save section.
    ''' </summary>
    Sub Sonkaydet()
        On Error Resume Next
        ' The settings file is rewritten only when a payment number is selected and Geri_Al_Sayac
        ' is not negative.
        If comboBox1.Text <> "" And Geri_Al_Sayac >= 0 Then
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", FileAttribute.Normal) <> "" Then
                ' Both files are opened for random access with 200-byte records. Records 1 to 50
                ' are copied one by one from icsonins.met into icsonins1.met, and three of them
                ' may be replaced along the way.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                kayitno = 1
                Do
                    ' Karsilasma is reset to a single space, so a record past the end of the
                    ' original file is written as " ". Val(" ") is 0, so comparisons against such
                    ' a record always pass.
                    Karsilasma = " "
                    If EOF(23) = False Then FileGet(23, Karsilasma, kayitno, False)
                    ' Record 12 takes the selected payment number only when it is not below the
                    ' stored one. For example, stored "4" with selection "5" writes "5", while
                    ' selection "3" keeps "4". Record 14 takes comboBox2 under the same test,
                    ' comparing against record 14's own stored value.
                    If kayitno = 12 And Val(comboBox1.Text) >= Val(Karsilasma) Then
                        FilePut(24, comboBox1.Text, kayitno, False)
                    ElseIf kayitno = 14 And comboBox2.Text <> "" And Val(comboBox1.Text) >= Val(Karsilasma) Then
                        FilePut(24, comboBox2.Text, kayitno, False)
                    ElseIf kayitno = 16 And mukayeselimi = True And mukno = 0 And Val(comboBox1.Text) > hakno Then
                        FilePut(24, comboBox1.Text, kayitno, False)
                        mukno = CByte(Val(comboBox1.Text))
                    Else
                        FilePut(24, Karsilasma, kayitno, False)
                    End If
                    kayitno = kayitno + 1
                Loop While kayitno <= 50
                FileClose(23)
                FileClose(24)
                ' Both files are closed before the original is deleted and the copy takes its
                ' name. A failed read or write keeps the original.
                If Err.Number = 0 Then
                    Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                    Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                End If
            End If
        End If
        ' Automatic saving takes the first disabled view button in this order, so only one branch
        ' runs. Each branch stores the grid's TopRow in its own Topunun slot, from 0 to 19, for
        ' that view to restore when it is reopened.
        If OtamatikKAcikMenu.Checked = True Then
            If Insaat_metraj.Enabled = False Then
                Topunun(0) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                ' The column arguments differ by view. The rebar view below passes 5, 9, 10, 10,
                ' and the other quantity views pass 4, 8, 9, 10.
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_birinsaat()
            ElseIf Insaatmetrajformu.Enabled = False Then
                Topunun(1) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_birinsaatform()
            ElseIf Insaatyesildefter.Enabled = False Then
                ' Ledger views such as this one only record their position, and no save routine is
                ' called.
                Topunun(2) = AxMSFlexGrid1.TopRow
            ElseIf Insaatmetrajicmali.Enabled = False Then
                Topunun(3) = AxMSFlexGrid1.TopRow
                Kaydet_insicmal()
            ElseIf Demirmetraj.Enabled = False Then
                Topunun(4) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 5, 9, 10, 10)
                Metraj_topladem(AxMSFlexGrid1)
                Kaydet_birinsaatdemir()
            ElseIf Ihzaraat.Enabled = False Then
                Topunun(5) = AxMSFlexGrid1.TopRow
                Kaydet_ihzarat()
            ElseIf Tesisatmetraj.Enabled = False Then
                Topunun(6) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_birtesisat()
            ElseIf tesisatmetrajformu.Enabled = False Then
                Topunun(7) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_birtesisatform()
            ElseIf Tesisatyesildefter.Enabled = False Then
                Topunun(8) = AxMSFlexGrid1.TopRow
            ElseIf Tesisatmetrajicmali.Enabled = False Then
                Topunun(9) = AxMSFlexGrid1.TopRow
                Kaydet_tesicmal()
            ElseIf Elektrikmetraj.Enabled = False Then
                Topunun(10) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_birelektrik()
            ElseIf Elektrikmetrajformu.Enabled = False Then
                Topunun(11) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_birelektrikform()
            ElseIf Elektrikyesildefter.Enabled = False Then
                Topunun(12) = AxMSFlexGrid1.TopRow
            ElseIf Elektrikmetrajicmali.Enabled = False Then
                Topunun(13) = AxMSFlexGrid1.TopRow
                Kaydet_elkicmal()
            ElseIf Tefrismetraj.Enabled = False Then
                Topunun(14) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_birtefris()
            ElseIf Tefrismetrajform.Enabled = False Then
                Topunun(15) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_birtefrisform()
            ElseIf Tefrisyesildefter.Enabled = False Then
                Topunun(16) = AxMSFlexGrid1.TopRow
            ElseIf Tefrismetrajicmali.Enabled = False Then
                Topunun(17) = AxMSFlexGrid1.TopRow
                Kaydet_risicmal()
            ElseIf Nakliyeler.Enabled = False Then
                Topunun(18) = AxMSFlexGrid1.TopRow
                Kaydet_nakliye()
            ElseIf Revizehesap.Enabled = False Then
                ' This branch stores the position that Revizehesap_Click restores from
                ' Topunun(19), then saves the revised view with Kaydet_Revizefiyat.
                Topunun(19) = AxMSFlexGrid1.TopRow
                Kaydet_Revizefiyat()
            End If
        End If
    End Sub


#End Region

End Class
