' Builds two read-only pages on the same main grid, AxMSFlexgrid1. The Tarifler click fills poz
' numbers and their descriptions from saved .met files in the current job folder, then fills any
' missing descriptions from the SQLite tables through baglanti. The Mukayeseli click builds a
' comparison page. It merges a first price list and a second, comparison price list through the
' helper grid AxMSFlexGrid4, then writes grand-total labels for Mukayesehesap. Both handlers first
' run the same guard sequence (Sonkaydet, the geridonus and kesifguncel flags, Dugme_Kullan,
' Agbag) and stop if any step says not to continue.
Imports System.Data.SQLite

Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Tarifler_Click(sender As Object, e As EventArgs) Handles Tarifler.Click
        ' Sonkaydet runs first, so the guards below read the flag values it leaves behind.
        Sonkaydet()
        ' A pending geridonus flag is consumed here, and the click is dropped without building the
        ' page.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        ElseIf kesifguncel = True Then
            ' While kesifguncel is set, the page is refused and the Metrajicmali button is
            ' highlighted to point the user there.
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If

        Dugme_Kullan()
        ' The Agbag step runs only in the "KULLANICI" mode, and a False bagyokdevam afterwards
        ' ends the click.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        ' The Geri_Al, Al and Top_R arrays start over at size 1 for this page, with both counters
        ' at -1.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' During the layout steps, any runtime error, such as a missing grid property, is skipped
        ' and the next statement runs. An error while loading the descriptions is reported and
        ' stops the page.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 723
        Panel5.Left = 828
        treeview1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 893
        Anasayfa.Left = 893
        Verial.Enabled = True
        textBox1.Text += " /elektrik Poz Tarifleri"
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexgrid1
            .Clear()
            .Cols = 3
            ' The 1020 rows are used in pairs: an odd row holds a poz number in column 1, and the
            ' following even row holds its description in column 2.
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
            Fixed_yazibuyuk(axmsflexgrid1, 0)
            .RowHeight(0) = 400
            .ColWidth(0) = 10
            .ColWidth(1) = 1450
            .ColAlignment(1) = 4
            .ColWidth(2) = 9650
            .ColAlignment(2) = 1

            ' From here until baglanti.Close, an error jumps to Tarif_Hata instead of being
            ' skipped.
            On Error GoTo Tarif_Hata
            If baglanti.State = ConnectionState.Closed Then
                baglanti.Open()
            End If

            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 1020
            AxMSFlexGrid2.Cols = 6
            Dim Ykaydet As String = ""
            Dim Ykaydet1 As String
            Dim Ykaydet2 As String

            ' When the Mukayeseli button is visible, the "muk" variants of the two files are used
            ' if they exist; otherwise the plain tarifelk.met and purelk.met are used.
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\tarifelkmuk.met") <> "" Then
                    Ykaydet1 = "tarifelkmuk.met"
                Else
                    Ykaydet1 = "tarifelk.met"
                End If

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met") <> "" Then
                    Ykaydet2 = "purelkmuk.met"
                Else
                    Ykaydet2 = "purelk.met"
                End If
            Else
                Ykaydet1 = "tarifelk.met"
                Ykaydet2 = "purelk.met"
            End If


            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & Ykaydet2) <> "" Then
                FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & Ykaydet2, OpenMode.Input, OpenAccess.Read)
                ' Input overwrites Ykaydet on each read, so only the last field read from the file
                ' remains and is used as the grid text.
                Do Until EOF(12)
                    Input(12, Ykaydet)
                Loop
                AxMSFlexGrid2.Col = 0 : AxMSFlexGrid2.Row = 1
                ' ColSel = Cols - 3 = 3, so this Clip fills columns 0 to 3 from row 1 down, after
                ' Sayi_Yazi converts the text.
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 3 : AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(Ykaydet)
                FileClose(12)
            End If

            Dim Ykaydet3 As String = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & Ykaydet1) <> "" Then
                FileOpen(42, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & Ykaydet1, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(42)
                    Input(42, Ykaydet3)
                Loop
                AxMSFlexGrid2.Col = 4 : AxMSFlexGrid2.Row = 1
                ' ColSel = Cols - 1 = 5, so the description file fills only columns 4 and 5,
                ' beside the data from the first file.
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1 : AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Ykaydet3
                FileClose(42)
            End If

            Tarif_duzelt(axmsflexgrid1, axmsflexgrid2)
            ds.Clear()
            ' With Rows = 1020, the guard satir < 1018 stops at satir = 1017, so satir + 1 never
            ' goes past the last row, 1018.
            For satir = 1 To .Rows - 1 Step 2
                If satir < .Rows - 2 Then
                    ' The database is queried only for a poz number whose description row is still
                    ' empty after Tarif_duzelt, so text already present is kept.
                    If Trim(.TextMatrix(satir, 1)) <> "" And Trim(.TextMatrix(satir + 1, 2)) = "" Then
                        table.Clear()
                        ' Both tables are searched with the same LIKE parameter, and UNION removes
                        ' rows that appear in both. If several descriptions match, each one
                        ' overwrites the cell, so the last row returned stays.
                        Dim pozKomut As New SQLiteCommand("SELECT Poz_No, Poz_Tarifi FROM Veribankasielektrik WHERE Poz_No Like @PozNo AND Poz_Tarifi <> '' UNION Select Poz_No, Poz_Tarifi FROM Veribankasielektrik2 WHERE Poz_No Like @PozNo AND Poz_Tarifi <> ''", baglanti)
                        pozKomut.Parameters.AddWithValue("@PozNo", Trim(.TextMatrix(satir, 1)))
                        adaptor.SelectCommand = pozKomut
                        adaptor.Fill(table)
                        For Each dr As DataRow In table.Rows
                            .TextMatrix(satir + 1, 2) = dr("Poz_Tarifi").ToString
                        Next
                    End If
                End If
            Next
            baglanti.Close()
            ' Once the connection is closed, errors in the rest of the layout are skipped again.
            On Error Resume Next
            For kze = 1 To .Rows - 1
                .RowHeight(kze) = 500
            Next
            Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, 2, 2)
            .Visible = True
            ' Topunun(9) keeps the scroll position of this page; a value of 0 or less starts at
            ' row 1.
            If Topunun(9) > 0 Then
                .TopRow = Topunun(9)
            Else
                .TopRow = 1
            End If

            ' When PozNGizleMenu is checked, the poz number cells on the odd rows are painted in
            ' the fixed-area background color.
            If PozNGizleMenu.Checked = True Then
                .Col = 1
                .ColSel = 1
                For kze = 1 To .Rows - 1 Step 2
                    .Row = kze
                    .RowSel = kze
                    .CellForeColor = (.BackColorFixed)
                Next
            End If
        End With
        ' The page's own button and the page and poz tools are disabled while the page is shown.
        Tarifler.Enabled = False
        Tarifler.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Exit Sub
