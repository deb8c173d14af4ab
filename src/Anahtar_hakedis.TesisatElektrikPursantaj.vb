' Two button handlers on this form each fill the main grid AxMSFlexGrid1 with a percentage
' breakdown of the contract, one labelled "tesisat" and one "elektrik". Both follow the same path.
' They call Sonkaydet and Dugme_Kullan, may stop after the Agbag check, then clear the Geri_Al, Al
' and Top_R buffers and lay out the grid. Next they choose a ".met" file and a contract amount
' from mukayeselimi, mukno, hakno and comboBox1, and append a share computed from the sem array to
' TextBox1. They paste file contents into AxMSFlexGrid2 and AxMSFlexGrid4 with Clip, call
' Pusantajkalemleri, and scroll to a row stored in Topunun. The two differ only in file names, sem
' indices, file numbers and the Topunun slot.
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sonkaydet and Dugme_Kullan run before the network check, so they execute even when the
    ''' handler then exits early.
    ''' </summary>
    Private Sub Tesisatpursantaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tesisatpursantaj.Click
        Sonkaydet()
        Dugme_Kullan()

        ' Agbag is called only when bilgisayar_sec is "KULLANICI"; a False bagyokdevam afterwards
        ' returns before any buffer, grid or text is changed.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        ' The Geri_Al, Al and Top_R arrays drop back to two elements and both counters to -1, so
        ' entries recorded against the previously shown grid are discarded before this view is
        ' built.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on any runtime error is skipped and execution continues with the next
        ' statement, so a failed file read, Clip paste or conversion leaves the grids partly
        ' filled without any message.
        On Error Resume Next

        ' The form is widened to 1060 and the side panels are moved to fixed positions right of
        ' the grid, which spans from left 2 with width 765.
        Me.Width = 1060
        panel1.Left = 828
        Panel2.Left = 828
        Panel5.Left = 723
        Caliskitap.Left = 881
        Anasay.Left = 881
        With AxMSFlexGrid1
            .Clear()
            ' Column 0 is the fixed column and is later narrowed to width 10, so the visible
            ' headers sit in columns 1 to 7; 525 rows is the same capacity given to AxMSFlexGrid2
            ' and AxMSFlexGrid4 below.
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
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "    Genele Yüzdesi")
            .set_TextMatrix(0, 6, "Gerçekleşen Yüzde")
            .set_TextMatrix(0, 7, "TUTARI (söz.bed.x yüzde)")

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            Dim poztoplam As Double
            .RowHeightMin = 500
            ' Data rows get height 500 when TextBox5's font size is 10 or less and 600 above that;
            ' the two conditions are complementary, so exactly one loop runs, and the header row
            ' is then set back to 500.
            If TextBox5.Font.Size <= 10 Then
                For i As Integer = 1 To .Rows - 1
                    .set_RowHeight(i, 500)
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For i As Integer = 1 To .Rows - 1
                    .set_RowHeight(i, 600)
                Next
            End If
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            ' In MSFlexGrid, alignment 4 centres a column and 1 left-aligns it vertically centred,
            ' so only the name column 3 and column 5 are left-aligned.
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 4020)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 650)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1800)
            .set_ColAlignment(5, 1)
            .set_ColWidth(6, 1150)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1570)
            .set_ColAlignment(7, 4)
            Dim Onceki As String
            Dim satir As String
            Onceki = ""
            satir = ""
            ' Examples: mukayeselimi False gives purtes.met with ilksozbed. With mukayeselimi
            ' True, mukno 2 and comboBox1 "3", mukno is not above 3, so purtesmuk.met with
            ' sonsozbed is used. With mukno 5, purtes.met is used. With mukno 0 the choice depends
            ' on hakno. A negative hakno matches neither inner branch, so satir stays "" and
            ' birmiki keeps its earlier value.
            If mukayeselimi = False Then
                satir = "purtes.met"
                birmiki = False
                ' The format groups thousands and shows at most two decimals, so 1234567.891
                ' becomes 1,234,567.89 under a culture using comma and point.
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            ElseIf mukno = 0 Then
                If hakno = 0 Then
                    satir = "purtesmuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                ElseIf hakno > 0 Then
                    satir = "purtes.met"
                    birmiki = False
                    TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                End If
            ElseIf mukno > Val(comboBox1.Text) Then
                satir = "purtes.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            Else
                satir = "purtesmuk.met"
                birmiki = True
                TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
            End If
            ' birmiki selects the sem block 0–3 or 4–7, and this view takes that block's second
            ' element. For example, sem(0..3) = 50, 30, 15, 5 gives 30 / 100 * 100 = 30. Because
            ' "/" is floating division, an all-zero block yields NaN rather than an error.
            If birmiki = False Then
                poztoplam = (sem(1) / (sem(0) + sem(1) + sem(2) + sem(3))) * 100
            Else
                poztoplam = (sem(5) / (sem(4) + sem(5) + sem(6) + sem(7))) * 100
            End If
            ' "&=" keeps whatever TextBox1 already holds and appends this summary; poztoplam is
            ' written unformatted, at full precision.
            TextBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " tesisat hakediş pursantajı /yüzdesi:" & poztoplam.ToString & " /sözleşme bedeli:" & Trim(TextBox3.Text)
            Text1_yazibuyuk(TextBox1, True)
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9

            ' Dir returns an empty string when the file is absent, leaving AxMSFlexGrid2 cleared.
            ' Each Input call overwrites Onceki, so only the last field read survives. That field
            ' goes through Sayi_Yazi and is pasted from row 1, column 0 over the whole grid, with
            ' Clip splitting cells on tabs and rows on carriage returns.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & satir, FileAttribute.Normal) <> "" Then

                FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & satir, OpenMode.Input, OpenAccess.Read)
                Do While Not EOF(12)
                    Input(12, Onceki)
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(Onceki)
                FileClose(12)
            End If
            ' Onceki is emptied so that the test before the fallback reflects only the
            ' goturuhaktes file.
            Onceki = ""
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 6
            ' The file name is "goturuhaktes" followed by comboBox1's text with no extension. Its
            ' last field is pasted raw, without Sayi_Yazi, into columns 1 to 5 from row 1.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhaktes" & comboBox1.Text, FileAttribute.Normal) <> "" Then
                FileOpen(18, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhaktes" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                Do While Not EOF(18)
                    Input(18, Onceki)
                Loop
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = 5
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Onceki
                FileClose(18)
            End If
            ' If the current file is missing or yields blank text and comboBox1 is above 1, the
            ' previous number's file is loaded instead. For example, "4" falls back to
            ' goturuhaktes3. The Byte type limits that number to 0–255.
            If Trim(Onceki) = "" And Val(comboBox1.Text) > 1 Then
                Dim oncekimuk As Byte = Val(comboBox1.Text) - 1
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhaktes" & oncekimuk.ToString, FileAttribute.Normal) <> "" Then
                    FileOpen(18, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhaktes" & oncekimuk.ToString, OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(18)
                        Input(18, Onceki)
                    Loop
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    AxMSFlexGrid4.ColSel = 5
                    AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                    AxMSFlexGrid4.Clip = Onceki
                    FileClose(18)
                End If
            End If
            ' Pusantajkalemleri is called only after both helper grids hold this view's data and
            ' the column layout is final.
            Pusantajkalemleri()

            ' Slot 1 of Topunun holds the saved first visible row for this view; zero or less
            ' scrolls to row 1, the first non-fixed row.
            If Topunun(1) > 0 Then
                .TopRow = Topunun(1)
            Else
                .TopRow = 1
            End If
            ' The clicked button is disabled and greyed while its view is shown. The grid is made
            ' visible only once loading has finished.
            Tesisatpursantaj.Enabled = False
            Tesisatpursantaj.BackColor = Color.LightGray
            .Visible = True
        End With
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
    End Sub

    ''' <summary>
    ''' Same sequence as Tesisatpursantaj, using the purelk files, the third element of each sem
    ''' block, the goturuhakelk files, file numbers 40 and 19, and slot 2 of Topunun.
    ''' </summary>
    Private Sub Elektrikpursantaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Elektrikpursantaj.Click
        Sonkaydet()
        Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then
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
        panel1.Left = 828
        Panel2.Left = 828
        Panel5.Left = 723
        Caliskitap.Left = 881
        Anasay.Left = 881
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
            .set_TextMatrix(0, 3, "                   İMALATIN ADI")
            .set_TextMatrix(0, 4, "BİRİM")
            .set_TextMatrix(0, 5, "    Genele Yüzdesi")
            .set_TextMatrix(0, 6, "Gerçekleşen Yüzde")
            .set_TextMatrix(0, 7, "TUTARI (söz.bed.x yüzde)")

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            Dim poztoplam As Double
            .RowHeightMin = 500
            If TextBox5.Font.Size <= 10 Then
                For i As Integer = 1 To .Rows - 1
                    .set_RowHeight(i, 500)
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For i As Integer = 1 To .Rows - 1
                    .set_RowHeight(i, 600)
                Next
            End If
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1450)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 4020)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 650)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 1800)
            .set_ColAlignment(5, 1)
            .set_ColWidth(6, 1150)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1570)
            .set_ColAlignment(7, 4)
            Dim Onceki As String
            Dim satir As String
            Onceki = ""
            satir = ""
            ' The file and amount selection matches the tesisat handler case for case, including
            ' the negative-hakno case that leaves satir empty.
            If mukayeselimi = False Then
                satir = "purelk.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            ElseIf mukno = 0 Then
                If hakno = 0 Then
                    satir = "purelkmuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                ElseIf hakno > 0 Then
                    satir = "purelk.met"
                    birmiki = False
                    TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                End If
            ElseIf mukno > Val(comboBox1.Text) Then
                satir = "purelk.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            Else
                satir = "purelkmuk.met"
                birmiki = True
                TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
            End If
            If birmiki = False Then
                ' The third element of the selected block is used here. For example, sem(0..3) =
                ' 50, 30, 15, 5 gives 15 / 100 * 100 = 15.
                poztoplam = (sem(2) / (sem(0) + sem(1) + sem(2) + sem(3))) * 100
            Else
                poztoplam = (sem(6) / (sem(4) + sem(5) + sem(6) + sem(7))) * 100
            End If
            TextBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " elektrik hakediş pursantajı /yüzdesi:" & poztoplam.ToString & " /sözleşme bedeli:" & Trim(TextBox3.Text)
            Text1_yazibuyuk(TextBox1, True)
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & satir, FileAttribute.Normal) <> "" Then

                ' File number 40 differs from the 12 used by the tesisat handler; it is closed
                ' only inside this branch after the paste.
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & satir, OpenMode.Input, OpenAccess.Read)
                Do While Not EOF(40)
                    Input(40, Onceki)
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(Onceki)
                FileClose(40)
            End If
            Onceki = ""
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 6
            ' The file read here is "goturuhakelk" plus comboBox1's text, again pasted into
            ' columns 1 to 5 without Sayi_Yazi.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakelk" & comboBox1.Text, FileAttribute.Normal) <> "" Then
                FileOpen(19, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakelk" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                Do While Not EOF(19)
                    Input(19, Onceki)
                Loop
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = 5
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = Onceki
                FileClose(19)
            End If
            ' The fallback to the previous number's goturuhakelk file applies only when the
            ' current read left Onceki blank and comboBox1 is above 1.
            If Trim(Onceki) = "" And Val(comboBox1.Text) > 1 Then
                Dim oncekimuk As Byte = Val(comboBox1.Text) - 1
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakelk" & oncekimuk.ToString, FileAttribute.Normal) <> "" Then
                    FileOpen(19, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "goturuhakelk" & oncekimuk.ToString, OpenMode.Input, OpenAccess.Read)
                    Do While Not EOF(19)
                        Input(19, Onceki)
                    Loop
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    AxMSFlexGrid4.ColSel = 5
                    AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                    AxMSFlexGrid4.Clip = Onceki
                    FileClose(19)
                End If
            End If
            Pusantajkalemleri()

            ' Slot 2 of Topunun keeps this view's scroll position separate from the tesisat view's
            ' slot 1.
            If Topunun(2) > 0 Then
                .TopRow = Topunun(2)
            Else
                .TopRow = 1
            End If
            Elektrikpursantaj.Enabled = False
            Elektrikpursantaj.BackColor = Color.LightGray
            .Visible = True
        End With
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
    End Sub
End Class
