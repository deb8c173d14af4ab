' Builds and saves the pages of a bill-of-quantities style estimate shown in AxMSFlexGrid1, with
' data kept as text and fixed-record files under a per-job folder. The button-disabled state
' identifies the active page: Sonkaydet reads it to pick the right save routine and to remember
' the scroll row in Topunun. Birimfiyatmukayeseli_Click first saves the current page, then merges
' two unit-price files into a twelve-column comparison grid, using AxMSFlexGrid4 as a staging
' grid. Kaydet_metraj rewrites the quantity page and its record file, and sets kesifguncel when
' records changed, which later blocks the comparison page until the summary pages are revisited.
' Kaydet_Kesif saves the summary page and refreshes selected totals in icsonins.met.
Imports AxMSFlexGridLib
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the unit-price comparison page: column 4 and 7 hold the first quantity and amount, 8
    ''' and 9 the second, and 10 and 11 the difference columns filled by Mukayesehesap.
    ''' </summary>
    Private Sub Birimfiyatmukayeseli_Click(sender As Object, e As EventArgs) Handles Birimfiyatmukayeseli.Click

        ' Saving first lets Kaydet_metraj raise kesifguncel for edits made on the page being left,
        ' so the check below sees them.
        Sonkaydet()

        ' A pending geridonus request is consumed here so the next click proceeds normally.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        ' kesifguncel means metraj records changed since the summaries were built; the page stays
        ' closed and the two summary buttons are highlighted until they are visited.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' ve 'Teklif Fiyat İcmal' sayfasına giriş yaparak güncellemiş olacaksınız. ",
                        MsgBoxStyle.Critical, "Uyarı")

            Metrajicmali.BackColor = Color.Aqua
            Metrajicmalbir.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            ' Agbag clears bagyokdevam when the page must not open, and in that case nothing is
            ' laid out.
            If bagyokdevam = False Then Exit Sub
        End If

        ' From here on any failure, such as a missing or malformed file, is skipped and the layout
        ' continues with whatever was loaded.
        On Error Resume Next

        Dim L As Integer
        Dim Sayfano, Sayac As Integer
        Dim Txt1 As TextBox
        Dim A As AxMSFlexGrid

        Me.Width = 1306
        Panel1.Left = 1073
        Panel2.Left = 1073
        Panel3.Left = 1073
        Panel4.Left = 969
        Panel5.Left = 1073

        TreeView1.Left = 536
        Label1.Left = 1087
        Calismakitap.Left = 1126
        Anasayfa.Left = 1126


        Txt1 = Me.textBox1
        With Txt1
            .Text = .Text & " /" & "tefriş-peyzaj mukayeseli icmali(birim fiyat teklif)"
        End With
        Call Text1_yazibuyuk(textBox1, False)

        A = Me.AxMSFlexGrid1
        With A
            .Clear()
            ' Twelve columns: column 0 is a 10-twip spacer, and columns 1 to 11 carry the headers
            ' set below.
            .Cols = 12
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .FixedCols = 1
            .FixedRows = 1

            .set_TextMatrix(0, 1, "S.No")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                  İŞİN TANIMI")
            .set_TextMatrix(0, 4, "1.MİKTAR")
            .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "BİRİM FİYAT")
            .set_TextMatrix(0, 7, "1.TUTAR")

            .set_TextMatrix(0, 8, "2.MİKTAR")
            .set_TextMatrix(0, 9, "2.TUTAR")

            .set_TextMatrix(0, 10, "FARK MİK")
            .set_TextMatrix(0, 11, "FARK TUTAR")

            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 500
            .set_RowHeight(0, 400)
            .set_ColWidth(0, 10)

            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1400)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3050)
            .set_ColAlignment(3, 1)

            .set_ColWidth(4, 1430)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 650)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1450)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1450)
            .set_ColAlignment(7, 4)

            .set_ColWidth(8, 1440)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 1450)
            .set_ColAlignment(9, 4)

            .set_ColWidth(10, 1450)
            .set_ColAlignment(10, 4)
            .set_ColWidth(11, 1450)
            .set_ColAlignment(11, 4)

            ' Data rows follow the font size of TextBox5, 500 twips up to size 10 and 600 above
            ' it; row 0 keeps its 400.
            If TextBox5.Font.Size <= 10 Then
                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 500)
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To .Rows - 1
                    .set_RowHeight(kze, 600)
                Next
            End If


            Dim Metin As String = ""
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9

            ' The first price list is read straight into AxMSFlexGrid1; if the file is absent the
            ' grid stays empty apart from headers.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrisbir.met", FileAttribute.Normal) <> "" Then
                FileOpen(63, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrisbir.met", OpenMode.Input, OpenAccess.Read)
                ' Each Input overwrites Metin, so the field read last is the one pasted into the
                ' grid.
                Do While Not EOF(63)
                    Input(63, Metin)
                Loop

                ' Selecting from cell (1,1) to the last cell makes the Clip assignment paste the
                ' tab and line separated text across that whole block.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(Metin)
                FileClose(63)
            End If

            Call Man_birimfiyduzmuk(AxMSFlexGrid1)

            Metin = ""
            AxMSFlexGrid4.Clear()
            ' The second price list goes into the staging grid AxMSFlexGrid4 (nine columns) so it
            ' can be matched row by row instead of pasted.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrisbirmuk.met", FileAttribute.Normal) <> "" Then
                FileOpen(63, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrisbirmuk.met", OpenMode.Input, OpenAccess.Read)
                Do While Not EOF(63)
                    Input(63, Metin)
                Loop

                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Sayi_Yazi(Metin)
                FileClose(63)
            End If

            ' Besides matching, this loop tracks Sayfano as the last numeric S.No found in
            ' AxMSFlexGrid1 over the same row range, so appended rows continue that numbering.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If IsNumeric(.get_TextMatrix(kze, 1)) = True Then
                    Sayfano = Val(.get_TextMatrix(kze, 1))
                End If

                For Sayac = 1 To .Rows - 1
                    ' Rows are paired on trimmed POZ NO, and only the first grid row with that
                    ' code receives the second quantity and amount.
                    If Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) <> "" And Trim(.get_TextMatrix(Sayac, 2)) = Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) Then
                        .set_TextMatrix(Sayac, 8, AxMSFlexGrid4.get_TextMatrix(kze, 4))
                        .set_TextMatrix(Sayac, 9, AxMSFlexGrid4.get_TextMatrix(kze, 7))

                        ' Blanking S.No and POZ NO in the staging row marks it consumed so the
                        ' append loop below skips it.
                        AxMSFlexGrid4.set_TextMatrix(kze, 1, "")
                        AxMSFlexGrid4.set_TextMatrix(kze, 2, "")

                        Exit For

                    End If
                Next
            Next

            ' L ends on the last row that has a unit price or first amount; if no row has either,
            ' the loop leaves L at 0 and appending starts at row 1.
            For L = .Rows - 1 To 1 Step -1
                If Trim(.get_TextMatrix(L, 6)) <> "" Or Trim(.get_TextMatrix(L, 7)) <> "" Then Exit For
            Next


            ' Staging rows still carrying both S.No and POZ NO exist only in the second list; they
            ' are appended with blank first quantity and amount. Example: last S.No 12 and two
            ' leftovers give rows numbered 13 and 14.
            For kze = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.get_TextMatrix(kze, 1)) <> "" And Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) <> "" Then
                    L = L + 1
                    Sayfano = Sayfano + 1
                    .set_TextMatrix(L, 1, Sayfano.ToString)
                    .set_TextMatrix(L, 2, AxMSFlexGrid4.get_TextMatrix(kze, 2))
                    .set_TextMatrix(L, 3, AxMSFlexGrid4.get_TextMatrix(kze, 3))

                    .set_TextMatrix(L, 8, AxMSFlexGrid4.get_TextMatrix(kze, 4))

                    .set_TextMatrix(L, 5, AxMSFlexGrid4.get_TextMatrix(kze, 5))
                    .set_TextMatrix(L, 6, AxMSFlexGrid4.get_TextMatrix(kze, 6))

                    .set_TextMatrix(L, 9, AxMSFlexGrid4.get_TextMatrix(kze, 7))

                    AxMSFlexGrid4.set_TextMatrix(kze, 1, "")
                    AxMSFlexGrid4.set_TextMatrix(kze, 2, "")

                End If
            Next
            ' The totals label is placed one row below the last data row, in the label column of
            ' each amount pair.
            .set_TextMatrix(L + 1, 6, "GENEL TOPLAM=")
            .set_TextMatrix(L + 1, 8, "GENEL TOPLAM=")
            .set_TextMatrix(L + 1, 10, "GENEL TOPLAM=")

            Call Mukayesehesap(AxMSFlexGrid1)



            .Visible = True
            ' Topunun(12) is the scroll row Sonkaydet stored when this page was last left; 0 or
            ' less falls back to the first row.
            If Topunun(12) > 0 Then
                .TopRow = Topunun(12)
            Else
                .TopRow = 1
            End If
        End With

        A = Nothing

        ' Disabling this button is what marks the comparison page as active for Sonkaydet, and
        ' paging and position tools are turned off while it shows.
        Birimfiyatmukayeseli.Enabled = False
        Birimfiyatmukayeseli.BackColor = Color.LightGray
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False
        toolgerial.Enabled = False
        toolilerigit.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs only when automatic saving is checked, and saves the single page whose button is
    ''' disabled.
    ''' </summary>
    Sub Sonkaydet()
        If OtamatikKaydetmeMenu.Checked = True Then
            ' The ElseIf chain is checked in order, so if more than one button were disabled, only
            ' the first one listed is saved.
            If Metraj.Enabled = False Then
                Topunun(0) = AxMSFlexGrid1.TopRow
                Call Man_hataduzelt(AxMSFlexGrid1)
                ' Quantity-type pages are corrected and recomputed (columns 4, 8, 9, 10) and
                ' totalled before writing, so the saved text matches the shown totals.
                Call Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)
                Call Kaydet_metraj()

            ElseIf Metrajicmali.Enabled = False Then
                Topunun(1) = AxMSFlexGrid1.TopRow
                Call Kaydet_Kesif()
            ElseIf Metrajicmalbir.Enabled = False Then
                Topunun(2) = AxMSFlexGrid1.TopRow
                Call Kaydet2_Kesif()
            ElseIf Pursantaj.Enabled = False Then
                ' Pursantaj, Goturubedelicmal and Teklificmal only record their scroll row;
                ' nothing is written to disk for them.
                Topunun(3) = AxMSFlexGrid1.TopRow
            ElseIf Mahal1.Enabled = False Then
                Topunun(4) = AxMSFlexGrid1.TopRow
                Call Kaydet_mahal()
            ElseIf Mahal2.Enabled = False Then
                Topunun(5) = AxMSFlexGrid1.TopRow
                Call Kaydet_mahal2()
            ElseIf Mahal3.Enabled = False Then
                Topunun(6) = AxMSFlexGrid1.TopRow
                Call Kaydet_mahal3()
            ElseIf Metrajform.Enabled = False Then
                Topunun(7) = AxMSFlexGrid1.TopRow
                Call Man_hataduzelt(AxMSFlexGrid1)
                Call Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)
                Call Kaydet_form()
            ElseIf Ekmetraj1.Enabled = False Then
                Topunun(8) = AxMSFlexGrid1.TopRow
                Call Man_hataduzelt(AxMSFlexGrid1)
                Call Metraj_hesaptt(AxMSFlexGrid1, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)
                Call Kaydet_ekmetraj1()
            ElseIf Tarifler.Enabled = False Then
                Topunun(9) = AxMSFlexGrid1.TopRow
                Call Kaydet_tarif()
            ElseIf Mukayeseli.Enabled = False Then
                Topunun(10) = AxMSFlexGrid1.TopRow
                Call Kaydet_mukinskes()
            ElseIf Goturubedelicmal.Enabled = False Then
                Topunun(11) = AxMSFlexGrid1.TopRow

            ElseIf Teklificmal.Enabled = False Then
                Topunun(13) = AxMSFlexGrid1.TopRow

            ElseIf Birimfiyatmukayeseli.Enabled = False Then
                Topunun(12) = AxMSFlexGrid1.TopRow
                Call Kaydet_mukinskesbirim()

            ElseIf GeneleOranlaBulMenu.Enabled = False Then
                ' The three ratio pages are saved without storing a scroll row.
                Call Kaydet_ihal()
            ElseIf IslereOranlaBulMenu.Enabled = False Then
                Call Kaydet_ihalbrans()
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                Call Kaydet_ihalisgrub()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the quantity grid as text and rebuilds a fixed-length record file by writing to a
    ''' temporary copy and swapping it in, comparing each record with the old file to set
    ''' kesifguncel.
    ''' </summary>
    Sub Kaydet_metraj()

        Dim Kayitno As Integer
        Dim Data1 As Integer
        Dim Data2 As String
        Dim Metraj As Object
        Dim L As Integer
        Dim A As AxMSFlexGrid
        Dim Dosyayris, Dosyaris As String
        Dim Kontrol As Boolean = False
        ' Nothing is saved unless Baglantinasil returns 3 or more.
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        A = Me.AxMSFlexGrid1

        ' The comparative page has its own pair of files, so both pages can be saved without
        ' overwriting each other.
        If Mukayeseli.Visible = True Then
            Dosyaris = "rismuk.met"
            Dosyayris = "kesrismuk.met"
        Else
            Dosyaris = "ris.met"
            Dosyayris = "kesris.met"
        End If
        FileOpen(61, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyaris, OpenMode.Output, OpenAccess.Write)
        With A
            .Col = 1
            .Row = 1
            ' The selection stops at Cols - 2, so the last grid column is left out of the text
            ' file.
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            Metraj = .Clip
        End With
        Write(61, Metraj)
        FileClose(61)

#If Not DemoSurum Then
        Kayitno = 0
        ' A failure in the text save is reported here and cleared, so the swap test further down
        ' reflects only the record-file work.
        If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        ' Both files use 1500-byte records; the old file is only read for comparison and the file
        ' with suffix 1 receives the new content.
        FileOpen(62, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyayris, OpenMode.Random, OpenAccess.ReadWrite, , 1500)
        FileOpen(63, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyayris & "1", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
        For Data1 = 1 To A.Rows - 1
            If Trim(A.get_TextMatrix(Data1, 1)) <> "" Then
                ' Karsilasma is cleared before every read so that a record beyond the old file's
                ' end compares as empty and counts as a change when the new value is not empty.
                Karsilasma = ""
                Kayitno = Kayitno + 1
                If EOF(62) = False Then FileGet(62, Karsilasma, Kayitno)
                FilePut(63, Trim(A.get_TextMatrix(Data1, 1)), Kayitno)
                If Karsilasma <> Trim(A.get_TextMatrix(Data1, 1)) Then
                    Kontrol = True
                End If
                Karsilasma = ""
                Kayitno = Kayitno + 1
                If EOF(62) = False Then FileGet(62, Karsilasma, Kayitno)
                ' POZ NO is stored with every space removed, so "A 12 B" becomes "A12B"; an empty
                ' code is stored as a single space.
                Data2 = " "
                If Trim(A.get_TextMatrix(Data1, 2)) <> "" Then
                    Data2 = ""
                    For L = 1 To Len(Trim(A.get_TextMatrix(Data1, 2)))
                        If Mid(Trim(A.get_TextMatrix(Data1, 2)), L, 1) <> " " Then
                            Data2 = Data2 & Mid(Trim(A.get_TextMatrix(Data1, 2)), L, 1)
                        End If
                    Next
                End If
                FilePut(63, Data2, Kayitno)
                If Karsilasma <> Data2 Then
                    Kontrol = True
                End If
                Karsilasma = ""
                Kayitno = Kayitno + 1
                If EOF(62) = False Then FileGet(62, Karsilasma, Kayitno)
                FilePut(63, Trim(A.get_TextMatrix(Data1, 3)), Kayitno)
                If Karsilasma <> Trim(A.get_TextMatrix(Data1, 3)) Then
                    Kontrol = True
                End If
                ' Each row with an S.No uses four slots: S.No, POZ NO, description, and a fourth
                ' slot left for column 11.
                Kayitno = Kayitno + 1
            End If
            ' Column 11 is written to the slot Kayitno currently points at, which is the fourth
            ' slot of the latest block that had an S.No.
            If Trim(A.get_TextMatrix(Data1, 11)) <> "" Then
                Karsilasma = ""
                If EOF(62) = False Then FileGet(62, Karsilasma, Kayitno)
                FilePut(63, Trim(A.get_TextMatrix(Data1, 11)), Kayitno)
                If Karsilasma <> Trim(A.get_TextMatrix(Data1, 11)) Then
                    Kontrol = True
                End If
            End If
        Next Data1
        ' A longer old file means records were removed. Example: two blocks end with Kayitno 8, so
        ' an old file over 12000 bytes counts as changed.
        If LOF(62) > CLng(Kayitno) * 1500 Then Kontrol = True
        FileClose(62)
        FileClose(63)
        ' The old file is replaced only when no error occurred; otherwise the temporary copy is
        ' deleted and the old records stay as they were.
        If Err.Number = 0 Then
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyayris)
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyayris & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyayris)
        Else
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyayris & "1")
        End If
        If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        ' kesifguncel is set only while bagyokdevam is true; the comparison page checks it before
        ' opening.
        If Kontrol = True And bagyokdevam = True Then kesifguncel = True
#End If
        A = Nothing

        ' The save path is reset to galrotiadosya1 after every call, so a temporary folder change
        ' applies to one save only.
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Saves the summary grid as text and refreshes selected totals in the 50-record icsonins.met,
    ''' again through a temporary copy that replaces the original.
    ''' </summary>
    Sub Kaydet_Kesif()
        Dim Data1 As Integer
        Dim Metraj As Object
        Dim A As AxMSFlexGrid
        Dim Dosyaisin As String
        Dim Toplari As Double
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next

        A = Me.AxMSFlexGrid1

        If Mukayeseli.Visible = True Then
            Dosyaisin = "purrismuk.met"
        Else
            Dosyaisin = "purris.met"
        End If
        FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyaisin, OpenMode.Output, OpenAccess.Write)
        With A
            ' Unlike the quantity save, the selection starts at column 0 and runs to the last
            ' column.
            .Col = 0
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Metraj = .Clip
        End With
        Write(64, Yazi_Sayi(Metraj))
        FileClose(64)
        If bagyokdevam = True Then

            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            ' Records here are 200 bytes; all 50 are copied in order, and only the record numbers
            ' handled below are recomputed.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            kayitno = 1
            Do
                ' A single space is the default value, so records missing from the old file are
                ' written as a space.
                Karsilasma = " "
                If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                ' Record 7, used only on the non-comparative page, holds the sum of column 7 over
                ' rows tagged "Götürü Bedel" in column 8. Example: amounts 1500 and 2500 give
                ' 4000.
                If kayitno = 7 And Mukayeseli.Visible = False Then
                    For Data1 = 1 To A.Rows - 1
                        If A.get_TextMatrix(Data1, 8) = "Götürü Bedel" And IsNumeric(A.get_TextMatrix(Data1, 7)) = True Then
                            Toplari = Toplari + A.get_TextMatrix(Data1, 7)
                        End If
                    Next
                    FilePut(24, Yazi_Sayi(Toplari), kayitno)
                ElseIf kayitno = 15 And Mukayeseli.Visible = False Then
                    ' The sum is reset here so record 15 counts only "Birim Fiyat Teklif" rows.
                    Toplari = 0
                    For Data1 = 1 To A.Rows - 1
                        If A.get_TextMatrix(Data1, 8) = "Birim Fiyat Teklif" And IsNumeric(A.get_TextMatrix(Data1, 7)) = True Then
                            Toplari = Toplari + A.get_TextMatrix(Data1, 7)
                        End If
                    Next
                    FilePut(24, Yazi_Sayi(Toplari), kayitno)
                ElseIf kayitno = 21 And Mukayeseli.Visible = True Then
                    For Data1 = 1 To A.Rows - 1
                        If A.get_TextMatrix(Data1, 8) = "Götürü Bedel" And IsNumeric(A.get_TextMatrix(Data1, 7)) = True Then
                            Toplari = Toplari + A.get_TextMatrix(Data1, 7)
                        End If
                    Next
                    FilePut(24, Yazi_Sayi(Toplari), kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            FileClose(23)
            FileClose(24)
            ' The old summary file is replaced only if every step since the error was cleared
            ' succeeded.
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End If
        A = Nothing
        galrotiadosyayolu = galrotiadosya1
    End Sub

End Class
