' Two click handlers rebuild the main grid as a cost table: one with unit prices, one with offer
' prices plus a currency column. Each first calls Sonkaydet and then checks the shared flags
' geridonus and kesifguncel. Only when neither is set does it lay out the form and read price
' files from the job folder into AxMSFlexGrid2, which serves as a staging grid. It then merges
' them into AxMSFlexGrid1 through helper routines, numbers and totals the rows, and disables its
' own button and the paging tools. Comparative "muk" files are read only while Mukayeseli is
' visible and the file exists.
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Teklificmal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Teklificmal.Click
        Sonkaydet()
        ' A set geridonus uses up this click: the flag is cleared and nothing else runs, so the
        ' next click goes on to build the grid.
        If geridonus = True Then
            geridonus = False
        ElseIf kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
        Else
            Dugme_Kullan()
            ' In KULLANICI mode, Agbag decides whether to go on through bagyokdevam; False leaves
            ' before any layout change.
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
                If bagyokdevam = False Then Exit Sub
            End If

            ' From here on, errors are skipped silently; the read loops below test Err.Number so
            ' that a failed read ends the loop instead of spinning.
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
            ' The suffix is appended to the existing caption text, not written over it.
            textBox1.Text += " /tesisat yaklaşık maliyet cetveli(birim fiyat teklif)"
            Text1_yazibuyuk(textBox1, False)
            With AxMSFlexGrid1
                .Clear()
                .Cols = 8
                ' Both grids get 525 rows, so the rows pasted into AxMSFlexGrid2 line up one to
                ' one with AxMSFlexGrid1.
                .Rows = 525
                .FixedRows = 1
                .FixedCols = 1
                .Height = Me.Height - 145
                .Left = 2
                .Top = 98
                .Width = 765

                .TextMatrix(0, 1) = "SN"
                .TextMatrix(0, 2) = "POZ NO"
                .TextMatrix(0, 3) = "                        İMALATIN ADI"
                .TextMatrix(0, 4) = "MİKTARI"
                .TextMatrix(0, 5) = "BİRİM"
                .TextMatrix(0, 6) = "BİRİM FİYAT"
                .TextMatrix(0, 7) = "TUTARI"
                Fixed_yazibuyuk(AxMSFlexGrid1, 0)

                .RowHeightMin = 500
                .RowHeight(0) = 500

                ' A width of 10 keeps fixed column 0 almost invisible. In the alignments, 4
                ' centres the text and 1 aligns it left and centred vertically.
                .ColWidth(0) = 10
                .ColWidth(1) = 450
                .ColAlignment(1) = 4
                .ColWidth(2) = 1450
                .ColAlignment(2) = 4
                .ColWidth(3) = 4430
                .ColAlignment(3) = 1
                .ColWidth(4) = 1200
                .ColAlignment(4) = 4
                .ColWidth(5) = 660
                .ColAlignment(5) = 4
                .ColWidth(6) = 1300
                .ColAlignment(6) = 4
                .ColWidth(7) = 1600
                .ColAlignment(7) = 4

                Dim puryaz As String = ""
                AxMSFlexGrid2.Clear()
                AxMSFlexGrid2.Rows = 525
                AxMSFlexGrid2.Cols = 9
                Dim purtes As String
                ' purtesmuk.met is chosen only if Mukayeseli is visible and the file exists;
                ' otherwise purtes.met is used, even if that file is missing too.
                If Mukayeseli.Visible = True And Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesmuk.met", FileAttribute.Normal) <> vbNullString Then
                    purtes = "purtesmuk.met"
                Else
                    purtes = "purtes.met"
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purtes, FileAttribute.Normal) <> vbNullString Then
                    Err.Clear()
                    FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purtes, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                    ' Each Input overwrites puryaz, so the value pasted below is the last field
                    ' read before end of file or the first error.
                    Do Until Err.Number <> 0 OrElse EOF(12)
                        Input(12, puryaz)
                    Loop
                    ' Selecting from row 1, column 0 to the last cell and then assigning Clip
                    ' pastes the text, after Sayi_Yazi, as a tab and line separated block under
                    ' the header row.
                    AxMSFlexGrid2.Col = 0
                    AxMSFlexGrid2.Row = 1
                    AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                    AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                    AxMSFlexGrid2.Clip = Sayi_Yazi(puryaz)
                    FileClose(12)
                End If

                ' Man_birimfiyduz must run after the staging grid is filled; it reads
                ' AxMSFlexGrid2 into AxMSFlexGrid1, here with True, while the offer handler passes
                ' False.
                Man_birimfiyduz(AxMSFlexGrid1, AxMSFlexGrid2, True)

                ' Numbering and then Keshesap run only after the prices are in place.
                Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                Keshesap(AxMSFlexGrid1, False)

                .Visible = True
                ' Topunun(13) holds the remembered top row for this view; a value of 0 or less
                ' scrolls to row 1.
                If Topunun(13) > 0 Then
                    .TopRow = Topunun(13)
                Else
                    .TopRow = 1
                End If

                ' POZ NO values are hidden by painting their text in the grid's back colour; the
                ' text stays in the cells, so code that reads TextMatrix still sees it.
                If PozNGizleMenu.Checked = True Then
                    For kze = 1 To .Rows - 1
                        .Row = kze
                        .Col = 2
                        .RowSel = kze
                        .ColSel = 2
                        .CellForeColor = .BackColor
                    Next
                End If
            End With
            ' After the build, this button is greyed out together with the paging, Toolpozekle,
            ' Toolgerial and Toolilerigit tools.
            Teklificmal.Enabled = False
            Teklificmal.BackColor = Color.LightGray
            Toolsayfageri.Enabled = False
            Toolsayfaileri.Enabled = False
            Toolpozekle.Enabled = False
            Toolgerial.Enabled = False
            Toolilerigit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same gating and layout as Teklificmal_Click, but with a ninth PB column for currency icons.
    ''' Two files are merged in turn: purtes through Man_birimfiyduz, then puryaz through
    ''' Man_pozfiyatbirim.
    ''' </summary>
    Private Sub Metrajicmalbir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Metrajicmalbir.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
        ElseIf kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", vbCritical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
        Else
            Dugme_Kullan()
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
                If bagyokdevam = False Then Exit Sub
            End If

            ' The Geri_Al arrays are cut back to one element and both counters are set to -1; only
            ' this handler resets them.
            ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
            Geri_Al_Sayac = -1 : ileri_Sayac = -1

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
            textBox1.Text += " /tesisat yaklaşık maliyet cetveli(teklif fiyat)"
            Text1_yazibuyuk(textBox1, False)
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

                .TextMatrix(0, 1) = "SN"
                .TextMatrix(0, 2) = "POZ NO"
                .TextMatrix(0, 3) = "                        İMALATIN ADI"
                .TextMatrix(0, 4) = "MİKTARI"
                .TextMatrix(0, 5) = "BİRİM"
                .TextMatrix(0, 6) = "Teklif Birim Fiyat"
                .TextMatrix(0, 7) = "TUTARI"
                .TextMatrix(0, 8) = "PB"
                Fixed_yazibuyuk(AxMSFlexGrid1, 0)
                .RowHeightMin = 500
                .RowHeight(0) = 500

                .ColWidth(0) = 10
                .ColWidth(1) = 450
                .ColAlignment(1) = 4
                .ColWidth(2) = 1450
                .ColAlignment(2) = 4
                ' Column 3 is narrowed from 4430 to 4080, which frees exactly the 350 given to the
                ' PB column, so the total width is the same as in the unit-price view.
                .ColWidth(3) = 4080
                .ColAlignment(3) = 1
                .ColWidth(4) = 1200
                .ColAlignment(4) = 4
                .ColWidth(5) = 660
                .ColAlignment(5) = 4
                .ColWidth(6) = 1300
                .ColAlignment(6) = 4
                .ColWidth(7) = 1600
                .ColAlignment(7) = 4
                .ColWidth(8) = 350
                .ColAlignment(8) = 4

                Dim puryaz, purtes As String
                ' With Mukayeseli visible, each of the two files falls back to its plain name on
                ' its own, so a comparative quantities file can be paired with a plain price file.
                If Mukayeseli.Visible = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesmuk.met", FileAttribute.Normal) <> vbNullString Then
                        purtes = "purtesmuk.met"
                    Else
                        purtes = "purtes.met"
                    End If
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesbirmuk.met", FileAttribute.Normal) <> vbNullString Then
                        puryaz = "purtesbirmuk.met"
                    Else
                        puryaz = "purtesbir.met"
                    End If
                Else
                    purtes = "purtes.met"
                    puryaz = "purtesbir.met"
                End If
                AxMSFlexGrid2.Clear()
                AxMSFlexGrid2.Rows = 525
                AxMSFlexGrid2.Cols = 9
                Dim varpur As String = ""
                ' The first file is pasted from column 0. The staging grid is cleared after the
                ' merge so that the second file does not mix with it.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purtes, FileAttribute.Normal) <> vbNullString Then
                    Err.Clear()
                    FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purtes, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                    Do Until Err.Number <> 0 OrElse EOF(12)
                        Input(12, varpur)
                    Loop
                    AxMSFlexGrid2.Col = 0
                    AxMSFlexGrid2.Row = 1
                    AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                    AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                    AxMSFlexGrid2.Clip = Sayi_Yazi(varpur)
                    FileClose(12)
                End If

                Man_birimfiyduz(AxMSFlexGrid1, AxMSFlexGrid2, False)
                AxMSFlexGrid2.Clear()

                varpur = ""
                ' The second file is pasted from column 1, not column 0, with file number 37, so
                ' its fields start one column to the right.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & puryaz, FileAttribute.Normal) <> vbNullString Then
                    Err.Clear()
                    FileOpen(37, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & puryaz, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                    Do Until Err.Number <> 0 OrElse EOF(37)
                        Input(37, varpur)
                    Loop
                    AxMSFlexGrid2.Col = 1
                    AxMSFlexGrid2.Row = 1
                    AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                    AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                    AxMSFlexGrid2.Clip = Sayi_Yazi(varpur)
                    FileClose(37)
                End If

                Man_pozfiyatbirim(AxMSFlexGrid1, AxMSFlexGrid2)

                Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                Keshesap(AxMSFlexGrid1, False)

                .Visible = True
                ' This view keeps its remembered top row in Topunun(2).
                If Topunun(2) > 0 Then
                    .TopRow = Topunun(2)
                Else
                    .TopRow = 1
                End If

                If PozNGizleMenu.Checked = True Then
                    For kze = 1 To .Rows - 1
                        .Row = kze
                        .Col = 2
                        .RowSel = kze
                        .ColSel = 2
                        .CellForeColor = .BackColor
                    Next
                End If
                ' "TL" or blank maps to image 0, "$" to 1 and "€" to 2. Any other value leaves
                ' simgesay as it was. imageList1 must hold at least three images.
                If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
                    Girissifre.simgesay = 0
                ElseIf semisye(1) = "$" Then
                    Girissifre.simgesay = 1
                ElseIf semisye(1) = "€" Then
                    Girissifre.simgesay = 2
                End If
                ' And binds tighter than Or, so a row gets the icon if both SN and POZ NO are
                ' filled or if TUTARI is numeric; for example, a row with a blank SN and a total
                ' of 1500 still gets it. Alignment 7 places the picture right and centred.
                For r As Integer = 1 To .Rows - 1
                    If Trim(.TextMatrix(r, 1)) <> "" And Trim(.TextMatrix(r, 2)) <> "" Or IsNumeric(.TextMatrix(r, 7)) Then
                        .Row = r
                        .Col = 8
                        .CellPicture = imageList1.Images(CInt(Girissifre.simgesay))
                        .CellPictureAlignment = 7
                    End If
                Next
            End With
            Metrajicmalbir.Enabled = False
            Metrajicmalbir.BackColor = Color.LightGray
            Toolsayfageri.Enabled = False
            Toolsayfaileri.Enabled = False
            Toolpozekle.Enabled = False
            ' The staging grid is left with 3 columns after this view is built; Teklificmal_Click
            ' leaves it at 9.
            AxMSFlexGrid2.Cols = 3
        End If
    End Sub
End Class
