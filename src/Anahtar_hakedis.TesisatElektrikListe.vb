' Two click handlers build a hakediş work-item list in AxMSFlexGrid1: one for installation work
' (tesisat) and one for electrical work (elektrik). Each calls Sonkaydet and Dugme_Kullan first,
' checks the network link on a "KULLANICI" machine, then lays out the grid. It picks a list file
' and contract amount from mukayeselimi, mukno and hakno, and appends a summary with a percentage
' to TextBox1. The list file fills AxMSFlexGrid2 before Listekalemleri runs; the previous and
' current files fill two halves of AxMSFlexGrid4 before Listekalemaktar runs. The handlers differ
' only in file names, file numbers, sem indexes and the Topunun slot.
Imports System.Text
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the installation list. On success the button is disabled and greyed. After a read
    ''' error it stays enabled, so the list can be loaded again.
    ''' </summary>
    Private Sub Tesisatliste_Click(sender As System.Object, e As System.EventArgs) Handles Tesisatliste.Click
        Dim yuzdesi As Double
        Sonkaydet()
        Dugme_Kullan()
        ' Agbag is called only on a machine set to "KULLANICI", and the handler stops before
        ' touching the form when bagyokdevam comes back False.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' From here on a failing step is skipped. A missing or broken file leaves its grid
        ' cleared or half filled, and a file that cannot be read is reported at the end.
        On Error Resume Next
        ' The form is widened to 1306 and the side panels move to 1074 and beyond, just right of
        ' the grid, which starts at 2 and is 1070 wide (2 + 1070 = 1072).
        Me.Width = 1306

        panel1.Left = 1074
        Panel2.Left = 1074
        Panel5.Left = 969
        Caliskitap.Left = 1127
        Anasay.Left = 1127

        With Me.AxMSFlexGrid1
            .Clear()
            .Cols = 13
            ' 525 rows give one fixed header row plus 524 item rows. Clear runs first, so no text
            ' from an earlier list survives.
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .TextMatrix(0, 1) = "S.N"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİM"
            .TextMatrix(0, 5) = "  İş Programı     Grubu     Yüzdesi(%)"
            .TextMatrix(0, 6) = "Toplam İmalat Tutarı"
            .TextMatrix(0, 7) = "Gerçekleşen İmalat Yüzdesi(%)"
            .TextMatrix(0, 8) = "Gerçekleşen İmalat Tutarı"
            .TextMatrix(0, 9) = "Önceki Hak. İmalat Yüzdesi(%)"
            .TextMatrix(0, 10) = "Önceki Hak. İmalat Tutarı"
            .TextMatrix(0, 11) = "Bu Hakediş İmalat Yüzdesi(%)"
            .TextMatrix(0, 12) = "Bu Hakediş İmalat Tutarı"
            Fixed_yazibuyuk(Me.AxMSFlexGrid1, 0)
            .RowHeightMin = 500

            ' Item rows get 500 for a TextBox5 font size up to 10 and 600 above it, so larger text
            ' still fits. The header row is set to 700 afterwards.
            If Me.TextBox5.Font.Size <= 10 Then
                For kac = 1 To .Rows - 1
                    .RowHeight(kac) = 500
                Next
            ElseIf Me.TextBox5.Font.Size > 10 Then
                For kac = 1 To .Rows - 1
                    .RowHeight(kac) = 600
                Next
            End If

            .RowHeight(0) = 700
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            ' Alignment 4 centres a column and 1 left-aligns it, so only the name column and the
            ' column-5 group text are left-aligned.
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 3000
            .ColAlignment(3) = 1
            .ColWidth(4) = 600
            .ColAlignment(4) = 4
            .ColWidth(5) = 1200
            .ColAlignment(5) = 1
            .ColWidth(6) = 1390
            .ColAlignment(6) = 4
            .ColWidth(7) = 1150
            .ColAlignment(7) = 4
            .ColWidth(8) = 1390
            .ColAlignment(8) = 4
            .ColWidth(9) = 1150
            .ColAlignment(9) = 4
            .ColWidth(10) = 1385
            .ColAlignment(10) = 4
            .ColWidth(11) = 1150
            .ColAlignment(11) = 4
            .ColWidth(12) = 1390
            .ColAlignment(12) = 4
            Dim Edit2 As String = "", Edit3 As String = ""
            ' When mukayeselimi is False, purtes.met is read with ilksozbed. Otherwise
            ' purtesmuk.met with sonsozbed is chosen when mukno and hakno are both 0, or when
            ' mukno is not greater than the number in comboBox1. Example: mukno 2 with comboBox1
            ' "3" gives purtesmuk.met; mukno 4 gives purtes.met.
            If Not mukayeselimi Then
                Edit3 = "purtes.met"
                ' Within this handler, birmiki records which file was chosen and selects sem
                ' indexes 0-3 or 4-7 for the percentage.
                birmiki = False
                ' The format groups thousands and keeps at most two decimals, with separators from
                ' the current culture. Under an English culture, 1234567.5 gives 1,234,567.5.
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        Edit3 = "purtesmuk.met"
                        birmiki = True
                        TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                    ElseIf hakno > 0 Then
                        Edit3 = "purtes.met"
                        birmiki = False
                        TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                    End If
                ElseIf mukno > Val(comboBox1.Text) Then
                    Edit3 = "purtes.met"
                    birmiki = False
                    TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                Else
                    Edit3 = "purtesmuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                End If
            End If
            ' The percentage is this trade's sem value over the sum of its group of four: with
            ' sem(0..3) = 10, 30, 40, 20 the result is 30 / 100 * 100 = 30. It is written
            ' unrounded by ToString.
            If Not birmiki Then
                yuzdesi = (sem(1) / (sem(0) + sem(1) + sem(2) + sem(3)) * 100)
            Else
                yuzdesi = (sem(5) / (sem(4) + sem(5) + sem(6) + sem(7)) * 100)
            End If
            ' The summary is appended to TextBox1 rather than replacing it, so any text already
            ' there stays in front.
            TextBox1.Text += " /" & Me.comboBox1.Text & " ve " & Me.comboBox2.Text & " tesisat hakediş yapılan işler listesi /yüzdesi:" & yuzdesi.ToString & " /sözleşme bedeli:" & Trim(TextBox3.Text)
            Text1_yazibuyuk(Me.TextBox1, True)

            Me.AxMSFlexGrid2.Clear()
            Me.AxMSFlexGrid2.Rows = 525
            Me.AxMSFlexGrid2.Cols = 9
            Dim dosyaHata As Boolean = False
            ' Clearing here means errors from the layout steps above are not counted as a
            ' file-read failure.
            Err.Clear()
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3) <> "" Then
                FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3, OpenMode.Input, OpenAccess.Read)
                ' Each Input overwrites Edit2, so the grid receives the last field read. Testing
                ' Err.Number ends the loop at the first failed read, since Resume Next would
                ' otherwise carry on past it.
                While Err.Number = 0 AndAlso Not EOF(12)
                    Input(12, Edit2)
                End While
                ' Selecting from row 1, column 0 to the last cell makes the Clip assignment spread
                ' its tab- and carriage-return-separated text over the whole body, leaving the
                ' header row untouched.
                Me.AxMSFlexGrid2.Col = 0
                Me.AxMSFlexGrid2.Row = 1
                Me.AxMSFlexGrid2.ColSel = Me.AxMSFlexGrid2.Cols - 1
                Me.AxMSFlexGrid2.RowSel = Me.AxMSFlexGrid2.Rows - 1

                Me.AxMSFlexGrid2.Clip = Sayi_Yazi(Edit2)
                FileClose(12)

            End If
            ' dosyaHata is set here and again after the AxMSFlexGrid4 reads. It starts False only
            ' at this point, so a failure in either group shows the message at the end.
            If Err.Number <> 0 Then dosyaHata = True
            ' Listekalemleri runs after AxMSFlexGrid2 is loaded, and also when the list file did
            ' not exist and the grid stayed empty.
            Listekalemleri()

            ' Column 5 texts longer than 10 characters get a space after the tenth one, e.g.
            ' "ABCDEFGHIJKL" becomes "ABCDEFGHIJ KL". The shared sb is cleared first each time, so
            ' the previous row's text is not carried over.
            For ad = 1 To .Rows - 1
                If Microsoft.VisualBasic.Trim(.TextMatrix(ad, 5)).Length > 10 Then
                    sb.Clear()
                    sb.Append(Microsoft.VisualBasic.Trim(.TextMatrix(ad, 5)))
                    sb.Insert(10, " ", 1)
                    .TextMatrix(ad, 5) = sb.ToString
                End If
            Next

            ' AxMSFlexGrid4 is filled from two files, both starting at row 1: columns 1 to 6 from
            ' the number before comboBox1, and columns 7 to 12 from comboBox1's own number.
            Me.AxMSFlexGrid4.Clear()
            Me.AxMSFlexGrid4.Rows = 525
            Me.AxMSFlexGrid4.Cols = 13
            Edit2 = ""
            Edit3 = "goturuhaktes"
            ' Val turns comboBox1 into a number, so "3" reads goturuhaktes2 here and goturuhaktes3
            ' below; "1" gives goturuhaktes0.
            Edit3 += (Val(comboBox1.Text) - 1).ToString
            ' Errors from Listekalemleri and the column-5 loop are dropped so they do not count as
            ' a read failure; dosyaHata already holds the first read's result.
            Err.Clear()

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3) <> "" Then
                ' File number 18 is closed after this read and reused for the second file.
                FileOpen(18, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(18)
                    Input(18, Edit2)
                End While
                Me.AxMSFlexGrid4.Col = 1
                Me.AxMSFlexGrid4.Row = 1
                Me.AxMSFlexGrid4.ColSel = 6
                Me.AxMSFlexGrid4.RowSel = Me.AxMSFlexGrid4.Rows - 1
                Me.AxMSFlexGrid4.Clip = Edit2
                FileClose(18)
            End If
            ' No Err.Clear comes between the two files, so an error left from the first one keeps
            ' the second loop from reading at all.
            Edit2 = ""
            Edit3 = "goturuhaktes"
            Edit3 += comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3) <> "" Then
                FileOpen(18, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(18)
                    Input(18, Edit2)
                End While
                Me.AxMSFlexGrid4.Col = 7
                Me.AxMSFlexGrid4.Row = 1
                Me.AxMSFlexGrid4.ColSel = 12
                Me.AxMSFlexGrid4.RowSel = Me.AxMSFlexGrid4.Rows - 1
                Me.AxMSFlexGrid4.Clip = Edit2
                FileClose(18)
            End If
            If Err.Number <> 0 Then dosyaHata = True

            ' Listekalemaktar runs only after both halves of AxMSFlexGrid4 are loaded.
            Listekalemaktar()

            ' Topunun(9) holds this list's saved scroll row; 0 or less falls back to the first
            ' item row.
            If Topunun(9) > 0 Then
                .TopRow = Topunun(9)
            Else
                .TopRow = 1
            End If

            ' Only a read without errors disables and greys the button.
            If dosyaHata Then
                MsgBox("Liste dosyası okunamadı.")
            Else
                Tesisatliste.Enabled = False
                Tesisatliste.BackColor = Color.LightGray
            End If
            ' The grid is shown last, once all its content is in place.
            .Visible = True
        End With

    End Sub
    ''' <summary>
    ''' Follows the same steps as the installation list, with purelk files, file numbers 40 and 19,
    ''' sem(2) and sem(6) for the percentage, and Topunun(10) for the scroll row.
    ''' </summary>
    Private Sub Elektrikliste_Click(sender As System.Object, e As System.EventArgs) Handles Elektrikliste.Click
        Dim yuzdesi As Double
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' As in the installation list, later failing steps are skipped and file-read errors are
        ' collected in dosyaHata.
        On Error Resume Next
        Me.Width = 1306

        panel1.Left = 1074
        Panel2.Left = 1074
        Panel5.Left = 969
        Caliskitap.Left = 1127
        Anasay.Left = 1127

        With Me.AxMSFlexGrid1
            .Clear()
            .Cols = 13
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .TextMatrix(0, 1) = "S.N"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİM"
            .TextMatrix(0, 5) = "  İş Programı     Grubu     Yüzdesi(%)"
            .TextMatrix(0, 6) = "Toplam İmalat Tutarı"
            .TextMatrix(0, 7) = "Gerçekleşen İmalat Yüzdesi(%)"
            .TextMatrix(0, 8) = "Gerçekleşen İmalat Tutarı"
            .TextMatrix(0, 9) = "Önceki Hak. İmalat Yüzdesi(%)"
            .TextMatrix(0, 10) = "Önceki Hak. İmalat Tutarı"
            .TextMatrix(0, 11) = "Bu Hakediş İmalat Yüzdesi(%)"
            .TextMatrix(0, 12) = "Bu Hakediş İmalat Tutarı"
            Fixed_yazibuyuk(Me.AxMSFlexGrid1, 0)
            .RowHeightMin = 500

            If Me.TextBox5.Font.Size <= 10 Then
                For kac = 1 To .Rows - 1
                    .RowHeight(kac) = 500
                Next
            ElseIf Me.TextBox5.Font.Size > 10 Then
                For kac = 1 To .Rows - 1
                    .RowHeight(kac) = 600
                Next
            End If

            .RowHeight(0) = 700
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 3000
            .ColAlignment(3) = 1
            .ColWidth(4) = 600
            .ColAlignment(4) = 4
            .ColWidth(5) = 1200
            .ColAlignment(5) = 1
            .ColWidth(6) = 1390
            .ColAlignment(6) = 4
            .ColWidth(7) = 1150
            .ColAlignment(7) = 4
            .ColWidth(8) = 1390
            .ColAlignment(8) = 4
            .ColWidth(9) = 1150
            .ColAlignment(9) = 4
            .ColWidth(10) = 1385
            .ColAlignment(10) = 4
            .ColWidth(11) = 1150
            .ColAlignment(11) = 4
            .ColWidth(12) = 1390
            .ColAlignment(12) = 4
            Dim Edit2 As String = "", Edit3 As String = ""
            ' Uses the same selection rule as the installation list, applied to purelk.met and
            ' purelkmuk.met.
            If Not mukayeselimi Then
                Edit3 = "purelk.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        Edit3 = "purelkmuk.met"
                        birmiki = True
                        TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                    ElseIf hakno > 0 Then
                        Edit3 = "purelk.met"
                        birmiki = False
                        TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                    End If
                ElseIf mukno > Val(comboBox1.Text) Then
                    Edit3 = "purelk.met"
                    birmiki = False
                    TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                Else
                    Edit3 = "purelkmuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                End If
            End If
            ' The electrical share uses the third member of each group: with sem(0..3) = 10, 30,
            ' 40, 20 it is 40 / 100 * 100 = 40.
            If Not birmiki Then
                yuzdesi = (sem(2) / (sem(0) + sem(1) + sem(2) + sem(3)) * 100)
            Else
                yuzdesi = (sem(6) / (sem(4) + sem(5) + sem(6) + sem(7)) * 100)
            End If
            TextBox1.Text += " /" & Me.comboBox1.Text & " ve " & Me.comboBox2.Text & " elektrik hakediş yapılan işler listesi /yüzdesi:" & yuzdesi.ToString & " /sözleşme bedeli:" & Trim(TextBox3.Text)
            Text1_yazibuyuk(Me.TextBox1, True)

            Me.AxMSFlexGrid2.Clear()
            Me.AxMSFlexGrid2.Rows = 525
            Me.AxMSFlexGrid2.Cols = 9
            Dim dosyaHata As Boolean = False
            Err.Clear()
            ' File number 40 is opened and closed here; Edit2 ends with the last field read before
            ' Clip spreads it over the body.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3) <> "" Then
                FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(40)
                    Input(40, Edit2)
                End While
                Me.AxMSFlexGrid2.Col = 0
                Me.AxMSFlexGrid2.Row = 1
                Me.AxMSFlexGrid2.ColSel = Me.AxMSFlexGrid2.Cols - 1
                Me.AxMSFlexGrid2.RowSel = Me.AxMSFlexGrid2.Rows - 1
                Me.AxMSFlexGrid2.Clip = Sayi_Yazi(Edit2)
                FileClose(40)
            End If
            If Err.Number <> 0 Then dosyaHata = True
            Listekalemleri()

            For ad = 1 To .Rows - 1
                If Microsoft.VisualBasic.Trim(.TextMatrix(ad, 5)).Length > 10 Then
                    sb.Clear()
                    sb.Append(Microsoft.VisualBasic.Trim(.TextMatrix(ad, 5)))
                    sb.Insert(10, " ", 1)
                    .TextMatrix(ad, 5) = sb.ToString
                End If
            Next

            Me.AxMSFlexGrid4.Clear()
            Me.AxMSFlexGrid4.Rows = 525
            Me.AxMSFlexGrid4.Cols = 13
            Edit2 = ""
            Edit3 = "goturuhakelk"
            ' A comboBox1 value of "3" reads goturuhakelk2 into columns 1-6 and goturuhakelk3 into
            ' columns 7-12.
            Edit3 += (Val(comboBox1.Text) - 1).ToString
            ' Clearing here keeps errors from Listekalemleri and the column-5 loop out of the read
            ' check.
            Err.Clear()

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3) <> "" Then
                FileOpen(19, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(19)
                    Input(19, Edit2)
                End While
                Me.AxMSFlexGrid4.Col = 1
                Me.AxMSFlexGrid4.Row = 1
                Me.AxMSFlexGrid4.ColSel = 6
                Me.AxMSFlexGrid4.RowSel = Me.AxMSFlexGrid4.Rows - 1
                Me.AxMSFlexGrid4.Clip = Edit2
                FileClose(19)
            End If
            Edit2 = ""
            Edit3 = "goturuhakelk"
            Edit3 += comboBox1.Text

            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3) <> "" Then
                FileOpen(19, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Edit3, OpenMode.Input, OpenAccess.Read)
                While Err.Number = 0 AndAlso Not EOF(19)
                    Input(19, Edit2)
                End While
                Me.AxMSFlexGrid4.Col = 7
                Me.AxMSFlexGrid4.Row = 1
                Me.AxMSFlexGrid4.ColSel = 12
                Me.AxMSFlexGrid4.RowSel = Me.AxMSFlexGrid4.Rows - 1
                Me.AxMSFlexGrid4.Clip = Edit2
                FileClose(19)
            End If
            If Err.Number <> 0 Then dosyaHata = True

            Listekalemaktar()

            ' Topunun(10) is this list's saved scroll row; 0 or less means start at row 1.
            If Topunun(10) > 0 Then
                .TopRow = Topunun(10)
            Else
                .TopRow = 1
            End If

            ' The button is disabled only when both read groups finished without an error.
            If dosyaHata Then
                MsgBox("Liste dosyası okunamadı.")
            Else
                Elektrikliste.Enabled = False
                Elektrikliste.BackColor = Color.LightGray
            End If
            .Visible = True
        End With

    End Sub
End Class
