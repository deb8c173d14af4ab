' Splits a combo-box choice into two grid cells with an undo record, prints the grid with settings
' picked by which other form is disabled, and keeps the grid sized to the form. Clicking
' Kaydet_prf splits the ComboBox5 text at " _ " into columns 3 and 4 of row pozyolu in
' AxMSFlexGrid1. Before writing, it saves the selection, scroll position and old cell text into
' the shared Geri_Al_, Al_ and Top_R arrays. Onizyazdir chooses the FlexGridPrint arguments by
' testing, in a fixed order, which of several other forms or menus is disabled.
Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Kaydet_prf_Click(sender As System.Object, e As System.EventArgs) Handles Kaydet_prf.Click
        On Error Resume Next
        If ComboBox5.Text = "" Then
            Exit Sub
        End If
        ' InStr is 1-based and returns 0 when the separator is missing; for "A _ B" it gives 2, so
        ' Mid(text, 1, 2) trims to "A" and Mid(text, 5) gives "B".
        Dim karakter As Integer = InStr(1, ComboBox5.Text, " _ ", CompareMethod.Text)
        With AxMSFlexGrid1
            ' A new edit resets the redo position and advances the undo counter; all six arrays
            ' grow by one slot together only when the counter reaches their length, so they stay
            ' the same size.
            ileri_Sayac = -1
            Geri_Al_Sayac += 1
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                '------------------- bu birde yapıldı 29-06-2016
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If
            ' Selecting columns 3 to 4 of the target row makes .Clip return both old cells in one
            ' string for the undo record.
            .Row = pozyolu
            .Col = 3
            .RowSel = pozyolu
            .ColSel = 4
            '----------------
            Geri_Al_Row(Geri_Al_Sayac) = .Row
            Geri_Al_Col(Geri_Al_Sayac) = .Col
            Al_Row(Geri_Al_Sayac) = .RowSel
            Al_Col(Geri_Al_Sayac) = .ColSel
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip
            '-----------------
            .set_TextMatrix(pozyolu, 3, Trim(Mid(ComboBox5.Text, 1, karakter)))
            .set_TextMatrix(pozyolu, 4, Trim(Mid(ComboBox5.Text, karakter + 3)))
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_prf.Visible = False
        End With
    End Sub
    Public Sub Onizcik()
        Me.Enabled = True
    End Sub
    Public Sub Onizyazdir()
        On Error Resume Next
        If yz1 < 1 Then
            Exit Sub
        End If
        ' Only the first branch whose test matches runs, so when several forms are disabled at
        ' once the order of these checks decides the print arguments.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 12, 0, 0)
        ElseIf Metrajicmali.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 8, 0, 0)
        ElseIf Metrajicmalbir.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 9, 0, 0)
        ElseIf Pursantaj.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 6, 0, 0)
        ElseIf Mahal1.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 4, 0, 0)
        ElseIf Mahal2.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 5, 0, 0)
        ElseIf Tarifler.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 3, 0, 0)
        ElseIf Mahal3.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 118, 0, 1)
        ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 12, 0, 0)
        ElseIf GeneleOranlaBulMenu.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 7, 0, 0)
        ElseIf IslereOranlaBulMenu.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 9, 0, 0)
        ElseIf GrubuOraniylaBulMenu.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 7, 5, 0)
        End If
    End Sub
    Public Sub Mukcik()
        Mukayeseli.Visible = True
        Birimfiyatmukayeseli.Visible = True
    End Sub

    Private Sub Elektrik_metraj_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' The grid keeps a fixed 145-unit gap below it as the form height changes.
        AxMSFlexGrid1.Height = Me.Height - 145

    End Sub

End Class
