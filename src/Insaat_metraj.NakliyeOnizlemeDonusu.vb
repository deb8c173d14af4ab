' Loads transport price items from two SQLite price tables into a combo box and takes a default
' unit price, then fills the main grid from a second grid and computes costs in it. The main grid
' is treated as 15-row blocks starting at row 1, and Nakliyehaktar and Nakliyehesap use the same
' row offsets, so the fill has to run before the calculation reads rows i+4 to i+8. The other
' methods re-enable the form, choose print arguments by which menu item is disabled, show two menu
' items again, and tie the grid height to the form height. Both grid methods use On Error Resume
' Next, so a failing statement is skipped and the next one runs.
Imports System.Data.SQLite
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both lookups match one price date and fall back to the date one below it when nothing usable
    ''' comes back. The grid copy runs after the connection is closed.
    ''' </summary>
    Sub Nakliyehaktar()
        On Error Resume Next
        ' The form-level connection is opened only when it is closed and is closed again after the
        ' second lookup.
        If (baglanti.State = ConnectionState.Closed) Then
            baglanti.Open()
        End If
        ' Fill appends to the table, so rows from earlier runs are cleared first, along with the
        ' combo items.
        ds.Clear()
        table.Clear()
        ComboBox7.Items.Clear()
        'NAKLİYE POZU AYARI
        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No LIKE '15.100%' AND Poz_Fiyat_Tarihi=@tarih UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No LIKE '15.100%' And Poz_Fiyat_Tarihi =@tarih", baglanti)
        ' The same @tarih value is bound to both halves of the UNION. Each row becomes one combo
        ' entry joined as number - name - unit - price.
        adaptor.SelectCommand.Parameters.AddWithValue("@tarih", Sifre_reg.DosyaAdlari)
        adaptor.Fill(table)
        For Each row As DataRow In table.Rows
            ComboBox7.Items.Add(row("Poz_No") & " - " & row("Poz_Adi") & " - " & row("Poz_Olcu_Birimi") & " - " & row("Poz_Birim_Fiyati"))
        Next
        ' No entry for the date, so the key is read with Val and lowered by one: a key Val reads
        ' as N is retried as N - 1, and a non-numeric key becomes "-1".
        If ComboBox7.Items.Count < 1 Then
            adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No LIKE '15.100%' AND Poz_Fiyat_Tarihi=@tarih UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No LIKE '15.100%' And Poz_Fiyat_Tarihi =@tarih", baglanti)
            adaptor.SelectCommand.Parameters.AddWithValue("@tarih", (Val(Sifre_reg.DosyaAdlari) - 1).ToString())
            ' The table is not cleared here, but the first query returned no rows, so only the
            ' fallback rows are listed.
            adaptor.Fill(table)
            For Each row As DataRow In table.Rows
                ComboBox7.Items.Add(row("Poz_No") & " - " & row("Poz_Adi") & " - " & row("Poz_Olcu_Birimi") & " - " & row("Poz_Birim_Fiyati"))
            Next
        End If
        ' Cleared again so the single-item price lookup doesn't see the transport rows.
        ds.Clear()
        table.Clear()
        adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No LIKE '10.110.1003' AND Poz_Fiyat_Tarihi=@tarih UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No LIKE '10.110.1003' And Poz_Fiyat_Tarihi =@tarih", baglanti)
        adaptor.SelectCommand.Parameters.AddWithValue("@tarih", Sifre_reg.DosyaAdlari)
        adaptor.Fill(table)
        Dim fy As Double

        ' fy ends as the last row's price, or 0 when no row came back.
        For Each row As DataRow In table.Rows
            fy = row("Poz_Birim_Fiyati")
        Next

        ' The fallback also runs when a row exists but its price is below 1. The new rows are
        ' appended and the loop again keeps the last one.
        If fy < 1 Then
            adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No LIKE '10.110.1003' AND Poz_Fiyat_Tarihi=@tarih UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No LIKE '10.110.1003' And Poz_Fiyat_Tarihi =@tarih", baglanti)
            adaptor.SelectCommand.Parameters.AddWithValue("@tarih", (Val(Sifre_reg.DosyaAdlari) - 1).ToString())
            adaptor.Fill(table)
            For Each row As DataRow In table.Rows
                fy = row("Poz_Birim_Fiyati")
            Next
        End If
        baglanti.Close()
        With AxMSFlexGrid1
            ' Each 15-row block is copied from AxMSFlexGrid2 cell by cell. Blank cells get
            ' defaults: "1" for rows i+4 and i+7 column 2, "Ocaktan" and "Hayır" for the column 4
            ' choices, and the looked-up price for row i+6 column 2.
            For i As Integer = 1 To .Rows - 1 Step 15
                .TextMatrix(i + 1, 2) = AxMSFlexGrid2.TextMatrix(i + 1, 2)
                .TextMatrix(i + 1, 4) = AxMSFlexGrid2.TextMatrix(i + 1, 4)
                .TextMatrix(i + 2, 2) = AxMSFlexGrid2.TextMatrix(i + 2, 2)
                .TextMatrix(i + 2, 4) = AxMSFlexGrid2.TextMatrix(i + 2, 4)
                .TextMatrix(i + 4, 2) = AxMSFlexGrid2.TextMatrix(i + 4, 2)
                If Trim(.TextMatrix(i + 4, 2)) = "" Then .TextMatrix(i + 4, 2) = "1"
                .TextMatrix(i + 4, 4) = AxMSFlexGrid2.TextMatrix(i + 4, 4)
                If Trim(.TextMatrix(i + 4, 4)) = "" Then .TextMatrix(i + 4, 4) = "Ocaktan"
                .TextMatrix(i + 5, 2) = AxMSFlexGrid2.TextMatrix(i + 5, 2)
                .TextMatrix(i + 5, 4) = AxMSFlexGrid2.TextMatrix(i + 5, 4)
                If Trim(.TextMatrix(i + 5, 4)) = "" Then .TextMatrix(i + 5, 4) = "Hayır"
                .TextMatrix(i + 6, 2) = AxMSFlexGrid2.TextMatrix(i + 6, 2)
                ' With fy = 1234.5 the cell gets 1234.5 formatted with group separators and at
                ' most two decimals.
                If Trim(.TextMatrix(i + 6, 2)) = "" Then .TextMatrix(i + 6, 2) = fy.ToString("###,###,##0.##")
                .TextMatrix(i + 6, 4) = AxMSFlexGrid2.TextMatrix(i + 6, 4)
                If Trim(.TextMatrix(i + 6, 4)) = "" Then .TextMatrix(i + 6, 4) = "Hayır"
                .TextMatrix(i + 7, 2) = AxMSFlexGrid2.TextMatrix(i + 7, 2)
                If Trim(.TextMatrix(i + 7, 2)) = "" Then .TextMatrix(i + 7, 2) = "1"
                .TextMatrix(i + 7, 4) = AxMSFlexGrid2.TextMatrix(i + 7, 4)
                .TextMatrix(i + 8, 2) = AxMSFlexGrid2.TextMatrix(i + 8, 2)
                .TextMatrix(i + 8, 3) = AxMSFlexGrid2.TextMatrix(i + 8, 3)
                .TextMatrix(i + 8, 4) = AxMSFlexGrid2.TextMatrix(i + 8, 4)
            Next

        End With
    End Sub
    ''' <summary>
    ''' Computes each block's cost from the filled cells. The chain is row i+10 (base), then i+11
    ''' (times row i+2), i+12 (25 percent) and i+13 (sum).
    ''' </summary>
    Sub Nakliyehesap()
        ' nY is reset for each block and set only inside the branches below. A block whose row
        ' i+6 column 4 holds neither "Evet" nor "Hayır" gets no formula choice.
        Dim yks As Double, pses As String, nY As Byte = 0
        On Error Resume Next
        With AxMSFlexGrid1
            For i As Integer = 1 To .Rows - 1 Step 15
                nY = 0
                ' Row i+6 column 4 and the value in row i+5 column 2 choose the formula. A value
                ' of exactly 10000 still takes the second branch.
                If .TextMatrix(i + 6, 4) = "Evet" Then
                    .TextMatrix(i + 7, 4) = "A x 0,00023 x K x M x G"
                    nY = 1
                ElseIf .TextMatrix(i + 6, 4) = "Hayır" And Val(.TextMatrix(i + 5, 2)) <= 10000 Then
                    .TextMatrix(i + 7, 4) = "A x 0,00017 x K x M x G"
                    nY = 2
                ElseIf .TextMatrix(i + 6, 4) = "Hayır" And Val(.TextMatrix(i + 5, 2)) > 10000 Then
                    .TextMatrix(i + 7, 4) = "AxKx(0,0007xM+0,01)xG"
                    nY = 3
                End If
                ' A non-numeric entry clears the cell, focuses the grid and ends the whole run, so
                ' later blocks keep their old results.
                If Trim(.TextMatrix(i + 4, 2)) <> "" And IsNumeric(.TextMatrix(i + 4, 2)) = False Then
                    MsgBox("Rakam Giriniz.", MsgBoxStyle.Exclamation, "UYARI")
                    .TextMatrix(i + 4, 2) = ""
                    .Focus()
                    Return
                End If
                If Trim(.TextMatrix(i + 5, 2)) <> "" And IsNumeric(.TextMatrix(i + 5, 2)) = False Then
                    MsgBox("Rakam Giriniz.", MsgBoxStyle.Exclamation, "UYARI")
                    .TextMatrix(i + 5, 2) = ""
                    .Focus()
                    Return
                End If
                If Trim(.TextMatrix(i + 6, 2)) <> "" And IsNumeric(.TextMatrix(i + 6, 2)) = False Then
                    MsgBox("Rakam Giriniz.", MsgBoxStyle.Exclamation, "UYARI")
                    .TextMatrix(i + 6, 2) = ""
                    .Focus()
                    Return
                End If
                If Trim(.TextMatrix(i + 7, 2)) <> "" And IsNumeric(.TextMatrix(i + 7, 2)) = False Then
                    MsgBox("Rakam Giriniz.", MsgBoxStyle.Exclamation, "UYARI")
                    .TextMatrix(i + 7, 2) = ""
                    .Focus()
                    Return
                End If
                ' pses is the text before " = ". For "15.100.1001 = x", InStr gives 12 and Mid
                ' plus Trim give "15.100.1001". With no " = ", pst is 0 and pses is empty.
                Dim pst As Integer = InStr(1, .TextMatrix(i + 8, 2), " = ", CompareMethod.Text)
                pses = Trim(Mid(.TextMatrix(i + 8, 2), 1, pst))
                ' For the two listed items with "Fabrikadan", only two thirds of row i+8 column 4
                ' is added. For example, 30 becomes 20. A non-numeric value adds 0.
                If .TextMatrix(i + 4, 4) = "Fabrikadan" And (Trim(pses) = "15.100.1001" Or Trim(pses) = "15.100.1004") Then
                    If IsNumeric(.TextMatrix(i + 8, 4)) Then
                        yks = CDbl(.TextMatrix(i + 8, 4)) / 3 * 2
                    Else
                        yks = 0
                    End If
                Else
                    If IsNumeric(.TextMatrix(i + 8, 4)) Then
                        yks = CDbl(.TextMatrix(i + 8, 4))
                    Else
                        yks = 0
                    End If
                End If
                ' Blanked first so that if a CDbl below fails and its assignment is skipped, the
                ' cell stays empty instead of keeping a stale result.
                .TextMatrix(i + 10, 4) = ""
                If nY = 1 And IsNumeric(.TextMatrix(i + 5, 2)) = True Then
                    ' Row i+5 is divided by 1000 here. With rows i+4=1, i+5=5000, i+6=2, i+7=1 and
                    ' yks=0, the result is 0.00023*2*5*1 = 0.0023, which is shown as 0 at two
                    ' decimals.
                    .TextMatrix(i + 10, 4) = (Math.Round(CDbl(.TextMatrix(i + 7, 2)) * 0.00023 * CDbl(.TextMatrix(i + 6, 2)) * (CDbl(.TextMatrix(i + 5, 2)) / 1000) * CDbl(.TextMatrix(i + 4, 2)) + yks, 4)).ToString("###,###,##0.##")
                ElseIf nY = 2 And IsNumeric(.TextMatrix(i + 5, 2)) = True Then
                    ' There is no division by 1000 here. The same inputs give 1*0.00017*2*5000*1 =
                    ' 1.7.
                    .TextMatrix(i + 10, 4) = (Math.Round(CDbl(.TextMatrix(i + 7, 2)) * 0.00017 * CDbl(.TextMatrix(i + 6, 2)) * CDbl(.TextMatrix(i + 5, 2)) * CDbl(.TextMatrix(i + 4, 2)) + yks, 4)).ToString("###,###,##0.##")
                ElseIf nY = 3 And IsNumeric(.TextMatrix(i + 5, 2)) = True Then
                    ' With row i+5 = 20000 the factor is 0.0007*20+0.01 = 0.024. With rows i+4=1,
                    ' i+6=50, i+7=1 and yks=0, the result is 1.2.
                    .TextMatrix(i + 10, 4) = (Math.Round(CDbl(.TextMatrix(i + 7, 2)) * CDbl(.TextMatrix(i + 6, 2)) * (0.0007 * (CDbl(.TextMatrix(i + 5, 2)) / 1000) + 0.01) * CDbl(.TextMatrix(i + 4, 2)) + yks, 4)).ToString("###,###,##0.##")
                Else
                    .TextMatrix(i + 10, 4) = ""
                End If
                ' The multiplication parses the formatted text of row i+10, so it uses the value
                ' already rounded to two decimals. For example, 1.7 times 100 gives 170.
                If IsNumeric(.TextMatrix(i + 10, 4)) = True And IsNumeric(.TextMatrix(i + 2, 4)) = True Then
                    .TextMatrix(i + 11, 4) = (CDbl(.TextMatrix(i + 10, 4)) * CDbl(.TextMatrix(i + 2, 4))).ToString("###,###,##0.##")
                Else
                    .TextMatrix(i + 11, 4) = ""
                End If
                If IsNumeric(.TextMatrix(i + 11, 4)) Then
                    ' Continuing the example, 25 percent of 170 gives 42.5.
                    .TextMatrix(i + 12, 4) = (CDbl(.TextMatrix(i + 11, 4)) * 25 / 100).ToString("###,###,##0.##")
                Else
                    .TextMatrix(i + 12, 4) = ""
                End If
                If IsNumeric(.TextMatrix(i + 11, 4)) = True And IsNumeric(.TextMatrix(i + 12, 4)) = True Then
                    ' The total adds the two displayed values, so 170 + 42.5 gives 212.5.
                    .TextMatrix(i + 13, 4) = (CDbl(.TextMatrix(i + 11, 4)) + CDbl(.TextMatrix(i + 12, 4))).ToString("###,###,##0.##")
                Else
                    .TextMatrix(i + 13, 4) = ""
                End If
            Next
        End With
    End Sub

    Sub Onizcik()
        ' Re-enables the form.
        Enabled = True
    End Sub

    ''' <summary>
    ''' Prints the two grids and TextBox1 with an argument set chosen by the first disabled menu
    ''' item in the order below. When none is disabled, nothing is printed.
    ''' </summary>
    Sub Onizyazdir()
        On Error Resume Next
        ' Nothing is printed unless Fonksiyonlar.yz1 is at least 1.
        If Fonksiyonlar.yz1 < 1 Then Return

        ' The checks run in order and return on the first match, so a later item is not checked
        ' when an earlier one is disabled.
        If Metraj.Enabled = False Or Metrajform.Enabled = False Or Demirmetraj.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 12, 0, 0)
            Return
        End If
        If Metrajicmali.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
            Return
        End If
        If Metrajicmalbir.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)
            Return
        End If
        If Pursantaj.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 6, 0, 0)
            Return
        End If
        If Mahal1.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 4, 0, 0)
            Return
        End If
        If Mahal2.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 5, 0, 0)
            Return
        End If
        If Tarifler.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 3, 0, 0)
            Return
        End If
        If Mahal3.Enabled = False Then
            ' This branch alone passes 1 as the last argument.
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 118, 0, 1)
            Return
        End If
        If Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 12, 0, 0)
            Return
        End If
        If GeneleOranlaMenu.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 7, 0, 0)
            Return
        End If
        If IslereOranlaMenu.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)
            Return
        End If
        If GrubuOraniylaBulMenu.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 7, 5, 0)
            Return
        End If
        ' This is the last check, for the transport view. Its arguments differ in the second
        ' value.
        If NakliyeHes.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 5, 1, 0)
            Return
        End If
    End Sub
    Sub Mukcik()
        ' Shows both comparison menu items.
        Mukayeseli.Visible = True
        Birimfiyatmukayeseli.Visible = True
    End Sub

    Private Sub Insaat_metraj_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The grid height follows the form height with a fixed 145 subtracted.
        AxMSFlexGrid1.Height = Height - 145
    End Sub
End Class
