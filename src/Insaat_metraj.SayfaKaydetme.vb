' Saves the grid in AxMSFlexGrid1 to text files with the .met extension under
' galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi, choosing the name ending in "muk"
' whenever the Mukayeseli control is visible. Each save runs only when Baglantinasil() returns 3
' or more. Each save runs under On Error Resume Next, reports any error in a message box, and ends
' by restoring galrotiadosyayolu from galrotiadosya1. Kaydet2_Kesif, Kaydet_form and Kaydet_demir
' also rebuild a random-access record file as a copy ending in "1", then replace the old file with
' it. Kaydet_form and Kaydet_demir set kesifguncel when bagyokdevam is set and the record contents
' differ from the previous file.
Imports System.Text
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    Public Sub Kaydet2_Kesif()
        ' A return value below 3 leaves every file untouched; the base path is not reset on this
        ' early exit either.
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        Dim i As Integer
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                ' The Output mode truncates any existing file, so the whole sheet is rewritten on
                ' each save.
                FileOpen(111, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\purinsbirmuk.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            Else
                FileOpen(111, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\purinsbir.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            End If
            ' The selection runs from row 1, column 1 to the last row and the second-to-last
            ' column, so row 0, column 0 and the last column are left out of the saved text.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            ' Clip returns the selected cells as one string, with tabs between cells and carriage
            ' returns between rows; Write stores it as a single quoted field.
            Write(111, Yazi_Sayi(.Clip))
            FileClose(111)

            Dim genelduz As Double
            If bagyokdevam = True Then
                ' The grid-write error is reported and cleared here, so the later Err.Number tests
                ' cover only the summary rebuild.
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
                Err.Clear()
                ' Both files use 200-byte random records: 23 is the existing summary, and 24 is
                ' the copy that will replace it.
                FileOpen(23, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                FileOpen(24, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                ' Records 1 to 50 are all rewritten, so the copy always spans 50 records whatever
                ' length the old file had.
                kayitno = 1
                Do
                    Karsilasma = " "
                    ' Once the old file reports end of file, Karsilasma keeps its single space,
                    ' and that space is what gets copied for the remaining records.
                    If EOF(23) = False Then FileGet(23, Karsilasma, kayitno, False)

                    ' The total goes into record 22 for the plain sheet and record 33 for the
                    ' comparative one; every other record is copied unchanged. For example, a
                    ' "GENEL TOPLAM=" row with 1250.5 in column 7 puts Yazi_Sayi(CStr(1250.5)) in
                    ' record 22 when Mukayeseli is hidden.
                    If kayitno = 22 And Mukayeseli.Visible = False Then
                        For i = 1 To .Rows - 1
                            If .TextMatrix(i, 6) = "GENEL TOPLAM=" Then
                                If IsNumeric(.TextMatrix(i, 7)) = True Then
                                    genelduz = CDbl(.TextMatrix(i, 7))
                                    Exit For
                                End If
                                ' Only the first row labelled "GENEL TOPLAM=" is looked at; if its
                                ' column 7 is not numeric, or no such row exists, genelduz stays 0
                                ' and 0 is stored.
                                Exit For
                            End If
                        Next
                        FilePut(24, Yazi_Sayi(CStr(genelduz)), kayitno, False)
                    ElseIf kayitno = 33 And Mukayeseli.Visible = True Then
                        For i = 1 To .Rows - 1
                            If .TextMatrix(i, 6) = "GENEL TOPLAM=" Then
                                If IsNumeric(.TextMatrix(i, 7)) = True Then
                                    genelduz = CDbl(.TextMatrix(i, 7))
                                    Exit For
                                End If
                                Exit For
                            End If
                        Next
                        FilePut(24, Yazi_Sayi(CStr(genelduz)), kayitno, False)
                    Else
                        ' Records that do not carry the total pass through as read, so other
                        ' pages' values in the summary are preserved.
                        FilePut(24, Karsilasma, kayitno, False)
                    End If

                    kayitno = kayitno + 1
                Loop Until kayitno > 50

                ' Both files must be closed before the Kill and Rename that follow, or the file
                ' operations would fail on open handles.
                FileClose(23)
                FileClose(24)
                ' The summary file is replaced by the rebuilt copy, which now holds the new total,
                ' only when the copy was built without error.
                If Err.Number = 0 Then
                    Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins.met")
                    Rename(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins1.met", galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\icsonins.met")
                End If
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            End If
        End With
        ' Every save ends by resetting the base path to galrotiadosya1, so the next save starts
        ' from it.
        galrotiadosyayolu = galrotiadosya1
    End Sub

    Public Sub Kaydet_mahal()


        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                FileOpen(5, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\mahinsmuk.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            Else
                FileOpen(5, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\mahins.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            End If
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(5, .Clip)
            FileClose(5)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1

    End Sub
    Public Sub Kaydet_mahal2()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                FileOpen(6, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\mahalinsmuk.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            Else
                FileOpen(6, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\mahalins.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            End If
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(6, .Clip)
            FileClose(6)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1

    End Sub
    Public Sub Kaydet_mahal3()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                FileOpen(21, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\mahal3insmuk.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            Else
                FileOpen(21, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\mahal3ins.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            End If
            ' konu is a Byte, so the position of the space must stay within 255 characters.
            Dim konu As Byte, x As Integer
            ' Rows 0 and 1 are skipped; from row 2 on, only the first space inside the trimmed
            ' column 2 text is removed. For example, "04 .101 A" becomes "04.101 A".
            For x = 2 To .Rows - 1
                konu = InStr(1, Trim(.TextMatrix(x, 2)), " ", CompareMethod.Text)
                sb.Clear()
                sb.Append(Trim(.TextMatrix(x, 2)))
                ' The grid cell is rewritten only when a space was found, so cells without one
                ' keep their leading and trailing blanks.
                If konu > 0 Then
                    sb.Remove(konu - 1, 1)
                    .TextMatrix(x, 2) = sb.ToString()
                End If
            Next

            .Col = 1
            ' Unlike the other pages, this selection starts at row 0, so the header row is saved
            ' with the data.
            .Row = 0
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(21, .Clip)
            FileClose(21)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1

    End Sub
    Public Sub Kaydet_form()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        Dim i As Integer
        Dim formyenimi, ferdenisimi As String
        Dim ferdedegisti As Boolean = False
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                formyenimi = "metinsmuk.met"
                ferdenisimi = "metisinsmuk.met"
            Else
                formyenimi = "metins.met"
                ferdenisimi = "metisins.met"
            End If
            ' Columns 1 to Cols-2 of rows 1 onward go to the text file; the record file built next
            ' holds a separate copy of selected columns.
            FileOpen(13, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + formyenimi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            Write(13, .Clip)
            FileClose(13)
            ' i is the record counter shared by the old file (8) and the rebuilt copy (9), so both
            ' files are read and written at the same record numbers.
            i = 0
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            ' Records are 1500 bytes long. The copy is named after the old file with "1" appended,
            ' and it replaces the old file only if no error occurs.
            FileOpen(8, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ferdenisimi, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
            FileOpen(9, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ferdenisimi + "1", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
            ' Each row with text in column 1 takes four consecutive records: column 1, column 2
            ' without spaces, column 3, and a fourth slot for column 11. Rows with an empty column
            ' 1 do not advance i, so their column 11 goes into the record i currently points at.
            For x As Integer = 1 To .Rows - 1
                If Trim(.TextMatrix(x, 1)) <> "" Then
                    Karsilasma = ""
                    i = i + 1
                    ' Every value written is compared with the record at the same number in the
                    ' old file; any mismatch sets ferdedegisti.
                    If EOF(8) = False Then FileGet(8, Karsilasma, i, False)
                    FilePut(9, Trim(.TextMatrix(x, 1)), i, False)
                    If Karsilasma <> Trim(.TextMatrix(x, 1)) Then ferdedegisti = True

                    Karsilasma = ""
                    i = i + 1
                    If EOF(8) = False Then FileGet(8, Karsilasma, i, False)
                    ' An empty column 2 is stored as a single space, so the slot is still filled
                    ' and is compared as " ".
                    Dim bosluksuzpoz As String = " "
                    If Trim(.TextMatrix(x, 2)) <> "" Then
                        bosluksuzpoz = ""
                        ' Every space is removed, not just the first: "15. 001 /1" is stored as
                        ' "15.001/1".
                        For konu As Byte = 1 To Len(Trim(.TextMatrix(x, 2)))
                            If Mid(Trim(.TextMatrix(x, 2)), konu, 1) <> " " Then
                                bosluksuzpoz = bosluksuzpoz + Mid(Trim(.TextMatrix(x, 2)), konu, 1)
                            End If
                        Next konu
                    End If
                    FilePut(9, bosluksuzpoz, i, False)
                    If Karsilasma <> bosluksuzpoz Then ferdedegisti = True
                    Karsilasma = ""
                    i = i + 1
                    If EOF(8) = False Then FileGet(8, Karsilasma, i, False)
                    FilePut(9, Trim(.TextMatrix(x, 3)), i, False)
                    If Karsilasma <> Trim(.TextMatrix(x, 3)) Then ferdedegisti = True
                    ' This step moves i to the fourth slot of the group, where column 11 is
                    ' written below, and the next row with column 1 text starts after that slot.
                    i = i + 1
                End If

                ' When column 11 is empty, the fourth record is left unwritten in the copy.
                If Trim(.TextMatrix(x, 11)) <> "" Then
                    Karsilasma = ""
                    If EOF(8) = False Then
                        FileGet(8, Karsilasma, i, False)
                    End If
                    FilePut(9, Trim(.TextMatrix(x, 11)), i, False)
                    If Karsilasma <> Trim(.TextMatrix(x, 11)) Then ferdedegisti = True
                End If


            Next x


            ' An old file longer than the rebuilt one means rows were removed.
            If LOF(8) > LOF(9) Then ferdedegisti = True
            FileClose(8)
            FileClose(9)
            ' When the rebuilt copy was written without error, the old file is deleted and the
            ' copy takes its name. Under On Error Resume Next, a failed Kill or Rename does not
            ' stop the save.
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ferdenisimi)
                Rename(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ferdenisimi + "1", galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ferdenisimi)
            Else
                Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + ferdenisimi + "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' kesifguncel is only ever set here, never cleared, and only when bagyokdevam is set.
            If ferdedegisti = True And bagyokdevam = True Then kesifguncel = True
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    Public Sub Kaydet_demir()

        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        Dim i As Integer
        Dim demirforadi, demirgonu As String
        Dim formdegisti As Boolean = False
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                demirforadi = "deminsmuk.met"
                demirgonu = "demgoninsmuk.met"
            Else
                demirforadi = "demins.met"
                demirgonu = "demgonins.met"
            End If
            ' The text file receives columns 1 to Cols-2, the same range that Kaydet_form saves.
            FileOpen(7, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + demirforadi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            Write(7, .Clip)
            FileClose(7)
            i = 0
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            ' File 9 is the existing record file and file 10 is its rebuilt copy, both with
            ' 1500-byte records, read and written at the same counter i.
            FileOpen(9, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + demirgonu, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
            FileOpen(10, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + demirgonu + "1", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
            ' The record layout matches Kaydet_form: four records per row with column 1 text, with
            ' column 2 stored with every space removed, and column 11 in the fourth slot.
            For x As Integer = 1 To .Rows - 1
                If Trim(.TextMatrix(x, 1)) <> "" Then
                    Karsilasma = ""
                    i = i + 1
                    If EOF(9) = False Then FileGet(9, Karsilasma, i, False)
                    FilePut(10, Trim(.TextMatrix(x, 1)), i, False)
                    If Karsilasma <> Trim(.TextMatrix(x, 1)) Then formdegisti = True
                    Karsilasma = ""
                    i = i + 1
                    If EOF(9) = False Then FileGet(9, Karsilasma, i, False)
                    Dim bosluksuzpoz As String = " "
                    If Trim(.TextMatrix(x, 2)) <> "" Then
                        bosluksuzpoz = ""
                        For konu As Byte = 1 To Len(Trim(.TextMatrix(x, 2)))
                            If Mid(Trim(.TextMatrix(x, 2)), konu, 1) <> " " Then
                                bosluksuzpoz = bosluksuzpoz + Mid(Trim(.TextMatrix(x, 2)), konu, 1)
                            End If
                        Next konu
                    End If
                    FilePut(10, bosluksuzpoz, i, False)
                    If Karsilasma <> bosluksuzpoz Then formdegisti = True
                    Karsilasma = ""
                    i = i + 1
                    If EOF(9) = False Then FileGet(9, Karsilasma, i, False)
                    FilePut(10, Trim(.TextMatrix(x, 3)), i, False)
                    If Karsilasma <> Trim(.TextMatrix(x, 3)) Then formdegisti = True
                    i = i + 1
                End If
                If Trim(.TextMatrix(x, 11)) <> "" Then
                    Karsilasma = ""
                    ' As in Kaydet_form, a row without column 1 text reuses the current value of i
                    ' for its column 11.
                    If EOF(9) = False Then FileGet(9, Karsilasma, i, False)
                    FilePut(10, Trim(.TextMatrix(x, 11)), i, False)
                    If Karsilasma <> Trim(.TextMatrix(x, 11)) Then formdegisti = True
                End If


            Next x


            ' A shorter rebuilt file means rows were removed, which also counts as a change.
            If LOF(9) > LOF(10) Then formdegisti = True
            FileClose(9)
            FileClose(10)
            ' The old file is replaced only when the copy was built without error; otherwise the
            ' copy is deleted and the old file stays as it was.
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + demirgonu)
                Rename(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + demirgonu + "1", galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + demirgonu)
            Else
                Kill(galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\" + demirgonu + "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' A change found in the record comparison sets kesifguncel, but only while bagyokdevam
            ' is set.
            If formdegisti = True And bagyokdevam = True Then kesifguncel = True
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    Public Sub Kaydet_tarif()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                FileOpen(3, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\tarifinsmuk.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            Else
                FileOpen(3, galrotiadosyayolu + "\Galrotia Dosyalar\" + DosyaAdlari + "\" + isinadi + "\tarifins.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            End If
            .Col = 1
            .Row = 1
            ' Unlike Kaydet_form and Kaydet_demir, the selection includes the last column, Cols-1.
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(3, .Clip)
            FileClose(3)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1

    End Sub

End Class
