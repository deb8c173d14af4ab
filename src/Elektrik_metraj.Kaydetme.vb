' Saves grid pages of the form to files under each job's folder and builds a comparative
' unit-price summary from two saved pages. The Birimfiyatmukayeseli click handler first calls
' Sonkaydet to save the page being left. It then lays out AxMSFlexGrid1, pastes the first saved
' summary into it and the comparative one into AxMSFlexGrid4, merges the two by position number
' and adds total labels. Sonkaydet finds the current page from whichever page button is disabled
' and calls that page's save routine. Kaydet_metraj sets the shared kesifguncel flag, which blocks
' the comparison view until the summaries are refreshed.
Imports System.Data.SQLite
Imports System.Math
Imports System.Drawing.Printing
Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Birimfiyatmukayeseli_Click(sender As Object, e As EventArgs) Handles Birimfiyatmukayeseli.Click
        ' Saving runs before anything else, because the grid is cleared and refilled below. A set
        ' geridonus is cleared here and stops the handler, so the flag cancels one attempt only.
        Sonkaydet()
        If geridonus Then
            geridonus = False
            Return
        End If
        ' kesifguncel is set by Kaydet_metraj when the saved rows differ from the previous save.
        ' The view then does not open, and the two summary buttons are highlighted so the user
        ' knows to visit those pages.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' ve 'Teklif Fiyat İcmal' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Metrajicmalbir.BackColor = Color.Aqua
            Return
        End If
        Dugme_Kullan()
        ' For a "KULLANICI" computer, Agbag runs first, and a false bagyokdevam afterwards aborts
        ' the view.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Return
        End If
        ' From here on, any failing statement in layout, file reading or merging is skipped and
        ' the next one runs.
        On Error Resume Next
        Width = 1306
        panel1.Left = 1074
        panel2.Left = 1074
        Panel3.Left = 1074
        Panel4.Left = 969
        Panel5.Left = 1074
        TreeView1.Left = 537
        Label1.Left = 1083
        Calismakitap.Left = 1139
        Anasayfa.Left = 1139
        textBox1.Text = textBox1.Text + " /elektrik mukayeseli icmali(birim fiyat teklif)"
        Text1_yazibuyuk(textBox1, 0)
        ' Column 0 is a narrow fixed column. Columns 1–7 hold the first figures, 8–9 the second
        ' quantity and amount, and 10–11 the differences. There are 525 rows, so 524 data rows are
        ' available.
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
            ' Font size 10 or less gives 500 per row, and anything larger gives 600, overriding
            ' RowHeightMin.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .RowHeight(kze) = 600
                Next
            End If

            Dim Kayitkontrol As String
            Kayitkontrol = ""
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            ' Each Input overwrites Kayitkontrol, so only the last field read is kept. The Kaydet
            ' routines write a whole Clip as one field with Write. The text is pasted as a block
            ' starting at row 1, column 1.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkbir.met") <> "" Then
                FileOpen(59, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkbir.met", OpenMode.Input, OpenAccess.Read)
                Do Until EOF(59)
                    Input(59, Kayitkontrol)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(Kayitkontrol)
                FileClose(59)
            End If
            ' The double parentheses pass the grid as an expression. The callee can change its
            ' contents but cannot replace the form's reference.
            Man_birimfiyduzmuk((AxMSFlexGrid1))
            Kayitkontrol = ""
            AxMSFlexGrid4.Clear()
            ' The comparative file is loaded the same way, into the 9-column AxMSFlexGrid4.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkbirmuk.met") <> "" Then
                FileOpen(59, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkbirmuk.met", OpenMode.Input, OpenAccess.Read)
                Do Until EOF(59)
                    Input(59, Kayitkontrol)
                Loop
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Sayi_Yazi(Kayitkontrol)
                FileClose(59)
            End If
            Dim ILKSERINO As Integer
            ILKSERINO = 0
            Dim satirsay, satirsay2 As Integer
            ' ILKSERINO takes the serial from each numeric cell in column 1 of AxMSFlexGrid1, so
            ' it ends as the last serial number there. Each AxMSFlexGrid4 row with a position is
            ' matched to the first AxMSFlexGrid1 row with the same trimmed position, and its
            ' quantity and amount go to columns 8 and 9. For example, a matching row with quantity
            ' 10 and amount 500 fills 10 and 500 there. Blanking the serial and position marks the
            ' row as used, so the next loop skips it.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If IsNumeric(.TextMatrix(kze, 1)) Then ILKSERINO = Val(.TextMatrix(kze, 1))
                For satirsay = 1 To .Rows - 1
                    If Trim(AxMSFlexGrid4.TextMatrix(kze, 2)) <> "" And Trim(.TextMatrix(satirsay, 2)) = Trim(AxMSFlexGrid4.TextMatrix(kze, 2)) Then
                        .TextMatrix(satirsay, 8) = AxMSFlexGrid4.TextMatrix(kze, 4)
                        .TextMatrix(satirsay, 9) = AxMSFlexGrid4.TextMatrix(kze, 7)
                        AxMSFlexGrid4.TextMatrix(kze, 1) = ""
                        AxMSFlexGrid4.TextMatrix(kze, 2) = ""
                        Exit For
                    End If
                Next
            Next
            ' Scanning upward, this stops at the last row that has a unit price or a first amount.
            ' If no row has either, the loop ends with satirsay2 = 0 and appended rows start at
            ' row 1.
            For satirsay2 = .Rows - 1 To 1 Step -1
                If Trim(.TextMatrix(satirsay2, 6)) <> "" Or Trim(.TextMatrix(satirsay2, 7)) <> "" Then Exit For
            Next
            ' Rows still holding both a serial and a position had no match, and they are appended
            ' as second-only items. Their quantity and amount go to columns 8 and 9, leaving 4 and
            ' 7 empty, and they are numbered on from ILKSERINO. For example, with the last row at
            ' 40 and serial 38, two such rows become rows 41 and 42 with serials 39 and 40.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.TextMatrix(kze, 1)) <> "" And Trim(AxMSFlexGrid4.TextMatrix(kze, 2)) <> "" Then
                    satirsay2 = satirsay2 + 1
                    ILKSERINO = ILKSERINO + 1
                    .TextMatrix(satirsay2, 1) = ILKSERINO.ToString
                    .TextMatrix(satirsay2, 2) = AxMSFlexGrid4.TextMatrix(kze, 2)
                    .TextMatrix(satirsay2, 3) = AxMSFlexGrid4.TextMatrix(kze, 3)
                    .TextMatrix(satirsay2, 8) = AxMSFlexGrid4.TextMatrix(kze, 4)
                    .TextMatrix(satirsay2, 5) = AxMSFlexGrid4.TextMatrix(kze, 5)
                    .TextMatrix(satirsay2, 6) = AxMSFlexGrid4.TextMatrix(kze, 6)
                    .TextMatrix(satirsay2, 9) = AxMSFlexGrid4.TextMatrix(kze, 7)
                    AxMSFlexGrid4.TextMatrix(kze, 1) = ""
                    AxMSFlexGrid4.TextMatrix(kze, 2) = ""
                End If
            Next
            ' The labels sit in the row after the last item, left of the amount columns 7, 9 and
            ' 11. Mukayesehesap runs only after the merge and these labels are in place.
            .TextMatrix(satirsay2 + 1, 6) = "GENEL TOPLAM="
            .TextMatrix(satirsay2 + 1, 8) = "GENEL TOPLAM="
            .TextMatrix(satirsay2 + 1, 10) = "GENEL TOPLAM="
            Mukayesehesap(AxMSFlexGrid1)
            .Visible = True
            ' Topunun(12) is stored by Sonkaydet when this view is left, so the scroll position
            ' comes back.
            If Topunun(12) > 0 Then
                .TopRow = Topunun(12)
            Else
                .TopRow = 1
            End If
        End With
        ' The disabled state of this button is what Sonkaydet checks to know this page is open and
        ' to save it with Kaydet_mukinskesbirim.
        Birimfiyatmukayeseli.Enabled = False
        Birimfiyatmukayeseli.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub

    Sub Sonkaydet()
        ' Nothing is saved unless automatic saving is checked. The page buttons are checked in a
        ' fixed order and the first disabled one decides. Each page stores its TopRow in its own
        ' Topunun slot; note that 12 belongs to the unit-price comparison and 13 to Teklificmal.
        ' Pursantaj, Goturubedelicmal and Teklificmal only record the scroll position. The
        ' metraj-style pages first run Man_hataduzelt, Metraj_hesaptt on columns 4, 8, 9 and 10,
        ' and Metraj_topla before saving.
        If OtamatikKaydetmeMenu.Checked = True Then
            If Metraj.Enabled = False Then
                Topunun(0) = AxMSFlexGrid1.TopRow
                Man_hataduzelt((AxMSFlexGrid1))
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla((AxMSFlexGrid1))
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
                Man_hataduzelt((AxMSFlexGrid1))
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla((AxMSFlexGrid1))
                Kaydet_form()
            ElseIf Ekmetraj1.Enabled = False Then
                Topunun(8) = AxMSFlexGrid1.TopRow
                Man_hataduzelt((AxMSFlexGrid1))
                Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Metraj_topla((AxMSFlexGrid1))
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
                Topunun(13) = AxMSFlexGrid1.TopRow
            ElseIf Birimfiyatmukayeseli.Enabled = False Then
                Topunun(12) = AxMSFlexGrid1.TopRow
                Kaydet_mukinskesbirim()
            Else
                ' When no page button is disabled, the three tender menu items decide instead, and
                ' no scroll position is stored.
                If GeneleOranlaBulMenu.Enabled = False Then
                    Kaydet_ihal()
                ElseIf IslereOranlaBulMenu.Enabled = False Then
                    Kaydet_ihalbrans()
                ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                    Kaydet_ihalisgrub()
                End If
            End If
        End If
    End Sub
    Sub Kaydet_metraj()
        Dim Karsiladeg As Boolean = False
        ' Returning here also skips the reset of galrotiadosyayolu at the end.
        If Baglantinasil() < 3 Then Return
        On Error Resume Next
        With AxMSFlexGrid1
            Dim kayitsirasi, satirsay As Integer
            Dim Dosyadi1, Dosyadi2 As String
            ' When Mukayeseli is visible, the comparative ("muk") pair of files is written
            ' instead.
            If Mukayeseli.Visible Then
                Dosyadi1 = "elkmuk.met"
                Dosyadi2 = "keselkmuk.met"
            Else
                Dosyadi1 = "elk.met"
                Dosyadi2 = "keselk.met"
            End If
            ' The text file is overwritten with one Write of rows 1 to the last and columns 1 to
            ' Cols-2, so the last column is not included.
            FileOpen(39, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi1, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            Write(39, .Clip)
            FileClose(39)
            kayitsirasi = 0
            ' The old file is read while a new one is written beside it with the suffix "1". Only
            ' after both are closed, and when no step failed, is the old one deleted and the new
            ' one renamed into its place.
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            ' Both files use 1500-byte records. Each row with a serial takes a group of four
            ' records: the serial, the position without spaces, the description, and a slot for
            ' column 11. Each new record is compared with the old record of the same number. Once
            ' the old file has reached its end, Karsilasma stays empty, so any non-empty new value
            ' counts as a change.
            FileOpen(41, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2, OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            FileOpen(42, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2 & "1", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            For satirsay = 1 To .Rows - 1
                If Trim(.TextMatrix(satirsay, 1)) <> "" Then
                    Karsilasma = ""
                    kayitsirasi = kayitsirasi + 1
                    If Not EOF(41) Then FileGet(41, Karsilasma, kayitsirasi)
                    FilePut(42, Trim(.TextMatrix(satirsay, 1)), kayitsirasi)
                    If Karsilasma <> Trim(.TextMatrix(satirsay, 1)) Then Karsiladeg = True
                    Karsilasma = ""
                    kayitsirasi = kayitsirasi + 1
                    If Not EOF(41) Then FileGet(41, Karsilasma, kayitsirasi)
                    ' An empty position is stored as a single space. Otherwise every space is
                    ' removed, so "15.140 / 1A" becomes "15.140/1A".
                    Dim Poskon As String = " "
                    If Trim(.TextMatrix(satirsay, 2)) <> "" Then
                        Poskon = ""
                        For kontroll As Integer = 1 To Len(Trim(.TextMatrix(satirsay, 2)))
                            If Mid(Trim(.TextMatrix(satirsay, 2)), kontroll, 1) <> " " Then
                                Poskon = Poskon + Mid(Trim(.TextMatrix(satirsay, 2)), kontroll, 1)
                            End If
                        Next
                    End If
                    FilePut(42, Poskon, kayitsirasi)

                    If Karsilasma <> Poskon Then Karsiladeg = True
                    Karsilasma = ""
                    kayitsirasi = kayitsirasi + 1
                    If Not EOF(41) Then FileGet(41, Karsilasma, kayitsirasi)
                    FilePut(42, Trim(.TextMatrix(satirsay, 3)), kayitsirasi)
                    If Karsilasma <> Trim(.TextMatrix(satirsay, 3)) Then Karsiladeg = True
                    kayitsirasi = kayitsirasi + 1
                End If
                ' The fourth record of a group is written only when column 11 has text.
                If Trim(.TextMatrix(satirsay, 11)) <> "" Then
                    Karsilasma = ""
                    If Not EOF(41) Then FileGet(41, Karsilasma, kayitsirasi)
                    FilePut(42, Trim(.TextMatrix(satirsay, 11)), kayitsirasi)
                    If Karsilasma <> Trim(.TextMatrix(satirsay, 11)) Then Karsiladeg = True
                End If
            Next satirsay
            ' Records left in the old file beyond the last one written mean rows were removed.
            If LOF(41) > CLng(kayitsirasi) * 1500 Then Karsiladeg = True
            FileClose(41)
            FileClose(42)
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2)
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2 & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2)
            Else
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2 & "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' The flag is raised only while bagyokdevam holds. It is what stops the comparison
            ' view at the top of the click handler.
            If Karsiladeg = True And bagyokdevam = True Then kesifguncel = True
        End With
        ' The path is reset to galrotiadosya1 after every completed save.
        galrotiadosyayolu = galrotiadosya1
    End Sub
    Sub Kaydet_Kesif()
        If Baglantinasil() < 3 Then Return
        On Error Resume Next
        With AxMSFlexGrid1
            Dim sonrkci As Integer
            Dim toplam As Double
            Dim Dosyadi2 As String
            If Mukayeseli.Visible Then
                Dosyadi2 = "purelkmuk.met"
            Else
                Dosyadi2 = "purelk.met"
            End If
            ' Unlike Kaydet_metraj, this write starts at column 0 and runs to the last column, and
            ' the text passes through Yazi_Sayi.
            FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2, OpenMode.Output, OpenAccess.Write)
            .Col = 0
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(40, Yazi_Sayi(.Clip))
            FileClose(40)
            If bagyokdevam = True Then
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
                Err.Clear()
                ' icsonins.met is rebuilt as 50 records of 200 bytes, copying the old value into
                ' each slot except the summary slots. Karsilasma starts as a space, so slots
                ' missing from a shorter old file are written as a single space.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                kayitno = 1
                Do
                    Karsilasma = " "
                    If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                    ' On the normal page, record 5 gets the sum of column 7 over rows marked
                    ' "Götürü Bedel" in column 8. Record 13 resets the sum and totals the "Birim
                    ' Fiyat Teklif" rows. On the comparative page, only record 20 is computed,
                    ' from the "Götürü Bedel" rows. Non-numeric amounts are skipped; for example,
                    ' 1200 and 800 give 2000.
                    If kayitno = 5 And Mukayeseli.Visible = False Then
                        For sonrkci = 1 To .Rows - 1
                            If (.TextMatrix(sonrkci, 8)) = "Götürü Bedel" And IsNumeric(.TextMatrix(sonrkci, 7)) Then toplam = toplam + CDbl(.TextMatrix(sonrkci, 7))
                        Next sonrkci
                        FilePut(24, Yazi_Sayi(toplam), kayitno)
                    ElseIf kayitno = 13 And Mukayeseli.Visible = False Then
                        toplam = 0
                        For sonrkci = 1 To .Rows - 1
                            If (.TextMatrix(sonrkci, 8)) = "Birim Fiyat Teklif" And IsNumeric(.TextMatrix(sonrkci, 7)) Then toplam = toplam + CDbl(.TextMatrix(sonrkci, 7))
                        Next sonrkci
                        FilePut(24, Yazi_Sayi(toplam), kayitno)
                    ElseIf kayitno = 20 And Mukayeseli.Visible = True Then
                        For sonrkci = 1 To .Rows - 1
                            If (.TextMatrix(sonrkci, 8)) = "Götürü Bedel" And IsNumeric(.TextMatrix(sonrkci, 7)) Then toplam = toplam + CDbl(.TextMatrix(sonrkci, 7))
                        Next sonrkci
                        FilePut(24, Yazi_Sayi(toplam), kayitno)
                    Else
                        FilePut(24, Karsilasma, kayitno)
                    End If
                    kayitno = kayitno + 1
                Loop While kayitno <= 50
                FileClose(23)
                FileClose(24)
                ' The old file is replaced only when no step has raised an error.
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
