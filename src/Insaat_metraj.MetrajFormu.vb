' Switches the form's main grid, AxMSFlexGrid1, between three construction takeoff worksheets: a
' room-and-item list, a general measurement form and a rebar measurement. Each handler runs the
' same sequence. It saves and checks whether to stop, refreshes the buttons, and checks the
' network in KULLANICI mode. It then clears the undo and redo history, resizes the form and moves
' the side panels, lays out the grid, and pastes saved text from a .met file in the job folder
' into the grid through the Clip property. Last, it restores the saved scroll row and disables its
' own button. When Mukayeseli is visible, a "muk" file is used in place of the plain file if it
' exists. AxMSFlexGrid2 is a second buffer: the room view loads a file into it and passes both
' grids to Man_mah3, while the other two views only clear and size it.
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports MSFlexGridLib

Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Mahal3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mahal3.Click

        ' Pending edits of the current view are saved before anything is cleared. If geridonus is
        ' true afterwards, the switch is abandoned, and the flag is reset so the next click is not
        ' blocked.
        Sonkaydet()

        If geridonus = True Then


            geridonus = False

            Exit Sub

        End If

        ' Only the room view has this guard. While kesifguncel is set, the user is told to open
        ' the summary page first, its button is highlighted in aqua, and nothing else changes.
        If kesifguncel Then

            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")

            Metrajicmali.BackColor = Color.Aqua

            Exit Sub
        End If

        Dugme_Kullan()

        ' In KULLANICI mode Agbag runs first, and the switch stops when bagyokdevam comes back
        ' false.
        If bilgisayar_sec = "KULLANICI" Then

            Agbag()

            If bagyokdevam = False Then Exit Sub

        End If

        ' Each undo and redo buffer is cut back to two slots and both counters are set to -1, so
        ' no history recorded against the previous layout is replayed on this grid.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)

        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' From here on, runtime errors skip to the next statement, so a failed layout or file step
        ' does not stop the handler.
        On Error Resume Next


        ' The grid spans 2 + 1070 = 1072 twips, so the side panels are moved to 1074 to sit just
        ' right of it on the wider 1306 form.
        Me.Width = 1306

        panel1.Left = 1074

        panel2.Left = 1074

        Panel3.Left = 1074

        Panel4.Left = 970

        Panel5.Left = 1074

        TreeView1.Left = 537

        label1.Left = 1083

        Calismakitap.Left = 1137

        Anasayfa.Left = 1137

        ' The view name is appended to the existing title text, not written over it.
        TextBox1.Text += " /inşaat mahal listesi"

        Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1

            .Clear()

            ' 526 rows by 118 columns. Columns 0 to 3 stay fixed while the 114 narrow columns 4 to
            ' 117 scroll.
            .Rows = 526

            .Cols = 118

            .FixedRows = 1

            .FixedCols = 4

            .Height = Me.Height - 145

            .Left = 2

            .Top = 98

            .Width = 1070

            ' Headers go in row 1, not row 0. Row 0 is shrunk to 10 twips below, so row 1 acts as
            ' the 3000-twip header and data starts at row 2.
            .TextMatrix(1, 1) = "SN"

            .TextMatrix(1, 2) = "POZ NO"

            .TextMatrix(1, 3) = "  MAHAL  VE  İMALATIN ADLARI"

            Fixed_yazibuyuk(AxMSFlexGrid1, 1)

            .RowHeightMin = 500

            .RowHeight(0) = 10

            .RowHeight(1) = 3000

            .ColWidth(0) = 10

            .ColWidth(1) = 450

            ' Alignment 4 is the grid's center-center setting and 1 is left-center.
            .ColAlignment(1) = 4

            .ColWidth(2) = 1000

            .ColAlignment(2) = 4

            .ColWidth(3) = 2830

            .ColAlignment(3) = 1

            For kze = 4 To .Cols - 1

                .ColWidth(kze) = 300

                .ColAlignment(kze) = 4

            Next kze

            ' Data row height follows TextBox5's font: 500 twips up to size 10, 600 above it.
            If TextBox5.Font.Size <= 10 Then

                For kze = 2 To .Rows - 1

                    .RowHeight(kze) = 500

                Next kze

            ElseIf TextBox5.Font.Size > 10 Then

                For kze = 2 To .Rows - 1

                    .RowHeight(kze) = 600

                Next kze

            End If



            Dim sertmetin As String = ""
            Dim metok As String

            Dim purok As String

            ' The two file names are chosen independently, so a comparative room file can be
            ' paired with a plain item file, or the other way round.
            If Mukayeseli.Visible = True Then

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\mahal3insmuk.met", FileAttribute.Normal) <> "" Then

                    metok = "mahal3insmuk.met"
                Else

                    metok = "mahal3ins.met"

                End If

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purinsmuk.met", FileAttribute.Normal) <> "" Then

                    purok = "purinsmuk.met"

                Else

                    purok = "purins.met"

                End If

            Else

                metok = "mahal3ins.met"
                purok = "purins.met"

            End If

            ' The loop keeps only the last field Input reads, so the file is expected to hold the
            ' whole block as one field. That text goes through Sayi_Yazi and is pasted into
            ' columns 0 to Cols - 115 = 3 for rows 2 to 525.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purok, FileAttribute.Normal) <> "" Then


                FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & purok, OpenMode.Input, OpenAccess.Read)

                Do Until EOF(4)

                    Input(4, sertmetin)

                Loop

                .Col = 0
                .Row = 2
                .ColSel = .Cols - 115
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(sertmetin)
                FileClose(4)
            End If


            ' The second grid is given the same 526 by 118 shape, so the pasted block covers
            ' columns 1 to 117 from row 0. Man_mah3 runs only when this file exists.
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 526
            AxMSFlexGrid2.Cols = 118
            Dim met As String = ""

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metok, FileAttribute.Normal) <> "" Then

                FileOpen(21, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metok, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(21)
                    Input(21, met)
                Loop
                AxMSFlexGrid2.Col = 1
                AxMSFlexGrid2.Row = 0
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = met
                FileClose(21)

                Man_mah3(AxMSFlexGrid1, AxMSFlexGrid2)

            End If

            ' A POZ NO value longer than eight characters, after trimming, gets a space after its
            ' eighth character. For example, "1234567890" becomes "12345678 90".
            For i = 2 To AxMSFlexGrid1.Rows - 1

                If Trim(AxMSFlexGrid1.TextMatrix(i, 2)).Length > 8 Then

                    sb.Clear()
                    sb.Append(Trim(AxMSFlexGrid1.TextMatrix(i, 2)))

                    sb.Insert(8, " ", 1)

                    AxMSFlexGrid1.TextMatrix(i, 2) = sb.ToString()

                End If

            Next

            AxMSFlexGrid1.Visible = True


            ' Topunun(5) stores this view's scroll row. A value of zero or less falls back to row
            ' 1.
            If Topunun(5) > 0 Then


                AxMSFlexGrid1.TopRow = Topunun(5)

            Else


                AxMSFlexGrid1.TopRow = 1

            End If

            ' Hiding POZ NO works by painting each data cell's text in the fixed-cell back color.
            ' It needs one single-cell selection per row, because CellForeColor acts on the
            ' current selection.
            If PozNGizleMenu.Checked = True Then

                For kze = 2 To AxMSFlexGrid1.Rows - 1

                    AxMSFlexGrid1.Row = kze
                    AxMSFlexGrid1.Col = 2
                    AxMSFlexGrid1.RowSel = kze
                    AxMSFlexGrid1.ColSel = 2
                    AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColorFixed

                Next

            End If

        End With

        ' The view's own button is grayed out so it cannot reload itself while active. The
        ' toolbar's add, undo and redo items are also turned off.
        Mahal3.Enabled = False
        Mahal3.BackColor = Color.LightGray
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False

    End Sub

    Private Sub Metrajform_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Metrajform.Click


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

        On Error Resume Next

        ' On this 1060 form the 812-wide grid ends at 814, and the side panels move to 828.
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


        TextBox1.Text += " /inşaat metraj formu"
        Text1_yazibuyuk(TextBox1, False)

        With AxMSFlexGrid1

            .Clear()

            ' 13 columns by 4300 rows. Only row 0 and the 10-twip column 0 are fixed, so headers
            ' go in row 0 and data starts at row 1.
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
            Dim sertmetin As String = ""
            Dim metok As String

            ' The comparative file metinsmuk.met replaces metins.met only while Mukayeseli is
            ' visible and that file exists.
            If Mukayeseli.Visible = True Then

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\metinsmuk.met", FileAttribute.Normal) <> "" Then

                    metok = "metinsmuk.met"
                Else

                    metok = "metins.met"

                End If

            Else

                metok = "metins.met"

            End If


            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metok, FileAttribute.Normal) <> "" Then


                ' Err is cleared first so that Err.Number reflects only this FileOpen. On failure
                ' the handler returns after the message, leaving the cleared grid and its button
                ' still enabled.
                Err.Clear()
                FileOpen(13, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metok, OpenMode.Input, OpenAccess.Read)
                If Err.Number <> 0 Then
                    MsgBox("Kayıtlı dosya açılamadı: " & metok, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If

                Do Until EOF(13)

                    Input(13, sertmetin)

                Loop

                ' The paste covers columns 1 to Cols - 2 = 11 over rows 1 to 4299. Column 12
                ' (SATIR) is not filled from the file.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = sertmetin
                FileClose(13)


            End If

            ' Saydirmetraj gets the form, the freshly filled grid and TextBox2 before the grid is
            ' shown.
            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)

            .Visible = True


            ' Topunun(6) holds this view's saved scroll row.
            If Topunun(6) > 0 Then


                AxMSFlexGrid1.TopRow = Topunun(6)

            Else


                AxMSFlexGrid1.TopRow = 1

            End If


        End With

        ' The page-back and page-forward tools are disabled while this view is open.
        Metrajform.Enabled = False
        Metrajform.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False

        ' The second grid is emptied and sized to 9 columns and the same 4300 rows as the main
        ' grid.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 9
        AxMSFlexGrid2.Rows = 4300

    End Sub

    Private Sub Demirmetraj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Demirmetraj.Click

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

        On Error Resume Next

        ' Uses the same form width and panel positions as the general measurement view, because
        ' the grid is again 812 twips wide.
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


        TextBox1.Text += " /inşaat demir metrajı"
        Text1_yazibuyuk(TextBox1, False)


        With AxMSFlexGrid1

            .Clear()

            .Cols = 13

            ' Same 13-column layout as the measurement form but with twice as many rows, 8600, and
            ' headers for diameter, count and length.
            .Rows = 8600

            .Height = Me.Height - 145

            .Left = 2

            .Top = 98

            .Width = 812

            .FixedRows = 1

            .FixedCols = 1

            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "           İŞİN MAHALLİ"
            .TextMatrix(0, 4) = "ÇAP"
            .TextMatrix(0, 5) = "MT/KG"
            .TextMatrix(0, 6) = "ADET"
            .TextMatrix(0, 7) = "BEN"
            .TextMatrix(0, 8) = "BEN"
            .TextMatrix(0, 9) = "BOYU"
            .TextMatrix(0, 10) = "TUTAR"
            .TextMatrix(0, 11) = "TOPLAM"
            .TextMatrix(0, 12) = "SATIR"

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 350

            .RowHeight(0) = 350

            .ColWidth(0) = 10

            .ColWidth(1) = 400
            .ColAlignment(1) = 4

            .ColWidth(2) = 1000
            .ColAlignment(2) = 4

            .ColWidth(3) = 2800
            .ColAlignment(3) = 1


            .ColWidth(4) = 600
            .ColAlignment(4) = 4

            .ColWidth(5) = 700
            .ColAlignment(5) = 4

            .ColWidth(6) = 800
            .ColAlignment(6) = 4

            .ColWidth(7) = 800
            .ColAlignment(7) = 4

            .ColWidth(8) = 800
            .ColAlignment(8) = 4

            .ColWidth(9) = 800
            .ColAlignment(9) = 4

            .ColWidth(10) = 1195
            .ColAlignment(10) = 4

            .ColWidth(11) = 1200
            .ColAlignment(11) = 4

            .ColWidth(12) = 700
            .ColAlignment(12) = 4

            Dim sertmetin As String = ""
            Dim metok As String

            ' deminsmuk.met replaces demins.met only while Mukayeseli is visible and that file
            ' exists.
            If Mukayeseli.Visible = True Then

                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\deminsmuk.met", FileAttribute.Normal) <> "" Then

                    metok = "deminsmuk.met"
                Else

                    metok = "demins.met"

                End If

            Else

                metok = "demins.met"

            End If


            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metok, FileAttribute.Normal) <> "" Then


                ' As in the measurement form, only the FileOpen error is checked. A failure exits
                ' before the button is disabled.
                Err.Clear()
                FileOpen(7, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metok, OpenMode.Input, OpenAccess.Read)
                If Err.Number <> 0 Then
                    MsgBox("Kayıtlı dosya açılamadı: " & metok, MsgBoxStyle.Critical, "Uyarı")
                    Exit Sub
                End If

                Do Until EOF(7)

                    Input(7, sertmetin)

                Loop

                ' Pastes into columns 1 to 11 over rows 1 to 8599, again leaving column 12 empty.
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 2
                .RowSel = .Rows - 1
                .Clip = sertmetin
                FileClose(7)


            End If

            Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)

            .Visible = True


            ' Topunun(7) is this view's scroll slot; zero or less scrolls to row 1.
            If Topunun(7) > 0 Then


                AxMSFlexGrid1.TopRow = Topunun(7)

            Else


                AxMSFlexGrid1.TopRow = 1

            End If


        End With

        Demirmetraj.Enabled = False
        Demirmetraj.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False

        ' The second grid gets 10 columns and 8600 rows to match the main grid's row count.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Cols = 10
        AxMSFlexGrid2.Rows = 8600

    End Sub


End Class
