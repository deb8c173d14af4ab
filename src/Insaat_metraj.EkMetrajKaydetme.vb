' Saves the grids of the quantity-survey form into the job folder built from galrotiadosyayolu,
' DosyaAdlari and isinadi. Each routine runs only when Ag_baglanti.Baglantinasil() returns 3 or
' more, and each that gets past that check writes the selected Clip text of AxMSFlexGrid1 to a
' .met file. It then sets galrotiadosyayolu back to galrotiadosya1. The two extra-sheet savers
' also build a random-access file of chosen cells, compare it record by record with the previous
' copy and set kesifguncel when something changed. Kaydet_mukinskes also rewrites record 28 of
' icsonins.met with a column total. Errors are skipped rather than raised, and only some routines
' report them.
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the first extra sheet twice: as grid text, and as a random file with record length
    ''' 1500. Each row with text in column 1 takes four record slots there: column 1, the POZ NO
    ''' without spaces, column 3, and column 11 when that cell has text. Two such rows fill records
    ''' 1–4 and 5–8.
    ''' </summary>
    Sub Kaydet_ekmetraj1()
        ' Set to True when any new record differs from the stored record with the same number; at
        ' the end it decides whether kesifguncel is raised.
        Dim Kayitliyok As Boolean = False
        Dim Metindi, metraj, bosluksuzpoz, metkesindi, metkesmetraj, metkesmiktar As String
        ' Nothing is written unless Baglantinasil() returns 3 or more. This early exit also skips
        ' restoring galrotiadosyayolu at the end.
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        ' Each failing statement is skipped and the save carries on, then a message tells of the
        ' failure; the old records are only replaced when the new set was written without error.
        On Error Resume Next
        Dim KayitNo As Integer
        With AxMSFlexGrid1
            If Mukayeseli.Visible Then
                ' The comparative view, when Mukayeseli is shown, keeps its own pair of files, so
                ' saving in one view does not overwrite the other view's files.
                metraj = "ek1insmuk.met"
                metkesmetraj = "ek1kesinsmuk.met"
            Else
                metraj = "ek1ins.met"
                metkesmetraj = "ek1kesins.met"
            End If
            ' Output mode replaces whatever the sheet file held before.
            FileOpen(69, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metraj, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            ' Selects from row 1, column 1 to the next-to-last column, so the last grid column is
            ' not saved here, unlike the later routines that go to Cols - 1. Clip returns the
            ' cells tab-separated, with rows separated by carriage returns.
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            ' Write puts the whole Clip text out as one quoted field.
            Write(69, .Clip)
            FileClose(69)

            KayitNo = 0
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' Clears the sheet-file error, so the choice to swap the record files below depends
            ' only on the record pass.
            Err.Clear()
            ' The existing records are only read. The new set goes to the same name with "1"
            ' appended, and Random mode creates either file if it is missing.
            FileOpen(71, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj, OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            FileOpen(72, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj & "1", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            ' KayitNo advances only on rows with text in column 1. A row without it therefore
            ' writes its column 11 text into the fourth slot of the last row that had column 1
            ' text, replacing what was put there.
            For I = 1 To .Rows - 1
                If Trim(.TextMatrix(I, 1)) <> "" Then
                    ' Cleared before each read, so a record that could not be read from the old
                    ' file compares as empty and any non-blank new value sets Kayitliyok.
                    Sifre_reg.Karsilasma = ""
                    KayitNo = KayitNo + 1
                    ' Reads the same record number from the old file, so the comparison goes slot
                    ' by slot: inserting a row shifts every later record and marks the set as
                    ' changed.
                    If Not EOF(71) Then FileGet(71, Sifre_reg.Karsilasma, KayitNo)
                    FilePut(72, Trim(.TextMatrix(I, 1)), KayitNo)
                    If Sifre_reg.Karsilasma <> Trim(.TextMatrix(I, 1)) Then Kayitliyok = True

                    Sifre_reg.Karsilasma = ""
                    KayitNo = KayitNo + 1
                    If Not EOF(71) Then FileGet(71, Sifre_reg.Karsilasma, KayitNo)
                    ' An empty POZ NO is stored as one space, and stored values are compared
                    ' against it.
                    bosluksuzpoz = " "
                    If Trim(.TextMatrix(I, 2)) <> "" Then
                        bosluksuzpoz = ""
                        ' Removes inner spaces from the POZ NO, e.g. "15.150.1 001" becomes
                        ' "15.150.1001".
                        ' The Byte counter limits this to 255 characters.
                        For K As Byte = 1 To Len(Trim(.TextMatrix(I, 2)))
                            If Mid(Trim(.TextMatrix(I, 2)), K, 1) <> " " Then bosluksuzpoz = bosluksuzpoz & Mid(Trim(.TextMatrix(I, 2)), K, 1)
                        Next K
                    End If
                    FilePut(72, bosluksuzpoz, KayitNo)
                    If Sifre_reg.Karsilasma <> bosluksuzpoz Then Kayitliyok = True

                    Sifre_reg.Karsilasma = ""
                    KayitNo = KayitNo + 1
                    If Not EOF(71) Then FileGet(71, Sifre_reg.Karsilasma, KayitNo)
                    FilePut(72, Trim(.TextMatrix(I, 3)), KayitNo)
                    If Sifre_reg.Karsilasma <> Trim(.TextMatrix(I, 3)) Then Kayitliyok = True
                    ' Reserves the fourth slot for column 11 even when that cell is empty, which
                    ' keeps every such row at four records.
                    KayitNo = KayitNo + 1
                End If
                If Trim(.TextMatrix(I, 11)) <> "" Then
                    Sifre_reg.Karsilasma = ""
                    If Not EOF(71) Then FileGet(71, Sifre_reg.Karsilasma, KayitNo)
                    FilePut(72, Trim(.TextMatrix(I, 11)), KayitNo)
                    If Sifre_reg.Karsilasma <> Trim(.TextMatrix(I, 11)) Then Kayitliyok = True
                End If
            Next I
            If LOF(71) > LOF(72) Then Kayitliyok = True
            FileClose(71)
            FileClose(72)
            ' On failure the partial "1" file is deleted, so the next save starts its new set from
            ' an empty file.
            If Err.Number = 0 Then
                Kill(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj)
                Rename(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj & "1", Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj)
            Else
                Kill(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj & "1")
            End If
            ' Reports errors from the record pass as well as from the delete or rename.
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' Rows removed at the end leave the old file longer than the new one, which also sets
            ' the flag. kesifguncel is set here but never cleared.
            If Kayitliyok And bagyokdevam Then kesifguncel = True
        End With
        ' Sets the base folder back, so a different galrotiadosyayolu set before the call applies
        ' to this save only.
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same steps as Kaydet_ekmetraj1 for the second extra sheet: the ek2 file names, file number
    ''' 72 for the grid text, 73 for the old records and 74 for the new ones.
    ''' </summary>
    Sub Kaydet_ekmetraj2()
        Dim Kayitliyok As Boolean = False
        Dim Metindi, metraj, bosluksuzpoz, metkesindi, metkesmetraj, metkesmiktar As String
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        Dim KayitNo As Integer
        With AxMSFlexGrid1
            If Mukayeseli.Visible Then
                metraj = "ek2insmuk.met"
                metkesmetraj = "ek2kesinsmuk.met"
            Else
                metraj = "ek2ins.met"
                metkesmetraj = "ek2kesins.met"
            End If
            FileOpen(72, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metraj, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            Write(72, .Clip)
            FileClose(72)

            KayitNo = 0
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            FileOpen(73, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj, OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            FileOpen(74, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj & "1", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            For I = 1 To .Rows - 1
                If Trim(.TextMatrix(I, 1)) <> "" Then
                    Sifre_reg.Karsilasma = ""
                    KayitNo = KayitNo + 1
                    If Not EOF(73) Then FileGet(73, Sifre_reg.Karsilasma, KayitNo)
                    FilePut(74, Trim(.TextMatrix(I, 1)), KayitNo)
                    If Sifre_reg.Karsilasma <> Trim(.TextMatrix(I, 1)) Then Kayitliyok = True

                    Sifre_reg.Karsilasma = ""
                    KayitNo = KayitNo + 1
                    If Not EOF(73) Then FileGet(73, Sifre_reg.Karsilasma, KayitNo)
                    bosluksuzpoz = " "
                    If Trim(.TextMatrix(I, 2)) <> "" Then
                        bosluksuzpoz = ""
                        For K As Byte = 1 To Len(Trim(.TextMatrix(I, 2)))
                            If Mid(Trim(.TextMatrix(I, 2)), K, 1) <> " " Then bosluksuzpoz = bosluksuzpoz & Mid(Trim(.TextMatrix(I, 2)), K, 1)
                        Next K
                    End If
                    FilePut(74, bosluksuzpoz, KayitNo)
                    If Sifre_reg.Karsilasma <> bosluksuzpoz Then Kayitliyok = True

                    Sifre_reg.Karsilasma = ""
                    KayitNo = KayitNo + 1
                    If Not EOF(73) Then FileGet(73, Sifre_reg.Karsilasma, KayitNo)
                    FilePut(74, Trim(.TextMatrix(I, 3)), KayitNo)
                    If Sifre_reg.Karsilasma <> Trim(.TextMatrix(I, 3)) Then Kayitliyok = True
                    KayitNo = KayitNo + 1
                End If
                ' As in the first sheet, a row without column 1 text writes its column 11 text
                ' into the last used fourth slot.
                If Trim(.TextMatrix(I, 11)) <> "" Then
                    Sifre_reg.Karsilasma = ""
                    If Not EOF(73) Then FileGet(73, Sifre_reg.Karsilasma, KayitNo)
                    FilePut(74, Trim(.TextMatrix(I, 11)), KayitNo)
                    If Sifre_reg.Karsilasma <> Trim(.TextMatrix(I, 11)) Then Kayitliyok = True
                End If
            Next I
            If LOF(73) > LOF(74) Then Kayitliyok = True
            FileClose(73)
            FileClose(74)
            If Err.Number = 0 Then
                Kill(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj)
                Rename(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj & "1", Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj)
            Else
                Kill(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & metkesmetraj & "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' Both extra sheets raise the same kesifguncel flag, so a change in either one marks
            ' it.
            If Kayitliyok And bagyokdevam Then kesifguncel = True
        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' Saves the comparative sheet. When bagyokdevam is set, it first copies records 1 to 50
    ''' (record length 200) of icsonins.met into icsonins1.met, puts a column total in record 28,
    ''' and then swaps the copy in.
    ''' </summary>
    Sub Kaydet_mukinskes()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            If bagyokdevam Then
                Err.Clear()
                FileOpen(23, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                FileOpen(24, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                Sifre_reg.kayitno = 1
                Do
                    ' A record that is not read from the old file is copied as a single space.
                    Sifre_reg.Karsilasma = " "
                    If Not EOF(23) Then FileGet(23, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                    ' Record 28 gets the sum of column 9 over rows with text in column 2, an empty
                    ' column 4 and a numeric column 9. For example, rows holding 10 and 5 there
                    ' give "15", and a row with text in column 4 is left out.
                    If Sifre_reg.kayitno = 28 Then
                        ' Declared without a starting value and reached once per call, so the sum
                        ' starts at 0.
                        Dim toplam As Double
                        For I = 1 To .Rows - 1
                            If Trim(.TextMatrix(I, 4)) = "" And Trim(.TextMatrix(I, 2)) <> "" And IsNumeric(.TextMatrix(I, 9)) Then
                                toplam = toplam + .TextMatrix(I, 9)
                            End If
                        Next I
                        ' ToString uses the current culture, so the decimal separator stored
                        ' follows the system settings.
                        FilePut(24, toplam.ToString, Sifre_reg.kayitno)
                    Else
                        FilePut(24, Sifre_reg.Karsilasma, Sifre_reg.kayitno)
                    End If
                    Sifre_reg.kayitno = Sifre_reg.kayitno + 1
                Loop Until Sifre_reg.kayitno > 50
                FileClose(23)
                FileClose(24)
                ' The copy replaces the original in one step, which leaves the original in place if
                ' the replacement fails.
                If Err.Number = 0 Then
                    ' Nothing as the backup name means no backup copy of the old file is kept.
                    System.IO.File.Replace(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins1.met", Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\icsonins.met", Nothing)
                End If
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            End If
            ' Runs whether or not bagyokdevam is set, and saves every column from 1 to the last.
            FileOpen(91, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mukayeseins.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(91, .Clip)
            FileClose(91)
        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' Writes the grid, columns 1 to last and rows 1 to last, as one quoted Clip string to
    ''' mukayesebirimins.met, replacing its old contents; errors are skipped without any message.
    ''' </summary>
    Sub Kaydet_mukinskesbirim()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(45, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\mukayesebirimins.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(45, .Clip)
            FileClose(45)
        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same single-file save as Kaydet_mukinskesbirim, to ihalins.met under file number 123.
    ''' </summary>
    Sub Kaydet_ihal()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(123, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ihalins.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(123, .Clip)
            FileClose(123)
        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same single-file save, to ihalbransins.met under file number 124.
    ''' </summary>
    Sub Kaydet_ihalbrans()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(124, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ihalbransins.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(124, .Clip)
            FileClose(124)
        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same single-file save, to ihalisgrubins.met under file number 125.
    ''' </summary>
    Sub Kaydet_ihalisgrub()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(125, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\ihalisgrubins.met", OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(125, .Clip)
            FileClose(125)
        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
    ''' <summary>
    ''' Picks the file name from Mukayeseli.Visible, as the extra-sheet saves do, then writes the
    ''' whole grid from column 1 to the last; only the file name differs between the two views.
    ''' </summary>
    Sub Kaydet_naklihesap()
        If Ag_baglanti.Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        Dim Metadi As String
        If Mukayeseli.Visible Then
            Metadi = "nakliyehesapmuk.met"
        Else
            Metadi = "nakliyehesap.met"
        End If
        With AxMSFlexGrid1
            FileOpen(135, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & Metadi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Write(135, .Clip)
            FileClose(135)
        End With
        Sifre_reg.galrotiadosyayolu = Sifre_reg.galrotiadosya1
    End Sub
End Class
