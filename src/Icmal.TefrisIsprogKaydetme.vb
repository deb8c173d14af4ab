' Switches the Icmal form's main grid to the Tefrisisprog view and saves whichever grid view is
' active. Sonkaydet first writes the view being left to its .met file. The click handler then
' rebuilds AxMSFlexGrid1 with fixed header rows, pastes item rows from purrismuk.met or purris.met
' and the time-slice cells from tefprog.met, and mirrors the header rows into AxMSFlexGrid4. The
' view button that is disabled marks the active view, and Sonkaydet and the context menu both
' branch on it. Each Kaydet routine writes a Clip block with Write, and loading reads it back with
' Input into Clip, while Topunun keeps each view's scroll row between switches.
Imports MSFlexGridLib
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    Private Sub Tefrisisprog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tefrisisprog.Click
        ' Must run before anything else: the grid still holds the view being left, and the Clear
        ' below would wipe it before it could be written to disk.
        Sonkaydet()


        Call Dugme_Kullan()

        ' When bagyokdevam comes back False the handler leaves here, but Sonkaydet has already
        ' saved the previous view and the layout is untouched.
        If bilgisayar_sec = "KULLANICI" Then

            Call Agbag()
            If bagyokdevam = False Then Exit Sub


        End If
        ' The Geri_Al, Al and Top_R arrays and both counters are reset before the grid is rebuilt,
        ' so nothing recorded against the previous view's cells carries over into this one.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on a failing statement is skipped rather than raised, so a missing file or an
        ' out-of-range cell leaves the layout half-built but still visible.
        On Error Resume Next

        Me.Width = 1306

        panel1.Left = 1074
        panel2.Left = 1074
        panel3.Left = 1074
        Panel4.Left = 1074
        Panel5.Left = 968
        TreeView1.Left = 537
        label1.Left = 1079
        label2.Left = 1085
        label6.Left = 1128
        Calismakitap.Left = 1121
        Anasayfa.Left = 1121
        ' The suffix is appended, not assigned; this does not pile up because the button is
        ' disabled once the view is loaded.
        TextBox1.Text = TextBox1.Text & " /tefriş-peyzaj imalatları iş programı"
        Call Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1

            .Clear()
            AxMSFlexGrid4.Clear()
            ' 101 columns with 5 fixed leaves columns 5 to 100 (96 cells) for time slices, and 530
            ' rows with 6 fixed leaves rows 6 to 529 for items.
            .Cols = 101
            .Rows = 530
            .FixedCols = 5
            .FixedRows = 6

            .Height = Me.Height - 145

            .Left = 2
            .Top = 98
            .Width = 1070


            AxMSFlexGrid4.Height = 110
            AxMSFlexGrid4.Left = 347
            AxMSFlexGrid4.Top = 101
            AxMSFlexGrid4.Width = 705
            .GridLines = GridLineSettings.flexGridFlat
            .GridLinesFixed = GridLineSettings.flexGridFlat
            .MergeCells = 0
            .FontSize = 9
            AxMSFlexGrid4.FontSize = 9


            .TextMatrix(1, 1) = "İŞE"
            .TextMatrix(2, 1) = "İŞİN"
            .TextMatrix(3, 1) = "İŞ"
            .TextMatrix(4, 1) = "Süre"

            .TextMatrix(1, 2) = "BAŞLAMA"
            .TextMatrix(2, 2) = "SÜRESİ"
            .TextMatrix(3, 2) = "BİTİMİ"
            .TextMatrix(4, 2) = "DİLİMLERİ"

            .TextMatrix(5, 1) = "S.N"
            .TextMatrix(5, 2) = "POZ NO"
            .TextMatrix(5, 3) = "           İMALATIN ADI"
            .TextMatrix(5, 4) = "BİRİM"

            .TextMatrix(1, 4) = "YIL"
            .TextMatrix(2, 4) = "AY"
            .TextMatrix(3, 4) = "HAFTA"
            .TextMatrix(4, 4) = "GÜN"

            .RowHeight(0) = 10

            Dim satir, sutun As Integer
            Dim dosya, dosyatext As String

            ' Header rows 1 to 5 are shorter than item rows; row 0 was already set to 10 above, so
            ' the loop starts at 1.
            For satir = 1 To .Rows - 1
                If satir < 6 Then .RowHeight(satir) = 330
                If satir >= 6 Then .RowHeight(satir) = 500
            Next

            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4

            .ColWidth(2) = 1400
            .ColAlignment(2) = 4

            .ColWidth(3) = 2490
            .ColAlignment(3) = 1

            .ColWidth(4) = 800
            .ColAlignment(4) = 4


            ' Each time-slice column gets the same width in both grids, so AxMSFlexGrid4 column c
            ' sits directly over main column c + 5, e.g. main column 37 over AxMSFlexGrid4 column
            ' 32.
            For satir = 5 To .Cols - 1
                .ColWidth(satir) = 330
                .ColAlignment(satir) = 4
                AxMSFlexGrid4.ColWidth(satir - 5) = 330
                AxMSFlexGrid4.ColAlignment(satir - 5) = 4
            Next

            ' purrismuk.met is preferred when it exists; otherwise purris.met is used, and if
            ' neither exists no item rows are pasted.
            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met", FileAttribute.Normal) <> "" Then
                dosya = "purrismuk.met"
            Else
                dosya = "purris.met"
            End If

            dosyatext = ""
            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, OpenMode.Input, OpenAccess.Read)
                ' Input is called until end of file and overwrites dosyatext each time, so only
                ' the last field read survives; a file written with Write by the save routines
                ' holds one quoted string.
                While Err.Number = 0 AndAlso Not EOF(64)
                    Input(64, dosyatext)
                End While

                .Col = 0
                .Row = 6
                ' With 101 columns, Cols - 96 is 5, so the paste covers columns 0 to 5 from row 6
                ' down to the last row; assigning Clip fills that block from tab- and
                ' line-separated text.
                .ColSel = .Cols - 96
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(dosyatext)
                FileClose(64)
            End If


            ' The pasted data's column 5 value is moved into column 4 and column 5 is emptied, so
            ' the time-slice area starts blank before tefprog.met fills it. For example, a row
            ' pasted with its unit in column 5 ends up with that unit under the BİRİM header.
            For satir = 6 To .Rows - 1
                .TextMatrix(satir, 4) = .TextMatrix(satir, 5)
                .TextMatrix(satir, 5) = ""
            Next

            dosyatext = ""
            ' tefprog.met is the block Kaydet_tefrisprog writes: columns 5 to 100 from row 1 down,
            ' so it restores the time-slice headers in rows 1 to 4, row 5's start, duration, end
            ' and period values, and the item cells.
            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\tefprog.met", FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(89, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\tefprog.met", OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(89)
                    Input(89, dosyatext)
                End While
                .Col = 5
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = dosyatext
                FileClose(89)
            End If

            ' The outer variable runs over rows 1 to 4 and the inner over columns 5 to 100,
            ' copying main cell (r, c) to AxMSFlexGrid4 cell (r - 1, c - 5); e.g. main (2, 7)
            ' lands at (1, 2).
            For sutun = 1 To 4
                For satir = 5 To .Cols - 1
                    AxMSFlexGrid4.TextMatrix(sutun - 1, satir - 5) = .TextMatrix(sutun, satir)
                Next
            Next

            ' Disabling the button both blocks a second load and marks this view as active for
            ' Sonkaydet and the context menu.
            Tefrisisprog.Enabled = False
            Tefrisisprog.BackColor = Color.LightGray

            ' The text boxes take isbaslama, issure and isbitim rather than the values read from
            ' the file, and Kaydet_tefrisprog writes these boxes back into row 5, so those values
            ' are what gets saved.
            TextBox3.Text = isbaslama
            TextBox12.Text = issure
            TextBox13.Text = isbitim

            'Bir satır alt kısma aktarma sutunda baslama suresi sartnamedi ve analiz yap ksımlasında yer alır. sartnamedekı aynısı burada da olacak
            .TextMatrix(1, 3) = .TextMatrix(5, 5)
            .TextMatrix(2, 3) = .TextMatrix(5, 6)
            .TextMatrix(3, 3) = .TextMatrix(5, 7)
            .TextMatrix(4, 3) = .TextMatrix(5, 8)


            ' Only these four exact strings select a period: they map to indices 0 to 3 (e.g. "14
            ' GÜNLÜK" gives 2). Any other text, including an empty cell, clears the selection, and
            ' ComboBox1.Text then goes back into row 5 on save.
            If .TextMatrix(5, 8) = "GÜNLÜK" Then
                ComboBox1.SelectedIndex = 0
            ElseIf .TextMatrix(5, 8) = "7 GÜNLÜK" Then
                ComboBox1.SelectedIndex = 1
            ElseIf .TextMatrix(5, 8) = "14 GÜNLÜK" Then
                ComboBox1.SelectedIndex = 2
            ElseIf .TextMatrix(5, 8) = "21 GÜNLÜK" Then
                ComboBox1.SelectedIndex = 3
            Else
                ComboBox1.SelectedIndex = -1
            End If


            ' Row 5 of the time-slice columns is blanked after its values were copied out, so
            ' those cells show nothing while the view is open; the save routine refills columns 5
            ' to 8 from the controls just before writing.
            For satir = 5 To .Cols - 1
                .TextMatrix(5, satir) = " "
            Next


            ' Merging each header row lets equal adjacent labels in AxMSFlexGrid4 show as one wide
            ' cell.
            AxMSFlexGrid4.MergeRow(0) = True
            AxMSFlexGrid4.MergeRow(1) = True
            AxMSFlexGrid4.MergeRow(2) = True
            AxMSFlexGrid4.MergeRow(3) = True
            .Visible = True
            AxMSFlexGrid4.Visible = True
            ' Topunun(3) is stored by Sonkaydet when this view is left; a value of 0 or less means
            ' nothing was stored, so the grid starts at row 6, the first item row.
            If Topunun(3) > 0 Then
                .TopRow = Topunun(3)
            Else
                .TopRow = 6
            End If

            ComboBox1.Visible = True
            TextBox3.Visible = True
            TextBox12.Visible = True
            TextBox13.Visible = True

            ' Both grids scroll to their first time-slice column together, keeping the
            ' AxMSFlexGrid4 headers aligned with main columns 5 onward.
            .LeftCol = 5
            AxMSFlexGrid4.LeftCol = 0

            .Row = 6
            .Col = 6

            .Focus()

        End With

        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolsayfageri.Enabled = True
        Toolsayfaileri.Enabled = True
        Toolkaydet.Enabled = True
        Toolonizleme.Enabled = True
        Toolyazdir.Enabled = True

        ' AxMSFlexGrid2 is emptied and given the same 101 by 530 shape as the main grid.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 101
        AxMSFlexGrid2.Rows = 530

    End Sub

    ''' <summary>
    ''' Saves the view that is about to be replaced, choosing it by which view button is disabled;
    ''' the first disabled button in this order wins.
    ''' </summary>
    Sub Sonkaydet()

        ' With auto-save off nothing is written and no scroll row is recorded, so a later return
        ' to a view starts at its default top row.
        If OtamatikKaydetmeMenu.Checked = True Then

            If Icmalsayfa.Enabled = False Then
                Call Kaydet_icmal()
            ElseIf Birfiytekicmal.Enabled = False Then
                Call Kaydet_icmalbirim()
            ElseIf Tekfiyicmal.Enabled = False Then
                Call Kaydet_icmalteklifbirim()
            ElseIf Pursantajicmal.Enabled = False Then
                Call Kaydet_pursanicmal()

            ElseIf Siralianaliztab.Enabled = False Then
                ' Each view keeps its scroll position in its own Topunun slot (analiz table 4, the
                ' schedule views 0 to 3, the two sorted lists 5 and 6); it is read back when that
                ' view is loaded again.
                Topunun(4) = AxMSFlexGrid1.TopRow
                Call Kaydet_analiztablo()


            ElseIf Insaatisprog.Enabled = False Then
                Topunun(0) = AxMSFlexGrid1.TopRow

                Call Kaydet_insisprog()

            ElseIf Tesisatisprog.Enabled = False Then
                Topunun(1) = AxMSFlexGrid1.TopRow

                Call Kaydet_tesisprog()
            ElseIf Elektrikisprog.Enabled = False Then
                Topunun(2) = AxMSFlexGrid1.TopRow

                Call Kaydet_elkisprog()
            ElseIf Tefrisisprog.Enabled = False Then
                Topunun(3) = AxMSFlexGrid1.TopRow

                Call Kaydet_tefrisprog()
            ElseIf Siraliiskalem.Enabled = False Then
                Topunun(5) = AxMSFlexGrid1.TopRow

            ElseIf Siralianalizlis.Enabled = False Then
                Topunun(6) = AxMSFlexGrid1.TopRow

            End If

        End If

    End Sub

    Sub Kaydet_icmal()
        ' Saving is skipped entirely when Baglantinasil returns less than 3, and then the
        ' galrotiadosyayolu reset at the end does not happen either.
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim yazi
        Dim Grid As AxMSFlexGridLib.AxMSFlexGrid

        Grid = AxMSFlexGrid1

        FileOpen(81, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icmal.met", OpenMode.Output, OpenAccess.Write)

        With Grid
            ' The block from row 9 to the last row and from column 1 to the last column is saved,
            ' so the eight rows above it are not stored.
            .Col = 1
            .Row = 9
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            yazi = .Clip
            Write(81, yazi)
        End With
        FileClose(81)

        Grid = Nothing

        ' After each save the folder variable is set back to galrotiadosya1, so any other folder
        ' set before the call applies only to this one write.
        galrotiadosyayolu = galrotiadosya1

    End Sub
    Sub Kaydet_icmalbirim()
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim yazi
        Dim Grid As AxMSFlexGridLib.AxMSFlexGrid

        Grid = AxMSFlexGrid1

        FileOpen(52, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icmalbirimfiy.met", OpenMode.Output, OpenAccess.Write)

        With Grid
            .Col = 1
            .Row = 9
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            yazi = .Clip
            Write(52, yazi)
        End With
        FileClose(52)

        Grid = Nothing

        galrotiadosyayolu = galrotiadosya1

    End Sub
    Sub Kaydet_icmalteklifbirim()
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim yazi
        Dim Grid As AxMSFlexGridLib.AxMSFlexGrid

        Grid = AxMSFlexGrid1

        FileOpen(53, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icmaltekliffiy.met", OpenMode.Output, OpenAccess.Write)

        With Grid
            .Col = 1
            ' This view and Kaydet_pursanicmal save from row 10, one row lower than the other two
            ' summary views.
            .Row = 10
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            yazi = .Clip
            Write(53, yazi)
        End With
        FileClose(53)

        Grid = Nothing
        galrotiadosyayolu = galrotiadosya1
    End Sub
    Sub Kaydet_pursanicmal()
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim yazi
        Dim Grid As AxMSFlexGridLib.AxMSFlexGrid

        Grid = AxMSFlexGrid1

        FileOpen(122, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\pursanicmal.met", OpenMode.Output, OpenAccess.Write)

        With Grid
            .Col = 1
            .Row = 10
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            yazi = .Clip
            Write(122, yazi)
        End With
        FileClose(122)

        Grid = Nothing
        galrotiadosyayolu = galrotiadosya1
    End Sub

    Sub Kaydet_analiztablo()
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim yazi
        Dim Grid As AxMSFlexGridLib.AxMSFlexGrid

        Grid = AxMSFlexGrid1

        FileOpen(107, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\siraanaliz.met", OpenMode.Output, OpenAccess.Write)

        With Grid
            .Col = 1
            .Row = 1
            ' The last two columns are left out of the saved block.
            .ColSel = .Cols - 3
            .RowSel = .Rows - 1
            yazi = .Clip
            Write(107, yazi)
        End With
        FileClose(107)
        Grid = Nothing
        galrotiadosyayolu = galrotiadosya1
    End Sub
    Sub Kaydet_insisprog()
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim yazi
        Dim Grid As AxMSFlexGridLib.AxMSFlexGrid

        Grid = AxMSFlexGrid1
        With Grid
            ' The text boxes and combo are written into row 5, columns 5 to 8, before the Clip is
            ' taken, because the load routine blanks those cells and only the controls hold the
            ' current values.
            .TextMatrix(5, 5) = TextBox3.Text
            .TextMatrix(5, 6) = TextBox12.Text
            .TextMatrix(5, 7) = TextBox13.Text
            .TextMatrix(5, 8) = ComboBox1.Text
        End With

        ' Err is cleared just before opening, so the message below reports only failures of
        ' opening, writing or closing the file, not of the cell assignments above.
        Err.Clear()
        FileOpen(83, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\isprog.met", OpenMode.Output, OpenAccess.Write)

        With Grid
            .Col = 5
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            yazi = .Clip
            Write(83, yazi)
        End With
        FileClose(83)
        If Err.Number <> 0 Then
            MsgBox("İnşaat iş programı kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
        End If
        Grid = Nothing
        galrotiadosyayolu = galrotiadosya1
    End Sub

    Sub Kaydet_tesisprog()
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim yazi
        Dim Grid As AxMSFlexGridLib.AxMSFlexGrid

        Grid = AxMSFlexGrid1
        With Grid
            .TextMatrix(5, 5) = TextBox3.Text
            .TextMatrix(5, 6) = TextBox12.Text
            .TextMatrix(5, 7) = TextBox13.Text
            .TextMatrix(5, 8) = ComboBox1.Text
        End With

        Err.Clear()
        FileOpen(85, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\tesprog.met", OpenMode.Output, OpenAccess.Write)

        With Grid
            .Col = 5
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            yazi = .Clip
            Write(85, yazi)
        End With
        FileClose(85)
        If Err.Number <> 0 Then
            MsgBox("Tesisat iş programı kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
        End If
        Grid = Nothing
        galrotiadosyayolu = galrotiadosya1
    End Sub
    Sub Kaydet_elkisprog()
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim yazi
        Dim Grid As AxMSFlexGridLib.AxMSFlexGrid

        Grid = AxMSFlexGrid1

        With Grid
            .TextMatrix(5, 5) = TextBox3.Text
            .TextMatrix(5, 6) = TextBox12.Text
            .TextMatrix(5, 7) = TextBox13.Text
            .TextMatrix(5, 8) = ComboBox1.Text
        End With

        Err.Clear()
        FileOpen(87, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\elkprog.met", OpenMode.Output, OpenAccess.Write)
        With Grid
            .Col = 5
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            yazi = .Clip
            Write(87, yazi)
        End With
        FileClose(87)
        If Err.Number <> 0 Then
            MsgBox("Elektrik iş programı kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
        End If
        Grid = Nothing
        galrotiadosyayolu = galrotiadosya1
    End Sub
    Sub Kaydet_tefrisprog()
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim yazi
        Dim Grid As AxMSFlexGridLib.AxMSFlexGrid

        Grid = AxMSFlexGrid1

        With Grid
            .TextMatrix(5, 5) = TextBox3.Text
            .TextMatrix(5, 6) = TextBox12.Text
            .TextMatrix(5, 7) = TextBox13.Text
            .TextMatrix(5, 8) = ComboBox1.Text
        End With

        Err.Clear()
        FileOpen(89, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\tefprog.met", OpenMode.Output, OpenAccess.Write)

        With Grid
            .Col = 5
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            yazi = .Clip
            Write(89, yazi)
        End With
        FileClose(89)
        If Err.Number <> 0 Then
            MsgBox("Tefriş-peyzaj iş programı kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
        End If
        Grid = Nothing
        galrotiadosyayolu = galrotiadosya1
    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        On Error Resume Next

        ' The menu entries are set according to the active view, taken from whichever view button
        ' is disabled. If no branch matches, the entries keep the state they had the last time the
        ' menu opened.
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            Me.Menukes.Enabled = True
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = True
            Menusil.Enabled = True
            Menusatirkopyala.Enabled = True
            Menuhepsinisec.Enabled = True
            MenuYuzdele.Enabled = False

        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            Me.Menukes.Enabled = True
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = False
            Menusil.Enabled = True
            Menusatirkopyala.Enabled = True
            Menuhepsinisec.Enabled = True
            MenuYuzdele.Enabled = True

        ElseIf Siraliiskalem.Enabled = False Or Siralianaliztab.Enabled = False Or Siralianalizlis.Enabled = False Then
            Me.Menukes.Enabled = False
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = False
            Menuexelyapis.Enabled = False
            Menusil.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = True
            MenuYuzdele.Enabled = False

        ElseIf Bosanalizformat.Enabled = False Then
            Me.Menukes.Enabled = False
            Menukopyala.Enabled = True
            Menuyapistir.Enabled = False
            Menuexelyapis.Enabled = False
            Menusil.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = True
            MenuYuzdele.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Each context menu item forwards to the matching main menu handler, passing the same sender
    ''' and arguments, so both menus share one implementation.
    ''' </summary>
    Private Sub Menukes_Click(sender As Object, e As EventArgs) Handles Menukes.Click
        Call KesMenu_Click(sender, e)
    End Sub

    Private Sub Menukopyala_Click(sender As Object, e As EventArgs) Handles Menukopyala.Click
        Call KopyalaMenu_Click(sender, e)
    End Sub

    Private Sub Menuyapistir_Click(sender As Object, e As EventArgs) Handles Menuyapistir.Click
        Call YapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menuexelyapis_Click(sender As Object, e As EventArgs) Handles Menuexelyapis.Click
        Call ExelYapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menusil_Click(sender As Object, e As EventArgs) Handles Menusil.Click
        Call SilMenu_Click(sender, e)
    End Sub

    Private Sub Menusatirkopyala_Click(sender As Object, e As EventArgs) Handles Menusatirkopyala.Click
        Call SatirKopyalaMenu_Click(sender, e)
    End Sub

    Private Sub Menuhepsinisec_Click(sender As Object, e As EventArgs) Handles Menuhepsinisec.Click
        Call HepsiniSecMenu_Click(sender, e)
    End Sub

    Private Sub MenuYuzdele_Click(sender As Object, e As EventArgs) Handles MenuYuzdele.Click
        Call YuzdeleMenu_Click(sender, e)
    End Sub


End Class
