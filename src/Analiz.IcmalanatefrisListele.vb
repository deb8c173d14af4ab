' Builds tefriş cost-breakdown listings in FlexGrid controls from SQLite analysis data, and adds
' helpers for printing, marker-file detection and layout. Icmalanatefris reads the poz rows of
' AxMSFlexGrid2 and, for each one, looks up its price date and its components. It writes them into
' a target grid with one extra level of sub-analysis and a total per poz. listele merges rows of
' AxMSFlexGrid4 that share a code into AxMSFlexGrid1, sums their figures, sorts them and renumbers
' them. The routines share the form's connection baglanti, its adapters and tables, the yenitarih
' array and the Sifre_reg settings.
Imports System.Data.SQLite
Imports galrotia.Fonksiyonlar
Partial Public Class Analiz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills msflex from row 1 down: a numbered poz row, its component rows, any sub-component
    ''' rows, and a "Poz Toplamı=" row. The running row index her grows past the source row index n,
    ''' so msflex must already have enough rows. Any exception, including an out-of-range row, shows
    ''' a message box and stops the fill part-way.
    ''' </summary>
    Public Sub Icmalanatefris(ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid)
        ' Holds one price date per poz, indexed by pozsirano from 1, so indexes up to 500 fit;
        ' more poz rows raise an exception that the Catch handles.
        ReDim yenitarih(500)
        Try
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            Dim n As Integer
            Dim Rayic_Birim_Fiyati As String
            Dim her As Integer
            Dim pozsirano As Integer
            Dim sira As Integer
            Dim totalizlemecarpan As Double
            Dim fiyatat As Boolean
            ds.Clear()
            Dim msf As AxMSFlexGridLib.AxMSFlexGrid = msflex
            ' Stops at Rows - 2, so the last row of AxMSFlexGrid2 is never read, besides the fixed
            ' header row 0.
            For n = 1 To AxMSFlexGrid2.Rows - 2
                ' A local declared inside a loop keeps its value between iterations, so the
                ' explicit reset after the poz total is what starts each poz from zero.
                Dim ToplamFiyat As Double
                her = her + 1
                pozsirano = pozsirano + 1
                msf.TextMatrix(her, 1) = pozsirano
                msf.TextMatrix(her, 2) = AxMSFlexGrid2.TextMatrix(n, 2)
                msf.TextMatrix(her, 3) = AxMSFlexGrid2.TextMatrix(n, 3)
                ' Source columns 4 and 5 are swapped here; source column 4 is also the poz
                ' quantity that later multiplies the component quantities.
                msf.TextMatrix(her, 4) = AxMSFlexGrid2.TextMatrix(n, 5)
                msf.TextMatrix(her, 5) = AxMSFlexGrid2.TextMatrix(n, 4)
                msf.TextMatrix(her, 9) = "Analize Git"
                msf.Col = 9
                msf.Row = her
                msf.CellBackColor = Color.AntiqueWhite

                ' Commas become dots so the price matches the stored Poz_Birim_Fiyati text.
                Rayic_Birim_Fiyati = Trim(AxMSFlexGrid2.TextMatrix(n, 6)).Replace(",", ".")

                table22.Clear()
                adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitefris WHERE Poz_No=@pozno AND Poz_Birim_Fiyati=@fiyat", baglanti)
                adaptor22.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid2.TextMatrix(n, 2)))
                adaptor22.SelectCommand.Parameters.AddWithValue("@fiyat", Rayic_Birim_Fiyati)
                adaptor22.Fill(table22)
                ' If several rows match, the last row's Poz_Fiyat_Tarihi wins; with no match the
                ' slot stays empty and the next line supplies a fallback.
                For Each dr1 As DataRow In table22.Rows
                    yenitarih(pozsirano) = dr1("Poz_Fiyat_Tarihi")
                Next
                If yenitarih(pozsirano) = "" Then yenitarih(pozsirano) = Sifre_reg.DosyaAdlari

                table.Clear()
                ' LIKE with no added wildcards acts as an equality match unless the poz number
                ' itself contains % or _.
                adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Analizlertefris WHERE Poz_No LIKE @pozno", baglanti)
                adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid2.TextMatrix(n, 2)))
                adaptor.Fill(table)
                Dim dr As DataRow
                For Each dr In table.Rows
                    ' Rows with an empty Rayic_No are skipped and take no grid row.
                    If Trim(dr("Rayic_No")) <> "" Then
                        her = her + 1


                        msf.TextMatrix(her, 2) = dr("Rayic_No")
                        msf.TextMatrix(her, 3) = dr("Rayic_Adi")
                        msf.TextMatrix(her, 4) = dr("Rayic_Olcu_Birimi")
                        msf.TextMatrix(her, 5) = dr("Rayic_Miktar")

                        ' Selects the price column by the offset d = Val(date) - Veri_tarihi,
                        ' cycling every 4 over offsets 0 to 19. For example, d = 6 gives 6 mod 4 =
                        ' 2, so Rayic_Birim_Fiyat2 is used. An offset outside 0 to 19 writes
                        ' nothing, leaving column 6 as it was.
                        If Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 4 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 8 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 12 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 16 Then
                            msf.TextMatrix(her, 6) = dr("Rayic_Birim_Fiyati")
                        ElseIf Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 1 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 5 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 9 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 13 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 17 Then
                            msf.TextMatrix(her, 6) = dr("Rayic_Birim_Fiyat1")
                        ElseIf Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 2 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 6 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 10 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 14 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 18 Then
                            msf.TextMatrix(her, 6) = dr("Rayic_Birim_Fiyat2")
                        ElseIf Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 3 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 7 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 11 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 15 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 19 Then
                            msf.TextMatrix(her, 6) = dr("Rayic_Birim_Fiyat3")
                        End If

                        ' Once the current year is past yilad + 3, every component price is forced
                        ' to "0", so amounts and totals become zero.
                        Dim sonfiyatyili As Integer = Sifre_reg.yilad + 3
                        Dim yeniyil As Integer = Date.Now.Year 'yeni yıl
                        If sonfiyatyili < yeniyil Then
                            msf.TextMatrix(her, 6) = "0"
                        End If

                        ' Quantity = Rayic_Miktar × poz quantity, e.g. 0.5 × 12 = 6. Amount =
                        ' quantity × unit price, formatted with thousands grouping and up to two
                        ' decimals, then parsed back to add it to the poz total.
                        If IsNumeric(msf.TextMatrix(her, 5)) And IsNumeric(msf.TextMatrix(her, 6)) Then
                            msf.TextMatrix(her, 7) = CDbl(msf.TextMatrix(her, 5)) * CDbl(AxMSFlexGrid2.TextMatrix(n, 4))
                            msf.TextMatrix(her, 8) = (CDbl(msf.TextMatrix(her, 7)) * CDbl(msf.TextMatrix(her, 6))).ToString("###,###,##0.##")
                            ToplamFiyat += CDbl(msf.TextMatrix(her, 8))
                        End If

                        ' Checks whether this component code is itself a poz with its own
                        ' analysis; if it is, the component gets expanded one more level.
                        table11.Clear()
                        adaptor11.SelectCommand = New SQLiteCommand("SELECT * FROM Analizlertefris WHERE Poz_No LIKE @pozno", baglanti)
                        adaptor11.SelectCommand.Parameters.AddWithValue("@pozno", Trim(msf.TextMatrix(her, 2)))
                        adaptor11.Fill(table11)
                        fiyatat = True
                        ' The component's computed quantity becomes the multiplier for its
                        ' sub-components; it is 0 if column 7 is not numeric.
                        totalizlemecarpan = If(IsNumeric(msf.TextMatrix(her, 7)), CDbl(msf.TextMatrix(her, 7)), 0)
                        For Each dr2 As DataRow In table11.Rows
                            ' Runs once, on the first sub-analysis row: it takes the component's
                            ' own amount back out of the total and blanks it so it is not counted
                            ' twice. It then marks the row "Y.A" with its own "Analize Git" cell.
                            If fiyatat = True Then
                                ToplamFiyat -= If(IsNumeric(msf.TextMatrix(her, 8)), CDbl(msf.TextMatrix(her, 8)), 0)
                                msf.TextMatrix(her, 1) = "Y.A"
                                msf.TextMatrix(her, 8) = ""
                                msf.TextMatrix(her, 9) = "Analize Git"
                                msf.Col = 9
                                msf.Row = her
                                msf.CellBackColor = Color.AntiqueWhite
                                fiyatat = False
                            End If
                            If Trim(dr2("Rayic_No")) <> "" Then
                                her = her + 1
                                msf.TextMatrix(her, 2) = dr2("Rayic_No")
                                msf.TextMatrix(her, 3) = dr2("Rayic_Adi")
                                msf.TextMatrix(her, 4) = dr2("Rayic_Olcu_Birimi")
                                msf.TextMatrix(her, 5) = dr2("Rayic_Miktar")

                                ' Uses the same offset-to-column rule as the component rows, keyed
                                ' by the parent poz's date.
                                If Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 4 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 8 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 12 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 16 Then
                                    msf.TextMatrix(her, 6) = dr2("Rayic_Birim_Fiyati")
                                ElseIf Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 1 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 5 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 9 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 13 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 17 Then
                                    msf.TextMatrix(her, 6) = dr2("Rayic_Birim_Fiyat1")
                                ElseIf Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 2 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 6 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 10 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 14 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 18 Then
                                    msf.TextMatrix(her, 6) = dr2("Rayic_Birim_Fiyat2")
                                ElseIf Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 3 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 7 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 11 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 15 Or Val(yenitarih(pozsirano)) = Sifre_reg.Veri_tarihi + 19 Then
                                    msf.TextMatrix(her, 6) = dr2("Rayic_Birim_Fiyat3")
                                End If

                                sonfiyatyili = Sifre_reg.yilad + 3
                                yeniyil = Date.Now.Year 'yeni yıl
                                If sonfiyatyili < yeniyil Then
                                    msf.TextMatrix(her, 6) = "0"
                                End If

                                If IsNumeric(msf.TextMatrix(her, 5)) And IsNumeric(msf.TextMatrix(her, 6)) Then
                                    ' Sub-component quantity = Rayic_Miktar × the parent
                                    ' component's quantity, e.g. 2 × 6 = 12. Deeper levels are not
                                    ' expanded.
                                    msf.TextMatrix(her, 7) = CDbl(msf.TextMatrix(her, 5)) * totalizlemecarpan
                                    msf.TextMatrix(her, 8) = (CDbl(msf.TextMatrix(her, 7)) * CDbl(msf.TextMatrix(her, 6))).ToString("###,###,##0.##")
                                    ToplamFiyat += CDbl(msf.TextMatrix(her, 8))
                                End If
                            End If
                        Next
                    End If
                Next
                ' Adds one total row after each poz's components; her then points at it, and the
                ' next poz starts on the following row.
                her = her + 1
                msf.TextMatrix(her, 7) = "Poz Toplamı="
                msf.TextMatrix(her, 8) = ToplamFiyat.ToString("###,###,##0.##")
                ToplamFiyat = 0
            Next
            ' Leaves 1500 spare rows after the last written row.
            msf.Rows = her + 1500
            msf = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Runs after both success and a caught exception, so the connection is closed either way.
        baglanti.Close()
    End Sub

    ''' <summary>
    ''' Collects rows of AxMSFlexGrid4 that have an empty column 1 and a non-empty code in column 2.
    ''' Rows with the same code are merged into a single row of AxMSFlexGrid1, with columns 7 and 8
    ''' summed. It blanks column 2 in AxMSFlexGrid4 for every row it consumes, so running it a
    ''' second time finds nothing there.
    ''' </summary>
    Public Sub listele()
        ' Any failing statement, such as writing past the grid's row count, is skipped silently
        ' and the loop continues.
        On Error Resume Next
        Dim heradet As Integer
        With AxMSFlexGrid1

            Dim birfiyat, topfiyat As Double

            For i = 1 To AxMSFlexGrid4.Rows - 1
                If Trim(AxMSFlexGrid4.TextMatrix(i, 1)) = "" And Trim(AxMSFlexGrid4.TextMatrix(i, 2)) <> "" Then
                    heradet = heradet + 1
                    .TextMatrix(heradet, 2) = AxMSFlexGrid4.TextMatrix(i, 2)
                    .TextMatrix(heradet, 3) = AxMSFlexGrid4.TextMatrix(i, 3)
                    .TextMatrix(heradet, 4) = AxMSFlexGrid4.TextMatrix(i, 4)
                    .TextMatrix(heradet, 5) = AxMSFlexGrid4.TextMatrix(i, 6)
                    birfiyat = If(IsNumeric(AxMSFlexGrid4.TextMatrix(i, 7)), CDbl(AxMSFlexGrid4.TextMatrix(i, 7)), 0)
                    topfiyat = If(IsNumeric(AxMSFlexGrid4.TextMatrix(i, 8)), CDbl(AxMSFlexGrid4.TextMatrix(i, 8)), 0)
                    ' Scans only later rows; earlier duplicates were already consumed, because
                    ' their code was blanked.
                    For c = i + 1 To AxMSFlexGrid4.Rows - 1
                        If Trim(AxMSFlexGrid4.TextMatrix(i, 2)) = Trim(AxMSFlexGrid4.TextMatrix(c, 2)) Then
                            If IsNumeric(AxMSFlexGrid4.TextMatrix(c, 7)) Then
                                birfiyat += CDbl(AxMSFlexGrid4.TextMatrix(c, 7))
                            End If
                            If IsNumeric(AxMSFlexGrid4.TextMatrix(c, 8)) Then
                                topfiyat += CDbl(AxMSFlexGrid4.TextMatrix(c, 8))
                            End If
                            ' Blanking the code stops this row from starting a new group of its
                            ' own later in the outer loop.
                            AxMSFlexGrid4.TextMatrix(c, 2) = ""
                        End If
                    Next
                    AxMSFlexGrid4.TextMatrix(i, 2) = ""
                    .TextMatrix(heradet, 6) = birfiyat.ToString
                    .TextMatrix(heradet, 7) = topfiyat.ToString("###,###,##0.##")
                End If
            Next

            ' With no rows collected, AxMSFlexGrid1 keeps its existing row count and content.
            If heradet = 0 Then Exit Sub

            .Rows = heradet + 1
            .Col = 2
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            ' Sorts rows 1 to last by the selected columns starting at column 2, as
            ' case-insensitive ascending strings, so the merged rows are ordered by code.
            .Sort = 5
            .Refresh()

            ' Renumbers column 1 after the sort so the numbers follow the new order.
            For i = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 2)) <> "" Then .TextMatrix(i, 1) = i
            Next
        End With
    End Sub

    ''' <summary>
    ''' Re-enables the form.
    ''' </summary>
    Public Sub Onizcik()
        Me.Enabled = True
    End Sub

    Public Sub Onizyazdir()
        On Error Resume Next
        ' Prints only when yz1 is at least 1, and only if one of the listed buttons is disabled.
        ' Mode 9 takes priority over mode 8; if no button is disabled, nothing is printed.
        If yz1 >= 1 Then
            If Insaat.Enabled = False Or Tesisat.Enabled = False Or Elektrik.Enabled = False Or Tefris.Enabled = False Then
                Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 0, 0)
            ElseIf Insaat_icmal.Enabled = False Or Tesisat_icmal.Enabled = False Or Elektrik_icmal.Enabled = False Or Tefris_icmal.Enabled = False Then
                Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 1 to 8 for the first marker file found, in the order checked below, or 0 when none
    ''' exists.
    ''' </summary>
    Public Function Gorsifirla() As Byte
        Gorsifirla = 0
        On Error Resume Next
        Dim say As String
        ' Dir returns an empty string when no file matches the path, so a non-empty result means
        ' the file exists.
        say = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purinsmuk.met")
        If say <> "" Then
            Gorsifirla = 1
            Exit Function
        End If
        say = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purtesmuk.met")
        If say <> "" Then
            Gorsifirla = 2
            Exit Function
        End If
        say = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purelkmuk.met")
        If say <> "" Then
            Gorsifirla = 3
            Exit Function
        End If
        say = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purrismuk.met")
        If say <> "" Then
            Gorsifirla = 4
            Exit Function
        End If
        say = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purinsbirmuk.met")
        If say <> "" Then
            Gorsifirla = 5
            Exit Function
        End If
        say = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purtesbirmuk.met")
        If say <> "" Then
            Gorsifirla = 6
            Exit Function
        End If
        say = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purelkbirmuk.met")
        If say <> "" Then
            Gorsifirla = 7
            Exit Function
        End If
        say = Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\purrisbirmuk.met")
        If say <> "" Then
            Gorsifirla = 8
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Keeps AxMSFlexGrid1's height tied to the form's height, less a fixed 145-unit margin.
    ''' </summary>
    Private Sub Analiz_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        AxMSFlexGrid1.Height = Me.Height - 145
    End Sub

End Class
