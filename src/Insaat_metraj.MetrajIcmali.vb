' Two click handlers rebuild the main grid, AxMSFlexGrid1, into one of two views of the same job
' folder. One view is a quantity take-off sheet loaded as a single block of clip text. The other
' is a cost summary assembled from a random-access record file, a price file and a transport file.
' Both handlers first call Sonkaydet and stop if it leaves geridonus set, then call Dugme_Kullan
' and, in KULLANICI mode, Agbag. Both also reset the undo and redo arrays, resize the form and
' shift its panels, and disable their own button. When Mukayeseli is visible, each file name
' switches to its "muk" variant if that file exists, and the summary merges rows that share a poz
' number, using grid column 0 as the record of pozes approved for merging.
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    '*******************************************************************************************

    Private Sub Metraj_Click(sender As Object, e As EventArgs) Handles Metraj.Click

        Sonkaydet()
        ' When Sonkaydet leaves geridonus True, the flag is reset here before leaving, so the next
        ' click is not blocked by it.
        If geridonus = True Then geridonus = False : Exit Sub

        Dugme_Kullan()

        ' The colon makes the Exit test part of the single-line If, so bagyokdevam is only checked
        ' in KULLANICI mode and other modes continue regardless of its value.
        If bilgisayar_sec = "KULLANICI" Then Call Agbag() : If bagyokdevam = False Then Exit Sub

        ' Each undo and redo array is recreated with two slots and both counters are set to -1, so
        ' no step recorded on the previous view can be replayed onto this grid.
        Geri_Al_Yazi = New String(1) {} : Geri_Al_Row = New Integer(1) {} : Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {} : Al_Col = New Integer(1) {} : Top_R = New Integer(1) {}
        Geri_Al_Sayac = -1 : ileri_Sayac = -1

        ' From here, a runtime error, such as a failed file read or an out-of-range cell, stops
        ' the load and is shown in a message.
        Try
        ' Width and positions are fixed for this view; the cost summary view uses a form 30 pixels
        ' wider and moves each of these controls 30 pixels right.
        Me.Width = 1060
        Panel1.Left = 828
        Panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        With TextBox1
            ' The suffix is appended to the text already in the box rather than replacing it.
            .Text = .Text + " /inşaat metraj cetveli"
        End With

        Call Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1
            .Clear()
            ' Column 0 is a fixed column and columns 1 to 12 carry the headers set below; 4300
            ' rows is the limit on how many take-off lines the loaded text can fill.
            .Cols = 13
            .Rows = 4300
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "AD.")
            .set_TextMatrix(0, 5, "BEN")
            .set_TextMatrix(0, 6, "EN")
            .set_TextMatrix(0, 7, "BOY")
            .set_TextMatrix(0, 8, "YÜK")
            .set_TextMatrix(0, 9, "MİNHA")
            .set_TextMatrix(0, 10, "TUTAR")
            .set_TextMatrix(0, 11, "TOPLAM")
            .set_TextMatrix(0, 12, "SATIR")

            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .set_RowHeight(0, 350)

            ' Width 10 keeps the fixed column 0 practically invisible; alignment 4 centres a
            ' column, while column 3's descriptions use 1, left-aligned.
            .set_ColWidth(0, 10)

            .set_ColWidth(1, 400)
            .set_ColAlignment(1, 4)

            .set_ColWidth(2, 1000)
            .set_ColAlignment(2, 4)

            .set_ColWidth(3, 3000)
            .set_ColAlignment(3, 1)

            .set_ColWidth(4, 500)
            .set_ColAlignment(4, 4)

            .set_ColWidth(5, 500)
            .set_ColAlignment(5, 4)

            .set_ColWidth(6, 860)
            .set_ColAlignment(6, 4)

            .set_ColWidth(7, 860)
            .set_ColAlignment(7, 4)

            .set_ColWidth(8, 860)
            .set_ColAlignment(8, 4)

            .set_ColWidth(9, 1013)
            .set_ColAlignment(9, 4)

            .set_ColWidth(10, 1013)
            .set_ColAlignment(10, 4)

            .set_ColWidth(11, 1100)
            .set_ColAlignment(11, 4)

            .set_ColWidth(12, 700)
            .set_ColAlignment(12, 4)

        End With

        Dim isimm, dosyadi As String
        isimm = "" : dosyadi = ""
        ' In comparative mode insmuk.met is preferred when it exists; otherwise, and always
        ' outside that mode, ins.met is read.
        If Mukayeseli.Visible = True Then  ' mukayeseli dosyası 
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\insmuk.met") <> "" Then dosyadi = "insmuk.met" Else dosyadi = "ins.met"
        Else
            dosyadi = "ins.met"
        End If
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyadi) <> "" Then
            Err.Clear()
            ' Input reads one field per call, so the loop keeps overwriting isimm and only the
            ' last field read remains to be pasted as clip text.
            FileOpen(1, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyadi, OpenMode.Input, OpenAccess.Read)
            While Err.Number = 0 AndAlso Not EOF(1)
                Input(1, isimm)
            End While
            With AxMSFlexGrid1
                ' The selection runs from row 1, column 1 to the last row and column Cols - 2,
                ' which is 11, so Clip fills columns 1 to 11 and leaves column 12 untouched.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = isimm
            End With
            FileClose(1)

        End If
        ' Saydirmetraj runs whether or not a file was found, so it also sees an empty grid.
        Call Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)

        AxMSFlexGrid1.Visible = True
        ' Topunun(0) holds the scroll position for this view; a value of zero or less falls back
        ' to row 1.
        If Topunun(0) > 0 Then AxMSFlexGrid1.TopRow = Topunun(0) Else AxMSFlexGrid1.TopRow = 1
        Metraj.Enabled = False
        Metraj.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False : Toolsayfaileri.Enabled = False

        ' AxMSFlexGrid2 is emptied and given 9 columns, so no data from an earlier view remains in
        ' it.
        AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Cols = 9 : AxMSFlexGrid2.Rows = 4300
        Catch ex As Exception
            ' The handler closes file 1 even when the failure happened before the file was opened.
            FileClose(1)
            MsgBox("Metraj dosyası yüklenemedi. " & ex.Message, MsgBoxStyle.Critical, "Uyarı")
        End Try

    End Sub
    '**********************************************************************************************

    Private Sub Metrajicmali_Click(sender As Object, e As EventArgs) Handles Metrajicmali.Click
        Sonkaydet()
        If geridonus = True Then geridonus = False : Exit Sub
        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then Call Agbag() : If bagyokdevam = False Then Exit Sub

        ' birlestir lists poz numbers whose duplicates are merged without asking; it is seeded
        ' from column 0 and grows as the user accepts merges.
        Dim birlestir As ArrayList
        Dim posn, pozimi, birim, miktari As String
        Dim i, K, sayi, use As Integer
        Dim silinsinmi As Boolean

        birlestir = New ArrayList

        Geri_Al_Yazi = New String(1) {} : Geri_Al_Row = New Integer(1) {} : Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {} : Al_Col = New Integer(1) {} : Top_R = New Integer(1) {}

        Geri_Al_Sayac = -1 : ileri_Sayac = -1

        ' From here on a runtime error skips only the failing statement; the merge code depends on
        ' this when it tests Err.Number after CDbl.
        On Error Resume Next
        Me.Width = 1090

        Panel1.Left = 858
        Panel2.Left = 858
        Panel3.Left = 858
        Panel4.Left = 754
        Panel5.Left = 858
        TreeView1.Left = 321
        label1.Left = 867
        Calismakitap.Left = 921
        Anasayfa.Left = 921
        Verial.Enabled = True
        With TextBox1
            .Text = .Text + " /inşaat yaklaşık maliyet cetveli"
        End With

        Call Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1

            .Clear()
            ' Column 8 holds the award method; the 525 rows must hold the record lines plus any
            ' appended transport lines.
            .Cols = 9
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 848
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                        İMALATIN ADI")
            .set_TextMatrix(0, 4, "MİKTARI")
            .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "BİRİM FİYAT")
            .set_TextMatrix(0, 7, "TUTARI")
            .set_TextMatrix(0, 8, "Hangi Usul")

            Call Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 500
            .set_RowHeight(0, 500)

            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 4430)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 1200)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 660)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1300)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1600)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 1240)
            .set_ColAlignment(8, 4)
        End With

        ' kze is reset here because it serves as the record number for FileGet below and later as
        ' the last filled row.
        posn = "" : pozimi = "" : birim = "" : miktari = "" : kze = 0
        AxMSFlexGrid4.Clear() : AxMSFlexGrid4.Rows = 525 : AxMSFlexGrid4.Cols = 3
        Dim isim, purisim, nakliyeisim As String

        If Mukayeseli.Visible = True Then  ' mukayeseli dosyası 
            ' usulsec is rebuilt from column 2 of purins.met, and pozes found in it keep their
            ' award-method cell uncoloured in comparative mode.
            usulsec.Clear()
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purins.met") <> "" Then
                FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purins.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(4)
                    Input(4, posn)
                End While
                AxMSFlexGrid4.Col = 0
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                ' The last field read, passed through Sayi_Yazi, is pasted from row 1, column 0
                ' across all three columns.
                AxMSFlexGrid4.Clip = Sayi_Yazi(posn)
                FileClose(4)
            End If
            For K = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.get_TextMatrix(K, 2)) <> "" Then
                    usulsec.Add(Trim(AxMSFlexGrid4.get_TextMatrix(K, 2)))
                End If
            Next
            ' Each of the three source files falls back to its plain name on its own when its muk
            ' variant is missing.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\kesinsmuk.met") <> "" Then isim = "kesinsmuk.met" Else isim = "kesins.met"
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purinsmuk.met") <> "" Then purisim = "purinsmuk.met" Else purisim = "purins.met"
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\nakliyehesapmuk.met") <> "" Then nakliyeisim = "nakliyehesapmuk.met" Else nakliyeisim = "nakliyehesap.met"

        Else
            isim = "kesins.met"
            purisim = "purins.met"
            nakliyeisim = "nakliyehesap.met"
        End If

        posn = ""

        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isim) <> "" Then
            ' Records are 1500 bytes, and each summary row takes four consecutive records, read
            ' into columns 1 to 4; row i = 2, for example, reads records 5 to 8.
            FileOpen(2, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & isim, OpenMode.Random, OpenAccess.Read, , 1500)
            While Not EOF(2)
                ' i starts at 0 as a local Integer, so the first record group lands in row 1.
                i = i + 1
                kze += 1
                FileGet(2, posn, kze) : AxMSFlexGrid1.set_TextMatrix(i, 1, posn)
                kze += 1
                FileGet(2, pozimi, kze) : AxMSFlexGrid1.set_TextMatrix(i, 2, pozimi)
                kze += 1
                FileGet(2, birim, kze) : AxMSFlexGrid1.set_TextMatrix(i, 3, birim)
                kze += 1
                FileGet(2, miktari, kze) : AxMSFlexGrid1.set_TextMatrix(i, 4, miktari)

            End While
            FileClose(2)
        End If


        ' kze now holds the last filled row instead of the record count, so transport lines are
        ' appended directly below the records.
        kze = i

        Call Aktarma_C()
        '3. dosyayı okuma
        AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Rows = 525 : AxMSFlexGrid2.Cols = 9
        posn = ""


        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purisim) <> "" Then
            FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purisim, OpenMode.Input, OpenAccess.Read)
            While Not EOF(4)
                Input(4, posn)
            End While
            AxMSFlexGrid2.Col = 0
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(posn)
            FileClose(4)
        End If
        ' Man_pozfiyat must run here, while AxMSFlexGrid2 still holds the price file, because the
        ' transport block below clears and reuses that grid.
        Call Man_pozfiyat(AxMSFlexGrid1, AxMSFlexGrid2)
        ' Nakliye hesaplarını yazma 
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & nakliyeisim) <> "" Then

            AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Rows = 2401 : AxMSFlexGrid2.Cols = 5
            posn = ""
            FileOpen(135, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & nakliyeisim, OpenMode.Input, OpenAccess.Read)
            While Not EOF(135)
                Input(135, posn)
            End While
            AxMSFlexGrid2.Col = 1
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = posn
            FileClose(135)
            ' The transport file is read in blocks of 15 rows. A block starting at row K adds a
            ' summary line only when row K+1 column 2 and row K+13 column 4 are both non-empty. K
            ' runs 1, 16, 31 up to 2386, whose row K+13 is 2399, inside the 2401 rows.
            For K = 1 To AxMSFlexGrid2.Rows - 1 Step 15
                If Trim(AxMSFlexGrid2.get_TextMatrix(K + 1, 2)) <> "" And Trim(AxMSFlexGrid2.get_TextMatrix(K + 13, 4)) <> "" Then
                    kze += 1
                    AxMSFlexGrid1.set_TextMatrix(kze, 1, kze)
                    AxMSFlexGrid1.set_TextMatrix(kze, 2, AxMSFlexGrid2.get_TextMatrix(K, 1))
                    AxMSFlexGrid1.set_TextMatrix(kze, 3, AxMSFlexGrid2.get_TextMatrix(K + 1, 2))
                    AxMSFlexGrid1.set_TextMatrix(kze, 4, AxMSFlexGrid2.get_TextMatrix(K + 2, 4))
                    AxMSFlexGrid1.set_TextMatrix(kze, 5, AxMSFlexGrid2.get_TextMatrix(K + 1, 4))
                    ' The unit price is row K+11 divided by the quantity in row K+2, both from
                    ' column 4, times 1.25; 500 over 20 gives 25, then 31.25. Non-numeric text
                    ' raises an error that skips this statement and leaves column 6 blank.
                    AxMSFlexGrid1.set_TextMatrix(kze, 6, AxMSFlexGrid2.get_TextMatrix(K + 11, 4) / AxMSFlexGrid2.get_TextMatrix(K + 2, 4) * 1.25)

                End If
            Next
        End If

        Call Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)

        ' Every non-blank column 0 entry counts as a poz already approved for merging.
        For K = 1 To AxMSFlexGrid1.Rows - 1
            If Trim(AxMSFlexGrid1.get_TextMatrix(K, 0)) <> "" Then
                birlestir.Add(Trim(AxMSFlexGrid1.get_TextMatrix(K, 0)))
            End If
        Next

        For K = 1 To AxMSFlexGrid1.Rows - 1
            ' Blank award-method cells on poz rows are filled from the checked menu, with Götürü
            ' Bedel taking precedence when both are checked. The other branches only colour cells
            ' that already hold a method, and in comparative mode they skip pozes listed in
            ' usulsec.
            If AxMSFlexGrid1.get_TextMatrix(K, 8) = "" And Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)) <> "" And Goturubedelmenu.Checked = True Then
                AxMSFlexGrid1.set_TextMatrix(K, 8, "Götürü Bedel")
                AxMSFlexGrid1.Col = 8
                AxMSFlexGrid1.Row = K
                AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            ElseIf AxMSFlexGrid1.get_TextMatrix(K, 8) = "" And Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)) <> "" And Birimfiyatteklifmenu.Checked = True Then
                AxMSFlexGrid1.set_TextMatrix(K, 8, "Birim Fiyat Teklif")
                AxMSFlexGrid1.Col = 8
                AxMSFlexGrid1.Row = K
                AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            ElseIf (AxMSFlexGrid1.get_TextMatrix(K, 8) = "Götürü Bedel" Or AxMSFlexGrid1.get_TextMatrix(K, 8) = "Birim Fiyat Teklif") And Mukayeseli.Visible = False Then
                AxMSFlexGrid1.Col = 8
                AxMSFlexGrid1.Row = K
                AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            ElseIf (AxMSFlexGrid1.get_TextMatrix(K, 8) = "Götürü Bedel" Or AxMSFlexGrid1.get_TextMatrix(K, 8) = "Birim Fiyat Teklif") And Mukayeseli.Visible = True And usulsec.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(K, 2))) = False Then
                AxMSFlexGrid1.Col = 8
                AxMSFlexGrid1.Row = K
                AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            End If
        Next
        AxMSFlexGrid1.Visible = True
        ' Each poz row K is compared with every later row up to Rows - 2. After a merge the later
        ' row is removed and a blank row is appended, so the row count stays the same. use is then
        ' decremented so the row that moved up is also checked.
        For K = 1 To AxMSFlexGrid1.Rows - 1
            If Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)) <> "" Then
                silinsinmi = False
                For use = K + 1 To AxMSFlexGrid1.Rows - 2
                    ' A poz already listed in birlestir has consent on record. It is merged
                    ' without asking, even when column 8 of the two rows differs. A quantity that
                    ' CDbl cannot read leaves both rows as they are.
                    If Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)) = Trim(AxMSFlexGrid1.get_TextMatrix(use, 2)) And birlestir.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(K, 2))) Then
                        Err.Clear()
                        AxMSFlexGrid1.set_TextMatrix(K, 4, CDbl(AxMSFlexGrid1.get_TextMatrix(K, 4)) + CDbl(AxMSFlexGrid1.get_TextMatrix(use, 4)))
                        If Err.Number = 0 Then
                            AxMSFlexGrid1.RowSel = use
                            AxMSFlexGrid1.RemoveItem(AxMSFlexGrid1.RowSel)
                            AxMSFlexGrid1.AddItem("", AxMSFlexGrid1.Rows - 1)
                            silinsinmi = True
                            use -= 1
                        End If
                    ElseIf Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)) = Trim(AxMSFlexGrid1.get_TextMatrix(use, 2)) And AxMSFlexGrid1.get_TextMatrix(K, 8) = AxMSFlexGrid1.get_TextMatrix(use, 8) And birlestir.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(K, 2))) = False Then
                        ' The duplicate row is selected and scrolled to the top so the user sees
                        ' which row the question refers to.
                        AxMSFlexGrid1.Row = use
                        AxMSFlexGrid1.Col = 1
                        AxMSFlexGrid1.RowSel = use
                        AxMSFlexGrid1.ColSel = 2
                        AxMSFlexGrid1.TopRow = use
                        AxMSFlexGrid1.Focus()

                        mesaj = MsgBox("Aynı Pozu Bir Daha Kullanmışsınız. Birleştirilsinmi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "BİRLEŞTİRME")
                        ' Err is cleared only on Yes, so the following test reflects this addition
                        ' alone; answering No leaves both rows unchanged.
                        If mesaj = vbYes Then
                            Err.Clear()
                            AxMSFlexGrid1.set_TextMatrix(K, 4, CDbl(AxMSFlexGrid1.get_TextMatrix(K, 4)) + CDbl(AxMSFlexGrid1.get_TextMatrix(use, 4)))
                        End If
                        If mesaj = vbYes And Err.Number = 0 Then
                            ' The first blank column 0 cell receives the poz, so the approval is
                            ' kept in the grid as well as in birlestir.
                            For sayi = 1 To AxMSFlexGrid1.Rows - 1
                                If Trim(AxMSFlexGrid1.get_TextMatrix(sayi, 0)) = "" Then
                                    Exit For
                                End If
                            Next
                            AxMSFlexGrid1.set_TextMatrix(sayi, 0, Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)))
                            birlestir.Add(Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)))

                            AxMSFlexGrid1.RowSel = use
                            AxMSFlexGrid1.RemoveItem(AxMSFlexGrid1.RowSel)
                            AxMSFlexGrid1.AddItem("", AxMSFlexGrid1.Rows - 1)
                            silinsinmi = True
                            use -= 1
                        End If
                    ElseIf use = AxMSFlexGrid1.Rows - 2 And silinsinmi = False And birlestir.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(K, 2))) Then

                        ' When the scan reaches the last compared row without merging anything, an
                        ' approved poz that has no duplicate left is removed from column 0.
                        For sayi = 1 To AxMSFlexGrid1.Rows - 1
                            If Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)) = Trim(AxMSFlexGrid1.get_TextMatrix(sayi, 0)) Then
                                AxMSFlexGrid1.set_TextMatrix(sayi, 0, "")
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
        Next

        ' Only rows with a numeric column 1 and a poz are renumbered in order, which closes the
        ' gaps left by merged rows.
        sayi = 0
        For K = 1 To AxMSFlexGrid1.Rows - 1

            If (IsNumeric(AxMSFlexGrid1.get_TextMatrix(K, 1)) And Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)) <> "") Then
                sayi += 1 : AxMSFlexGrid1.set_TextMatrix(K, 1, sayi)
            End If
        Next
        Call Keshesap(AxMSFlexGrid1, False)
        ' Topunun(1) is this view's stored scroll position, separate from the take-off sheet's
        ' Topunun(0).
        If Topunun(1) > 0 Then AxMSFlexGrid1.TopRow = Topunun(1) Else AxMSFlexGrid1.TopRow = 1
        ' Hiding poz numbers paints their text in the grid's background colour, so the values stay
        ' in the cells.
        If PozNGizleMenu.Checked = True Then
            For K = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Row = K
                AxMSFlexGrid1.Col = 2
                AxMSFlexGrid1.RowSel = K
                AxMSFlexGrid1.ColSel = 2
                AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor
            Next
        End If

        Metrajicmali.Enabled = False
        Metrajicmali.BackColor = Color.LightGray
        kesifguncel = False
        Toolsayfageri.Enabled = False : Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False

        ' AxMSFlexGrid2 is left with 3 columns after serving as the transport buffer.
        AxMSFlexGrid2.Cols = 3

    End Sub

End Class
