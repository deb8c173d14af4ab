' Menu handlers for a form that shows one working grid, AxMSFlexGrid1, in several modes; most
' handlers pick a branch by checking which mode control is disabled, and the first matching branch
' wins. Each branch passes its own column bounds or numeric arguments to shared grid routines.
' Editing branches then recount and recalculate through Saydirmetkes, Metraj_hesap and
' Metraj_topla or Metraj_topladem, in that order. Preview and print first scan for the last filled
' row and leave it in the shared field yz1. Find/replace works through Panel2 and the shared
' values a12 and a13, and the revision menu rewrites one record of a project file.
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Private Sub OnizlemeMenu_Click(sender As Object, e As EventArgs) Handles OnizlemeMenu.Click
        ' With On Error Resume Next, any error in the scan or in a Flexizle call is skipped and
        ' the handler carries on with the next statement.
        On Error Resume Next
        ' Scans rows from the bottom up, stopping at the first row that has text. yz1 is not
        ' declared here, so the row it stops at stays in that shared field after the handler ends.
        ' If no row has text, the loop runs out and yz1 ends at FixedRows - 1.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            ' Only columns 1 through Cols - 2 are checked, so text in column 0 or in the last
            ' column does not count as filled. With 12 columns, columns 1 to 10 are read.
            For sat As Byte = 1 To AxMSFlexGrid1.Cols - 2
                ' The GoTo leaves both loops at once. For example, with 50 rows and text last
                ' found in row 30, the scan moves up from row 49 and yz1 ends at 30.
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, sat)) <> "" Then GoTo bulundu
            Next sat
        Next yz1
bulundu:
        ' dikeymi and celpic are reset on every call. Only the summary and revision branches below
        ' set dikeymi to False before the preview call.
        dikeymi = True
        celpic = False
        On_izleme_grid.Show() : On_izleme_grid.BringToFront()

        ' The order of these tests matters because the first disabled control that matches decides
        ' the branch. The fourth Flexizle argument differs by mode: 12, 8, 12, 13, 10, or 5 for
        ' the last branch.
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or Demirmetraj.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 12, 0, 0)
        ElseIf Insaatyesildefter.Enabled = False Or Tesisatyesildefter.Enabled = False Or
            Elektrikyesildefter.Enabled = False Or Tefrisyesildefter.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 8, 0, 0)
        ElseIf Insaatmetrajicmali.Enabled = False Or
            Tesisatmetrajicmali.Enabled = False Or
            Elektrikmetrajicmali.Enabled = False Or Tefrismetrajicmali.Enabled = False Then
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 12, 0, 0)
        ElseIf Revizehesap.Enabled = False Then
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 13, 0, 0)
        ElseIf Ihzaraat.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 10, 0, 0)
        ElseIf Nakliyeler.Enabled = False Then
            ' Transport mode scans again from the bottom, this time for the last row whose column
            ' 4 holds a number. The text scan above is not used for this.
            For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
                If IsNumeric(AxMSFlexGrid1.TextMatrix(yz1, 4)) = True Then Exit For
            Next yz1
            ' Moves yz1 to the row just after the last numeric one, so a last numeric value in row
            ' 17 gives 18. If no row in column 4 is numeric, the loop ends at FixedRows - 1, and
            ' the increment brings yz1 back to FixedRows.
            yz1 = yz1 + 1
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 5, 1, 0)
        End If
    End Sub
    ''' <summary>
    ''' Print uses the same scan and the same branch table as preview. It calls FlexGridPrint, which
    ''' also receives AxMSFlexGrid3.
    ''' </summary>
    Private Sub yazdirMenu_Click(sender As Object, e As EventArgs) Handles yazdirMenu.Click
        On Error Resume Next
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For sat As Byte = 1 To AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, sat)) <> "" Then GoTo bulundu
            Next sat
        Next yz1
