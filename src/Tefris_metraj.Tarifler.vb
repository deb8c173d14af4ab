' Two click handlers rebuild the form's main grid, AxMSFlexGrid1, as one of two pages: pose
' descriptions, or a comparison of first and second quantities and amounts. Each handler first
' calls Sonkaydet and stops if that sets geridonus. It also stops with a warning while kesifguncel
' is set, and for the "KULLANICI" setting it stops when Agbag leaves bagyokdevam False. Saved .met
' files in the work's folder are read and pasted into a hidden helper grid through its Clip
' property, then copied or matched into the main grid. After loading, the page's own button and
' several toolbar buttons are disabled, and the top row is restored from Topunun.
Imports System.Data.SQLite

Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Tarifler_Click(sender As Object, e As EventArgs) Handles Tarifler.Click
        Sonkaydet()
        ' geridonus is cleared before leaving, so the next click starts without it.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If

        ' While kesifguncel is set, the page is refused and Metrajicmali is coloured aqua to point
        ' the user there.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        ' The Geri_Al_*, Al_* and Top_R arrays go back to two elements, and both counters go to
        ' -1, so whatever the previous page stored in them is dropped.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)

        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' During the layout steps, any runtime error moves on to the next statement. An error while
        ' loading the descriptions is reported to the user and stops the page.
        On Error Resume Next
        ' The layout is fixed for a 765-wide grid starting at 2, so the panels at 827 sit just
        ' right of its edge at 767.
        Me.Width = 1060
        Panel1.Left = 827
        Panel2.Left = 827
        Panel3.Left = 827
        Panel4.Left = 723
        Panel5.Left = 827

        TreeView1.Left = 290
        label1.Left = 841
        Calismakitap.Left = 880
        Anasayfa.Left = 880

        Verial.Enabled = True
        ' The suffix is appended to the existing text, not put in its place.
        textBox1.Text += " /tefriş-peyzaj Poz Tarifleri"
        Text1_yazibuyuk(textBox1, False)
        ' Rows are used in pairs: an odd row holds a pose number in column 1, and the row after it
        ' holds that pose's description in column 2.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 3
            .Rows = 1020
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .RowHeightMin = 500
            .TextMatrix(0, 1) = "POZ NO"
            .TextMatrix(0, 2) = "                                                POZ ADI VE TARİFLERİ"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeight(0) = 400
            .ColWidth(0) = 10
            .ColWidth(1) = 1450
            .ColAlignment(1) = 4
            .ColWidth(2) = 9650
            .ColAlignment(2) = 1
        End With

        ' The hidden grid takes the pose file in columns 0 to 3 and the description file in
        ' columns 4 and 5.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 1020
        AxMSFlexGrid2.Cols = 6
        On Error GoTo Tarif_Hata
        Dim satir As String = ""
        Dim tarifris As String
        Dim purris As String


        ' When the Mukayeseli button is visible, a "muk" variant of each file is used if it
        ' exists; otherwise the plain file is used.
        If Mukayeseli.Visible = True Then
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\tarifrismuk.met" _
                       , FileAttribute.Normal) <> "" Then
                tarifris = "tarifrismuk.met"
            Else
                tarifris = "tarifris.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met" _
                       , FileAttribute.Normal) <> "" Then
                purris = "purrismuk.met"
            Else
                purris = "purris.met"
            End If
        Else
            tarifris = "tarifris.met"
            purris = "purris.met"
        End If

        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purris _
                  , FileAttribute.Normal) <> "" Then

            FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purris, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            ' Each Input call replaces satir, so satir ends holding the last value read from the
            ' file.
            Do While Not EOF(64)
                Input(64, satir)
            Loop

            ' Clip fills the selected block from text split by tabs into columns and by line
            ' breaks into rows. Here the block runs from column 0 to Cols-3 = 3 and from row 1 to
            ' 1019.
            AxMSFlexGrid2.Col = 0
            AxMSFlexGrid2.Row = 1

            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 3
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(satir)
            FileClose(64)
        End If

        ' satir is emptied so nothing from the pose file can be pasted if the description file is
        ' missing.
        satir = ""
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & tarifris _
                       , FileAttribute.Normal) <> "" Then
            FileOpen(79, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & tarifris, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do While Not EOF(79)
                Input(79, satir)
            Loop
            ' This block covers columns 4 to Cols-1 = 5. Unlike the pose text, it is pasted
            ' without passing through Sayi_Yazi.
            AxMSFlexGrid2.Col = 4
            AxMSFlexGrid2.Row = 1

            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = satir
            FileClose(79)
        End If
        Tarif_duzelt(AxMSFlexGrid1, AxMSFlexGrid2)
        ' The connection is opened only if it is closed. It is closed again after the lookups and
        ' in the error path.
        If baglanti.State = ConnectionState.Closed Then
            baglanti.Open()
        End If

        ds.Clear()
        Dim row As DataRow

        ' Only odd rows hold pose numbers. The test sayac < Rows-2 keeps sayac+1 inside the grid:
        ' with 1020 rows the last row checked is 1017, whose description row is 1018.
        For sayac As Integer = 1 To AxMSFlexGrid1.Rows - 1 Step 2
            If sayac < AxMSFlexGrid1.Rows - 2 Then
                ' A lookup happens only when the pose number is filled and its description row is
                ' still empty, so descriptions already present are kept.
                If Trim(AxMSFlexGrid1.TextMatrix(sayac, 1)) <> "" And Trim(AxMSFlexGrid1.TextMatrix(sayac + 1, 2)) = "" Then

                    table.Clear()
                    ' The same parameter is matched against three tables. UNION drops duplicate
                    ' rows. Like is given the pose number without added wildcards, so any % or _
                    ' in it acts as a pattern.
                    adaptor.SelectCommand = New SQLiteCommand("SELECT Poz_No, Poz_Tarifi FROM Veribankasiinsaat WHERE Poz_No Like @pozno" _
                        & " AND Poz_Tarifi <> '' UNION Select Poz_No, Poz_Tarifi FROM Veribankasiinsaat2 WHERE Poz_No Like @pozno" _
                        & " AND Poz_Tarifi <> '' UNION Select Poz_No, Poz_Tarifi FROM Veribankasitefris WHERE Poz_No Like @pozno AND Poz_Tarifi <> ''", baglanti)
                    adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid1.TextMatrix(sayac, 1)))
                    adaptor.Fill(table)
                    ' When several rows match, each one overwrites the cell, so the last row
                    ' returned is the one shown.
                    For Each row In table.Rows
                        AxMSFlexGrid1.TextMatrix(sayac + 1, 2) = row.Item("Poz_Tarifi").ToString
                    Next
                End If
            End If
        Next sayac

        baglanti.Close()
        ' From here on, errors are skipped again, so the display steps cannot raise the load-error
        ' message.
        On Error Resume Next

        For kze = 1 To AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.RowHeight(kze) = 500
        Next

        Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})

        AxMSFlexGrid1.Visible = True
        ' A positive Topunun(9) restores this page's top row; zero or less starts at row 1.
        If Topunun(9) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(9)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If

        ' When PozNGizleMenu is checked, each odd-row pose number is painted in the fixed-cell
        ' back colour. Each cell is selected on its own so CellForeColor applies only to that
        ' cell.
        If PozNGizleMenu.Checked = True Then
            With AxMSFlexGrid1
                .Col = 1
                .ColSel = 1
                For kze = 1 To .Rows - 1 Step 2
                    .Row = kze
                    .RowSel = kze

                    .CellForeColor = .BackColorFixed
                Next
            End With

        End If
        ' Exit Sub stops before the Tarif_Hata label, so a successful load never shows the error
        ' message.
        Tarifler.Enabled = False
        Tarifler.BackColor = Color.LightGray
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False
        Exit Sub
