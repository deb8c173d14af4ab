' Holds several helpers of the same form: building a revision table in AxMSFlexGrid1 from rows of
' AxMSFlexGrid2, choosing print settings for the current grid, detecting which of eight .met files
' exists for the current job, and resizing the grid with the form. Revizebir_hesap needs
' AxMSFlexGrid2 and ilksozbed to be filled first. It also needs AxMSFlexGrid1 to have enough rows
' for the copied lines plus a totals row.
Imports System.Data.SQLite
Imports AxMSFlexGridLib
Imports System.Xml.Serialization
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    Public Sub Revizebir_hesap()
        ' Any failing step, such as a non-numeric cell or a row index past the grid's end, is
        ' skipped silently and the loop carries on.
        On Error Resume Next
        Dim topkesfis As Double
        Dim top_mal As Double
        Dim satirsay As Integer
        With Me.AxMSFlexGrid1
            ' The menu's checked state picks between filling the table and blanking it.
            If Me.RevizehesapMenu.Checked = True Then
                For i As Integer = 1 To Me.AxMSFlexGrid2.Rows - 1
                    If Trim(Me.AxMSFlexGrid2.get_TextMatrix(i, 2)) <> "" Then
                        ' A source row qualifies only if columns 5, 6 and 8 are numeric and column
                        ' 8 is more than 1.2 times column 6.
                        If IsNumeric(Me.AxMSFlexGrid2.get_TextMatrix(i, 8)) AndAlso IsNumeric(Me.AxMSFlexGrid2.get_TextMatrix(i, 6)) AndAlso IsNumeric(Me.AxMSFlexGrid2.get_TextMatrix(i, 5)) AndAlso CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 8)) > CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 6)) * 1.2 Then
                            ' It also needs the excess (column 8 minus column 6) times column 5 to
                            ' be more than 1% of ilksozbed. Example: 150, 100 and 10 give 500,
                            ' which passes when ilksozbed is 20000, since 500 > 200.
                            If (CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 8)) - CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 6))) * CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 5)) > ilksozbed * 0.01 Then

                                ' satirsay counts qualifying rows, so matches are packed from row
                                ' 1 with no gaps. Column 1 gets the running number.
                                satirsay = satirsay + 1
                                .set_TextMatrix(satirsay, 1, satirsay)
                                .set_TextMatrix(satirsay, 2, Me.AxMSFlexGrid2.get_TextMatrix(i, 2))
                                .set_TextMatrix(satirsay, 3, Me.AxMSFlexGrid2.get_TextMatrix(i, 3))
                                .set_TextMatrix(satirsay, 4, Me.AxMSFlexGrid2.get_TextMatrix(i, 4))
                                .set_TextMatrix(satirsay, 5, Me.AxMSFlexGrid2.get_TextMatrix(i, 5))
                                .set_TextMatrix(satirsay, 6, Me.AxMSFlexGrid2.get_TextMatrix(i, 6))
                                .set_TextMatrix(satirsay, 7, Me.AxMSFlexGrid2.get_TextMatrix(i, 8))
                                .set_TextMatrix(satirsay, 8, Me.AxMSFlexGrid2.get_TextMatrix(i, 11))
                                Dim hesap As Double = CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 8)) - CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 6))
                                ' Column 9 is column 8 minus 1.2 times column 6; for the example,
                                ' 150 − 120 = 30.
                                .set_TextMatrix(satirsay, 9, CStr(CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 8)) - CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 6)) * 1.2))
                                ' Column 10 scales column 5 down by the full excess's share of
                                ' ilksozbed. For the example: 10 × (1 − 50 × 10 / 20000) = 9.75.
                                .set_TextMatrix(satirsay, 10, Format(CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 5)) * (1 - hesap * CDbl(Me.AxMSFlexGrid2.get_TextMatrix(i, 5)) / ilksozbed), "###,###,##0.##"))
                                ' Column 11 prices the part up to column 9 at column 5 and the
                                ' column 9 part at column 10. For the example: (150 − 30) × 10 +
                                ' 30 × 9.75 = 1492.5. The formatted cells are read back with CDbl.
                                .set_TextMatrix(satirsay, 11, Format((CDbl(.get_TextMatrix(satirsay, 7)) - CDbl(.get_TextMatrix(satirsay, 9))) * CDbl(.get_TextMatrix(satirsay, 5)) + CDbl(.get_TextMatrix(satirsay, 9)) * CDbl(.get_TextMatrix(satirsay, 10)), "###,###,##0.##"))
                                topkesfis = topkesfis + CDbl(.get_TextMatrix(satirsay, 11))
                                ' Column 12 is the source's column 11 (copied into column 8) minus
                                ' column 11. It is summed into top_mal.
                                .set_TextMatrix(satirsay, 12, Format(CDbl(.get_TextMatrix(satirsay, 8)) - CDbl(.get_TextMatrix(satirsay, 11)), "###,###,##0.##"))
                                top_mal = top_mal + CDbl(.get_TextMatrix(satirsay, 12))
                            End If
                        End If
                    End If
                Next
                ' The totals go in the row just below the last match; with no matches they land in
                ' row 1.
                .set_TextMatrix(satirsay + 1, 10, "Toplam=")
                .set_TextMatrix(satirsay + 1, 11, Format(topkesfis, "###,###,##0.##"))
                .set_TextMatrix(satirsay + 1, 12, Format(top_mal, "###,###,##0.##"))
            ElseIf Me.RevizehesapMenu.Checked = False Then
                ' Blanks every cell except the fixed row 0 and column 0.
                For i As Integer = 1 To Me.AxMSFlexGrid1.Rows - 1
                    For j As Byte = 1 To Me.AxMSFlexGrid1.Cols - 1
                        .set_TextMatrix(i, j, "")
                    Next
                Next
            End If
        End With
    End Sub
    Public Sub Onizcik()
        ' Makes the whole form accept input again.
        Me.Enabled = True
    End Sub
    Public Sub Onizyazdir()
        On Error Resume Next
        ' Nothing is printed unless yz1 is at least 1.
        If yz1 < 1 Then Exit Sub
        ' The groups are tested in order, and the first group holding any disabled control decides
        ' the numbers passed to FlexGridPrint. If no control is disabled, nothing is printed. Or
        ' evaluates every operand.
        If Me.Insaat_metraj.Enabled = False Or Me.Insaatmetrajformu.Enabled = False Or Me.Demirmetraj.Enabled = False Or Me.Tesisatmetraj.Enabled = False Or Me.tesisatmetrajformu.Enabled = False Or Me.Elektrikmetraj.Enabled = False Or Me.Elektrikmetrajformu.Enabled = False Or Me.Tefrismetraj.Enabled = False Or Me.Tefrismetrajform.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, Me.AxMSFlexGrid1, Me.AxMSFlexGrid3, Me.textBox1, 12, 0, 0)
        ElseIf Me.Insaatyesildefter.Enabled = False Or Me.Tesisatyesildefter.Enabled = False Or Me.Elektrikyesildefter.Enabled = False Or Me.Tefrisyesildefter.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, Me.AxMSFlexGrid1, Me.AxMSFlexGrid3, Me.textBox1, 8, 0, 0)
        ElseIf Me.Insaatmetrajicmali.Enabled = False Or Me.Tesisatmetrajicmali.Enabled = False Or Me.Elektrikmetrajicmali.Enabled = False Or Me.Tefrismetrajicmali.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, Me.AxMSFlexGrid1, Me.AxMSFlexGrid3, Me.textBox1, 12, 0, 0)
        ElseIf Me.Revizehesap.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, Me.AxMSFlexGrid1, Me.AxMSFlexGrid3, Me.textBox1, 13, 0, 0)
        ElseIf Me.Ihzaraat.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, Me.AxMSFlexGrid1, Me.AxMSFlexGrid3, Me.textBox1, 10, 0, 0)
        ElseIf Me.Nakliyeler.Enabled = False Then
            Flexyazdir.FlexGridPrint(Me, Me.AxMSFlexGrid1, Me.AxMSFlexGrid3, Me.textBox1, 5, 1, 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 to 8 for the first of eight .met files found, in the fixed order tested below, or
    ''' 0 if none is found.
    ''' </summary>
    Public Function Gorsifirla() As Byte
        Dim dosyaadi As String
        Dim secim As Byte = 0
        On Error Resume Next
        ' Dir returns only the file name, or "" when the path does not exist. All probes use the
        ' same folder built from galrotiadosyayolu, DosyaAdlari and isinadi.
        dosyaadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purinsmuk.met")
        If dosyaadi <> "" Then
            GoTo dosyager
        Else
            dosyaadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesmuk.met")
            If dosyaadi <> "" Then
                GoTo dosyager
            Else
                dosyaadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkmuk.met")
                If dosyaadi <> "" Then
                    GoTo dosyager
                Else
                    dosyaadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrismuk.met")
                    If dosyaadi <> "" Then
                        GoTo dosyager
                    Else
                        dosyaadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purinsbirmuk.met")
                        If dosyaadi <> "" Then
                            GoTo dosyager
                        Else
                            dosyaadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purtesbirmuk.met")
                            If dosyaadi <> "" Then
                                GoTo dosyager
                            Else
                                dosyaadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purelkbirmuk.met")
                                If dosyaadi <> "" Then
                                    GoTo dosyager
                                Else
                                    dosyaadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purrisbirmuk.met")
                                    If dosyaadi <> "" Then
                                        GoTo dosyager
                                    Else
                                        ' Leaving here gives the Byte default, 0.
                                        Exit Function
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
' Maps the found name to its code by exact string comparison; a name matching none of them leaves
' secim at 0.
dosyager:
        If dosyaadi = "purinsmuk.met" Then secim = 1
        If dosyaadi = "purtesmuk.met" Then secim = 2
        If dosyaadi = "purelkmuk.met" Then secim = 3
        If dosyaadi = "purrismuk.met" Then secim = 4
        If dosyaadi = "purinsbirmuk.met" Then secim = 5
        If dosyaadi = "purtesbirmuk.met" Then secim = 6
        If dosyaadi = "purelkbirmuk.met" Then secim = 7
        If dosyaadi = "purrisbirmuk.met" Then secim = 8
        Return (secim)
    End Function
    Private Sub Birimfiy_teklifhakedis_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Keeps the grid 145 units shorter than the form's full height each time the form is
        ' resized.
        Me.AxMSFlexGrid1.Height = Me.Height - 145
    End Sub
End Class
