' Saves the contents of AxMSFlexGrid1 into .met files in the folder built from galrotiadosyayolu,
' DosyaAdlari and isinadi, and Mukayeseli.Visible picks between a "muk" file name and a plain one.
' Each method returns at once unless Baglantinasil() gives at least 3, then runs under On Error
' Resume Next, so failures are read back from Err.Number and shown in a message box instead of
' being thrown. The plain saves write the selected grid block as one value. Kaydet_form and
' Kaydet_ekmetraj1 also rebuild a random-access file through a copy ending in "1", compare it with
' the old file and set kesifguncel on change. Kaydet2_Kesif copies a 50-record file and replaces
' one record with the grid's grand total.
Option Explicit On

Imports System.Text

Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the grid without its header row and last column to the purtes file, then, only when
    ''' bagyokdevam is True, copies icsonins.met into icsonins1.met record by record, putting the
    ''' GENEL TOPLAM value into one record, and swaps the copy in.
    ''' </summary>
    Public Sub Kaydet2_Kesif()
        If Baglantinasil() < 3 Then Exit Sub
        ' From here on, a runtime error moves on to the next statement, and the later Err.Number
        ' checks are the only sign that a step failed.
        On Error Resume Next
        Dim i1 As Integer
        Dim Kesif_fiyat As Double
        With AxMSFlexGrid1
            Dim metdosya As String
            If Mukayeseli.Visible = True Then
                metdosya = "purtesbirmuk.met"
            Else
                metdosya = "purtesbir.met"
            End If
            ' Output mode replaces the whole file, so each save overwrites the earlier one.
            FileOpen(37, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya, OpenMode.Output, OpenAccess.Write)
            ' Selects row 1 to the last row and column 1 to Cols - 2, which leaves out row 0 and
            ' the final column. With 10 columns, columns 1 to 8 are saved. Clip then returns that
            ' block.
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1
            ' The block goes through Yazi_Sayi before it is written, while the other plain saves
            ' write .Clip as it is.
            Write(37, Yazi_Sayi(.Clip))
            FileClose(37)
            'kesif
            If bagyokdevam = True Then
                ' An error from the first write is reported only here, so with bagyokdevam False
                ' it is never shown. Err.Clear keeps it from blocking the file swap below.
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
                Err.Clear()
                ' Both files use 200-byte records. icsonins1.met receives all 50 records and then
                ' replaces the original.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
                For kayitno = 1 To 50
                    ' Reset before each read. Once EOF(23) turns True after a read past the end,
                    ' each remaining copied record is a single space and not the value of the
                    ' record before it.
                    Karsilasma = " "
                    If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)
                    ' Record 23 gets the total when Mukayeseli is hidden and record 34 when it is
                    ' visible. Every other record is copied unchanged.
                    If kayitno = 23 And Mukayeseli.Visible = False Then
                        For i1 = 1 To .Rows - 1
                            ' The scan stops at the first row whose column 6 reads GENEL TOPLAM=.
                            ' If column 7 there is not numeric, or no such row exists, Kesif_fiyat
                            ' keeps its default 0 and 0 is stored.
                            If .TextMatrix(i1, 6) = "GENEL TOPLAM=" Then
                                If IsNumeric(.TextMatrix(i1, 7)) Then
                                    Kesif_fiyat = .TextMatrix(i1, 7)
                                    Exit For
                                Else
                                    Exit For
                                End If
                            End If
                        Next i1
                        FilePut(24, Yazi_Sayi(Kesif_fiyat), kayitno)
                    ElseIf kayitno = 34 And Mukayeseli.Visible = True Then
                        ' Same search as for record 23, used when Mukayeseli is visible.
                        For i1 = 1 To .Rows - 1
                            If .TextMatrix(i1, 6) = "GENEL TOPLAM=" Then
                                If IsNumeric(.TextMatrix(i1, 7)) Then
                                    Kesif_fiyat = .TextMatrix(i1, 7)
                                    Exit For
                                Else
                                    Exit For
                                End If
                            End If
                        Next i1
                        FilePut(24, Yazi_Sayi(Kesif_fiyat), kayitno)
                    Else
                        FilePut(24, Karsilasma, kayitno)
                    End If
                Next kayitno
                FileClose(23) : FileClose(24)
                ' Both files are closed first, then, when no step failed, the old file is deleted
                ' and the copy takes its name.
                If Err.Number = 0 Then
                    Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                    Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                End If
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            End If
        End With
        ' Every save that passes the Baglantinasil check ends by restoring galrotiadosyayolu to
        ' galrotiadosya1.
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Saves columns 1 to Cols - 1 of rows 1 onward as one Write value into the mahtes file. Unlike
    ''' Kaydet2_Kesif, the last column is included and no random file follows.
    ''' </summary>
    Public Sub Kaydet_mahal()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            Dim metdosya As String
            If Mukayeseli.Visible = True Then
                metdosya = "mahtesmuk.met"
            Else
                metdosya = "mahtes.met"
            End If
            FileOpen(15, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya, OpenMode.Output, OpenAccess.Write)
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            Write(15, .Clip)
            FileClose(15)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Same save as Kaydet_mahal, but into the mahaltes file on unit 16.
    ''' </summary>
    Public Sub Kaydet_mahal2()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        Dim metdosya As String
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                metdosya = "mahaltesmuk.met"
            Else
                metdosya = "mahaltes.met"
            End If
            FileOpen(16, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya, OpenMode.Output, OpenAccess.Write)
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            Write(16, .Clip)
            FileClose(16)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub


    ''' <summary>
    ''' Before saving, rewrites column 2 of each row from 2 onward with one character removed at its
    ''' first space. It then saves from row 0, so unlike the other plain saves the header row is
    ''' written too.
    ''' </summary>
    Public Sub Kaydet_mahal3()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            Dim metdosya As String
            If Mukayeseli.Visible = True Then
                metdosya = "mahal3tesmuk.met"
            Else
                metdosya = "mahal3tes.met"
            End If
            Dim i1 As Integer, i2 As Byte
            For i1 = 2 To .Rows - 1
                ' i2 is the 1-based position of the first space in the trimmed cell, or 0 when
                ' there is none. For "12 A" it is 3, and i2 - 1 = 2 is the zero-based index of
                ' that space. A cell with no space is left as it was, untrimmed.
                i2 = InStr(1, Trim(.TextMatrix(i1, 2)), " ", vbTextCompare)
                sb.Clear()
                sb.Append(Trim(.TextMatrix(i1, 2)))
                If i2 > 0 Then
                    sb.Remove(i2 - 1, 1)
                    .TextMatrix(i1, 2) = sb.ToString
                End If
            Next i1
            FileOpen(33, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya, OpenMode.Output, OpenAccess.Write)
            ' Row = 0 puts the header row into the saved block.
            .Col = 1 : .Row = 0 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            Write(33, .Clip)
            FileClose(33)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub


    ''' <summary>
    ''' Saves the grid text to the mettes file, then rebuilds the metistes random file and compares
    ''' each new record with the old one to learn whether anything changed.
    ''' </summary>
    Public Sub Kaydet_form()
        Dim okunan As String
        Dim Karsiladeg As Boolean

        ' Becomes True when any record differs or when the old file holds more records than the
        ' new one.
        Karsiladeg = False
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            Dim metdosya1, metdosya2 As String
            If Mukayeseli.Visible = True Then
                metdosya1 = "mettesmuk.met"
                metdosya2 = "metistesmuk.met"
            Else
                metdosya1 = "mettes.met"
                metdosya2 = "metistes.met"
            End If
            FileOpen(29, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya1, OpenMode.Output, OpenAccess.Write)
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1
            Write(29, .Clip)
            FileClose(29)
            Dim kayitno As Integer = 0
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' Cleared so that an error from the text file alone does not make the swap below
            ' delete the new copy.
            Err.Clear()
            ' The old file is on unit 27 and the new copy, its name with "1" added, is on unit 28,
            ' both with 1500-byte records. Matching record numbers let each new value be compared
            ' with the old one at the same position.
            FileOpen(27, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2, OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            FileOpen(28, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2 & "1", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            ' A row with text in column 1 fills three records (columns 1, 2 and 3) and reserves a
            ' fourth, which column 11 fills when not blank. For two such rows this gives records 1
            ' to 3 and 5 to 7, with kayitno at 4 and then 8 for column 11.
            For i As Integer = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 1)) <> "" Then
                    Karsilasma = ""
                    kayitno = kayitno + 1
                    If Not EOF(27) Then FileGet(27, Karsilasma, kayitno)
                    FilePut(28, Trim(.TextMatrix(i, 1)), kayitno)
                    If Karsilasma <> Trim(.TextMatrix(i, 1)) Then Karsiladeg = True
                    Karsilasma = ""
                    kayitno = kayitno + 1
                    If Not EOF(27) Then FileGet(27, Karsilasma, kayitno)
                    ' A blank column 2 is stored as one space. Otherwise every space is removed,
                    ' so "1 2 3" is stored as "123".
                    okunan = " "
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        okunan = ""
                        For i4 As Integer = 1 To Len(Trim(.TextMatrix(i, 2)))
                            If Mid(Trim(.TextMatrix(i, 2)), i4, 1) <> " " Then
                                okunan = okunan & Mid(Trim(.TextMatrix(i, 2)), i4, 1)
                            End If
                        Next i4
                    End If
                    FilePut(28, okunan, kayitno)
                    If Karsilasma <> okunan Then Karsiladeg = True
                    Karsilasma = ""
                    kayitno = kayitno + 1
                    If Not EOF(27) Then FileGet(27, Karsilasma, kayitno)
                    FilePut(28, Trim(.TextMatrix(i, 3)), kayitno)
                    If Karsilasma <> Trim(.TextMatrix(i, 3)) Then Karsiladeg = True
                    kayitno = kayitno + 1
                End If
                ' Also runs when column 1 is blank. kayitno then still points at the previous
                ' row's fourth slot, so column 11 is written there.
                If Trim(.TextMatrix(i, 11)) <> "" Then
                    Karsilasma = ""
                    If Not EOF(27) Then FileGet(27, Karsilasma, kayitno)
                    FilePut(28, Trim(.TextMatrix(i, 11)), kayitno)
                    If Karsilasma <> Trim(.TextMatrix(i, 11)) Then Karsiladeg = True
                End If
            Next i
            ' kayitno ends at the last row's fourth slot, so two rows give 8 records, or 12000
            ' bytes. An old file longer than that had records that the new one lacks.
            If LOF(27) > CLng(kayitno) * 1500 Then Karsiladeg = True
            FileClose(27)
            FileClose(28)
            ' Only an error-free pass replaces the old file. Otherwise the partial copy is deleted
            ' and the old file stays.
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2)
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2 & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2)
            Else
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2 & "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' kesifguncel is only ever set True here, never cleared.
            If Karsiladeg = True And bagyokdevam = True Then kesifguncel = True
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same plain save as Kaydet_mahal, but into the tariftes file on unit 14.
    ''' </summary>
    Public Sub Kaydet_tarif()
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            Dim metdosya As String
            If Mukayeseli.Visible = True Then
                metdosya = "tariftesmuk.met"
            Else
                metdosya = "tariftes.met"
            End If
            FileOpen(14, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya, OpenMode.Output, OpenAccess.Write)
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            Write(14, .Clip)
            FileClose(14)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub


    ''' <summary>
    ''' Same two-step save and record comparison as Kaydet_form, but into the ek1tes and ek1kestes
    ''' files on units 75 to 77.
    ''' </summary>
    Public Sub Kaydet_ekmetraj1()
        Dim okunan As String
        Dim Karsiladeg As Boolean

        Karsiladeg = False
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            Dim metdosya1, metdosya2 As String
            If Mukayeseli.Visible = True Then
                metdosya1 = "ek1tesmuk.met"
                metdosya2 = "ek1kestesmuk.met"
            Else
                metdosya1 = "ek1tes.met"
                metdosya2 = "ek1kestes.met"
            End If
            FileOpen(75, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya1, OpenMode.Output, OpenAccess.Write)
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1
            Write(75, .Clip)
            FileClose(75)
            Dim kayitno As Integer = 0
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            FileOpen(76, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2, OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            FileOpen(77, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2 & "1", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
            ' Same record layout as Kaydet_form: four slots for each row with text in column 1,
            ' the fourth holding column 11.
            For i As Integer = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 1)) <> "" Then
                    Karsilasma = ""
                    kayitno = kayitno + 1
                    If Not EOF(76) Then FileGet(76, Karsilasma, kayitno)
                    FilePut(77, Trim(.TextMatrix(i, 1)), kayitno)
                    If Karsilasma <> Trim(.TextMatrix(i, 1)) Then Karsiladeg = True
                    Karsilasma = ""
                    kayitno = kayitno + 1
                    If Not EOF(76) Then FileGet(76, Karsilasma, kayitno)
                    okunan = " "
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        okunan = ""
                        For i4 As Integer = 1 To Len(Trim(.TextMatrix(i, 2)))
                            If Mid(Trim(.TextMatrix(i, 2)), i4, 1) <> " " Then
                                okunan = okunan & Mid(Trim(.TextMatrix(i, 2)), i4, 1)
                            End If
                        Next i4
                    End If
                    FilePut(77, okunan, kayitno)
                    If Karsilasma <> okunan Then Karsiladeg = True
                    Karsilasma = ""
                    kayitno = kayitno + 1
                    If Not EOF(76) Then FileGet(76, Karsilasma, kayitno)
                    FilePut(77, Trim(.TextMatrix(i, 3)), kayitno)
                    If Karsilasma <> Trim(.TextMatrix(i, 3)) Then Karsiladeg = True
                    kayitno = kayitno + 1
                End If
                If Trim(.TextMatrix(i, 11)) <> "" Then
                    Karsilasma = ""
                    If Not EOF(76) Then FileGet(76, Karsilasma, kayitno)
                    FilePut(77, Trim(.TextMatrix(i, 11)), kayitno)
                    If Karsilasma <> Trim(.TextMatrix(i, 11)) Then Karsiladeg = True
                End If
            Next i
            ' Same length check as in Kaydet_form: old records beyond the new count mark a change.
            If LOF(76) > CLng(kayitno) * 1500 Then Karsiladeg = True
            FileClose(76)
            FileClose(77)
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2)
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2 & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2)
            Else
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & metdosya2 & "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            ' As in Kaydet_form, kesifguncel is raised only when the records changed and
            ' bagyokdevam is True.
            If Karsiladeg = True And bagyokdevam = True Then kesifguncel = True
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub


End Class
