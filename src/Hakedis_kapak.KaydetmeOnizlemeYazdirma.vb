' Partial Public Class Hakedis_kapak saves, previews and prints whichever sheet the form is
' showing in AxMSFlexGrid1. Each Kaydet_ routine builds a file name and stops early when
' Ag_baglanti.Baglantinasil is below 3. Otherwise it copies the grid's Clip text into a file under
' galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi, then resets galrotiadosyayolu to
' galrotiadosya1. The menu handlers treat a disabled sheet menu item as the sheet on display and
' call the matching save routine. For preview and print they first set the form fields yz1,
' dikeymi and celpic, then hand the grid to On_izleme_grid.Flexizle or FlexGridPrint.
Partial Public Class Hakedis_kapak
    Inherits Form

#Region "Dosya Kaydet"
    ''' <summary>
    ''' The file name is "birimfiyatfark" followed by haknobir, with 0 turned into 1. For example,
    ''' haknobir 0 gives "birimfiyatfark1" and haknobir 3 gives "birimfiyatfark3", so each numbered
    ''' sheet gets its own file.
    ''' </summary>
    Sub Kaydet_birimfiyfark()
        Dim fln_fiyfark As String = "birimfiyatfark"

        If haknobir = 0 Then
            fln_fiyfark = fln_fiyfark & "1"
        Else
            fln_fiyfark = fln_fiyfark & haknobir.ToString
        End If
        ' Exiting here writes nothing, and it also skips restoring galrotiadosyayolu at the end.
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub

        ' Errors are skipped from here on. If the folder is missing, FileOpen fails, Write and
        ' FileClose fail too, the first error is shown, and the routine still reaches the path
        ' reset below.
        ' OpenMode.Output empties an existing file before writing.
        On Error Resume Next

        With AxMSFlexGrid1

            FileOpen(110, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & fln_fiyfark, OpenMode.Output, OpenAccess.Write)
            ' The open error text is read here, before Write or FileClose can replace what Err
            ' holds. If the open succeeded, this string is empty.
            Dim hata_acma As String = Err.Description
            ' Selecting from cell (1,1) to the last row and column leaves row 0 and column 0 out
            ' of the saved text.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            ' Clip returns the selected cells as one string, with tabs between cells and carriage
            ' returns between rows, so the whole sheet is held in a single value.
            p_secme = .Clip
            ' Write puts the string in quotes, so the file holds a single quoted field rather than
            ' raw grid text.
            Write(110, p_secme)
            FileClose(110)
            ' If the open failed, its description is shown. Otherwise any later Write or FileClose
            ' error is shown.
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))

        End With

        ' Every save that gets past the check resets the path to galrotiadosya1, so a path set
        ' elsewhere applies to one save only.
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' This routine has the same steps as Kaydet_birimfiyfark, but the name is "birimarkasayfa"
    ''' plus haknobir (0 maps to 1) and it uses file number 112.
    ''' </summary>
    Sub Kaydet_birimarkasayfa()
        Dim fln_fiyfark As String = "birimarkasayfa"
        If haknobir = 0 Then
            fln_fiyfark = fln_fiyfark & "1"
        Else
            fln_fiyfark = fln_fiyfark & haknobir.ToString
        End If

        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1

            FileOpen(112, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & fln_fiyfark, OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(112, p_secme)
            FileClose(112)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))

        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' The file name carries no sheet number, so every save overwrites the same birimkesinhesap
    ''' file whatever haknobir holds.
    ''' </summary>
    Sub Kaydet_birimkesinhesap()

        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next

        With AxMSFlexGrid1
            FileOpen(113, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimkesinhesap", OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(113, p_secme)
            FileClose(113)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))
        End With

        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' It uses file number 113, the same number Kaydet_birimkesinhesap uses. The two can run one
    ''' after the other from KaydetMenu_Click because each one closes the number before it returns.
    ''' </summary>
    Sub Kaydet_birimhesapozet()
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(113, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\birimhesapozet", OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(113, p_secme)
            FileClose(113)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))
        End With

        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' The number suffix here comes from hakno, not haknobir, and hakno 0 becomes 1. For example,
    ''' hakno 2 writes "goturicsayfa2".
    ''' </summary>
    Sub Kaydet_goturicsayfa()
        Dim fln_icsa As String = "goturicsayfa"
        If hakno = 0 Then
            fln_icsa = fln_icsa & "1"
        Else
            fln_icsa = fln_icsa & hakno.ToString
        End If
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1

            FileOpen(115, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & fln_icsa, OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(115, p_secme)
            FileClose(115)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))

        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' This follows the goturicsayfa pattern, with the name "goturkapak" plus hakno (0 maps to 1)
    ''' and file number 116.
    ''' </summary>
    Sub Kaydet_goturkapak()
        Dim fln_kapak As String = "goturkapak"
        If hakno = 0 Then
            fln_kapak = fln_kapak & "1"
        Else
            fln_kapak = fln_kapak & hakno.ToString
        End If
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1

            FileOpen(116, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & fln_kapak, OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(116, p_secme)
            FileClose(116)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))

        End With

        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' The name is "goturfiyatfark" plus hakno, which differs from the stem "goturfiyfark" in the
    ''' method name. Any code that reads the file back must use the name built here.
    ''' </summary>
    Sub Kaydet_goturfiyfark()
        Dim fln_fiyfark As String = "goturfiyatfark"
        If hakno = 0 Then
            fln_fiyfark = fln_fiyfark & "1"
        Else
            fln_fiyfark = fln_fiyfark & hakno.ToString
        End If
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1

            FileOpen(117, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & fln_fiyfark, OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(117, p_secme)
            FileClose(117)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))

        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' The name is "goturarkasayfa" plus hakno (0 maps to 1), written through file number 118.
    ''' </summary>
    Sub Kaydet_goturarkasayfa()
        Dim fln_arkasa As String = "goturarkasayfa"
        If hakno = 0 Then
            fln_arkasa = fln_arkasa & "1"
        Else
            fln_arkasa = fln_arkasa & hakno.ToString
        End If
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1

            FileOpen(118, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & fln_arkasa, OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(118, p_secme)
            FileClose(118)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))

        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' This uses a fixed file name with no hakno suffix, so each save replaces the previous
    ''' goturkesinhesap file.
    ''' </summary>
    Sub Kaydet_goturkesinhesap()
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1

            FileOpen(119, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\goturkesinhesap", OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(119, p_secme)
            FileClose(119)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))

        End With

        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' This uses a fixed file name, goturhesapozet, written through file number 120.
    ''' </summary>
    Sub Kaydet_goturhesapozet()
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1

            FileOpen(120, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\goturhesapozet", OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(120, p_secme)
            FileClose(120)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))

        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' This uses a fixed file name, kumukesinhesap, written through file number 121.
    ''' </summary>
    Sub Kaydet_kumukesinhesap()
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1

            FileOpen(121, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\kumukesinhesap", OpenMode.Output, OpenAccess.Write)
            Dim hata_acma As String = Err.Description
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim p_secme As Object
            p_secme = .Clip
            Write(121, p_secme)
            FileClose(121)
            If Err.Number <> 0 Then MessageBox.Show(If(hata_acma <> "", hata_acma, Err.Description))

        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
#End Region

    ''' <summary>
    ''' Each test runs on its own, not as an ElseIf chain. If several items are disabled, several
    ''' files are written, and every one of them gets the same AxMSFlexGrid1 contents.
    ''' </summary>
    Private Sub KaydetMenu_Click(sender As Object, e As EventArgs) Handles KaydetMenu.Click
        If Birim_hakicsayfa.Enabled = False Then Kaydet_birimicsayfa()
        If Birim_Hakapak.Enabled = False Then Kaydet_birimkapak()
        If Birim_Malfiyfark.Enabled = False Then Kaydet_birimfiyfark()
        If Birim_Hakarkasayfa.Enabled = False Then Kaydet_birimarkasayfa()
        If Birim_Kesinhesapfisi.Enabled = False Then Kaydet_birimkesinhesap()
        If Birim_Hakedisozeti.Enabled = False Then Kaydet_birimhesapozet()
        'Goturu kaydet
        If Gotur_Hakicsayfa.Enabled = False Then Kaydet_goturicsayfa()
        If Gotur_hakkapak.Enabled = False Then Kaydet_goturkapak()
        If Gotur_Malzmfiyfark.Enabled = False Then Kaydet_goturfiyfark()
        If Gotur_hakarkakap.Enabled = False Then Kaydet_goturarkasayfa()
        If Gotur_kesinhesap.Enabled = False Then Kaydet_goturkesinhesap()
        If Gotur_hakozet.Enabled = False Then Kaydet_goturhesapozet()
        'kumulatif
        If Kumulatifkesinhesap.Enabled = False Then Kaydet_kumukesinhesap()
    End Sub

    Private Sub OnizlemeMenu_Click(sender As Object, e As EventArgs) Handles OnizlemeMenu.Click
        On Error Resume Next
        ' The background is set to white first because the row scan below compares each cell's
        ' text color with BackColor. Text drawn in white then counts as hidden.
        AxMSFlexGrid1.BackColor = Color.White
        Dim yapilanla As Boolean
        ' For the summary sheets, the scan walks up from the bottom row to the first non-fixed
        ' row. It keeps the first row that has text in any column from 1 on, then skips upward
        ' past rows whose column 2 text color matches the background. The loop counter is yz1,
        ' which is not declared in this method. For example, with 40 rows, blank rows 30 to 39,
        ' row 29 hidden in white and row 28 visible, the loop stops with yz1 = 28.
        If Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then
            For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
                ' Once a non-blank row has been found, the column scan is not run again. Every row
                ' above that one is then judged only by its column 2 color.
                If yapilanla = False Then
                    For intCount1 As Byte = 1 To AxMSFlexGrid1.Cols - 1 Step 1
                        If Trim(AxMSFlexGrid1.TextMatrix(yz1, intCount1)) <> "" Then
                            yapilanla = True
                            Exit For
                        End If
                    Next
                End If
                If yapilanla = True Then
                    ' Setting Row, Col, RowSel and ColSel to a single cell makes CellForeColor
                    ' report that one cell.
                    AxMSFlexGrid1.Row = yz1
                    AxMSFlexGrid1.Col = 2
                    AxMSFlexGrid1.RowSel = yz1
                    AxMSFlexGrid1.ColSel = 2
                    If AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor Then Continue For Else Exit For
                End If
            Next
        End If
        ' These values are the defaults for every sheet. Only the arka sayfa and kesin hesap
        ' branches change them.
        dikeymi = True
        celpic = False
        On_izleme_grid.Show()
        On_izleme_grid.BringToFront()
        ' The ElseIf chain takes the first matching sheet in this order. Every branch except the
        ' summary one sets yz1 to a fixed value, which replaces whatever the scan above left.
        If Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False Then
            yz1 = 21
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, textBox1, 6, 1, 0)
        ElseIf Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False Then
            yz1 = 28
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, textBox1, 5, 2, 100)
        ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
            yz1 = 21
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, textBox1, 5, 3, 0)
        ElseIf Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False Then
            yz1 = 25
            celpic = True
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, textBox1, 4, 4, 0)
        ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then

            yz1 = 20
            dikeymi = False
            celpic = True
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, textBox1, 6, 5, 0)
        ElseIf Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, textBox1, 11, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the preview handler but sends the grid to FlexGridPrint with AxMSFlexGrid3 as
    ''' well, and it opens no window.
    ''' </summary>
    Private Sub YazdirMenu_Click(sender As Object, e As EventArgs) Handles YazdirMenu.Click
        Dim yapilanla As Boolean
        On Error Resume Next
        AxMSFlexGrid1.BackColor = Color.White
        If Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then
            For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
                If yapilanla = False Then
                    For intCount1 As Byte = 1 To AxMSFlexGrid1.Cols - 1 Step 1
                        If Trim(AxMSFlexGrid1.TextMatrix(yz1, intCount1)) <> "" Then
                            yapilanla = True
                            Exit For
                        End If
                    Next
                End If
                If yapilanla = True Then
                    AxMSFlexGrid1.Row = yz1
                    AxMSFlexGrid1.Col = 2
                    AxMSFlexGrid1.RowSel = yz1
                    AxMSFlexGrid1.ColSel = 2
                    If AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColor Then Continue For Else Exit For
                End If
            Next
            ' If no row was found, a completed loop leaves yz1 at FixedRows minus 1. For example,
            ' with FixedRows = 1 that gives 0, and the handler returns without printing anything.
            If yz1 < 1 Then Exit Sub
        End If
        dikeymi = True
        celpic = False
        If Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False Then
            yz1 = 21
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 6, 1, 0)
        ElseIf Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False Then
            yz1 = 28
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 5, 2, 100)
        ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
            yz1 = 21
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 5, 3, 0)
        ElseIf Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False Then
            yz1 = 25
            celpic = True
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 4, 4, 0)
        ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then

            ' The kesin hesap branch is the one that sets dikeymi to False and celpic to True
            ' together, along with yz1 = 20.
            yz1 = 20
            dikeymi = False
            celpic = True
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 6, 5, 0)
        ElseIf Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then

            ' As in the preview, the summary print keeps the yz1 row found by the scan above.
            dikeymi = False
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 11, 0, 0)
        End If
    End Sub
    ''' <summary>
    ''' The click is passed to Calis_Kitap_Click with the same sender and arguments.
    ''' </summary>
    Private Sub CalismaKitaplariMenu_Click(sender As Object, e As EventArgs) Handles CalismaKitaplariMenu.Click
        Calis_Kitap_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The click is passed to Ana_Sayfam_Click with the same sender and arguments.
    ''' </summary>
    Private Sub AnaSayfaMenu_Click(sender As Object, e As EventArgs) Handles AnaSayfaMenu.Click
        Ana_Sayfam_Click(sender, e)
    End Sub
End Class
