' Three click handlers each switch the form to a different tesisat sheet. Each one resizes the
' form, rebuilds the column layout and headers of AxMSFlexGrid1, and pastes the contents of a
' saved .met file from the current job folder into the grid through its Clip property. All three
' start the same way: Sonkaydet runs first and its geridonus flag can cancel the switch, then the
' undo/redo arrays and counters are reset. The Mahal3 view also loads a second file into
' AxMSFlexGrid2 and passes both grids to Man_mah3. Each handler then restores the scroll position
' from its own Topunun slot (6, 7 or 8) and disables its own button.
Imports System.Diagnostics.Process
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the mahal (room) list: the poz rows come from the purtes file in grid 1, and the
    ''' mahal3tes file is loaded into grid 2 and merged by Man_mah3.
    ''' </summary>
    Private Sub Mahal3_Click(sender As Object, e As EventArgs) Handles Mahal3.Click
        Sonkaydet()
        ' geridonus is checked right after Sonkaydet and cleared before leaving, so one cancelled
        ' switch does not also block the next click.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        ' While kesifguncel is set, this view cannot open. Metrajicmali is painted aqua to show
        ' the user which page must be visited first.
        If kesifguncel Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        ' Because the colon joins both statements to the single-line If, the bagyokdevam check
        ' runs only when bilgisayar_sec is "KULLANICI".
        If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub
        ' ReDim (1) leaves each history array with two empty slots (indices 0 and 1), and the
        ' counters at -1 mark both the undo and redo histories as empty for the new view.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on, runtime errors do not stop the handler. File opening and reading therefore
        ' call Err.Clear and then test Err.Number explicitly.
        On Error Resume Next
        ' The mahal view is 246 wider than the other two views (1306 against 1060). Every side
        ' control is shifted right by the same 246, for example panel1 moves from 828 to 1074 and
        ' TreeView1 from 291 to 537.
        Me.Width = 1306
        panel1.Left = 1074
        panel2.Left = 1074
        Panel3.Left = 1074
        Panel4.Left = 969
        Panel5.Left = 1074
        TreeView1.Left = 537
        label1.Left = 1094
        Calismakitap.Left = 1134
        Anasayfa.Left = 1134
        ' Appends the name of this view to the text already in textBox1.
        textBox1.Text &= " /tesisat mahal listesi"
        Text1_yazibuyuk(textBox1, False)
        Dim dosyaadi, dosyaadi2 As String
        With AxMSFlexGrid1
            .Clear()
            ' Sizes the grid to 526 rows by 118 columns with 4 fixed columns. Columns 4 to 117 are
            ' narrow (300), while SN, POZ NO and the name columns keep their own widths.
            .Rows = 526
            .Cols = 118
            .FixedRows = 1
            .FixedCols = 4

            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .set_TextMatrix(1, 1, "SN")
            .set_TextMatrix(1, 2, "POZ NO")
            .set_TextMatrix(1, 3, "  MAHAL  VE  İMALATIN ADLARI")
            Fixed_yazibuyuk(AxMSFlexGrid1, 1)
            .RowHeightMin = 500
            ' Row 0 and column 0 are shrunk to 10 so they are effectively hidden. The visible
            ' header text sits in row 1, which is made tall (3000).
            .set_RowHeight(0, 10)
            .set_RowHeight(1, 3000)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            ' For MSFlexGrid, alignment 4 centres the cell text and 1 left-aligns it with vertical
            ' centring.
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1000)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 2830)
            .set_ColAlignment(3, 1)
            For kze = 4 To .Cols - 1
                .set_ColWidth(kze, 300)
                .set_ColAlignment(kze, 4)
            Next
            ' The data rows from 2 down get height 500 when TextBox5's font is 10 or smaller and
            ' 600 otherwise, so larger text is not clipped.
            If TextBox5.Font.Size <= 10 Then
                For kze = 2 To .Rows - 1
                    .set_RowHeight(kze, 500)
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 2 To .Rows - 1
                    .set_RowHeight(kze, 600)
                Next
            End If
            Dim yaziokunacak As String = ""
            ' In comparison mode (Mukayeseli visible), each "muk" file is used if it exists in the
            ' job folder. Otherwise, and always outside comparison mode, the base file name is
            ' used.
            If Mukayeseli.Visible Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mahal3tesmuk.met", vbNormal) <> "" Then
                    dosyaadi = "mahal3tesmuk.met"
                Else
                    dosyaadi = "mahal3tes.met"
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesmuk.met", vbNormal) <> "" Then
                    dosyaadi2 = "purtesmuk.met"
                Else
                    dosyaadi2 = "purtes.met"
                End If
            Else
                dosyaadi = "mahal3tes.met"
                dosyaadi2 = "purtes.met"
            End If
            ' If the purtes file is missing, loading is skipped but the grid layout built above is
            ' kept.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi2, vbNormal) <> "" Then

            Else
                GoTo Atla_Kodlar

            End If
            Err.Clear()
            FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi2, OpenMode.Input, OpenAccess.Read)
            If Err.Number <> 0 Then
                MsgBox("Kayıtlı dosya açılamadı: " & dosyaadi2, MsgBoxStyle.Critical, "Uyarı")
                Exit Sub
            End If
            ' Each Input overwrites yaziokunacak, so after the loop it holds the last field read
            ' from the file.
            Do While Not EOF(12)
                Input(12, yaziokunacak)
                If Err.Number <> 0 Then Exit Do
            Loop
            If Err.Number <> 0 Then
                FileClose(12)
                MsgBox("Kayıtlı dosya okunamadı: " & dosyaadi2, MsgBoxStyle.Critical, "Uyarı")
                Exit Sub
            End If
            .Col = 0
            .Row = 2
            ' With 118 columns, ColSel is 118 - 115 = 3. The pasted block therefore covers columns
            ' 0 to 3 of rows 2 to 525, which are the fixed SN, POZ NO and name columns.
            .ColSel = .Cols - 115
            .RowSel = .Rows - 1
            ' Clip splits its text into cells by tabs and row breaks, starting at the selected
            ' top-left cell. The text goes through Sayi_Yazi before it is pasted.
            .Clip = Sayi_Yazi(yaziokunacak)
            FileClose(12)
