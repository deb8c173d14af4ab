' Saves and loads the form's grid contents for several views, and sets which menu items are usable
' in each. The menu and save code picks its branch by checking which view item (Metraj,
' Mukayeseli, Mahal1 and others) is disabled; in the ElseIf chains the first match in the listed
' order wins. The Kaydet_ methods write the grid area from row 1, column 1 to the last cell as one
' quoted clip string. They write it to a file in the folder built from galrotiadosyayolu,
' DosyaAdlari and isinadi, then reset galrotiadosyayolu to galrotiadosya1. Aktarma_C works the
' other way: it reads four-record groups from random-access files and appends them as grid rows
' after the shared counter kze. The context menu items forward to the main menu handlers, so both
' menus run the same code.
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When bagyokdevam is set, first rewrites icsonins.met with record 31 replaced by a total
    ''' taken from the grid. Then, in every case, writes the grid clip to mukayeseris.met.
    ''' </summary>
    Public Sub Kaydet_mukinskes()
        ' A Baglantinasil result below 3 stops the save before any file is touched; every Kaydet_
        ' method in this file uses the same gate.
        If Baglantinasil() < 3 Then Exit Sub
        ' From here on any failure is skipped silently and the save carries on. The copy replaces
        ' the original only when no step since the files were opened failed.
        On Error Resume Next
        ' Crttoplam starts at 0 on each call, so record 31 holds only this call's total.
        Dim Crttoplam As Double

        If bagyokdevam = True Then
            Err.Clear()
            ' Both files use 200-byte records, so record n sits at the same offset in each and the
            ' work copy icsonins1.met keeps the layout of the file it replaces.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            ' The loop runs exactly 50 times, covering records 1 to 50, however long the source
            ' file is.
            kayitno = 1
            Do
                Karsilasma = " "
                ' Karsilasma is reset to a single space before each read. Once EOF(23) reports the
                ' end, the remaining records up to 50 are therefore written as a single space
                ' rather than as a repeat of the last record read.
                If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                ' Record 31 is not copied from the source but recomputed from the grid.
                If kayitno = 31 Then
                    For K = 1 To AxMSFlexGrid1.Rows - 1
                        ' A row counts only when column 4 is empty, column 2 is not and column 9
                        ' is numeric; row 0 is never checked. Example: two such rows with column 9
                        ' values 10 and 2.5, plus a row with text in column 4, give Crttoplam
                        ' 12.5.
                        If Trim(AxMSFlexGrid1.get_TextMatrix(K, 4)) = "" And Trim(AxMSFlexGrid1.get_TextMatrix(K, 2)) <> "" And IsNumeric(AxMSFlexGrid1.get_TextMatrix(K, 9)) = True Then Crttoplam = Crttoplam + AxMSFlexGrid1.get_TextMatrix(K, 9)
                    Next
                    ' The total is stored as text from Double.ToString, which formats with the
                    ' current culture.
                    FilePut(24, Crttoplam.ToString, kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            ' Both files must be closed before the copy replaces the original in one step, which
            ' leaves the original in place if the replacement fails.
            FileClose(23)
            FileClose(24)
            If Err.Number = 0 Then
                System.IO.File.Replace(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", Nothing)
            End If
        End If

        ' Output mode recreates mukayeseris.met, so its old contents are replaced, not appended
        ' to.
        FileOpen(95, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseris.met", OpenMode.Output, OpenAccess.Write)
        AxMSFlexGrid1.Col = 1
        AxMSFlexGrid1.Row = 1
        ' Selecting from row 1, column 1 to the last row and column makes Clip return every cell
        ' except row 0 and column 0, tab-separated within a row. This also leaves the grid's
        ' selection changed after the save.
        AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 1
        AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
        Dim ClipData1 = AxMSFlexGrid1.Clip
        ' Write stores the whole clip as one quoted string, so it must be read back as a single
        ' field.
        Write(95, ClipData1)
        FileClose(95)
        ' Every save method ends by resetting galrotiadosyayolu to galrotiadosya1.
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Runs the same clip save as the end of Kaydet_mukinskes, into mukayeserisbirim.met, with no
    ''' record-31 step; KaydetMenu_Click calls it when Birimfiyatmukayeseli is disabled.
    ''' </summary>
    Public Sub Kaydet_mukinskesbirim()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next

        FileOpen(51, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeserisbirim.met", OpenMode.Output, OpenAccess.Write)
        AxMSFlexGrid1.Col = 1
        AxMSFlexGrid1.Row = 1
        AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 1
        AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
        Dim ClipData1 = AxMSFlexGrid1.Clip
        Write(51, ClipData1)
        FileClose(51)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Clip save into ihalris.met, called when GeneleOranlaBulMenu is disabled.
    ''' </summary>
    Public Sub Kaydet_ihal()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        FileOpen(132, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalris.met", OpenMode.Output, OpenAccess.Write)
        AxMSFlexGrid1.Col = 1
        AxMSFlexGrid1.Row = 1
        AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 1
        AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
        Dim ClipData1 = AxMSFlexGrid1.Clip
        Write(132, ClipData1)
        FileClose(132)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Clip save into ihalbransris.met, called when IslereOranlaBulMenu is disabled.
    ''' </summary>
    Public Sub Kaydet_ihalbrans()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        FileOpen(133, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalbransris.met", OpenMode.Output, OpenAccess.Write)
        AxMSFlexGrid1.Col = 1
        AxMSFlexGrid1.Row = 1
        AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 1
        AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
        Dim ClipData1 = AxMSFlexGrid1.Clip
        Write(133, ClipData1)
        FileClose(133)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Clip save into ihalisgrubris.met, called when GrubuOraniylaBulMenu is disabled.
    ''' </summary>
    Public Sub Kaydet_ihalisgrub()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        FileOpen(134, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalisgrubris.met", OpenMode.Output, OpenAccess.Write)
        AxMSFlexGrid1.Col = 1
        AxMSFlexGrid1.Row = 1
        AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 1
        AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
        Dim ClipData1 = AxMSFlexGrid1.Clip
        Write(134, ClipData1)
        FileClose(134)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Loads grid columns 1 to 4 from up to two random-access files with 1500-byte records. kze is
    ''' only incremented here, so the new rows start right after whatever value it held before the
    ''' call.
    ''' </summary>
    Public Sub Aktarma_C()
        Dim Metin1 As String = ""
        Dim Metin2 As String = ""
        Dim Metin3 As String = ""
        Dim Metin4 As String = ""
        ' For the KULLANICI setting, Agbag runs first, and a false bagyokdevam ends the load
        ' before any file is read.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If

        On Error Resume Next
        Dim kayitno As Integer
        Dim C As String
        Dim D As String
        ' When Mukayeseli is visible, each of the two files independently uses its muk.met variant
        ' if that exists, otherwise the plain file.
        If Mukayeseli.Visible = True Then
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metisrismuk.met", FileAttribute.Normal) <> "" Then
                C = "metisrismuk.met"
            Else
                C = "metisris.met"
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1kesrismuk.met", FileAttribute.Normal) <> "" Then
                D = "ek1kesrismuk.met"
            Else
                D = "ek1kesris.met"
            End If
        Else
            C = "metisris.met"
            D = "ek1kesris.met"
        End If
        ' A missing file is skipped without error, leaving the grid and kze unchanged for that
        ' part.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & C, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(68, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & C, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            ' Each pass reads four consecutive records into one grid row. Example: with kze at 5,
            ' records 1 to 4 fill row 6 and records 5 to 8 fill row 7. The error and EOF tests run
            ' only before each group of four.
            Do While Err.Number = 0 AndAlso Not EOF(68)
                kayitno = kayitno + 1
                kze += 1
                FileGet(68, Metin1, kayitno)
                AxMSFlexGrid1.set_TextMatrix(kze, 1, Metin1)
                kayitno = kayitno + 1
                FileGet(68, Metin2, kayitno)
                AxMSFlexGrid1.set_TextMatrix(kze, 2, Metin2)
                kayitno = kayitno + 1
                FileGet(68, Metin3, kayitno)
                AxMSFlexGrid1.set_TextMatrix(kze, 3, Metin3)
                kayitno = kayitno + 1
                FileGet(68, Metin4, kayitno)
                AxMSFlexGrid1.set_TextMatrix(kze, 4, Metin4)
            Loop
            FileClose(68)
        End If

        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & D, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(94, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & D, OpenMode.Random, OpenAccess.Read, OpenShare.Default, 1500)
            ' Buffers are cleared and kayitno restarted so this file's record 1 opens its first
            ' row. Because kze keeps counting, these rows follow those from the first file.
            Metin1 = ""
            Metin2 = ""
            Metin3 = ""
            Metin4 = ""
            kayitno = 0
            Do While Err.Number = 0 AndAlso Not EOF(94)
                kayitno = kayitno + 1
                kze += 1
                FileGet(94, Metin1, kayitno)
                AxMSFlexGrid1.set_TextMatrix(kze, 1, Metin1)
                kayitno = kayitno + 1
                FileGet(94, Metin2, kayitno)
                AxMSFlexGrid1.set_TextMatrix(kze, 2, Metin2)
                kayitno = kayitno + 1
                FileGet(94, Metin3, kayitno)
                AxMSFlexGrid1.set_TextMatrix(kze, 3, Metin3)
                kayitno = kayitno + 1
                FileGet(94, Metin4, kayitno)
                AxMSFlexGrid1.set_TextMatrix(kze, 4, Metin4)
            Loop
            FileClose(94)
        End If
    End Sub

    ''' <summary>
    ''' Sets which context items are usable for the view whose item is disabled. The ElseIf order
    ''' decides when several are disabled; when none is, every item keeps its last state.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        On Error Resume Next
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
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
        ElseIf GeneleOranlaBulMenu.Enabled = False Or IslereOranlaBulMenu.Enabled = False Or GrubuOraniylaBulMenu.Enabled = False Then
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
    ''' Each context item passes its sender and arguments to the matching main menu handler, so both
    ''' menus share one implementation.
    ''' </summary>
    Private Sub Menukes_Click(sender As Object, e As EventArgs) Handles Menukes.Click
        Call KesMenu_Click(sender, e)
    End Sub
    Private Sub Menukopyala_Click(sender As Object, e As EventArgs) Handles Menukopyala.Click
        Call KopyalaMenu_Click(sender, e)
    End Sub
    Private Sub Menuyapistir_Click(sender As Object, e As EventArgs) Handles Menuyapistir.Click
        Call YapistirMenu_Click(sender, e)
    End Sub
    Private Sub Menuexelyapis_Click(sender As Object, e As EventArgs) Handles Menuexelyapis.Click
        Call ExelYapistirMenu_Click(sender, e)
    End Sub
    Private Sub Menusil_Click(sender As Object, e As EventArgs) Handles Menusil.Click
        Call SilMenu_Click(sender, e)
    End Sub
    Private Sub Menuteksatir_Click(sender As Object, e As EventArgs) Handles Menuteksatir.Click
        Call TekSatirsilMenu_Click(sender, e)
    End Sub
    Private Sub Menutumbossatir_Click(sender As Object, e As EventArgs) Handles Menutumbossatir.Click
        Call TumBosSatirlarMenu_Click(sender, e)
    End Sub
    Private Sub Menuekleteksatir_Click(sender As Object, e As EventArgs) Handles Menuekleteksatir.Click
        Call TekSatirekleMenu_Click(sender, e)
    End Sub
    Private Sub Menuekle10satir_Click(sender As Object, e As EventArgs) Handles Menuekle10satir.Click
        Call Satirekle10Menu_Click(sender, e)
    End Sub
    Private Sub Menuekle100satir_Click(sender As Object, e As EventArgs) Handles Menuekle100satir.Click
        Call Satirekle100Menu_Click(sender, e)
    End Sub
    Private Sub Menusatirkopyala_Click(sender As Object, e As EventArgs) Handles Menusatirkopyala.Click
        Call SatirKopyalaMenu_Click(sender, e)
    End Sub
    Private Sub Menuhepsinisec_Click(sender As Object, e As EventArgs) Handles Menuhepsinisec.Click
        Call HepsiniSecMenu_Click(sender, e)
    End Sub
    Private Sub Menupozekle_Click(sender As Object, e As EventArgs) Handles Menupozekle.Click
        Call PozEkleMenu_Click(sender, e)
    End Sub
    Private Sub Menuprofilekle_Click(sender As Object, e As EventArgs) Handles Menuprofilekle.Click
        Call Profileklemenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Recomputes the main menu state on each click: first drop-down items are switched back on,
    ''' then the ones that don't fit the current view are switched off.
    ''' </summary>
    Private Sub MenuStrip1_Click(sender As Object, e As EventArgs) Handles MenuStrip1.Click
        On Error Resume Next
        Dim i As System.Windows.Forms.ToolStripMenuItem
        ' Top-level items are walked in order. The walk stops at the item whose text equals the
        ' string below, so that item and any after it keep their drop-down states.
        For Each i In MenuStrip1.Items
            If i.ToString = "İhale Bedeli Bulma" Then Exit For
            For j = 0 To i.DropDownItems.Count - 1
                i.DropDownItems(j).Enabled = True
            Next
        Next
        ' Uses the same view tests and order as ContextMenuStrip1_Opening, but names only the
        ' items to disable, since the loop above has already enabled the rest.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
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
            ' Within this branch the two sub-tests add disables for particular views, and both can
            ' apply.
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
            If Mahal3.Enabled = False Then
                ExelYapistirMenu.Enabled = False
            End If
        ElseIf GeneleOranlaBulMenu.Enabled = False Or IslereOranlaBulMenu.Enabled = False Or GrubuOraniylaBulMenu.Enabled = False Then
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
        Else
            ' With no view item disabled, the top-level menus themselves are disabled rather than
            ' their items.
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
    ''' Tests each view item separately, not as an ElseIf chain, so every disabled item triggers its
    ''' own save in the listed order. Each Kaydet_ method here resets galrotiadosyayolu to
    ''' galrotiadosya1, so a later save in the same click uses that reset path.
    ''' </summary>
    Private Sub KaydetMenu_Click(sender As Object, e As EventArgs) Handles KaydetMenu.Click
        If Metraj.Enabled = False Then Call Kaydet_metraj()
        If Metrajicmali.Enabled = False Then Call Kaydet_Kesif()
        If Metrajicmalbir.Enabled = False Then Call Kaydet2_Kesif()
        If Mahal1.Enabled = False Then Call Kaydet_mahal()
        If Mahal2.Enabled = False Then Call Kaydet_mahal2()
        If Mahal3.Enabled = False Then Call Kaydet_mahal3()
        If Metrajform.Enabled = False Then Call Kaydet_form()
        If Tarifler.Enabled = False Then Call Kaydet_tarif()
        If Ekmetraj1.Enabled = False Then Call Kaydet_ekmetraj1()
        If Mukayeseli.Enabled = False Then Call Kaydet_mukinskes()
        If Birimfiyatmukayeseli.Enabled = False Then Call Kaydet_mukinskesbirim()
        If GeneleOranlaBulMenu.Enabled = False Then Call Kaydet_ihal()
        If IslereOranlaBulMenu.Enabled = False Then Call Kaydet_ihalbrans()
        If GrubuOraniylaBulMenu.Enabled = False Then Call Kaydet_ihalisgrub()
    End Sub
End Class
