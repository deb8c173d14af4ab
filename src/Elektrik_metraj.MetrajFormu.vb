' Switches the form between three electrical quantity sheets: a room list, a take-off form and an
' additional take-off sheet. Each handler first calls Sonkaydet and stops if geridonus is True,
' then calls Dugme_Kullan, and in KULLANICI mode calls Agbag, stopping when bagyokdevam is False.
' It then resets the undo and redo buffers, resizes the form, rebuilds the AxMSFlexGrid1 layout,
' picks a .met file and pastes its text into the grid through Clip. Last, it restores the saved
' top row from Topunun and disables its own button while that sheet is shown.
Imports galrotia.Ag_baglanti
Imports galrotia.Fonksiyonlar
Imports galrotia.Sifre_reg
Imports System.Text

Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the room list. The pure list file fills the four fixed columns of AxMSFlexGrid1. The
    ''' mahal3 file is pasted into AxMSFlexGrid2, and both grids are then passed to Man_mah3.
    ''' </summary>
    Private Sub Mahal3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mahal3.Click
        Sonkaydet()
        ' A True geridonus after Sonkaydet cancels the switch; the flag is cleared here so the
        ' next click is not blocked too.
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        ' Only this handler checks kesifguncel: the sheet does not open, and the METRAJ İCMALİ
        ' button is highlighted in Aqua to point the user there.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        ' Only KULLANICI mode runs Agbag; a False bagyokdevam afterwards abandons the switch
        ' before any layout changes.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' Shrinks the undo and redo buffers to two slots and sets both counters to -1, so history
        ' recorded on the previous sheet cannot be replayed onto the new grid.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on, errors do not raise; the file reads below test Err.Number themselves.
        On Error Resume Next
        ' Wide layout for the 1070-wide grid: the form becomes 1306 and the side panels move to
        ' 1074. The other two handlers use 1060 and 828.
        Me.Width = 1306
        panel1.Left = 1074
        panel2.Left = 1074
        Panel3.Left = 1074
        Panel4.Left = 969
        Panel5.Left = 1074
        TreeView1.Left = 537
        label1.Left = 1083
        Calismakitap.Left = 1139
        Anasayfa.Left = 1139

        textBox1.Text &= " /elektrik mahal listesi"
        Text1_yazibuyuk(textBox1, False)
        Dim kayityaz As String
        Dim purelk, purelkola As String
        With AxMSFlexGrid1
            .Clear()

            ' Row 0 is nearly hidden (height 10), and row 1 is the tall 3000 header holding the
            ' titles, so data starts at row 2. Columns 4 to 117 are narrow 300-wide cells, and
            ' FixedCols = 4 keeps SN, POZ NO and the name pinned.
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
            Fixed_yazibuyuk(AxMSFlexGrid1, 1)
            .RowHeightMin = 500 'asgari degerleri degistirir sonra kullanacagimiz icin
            .RowHeight(0) = 10
            .RowHeight(1) = 3000

            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4 'ortalamak icin 
            .ColWidth(2) = 1000
            .ColAlignment(2) = 4
            .ColWidth(3) = 2830
            .ColAlignment(3) = 1 'soldan basla 
            For kze = 4 To .Cols - 1
                .ColWidth(kze) = 300
                .ColAlignment(kze) = 4   'ortalamak icin
            Next kze
            ' The branches cover every font size: 10 or less gives rows of 500, anything larger
            ' gives 600.
            If TextBox5.Font.Size <= 10 Then
                For kze = 2 To .Rows - 1
                    .RowHeight(kze) = 500
                Next kze
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 2 To .Rows - 1
                    .RowHeight(kze) = 600
                Next kze
            End If
            purelk = ""
            ' Each file falls back to its plain name on its own when its muk variant is absent, so
            ' one muk file and one plain file can be used together.
            If Mukayeseli.Visible = True Then
                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\mahal3elkmuk.met") <> "" Then
                    kayityaz = "mahal3elkmuk.met"
                Else
                    kayityaz = "mahal3elk.met"
                End If
                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\purelkmuk.met") <> "" Then
                    purelkola = "purelkmuk.met"
                Else
                    purelkola = "purelk.met"
                End If
            Else
                kayityaz = "mahal3elk.met"
                purelkola = "purelk.met"
            End If

            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purelkola, FileAttribute.Normal) <> "" Then
                ' Clears any error left by the layout lines above; without this, a stale error
                ' would look like an open failure.
                Err.Clear()
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purelkola, OpenMode.Input, OpenAccess.Read, , -1)
                If Err.Number <> 0 Then
                    MsgBox("Kayıtlı dosya açılamadı: " & purelkola, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If
                While Not EOF(40)
                    ' Each Input overwrites purelk, so only the last field read remains; the grid
                    ' block is taken from that single value.
                    Input(40, purelk)
                    If Err.Number <> 0 Then Exit While
                End While
                ' A read failure closes file 40 before the message. The open-failure path above
                ' returns before anything is open.
                If Err.Number <> 0 Then
                    FileClose(40)
                    MsgBox("Kayıtlı dosya okunamadı: " & purelkola, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If
                ' ColSel = Cols - 115 = 118 - 115 = 3, so the Clip block covers columns 0 to 3 and
                ' rows 2 to 525, which is the fixed area. The text first goes through Sayi_Yazi.
                .Col = 0
                .Row = 2
                .ColSel = .Cols - 115
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(purelk)
                FileClose(40)
            End If

        End With

        ' AxMSFlexGrid2 is given the same 526 by 118 shape as AxMSFlexGrid1, so the pasted mahal3
        ' block lines up by coordinates when Man_mah3 gets both grids.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 526
        AxMSFlexGrid2.Cols = 118
        Dim mah3toplam As String
        mah3toplam = ""

        If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & kayityaz, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(54, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & kayityaz, OpenMode.Input, OpenAccess.Read, , -1)
            If Err.Number <> 0 Then
                MsgBox("Kayıtlı dosya açılamadı: " & kayityaz, MsgBoxStyle.Critical, "Uyarı")
                Exit Sub
            End If
            While Not EOF(54)
                Input(54, mah3toplam)
                If Err.Number <> 0 Then Exit While
            End While
            If Err.Number <> 0 Then
                FileClose(54)
                MsgBox("Kayıtlı dosya okunamadı: " & kayityaz, MsgBoxStyle.Critical, "Uyarı")
                Exit Sub
            End If

            ' The block starts at row 0, column 1 and spans through column 117 and row 525.
            AxMSFlexGrid2.Col = 1
            AxMSFlexGrid2.Row = 0
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1

            AxMSFlexGrid2.Clip = mah3toplam
            FileClose(54)
            ' Man_mah3 runs only when the mahal3 file exists; otherwise AxMSFlexGrid1 keeps just
            ' its fixed columns.
            Man_mah3(AxMSFlexGrid1, AxMSFlexGrid2)
        End If
        With AxMSFlexGrid1
            ' A trimmed POZ NO longer than 8 characters gets a space after its 8th character. For
            ' example, 1234567890 becomes 12345678 90. The shared sb is cleared before each use.
            For kze = 2 To .Rows - 1
                If Trim(.TextMatrix(kze, 2)).Length > 8 Then

                    sb.Clear()
                    sb.Append(Trim(.TextMatrix(kze, 2)))
                    sb.Insert(8, " ", 1)
                    .TextMatrix(kze, 2) = sb.ToString
                End If
            Next
            .Visible = True
            ' Topunun(6) keeps this sheet's scroll row, and the other sheets use 7 and 8. Zero or
            ' a negative value falls back to row 1.
            If Topunun(6) > 0 Then
                .TopRow = Topunun(6)
            Else
                .TopRow = 1
            End If
            ' Hiding POZ numbers paints their text in the fixed back colour, so the values stay in
            ' the cells and are only made invisible. Each row is selected as a single cell before
            ' painting.
            If PozNGizleMenu.Checked = True Then
                For kze = 2 To .Rows - 1
                    .Row = kze
                    .Col = 2
                    .RowSel = kze
                    .ColSel = 2
                    .CellForeColor = .BackColorFixed
                Next kze
            End If
        End With
        ' Disables this sheet's own button and the add, undo and redo tools while the room list is
        ' shown.
        Mahal3.Enabled = False
        Mahal3.BackColor = Color.LightGray
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens the electrical take-off form: 13 columns and 4300 rows, with headings in row 0 and one
    ''' fixed column. It is loaded from metelk or metelkmuk and then passed to Saydirmetraj.
    ''' </summary>
    Private Sub Metrajform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Metrajform.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' Errors are ignored from here, the same as in Mahal3_Click.
        On Error Resume Next
        ' Narrow layout shared with Ekmetraj1_Click: the form is 1060 wide, with panels at 828
        ' beside the 812-wide grid.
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
        textBox1.Text &= " /elektrik metraj formu"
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
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            ' Header row and minimum row height are both 350 here, unlike the tall header of the
            ' room list.
            .RowHeightMin = 350 'asgari degerleri degistirir sonra kullanacagimiz icin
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

            Dim purame As String = ""
            Dim purameola As String
            ' The muk file is used only when the comparative control is visible and that file
            ' exists; otherwise metelk is used.
            If Mukayeseli.Visible = True Then
                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\metelkmuk.met") <> "" Then
                    purameola = "metelkmuk.met"
                Else
                    purameola = "metelk.met"
                End If


            Else
                purameola = "metelk.met"

            End If

            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purameola, FileAttribute.Normal) <> "" Then
                Err.Clear()
                ' File number 48 is used here, and 54 and 40 in Mahal3_Click, so each sheet reads
                ' through its own handle.
                FileOpen(48, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purameola, OpenMode.Input, OpenAccess.Read, , -1)
                If Err.Number <> 0 Then
                    MsgBox("Kayıtlı dosya açılamadı: " & purameola, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If
                While Not EOF(48)
                    ' Each Input overwrites purame, so the Clip below receives the last field
                    ' read.
                    Input(48, purame)
                End While
                ' ColSel = Cols - 2 = 11, so the block covers columns 1 to 11 and rows 1 to 4299.
                ' Column 12 (SATIR) lies outside the pasted area.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = purame
                FileClose(48)
            End If
            ' Saydirmetraj runs whether or not a file was found, using the grid and TextBox2.
            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
            .Visible = True
            If Topunun(7) > 0 Then
                .TopRow = Topunun(7)
            Else
                .TopRow = 1
            End If

        End With
        ' Disables this sheet's button and the page back and forward tools. AxMSFlexGrid2 is then
        ' cleared and reshaped to 9 columns and 4300 rows.
        Metrajform.Enabled = False
        Metrajform.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        AxMSFlexGrid2.Clear()

        AxMSFlexGrid2.Cols = 9
        AxMSFlexGrid2.Rows = 4300
    End Sub

    ''' <summary>
    ''' Opens the additional take-off sheet. Its layout matches Metrajform_Click apart from the
    ''' headings and widths, and it loads from ek1elk or ek1elkmuk through file number 77.
    ''' </summary>
    Private Sub Ekmetraj1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ekmetraj1.Click
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' Resets the undo and redo history for the new grid, as in the other two handlers.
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
        label1.Left = 837
        Calismakitap.Left = 893
        Anasayfa.Left = 893
        textBox1.Text &= " /elektrik ek metraj cetveli"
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
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            ' Columns 4 to 8 are count and dimension fields (AD., BEN, EN, BOY, YÜK), whereas the
            ' take-off form uses KG/MT and three BOY columns.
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
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 350 'asgari degerleri degistirir sonra kullanacagimiz icin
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
            Dim purame As String = ""
            Dim purameola As String
            ' The muk variant is picked only when the comparative control is visible and ek1elkmuk
            ' exists.
            If Mukayeseli.Visible = True Then
                If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ek1elkmuk.met") <> "" Then
                    purameola = "ek1elkmuk.met"
                Else
                    purameola = "ek1elk.met"
                End If


            Else
                purameola = "ek1elk.met"

            End If

            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purameola, FileAttribute.Normal) <> "" Then
                Err.Clear()
                ' Err.Clear just before the open lets this test reflect only the FileOpen result.
                FileOpen(77, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purameola, OpenMode.Input, OpenAccess.Read, , -1)
                If Err.Number <> 0 Then
                    MsgBox("Kayıtlı dosya açılamadı: " & purameola, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If
                While Not EOF(77)
                    Input(77, purame)
                End While
                ' The same block as the take-off form: rows 1 to 4299 and columns 1 to 11, with
                ' the anchor cell set before the selection end.
                .Row = 1
                .Col = 1
                .RowSel = .Rows - 1
                .ColSel = .Cols - 2
                .Clip = purame
                FileClose(77)
            End If
            ' Runs after loading, or on the empty grid when no file exists.
            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)
            .Visible = True
            ' Topunun(8) holds this sheet's saved top row; zero or less starts at row 1.
            If Topunun(8) > 0 Then
                .TopRow = Topunun(8)
            Else
                .TopRow = 1
            End If
        End With
        ' Disables this sheet's button and page navigation, then reshapes AxMSFlexGrid2 to 9
        ' columns and 4300 rows as for the take-off form.
        Ekmetraj1.Enabled = False
        Ekmetraj1.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        AxMSFlexGrid2.Clear()

        AxMSFlexGrid2.Cols = 9
        AxMSFlexGrid2.Rows = 4300
    End Sub

End Class
