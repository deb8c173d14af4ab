' Switches the form to the comparative unit-price summary page, saving whichever page is open
' before it does. A page counts as active when its button is disabled. Sonkaydet checks these
' buttons in a fixed order, stores the grid's scroll position in a Topunun slot, and calls the
' matching save routine. Kaydet_metraj and Kaydet_Kesif write the grid to text files in the job
' folder, then rebuild fixed-length record files through a temporary copy that replaces the
' original only if no error was recorded. Kaydet_metraj sets kesifguncel when the saved items
' differ from the previous save, and the click handler will not open the comparison page while
' that flag is set.
Partial Public Class Insaat_metraj
    Inherits Form

    ''' <summary>
    ''' Builds the comparative unit-price grid in four steps. The saved bid rows fill columns 1–7.
    ''' Rows from the comparison file fill columns 8–9, matched by item number. Unmatched comparison
    ''' rows are appended below. The totals row is labeled before Mukayesehesap runs.
    ''' </summary>
    Private Sub Birimfiyatmukayeseli_Click(sender As Object, e As EventArgs) Handles Birimfiyatmukayeseli.Click

        ' The page being left is saved first, so its edits reach the files before this page reads
        ' them; Kaydet_metraj may set kesifguncel during this call, which the check below acts on.
        Sonkaydet()

        ' A true geridonus cancels this one click and is cleared, so the next click proceeds.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If

        ' Opening is blocked while measurement edits have not been carried into the summaries; the
        ' two summary buttons are highlighted to show where to go, and the flag stays set.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' ve 'Teklif Fiyat İcmal' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı") : Metrajicmali.BackColor = Color.Aqua : Metrajicmalbir.BackColor = Color.Aqua : Exit Sub
        End If

        Dugme_Kullan()


        ' On a "KULLANICI" workstation, Agbag must leave bagyokdevam true or the page is not
        ' opened.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        ' From here runtime errors are skipped, so a missing or malformed file leaves the grid
        ' partly filled instead of stopping the handler.
        On Error Resume Next
        Me.Width = 1306 : panel1.Left = 1074 : panel2.Left = 1074 : Panel3.Left = 1074 : Panel4.Left = 970 : Panel5.Left = 1074
        TreeView1.Left = 537
        label1.Left = 1083
        Calismakitap.Left = 1137 : Anasayfa.Left = 1137
        TextBox1.Text = TextBox1.Text & " /inşaat mukayeseli icmali(birim fiyat teklif)"
        Text1_yazibuyuk(TextBox1, False)
        ' Columns are 1 S.No, 2 item number, 3 description, 4 first quantity, 5 unit, 6 unit
        ' price, 7 first amount, 8 second quantity, 9 second amount, and 10 and 11 differences;
        ' column 0 is a narrow fixed column.
        With AxMSFlexGrid1

            .Clear() : .Cols = 12 : .Rows = 525 : .Height = Me.Height - 145 : .Left = 2 : .Top = 98 : .Width = 1070 : .FixedCols = 1 : .FixedRows = 1 : .set_TextMatrix(0, 1, "S.No") : .set_TextMatrix(0, 2, "POZ NO") : .set_TextMatrix(0, 3, "                  İŞİN TANIMI") : .set_TextMatrix(0, 4, "1.MİKTAR") : .set_TextMatrix(0, 5, "BİRİM") : .set_TextMatrix(0, 6, "BİRİM FİYAT") : .set_TextMatrix(0, 7, "1.TUTAR") : .set_TextMatrix(0, 8, "2.MİKTAR") : .set_TextMatrix(0, 9, "2.TUTAR") : .set_TextMatrix(0, 10, "FARK MİK") : .set_TextMatrix(0, 11, "FARK TUTAR") : Fixed_yazibuyuk(AxMSFlexGrid1, 0)


            Dim sonsatiry9 As Integer
            .RowHeightMin = 500 : .set_RowHeight(0, 400)
            .set_ColWidth(0, 10)

            .set_ColWidth(1, 450) : .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1400) : .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3050) : .set_ColAlignment(3, 1)
            .set_ColWidth(4, 1430) : .set_ColAlignment(4, 4)
            .set_ColWidth(5, 650) : .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1450) : .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1450) : .set_ColAlignment(7, 4)
            .set_ColWidth(8, 1440) : .set_ColAlignment(8, 4)
            .set_ColWidth(9, 1450) : .set_ColAlignment(9, 4)
            .set_ColWidth(10, 1450) : .set_ColAlignment(10, 4)
            .set_ColWidth(11, 1450) : .set_ColAlignment(11, 4)

            ' Row height follows TextBox5's font: 500 for sizes up to 10, 600 above.
            If TextBox5.Font.Size <= 10 Then

                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 500)
                Next

            ElseIf TextBox5.Font.Size > 10 Then

                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 600)
                Next

            End If

            Dim iss As String = ""
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            ' Input is called until end of file and only the last field read survives in iss; that
            ' string passes through Sayi_Yazi and is pasted as one block through Clip, starting at
            ' row 1, column 1.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsbir.met", FileAttribute.Normal) <> "" Then
                FileOpen(111, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsbir.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do Until EOF(111)
                    Input(111, iss)
                Loop
                .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1 : .Clip = Sayi_Yazi(iss)
                FileClose(111)
            End If

            ' Runs after the bid rows are loaded and before the comparison rows are merged in.
            Man_birimfiyduzmuk(AxMSFlexGrid1)

            iss = ""
            ' AxMSFlexGrid4 is a 9-column scratch grid that holds the comparison file so its rows
            ' can be matched against the main grid.
            AxMSFlexGrid4.Clear()
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsbirmuk.met", FileAttribute.Normal) <> "" Then
                FileOpen(111, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsbirmuk.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do Until EOF(111)
                    Input(111, iss)
                Loop
                AxMSFlexGrid4.Col = 1 : AxMSFlexGrid4.Row = 1 : AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1 : AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1 : AxMSFlexGrid4.Clip = Sayi_Yazi(iss)
                FileClose(111)
            End If

            Dim Sira As Integer
            ' Sira ends as the last numeric S.No found in main-grid rows 1 to 524 and seeds
            ' numbering of appended rows. For each comparison row, only the first main-grid row
            ' with the same trimmed item number takes its quantity (column 4 into 8) and amount
            ' (column 7 into 9). Clearing columns 1 and 2 marks the comparison row as used.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If IsNumeric(.get_TextMatrix(kze, 1)) = True Then
                    Sira = Val(.get_TextMatrix(kze, 1))
                End If
                For kzei = 1 To .Rows - 1
                    If Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) <> "" And Trim(.get_TextMatrix(kzei, 2)) = Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) Then
                        .set_TextMatrix(kzei, 8, AxMSFlexGrid4.get_TextMatrix(kze, 4))
                        .set_TextMatrix(kzei, 9, AxMSFlexGrid4.get_TextMatrix(kze, 7))
                        AxMSFlexGrid4.set_TextMatrix(kze, 1, "") : AxMSFlexGrid4.set_TextMatrix(kze, 2, "")
                        Exit For
                    End If
                Next
            Next

            ' Finds the last row with a unit price or first amount; if there is none, the loop
            ' leaves sonsatiry9 at 0, so appended rows start at row 1.
            For sonsatiry9 = .Rows - 1 To 1 Step -1
                If Trim(.get_TextMatrix(sonsatiry9, 6)) <> "" Or Trim(.get_TextMatrix(sonsatiry9, 7)) <> "" Then
                    Exit For
                End If
            Next

            ' Only comparison rows that still hold both an S.No and an item number, meaning
            ' unmatched ones, are appended. Each gets the next Sira, so after a last S.No of 12
            ' they are numbered 13, 14 and so on. Their quantity and amount go to columns 8 and 9,
            ' unit and price to 5 and 6, and columns 4 and 7 stay empty.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.get_TextMatrix(kze, 1)) <> "" And Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) <> "" Then
                    sonsatiry9 = sonsatiry9 + 1 : Sira = Sira + 1 : .set_TextMatrix(sonsatiry9, 1, Sira.ToString) : .set_TextMatrix(sonsatiry9, 2, AxMSFlexGrid4.get_TextMatrix(kze, 2)) : .set_TextMatrix(sonsatiry9, 3, AxMSFlexGrid4.get_TextMatrix(kze, 3)) : .set_TextMatrix(sonsatiry9, 8, AxMSFlexGrid4.get_TextMatrix(kze, 4)) : .set_TextMatrix(sonsatiry9, 5, AxMSFlexGrid4.get_TextMatrix(kze, 5)) : .set_TextMatrix(sonsatiry9, 6, AxMSFlexGrid4.get_TextMatrix(kze, 6)) : .set_TextMatrix(sonsatiry9, 9, AxMSFlexGrid4.get_TextMatrix(kze, 7)) : AxMSFlexGrid4.set_TextMatrix(kze, 1, "") : AxMSFlexGrid4.set_TextMatrix(kze, 2, "")
                End If
            Next


            ' The totals label goes on the row just below the last filled or appended row, in
            ' columns 6, 8 and 10.
            .set_TextMatrix(sonsatiry9 + 1, 6, "GENEL TOPLAM=") : .set_TextMatrix(sonsatiry9 + 1, 8, "GENEL TOPLAM=") : .set_TextMatrix(sonsatiry9 + 1, 10, "GENEL TOPLAM=")

            Mukayesehesap(AxMSFlexGrid1)

            .Visible = True
            ' Topunun(14) is the scroll position Sonkaydet stored when this page was last left; 0
            ' means none, so the grid starts at row 1.
            If Topunun(14) > 0 Then
                .TopRow = Topunun(14)
            Else
                .TopRow = 1
            End If
        End With

        ' Disabling this button marks the page as active, which is how Sonkaydet later picks
        ' Kaydet_mukinskesbirim; page navigation and item tools are turned off for this view.
        Birimfiyatmukayeseli.Enabled = False : Birimfiyatmukayeseli.BackColor = Color.LightGray : Toolsayfageri.Enabled = False : Toolsayfaileri.Enabled = False : Toolpozekle.Enabled = False : Toolgerial.Enabled = False : Toolilerigit.Enabled = False

    End Sub

    Public Sub Sonkaydet()

        ' Nothing is saved unless automatic saving is on. The checks run in this order and the
        ' first disabled button wins, so at most one save routine runs per call.
        If OtamatikKaydetmeMenu.Checked = True Then

            ' Measurement-type pages are corrected and recalculated before saving so the file
            ' holds current totals; Metraj_hesaptt receives the page's column numbers (4, 8, 9, 10
            ' here).
            If Metraj.Enabled = False Then
                Topunun(0) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_metraj() : GoTo cik
            End If

            If Metrajicmali.Enabled = False Then
                Topunun(1) = AxMSFlexGrid1.TopRow
                Kaydet_Kesif() : GoTo cik
            End If

            If Metrajicmalbir.Enabled = False Then
                Topunun(2) = AxMSFlexGrid1.TopRow
                Kaydet2_Kesif() : GoTo cik
            End If

            If Mahal1.Enabled = False Then
                Topunun(3) = AxMSFlexGrid1.TopRow
                Kaydet_mahal() : GoTo cik
            End If

            If Mahal2.Enabled = False Then
                Topunun(4) = AxMSFlexGrid1.TopRow
                Kaydet_mahal2() : GoTo cik
            End If
            If Mahal3.Enabled = False Then
                Topunun(5) = AxMSFlexGrid1.TopRow
                Kaydet_mahal3() : GoTo cik
            End If
            If Metrajform.Enabled = False Then
                Topunun(6) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_form() : GoTo cik
            End If
            ' The rebar page passes other columns (5, 9, 10, 10) and uses its own totaling
            ' routine.
            If Demirmetraj.Enabled = False Then
                Topunun(7) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 5, 9, 10, 10)
                Metraj_topladem(AxMSFlexGrid1)
                Kaydet_demir() : GoTo cik
            End If
            If Tarifler.Enabled = False Then
                Topunun(12) = AxMSFlexGrid1.TopRow
                Kaydet_tarif() : GoTo cik
            End If

            If Ekmetraj1.Enabled = False Then
                Topunun(8) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_ekmetraj1() : GoTo cik
            End If

            If Ekmetraj2.Enabled = False Then
                Topunun(9) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_ekmetraj2() : GoTo cik
            End If


            If Mukayeseli.Enabled = False Then
                Topunun(11) = AxMSFlexGrid1.TopRow
                Kaydet_mukinskes() : GoTo cik
            End If
            ' These three pages only remember their scroll position; nothing is written.
            If Pursantaj.Enabled = False Then
                Topunun(10) = AxMSFlexGrid1.TopRow : GoTo cik
            End If
            If Goturubedelicmal.Enabled = False Then
                Topunun(13) = AxMSFlexGrid1.TopRow : GoTo cik
            End If
            If Teklificmal.Enabled = False Then
                Topunun(15) = AxMSFlexGrid1.TopRow : GoTo cik
            End If
            If Birimfiyatmukayeseli.Enabled = False Then
                Topunun(14) = AxMSFlexGrid1.TopRow
                Kaydet_mukinskesbirim() : GoTo cik
            End If

            ' The ratio-distribution pages are saved without recording a scroll position.
            If GeneleOranlaMenu.Enabled = False Then
                Kaydet_ihal() : GoTo cik
            End If

            If IslereOranlaMenu.Enabled = False Then
                Kaydet_ihalbrans() : GoTo cik
            End If

            If GrubuOraniylaBulMenu.Enabled = False Then
                Kaydet_ihalisgrub() : GoTo cik
            End If

            If NakliyeHes.Enabled = False Then
                Topunun(16) = AxMSFlexGrid1.TopRow
                Kaydet_naklihesap() : GoTo cik
            End If

        End If

cik:

    End Sub

    ''' <summary>
    ''' Saves the measurement grid to a text file and rebuilds a record file of each item's number,
    ''' item code and description, setting kesifguncel when that list differs from the previous
    ''' save.
    ''' </summary>
    Public Sub Kaydet_metraj()

        ' An early exit here skips the reset of galrotiadosyayolu at the end.
        If Baglantinasil() < 3 Then Exit Sub
        Dim Karsiladeg As Boolean = False
        Dim bosluksuzpoz As String
        On Error Resume Next
        Dim Numara As Integer
        With AxMSFlexGrid1
            Dim dosyadi2 As String
            Dim dosyaadi2hemen As String
            ' The comparative variant writes to separate "muk" files, so the two measurement sets
            ' do not overwrite each other.
            If Mukayeseli.Visible = True Then
                dosyadi2 = "insmuk.met" : dosyaadi2hemen = "kesinsmuk.met"
            Else
                dosyadi2 = "ins.met" : dosyaadi2hemen = "kesins.met"
            End If
            FileOpen(1, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyadi2, OpenMode.Output, OpenAccess.Write, OpenShare.Default)
            ' Columns 1 through Cols-2 are saved, so the last column is left out; Write stores the
            ' whole Clip block as one quoted field.
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1 : Write(1, .Clip) : FileClose(1)

            Numara = 0
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            ' The old record file (2) is read while a new one (3, same name plus "1") is written
            ' beside it, both with 1500-byte records.
            FileOpen(2, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi2hemen, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
            FileOpen(3, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi2hemen & "1", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)

            ' Each row with an S.No uses four record numbers: S.No, item code with spaces removed,
            ' description, and a slot kept for column 11. The first such row fills records 1–3 and
            ' reserves 4, and the next starts at 5. A row with column 11 but no S.No writes into
            ' the slot reserved by the last numbered row.
            For kser = 1 To .Rows - 1
                If Trim(.get_TextMatrix(kser, 1)) <> "" Then
                    Karsilasma = ""
                    Numara = Numara + 1
                    ' Once the old file is exhausted, Karsilasma stays empty, so any non-empty new
                    ' value counts as a change.
                    If Not EOF(2) Then FileGet(2, Karsilasma, Numara)
                    FilePut(3, Trim(.get_TextMatrix(kser, 1)), Numara)
                    If Karsilasma <> Trim(.get_TextMatrix(kser, 1)) Then Karsiladeg = True
                    Karsilasma = ""
                    Numara = Numara + 1
                    If Not EOF(2) Then FileGet(2, Karsilasma, Numara)
                    bosluksuzpoz = " "
                    ' An empty item code is stored as a single space; otherwise every space is
                    ' stripped, so " 15.100 / 01" becomes "15.100/01".
                    If Trim(.get_TextMatrix(kser, 2)) <> "" Then
                        bosluksuzpoz = ""
                        For kitk As Byte = 1 To Len(Trim(.get_TextMatrix(kser, 2)))
                            If Mid(Trim(.get_TextMatrix(kser, 2)), kitk, 1) <> " " Then
                                bosluksuzpoz = bosluksuzpoz + Mid(Trim(.get_TextMatrix(kser, 2)), kitk, 1)
                            End If
                        Next kitk
                    End If
                    FilePut(3, bosluksuzpoz, Numara)
                    If Karsilasma <> bosluksuzpoz Then Karsiladeg = True
                    Karsilasma = ""
                    Numara = Numara + 1
                    If Not EOF(2) Then FileGet(2, Karsilasma, Numara)
                    FilePut(3, Trim(.get_TextMatrix(kser, 3)), Numara)
                    If Karsilasma <> Trim(.get_TextMatrix(kser, 3)) Then Karsiladeg = True
                    Numara = Numara + 1
                End If

                If Trim(.get_TextMatrix(kser, 11)) <> "" Then
                    Karsilasma = ""
                    If Not EOF(2) Then FileGet(2, Karsilasma, Numara)
                    FilePut(3, Trim(.get_TextMatrix(kser, 11)), Numara)
                    If Karsilasma <> Trim(.get_TextMatrix(kser, 11)) Then Karsiladeg = True
                End If

            Next
            ' A longer old file means items were removed, which also counts as a change.
            If LOF(2) > LOF(3) Then Karsiladeg = True
            FileClose(2)
            FileClose(3)
            ' Err.Number reflects any error since the Clear above, because On Error Resume Next
            ' let execution continue past it; the new file replaces the old only when it is 0.
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi2hemen)
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi2hemen & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi2hemen)
            Else
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi2hemen & "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' kesifguncel is only raised here, never cleared; it is what blocks the comparison
            ' page in Birimfiyatmukayeseli_Click.
            If Karsiladeg = True And bagyokdevam = True Then kesifguncel = True


        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Saves the summary grid to a text file and, when bagyokdevam is true, refreshes selected
    ''' totals in the 50-record summary file.
    ''' </summary>
    Public Sub Kaydet_Kesif()

        If Baglantinasil() < 3 Then Exit Sub
        Dim dosyadi2 As String
        On Error Resume Next
        With AxMSFlexGrid1
            Dim kesno As Integer
            If Mukayeseli.Visible = True Then
                dosyadi2 = "purinsmuk.met"
            Else
                dosyadi2 = "purins.met"
            End If
            FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyadi2, OpenMode.Output, OpenAccess.Write, OpenShare.Default)
            ' Unlike Kaydet_metraj, the block starts at fixed column 0 and runs through the last
            ' column, and the text passes through Yazi_Sayi before writing.
            .Col = 0 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1 : Write(4, Yazi_Sayi(.Clip)) : FileClose(4)
            Dim Toplamson As Double
            If bagyokdevam Then
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
                Err.Clear()
                ' The summary file holds 50 records of 200 bytes. Every record is copied unchanged
                ' except the totals recomputed below. A record missing from the old file is
                ' written as a single space.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                kayitno = 1
                Do Until kayitno > 50
                    Karsilasma = " "
                    If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                    ' Record 1 (non-comparative) totals column 7 over rows whose column 8 reads
                    ' "Götürü Bedel". Record 9 totals rows marked "Birim Fiyat Teklif". Record 18
                    ' (comparative) totals the "Götürü Bedel" rows. For example, lump-sum rows of
                    ' 1000 and 250.5 give 1250.5. Non-numeric amounts are skipped.
                    If kayitno = 1 And Mukayeseli.Visible = False Then
                        For kesno = 1 To .Rows - 1
                            If .get_TextMatrix(kesno, 8) = "Götürü Bedel" And IsNumeric(.get_TextMatrix(kesno, 7)) = True Then
                                Toplamson = Toplamson + .get_TextMatrix(kesno, 7)
                            End If
                        Next
                        FilePut(24, Yazi_Sayi(Toplamson), kayitno)
                    ElseIf kayitno = 9 And Mukayeseli.Visible = False Then
                        ' Toplamson still holds the record 1 sum, so it is reset before the
                        ' bid-price total.
                        Toplamson = 0
                        For kesno = 1 To .Rows - 1
                            If .get_TextMatrix(kesno, 8) = "Birim Fiyat Teklif" And IsNumeric(.get_TextMatrix(kesno, 7)) = True Then
                                Toplamson = Toplamson + .get_TextMatrix(kesno, 7)
                            End If
                        Next
                        FilePut(24, Yazi_Sayi(Toplamson), kayitno)
                    ElseIf kayitno = 18 And Mukayeseli.Visible = True Then
                        For kesno = 1 To .Rows - 1

                            If .get_TextMatrix(kesno, 8) = "Götürü Bedel" And IsNumeric(.get_TextMatrix(kesno, 7)) = True Then

                                Toplamson = Toplamson + .get_TextMatrix(kesno, 7)

                            End If

                        Next
                        FilePut(24, Yazi_Sayi(Toplamson), kayitno)
                    Else
                        FilePut(24, Karsilasma, kayitno)
                    End If
                    kayitno = kayitno + 1
                Loop
                FileClose(23)
                FileClose(24)
                ' The old file is deleted and the temporary one renamed over it only when no error
                ' was recorded since the Clear above.
                If Err.Number = 0 Then
                    Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                    Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                End If
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            End If
        End With

        galrotiadosyayolu = galrotiadosya1

    End Sub

End Class
