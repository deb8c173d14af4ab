' Two click handlers build the electrical approximate-cost summary in AxMSFlexGrid1.
' Metrajicmali_Click reads item rows from a random-access quantity file and unit prices from a
' text file into AxMSFlexGrid2. It then fills in each row's procurement method, merges repeated
' item numbers, renumbers the rows and calls Keshesap. Goturubedelicmal_Click builds a narrower
' 8-column lump-sum variant from the price file alone, and it refuses to run while kesifguncel is
' True. Only Metrajicmali_Click resets that flag, so the summary page has to be rebuilt after the
' measurements change. Both handlers share form-level state: kze, icsira-like column 0 marks, the
' Topunun scroll slots and the toolbar buttons.
Imports System.Windows.Forms.ToolStripMenuItem
Imports System.Drawing
Imports System.Drawing.Color
Imports MSFlexGridLib
Imports System.Drawing.Text

Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the 9-column summary in a fixed order. Quantities are loaded first, then Aktarma_C
    ''' and Man_sirakoyilk run. Prices then go into AxMSFlexGrid2 for Man_pozfiyat, before method
    ''' assignment, merging, renumbering and totals.
    ''' </summary>
    Private Sub Metrajicmali_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Metrajicmali.Click
        Sonkaydet()
        ' Sonkaydet can set geridonus to cancel the page change, and the flag is cleared here so
        ' the next click proceeds normally.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        Dugme_Kullan()
        ' In KULLANICI mode, Agbag must leave bagyokdevam True, otherwise the handler stops before
        ' the grid is touched.
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        Dim icsira As ArrayList

        Dim veri3, veri4, veri5, veri6 As String
        icsira = New ArrayList
        ' The undo and redo buffers shrink to one slot and their counters go back to -1. This
        ' keeps edits recorded on the previous page from being replayed onto the rebuilt grid.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here, runtime errors are skipped rather than raised. The merge step below detects a
        ' failed CDbl only by checking Err.Number after clearing it.
        On Error Resume Next
        ' The form widens to 1090 and the side panels move right to make room for the 848-wide
        ' 9-column grid.
        Me.Width = 1090
        panel1.Left = 858
        panel2.Left = 858
        Panel3.Left = 858
        Panel4.Left = 753
        Panel5.Left = 858
        TreeView1.Left = 321
        label1.Left = 867
        Calismakitap.Left = 923
        Anasayfa.Left = 923
        Verial.Enabled = True
        textBox1.Text = textBox1.Text & " /elektrik yaklaşık maliyet cetveli"
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 9
            ' The row count is fixed at 525, so record loading and every later scan work within
            ' row indices 1 to 524.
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
            veri3 = ""
            veri4 = ""
            veri5 = ""
            veri6 = ""
            kze = 0
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 3
            Dim mukgelmis As Integer
            Dim i As Integer
            Dim m, ja As String
            Dim f1 As Boolean
            Dim x, xa As Integer
            ' In comparative mode, purelk.met is first pasted into AxMSFlexGrid4 only to collect
            ' its non-empty column 2 values into usulsec. After that, the comparative files
            ' keselkmuk.met and purelkmuk.met are preferred over the plain ones when they exist.
            If Mukayeseli.Visible = True Then
                usulsec.Clear()
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purelk.met", vbNormal) <> "" Then
                    FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purelk.met", OpenMode.Input, OpenAccess.Read)
                    ' Each Input call overwrites veri3, so only the last field read is passed
                    ' through Sayi_Yazi and pasted.
                    Do While EOF(40) = False
                        Input(40, veri3)
                    Loop
                    AxMSFlexGrid4.Col = 0
                    AxMSFlexGrid4.Row = 1
                    ' Selecting from row 1, column 0 to the last cell makes the Clip assignment
                    ' fill the whole data area, with tab-separated columns and line-separated
                    ' rows.
                    AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                    AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                    AxMSFlexGrid4.Clip = Sayi_Yazi(veri3)
                    FileClose(40)
                End If
                For mukgelmis = 1 To AxMSFlexGrid4.Rows - 1
                    If Trim(AxMSFlexGrid4.get_TextMatrix(mukgelmis, 2)) <> "" Then
                        usulsec.Add(Trim(AxMSFlexGrid4.get_TextMatrix(mukgelmis, 2)))
                    End If
                Next
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "keselkmuk.met", vbNormal) <> "" Then
                    m = "keselkmuk.met"
                Else
                    m = "keselk.met"
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "purelkmuk.met", vbNormal) <> "" Then
                    ja = "purelkmuk.met"
                Else
                    ja = "purelk.met"
                End If
            Else
                m = "keselk.met"
                ja = "purelk.met"
            End If
            veri3 = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & m, vbNormal) <> "" Then
                ' Records are 1500 bytes long, and each grid row takes four consecutive records:
                ' SN, item number, name and quantity. For example, grid row 2 reads records 5 to
                ' 8.
                FileOpen(41, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & m, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
                Do While EOF(41) = False
                    i = i + 1
                    kze = kze + 1
                    FileGet(41, veri3, kze)
                    .set_TextMatrix(i, 1, veri3)
                    kze = kze + 1
                    FileGet(41, veri4, kze)
                    .set_TextMatrix(i, 2, veri4)
                    kze = kze + 1
                    FileGet(41, veri5, kze)
                    .set_TextMatrix(i, 3, veri5)
                    kze = kze + 1
                    FileGet(41, veri6, kze)
                    .set_TextMatrix(i, 4, veri6)
                Loop
                FileClose(41)
            End If
            ' kze changes from a record counter to the number of rows loaded, so 3 rows leave kze
            ' at 3 rather than 12.
            kze = i
            Aktarma_C()
            Call Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            veri3 = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & ja, vbNormal) <> "" Then
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & ja, OpenMode.Input, OpenAccess.Read)
                Do While EOF(40) = False
                    Input(40, veri3)
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(veri3)
                FileClose(40)
            End If
            Man_pozfiyat(AxMSFlexGrid1, AxMSFlexGrid2)
            ' Column 0 is only 10 wide and holds item numbers the user has already agreed to
            ' merge. icsira takes a snapshot of them.
            For i = 1 To .Rows - 1
                If Trim(.get_TextMatrix(i, 0)) <> "" Then
                    icsira.Add(Trim(.get_TextMatrix(i, 0)))
                End If
            Next i
            For i = 1 To .Rows - 1
                ' An empty method cell on a row with an item number gets the default chosen in the
                ' menu, and Götürü Bedel wins if both menu items are checked. Cells that already
                ' have a method are highlighted, except in comparative mode when the item number
                ' is in usulsec.
                If .get_TextMatrix(i, 8) = "" And Trim(.get_TextMatrix(i, 2)) <> "" And Goturubedelmenu.Checked = True Then
                    .set_TextMatrix(i, 8, "Götürü Bedel")
                    .Col = 8
                    .Row = i
                    .CellBackColor = System.Drawing.Color.AntiqueWhite
                ElseIf .get_TextMatrix(i, 8) = "" And Trim(.get_TextMatrix(i, 2)) <> "" And Birimfiyatteklifmenu.Checked = True Then
                    .set_TextMatrix(i, 8, "Birim Fiyat Teklif")
                    .Col = 8
                    .Row = i
                    .CellBackColor = System.Drawing.Color.AntiqueWhite
                ElseIf (.get_TextMatrix(i, 8) = "Götürü Bedel" Or .get_TextMatrix(i, 8) = "Birim Fiyat Teklif") And Mukayeseli.Visible = False Then
                    .Col = 8
                    .Row = i
                    .CellBackColor = System.Drawing.Color.AntiqueWhite
                ElseIf (.get_TextMatrix(i, 8) = "Götürü Bedel" Or .get_TextMatrix(i, 8) = "Birim Fiyat Teklif") And Mukayeseli.Visible = True And usulsec.Contains(Trim(.get_TextMatrix(i, 2))) = False Then
                    .Col = 8
                    .Row = i
                    .CellBackColor = System.Drawing.Color.AntiqueWhite
                End If
            Next
            .Visible = True
            ' Merge pass: for each item row i, the later rows are scanned up to Rows - 2. Example:
            ' rows 3 and 7 both hold an approved item with quantities 2 and 5. Row 3 becomes 7,
            ' row 7 is removed, and a blank row is appended so the count stays 525.
            For i = 1 To .Rows - 1
                If Trim(.get_TextMatrix(i, 2)) <> "" Then
                    f1 = False
                    For xa = i + 1 To .Rows - 2
                        If Trim(.get_TextMatrix(i, 2)) = Trim(.get_TextMatrix(xa, 2)) And icsira.Contains(Trim(.get_TextMatrix(i, 2))) = True Then
                            Err.Clear()
                            .set_TextMatrix(i, 4, CStr(CDbl(.get_TextMatrix(i, 4)) + CDbl(.get_TextMatrix(xa, 4))))
                            ' A non-zero Err.Number means one quantity was not numeric. In that
                            ' case row xa is kept and not removed.
                            If Err.Number = 0 Then
                                .RowSel = xa
                                .RemoveItem(.RowSel)
                                .AddItem("", .Rows - 1)
                                f1 = True
                                ' The rows below xa shifted up one, so xa steps back to recheck
                                ' the row that moved into its place.
                                xa = xa - 1
                            End If
                        ElseIf Trim(.get_TextMatrix(i, 2)) = Trim(.get_TextMatrix(xa, 2)) And .get_TextMatrix(i, 8) = .get_TextMatrix(xa, 8) And icsira.Contains(Trim(.get_TextMatrix(i, 2))) = False Then
                            .Row = xa
                            .Col = 1
                            .RowSel = xa
                            .ColSel = 2
                            .TopRow = xa
                            .Focus()
                            mesaj = MsgBox("Aynı Pozu Bir Daha Kullanmışsınız. Birleştirilsinmi?", vbQuestion + vbYesNo, "BİRLEŞTİRME")
                            If mesaj = vbYes Then
                                Err.Clear()
                                .set_TextMatrix(i, 4, CStr(CDbl(.get_TextMatrix(i, 4)) + CDbl(.get_TextMatrix(xa, 4))))
                            End If
                            If mesaj = vbYes And Err.Number = 0 Then
                                For x = 1 To .Rows - 1
                                    If Trim(.get_TextMatrix(x, 0)) = "" Then
                                        Exit For
                                    End If
                                Next
                                .set_TextMatrix(x, 0, Trim(.get_TextMatrix(i, 2)))
                                icsira.Add(Trim(.get_TextMatrix(i, 2)))
                                .RowSel = xa
                                .RemoveItem(.RowSel)
                                .AddItem("", .Rows - 1)
                                f1 = True
                                xa = xa - 1
                            End If
                        ElseIf xa = .Rows - 2 And f1 = False And icsira.Contains(Trim(.get_TextMatrix(i, 2))) = True Then
                            For x = 1 To .Rows - 1
                                If Trim(.get_TextMatrix(i, 2)) = Trim(.get_TextMatrix(x, 0)) Then
                                    .set_TextMatrix(x, 0, "")
                                    Exit For
                                End If
                            Next x
                        End If
                    Next
                End If
            Next
            ' Rows with a numeric SN and an item number are renumbered 1, 2, 3…, which closes the
            ' gaps left by removed rows.
            x = 0
            For i = 1 To .Rows - 1
                If IsNumeric(.get_TextMatrix(i, 1)) = True And Trim(.get_TextMatrix(i, 2)) <> "" Then
                    x = x + 1
                    .set_TextMatrix(i, 1, x)
                End If
            Next
            Call Keshesap(AxMSFlexGrid1, False)
            ' Topunun(1) restores this page's saved scroll position, and zero or less falls back
            ' to the first row.
            If Topunun(1) > 0 Then
                .TopRow = Topunun(1)
            Else
                .TopRow = 1
            End If
            ' Item numbers are hidden by painting their text in the background colour. The cell
            ' text itself stays in place for later reads.
            If PozNGizleMenu.Checked = True Then
                For i = 1 To .Rows - 1
                    .Row = i
                    .Col = 2
                    .RowSel = i
                    .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If
        End With
        ' Clearing kesifguncel here is what unlocks the lump-sum summary. AxMSFlexGrid2 is cut
        ' back to 3 columns after use.
        Metrajicmali.Enabled = False
        Metrajicmali.BackColor = Color.LightGray
        kesifguncel = False
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        AxMSFlexGrid2.Cols = 3
    End Sub
    ''' <summary>
    ''' Builds the 8-column lump-sum summary. Unlike Metrajicmali_Click, it reads no quantity file
    ''' and merges no duplicates.
    ''' </summary>
    Private Sub Goturubedelicmal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Goturubedelicmal.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        ' Changes to the measurement pages leave kesifguncel True. The user is sent to the summary
        ' page, whose button turns Aqua, before this one can be built.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı")
            Metrajicmali.BackColor = System.Drawing.Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        Dim veri1 As String
        On Error Resume Next
        ' The form is 30 narrower than the 9-column page, and every panel shifts left by the same
        ' 30 to fit the 765-wide grid.
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 723
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 893
        Anasayfa.Left = 893
        textBox1.Text = textBox1.Text & " /elektrik yaklaşık maliyet cetveli(götürü bedel)"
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
            veri1 = ""
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            Dim mukay As String
            ' In comparative mode purelkmuk.met is read when it exists, and purelk.met otherwise.
            If Mukayeseli.Visible = True And Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met", vbNormal) <> "" Then
                mukay = "purelkmuk.met"
            Else
                mukay = "purelk.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & mukay, vbNormal) <> "" Then
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & mukay, OpenMode.Input, OpenAccess.Read)
                ' As on the summary page, only the last field read survives the loop before it is
                ' pasted into AxMSFlexGrid2.
                Do While EOF(40) = False
                    Input(40, veri1)
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(veri1)
                FileClose(40)
            End If

            ' Goturubirimyerles receives the freshly cleared grid together with the price grid.
            ' The same numbering and Keshesap calls as the summary page then follow.
            Goturubirimyerles(AxMSFlexGrid1, AxMSFlexGrid2)
            Call Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            Call Keshesap(AxMSFlexGrid1, False)
            .Visible = True
            ' The lump-sum page keeps its own scroll position in Topunun(11), separate from slot
            ' 1.
            If Topunun(11) > 0 Then
                .TopRow = Topunun(11)
            Else
                .TopRow = 1
            End If
            If PozNGizleMenu.Checked = True Then
                ' The shared kze is reused as the loop counter, so it ends at Rows rather than
                ' holding a row count.
                For kze = 1 To .Rows - 1
                    .Row = kze
                    .Col = 2
                    .RowSel = kze
                    .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If
        End With
        ' Unlike the summary page, this one also disables the undo and redo buttons instead of
        ' only resetting their buffers.
        Goturubedelicmal.Enabled = False
        Goturubedelicmal.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub
End Class
