' Handles the form's menu and button commands for data import, preview, printing, find and
' replace, clipboard editing and row management on AxMSFlexGrid1. Nearly every handler finds the
' active view by checking which view control (Metraj, Mahal1, Tarifler, and so on) is disabled. It
' tests them in a fixed If/ElseIf order, and the first disabled one picks the column range and
' follow-up routines. Editing commands first change cells through a Yazı_ or Yapisexel routine and
' then call a recalculation routine for that view, such as Metraj_hesap with Metraj_topla,
' Keshesap, Sonbuyukkes or one of the Hesapihal routines. Preview and print share a bottom-up scan
' for the last non-empty row and set the shared flags dikeymi and celpic before handing the grid
' to the output routine.
Partial Public Class Tefris_metraj
    Inherits Form

    ''' <summary>
    ''' Hides the other panels, clears Combo, TreeView1 and the check boxes, then lists the names
    ''' found under the Galrotia Dosyalar folder into Combo.
    ''' </summary>
    Private Sub VerileriAktarMenu_Click(sender As Object, e As EventArgs) Handles VerileriAktarMenu.Click
        ' Any exception in the panel reset or the folder scan is caught here and reported with a
        ' single message box. Combo may then be left partly filled.
        Try
            panel1.Visible = False
            panel2.Visible = False
            Panel5.Visible = False
            Panel3.Top = 125
            TreeView1.Top = 427
            Panel3.Visible = True
            TreeView1.Visible = True
            Combo.Items.Clear()
            TreeView1.Nodes.Clear()
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
            CheckBox8.Checked = False
            CheckBox9.Checked = False
            CheckBox12.Checked = False
            ' Agbag runs before the folder scan only when bilgisayar_sec is "KULLANICI". Other
            ' values go straight to the scan.
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
            End If
            ' Dir with FileAttribute.Directory also returns plain files. The GetAttr test below
            ' keeps only directories, and the "." and ".." entries are skipped by name.
            Dim fo As String = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\\", FileAttribute.Directory)
            Do Until fo = ""
                If fo <> "." AndAlso fo <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\\" & fo) And vbDirectory) = vbDirectory Then
                    Combo.Items.Add(Trim(fo))
                End If
                ' Dir() with no arguments returns the next match of the same search. The empty
                ' string it returns after the last entry ends the loop.
                fo = Dir()
            Loop
            ' The tree is cleared above, so after a scan it holds only this one root node.
            TreeView1.Nodes.Add("İş Dosyaları")
        Catch
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try


    End Sub
    Private Sub OnizlemeMenu_Click(sender As Object, e As EventArgs) Handles OnizlemeMenu.Click
        ' On Error Resume Next covers the row scan and every preview call below. A failure in one
        ' of them does not stop the handler.
        On Error Resume Next
        ' Walks rows from the last one up to the first non-fixed row and looks at columns 1 to
        ' Cols-2 for any non-blank text. The first hit jumps out with yz1 on that row. For
        ' example, with Rows = 10 and text only in row 4, yz1 ends as 4.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For a As Byte = 1 To AxMSFlexGrid1.Cols - 2
                If Not Trim(AxMSFlexGrid1.TextMatrix(yz1, a)) = "" Then
                    GoTo Bulundu
                End If
            Next
        Next