bulundu:
        ' Stops before printing when the scan found no text. With one fixed row, an empty grid
        ' leaves yz1 at 0.
        If yz1 < 1 Then Exit Sub
        dikeymi = True
        celpic = False
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or Demirmetraj.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 12, 0, 0)
        ElseIf Insaatyesildefter.Enabled = False Or Tesisatyesildefter.Enabled = False Or
            Elektrikyesildefter.Enabled = False Or Tefrisyesildefter.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
        ElseIf Insaatmetrajicmali.Enabled = False Or
            Tesisatmetrajicmali.Enabled = False Or
            Elektrikmetrajicmali.Enabled = False Or Tefrismetrajicmali.Enabled = False Then
            dikeymi = False
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 12, 0, 0)
        ElseIf Revizehesap.Enabled = False Then
            dikeymi = False
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 13, 0, 0)
        ElseIf Ihzaraat.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 10, 0, 0)
        ElseIf Nakliyeler.Enabled = False Then
            For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
                If IsNumeric(AxMSFlexGrid1.TextMatrix(yz1, 4)) = True Then Exit For
            Next yz1
            yz1 = yz1 + 1
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 5, 1, 0)
        End If
    End Sub
    ''' <summary>
    ''' Opens the find panel. Replace is enabled only for the quantity modes, the rebar mode and the
    ''' Ihzaraat mode; in every other mode only searching is possible.
    ''' </summary>
    Private Sub bulMenu_Click(sender As Object, e As EventArgs) Handles bulMenu.Click
        Panel2.Visible = True
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or Demirmetraj.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Or Ihzaraat.Enabled = False Then
            Degisbutton.Enabled = True
        Else
            Degisbutton.Enabled = False
        End If
        Bultext.Focus()
    End Sub
    ''' <summary>
    ''' Closing the panel clears a12 and a13 along with hiding it.
    ''' </summary>
    Private Sub Cikbutton_Click(sender As Object, e As EventArgs) Handles Cikbutton.Click
        Panel2.Visible = False
        a12 = 0
        a13 = 0
    End Sub
    ''' <summary>
    ''' Toggling the option clears the same two shared values as closing the panel does. This keeps
    ''' values from an earlier search from carrying over into one that uses the other option
    ''' setting.
    ''' </summary>
    Private Sub Ayricheck_CheckedChanged(sender As Object, e As EventArgs) Handles Ayricheck.CheckedChanged
        a12 = 0 : a13 = 0
    End Sub
    Private Sub Bulbutton_Click(sender As Object, e As EventArgs) Handles Bulbutton.Click
        ' Searches AxMSFlexGrid1 for the text in Bultext, limited to columns 2 and 3, and also
        ' passes TextBox5 and the option checkbox.
        Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, {2, 3})
    End Sub
    Private Sub Degisbutton_Click(sender As Object, e As EventArgs) Handles Degisbutton.Click
        ' Replace works on the same two columns as search, taking the new text from Degistext.
        Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, {2, 3})
    End Sub
    Private Sub CalismaKitaplariMenu_Click(sender As Object, e As EventArgs) Handles CalismaKitaplariMenu.Click
        calis_kitap_Click(sender, e)
    End Sub
    Private Sub anaSayfaMenu_Click(sender As Object, e As EventArgs) Handles anaSayfaMenu.Click
        Ana_sayfaam_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Demirmetraj is left out of the first test here, unlike in preview, so rebar mode reaches its
    ''' own branch with the wider column range 1 to 9. Each branch cuts from column 1 to its last
    ''' column over rows 1 to Rows - 1, then recalculates.
    ''' </summary>
    Private Sub kesMenu_Click(sender As Object, e As EventArgs) Handles kesMenu.Click
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            ' Quantity modes pass columns 4, 8, 9 and 10 to Metraj_hesap, while the rebar branch
            ' passes 5, 9, 10 and 10. This call comes after the cut so it works on the edited
            ' cells.
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Ihzaraat.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 6, 1, AxMSFlexGrid1.Rows - 1)
            Ihzaratkalemleriiki()
        ElseIf Demirmetraj.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 9, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
            Metraj_topladem(AxMSFlexGrid1)
        ElseIf Nakliyeler.Enabled = False And ((AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "m" And
            (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 4)) Or
            (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "ma" And AxMSFlexGrid1.Col = 2) Or
            (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "mam" And
            (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 3 Or AxMSFlexGrid1.Col = 4))) Then
            ' Shrinks the selection to the current cell, so the cut reaches only that cell even
            ' though the bounds passed below span columns 1 to 4.
            AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Row
            AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Col
            Yazı_kes(AxMSFlexGrid1, 1, 4, 1, AxMSFlexGrid1.Rows - 1)
            Nakliyehesap()
        End If
    End Sub
    ''' <summary>
    ''' Copying does not change the grid, so it has no mode check and no recalculation.
    ''' </summary>
    Private Sub kopyalaMenu_Click(sender As Object, e As EventArgs) Handles kopyalaMenu.Click
        Yazı_kopyala(AxMSFlexGrid1)
    End Sub
    ''' <summary>
    ''' Paste follows the same mode table, column bounds and recalculation steps as cut.
    ''' </summary>
    Private Sub yapistirMenu_Click(sender As Object, e As EventArgs) Handles yapistirMenu.Click
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Then
            Yazı_yapis(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Ihzaraat.Enabled = False Then
            Yazı_yapis(AxMSFlexGrid1, 1, 6, 1, AxMSFlexGrid1.Rows - 1)
            Ihzaratkalemleriiki()
        ElseIf Demirmetraj.Enabled = False Then
            Yazı_yapis(AxMSFlexGrid1, 1, 9, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
            Metraj_topladem(AxMSFlexGrid1)
        ElseIf Nakliyeler.Enabled = False And ((AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "m" And
            (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 4)) Or
            (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "ma" And AxMSFlexGrid1.Col = 2) Or
            (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "mam" And
            (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 3 Or AxMSFlexGrid1.Col = 4))) Then
            AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Row
            AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Col
            Yazı_yapis(AxMSFlexGrid1, 1, 4, 1, AxMSFlexGrid1.Rows - 1)
            Nakliyehesap()
        End If
    End Sub
    ''' <summary>
    ''' Pasting from a spreadsheet goes through AxMSFlexGrid2. There is no transport branch, so this
    ''' menu does nothing in that mode.
    ''' </summary>
    Private Sub exeldenYapistirMenu_Click(sender As Object, e As EventArgs) Handles exeldenYapistirMenu.Click
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Then
            Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 8, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Ihzaraat.Enabled = False Then
            Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 6, 1, AxMSFlexGrid1.Rows - 1)
            Ihzaratkalemleriiki()
        ElseIf Demirmetraj.Enabled = False Then
            Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 9, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
            Metraj_topladem(AxMSFlexGrid1)
        End If
    End Sub
    ''' <summary>
    ''' Delete follows the cut layout: clear the cells, then recount and recalculate.
    ''' </summary>
    Private Sub silMenu_Click(sender As Object, e As EventArgs) Handles silMenu.Click
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Then
            Yazı_sil(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Ihzaraat.Enabled = False Then
            Yazı_sil(AxMSFlexGrid1, 1, 6, 1, AxMSFlexGrid1.Rows - 1)
            Ihzaratkalemleriiki()
        ElseIf Demirmetraj.Enabled = False Then
            Yazı_sil(AxMSFlexGrid1, 1, 9, 1, AxMSFlexGrid1.Rows - 1)
            ' In rebar mode, when column 4 of the current row is empty after the delete, column 5
            ' is cleared as well. This happens before Metraj_hesap runs on columns 5, 9 and 10.
            If Trim(AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 4)) = "" Then AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 5) = ""
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
            Metraj_topladem(AxMSFlexGrid1)
        ElseIf Nakliyeler.Enabled = False And ((AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "m" And
            (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 4)) Or
            (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "ma" And AxMSFlexGrid1.Col = 2) Or
            (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "mam" And
            (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 3 Or AxMSFlexGrid1.Col = 4))) Then
            AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Row
            AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Col
            Yazı_sil(AxMSFlexGrid1, 1, 4, 1, AxMSFlexGrid1.Rows - 1)
            Nakliyehesap()
        End If
    End Sub
    ''' <summary>
    ''' Removes a row only in quantity or rebar mode and then re-totals; other modes fall through
    ''' with no effect. Sat_silmek receives 11.
    ''' </summary>
    Private Sub tekSatirMenu_Click(sender As Object, e As EventArgs) Handles tekSatirMenu.Click
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Then
            Sat_silmek(AxMSFlexGrid1, 11)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Demirmetraj.Enabled = False Then
            Sat_silmek(AxMSFlexGrid1, 11)
            Metraj_topladem(AxMSFlexGrid1)
        End If
    End Sub
    ''' <summary>
    ''' Empty-row removal and the row-insert handlers below have no mode check and call their
    ''' routine in every mode.
    ''' </summary>
    Private Sub tumBosSatirlarMenu_Click(sender As Object, e As EventArgs) Handles tumBosSatirlarMenu.Click
        Sat_silmekbos(AxMSFlexGrid1, 11)
    End Sub
    Private Sub tekSatirekleMenu_Click(sender As Object, e As EventArgs) Handles tekSatirekleMenu.Click
        Sat_ekle(AxMSFlexGrid1, 11)
    End Sub
    Private Sub satirekle10Menu_Click(sender As Object, e As EventArgs) Handles satirekle10Menu.Click
        ' Sat_ekle10 receives a count of 10 here and 20 in the next handler.
        Sat_ekle10(AxMSFlexGrid1, 11, 10)
    End Sub
    Private Sub satirekle20Menu_Click(sender As Object, e As EventArgs) Handles satirekle20Menu.Click
        Sat_ekle10(AxMSFlexGrid1, 11, 20)
    End Sub
    ''' <summary>
    ''' Row copy passes the shared artimiki to Satirkopyala. Unlike cut and paste, it recalculates
    ''' without calling Saydirmetkes first.
    ''' </summary>
    Private Sub satirKopyalaMenu_Click(sender As Object, e As EventArgs) Handles satirKopyalaMenu.Click
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Ihzaraat.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 1, 6, 1, AxMSFlexGrid1.Rows - 1, artimiki) : Ihzaratkalemleriiki()
        ElseIf Demirmetraj.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 1, 9, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
            Metraj_topladem(AxMSFlexGrid1)
        End If
    End Sub
    ''' <summary>
    ''' The number passed to Hep_sec depends on the mode: 11 for quantity, rebar and summary modes,
    ''' 9 for Ihzaraat, and 12 for revision.
    ''' </summary>
    Private Sub hepsiniSecMenu_Click(sender As Object, e As EventArgs) Handles hepsiniSecMenu.Click
        If Insaat_metraj.Enabled = False Or Insaatmetrajformu.Enabled = False Or
            Tesisatmetraj.Enabled = False Or tesisatmetrajformu.Enabled = False Or Elektrikmetraj.Enabled = False Or
            Elektrikmetrajformu.Enabled = False Or Tefrismetraj.Enabled = False Or
            Tefrismetrajform.Enabled = False Or Demirmetraj.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 11)
        ElseIf Ihzaraat.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 9)
        ElseIf Insaatmetrajicmali.Enabled = False Or
            Tesisatmetrajicmali.Enabled = False Or
            Elektrikmetrajicmali.Enabled = False Or Tefrismetrajicmali.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 11)
        ElseIf Revizehesap.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 12)
        End If
    End Sub
    ''' <summary>
    ''' Places ComboBox3 over column 2 and puts the save button and other helpers next to it, after
    ''' hiding the controls another mode may have left visible. pozyolu stores the target row, and
    ''' row 0 or below becomes row 1.
    ''' </summary>
    Private Sub PozEkleMenu_Click(sender As Object, e As EventArgs) Handles PozEkleMenu.Click
        Try
            TextBox5.Visible = False : ComboBox7.Visible = False : Kaydet_birfiy.Visible = False
            metrajiylabir.Visible = False : Kaydetyukbos.Visible = False : pozyolu = AxMSFlexGrid1.Row
            If pozyolu <= 0 Then pozyolu = 1
            If Ihzaraat.Enabled = False Then
                ' ColPos and RowPos return twips, so both are converted to pixels before being
                ' used as control coordinates. The grid's Top is added to the row position, and a
                ' 5-pixel offset is added to both.
                ComboBox3.Left = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(2), True) + 5
                ComboBox3.Top = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
                Kaydet_birfiy.Left = ComboBox3.Left + ComboBox3.Width : Kaydet_birfiy.Top = ComboBox3.Top - 2
                ComboBox3.Visible = True : ComboBox3.Focus() : Kaydet_birfiy.Visible = True
            ElseIf Nakliyeler.Enabled = False Then
                ComboBox3.Left = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(2), True) + 5 : Pozyuk.Left = ComboBox3.Left
                Rayicyuk.Left = ComboBox3.Left + Pozyuk.Width + 2
                Dim ustSatir As Integer
                ' Steps through rows 1, 16, 31 and so on, stopping at the first of these at or
                ' below the top visible row. With TopRow 20 it stops at 31, and the box goes on
                ' row 32. Past the last block's start, the box goes on that block's second row.
                For ustSatir = 1 To AxMSFlexGrid1.Rows - 1 Step 15
                    If AxMSFlexGrid1.TopRow <= ustSatir Then Exit For
                Next ustSatir
                pozyolu = ustSatir + 1
                If pozyolu > AxMSFlexGrid1.Rows - 1 Then pozyolu = ustSatir - 14
                ComboBox3.Top = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(pozyolu), False) + AxMSFlexGrid1.Top + 5
                ' Pozyuk and Rayicyuk are placed 30 pixels above the combo box. Rayicyuk sits to
                ' the right of Pozyuk with a 2-pixel gap.
                Pozyuk.Top = ComboBox3.Top - 30 : Rayicyuk.Top = ComboBox3.Top - 30
                Kaydet_birfiy.Left = ComboBox3.Left + ComboBox3.Width : Kaydet_birfiy.Top = ComboBox3.Top - 2
                ComboBox3.Visible = True : ComboBox3.Focus() : Kaydet_birfiy.Visible = True : Rayicyuk.Visible = True : Pozyuk.Visible = True

            Else
                ' Other modes use the current row directly, as the Ihzaraat branch does, and also
                ' show metrajiylabir to the right of the save button.
                ComboBox3.Left = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.ColPos(2), True) + 5
                ComboBox3.Top = Ortateker.ConvertTwipsToPixel(Me, AxMSFlexGrid1.RowPos(AxMSFlexGrid1.Row), False) + AxMSFlexGrid1.Top + 5
                Kaydet_birfiy.Left = ComboBox3.Left + ComboBox3.Width : Kaydet_birfiy.Top = ComboBox3.Top - 2
                metrajiylabir.Left = Kaydet_birfiy.Left + Kaydet_birfiy.Width + 2 : metrajiylabir.Top = ComboBox3.Top
                ComboBox3.Visible = True : ComboBox3.Focus() : Kaydet_birfiy.Visible = True : metrajiylabir.Visible = True
            End If
        Catch
            MsgBox("Bağlantı Sağlanamadı.!")
            baglanti.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the 50 records of icsonins.met into icsonins1.met as 200-byte random-access records.
    ''' Record 38 is replaced with "evet" or "hayır" to match the menu's checked state. The original
    ''' is then deleted, the copy is renamed in its place, and the revision calculation runs on the
    ''' new file.
    ''' </summary>
    Private Sub RevizehesapMenu_Click(sender As Object, e As EventArgs) Handles RevizehesapMenu.Click
        Try
            ' Agbag runs first only when bilgisayar_sec is "KULLANICI".
            If bilgisayar_sec = "KULLANICI" Then Agbag()
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite,, 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite,, 200)
            kayitno = 1
            Do
                ' Karsilasma is reset to a single space before each read. Once file 23 reaches EOF
                ' the read is skipped, so the remaining records are written as that space and the
                ' loop always produces records 1 to 50.
                Karsilasma = " " : If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                If kayitno = 38 Then
                    If RevizehesapMenu.Checked = True Then
                        FilePut(24, "evet", kayitno)
                    ElseIf RevizehesapMenu.Checked = False Then
                        FilePut(24, "hayır", kayitno)
                    End If
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno += 1
            Loop Until kayitno > 50
            ' Both files are closed before Kill and Rename because those calls act on the files by
            ' path.
            FileClose(23) : FileClose(24)
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            Revizebir_hesap()
        Catch
            ' Both file numbers are closed on failure so that numbers 23 and 24 can be opened
            ' again on the next attempt.
            FileClose(23) : FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

End Class