Tarif_Hata:
        ' The page is not shown, so leaving it saves no partly loaded page over the files.
        MsgBox("Tarifler yüklenirken hata oluştu: " & Err.Description, MsgBoxStyle.Critical, "Uyarı")
        ' Both file numbers are closed here, because the error may come while either file is open.
        FileClose(12)
        FileClose(42)
        baglanti.Close()
    End Sub
    Private Sub Mukayeseli_Click(sender As Object, e As EventArgs) Handles Mukayeseli.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        ElseIf kesifguncel = True Then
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

        ' No error handler follows in this handler, so every error from here on is skipped.
        On Error Resume Next
        Me.Width = 1306
        panel1.Left = 1074
        panel2.Left = 1074
        Panel3.Left = 1074
        Panel4.Left = 969
        Panel5.Left = 1074
        treeview1.Left = 537
        label1.Left = 1083
        Calismakitap.Left = 1139
        Anasayfa.Left = 1139
        textBox1.Text += " /elektrik mukayeseli icmali(götürü bedel)"
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexgrid1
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
            Fixed_yazibuyuk(axmsflexgrid1, 0)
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
            ' Row height follows the font size of TextBox5: 500 up to size 10, and 600 above it.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 600
                Next
            End If
            Dim Ykaydet As String = ""
            ' AxMSFlexGrid4 has 9 columns. Column 8 marks "Götürü Bedel" rows, and columns 4 and 7
            ' hold the quantity and amount used as the second figures.
            With AxMSFlexGrid4
                .Clear()
                .Rows = 525
                .Cols = 9
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purelk.met") <> "" Then
                    FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purelk.met", OpenMode.Input, OpenAccess.Read)
                    Do Until EOF(40)
                        Input(40, Ykaydet)
                    Loop
                    .Col = 0 : .Row = 1
                    .ColSel = .Cols - 1 : .RowSel = .Rows - 1
                    .Clip = Sayi_Yazi(Ykaydet)
                    FileClose(40)
                End If
            End With
            ' Goturubirimyerles receives the grid loaded from purelk.met. The grid is then cleared
            ' and loaded again from purelkmuk.met for the comparison figures.
            Goturubirimyerles(AxMSFlexGrid1, AxMSFlexGrid4)
            Ykaydet = "" : AxMSFlexGrid4.Clear()
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met") <> "" Then
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met", OpenMode.Input, OpenAccess.Read)
                Do Until EOF(40)
                    Input(40, Ykaydet)
                Loop
                AxMSFlexGrid4.Col = 0 : AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1 : AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Sayi_Yazi(Ykaydet)
                FileClose(40)
            End If
            Dim sayac% = 0
            ' sayac% follows the last numeric S.No seen in column 1 of the main grid. Matched
            ' "Götürü Bedel" rows fill columns 8 and 9 of the main row that has the same poz
            ' number in column 2. Their marker cells are then blanked, so the append loop below
            ' skips them.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If IsNumeric(.TextMatrix(kze, 1)) Then
                    sayac% = CInt(Val(.TextMatrix(kze, 1)))
                End If
                If AxMSFlexGrid4.TextMatrix(kze, 8) = "Götürü Bedel" Then
                    For Satirlar = 1 To .Rows - 1
                        If Trim(.TextMatrix(Satirlar, 2)) = Trim(AxMSFlexGrid4.TextMatrix(kze, 2)) Then
                            .TextMatrix(Satirlar, 8) = AxMSFlexGrid4.TextMatrix(kze, 4)
                            .TextMatrix(Satirlar, 9) = AxMSFlexGrid4.TextMatrix(kze, 7)
                            AxMSFlexGrid4.TextMatrix(kze, 1) = ""
                            AxMSFlexGrid4.TextMatrix(kze, 2) = ""
                            AxMSFlexGrid4.TextMatrix(kze, 8) = ""
                            Exit For
                        End If
                    Next
                End If
            Next
            Dim i As Integer
            ' This scans upward for the last row that has a price or amount in column 6 or 7. If
            ' there is none, the loop ends with i = 0, so appended rows start at row 1.
            For i = .Rows - 1 To 1 Step -1
                If Trim(.TextMatrix(i, 6)) <> "" Or Trim(.TextMatrix(i, 7)) <> "" Then
                    Exit For
                End If
            Next
            ' Unmatched "Götürü Bedel" rows are appended below that row, numbered on from sayac%.
            ' For example, if the last filled row is 40 and sayac% is 37, the first appended row
            ' goes to row 41 with S.No 38.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If AxMSFlexGrid4.TextMatrix(kze, 8) = "Götürü Bedel" Then
                    i = i + 1 : sayac% += 1
                    .TextMatrix(i, 1) = sayac%.ToString
                    .TextMatrix(i, 2) = AxMSFlexGrid4.TextMatrix(kze, 2)
                    .TextMatrix(i, 3) = AxMSFlexGrid4.TextMatrix(kze, 3)
                    .TextMatrix(i, 8) = AxMSFlexGrid4.TextMatrix(kze, 4)
                    .TextMatrix(i, 5) = AxMSFlexGrid4.TextMatrix(kze, 5)
                    .TextMatrix(i, 6) = AxMSFlexGrid4.TextMatrix(kze, 6)
                    .TextMatrix(i, 9) = AxMSFlexGrid4.TextMatrix(kze, 7)
                    AxMSFlexGrid4.TextMatrix(kze, 1) = ""
                    AxMSFlexGrid4.TextMatrix(kze, 2) = ""
                    AxMSFlexGrid4.TextMatrix(kze, 8) = ""
                End If
            Next
            ' The row after the last written one gets "GENEL TOPLAM=" labels in columns 6, 8 and
            ' 10 before Mukayesehesap runs on the grid.
            .TextMatrix(i + 1, 6) = "GENEL TOPLAM="
            .TextMatrix(i + 1, 8) = "GENEL TOPLAM="
            .TextMatrix(i + 1, 10) = "GENEL TOPLAM="
            Mukayesehesap(axmsflexgrid1)

            .Visible = True
            ' Topunun(10) keeps the scroll position of the comparison page, falling back to row 1.
            If Topunun(10) > 0 Then
                .TopRow = Topunun(10)
            Else
                .TopRow = 1
            End If
        End With
        ' Besides the page tools, the Toolgerial and Toolilerigit tools are also disabled on this
        ' page.
        Mukayeseli.Enabled = False
        Mukayeseli.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub
End Class
