' Builds two cost-summary views on AxMSFlexGrid1 from per-job files under
' galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi. Both handlers first call Sonkaydet and
' stop if it sets geridonus. They then run Dugme_Kullan and, when bilgisayar_sec is "KULLANICI",
' Agbag, continuing only if bagyokdevam is set. The summary view reads item rows from kesris.met
' and prices from purris.met into AxMSFlexGrid2, tags each row with a pricing method and merges
' repeated item numbers; when Mukayeseli is visible it prefers the ...muk.met files. The lump-sum
' view will not open while kesifguncel is set, so the summary view, which clears it, must run
' first.
Imports System.Data.OleDb
Imports System.Data.SQLite
Imports System.Management
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.IO.Compression

Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Metrajicmali_Click(sender As Object, e As EventArgs) Handles Metrajicmali.Click
        Sonkaydet()
        Dim al As ArrayList
        ' geridonus is a one-shot flag: it is reset here so the next click goes ahead normally.
        If geridonus = True Then geridonus = False : Exit Sub
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        al = New ArrayList
        ' Resets the undo/redo buffers to two slots and both counters to -1, so undo steps from
        ' the previous page cannot be applied to the rebuilt grid.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1
        ' From here on, runtime errors do not stop the handler; later code checks Err.Number after
        ' CDbl to tell whether a quantity was numeric.
        On Error Resume Next
        ' Layout positions for the 9-column summary; the lump-sum view uses the same controls
        ' shifted 30 pixels left.
        Me.Width = 1090
        panel1.Left = 857
        panel2.Left = 857
        Panel3.Left = 857
        Panel4.Left = 753
        Panel5.Left = 857
        TreeView1.Left = 320
        label1.Left = 871
        Calismakitap.Left = 910
        Anasayfa.Left = 910

        Verial.Enabled = True


        With textBox1
            .Text = .Text & " /tefriş-peyzaj yaklaşık maliyet cetveli"
            Call Text1_yazibuyuk(textBox1, False)
        End With

        With AxMSFlexGrid1
            .Clear()
            .Cols = 9
            ' 525 rows is the fixed capacity; the merge step keeps this count constant by
            ' appending a blank row for each row it removes.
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
            ' Column 0 is only 10 wide and so practically hidden; it holds item numbers whose
            ' duplicates are merged without asking (see the al list).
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
        Dim pozno, pozadi, pozbiri, pozmik As String
        Dim kayit, satir, d, kx As Integer
        pozno = "" : pozadi = "" : pozbiri = "" : pozmik = ""
        ' kze is a shared field used here as the random-file record counter and afterwards set to
        ' the number of rows read.
        kze = 0
        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 3
        Dim kesrisdosya, purrisdosya As String
        If Mukayeseli.Visible = True Then
            usulsec.Clear()
            ' In comparative mode the base purris.met is loaded into the 3-column AxMSFlexGrid4
            ' only to collect, in usulsec, the item numbers in its column 2; rows with those items
            ' keep an uncoloured method cell later.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purris.met") <> "" Then
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purris.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                ' Input overwrites pozno on each call, so only the last value read is pasted.
                While Not EOF(64)
                    Input(64, pozno)
                End While
                With AxMSFlexGrid4
                    .Col = 0
                    .Row = 1
                    ' Selecting from row 1, column 0 to the last cell and assigning Clip pastes
                    ' tab-separated columns and carriage-return-separated rows into the grid.
                    .ColSel = .Cols - 1
                    .RowSel = .Rows - 1
                    .Clip = Sayi_Yazi(pozno)
                End With
                FileClose(64)
            End If
            For kayit = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.get_TextMatrix(kayit, 2)) <> "" Then
                    usulsec.Add(Trim(AxMSFlexGrid4.get_TextMatrix(kayit, 2)))
                End If
            Next
            ' A ...muk.met file replaces its base file only in comparative mode and only when it
            ' exists; otherwise the base files are used.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\kesrismuk.met") <> "" Then
                kesrisdosya = "kesrismuk.met"
            Else
                kesrisdosya = "kesris.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met") <> "" Then
                purrisdosya = "purrismuk.met"
            Else
                purrisdosya = "purris.met"
            End If
        Else
            kesrisdosya = "kesris.met"
            purrisdosya = "purris.met"
        End If
        pozno = ""
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kesrisdosya) <> "" Then
            ' Each field is a 1500-byte record, and each grid row takes four consecutive records
            ' for columns 1 to 4: row 1 uses records 1–4, row 2 uses records 5–8.
            FileOpen(62, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kesrisdosya, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            While Not EOF(62)
                satir = satir + 1
                kze += 1
                FileGet(62, pozno, kze)
                AxMSFlexGrid1.set_TextMatrix(satir, 1, pozno)
                kze += 1
                FileGet(62, pozadi, kze)
                AxMSFlexGrid1.set_TextMatrix(satir, 2, pozadi)
                kze += 1
                FileGet(62, pozbiri, kze)
                AxMSFlexGrid1.set_TextMatrix(satir, 3, pozbiri)
                kze += 1
                FileGet(62, pozmik, kze)
                AxMSFlexGrid1.set_TextMatrix(satir, 4, pozmik)
            End While
            FileClose(62)
        End If
        ' After the loop kze holds the row count; for example, 48 records give 12 rows and kze =
        ' 12.
        kze = satir
        Call Aktarma_C()
        Call Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
        'BF verileri alınıyor
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 525
        AxMSFlexGrid2.Cols = 9
        pozno = ""
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purrisdosya) <> "" Then
            FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purrisdosya, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            While Not EOF(64)
                Input(64, pozno)
            End While
            With AxMSFlexGrid2
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(pozno)
            End With
            FileClose(64)
        End If
        ' Prices from AxMSFlexGrid2 are matched to the item rows only after the grid has been
        ' filled and ordered by the two calls above.
        Call Man_pozfiyat(AxMSFlexGrid1, AxMSFlexGrid2)
        'pozlar çekildi
        For kayit = 1 To AxMSFlexGrid1.Rows - 1
            If Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 0)) <> "" Then
                al.Add(Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 0)))
            End If
        Next
        For kayit = 1 To AxMSFlexGrid1.Rows - 1
            ' Rows that have an item number but no method get one from the menus, and Götürü Bedel
            ' wins when both menus are checked. Rows that already have a method are only coloured,
            ' and in comparative mode only when their item number is not in usulsec.
            If AxMSFlexGrid1.get_TextMatrix(kayit, 8) = "" And Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2)) <> "" And Goturubedelmenu.Checked = True Then
                AxMSFlexGrid1.set_TextMatrix(kayit, 8, "Götürü Bedel")
                AxMSFlexGrid1.Col = 8
                AxMSFlexGrid1.Row = kayit
                AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            ElseIf AxMSFlexGrid1.get_TextMatrix(kayit, 8) = "" And Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2)) <> "" And Birimfiyatteklifmenu.Checked = True Then
                AxMSFlexGrid1.set_TextMatrix(kayit, 8, "Birim Fiyat Teklif")
                AxMSFlexGrid1.Col = 8
                AxMSFlexGrid1.Row = kayit
                AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            ElseIf (AxMSFlexGrid1.get_TextMatrix(kayit, 8) = "Götürü Bedel" Or AxMSFlexGrid1.get_TextMatrix(kayit, 8) = "Birim Fiyat Teklif") And Mukayeseli.Visible = False Then
                AxMSFlexGrid1.Col = 8
                AxMSFlexGrid1.Row = kayit
                AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            ElseIf (AxMSFlexGrid1.get_TextMatrix(kayit, 8) = "Götürü Bedel" Or AxMSFlexGrid1.get_TextMatrix(kayit, 8) = "Birim Fiyat Teklif") And Mukayeseli.Visible = True And usulsec.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2))) = False Then
                AxMSFlexGrid1.Col = 8
                AxMSFlexGrid1.Row = kayit
                AxMSFlexGrid1.CellBackColor = Color.AntiqueWhite
            End If
        Next
        AxMSFlexGrid1.Visible = True
        For kayit = 1 To AxMSFlexGrid1.Rows - 1
            If Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2)) <> "" Then
                Dim birlestirmevar As Boolean = False
                ' The inner scan stops at Rows - 2. A merged row is removed, a blank row is
                ' appended, and kx is decremented so the row that moved up into position kx is
                ' compared next. Example: rows 3 and 7 share an item; row 7's quantity is added to
                ' row 3, row 7 is removed, and the former row 8 is checked as row 7.
                For kx = kayit + 1 To AxMSFlexGrid1.Rows - 2
                    If Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2)) = Trim(AxMSFlexGrid1.get_TextMatrix(kx, 2)) And al.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2))) Then
                        ' Err is cleared before CDbl, so a non-numeric quantity leaves Err.Number
                        ' non-zero and the two rows stay separate.
                        Err.Clear()
                        AxMSFlexGrid1.set_TextMatrix(kayit, 4, CDbl(AxMSFlexGrid1.get_TextMatrix(kayit, 4)) + CDbl(AxMSFlexGrid1.get_TextMatrix(kx, 4)))
                        If Err.Number = 0 Then
                            AxMSFlexGrid1.RowSel = kx
                            AxMSFlexGrid1.RemoveItem(AxMSFlexGrid1.RowSel)
                            AxMSFlexGrid1.AddItem("", AxMSFlexGrid1.Rows - 1)
                            birlestirmevar = True : kx -= 1
                        End If
                    ElseIf Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2)) = Trim(AxMSFlexGrid1.get_TextMatrix(kx, 2)) And AxMSFlexGrid1.get_TextMatrix(kayit, 8) = AxMSFlexGrid1.get_TextMatrix(kx, 8) And al.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2))) = False Then
                        AxMSFlexGrid1.Row = kx
                        AxMSFlexGrid1.Col = 1
                        AxMSFlexGrid1.RowSel = kx
                        AxMSFlexGrid1.ColSel = 2
                        AxMSFlexGrid1.TopRow = kx
                        AxMSFlexGrid1.Focus()
                        mesaj = MsgBox("Aynı Pozu Bir Daha Kullanmışsınız. Birleştirilsinmi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "BİRLEŞTİRME")
                        If mesaj = vbYes Then
                            Err.Clear()
                            AxMSFlexGrid1.set_TextMatrix(kayit, 4, CDbl(AxMSFlexGrid1.get_TextMatrix(kayit, 4)) + CDbl(AxMSFlexGrid1.get_TextMatrix(kx, 4)))
                        End If
                        If mesaj = vbYes And Err.Number = 0 Then
                            For d = 1 To AxMSFlexGrid1.Rows - 1
                                If Trim(AxMSFlexGrid1.get_TextMatrix(d, 0)) = "" Then Exit For
                            Next
                            AxMSFlexGrid1.set_TextMatrix(d, 0, Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2)))
                            al.Add(Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2)))
                            AxMSFlexGrid1.RowSel = kx
                            AxMSFlexGrid1.RemoveItem(AxMSFlexGrid1.RowSel)
                            AxMSFlexGrid1.AddItem("", AxMSFlexGrid1.Rows - 1)
                            birlestirmevar = True : kx -= 1
                        End If
                    ElseIf kx = AxMSFlexGrid1.Rows - 2 And birlestirmevar = False And al.Contains(Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2))) Then
                        For d = 1 To AxMSFlexGrid1.Rows - 1
                            If Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2)) = Trim(AxMSFlexGrid1.get_TextMatrix(d, 0)) Then AxMSFlexGrid1.set_TextMatrix(d, 0, "") : Exit For
                        Next
                    End If
                Next
            End If
        Next
        ' Renumbers the SN column 1, 2, 3… over rows with a numeric SN and an item number, closing
        ' the gaps left by merged rows.
        d = 0
        For kayit = 1 To AxMSFlexGrid1.Rows - 1
            If IsNumeric(AxMSFlexGrid1.get_TextMatrix(kayit, 1)) = True And Trim(AxMSFlexGrid1.get_TextMatrix(kayit, 2)) <> "" Then
                d = d + 1
                AxMSFlexGrid1.set_TextMatrix(kayit, 1, d)
            End If
        Next
        Call Keshesap(AxMSFlexGrid1, False)
        ' Topunun(1) holds the remembered scroll position for this view; a value of 0 or less
        ' returns to the top.
        If Topunun(1) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(1)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        ' Item numbers are hidden by painting their text in the grid's background colour, so the
        ' values remain in the cells.
        If PozNGizleMenu.Checked = True Then
            For kayit = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Row = kayit : AxMSFlexGrid1.Col = 2 : AxMSFlexGrid1.RowSel = kayit : AxMSFlexGrid1.ColSel = 2
                AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor
            Next
        End If
        ' The button stays disabled while this view is shown, and clearing kesifguncel lets the
        ' lump-sum view open.
        Metrajicmali.Enabled = False
        Metrajicmali.BackColor = Color.LightGray
        kesifguncel = False
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False
        ' AxMSFlexGrid2 is cut back to 3 columns after its prices have been used.
        AxMSFlexGrid2.Cols = 3
    End Sub
    ''' <summary>
    ''' Builds the 8-column lump-sum summary, which has no method column, and restores the scroll
    ''' position kept in Topunun(11).
    ''' </summary>
    Private Sub Goturubedelicmal_Click(sender As Object, e As EventArgs) Handles Goturubedelicmal.Click
        Sonkaydet()
        If geridonus = True Then geridonus = False : Exit Sub
        ' While kesifguncel is set the view refuses to open; the summary button is highlighted to
        ' show that it must be run first to rebuild the data.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 827
        panel2.Left = 827
        Panel3.Left = 827
        Panel4.Left = 723
        Panel5.Left = 827
        TreeView1.Left = 290
        label1.Left = 841
        Calismakitap.Left = 880
        Anasayfa.Left = 880
        With textBox1
            .Text = .Text & " /tefriş-peyzaj yaklaşık maliyet cetveli(götürü bedel)"
            Call Text1_yazibuyuk(textBox1, False)
        End With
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
        End With
        Dim pozadi As String = ""
        ' BF verileri alınıyor
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 525
        AxMSFlexGrid2.Cols = 9
        Dim purrisdosya As String
        ' As in the summary view, purrismuk.met is read in comparative mode when it exists;
        ' otherwise purris.met is read.
        If Mukayeseli.Visible = True And Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met") <> "" Then
            purrisdosya = "purrismuk.met"
        Else
            purrisdosya = "purris.met"
        End If
        ' Uses the same Input-then-Clip load as the summary view, so only the last value read is
        ' pasted.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purrisdosya) <> "" Then
            FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purrisdosya, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            While Not EOF(64)
                Input(64, pozadi)
            End While
            With AxMSFlexGrid2
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(pozadi)
            End With
            FileClose(64)
        End If
        ' No kesris.met file is read in this view; AxMSFlexGrid1 and AxMSFlexGrid2 are passed to
        ' Goturubirimyerles right after the prices are loaded.
        Call Goturubirimyerles(AxMSFlexGrid1, AxMSFlexGrid2)
        Call Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
        Call Keshesap(AxMSFlexGrid1, False)
        AxMSFlexGrid1.Visible = True
        If Topunun(11) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(11)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        If PozNGizleMenu.Checked = True Then
            ' The shared field kze is reused as the loop counter, so the value left in it by the
            ' summary view is overwritten.
            For kze = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Row = kze : AxMSFlexGrid1.Col = 2 : AxMSFlexGrid1.RowSel = kze : AxMSFlexGrid1.ColSel = 2
                AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor
            Next
        End If
        Goturubedelicmal.Enabled = False
        Goturubedelicmal.BackColor = Color.LightGray
        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False
        ' Undo and redo buttons are also disabled here, which the summary view does not do.
        toolgerial.Enabled = False
        toolilerigit.Enabled = False
    End Sub
End Class
