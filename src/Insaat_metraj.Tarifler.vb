' Two click handlers rebuild the form's main grid as either an item-descriptions page or a
' comparison summary. Both start with the same gate. Sonkaydet runs first. The handler stops when
' geridonus is set (clearing it) or when kesifguncel is set (with a warning). For the "KULLANICI"
' choice it also stops when Agbag leaves bagyokdevam False. Each handler then widens the form,
' reads saved .met files from the job folder into helper grids through Clip pastes, merges them
' into AxMSFlexGrid1, and disables its own button. The descriptions page also fills empty
' descriptions from two SQLite tables.
Imports Microsoft.VisualBasic.FileIO
Imports AxMSFlexGridLib
Imports System.Management
Imports Microsoft.Win32
Imports System.Data.SQLite

Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Builds a page where each odd grid row holds a poz number in column 1 and the row below it
    ''' holds that poz's description in column 2.
    ''' </summary>
    Private Sub Tarifler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tarifler.Click

        Call Sonkaydet()

        ' The flag is cleared here, so the next click passes this check.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If

        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            ' Aqua highlights the summary button that the message tells the user to open.
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If

        Call Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If


        ' The undo and redo buffers shrink to one slot and both counters go to -1, so the rebuilt
        ' grid starts with no steps to undo or redo.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' During the layout steps, any statement that raises an error is skipped and the next one
        ' runs. Errors while loading the descriptions are reported to the user and stop the page.
        On Error Resume Next


        ' The form is 1060 wide with the side panels at 828 (Panel4 at 724). Mukayeseli uses the
        ' same layout shifted 246 to the right on a 1306-wide form.
        Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        Verial.Enabled = True


        TextBox1.Text &= " /inşaat Poz Tarifleri"
        Call Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1
            .Clear()
            .Cols = 3
            ' Rows 1 to 1018 make 509 poz/description pairs under the header, and row 1019 is left
            ' unpaired.
            .Rows = 1020
            .Height = Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .RowHeightMin = 500
            .TextMatrix(0, 1) = "POZ NO"
            .TextMatrix(0, 2) = "                                                POZ ADI VE TARİFLERİ"
            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeight(0) = 400
            ' A width of 10 effectively hides the fixed column.
            .ColWidth(0) = 10
            .ColWidth(1) = 1450
            .ColAlignment(1) = 4
            .ColWidth(2) = 9650
            .ColAlignment(2) = 1
        End With


        ' AxMSFlexGrid2 receives the raw file contents: the first file goes into columns 0 to 3
        ' and the description file into columns 4 and 5.
        With AxMSFlexGrid2
            .Clear()
            .Rows = 1020
            .Cols = 6
        End With

        On Error GoTo Tarif_Hata
        Dim rapor As String = ""

        Dim yapilan_adres As String
        Dim yapilan_adres2 As String

        ' While the comparison page is visible, its "muk" files are used when they exist in the
        ' job folder. Otherwise the plain files are read.
        If Mukayeseli.Visible = True Then
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "tarifinsmuk.met") <> "" Then
                yapilan_adres = "tarifinsmuk.met"
            Else
                yapilan_adres = "tarifins.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsmuk.met") <> "" Then
                yapilan_adres2 = "purinsmuk.met"
            Else
                yapilan_adres2 = "purins.met"
            End If
        Else
            yapilan_adres = "tarifins.met"
            yapilan_adres2 = "purins.met"
        End If

        ' Dir returns an empty string for a missing file, so a job without the file leaves those
        ' grid columns empty instead of raising an error.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & yapilan_adres2) <> "" Then
            FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & yapilan_adres2, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            ' Each Input call overwrites rapor, so the text pasted below is the last field read
            ' from the file.
            Do Until EOF(4)
                Input(4, rapor)
            Loop
            With AxMSFlexGrid2
                .Col = 0
                .Row = 1
                ' ColSel = Cols - 3 limits the paste to columns 0 to 3. Clip splits the text on
                ' tabs into columns and on carriage returns into rows, starting at row 1.
                .ColSel = .Cols - 3
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(rapor)
            End With
            FileClose(4)
        End If

        rapor = ""


        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & yapilan_adres) <> "" Then
            FileOpen(3, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & yapilan_adres, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do Until EOF(3)
                Input(3, rapor)
            Loop

            With AxMSFlexGrid2
                ' This text goes into columns 4 and 5 as read, without the Sayi_Yazi pass applied
                ' to the first file.
                .Col = 4
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = rapor
            End With
            FileClose(3)
        End If

        ' Tarif_duzelt is called only after both files have been pasted into AxMSFlexGrid2.
        Call Tarif_duzelt(AxMSFlexGrid1, AxMSFlexGrid2)

        If baglanti.State = ConnectionState.Closed Then baglanti.Open()


        ds.Clear()

        With AxMSFlexGrid1

            Dim poz_no_yaz As String

            ' Stepping by 2 visits only poz rows. The j < Rows - 2 test keeps j + 1 inside the
            ' grid and skips row 1019.
            For j As Integer = 1 To .Rows - 1 Step 2
                If j < .Rows - 2 Then
                    ' A lookup runs only when a row has a poz number and its description row is
                    ' still empty, so descriptions already loaded are kept.
                    If Trim(.TextMatrix(j, 1)) <> "" And Trim(.TextMatrix(j + 1, 2)) = "" Then
                        table.Clear()
                        poz_no_yaz = (Trim(.TextMatrix(j, 1)))
                        ' Both halves use the same parameter. Without wildcards, LIKE compares the
                        ' whole poz number, ignoring ASCII case, although % or _ inside a poz
                        ' number would act as wildcards. UNION drops identical pairs found in both
                        ' tables.
                        adaptor.SelectCommand = New SQLiteCommand("SELECT Poz_No, Poz_Tarifi FROM Veribankasiinsaat WHERE Poz_No Like @poz AND Poz_Tarifi <> '' UNION Select Poz_No, Poz_Tarifi FROM Veribankasiinsaat2 WHERE Poz_No Like @poz AND Poz_Tarifi <> ''", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@poz", poz_no_yaz)

                        adaptor.Fill(table)
                        For Each row As DataRow In table.Rows
                            ' When several descriptions match, each overwrites the cell, so the
                            ' last row returned stays.
                            .TextMatrix(j + 1, 2) = row.Item("Poz_Tarifi").ToString()
                        Next
                    End If
                End If
            Next

        End With

        baglanti.Close()
        ' From here on, display steps skip failing statements again instead of jumping to
        ' Tarif_Hata.
        On Error Resume Next


        For kze = 1 To AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.RowHeight(kze) = 500
        Next

        'şimdi ilk veri girisi yapan satırı buluyor
        Call Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, {2, 2})

        AxMSFlexGrid1.Visible = True

        ' Topunun(12) holds this page's scroll position. A value of 0 or less starts the view at
        ' row 1; Mukayeseli uses index 11 instead.
        If Topunun(12) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(12)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If

        ' On odd rows, the poz-number text in column 1 is painted in the grid's fixed-cell back
        ' color.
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


        ' A disabled button cannot fire this handler again while the page is shown.
        Tarifler.Enabled = False
        Tarifler.BackColor = Color.LightGray

        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Exit Sub
Tarif_Hata:
        ' The page is not shown, so leaving it saves no partly loaded page over the files.
        MsgBox("Tarifler yüklenirken hata oluştu: " & Err.Description, MsgBoxStyle.Critical, "Uyarı")
        ' Both file numbers are closed because the error may have occurred while either file was
        ' open.
        FileClose(3)
        FileClose(4)
        baglanti.Close()
    End Sub


    ''' <summary>
    ''' Builds a comparison summary whose columns hold first and second quantities and amounts plus
    ''' their differences. The figures come from two saved files, and a GENEL TOPLAM row follows the
    ''' item lines for Mukayesehesap.
    ''' </summary>
    Private Sub Mukayeseli_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Mukayeseli.Click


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

        ' Unlike Tarifler, every step here skips failing statements instead of stopping the page.
        On Error Resume Next

        ' donusmik ends up holding the last numeric S.No read from column 1, and appended lines
        ' are numbered on from it.
        Dim donusmik As Integer

        Width = 1306
        panel1.Left = 1074
        panel2.Left = 1074
        Panel3.Left = 1074
        Panel4.Left = 970
        Panel5.Left = 1074
        TreeView1.Left = 537
        label1.Left = 1083
        Calismakitap.Left = 1137
        Anasayfa.Left = 1137


        TextBox1.Text &= " /inşaat mukayeseli icmali(götürü bedel)"
        Call Text1_yazibuyuk(TextBox1, False)


        With AxMSFlexGrid1
            .Clear()
            .Cols = 12
            .Rows = 525
            .Height = Height - 145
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
            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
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

            ' Rows are 500 high when TextBox5's font size is 10 or less, and 600 above that.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 600
                Next
            End If
        End With


        Dim rapor As String = ""


        ' AxMSFlexGrid4 holds one file's 9 columns at a time. It is cleared before each file is
        ' pasted, so the two files never mix.
        With AxMSFlexGrid4
            .Clear()
            .Rows = 525
            .Cols = 9
        End With

        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purins.met") <> "" Then
            FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purins.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)

            Do Until EOF(4)
                Input(4, rapor)
            Loop

            With AxMSFlexGrid4
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(rapor)
            End With
            FileClose(4)
        End If

        ' AxMSFlexGrid1 and the purins.met contents go to Goturubirimyerles before AxMSFlexGrid4
        ' is cleared for the comparison file.
        Call Goturubirimyerles(AxMSFlexGrid1, AxMSFlexGrid4)


        rapor = ""

        With AxMSFlexGrid4
            .Clear()
        End With

        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsmuk.met") <> "" Then
            FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsmuk.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)

            Do Until EOF(4)
                Input(4, rapor)
            Loop

            With AxMSFlexGrid4
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(rapor)
            End With
            FileClose(4)
        End If

        ' First pass: each "Götürü Bedel" line of the comparison file is matched to grid rows by
        ' poz number (column 2, trimmed). Its quantity (column 4) and amount (column 7) fill
        ' 2.MİKTAR and 2.TUTAR, and Exit For stops at the first matching row.
        For kze = 1 To AxMSFlexGrid4.Rows - 1


            ' Both grids have 525 rows, so reading AxMSFlexGrid1 row kze stays in range. Example:
            ' if rows 1 to 12 are numbered 1 to 12, donusmik ends at 12.
            If IsNumeric(AxMSFlexGrid1.TextMatrix(kze, 1)) = True Then donusmik = CInt(Val(AxMSFlexGrid1.TextMatrix(kze, 1)))

            If AxMSFlexGrid4.TextMatrix(kze, 8) = "Götürü Bedel" Then
                For satir As Integer = 1 To AxMSFlexGrid1.Rows - 1
                    If Trim(AxMSFlexGrid1.TextMatrix(satir, 2)) = Trim(AxMSFlexGrid4.TextMatrix(kze, 2)) Then
                        AxMSFlexGrid1.TextMatrix(satir, 8) = AxMSFlexGrid4.TextMatrix(kze, 4)
                        AxMSFlexGrid1.TextMatrix(satir, 9) = AxMSFlexGrid4.TextMatrix(kze, 7)
                        ' Blanking columns 1, 2 and 8 removes the "Götürü Bedel" mark, so the
                        ' second pass does not append this line again.
                        AxMSFlexGrid4.TextMatrix(kze, 1) = "" : AxMSFlexGrid4.TextMatrix(kze, 2) = "" : AxMSFlexGrid4.TextMatrix(kze, 8) = ""
                        Exit For
                    End If
                Next
            End If
        Next

        Dim j As Integer
        ' Scanning up from the bottom finds the last row with a unit price or 1.TUTAR. If no row
        ' has either, the loop leaves j at 0, so appended lines start at row 1.
        For j = AxMSFlexGrid1.Rows - 1 To 1 Step -1
            If Trim(AxMSFlexGrid1.TextMatrix(j, 6)) <> "" Or Trim(AxMSFlexGrid1.TextMatrix(j, 7)) <> "" Then
                Exit For
            End If
        Next

        ' Second pass: each unmatched "Götürü Bedel" line is appended below row j and numbered on
        ' from donusmik. Example: with j = 12 and donusmik = 12, the first such line goes to row
        ' 13 as S.No 13, with its figures in columns 8 and 9 and the first-quantity columns empty.
        For kze = 1 To AxMSFlexGrid4.Rows - 1
            If AxMSFlexGrid4.TextMatrix(kze, 8) = "Götürü Bedel" Then
                j = j + 1
                donusmik = donusmik + 1
                AxMSFlexGrid1.TextMatrix(j, 1) = donusmik.ToString
                AxMSFlexGrid1.TextMatrix(j, 2) = AxMSFlexGrid4.TextMatrix(kze, 2)
                AxMSFlexGrid1.TextMatrix(j, 3) = AxMSFlexGrid4.TextMatrix(kze, 3)
                AxMSFlexGrid1.TextMatrix(j, 8) = AxMSFlexGrid4.TextMatrix(kze, 4)
                AxMSFlexGrid1.TextMatrix(j, 5) = AxMSFlexGrid4.TextMatrix(kze, 5)
                AxMSFlexGrid1.TextMatrix(j, 6) = AxMSFlexGrid4.TextMatrix(kze, 6)
                AxMSFlexGrid1.TextMatrix(j, 9) = AxMSFlexGrid4.TextMatrix(kze, 7)
                AxMSFlexGrid4.TextMatrix(kze, 1) = "" : AxMSFlexGrid4.TextMatrix(kze, 2) = "" : AxMSFlexGrid4.TextMatrix(kze, 8) = ""
            End If
        Next


        ' The total labels go in the row right after the last line, in the BİRİM FİYAT, 2.MİKTAR
        ' and FARK MİK columns, before Mukayesehesap runs.
        AxMSFlexGrid1.TextMatrix(j + 1, 6) = "GENEL TOPLAM="
        AxMSFlexGrid1.TextMatrix(j + 1, 8) = "GENEL TOPLAM="
        AxMSFlexGrid1.TextMatrix(j + 1, 10) = "GENEL TOPLAM="


        Call Mukayesehesap(AxMSFlexGrid1)

        AxMSFlexGrid1.Visible = True

        If Topunun(11) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(11)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If

        ' Besides this page's own button and the page tools, the undo and redo tools are disabled
        ' here, which Tarifler leaves untouched.
        Mukayeseli.Enabled = False
        Mukayeseli.BackColor = Color.LightGray

        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False

    End Sub
End Class
