' The form's partial class saves the grid of several comparison and tender views to files in the
' current job's folder. It fills grid rows from two random-access record files and enables or
' disables context-menu and main-menu items. The mode comes from which control among Metraj,
' Mukayeseli, Mahal1, Tarifler, GeneleOranlaBulMenu and the rest has Enabled = False. The menu
' handlers and KaydetMenu_Click all branch on those flags. Every path is built as
' galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi\file. The Kaydet_* routines here set
' galrotiadosyayolu back to galrotiadosya1 after they write.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Math

Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the comparison view. When bagyokdevam is True it first rebuilds icsonins.met as a
    ''' 50-record copy in which record 30 holds a total taken from the grid. It then dumps the whole
    ''' grid to mukayeseelk.met.
    ''' </summary>
    Sub Kaydet_mukinskes()
        ' When Baglantinasil returns a value below 3, nothing is written and the path reset at the
        ' end is skipped.
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        ' Errors do not stop the routine; Err.Number is read after the rebuild to decide whether
        ' the copy replaces the original.
        On Error Resume Next
        ' Starts at 0 and is only summed on the pass for record 30, so the total is computed once
        ' per save.
        Dim mfiyat As Double

        With AxMSFlexGrid1
            If bagyokdevam = True Then
                ' Clears earlier errors so that the Err.Number test after the loop reflects only
                ' the opening, copying and closing of these two files.
                Err.Clear()
                ' Both files use 200-byte records, so record numbers line up one to one between
                ' the original and the copy.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                kayitno = 1
                Do
                    ' Reset on every pass so that, once EOF is reached, later records are written
                    ' as a single space instead of repeating the last record read.
                    Karsilasma = " "
                    ' The copy always gets 50 records, even when the original is shorter; records
                    ' past its end carry the single space.
                    If EOF(23) <> True Then FileGet(23, Karsilasma, kayitno)
                    ' Record 30 is not copied. It is replaced with the sum of column 9 over the
                    ' grid's data rows.
                    If kayitno = 30 Then
                        For i As Integer = 1 To .Rows - 1
                            ' A row counts only if column 4 is blank, column 2 is not blank and
                            ' column 9 is numeric. Example: rows with column 9 values 100 and 250
                            ' that meet this test give 350, and rows with text in column 4 are
                            ' left out. Row 0 is never read.
                            If Trim(.TextMatrix(i, 4)) = "" And Trim(.TextMatrix(i, 2)) <> "" And IsNumeric(.TextMatrix(i, 9)) Then
                                mfiyat += CDbl(.TextMatrix(i, 9))
                            End If
                        Next i
                        ' ToString uses the current culture, so the decimal separator stored in
                        ' record 30 follows the machine's settings.
                        FilePut(24, mfiyat.ToString, kayitno)
                    Else
                        FilePut(24, Karsilasma, kayitno)
                    End If
                    ' The loop covers record numbers 1 through 50.
                    kayitno += 1
                Loop Until kayitno > 50
                FileClose(23)
                FileClose(24)
                ' Runs after both files are closed and only when no step above failed; the rebuilt
                ' copy then replaces the original in one step, which leaves the original in place if
                ' the replacement fails.
                If Err.Number = 0 Then
                    System.IO.File.Replace(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", Nothing)
                End If

            End If
            ' Runs whether or not the rebuild above ran. Output mode truncates mukayeseelk.met, so
            ' each save replaces the whole previous dump.
            FileOpen(92, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelk.met", OpenMode.Output, OpenAccess.Write)
            ' The selection runs from cell (1,1) to the last row and column, so Clip returns every
            ' cell except row 0 and column 0. Columns are separated by tabs and rows by carriage
            ' returns.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            ' Write stores the Clip text as a single quoted string.
            Write(92, .Clip)
            FileClose(92)

        End With
        ' Reached only past the connection check; an early Exit Sub leaves galrotiadosyayolu
        ' unchanged.
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Writes the same full-grid Clip dump as Kaydet_mukinskes to mukayeseelkbirim.met, with no
    ''' icsonins rebuild. The connection check and the path reset behave the same way.
    ''' </summary>
    Sub Kaydet_mukinskesbirim()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        ' A failed open or write is skipped silently, and the path reset below still runs.
        On Error Resume Next
        With AxMSFlexGrid1
            ' File number 50 is only used by this routine in this class; Output mode overwrites
            ' any earlier dump.
            FileOpen(50, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelkbirim.met", OpenMode.Output, OpenAccess.Write)
            ' Same selection as in Kaydet_mukinskes: rows 1 to the last row and columns 1 to the
            ' last column, so row 0 and column 0 are left out.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(50, .Clip)
            FileClose(50)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Dumps the grid's Clip text to ihalelk.met. KaydetMenu_Click calls it when
    ''' GeneleOranlaBulMenu is disabled.
    ''' </summary>
    Sub Kaydet_ihal()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            ' Uses file number 126; Output mode replaces the previous contents.
            FileOpen(126, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalelk.met", OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(126, .Clip)
            FileClose(126)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Dumps the grid's Clip text to ihalbranselk.met. KaydetMenu_Click calls it when
    ''' IslereOranlaBulMenu is disabled.
    ''' </summary>
    Sub Kaydet_ihalbrans()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            ' Uses file number 127; Output mode replaces the previous contents.
            FileOpen(127, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalbranselk.met", OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(127, .Clip)
            FileClose(127)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Dumps the grid's Clip text to ihalisgrubelk.met. KaydetMenu_Click calls it when
    ''' GrubuOraniylaBulMenu is disabled.
    ''' </summary>
    Sub Kaydet_ihalisgrub()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            ' Uses file number 128; Output mode replaces the previous contents.
            FileOpen(128, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ihalisgrubelk.met", OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(128, .Clip)
            FileClose(128)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Appends rows to the grid from two random-access files, the metraj file first and the ek1
    ''' file second. Each group of four records fills columns 1 to 4 of one row. Rows start at kze +
    ''' 1, and kze is left pointing at the last row filled. No rows are added here, so the grid must
    ''' already hold them.
    ''' </summary>
    Sub Aktarma_C()
        Dim tmp As String = ""
        Dim birim As String = ""
        Dim miktar As String = ""
        Dim tutar As String = ""
        ' In KULLANICI mode, Agbag is called first and the load stops if it leaves bagyokdevam
        ' False.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If


        On Error Resume Next
        Dim eskidosya As Integer
        With AxMSFlexGrid1
            Dim dosyamet1 As String
            Dim dosyamek1 As String
            ' While Mukayeseli is visible, the "muk" variant of each file is used when it exists,
            ' falling back to the plain file; otherwise the plain files are always used.
            If Mukayeseli.Visible = True Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "metiselkmuk.met", FileAttribute.Normal) <> "" Then
                    dosyamet1 = "metiselkmuk.met"
                Else
                    dosyamet1 = "metiselk.met"
                End If
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "ek1keselkmuk.met", FileAttribute.Normal) <> "" Then
                    dosyamek1 = "ek1keselkmuk.met"
                Else
                    dosyamek1 = "ek1keselk.met"
                End If

            Else
                dosyamet1 = "metiselk.met"
                dosyamek1 = "ek1keselk.met"
            End If
            ' Dir with Normal returns an empty string when the file is missing, so a missing file
            ' simply adds no rows.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyamet1, FileAttribute.Normal) <> "" Then
                Err.Clear()
                ' Records are 1500 bytes long, and reading is read-only.
                FileOpen(46, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyamet1, OpenMode.Random, OpenAccess.Read, , 1500)
                ' Rows are read only when the open succeeded.
                If Err.Number = 0 Then
                ' Record numbers run 1,2,3,4 for the first row, 5,6,7,8 for the next, and so on.
                ' Example: with kze = 5 and an 8-record file, rows 6 and 7 are filled and kze ends
                ' at 7. EOF is checked only before each group of four.
                Do Until EOF(46)
                    eskidosya = eskidosya + 1
                    kze += 1
                    FileGet(46, tmp, eskidosya)
                    .TextMatrix(kze, 1) = tmp
                    eskidosya = eskidosya + 1
                    FileGet(46, birim, eskidosya)
                    .TextMatrix(kze, 2) = birim
                    eskidosya = eskidosya + 1
                    FileGet(46, miktar, eskidosya)
                    .TextMatrix(kze, 3) = miktar
                    eskidosya = eskidosya + 1
                    FileGet(46, tutar, eskidosya)
                    .TextMatrix(kze, 4) = tutar
                Loop
                FileClose(46)
                End If
            End If
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyamek1, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(80, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyamek1, OpenMode.Random, OpenAccess.Read, , 1500)
                If Err.Number = 0 Then
                ' The record counter restarts at 0 for the second file, but kze is not reset. The
                ' ek1 rows therefore follow directly after the metraj rows.
                tmp = ""
                birim = ""
                miktar = ""
                tutar = ""
                eskidosya = 0
                Do Until EOF(80)
                    eskidosya = eskidosya + 1
                    kze += 1
                    FileGet(80, tmp, eskidosya)
                    .TextMatrix(kze, 1) = tmp
                    eskidosya = eskidosya + 1
                    FileGet(80, birim, eskidosya)
                    .TextMatrix(kze, 2) = birim
                    eskidosya = eskidosya + 1
                    FileGet(80, miktar, eskidosya)
                    .TextMatrix(kze, 3) = miktar
                    eskidosya = eskidosya + 1
                    FileGet(80, tutar, eskidosya)
                    .TextMatrix(kze, 4) = tutar
                Loop
                FileClose(80)
                End If

            End If
        End With
    End Sub

    ''' <summary>
    ''' Sets the eleven context-menu items for the current mode. Branches are tested in order, so
    ''' the first disabled control that matches wins. If none matches, the items keep their previous
    ''' state. Sub-items such as Menuteksatir are not changed here.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
        On Error Resume Next
        ' Metraj, form and ek metraj views allow every item.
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
    ''' Each context-menu handler forwards to the matching main-menu handler, so both menus share
    ''' one implementation. The context item is passed through as sender.
    ''' </summary>
    Private Sub Menukes_Click(sender As Object, e As EventArgs) Handles Menukes.Click
        KesMenu_Click(sender, e)
    End Sub

    Private Sub Menukopyala_Click(sender As Object, e As EventArgs) Handles Menukopyala.Click
        KopyalaMenu_Click(sender, e)
    End Sub

    Private Sub Menuyapistir_Click(sender As Object, e As EventArgs) Handles Menuyapistir.Click
        YapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menuexelyapis_Click(sender As Object, e As EventArgs) Handles Menuexelyapis.Click
        ExelYapistirMenu_Click(sender, e)
    End Sub

    Private Sub Menusil_Click(sender As Object, e As EventArgs) Handles Menusil.Click
        SilMenu_Click(sender, e)
    End Sub

    Private Sub Menuteksatir_Click(sender As Object, e As EventArgs) Handles Menuteksatir.Click
        TekSatirsilMenu_Click(sender, e)
    End Sub

    Private Sub Menutumbossatir_Click(sender As Object, e As EventArgs) Handles Menutumbossatir.Click
        TumBosSatirlarMenu_Click(sender, e)
    End Sub

    Private Sub Menuekleteksatir_Click(sender As Object, e As EventArgs) Handles Menuekleteksatir.Click
        TekSatirekleMenu_Click(sender, e)
    End Sub

    Private Sub Menuekle10satir_Click(sender As Object, e As EventArgs) Handles Menuekle10satir.Click
        Satirekle10Menu_Click(sender, e)
    End Sub

    Private Sub Menuekle100satir_Click(sender As Object, e As EventArgs) Handles Menuekle100satir.Click
        Satirekle100Menu_Click(sender, e)
    End Sub

    Private Sub Menusatirkopyala_Click(sender As Object, e As EventArgs) Handles Menusatirkopyala.Click
        SatirKopyalaMenu_Click(sender, e)
    End Sub

    Private Sub Menuhepsinisec_Click(sender As Object, e As EventArgs) Handles Menuhepsinisec.Click
        HepsiniSecMenu_Click(sender, e)
    End Sub

    Private Sub Menupozekle_Click(sender As Object, e As EventArgs) Handles Menupozekle.Click
        PozEkleMenu_Click(sender, e)
    End Sub

    Private Sub Menuprofilekle_Click(sender As Object, e As EventArgs) Handles Menuprofilekle.Click
        Profileklemenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' First re-enables every drop-down item, then disables items for the current mode with the
    ''' same branch order as ContextMenuStrip1_Opening.
    ''' </summary>
    Private Sub MenuStrip1_Click(sender As Object, e As EventArgs) Handles MenuStrip1.Click
        On Error Resume Next
        ' ToolStripItem.ToString returns the item's text. The loop stops at the menu titled "İhale
        ' Bedeli Bulma", so that menu and all menus after it are not re-enabled.
        For Each item As ToolStripMenuItem In MenuStrip1.Items
            If item.ToString = "İhale Bedeli Bulma" Then
                Exit For
            End If
            For i As Integer = 0 To item.DropDownItems.Count - 1
                item.DropDownItems(i).Enabled = True
            Next
        Next
        ' Metraj views keep all editing items and lose only the pursantaj and poz-number items.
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
            ' The götürü bedel and teklif summaries additionally lose both pursantaj items.
            If Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
                GenPursantajGizMenu.Enabled = False
                PursantajOranMenu.Enabled = False
            End If
            ' The comparison views additionally lose the poz-number item as well as both pursantaj
            ' items.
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

            ' When no mode matches, whole top-level menus are disabled. Nothing in this handler
            ' enables these top-level menus again, because the loop above only re-enables
            ' drop-down items.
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
    ''' Each check is a separate If, so every save whose control is disabled runs, in the order
    ''' written. Example: if both Metraj and Mahal1 are disabled, Kaydet_metraj runs and then
    ''' Kaydet_mahal. Pursantaj, Goturubedelicmal and Teklificmal have no save step here.
    ''' </summary>
    Private Sub KaydetMenu_Click(sender As Object, e As EventArgs) Handles KaydetMenu.Click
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

        If Tarifler.Enabled = False Then
            Kaydet_tarif()
        End If
        If Ekmetraj1.Enabled = False Then
            Kaydet_ekmetraj1()
        End If
        ' Kaydet_mukinskes and the tender saves below set galrotiadosyayolu to galrotiadosya1, so
        ' any save that runs after them uses that path.
        If Mukayeseli.Enabled = False Then
            Kaydet_mukinskes()
        End If

        If Birimfiyatmukayeseli.Enabled = False Then
            Kaydet_mukinskesbirim()
        End If
        If GeneleOranlaBulMenu.Enabled = False Then
            Kaydet_ihal()
        End If
        If IslereOranlaBulMenu.Enabled = False Then
            Kaydet_ihalbrans()
        End If
        If GrubuOraniylaBulMenu.Enabled = False Then
            Kaydet_ihalisgrub()
        End If

    End Sub

End Class
