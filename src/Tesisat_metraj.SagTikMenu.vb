' Saves the grid contents of several comparison and tender views to files, loads rows from record
' files into the grid, and sets which context-menu and main-menu items are available. Which view
' applies is always decided by which view button has Enabled set to False. KaydetMenu_Click sends
' control to the save routine for each disabled button. Each grid export selects every non-fixed
' cell and writes the Clip text under galrotiadosyayolu, then sets that path back to
' galrotiadosya1. Aktarma_C appends rows into the grid starting after the shared row counter kze,
' and the context-menu handlers pass their clicks on to the matching main-menu handlers.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

#Region "Metodlar"

    ''' <summary>
    ''' Has two stages. When bagyokdevam is True, it first rebuilds icsonins.met with record 29
    ''' replaced by a total taken from the grid. It then always writes the whole grid to
    ''' mukayesetes.met.
    ''' </summary>
    Sub Kaydet_mukinskes()
        ' When Baglantinasil returns less than 3, nothing is written and galrotiadosyayolu is not
        ' reset either.
        If Baglantinasil() < 3 Then Exit Sub
        Dim toplams As Double
        ' From here on, a failing statement is skipped silently. The Err.Number test before the
        ' replace is the only place where an error changes what happens next.
        On Error Resume Next
        With AxMSFlexGrid1
            If bagyokdevam = True Then
                Err.Clear()
                ' Both files are random-access with 200-byte records. Record k of the source is
                ' copied to record k of the temporary file icsonins1.met.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                kayitno = 1
                Do
                    ' Karsilasma is reset to a single space on each pass. Once EOF reports the end
                    ' of the source, the read is skipped and that space is written, so the copy
                    ' always holds records 1 through 50.
                    Karsilasma = " "
                    If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                    ' Record 29 is never copied. It takes a sum of column 9 over rows whose column
                    ' 4 is blank, column 2 is non-blank and column 9 is numeric. Example:
                    ' qualifying rows holding "10", "2.5" and "abc" give 12.5, because IsNumeric
                    ' drops "abc".
                    If kayitno = 29 Then
                        For i As Integer = 1 To .Rows - 1
                            If Trim(.TextMatrix(i, 4)) = "" And Trim(.TextMatrix(i, 2)) <> "" And IsNumeric(.TextMatrix(i, 9)) = True Then
                                ' The cell text is converted to Double implicitly, so the current
                                ' culture decides how a decimal separator is read.
                                toplams = toplams + .TextMatrix(i, 9)
                            End If
                        Next i
                        ' The total is stored as text from ToString, which also follows the
                        ' current culture.
                        FilePut(24, toplams.ToString, kayitno)
                    Else
                        FilePut(24, Karsilasma, kayitno)
                    End If

                    ' The counter runs from 1 to 50, so exactly fifty records are written whatever
                    ' length the source has.
                    kayitno = kayitno + 1
                Loop Until kayitno > 50
                FileClose(23)
                FileClose(24)
                ' Both files must be closed before the temp file replaces the original in one
                ' step, which leaves the original in place if the replacement fails.
                If Err.Number = 0 Then
                    System.IO.File.Replace(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", Nothing)
                End If
            End If
            ' Output mode truncates any existing mukayesetes.met. This export runs whether or not
            ' the record update above took place.
            FileOpen(93, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetes.met", OpenMode.Output, OpenAccess.Write)
            ' Starting the selection at row 1 and column 1 leaves row 0 and column 0 out of the
            ' Clip text.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            ' Clip returns the selected cells with tabs between columns and carriage returns
            ' between rows.
            ' Write puts the text in quotes, so it has to be read back with Input.
            Write(93, .Clip)
            FileClose(93)
        End With
        ' Every save sets galrotiadosyayolu back to galrotiadosya1 on exit, whichever path was
        ' active before.
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Exports the whole grid to mukayesetesbirim.met in the same way as the export at the end of
    ''' Kaydet_mukinskes, without the record update.
    ''' </summary>
    Sub Kaydet_mukinskesbirim()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(49, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetesbirim.met", OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(49, .Clip)
            FileClose(49)
        End With
        ' Resets the path, as every save routine here does.
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Exports the grid to ihaltes.met through file number 129, following the shared export
    ''' pattern.
    ''' </summary>
    Sub Kaydet_ihal()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(129, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihaltes.met", OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(129, .Clip)
            FileClose(129)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Exports the grid to ihalbranstes.met through file number 130, following the shared export
    ''' pattern.
    ''' </summary>
    Sub Kaydet_ihalbrans()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(130, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalbranstes.met", OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(130, .Clip)
            FileClose(130)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Exports the grid to ihalisgrubtes.met through file number 131, following the shared export
    ''' pattern.
    ''' </summary>
    Sub Kaydet_ihalisgrub()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(131, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalisgrubtes.met", OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(131, .Clip)
            FileClose(131)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Appends grid rows from up to two random-access files, the item file first and then the
    ''' description file. Each grid row is filled from four consecutive records.
    ''' </summary>
    Sub Aktarma_C()
        Dim no1 As String = ""
        Dim poz As String = ""
        Dim aciklama As String = ""
        Dim birim As String = ""
        Dim sayac As Integer
        Dim kayi As String
        Dim aciklamal As String
        ' Agbag is only called for the "KULLANICI" selection. If bagyokdevam is False afterwards,
        ' the load is abandoned. Any other selection goes straight on.
        If bilgisayar_sec = "KULLANICI" Then
            Call Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If
        On Error Resume Next
        With AxMSFlexGrid1
            ' When Mukayeseli is visible, the "muk" variant of each file is preferred if it
            ' exists. The fallback is chosen for each file separately. Example: if metistesmuk.met
            ' exists but ek1kestesmuk.met does not, the pair read is metistesmuk.met and
            ' ek1kestes.met.
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metistesmuk.met", vbNormal) <> "" Then
                    kayi = "metistesmuk.met"
                Else
                    kayi = "metistes.met"
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1kestesmuk.met", vbNormal) <> "" Then
                    aciklamal = "ek1kestesmuk.met"
                Else
                    aciklamal = "ek1kestes.met"
                End If
            Else
                kayi = "metistes.met"
                aciklamal = "ek1kestes.met"
            End If
            ' Dir returns an empty string for a missing file, so an absent file is skipped rather
            ' than opened.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kayi, vbNormal) <> "" Then
                Err.Clear()
                ' Records are 1500 bytes long. Records 4n-3 through 4n go into grid columns 1 to 4
                ' of one row.
                FileOpen(27, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & kayi, OpenMode.Random, OpenAccess.Read, , 1500)
                ' The loop stops on any error or at end of file. EOF is only checked once per
                ' group of four records.
                Do Until Err.Number <> 0 OrElse EOF(27) = True
                    sayac = sayac + 1
                    ' kze is not reset here, so rows are written from kze+1 on and the caller
                    ' decides the starting row. Example: with kze at 0, an eight-record file fills
                    ' rows 1 and 2. Writing past the grid's last row raises an error, and that
                    ' error ends the loop.
                    kze += 1

                    FileGet(27, no1, sayac)

                    .TextMatrix(kze, 1) = no1
                    sayac = sayac + 1
                    FileGet(27, poz, sayac)
                    .TextMatrix(kze, 2) = poz
                    sayac = sayac + 1
                    FileGet(27, aciklama, sayac)
                    .TextMatrix(kze, 3) = aciklama
                    sayac = sayac + 1
                    FileGet(27, birim, sayac)
                    .TextMatrix(kze, 4) = birim

                Loop
                FileClose(27)
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & aciklamal, vbNormal) <> "" Then
                ' Clearing Err is needed so that an error left over from the first file does not
                ' end the second loop before its first pass.
                Err.Clear()
                FileOpen(76, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & aciklamal, OpenMode.Random, OpenAccess.Read, , 1500)
                ' The buffers and the record counter are reset so that the second file is read
                ' from record 1. kze is kept, so its rows follow those of the first file.
                no1 = ""
                poz = ""
                aciklama = ""
                birim = ""
                sayac = 0
                Do Until Err.Number <> 0 OrElse EOF(76) = True
                    sayac = sayac + 1
                    kze += 1
                    FileGet(76, no1, sayac)
                    .TextMatrix(kze, 1) = no1
                    sayac = sayac + 1
                    FileGet(76, poz, sayac)
                    .TextMatrix(kze, 2) = poz
                    sayac = sayac + 1
                    FileGet(76, aciklama, sayac)
                    .TextMatrix(kze, 3) = aciklama
                    sayac = sayac + 1
                    FileGet(76, birim, sayac)
                    .TextMatrix(kze, 4) = birim
                Loop
                FileClose(76)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Sets the context-menu items for the view whose button is disabled. Only the first matching
    ''' branch runs. If no branch matches, the items keep the state they had last time.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        On Error Resume Next
        ' Item and form views get every item, including adding items and profiles.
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
        ElseIf GeneleOranlaBulMenu.Enabled = False Or IslereOranlaBulMenu.Enabled = False Or GrubuOraniylaBulMenuI.Enabled = False Then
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


