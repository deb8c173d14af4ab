' Two click handlers rebuild the main grid AxMSFlexGrid1 as a cost table. One builds it with unit
' prices in 8 columns. The other builds it with offer prices in 9 columns, adding a
' currency-symbol column. Each handler follows the same sequence: it saves through Sonkaydet,
' stops on the geridonus or kesifguncel flags, and checks Agbag for the "KULLANICI" choice. It
' then lays out the grid, reads a .met file from the job folder into AxMSFlexGrid2 through Clip,
' and passes both grids on to the Man_ routines. It finishes by restoring the scroll row saved in
' Topunun and disabling its own button.
Imports AxMSFlexGridLib

Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the unit-price table: a 10-twip fixed column 0, then SN, POZ NO, name, quantity,
    ''' unit, unit price and amount. Man_birimfiyduz gets True here, while Metrajicmalbir_Click
    ''' passes False.
    ''' </summary>
    Private Sub Teklificmal_Click(sender As Object, e As EventArgs) Handles Teklificmal.Click
        Sonkaydet()
        ' The flag is cleared before leaving, so it cancels only this one click.
        If geridonus Then
            geridonus = False
            Exit Sub
        End If
        ' While kesifguncel is True the table is not built at all. Instead the Metrajicmali button
        ' is painted Aqua to point the user there.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        ' For the "KULLANICI" choice, Agbag must leave bagyokdevam True, or the handler returns
        ' before touching the grid.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' From here on, errors are skipped and execution resumes at the next statement. The read
        ' loops below therefore also test Err.Number to stop.
        On Error Resume Next
        Dim bukmetraj As AxMSFlexGrid

        ' The grid spans from Left 2 to 767, so the side panels are moved out to Left 827 beside
        ' it.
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
        ' The caption is appended to whatever textBox1 already holds.
        textBox1.Text = textBox1.Text & " /tefriş-peyzaj yaklaşık maliyet cetveli(birim fiyat teklif)"
        Text1_yazibuyuk(textBox1, False)
        bukmetraj = AxMSFlexGrid1
        bukmetraj.Clear()
        bukmetraj.Cols = 8
        ' 525 rows include header row 0, and AxMSFlexGrid2 gets the same 525 rows so pasted data
        ' can line up row for row.
        bukmetraj.Rows = 525
        bukmetraj.FixedRows = 1
        bukmetraj.FixedCols = 1
        bukmetraj.Height = Me.Height - 145
        bukmetraj.Left = 2
        bukmetraj.Top = 98
        bukmetraj.Width = 765
        bukmetraj.set_TextMatrix(0, 1, "SN")
        bukmetraj.set_TextMatrix(0, 2, "POZ NO")
        bukmetraj.set_TextMatrix(0, 3, "                        İMALATIN ADI")
        bukmetraj.set_TextMatrix(0, 4, "MİKTARI")
        bukmetraj.set_TextMatrix(0, 5, "BİRİM")
        bukmetraj.set_TextMatrix(0, 6, "BİRİM FİYAT")
        bukmetraj.set_TextMatrix(0, 7, "TUTARI")
        Fixed_yazibuyuk(AxMSFlexGrid1, 0)
        bukmetraj.RowHeightMin = 500
        bukmetraj.set_RowHeight(0, 500)
        ' In MSFlexGrid, alignment 4 centres a cell and 1 left-aligns it vertically centred. Only
        ' the name column is left-aligned.
        bukmetraj.set_ColWidth(0, 10)
        bukmetraj.set_ColWidth(1, 450)
        bukmetraj.set_ColAlignment(1, 4)
        bukmetraj.set_ColWidth(2, 1450)
        bukmetraj.set_ColAlignment(2, 4)
        bukmetraj.set_ColWidth(3, 4430)
        bukmetraj.set_ColAlignment(3, 1)
        bukmetraj.set_ColWidth(4, 1200)
        bukmetraj.set_ColAlignment(4, 4)
        bukmetraj.set_ColWidth(5, 660)
        bukmetraj.set_ColAlignment(5, 4)
        bukmetraj.set_ColWidth(6, 1300)
        bukmetraj.set_ColAlignment(6, 4)
        bukmetraj.set_ColWidth(7, 1600)
        bukmetraj.set_ColAlignment(7, 4)

        Dim metr As String = ""
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 525
        AxMSFlexGrid2.Cols = 9
        Dim dosmetr As String
        ' With Mukayeseli visible purrismuk.met is used when present, and purris.met otherwise.
        If Mukayeseli.Visible = True And Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met", FileAttribute.Normal) <> "" Then
            dosmetr = "purrismuk.met"
        Else
            dosmetr = "purris.met"
        End If
        ' Nothing is pasted when the chosen file is absent, so AxMSFlexGrid2 stays cleared.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & dosmetr, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & dosmetr, OpenMode.Input, OpenAccess.Read)
            ' Each Input call overwrites metr, so what reaches the grid is the last field read
            ' before EOF or an error.
            Do While Err.Number = 0 AndAlso Not EOF(64)
                Input(64, metr)
            Loop
            ' The selection runs from row 1, column 0 to the last cell, and Clip fills it starting
            ' at its top-left. Row 0 of AxMSFlexGrid2 is left untouched.
            AxMSFlexGrid2.Col = 0
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(metr)
            FileClose(64)
        End If

        ' AxMSFlexGrid2 now holds the file contents and is handed, with the main grid, to
        ' Man_birimfiyduz.
        Man_birimfiyduz(AxMSFlexGrid1, AxMSFlexGrid2, True)

        Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
        Keshesap(AxMSFlexGrid1, False)
        bukmetraj.Visible = True
        ' Topunun(13) holds this view's scroll row; the offer view uses Topunun(2). A value of 0
        ' or less falls back to row 1.
        If Topunun(13) > 0 Then
            bukmetraj.TopRow = Topunun(13)
        Else
            bukmetraj.TopRow = 1
        End If
        ' POZ NO values are hidden by painting their text in the grid's back colour. RowSel and
        ' ColSel are narrowed to the single cell so only column 2 of row kze changes, for rows 1
        ' to 524.
        If PozNGizleMenu.Checked Then
            For kze = 1 To bukmetraj.Rows - 1 Step 1
                bukmetraj.Row = kze
                bukmetraj.Col = 2
                bukmetraj.RowSel = kze
                bukmetraj.ColSel = 2
                bukmetraj.CellForeColor = bukmetraj.BackColor
            Next
        End If

        ' The button cannot be clicked again while this view is shown, and the page-navigation,
        ' add and undo/redo tools are switched off.
        Teklificmal.Enabled = False
        Teklificmal.BackColor = Color.LightGray

        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False

        toolpozekle.Enabled = False
        toolgerial.Enabled = False
        toolilerigit.Enabled = False
    End Sub
    ''' <summary>
    ''' Builds the offer-price table with a ninth "PB" column carrying a currency icon. It merges
    ''' two files: quantities and then unit prices.
    ''' </summary>
    Private Sub Metrajicmalbir_Click(sender As Object, e As EventArgs) Handles Metrajicmalbir.Click
        Sonkaydet()
        If geridonus Then
            geridonus = False
            Exit Sub
        End If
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

        Dim metr As String = ""
        Dim bireku, dosmetr As String
        Dim pozu As Integer
        ' The undo buffers are replaced by fresh two-element arrays and both counters set to -1,
        ' so undo and redo history start over for this view.
        Geri_Al_Yazi = New String(1) {}
        Geri_Al_Row = New Integer(1) {}
        Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {}
        Al_Col = New Integer(1) {}
        Top_R = New Integer(1) {}

        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        On Error Resume Next
        Dim bukmetraj As AxMSFlexGrid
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
        textBox1.Text = textBox1.Text & " /tefriş-peyzaj yaklaşık maliyet cetveli(teklif fiyat)"
        Text1_yazibuyuk(textBox1, False)
        bukmetraj = AxMSFlexGrid1
        bukmetraj.Clear()
        bukmetraj.Cols = 9
        bukmetraj.Rows = 525
        bukmetraj.Height = Me.Height - 145
        bukmetraj.Left = 2
        bukmetraj.Top = 98
        bukmetraj.Width = 765
        bukmetraj.FixedRows = 1
        bukmetraj.FixedCols = 1
        bukmetraj.set_TextMatrix(0, 1, "SN")
        bukmetraj.set_TextMatrix(0, 2, "POZ NO")
        bukmetraj.set_TextMatrix(0, 3, "                        İMALATIN ADI")
        bukmetraj.set_TextMatrix(0, 4, "MİKTARI")
        bukmetraj.set_TextMatrix(0, 5, "BİRİM")
        bukmetraj.set_TextMatrix(0, 6, "Teklif Birim Fiyat")
        bukmetraj.set_TextMatrix(0, 7, "TUTARI")
        bukmetraj.set_TextMatrix(0, 8, "PB")
        Fixed_yazibuyuk(AxMSFlexGrid1, 0)
        bukmetraj.RowHeightMin = 500
        bukmetraj.set_RowHeight(0, 500)
        bukmetraj.set_ColWidth(0, 10)
        bukmetraj.set_ColWidth(1, 450)
        bukmetraj.set_ColAlignment(1, 4)
        bukmetraj.set_ColWidth(2, 1450)
        bukmetraj.set_ColAlignment(2, 4)
        ' The name column is 4080 rather than 4430: the 350 twips saved go to the PB column,
        ' keeping the total width unchanged.
        bukmetraj.set_ColWidth(3, 4080)
        bukmetraj.set_ColAlignment(3, 1)
        bukmetraj.set_ColWidth(4, 1200)
        bukmetraj.set_ColAlignment(4, 4)
        bukmetraj.set_ColWidth(5, 660)
        bukmetraj.set_ColAlignment(5, 4)
        bukmetraj.set_ColWidth(6, 1300)
        bukmetraj.set_ColAlignment(6, 4)
        bukmetraj.set_ColWidth(7, 1600)
        bukmetraj.set_ColAlignment(7, 4)
        bukmetraj.set_ColWidth(8, 350)
        bukmetraj.set_ColAlignment(8, 4)

        ' With Mukayeseli visible, each "muk" file is chosen on its own if present. For example,
        ' if purrismuk.met exists but purrisbirmuk.met does not, purrismuk.met and purrisbir.met
        ' are used.
        If Mukayeseli.Visible = True Then
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met", FileAttribute.Normal) = "" Then
                dosmetr = "purris.met"
            Else
                dosmetr = "purrismuk.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\purrisbirmuk.met", FileAttribute.Normal) = "" Then
                bireku = "purrisbir.met"
            Else
                bireku = "purrisbirmuk.met"
            End If
        Else
            dosmetr = "purris.met"
            bireku = "purrisbir.met"
        End If
        'metraj kodu açılacak
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 525
        AxMSFlexGrid2.Cols = 9
        metr = ""
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & dosmetr, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & dosmetr, OpenMode.Input, OpenAccess.Read)
            Do While Err.Number = 0 AndAlso Not EOF(64)
                Input(64, metr)
            Loop
            AxMSFlexGrid2.Col = 0
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(metr)
            FileClose(64)
        End If

        ' First pass: the quantity file goes through Man_birimfiyduz with False.
        Man_birimfiyduz(AxMSFlexGrid1, AxMSFlexGrid2, False)

        ' AxMSFlexGrid2 is cleared and reused for the unit-price file, keeping its 525 rows and 9
        ' columns.
        AxMSFlexGrid2.Clear()
        metr = ""
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & bireku, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(63, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & bireku, OpenMode.Input, OpenAccess.Read)
            Do While Err.Number = 0 AndAlso Not EOF(63)
                Input(63, metr)
            Loop
            ' This paste starts at column 1, not 0, so the file's first field lands in column 1.
            AxMSFlexGrid2.Col = 1
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(metr)
            FileClose(63)
        End If

        ' Second pass: the unit-price data in AxMSFlexGrid2 is combined into the main grid by
        ' Man_pozfiyatbirim.
        Man_pozfiyatbirim(AxMSFlexGrid1, AxMSFlexGrid2)

        Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
        Keshesap(AxMSFlexGrid1, False)
        bukmetraj.Visible = True
        If Topunun(2) > 0 Then
            bukmetraj.TopRow = Topunun(2)
        Else
            bukmetraj.TopRow = 1
        End If
        If PozNGizleMenu.Checked Then
            For kze = 1 To bukmetraj.Rows - 1 Step 1
                bukmetraj.Row = kze
                bukmetraj.Col = 2
                bukmetraj.RowSel = kze
                bukmetraj.ColSel = 2
                bukmetraj.CellForeColor = bukmetraj.BackColor
            Next
        End If

        ' semisye(1) selects the image index: "TL" or blank gives 0, "$" gives 1, "€" gives 2. Any
        ' other value leaves simgesay as it was.
        If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
            Girissifre.simgesay = 0
        ElseIf semisye(1) = "$" Then
            Girissifre.simgesay = 1
        ElseIf semisye(1) = "€" Then
            Girissifre.simgesay = 2
        End If
        For pozu = 1 To bukmetraj.Rows - 1 Step 1
            ' And binds tighter than Or, so a row qualifies if both SN and POZ NO are non-blank,
            ' or if TUTARI is numeric. A row with blank SN but numeric amount still gets the icon.
            If Trim(bukmetraj.get_TextMatrix(pozu, 1)) <> "" And Trim(bukmetraj.get_TextMatrix(pozu, 2)) <> "" Or IsNumeric(bukmetraj.get_TextMatrix(pozu, 7)) Then
                bukmetraj.Row = pozu
                bukmetraj.Col = 8
                ' The icon is drawn in column 8; alignment 7 places it at the right, vertically
                ' centred.
                bukmetraj.CellPicture = imageList1.Images(Girissifre.simgesay)
                bukmetraj.CellPictureAlignment = 7
            End If
        Next pozu

        Metrajicmalbir.Enabled = False
        Metrajicmalbir.BackColor = Color.LightGray

        toolsayfageri.Enabled = False
        toolsayfaileri.Enabled = False
        toolpozekle.Enabled = False
        ' AxMSFlexGrid2 is left with 3 columns when this view is built; the unit-price view resets
        ' it to 9 when it runs.
        AxMSFlexGrid2.Cols = 3
    End Sub
End Class
