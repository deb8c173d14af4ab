' Builds three cost-summary views in the shared grid AxMSFlexGrid1, one per click handler, and all
' three handlers follow the same path. Each runs Sonkaydet, checks the form-level flags geridonus,
' kesifguncel, bilgisayar_sec and bagyokdevam, widens the form, and moves the side panels. It then
' sets the grid's headers and columns and loads a saved .met file from the project folder into the
' staging grid AxMSFlexGrid2. Helper routines copy from the staging grid into AxMSFlexGrid1,
' number the rows and total them. The third handler also reads a second file and draws a currency
' image in each priced row.
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    Private WithEvents Goturubedelicmal As Button
    Private WithEvents Teklificmal As Button

    ''' <summary>
    ''' Stops early in three cases: a pending geridonus flag, which is cleared so the next click
    ''' goes through; unsaved metraj input, which warns and highlights Metrajicmali in Aqua; or, on
    ''' a "KULLANICI" machine, Agbag leaving bagyokdevam False.
    ''' </summary>
    Private Sub Goturubedelicmal_Click(sender As Object, e As EventArgs) Handles Goturubedelicmal.Click
        Sonkaydet()
        If geridonus = True Then geridonus = False : Exit Sub
        If kesifguncel = True Then MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı") : Metrajicmali.BackColor = Color.Aqua : Exit Sub
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' From here on, runtime errors are skipped silently, so a failed file open or a failed
        ' grid call does not abort the rest of the layout.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        ' The suffix is appended to the existing caption rather than replacing it.
        TextBox1.Text = TextBox1.Text + " /inşaat yaklaşık maliyet cetveli(götürü bedel)"
        Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            ' 525 rows with one fixed header row leaves 524 data rows, and the staging grid is
            ' sized to the same count.
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .set_TextMatrix(0, 1, "SN") : .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                        İMALATIN ADI")
            .set_TextMatrix(0, 4, "MİKTARI") : .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "BİRİM FİYAT") : .set_TextMatrix(0, 7, "TUTARI")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            ' Column 0 is the fixed column, and a width of 10 twips keeps it practically
            ' invisible. In the column alignments, 4 centres the text and 1 left-aligns the
            ' item-name column.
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
            Dim kum As String = ""
            AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Rows = 525 : AxMSFlexGrid2.Cols = 9
            Dim metins As String
            ' VB's And does not short-circuit, so Dir is called even when Mukayeseli is hidden.
            ' The purinsmuk.met file is chosen only if the panel is visible and that file exists;
            ' otherwise purins.met is used.
            If Mukayeseli.Visible = True And Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\purinsmuk.met") <> "" Then
                metins = "purinsmuk.met"
            Else
                metins = "purins.met"
            End If
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metins) <> "" Then
                FileOpen(4, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metins, OpenMode.Input, OpenAccess.Read, -1)
                ' Each Input call overwrites kum, so after the loop kum holds only the last
                ' comma-delimited field in the file.
                While EOF(4) = 0
                    Input(4, kum)
                End While
                ' Selecting from row 1, column 0 to the last row and column before assigning Clip
                ' pastes the converted text across the whole staging grid in one block.
                AxMSFlexGrid2.Col = 0 : AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1 : AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(kum)
                FileClose(4)
            End If
            ' Goturubirimyerles reads the staging grid filled above into AxMSFlexGrid1, and then
            ' Man_sirakoyilk and Keshesap run over the result, so the load must finish first.
            Goturubirimyerles(AxMSFlexGrid1, AxMSFlexGrid2)
            Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            Keshesap(AxMSFlexGrid1, False)
            .Visible = True
            ' Topunun keeps a scroll position per view, and this view uses slot 13. A value of 0
            ' or less falls back to the first data row.
            If Topunun(13) > 0 Then .TopRow = Topunun(13) Else .TopRow = 1
            ' Hiding is done by painting column 2's text in the background colour, so the codes
            ' stay in the grid and remain readable by code.
            If PozNGizleMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    .Row = kze : .Col = 2
                    .RowSel = kze : .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If
        End With
        ' Disabling this view's own button prevents it from being rebuilt on top of itself, and
        ' the disabled toolbar buttons are not offered in this view.
        Goturubedelicmal.Enabled = False
        Goturubedelicmal.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub
    ''' <summary>
    ''' Same guard and layout sequence as the götürü bedel view. The data step uses Man_birimfiyduz
    ''' with True, and the scroll slot is 15.
    ''' </summary>
    Private Sub Teklificmal_Click(sender As Object, e As EventArgs) Handles Teklificmal.Click
        Sonkaydet()
        If geridonus = True Then geridonus = False : Exit Sub
        If kesifguncel = True Then MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı") : Metrajicmali.BackColor = Color.Aqua : Exit Sub
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        TextBox1.Text = TextBox1.Text + " /inşaat yaklaşık maliyet cetveli(birim fiyat teklif)"
        Text1_yazibuyuk(TextBox1, False)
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
            .set_TextMatrix(0, 1, "SN") : .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                        İMALATIN ADI")
            .set_TextMatrix(0, 4, "MİKTARI") : .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "BİRİM FİYAT") : .set_TextMatrix(0, 7, "TUTARI")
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
            Dim kum As String = ""
            AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Rows = 525 : AxMSFlexGrid2.Cols = 9
            Dim metins As String
            If Mukayeseli.Visible = True And Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\purinsmuk.met") <> "" Then
                metins = "purinsmuk.met"
            Else
                metins = "purins.met"
            End If
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metins) <> "" Then
                ' Clearing Err before opening lets the loop condition below stop reading once the
                ' open or any Input call fails, instead of looping on a file number that never
                ' reached EOF.
                Err.Clear()
                FileOpen(4, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metins, OpenMode.Input, OpenAccess.Read, -1)
                While Err.Number = 0 AndAlso EOF(4) = 0
                    Input(4, kum)
                End While
                AxMSFlexGrid2.Col = 0 : AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1 : AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(kum)
                FileClose(4)
            End If
            Man_birimfiyduz(AxMSFlexGrid1, AxMSFlexGrid2, True)
            Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            Keshesap(AxMSFlexGrid1, False)
            .Visible = True
            ' This view's saved scroll position is slot 15 of Topunun.
            If Topunun(15) > 0 Then .TopRow = Topunun(15) Else .TopRow = 1
            If PozNGizleMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    .Row = kze : .Col = 2
                    .RowSel = kze : .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If
        End With
        Teklificmal.Enabled = False
        Teklificmal.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub
    ''' <summary>
    ''' The teklif-fiyat view adds a ninth "PB" column and fills the grid in two passes. A
    ''' unit-price file goes through Man_birimfiyduz with False, then a second file goes through
    ''' Man_pozfiyatbirim.
    ''' </summary>
    Private Sub Metrajicmalbir_Click(sender As Object, e As EventArgs) Handles Metrajicmalbir.Click
        Sonkaydet()
        If geridonus = True Then geridonus = False : Exit Sub
        If kesifguncel = True Then MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı") : Metrajicmali.BackColor = Color.Aqua : Exit Sub
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' New Integer(1) {} creates two-element arrays (indices 0 and 1). Together with both
        ' counters set to -1, this resets the Geri_Al_*, Al_Row, Al_Col and Top_R state each time
        ' this view opens.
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
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        TextBox1.Text = TextBox1.Text + " /inşaat yaklaşık maliyet cetveli(teklif fiyat)"
        Text1_yazibuyuk(TextBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 9
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "SN") : .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                        İMALATIN ADI")
            .set_TextMatrix(0, 4, "MİKTARI") : .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "Teklif Birim Fiyat") : .set_TextMatrix(0, 7, "TUTARI")
            .set_TextMatrix(0, 8, "PB")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            ' Column 3 is narrowed from 4430 to 4080 twips, which frees exactly the 350 twips
            ' given to column 8, so the total width matches the other two views.
            .set_ColWidth(3, 4080)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 1200)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 660)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1300)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1600)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 350)
            .set_ColAlignment(8, 4)
            Dim kum As String
            Dim metins, metinsbir As String
            ' The two files are picked independently. With Mukayeseli visible, each "muk" variant
            ' is used only if it exists, so one file can be the muk variant while the other is
            ' not.
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\purinsmuk.met") <> "" Then
                    metins = "purinsmuk.met"
                Else
                    metins = "purins.met"
                End If
                If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\purinsbirmuk.met") <> "" Then
                    metinsbir = "purinsbirmuk.met"
                Else
                    metinsbir = "purinsbir.met"
                End If
            Else
                metins = "purins.met"
                metinsbir = "purinsbir.met"
            End If
            AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Rows = 525 : AxMSFlexGrid2.Cols = 9
            kum = ""
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metins) <> "" Then
                Err.Clear()
                FileOpen(4, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metins, OpenMode.Input, OpenAccess.Read, -1)
                While Err.Number = 0 AndAlso EOF(4) = 0
                    Input(4, kum)
                End While
                AxMSFlexGrid2.Col = 0 : AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1 : AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(kum)
                FileClose(4)
            End If
            Man_birimfiyduz(AxMSFlexGrid1, AxMSFlexGrid2, False)
            ' Clear empties the cells but keeps the 525×9 size, so data from the first file cannot
            ' leak into the second pass.
            AxMSFlexGrid2.Clear()
            kum = ""
            If Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metinsbir) <> "" Then
                Err.Clear()
                ' File number 111 keeps this read separate from number 4, which was closed above.
                FileOpen(111, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + metinsbir, OpenMode.Input, OpenAccess.Read, -1)
                While Err.Number = 0 AndAlso EOF(111) = 0
                    Input(111, kum)
                End While
                ' This paste starts at column 1 instead of column 0, so the second file's first
                ' field lands one column to the right of where the first file's did.
                AxMSFlexGrid2.Col = 1 : AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1 : AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(kum)
                FileClose(111)
            End If
            Man_pozfiyatbirim(AxMSFlexGrid1, AxMSFlexGrid2)
            Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            Keshesap(AxMSFlexGrid1, False)
            .Visible = True
            ' This view's saved scroll position is slot 2 of Topunun.
            If Topunun(2) > 0 Then .TopRow = Topunun(2) Else .TopRow = 1
            If PozNGizleMenu.Checked = True Then
                For kze = 1 To .Rows - 1
                    .Row = kze : .Col = 2
                    .RowSel = kze : .ColSel = 2
                    .CellForeColor = .BackColor
                Next
            End If
            ' Maps the currency text to an index into imageList1: "TL" or blank gives 0, "$" gives
            ' 1 and "€" gives 2. Any other text leaves Girissifre.simgesay at its earlier value.
            If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
                Girissifre.simgesay = 0
            ElseIf semisye(1) = "$" Then
                Girissifre.simgesay = 1
            ElseIf semisye(1) = "€" Then
                Girissifre.simgesay = 2
            End If
            For satir As Integer = 1 To .Rows - 1
                ' And binds tighter than Or, so a row qualifies when both SN and POZ NO are
                ' non-blank, or when TUTARI alone is numeric. A totals row with only a numeric
                ' amount therefore also gets the image.
                If Trim(.get_TextMatrix(satir, 1)) <> "" And Trim(.get_TextMatrix(satir, 2)) <> "" Or IsNumeric(.get_TextMatrix(satir, 7)) = True Then
                    .Row = satir : .Col = 8
                    .CellPicture = imageList1.Images(CInt(Girissifre.simgesay))
                    ' Alignment 7 places the picture at the centre bottom of the cell.
                    .CellPictureAlignment = 7
                End If
            Next
        End With
        Metrajicmalbir.Enabled = False
        Metrajicmalbir.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        ' The staging grid is cut to 3 columns after use, and the 9-column size is restored only
        ' by the next handler that resets it.
        AxMSFlexGrid2.Cols = 3
    End Sub
End Class