Bulundu:
        ' Both flags are reset on every call, so a value set by an earlier branch never carries
        ' into the next preview. Only some branches below change them.
        dikeymi = True
        celpic = False

        On_izleme_grid.Show()
        On_izleme_grid.BringToFront()
        ' Branch order matters: the first view found disabled wins. Each view passes its own fixed
        ' set of three numeric arguments along with the grid and TextBox1.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 12, 0, 0)
        ElseIf Metrajicmali.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 8, 0, 0)
        ElseIf Metrajicmalbir.Enabled = False Then
            celpic = True
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 9, 0, 0)
        ElseIf Pursantaj.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 6, 0, 0)
        ElseIf Mahal1.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 4, 0, 0)
        ElseIf Mahal2.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 5, 0, 0)
        ElseIf Tarifler.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 3, 0, 0)
        ElseIf Mahal3.Enabled = False Then
            dikeymi = False
            celpic = True
            ' This is the only branch that passes 1 as the last argument and also turns dikeymi
            ' off while turning celpic on.
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 118, 0, 1)
        ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 12, 0, 0)
        ElseIf GeneleOranlaBulMenu.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 7, 0, 0)
        ElseIf IslereOranlaBulMenu.Enabled = False Then
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 9, 0, 0)
        ElseIf GrubuOraniylaBulMenu.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 7, 5, 0)
        End If
    End Sub
    Private Sub YazdirMenu_Click(sender As Object, e As EventArgs) Handles YazdirMenu.Click
        On Error Resume Next
        ' Same bottom-up scan as in the preview handler. If no row has text, the loop finishes
        ' with yz1 at FixedRows - 1.
        For yz1 = AxMSFlexGrid1.Rows - 1 To AxMSFlexGrid1.FixedRows Step -1
            For a As Byte = 1 To AxMSFlexGrid1.Cols - 2
                If Not Trim(AxMSFlexGrid1.TextMatrix(yz1, a)) = "" Then
                    GoTo Bulundu
                End If
            Next
        Next
