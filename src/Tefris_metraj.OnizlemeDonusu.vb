' Copies a combo box choice into two grid cells after saving what they held, chooses a print
' layout for the grid, and keeps the grid sized to the form. Kaydet_prf_Click stores the
' selection, top row and clip text in the class-level Geri_Al arrays at index Geri_Al_Sayac before
' overwriting columns 3 and 4 of row pozyolu. Onizyazdir tests menu items in a fixed order and
' uses the first disabled one to pick the FlexGridPrint arguments.
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Kaydet_prf_Click(sender As Object, e As EventArgs) Handles Kaydet_prf.Click


        On Error Resume Next

        If ComboBox5.Text = "" Then Exit Sub

        ' ikinciic is where the first " _ " separator starts. For "A _ B" it is 2, so column 3
        ' gets "A" and column 4 gets the text from position 5, "B". With no separator it is 0, so
        ' column 3 is empty and column 4 starts at the third character.
        Dim ikinciic As Integer = InStr(1, ComboBox5.Text, " _ ", CompareMethod.Text)
        With AxMSFlexGrid1

            ' Each save takes the next slot and sets ileri_Sayac to -1. When the counter reaches
            ' the array length, all six parallel arrays grow by one so they stay indexable
            ' together.
            ileri_Sayac = -1
            Geri_Al_Sayac += 1

            If Geri_Al_Sayac >= Geri_Al_Yazi.Count Then
                ReDim Preserve Geri_Al_Yazi(UBound(Geri_Al_Yazi) + 1)
                ReDim Preserve Geri_Al_Row(UBound(Geri_Al_Row) + 1)
                ReDim Preserve Geri_Al_Col(UBound(Geri_Al_Col) + 1)
                ReDim Preserve Al_Row(UBound(Al_Row) + 1)
                ReDim Preserve Al_Col(UBound(Al_Col) + 1)
                ReDim Preserve Top_R(UBound(Top_R) + 1)
            End If

            ' Selecting columns 3 to 4 first makes .Clip capture exactly the two cells about to be
            ' overwritten.
            .Row = pozyolu
            .Col = 3
            .RowSel = pozyolu
            .ColSel = 4
            Geri_Al_Row(Geri_Al_Sayac) = .Row
            Geri_Al_Col(Geri_Al_Sayac) = .Col
            Al_Row(Geri_Al_Sayac) = .RowSel
            Al_Col(Geri_Al_Sayac) = .ColSel
            Top_R(Geri_Al_Sayac) = .TopRow
            Geri_Al_Yazi(Geri_Al_Sayac) = .Clip

            .TextMatrix(pozyolu, 3) = Trim(Mid(ComboBox5.Text, 1, ikinciic))
            .TextMatrix(pozyolu, 4) = Trim(Mid(ComboBox5.Text, ikinciic + 3))

            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_prf.Visible = False

        End With

    End Sub

    Sub Onizcik()

        Me.Enabled = True


    End Sub

    Sub Onizyazdir()

        On Error Resume Next

        ' Nothing is printed when yz1 is below 1.
        If yz1 < 1 Then Exit Sub

        ' Each match ends the routine with Exit Sub, so when several items are disabled, the
        ' earliest check decides the layout number.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 12, 0, 0)

            Exit Sub

        End If

        If Metrajicmali.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 8, 0, 0)

            Exit Sub
        End If

        If Metrajicmalbir.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 9, 0, 0)
            Exit Sub
        End If

        If Pursantaj.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 6, 0, 0)

            Exit Sub
        End If

        If Mahal1.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 4, 0, 0)

            Exit Sub
        End If

        If Mahal2.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 5, 0, 0)

            Exit Sub
        End If

        If Tarifler.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 3, 0, 0)
            Exit Sub
        End If

        If Mahal3.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 118, 0, 1)

            Exit Sub
        End If

        If Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 12, 0, 0)
            Exit Sub
        End If


        If GeneleOranlaBulMenu.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 7, 0, 0)

            Exit Sub
        End If

        If IslereOranlaBulMenu.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 9, 0, 0)

            Exit Sub
        End If

        If GrubuOraniylaBulMenu.Enabled = False Then

            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 7, 5, 0)

            Exit Sub
        End If

    End Sub

    Sub Mukcik()

        Mukayeseli.Visible = True
        Birimfiyatmukayeseli.Visible = True

    End Sub

    Private Sub Tefris_metraj_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        AxMSFlexGrid1.Height = Me.Height - 145
    End Sub

End Class
