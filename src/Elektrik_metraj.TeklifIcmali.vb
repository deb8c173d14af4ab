' Two click handlers rebuild the main grid as an electrical cost schedule, one with unit prices
' and one with tender unit prices plus a currency column. Each first saves, then stops on a
' pending return flag, on a stale quantity summary, or on a failed connection check in user mode.
' It then widens the form and lays out the grid. Price text from per-job files is pasted into the
' helper grid, and both grids go to shared routines that fill prices, number rows and compute
' totals. Finally each handler disables its own button and several toolbar buttons.
Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unit-price view: 8 columns, and prices come from a single file read into the helper grid.
    ''' </summary>
    Private Sub Teklificmal_Click(sender As Object, e As EventArgs) Handles Teklificmal.Click
        Call Sonkaydet()
        ' The flag is cleared before leaving so the next click is not blocked by the same return
        ' request.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        ' With unentered quantity changes the schedule would be built from an outdated summary, so
        ' the user is pointed to the summary page, which is highlighted in aqua.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Call Dugme_Kullan()
        ' Agbag must succeed only in "KULLANICI" mode; it reports the outcome through bagyokdevam.
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If

        ' From here errors are ignored, so a failed file open or grid call does not abort the
        ' layout; the read loops below test Err.Number to stop.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 723
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 893
        Anasayfa.Left = 893
        ' The view title is appended to whatever the caption already holds.
        textBox1.Text = textBox1.Text & " /elektrik yaklaşık maliyet cetveli(birim fiyat teklif)"
        Call Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            ' Row 0 is the fixed header, leaving rows 1 to 524 for data; column 0 is a 10-twip
            ' fixed stub, so content starts at column 1.
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                        İMALATIN ADI"
            .TextMatrix(0, 4) = "MİKTARI"
            .TextMatrix(0, 5) = "BİRİM"
            .TextMatrix(0, 6) = "BİRİM FİYAT"
            .TextMatrix(0, 7) = "TUTARI"
            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4 'ortaya göre hizalama
            .ColWidth(2) = 1450
            .ColAlignment(2) = 4 'ortaya göre hizalama
            ' Column widths in twips sum to 10+450+1450+4430+1200+660+1300+1600 = 11100; the
            ' tender view takes 350 from this column for its currency column and keeps the same
            ' total.
            .ColWidth(3) = 4430 + 0
            .ColAlignment(3) = 1
            .ColWidth(4) = 1200
            .ColAlignment(4) = 4  'ortaya göre hizalama
            .ColWidth(5) = 660
            .ColAlignment(5) = 4 'ortaya göre hizalama
            .ColWidth(6) = 1300
            .ColAlignment(6) = 4 'ortaya göre hizalama
            .ColWidth(7) = 1600
            .ColAlignment(7) = 4  'ortaya göre hizalama
            ' Each Input call overwrites this variable, so the text pasted below is the last field
            ' in the file.
            Dim birim_dosyaadi As String = ""
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            'fiyat onay2
            Dim Dosyario As String
            ' In comparative mode the plain file is used when the comparative one is missing. If
            ' neither is found, the price grid stays empty.
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met", FileAttribute.Normal) <> "" Then
                    Dosyario = "purelkmuk.met"
                Else
                    Dosyario = "purelk.met"
                End If
            Else
                Dosyario = "purelk.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyario, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyario, OpenMode.Input, OpenAccess.Read)
                ' The loop ends at end of file or at the first read error.
                While Err.Number = 0 AndAlso Not EOF(40)
                    Input(40, birim_dosyaadi)
                End While
                ' Selecting from row 1, column 0 to the last cell and assigning Clip pastes the
                ' converted text into that block, with tabs splitting columns and carriage returns
                ' splitting rows. The header row is not touched.
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(birim_dosyaadi)
                FileClose(40)
            End If
            ' Both grids are passed; this view passes True where the tender view passes False. Row
            ' numbering runs before Keshesap computes totals.
            Call Man_birimfiyduz(AxMSFlexGrid1, AxMSFlexGrid2, True)
            Call Fonksiyonlar.Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            Call hesaplamalar.Keshesap(AxMSFlexGrid1, False)
            .Visible = True
            ' Topunun(13) holds this view's saved scroll row; zero or less falls back to the first
            ' data row.
            If Topunun(13) > 0 Then
                .TopRow = Topunun(13)
            Else
                .TopRow = 1
            End If
            ' Poz numbers are hidden by painting column 2 text in the grid's background colour;
            ' the cell values remain.
            If PozNGizleMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    .Row = kze
                    .Col = 2
                    .RowSel = kze
                    .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If
        End With
        Teklificmal.Enabled = False
        Teklificmal.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub

    ''' <summary>
    ''' Tender view: it has the same guards and layout, but it also empties the undo/redo buffers,
    ''' adds a currency column and reads a second price file.
    ''' </summary>
    Private Sub Metrajicmalbir_Click(sender As Object, e As EventArgs) Handles Metrajicmalbir.Click
        Call Sonkaydet()

        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Call Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' ReDim without Preserve discards any recorded undo steps, and both counters restart at -1
        ' together with the emptied arrays.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 723
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 893
        Anasayfa.Left = 893
        textBox1.Text = textBox1.Text & " /elektrik yaklaşık maliyet cetveli(teklif fiyat)"
        Call Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 9
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                        İMALATIN ADI"
            .TextMatrix(0, 4) = "MİKTARI"
            .TextMatrix(0, 5) = "BİRİM"
            .TextMatrix(0, 6) = "Teklif Birim Fiyat"
            .TextMatrix(0, 7) = "TUTARI"
            .TextMatrix(0, 8) = "PB"
            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4 'ortaya göre hizalama
            .ColWidth(2) = 1450
            .ColAlignment(2) = 4 'ortaya göre hizalama
            ' 4080 + 350 for the currency column matches the 4430 used for the name column in the
            ' unit-price view.
            .ColWidth(3) = 4080 + 0
            .ColAlignment(3) = 1
            .ColWidth(4) = 1200
            .ColAlignment(4) = 4  'ortaya göre hizalama
            .ColWidth(5) = 660
            .ColAlignment(5) = 4 'ortaya göre hizalama
            .ColWidth(6) = 1300
            .ColAlignment(6) = 4 'ortaya göre hizalama
            .ColWidth(7) = 1600
            .ColAlignment(7) = 4  'ortaya göre hizalama
            .ColWidth(8) = 350
            .ColAlignment(8) = 4  'ortaya göre hizalama
            Dim Dosyar As String
            Dim Dosyario As String
            ' The price file and the unit file fall back separately, so comparative prices may
            ' pair with the plain unit file or the reverse.
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met", FileAttribute.Normal) <> "" Then
                    Dosyario = "purelkmuk.met"
                Else
                    Dosyario = "purelk.met"
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkbirmuk.met", FileAttribute.Normal) <> "" Then
                    Dosyar = "purelkbirmuk.met"
                Else
                    Dosyar = "purelkbir.met"
                End If
            Else
                Dosyario = "purelk.met"
                Dosyar = "purelkbir.met"
            End If
            Dim birim_dosyaadi As String = ""
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            'fiyat onay2
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyario, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyario, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(40)
                    Input(40, birim_dosyaadi)

                End While
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(birim_dosyaadi)
                FileClose(40)
            End If
            ' The helper grid is cleared after the first pass so that leftover cells from the
            ' price file do not mix with the second file's data.
            Call Man_birimfiyduz(AxMSFlexGrid1, AxMSFlexGrid2, False)
            AxMSFlexGrid2.Clear()
            birim_dosyaadi = ""
            'fiyat onay2
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyar, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(59, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyar, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(59)
                    Input(59, birim_dosyaadi)
                End While
                ' This paste starts at column 1, one column to the right of the first paste.
                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(birim_dosyaadi)
                FileClose(59)
            End If
            ' Man_pozfiyatbirim works from the second file's data. Numbering and totals then
            ' follow in the same order as in the unit-price view.
            Call Man_pozfiyatbirim(AxMSFlexGrid1, AxMSFlexGrid2)
            Call Fonksiyonlar.Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            Call hesaplamalar.Keshesap(AxMSFlexGrid1, False)
            .Visible = True
            ' This view saves its scroll row under index 2.
            If Topunun(2) > 0 Then
                .TopRow = Topunun(2)
            Else
                .TopRow = 1
            End If
            If PozNGizleMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    .Row = kze
                    .Col = 2
                    .RowSel = kze
                    .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If
            ' The currency text chooses the icon index: "TL" or blank gives 0, "$" gives 1 and "€"
            ' gives 2. Any other value leaves simgesay as it was.
            If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
                Girissifre.simgesay = 0
            ElseIf semisye(1) = "$" Then
                Girissifre.simgesay = 1
            ElseIf semisye(1) = "€" Then
                Girissifre.simgesay = 2
            End If
            For ss As Integer = 1 To .Rows - 1
                ' The icon goes on rows that have both SN and poz text, or a numeric total in
                ' column 7, so a row with only a total number also gets one.
                If (Trim(.TextMatrix(ss, 1)) <> "" And Trim(.TextMatrix(ss, 2)) <> "") Or IsNumeric(.TextMatrix(ss, 7)) = True Then
                    .Row = ss
                    .Col = 8
                    .CellPicture = imageList1.Images(Girissifre.simgesay)
                    .CellPictureAlignment() = 7
                End If
            Next
        End With
        Metrajicmalbir.Enabled = False
        Metrajicmalbir.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        ' The helper grid shrinks to 3 columns on exit; each entry sets it back to 9 columns
        ' before loading.
        AxMSFlexGrid2.Cols = 3
    End Sub


End Class
