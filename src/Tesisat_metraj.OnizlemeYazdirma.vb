' Handles the menu and button commands for the grid views on this form: listing work folders,
' preview and print, find and replace, cut, copy and paste (including Excel paste), clearing
' cells, and adding, deleting or copying rows. The active view is read from which view control is
' disabled. Each handler walks an If/ElseIf chain, and the first disabled control in it picks the
' column range and the follow-up routine. Edits act on AxMSFlexGrid1, and in calculated views the
' matching recalculation routine is called straight after the edit. Shared fields such as yz1,
' dikeymi, celpic, a12, a13, sb and artimiki carry state between these handlers and the routines
' they call.
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Resets the workspace for choosing a work folder. It hides panel1, panel2 and Panel5, shows
    ''' Panel3 and TreeView1 at fixed positions, and clears the lists and check boxes before
    ''' scanning folders. An exception anywhere in the block ends in one message box, and the steps
    ''' after the failing one are skipped.
    ''' </summary>
    Private Sub VerileriAktarMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerileriAktarMenu.Click
        Try
            panel1.Visible = False
            panel2.Visible = False
            Panel5.Visible = False


            Panel3.Top = 115
            TreeView1.Top = 420
            Panel3.Visible = True
            TreeView1.Visible = True


            ' Both lists are emptied first, so opening this menu again rebuilds them rather than
            ' adding the same folder names a second time.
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

            ' Agbag runs only when bilgisayar_sec equals "KULLANICI", and it runs before the
            ' folder scan starts.
            If bilgisayar_sec = "KULLANICI" Then
                Call Agbag()
            End If
            Dim sOutput As String = ""


            ' Dir$ with the Directory attribute also returns plain files and the "." and ".."
            ' entries; only the folders are added to Combo. Each call to Dir$() continues the
            ' search started here. Any other Dir$ call made inside the loop would restart it.
            sOutput = Dir$(galrotiadosyayolu + "\Galrotia Dosyalar\" + "\", FileAttribute.Directory)

            Do Until sOutput = ""
                ' The attributes are masked with vbDirectory, so a folder that also has other
                ' attribute bits set still passes the test. Each name is trimmed before it is
                ' added to Combo.
                If sOutput <> "." AndAlso sOutput <> ".." AndAlso (GetAttr(galrotiadosyayolu + "\Galrotia Dosyalar\" + "\" + sOutput) And vbDirectory) = vbDirectory Then Combo.Items.Add(Trim(sOutput))
                sOutput = Dir$()
            Loop

            ' The root node is added after the folder loop. If the listing throws, the Catch skips
            ' this line and the tree stays empty.
            TreeView1.Nodes.Add("İş Dosyaları")


        Catch

            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")

        End Try
    End Sub
    ''' <summary>
    ''' Finds the last filled data row, then opens the preview window with arguments chosen by the
    ''' active view.
    ''' </summary>
    Private Sub OnizlemeMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OnizlemeMenu.Click

        ' With On Error Resume Next, a failing statement is skipped and the handler carries on, so
        ' errors here are not raised to the caller.
        On Error Resume Next

        Dim i As Integer, j As Byte, deger As Integer

        ' The scan runs upward from the last row down to FixedRows and checks columns 1 to Cols-2
        ' of each row; column 0 and the last column are ignored. The first row with any non-blank
        ' text stops the scan and stays in yz1. Example: with Rows = 10, FixedRows = 1 and text
        ' only up to row 6, rows 9, 8 and 7 are passed over and yz1 = 6. If every data row is
        ' blank, yz1 ends at FixedRows - 1.
        deger = AxMSFlexGrid1.Rows - 1
        i = AxMSFlexGrid1.FixedRows

        yz1 = deger

        Do While yz1 >= i
            For j = 1 To AxMSFlexGrid1.Cols - 2

                If Trim(AxMSFlexGrid1.get_TextMatrix(yz1, j)) <> "" Then
                    GoTo aaa
                End If
            Next
            yz1 = yz1 - 1
        Loop
aaa:

        ' dikeymi and celpic are reset on every call, so only the branches that assign them send
        ' non-default values to Flexizle.
        dikeymi = True
        celpic = False
        On_izleme_grid.Show()
        On_izleme_grid.BringToFront()

        ' The first disabled control in this chain decides the arguments. If no control is
        ' disabled, no Flexizle call is made, although Show and BringToFront have already run.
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
            ' Mahal3 is the only view here whose last argument is 1, and it moves both flags away
            ' from their defaults.
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 118, 0, 1)

        ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 12, 0, 0)

        ElseIf GeneleOranlaBulMenu.Enabled = False Then


            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 7, 0, 0)

        ElseIf IslereOranlaBulMenu.Enabled = False Then

            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 9, 0, 0)

        ElseIf GrubuOraniylaBulMenuI.Enabled = False Then


            ' Uses the same fourth argument, 7, as GeneleOranlaBulMenu and differs only in the
            ' fifth argument, 5.
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 7, 5, 0)

        End If
    End Sub
    ''' <summary>
    ''' Uses the same last-row scan and view chain as the preview handler, but hands the grid to
    ''' FlexGridPrint together with AxMSFlexGrid3.
    ''' </summary>
    Private Sub YazdirMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles YazdirMenu.Click
        On Error Resume Next

        Dim i As Integer, j As Byte, deger As Integer

        deger = AxMSFlexGrid1.Rows - 1
        i = AxMSFlexGrid1.FixedRows

        yz1 = deger

        Do While yz1 >= i
            For j = 1 To AxMSFlexGrid1.Cols - 2

                If Trim(AxMSFlexGrid1.get_TextMatrix(yz1, j)) <> "" Then
                    GoTo aaa
                End If
            Next
            yz1 = yz1 - 1
        Loop
