' Both click handlers rebuild AxMSFlexGrid1 as an approximate cost table from files in the job
' folder galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi. Each one first calls Sonkaydet
' and stops if Geridonus comes back True, then calls Dugme_Kullan, and in "KULLANICI" mode calls
' Agbag and stops when bagyokdevam is False. Metrajicmali_Click loads quantity rows from a
' random-access file, pulls prices into AxMSFlexGrid2, and assigns a method to each row. It then
' merges repeated poz numbers and renumbers the rows. Goturubedelicmal_Click builds an
' eight-column variant from the price file alone, and refuses to run while kesifguncel is True.
Imports System.Math
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Management
Imports System.Data.SQLite
Imports System.Drawing
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the approximate cost table from files under galrotiadosyayolu\Galrotia
    ''' Dosyalar\DosyaAdlari\isinadi. It assigns a method to each item, merges repeated poz numbers
    ''' and renumbers the rows.
    ''' </summary>
    Private Sub Metrajicmali_Click(sender As Object, e As EventArgs) Handles Metrajicmali.Click
        ' Sonkaydet signals a cancel through the shared Geridonus flag, so the flag is reset here;
        ' otherwise it would still be True on the next click.
        Sonkaydet()
        If Geridonus = True Then
            Geridonus = False
            Exit Sub
        End If

        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If

        Dim yenibir As New ArrayList
        ' ReDim without Preserve discards the contents of the undo/redo arrays, and both counters
        ' return to -1, so steps recorded on another page cannot be replayed here.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)

        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' From here on, any runtime error skips to the next statement. A missing file or a failed
        ' conversion therefore never ends the handler, and the merge loop depends on this together
        ' with its Err.Number checks.
        On Error Resume Next
        ' The form and side panels move right so that the 848-wide, nine-column grid fits;
        ' Goturubedelicmal_Click uses positions 30 smaller for its narrower grid.
        Me.Width = 1090
        panel1.Left = 858
        panel2.Left = 858
        Panel3.Left = 858
        Panel4.Left = 753
        Panel5.Left = 858
        TreeView1.Left = 321

        label1.Left = 878
        Calismakitap.Left = 918
        Anasayfa.Left = 918

        Verial.Enabled = True

        With textBox1
            .Text = .Text & " /tesisat yaklaşık maliyet cetveli"
        End With
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            ' Column 0 is only 10 wide, but its row cells are still read into yenibir below and
            ' written during merging. Columns 1 to 8 hold sequence, poz, name, quantity, unit,
            ' unit price, total and method.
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
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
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


        Dim kesif1, kesif2, kesif3, kesif4 As String, i, k, kk As Integer
        kesif1 = "" : kesif2 = "" : kesif3 = "" : kesif4 = ""
        ' kze is the record number for FileGet and is shared outside this method, so it must start
        ' at 0 for reading to begin at record 1.
        kze = 0
        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 3
        Dim Kestxt, Ta As String
        ' When Mukayeseli is visible, the poz numbers in column 2 of purtes.met are collected into
        ' usulsec. Both file names also switch to their muk.met variants, but only if those files
        ' exist.
        If Mukayeseli.Visible Then
            usulsec.Clear()
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtes.met", FileAttribute.Normal) <> "" Then
                FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtes.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                ' Each Input overwrites kesif1, so only the last field read survives. That field
                ' is passed through Sayi_Yazi and then pasted as a whole.
                Do While EOF(12) <> True
                    Input(12, kesif1)
                Loop
                ' Selecting from row 1, column 0 to the last cell before assigning Clip makes the
                ' pasted text fill the grid below the header row.
                AxMSFlexGrid4.Col = 0
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Sayi_Yazi(kesif1)
                FileClose(12)
            End If
            For k = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.get_TextMatrix(k, 2)) <> "" Then usulsec.Add(Trim(AxMSFlexGrid4.get_TextMatrix(k, 2)))
            Next
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "kestesmuk.met", FileAttribute.Normal) <> "" Then
                Kestxt = "kestesmuk.met"
            Else
                Kestxt = "kestes.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesmuk.met", FileAttribute.Normal) <> "" Then
                Ta = "purtesmuk.met"
            Else
                Ta = "purtes.met"
            End If
        Else
            Kestxt = "kestes.met"
            Ta = "purtes.met"
        End If
        kesif1 = ""
        ' Each grid row takes four consecutive 1500-byte records: sequence, poz, name and
        ' quantity. For example, grid row 2 is filled from records 5 to 8.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Kestxt, FileAttribute.Normal) <> "" Then
            FileOpen(11, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Kestxt, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            Do While EOF(11) <> True
                i = i + 1
                kze += 1 : FileGet(11, kesif1, kze)
                AxMSFlexGrid1.set_TextMatrix(i, 1, kesif1)
                kze += 1 : FileGet(11, kesif2, kze)
                AxMSFlexGrid1.set_TextMatrix(i, 2, kesif2)
                kze += 1 : FileGet(11, kesif3, kze)
                AxMSFlexGrid1.set_TextMatrix(i, 3, kesif3)
                kze += 1 : FileGet(11, kesif4, kze)
                AxMSFlexGrid1.set_TextMatrix(i, 4, kesif4)
            Loop
            FileClose(11)
        End If
        ' After the loop, kze changes meaning from a record number to the count of grid rows that
        ' were filled.
        kze = i
        Aktarma_C()
        Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
        With AxMSFlexGrid2
            .Clear()
            .Rows = 525
            .Cols = 9
            kesif1 = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Ta, FileAttribute.Normal) <> "" Then
                FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Ta, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                Do While EOF(12) <> True
                    Input(12, kesif1)
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(kesif1)
                FileClose(12)
            End If
        End With
        Man_pozfiyat(AxMSFlexGrid1, AxMSFlexGrid2)
        ' Poz numbers found in column 0 make up yenibir. Duplicates of these are merged below
        ' without asking the user.
        For i = 1 To AxMSFlexGrid1.Rows - 1
            If Trim(AxMSFlexGrid1.get_TextMatrix(i, 0)) <> "" Then
                yenibir.Add(Trim(AxMSFlexGrid1.get_TextMatrix(i, 0)))
            End If
        Next
        For i = 1 To AxMSFlexGrid1.Rows - 1

            ' A row with a poz but no method gets one from the checked menu, and Götürü Bedel wins
            ' if both menus are checked. Newly set rows and rows that already have a method are
            ' shaded AntiqueWhite. In Mukayeseli mode, however, rows whose poz appears in usulsec
            ' are left unshaded.
            If AxMSFlexGrid1.get_TextMatrix(i, 8) = "" And Trim(AxMSFlexGrid1.get_TextMatrix(i, 2)) <> "" And Goturubedelmenu.Checked = True Then
                AxMSFlexGrid1.set_TextMatrix(i, 8, "Götürü Bedel")
                AxMSFlexGrid1.Col = 8 : AxMSFlexGrid1.Row = i : AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            ElseIf AxMSFlexGrid1.get_TextMatrix(i, 8) = "" And Trim(AxMSFlexGrid1.get_TextMatrix(i, 2)) <> "" And Birimfiyatteklifmenu.Checked = True Then
                AxMSFlexGrid1.set_TextMatrix(i, 8, "Birim Fiyat Teklif")
                AxMSFlexGrid1.Col = 8 : AxMSFlexGrid1.Row = i : AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite

            ElseIf (AxMSFlexGrid1.get_TextMatrix(i, 8) = "Götürü Bedel" Or AxMSFlexGrid1.get_TextMatrix(i, 8) = "Birim Fiyat Teklif") And Mukayeseli.Visible = False Then
                AxMSFlexGrid1.Col = 8 : AxMSFlexGrid1.Row = i : AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            ElseIf (AxMSFlexGrid1.get_TextMatrix(i, 8) = "Götürü Bedel" Or AxMSFlexGrid1.get_TextMatrix(i, 8) = "Birim Fiyat Teklif") And Mukayeseli.Visible = True And usulsec.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(i, 2))) = False Then
                AxMSFlexGrid1.Col = 8 : AxMSFlexGrid1.Row = i : AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite

            End If
        Next
        AxMSFlexGrid1.Visible = True
        Dim zaa As Boolean
        ' Each row i that has a poz is compared with every later row k. For example, if rows 3 and
        ' 7 both hold poz X with quantities 2 and 5, and X is in yenibir, row 3 becomes 7 and row
        ' 7 is removed. A blank row is appended so the grid keeps its row count, and k is
        ' decremented so the row that moved up is checked too.
        For i = 1 To AxMSFlexGrid1.Rows - 1
            If Trim(AxMSFlexGrid1.get_TextMatrix(i, 2)) <> "" Then
                zaa = False
                ' The scan stops at Rows - 2, and the last branch below uses that same bound to
                ' detect the end of the scan.
                For k = i + 1 To AxMSFlexGrid1.Rows - 2
                    If Trim(AxMSFlexGrid1.get_TextMatrix(i, 2)) = Trim(AxMSFlexGrid1.get_TextMatrix(k, 2)) And yenibir.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(i, 2))) Then
                        ' A quantity that CDbl cannot read raises an error, which is skipped. Row
                        ' i's quantity then stays unchanged and row k is kept.
                        Err.Clear()
                        AxMSFlexGrid1.set_TextMatrix(i, 4, CDbl(AxMSFlexGrid1.get_TextMatrix(i, 4)) + CDbl(AxMSFlexGrid1.get_TextMatrix(k, 4)))
                        If Err.Number = 0 Then
                            AxMSFlexGrid1.RowSel = k
                            AxMSFlexGrid1.RemoveItem(AxMSFlexGrid1.RowSel)
                            AxMSFlexGrid1.AddItem("", AxMSFlexGrid1.Rows - 1)
                            zaa = True
                            k -= 1
                        End If
                    ElseIf Trim(AxMSFlexGrid1.get_TextMatrix(i, 2)) = Trim(AxMSFlexGrid1.get_TextMatrix(k, 2)) And AxMSFlexGrid1.get_TextMatrix(i, 8) = AxMSFlexGrid1.get_TextMatrix(k, 8) And Not yenibir.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(i, 2))) Then
                        AxMSFlexGrid1.Row = k
                        AxMSFlexGrid1.Col = 1
                        AxMSFlexGrid1.RowSel = k
                        AxMSFlexGrid1.ColSel = 2
                        AxMSFlexGrid1.TopRow = k
                        AxMSFlexGrid1.Focus()
                        mesaj = MsgBox("Aynı Pozu Bir Daha Kullanmışsınız. Birleştirilsinmi?", vbYesNo + MsgBoxStyle.Question, "BİRLEŞTİRME")

                        If mesaj = vbYes Then
                            Err.Clear()
                            AxMSFlexGrid1.set_TextMatrix(i, 4, CDbl(AxMSFlexGrid1.get_TextMatrix(i, 4)) + CDbl(AxMSFlexGrid1.get_TextMatrix(k, 4)))
                            If Err.Number = 0 Then
                                ' The loop leaves kk at the first row whose column 0 is blank. If
                                ' none is blank, kk ends at Rows, one row past the last.
                                For kk = 1 To AxMSFlexGrid1.Rows - 1
                                    If Trim(AxMSFlexGrid1.get_TextMatrix(kk, 0)) = "" Then Exit For
                                Next
                                AxMSFlexGrid1.set_TextMatrix(kk, 0, Trim(AxMSFlexGrid1.get_TextMatrix(i, 2)))
                                yenibir.Add(Trim(AxMSFlexGrid1.get_TextMatrix(i, 2)))
                                AxMSFlexGrid1.RowSel = k
                                AxMSFlexGrid1.RemoveItem(AxMSFlexGrid1.RowSel)
                                AxMSFlexGrid1.AddItem("", AxMSFlexGrid1.Rows - 1)
                                zaa = True
                                k -= 1
                            End If
                        End If
                    ElseIf k = AxMSFlexGrid1.Rows - 2 And zaa = False And yenibir.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(i, 2))) Then
                        For kk = 1 To AxMSFlexGrid1.Rows - 1
                            If Trim(AxMSFlexGrid1.get_TextMatrix(i, 2)) = Trim(AxMSFlexGrid1.get_TextMatrix(kk, 0)) Then
                                AxMSFlexGrid1.set_TextMatrix(kk, 0, "")
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
        Next
        ' Only rows with a numeric sequence and a non-empty poz are renumbered 1, 2, 3 and so on.
        ' Rows whose column 1 is text or empty keep it.
        kk = 0
        For i = 1 To AxMSFlexGrid1.Rows - 1
            If IsNumeric(AxMSFlexGrid1.get_TextMatrix(i, 1)) And Trim(AxMSFlexGrid1.get_TextMatrix(i, 2)) <> "" Then
                kk = kk + 1
                AxMSFlexGrid1.set_TextMatrix(i, 1, kk)
            End If
        Next
        Keshesap(AxMSFlexGrid1, False)
        ' Topunun(1) holds the saved scroll position for this page; a value of 0 or less falls
        ' back to the first data row.
        If Topunun(1) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(1)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        ' Hiding poz numbers paints column 2 in the grid's background colour, so the values stay
        ' in the cells and are still read later.
        If PozNGizleMenu.Checked Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Row = i
                AxMSFlexGrid1.Col = 2
                AxMSFlexGrid1.RowSel = i
                AxMSFlexGrid1.ColSel = 2
                AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor
            Next
        End If
        ' Clearing kesifguncel marks the table as up to date with the metraj data, which is the
        ' condition Goturubedelicmal_Click checks before it runs.
        Metrajicmali.Enabled = False
        Metrajicmali.BackColor = Color.LightGray
        kesifguncel = False : Toolsayfageri.Enabled = False : Toolsayfaileri.Enabled = False : Toolpozekle.Enabled = False
        ' AxMSFlexGrid2 is cut back to three columns once prices have been applied, which drops
        ' the data in the columns beyond that.
        AxMSFlexGrid2.Cols = 3
    End Sub

    ''' <summary>
    ''' Builds the lump-sum table with eight columns and no method column. Its rows come only from
    ''' the price file through Goturubirimyerles, not from the kestes files.
    ''' </summary>
    Private Sub Goturubedelicmal_Click(sender As Object, e As EventArgs) Handles Goturubedelicmal.Click
        Sonkaydet()
        If Geridonus = True Then
            Geridonus = False
            Exit Sub
        End If
        ' kesifguncel is True after metraj edits that Metrajicmali_Click has not yet absorbed. The
        ' user is stopped and that button is highlighted in Aqua so it is run first.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If

        ' Errors are skipped from here, as in Metrajicmali_Click, so a missing price file simply
        ' leaves AxMSFlexGrid2 empty.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 723
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 848
        Calismakitap.Left = 888
        Anasayfa.Left = 888

        With textBox1
            .Text = .Text & " /tesisat yaklaşık maliyet cetveli(götürü bedel)"
        End With
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1

            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                        İMALATIN ADI")
            .set_TextMatrix(0, 4, "MİKTARI")
            .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "BİRİM FİYAT")
            .set_TextMatrix(0, 7, "TUTARI")

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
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

        End With

        ' Only the last field read from the price file is kept in kesif2 and pasted into
        ' AxMSFlexGrid2.
        Dim kesif2 As String = ""

        With AxMSFlexGrid2
            .Clear()
            .Rows = 525
            .Cols = 9
            Dim Kestxt As String
            ' Comparative mode reads purtesmuk.met when it exists, and purtes.met otherwise.
            If Mukayeseli.Visible And Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesmuk.met", FileAttribute.Normal) <> "" Then
                Kestxt = "purtesmuk.met"
            Else
                Kestxt = "purtes.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Kestxt, FileAttribute.Normal) <> "" Then
                FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Kestxt, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                Do While EOF(12) <> True
                    Input(12, kesif2)
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(kesif2)
                FileClose(12)
            End If
        End With
        ' AxMSFlexGrid1 was cleared above, so this call determines which rows the table gets.
        ' Man_sirakoyilk then runs on the result, in the same order as in Metrajicmali_Click.
        Goturubirimyerles(AxMSFlexGrid1, AxMSFlexGrid2)
        Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)

        Keshesap(AxMSFlexGrid1, False)
        AxMSFlexGrid1.Visible = True
        ' Topunun(11) is a separate saved scroll slot, which keeps this page's position apart from
        ' the one in Topunun(1).
        If Topunun(11) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(11)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        If PozNGizleMenu.Checked Then
            ' kze is the shared record counter, and it is reused here as the loop variable, so it
            ' ends at the grid's row count.
            For kze = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Row = kze
                AxMSFlexGrid1.Col = 2
                AxMSFlexGrid1.RowSel = kze
                AxMSFlexGrid1.ColSel = 2
                AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor
            Next
        End If
        ' This disables the handler's own button and the page, undo and redo tools, so none of
        ' them can act on this generated table.
        Goturubedelicmal.Enabled = False
        Goturubedelicmal.BackColor = Color.LightGray

        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub

End Class