Tarif_Hata:
        ' The page is not shown, so leaving it saves no partly loaded page over the files.
        MsgBox("Tarifler yüklenirken hata oluştu: " & Err.Description, MsgBoxStyle.Critical, "Uyarı")
        ' Both file numbers and the connection are closed because the error can come from either
        ' read or from the query.
        FileClose(64)
        FileClose(79)
        baglanti.Close()
    End Sub
    Private Sub Mukayeseli_Click(sender As Object, e As EventArgs) Handles Mukayeseli.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If

        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If

        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' This handler has no error label, so On Error Resume Next lasts to the end: a failed read
        ' or paste is passed over without a message.
        On Error Resume Next
        Me.Width = 1306
        Panel1.Left = 1073
        Panel2.Left = 1073
        Panel3.Left = 1073
        Panel4.Left = 969
        Panel5.Left = 1073
        TreeView1.Left = 536

        label1.Left = 1087
        Calismakitap.Left = 1126
        Anasayfa.Left = 1126
        ' Columns 4 and 7 hold the first quantity and amount, 8 and 9 the second, and 10 and 11
        ' the difference.
        textBox1.Text += " /tefriş-peyzaj mukayeseli icmali(götürü bedel)"
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 12
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .FixedCols = 1
            .FixedRows = 1
            .TextMatrix(0, 1) = "S.No"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                  İŞİN TANIMI"
            .TextMatrix(0, 4) = "1.MİKTAR"
            .TextMatrix(0, 5) = "BİRİM"
            .TextMatrix(0, 6) = "BİRİM FİYAT"
            .TextMatrix(0, 7) = "1.TUTAR"
            .TextMatrix(0, 8) = "2.MİKTAR"
            .TextMatrix(0, 9) = "2.TUTAR"
            .TextMatrix(0, 10) = "FARK MİK"
            .TextMatrix(0, 11) = "FARK TUTAR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 400
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 3050
            .ColAlignment(3) = 1
            .ColWidth(4) = 1430
            .ColAlignment(4) = 4
            .ColWidth(5) = 650
            .ColAlignment(5) = 4
            .ColWidth(6) = 1450
            .ColAlignment(6) = 4
            .ColWidth(7) = 1450
            .ColAlignment(7) = 4
            .ColWidth(8) = 1440
            .ColAlignment(8) = 4
            .ColWidth(9) = 1450
            .ColAlignment(9) = 4
            .ColWidth(10) = 1450
            .ColAlignment(10) = 4
            .ColWidth(11) = 1450
            .ColAlignment(11) = 4

            ' Row height follows textBox5's font size: 10 or less gives 500, and anything larger,
            ' such as 12, gives 600.
            If textBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 500
                Next
            ElseIf textBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 600
                Next
            End If
        End With

        Dim satir As String = ""

        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 9
        ' The plain pose file fills all nine helper columns, 0 to Cols-1 = 8.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purris.met" _
                , FileAttribute.Normal) <> "" Then
            FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purris.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do While Not EOF(64)
                Input(64, satir)
            Loop
            AxMSFlexGrid4.Col = 0
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1

            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1

            AxMSFlexGrid4.Clip = Sayi_Yazi(satir)
            FileClose(64)
        End If
        Goturubirimyerles(AxMSFlexGrid1, AxMSFlexGrid4)
        satir = ""
        ' Clear empties the cells but keeps the 525x9 shape, so the "muk" file pastes into the
        ' same block. If that file is missing, the helper stays empty and nothing is matched
        ' below.
        AxMSFlexGrid4.Clear()
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met" _
                      , FileAttribute.Normal) <> "" Then
            FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do While Not EOF(64)
                Input(64, satir)
            Loop
            AxMSFlexGrid4.Col = 0
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1

            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1

            AxMSFlexGrid4.Clip = Sayi_Yazi(satir)
            FileClose(64)
        End If
        Dim sayilastir As Integer
        With AxMSFlexGrid1

            ' Both grids have 525 rows, so kze also indexes the main grid. sayilastir ends as the
            ' last numeric S.No found in column 1: if rows 1 to 3 hold 1, 2 and 3 and the rest are
            ' blank, it ends at 3.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If IsNumeric(.TextMatrix(kze, 1)) Then
                    sayilastir = CInt(Val(.TextMatrix(kze, 1)))
                End If
                ' Only the first main row with the same pose number receives the "Götürü Bedel"
                ' row's second quantity and amount. Blanking columns 1, 2 and 8 of the helper row
                ' then keeps the next loop from appending it again.
                If AxMSFlexGrid4.TextMatrix(kze, 8) = "Götürü Bedel" Then
                    For sayiyaz As Integer = 1 To .Rows - 1
                        If Trim(.TextMatrix(sayiyaz, 2)) = Trim(AxMSFlexGrid4.TextMatrix(kze, 2)) Then
                            .TextMatrix(sayiyaz, 8) = AxMSFlexGrid4.TextMatrix(kze, 4)
                            .TextMatrix(sayiyaz, 9) = AxMSFlexGrid4.TextMatrix(kze, 7)
                            AxMSFlexGrid4.TextMatrix(kze, 1) = ""
                            AxMSFlexGrid4.TextMatrix(kze, 2) = ""
                            AxMSFlexGrid4.TextMatrix(kze, 8) = ""
                            Exit For
                        End If
                    Next sayiyaz
                End If
            Next kze

            Dim row As Integer
            ' This scans upward for the last row with a price or first amount. If no row has one,
            ' the loop ends with row at 0, so appended rows start at row 1.
            For row = .Rows - 1 To 1 Step -1

                If Trim(.TextMatrix(row, 6)) <> "" Or Trim(.TextMatrix(row, 7)) <> "" Then
                    Exit For
                End If
            Next
            ' "Götürü Bedel" rows left without a match are appended after that row and numbered on
            ' from sayilastir. For example, a last filled row of 40 with sayilastir 38 gives row
            ' 41 with S.No 39. Their values go only into the second columns, 8 and 9.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If AxMSFlexGrid4.TextMatrix(kze, 8) = "Götürü Bedel" Then
                    row = row + 1
                    sayilastir = sayilastir + 1
                    .TextMatrix(row, 1) = sayilastir.ToString
                    .TextMatrix(row, 2) = AxMSFlexGrid4.TextMatrix(kze, 2)
                    .TextMatrix(row, 3) = AxMSFlexGrid4.TextMatrix(kze, 3)
                    .TextMatrix(row, 8) = AxMSFlexGrid4.TextMatrix(kze, 4)
                    .TextMatrix(row, 5) = AxMSFlexGrid4.TextMatrix(kze, 5)
                    .TextMatrix(row, 6) = AxMSFlexGrid4.TextMatrix(kze, 6)
                    .TextMatrix(row, 9) = AxMSFlexGrid4.TextMatrix(kze, 7)
                    AxMSFlexGrid4.TextMatrix(kze, 1) = ""
                    AxMSFlexGrid4.TextMatrix(kze, 2) = ""
                    AxMSFlexGrid4.TextMatrix(kze, 8) = ""
                End If
            Next kze
            ' The total labels go on the row after the last filled one, in columns 6, 8 and 10,
            ' each just left of amount columns 7, 9 and 11.
            AxMSFlexGrid1.TextMatrix(row + 1, 6) = "GENEL TOPLAM="
            AxMSFlexGrid1.TextMatrix(row + 1, 8) = "GENEL TOPLAM="
            AxMSFlexGrid1.TextMatrix(row + 1, 10) = "GENEL TOPLAM="

        End With
        Mukayesehesap(AxMSFlexGrid1)
        AxMSFlexGrid1.Visible = True
        If Topunun(10) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(10)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If

        ' This page also disables toolgerial and toolilerigit, which the description page leaves
        ' as they were.
        Mukayeseli.Enabled = False
        Mukayeseli.BackColor = Color.LightGray
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False
        toolgerial.Enabled = False
        toolilerigit.Enabled = False
    End Sub

End Class