#End Region
#Region "Menuevents"
    ''' <summary>
    ''' Each context-menu handler calls the matching main-menu handler directly. The context-menu
    ''' item is passed on as sender, and the rules set in MenuStrip1_Click are not applied on this
    ''' path.
    ''' </summary>
    Private Sub Menukes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menukes.Click
        KesMenu_Click(sender, e)
    End Sub
    Private Sub Menukopyala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menukopyala.Click
        KopyalaMenu_Click(sender, e)
    End Sub
    Private Sub Menuyapistir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuyapistir.Click
        YapistirMenu_Click(sender, e)
    End Sub
    Private Sub Menuexelyapis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuexelyapis.Click
        ExelYapistirMenu_Click(sender, e)
    End Sub
    Private Sub Menusil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menusil.Click
        SilMenu_Click(sender, e)
    End Sub
    Private Sub Menuteksatir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuteksatir.Click
        TekSatirsilMenu_Click(sender, e)
    End Sub
    Private Sub Menutumbossatir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menutumbossatir.Click
        TumBosSatirlarMenu_Click(sender, e)
    End Sub
    Private Sub Menuekleteksatir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuekleteksatir.Click
        TekSatirekleMenu_Click(sender, e)
    End Sub
    Private Sub Menuekle10satir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuekle10satir.Click
        Satirekle10Menu_Click(sender, e)
    End Sub
    Private Sub Menuekle100satir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuekle100satir.Click
        Satirekle100Menu_Click(sender, e)
    End Sub
    Private Sub Menusatirkopyala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menusatirkopyala.Click
        SatirKopyalaMenu_Click(sender, e)
    End Sub
    Private Sub Menuhepsinisec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuhepsinisec.Click
        HepsiniSecMenu_Click(sender, e)
    End Sub
    Private Sub Menupozekle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menupozekle.Click
        PozEkleMenu_Click(sender, e)
    End Sub
    Private Sub Menuprofilekle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menuprofilekle.Click
        Profileklemenu_Click(sender, e)
    End Sub


    ''' <summary>
    ''' First re-enables the drop-down items of each top-level menu, stopping at the one whose text
    ''' is "İhale Bedeli Bulma", so that menu and all later ones are left as they are. It then
    ''' disables items for the current view, so each click starts from a fully enabled set.
    ''' </summary>
    Private Sub MenuStrip1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuStrip1.Click
        On Error Resume Next
        For Each ttoptani As ToolStripMenuItem In MenuStrip1.Items
            ' ToString of a menu item returns its Text, so this check depends on the exact
            ' displayed caption.
            If ttoptani.ToString = "İhale Bedeli Bulma" Then
                Exit For
            End If
            For i As Integer = 0 To ttoptani.DropDownItems.Count - 1
                ttoptani.DropDownItems(i).Enabled = True
            Next
        Next
        ' Or does not short-circuit, so every button in the condition is read.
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
        ElseIf GeneleOranlaBulMenu.Enabled = False Or IslereOranlaBulMenu.Enabled = False Or GrubuOraniylaBulMenuI.Enabled = False Then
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
            DuzenMenu.Enabled = False
            AraclarMenu.Enabled = False
            GorunumMenu.Enabled = False
            KaydetMenu.Enabled = False
            OnizlemeMenu.Enabled = False
            YazdirMenu.Enabled = False
            BulMenu.Enabled = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Each check is independent, so if several buttons are disabled, several saves run in this
    ''' order. The save routines shown in this class set galrotiadosyayolu back to galrotiadosya1,
    ''' so any save that runs after one of them in the same click uses that path.
    ''' </summary>
    Private Sub KaydetMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KaydetMenu.Click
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
        If GrubuOraniylaBulMenuI.Enabled = False Then Call Kaydet_ihalisgrub()
    End Sub


End Class
