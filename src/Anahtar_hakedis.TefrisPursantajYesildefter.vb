' Three click handlers rebuild the same form into three report views: a furnishing-landscaping
' percentage sheet and two quantity "green book" sheets, one for construction and one for
' installation. Each follows the same order: save via Sonkaydet, adjust the buttons, optionally
' check the network link, reset and size AxMSFlexGrid1 with its own headers, then pick a base or
' comparison data file from mukayeselimi, mukno and hakno. It then computes a percentage from the
' shared sem array and appends a summary to TextBox1. Saved grid text is pasted into the helper
' grids AxMSFlexGrid2 and AxMSFlexGrid4, and Pusantajkalemleri or Yesildefterkalemleri runs only
' after both are loaded. Finally each handler restores a scroll position stored in Topunun and
' disables its own button.
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form


#Region "TEFRİŞ PEYZAJ HAKEDİŞİ"

    Private Sub Tefrispursantaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tefrispursantaj.Click
        Sonkaydet()
        Dugme_Kullan()
        ' On a "KULLANICI" machine the link is checked first; if bagyokdevam comes back False the
        ' handler leaves before any grid or file is touched, so the previous view stays on screen.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' Clears the undo/redo history: each buffer gets two slots (upper bound 1), and both
        ' counters go back to -1, meaning nothing to undo or redo. The two green-book handlers
        ' below leave these buffers unchanged.
        Geri_Al_Yazi = New String(1) {}
        Geri_Al_Row = New Integer(1) {}
        Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {}
        Al_Col = New Integer(1) {}
        Top_R = New Integer(1) {}
        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on any failing statement, such as a bad grid index or a file read error, is
        ' skipped and the next one runs. Double division by zero below does not raise an error at
        ' all.
        On Error Resume Next
        ' Widens the form and moves the side panels right so they sit beside the 765-wide grid set
        ' below.
        Me.Width = 1060 : panel1.Left = 828 : Panel2.Left = 828 : Panel5.Left = 723 : Caliskitap.Left = 881 : Anasay.Left = 881
        With AxMSFlexGrid1
            .Clear()
            .Cols = 8
            ' 525 rows: row 0 is the fixed header, leaving rows 1 to 524 for items. The helper
            ' grids use the same row count so row numbers line up.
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
            .RowHeightMin = 500

            ' Data-row height follows TextBox5's font: 500 twips up to size 10, 600 above it. A
            ' size of exactly 10 still gets 500.
            If TextBox5.Font.Size <= 10 Then
                For j As Integer = 1 To .Rows - 1
                    .set_RowHeight(j, 500)
                Next
            Else
                If TextBox5.Font.Size > 10 Then
                    For j As Integer = 1 To .Rows - 1
                        .set_RowHeight(j, 600)
                    Next
                End If
            End If
            .set_RowHeight(0, 500)
            ' A width of 10 twips all but hides the fixed column 0, so the visible table starts at
            ' the SN column.
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            ' MSFlexGrid alignment 4 centres the cell text and 1 left-aligns it; only the
            ' item-name column 3 and the percentage column 5 are left-aligned here.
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
            Dim kitapad As String = ""
            Dim isimm As String = ""
            ' Picks the data file, the birmiki flag and the contract amount shown. Without
            ' comparison the base file and ilksozbed are used. With comparison and mukno 0, hakno
            ' 0 selects the comparison file and sonsozbed, while hakno above 0 selects the base
            ' set. With mukno set, the base set is used only while mukno exceeds the period in
            ' comboBox1: mukno 3 with "2" gives purris.met, with "3" gives purrismuk.met. A
            ' negative hakno with mukno 0 sets nothing, leaving isimm empty and birmiki at its old
            ' value.
            If mukayeselimi = False Then
                isimm = "purris.met"
                birmiki = False
                ' The format groups thousands and keeps at most two decimals, with at least a
                ' single 0. Separators follow the current culture, so 1234567.5 may show as
                ' 1.234.567,5.
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        isimm = "purrismuk.met"
                        birmiki = True
                        TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                    Else
                        If hakno > 0 Then
                            isimm = "purris.met"
                            birmiki = False
                            TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                        End If
                    End If
                Else
                    If mukno > Val(comboBox1.Text) Then
                        isimm = "purris.met"
                        birmiki = False
                        TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                    Else
                        isimm = "purrismuk.met"
                        birmiki = True
                        TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                    End If
                End If
            End If
            ' birmiki picks which quartet of sem is used: slots 0 to 3 for the base set, 4 to 7
            ' for comparison. This view takes slot 3 (or 7) as its share. For example, sem 10, 20,
            ' 30, 40 gives 40 / 100 × 100 = 40. A zero sum yields NaN or Infinity, and that text
            ' is what gets appended.
            Dim tutar1 As Double
            If birmiki = False Then
                tutar1 = sem(3) / (sem(0) + sem(1) + sem(2) + sem(3)) * 100
            Else
                tutar1 = sem(7) / (sem(4) + sem(5) + sem(6) + sem(7)) * 100
            End If
            ' Appends rather than replaces, so whatever TextBox1 already held stays in front of
            ' this summary.
            TextBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " tefriş-peyzaj hakediş pursantajı /yüzdesi:" & tutar1.ToString & " /sözleşme bedeli:" & Trim(TextBox3.Text)
            Text1_yazibuyuk(TextBox1, True)

            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            ' Dir returns an empty string for a missing file, so with no saved file, or with isimm
            ' left empty, AxMSFlexGrid2 stays cleared.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isimm) <> "" Then
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isimm, OpenMode.Input, OpenAccess.Read)
                ' Each Input call overwrites kitapad, so only the last field in the file survives
                ' the loop and gets pasted.
                Do Until EOF(64)
                    Input(64, kitapad)
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                ' Selecting from row 1, column 0 to the last row and column makes the Clip
                ' assignment fill the whole body. Clip splits its text on tabs into cells and on
                ' carriage returns into rows.
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(kitapad)
                FileClose(64)
            End If

            ' Emptied so the fallback test below reflects only the goturuhakris file, not the text
            ' just pasted into AxMSFlexGrid2.
            kitapad = ""
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 6
            ' The file name carries the period number as typed in comboBox1, for example
            ' "goturuhakris3". Its text fills columns 1 to 5 of AxMSFlexGrid4.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\goturuhakris" & comboBox1.Text) <> "" Then
                FileOpen(20, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\goturuhakris" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(20)
                    Input(20, kitapad)
                Loop
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = 5
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = kitapad
                FileClose(20)
            End If
            ' If the current period's file is missing or blank and the period is above 1, the
            ' previous period's file is loaded instead: "3" falls back to "goturuhakris2".
            If Trim(kitapad) = "" And Val(comboBox1.Text) > 1 Then
                ' CByte fails above 255; the error is then skipped and onceki keeps 0, so
                ' "goturuhakris0" is searched.
                Dim onceki As Byte = CByte(Val(comboBox1.Text) - 1)
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\goturuhakris" & onceki.ToString) <> "" Then
                    FileOpen(20, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\goturuhakris" & onceki.ToString, OpenMode.Input, OpenAccess.Read)
                    Do Until EOF(20)
                        Input(20, kitapad)
                    Loop
                    AxMSFlexGrid4.Col = 1
                    AxMSFlexGrid4.Row = 1
                    AxMSFlexGrid4.ColSel = 5
                    AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                    AxMSFlexGrid4.Clip = kitapad
                    FileClose(20)
                End If
            End If
            '____________________________________________________________________________________________________________pozları doldur
            Pusantajkalemleri()
            '________________________________________________________________________________________________________________________
            If Topunun(3) > 0 Then .TopRow = Topunun(3) Else .TopRow = 1
            ' Greys out this view's own button, so clicking it again cannot rebuild the grid over
            ' itself.
            Tefrispursantaj.Enabled = False : Tefrispursantaj.BackColor = Color.LightGray
            .Visible = True
        End With
        ' Turns on the undo and redo toolbar buttons for the history reset at the start of this
        ' handler.
        Toolgerial.Enabled = True : Toolilerigit.Enabled = True

    End Sub


#End Region
#Region "inşaat yeşil defter çıktısı"

    Private Sub Insaatyesildefter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Insaatyesildefter.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' Errors from here on are skipped as in the handler above, so a failed file read leaves
        ' the helper grid partly or wholly empty instead of stopping.
        On Error Resume Next
        Me.Width = 1060 : panel1.Left = 828 : Panel2.Left = 828 : Panel5.Left = 723 : Caliskitap.Left = 881 : Anasay.Left = 881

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
            '**********************************************************
            .set_TextMatrix(0, 4, "İmalatın Toplam Miktarı")
            .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "Bir Önceki Hakediş Miktarı")
            .set_TextMatrix(0, 7, "Gerçekleşen Hakediş Miktarı")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            If TextBox5.Font.Size <= 10 Then
                For j As Integer = 1 To .Rows - 1
                    .set_RowHeight(j, 500)
                Next
            Else
                If TextBox5.Font.Size > 10 Then
                    For j As Integer = 1 To .Rows - 1
                        .set_RowHeight(j, 600)
                    Next
                End If
            End If
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1400)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3960)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 1560)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 650)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1550)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1550)
            .set_ColAlignment(7, 4)

            Dim kitapad As String = ""
            Dim isimm As String = ""
            ' Same base-or-comparison choice as the percentage sheet, but with the purins file
            ' pair.
            If mukayeselimi = False Then
                isimm = "purins.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        isimm = "purinsmuk.met"
                        birmiki = True
                        TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                    Else
                        If hakno > 0 Then
                            isimm = "purins.met"
                            birmiki = False
                            TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                        End If
                    End If
                Else
                    If mukno > Val(comboBox1.Text) Then
                        isimm = "purins.met"
                        birmiki = False
                        TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                    Else
                        isimm = "purinsmuk.met"
                        birmiki = True
                        TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                    End If
                End If
            End If
            Dim tutar1 As Double
            ' The construction share is slot 0 of the chosen quartet, or slot 4 for comparison.
            If birmiki = False Then
                tutar1 = sem(0) / (sem(0) + sem(1) + sem(2) + sem(3)) * 100
            Else
                tutar1 = sem(4) / (sem(4) + sem(5) + sem(6) + sem(7)) * 100
            End If
            ' The label here reads "inşaat hakediş metraj icmali", so each view leaves its own
            ' marker in TextBox1.
            TextBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " inşaat hakediş metraj icmali /yüzdesi:" & tutar1.ToString & " /sözleşme bedeli:" & Trim(TextBox3.Text)
            Text1_yazibuyuk(TextBox1, True)
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isimm) <> "" Then
                FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isimm, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(4)
                    Input(4, kitapad)
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(kitapad)
                FileClose(4)
            End If
            '***************************************************************************************
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 11
            kitapad = ""
            Dim isim As String = "goturuhakins"

            ' Val returns a Double, so "3" becomes "goturuhakins2". Period "1" looks for
            ' "goturuhakins0", and an empty combo looks for "goturuhakins-1".
            isim &= (Val(comboBox1.Text) - 1).ToString
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isim) <> "" Then
                FileOpen(17, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isim, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(17)
                    Input(17, kitapad)
                Loop
                ' Pasting from column 1 to 5 keeps the previous period's cells out of columns 6 to
                ' 10, which the next block fills.
                AxMSFlexGrid4.Col = 1 : AxMSFlexGrid4.Row = 1 : AxMSFlexGrid4.ColSel = 5 : AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1 : AxMSFlexGrid4.Clip = kitapad
                FileClose(17)
            End If
            kitapad = ""
            isim = "goturuhakins"
            ' The current period's name uses the combo text as typed, not its numeric value, so
            ' stray spaces or leading zeros in comboBox1 change the name searched for.
            isim &= comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isim) <> "" Then
                FileOpen(17, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isim, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(17)
                    Input(17, kitapad)
                Loop
                ' Columns 6 to 10 take the current period. If that file is missing they stay
                ' empty, even though the previous period's columns were filled.
                AxMSFlexGrid4.Col = 6 : AxMSFlexGrid4.Row = 1 : AxMSFlexGrid4.ColSel = 10 : AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1 : AxMSFlexGrid4.Clip = kitapad
                FileClose(17)
            End If
            '_________________________________________________________
            Yesildefterkalemleri()
            '________________________________________________________________________________________________________________________
            If Topunun(4) > 0 Then .TopRow = Topunun(4) Else .TopRow = 1
            ' Greys out only the construction button; the other two views' buttons are left as
            ' they were.
            Insaatyesildefter.Enabled = False : Insaatyesildefter.BackColor = Color.LightGray
            .Visible = True
        End With
    End Sub
#End Region

#Region "tesisat yeşil defter çıktısı"

    Private Sub Tesisatyesildefter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tesisatyesildefter.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' Errors after this point are skipped, as in the two handlers above.
        On Error Resume Next

        Me.Width = 1060 : panel1.Left = 828 : Panel2.Left = 828 : Panel5.Left = 723 : Caliskitap.Left = 881 : Anasay.Left = 881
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
            '**********************************************************
            .set_TextMatrix(0, 4, "İmalatın Toplam Miktarı")
            .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "Bir Önceki Hakediş Miktarı")
            .set_TextMatrix(0, 7, "Gerçekleşen Hakediş Miktarı")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            If TextBox5.Font.Size <= 10 Then
                For j As Integer = 1 To .Rows - 1
                    .set_RowHeight(j, 500)
                Next
            Else
                If TextBox5.Font.Size > 10 Then
                    For j As Integer = 1 To .Rows - 1
                        .set_RowHeight(j, 600)
                    Next
                End If
            End If
            .set_RowHeight(0, 500)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1400)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3960)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 1560)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 650)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1550)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1550)
            .set_ColAlignment(7, 4)

            Dim kitapad As String = ""
            Dim isimm As String = ""
            ' Same file-selection rules as before, but with the purtes file pair.
            If mukayeselimi = False Then
                isimm = "purtes.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            Else
                If mukno = 0 Then
                    If hakno = 0 Then
                        isimm = "purtesmuk.met"
                        birmiki = True
                        TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                    Else
                        If hakno > 0 Then
                            isimm = "purtes.met"
                            birmiki = False
                            TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                        End If
                    End If
                Else
                    If mukno > Val(comboBox1.Text) Then
                        isimm = "purtes.met"
                        birmiki = False
                        TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                    Else
                        isimm = "purtesmuk.met"
                        birmiki = True
                        TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                    End If
                End If
            End If
            Dim tutar1 As Double
            ' The installation share is slot 1 of the chosen quartet, or slot 5 for comparison.
            ' Example: sem 10, 20, 30, 40 gives 20%.
            If birmiki = False Then
                tutar1 = sem(1) / (sem(0) + sem(1) + sem(2) + sem(3)) * 100
            Else
                tutar1 = sem(5) / (sem(4) + sem(5) + sem(6) + sem(7)) * 100
            End If
            TextBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " tesisat hakediş metraj icmali /yüzdesi:" & tutar1.ToString & " /sözleşme bedeli:" & Trim(TextBox3.Text)
            Text1_yazibuyuk(TextBox1, True)
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isimm) <> "" Then
                FileOpen(12, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isimm, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(12)
                    Input(12, kitapad)
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(kitapad)
                FileClose(12)
            End If
            '***************************************************************************************
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 11
            kitapad = ""
            Dim isim As String = "goturuhaktes"

            ' Previous period's installation file. Period "2" looks for "goturuhaktes1", whose
            ' text goes into columns 1 to 5.
            isim &= (Val(comboBox1.Text) - 1).ToString
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isim) <> "" Then
                FileOpen(18, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isim, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(18)
                    Input(18, kitapad)
                Loop
                AxMSFlexGrid4.Col = 1 : AxMSFlexGrid4.Row = 1 : AxMSFlexGrid4.ColSel = 5 : AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1 : AxMSFlexGrid4.Clip = kitapad
                FileClose(18)
            End If
            kitapad = ""

            isim = "goturuhaktes"
            ' Current period's file, named from the raw combo text and pasted into columns 6 to
            ' 10.
            isim &= comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isim) <> "" Then
                FileOpen(18, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & isim, OpenMode.Input, OpenAccess.Read)
                Do Until EOF(18)
                    Input(18, kitapad)
                Loop
                AxMSFlexGrid4.Col = 6 : AxMSFlexGrid4.Row = 1 : AxMSFlexGrid4.ColSel = 10 : AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1 : AxMSFlexGrid4.Clip = kitapad
                FileClose(18)
            End If
            '_________________________________________________________
            Yesildefterkalemleri()
            '________________________________________________________________________________________________________________________
            If Topunun(5) > 0 Then .TopRow = Topunun(5) Else .TopRow = 1
            Tesisatyesildefter.Enabled = False : Tesisatyesildefter.BackColor = Color.LightGray
            .Visible = True
        End With

    End Sub
#End Region

End Class
