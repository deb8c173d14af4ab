' Handles the buttons of a Windows Forms form that copies specification files between job folders
' and builds three summary tables in AxMSFlexGrid1. Veriaktartamam and Veriaktariptal either
' finish or cancel a copy, and both restore the same panels and labels. The text of Veriaktartamam
' tells the form whether a copy is pending. The three table handlers follow one recipe: save and
' reset the Geri_Al state, draw a fixed layout, fill amounts from the shared semis array, pick a
' currency icon from semisye, then paste back any saved .met text. Every path is built from
' galrotiadosyayolu, DosyaAdlari and isinadi.
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

#Region "Düğme Görünümü"

    ''' <summary>
    ''' Copies the chosen specification files from the current job folder (DosyaAdlari\isinadi) into
    ''' the folder named by Combo.Text and the selected tree node, then returns the form to its
    ''' normal view.
    ''' </summary>
    Private Sub Veriaktartamam_Click(sender As Object, e As EventArgs) Handles Veriaktartamam.Click

        Try
            ' Agbag is called here for KULLANICI, but unlike the table handlers this handler does
            ' not check bagyokdevam afterwards.
            If bilgisayar_sec = "KULLANICI" Then Agbag()

            ' A copy runs only when the button text reads KAYDET. Both branches clear the text, so
            ' a second click without resetting it goes to the Else message.
            If Veriaktartamam.Text = "KAYDET" Then

                ' Gorduzelt must accept the tree and combo selection; if it returns False, nothing
                ' is copied and the view is left as it is.
                If Not Gorduzelt(TreeView1, Combo) Then Exit Sub

                If CheckBox1.Checked = True Then
                    ' Dir returns an empty string when the source .rtf does not exist, so a
                    ' missing file is skipped without error. If no tree node is selected,
                    ' SelectedNode is Nothing and reading its Text throws, which ends in the Catch
                    ' message.
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "GENEL_TEKNİK_SARTNAME.rtf", FileAttribute.Normal) <> "" Then FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "GENEL_TEKNİK_SARTNAME.rtf", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "GENEL_TEKNİK_SARTNAME.rtf")
                End If

                If CheckBox2.Checked = True Then
                    If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "OZEL_TEKNİK_SARTNAME.rtf", FileAttribute.Normal) <> "" Then FileCopy(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "OZEL_TEKNİK_SARTNAME.rtf", galrotiadosyayolu & "\Galrotia Dosyalar\" & Combo.Text & "\" & TreeView1.SelectedNode.Text & "\" & "OZEL_TEKNİK_SARTNAME.rtf")
                End If

                MsgBox("SEÇTİĞİNİZ VERİLER AKTARILMIŞTIR")

                ' Hides the selection panel and tree and shows the regular panels and labels
                ' again, in the same way as the cancel handler.
                Panel4.Visible = False
                TreeView1.Visible = False

                panel1.Visible = True : panel2.Visible = True : panel3.Visible = True
                label2.Visible = True : label6.Visible = True
                Veriaktartamam.Text = ""
            Else
                Veriaktartamam.Text = ""
                MsgBox("İş Dosyası Seçemediniz.")
            End If

        Catch
            ' Every exception in the block, whether from Agbag, Gorduzelt or FileCopy, ends here
            ' with one generic message, and no later step runs.
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try

    End Sub
    ''' <summary>
    ''' Cancels the copy. It restores the same controls as a successful copy and also empties
    ''' TreeView1, so the tree must be refilled before the next copy.
    ''' </summary>
    Private Sub Veriaktariptal_Click(sender As Object, e As EventArgs) Handles Veriaktariptal.Click

        Panel4.Visible = False : TreeView1.Nodes.Clear() : TreeView1.Visible = False
        panel1.Visible = True : panel2.Visible = True : panel3.Visible = True
        label2.Visible = True : label6.Visible = True : Veriaktartamam.Text = ""

    End Sub

    ''' <summary>
    ''' Moves focus back to the tree after a tick so the user can keep choosing the target node.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        TreeView1.Focus()
    End Sub
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' Builds the lump-sum summary table from semis(0) to semis(3) and the total semis(8), then
    ''' restores any text saved in icmal.met.
    ''' </summary>
    Private Sub Icmalsayfa_Click(sender As Object, e As EventArgs) Handles Icmalsayfa.Click

        Sonkaydet() : Dugme_Kullan()
        ' In a single-line If, every statement after Then belongs to the condition. So bagyokdevam
        ' is checked, and can stop the handler, only when bilgisayar_sec is KULLANICI.
        If bilgisayar_sec = "KULLANICI" Then Agbag() : If Not bagyokdevam Then Exit Sub

        ' Each Geri_Al array is resized to two empty elements and both counters are set to -1, so
        ' the new table starts with no stored steps.
        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1

        ' From here on, any runtime error skips only the failing statement. For example, a missing
        ' semis index or image leaves that cell blank while the rest of the table is still built.
        On Error Resume Next
        With TextBox1
            .Text = .Text & " /işine ait götürü bedel icmal tablosu"
            Text1_yazibuyuk(TextBox1, False)
        End With

        With AxMSFlexGrid1

            ' Rows 0 to 8 are fixed headers and column 0 is a fixed sliver; the 25 rows and 5
            ' columns match the range the .met paste covers.
            .Clear() : .Cols = 5 : .Rows = 25 : .FixedRows = 9 : .FixedCols = 1 : .Height = Me.Height - 145 : .Left = 2 : .Top = 98 : .Width = 765
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridNone : .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone : .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever

            AxMSFlexGrid1.Font = TextBox1.Font : AxMSFlexGrid4.Font = TextBox1.Font

            .TextMatrix(1, 1) = "                      SN" : .TextMatrix(1, 2) = "İŞ KISIMLARI" : .TextMatrix(1, 3) = "TUTARI"

            .TextMatrix(2, 1) = "                        1-)" : .TextMatrix(3, 1) = "                        2-)"
            .TextMatrix(4, 1) = "                        3-)" : .TextMatrix(5, 1) = "                        4-)"

            .TextMatrix(2, 2) = "İNŞAAT İŞLERİ     :" : .TextMatrix(3, 2) = "TESİSAT İŞLERİ    :"
            .TextMatrix(4, 2) = "ELEKTRİK İŞLERİ :" : .TextMatrix(5, 2) = "TEFRİŞ İŞLERİ     :"
            .TextMatrix(6, 2) = "_____________________________________________________" : .TextMatrix(6, 3) = "_____________________________________________________"
            .TextMatrix(7, 2) = "TOPLAM  :"

            ' The row-8 prompts appear only when YaklaMaliGuncelMenu is ticked; otherwise row 8
            ' stays empty.
            If YaklaMaliGuncelMenu.Checked = True Then
                .TextMatrix(8, 1) = "Kurum Pozları Toplamını Girin (özel pozlar hariç)" : .TextMatrix(8, 2) = "Baz Endeksi Girin"
                .TextMatrix(8, 3) = "Güncel Endeksi Girin" : .TextMatrix(8, 4) = "Güncel Yaklaşık Maliyet      (özel pozlar dahil)"
            End If

            ' Row 10 lies below the fixed rows and inside the pasted range, so a saved .met file
            ' can replace this label.
            .TextMatrix(10, 1) = "HAZIRLIYANLAR :"

            ' With this format, 1234567.5 shows as 1,234,567.5 under a culture that uses a comma
            ' for thousands, and zero shows as 0 because of the final 0 before the decimal point.
            .TextMatrix(2, 3) = semis(0).ToString("###,###,##0.##")
            .TextMatrix(3, 3) = semis(1).ToString("###,###,##0.##")
            .TextMatrix(4, 3) = semis(2).ToString("###,###,##0.##")
            .TextMatrix(5, 3) = semis(3).ToString("###,###,##0.##")
            .TextMatrix(7, 3) = semis(8).ToString("###,###,##0.##")

            ' Maps the currency text to an imageList1 index: TL or blank gives 0, $ gives 1 and €
            ' gives 2. Any other text leaves simgesay at whatever value it already had.
            If semisye(0) = "TL" Or Trim(semisye(0)) = "" Then
                simgesay = 0
            ElseIf semisye(0) = "$" Then
                simgesay = 1
            ElseIf semisye(0) = "€" Then
                simgesay = 2
            End If

            ' Val reads only the leading numeric part of the formatted text, so a zero amount
            ' ("0") gets no icon in column 4. Any amount whose text starts with a nonzero digit
            ' gets the currency picture, aligned left and centred vertically.
            If Val(.TextMatrix(2, 3)) <> 0 Then
                .Row = 2 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(3, 3)) <> 0 Then
                .Row = 3 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(4, 3)) <> 0 Then
                .Row = 4 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(5, 3)) <> 0 Then
                .Row = 5 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(7, 3)) <> 0 Then
                .Row = 7 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If

            ' Widths are in twips, so columns 1 to 4 are equal and column 0 is almost hidden. An
            ' alignment of 4 centres cell text both ways.
            .RowHeightMin = 620 : .ColWidth(0) = 10 : .ColWidth(1) = 2780 : .ColWidth(2) = 2780 : .ColWidth(3) = 2780 : .ColWidth(4) = 2780
            .ColAlignment(1) = 4 : .ColAlignment(2) = 4 : .ColAlignment(3) = 4 : .ColAlignment(4) = 4

            For Durum As Integer = 1 To .Rows - 1
                .RowHeight(Durum) = 620
            Next

            Dim Okunanyazilar As String = ""
            ' Restores the text the user typed earlier. Each Input call replaces Okunanyazilar, so
            ' the text pasted is the last field read. Assigning Clip to the block from row 9,
            ' column 1 to the last cell spreads it over those cells, and a shorter text fills only
            ' the first cells.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icmal.met", FileAttribute.Normal) <> "" Then
                FileOpen(81, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icmal.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do Until EOF(81) : Input(81, Okunanyazilar) : Loop
                .Col = 1 : .Row = 9 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1 : .Clip = Okunanyazilar
                FileClose(81)
            End If
            ' Greys out this button so the table is not rebuilt on top of itself while it is
            ' shown.
            Icmalsayfa.Enabled = False : Icmalsayfa.BackColor = Color.LightGray
            .Visible = True

        End With

        Toolgerial.Enabled = True : Toolilerigit.Enabled = True : Toolkaydet.Enabled = True : Toolonizleme.Enabled = True : Toolyazdir.Enabled = True
        ' Runs after the .met text is pasted, so HesapYakMGun sees the restored row-8 and row-9
        ' entries.
        HesapYakMGun(AxMSFlexGrid1)

        ' DoEvents lets the form repaint first; AxMSFlexGrid2 is then emptied and resized to the
        ' same 25 by 5 shape.
        Application.DoEvents() : AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Rows = 25 : AxMSFlexGrid2.Cols = 5

    End Sub
    ''' <summary>
    ''' Same recipe as Icmalsayfa_Click, but it uses semis(4) to semis(7) with total semis(9), the
    ''' currency in semisye(1), the YaklaMalGuncelBFTekMenu switch and the file icmalbirimfiy.met.
    ''' </summary>
    Private Sub Birfiytekicmal_Click(sender As Object, e As EventArgs) Handles Birfiytekicmal.Click

        Sonkaydet() : Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then Agbag() : If Not bagyokdevam Then Exit Sub

        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1

        On Error Resume Next
        With TextBox1
            .Text = .Text & " /işine ait birim fiyat teklif icmal tablosu"
            Text1_yazibuyuk(TextBox1, False)
        End With

        With AxMSFlexGrid1

            .Clear() : .Cols = 5 : .Rows = 25 : .FixedRows = 9 : .FixedCols = 1 : .Height = Me.Height - 145 : .Left = 2 : .Top = 98 : .Width = 765
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridNone : .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone : .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever

            AxMSFlexGrid1.Font = TextBox1.Font : AxMSFlexGrid4.Font = TextBox1.Font

            .TextMatrix(1, 1) = "                      SN" : .TextMatrix(1, 2) = "İŞ KISIMLARI" : .TextMatrix(1, 3) = "TUTARI"

            .TextMatrix(2, 1) = "                        1-)" : .TextMatrix(3, 1) = "                        2-)" : .TextMatrix(4, 1) = "                        3-)" : .TextMatrix(5, 1) = "                        4-)"

            .TextMatrix(2, 2) = "İNŞAAT İŞLERİ     :" : .TextMatrix(3, 2) = "TESİSAT İŞLERİ    :" : .TextMatrix(4, 2) = "ELEKTRİK İŞLERİ :" : .TextMatrix(5, 2) = "TEFRİŞ İŞLERİ     :"
            .TextMatrix(6, 2) = "_____________________________________________________" : .TextMatrix(6, 3) = "_____________________________________________________" : .TextMatrix(7, 2) = "TOPLAM  :"

            If YaklaMalGuncelBFTekMenu.Checked = True Then
                .TextMatrix(8, 1) = "Kurum Pozları Toplamını Girin (özel pozlar hariç)" : .TextMatrix(8, 2) = "Baz Endeksi Girin"
                .TextMatrix(8, 3) = "Güncel Endeksi Girin" : .TextMatrix(8, 4) = "Güncel Yaklaşık Maliyet      (özel pozlar dahil)"
            End If

            ' As in the lump-sum table, this label in row 10 falls inside the pasted range.
            .TextMatrix(10, 1) = "HAZIRLIYANLAR :"

            .TextMatrix(2, 3) = semis(4).ToString("###,###,##0.##")
            .TextMatrix(3, 3) = semis(5).ToString("###,###,##0.##")
            .TextMatrix(4, 3) = semis(6).ToString("###,###,##0.##")
            .TextMatrix(5, 3) = semis(7).ToString("###,###,##0.##")
            .TextMatrix(7, 3) = semis(9).ToString("###,###,##0.##")

            If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
                simgesay = 0
            ElseIf semisye(1) = "$" Then
                simgesay = 1
            ElseIf semisye(1) = "€" Then
                simgesay = 2
            End If

            If Val(.TextMatrix(2, 3)) <> 0 Then
                .Row = 2 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(3, 3)) <> 0 Then
                .Row = 3 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(4, 3)) <> 0 Then
                .Row = 4 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(5, 3)) <> 0 Then
                .Row = 5 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(7, 3)) <> 0 Then
                .Row = 7 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If

            .RowHeightMin = 620 : .ColWidth(0) = 10 : .ColWidth(1) = 2780 : .ColWidth(2) = 2780 : .ColWidth(3) = 2780 : .ColWidth(4) = 2780
            .ColAlignment(1) = 4 : .ColAlignment(2) = 4 : .ColAlignment(3) = 4 : .ColAlignment(4) = 4

            For Durum As Integer = 1 To .Rows - 1
                .RowHeight(Durum) = 620
            Next

            Dim Okunanyazilar As String = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icmalbirimfiy.met", FileAttribute.Normal) <> "" Then
                FileOpen(52, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icmalbirimfiy.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do Until EOF(52) : Input(52, Okunanyazilar) : Loop
                ' The pasted block starts at row 9, just below the nine fixed rows.
                .Col = 1 : .Row = 9 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1 : .Clip = Okunanyazilar
                FileClose(52)
            End If

            Birfiytekicmal.Enabled = False : Birfiytekicmal.BackColor = Color.LightGray : .Visible = True

        End With

        Toolgerial.Enabled = True : Toolilerigit.Enabled = True : Toolkaydet.Enabled = True : Toolonizleme.Enabled = True : Toolyazdir.Enabled = True
        HesapYakMGun(AxMSFlexGrid1)

        Application.DoEvents() : AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Rows = 25 : AxMSFlexGrid2.Cols = 5

    End Sub
    ''' <summary>
    ''' Builds the offer-price table from semis(10) to semis(14). Unlike the other two tables, it
    ''' has no row-8 prompts and does not call HesapYakMGun.
    ''' </summary>
    Private Sub Tekfiyicmal_Click(sender As Object, e As EventArgs) Handles Tekfiyicmal.Click

        Sonkaydet() : Dugme_Kullan()

        If bilgisayar_sec = "KULLANICI" Then Agbag() : If Not bagyokdevam Then Exit Sub

        ReDim Geri_Al_Yazi(1), Geri_Al_Row(1), Geri_Al_Col(1), Al_Row(1), Al_Col(1), Top_R(1)
        Geri_Al_Sayac = -1 : ileri_Sayac = -1

        On Error Resume Next
        With TextBox1
            .Text = .Text & " /işine ait teklif fiyat icmal tablosu"
            Text1_yazibuyuk(TextBox1, False)
        End With

        With AxMSFlexGrid1

            ' Ten fixed rows here, against nine in the other tables, so row 9 is part of the
            ' protected header.
            .Clear() : .Cols = 5 : .Rows = 25 : .FixedRows = 10 : .FixedCols = 1 : .Height = Me.Height - 145 : .Left = 2 : .Top = 98 : .Width = 765
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridNone : .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone : .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever

            AxMSFlexGrid1.Font = TextBox1.Font : AxMSFlexGrid4.Font = TextBox1.Font

            .TextMatrix(1, 1) = "                      SN" : .TextMatrix(1, 2) = "İŞ KISIMLARI" : .TextMatrix(1, 3) = "TUTARI"
            .TextMatrix(2, 1) = "                        1-)" : .TextMatrix(3, 1) = "                        2-)" : .TextMatrix(4, 1) = "                        3-)" : .TextMatrix(5, 1) = "                        4-)"
            .TextMatrix(2, 2) = "İNŞAAT İŞLERİ     :" : .TextMatrix(3, 2) = "TESİSAT İŞLERİ    :" : .TextMatrix(4, 2) = "ELEKTRİK İŞLERİ :" : .TextMatrix(5, 2) = "TEFRİŞ İŞLERİ     :"
            .TextMatrix(6, 2) = "_____________________________________________________" : .TextMatrix(6, 3) = "_____________________________________________________" : .TextMatrix(7, 2) = "TOPLAM  :"

            ' The label sits in fixed row 9, so the paste from row 10 never overwrites it.
            .TextMatrix(9, 1) = "HAZIRLIYANLAR :"

            .TextMatrix(2, 3) = semis(10).ToString("###,###,##0.##")
            .TextMatrix(3, 3) = semis(11).ToString("###,###,##0.##")
            .TextMatrix(4, 3) = semis(12).ToString("###,###,##0.##")
            .TextMatrix(5, 3) = semis(13).ToString("###,###,##0.##")
            .TextMatrix(7, 3) = semis(14).ToString("###,###,##0.##")

            ' Reads semisye(1), the same currency entry used by the unit-price table.
            If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
                simgesay = 0
            ElseIf semisye(1) = "$" Then
                simgesay = 1
            ElseIf semisye(1) = "€" Then
                simgesay = 2
            End If

            If Val(.TextMatrix(2, 3)) <> 0 Then
                .Row = 2 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(3, 3)) <> 0 Then
                .Row = 3 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(4, 3)) <> 0 Then
                .Row = 4 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(5, 3)) <> 0 Then
                .Row = 5 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(7, 3)) <> 0 Then
                .Row = 7 : .Col = 4 : .CellPicture = imageList1.Images(simgesay) : .CellPictureAlignment = 1
            End If

            .RowHeightMin = 620 : .ColWidth(0) = 10 : .ColWidth(1) = 2780 : .ColWidth(2) = 2780 : .ColWidth(3) = 2780 : .ColWidth(4) = 2780
            .ColAlignment(1) = 4 : .ColAlignment(2) = 4 : .ColAlignment(3) = 4 : .ColAlignment(4) = 4

            For Durum As Integer = 1 To .Rows - 1
                .RowHeight(Durum) = 620
            Next

            Dim Okunanyazilar As String = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icmaltekliffiy.met", FileAttribute.Normal) <> "" Then
                FileOpen(53, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icmaltekliffiy.met", OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                Do Until EOF(53) : Input(53, Okunanyazilar) : Loop
                ' Pasting starts at row 10, the first non-fixed row, so the saved text lines up
                ' with the editable area.
                .Col = 1 : .Row = 10 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1 : .Clip = Okunanyazilar
                FileClose(53)
            End If
            Tekfiyicmal.Enabled = False : Tekfiyicmal.BackColor = Color.LightGray : .Visible = True
        End With

        ' Enables the same toolbar buttons as the other tables, with no HesapYakMGun step before
        ' the grid reset.
        Toolgerial.Enabled = True : Toolilerigit.Enabled = True : Toolkaydet.Enabled = True : Toolonizleme.Enabled = True : Toolyazdir.Enabled = True
        Application.DoEvents() : AxMSFlexGrid2.Clear() : AxMSFlexGrid2.Rows = 25 : AxMSFlexGrid2.Cols = 5

    End Sub

#End Region

End Class