Bulundu:
        ' Stops when no text was found. With one fixed row, an all-blank grid leaves yz1 at 0 and
        ' nothing is printed. Preview has no such check.
        If yz1 < 1 Then Exit Sub
        dikeymi = True
        celpic = False
        ' Uses the same view order and numeric arguments as preview, but prints through
        ' Flexyazdir.FlexGridPrint, which also receives AxMSFlexGrid3.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 12, 0, 0)
        ElseIf Metrajicmali.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
        ElseIf Metrajicmalbir.Enabled = False Then
            celpic = True
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)
        ElseIf Pursantaj.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 6, 0, 0)
        ElseIf Mahal1.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 4, 0, 0)
        ElseIf Mahal2.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 5, 0, 0)
        ElseIf Tarifler.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 3, 0, 0)
        ElseIf Mahal3.Enabled = False Then
            dikeymi = False
            celpic = True
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 118, 0, 1)
        ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            dikeymi = False
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 12, 0, 0)
        ElseIf GeneleOranlaBulMenu.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 7, 0, 0)
        ElseIf IslereOranlaBulMenu.Enabled = False Then
            dikeymi = False
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)
        ElseIf GrubuOraniylaBulMenu.Enabled = False Then

            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 7, 5, 0)
        End If
    End Sub
    Private Sub BulMenu_Click(sender As Object, e As EventArgs) Handles BulMenu.Click
        Panel4.Visible = True
        ' Replace is turned off in the summary, percentage and comparison views, so only find
        ' works there. Every other view keeps Degisbutton enabled.
        If Pursantaj.Enabled = False Or Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Or
               Mahal3.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or
               Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then
            Degisbutton.Enabled = False
        Else
            Degisbutton.Enabled = True
        End If
        ' Focus goes to the search box so the user can start typing straight away once Panel4 is
        ' shown.
        Bultext.Focus()
    End Sub
    Private Sub Cikbutton_Click(sender As Object, e As EventArgs) Handles Cikbutton.Click
        Panel4.Visible = False
        ' a12 and a13 are cleared here and also when Ayricheck changes. Closing the panel or
        ' changing the option therefore always leaves both at zero.
        a12 = 0
        a13 = 0
    End Sub
    Private Sub Bulbutton_Click(sender As Object, e As EventArgs) Handles Bulbutton.Click
        If Mahal2.Enabled = False Then
            ' The trailing numbers are the columns to search: 1 to 4 for Mahal2, 1 and 2 for
            ' Tarifler, and 1 to 3 for every other view.
            Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, 2, 3, 4)
        ElseIf Tarifler.Enabled = False Then
            Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, 2)
        Else
            Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, 2, 3)
        End If
    End Sub

    Private Sub Degisbutton_Click(sender As Object, e As EventArgs) Handles Degisbutton.Click
        If Mahal2.Enabled = False Then
            ' Replace takes a pair of column numbers. Mahal2 uses 4 and 4, Tarifler 2 and 2, and
            ' all other views 2 and 3.
            Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, 4, 4)
        ElseIf Tarifler.Enabled = False Then
            Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, 2, 2)
        Else
            Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, 2, 3)
        End If
    End Sub

    Private Sub Ayricheck_CheckedChanged(sender As Object, e As EventArgs) Handles Ayricheck.CheckedChanged
        a12 = 0
        a13 = 0
    End Sub
    Private Sub CalismaKitaplariMenu_Click(sender As Object, e As EventArgs) Handles CalismaKitaplariMenu.Click
        ' Forwards the menu click to the existing Calismakitap_Click handler with the same
        ' arguments.
        Calismakitap_Click(sender, e)
    End Sub
    Private Sub AnaSayfaMenu_Click(sender As Object, e As EventArgs) Handles AnaSayfaMenu.Click
        ' Forwards the menu click to the existing Anasayfa_Click handler with the same arguments.
        Anasayfa_Click(sender, e)
    End Sub
    Private Sub KesMenu_Click(sender As Object, e As EventArgs) Handles KesMenu.Click
        ' Cuts columns 1 to 8 over rows 1 to Rows-1. It then renumbers, recalculates the quantity
        ' columns from 4, 8, 9 and 10, and re-totals the grid. Skipping the follow-up calls would
        ' leave stale results in the grid.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            ' In the two summary views only columns 5 to 6 can be cut, followed by Keshesap.
            Yazı_kes(AxMSFlexGrid1, 5, 6, 1, AxMSFlexGrid1.Rows - 1)
            Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 3, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 2, 3)
        ElseIf Mahal2.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 4, 4, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 3, 4)
        ElseIf Mahal3.Enabled = False Then

            ' In Mahal3, row 1 goes through a separate routine that takes only a column range.
            ' Other rows are cut from row 2 down over columns 4 to the last column.
            If AxMSFlexGrid1.Row = 1 Then
                Yazı_kesm3(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1)
            Else
                Yazı_kes(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1, 2, AxMSFlexGrid1.Rows - 1)
            End If
        ElseIf Tarifler.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 2, 2, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 2, 2)
        End If
    End Sub
    Private Sub KopyalaMenu_Click(sender As Object, e As EventArgs) Handles KopyalaMenu.Click
        ' The Mahal3 check is combined with And, so the Mahal3 row-1 copy routine runs only when
        ' both conditions hold. Every other case uses the general copy.
        If Mahal3.Enabled = False And AxMSFlexGrid1.Row = 1 Then
            Yazı_kopyalam3(AxMSFlexGrid1)
        Else
            Yazı_kopyala(AxMSFlexGrid1)
        End If
    End Sub
    Private Sub YapistirMenu_Click(sender As Object, e As EventArgs) Handles YapistirMenu.Click
        With AxMSFlexGrid1
            ' Each view's paste mirrors its cut column range and follow-up recalculation. Unlike
            ' cut, paste also covers the three ratio views, each with its own Hesapihal routine.
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 5, 6, 1, .Rows - 1)
                ' In the summary views, Yazı_temiz runs between the paste and Keshesap. The cut
                ' and delete handlers skip this step.
                Yazı_temiz(AxMSFlexGrid1)
                Keshesap(AxMSFlexGrid1, False)
            ElseIf Mahal1.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 1, 3, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 2, 3)
            ElseIf Mahal2.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 4, 4, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 3, 4)
            ElseIf Mahal3.Enabled = False Then
                If .Row = 1 Then
                    Yazı_yapism3(AxMSFlexGrid1, 4, .Cols - 1)
                Else
                    Yazı_yapis(AxMSFlexGrid1, 4, .Cols - 1, 2, .Rows - 1)
                End If
            ElseIf Tarifler.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 2, 2, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 2, 2)
            ElseIf GeneleOranlaBulMenu.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihal(AxMSFlexGrid1)
            ElseIf IslereOranlaBulMenu.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 5, 7, 1, .Rows - 1)
                Hesapihalbrans(AxMSFlexGrid1)
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then

                ' The group ratio view uses dedicated paste and recalculation routines instead of
                ' the general Yazı_yapis.
                Yazı_yapisihal(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihalisgrub(AxMSFlexGrid1)
            End If

        End With
    End Sub
    Private Sub ExelYapistirMenu_Click(sender As Object, e As EventArgs) Handles ExelYapistirMenu.Click
        With AxMSFlexGrid1
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                ' Pastes Excel data through AxMSFlexGrid2 into the same column ranges as the
                ' regular paste, followed by the same recalculation.
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                ' After the paste, each selected row whose trimmed column 2 text is longer than 8
                ' characters gets a space after the eighth character. For example, "ABCDEFGHIJ"
                ' becomes "ABCDEFGH IJ". Text of 8 characters or fewer is left as it is.
                For i As Integer = .Row To .RowSel
                    If Trim(.TextMatrix(i, 2)).Length > 8 Then
                        ' sb is shared with other code, so it is cleared before each row to keep
                        ' text from an earlier row out of the result.
                        sb.Clear()
                        sb.Append(Trim(.TextMatrix(i, 2)))
                        sb.Insert(8, " ", 1)
                        .TextMatrix(i, 2) = sb.ToString
                    End If

                Next
            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 6, 1, .Rows - 1)
                Yazı_temiz(AxMSFlexGrid1)
                Keshesap(AxMSFlexGrid1, False)
            ElseIf Mahal1.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 3, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 2, 3)
            ElseIf Mahal2.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 4, 4, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 3, 4)

            ElseIf Tarifler.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 2, 2, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 2, 2)
            ElseIf GeneleOranlaBulMenu.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 5, 1, .Rows - 1)
                Hesapihal(AxMSFlexGrid1)
            ElseIf IslereOranlaBulMenu.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 7, 1, .Rows - 1)
                Hesapihalbrans(AxMSFlexGrid1)
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then

                ' As with regular paste, the group ratio view uses its own Excel paste routine.
                Yapisexelihal(AxMSFlexGrid1, AxMSFlexGrid2, 5, 5, 1, .Rows - 1)
                Hesapihalisgrub(AxMSFlexGrid1)
            End If

        End With
    End Sub

    Private Sub SilMenu_Click(sender As Object, e As EventArgs) Handles SilMenu.Click
        With AxMSFlexGrid1
            ' Delete uses the same view order, column ranges and recalculation as paste, except
            ' that Yazı_temiz is not called in the summary views.
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 5, 6, 1, .Rows - 1)
                Keshesap(AxMSFlexGrid1, False)
            ElseIf Mahal1.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 1, 3, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 2, 3)
            ElseIf Mahal2.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 4, 4, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 3, 4)
            ElseIf Mahal3.Enabled = False Then
                ' Mahal3 has no row-1 special case here. One routine clears columns 4 to the last
                ' column from row 1 down, and nothing is recalculated afterwards.
                Yazı_silmah3(AxMSFlexGrid1, 4, .Cols - 1, 1, .Rows - 1)
            ElseIf Tarifler.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 2, 2, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, 2, 2)
            ElseIf GeneleOranlaBulMenu.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihal(AxMSFlexGrid1)
            ElseIf IslereOranlaBulMenu.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 5, 7, 1, .Rows - 1)
                Hesapihalbrans(AxMSFlexGrid1)
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                Yazı_silihal(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihalisgrub(AxMSFlexGrid1)
            End If

        End With
    End Sub
    Private Sub TekSatirsilMenu_Click(sender As Object, e As EventArgs) Handles TekSatirsilMenu.Click
        ' Only Mahal1 and the three quantity views delete a single row. Any other view does
        ' nothing. Only the quantity views re-total after the delete.
        If Mahal1.Enabled = False Then
            Sat_silmek(AxMSFlexGrid1, 3)
        ElseIf Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Sat_silmek(AxMSFlexGrid1, 11)
            Metraj_topla(AxMSFlexGrid1)
        End If
    End Sub
    Private Sub TumBosSatirlarMenu_Click(sender As Object, e As EventArgs) Handles TumBosSatirlarMenu.Click
        If Mahal1.Enabled = False Then
            Sat_silmekbos(AxMSFlexGrid1, 3)
        Else
            ' Every view other than Mahal1 uses 11 here, unlike the single-row delete, which acts
            ' only in specific views.
            Sat_silmekbos(AxMSFlexGrid1, 11)
        End If
    End Sub
    Private Sub TekSatirekleMenu_Click(sender As Object, e As EventArgs) Handles TekSatirekleMenu.Click
        If Mahal1.Enabled = False Then
            Sat_ekle(AxMSFlexGrid1, 3)
        Else
            ' The number passed is 3 in Mahal1 and 11 in every other view, the same split used by
            ' the blank-row cleanup.
            Sat_ekle(AxMSFlexGrid1, 11)
        End If
    End Sub
    Private Sub Satirekle10Menu_Click(sender As Object, e As EventArgs) Handles Satirekle10Menu.Click
        If Mahal1.Enabled = False Then
            Sat_ekle10(AxMSFlexGrid1, 3, 10)
        Else
            ' The second argument is the count given to Sat_ekle10. This menu passes 10.
            Sat_ekle10(AxMSFlexGrid1, 11, 10)
        End If
    End Sub
    Private Sub Satirekle100Menu_Click(sender As Object, e As EventArgs) Handles Satirekle100Menu.Click
        If Mahal1.Enabled = False Then
            Sat_ekle10(AxMSFlexGrid1, 3, 20)
        Else
            ' This menu passes 20 as the count. The first argument follows the same Mahal1 or 11
            ' split.
            Sat_ekle10(AxMSFlexGrid1, 11, 20)
        End If
    End Sub
    Private Sub SatirKopyalaMenu_Click(sender As Object, e As EventArgs) Handles SatirKopyalaMenu.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            ' artimiki goes to every copy call. Each view then runs its own recalculation, except
            ' Mahal3, which copies columns 4 to the last column from row 2 with no follow-up.
            Satirkopyala(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 5, 6, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 1, 3, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox5, 2, 3)
        ElseIf Mahal2.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 4, 4, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox5, 3, 4)
        ElseIf Mahal3.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1, 2, AxMSFlexGrid1.Rows - 1, artimiki)
        End If
    End Sub
    Private Sub HepsiniSecMenu_Click(sender As Object, e As EventArgs) Handles HepsiniSecMenu.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            ' The number is the column bound for the selection. Quantity and comparison views use
            ' 11, summaries 7, Pursantaj 5, Mahal1 3, Mahal2 4 and Tarifler 2. Mahal3 and the
            ' ratio views use the last column.
            Hep_sec(AxMSFlexGrid1, 11)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Or
                Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 7)
        ElseIf Pursantaj.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 5)
        ElseIf Mahal1.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 3)
        ElseIf Mahal2.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 4)
        ElseIf Mahal3.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
        ElseIf Tarifler.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 2)
        ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 11)
        ElseIf GeneleOranlaBulMenu.Enabled = False Or IslereOranlaBulMenu.Enabled = False Or GrubuOraniylaBulMenu.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
        End If
    End Sub
End Class
