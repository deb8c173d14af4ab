' Writes a choice from ComboBox5 into two cells of the grid, keeping an undo record first. It also
' prints the grid with a layout picked from which other form is disabled, re-enables this form,
' shows the comparison menu items, and sizes the grid to the form. The save handler adds entries
' to six parallel undo arrays, indexed by Geri_Al_Sayac, and resets ileri_Sayac to -1.
Imports AxMSFlexGridLib

Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Kaydet_prf_Click(sender As Object, e As EventArgs) Handles Kaydet_prf.Click
        On Error Resume Next

        ' With an empty selection nothing is written and no undo entry is made.
        If ComboBox5.Text = "" Then Exit Sub
        ' d is where " _ " starts in the text, or 0 when the text has none.
        Dim d As Integer = InStr(1, ComboBox5.Text, " _ ", CompareMethod.Text)
        With AxMSFlexGrid1
            ileri_Sayac = -1
            Geri_Al_Sayac += 1
            ' All six arrays grow together, so each one keeps a slot at index Geri_Al_Sayac.
            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If

            ' Columns 3 to 4 of row pozyolu are selected, so .Clip saves both old cell values
            ' before they are overwritten.
            .Row = pozyolu : .Col = 3
            .RowSel = pozyolu : .ColSel = 4
            Geri_Al_Row(Geri_Al_Sayac) = .Row
            Geri_Al_Col(Geri_Al_Sayac) = .Col
            Al_Row(Geri_Al_Sayac) = .RowSel
            Al_Col(Geri_Al_Sayac) = .ColSel
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

            ' For "A _ B", d is 2: column 3 gets Trim("A ") = "A" and column 4 gets Mid from
            ' position 5, "B". When d is 0, column 3 gets "" and column 4 gets the text from
            ' position 3 on.
            .set_TextMatrix(pozyolu, 3, (Trim(Mid(ComboBox5.Text, 1, d))))
            .set_TextMatrix(pozyolu, 4, (Trim(Mid(ComboBox5.Text, d + 3))))
        End With

        ComboBox4.Visible = False
        ComboBox5.Visible = False
        Kaydet_prf.Visible = False
    End Sub

    Sub Onizcik()
        Enabled = True
    End Sub

    Sub Onizyazdir()
        On Error Resume Next
        ' Nothing prints when yz1 is below 1.
        If yz1 < 1 Then Exit Sub
        ' The first disabled form in this order decides the arguments, so earlier checks win when
        ' several forms are disabled.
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
        ElseIf GrubuOraniylaBulMenuI.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 7, 5, 0)
        End If
    End Sub

    Sub Mukcik()
        Mukayeseli.Visible = True
        Birimfiyatmukayeseli.Visible = True
    End Sub

    Private Sub Tesisat_metraj_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The grid stays 145 shorter than the form at every resize.
        AxMSFlexGrid1.Height = Height - 145
    End Sub

End Class
