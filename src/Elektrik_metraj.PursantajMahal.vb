' Three click handlers, each rebuilding the main grid AxMSFlexGrid1 as a different electrical
' report view: a percentage table, a place list and a combined item-and-place list. All three run
' the same guard sequence first: Sonkaydet, the one-shot geridonus flag, the kesifguncel warning,
' Dugme_Kullan and, for bilgisayar_sec "KULLANICI", Agbag gated by bagyokdevam. Each then sets a
' fixed layout and reads .met text files from the folder built from galrotiadosyayolu, DosyaAdlari
' and isinadi. The last value read from each file is pasted into a grid through Clip. When
' Mukayeseli is visible, a "muk" variant of each file is used if it exists. Finally the clicked
' button is disabled and grayed, so the same view cannot be rebuilt by clicking it again.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Partial Public Class Elektrik_metraj
    Inherits Form

    ''' <summary>
    ''' Computes four totals from icsonins.met, appends the electrical share to textBox1, then
    ''' builds the percentage table from scratch grids AxMSFlexGrid2 and AxMSFlexGrid4.
    ''' </summary>
    Private Sub Pursantaj_Click(sender As Object, e As EventArgs) Handles Pursantaj.Click
        Sonkaydet()
        ' geridonus is cleared before leaving, so only this one click is cancelled and the next
        ' click proceeds.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        ' While kesifguncel is set, the view is not built and Metrajicmali is highlighted instead.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' From here on, runtime errors are skipped rather than raised, so a missing file or a bad
        ' cell does not stop the handler; the Err.Number test in the record loops depends on this.
        On Error Resume Next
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
        textBox1.Text += " /elektrik pursantajı "
        ' The label appended here is completed by the percentage value appended after the totals
        ' are read.
        textBox1.Text += " /elektrik imalatları yüzdesi= "
        With AxMSFlexGrid1
            .Clear()
            .Cols = 6
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                          İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİM"
            .TextMatrix(0, 5) = "YÜZDESİ (%)"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1450
            .ColAlignment(2) = 4
            .ColWidth(3) = 5300
            .ColAlignment(3) = 1
            .ColWidth(4) = 800
            .ColAlignment(4) = 4
            .ColWidth(5) = 3100
            .ColAlignment(5) = 4
            Dim yazi_ As String = ""
            ' kze counts record numbers below and is reused later as the loop variable for hiding
            ' cells.
            kze = 0
            Dim icmalyol As String
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met") <> Nothing Then
                    icmalyol = "purelkmuk.met"
                Else
                    icmalyol = "purelk.met"
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met") <> Nothing Then
                    Err.Clear()
                    ' The file is opened for random access with 200-byte records, and FileGet
                    ' reads record number kze starting at 1; reading stops at end of file or at
                    ' the first error.
                    FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
                    Do While Err.Number = 0 AndAlso Not EOF(23)
                        kze += 1
                        FileGet(23, yazi_, kze)
                        ' In the comparative layout the four totals sit in records 18 to 21, while
                        ' the other branch reads records 1, 3, 5 and 7. sem(2) is the value whose
                        ' share is shown.
                        If kze = 18 Then
                            ' A value is stored only when Sayi_Yazi returns something numeric. sem
                            ' is not reset in this handler, so a missing or non-numeric record
                            ' leaves whatever sem already held.
                            If IsNumeric(Sayi_Yazi(yazi_)) Then sem(0) = Convert.ToDouble(Sayi_Yazi(yazi_))
                        ElseIf kze = 19 Then
                            If IsNumeric(Sayi_Yazi(yazi_)) Then sem(1) = Convert.ToDouble(Sayi_Yazi(yazi_))
                        ElseIf kze = 20 Then
                            If IsNumeric(Sayi_Yazi(yazi_)) Then sem(2) = Convert.ToDouble(Sayi_Yazi(yazi_))
                        ElseIf kze = 21 Then
                            If IsNumeric(Sayi_Yazi(yazi_)) Then sem(3) = Convert.ToDouble(Sayi_Yazi(yazi_))
                        End If
                    Loop
                    FileClose(23)
                End If
                ' Example: sem = 100, 200, 50, 150 gives tem = 500 and 50 / 500 * 100 = 10
                ' appended to textBox1. When tem is 0, Double division yields NaN or infinity
                ' instead of raising an error.
                tem = sem(0) + sem(1) + sem(2) + sem(3)
                textBox1.Text += (sem(2) / tem * 100).ToString
                Text1_yazibuyuk(textBox1, False)
            Else
                icmalyol = "purelk.met"
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met") <> Nothing Then
                    Err.Clear()
                    FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
                    Do While Err.Number = 0 AndAlso Not EOF(23)
                        kze += 1
                        FileGet(23, yazi_, kze)
                        If kze = 1 Then
                            If IsNumeric(Sayi_Yazi(yazi_)) Then sem(0) = Convert.ToDouble(Sayi_Yazi(yazi_))
                        ElseIf kze = 3 Then
                            If IsNumeric(Sayi_Yazi(yazi_)) Then sem(1) = Convert.ToDouble(Sayi_Yazi(yazi_))
                        ElseIf kze = 5 Then
                            If IsNumeric(Sayi_Yazi(yazi_)) Then sem(2) = Convert.ToDouble(Sayi_Yazi(yazi_))
                        ElseIf kze = 7 Then
                            If IsNumeric(Sayi_Yazi(yazi_)) Then sem(3) = Convert.ToDouble(Sayi_Yazi(yazi_))
                        End If
                    Loop
                    FileClose(23)
                End If
                tem = sem(0) + sem(1) + sem(2) + sem(3)
                textBox1.Text += (sem(2) / tem * 100).ToString
                Text1_yazibuyuk(textBox1, False)
            End If
            yazi_ = ""
            ' AxMSFlexGrid2 receives the raw file data and AxMSFlexGrid4 the processed rows; both
            ' get 9 columns so that columns 5 to 7 exist for the copy below.
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & icmalyol) <> Nothing Then
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & icmalyol, OpenMode.Input)
                ' Each Input call overwrites yazi_, so only the last field in the file reaches the
                ' grid.
                Do While Not EOF(40)
                    Input(40, yazi_)
                Loop
                ' Selecting from row 1, column 0 to the last cell makes Clip fill the data area
                ' from its top-left corner, splitting the text on tabs and line breaks.
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(yazi_)
                FileClose(40)
            End If
            ' After these two calls, column 7 of AxMSFlexGrid4 is read as each row's amount,
            ' column 6 as heading text and column 5 as the unit.
            Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
            Keshesap(AxMSFlexGrid4, True)
            yuzdesat = 0
            For i As Integer = 1 To (AxMSFlexGrid4.Rows - 1)
                .TextMatrix(i, 1) = AxMSFlexGrid4.TextMatrix(i, 1)
                .TextMatrix(i, 2) = AxMSFlexGrid4.TextMatrix(i, 2)
                .TextMatrix(i, 3) = AxMSFlexGrid4.TextMatrix(i, 3)
                .TextMatrix(i, 4) = AxMSFlexGrid4.TextMatrix(i, 5)
                ' A row with an empty POZ NO (column 2) is treated as a heading: its name cell is
                ' replaced with the indented column-6 text.
                If (Trim(AxMSFlexGrid4.TextMatrix(i, 1)) <> "" And Trim(AxMSFlexGrid4.TextMatrix(i, 2)) = "") Or (Trim(AxMSFlexGrid4.TextMatrix(i, 1)) = "" And Trim(AxMSFlexGrid4.TextMatrix(i, 2)) = "") Then
                    .TextMatrix(i, 3) = "                               " + AxMSFlexGrid4.TextMatrix(i, 6)
                End If
                ' GruplaraOranMenu divides by sem(2) and GeneleOranMenu by tem. Example: an amount
                ' of 25 gives 25 / 50 * 100 = 50 against sem(2) = 50, or 5 against tem = 500. If
                ' neither menu is checked, column 5 stays empty. yuzdesat ends up holding the last
                ' row with a numeric amount.
                If IsNumeric(AxMSFlexGrid4.TextMatrix(i, 7)) And GruplaraOranMenu.Checked = True Then
                    .TextMatrix(i, 5) = (CDbl(AxMSFlexGrid4.TextMatrix(i, 7)) / sem(2)) * 100
                    yuzdesat = i
                ElseIf IsNumeric(AxMSFlexGrid4.TextMatrix(i, 7)) And GeneleOranMenu.Checked = True Then
                    .TextMatrix(i, 5) = (CDbl(AxMSFlexGrid4.TextMatrix(i, 7)) / tem) * 100
                    yuzdesat = i
                End If
            Next
            Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            .Visible = True
            ' Topunun keeps a saved top row per view, with index 3 here, 4 for Mahal1 and 5 for
            ' Mahal2; 0 or less falls back to the first data row.
            If Topunun(3) > 0 Then .TopRow = Topunun(3) Else .TopRow = 1
            ' Hiding works by painting the text in the background color, so the values stay in the
            ' cells and can still be read from TextMatrix.
            If PozNGizleMenu.Checked Then
                For kze = 1 To (.Rows - 1)
                    .Row = kze
                    .Col = 2
                    .RowSel = kze
                    .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If
            ' Only rows that have a POZ NO get their percentage hidden, so heading rows keep
            ' theirs visible.
            If PozOranlarigizMenu.Checked = True Then
                For kze = 1 To (.Rows - 1)
                    If Trim(.TextMatrix(kze, 2)) <> "" Then
                        .Row = kze
                        .Col = 5
                        .RowSel = kze
                        .ColSel = 5
                        .CellForeColor = .BackColor
                    End If
                Next
            End If
        End With
        Pursantaj.Enabled = False
        Pursantaj.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub
    ''' <summary>
    ''' Builds the place list from mahelk.met, or mahelkmuk.met in comparative mode, straight into
    ''' the main grid.
    ''' </summary>
    Private Sub Mahal1_Click(sender As Object, e As EventArgs) Handles Mahal1.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' The Geri_Al_ arrays, Al_ arrays, Top_R and both counters are reset to two-slot arrays
        ' and -1, so state kept for the previous grid contents does not carry into this view.
        ' Pursantaj does not do this reset.
        Geri_Al_Yazi = New String(1) {}
        Geri_Al_Row = New Integer(1) {}
        Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {}
        Al_Col = New Integer(1) {}
        Top_R = New Integer(1) {}
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        On Error Resume Next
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
        textBox1.Text += " /elektrik mahal listesi"
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 4
            .Rows = 400
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "MAHAL NO"
            .TextMatrix(0, 2) = "      MAHAL ADI"
            .TextMatrix(0, 3) = "                                YAPILACAK İMALATLAR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 400
            .ColWidth(0) = 10
            .ColWidth(1) = 1200
            .ColAlignment(1) = 4
            .ColWidth(2) = 2250
            .ColAlignment(2) = 1
            .ColWidth(3) = 7650
            .ColAlignment(3) = 1
            Dim satır_ As String = ""
            Dim icmalyol As String
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\mahelkmuk.met") <> Nothing Then
                    icmalyol = "mahelkmuk.met"
                Else
                    icmalyol = "mahelk.met"
                End If
            Else
                icmalyol = "mahelk.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & icmalyol) <> Nothing Then
                FileOpen(43, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & icmalyol, OpenMode.Input)
                Do While Not EOF(43)
                    [Input](43, satır_)
                Loop
                ' Unlike the percentage view, the paste starts at column 1, because the file has
                ' no column for the narrow fixed column 0.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satır_
                FileClose(43)
            End If
            ' Every data row is set back to 500 after the paste, so all rows start at the same
            ' height before Sonbuyuk is called.
            For kze = 1 To (.Rows - 1)
                .RowHeight(kze) = 500
            Next
            ' Columns 2 and 3 are the ones passed to Sonbuyuk here; Mahal2 passes 3 and 4.
            Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, {2, 3})
            .Visible = True
            If Topunun(4) > 0 Then .TopRow = Topunun(4) Else .TopRow = 1
        End With
        Mahal1.Enabled = False
        Mahal1.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        ' AxMSFlexGrid2 is resized but not cleared here, so any cells within the new size keep
        ' their previous contents.
        AxMSFlexGrid2.Rows = 400
        AxMSFlexGrid2.Cols = 4
    End Sub

    ''' <summary>
    ''' Combines two files: the item list goes into the main grid and the place data into
    ''' AxMSFlexGrid2, and Man_mah2 then works on both grids.
    ''' </summary>
    Private Sub Mahal2_Click(sender As Object, e As EventArgs) Handles Mahal2.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        Geri_Al_Yazi = New String(1) {}
        Geri_Al_Row = New Integer(1) {}
        Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {}
        Al_Col = New Integer(1) {}
        Top_R = New Integer(1) {}
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        On Error Resume Next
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
        textBox1.Text += " /elektrik mahal listesi"
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 5
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "           İMALATIN ADI"
            .TextMatrix(0, 4) = "                   MAHALLERİ VE YAPILACAK İMALATLAR"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 400
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1450
            .ColAlignment(2) = 4
            .ColWidth(3) = 3340
            .ColAlignment(3) = 1
            .ColWidth(4) = 5850
            .ColAlignment(4) = 1
            Dim satır_ As String = ""
            ' The item file and the place file are checked separately, so in comparative mode one
            ' can be the "muk" variant while the other is not.
            Dim icmalyol, purelk As String
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\mahalelkmuk.met") <> Nothing Then
                    icmalyol = "mahalelkmuk.met"
                Else
                    icmalyol = "mahalelk.met"
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met") <> Nothing Then
                    purelk = "purelkmuk.met"
                Else
                    purelk = "purelk.met"
                End If
            Else
                icmalyol = "mahalelk.met"
                purelk = "purelk.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purelk) <> Nothing Then
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purelk, OpenMode.Input)
                Do While Not EOF(40)
                    [Input](40, satır_)
                Loop
                .Col = 0
                .Row = 1
                ' ColSel stops at Cols - 2 (column 3), so the pasted item list leaves column 4
                ' empty for the place text.
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                ' Unlike the place file below, this text goes through Sayi_Yazi before it is
                ' pasted.
                .Clip = Sayi_Yazi(satır_)
                FileClose(40)
            End If
            ' AxMSFlexGrid2 is cleared and given 5 columns before the place file is pasted into it
            ' from column 1.
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 5
            satır_ = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & icmalyol) <> Nothing Then
                FileOpen(44, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & icmalyol, OpenMode.Input)
                Do While Not EOF(44)
                    [Input](44, satır_)
                Loop
                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = satır_
                FileClose(44)
            End If
            ' Man_mah2 runs only after both grids are filled, so it sees the item rows and the
            ' place rows together.
            Man_mah2(AxMSFlexGrid1, AxMSFlexGrid2)
            For kze = 1 To (.Rows - 1)
                .RowHeight(kze) = 500
            Next
            Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, {3, 4})
            .Visible = True
            ' The saved top row for this view is kept at index 5 of Topunun.
            If Topunun(5) > 0 Then .TopRow = Topunun(5) Else .TopRow = 1
            ' As in the percentage view, POZ NO text is hidden by painting it in the background
            ' color; only column 2 is affected.
            If PozNGizleMenu.Checked = True Then
                For kze = 1 To (.Rows - 1)
                    .Row = kze
                    .Col = 2
                    .RowSel = kze
                    .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If
        End With
        Mahal2.Enabled = False
        Mahal2.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        ' AxMSFlexGrid2 is cut back to 2 columns after Man_mah2 has used it, so columns beyond the
        ' second are not kept for later views.
        AxMSFlexGrid2.Cols = 2
    End Sub
End Class
