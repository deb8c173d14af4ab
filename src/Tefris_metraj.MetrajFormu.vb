' Switches the form's main grid between three tefriş-peyzaj sheets, one per button: a wide mahal
' list, a metraj form and an ek metraj cetveli. Every handler runs the same steps in the same
' order: save through Sonkaydet, stop if Fonksiyonlar.geridonus is set, check the network link in
' KULLANICI mode, reset the undo/redo arrays shared in Fonksiyonlar, resize the form and shift its
' panels, rebuild AxMSFlexGrid1's columns and headers, and paste the sheet's saved .met file
' through the grid's Clip property. Topunun keeps a saved top row for each sheet, at indexes 6, 7
' and 8.
Imports AxMSFlexGridLib
Imports MSFlexGridLib
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the mahal list. The list is built from two saved files: one goes straight into
    ''' AxMSFlexGrid1 and the other into AxMSFlexGrid2, and the two grids are then passed together
    ''' to Fonksiyonlar.Man_mah3.
    ''' </summary>
    Private Sub Mahal3_Click(sender As Object, e As EventArgs) Handles Mahal3.Click
        Sonkaydet()
        ' When geridonus is already set after Sonkaydet, the flag is consumed (reset to False) and
        ' the sheet switch is abandoned, so the current grid stays as it is.
        If Fonksiyonlar.geridonus Then
            Fonksiyonlar.geridonus = False
        ElseIf kesifguncel Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
        Else
            Dugme_Kullan()
            ' The network check applies only in KULLANICI mode. If Agbag leaves bagyokdevam False,
            ' the handler returns before any layout, undo state or grid contents change.
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
                If Not Ag_baglanti.bagyokdevam Then
                    Return
                End If
            End If
            ' Shrinks the undo/redo buffers to two slots and sets both counters to -1, so edits
            ' recorded against the previous sheet's cells cannot be replayed onto the newly loaded
            ' grid.
            ReDim Fonksiyonlar.Geri_Al_Yazi(1)
            ReDim Fonksiyonlar.Geri_Al_Row(1)
            ReDim Fonksiyonlar.Geri_Al_Col(1)
            ReDim Fonksiyonlar.Al_Row(1)
            ReDim Fonksiyonlar.Al_Col(1)
            ReDim Fonksiyonlar.Top_R(1)
            Fonksiyonlar.Geri_Al_Sayac = -1
            Fonksiyonlar.ileri_Sayac = -1
            ' From here on, a runtime error does not stop the handler; it moves to the next
            ' statement. The file open and read steps below therefore check Err.Number themselves,
            ' and call Err.Clear first so that an error left by a layout line is not taken for a
            ' file error.
            On Error Resume Next
            ' This sheet is 246 units wider than the metraj sheets. Every panel and button is
            ' moved right by the same amount, for example panel1 goes from 827 to 1073 and
            ' TreeView1 from 290 to 536.
            Me.Width = 1306
            panel1.Left = 1073
            panel2.Left = 1073
            Panel3.Left = 1073
            Panel4.Left = 969
            Panel5.Left = 1073
            TreeView1.Left = 536
            label1.Left = 1087
            Calismakitap.Left = 1126
            Anasayfa.Left = 1126
            textBox1.Text &= " /tefriş-peyzaj mahal listesi"
            Fonksiyonlar.Text1_yazibuyuk(textBox1, False)
            With AxMSFlexGrid1
                .Clear()
                ' The grid has 526 rows and 118 columns, with columns 0 to 3 fixed. Row 0 is
                ' squeezed to 10 below, so row 1, made 3000 tall, carries the visible header
                ' texts.
                .Rows = 526
                .Cols = 118
                .FixedRows = 1
                .FixedCols = 4
                .Height = Me.Height - 145
                .Left = 2
                .Top = 98
                .Width = 1070
                .TextMatrix(1, 1) = "SN"
                .TextMatrix(1, 2) = "POZ NO"
                .TextMatrix(1, 3) = "  MAHAL  VE  İMALATIN ADLARI"
                Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 1)
                .RowHeightMin = 500
                .RowHeight(0) = 10
                .RowHeight(1) = 3000
                .ColWidth(0) = 10
                .ColWidth(1) = 450
                .ColAlignment(1) = 4
                .ColWidth(2) = 1000
                .ColAlignment(2) = 4
                .ColWidth(3) = 2830
                .ColAlignment(3) = 1
                Dim k, l, m As String
                ' Columns 4 to 117 are all made narrow (300) and centred.
                For kze = 4 To .Cols - 1
                    .ColWidth(kze) = 300
                    .ColAlignment(kze) = 4
                Next
                ' Data rows start at row 2. They are 500 high when TextBox5's font is 10 points or
                ' smaller and 600 when it is larger.
                If TextBox5.Font.Size <= 10 Then
                    For kze = 2 To .Rows - 1
                        .RowHeight(kze) = 500
                    Next
                ElseIf TextBox5.Font.Size > 10 Then
                    For kze = 2 To .Rows - 1
                        .RowHeight(kze) = 600
                    Next
                End If
                k = ""
                ' In comparison mode, each file's "muk" variant is used when it exists, and the
                ' plain file is used otherwise. m is the file that feeds AxMSFlexGrid1 and l is
                ' the file that feeds AxMSFlexGrid2.
                If Mukayeseli.Visible Then
                    If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mahal3rismuk.met", FileAttribute.Normal) <> "" Then
                        l = "mahal3rismuk.met"
                    Else
                        l = "mahal3ris.met"
                    End If
                    If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purrismuk.met", FileAttribute.Normal) <> "" Then
                        m = "purrismuk.met"
                    Else
                        m = "purris.met"
                    End If
                Else
                    l = "mahal3ris.met"
                    m = "purris.met"
                End If
                ' If the file is missing, this step is skipped and the grid keeps only the headers
                ' set above.
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & m, FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(64, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & m, OpenMode.Input, OpenAccess.Read)
                    If Err.Number <> 0 Then
                        MsgBox("Kayıtlı dosya açılamadı: " & m, MsgBoxStyle.Critical, "Uyarı")
                        Exit Sub
                    End If
                    ' Each Input call reads one delimited field and overwrites k. The text pasted
                    ' below is therefore the last field read; a read error ends the loop early.
                    Do While Not EOF(64)
                        Input(64, k)
                        If Err.Number <> 0 Then Exit Do
                    Loop
                    If Err.Number <> 0 Then
                        FileClose(64)
                        MsgBox("Kayıtlı dosya okunamadı: " & m, MsgBoxStyle.Critical, "Uyarı")
                        Exit Sub
                    End If
                    .Col = 0
                    .Row = 2
                    ' With 118 columns this gives ColSel 3. The paste covers columns 0 to 3 and
                    ' rows 2 to 525, starting below the header row.
                    .ColSel = .Cols - 115
                    .RowSel = .Rows - 1
                    ' Clip spreads a string over the selected range, with tabs separating columns
                    ' and carriage returns separating rows. The file text is first passed through
                    ' Sifre_reg.Sayi_Yazi.
                    .Clip = Sifre_reg.Sayi_Yazi(k)
                    FileClose(64)
                End If
                ' AxMSFlexGrid2 is given the same 526 by 118 shape as the main grid, so that its
                ' cells can be matched to the main grid's cells by Man_mah3.
                AxMSFlexGrid2.Clear()
                AxMSFlexGrid2.Rows = 526
                AxMSFlexGrid2.Cols = 118
                k = ""
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & l, FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(74, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & l, OpenMode.Input, OpenAccess.Read)
                    If Err.Number <> 0 Then
                        MsgBox("Kayıtlı dosya açılamadı: " & l, MsgBoxStyle.Critical, "Uyarı")
                        Exit Sub
                    End If
                    Do While Not EOF(74)
                        Input(74, k)
                        If Err.Number <> 0 Then Exit Do
                    Loop
                    If Err.Number <> 0 Then
                        FileClose(74)
                        MsgBox("Kayıtlı dosya okunamadı: " & l, MsgBoxStyle.Critical, "Uyarı")
                        Exit Sub
                    End If
                    ' This paste starts at row 0, column 1, and covers every remaining row and
                    ' column (ColSel 117, RowSel 525).
                    AxMSFlexGrid2.Col = 1
                    AxMSFlexGrid2.Row = 0
                    AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                    AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                    AxMSFlexGrid2.Clip = k
                    FileClose(74)
                    ' Man_mah3 runs only when file l was found and read.
                    Fonksiyonlar.Man_mah3(AxMSFlexGrid1, AxMSFlexGrid2)
                End If
                ' Any POZ NO longer than eight characters after trimming is rebuilt with a space
                ' inserted at index 8. For example, "1234567890" becomes "12345678 90".
                For r As Integer = 2 To .Rows - 1
                    If Trim(.TextMatrix(r, 2)).Length > 8 Then
                        sb.Clear()
                        sb.Append(Trim(.TextMatrix(r, 2)))
                        sb.Insert(8, " ", 1)
                        .TextMatrix(r, 2) = sb.ToString()
                    End If
                Next
                .Visible = True
                ' Restores the scroll position saved for this sheet. When none has been stored
                ' (zero or less), the grid scrolls to row 1.
                If Topunun(6) > 0 Then
                    .TopRow = Topunun(6)
                Else
                    .TopRow = 1
                End If
                ' To hide the POZ NO column, each cell's text colour is set to the fixed-cell
                ' background colour. This is done one cell at a time, by selecting row kze in
                ' column 2.
                If PozNGizleMenu.Checked Then
                    For kze = 2 To .Rows - 1
                        .Row = kze
                        .Col = 2
                        .RowSel = kze
                        .ColSel = 2
                        .CellForeColor = .BackColorFixed
                    Next
                End If
            End With
            ' The button of the open sheet is disabled and greyed so it cannot reload itself.
            ' Adding a poz, undo and redo are also turned off while this sheet is shown.
            Mahal3.Enabled = False
            Mahal3.BackColor = Color.LightGray
            toolpozekle.Enabled = False
            toolgerial.Enabled = False
            toolilerigit.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the metraj form sheet: a 13-column, 4300-row grid with a single header row at row 0.
    ''' It is filled from metris.met, or from metrismuk.met when in comparison mode and that file
    ''' exists.
    ''' </summary>
    Private Sub Metrajform_Click(sender As Object, e As EventArgs) Handles Metrajform.Click
        Sonkaydet()
        If Fonksiyonlar.geridonus Then
            Fonksiyonlar.geridonus = False
        Else
            Dugme_Kullan()
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
                If Not Ag_baglanti.bagyokdevam Then
                    Return
                End If
            End If
            ReDim Fonksiyonlar.Geri_Al_Yazi(1)
            ReDim Fonksiyonlar.Geri_Al_Row(1)
            ReDim Fonksiyonlar.Geri_Al_Col(1)
            ReDim Fonksiyonlar.Al_Row(1)
            ReDim Fonksiyonlar.Al_Col(1)
            ReDim Fonksiyonlar.Top_R(1)
            Fonksiyonlar.Geri_Al_Sayac = -1
            Fonksiyonlar.ileri_Sayac = -1
            On Error Resume Next
            ' Narrow layout: the form is 1060 wide and the panels sit 246 units left of their
            ' positions in the mahal list.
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
            textBox1.Text &= " /tefriş-peyzaj metraj formu"
            Fonksiyonlar.Text1_yazibuyuk(textBox1, False)
            With AxMSFlexGrid1
                .Clear()
                .Cols = 13
                .Rows = 4300
                .Height = Me.Height - 145
                .Left = 2
                .Top = 98
                .Width = 812
                ' Only row 0 and the near-invisible column 0 (width 10) are fixed. The header
                ' texts are therefore written into row 0.
                .FixedRows = 1
                .FixedCols = 1
                .TextMatrix(0, 1) = "SN"
                .TextMatrix(0, 2) = "POZ NO"
                .TextMatrix(0, 3) = "         PROFİL CİNSİ"
                .TextMatrix(0, 4) = "KG/MT"
                .TextMatrix(0, 5) = "BEN"
                .TextMatrix(0, 6) = "BOY"
                .TextMatrix(0, 7) = "BOY"
                .TextMatrix(0, 8) = "BOY"
                .TextMatrix(0, 9) = "MİNHA"
                .TextMatrix(0, 10) = "TUTAR"
                .TextMatrix(0, 11) = "TOPLAM"
                .TextMatrix(0, 12) = "SATIR"
                Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
                .RowHeightMin = 350
                .RowHeight(0) = 350
                .ColWidth(0) = 10
                .ColWidth(1) = 400
                .ColAlignment(1) = 4
                .ColWidth(2) = 1000
                .ColAlignment(2) = 4
                .ColWidth(3) = 2400
                .ColAlignment(3) = 1
                .ColWidth(4) = 800
                .ColAlignment(4) = 4
                .ColWidth(5) = 600
                .ColAlignment(5) = 4
                .ColWidth(6) = 900
                .ColAlignment(6) = 4
                .ColWidth(7) = 900
                .ColAlignment(7) = 4
                .ColWidth(8) = 900
                .ColAlignment(8) = 4
                .ColWidth(9) = 900
                .ColAlignment(9) = 4
                .ColWidth(10) = 1100
                .ColAlignment(10) = 4
                .ColWidth(11) = 1195
                .ColAlignment(11) = 4
                .ColWidth(12) = 700
                .ColAlignment(12) = 4
                Dim k As String = ""
                Dim l As String
                If Mukayeseli.Visible Then
                    If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\metrismuk.met", FileAttribute.Normal) <> "" Then
                        l = "metrismuk.met"
                    Else
                        l = "metris.met"
                    End If
                Else
                    l = "metris.met"
                End If
                ' A missing file leaves the grid empty apart from its headers. Saydirmetraj is
                ' still called afterwards.
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & l, FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(70, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & l, OpenMode.Input, OpenAccess.Read)
                    If Err.Number <> 0 Then
                        MsgBox("Kayıtlı dosya açılamadı: " & l, MsgBoxStyle.Critical, "Uyarı")
                        Exit Sub
                    End If
                    ' Each Input call overwrites k, so the text pasted is the last field in the
                    ' file.
                    Do While Not EOF(70)
                        Input(70, k)
                    Loop
                    .Col = 1
                    .Row = 1
                    ' With 13 columns, ColSel is 11. The paste fills columns 1 to 11 from row 1
                    ' down, and leaves column 12 (SATIR) untouched.
                    .ColSel = .Cols - 2
                    .RowSel = .Rows - 1
                    .Clip = k
                    FileClose(70)
                End If
                ' Called on every load of this sheet, after the paste, with the form, the grid and
                ' TextBox2.
                Fonksiyonlar.Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                .Visible = True
                ' Index 7 of Topunun holds this sheet's saved top row; when it is zero or less,
                ' row 1 is used.
                If Topunun(7) > 0 Then
                    .TopRow = Topunun(7)
                Else
                    .TopRow = 1
                End If
            End With
            Metrajform.Enabled = False
            Metrajform.BackColor = Color.LightGray
            ' Turns off the sheet-paging buttons while this sheet is open.
            toolsayfageri.Enabled = False
            toolsayfaileri.Enabled = False
            ' AxMSFlexGrid2 is left empty, resized to 9 columns and 4300 rows.
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Cols = 9
            AxMSFlexGrid2.Rows = 4300
        End If
    End Sub

    ''' <summary>
    ''' Opens the ek metraj cetveli. It follows the same steps and grid shape as the metraj form,
    ''' but with its own headers and column widths, file ek1ris.met (or ek1rismuk.met in comparison
    ''' mode), file number 82 and Topunun index 8.
    ''' </summary>
    Private Sub Ekmetraj1_Click(sender As Object, e As EventArgs) Handles Ekmetraj1.Click
        Sonkaydet()
        If Fonksiyonlar.geridonus Then
            Fonksiyonlar.geridonus = False
        Else
            Dugme_Kullan()
            If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
                If Not Ag_baglanti.bagyokdevam Then
                    Return
                End If
            End If
            ReDim Fonksiyonlar.Geri_Al_Yazi(1)
            ReDim Fonksiyonlar.Geri_Al_Row(1)
            ReDim Fonksiyonlar.Geri_Al_Col(1)
            ReDim Fonksiyonlar.Al_Row(1)
            ReDim Fonksiyonlar.Al_Col(1)
            ReDim Fonksiyonlar.Top_R(1)
            Fonksiyonlar.Geri_Al_Sayac = -1
            Fonksiyonlar.ileri_Sayac = -1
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
            textBox1.Text &= " /tefriş-peyzaj ek metraj cetveli"
            Fonksiyonlar.Text1_yazibuyuk(textBox1, False)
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
                .TextMatrix(0, 1) = "SN"
                .TextMatrix(0, 2) = "POZ NO"
                ' Compared with the metraj form, columns 3 to 8 carry different headings here, and
                ' column 3 is wider (3000).
                .TextMatrix(0, 3) = "                   İMALATIN ADI"
                .TextMatrix(0, 4) = "AD."
                .TextMatrix(0, 5) = "BEN"
                .TextMatrix(0, 6) = "EN"
                .TextMatrix(0, 7) = "BOY"
                .TextMatrix(0, 8) = "YÜK"
                .TextMatrix(0, 9) = "MİNHA"
                .TextMatrix(0, 10) = "TUTAR"
                .TextMatrix(0, 11) = "TOPLAM"
                .TextMatrix(0, 12) = "SATIR"
                Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)
                .RowHeightMin = 350
                .RowHeight(0) = 350
                .ColWidth(0) = 10
                .ColWidth(1) = 400
                .ColAlignment(1) = 4
                .ColWidth(2) = 1000
                .ColAlignment(2) = 4
                .ColWidth(3) = 3000
                .ColAlignment(3) = 1
                .ColWidth(4) = 500
                .ColAlignment(4) = 4
                .ColWidth(5) = 500
                .ColAlignment(5) = 4
                .ColWidth(6) = 860
                .ColAlignment(6) = 4
                .ColWidth(7) = 860
                .ColAlignment(7) = 4
                .ColWidth(8) = 860
                .ColAlignment(8) = 4
                .ColWidth(9) = 1013
                .ColAlignment(9) = 4
                .ColWidth(10) = 1013
                .ColAlignment(10) = 4
                .ColWidth(11) = 1100
                .ColAlignment(11) = 4
                .ColWidth(12) = 700
                .ColAlignment(12) = 4
                Dim k As String = ""
                Dim l As String
                If Mukayeseli.Visible Then
                    If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ek1rismuk.met", FileAttribute.Normal) <> "" Then
                        l = "ek1rismuk.met"
                    Else
                        l = "ek1ris.met"
                    End If
                Else
                    l = "ek1ris.met"
                End If
                ' If the file is missing, no paste happens and the grid keeps only its headers.
                If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & l, FileAttribute.Normal) <> "" Then
                    Err.Clear()
                    FileOpen(82, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & l, OpenMode.Input, OpenAccess.Read)
                    If Err.Number <> 0 Then
                        MsgBox("Kayıtlı dosya açılamadı: " & l, MsgBoxStyle.Critical, "Uyarı")
                        Exit Sub
                    End If
                    ' As in the metraj form, each read replaces k, so only the last field read
                    ' reaches the grid.
                    Do While Not EOF(82)
                        Input(82, k)
                    Loop
                    ' This gives the same range as the metraj form: rows 1 to 4299 and columns 1
                    ' to 11, with column 12 (SATIR) left out. Whether Row or Col is set first
                    ' makes no difference, because Clip uses the whole selection.
                    .Row = 1
                    .Col = 1
                    .RowSel = .Rows - 1
                    .ColSel = .Cols - 2
                    .Clip = k
                    FileClose(82)
                End If
                Fonksiyonlar.Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
                .Visible = True
                ' Index 8 of Topunun holds this sheet's saved top row; when it is zero or less,
                ' row 1 is used.
                If Topunun(8) > 0 Then
                    .TopRow = Topunun(8)
                Else
                    .TopRow = 1
                End If
            End With
            ' The ek metraj button is disabled and greyed while its sheet is shown, and the
            ' sheet-paging buttons are turned off.
            Ekmetraj1.Enabled = False
            Ekmetraj1.BackColor = Color.LightGray
            toolsayfageri.Enabled = False
            toolsayfaileri.Enabled = False
            ' AxMSFlexGrid2 is reset to the same empty 9 by 4300 shape as in the metraj form.
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Cols = 9
            AxMSFlexGrid2.Rows = 4300
        End If
    End Sub
End Class