Atla_Kodlar:
        End With

        ' Grid 2 gets the same 526 by 118 shape, so the mahal data can line up cell for cell with
        ' grid 1 before Man_mah3 runs.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 526
        AxMSFlexGrid2.Cols = 118
        Dim yaziokunacak1 As String = ""
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, vbNormal) <> "" Then

        Else
            ' When the mahal3 file is missing, Man_mah3 is skipped as well. Grid 1 then shows only
            ' the poz rows.
            GoTo Atla_Kodlar1
        End If
        Err.Clear()
        FileOpen(33, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, OpenMode.Input, OpenAccess.Read)
        If Err.Number <> 0 Then
            MsgBox("Kayıtlı dosya açılamadı: " & dosyaadi, MsgBoxStyle.Critical, "Uyarı")
            Exit Sub
        End If
        Do While Not EOF(33)
            Input(33, yaziokunacak1)
            If Err.Number <> 0 Then Exit Do
        Loop
        If Err.Number <> 0 Then
            FileClose(33)
            MsgBox("Kayıtlı dosya okunamadı: " & dosyaadi, MsgBoxStyle.Critical, "Uyarı")
            Exit Sub
        End If
        ' The block starts at column 1, row 0 and runs to the last row and column, so grid 2 takes
        ' the file's rows from its top row onward.
        AxMSFlexGrid2.Col = 1
        AxMSFlexGrid2.Row = 0
        AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
        AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
        AxMSFlexGrid2.Clip = yaziokunacak1
        FileClose(33)
        ' Man_mah3 is reached only after grid 2 was filled and its file closed without error.
        Man_mah3(AxMSFlexGrid1, AxMSFlexGrid2)
