' Loads a saved list of items into AxMSFlexGrid2, then expands each item into a priced breakdown
' in another grid. Icmaliskaltefris reads a saved file chosen by the mukasemi flag and pastes it
' into AxMSFlexGrid2. It then drops unwanted rows and cuts the grid off at the first blank row.
' Icmalana reads rows 1 through Rows-2 of AxMSFlexGrid2, so it expects the trailing row that this
' cut leaves. For each item, Icmalana finds a price date in the Veribankasiinsaat tables and its
' components in the Analizler tables through the shared baglanti connection, expanding up to three
' levels and writing a total row per item.
Imports System.Data.SQLite

Partial Public Class Analiz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Errors are ignored through On Error Resume Next, so a missing folder or an unreadable file
    ''' leaves the grid as it was, and the pruning loop still runs.
    ''' </summary>
    Public Sub Icmaliskaltefris()
        Dim doyaoku, analizac As String
        doyaoku = ""
        analizac = ""
        On Error Resume Next
        ' mukasemi picks which of the two saved files is read. Both sit in the same folder, built
        ' from galrotiadosyayolu, DosyaAdlari and isinadi.
        If Not mukasemi Then
            analizac = "purris.met"
        ElseIf mukasemi Then
            analizac = "purrismuk.met"
        End If
        With AxMSFlexGrid2
            If Dir$(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & analizac) <> "" Then
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & analizac, OpenMode.Input, OpenAccess.Read)
                ' Input overwrites doyaoku on each pass, so after the loop it holds only the last
                ' field read from the file.
                Do While Not EOF(64)
                    Input(64, doyaoku)
                Loop
                ' Selecting from row 1, column 0 to the last cell before setting Clip pastes the
                ' converted text over every cell below the header row.
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(doyaoku)
                FileClose(64)
            End If
            ' For evaluates its upper bound only once, so after RemoveItem shrinks the grid, the
            ' guard on the next line keeps i from passing the new last row.
            For i = 1 To .Rows - 1
                If i > .Rows - 1 Then Exit For
                ' And binds tighter than Or, so a row is removed when column 1 has text and column
                ' 2 is blank. It is also removed whenever column 2 starts with "NAK.ANALİZİ-",
                ' whatever column 1 holds.
                If Trim(.TextMatrix(i, 1)) <> "" And Trim(.TextMatrix(i, 2)) = "" Or Mid(Trim(.TextMatrix(i, 2)), 1, 12) = "NAK.ANALİZİ-" Then
                    .RowSel = i
                    .RemoveItem(.RowSel)
                    ' After a removal the following row has moved up into position i, so stepping
                    ' back makes the loop test it instead of skipping it.
                    i = i - 1
                ElseIf Trim(.TextMatrix(i, 1)) = "" And Trim(.TextMatrix(i, 2)) = "" And Trim(.TextMatrix(i, 3)) = "" Then
                    ' The first row blank in columns 1 to 3 ends the data: the rows after it are
                    ' dropped, and it stays as the grid's last row.
                    .Rows = i + 1
                    Exit For
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' satir is the write cursor in msflex and grows by one for every row written. pozad numbers
    ''' the items and indexes yenitarih.
    ''' </summary>
    Public Sub Icmalana(ByVal msflex As AxMSFlexGridLib.AxMSFlexGrid)
        ' pozad starts at 1, so item indexes up to 500 exist; a later item raises an error that
        ' the Catch reports.
        ReDim yenitarih(500)
        Dim brmfyt, circetKat, circetKat2 As Double
        Dim satir, pozad As Integer
        Dim birbaskapoz, birbaskapoz2 As Boolean
        Try
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()
            With msflex
                ' Rows - 2 leaves out the last row of the source grid, which after pruning is the
                ' blank row kept at the end.
                For i = 1 To AxMSFlexGrid2.Rows - 2
                    satir = satir + 1
                    pozad = pozad + 1
                    .TextMatrix(satir, 1) = pozad
                    .TextMatrix(satir, 2) = AxMSFlexGrid2.TextMatrix(i, 2)
                    .TextMatrix(satir, 3) = AxMSFlexGrid2.TextMatrix(i, 3)
                    ' Columns 4 and 5 are swapped when copied. Source column 4 lands in column 5
                    ' and is used below as the item quantity.
                    .TextMatrix(satir, 4) = AxMSFlexGrid2.TextMatrix(i, 5)
                    .TextMatrix(satir, 5) = AxMSFlexGrid2.TextMatrix(i, 4)
                    .TextMatrix(satir, 9) = "Analize Git"
                    .Col = 9
                    .Row = satir
                    .CellBackColor = Color.AntiqueWhite
                    Dim fiyat As String
                    ' Commas become dots before the lookup, so a source price of "12,50" is
                    ' compared with Poz_Birim_Fiyati as "12.50".
                    fiyat = Trim(AxMSFlexGrid2.TextMatrix(i, 6)).Replace(",", ".")
                    table22.Clear()
                    adaptor22.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No=@pozno AND Poz_Birim_Fiyati=@fiyat UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No=@pozno AND Poz_Birim_Fiyati=@fiyat", baglanti)
                    adaptor22.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid2.TextMatrix(i, 2)))
                    adaptor22.SelectCommand.Parameters.AddWithValue("@fiyat", fiyat)
                    adaptor22.Fill(table22)
                    For Each drow As DataRow In table22.Rows
                        ' Each matching row overwrites the entry, so the last row returned decides
                        ' the item's price date.
                        yenitarih(pozad) = drow("Poz_Fiyat_Tarihi")
                    Next
                    ' When no match gave a date, DosyaAdlari is used as the date value, and it
                    ' feeds the price column choice below.
                    If yenitarih(pozad) = "" Then yenitarih(pozad) = DosyaAdlari


                    'aynipoz göstermek için
                    table.Clear()
                    ' Finds the item's components in both Analizler tables. The UNION drops rows
                    ' that appear identically in both.
                    adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Analizler WHERE Poz_No LIKE @pozno UNION SELECT * FROM Analizler2 WHERE Poz_No LIKE @pozno", baglanti)
                    adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(AxMSFlexGrid2.TextMatrix(i, 2)))
                    adaptor.Fill(table)
                    For Each drow As DataRow In table.Rows
                        ' Component rows with a blank Rayic_No are skipped and get no grid row.
                        If Trim(drow("Rayic_No")) = "" Then
                        Else
                            satir = satir + 1
                            .TextMatrix(satir, 2) = drow("Rayic_No")
                            .TextMatrix(satir, 3) = drow("Rayic_Adi")
                            .TextMatrix(satir, 4) = drow("Rayic_Olcu_Birimi")
                            .TextMatrix(satir, 5) = drow("Rayic_Miktar")
                            ' The price column is picked by the offset of the item's date from
                            ' Veri_tarihi, in a cycle of four over offsets 0 to 19. For example,
                            ' Veri_tarihi 100 and date 106 give offset 6 and Rayic_Birim_Fiyat2.
                            ' An offset outside 0 to 19 writes no price, so column 6 keeps
                            ' whatever it held.
                            If Val(yenitarih(pozad)) = Veri_tarihi Or Val(yenitarih(pozad)) = (Veri_tarihi + 4) Or Val(yenitarih(pozad)) = (Veri_tarihi + 8) Or Val(yenitarih(pozad)) = (Veri_tarihi + 12) Or Val(yenitarih(pozad)) = (Veri_tarihi + 16) Then
                                .TextMatrix(satir, 6) = drow("Rayic_Birim_Fiyati")
                            ElseIf Val(yenitarih(pozad)) = (Veri_tarihi + 1) Or Val(yenitarih(pozad)) = (Veri_tarihi + 5) Or Val(yenitarih(pozad)) = (Veri_tarihi + 9) Or Val(yenitarih(pozad)) = (Veri_tarihi + 13) Or Val(yenitarih(pozad)) = (Veri_tarihi + 17) Then
                                .TextMatrix(satir, 6) = drow("Rayic_Birim_Fiyat1")
                            ElseIf Val(yenitarih(pozad)) = (Veri_tarihi + 2) Or Val(yenitarih(pozad)) = (Veri_tarihi + 6) Or Val(yenitarih(pozad)) = (Veri_tarihi + 10) Or Val(yenitarih(pozad)) = (Veri_tarihi + 14) Or Val(yenitarih(pozad)) = (Veri_tarihi + 18) Then
                                .TextMatrix(satir, 6) = drow("Rayic_Birim_Fiyat2")
                            ElseIf Val(yenitarih(pozad)) = (Veri_tarihi + 3) Or Val(yenitarih(pozad)) = (Veri_tarihi + 7) Or Val(yenitarih(pozad)) = (Veri_tarihi + 11) Or Val(yenitarih(pozad)) = (Veri_tarihi + 15) Or Val(yenitarih(pozad)) = (Veri_tarihi + 19) Then
                                .TextMatrix(satir, 6) = drow("Rayic_Birim_Fiyat3")
                            End If
                            ' When yilad plus 3 is below the current year, every price is forced
                            ' to 0, so line amounts and totals come out 0.
                            If (yilad + 3) < DateTime.Now.Year Then .TextMatrix(satir, 6) = "0"
                            If IsNumeric(.TextMatrix(satir, 5)) And IsNumeric(.TextMatrix(satir, 6)) Then
                                ' Line quantity is the component's unit quantity times the item
                                ' quantity: 0.5 per unit for 10 units gives 5.
                                .TextMatrix(satir, 7) = .TextMatrix(satir, 5) * AxMSFlexGrid2.TextMatrix(i, 4)
                                ' The amount is rounded to at most two decimals when formatted,
                                ' and the total adds this formatted text back as a number. For
                                ' example, 3 × 2.333 = 6.999 is shown and summed as 7.
                                .TextMatrix(satir, 8) = (.TextMatrix(satir, 7) * .TextMatrix(satir, 6)).ToString("###,###,##0.##")
                                brmfyt = brmfyt + .TextMatrix(satir, 8)
                            End If

                            ' analizin içindeki analiz

                            table11.Clear()
                            ' Looks up the component's Rayic_No as a poz of its own. If it has
                            ' components, they are expanded directly beneath it.
                            adaptor11.SelectCommand = New SQLiteCommand("SELECT * FROM Analizler WHERE Poz_No LIKE @pozno UNION SELECT * FROM Analizler2 WHERE Poz_No LIKE @pozno", baglanti)
                            adaptor11.SelectCommand.Parameters.AddWithValue("@pozno", Trim(.TextMatrix(satir, 2)))
                            adaptor11.Fill(table11)
                            birbaskapoz = True
                            ' circetKat is this component's computed quantity, read before satir
                            ' moves, and it scales the nested quantities. A non-numeric value
                            ' makes them all 0.
                            If IsNumeric(.TextMatrix(satir, 7)) Then circetKat = .TextMatrix(satir, 7) Else circetKat = 0
                            For Each drow11 As DataRow In table11.Rows
                                ' On the first nested row only, the component's amount is
                                ' subtracted from the total and its amount cell cleared, so its
                                ' cost is counted once, through its nested rows. This also happens
                                ' when every nested row has a blank Rayic_No, which leaves that
                                ' component's cost out of the total.
                                If birbaskapoz Then
                                    If IsNumeric(.TextMatrix(satir, 8)) Then brmfyt = brmfyt - .TextMatrix(satir, 8)
                                    .TextMatrix(satir, 1) = "Y.A"
                                    .TextMatrix(satir, 8) = ""
                                    .TextMatrix(satir, 9) = "Analize Git"
                                    .Col = 9
                                    .Row = satir
                                    .CellBackColor = Color.AntiqueWhite
                                    birbaskapoz = False
                                End If
                                If Trim(drow11("Rayic_No")) = "" Then
                                Else
                                    'aynipoz göstermek için
                                    satir = satir + 1
                                    .TextMatrix(satir, 2) = drow11("Rayic_No")
                                    .TextMatrix(satir, 3) = drow11("Rayic_Adi")
                                    .TextMatrix(satir, 4) = drow11("Rayic_Olcu_Birimi")
                                    .TextMatrix(satir, 5) = drow11("Rayic_Miktar")
                                    ' Uses the same price column cycle as the first level, still
                                    ' keyed to the top item's date in yenitarih(pozad).
                                    Select Case Val(yenitarih(pozad))
                                        Case (Veri_tarihi), (Veri_tarihi + 4), (Veri_tarihi + 8), (Veri_tarihi + 12), (Veri_tarihi + 16)
                                            .TextMatrix(satir, 6) = drow11("Rayic_Birim_Fiyati")
                                        Case (Veri_tarihi + 1), (Veri_tarihi + 5), (Veri_tarihi + 9), (Veri_tarihi + 13), (Veri_tarihi + 17)
                                            .TextMatrix(satir, 6) = drow11("Rayic_Birim_Fiyat1")
                                        Case (Veri_tarihi + 2), (Veri_tarihi + 6), (Veri_tarihi + 10), (Veri_tarihi + 14), (Veri_tarihi + 18)
                                            .TextMatrix(satir, 6) = drow11("Rayic_Birim_Fiyat2")
                                        Case (Veri_tarihi + 3), (Veri_tarihi + 7), (Veri_tarihi + 11), (Veri_tarihi + 15), (Veri_tarihi + 19)
                                            .TextMatrix(satir, 6) = drow11("Rayic_Birim_Fiyat3")
                                    End Select
                                    If (yilad + 3) < DateTime.Now.Year Then .TextMatrix(satir, 6) = "0"
                                    If IsNumeric(.TextMatrix(satir, 5)) And IsNumeric(.TextMatrix(satir, 6)) Then
                                        ' Nested quantity is the unit quantity times the parent
                                        ' component's computed quantity. For example, 2 per unit
                                        ' with circetKat 5 gives 10.
                                        .TextMatrix(satir, 7) = .TextMatrix(satir, 5) * circetKat
                                        .TextMatrix(satir, 8) = (.TextMatrix(satir, 7) * .TextMatrix(satir, 6)).ToString("###,###,##0.##")
                                        brmfyt = brmfyt + .TextMatrix(satir, 8)
                                    End If

                                    ' analizin içindeki analiz in içi

                                    table33.Clear()
                                    ' This is the third and last level: rows found here are not
                                    ' looked up again, so expansion stops three levels below the
                                    ' item.
                                    adaptor33.SelectCommand = New SQLiteCommand("SELECT * FROM Analizler WHERE Poz_No LIKE @pozno UNION SELECT * FROM Analizler2 WHERE Poz_No LIKE @pozno", baglanti)
                                    adaptor33.SelectCommand.Parameters.AddWithValue("@pozno", Trim(.TextMatrix(satir, 2)))
                                    adaptor33.Fill(table33)
                                    birbaskapoz2 = True
                                    ' circetKat2 plays the same role as circetKat, one level
                                    ' deeper, and is read from this row before satir moves on.
                                    If IsNumeric(.TextMatrix(satir, 7)) Then circetKat2 = .TextMatrix(satir, 7) Else circetKat2 = 0
                                    For Each drow33 As DataRow In table33.Rows
                                        If birbaskapoz2 Then
                                            ' This follows the same rule as the level above: the
                                            ' row's own amount leaves the total once, and its
                                            ' nested rows carry the cost.
                                            If IsNumeric(.TextMatrix(satir, 8)) Then brmfyt = brmfyt - .TextMatrix(satir, 8)
                                            .TextMatrix(satir, 1) = "Y.A"
                                            .TextMatrix(satir, 8) = ""
                                            .TextMatrix(satir, 9) = "Analize Git"
                                            .Col = 9
                                            .Row = satir
                                            .CellBackColor = Color.AntiqueWhite
                                            birbaskapoz2 = False
                                        End If
                                        If Trim(drow33("Rayic_No")) = "" Then
                                        Else
                                            'aynipoz göstermek için
                                            satir = satir + 1
                                            .TextMatrix(satir, 2) = drow33("Rayic_No")
                                            .TextMatrix(satir, 3) = drow33("Rayic_Adi")
                                            .TextMatrix(satir, 4) = drow33("Rayic_Olcu_Birimi")
                                            .TextMatrix(satir, 5) = drow33("Rayic_Miktar")
                                            Select Case Val(yenitarih(pozad))
                                                Case (Veri_tarihi), (Veri_tarihi + 4), (Veri_tarihi + 8), (Veri_tarihi + 12), (Veri_tarihi + 16)
                                                    .TextMatrix(satir, 6) = drow33("Rayic_Birim_Fiyati")
                                                Case (Veri_tarihi + 1), (Veri_tarihi + 5), (Veri_tarihi + 9), (Veri_tarihi + 13), (Veri_tarihi + 17)
                                                    .TextMatrix(satir, 6) = drow33("Rayic_Birim_Fiyat1")
                                                Case (Veri_tarihi + 2), (Veri_tarihi + 6), (Veri_tarihi + 10), (Veri_tarihi + 14), (Veri_tarihi + 18)
                                                    .TextMatrix(satir, 6) = drow33("Rayic_Birim_Fiyat2")
                                                Case (Veri_tarihi + 3), (Veri_tarihi + 7), (Veri_tarihi + 11), (Veri_tarihi + 15), (Veri_tarihi + 19)
                                                    .TextMatrix(satir, 6) = drow33("Rayic_Birim_Fiyat3")
                                            End Select
                                            If (yilad + 3) < DateTime.Now.Year Then .TextMatrix(satir, 6) = "0"
                                            If IsNumeric(.TextMatrix(satir, 5)) And IsNumeric(.TextMatrix(satir, 6)) Then
                                                .TextMatrix(satir, 7) = .TextMatrix(satir, 5) * circetKat2
                                                .TextMatrix(satir, 8) = (.TextMatrix(satir, 7) * .TextMatrix(satir, 6)).ToString("###,###,##0.##")
                                                brmfyt = brmfyt + .TextMatrix(satir, 8)
                                            End If
                                        End If
                                    Next
                                End If
                            Next
                        End If
                    Next
                    ' A total row follows each item's rows, and brmfyt is reset so the next item
                    ' starts from zero.
                    satir = satir + 1
                    .TextMatrix(satir, 7) = "Poz Toplamı="
                    .TextMatrix(satir, 8) = brmfyt.ToString("###,###,##0.##")
                    brmfyt = 0
                Next
                ' Sets the row count to the last written row plus 1500 spare rows. The writes
                ' above need msflex to already have rows up to satir; otherwise the error ends the
                ' loop and the Catch reports it.
                .Rows = satir + 1500
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Runs after success and after a reported error alike, because the Catch does not rethrow.
        baglanti.Close()
    End Sub

End Class
