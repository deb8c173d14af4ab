' Saves the shown worksheet page of the installation form to the job folder and builds the
' unit-price comparison page. The click handler first calls Sonkaydet. Sonkaydet treats the
' disabled page button as the active page, stores its scroll row in Topunun and calls that page's
' save routine. The handler then loads two saved grids and merges them by item code. Kaydet_metraj
' and Kaydet_Kesif write the grid as one Clip string, then rebuild fixed-length record files
' through a temporary "1" copy. That copy replaces the original only when no error was raised.
' Both use the shared galrotiadosyayolu, DosyaAdlari and isinadi, and reset galrotiadosyayolu to
' galrotiadosya1 at their end.
Imports AxMSFlexGridLib
Imports System.Net.Mail
Imports Microsoft.VisualBasic
Imports galrotia.Fonksiyonlar
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The switch happens only after the current page is saved. A true geridonus cancels the switch
    ''' and is reset. A pending kesifguncel stops it with a warning and highlights the two summary
    ''' page buttons so they get refreshed first.
    ''' </summary>
    Private Sub Birimfiyatmukayeseli_Click(sender As Object, e As EventArgs) Handles Birimfiyatmukayeseli.Click
        Sonkaydet()
        If geridonus Then geridonus = False : Exit Sub
        If kesifguncel Then MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' ve 'Teklif Fiyat İcmal' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical + vbOKOnly, "Uyarı") : Metrajicmali.BackColor = Color.Aqua : Metrajicmalbir.BackColor = Color.Aqua : Exit Sub
        Dugme_Kullan()
        ' In a single-line If, all colon-joined statements belong to the Then clause, so
        ' bagyokdevam is checked only for the "KULLANICI" choice, after Agbag has run.
        If bilgisayar_sec = "KULLANICI" Then Call Agbag() : If bagyokdevam = False Then Exit Sub
        ' From here on any runtime error, including a missing or unreadable file, is skipped
        ' silently and execution continues with the next statement.
        On Error Resume Next
        Me.Width = 1306
        Panel1.Left = 1074 : Panel2.Left = 1074 : Panel3.Left = 1074 : Panel4.Left = 969 : Panel5.Left = 1074
        TreeView1.Left = 537 : Label1.Left = 1094 : Calismakitap.Left = 1134 : Anasayfa.Left = 1134
        With textBox1 : .Text = .Text + " /tesisat mukayeseli icmali(birim fiyat teklif)" : End With
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            ' The grid gets 525 rows and 12 columns with row 0 and column 0 fixed; column 0 later
            ' gets width 10, so it is barely visible.
            .Clear() : .Cols = 12 : .Rows = 525 : .Height = Me.Height - 145 : .Left = 2 : .Top = 98 : .Width = 1070
            .FixedCols = 1 : .FixedRows = 1
            .set_TextMatrix(0, 1, "S.No") : .set_TextMatrix(0, 2, "POZ NO") : .set_TextMatrix(0, 3, "                  İŞİN TANIMI")
            .set_TextMatrix(0, 4, "1.MİKTAR") : .set_TextMatrix(0, 5, "BİRİM") : .set_TextMatrix(0, 6, "BİRİM FİYAT")
            .set_TextMatrix(0, 7, "1.TUTAR") : .set_TextMatrix(0, 8, "2.MİKTAR") : .set_TextMatrix(0, 9, "2.TUTAR")
            .set_TextMatrix(0, 10, "FARK MİK") : .set_TextMatrix(0, 11, "FARK TUTAR")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500 : .set_RowHeight(0, 400) : .set_ColWidth(0, 10) : .set_ColWidth(1, 450) : .set_ColAlignment(1, 4) : .set_ColWidth(2, 1400) : .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3050) : .set_ColAlignment(3, 1)
            .set_ColWidth(4, 1430) : .set_ColAlignment(4, 4) : .set_ColWidth(5, 650) : .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1450) : .set_ColAlignment(6, 4) : .set_ColWidth(7, 1450) : .set_ColAlignment(7, 4) : .set_ColWidth(8, 1440) : .set_ColAlignment(8, 4) : .set_ColWidth(9, 1450) : .set_ColAlignment(9, 4)
            .set_ColWidth(10, 1450) : .set_ColAlignment(10, 4) : .set_ColWidth(11, 1450) : .set_ColAlignment(11, 4)
            Dim x As Integer
            ' A font size above 10 gets taller rows (600 instead of 500) so the larger text fits.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 500)
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 600)
                Next
            End If
            Dim satir$ = "" : AxMSFlexGrid4.Clear() : AxMSFlexGrid4.Rows = 525 : AxMSFlexGrid4.Cols = 9
            ' Input reads field by field and keeps only the last field, so the file is expected to
            ' hold the grid as one Clip string. Assigning it to a selection from row 1, column 1
            ' spreads the text across the grid after Sayi_Yazi converts it.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesbir.met", FileAttribute.Normal) <> "" Then
                FileOpen(37, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesbir.met", OpenMode.Input, OpenAccess.Read)
                Do While Not EOF(37) : Input(37, satir) : Loop
                .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1 : .Clip = Sayi_Yazi(satir)
                FileClose(37)
            End If
            Man_birimfiyduzmuk(AxMSFlexGrid1)
            satir = "" : AxMSFlexGrid4.Clear()
            Dim noo0 As Integer = 0
            ' The second list goes into the helper grid AxMSFlexGrid4 (9 columns), not the visible
            ' grid, so it can be matched by item code first.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesbirmuk.met", FileAttribute.Normal) <> "" Then
                FileOpen(37, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesbirmuk.met", OpenMode.Input, OpenAccess.Read)
                Do While Not EOF(37) : Input(37, satir) : Loop
                AxMSFlexGrid4.Col = 1 : AxMSFlexGrid4.Row = 1 : AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1 : AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1 : AxMSFlexGrid4.Clip = Sayi_Yazi(satir)
                FileClose(37)
            End If
            ' For each helper row, the first main-grid row with the same trimmed item code in
            ' column 2 gets its second quantity and amount (columns 8 and 9) from helper columns 4
            ' and 7. Clearing helper columns 1 and 2 marks that helper row as consumed.
            For kze = 1 To AxMSFlexGrid4.Rows - 1

                ' noo0 follows the main grid's serial column over rows 1 to 524, so afterwards it
                ' holds the last numeric S.No, which is the base for numbering appended rows.
                If IsNumeric(.get_TextMatrix(kze, 1)) Then noo0 = Val(.get_TextMatrix(kze, 1))
                For nuu = 1 To .Rows - 1
                    If Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) <> "" And Trim(.get_TextMatrix(nuu, 2)) = Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) Then
                        .set_TextMatrix(nuu, 8, AxMSFlexGrid4.get_TextMatrix(kze, 4))
                        .set_TextMatrix(nuu, 9, AxMSFlexGrid4.get_TextMatrix(kze, 7))
                        AxMSFlexGrid4.set_TextMatrix(kze, 1, "") : AxMSFlexGrid4.set_TextMatrix(kze, 2, "")
                        Exit For
                    End If
                Next
            Next
            ' Finds the last row with a unit price or first amount. If there is none, the loop
            ' runs out and leaves x at 0, so appended rows start at row 1.
            For x = .Rows - 1 To 1 Step -1
                If Trim(.get_TextMatrix(x, 6)) <> "" Or Trim(.get_TextMatrix(x, 7)) <> "" Then Exit For
            Next
            ' Unmatched helper rows (both columns still filled) are appended below with continued
            ' numbering. They get only the second quantity and amount, and first-side columns 4
            ' and 7 stay empty. E.g. last priced row 40, last S.No 38 and two unmatched items give
            ' rows 41 and 42 numbered 39 and 40, with totals on row 43.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.get_TextMatrix(kze, 1)) <> "" And Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) <> "" Then
                    x += 1 : noo0 += 1 : .set_TextMatrix(x, 1, noo0.ToString) : .set_TextMatrix(x, 2, AxMSFlexGrid4.get_TextMatrix(kze, 2))
                    .set_TextMatrix(x, 3, AxMSFlexGrid4.get_TextMatrix(kze, 3))
                    .set_TextMatrix(x, 8, AxMSFlexGrid4.get_TextMatrix(kze, 4))
                    .set_TextMatrix(x, 5, AxMSFlexGrid4.get_TextMatrix(kze, 5))
                    .set_TextMatrix(x, 6, AxMSFlexGrid4.get_TextMatrix(kze, 6))
                    .set_TextMatrix(x, 9, AxMSFlexGrid4.get_TextMatrix(kze, 7))
                    AxMSFlexGrid4.set_TextMatrix(kze, 1, "") : AxMSFlexGrid4.set_TextMatrix(kze, 2, "")
                End If
            Next
            ' Labels the totals row directly under the last filled row before Mukayesehesap runs.
            .set_TextMatrix(x + 1, 6, "GENEL TOPLAM=") : .set_TextMatrix(x + 1, 8, "GENEL TOPLAM=") : .set_TextMatrix(x + 1, 10, "GENEL TOPLAM=")
            Mukayesehesap(AxMSFlexGrid1)
            .Visible = True
            ' Topunun(12) is the scroll row Sonkaydet stored when this page was last active; zero
            ' or less falls back to the first data row.
            If Topunun(12) > 0 Then .TopRow = Topunun(12) Else .TopRow = 1
        End With
        ' A disabled page button is how Sonkaydet recognises the shown page, so the next save goes
        ' to Kaydet_mukinskesbirim. Paging and item-editing tools stay off while this page is
        ' shown.
        Birimfiyatmukayeseli.Enabled = False
        Birimfiyatmukayeseli.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs only when automatic saving is checked. The first disabled button in this chain
    ''' identifies the shown page, and its top visible row goes to that page's Topunun slot. Metraj,
    ''' Metrajform and Ekmetraj1 are corrected, recalculated and totalled before saving. Pursantaj,
    ''' Goturubedelicmal and Teklificmal only store their scroll row, and the three tender branches
    ''' save without storing it.
    ''' </summary>
    Sub Sonkaydet()
        If OtamatikKaydetmeMenu.Checked Then
            If Metraj.Enabled = False Then
                Topunun(0) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_metraj()
            ElseIf Metrajicmali.Enabled = False Then
                Topunun(1) = AxMSFlexGrid1.TopRow
                Kaydet_Kesif()
            ElseIf Metrajicmalbir.Enabled = False Then
                Topunun(2) = AxMSFlexGrid1.TopRow
                Kaydet2_Kesif()
            ElseIf Pursantaj.Enabled = False Then
                Topunun(3) = AxMSFlexGrid1.TopRow
            ElseIf Mahal1.Enabled = False Then
                Topunun(4) = AxMSFlexGrid1.TopRow
                Kaydet_mahal()
            ElseIf Mahal2.Enabled = False Then
                Topunun(5) = AxMSFlexGrid1.TopRow
                Kaydet_mahal2()
            ElseIf Mahal3.Enabled = False Then
                Topunun(6) = AxMSFlexGrid1.TopRow
                Kaydet_mahal3()
            ElseIf Metrajform.Enabled = False Then
                Topunun(7) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_form()
            ElseIf Ekmetraj1.Enabled = False Then
                Topunun(8) = AxMSFlexGrid1.TopRow
                Man_hataduzelt(AxMSFlexGrid1)
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                Kaydet_ekmetraj1()
            ElseIf Tarifler.Enabled = False Then
                Topunun(9) = AxMSFlexGrid1.TopRow
                Kaydet_tarif()
            ElseIf Mukayeseli.Enabled = False Then
                Topunun(10) = AxMSFlexGrid1.TopRow
                Kaydet_mukinskes()
            ElseIf Goturubedelicmal.Enabled = False Then
                Topunun(11) = AxMSFlexGrid1.TopRow
            ElseIf Teklificmal.Enabled = False Then
                ' This page uses slot 13, while the comparison page uses slot 12.
                Topunun(13) = AxMSFlexGrid1.TopRow
            ElseIf Birimfiyatmukayeseli.Enabled = False Then
                Topunun(12) = AxMSFlexGrid1.TopRow
                Kaydet_mukinskesbirim()
            ElseIf GeneleOranlaBulMenu.Enabled = False Then
                Kaydet_ihal()
            ElseIf IslereOranlaBulMenu.Enabled = False Then
                Kaydet_ihalbrans()
            ElseIf GrubuOraniylaBulMenuI.Enabled = False Then
                Kaydet_ihalisgrub()
            End If
        End If
    End Sub
    Sub Kaydet_metraj()
        Dim rww As String, kesdosya As String
        Dim Karsiladeg As Boolean = False
        ' Nothing is saved unless Baglantinasil returns 3 or more; this exit also skips the path
        ' reset at the end.
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            ' Whether the comparison page is visible selects its own file pair, so the two
            ' measurement sets are kept apart.
            If Mukayeseli.Visible Then rww = "tesmuk.met" : kesdosya = "kestesmuk.met" Else rww = "tes.met" : kesdosya = "kestes.met"
            FileOpen(10, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & rww, OpenMode.Output, OpenAccess.Write)
            ' The selection spans columns 1 to Cols-2, leaving out fixed column 0 and the last
            ' column, and the whole text is written as one field.
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1
            Write(10, .Clip)
            FileClose(10)
            Dim sayi1%
            sayi1 = 0
            ' Reports any error from the text save, then clears Err so the later checks cover only
            ' the record files.
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            ' Both files use 1500-byte records; new content goes to a copy with the suffix "1",
            ' and the original is untouched until the swap below.
            FileOpen(11, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kesdosya, OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kesdosya & "1", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            ' Each row with a serial number uses four record slots: serial, item code with every
            ' space removed (a single space when empty), description, and a slot for column 11.
            ' E.g. the first such row fills records 1 to 3, its column 11 goes to record 4, and
            ' the next row starts at 5. Any value that differs from the old record at the same
            ' position sets Karsiladeg.
            For kze = 1 To .Rows - 1
                Dim msd$
                If Trim(.get_TextMatrix(kze, 1)) <> "" Then
                    Karsilasma = ""
                    sayi1 += 1 : If Not EOF(11) Then FileGet(11, Karsilasma, sayi1)
                    FilePut(12, Trim(.get_TextMatrix(kze, 1)), sayi1)
                    If Karsilasma <> Trim(.get_TextMatrix(kze, 1)) Then Karsiladeg = True
                    Karsilasma = ""
                    sayi1 += 1 : If Not EOF(11) Then FileGet(11, Karsilasma, sayi1)
                    msd = " "
                    If Trim(.get_TextMatrix(kze, 2)) <> "" Then
                        msd = "" : For i As Integer = 1 To Len(Trim(.get_TextMatrix(kze, 2))) : If Mid(Trim(.get_TextMatrix(kze, 2)), i, 1) <> " " Then msd = msd + Mid(Trim(.get_TextMatrix(kze, 2)), i, 1)
                        Next
                    End If
                    FilePut(12, msd, sayi1) : If Karsilasma <> msd Then Karsiladeg = True
                    Karsilasma = ""
                    sayi1 += 1 : If Not EOF(11) Then FileGet(11, Karsilasma, sayi1)
                    FilePut(12, Trim(.get_TextMatrix(kze, 3)), sayi1) : If Karsilasma <> Trim(.get_TextMatrix(kze, 3)) Then Karsiladeg = True
                    sayi1 += 1
                End If
                If Trim(.get_TextMatrix(kze, 11)) <> "" Then
                    Karsilasma = ""
                    If Not EOF(11) Then FileGet(11, Karsilasma, sayi1)
                    FilePut(12, Trim(.get_TextMatrix(kze, 11)), sayi1) : If Karsilasma <> Trim(.get_TextMatrix(kze, 11)) Then Karsiladeg = True
                End If
            Next
            ' An old file longer than the new content means rows were removed, which also counts
            ' as a change.
            If LOF(11) > CLng(sayi1) * 1500 Then Karsiladeg = True
            FileClose(11)
            FileClose(12)
            ' The swap happens only when no error was raised since the clear; otherwise the copy
            ' is deleted and the previous file stays.
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kesdosya)
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kesdosya & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kesdosya)
            Else
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kesdosya & "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' kesifguncel set here is what makes the comparison click handler refuse to open and
            ' ask for the summary pages to be refreshed.
            If Karsiladeg And bagyokdevam Then kesifguncel = True
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Saves the summary page and, when bagyokdevam is true, recomputes the total slots of the
    ''' 50-record icsonins.met file.
    ''' </summary>
    Sub Kaydet_Kesif()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        Dim rww As String, y As Integer
        With AxMSFlexGrid1
            If Mukayeseli.Visible Then rww = "purtesmuk.met" Else rww = "purtes.met"
            FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & rww, OpenMode.Output, OpenAccess.Write)
            ' Unlike Kaydet_metraj, this selection starts at column 0 and runs to the last column,
            ' and the text passes through Yazi_Sayi before writing.
            .Col = 0 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            Write(12, Yazi_Sayi(.Clip))
            FileClose(12)
            If bagyokdevam Then
                Dim tp As Double
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
                Err.Clear()
                ' icsonins.met holds 200-byte records, and records 1 to 50 are copied to
                ' icsonins1.met except the recomputed total slots. Where the old file has no more
                ' data, Karsilasma keeps its single space and that is written.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                kayitno = 1
                Do
                    Karsilasma = " "
                    If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                    ' On the normal page, record 3 gets the sum of column 7 over rows whose column
                    ' 8 reads "Götürü Bedel". Record 11 gets the same sum for "Birim Fiyat
                    ' Teklif". On the comparison page, record 19 gets the "Götürü Bedel" sum. Rows
                    ' with a non-numeric amount are skipped. E.g. lump-sum rows of 100 and 250 put
                    ' Yazi_Sayi(350) into record 3.
                    If kayitno = 3 And Mukayeseli.Visible = False Then
                        For y = 1 To .Rows - 1 : If .get_TextMatrix(y, 8) = "Götürü Bedel" And IsNumeric(.get_TextMatrix(y, 7)) Then tp = tp + (.get_TextMatrix(y, 7))
                        Next y
                        FilePut(24, Yazi_Sayi(tp), kayitno)
                    ElseIf kayitno = 11 And Mukayeseli.Visible = False Then
                        ' The reset keeps the record 3 total out of the record 11 sum.
                        tp = 0
                        For y = 1 To .Rows - 1 : If .get_TextMatrix(y, 8) = "Birim Fiyat Teklif" And IsNumeric(.get_TextMatrix(y, 7)) Then tp = tp + (.get_TextMatrix(y, 7))
                        Next y
                        FilePut(24, Yazi_Sayi(tp), kayitno)
                    ElseIf kayitno = 19 And Mukayeseli.Visible Then
                        For y = 1 To .Rows - 1 : If .get_TextMatrix(y, 8) = "Götürü Bedel" And IsNumeric(.get_TextMatrix(y, 7)) Then tp = tp + (.get_TextMatrix(y, 7))
                        Next y
                        FilePut(24, Yazi_Sayi(tp), kayitno)
                    Else
                        FilePut(24, Karsilasma, kayitno)
                    End If
                    kayitno += 1
                Loop While kayitno <= 50
                FileClose(23)
                FileClose(24)
                ' Same guarded swap as in Kaydet_metraj, but a failure leaves both files in place.
                If Err.Number = 0 Then
                    Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
                    Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
                End If
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            End If
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
End Class
