' Drives an analysis window whose main grid, AxMSFlexGrid1, is rebuilt as a different view each
' time a section button is clicked: four 9-column input tables (inşaat, tesisat, elektrik,
' tefriş-peyzaj) and two 7-column lists (inşaat and tesisat). Every view handler keeps the same
' order: Sonkaydet, then Dugme_Kullan, then a network check that can end the handler, then grid
' layout, then a section-specific pair of fill routines, then greying its own button and restoring
' a scroll position from Topunun. Topunun is indexed by view, 0 to 5, in the order the handlers
' appear. Both navigation buttons call Sonkaydet before closing, and the Closed handler brings
' Calisma_kitaplari back up.
Partial Public Class Analiz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On load the title box starts from asisinadi and the menu and tool strips are disabled; the
    ''' section handlers later append to this title rather than replace it.
    ''' </summary>
    Private Sub Analiz_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' From here on a failing statement is skipped and the next one runs, so one failing style
        ' assignment does not stop the rest of the load.
        On Error Resume Next
        TextBox1.Text = asisinadi
        menuStrip1.Enabled = False
        toolStrip1.Enabled = False
        ' TextBox5 is the style source: its foreground colour and font are copied onto the title,
        ' TextBox2 and the grid's normal and fixed cells so they all look alike.
        TextBox1.ForeColor = TextBox5.ForeColor
        Fonksiyonlar.Text1_yazibuyuk(TextBox1, False)
        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font
        ' mukasemi is set to True only here, when Gorsifirla returns a positive value; on zero or
        ' a negative result it keeps whatever value it already had.
        If Gorsifirla() > 0 Then
            mukasemi = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close of this form, including the Close calls in the navigation handlers
    ''' below, and reopens the workbook window with Klasorsecim.
    ''' </summary>
    Private Sub Analiz_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    ''' <summary>
    ''' Saves first, then closes; because Close raises the Closed handler above, Calisma_kitaplari
    ''' is shown and Klasorsecim runs once there and once more in the two lines after Close.
    ''' </summary>
    Private Sub Calisma_Kitap_Click(sender As Object, e As EventArgs) Handles Calisma_Kitap.Click
        Sonkaydet()
        Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    ''' <summary>
    ''' Returns to the home form; Sonkaydet runs before Close so the save happens while this form is
    ''' still open.
    ''' </summary>
    Private Sub Ana_Sayfa_Click(sender As Object, e As EventArgs) Handles Ana_Sayfa.Click
        Sonkaydet()
        Close()
        ' Must come after Close: the Closed handler has just shown Calisma_kitaplari again, and
        ' this line closes it so that Galrotia is the form left shown.
        Calisma_kitaplari.Close()
        Galrotia.Show()
    End Sub

    Private Sub Veribank_Click(sender As Object, e As EventArgs) Handles Veribank.Click
        ' Any error while showing the data bank form is skipped; WindowState is set to Normal
        ' after BringToFront so a minimised window is restored as well.
        On Error Resume Next
        Veri_bankasi.Show()
        Veri_bankasi.BringToFront()
        Veri_bankasi.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Opens the inşaat input table. Saving and Dugme_Kullan run before the network check, so they
    ''' have already happened even if the check below ends the handler.
    ''' </summary>
    Private Sub Insaat_Click(sender As Object, e As EventArgs) Handles Insaat.Click
        Sonkaydet()
        Dugme_Kullan()
        ' Agbag is called only when bilgisayar_sec is exactly "KULLANICI"; if bagyokdevam is then
        ' False the handler exits with the grid untouched. For any other value the check is
        ' skipped.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Not Ag_baglanti.bagyokdevam Then Exit Sub
        End If
        ' Error skipping starts only after the network check, so errors raised in Sonkaydet,
        ' Dugme_Kullan or Agbag still surface normally.
        On Error Resume Next
        ' Appends rather than replaces: the suffix is added to whatever TextBox1 holds at this
        ' point.
        TextBox1.Text &= " /inşaat analiz girdileri tablosu"
        Fonksiyonlar.Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            ' Clear empties the cells; Cols and Rows then set the table to 10 columns and 6000
            ' rows, with row 0 as the header row and column 0 as the fixed column.
            .Cols = 10 : .Rows = 6000 : .FixedCols = 1 : .FixedRows = 1
            ' Grid height follows the form's current Height less 145, and Top = 98 places the grid
            ' below the title area.
            .Height = Height - 145
            .Left = 2 : .Top = 98 : .Width = 812
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "RAYİÇ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "   MİKTAR")
            .set_TextMatrix(0, 6, "BİRİM FİYAT")
            .set_TextMatrix(0, 7, "TOPLAM MİKTAR")
            .set_TextMatrix(0, 8, "TOPLAM FİYAT")
            .set_TextMatrix(0, 9, "V.B.")
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            ' Column 0 is the fixed column but is only 10 wide, so it is practically hidden and SN
            ' shows as the first visible column.
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 420)
            ' In MSFlexGrid, alignment 4 centres a column's text and 1 aligns it left, so the item
            ' name column 3 is the only left-aligned one here.
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3600)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 650)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1200)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1200)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1250)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 1250)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 800)
            .set_ColAlignment(9, 4)
        End With
        ' AxMSFlexGrid2 is cleared and reset to 9 columns by 525 rows on every view switch, before
        ' the fill routines run.
        With AxMSFlexGrid2
            .Clear()
            .Cols = 9 : .Rows = 525
        End With
        ' Row height follows the title font: at size 10 or below every data row is 500 high, above
        ' 10 it is 600. For example, size 12 sets all 5999 data rows, 1 to 5999, to 600. The two
        ' branches cover every size.
        If TextBox1.Font.Size <= 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 500)
            Next
        ElseIf TextBox1.Font.Size > 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 600)
            Next
        End If
        ' Icmaliskal then Icmalana fill AxMSFlexGrid1 for the inşaat section; each other section
        ' handler uses its own pair in the same two-step order.
        Icmaliskal()
        Icmalana(AxMSFlexGrid1)
        ' The active view's button is disabled and greyed, so its click cannot fire again until
        ' something re-enables it.
        Insaat.Enabled = False : Insaat.BackColor = Color.LightGray
        AxMSFlexGrid1.Visible = True
        ' Topunun(0) holds the saved first visible row for this view; zero or less falls back to
        ' row 1, the first data row under the header.
        If Topunun(0) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(0)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub
    ''' <summary>
    ''' Tesisat table: same layout and order as the inşaat table, differing only in the title
    ''' suffix, the fill pair and Topunun index 1.
    ''' </summary>
    Private Sub Tesisat_Click(sender As Object, e As EventArgs) Handles Tesisat.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Not Ag_baglanti.bagyokdevam Then Exit Sub
        End If
        On Error Resume Next
        TextBox1.Text &= " /tesisat analiz girdileri tablosu"
        Fonksiyonlar.Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 10 : .Rows = 6000 : .FixedCols = 1 : .FixedRows = 1
            .Height = Height - 145
            .Left = 2 : .Top = 98 : .Width = 812
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "RAYİÇ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "   MİKTAR")
            .set_TextMatrix(0, 6, "BİRİM FİYAT")
            .set_TextMatrix(0, 7, "TOPLAM MİKTAR")
            .set_TextMatrix(0, 8, "TOPLAM FİYAT")
            .set_TextMatrix(0, 9, "V.B.")
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 420)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3600)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 650)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1200)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1200)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1250)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 1250)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 800)
            .set_ColAlignment(9, 4)
        End With
        With AxMSFlexGrid2
            .Clear()
            .Cols = 9 : .Rows = 525
        End With
        If TextBox1.Font.Size <= 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 500)
            Next
        ElseIf TextBox1.Font.Size > 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 600)
            Next
        End If
        ' The tes fill pair replaces Icmaliskal and Icmalana, keeping the same order and the same
        ' target grid.
        Icmaliskaltes()
        Icmalanates(AxMSFlexGrid1)
        Tesisat.Enabled = False : Tesisat.BackColor = Color.LightGray
        AxMSFlexGrid1.Visible = True
        If Topunun(1) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(1)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub
    ''' <summary>
    ''' Elektrik table: same steps as the inşaat table, with the elk fill pair and Topunun index 2.
    ''' </summary>
    Private Sub Elektrik_Click(sender As Object, e As EventArgs) Handles Elektrik.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Not Ag_baglanti.bagyokdevam Then Exit Sub
        End If
        On Error Resume Next
        TextBox1.Text &= " /elektrik analiz girdileri tablosu"
        Fonksiyonlar.Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 10 : .Rows = 6000 : .FixedCols = 1 : .FixedRows = 1
            .Height = Height - 145
            .Left = 2 : .Top = 98 : .Width = 812
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "RAYİÇ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "   MİKTAR")
            .set_TextMatrix(0, 6, "BİRİM FİYAT")
            .set_TextMatrix(0, 7, "TOPLAM MİKTAR")
            .set_TextMatrix(0, 8, "TOPLAM FİYAT")
            .set_TextMatrix(0, 9, "V.B.")
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 420)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3600)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 650)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1200)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1200)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1250)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 1250)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 800)
            .set_ColAlignment(9, 4)
        End With
        With AxMSFlexGrid2
            .Clear()
            .Cols = 9 : .Rows = 525
        End With
        If TextBox1.Font.Size <= 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 500)
            Next
        ElseIf TextBox1.Font.Size > 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 600)
            Next
        End If
        ' Fills AxMSFlexGrid1 with the elk pair after the grid shape and row heights are already
        ' set.
        Icmaliskalelk()
        Icmalanaelk(AxMSFlexGrid1)
        Elektrik.Enabled = False : Elektrik.BackColor = Color.LightGray
        AxMSFlexGrid1.Visible = True
        If Topunun(2) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(2)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub
    ''' <summary>
    ''' Tefriş-peyzaj table: same steps as the inşaat table, with the tefris fill pair and Topunun
    ''' index 3.
    ''' </summary>
    Private Sub Tefris_Click(sender As Object, e As EventArgs) Handles Tefris.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Not Ag_baglanti.bagyokdevam Then Exit Sub
        End If
        On Error Resume Next
        TextBox1.Text &= " /tefriş-peyzaj analiz girdileri tablosu"
        Fonksiyonlar.Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 10 : .Rows = 6000 : .FixedCols = 1 : .FixedRows = 1
            .Height = Height - 145
            .Left = 2 : .Top = 98 : .Width = 812
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "RAYİÇ NO")
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "   MİKTAR")
            .set_TextMatrix(0, 6, "BİRİM FİYAT")
            .set_TextMatrix(0, 7, "TOPLAM MİKTAR")
            .set_TextMatrix(0, 8, "TOPLAM FİYAT")
            .set_TextMatrix(0, 9, "V.B.")
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 420)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3600)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 650)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1200)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1200)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1250)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 1250)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 800)
            .set_ColAlignment(9, 4)
        End With
        With AxMSFlexGrid2
            .Clear()
            .Cols = 9 : .Rows = 525
        End With
        If TextBox1.Font.Size <= 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 500)
            Next
        ElseIf TextBox1.Font.Size > 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 600)
            Next
        End If
        ' Fills AxMSFlexGrid1 with the tefris pair after the grid shape and row heights are
        ' already set.
        Icmaliskaltefris()
        Icmalanatefris(AxMSFlexGrid1)
        Tefris.Enabled = False : Tefris.BackColor = Color.LightGray
        AxMSFlexGrid1.Visible = True
        If Topunun(3) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(3)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub

    ''' <summary>
    ''' Inşaat list view: the visible grid becomes an 8-column, 1000-row list, while the 10-column
    ''' section data is loaded into AxMSFlexGrid4 instead.
    ''' </summary>
    Private Sub Insaat_icmal_Click(sender As Object, e As EventArgs) Handles Insaat_icmal.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Not Ag_baglanti.bagyokdevam Then Exit Sub
        End If
        On Error Resume Next
        TextBox1.Text &= " /inşaat analiz girdileri listesi"
        Fonksiyonlar.Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            ' Smaller than the table views: 8 columns (7 visible plus the near-hidden column 0),
            ' 1000 rows and a width of 765.
            .Cols = 8 : .Rows = 1000 : .FixedCols = 1 : .FixedRows = 1
            .Height = Height - 145
            .Left = 2 : .Top = 98 : .Width = 765
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "RAYİÇ NO")
            .set_TextMatrix(0, 3, "                        İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİMİ")
            .set_TextMatrix(0, 5, "B.FİYAT")
            .set_TextMatrix(0, 6, "TOPLAM MİKTAR")
            .set_TextMatrix(0, 7, "TOPLAM FİYAT")
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 500)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1500)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 4000)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 800)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1300)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1500)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1500)
            .set_ColAlignment(7, 4)
        End With
        ' Here the row-height loop covers 999 data rows, because Rows was set to 1000 above; the
        ' grid must be resized before this loop runs.
        If TextBox1.Font.Size <= 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 500)
            Next
        ElseIf TextBox1.Font.Size > 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 600)
            Next
        End If
        With AxMSFlexGrid2
            .Clear()
            .Cols = 9 : .Rows = 525
        End With
        ' AxMSFlexGrid4 gets the same 10 by 6000 shape as the table-view grid, so the same
        ' Icmalana routine can fill it in place of AxMSFlexGrid1.
        With AxMSFlexGrid4
            .Clear()
            .Cols = 10 : .Rows = 6000
        End With
        Icmaliskal()
        Icmalana(AxMSFlexGrid4)
        ' listele runs last, after AxMSFlexGrid4 has been filled and AxMSFlexGrid1 has been laid
        ' out as the list.
        listele()
        Insaat_icmal.Enabled = False : Insaat_icmal.BackColor = Color.LightGray
        AxMSFlexGrid1.Visible = True
        ' Index 4 is this list view's own slot in Topunun, separate from index 0 used by the
        ' inşaat table.
        If Topunun(4) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(4)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub

    ''' <summary>
    ''' Tesisat list: same steps as the inşaat list, with the tes fill pair writing into
    ''' AxMSFlexGrid4 and Topunun index 5.
    ''' </summary>
    Private Sub Tesisat_icmal_Click(sender As Object, e As EventArgs) Handles Tesisat_icmal.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Not Ag_baglanti.bagyokdevam Then Exit Sub
        End If
        On Error Resume Next
        TextBox1.Text &= " /tesisat analiz girdileri listesi"
        Fonksiyonlar.Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8 : .Rows = 1000 : .FixedCols = 1 : .FixedRows = 1
            .Height = Height - 145
            .Left = 2 : .Top = 98 : .Width = 765
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "RAYİÇ NO")
            .set_TextMatrix(0, 3, "                        İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİMİ")
            .set_TextMatrix(0, 5, "B.FİYAT")
            .set_TextMatrix(0, 6, "TOPLAM MİKTAR")
            .set_TextMatrix(0, 7, "TOPLAM FİYAT")
            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 500)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1500)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 4000)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 800)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1300)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1500)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1500)
            .set_ColAlignment(7, 4)
        End With
        If TextBox1.Font.Size <= 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 500)
            Next
        ElseIf TextBox1.Font.Size > 10 Then
            For i = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.set_RowHeight(i, 600)
            Next
        End If
        With AxMSFlexGrid2
            .Clear()
            .Cols = 9 : .Rows = 525
        End With
        With AxMSFlexGrid4
            .Clear()
            .Cols = 10 : .Rows = 6000
        End With
        ' As in the inşaat list, the fill target is AxMSFlexGrid4 rather than the visible grid.
        Icmaliskaltes()
        Icmalanates(AxMSFlexGrid4)
        listele()
        Tesisat_icmal.Enabled = False : Tesisat_icmal.BackColor = Color.LightGray
        AxMSFlexGrid1.Visible = True
        If Topunun(5) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(5)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub

End Class
