' Menu and button handlers for this form send preview, print, find/replace, clipboard, row editing
' and select-all requests to shared helper routines, with arguments that depend on which screen is
' active. The active screen is found by testing a fixed series of controls for Enabled = False,
' and the first disabled one in that order decides the branch. Edits to AxMSFlexGrid1 are followed
' by the recalculation routine that matches the screen, for example Metraj_hesap then Metraj_topla
' for the metering screens. Preview and print first store the last non-blank row in yz1 and set
' the shared flags dikeymi and celpic, then hand the grid to On_izleme_grid or Flexyazdir. The
' find panel's counters a12 and a13 go back to zero when the panel is closed or Ayricheck is
' toggled.
Partial Public Class Elektrik_metraj
    Inherits Form

    ''' <summary>
    ''' Resets the panel layout, clears the combo, tree and nine checkboxes, then fills Combo with
    ''' the names of subfolders found under the job-files path; any exception in these steps ends in
    ''' the single message box.
    ''' </summary>
    Private Sub VerileriAktarMenu_Click(sender As Object, e As EventArgs) Handles VerileriAktarMenu.Click
        Try
            Dim Filename As String
            Panel1.Visible = False
            Panel2.Visible = False
            Panel5.Visible = False
            ' Panel3 is moved to top 118 and TreeView1 to 423 before both are shown, while Panels
            ' 1, 2 and 5 are hidden.
            Panel3.Top = 118
            TreeView1.Top = 423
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
            ' Ag_baglanti.Agbag runs only when bilgisayar_sec is "KULLANICI", so the enumeration
            ' below follows that connection step; if the step throws, the Catch shows the message
            ' and no folders are listed.
            If bilgisayar_sec = "KULLANICI" Then
                Ag_baglanti.Agbag()
            End If
            ' Dir with a path and vbDirectory returns the first entry, and each later Dir() call
            ' with no arguments returns the next one from the same listing until it returns "".
            Filename = Dir(galrotiadosyayolu + "\Galrotia Dosyalar\" + "\", vbDirectory)
            Do Until Filename = ""
                ' vbDirectory also lets ordinary files through, so GetAttr masked with vbDirectory
                ' keeps only folders, and the "." and ".." entries are skipped by name.
                If Filename <> "." AndAlso Filename <> ".." AndAlso (GetAttr(galrotiadosyayolu + "\Galrotia Dosyalar\" + "\" + Filename) And vbDirectory) = vbDirectory Then
                    Combo.Items.Add(Trim(Filename))
                End If
                ' The argument-less Dir() must be called on every pass, because the Do Until
                ' condition only ends when the listing is exhausted.
                Filename = Dir()
            Loop
            ' The single root node is added only after the combo has been filled, so an exception
            ' in the loop means the tree stays empty.
            TreeView1.Nodes.Add("İş Dosyaları")
        Catch
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub


    ''' <summary>
    ''' Because of On Error Resume Next, a failing step such as a bad TextMatrix index is skipped
    ''' and the handler keeps going instead of stopping.
    ''' </summary>
    Private Sub OnizlemeMenu_Click(sender As Object, e As EventArgs) Handles OnizlemeMenu.Click
        On Error Resume Next
        Dim x, s As Integer
        ' yz1 starts at the last row and moves upward past every row whose columns 1 to Cols-2 are
        ' all blank. Example: Rows = 10, FixedRows = 1, rows 7 to 9 blank and row 6 has text in
        ' column 3 gives yz1 = 6. When every data row is blank, yz1 ends at FixedRows - 1. yz1 is
        ' not a local, so its value stays set after the handler returns.
        x = AxMSFlexGrid1.Rows - 1
        s = AxMSFlexGrid1.FixedRows
        yz1 = x
        Do While yz1 >= s
            ' Column 0 and the last column are not checked, so text only in those columns does not
            ' keep a row from being treated as blank.
            For i As Byte = 1 To AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, i)) <> "" Then
                    ' Exit Do leaves the outer loop directly, so yz1 is not decremented for the
                    ' row where text was found.
                    Exit Do
                End If
            Next
            yz1 = yz1 - 1
        Loop
        ' These are the defaults for every branch; the Mahal3, Mukayeseli and IslereOranla
        ' branches set dikeymi to False, and the Metrajicmalbir and Mahal3 branches set celpic to
        ' True.
        dikeymi = True
        celpic = False
        ' The preview form is shown and brought forward before Flexizle runs; if none of the
        ' tested controls is disabled, it is shown without any Flexizle call.
        On_izleme_grid.Show()
        On_izleme_grid.BringToFront()
        ' Or evaluates every operand but only the overall result matters, and the order of ElseIf
        ' tests decides which screen wins when more than one control is disabled. The first
        ' numeric argument varies by screen (12, 8, 9, 6, 4, 5, 3, 118 or 7), GrubuOraniylaBul
        ' passes 5 as the second one, and only Mahal3 passes 1 as the last.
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
            ' Mahal3 is the one branch that changes both flags before the call, and it passes 118
            ' and 1.
            dikeymi = False
            celpic = True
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

    ''' <summary>
    ''' Uses the same blank-row scan, flag defaults and branch order as the preview handler, but
    ''' sends the grid to Flexyazdir.FlexGridPrint together with AxMSFlexGrid3, and the numeric
    ''' arguments in each branch are the same as in preview.
    ''' </summary>
    Private Sub YazdirMenu_Click(sender As Object, e As EventArgs) Handles YazdirMenu.Click
        On Error Resume Next
        Dim x, s As Integer
        x = AxMSFlexGrid1.Rows - 1
        s = AxMSFlexGrid1.FixedRows
        yz1 = x
        Do While yz1 >= s
            For i As Byte = 1 To AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, i)) <> "" Then
                    Exit Do
                End If
            Next
            yz1 = yz1 - 1
        Loop
        ' Stops before printing when no row from 1 upward has text. Example: with FixedRows = 1
        ' and all data rows blank, yz1 ends at 0 and nothing is printed. The preview handler has
        ' no such check.
        If yz1 < 1 Then Exit Sub
        dikeymi = True
        celpic = False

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

    ''' <summary>
    ''' Shows the find panel and disables the replace button on the summary, percentage, Mahal3 and
    ''' comparison screens, so only find is possible there; on other screens replace is enabled.
    ''' Focus then goes to the search box.
    ''' </summary>
    Private Sub BulMenu_Click(sender As Object, e As EventArgs) Handles BulMenu.Click
        Panel4.Visible = True
        If Not Pursantaj.Enabled Or Not Metrajicmali.Enabled Or
          Not Metrajicmalbir.Enabled Or Not Mahal3.Enabled _
Or Not Mukayeseli.Enabled Or Not Goturubedelicmal.Enabled Or Not Birimfiyatmukayeseli.Enabled _
 Or Not Teklificmal.Enabled Then
            Degisbutton.Enabled = False
        Else
            Degisbutton.Enabled = True
        End If
        Bultext.Focus()
    End Sub

    ''' <summary>
    ''' Hides the find panel and sets a12 and a13 to zero, which Ayricheck_CheckedChanged also does.
    ''' </summary>
    Private Sub Cikbutton_Click(sender As Object, e As EventArgs) Handles Cikbutton.Click
        Panel4.Visible = False
        a12 = 0
        a13 = 0
    End Sub
    ''' <summary>
    ''' Mahal2 searches columns 2, 3 and 4, Tarifler searches only column 2, and every other screen
    ''' searches columns 2 and 3; the other arguments are the same in all three calls.
    ''' </summary>
    Private Sub Bulbutton_Click(sender As Object, e As EventArgs) Handles Bulbutton.Click
        If Mahal2.Enabled = False Then
            Kelime_bul(Me, AxMSFlexGrid1, Me.TextBox5, Me.Bultext, Me.Ayricheck, 1, {2, 3, 4})
        ElseIf Tarifler.Enabled = False Then
            Kelime_bul(Me, AxMSFlexGrid1, Me.TextBox5, Me.Bultext, Me.Ayricheck, 1, {2})
        Else
            Kelime_bul(Me, AxMSFlexGrid1, Me.TextBox5, Me.Bultext, Me.Ayricheck, 1, {2, 3})
        End If
    End Sub

    ''' <summary>
    ''' The two-element array given to Kelime_degis is {4, 4} for Mahal2, {2, 2} for Tarifler and
    ''' {2, 3} for the rest.
    ''' </summary>
    Private Sub Degisbutton_Click(sender As Object, e As EventArgs) Handles Degisbutton.Click
        If Mahal2.Enabled = False Then
            Kelime_degis(Me, AxMSFlexGrid1, Me.TextBox5, Me.Bultext, Me.Degistext, Me.Ayricheck, {4, 4})
        ElseIf Tarifler.Enabled = False Then
            Kelime_degis(Me, AxMSFlexGrid1, Me.TextBox5, Me.Bultext, Me.Degistext, Me.Ayricheck, {2, 2})
        Else
            Kelime_degis(Me, AxMSFlexGrid1, Me.TextBox5, Me.Bultext, Me.Degistext, Me.Ayricheck, {2, 3})
        End If

    End Sub

    ''' <summary>
    ''' Toggling the option applies the same zero reset as closing the panel.
    ''' </summary>
    Private Sub Ayricheck_CheckedChanged(sender As Object, e As EventArgs) Handles Ayricheck.CheckedChanged
        a12 = 0
        a13 = 0
    End Sub

    ''' <summary>
    ''' Runs the existing Calismakitap_Click handler with this menu's sender and event arguments.
    ''' </summary>
    Private Sub CalismaKitaplariMenu_Click(sender As Object, e As EventArgs) Handles CalismaKitaplariMenu.Click
        Calismakitap_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Runs Anasayfa_Click with the same sender and arguments.
    ''' </summary>
    Private Sub AnaSayfaMenu_Click(sender As Object, e As EventArgs) Handles AnaSayfaMenu.Click
        Anasayfa_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Each branch cuts a fixed column range over rows 1 to Rows-1 and then recalculates the
    ''' screen. On the metering screens the order is Saydirmetkes, then Metraj_hesap, then
    ''' Metraj_topla, so the totals are built from the values just recalculated. The percentage and
    ''' ratio screens have no branch, so cut does nothing there.
    ''' </summary>
    Private Sub KesMenu_Click(sender As Object, e As EventArgs) Handles KesMenu.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, Me.TextBox5, 4, 8, 9, 10) ''METRAJ CETVELİ
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 5, 6, 1, AxMSFlexGrid1.Rows - 1)
            Keshesap(AxMSFlexGrid1, False) ''KEŞİF ÖZETİ
        ElseIf Mahal1.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 3, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})
        ElseIf Mahal2.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 4, 4, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})
        ElseIf Mahal3.Enabled = False Then
            ' On Mahal3, a cursor on row 1 goes to Yazı_kesm3 over columns 4 to Cols-1, while any
            ' other row uses the generic cutter starting at row 2. Neither path is followed by a
            ' recalculation.
            If AxMSFlexGrid1.Row = 1 Then
                Yazı_kesm3(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1)
            Else
                Yazı_kes(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1, 2, AxMSFlexGrid1.Rows - 1)
            End If
        ElseIf Tarifler.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 2, 2, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
        End If
    End Sub

    ''' <summary>
    ''' The Mahal3-specific copier is used only when that screen is active and the cursor is on row
    ''' 1; every other case, including other rows of Mahal3, uses Yazı_kopyala.
    ''' </summary>
    Private Sub KopyalaMenu_Click(sender As Object, e As EventArgs) Handles KopyalaMenu.Click
        If Mahal3.Enabled = False And AxMSFlexGrid1.Row = 1 Then
            Yazı_kopyalam3(AxMSFlexGrid1)
        Else
            Yazı_kopyala(AxMSFlexGrid1)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same column ranges and recalculation order as cut, but the summary screens also
    ''' call Yazı_temiz before Keshesap, and the three ratio screens have their own paste ranges and
    ''' recalculations.
    ''' </summary>
    Private Sub YapistirMenu_Click(sender As Object, e As EventArgs) Handles YapistirMenu.Click
        With AxMSFlexGrid1
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, Me.TextBox5, 4, 8, 9, 10) ''METRAJ CETVELİ
                Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 5, 6, 1, .Rows - 1)
                Yazı_temiz(AxMSFlexGrid1)
                Keshesap(AxMSFlexGrid1, False) ''KEŞİF ÖZETİ
            ElseIf Mahal1.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 1, 3, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})
            ElseIf Mahal2.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 4, 4, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})
            ElseIf Mahal3.Enabled = False Then
                If .Row = 1 Then
                    Yazı_yapism3(AxMSFlexGrid1, 4, .Cols - 1)
                Else
                    Yazı_yapis(AxMSFlexGrid1, 4, .Cols - 1, 2, .Rows - 1)
                End If
            ElseIf Tarifler.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 2, 2, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
            ElseIf GeneleOranlaBulMenu.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihal(AxMSFlexGrid1)
            ElseIf IslereOranlaBulMenu.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 5, 7, 1, .Rows - 1)
                Hesapihalbrans(AxMSFlexGrid1)
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                Yazı_yapisihal(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihalisgrub(AxMSFlexGrid1)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Pastes through Yapisexel, which also receives AxMSFlexGrid2, with the same column ranges as
    ''' normal paste. There is no Mahal3 branch, so this menu does nothing on that screen.
    ''' </summary>
    Private Sub ExelYapistirMenu_Click(sender As Object, e As EventArgs) Handles ExelYapistirMenu.Click
        With Me.AxMSFlexGrid1
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, Me.TextBox5, 4, 8, 9, 10) ''METRAJ CETVELİ
                Metraj_topla(AxMSFlexGrid1)

                ' After the metering recalculation, each selected row from .Row to .RowSel whose
                ' trimmed column 2 text is longer than 8 characters gets a space inserted at index
                ' 8. Example: "ABCDEFGHIJ" becomes "ABCDEFGH IJ". The loop runs only when .RowSel
                ' is not less than .Row.
                Dim ilk, son As Integer

                ilk = .Row
                son = .RowSel
                For i As Integer = ilk To son
                    If Trim(.TextMatrix(i, 2)).Length > 8 Then
                        ' sb is a shared StringBuilder, so it is cleared before each row to keep
                        ' earlier text out of the result.
                        sb.Clear()
                        sb.Append(Trim(.TextMatrix(i, 2)))
                        sb.Insert(8, " ", 1)
                        .TextMatrix(i, 2) = sb.ToString
                    End If
                Next


            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 6, 1, .Rows - 1)
                Yazı_temiz(AxMSFlexGrid1)
                Keshesap(AxMSFlexGrid1, False) ''KEŞİF ÖZETİ
            ElseIf Mahal1.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 3, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})
            ElseIf Mahal2.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 4, 4, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})


            ElseIf Tarifler.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 2, 2, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
            ElseIf GeneleOranlaBulMenu.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 5, 1, .Rows - 1)
                Hesapihal(AxMSFlexGrid1)
            ElseIf IslereOranlaBulMenu.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 7, 1, .Rows - 1)
                Hesapihalbrans(AxMSFlexGrid1)
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                Yapisexelihal(AxMSFlexGrid1, AxMSFlexGrid2, 5, 5, 1, .Rows - 1)
                Hesapihalisgrub(AxMSFlexGrid1)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes cell contents with the same column ranges and recalculations as cut. On Mahal3,
    ''' Yazı_silmah3 covers rows 1 to Rows-1 whatever the cursor row, unlike the row-1 split used by
    ''' cut and paste.
    ''' </summary>
    Private Sub SilMenu_Click(sender As Object, e As EventArgs) Handles SilMenu.Click
        With AxMSFlexGrid1
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, Me.TextBox5, 4, 8, 9, 10) ''METRAJ CETVELİ
                Metraj_topla(AxMSFlexGrid1)

            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 5, 6, 1, .Rows - 1)
                Keshesap(AxMSFlexGrid1, False) ''KEŞİF ÖZETİ
            ElseIf Mahal1.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 1, 3, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})
            ElseIf Mahal2.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 4, 4, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})
            ElseIf Mahal3.Enabled = False Then
                Yazı_silmah3(AxMSFlexGrid1, 4, .Cols - 1, 1, .Rows - 1)
            ElseIf Tarifler.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 2, 2, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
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

    ''' <summary>
    ''' Mahal1 passes 3 to Sat_silmek, and the metering screens pass 11 and then rerun Metraj_topla
    ''' so the totals match the rows left. On every other screen nothing is deleted.
    ''' </summary>
    Private Sub TekSatirsilMenu_Click(sender As Object, e As EventArgs) Handles TekSatirsilMenu.Click
        If Mahal1.Enabled = False Then
            Sat_silmek(AxMSFlexGrid1, 3)
        Else
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                Sat_silmek(AxMSFlexGrid1, 11)
                Metraj_topla(AxMSFlexGrid1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike single-row delete, every screen other than Mahal1 passes 11, and no recalculation
    ''' follows.
    ''' </summary>
    Private Sub TumBosSatirlarMenu_Click(sender As Object, e As EventArgs) Handles TumBosSatirlarMenu.Click
        If Mahal1.Enabled = False Then
            Sat_silmekbos(AxMSFlexGrid1, 3)
        Else
            Sat_silmekbos(AxMSFlexGrid1, 11)
        End If
    End Sub
    ''' <summary>
    ''' The same 3 or 11 split as above, chosen only by whether Mahal1 is the active screen.
    ''' </summary>
    Private Sub TekSatirekleMenu_Click(sender As Object, e As EventArgs) Handles TekSatirekleMenu.Click
        If Mahal1.Enabled = False Then
            Sat_ekle(AxMSFlexGrid1, 3)
        Else
            Sat_ekle(AxMSFlexGrid1, 11)
        End If
    End Sub
    ''' <summary>
    ''' Sat_ekle10 receives the same 3 or 11 value plus 10 as its last argument.
    ''' </summary>
    Private Sub Satirekle10Menu_Click(sender As Object, e As EventArgs) Handles Satirekle10Menu.Click
        If Mahal1.Enabled = False Then
            Sat_ekle10(AxMSFlexGrid1, 3, 10)
        Else
            Sat_ekle10(AxMSFlexGrid1, 11, 10)
        End If
    End Sub
    ''' <summary>
    ''' Same call as the handler above, but with 20 as the last argument.
    ''' </summary>
    Private Sub Satirekle100Menu_Click(sender As Object, e As EventArgs) Handles Satirekle100Menu.Click
        If Mahal1.Enabled = False Then
            Sat_ekle10(AxMSFlexGrid1, 3, 20)
        Else
            Sat_ekle10(AxMSFlexGrid1, 11, 20)
        End If
    End Sub
    ''' <summary>
    ''' Passes the shared artimiki to Satirkopyala. The Mahal1 and Mahal2 branches give TextBox5 to
    ''' Sonbuyukkes, while cut, paste and delete give it TextBox2. Mahal3 starts at row 2 and gets
    ''' no recalculation.
    ''' </summary>
    Private Sub SatirKopyalaMenu_Click(sender As Object, e As EventArgs) Handles SatirKopyalaMenu.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Metraj_hesap(AxMSFlexGrid1, Me.TextBox5, 4, 8, 9, 10) ''METRAJ CETVELİ
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 5, 6, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Keshesap(AxMSFlexGrid1, False) ''KEŞİF ÖZETİ
        ElseIf Mahal1.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 1, 3, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Sonbuyukkes(Me, AxMSFlexGrid1, Me.TextBox5, {2, 3})
        ElseIf Mahal2.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 4, 4, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Sonbuyukkes(Me, AxMSFlexGrid1, Me.TextBox5, {3, 4})
        ElseIf Mahal3.Enabled = False Then
            Satirkopyala(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1, 2, AxMSFlexGrid1.Rows - 1, artimiki)
        End If
    End Sub

    ''' <summary>
    ''' The second argument to Hep_sec depends on the screen: 11 for metering and comparison, 7 for
    ''' summaries, 5 for Pursantaj, 3 for Mahal1, 4 for Mahal2, 2 for Tarifler, and Cols-1 for
    ''' Mahal3 and the three ratio screens. Example: a Mahal3 grid with 9 columns passes 8.
    ''' </summary>
    Private Sub HepsiniSecMenu_Click(sender As Object, e As EventArgs) Handles HepsiniSecMenu.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Hep_sec(AxMSFlexGrid1, 11)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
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