Atla_Kodlar1:
        With AxMSFlexGrid1
            Dim i As Int32
            ' A poz number longer than 8 characters, once trimmed, gets a space after its eighth
            ' character, so "ABCDEFGHIJ" becomes "ABCDEFGH IJ". The shared sb is cleared for each
            ' row.
            For i = 2 To .Rows - 1
                If Trim(.get_TextMatrix(i, 2)).Length > 8 Then
                    sb.Clear()
                    sb.Append(Trim(.get_TextMatrix(i, 2)))
                    sb.Insert(8, " ", 1)
                    .set_TextMatrix(i, 2, sb.ToString)
                End If
            Next
        End With
        AxMSFlexGrid1.Visible = True
        ' Topunun(6) keeps the top row for this view. Zero or a negative value falls back to row
        ' 1.
        If Topunun(6) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(6)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If

        ' Hiding poz numbers paints each cell in column 2 with the fixed-area background colour.
        ' The text stays in the grid but cannot be seen.
        If PozNGizleMenu.Checked = True Then
            With AxMSFlexGrid1
                For kze = 2 To .Rows - 1
                    .Row = kze
                    .Col = 2
                    .RowSel = kze
                    .ColSel = 2
                    .CellForeColor = .BackColorFixed
                Next
            End With
        End If

        ' The button of the active view is disabled and greyed out, and the undo/redo and
        ' poz-adding tools are switched off while the mahal list is shown.
        Mahal3.Enabled = False
        Mahal3.BackColor = Color.LightGray
        Toolpozekle.Enabled = False

        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False

    End Sub

    ''' <summary>
    ''' Shows the profile metraj form: 13 columns with headers in fixed row 0, filled from the
    ''' mettes file.
    ''' </summary>
    Private Sub Metrajform_Click(sender As Object, e As EventArgs) Handles Metrajform.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub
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
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 723
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 848
        Calismakitap.Left = 888
        Anasayfa.Left = 888
        textBox1.Text &= " /tesisat metraj formu"
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 13
            ' Up to 4299 data rows, from row 1 to row 4299, are available below the header row.
            .Rows = 4300
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1
            .FixedCols = 1
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "         PROFİL CİNSİ")
            .set_TextMatrix(0, 4, "KG/MT")
            .set_TextMatrix(0, 5, "BEN")
            .set_TextMatrix(0, 6, "BOY")
            .set_TextMatrix(0, 7, "BOY")
            .set_TextMatrix(0, 8, "BOY")
            .set_TextMatrix(0, 9, "MİNHA")
            .set_TextMatrix(0, 10, "TUTAR")
            .set_TextMatrix(0, 11, "TOPLAM")
            .set_TextMatrix(0, 12, "SATIR")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .set_RowHeight(0, 350)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 400)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1000)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 2400)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 800)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 600)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 900)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 900)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 900)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 900)
            .set_ColAlignment(9, 4)
            .set_ColWidth(10, 1100)
            .set_ColAlignment(10, 4)
            .set_ColWidth(11, 1195)
            .set_ColAlignment(11, 4)
            .set_ColWidth(12, 700)
            .set_ColAlignment(12, 4)
            Dim yaziokcak5 As String = ""
            Dim dosyaadi As String
            If Mukayeseli.Visible Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mettesmuk.met", vbNormal) <> "" Then
                    dosyaadi = "mettesmuk.met"
                Else
                    dosyaadi = "mettes.met"
                End If
            Else
                dosyaadi = "mettes.met"
            End If
            ' Unlike the mahal view, a missing file only skips the load. Saydirmetraj is still
            ' called on the empty grid.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, vbNormal) <> "" Then
                Err.Clear()
                FileOpen(29, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, OpenMode.Input, OpenAccess.Read)
                If Err.Number <> 0 Then
                    MsgBox("Kayıtlı dosya açılamadı: " & dosyaadi, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If
                ' This read loop does not test Err.Number. Under Resume Next, whatever text was
                ' read is still pasted.
                Do While Not EOF(29)
                    Input(29, yaziokcak5)
                Loop
                .Col = 1
                .Row = 1
                ' ColSel is 13 - 2 = 11, so the pasted block covers columns 1 to 11, and column 12
                ' (SATIR) receives nothing from the file.
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = yaziokcak5
                FileClose(29)
            End If
            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
        End With
        AxMSFlexGrid1.Visible = True
        ' This view restores its scroll position from slot 7 of Topunun.
        If Topunun(7) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(7)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        Metrajform.Enabled = False
        Metrajform.BackColor = Color.LightGray
        ' Page back and forward are disabled while this form is shown.
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        ' Grid 2 is cleared and reshaped to 9 columns by 4300 rows once the form view is
        ' displayed.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 9
        AxMSFlexGrid2.Rows = 4300
    End Sub

    ''' <summary>
    ''' Shows the extra metraj sheet. It has the same 13-column layout as the metraj form but
    ''' different headers and widths, and its data comes from the ek1tes file.
    ''' </summary>
    Private Sub Ekmetraj1_Click(sender As Object, e As EventArgs) Handles Ekmetraj1.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then Agbag() : If bagyokdevam = False Then Exit Sub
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
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 723
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 848
        Calismakitap.Left = 888
        Anasayfa.Left = 888
        textBox1.Text &= " /tesisat ek metraj cetveli"
        Text1_yazibuyuk(textBox1, False)
        With AxMSFlexGrid1
            .Clear()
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
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350
            .set_RowHeight(0, 350)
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
            Dim yaziokunacak As String = ""
            Dim dosyaadi As String
            If Mukayeseli.Visible Then
                ' The file choice follows the same rule as the metraj form, using the
                ' ek1tesmuk/ek1tes pair.
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1tesmuk.met", vbNormal) <> "" Then
                    dosyaadi = "ek1tesmuk.met"
                Else
                    dosyaadi = "ek1tes.met"
                End If
            Else
                dosyaadi = "ek1tes.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, vbNormal) <> "" Then
                Err.Clear()
                FileOpen(75, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyaadi, OpenMode.Input, OpenAccess.Read)
                If Err.Number <> 0 Then
                    MsgBox("Kayıtlı dosya açılamadı: " & dosyaadi, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If
                Do While Not EOF(75)
                    Input(75, yaziokunacak)
                Loop
                ' Rows 1 to 4299 and columns 1 to 11 receive the file's text, leaving column 12
                ' (SATIR) out of the paste.
                .Row = 1
                .Col = 1
                .RowSel = .Rows - 1
                .ColSel = .Cols - 2
                .Clip = yaziokunacak
                FileClose(75)
            End If
            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
        End With
        AxMSFlexGrid1.Visible = True
        ' Slot 8 of Topunun holds this sheet's top row, kept apart from the other two views.
        If Topunun(8) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(8)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        Ekmetraj1.Enabled = False
        Ekmetraj1.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        ' As in the metraj form, grid 2 ends up empty with 9 columns and 4300 rows.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 9
        AxMSFlexGrid2.Rows = 4300
    End Sub
End Class
