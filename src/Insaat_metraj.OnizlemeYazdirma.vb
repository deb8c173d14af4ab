' Handles the form's preview, print, find/replace and clipboard menu commands, each on the grid
' AxMSFlexGrid1. Every command first works out the active table layout from which of the form's
' menu controls is disabled, then picks the column range and the recalculation routine for that
' layout. Preview and print first find the last filled row and store it in the shared field yz1.
' They then set the shared flags dikeymi and celpic before handing off to On_izleme_grid.Flexizle
' or Flexyazdir.FlexGridPrint. Cut, paste, Excel paste and delete edit a column range first, then
' run that layout's totals or numbering routine so derived cells stay in step with the edit.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.SQLite
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds an on-screen preview of the grid in the layout that matches the current mode.
    ''' </summary>
    Private Sub OnizlemeMenu_Click(sender As Object, e As EventArgs) Handles OnizlemeMenu.Click
        ' Any runtime error inside this handler is skipped and execution goes on with the next
        ' statement, so a failed grid read does not stop the preview.
        On Error Resume Next
        ' The scan walks upward from the bottom row to the first non-fixed row. It looks for the
        ' last row with any non-blank text in columns 1 to Cols-2. For example, with Rows=20,
        ' FixedRows=1 and text last in row 7, yz1 ends at 7. With no text anywhere, it ends at
        ' FixedRows-1.
        Dim ssatırsay As Integer = AxMSFlexGrid1.Rows - 1
        Dim ilksatırno As Integer = AxMSFlexGrid1.FixedRows
        yz1 = ssatırsay
        Do While yz1 >= ilksatırno
            ' The counter is a Byte, so this column range must stay within 0 to 255.
            For k As Byte = 1 To AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, k)) <> "" Then
                    ' Exit Do leaves both the inner For and the outer Do, so yz1 keeps the row
                    ' where text was found.
                    Exit Do
                End If
            Next
            yz1 = yz1 - 1
        Loop

        ' Both flags are reset to their defaults on each call, so a value set by an earlier mode
        ' does not carry into this one. Only some branches below override them.
        dikeymi = True
        celpic = False
        On_izleme_grid.Show()
        On_izleme_grid.BringToFront()
        ' The branches are tested in order and the first disabled control wins. Moving a branch
        ' changes which layout applies when more than one of these controls is disabled at once.
        ' The numeric arguments differ per layout and are passed straight to Flexizle.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Demirmetraj.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 12, 0, 0)
        ElseIf Metrajicmali.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 8, 0, 0)
        ElseIf Metrajicmalbir.Enabled = False Then
            ' This branch is the only one that sets celpic without also clearing dikeymi.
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
            ' This branch is the only one whose last argument is 1. It also clears dikeymi and
            ' sets celpic.
            dikeymi = False
            celpic = True
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 118, 0, 1)
        ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 12, 0, 0)
        ElseIf GeneleOranlaMenu.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 7, 0, 0)
        ElseIf IslereOranlaMenu.Enabled = False Then
            dikeymi = False
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 9, 0, 0)
        ElseIf GrubuOraniylaBulMenu.Enabled = False Then
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 7, 5, 0)
        ElseIf NakliyeHes.Enabled = False Then
            ' In this mode the earlier text-based row count is replaced. The scan looks only for
            ' the last row whose column 4 is numeric.
            Dim sonsatırno = AxMSFlexGrid1.Rows - 1
            Dim ilksatır = AxMSFlexGrid1.FixedRows
            yz1 = sonsatırno
            Do While yz1 >= ilksatır
                If IsNumeric(AxMSFlexGrid1.TextMatrix(yz1, 4)) Then Exit Do
                yz1 = yz1 - 1
            Loop
            ' The +1 makes yz1 point one row past the last numeric row. For example, if numbers
            ' end at row 6, yz1 becomes 7. If column 4 holds no numbers at all, yz1 ends at
            ' FixedRows.
            yz1 = yz1 + 1
            On_izleme_grid.Flexizle(Me, AxMSFlexGrid1, TextBox1, 5, 1, 0)
        End If

    End Sub

    ''' <summary>
    ''' Sends the grid to the printer. It uses the same row scan and mode branches as the preview
    ''' and also passes AxMSFlexGrid3 to FlexGridPrint.
    ''' </summary>
    Private Sub YazdirMenu_Click(sender As Object, e As EventArgs) Handles YazdirMenu.Click
        On Error Resume Next
        Dim ssatırsay As Integer = AxMSFlexGrid1.Rows - 1
        Dim ilksatırno As Integer = AxMSFlexGrid1.FixedRows
        yz1 = ssatırsay
        Do While yz1 >= ilksatırno
            For k As Byte = 1 To AxMSFlexGrid1.Cols - 2
                If Trim(AxMSFlexGrid1.TextMatrix(yz1, k)) <> "" Then
                    Exit Do
                End If
            Next
            yz1 = yz1 - 1
        Loop
        ' Unlike the preview, printing stops here when no row holds text (yz1 below 1), so an
        ' empty grid is never sent to FlexGridPrint.
        If yz1 < 1 Then Exit Sub
        dikeymi = True
        celpic = False
        ' The branch order and arguments match the preview handler case for case. A change to one
        ' should be mirrored in the other so preview and print stay alike.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Demirmetraj.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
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
        ElseIf GeneleOranlaMenu.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 7, 0, 0)
        ElseIf IslereOranlaMenu.Enabled = False Then
            dikeymi = False
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)
        ElseIf GrubuOraniylaBulMenu.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 7, 5, 0)
        ElseIf NakliyeHes.Enabled = False Then
            ' The column 4 rescan and the +1 work exactly as in the preview: yz1 ends one row
            ' after the last numeric value in column 4.
            Dim sonsatırno = AxMSFlexGrid1.Rows - 1
            Dim ilksatır = AxMSFlexGrid1.FixedRows
            yz1 = sonsatırno
            Do While yz1 >= ilksatır
                If IsNumeric(AxMSFlexGrid1.TextMatrix(yz1, 4)) Then Exit Do
                yz1 = yz1 - 1
            Loop
            yz1 = yz1 + 1
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 5, 1, 0)
        End If

    End Sub

    ''' <summary>
    ''' Opens the find panel. The replace button is disabled in the modes listed in the condition,
    ''' so in those modes only searching is offered.
    ''' </summary>
    Private Sub BulMenu_Click(sender As Object, e As EventArgs) Handles BulMenu.Click
        Panel4.Visible = True
        If Pursantaj.Enabled = False Or Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Or Mahal3.Enabled = False Or Mukayeseli.Enabled = False Or Goturubedelicmal.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Or Teklificmal.Enabled = False Or NakliyeHes.Enabled = False Then
            Degisbutton.Enabled = False
        Else
            Degisbutton.Enabled = True
        End If
        ' Focus moves to the search box so the user can type at once.
        Bultext.Focus()

    End Sub

    ''' <summary>
    ''' Hides the find panel and zeroes a12 and a13.
    ''' </summary>
    Private Sub Cikbutton_Click(sender As Object, e As EventArgs) Handles Cikbutton.Click
        Panel4.Visible = False
        ' The same pair is zeroed when Ayricheck changes, so both actions put them back to their
        ' starting value.
        a12 = 0 : a13 = 0

    End Sub

    ''' <summary>
    ''' Searches the grid for Bultext. The byte array lists the columns passed to Kelime_bul, and it
    ''' depends on the mode: {2,3,4}, {2} or {2,3}. The checks run in order, so Mahal2 takes
    ''' precedence over Tarifler.
    ''' </summary>
    Private Sub Bulbutton_Click(sender As Object, e As EventArgs) Handles Bulbutton.Click
        If Mahal2.Enabled = False Then
            Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, New Byte() {2, 3, 4})
        ElseIf Tarifler.Enabled = False Then
            Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, New Byte() {2})
        Else
            Kelime_bul(Me, AxMSFlexGrid1, TextBox5, Bultext, Ayricheck, 1, New Byte() {2, 3})
        End If
    End Sub

    ''' <summary>
    ''' Replaces Bultext with Degistext. Each mode passes a two-element byte array to Kelime_degis:
    ''' {4,4}, {2,2}, or {2,3} as the default.
    ''' </summary>
    Private Sub Degisbutton_Click(sender As Object, e As EventArgs) Handles Degisbutton.Click
        If Mahal2.Enabled = False Then
            Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, New Byte() {4, 4})
        ElseIf Tarifler.Enabled = False Then
            Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, New Byte() {2, 2})
        Else
            Kelime_degis(Me, AxMSFlexGrid1, TextBox5, Bultext, Degistext, Ayricheck, New Byte() {2, 3})
        End If

    End Sub

    ''' <summary>
    ''' Changing this option resets the same a12/a13 pair that Cikbutton clears.
    ''' </summary>
    Private Sub Ayricheck_CheckedChanged(sender As Object, e As EventArgs) Handles Ayricheck.CheckedChanged
        a12 = 0 : a13 = 0
    End Sub

    ''' <summary>
    ''' Forwards the menu click to the existing Calismakitap_Click handler with the same sender and
    ''' arguments.
    ''' </summary>
    Private Sub CalismaKitaplariMenu_Click(sender As Object, e As EventArgs) Handles CalismaKitaplariMenu.Click
        Calismakitap_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Forwards the menu click to Anasayfa_Click.
    ''' </summary>
    Private Sub AnaSayfaMenu_Click(sender As Object, e As EventArgs) Handles AnaSayfaMenu.Click
        Anasayfa_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Cuts the selected cells. Yazı_kes gets a first and last column plus rows 1 to Rows-1, and
    ''' each mode then runs its own recount and total routines so dependent cells match the edited
    ''' text.
    ''' </summary>
    Private Sub KesMenu_Click(sender As Object, e As EventArgs) Handles KesMenu.Click
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 8, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            ' The two measurement modes use different column arguments for Metraj_hesap: 4,8,9,10
            ' here and 5,9,10,10 in the Demirmetraj branch. They also use different total
            ' routines.
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
            Metraj_topla(AxMSFlexGrid1)
        ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 5, 6, 1, AxMSFlexGrid1.Rows - 1)
            Keshesap(AxMSFlexGrid1, False)
        ElseIf Mahal1.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 3, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})
        ElseIf Mahal2.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 4, 4, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
        ElseIf Mahal3.Enabled = False Then
            ' In this mode row 1 is edited by its own routine across columns 4 to the last column.
            ' Other rows use the normal cut starting at row 2, so row 1 is never touched by the
            ' generic routine.
            If AxMSFlexGrid1.Row = 1 Then
                Yazı_kesm3(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1)
            Else
                Yazı_kes(AxMSFlexGrid1, 4, AxMSFlexGrid1.Cols - 1, 2, AxMSFlexGrid1.Rows - 1)
            End If
        ElseIf Tarifler.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 2, 2, 1, AxMSFlexGrid1.Rows - 1)
            Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
        ElseIf Demirmetraj.Enabled = False Then
            Yazı_kes(AxMSFlexGrid1, 1, 9, 1, AxMSFlexGrid1.Rows - 1)
            Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
            Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
            Metraj_topladem(AxMSFlexGrid1)
        ElseIf NakliyeHes.Enabled = False And ((AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "m" And (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 4)) Or (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "ma" And AxMSFlexGrid1.Col = 2) Or (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "mam" And (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 3 Or AxMSFlexGrid1.Col = 4))) Then
            ' The selection is collapsed to the single current cell before cutting, so a wider
            ' drag selection cannot clear other cells in this mode.
            AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Row
            AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Col
            Yazı_kes(AxMSFlexGrid1, 1, 4, 1, AxMSFlexGrid1.Rows - 1)
            ' After the single-cell edit, Nakliyehesap runs to recompute this mode's values.
            Nakliyehesap()
        End If
    End Sub

    ''' <summary>
    ''' Copies the selection. In the Mahal3 mode with the cursor on row 1, a separate copy routine
    ''' is used, matching the special row 1 handling in cut and paste.
    ''' </summary>
    Private Sub KopyalaMenu_Click(sender As Object, e As EventArgs) Handles KopyalaMenu.Click
        If Mahal3.Enabled = False And AxMSFlexGrid1.Row = 1 Then
            Yazı_kopyalam3(AxMSFlexGrid1)
        Else
            Yazı_kopyala(AxMSFlexGrid1)
        End If
    End Sub

    ''' <summary>
    ''' Pastes into the selection using the same mode-to-column mapping as cut. It also covers the
    ''' three ratio modes, each followed by its own Hesapihal routine.
    ''' </summary>
    Private Sub YapistirMenu_Click(sender As Object, e As EventArgs) Handles YapistirMenu.Click
        With AxMSFlexGrid1
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 5, 6, 1, .Rows - 1)
                ' In this mode pasted text goes through Yazı_temiz before Keshesap recalculates.
                Yazı_temiz(AxMSFlexGrid1)
                Keshesap(AxMSFlexGrid1, False)
            ElseIf Mahal1.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 1, 3, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})
            ElseIf Mahal2.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 4, 4, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
            ElseIf Mahal3.Enabled = False Then
                If .Row = 1 Then
                    ' Row 1 is pasted by a dedicated routine across columns 4 to the last one, as
                    ' in the cut handler.
                    Yazı_yapism3(AxMSFlexGrid1, 4, .Cols - 1)
                Else
                    Yazı_yapis(AxMSFlexGrid1, 4, .Cols - 1, 2, .Rows - 1)
                End If
            ElseIf Tarifler.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 2, 2, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
            ElseIf Demirmetraj.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 1, 9, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
                Metraj_topladem(AxMSFlexGrid1)
            ElseIf GeneleOranlaMenu.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihal(AxMSFlexGrid1)
            ElseIf IslereOranlaMenu.Enabled = False Then
                Yazı_yapis(AxMSFlexGrid1, 5, 7, 1, .Rows - 1)
                Hesapihalbrans(AxMSFlexGrid1)
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                ' This mode uses the Yazı_yapisihal variant rather than the generic paste over
                ' column 5.
                Yazı_yapisihal(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihalisgrub(AxMSFlexGrid1)
            ElseIf NakliyeHes.Enabled = False And ((AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "m" And (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 4)) Or (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "ma" And AxMSFlexGrid1.Col = 2) Or (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "mam" And (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 3 Or AxMSFlexGrid1.Col = 4))) Then
                ' As in cut, the selection is narrowed to the current cell before pasting, and
                ' only when the column 0 marker and column allow it.
                AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Row
                AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Col
                Yazı_yapis(AxMSFlexGrid1, 1, 4, 1, AxMSFlexGrid1.Rows - 1)
                Nakliyehesap()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Pastes clipboard data copied from a spreadsheet through Yapisexel, which also receives
    ''' AxMSFlexGrid2. The column ranges and recalculations match the plain paste handler. This
    ''' handler has no Mahal3 or NakliyeHes branch.
    ''' </summary>
    Private Sub ExelYapistirMenu_Click(sender As Object, e As EventArgs) Handles ExelYapistirMenu.Click
        With AxMSFlexGrid1
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
                ' After pasting, each row in the selection from Row to RowSel has its trimmed
                ' column 2 text checked. Text longer than 8 characters gets a space inserted after
                ' the eighth character: "ABCDEFGHIJ" becomes "ABCDEFGH IJ". If Row is greater than
                ' RowSel, the loop does not run.
                Dim tk As Integer
                For tk = .Row To .RowSel
                    If Trim(.TextMatrix(tk, 2)).Length > 8 Then
                        ' sb is a StringBuilder shared by the form. It is cleared on every pass so
                        ' text from the previous row is not kept.
                        sb.Clear()
                        sb.Append(Trim(.TextMatrix(tk, 2)))
                        sb.Insert(8, " ", 1)
                        .TextMatrix(tk, 2) = sb.ToString
                    End If
                Next
            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 6, 1, .Rows - 1)
                Yazı_temiz(AxMSFlexGrid1)
                Keshesap(AxMSFlexGrid1, False)
            ElseIf Mahal1.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 3, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})
            ElseIf Mahal2.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 4, 4, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
            ElseIf Tarifler.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 2, 2, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
            ElseIf Demirmetraj.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 1, 9, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
                Metraj_topladem(AxMSFlexGrid1)
                ' The Demirmetraj branch applies the same column 2 spacing rule after its own
                ' recalculation.
                Dim tk As Integer
                For tk = .Row To .RowSel
                    If Trim(.TextMatrix(tk, 2)).Length > 8 Then
                        sb.Clear()
                        sb.Append(Trim(.TextMatrix(tk, 2)))
                        sb.Insert(8, " ", 1)
                        .TextMatrix(tk, 2) = sb.ToString
                    End If
                Next
            ElseIf GeneleOranlaMenu.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 5, 1, .Rows - 1)
                Hesapihal(AxMSFlexGrid1)
            ElseIf IslereOranlaMenu.Enabled = False Then
                Yapisexel(AxMSFlexGrid1, AxMSFlexGrid2, 5, 7, 1, .Rows - 1)
                Hesapihalbrans(AxMSFlexGrid1)
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                ' This mode uses the Yapisexelihal variant, matching the Yazı_yapisihal choice in
                ' the plain paste handler.
                Yapisexelihal(AxMSFlexGrid1, AxMSFlexGrid2, 5, 5, 1, .Rows - 1)
                Hesapihalisgrub(AxMSFlexGrid1)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Deletes the content of the selected cells with the same per-mode column ranges as cut,
    ''' followed by the same recalculation calls.
    ''' </summary>
    Private Sub SilMenu_Click(sender As Object, e As EventArgs) Handles SilMenu.Click
        With AxMSFlexGrid1
            If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 1, 8, 1, .Rows - 1)
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, TextBox5, 4, 8, 9, 10)
                Metraj_topla(AxMSFlexGrid1)
            ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 5, 6, 1, .Rows - 1)
                Keshesap(AxMSFlexGrid1, False)
            ElseIf Mahal1.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 1, 3, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})
            ElseIf Mahal2.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 4, 4, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
            ElseIf Mahal3.Enabled = False Then
                ' Unlike cut and paste, deletion in this mode has no separate row 1 case: one
                ' routine covers rows 1 to Rows-1 from column 4 onward.
                Yazı_silmah3(AxMSFlexGrid1, 4, .Cols - 1, 1, .Rows - 1)
            ElseIf Tarifler.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 2, 2, 1, .Rows - 1)
                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
            ElseIf Demirmetraj.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 1, 9, 1, .Rows - 1)
                ' In the Demirmetraj mode, if column 4 of the current row is blank after the
                ' delete, column 5 of that row is also cleared before the recount.
                If Trim(.TextMatrix(.Row, 4)) = "" Then
                    .TextMatrix(.Row, 5) = ""
                End If
                Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                Metraj_hesap(AxMSFlexGrid1, TextBox5, 5, 9, 10, 10)
                Metraj_topladem(AxMSFlexGrid1)
            ElseIf GeneleOranlaMenu.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihal(AxMSFlexGrid1)
            ElseIf IslereOranlaMenu.Enabled = False Then
                Yazı_sil(AxMSFlexGrid1, 5, 7, 1, .Rows - 1)
                Hesapihalbrans(AxMSFlexGrid1)
            ElseIf GrubuOraniylaBulMenu.Enabled = False Then
                Yazı_silihal(AxMSFlexGrid1, 5, 5, 1, .Rows - 1)
                Hesapihalisgrub(AxMSFlexGrid1)
            ElseIf NakliyeHes.Enabled = False And ((AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "m" And (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 4)) Or (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "ma" And AxMSFlexGrid1.Col = 2) Or (AxMSFlexGrid1.TextMatrix(AxMSFlexGrid1.Row, 0) = "mam" And (AxMSFlexGrid1.Col = 2 Or AxMSFlexGrid1.Col = 3 Or AxMSFlexGrid1.Col = 4))) Then
                AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Row
                AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Col
                Yazı_sil(AxMSFlexGrid1, 1, 4, 1, AxMSFlexGrid1.Rows - 1)
                Nakliyehesap()
            End If
        End With

    End Sub

End Class
