' Fills, guards and dispatches the work views of the quantity take-off form. Aktarma_C appends
' rows to the shared grid from up to four random-access job files, reading four records for each
' row. The context menu and main menu handlers treat whichever view item is currently disabled as
' the marker of the active view, and enable or disable editing commands to match. The context
' items then forward to the main-menu click handlers. KaydetMenu_Click uses the same disabled-item
' test to choose which save routines run, and VerileriAktarMenu_Click resets the transfer panel
' and lists job folders into Combo.
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the contents of up to four job files to AxMSFlexGrid1, one grid row per four
    ''' records, starting at the row after the current value of the shared counter kze. kze is not
    ''' reset here, so the caller decides where rows start, and afterwards it holds the last row
    ''' written. Example: with kze = 10, a first file of 8 records fills rows 11 and 12 in columns 1
    ''' to 4.
    ''' </summary>
    Sub Aktarma_C()
        Dim bircins As Integer
        Dim devir1, devir2, devir3, devir4 As String
        devir1 = "" : devir2 = "" : devir3 = "" : devir4 = "" 'Değer "Empty" olduğu için bunlar boşaltılıyor.

        ' In "KULLANICI" mode Agbag is called first, and the method stops unless Agbag leaves
        ' bagyokdevam True. In any other mode this check is not made.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = True Then
            Else
                Exit Sub
            End If
        End If
 
        ' From here on, any runtime error is skipped and execution continues with the next
        ' statement, so a failure in one file section does not stop the remaining sections from
        ' loading.
        On Error Resume Next

        ' Local alias of the form's grid. Setting it to Nothing at the end clears only this
        ' reference, not the grid itself.
        Dim Yenigrid As AxMSFlexGridLib.AxMSFlexGrid = AxMSFlexGrid1

        Dim dosya1, dosya2, dosya3, dosya4 As String

        ' When Mukayeseli is visible, each of the four files is taken in its "muk" variant if that
        ' file exists in the job folder, and the plain name is used otherwise. Each file is
        ' checked separately, so the chosen set can mix variants.
        If Mukayeseli.Visible = True Then
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metisinsmuk.met") <> "" Then
                dosya1 = "metisinsmuk.met"
            Else
                dosya1 = "metisins.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "demgoninsmuk.met") <> "" Then
                dosya2 = "demgoninsmuk.met"
            Else
                dosya2 = "demgonins.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1kesinsmuk.met") <> "" Then
                dosya3 = "ek1kesinsmuk.met"
            Else
                dosya3 = "ek1kesins.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek2kesinsmuk.met") <> "" Then
                dosya4 = "ek2kesinsmuk.met"
            Else
                dosya4 = "ek2kesins.met"
            End If
        Else
            ' Outside the Mukayeseli view only the plain file names are used.
            dosya1 = "metisins.met"
            dosya2 = "demgonins.met"
            dosya3 = "ek1kesins.met"
            dosya4 = "ek2kesins.met"
        End If

        'kesin metraj
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya1) <> "" Then
            ' A file that Dir does not find is skipped silently. Each file is opened in Random
            ' mode with 1500-byte records under its own file number (8, 9, 71, 73) and is closed
            ' before the next section opens its file.
            FileOpen(8, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya1, OpenMode.Random, OpenAccess.Read, , 1500)
            ' EOF is tested only once per group of four records. Each pass reads record numbers
            ' bircins+1 to bircins+4 into columns 1 to 4 of a new row. bircins starts at 0 because
            ' that is the default for an Integer local.
            Do While Not EOF(8)
                bircins = bircins + 1
                kze += 1
                FileGet(8, devir1, bircins)
                Yenigrid.set_TextMatrix(kze, 1, devir1)
                bircins = bircins + 1
                FileGet(8, devir2, bircins)
                Yenigrid.set_TextMatrix(kze, 2, devir2)
                bircins = bircins + 1
                FileGet(8, devir3, bircins)
                Yenigrid.set_TextMatrix(kze, 3, devir3)
                bircins = bircins + 1
                FileGet(8, devir4, bircins)
                Yenigrid.set_TextMatrix(kze, 4, devir4)
            Loop
            FileClose(8)
        End If

        'demirbaş
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya2) <> "" Then
            FileOpen(9, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya2, OpenMode.Random, OpenAccess.Read, , 1500)
            ' Record numbering restarts at 1 for this file while kze keeps counting, so these rows
            ' go directly below the rows of the previous file. Example: if the first file ended at
            ' row 12, this file starts at row 13.
            devir1 = "" : devir2 = "" : devir3 = "" : devir4 = "" : bircins = 0
            Do While Not EOF(9)
                bircins = bircins + 1
                kze += 1
                FileGet(9, devir1, bircins)
                Yenigrid.set_TextMatrix(kze, 1, devir1)
                bircins = bircins + 1
                FileGet(9, devir2, bircins)
                Yenigrid.set_TextMatrix(kze, 2, devir2)
                bircins = bircins + 1
                FileGet(9, devir3, bircins)
                Yenigrid.set_TextMatrix(kze, 3, devir3)
                bircins = bircins + 1
                FileGet(9, devir4, bircins)
                Yenigrid.set_TextMatrix(kze, 4, devir4)
            Loop
            FileClose(9)
        End If

        'ek1
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya3) <> "" Then
            FileOpen(71, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya3, OpenMode.Random, OpenAccess.Read, , 1500)
            ' Same reset as for the second file: record numbers start again from 1, and rows
            ' continue after the last one written.
            devir1 = "" : devir2 = "" : devir3 = "" : devir4 = "" : bircins = 0
            Do While Not EOF(71)
                bircins = bircins + 1
                kze += 1
                FileGet(71, devir1, bircins)
                Yenigrid.set_TextMatrix(kze, 1, devir1)
                bircins = bircins + 1
                FileGet(71, devir2, bircins)
                Yenigrid.set_TextMatrix(kze, 2, devir2)
                bircins = bircins + 1
                FileGet(71, devir3, bircins)
                Yenigrid.set_TextMatrix(kze, 3, devir3)
                bircins = bircins + 1
                FileGet(71, devir4, bircins)
                Yenigrid.set_TextMatrix(kze, 4, devir4)
            Loop
            FileClose(71)
        End If

        'ek2
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya4) <> "" Then
            FileOpen(73, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya4, OpenMode.Random, OpenAccess.Read, , 1500)
            ' Same reset again for the last file, so its rows follow those of the first three
            ' files.
            devir1 = "" : devir2 = "" : devir3 = "" : devir4 = "" : bircins = 0
            Do While Not EOF(73)
                bircins = bircins + 1
                kze += 1
                FileGet(73, devir1, bircins)
                Yenigrid.set_TextMatrix(kze, 1, devir1)
                bircins = bircins + 1
                FileGet(73, devir2, bircins)
                Yenigrid.set_TextMatrix(kze, 2, devir2)
                bircins = bircins + 1
                FileGet(73, devir3, bircins)
                Yenigrid.set_TextMatrix(kze, 3, devir3)
                bircins = bircins + 1
                FileGet(73, devir4, bircins)
                Yenigrid.set_TextMatrix(kze, 4, devir4)
            Loop
            FileClose(73)
        End If
        Yenigrid = Nothing

    End Sub

    ''' <summary>
    ''' Runs each time the context menu opens and sets all eleven command items from the first view
    ''' case that matches. The tests run in order, so an earlier case wins. When no case matches,
    ''' the items keep whatever state they had before.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        On Error Resume Next
        ' Take-off views: every command is available, including adding positions and profiles.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Demirmetraj.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = True
            Menusil.Enabled = True
            Menusatirsil.Enabled = True
            Menusatirekle.Enabled = True
            Menusatirkopyala.Enabled = True
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = True
            Menuprofilekle.Enabled = True
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = True
            Menusil.Enabled = True
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = True
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = False
            Menuprofilekle.Enabled = False
        ElseIf Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = False
            Menuyapistir.Enabled = False
            Menuexelyapis.Enabled = False
            Menusil.Enabled = False
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = False
            Menuprofilekle.Enabled = False
        ElseIf Mahal1.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = True
            Menusil.Enabled = True
            Menusatirsil.Enabled = True
            Menusatirekle.Enabled = True
            Menusatirkopyala.Enabled = True
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = False
            Menuprofilekle.Enabled = False
        ElseIf Mahal2.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = True
            Menusil.Enabled = True
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = True
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = False
            Menuprofilekle.Enabled = False
        ElseIf Mahal3.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = False
            Menusil.Enabled = True
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = False
            Menuprofilekle.Enabled = False
        ElseIf Tarifler.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = True
            Menusil.Enabled = True
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = False
            Menuprofilekle.Enabled = False
        ElseIf NakliyeHes.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = False
            Menusil.Enabled = True
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = False
            Menupozekle.Enabled = True
            Menuprofilekle.Enabled = False
        ElseIf GeneleOranlaMenu.Enabled = False Or IslereOranlaMenu.Enabled = False Or GrubuOraniylaBulMenu.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = False
            Menuyapistir.Enabled = True
            Menuexelyapis.Enabled = True
            Menusil.Enabled = True
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = False
            Menuprofilekle.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each context item forwards to the main-menu handler for the same command, passing sender and
    ''' e unchanged, so the command logic lives in one place.
    ''' </summary>
    Private Sub Menukes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menukes.Click
        KesMenu_Click(sender, e)
    End Sub

    Private Sub Menukopyala_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menukopyala.Click
        KopyalaMenu_Click(sender, e)
    End Sub

    Private Sub Menuyapistir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menuyapistir.Click
        YapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menuexelyapis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menuexelyapis.Click
        ExelYapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menusil_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menusil.Click
        SilMenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The single-row, empty-row and 10- or 100-row items forward in the same way as the items
    ''' above.
    ''' </summary>
    Private Sub Menuteksatir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menuteksatir.Click
        TekSatirsilMenu_Click(sender, e)
    End Sub
    Private Sub Menutumbossatir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menutumbossatir.Click
        TumBosSatirlarMenu_Click(sender, e)
    End Sub
    Private Sub Menuekleteksatir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menuekleteksatir.Click
        TekSatirekleMenu_Click(sender, e)
    End Sub
    Private Sub Menuekle10satir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menuekle10satir.Click
        Satirekle10Menu_Click(sender, e)
    End Sub
    Private Sub Menuekle100satir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menuekle100satir.Click
        Satirekle100Menu_Click(sender, e)
    End Sub
    Private Sub Menusatirkopyala_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menusatirkopyala.Click
        SatirKopyalaMenu_Click(sender, e)
    End Sub
    Private Sub Menuhepsinisec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menuhepsinisec.Click
        HepsiniSecMenu_Click(sender, e)
    End Sub
    Private Sub Menupozekle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menupozekle.Click
        PozEkleMenu_Click(sender, e)
    End Sub
    Private Sub Menuprofilekle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menuprofilekle.Click
        Profileklemenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Runs when the menu strip is clicked. It first re-enables the dropdown items of every
    ''' top-level menu that comes before the one whose text is "İhale Bedeli Bulma". The loop stops
    ''' at that menu, so its items and those of any later menu keep their current state. It then
    ''' disables whatever the active view does not support, so states set for an earlier view do not
    ''' carry over for the reset items.
    ''' </summary>
    Private Sub MenuStrip1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuStrip1.Click
        On Error Resume Next
        Dim menu As System.Windows.Forms.ToolStripMenuItem
        For Each menu In MenuStrip1.Items
            If menu.ToString = "İhale Bedeli Bulma" Then
                Exit For
            Else
                For i As Integer = 0 To menu.DropDownItems.Count - 1
                    menu.DropDownItems.Item(i).Enabled = True
                Next
            End If
        Next
        ' Cases are tested in order and the first match wins. Each case only lists items to turn
        ' off, because the loop above has already turned them on.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Demirmetraj.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
            PursantajOranMenu.Enabled = False
            PozNGizleMenu.Enabled = False
            GenPursantajGizMenu.Enabled = False
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            SatirSilMenu.Enabled = False
            SatirEkleMenu.Enabled = False
            PozEkleMenu.Enabled = False
            Profileklemenu.Enabled = False
            HatalariDuzeltMenu.Enabled = False
            PozlariSiralaMenu.Enabled = False
            PursantajOranMenu.Enabled = False
            GenPursantajGizMenu.Enabled = False
        ElseIf Pursantaj.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Then
            KesMenu.Enabled = False
            YapistirMenu.Enabled = False
            ExelYapistirMenu.Enabled = False
            SilMenu.Enabled = False
            SatirSilMenu.Enabled = False
            SatirEkleMenu.Enabled = False
            SatirKopyalaMenu.Enabled = False
            PozEkleMenu.Enabled = False
            Profileklemenu.Enabled = False
            HatalariDuzeltMenu.Enabled = False
            PozlariSiralaMenu.Enabled = False
            ' Inside the read-only group, Pursantaj alone keeps the percentage and hide items.
            ' Goturubedelicmal and Teklificmal lose the two percentage items, and the two
            ' comparison views also lose PozNGizleMenu.
            If Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
                GenPursantajGizMenu.Enabled = False
                PursantajOranMenu.Enabled = False
            End If
            If Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
                PozNGizleMenu.Enabled = False
                GenPursantajGizMenu.Enabled = False
                PursantajOranMenu.Enabled = False
            End If
        ElseIf Mahal1.Enabled = False Then
            PozEkleMenu.Enabled = False
            Profileklemenu.Enabled = False
            HatalariDuzeltMenu.Enabled = False
            PozlariSiralaMenu.Enabled = False
            PursantajOranMenu.Enabled = False
            PozNGizleMenu.Enabled = False
            GenPursantajGizMenu.Enabled = False
        ElseIf Mahal2.Enabled = False Then
            SatirSilMenu.Enabled = False
            SatirEkleMenu.Enabled = False
            PozEkleMenu.Enabled = False
            Profileklemenu.Enabled = False
            HatalariDuzeltMenu.Enabled = False
            PozlariSiralaMenu.Enabled = False
            PursantajOranMenu.Enabled = False
            GenPursantajGizMenu.Enabled = False
        ElseIf Mahal3.Enabled = False Or Tarifler.Enabled = False Then
            SatirSilMenu.Enabled = False
            SatirEkleMenu.Enabled = False
            SatirKopyalaMenu.Enabled = False
            PozEkleMenu.Enabled = False
            Profileklemenu.Enabled = False
            HatalariDuzeltMenu.Enabled = False
            PozlariSiralaMenu.Enabled = False
            PursantajOranMenu.Enabled = False
            GenPursantajGizMenu.Enabled = False
            ' Tarifler keeps Excel paste, while Mahal3 loses it.
            If Mahal3.Enabled = False Then ExelYapistirMenu.Enabled = False
        ElseIf GeneleOranlaMenu.Enabled = False Or IslereOranlaMenu.Enabled = False Or GrubuOraniylaBulMenu.Enabled = False Then
            KesMenu.Enabled = False
            SatirSilMenu.Enabled = False
            SatirEkleMenu.Enabled = False
            SatirKopyalaMenu.Enabled = False
            PozEkleMenu.Enabled = False
            Profileklemenu.Enabled = False
            HatalariDuzeltMenu.Enabled = False
            PozlariSiralaMenu.Enabled = False
            PozNGizleMenu.Enabled = False
            GenPursantajGizMenu.Enabled = False
            PursantajOranMenu.Enabled = False
        ElseIf NakliyeHes.Enabled = False Then
            SatirSilMenu.Enabled = False
            SatirEkleMenu.Enabled = False
            SatirKopyalaMenu.Enabled = False
            Profileklemenu.Enabled = False
            HatalariDuzeltMenu.Enabled = False
            PozlariSiralaMenu.Enabled = False
            PursantajOranMenu.Enabled = False
            GenPursantajGizMenu.Enabled = False
            ExelYapistirMenu.Enabled = False
            HepsiniSecMenu.Enabled = False
            PozNGizleMenu.Enabled = False
        Else
            ' When no view item is disabled, the whole top-level menus from DuzenMenu to BulMenu
            ' are disabled instead of single items.
            DuzenMenu.Enabled = False
            AraclarMenu.Enabled = False
            GorunumMenu.Enabled = False
            KaydetMenu.Enabled = False
            OnizlemeMenu.Enabled = False
            YazdirMenu.Enabled = False
            BulMenu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Each test is a separate If rather than ElseIf, so every view item found disabled has its
    ''' save routine run, in the order listed. With none disabled, nothing is saved. Example: if
    ''' only Mahal2 is disabled, only Kaydet_mahal2 runs.
    ''' </summary>
    Private Sub KaydetMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KaydetMenu.Click
        If Metraj.Enabled = False Then
            Kaydet_metraj()
        End If
        If Metrajicmali.Enabled = False Then
            Kaydet_Kesif()
        End If
        If Metrajicmalbir.Enabled = False Then
            Kaydet2_Kesif()
        End If
        If Mahal1.Enabled = False Then
            Kaydet_mahal()
        End If
        If Mahal2.Enabled = False Then
            Kaydet_mahal2()
        End If
        If Mahal3.Enabled = False Then
            Kaydet_mahal3()
        End If
        If Metrajform.Enabled = False Then
            Kaydet_form()
        End If
        If Demirmetraj.Enabled = False Then
            Kaydet_demir()
        End If
        If Tarifler.Enabled = False Then
            Kaydet_tarif()
        End If
        If Ekmetraj1.Enabled = False Then
            Kaydet_ekmetraj1()
        End If
        If Ekmetraj2.Enabled = False Then
            Kaydet_ekmetraj2()
        End If
        If Mukayeseli.Enabled = False Then
            Kaydet_mukinskes()
        End If
        If Birimfiyatmukayeseli.Enabled = False Then
            Kaydet_mukinskesbirim()
        End If
        If GeneleOranlaMenu.Enabled = False Then
            Kaydet_ihal()
        End If
        If IslereOranlaMenu.Enabled = False Then
            Kaydet_ihalbrans()
        End If
        If GrubuOraniylaBulMenu.Enabled = False Then
            Kaydet_ihalisgrub()
        End If
        If NakliyeHes.Enabled = False Then
            Kaydet_naklihesap()
        End If
    End Sub

    ''' <summary>
    ''' Prepares the data transfer screen. It hides panel1, panel2 and Panel5, moves Panel3 and
    ''' TreeView1 to fixed vertical positions and shows them, and empties Combo, the tree and the
    ''' twelve check boxes, so each opening starts from a blank state. It then fills Combo with the
    ''' job folders and adds one root node to the tree.
    ''' </summary>
    Private Sub VerileriAktarMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerileriAktarMenu.Click

        Try
            panel1.Visible = False
            panel2.Visible = False
            Panel5.Visible = False
            Panel3.Top = 98
            TreeView1.Top = 431
            Panel3.Visible = True
            TreeView1.Visible = True
            Combo.Items.Clear()
            TreeView1.Nodes.Clear()
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
            CheckBox8.Checked = False
            CheckBox9.Checked = False
            CheckBox10.Checked = False
            CheckBox11.Checked = False
            CheckBox12.Checked = False

            ' Agbag runs in "KULLANICI" mode. The listing below goes ahead whatever value
            ' bagyokdevam holds afterwards.
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
            End If

            Dim dosyayolu As String
            ' Dir with FileAttribute.Directory returns plain files and the "." and ".." entries as
            ' well as folders; only the folders are added.
            dosyayolu = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & "\", FileAttribute.Directory)
            Do While dosyayolu <> ""
                ' Names are trimmed before they are added, and they appear in the order Dir
                ' returns them.
                If dosyayolu <> "." AndAlso dosyayolu <> ".." AndAlso (GetAttr(galrotiadosyayolu & "\Galrotia Dosyalar\" & "\" & dosyayolu) And vbDirectory) = vbDirectory Then Combo.Items.Add(Trim(dosyayolu))
                dosyayolu = Dir()
            Loop

            ' The root node is added here without any children.
            TreeView1.Nodes.Add("İş Dosyaları")

        Catch hata As Exception
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try

    End Sub
End Class
