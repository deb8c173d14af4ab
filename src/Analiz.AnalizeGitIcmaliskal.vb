' Shows price-database analyses for the rows of the Analiz form's summary grid, and loads saved
' summary files into a second grid. A double-click on an "Analize Git" cell in AxMSFlexGrid1 looks
' that row's item up in the SQLite tables of the active category. Each match goes to
' Veribank_analiz through Aktar; when nothing matches, the grid's own values go instead. The
' active category is the one whose button (Insaat, Tesisat, Elektrik or Tefris) is disabled. The
' handler sets class fields saytablo, veriadi, yenipozmi, tesisatmi and analizmi along the way.
' Dugme_Kullan re-enables and whitens every category and summary button, and the three Icmaliskal
' methods fill AxMSFlexGrid2 from a file and then prune its rows.
Option Explicit On
Imports System.Data.SQLite
Partial Public Class Analiz
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the analysis window for one grid row. It picks the category branch, works out the
    ''' row's price-date index and queries by item number and date. It then passes each result, or
    ''' the row's own cells, to Veribank_analiz.Aktar.
    ''' </summary>
    Private Sub AxMSFlexGrid1_DblClick(sender As System.Object, e As System.EventArgs) Handles AxMSFlexGrid1.DblClick
        ' The handler goes on only while all four summary buttons are enabled; any disabled one
        ' ends it at once.
        If Insaat_icmal.Enabled = False Or Tesisat_icmal.Enabled = False Or Elektrik_icmal.Enabled = False Or Tefris_icmal.Enabled = False Then
            Exit Sub
        End If

        With AxMSFlexGrid1
            ' Only column 9 cells holding exactly "Analize Git" open an analysis; clicks on other
            ' cells do nothing.
            If .Col <> 9 Then Exit Sub
            If .get_TextMatrix(.Row, .Col) <> "Analize Git" Then Exit Sub
        End With

        Dim sutun As Integer
        Dim satir As Integer
        With AxMSFlexGrid1
            Try

                Veri_bankasi.Close()
                ' An already open connection is reused.
                If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                ds.Clear()
                Veribank_analiz.Show()
                Veribank_analiz.BringToFront()
                analizmi = True
                ' Enabled = 0 is true when the button is disabled. The branches are tried in the
                ' order Insaat, Tesisat, Elektrik, Tefris, and the first disabled one wins. When
                ' all four are enabled, as Dugme_Kullan leaves them, no branch runs and only the
                ' year check below applies.
                If Insaat.Enabled = 0 Then
                    ' A "Y.A" row takes the date index of its item: the number in column 1 of the
                    ' nearest row above that has one. If no row holds a number, it stays 0.
                    If .get_TextMatrix(.Row, 1) = "Y.A" Then
                        For satir = .Row To 1 Step -1
                            If IsNumeric(.get_TextMatrix(satir, 1)) Then
                                sutun = Val(.get_TextMatrix(satir, 1)) : Exit For
                            End If
                        Next
                    Else
                        sutun = Val(.get_TextMatrix(.Row, 1))
                    End If

                    table.Clear()
                    ' The UNION searches the base table and its "2" table with the same parameters
                    ' and drops duplicate rows. Poz_No uses LIKE, so a cell without wildcards
                    ' matches the whole value, case-insensitively for ASCII in SQLite, while a %
                    ' or _ in the cell acts as a wildcard.
                    adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasiinsaat WHERE Poz_No Like @PozNo AND Poz_Fiyat_Tarihi=@Tarih UNION SELECT * FROM Veribankasiinsaat2 WHERE Poz_No Like @PozNo AND Poz_Fiyat_Tarihi=@Tarih", baglanti)
                    adaptor.SelectCommand.Parameters.AddWithValue("@PozNo", Trim(.get_TextMatrix(.Row, 2)))
                    ' If(…, "") sends an empty string when the date entry for sutun is Nothing.
                    adaptor.SelectCommand.Parameters.AddWithValue("@Tarih", If(yenitarih(sutun), ""))
                    adaptor.Fill(table)
                    ' tesisatmi is False for the Insaat and Tefris branches and True for Tesisat
                    ' and Elektrik, the two whose records also carry Poz_Montaj_Fiyati.
                    tesisatmi = False
                    ' table44 is cleared only here, before the loop. On a second or later match it
                    ' still holds the book rows of earlier matches, and the title is set from its
                    ' last row.
                    table44.Clear()

                    Dim buldumu As Boolean = False
                    For Each dr2 As DataRow In table.Rows
                        buldumu = True
                        yenipozmi = False
                        saytablo = Val(dr2.Item("Poz_Kitaplik_Sirasi"))
                        ' The parity of the book order picks the table recorded in veriadi: 3
                        ' gives Veribankasiinsaat2 and 4 gives Veribankasiinsaat. With several
                        ' matches, veriadi and saytablo end up holding the last match's values.
                        If saytablo Mod 2 <> 0 Then

                            veriadi = "Veribankasiinsaat2"
                        Else

                            veriadi = "Veribankasiinsaat"
                        End If

                        ' saytablo comes from Val, so the concatenated text is a plain number.
                        adaptor44.SelectCommand = New SQLiteCommand("SELECT * FROM VeriBankasiKitaplari WHERE Poz_Kitaplik_Sirasi='" & saytablo.ToString & "'", baglanti)
                        adaptor44.Fill(table44)

                        For Each dr3 As DataRow In table44.Rows
                            Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & dr3.Item("Kitaplar").ToString
                        Next
                        ' Aktar gets one call per match with seven fields in this order: number,
                        ' name, unit, unit price, description, price date and Poz_Kar_Yuz.
                        Veribank_analiz.Aktar(New String() {dr2.Item("Poz_No").ToString, dr2.Item("Poz_Adi").ToString, dr2.Item("Poz_Olcu_Birimi").ToString, dr2.Item("Poz_Birim_Fiyati").ToString, dr2.Item("Poz_Tarifi").ToString, dr2.Item("Poz_Fiyat_Tarihi").ToString, dr2.Item("Poz_Kar_Yuz").ToString})

                    Next
                    ' With no match, the row counts as an own item. saytablo 1 is odd, in line
                    ' with the parity rule and the "2" table. The fields come from grid columns 2,
                    ' 3, 4 and 6, with a blank description, the row's date and "25" in the
                    ' Poz_Kar_Yuz slot.
                    If buldumu = False Then
                        saytablo = 1
                        yenipozmi = True
                        veriadi = "Veribankasiinsaat2"
                        Veribank_analiz.Text = "VERİ BANKASI ANALİZ /ÖZEL POZLARINIZ"
                        Veribank_analiz.Aktar(New String() {.get_TextMatrix(.Row, 2), .get_TextMatrix(.Row, 3), .get_TextMatrix(.Row, 4), .get_TextMatrix(.Row, 6), " ", yenitarih(sutun), "25"})
                    End If

                ElseIf Tesisat.Enabled = 0 Then

                    ' This is the same date-index lookup as in the Insaat branch, read from the
                    ' same grid columns.
                    If .get_TextMatrix(.Row, 1) = "Y.A" Then
                        For satir = .Row To 1 Step -1
                            If IsNumeric(.get_TextMatrix(satir, 1)) Then
                                sutun = Val(.get_TextMatrix(satir, 1)) : Exit For
                            End If
                        Next
                    Else
                        sutun = Val(.get_TextMatrix(.Row, 1))
                    End If

                    table.Clear()
                    ' This has the same shape as the Insaat query, run over Veribankasitesisat and
                    ' Veribankasitesisat2.
                    adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitesisat WHERE Poz_No Like @PozNo AND Poz_Fiyat_Tarihi=@Tarih UNION SELECT * FROM Veribankasitesisat2 WHERE Poz_No Like @PozNo AND Poz_Fiyat_Tarihi=@Tarih", baglanti)
                    adaptor.SelectCommand.Parameters.AddWithValue("@PozNo", Trim(.get_TextMatrix(.Row, 2)))
                    adaptor.SelectCommand.Parameters.AddWithValue("@Tarih", If(yenitarih(sutun), ""))
                    adaptor.Fill(table)
                    tesisatmi = True
                    table44.Clear()
                    Dim bulundu As Boolean = False
                    For Each dr2 As DataRow In table.Rows
                        bulundu = True
                        yenipozmi = False
                        saytablo = Val(dr2.Item("Poz_Kitaplik_Sirasi"))
                        If saytablo Mod 2 <> 0 Then

                            veriadi = "Veribankasitesisat2"
                        Else

                            veriadi = "Veribankasitesisat"
                        End If
                        ' Tesisat book names come from their own table,
                        ' VeriBankasiKitaplaritesisat.
                        adaptor44.SelectCommand = New SQLiteCommand("SELECT * FROM VeriBankasiKitaplaritesisat WHERE Poz_Kitaplik_Sirasi='" & saytablo.ToString & "'", baglanti)
                        adaptor44.Fill(table44)

                        For Each dr3 As DataRow In table44.Rows
                            Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & dr3.Item("Kitaplar").ToString
                        Next
                        ' Tesisat records pass eight fields, with Poz_Montaj_Fiyati added after
                        ' Poz_Kar_Yuz.
                        Veribank_analiz.Aktar(New String() {dr2.Item("Poz_No").ToString, dr2.Item("Poz_Adi").ToString, dr2.Item("Poz_Olcu_Birimi").ToString, dr2.Item("Poz_Birim_Fiyati").ToString, dr2.Item("Poz_Tarifi").ToString, dr2.Item("Poz_Fiyat_Tarihi").ToString, dr2.Item("Poz_Kar_Yuz").ToString, dr2.Item("Poz_Montaj_Fiyati").ToString})
                    Next

                    If bulundu = False Then
                        saytablo = 1
                        yenipozmi = True
                        Veribank_analiz.Text = "VERİ BANKASI ANALİZ /ÖZEL POZLARINIZ"
                        veriadi = "Veribankasitesisat2"
                        ' The fallback also passes eight fields to match, leaving the last one
                        ' blank.
                        Veribank_analiz.Aktar(New String() {.get_TextMatrix(.Row, 2), .get_TextMatrix(.Row, 3), .get_TextMatrix(.Row, 4), .get_TextMatrix(.Row, 6), " ", yenitarih(sutun), "25", " "})
                    End If


                ElseIf Elektrik.Enabled = 0 Then

                    If .get_TextMatrix(.Row, 1) = "Y.A" Then
                        For satir = .Row To 1 Step -1
                            If IsNumeric(.get_TextMatrix(satir, 1)) Then
                                sutun = Val(.get_TextMatrix(satir, 1)) : Exit For
                            End If
                        Next
                    Else
                        sutun = Val(.get_TextMatrix(.Row, 1))
                    End If

                    table.Clear()
                    ' Elektrik follows the Tesisat pattern: two tables joined by UNION, eight
                    ' fields per record and tesisatmi set True.
                    adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasielektrik WHERE Poz_No Like @PozNo AND Poz_Fiyat_Tarihi=@Tarih UNION SELECT * FROM Veribankasielektrik2 WHERE Poz_No Like @PozNo AND Poz_Fiyat_Tarihi=@Tarih", baglanti)
                    adaptor.SelectCommand.Parameters.AddWithValue("@PozNo", Trim(.get_TextMatrix(.Row, 2)))
                    adaptor.SelectCommand.Parameters.AddWithValue("@Tarih", If(yenitarih(sutun), ""))
                    adaptor.Fill(table)
                    tesisatmi = True
                    table44.Clear()
                    Dim bulundu As Boolean = False
                    For Each dr2 As DataRow In table.Rows
                        bulundu = True
                        yenipozmi = False
                        saytablo = Val(dr2.Item("Poz_Kitaplik_Sirasi"))
                        If saytablo Mod 2 <> 0 Then
                            veriadi = "Veribankasielektrik2"
                        Else
                            veriadi = "Veribankasielektrik"
                        End If
                        adaptor44.SelectCommand = New SQLiteCommand("SELECT * FROM VeribankasiKitaplarielektrik WHERE Poz_Kitaplik_Sirasi='" & saytablo.ToString & "'", baglanti)
                        adaptor44.Fill(table44)

                        For Each dr3 As DataRow In table44.Rows
                            Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & dr3.Item("Kitaplar").ToString
                        Next
                        Veribank_analiz.Aktar(New String() {dr2.Item("Poz_No").ToString, dr2.Item("Poz_Adi").ToString, dr2.Item("Poz_Olcu_Birimi").ToString, dr2.Item("Poz_Birim_Fiyati").ToString, dr2.Item("Poz_Tarifi").ToString, dr2.Item("Poz_Fiyat_Tarihi").ToString, dr2.Item("Poz_Kar_Yuz").ToString, dr2.Item("Poz_Montaj_Fiyati").ToString})
                    Next
                    If bulundu = False Then
                        saytablo = 1
                        yenipozmi = True
                        Veribank_analiz.Text = "VERİ BANKASI ANALİZ /ÖZEL POZLARINIZ"
                        veriadi = "Veribankasielektrik2"
                        ' The blank eighth field keeps the fallback array the same length as a
                        ' database record in this branch.
                        Veribank_analiz.Aktar(New String() {.get_TextMatrix(.Row, 2), .get_TextMatrix(.Row, 3), .get_TextMatrix(.Row, 4), .get_TextMatrix(.Row, 6), " ", yenitarih(sutun), "25", " "})
                    End If

                ElseIf Tefris.Enabled = 0 Then

                    If .get_TextMatrix(.Row, 1) = "Y.A" Then
                        For satir = .Row To 1 Step -1
                            If IsNumeric(.get_TextMatrix(satir, 1)) Then
                                sutun = Val(.get_TextMatrix(satir, 1)) : Exit For
                            End If
                        Next
                    Else
                        sutun = Val(.get_TextMatrix(.Row, 1))
                    End If
                    table.Clear()
                    ' Tefris queries a single table with no UNION. veriadi is always
                    ' Veribankasitefris, whatever the parity of saytablo.
                    adaptor.SelectCommand = New SQLiteCommand("SELECT * FROM Veribankasitefris WHERE Poz_No Like @PozNo AND Poz_Fiyat_Tarihi=@Tarih", baglanti)
                    adaptor.SelectCommand.Parameters.AddWithValue("@PozNo", Trim(.get_TextMatrix(.Row, 2)))
                    adaptor.SelectCommand.Parameters.AddWithValue("@Tarih", If(yenitarih(sutun), ""))
                    adaptor.Fill(table)
                    tesisatmi = False
                    table44.Clear()
                    Dim bulundu As Boolean = False
                    For Each dr2 As DataRow In table.Rows
                        bulundu = True
                        yenipozmi = False
                        ' saytablo is still read here because the book-name lookup below needs it.
                        saytablo = Val(dr2.Item("Poz_Kitaplik_Sirasi"))

                        veriadi = "Veribankasitefris"

                        adaptor44.SelectCommand = New SQLiteCommand("SELECT * FROM VeribankasiKitaplaritefris WHERE Poz_Kitaplik_Sirasi='" & saytablo.ToString & "'", baglanti)
                        adaptor44.Fill(table44)

                        For Each dr3 As DataRow In table44.Rows
                            Veribank_analiz.Text = "VERİ BANKASI ANALİZ /" & dr3.Item("Kitaplar").ToString
                        Next
                        Veribank_analiz.Aktar(New String() {dr2.Item("Poz_No").ToString, dr2.Item("Poz_Adi").ToString, dr2.Item("Poz_Olcu_Birimi").ToString, dr2.Item("Poz_Birim_Fiyati").ToString, dr2.Item("Poz_Tarifi").ToString, dr2.Item("Poz_Fiyat_Tarihi").ToString, dr2.Item("Poz_Kar_Yuz").ToString})

                    Next
                    If bulundu = False Then
                        ' saytablo becomes 1 as in the other branches, but the table name stays
                        ' the single Tefris table.
                        saytablo = 1
                        yenipozmi = True
                        Veribank_analiz.Text = "VERİ BANKASI ANALİZ /ÖZEL POZLARINIZ"
                        veriadi = "Veribankasitefris"
                        Veribank_analiz.Aktar(New String() {.get_TextMatrix(.Row, 2), .get_TextMatrix(.Row, 3), .get_TextMatrix(.Row, 4), .get_TextMatrix(.Row, 6), " ", yenitarih(sutun), "25"})
                    End If
                End If
                ' Saving is disabled once the current year is more than three years past yilad.
                ' Three years past still allows saving; four years past disables it. This comes
                ' after Aktar, which turns saving on for each item it loads.
                If yilad + 3 < Date.Now.Year Then
                    Veribank_analiz.Analiz_Kaydet.Enabled = False
                    Veribank_analiz.AnakaydetMenu.Enabled = False
                End If

            Catch ex As Exception
                ' Any failure inside the Try is shown as a message box. This covers the queries, a
                ' missing column or the date lookup, and the analysis window stays open.
                MessageBox.Show(ex.Message)
            End Try
            ' This runs after the Try whether or not an exception was caught. It closes the
            ' connection even when it was already open before the click.
            baglanti.Close()
        End With

    End Sub
    ''' <summary>
    ''' Returns the form to its idle layout: menus enabled, TextBox2 and AxMSFlexGrid1 hidden,
    ''' TextBox1 reset to asisinadi, and all eight buttons enabled with white backgrounds.
    ''' </summary>
    Public Sub Dugme_Kullan()
        menuStrip1.Enabled = True
        toolStrip1.Enabled = True
        TextBox2.Visible = False
        AxMSFlexGrid1.Visible = False
        TextBox1.Clear()
        TextBox1.Text = asisinadi
        Insaat.Enabled = True
        Tesisat.Enabled = True
        Elektrik.Enabled = True
        Tefris.Enabled = True
        Insaat_icmal.Enabled = True
        Tesisat_icmal.Enabled = True
        Elektrik_icmal.Enabled = True
        Tefris_icmal.Enabled = True

        Insaat.BackColor = Color.White
        Tesisat.BackColor = Color.White
        Elektrik.BackColor = Color.White
        Tefris.BackColor = Color.White
        Insaat_icmal.BackColor = Color.White
        Tesisat_icmal.BackColor = Color.White
        Elektrik_icmal.BackColor = Color.White
        Tefris_icmal.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Loads the saved summary file (purins.met, or purinsmuk.met when mukasemi is set) into
    ''' AxMSFlexGrid2. It then deletes unwanted rows and cuts the grid at its first fully blank row.
    ''' </summary>
    Public Sub Icmaliskal()
        Dim INPUTSATIR As String = ""
        Dim dosya As String = ""
        ' Once On Error Resume Next is set, a failing step is skipped and the next statement runs.
        ' A read error therefore still reaches FileClose and the row cleanup.
        On Error Resume Next
        If mukasemi = False Then
            dosya = "purins.met"
        ElseIf mukasemi = True Then
            dosya = "purinsmuk.met"
        End If
        With AxMSFlexGrid2
            ' If the file is missing, the grid keeps its current contents, but the cleanup loop
            ' below still runs on them.
            If Dir$(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, FileAttribute.Normal) <> "" Then

                FileOpen(4, galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                ' Each Input call overwrites INPUTSATIR, so when the loop ends it holds only the
                ' last field read from the file.
                While Not EOF(4)

                    Input(4, INPUTSATIR)

                End While
                ' The selection runs from row 1, column 0 to the last cell, so assigning Clip
                ' fills the whole body of the grid with the converted text and leaves header row 0
                ' untouched.
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(INPUTSATIR)
                FileClose(4)
            End If
            ' The For bound is worked out once, from the row count at the start. The guard on the
            ' next line stops the loop once removals have made X run past the real last row.
            For X As Integer = 1 To .Rows - 1
                If X > .Rows - 1 Then Exit For
                ' In VB, And binds tighter than Or. A row is removed when column 1 is filled and
                ' column 2 is empty, or when column 2 starts with "NAK.ANALİZİ-" whatever column 1
                ' holds.
                If Trim(.get_TextMatrix(X, 1)) <> "" And Trim(.get_TextMatrix(X, 2)) = "" Or Mid(Trim(.get_TextMatrix(X, 2)), 1, 12) = "NAK.ANALİZİ-" Then
                    .RowSel = X
                    .RemoveItem(.RowSel)
                    ' Stepping back one means the row that moved up into position X is checked on
                    ' the next pass; without this, the row after each removed row would be
                    ' skipped.
                    X = X - 1
                ElseIf Trim(.get_TextMatrix(X, 1)) = "" And Trim(.get_TextMatrix(X, 2)) = "" And Trim(.get_TextMatrix(X, 3)) = "" Then

                    ' The grid is cut at the first row whose columns 1 to 3 are all blank, and
                    ' that row is kept. A blank row at X = 7 gives Rows = 8, leaving rows 0 to 7.
                    .Rows = X + 1
                    Exit For
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Does the same as Icmaliskal for purtes.met or purtesmuk.met, using file number 12.
    ''' </summary>
    Public Sub Icmaliskaltes()
        Dim INPUTSATIR As String = ""
        Dim dosya As String = ""
        On Error Resume Next
        If mukasemi = False Then
            dosya = "purtes.met"
        ElseIf mukasemi = True Then
            dosya = "purtesmuk.met"
        End If
        With AxMSFlexGrid2
            If Dir$(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, FileAttribute.Normal) <> "" Then

                FileOpen(12, galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                While Not EOF(12)

                    Input(12, INPUTSATIR)

                End While
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(INPUTSATIR)
                FileClose(12)
            End If
            For X As Integer = 1 To .Rows - 1
                If X > .Rows - 1 Then Exit For
                If Trim(.get_TextMatrix(X, 1)) <> "" And Trim(.get_TextMatrix(X, 2)) = "" Or Mid(Trim(.get_TextMatrix(X, 2)), 1, 12) = "NAK.ANALİZİ-" Then
                    .RowSel = X
                    .RemoveItem(.RowSel)
                    X = X - 1
                ElseIf Trim(.get_TextMatrix(X, 1)) = "" And Trim(.get_TextMatrix(X, 2)) = "" And Trim(.get_TextMatrix(X, 3)) = "" Then

                    .Rows = X + 1
                    Exit For
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Does the same as Icmaliskal for purelk.met or purelkmuk.met, using file number 40. The load
    ''' and the pruning rules are the same.
    ''' </summary>
    Public Sub Icmaliskalelk()
        Dim INPUTSATIR As String = ""
        Dim dosya As String = ""
        On Error Resume Next
        If mukasemi = False Then
            dosya = "purelk.met"
        ElseIf mukasemi = True Then
            dosya = "purelkmuk.met"
        End If
        With AxMSFlexGrid2
            If Dir$(galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, FileAttribute.Normal) <> "" Then

                FileOpen(40, galrotiadosyayolu + "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
                While Not EOF(40)

                    Input(40, INPUTSATIR)

                End While
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(INPUTSATIR)
                FileClose(40)
            End If
            For X As Integer = 1 To .Rows - 1
                If X > .Rows - 1 Then Exit For
                If Trim(.get_TextMatrix(X, 1)) <> "" And Trim(.get_TextMatrix(X, 2)) = "" Or Mid(Trim(.get_TextMatrix(X, 2)), 1, 12) = "NAK.ANALİZİ-" Then
                    .RowSel = X
                    .RemoveItem(.RowSel)
                    X = X - 1
                ElseIf Trim(.get_TextMatrix(X, 1)) = "" And Trim(.get_TextMatrix(X, 2)) = "" And Trim(.get_TextMatrix(X, 3)) = "" Then

                    .Rows = X + 1
                    Exit For
                End If
            Next
        End With
    End Sub
End Class
