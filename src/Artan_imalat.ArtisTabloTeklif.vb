' Three button handlers each rebuild AxMSFlexGrid1 as a different printable table, after first
' calling Sonkaydet and Dugme_Kullan and, when bilgisayar_sec is "KULLANICI", calling Agbag and
' stopping if bagyokdevam comes back False. Birimfiyat_artis_Click fills a fixed summary from the
' shared semis and semisye arrays and restores the editable area below it from a saved file. The
' other two handlers lay out the same 9-column item table and load four saved files into
' AxMSFlexGrid2 at row offsets 1, 526, 1051 and 1576. They then hand over to mukahesapgotur or
' mukahesapbirim. Each handler disables and greys its own button once the table is built.
Imports AxMSFlexGridLib
Partial Public Class Artan_imalat
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds a 25-row by 5-column summary whose top 11 rows are fixed. It shows four category
    ''' amounts, a total, the initial and total contract amounts, and the increase percentage. A
    ''' currency icon goes beside each non-zero amount, and a saved text block is restored below the
    ''' fixed area.
    ''' </summary>
    Private Sub Birimfiyat_artis_Click(sender As Object, e As EventArgs) Handles Birimfiyat_artis.Click

        Sonkaydet()
        Dugme_Kullan()
        ' The check runs before any grid change, so an early exit leaves the current table
        ' untouched.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub

        End If


        ' Resets the undo and redo buffers to two slots each, with both counters at -1, so edits
        ' made on the new table cannot be undone back into the previous one.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)

        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)

        Geri_Al_Sayac = -1
        ileri_Sayac = -1
        ' From here on, any runtime error is skipped and execution continues with the next
        ' statement, including inside the file-reading loop below.
        On Error Resume Next
        textBox1.Text = textBox1.Text & " /birim fiyat teklif mukayeseli icmal tablosu"
        Text1_yazibuyuk(Me.textBox1, True)
        With AxMSFlexGrid1
            .Clear()
            ' Rows 0 to 10 are fixed and hold the generated summary, so only rows 11 to 24 can be
            ' edited; the saved text block is placed at row 11.
            .Cols = 5
            .Rows = 25
            .FixedRows = 11
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridNone

            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridNone

            .TextMatrix(1, 1) = "                      SN"
            .TextMatrix(1, 2) = "İŞ KISIMLARI"
            .TextMatrix(1, 3) = "TUTARI"
            .TextMatrix(2, 1) = "                        1-)"
            .TextMatrix(3, 1) = "                        2-)"
            .TextMatrix(4, 1) = "                        3-)"
            .TextMatrix(5, 1) = "                        4-)"
            .TextMatrix(2, 2) = "İNŞAAT İŞLERİ     :"
            .TextMatrix(3, 2) = "TESİSAT İŞLERİ    :"
            .TextMatrix(4, 2) = "ELEKTRİK İŞLERİ :"
            .TextMatrix(5, 2) = "TEFRİŞ İŞLERİ     :"
            .TextMatrix(6, 2) = "_____________________________________________________"
            .TextMatrix(6, 3) = "_____________________________________________________"
            .TextMatrix(7, 2) = "TOPLAM  :"
            .TextMatrix(8, 2) = "İLK SÖZLEŞME BEDELİ:"
            .TextMatrix(9, 2) = "TOPLAM SÖZLEŞME BEDELİ:"
            .TextMatrix(10, 2) = "ARTIŞ ORANI   % :"

            ' The mask groups thousands and keeps up to two decimals with at least one integer
            ' digit. For example, 1234567.891 shows as "1,234,567.89" under an invariant culture,
            ' and zero shows as "0"; separators follow the current culture.
            .TextMatrix(2, 3) = semis(12).ToString("###,###,##0.##")
            .TextMatrix(3, 3) = semis(13).ToString("###,###,##0.##")
            .TextMatrix(4, 3) = semis(14).ToString("###,###,##0.##")
            .TextMatrix(5, 3) = semis(15).ToString("###,###,##0.##")
            .TextMatrix(7, 3) = semis(19).ToString("###,###,##0.##")
            .TextMatrix(8, 3) = semis(17).ToString("###,###,##0.##")

            ' Row 9 reuses semis(19), the same value as the total in row 7.
            .TextMatrix(9, 3) = semis(19).ToString("###,###,##0.##")

            ' The increase is relative to the initial amount semis(17). For example, 1,000,000
            ' initial and 1,150,000 total give (150,000 / 1,000,000) * 100 = 15. Because this is
            ' Double division, a zero semis(17) yields Infinity or NaN rather than an error.
            Dim artishesap As Double = (semis(19) - semis(17)) / semis(17)
            artishesap *= 100
            ' Unlike the other amounts, the percentage is written with plain ToString and is
            ' neither rounded nor grouped.
            .TextMatrix(10, 3) = artishesap.ToString


            ' Picks the imageList1 index for the currency icon: "TL" or blank gives 0, "$" gives 1
            ' and "€" gives 2. Any other symbol leaves Girissifre.simgesay at whatever value it
            ' already held.
            If semisye(1) = "TL" Or Trim(semisye(1)) = "" Then
                Girissifre.simgesay = 0
            ElseIf semisye(1) = "$" Then
                Girissifre.simgesay = 1

            ElseIf semisye(1) = "€" Then
                Girissifre.simgesay = 2
            End If

            ' Val reads only the leading numeric part of the formatted text, so a zero amount
            ' ("0") gets no icon. Setting Row and Col first makes CellPicture apply to column 4 of
            ' that row.
            If Val(.TextMatrix(2, 3)) <> 0 Then
                .Row = 2
                .Col = 4

                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(3, 3)) <> 0 Then
                .Row = 3
                .Col = 4

                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = 1
            End If

            If Val(.TextMatrix(4, 3)) <> 0 Then
                .Row = 4
                .Col = 4

                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(5, 3)) <> 0 Then
                .Row = 5
                .Col = 4

                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = 1
            End If
            If Val(.TextMatrix(7, 3)) <> 0 Then
                .Row = 7
                .Col = 4

                .CellPicture = imageList1.Images(Girissifre.simgesay)
                .CellPictureAlignment = 1
            End If

            ' MSFlexGrid sizes are in twips. Every non-header row is set to 620 in the loop below,
            ' and the four visible columns get equal widths of 2780.
            .RowHeightMin = 620

            .ColWidth(0) = 10
            .ColWidth(1) = 2780
            .ColWidth(2) = 2780
            .ColWidth(3) = 2780
            .ColWidth(4) = 2780
            .ColAlignment(1) = 4
            .ColAlignment(2) = 4
            .ColAlignment(3) = 4
            .ColAlignment(4) = 4
            For s As Integer = 1 To .Rows - 1
                .RowHeight(s) = 620
            Next

            Dim satir As String = ""
            ' Dir returns a non-empty name only if the saved block exists under the job folder
            ' built from galrotiadosyayolu, DosyaAdlari and isinadi.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "birimfiyaticmal.met", vbNormal) <> "" Then

                Dim kanal As Integer
                ' A fixed file number is used per file; the other handlers use different numbers,
                ' so their opens do not clash.
                kanal = 86

                Err.Clear()
                FileOpen(kanal, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "birimfiyaticmal.met", OpenMode.Input, OpenAccess.Read)
                ' Each Input call replaces satir, so satir ends up holding the last field read.
                ' The loop also stops at the first read that sets Err.
                While Not EOF(kanal)

                    Input(kanal, satir)
                    If Err.Number <> 0 Then Exit While

                End While
                ' Selecting from row 11, column 1 to the bottom-right cell and assigning Clip
                ' spreads the text over that range, with tabs separating columns and carriage
                ' returns separating rows.
                .Col = 1
                .Row = 11
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir

                FileClose(kanal)

            Else

                ' With no saved file, the editable area starts with just this label.
                .TextMatrix(11, 1) = "HAZIRLIYANLAR :"

            End If
            ' The button is disabled and greyed to mark this table as the one on display.
            Birimfiyat_artis.Enabled = False
            Birimfiyat_artis.BackColor = Color.LightGray
            .Visible = True

        End With
        ' Empties AxMSFlexGrid2 and shrinks it to 25 by 5, so data from an item table does not
        ' remain behind this summary.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 25
        AxMSFlexGrid2.Cols = 5


        ' Enables the save, undo and redo toolbar buttons for editing the new table.
        Toolkaydet.Enabled = True
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True

    End Sub

    ''' <summary>
    ''' Lays out the 9-column item table in AxMSFlexGrid1 with one header row. It then fills
    ''' AxMSFlexGrid2 from four saved files, restores the scroll position from Topunun(0) and calls
    ''' mukahesapgotur.
    ''' </summary>
    Private Sub Artanimalat_tablo_Click(sender As Object, e As EventArgs) Handles Artanimalat_tablo.Click
        Sonkaydet()
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub

        End If

        On Error Resume Next
        textBox1.Text = textBox1.Text & " /eksilen, artan ve yeni imalatlar tablosu(götürü bedel)"
        Text1_yazibuyuk(Me.textBox1, True)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 9
            ' The 2101 rows are one header row plus 2100 item rows, matching the four 525-row
            ' blocks loaded into AxMSFlexGrid2.
            .Rows = 2101
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                      İMALATIN ADI"
            .TextMatrix(0, 4) = "EKSİLEN ARTAN "
            .TextMatrix(0, 5) = "BİRİM"
            .TextMatrix(0, 6) = "BİRİM FİYAT"
            .TextMatrix(0, 7) = "İMALAT TUTARI"
            .TextMatrix(0, 8) = "SÖZLEŞMEYE ESAS TUTAR"

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 500
            ' Row height follows the font size of TextBox5: 500 twips at size 10 or below,
            ' otherwise 600. The header row is set back to 500 afterwards.
            If TextBox5.Font.Size <= 10 Then
                For t As Integer = 1 To .Rows - 1
                    .RowHeight(t) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For s1 As Integer = 1 To .Rows - 1
                    .RowHeight(s1) = 600
                Next

            End If

            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 440
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 3350
            .ColAlignment(3) = 1
            .ColWidth(4) = 1300
            .ColAlignment(4) = 4
            .ColWidth(5) = 650
            .ColAlignment(5) = 4
            .ColWidth(6) = 1300
            .ColAlignment(6) = 4
            .ColWidth(7) = 1300
            .ColAlignment(7) = 4
            .ColWidth(8) = 1350
            .ColAlignment(8) = 4


        End With

        With AxMSFlexGrid2
            .Clear()

            ' AxMSFlexGrid2 receives four blocks of 525 rows starting at rows 1, 526, 1051 and
            ' 1576, and the last block ends exactly at row 2100.
            .Rows = 2101
            .Cols = 13
            Dim satir As String = ""
            ' Each block is pasted with a selection that runs to the last grid row. The blocks are
            ' therefore loaded in ascending row order, so any text that runs past a block's end is
            ' overwritten by the next block. A missing file leaves its block empty.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseins.met", vbNormal) <> "" Then

                Dim kanal As Integer
                kanal = 91

                Err.Clear()
                FileOpen(kanal, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseins.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(kanal)

                    Input(kanal, satir)
                    If Err.Number <> 0 Then Exit While

                End While
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir

                FileClose(kanal)

            End If

            ' satir is cleared between files so that, if a file is missing, its text cannot be
            ' reused by the next one.
            satir = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetes.met", vbNormal) <> "" Then

                Dim kanal As Integer
                kanal = 92

                Err.Clear()
                FileOpen(kanal, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetes.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(kanal)

                    Input(kanal, satir)
                    If Err.Number <> 0 Then Exit While

                End While
                .Col = 1
                ' Second block: rows 526 to 1050.
                .Row = 526
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir

                FileClose(kanal)

            End If

            satir = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelk.met", vbNormal) <> "" Then

                Dim kanal As Integer
                kanal = 93

                Err.Clear()
                FileOpen(kanal, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelk.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(kanal)

                    Input(kanal, satir)
                    If Err.Number <> 0 Then Exit While

                End While
                .Col = 1
                ' Third block: rows 1051 to 1575.
                .Row = 1051
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir

                FileClose(kanal)

            End If

            satir = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseris.met", vbNormal) <> "" Then

                Dim kanal As Integer
                kanal = 95

                Err.Clear()
                FileOpen(kanal, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseris.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(kanal)

                    Input(kanal, satir)
                    If Err.Number <> 0 Then Exit While

                End While
                .Col = 1
                ' Fourth block: rows 1576 to 2100.
                .Row = 1576
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir

                FileClose(kanal)

            End If

        End With

        ' Restores the previously stored first visible row; zero or a negative value falls back to
        ' row 1, the first row below the header.
        If Topunun(0) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(0)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If


        ' Runs only after all four blocks are in AxMSFlexGrid2, so it sees the loaded file data.
        mukahesapgotur()
        Artanimalat_tablo.Enabled = False
        Artanimalat_tablo.BackColor = Color.LightGray
        AxMSFlexGrid1.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the same item layout as Artanimalat_tablo_Click but loads a different set of four
    ''' files into the same AxMSFlexGrid2 offsets. The scroll position comes from Topunun(3), and
    ''' the handler finishes with mukahesapbirim instead.
    ''' </summary>
    Private Sub Artanimalatfiyatteklif_Click(sender As Object, e As EventArgs) Handles Artanimalatfiyatteklif.Click
        Sonkaydet()
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub

        End If

        ' As in the other handlers, runtime errors after this point are skipped rather than
        ' raised.
        On Error Resume Next
        textBox1.Text = textBox1.Text & " /eksilen, artan ve yeni imalatlar tablosu(birim fiyat teklif)"
        Text1_yazibuyuk(Me.textBox1, True)
        With AxMSFlexGrid1
            .Clear()
            .Cols = 9
            .Rows = 2101
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat

            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                      İMALATIN ADI"
            .TextMatrix(0, 4) = "EKSİLEN ARTAN "
            .TextMatrix(0, 5) = "BİRİM"
            .TextMatrix(0, 6) = "BİRİM FİYAT"
            .TextMatrix(0, 7) = "İMALAT TUTARI"
            .TextMatrix(0, 8) = "SÖZLEŞMEYE ESAS TUTAR"

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 500
            If TextBox5.Font.Size <= 10 Then
                For t As Integer = 1 To .Rows - 1
                    .RowHeight(t) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For s1 As Integer = 1 To .Rows - 1
                    .RowHeight(s1) = 600
                Next

            End If

            .RowHeight(0) = 500
            .ColWidth(0) = 10
            .ColWidth(1) = 440
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 3350
            .ColAlignment(3) = 1
            .ColWidth(4) = 1300
            .ColAlignment(4) = 4
            .ColWidth(5) = 650
            .ColAlignment(5) = 4
            .ColWidth(6) = 1300
            .ColAlignment(6) = 4
            .ColWidth(7) = 1300
            .ColAlignment(7) = 4
            .ColWidth(8) = 1350
            .ColAlignment(8) = 4


        End With

        With AxMSFlexGrid2
            .Clear()

            .Rows = 2101
            .Cols = 13
            Dim satir As String = ""
            ' Uses file numbers 45, 49, 50 and 51, distinct from those of the other two handlers.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesebirimins.met", vbNormal) <> "" Then

                Dim kanal As Integer
                kanal = 45

                Err.Clear()
                FileOpen(kanal, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesebirimins.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(kanal)

                    Input(kanal, satir)
                    If Err.Number <> 0 Then Exit While

                End While
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir

                FileClose(kanal)

            End If

            satir = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetesbirim.met", vbNormal) <> "" Then

                Dim kanal As Integer
                kanal = 49

                Err.Clear()
                FileOpen(kanal, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayesetesbirim.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(kanal)

                    Input(kanal, satir)
                    If Err.Number <> 0 Then Exit While

                End While
                .Col = 1
                .Row = 526
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir

                FileClose(kanal)

            End If

            satir = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelkbirim.met", vbNormal) <> "" Then

                Dim kanal As Integer
                kanal = 50

                Err.Clear()
                FileOpen(kanal, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeseelkbirim.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(kanal)

                    Input(kanal, satir)
                    If Err.Number <> 0 Then Exit While

                End While
                .Col = 1
                .Row = 1051
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir

                FileClose(kanal)

            End If

            satir = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeserisbirim.met", vbNormal) <> "" Then

                Dim kanal As Integer
                kanal = 51

                Err.Clear()
                FileOpen(kanal, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "mukayeserisbirim.met", OpenMode.Input, OpenAccess.Read)
                While Not EOF(kanal)

                    Input(kanal, satir)
                    If Err.Number <> 0 Then Exit While

                End While
                .Col = 1
                .Row = 1576
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = satir

                FileClose(kanal)

            End If

        End With
        ' Slot 3 of Topunun holds this table's scroll position, kept apart from slot 0 used by the
        ' other item table.
        If Topunun(3) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(3)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
        ' Called only after AxMSFlexGrid2 holds all four loaded blocks.
        mukahesapbirim()
        Artanimalatfiyatteklif.Enabled = False
        Artanimalatfiyatteklif.BackColor = Color.LightGray
        AxMSFlexGrid1.Visible = True
    End Sub


End Class
