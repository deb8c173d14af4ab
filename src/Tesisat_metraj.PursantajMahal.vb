Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Pursantaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pursantaj.Click
        ' Sonkaydet may set geridonus to cancel the page switch. The flag is cleared here so that
        ' the next click starts fresh.
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        ' kesifguncel means measurement data was entered after the summary was last built. The
        ' view is refused and the METRAJ İCMALİ button is highlighted so the user updates that
        ' page first.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. " & "'" & "METRAJ İCMALİ" &
             "'" & " sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If

        Dugme_Kullan()
        ' Only the KULLANICI machine mode checks the network connection. If bagyokdevam comes back
        ' False, the handler returns before any grid or layout is changed.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' From here on, any runtime error skips to the next statement. A missing or malformed file
        ' therefore leaves the grid partly filled instead of stopping the handler.
        On Error Resume Next
        Me.Width = 1060
        Me.panel1.Left = 828
        Me.panel2.Left = 828
        Me.Panel3.Left = 828
        Me.Panel4.Left = 723
        Me.Panel5.Left = 828

        Me.TreeView1.Left = 291
        Me.label1.Left = 848
        Me.Calismakitap.Left = 888
        Me.Anasayfa.Left = 888

        ' Only the label is appended here. The percentage number is added after the totals have
        ' been read from icsonins.met.
        Me.textBox1.Text += (" " & "/tesisat pursantajı") & " "
        Me.textBox1.Text += (" " & "/tesisat imalatları yüzdesi= ")

        ' Column 0 is the fixed column and is only 10 twips wide, so the visible data starts at
        ' column 1. The 525 rows match the size used for AxMSFlexGrid2 and AxMSFlexGrid4 below.
        With Me.AxMSFlexGrid1
            .Clear()
            .Cols = 6
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")

            .set_TextMatrix(0, 3, "                          İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "YÜZDESİ (%)")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10) 'Birinci sutunda yazmiyor.
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 5300)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 800)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 3100)
            .set_ColAlignment(5, 4)
        End With
        Dim yaziyeri = ""
        ' kze is the record number for FileGet and must start at 0, because the loop increments it
        ' before each read, so the first read is record 1.
        kze = 0
        Dim Purdosya As String
        ' Comparison mode uses the "muk" item file when one exists. It also takes its four totals
        ' from records 18–21 of icsonins.met, while the normal mode uses records 1, 3, 5 and 7.
        If Mukayeseli.Visible = True Then
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesmuk.met", vbNormal) <> "" Then
                Purdosya = "purtesmuk.met"
            Else : Purdosya = "purtes.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", vbNormal) <> "" Then
                Err.Clear()
                ' The file is opened for random access with 200-byte records. The loop ends at end
                ' of file or on any error, since errors no longer raise exceptions here.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi &
                         "\icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
                Do Until Err.Number <> 0 OrElse EOF(23)
                    kze += 1
                    FileGet(23, yaziyeri, kze)
                    If kze = 18 Then
                        ' A record that is not numeric leaves its sem entry unchanged. Because sem
                        ' is not local, it keeps whatever value an earlier call stored.
                        If IsNumeric(Sayi_Yazi(yaziyeri)) = True Then
                            sem(0) = Convert.ToDouble(Sayi_Yazi(yaziyeri))
                        End If
                    ElseIf kze = 19 Then
                        If IsNumeric(Sayi_Yazi(yaziyeri)) = True Then
                            sem(1) = Convert.ToDouble(Sayi_Yazi(yaziyeri))
                        End If
                    ElseIf kze = 20 Then
                        If IsNumeric(Sayi_Yazi(yaziyeri)) = True Then
                            sem(2) = Convert.ToDouble(Sayi_Yazi(yaziyeri))
                        End If
                    ElseIf kze = 21 Then
                        If IsNumeric(Sayi_Yazi(yaziyeri)) = True Then
                            sem(3) = Convert.ToDouble(Sayi_Yazi(yaziyeri))
                        End If
                    End If
                Loop
                FileClose(23)
            End If
            ' tem is the grand total, and the share of sem(1) is appended as a percentage. For
            ' example, sem = 100, 50, 30, 20 gives tem = 200, so 25 is appended. If all four
            ' totals are zero, the Double division gives NaN instead of an error.
            tem = sem(0) + sem(1) + sem(2) + sem(3)
            Me.textBox1.Text += (sem(1) / tem * 100).ToString
            Text1_yazibuyuk(textBox1, False)
        Else
            Purdosya = "purtes.met"
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", vbNormal) <> "" Then
                Err.Clear()
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi &
                         "\icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
                Do Until Err.Number <> 0 OrElse EOF(23)
                    kze += 1
                    FileGet(23, yaziyeri, kze)
                    If kze = 1 Then
                        If IsNumeric(Sayi_Yazi(yaziyeri)) = True Then
                            sem(0) = Convert.ToDouble(Sayi_Yazi(yaziyeri))
                        End If
                    ElseIf kze = 3 Then
                        If IsNumeric(Sayi_Yazi(yaziyeri)) = True Then
                            sem(1) = Convert.ToDouble(Sayi_Yazi(yaziyeri))
                        End If
                    ElseIf kze = 5 Then
                        If IsNumeric(Sayi_Yazi(yaziyeri)) = True Then
                            sem(2) = Convert.ToDouble(Sayi_Yazi(yaziyeri))
                        End If
                    ElseIf kze = 7 Then
                        If IsNumeric(Sayi_Yazi(yaziyeri)) = True Then
                            sem(3) = Convert.ToDouble(Sayi_Yazi(yaziyeri))
                        End If
                    End If
                Loop
                FileClose(23)
            End If
            tem = sem(0) + sem(1) + sem(2) + sem(3)
            Me.textBox1.Text += (sem(1) / tem * 100).ToString
            Text1_yazibuyuk(textBox1, False)
        End If
        ' yaziyeri is reused for the item file, so it is emptied first. Otherwise, if the file is
        ' missing, the icsonins record text would remain in it.
        yaziyeri = ""
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 525
        AxMSFlexGrid2.Cols = 9
        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 9
        ' Input reads comma-separated fields, and the loop keeps only the last one. That field is
        ' passed through Sayi_Yazi and pasted through Clip, which spreads tab- and line-separated
        ' text over the selected block starting at row 1, column 0.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Purdosya, vbNormal) <> "" Then
            FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Purdosya, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do Until EOF(12)
                Input(12, yaziyeri)
            Loop
            AxMSFlexGrid2.Col = 0
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(yaziyeri)
            FileClose(12)
        End If
        ' Goturubirimyerles fills AxMSFlexGrid4 from the raw item grid, and Keshesap then computes
        ' on it. Column 7 of AxMSFlexGrid4 is read below as each row's amount.
        Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
        Keshesap(AxMSFlexGrid4, True)
        yuzdesat = 0
        ' Columns 1–3 are copied as they are, and column 5 of AxMSFlexGrid4 goes to column 4 as
        ' the unit.
        For d = 1 To AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid1.set_TextMatrix(d, 1, AxMSFlexGrid4.get_TextMatrix(d, 1))
            AxMSFlexGrid1.set_TextMatrix(d, 2, AxMSFlexGrid4.get_TextMatrix(d, 2))
            AxMSFlexGrid1.set_TextMatrix(d, 3, AxMSFlexGrid4.get_TextMatrix(d, 3))
            AxMSFlexGrid1.set_TextMatrix(d, 4, AxMSFlexGrid4.get_TextMatrix(d, 5))
            ' A row with an empty poz number (with or without a serial number) is treated as a
            ' heading. Its column 6 text is indented into the name column.
            If (Trim(AxMSFlexGrid4.get_TextMatrix(d, 1)) <> "" And Trim(AxMSFlexGrid4.get_TextMatrix(d, 2)) = "") Or _
                (Trim(AxMSFlexGrid4.get_TextMatrix(d, 1)) = "" And Trim(AxMSFlexGrid4.get_TextMatrix(d, 2)) = "") Then
                AxMSFlexGrid1.set_TextMatrix(d, 3, "                               " & AxMSFlexGrid4.get_TextMatrix(d, 6))
            End If
            ' The Gruplara option divides by sem(1), and the Genele option divides by tem. For
            ' example, an amount of 10 with sem(1) = 50 shows 20, and with tem = 200 it shows 5.
            ' If neither option is checked, column 5 stays empty. yuzdesat ends as the last row
            ' that had a numeric amount.
            If IsNumeric(AxMSFlexGrid4.get_TextMatrix(d, 7)) = True And GruplaraOranMenu.Checked = True Then
                AxMSFlexGrid1.set_TextMatrix(d, 5, AxMSFlexGrid4.get_TextMatrix(d, 7) / sem(1) * 100)
                yuzdesat = d
            ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(d, 7)) = True And GeneleOranMenu.Checked = True Then
                AxMSFlexGrid1.set_TextMatrix(d, 5, (AxMSFlexGrid4.get_TextMatrix(d, 7) / tem * 100))
                yuzdesat = d
            End If
        Next
        Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)

        AxMSFlexGrid1.Visible = True
        ' Topunun keeps a scroll position for each view: slot 3 for this one, and slots 4 and 5
        ' for the two location views. A value of zero or less falls back to the first data row.
        If Topunun(3) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(3)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        ' Poz numbers are hidden by painting their text in the grid's background colour. The
        ' values stay in the cells.
        If PozNGizleMenu.Checked = True Then
            For kze = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Row = kze
                AxMSFlexGrid1.Col = 2
                AxMSFlexGrid1.RowSel = kze
                AxMSFlexGrid1.ColSel = 2
                AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor
            Next
        End If

        ' Only rows that have a poz number get their percentage hidden. Heading rows still show
        ' their group percentage.
        If PozOranlarigizMenu.Checked = True Then
            For kze = 1 To AxMSFlexGrid1.Rows - 1
                If Trim(AxMSFlexGrid1.get_TextMatrix(kze, 2)) <> "" Then
                    AxMSFlexGrid1.Row = kze
                    AxMSFlexGrid1.Col = 5
                    AxMSFlexGrid1.RowSel = kze
                    AxMSFlexGrid1.ColSel = 5
                    AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor
                End If
            Next
        End If
        ' The button for this view and the page navigation tools are disabled while the view is
        ' shown, so the same view is not rebuilt over itself.
        Me.Pursantaj.Enabled = False
        Me.Pursantaj.BackColor = Color.LightGray
        Me.Toolsayfageri.Enabled = False
        Me.Toolsayfaileri.Enabled = False
        Me.Toolpozekle.Enabled = False
        Me.Toolgerial.Enabled = False
        Me.Toolilerigit.Enabled = False
    End Sub

    Private Sub Mahal1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mahal1.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. " & "'" & "METRAJ İCMALİ" &
             "'" & " sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()

            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' The undo/redo buffers are cut back to one slot and both counters are set to -1, so no
        ' undo step from the previous page can be applied to this list.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        On Error Resume Next

        Me.Width = 1060
        Me.panel1.Left = 828
        Me.panel2.Left = 828
        Me.Panel3.Left = 828
        Me.Panel4.Left = 723
        Me.Panel5.Left = 828

        Me.TreeView1.Left = 291
        Me.label1.Left = 848
        Me.Calismakitap.Left = 888
        Me.Anasayfa.Left = 888
        Me.textBox1.Text += (" " & "/tesisat mahal listesi")
        Text1_yazibuyuk(textBox1, False)

        With Me.AxMSFlexGrid1
            .Clear()
            .Cols = 4
            .Rows = 400
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "MAHAL NO")
            .set_TextMatrix(0, 2, "      MAHAL ADI")
            .set_TextMatrix(0, 3, "                                YAPILACAK İMALATLAR")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 400)
            .set_ColWidth(0, 10) 'Birinci sutunda yazmiyor.
            .set_ColWidth(1, 1200)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 2250)
            .set_ColAlignment(2, 1)
            .set_ColWidth(3, 7650)
            .set_ColAlignment(3, 1)
        End With
        Dim Oku_yaziyeri = ""
        Dim Mahaldosyasi As String
        ' In comparison mode, the "muk" location file is used only if it exists. Otherwise both
        ' modes read mahtes.met.
        If Mukayeseli.Visible = True Then
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahtesmuk.met", vbNormal) <> "" Then
                Mahaldosyasi = "mahtesmuk.met"
            Else : Mahaldosyasi = "mahtes.met"
            End If
        Else
            Mahaldosyasi = "mahtes.met"
        End If
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Mahaldosyasi, vbNormal) <> "" Then
            FileOpen(15, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Mahaldosyasi, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do Until EOF(15)
                Input(15, Oku_yaziyeri)
            Loop
            ' The paste starts at column 1 because column 0 is the narrow fixed column. The
            ' location number, name and work text fill columns 1–3.
            AxMSFlexGrid1.Col = 1
            AxMSFlexGrid1.Row = 1
            AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 1
            AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.Clip = Oku_yaziyeri
            FileClose(15)
        End If
        ' Heights are set after loading, for every data row.
        For kze = 1 To AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.set_RowHeight(kze, 500)
        Next
        ' Sonbuyuk gets the name and work columns (2 and 3) as its column list.
        Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, {2, 3})
        AxMSFlexGrid1.Visible = True
        If Topunun(4) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(4)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        Me.Mahal1.Enabled = False
        Me.Mahal1.BackColor = Color.LightGray
        Me.Toolsayfageri.Enabled = False
        Me.Toolsayfaileri.Enabled = False
        Me.Toolpozekle.Enabled = False
        ' AxMSFlexGrid2 is resized to the same 400 × 4 shape as the location grid but is not
        ' cleared here.
        AxMSFlexGrid2.Rows = 400
        AxMSFlexGrid2.Cols = 4
    End Sub

    Private Sub Mahal2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mahal2.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. " & "'" & "METRAJ İCMALİ" &
             "'" & " sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()

            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        On Error Resume Next
        Me.Width = 1060
        Me.panel1.Left = 828
        Me.panel2.Left = 828
        Me.Panel3.Left = 828
        Me.Panel4.Left = 723
        Me.Panel5.Left = 828

        Me.TreeView1.Left = 291
        Me.label1.Left = 848
        Me.Calismakitap.Left = 888
        Me.Anasayfa.Left = 888

        Me.textBox1.Text += (" " & "/tesisat mahal listesi")
        Text1_yazibuyuk(textBox1, False)

        With Me.AxMSFlexGrid1
            .Clear()
            .Cols = 5
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "           İMALATIN ADI")
            .set_TextMatrix(0, 4, "                   MAHALLERİ VE YAPILACAK İMALATLAR")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 400)

            .set_ColWidth(0, 10) 'Birinci sutunda yazmiyor.
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3340)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 5850)
            .set_ColAlignment(4, 1)
        End With

        Dim Oku_yaziyeri = ""
        Dim hesap2, Purdosya As String
        ' The item file and the location file each fall back to their plain name on their own. So
        ' one "muk" file can be used while the other is the plain file.
        If Mukayeseli.Visible = True Then
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahaltesmuk.met", vbNormal) <> "" Then
                hesap2 = "mahaltesmuk.met"
            Else : hesap2 = "mahaltes.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesmuk.met", vbNormal) <> "" Then
                Purdosya = "purtesmuk.met"
            Else : Purdosya = "purtes.met"
            End If
        Else
            hesap2 = "mahaltes.met"
            Purdosya = "purtes.met"
        End If
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Purdosya, vbNormal) <> "" Then
            FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Purdosya, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do Until EOF(12)
                Input(12, Oku_yaziyeri)
            Loop
            ' ColSel is Cols - 2, so the item list fills columns 0–3. Column 4 is left free for
            ' the location text added by Man_mah2.
            AxMSFlexGrid1.Col = 0
            AxMSFlexGrid1.Row = 1
            AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
            AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.Clip = Sayi_Yazi(Oku_yaziyeri)
            FileClose(12)
        End If


        Dim yaziyeri As String

        ' AxMSFlexGrid2 is cleared and shaped to 525 × 5 so that it lines up with AxMSFlexGrid1
        ' before the location file is pasted into it from column 1.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 525
        AxMSFlexGrid2.Cols = 5

        yaziyeri = ""
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & hesap2, vbNormal) <> "" Then
            FileOpen(16, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & hesap2, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            Do Until EOF(16)
                Input(16, yaziyeri)
            Loop
            AxMSFlexGrid2.Col = 1
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = yaziyeri
            FileClose(16)
        End If

        ' Man_mah2 receives the item grid and the location grid together. It runs before the row
        ' heights and Sonbuyuk, which then work on its result.
        Man_mah2(AxMSFlexGrid1, AxMSFlexGrid2)

        For kze = 1 To AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.set_RowHeight(kze, 500)
        Next
        ' Here Sonbuyuk gets the name column and the location column (3 and 4).
        Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, {3, 4})
        AxMSFlexGrid1.Visible = True
        If Topunun(5) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(5)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        If PozNGizleMenu.Checked = True Then
            For kze = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Row = kze
                AxMSFlexGrid1.Col = 2
                AxMSFlexGrid1.RowSel = kze
                AxMSFlexGrid1.ColSel = 2
                AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor
            Next
        End If
        Me.Mahal2.Enabled = False
        Me.Mahal2.BackColor = Color.LightGray
        Me.Toolsayfageri.Enabled = False
        Me.Toolsayfaileri.Enabled = False
        Me.Toolpozekle.Enabled = False
        ' AxMSFlexGrid2 is cut down to two columns once Man_mah2 no longer needs its location
        ' data.
        AxMSFlexGrid2.Cols = 2
    End Sub

End Class