aaa:


        ' Unlike the preview, printing returns here when yz1 is below 1. With FixedRows = 1 and
        ' every data row blank, the scan leaves yz1 = 0, so nothing is printed.
        If yz1 < 1 Then Exit Sub

        dikeymi = True
        celpic = False

        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 12, 0, 0)

        ElseIf Metrajicmali.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)

        ElseIf Metrajicmalbir.Enabled = False Then
            celpic = True
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)

        ElseIf Pursantaj.Enabled = False Then


            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 6, 0, 0)

        ElseIf Mahal1.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 4, 0, 0)

        ElseIf Mahal2.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 5, 0, 0)

        ElseIf Tarifler.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 3, 0, 0)

        ElseIf Mahal3.Enabled = False Then
            dikeymi = False
            celpic = True
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 118, 0, 1)

        ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            dikeymi = False
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 12, 0, 0)

        ElseIf GeneleOranlaBulMenu.Enabled = False Then


            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 7, 0, 0)

        ElseIf IslereOranlaBulMenu.Enabled = False Then

            dikeymi = False
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)
        ElseIf GrubuOraniylaBulMenuI.Enabled = False Then


            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 7, 5, 0)

        End If
    End Sub
    ''' <summary>
    ''' Opens the find panel and focuses the search box. Degisbutton is disabled in Pursantaj, the
    ''' icmal views, Mahal3 and the comparison views, so those views can be searched but offer no
    ''' replace.
    ''' </summary>
    Private Sub BulMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BulMenu.Click

        Panel4.Visible = True
        If Pursantaj.Enabled = False Or Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Or Mahal3.Enabled = False _
            Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False _
            Or Teklificmal.Enabled = False Then
            Degisbutton.Enabled = False
        Else
            Degisbutton.Enabled = True
        End If
        Bultext.Focus()
    End Sub
    ''' <summary>
    ''' Hides the find panel and resets a12 and a13. Ayricheck_CheckedChanged resets the same pair,
    ''' so closing the panel and toggling the option leave them in the same state.
    ''' </summary>
    Private Sub Cikbutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cikbutton.Click
        Panel4.Visible = False
        a12 = 0
        a13 = 0
    End Sub
    ''' <summary>
    ''' Picks the columns to search for each view: Mahal2 searches columns 2, 3 and 4, Tarifler only
    ''' column 2, and every other view columns 2 and 3. The sixth argument is always 1.
    ''' </summary>
    Private Sub Bulbutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bulbutton.Click

        If Mahal2.Enabled = False Then

            Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, {2, 3, 4})

        ElseIf Tarifler.Enabled = False Then

            Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, {2})

        Else

            Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, {2, 3})

        End If
    End Sub
    ''' <summary>
    ''' Replace takes a two-element array for each view. For Mahal2 the pair is {4, 4}, while
    ''' Bulbutton_Click searches {2, 3, 4} in the same view.
    ''' </summary>
    Private Sub Degisbutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Degisbutton.Click
        If Mahal2.Enabled = False Then
            Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, {4, 4})
        ElseIf Tarifler.Enabled = False Then

            Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, {2, 2})

        Else

            Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, {2, 3})
        End If
    End Sub
    ''' <summary>
    ''' Any change to Ayricheck clears a12 and a13, the same reset that Cikbutton_Click performs.
    ''' </summary>
    Private Sub Ayricheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ayricheck.CheckedChanged
        a12 = 0
        a13 = 0
    End Sub

    ''' <summary>
    ''' Forwards the menu click to Calismakitap_Click, passing the same sender and event arguments.
    ''' </summary>
    Private Sub CalismaKitaplariMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CalismaKitaplariMenu.Click
        Calismakitap_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Forwards the menu click to Anasayfa_Click, passing the same sender and event arguments.
    ''' </summary>
    Private Sub AnaSayfaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AnaSayfaMenu.Click
        Anasayfa_Click(sender, e)


    End Sub
    ''' <summary>
    ''' Cuts selected cells inside the column range of the active view, then runs that view's
    ''' follow-up routine. Views missing from this chain, such as Pursantaj, the comparison views
    ''' and the oranla views, get no cut at all.
    ''' </summary>
    Private Sub KesMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KesMenu.Click

        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then


            ' Metraj views cut within columns 1 to 8 across all data rows. Saydirmetkes,
            ' Metraj_hesap and Metraj_topla then run in that order after the cut, so they all see
            ' the changed cells.
            Yazı_kes(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Call Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Call Metraj_topla(AxMSFlexGrid1)

        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then

            Yazı_kes(AxMSFlexGrid1, 5, 6, 1, AxMSFlexGrid1.Rows - 1)
            Call Keshesap(AxMSFlexGrid1, False)

        ElseIf Mahal1.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 3, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 3})

        ElseIf Mahal2.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 4, 4, 1, AxMSFlexGrid1.Rows - 1)

            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {3, 4})

        ElseIf Mahal3.Enabled = False Then


            ' In Mahal3, row 1 goes to Yazı_kesm3. Any other row uses Yazı_kes over rows starting
            ' at 2, so row 1 never passes through Yazı_kes here.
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
    Private Sub KopyalaMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KopyalaMenu.Click

        ' Copy has no per-view ranges. Only Mahal3 with the cursor on row 1 uses Yazı_kopyalam3;
        ' every other case uses Yazı_kopyala.
        If Mahal3.Enabled = False And AxMSFlexGrid1.Row = 1 Then
            Yazı_kopyalam3(AxMSFlexGrid1)
        Else

            Yazı_kopyala(AxMSFlexGrid1)

        End If

    End Sub
    ''' <summary>
    ''' Paste uses the same column ranges and follow-up routines as KesMenu_Click. It also adds
    ''' Yazı_temiz for the icmal views and covers the three oranla views.
    ''' </summary>
    Private Sub YapistirMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles YapistirMenu.Click

        With AxMSFlexGrid1
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then


                Yazı_yapis(AxMSFlexGrid1, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Call Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)

            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then

                Yazı_yapis(AxMSFlexGrid1, 5, 6, 1, .Rows - 1)
                Yazı_temiz(AxMSFlexGrid1)
                Call Keshesap(AxMSFlexGrid1, False)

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

                ' Among the oranla views, Genele pastes only column 5 and Islere columns 5 to 7,
                ' while Grubu uses Yazı_yapisihal on column 5. Each one is followed by its own
                ' Hesapihal routine.
                Yazı_yapis(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)

                Call Hesapihal(AxMSFlexGrid1)


            ElseIf IslereOranlaBulMenu.Enabled = False Then

                Yazı_yapis(AxMSFlexGrid1, 5, 7, 1, .Rows - 1)

                Call Hesapihalbrans(AxMSFlexGrid1)



            ElseIf GrubuOraniylaBulMenuI.Enabled = False Then

                Yazı_yapisihal(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)

                Call Hesapihalisgrub(AxMSFlexGrid1)


            End If


        End With


    End Sub
    ''' <summary>
    ''' Pastes Excel data through AxMSFlexGrid2 into AxMSFlexGrid1. It uses the same per-view ranges
    ''' and follow-up calls as YapistirMenu_Click, except that Mahal3 has no branch here.
    ''' </summary>
    Private Sub ExelYapistirMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExelYapistirMenu.Click


        With AxMSFlexGrid1


            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then


                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Call Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)
                ' After the metraj recalculation, each selected row whose trimmed column-2 text is
                ' longer than 8 characters gets a space inserted at index 8. The shared sb builder
                ' is cleared for every row. Example: "ABCDEFGHIJ" becomes "ABCDEFGH IJ", while
                ' text of 8 characters or fewer is left as it is. The loop runs only when Row is
                ' not greater than RowSel.
                For i As Integer = .Row To .RowSel

                    If Trim(.get_TextMatrix(i, 2)).Length > 8 Then
                        sb.Clear()
                        sb.Append(Trim(.get_TextMatrix(i, 2)))

                        sb.Insert(8, " ", 1)
                        .set_TextMatrix(i, 2, sb.ToString())
                    End If
                Next

            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then

                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 6, 1, .Rows - 1)
                Yazı_temiz(AxMSFlexGrid1)
                Call Keshesap(AxMSFlexGrid1, False)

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

                Call Hesapihal(AxMSFlexGrid1)


            ElseIf IslereOranlaBulMenu.Enabled = False Then

                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 7, 1, .Rows - 1)

                Call Hesapihalbrans(AxMSFlexGrid1)


            ElseIf GrubuOraniylaBulMenuI.Enabled = False Then

                Yapisexelihal(AxMSFlexGrid1, AxMSFlexGrid2, 5, 5, 1, .Rows - 1)

                Call Hesapihalisgrub(AxMSFlexGrid1)


            End If
        End With
    End Sub
    ''' <summary>
    ''' Clears cell contents using the same per-view ranges. Mahal3 uses Yazı_silmah3 starting from
    ''' row 1 instead of treating row 1 separately, and GrubuOraniylaBulMenuI uses Yazı_silihal.
    ''' </summary>
    Private Sub SilMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SilMenu.Click


        With AxMSFlexGrid1
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Call Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Call Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 5, 6, 1, .Rows - 1)

                Call Keshesap(AxMSFlexGrid1, False)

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

                Call Hesapihal(AxMSFlexGrid1)


            ElseIf IslereOranlaBulMenu.Enabled = False Then

                Yazı_sil(AxMSFlexGrid1, 5, 7, 1, .Rows - 1)

                Call Hesapihalbrans(AxMSFlexGrid1)


            ElseIf GrubuOraniylaBulMenuI.Enabled = False Then

                Yazı_silihal(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)

                Call Hesapihalisgrub(AxMSFlexGrid1)


            End If
        End With
    End Sub
    ''' <summary>
    ''' Only Mahal1 (argument 3) and the metraj views (argument 11) delete a row, and the metraj
    ''' views then rerun Metraj_topla. Any other view does nothing.
    ''' </summary>
    Private Sub TekSatirsilMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TekSatirsilMenu.Click
        If Mahal1.Enabled = False Then
            Call Sat_silmek(AxMSFlexGrid1, 3)
        Else
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
                Call Sat_silmek(AxMSFlexGrid1, 11)
                Call Metraj_topla(AxMSFlexGrid1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Unlike single-row delete, every view other than Mahal1 falls through to 11, not only the
    ''' metraj views.
    ''' </summary>
    Private Sub TumBosSatirlarMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TumBosSatirlarMenu.Click
        If Mahal1.Enabled = False Then
            Call Sat_silmekbos(AxMSFlexGrid1, 3)
        Else

            Call Sat_silmekbos(AxMSFlexGrid1, 11)
        End If
    End Sub
    ''' <summary>
    ''' Inserts one row. Mahal1 passes 3 and every other view passes 11, the same split that
    ''' TumBosSatirlarMenu_Click uses.
    ''' </summary>
    Private Sub TekSatirekleMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TekSatirekleMenu.Click
        If Mahal1.Enabled = False Then
            Call Sat_ekle(AxMSFlexGrid1, 3)
        Else
            Call Sat_ekle(AxMSFlexGrid1, 11)
        End If
    End Sub
    ''' <summary>
    ''' Inserts several rows with the same 3/11 split, passing 10 as the last argument.
    ''' </summary>
    Private Sub Satirekle10Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Satirekle10Menu.Click
        If Mahal1.Enabled = False Then
            Call Sat_ekle10(AxMSFlexGrid1, 3, 10)
        Else
            Call Sat_ekle10(AxMSFlexGrid1, 11, 10)
        End If

    End Sub
    ''' <summary>
    ''' Same as Satirekle10Menu_Click except that the last argument is 20.
    ''' </summary>
    Private Sub Satirekle100Menu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Satirekle100Menu.Click
        If Mahal1.Enabled = False Then
            Call Sat_ekle10(AxMSFlexGrid1, 3, 20)
        Else
            Call Sat_ekle10(AxMSFlexGrid1, 11, 20)
        End If
    End Sub
    ''' <summary>
    ''' Copies rows within the active view's column range and passes the shared artimiki through.
    ''' The metraj, icmal and Mahal1/Mahal2 views then run their follow-up routines.
    ''' </summary>
    Private Sub SatirKopyalaMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SatirKopyalaMenu.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then

            Satirkopyala(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Call Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Call Metraj_topla(AxMSFlexGrid1)


        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then

            Satirkopyala(AxMSFlexGrid1, 5, 6, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Call Keshesap(AxMSFlexGrid1, False)

        ElseIf Mahal1.Enabled = False Then

            Satirkopyala(AxMSFlexGrid1, 1, 3, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox5, {2, 3})


        ElseIf Mahal2.Enabled = False Then

            Satirkopyala(AxMSFlexGrid1, 4, 4, 1, AxMSFlexGrid1.Rows - 1, artimiki)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox5, {3, 4})


        ElseIf Mahal3.Enabled = False Then


            ' The Mahal3 copy starts at row 2 and is not followed by any recalculation call.
            Satirkopyala(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1, 2, AxMSFlexGrid1.Rows - 1, artimiki)


        End If

    End Sub

    ''' <summary>
    ''' Passes Hep_sec a number chosen per view. Metraj and comparison views get 11, icmal views 7,
    ''' Pursantaj 5, Mahal1 3, Mahal2 4 and Tarifler 2. Mahal3 and the oranla views get Cols - 1.
    ''' </summary>
    Private Sub HepsiniSecMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HepsiniSecMenu.Click

        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            Call Hep_sec(AxMSFlexGrid1, 11)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False _
            Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False _
            Then
            Call Hep_sec(AxMSFlexGrid1, 7)
        ElseIf Pursantaj.Enabled = False Then
            Call Hep_sec(AxMSFlexGrid1, 5)
        ElseIf Mahal1.Enabled = False Then
            Call Hep_sec(AxMSFlexGrid1, 3)
        ElseIf Mahal2.Enabled = False Then
            Call Hep_sec(AxMSFlexGrid1, 4)
        ElseIf Mahal3.Enabled = False Then
            Call Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
        ElseIf Tarifler.Enabled = False Then
            Call Hep_sec(AxMSFlexGrid1, 2)
        ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            Call Hep_sec(AxMSFlexGrid1, 11)
        ElseIf GeneleOranlaBulMenu.Enabled = False Or IslereOranlaBulMenu.Enabled = False Or GrubuOraniylaBulMenuI.Enabled = False Then
            Call Hep_sec(AxMSFlexGrid1, AxMSFlexGrid1.Cols - 1)
        End If

    End Sub


End Class
