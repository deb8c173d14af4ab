' Menu and toolbar handlers for the summary form: they change the currency sign stored in a
' per-job record file and drawn in the grid, save options that fill or clear row 8 of the grid,
' export the grid to Word or Excel, change and save font and text colour, hide columns by
' colouring their text, and open help. Nearly every handler picks its branch from which view
' control (Icmalsayfa, Birfiytekicmal, Tekfiyicmal, Pursantajicmal, the Sirali items or the isprog
' items) is disabled, and the first disabled one in each If chain decides. The currency handlers
' keep semisye and simgesay in step with what they write to icsonins.met. The toolbar buttons
' forward to the menu handlers, so both routes run the same code.
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites icsonins.met with "$" in the sign record for the current view, then redraws the
    ''' pictures in column 4. All 50 records are copied into icsonins1.met with one record replaced,
    ''' and then the copy takes the original's place. Any error in the Try block goes to the Catch,
    ''' which closes both file numbers and shows a message.
    ''' </summary>
    Private Sub DolarMenu_Click(sender As Object, e As EventArgs) Handles DolarMenu.Click
        Try
            ' Agbag runs only for the "KULLANICI" role, and it runs before either file is opened.
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
            End If
            ' Both files use Random mode with 200-byte records. File numbers 23 and 24 are fixed,
            ' so if either number is already open, FileOpen throws into the Catch.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            ' kayitno is not a local, so the counter left at 51 after the loop stays visible
            ' outside this handler.
            kayitno = 1
            Do
                ' Resetting to one space on every pass means that, once the source reaches EOF,
                ' the remaining records up to 50 are written as " " instead of repeating the last
                ' value read.
                Karsilasma = " "
                If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                ' With Icmalsayfa disabled, pass 2 writes "$" and the other 49 passes copy the old
                ' records. With Birfiytekicmal or Tekfiyicmal disabled, record 4 gets the sign
                ' instead.
                If kayitno = 2 And Icmalsayfa.Enabled = False Then
                    FilePut(24, "$", kayitno)
                ElseIf kayitno = 4 And (Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False) Then
                    FilePut(24, "$", kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            ' Both files must be closed before Kill and Rename, because the original is deleted
            ' and icsonins1.met is renamed into its place.
            FileClose(23)
            FileClose(24)
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            ' When Icmalsayfa is disabled, semisye(0) gets the sign; when one of the other two is
            ' disabled, semisye(1) does, and simgesay becomes 1. If none of them is disabled, the
            ' file is still rewritten with copied records and neither value changes.
            If Icmalsayfa.Enabled = False Then
                semisye(0) = "$"
                simgesay = 1
            ElseIf Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False Then
                semisye(1) = "$"
                simgesay = 1
            End If
            ' Rows 2, 3, 4, 5 and 7 of column 4 are cleared first, so a sign from an earlier
            ' choice never stays on a row whose amount is now zero.
            With AxMSFlexGrid1
                .Row = 2
                .Col = 4
                .CellPicture = Nothing
                .Row = 3
                .Col = 4
                .CellPicture = Nothing
                .Row = 4
                .Col = 4
                .CellPicture = Nothing
                .Row = 5
                .Col = 4
                .CellPicture = Nothing
                .Row = 7
                .Col = 4
                .CellPicture = Nothing
                ' A picture is drawn only where column 3 of that row reads as non-zero. Val gives
                ' 0 for blank or non-numeric text: "12.5" gets a picture, while "" and "abc" get
                ' none.
                If Val(.TextMatrix(2, 3)) <> 0 Then
                    .Row = 2
                    .Col = 4
                    ' This handler draws image index 1 with alignment value 1.
                    .CellPicture = imageList1.Images(1)
                    .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(3, 3)) <> 0 Then
                    .Row = 3
                    .Col = 4
                    .CellPicture = imageList1.Images(1)
                    .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(4, 3)) <> 0 Then
                    .Row = 4
                    .Col = 4
                    .CellPicture = imageList1.Images(1)
                    .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(5, 3)) <> 0 Then
                    .Row = 5
                    .Col = 4
                    .CellPicture = imageList1.Images(1)
                    .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(7, 3)) <> 0 Then
                    .Row = 7
                    .Col = 4
                    .CellPicture = imageList1.Images(1)
                    .CellPictureAlignment = 1
                End If
            End With
        Catch
            ' Closing both numbers frees whichever files were opened before the failure, so a
            ' later click can open them again.
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub
    ''' <summary>
    ''' Same copy-and-replace of icsonins.met as DolarMenu_Click, but it writes "€" and sets
    ''' simgesay to 2.
    ''' </summary>
    Private Sub EoroMenu_Click(sender As Object, e As EventArgs) Handles EoroMenu.Click
        Try
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
            End If
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            kayitno = 1
            Do
                Karsilasma = " "
                If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                If kayitno = 2 And Icmalsayfa.Enabled = False Then
                    FilePut(24, "€", kayitno)
                ElseIf kayitno = 4 And (Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False) Then
                    FilePut(24, "€", kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            FileClose(23)
            FileClose(24)
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            If Icmalsayfa.Enabled = False Then
                semisye(0) = "€"
                simgesay = 2
            ElseIf Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False Then
                semisye(1) = "€"
                simgesay = 2
            End If
            With AxMSFlexGrid1
                ' Unlike the dollar handler, this one also blanks the text in column 4 of the same
                ' five rows, so only the picture is left there.
                .TextMatrix(2, 4) = ""
                .TextMatrix(3, 4) = ""
                .TextMatrix(4, 4) = ""
                .TextMatrix(5, 4) = ""
                .TextMatrix(7, 4) = ""
                .Row = 2
                .Col = 4
                .CellPicture = Nothing
                .Row = 3
                .Col = 4
                .CellPicture = Nothing
                .Row = 4
                .Col = 4
                .CellPicture = Nothing
                .Row = 5
                .Col = 4
                .CellPicture = Nothing
                .Row = 7
                .Col = 4
                .CellPicture = Nothing
                If Val(.TextMatrix(2, 3)) <> 0 Then
                    .Row = 2
                    .Col = 4
                    ' Draws image index 2, on the same rows and under the same non-zero test of
                    ' column 3.
                    .CellPicture = imageList1.Images(2)
                    .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(3, 3)) <> 0 Then
                    .Row = 3
                    .Col = 4
                    .CellPicture = imageList1.Images(2)
                    .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(4, 3)) <> 0 Then
                    .Row = 4
                    .Col = 4
                    .CellPicture = imageList1.Images(2)
                    .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(5, 3)) <> 0 Then
                    .Row = 5
                    .Col = 4
                    .CellPicture = imageList1.Images(2)
                    .CellPictureAlignment = 1
                End If
                If Val(.TextMatrix(7, 3)) <> 0 Then
                    .Row = 7
                    .Col = 4
                    .CellPicture = imageList1.Images(2)
                    .CellPictureAlignment = 1
                End If
            End With
        Catch
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub
    ''' <summary>
    ''' Saves the Checked state, as it stands when Click fires, to Yakguncel_gotur straight away, so
    ''' it lasts across restarts. When checked, cells 1 to 4 of row 8 get captions; when unchecked,
    ''' they are emptied.
    ''' </summary>
    Private Sub YaklaMaliGuncelMenu_Click(sender As Object, e As EventArgs) Handles YaklaMaliGuncelMenu.Click
        If YaklaMaliGuncelMenu.Checked = True Then
            YaklaMaliGuncelMenu.Checked = True
            My.Settings.Yakguncel_gotur = True
            My.Settings.Save()
            AxMSFlexGrid1.TextMatrix(8, 1) = "Kurum Pozları Toplamı        (özel pozlar hariç)"
            AxMSFlexGrid1.TextMatrix(8, 2) = "Baz Endeksi Girin"
            AxMSFlexGrid1.TextMatrix(8, 3) = "Güncel Endeksi Girin"
            AxMSFlexGrid1.TextMatrix(8, 4) = "Güncel Yaklaşık Maliyet      (özel pozlar dahil)"
        ElseIf YaklaMaliGuncelMenu.Checked = False Then
            YaklaMaliGuncelMenu.Checked = False
            My.Settings.Yakguncel_gotur = False
            My.Settings.Save()
            AxMSFlexGrid1.TextMatrix(8, 1) = ""
            AxMSFlexGrid1.TextMatrix(8, 2) = ""
            AxMSFlexGrid1.TextMatrix(8, 3) = ""
            AxMSFlexGrid1.TextMatrix(8, 4) = ""
        End If
    End Sub
    ''' <summary>
    ''' Same as YaklaMaliGuncelMenu_Click but saved in Yakguncel_bftek. Both handlers write the same
    ''' row 8 cells, so whichever ran last decides what that row shows.
    ''' </summary>
    Private Sub YaklaMalGuncelBFTekMenu_Click(sender As Object, e As EventArgs) Handles YaklaMalGuncelBFTekMenu.Click
        If YaklaMalGuncelBFTekMenu.Checked = True Then
            YaklaMalGuncelBFTekMenu.Checked = True
            My.Settings.Yakguncel_bftek = True
            My.Settings.Save()
            AxMSFlexGrid1.TextMatrix(8, 1) = "Kurum Pozları Toplamı        (özel pozlar hariç)"
            AxMSFlexGrid1.TextMatrix(8, 2) = "Baz Endeksi Girin"
            AxMSFlexGrid1.TextMatrix(8, 3) = "Güncel Endeksi Girin"
            AxMSFlexGrid1.TextMatrix(8, 4) = "Güncel Yaklaşık Maliyet      (özel pozlar dahil)"
        ElseIf YaklaMalGuncelBFTekMenu.Checked = False Then
            YaklaMalGuncelBFTekMenu.Checked = False
            My.Settings.Yakguncel_bftek = False
            My.Settings.Save()
            AxMSFlexGrid1.TextMatrix(8, 1) = ""
            AxMSFlexGrid1.TextMatrix(8, 2) = ""
            AxMSFlexGrid1.TextMatrix(8, 3) = ""
            AxMSFlexGrid1.TextMatrix(8, 4) = ""
        End If
    End Sub
    ''' <summary>
    ''' On Error Resume Next means a failing step, inside the export calls included, is skipped and
    ''' the following statements still run.
    ''' </summary>
    Private Sub WordBelgesineDonMenu_Click(sender As Object, e As EventArgs) Handles WordBelgesineDonMenu.Click
        On Error Resume Next
        Dim j As Integer, ys As Integer
        ' Scans from the bottom row up to the first non-fixed row for the last row with any
        ' non-blank cell in columns 1 to Cols-1; column 0 is not checked. yz1 is not a local, so
        ' the row found is stored outside this handler.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            ys = AxMSFlexGrid1.Cols - 1
            For j = 1 To ys
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, j)) <> "" Then
                    Exit For
                End If
            Next
            ' j stays at or below ys only when the inner loop stopped on a non-blank cell. If
            ' every row is blank, yz1 ends one below FixedRows, for example 0 with one fixed row.
            If j <= ys Then Exit For
        Next
        ' For the four summary views the scanned row is replaced by 24 and 4 columns are passed.
        ' The sorted views keep the scanned yz1 and pass 7, 9 or 7 columns.
        If Icmalsayfa.Enabled = False Then
            yz1 = 24
            Worda_Cevir(TextBox1.Text, "Götürü_Bedel_Icmal", 4, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Birfiytekicmal.Enabled = False Then
            yz1 = 24
            Worda_Cevir(TextBox1.Text, "Birim_Fiyat_Teklif_Icmal", 4, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Tekfiyicmal.Enabled = False Then
            yz1 = 24
            Worda_Cevir(TextBox1.Text, "Teklif_Fiyat_Icmal", 4, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Pursantajicmal.Enabled = False Then
            yz1 = 24
            Worda_Cevir(TextBox1.Text, "Pursantaj_Icmali", 4, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Siraliiskalem.Enabled = False Then
            Worda_Cevir(TextBox1.Text, "Sıralı_iş_kalemleri", 7, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Siralianaliztab.Enabled = False Then
            Worda_Cevir(TextBox1.Text, "Sıralı_Analiz_tablosu", 9, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Siralianalizlis.Enabled = False Then
            Worda_Cevir(TextBox1.Text, "Sıralı_Analiz_listesi", 7, yz1, AxMSFlexGrid1, Me, False)
        ElseIf Insaatisprog.Enabled = False Then
            'Exele cevir
            For j = (AxMSFlexGrid1.Cols - 1) To 1 Step -1
                ' In the schedule views the last used column is searched in row 4, from the right.
                ' If row 4 is blank, j ends at 0 and that value is passed on with the scanned yz1.
                If Trim(AxMSFlexGrid1.TextMatrix(4, j)) <> "" Then
                    Exit For
                End If
            Next
            Exele_Cevirisprog("insaat_işprogramı", j, yz1, AxMSFlexGrid1)
        ElseIf Tesisatisprog.Enabled = False Then
            'Exele cevir
            For j = (AxMSFlexGrid1.Cols - 1) To 1 Step -1
                If Trim(AxMSFlexGrid1.TextMatrix(4, j)) <> "" Then
                    Exit For
                End If
            Next
            Exele_Cevirisprog("tesisat_işprogramı", j, yz1, AxMSFlexGrid1)
        ElseIf Elektrikisprog.Enabled = False Then
            'Exele cevir
            For j = (AxMSFlexGrid1.Cols - 1) To 1 Step -1
                If Trim(AxMSFlexGrid1.TextMatrix(4, j)) <> "" Then
                    Exit For
                End If
            Next
            Exele_Cevirisprog("elektrik_işprogramı", j, yz1, AxMSFlexGrid1)
        ElseIf Tefrisisprog.Enabled = False Then
            'Exele cevir
            For j = (AxMSFlexGrid1.Cols - 1) To 1 Step -1
                If Trim(AxMSFlexGrid1.TextMatrix(4, j)) <> "" Then
                    Exit For
                End If
            Next
            Exele_Cevirisprog("tefriş_işprogramı", j, yz1, AxMSFlexGrid1)
        End If
    End Sub
    ''' <summary>
    ''' A font above size 11.3 is rejected with no message, before anything is saved or applied.
    ''' </summary>
    Private Sub YaziTipleriMenu_Click(sender As Object, e As EventArgs) Handles YaziTipleriMenu.Click
        On Error Resume Next
        Dim fontboyutfarklı As Boolean
        Dim j As Integer
        FontDialog1.Font = My.Settings.fonttipi
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If FontDialog1.Font.Size > 11.3 Then
                Exit Sub
            End If
            ' The font is saved before the controls change, so even if a later step fails under On
            ' Error Resume Next, the choice stays stored.
            My.Settings.fonttipi = FontDialog1.Font
            My.Settings.Save()
            Text1_yazibuyuk(TextBox1, False)
            TextBox5.Font = FontDialog1.Font
            TextBox2.Font = FontDialog1.Font
            ' This comparison must come before the grid font is replaced, because after that the
            ' sizes always match.
            If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then
                fontboyutfarklı = True
            End If
            AxMSFlexGrid1.Font = TextBox5.Font
            AxMSFlexGrid4.Font = TextBox5.Font
            If fontboyutfarklı = True Then
                ' Runs only if the size changed. Schedule views force both grids back to size 9.
                ' Sorted views set every row from 1 up to 500 high for sizes up to 10 and 600
                ' above that: size 10 gives 500, size 10.5 gives 600.
                If Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
                    AxMSFlexGrid1.FontSize = 9
                    AxMSFlexGrid4.FontSize = 9
                ElseIf Siraliiskalem.Enabled = False Or Siralianaliztab.Enabled = False Or Siralianalizlis.Enabled = False Then
                    If TextBox5.Font.Size <= 10 Then
                        For j = 1 To (AxMSFlexGrid1.Rows - 1)
                            AxMSFlexGrid1.RowHeight(j) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For j = 1 To (AxMSFlexGrid1.Rows - 1)
                            AxMSFlexGrid1.RowHeight(j) = 600
                        Next
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the colour to Colorrengi and applies it. AxMSFlexGrid4 gets only ForeColor, so its
    ''' fixed cells keep their colour.
    ''' </summary>
    Private Sub YaziRengiMenu_Click(sender As Object, e As EventArgs) Handles YaziRengiMenu.Click
        On Error Resume Next
        ColorDialog1.Color = My.Settings.Colorrengi
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.Colorrengi = ColorDialog1.Color
            My.Settings.Save()
            TextBox1.ForeColor = ColorDialog1.Color
            TextBox5.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color
            AxMSFlexGrid4.ForeColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Hides a column by painting each cell's text in the grid's BackColor and shows it again with
    ''' ForeColor, so the data stays in place. Siraliiskalem uses columns 4 and 5, Siralianaliztab 5
    ''' to 7, and Siralianalizlis 5; other views are left alone.
    ''' </summary>
    Private Sub MTGizleMenu_Click(sender As Object, e As EventArgs) Handles MTGizleMenu.Click
        On Error Resume Next
        Dim j As Integer
        With AxMSFlexGrid1
            If Siraliiskalem.Enabled = False Then
                ' Setting ColSel and RowSel equal to Col and Row keeps each CellForeColor change
                ' to a single cell. The loops start at row 1, so row 0 is never touched.
                .Col = 4
                .ColSel = 4
                For j = 1 To .Rows - 1
                    .Row = j
                    .RowSel = j
                    If MTGizleMenu.Checked = True Then
                        .CellForeColor = .BackColor
                    ElseIf MTGizleMenu.Checked = False Then
                        ' Text is restored with the grid's current ForeColor, so a colour picked
                        ' in YaziRengiMenu_Click applies here too.
                        .CellForeColor = .ForeColor
                    End If
                Next
                .Col = 5
                .ColSel = 5
                For j = 1 To .Rows - 1
                    .Row = j
                    .RowSel = j
                    If MTGizleMenu.Checked = True Then
                        .CellForeColor = .BackColor
                    ElseIf MTGizleMenu.Checked = False Then
                        .CellForeColor = .ForeColor
                    End If
                Next
            ElseIf Siralianaliztab.Enabled = False Then
                .Col = 5
                .ColSel = 5
                For j = 1 To .Rows - 1
                    .Row = j
                    .RowSel = j
                    If MTGizleMenu.Checked = True Then
                        .CellForeColor = .BackColor
                    ElseIf MTGizleMenu.Checked = False Then
                        .CellForeColor = .ForeColor
                    End If
                Next
                .Col = 6
                .ColSel = 6
                For j = 1 To .Rows - 1
                    .Row = j
                    .RowSel = j
                    If MTGizleMenu.Checked = True Then
                        .CellForeColor = .BackColor
                    ElseIf MTGizleMenu.Checked = False Then
                        .CellForeColor = .ForeColor
                    End If
                Next
                .Col = 7
                .ColSel = 7
                For j = 1 To .Rows - 1
                    .Row = j
                    .RowSel = j
                    If MTGizleMenu.Checked = True Then
                        .CellForeColor = .BackColor
                    ElseIf MTGizleMenu.Checked = False Then
                        .CellForeColor = .ForeColor
                    End If
                Next
            ElseIf Siralianalizlis.Enabled = False Then
                .Col = 5
                .ColSel = 5
                For j = 1 To .Rows - 1
                    .Row = j
                    .RowSel = j
                    If MTGizleMenu.Checked = True Then
                        .CellForeColor = .BackColor
                    ElseIf MTGizleMenu.Checked = False Then
                        .CellForeColor = .ForeColor
                    End If
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same approach, but on column 6 for Siraliiskalem and Siralianalizlis and column 8 for
    ''' Siralianaliztab.
    ''' </summary>
    Private Sub KTGizleMenu_Click(sender As Object, e As EventArgs) Handles KTGizleMenu.Click
        On Error Resume Next
        Dim j As Integer
        With AxMSFlexGrid1
            If Siraliiskalem.Enabled = False Then
                .Col = 6
                .ColSel = 6
                For j = 1 To .Rows - 1
                    .Row = j
                    .RowSel = j
                    If KTGizleMenu.Checked = True Then
                        .CellForeColor = .BackColor
                    ElseIf KTGizleMenu.Checked = False Then
                        .CellForeColor = .ForeColor
                    End If
                Next
            ElseIf Siralianaliztab.Enabled = False Then
                .Col = 8
                .ColSel = 8
                For j = 1 To .Rows - 1
                    .Row = j
                    .RowSel = j
                    If KTGizleMenu.Checked = True Then
                        .CellForeColor = .BackColor
                    ElseIf KTGizleMenu.Checked = False Then
                        .CellForeColor = .ForeColor
                    End If
                Next
            ElseIf Siralianalizlis.Enabled = False Then
                .Col = 6
                .ColSel = 6
                For j = 1 To .Rows - 1
                    .Row = j
                    .RowSel = j
                    If KTGizleMenu.Checked = True Then
                        .CellForeColor = .BackColor
                    ElseIf KTGizleMenu.Checked = False Then
                        .CellForeColor = .ForeColor
                    End If
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' After Ekranacik, the caret is put at character offset 24400 with a zero-length selection, so
    ''' ScrollToCaret brings that spot into view.
    ''' </summary>
    Private Sub IcindekilerMenu_Click(sender As Object, e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()
        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(24400, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub
    Private Sub HakkindaMenu_Click(sender As Object, e As EventArgs) Handles HakkindaMenu.Click
        Yardimhakkinda()
    End Sub
    ''' <summary>
    ''' Process.Start passes the address to the shell, which opens the default browser. A launch
    ''' failure is ignored.
    ''' </summary>
    Private Sub TuiknaatSayfasiMenu_Click(sender As Object, e As EventArgs) Handles TuiknaatSayfasiMenu.Click
        On Error Resume Next
        Process.Start("https://data.tuik.gov.tr/Search/Search?text=%C4%B0n%C5%9Faat%20Maliyet%20Endeksi&dil=1")
    End Sub
    ''' <summary>
    ''' For Icmalsayfa and Birfiytekicmal, HesapYakMGun runs straight after Men_gerialmak on the
    ''' same grid. The other listed views call only Men_gerialmak, and if none is disabled nothing
    ''' happens.
    ''' </summary>
    Private Sub Toolgerial_Click(sender As Object, e As EventArgs) Handles Toolgerial.Click
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
            HesapYakMGun(AxMSFlexGrid1)
        ElseIf Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            Men_gerialmak(AxMSFlexGrid1)
        End If
    End Sub
    ''' <summary>
    ''' Mirrors Toolgerial_Click with Men_ileri, again adding HesapYakMGun only for the first two
    ''' views.
    ''' </summary>
    Private Sub Toolilerigit_Click(sender As Object, e As EventArgs) Handles Toolilerigit.Click
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
            HesapYakMGun(AxMSFlexGrid1)
        ElseIf Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            Men_ileri(AxMSFlexGrid1)
        End If
    End Sub
    ''' <summary>
    ''' Passes the same sender and arguments on, so the toolbar and the menu run one code path.
    ''' </summary>
    Private Sub Toolkaydet_Click(sender As Object, e As EventArgs) Handles Toolkaydet.Click
        KaydetMenu_Click(sender, e)
    End Sub
    Private Sub ToolBul_Click(sender As Object, e As EventArgs) Handles ToolBul.Click
        BulMenu_Click(sender, e)
    End Sub
    Private Sub Toolonizleme_Click(sender As Object, e As EventArgs) Handles Toolonizleme.Click
        OnizlemeMenu_Click(sender, e)
    End Sub
    Private Sub Toolyazdir_Click(sender As Object, e As EventArgs) Handles Toolyazdir.Click
        YazdirMenu_Click(sender, e)
    End Sub
End Class
