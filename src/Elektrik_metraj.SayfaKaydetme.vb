' Saves the contents of AxMSFlexGrid1 into .met files in a folder built from galrotiadosyayolu,
' DosyaAdlari and isinadi, using the "muk" file names whenever Mukayeseli is visible. Every method
' returns at once when Ag_baglanti.Baglantinasil is below 3, runs under On Error Resume Next and
' shows a message box if Err is set after its file work. Some methods write one selected range of
' the grid as a single text field. Kaydet2_Kesif, Kaydet_form and Kaydet_ekmetraj1 also rebuild a
' random-access file by writing a "1"-suffixed copy, then deleting the old file and renaming the
' copy. The last two compare old and new records and set kesifguncel when anything changed and
' bagyokdevam is True.
Imports System.Text

Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the grid text file, then, only when bagyokdevam is True, rebuilds icsonins.met
    ''' (200-byte records) record by record so that just the grand-total slot takes a new value.
    ''' </summary>
    Public Sub Kaydet2_Kesif()
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        ' Any failing statement is skipped and execution continues with the next one. The Kill
        ' and Rename that follow run only when no step since the files were opened failed.
        On Error Resume Next

        Dim f As Integer, Dosyadi As String, GENELTOPLAM As Double

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dosyadi = "purelkbirmuk.met"
            Else
                Dosyadi = "purelkbir.met"
            End If

            FileOpen(59, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            ' Selects row 1, column 1 through the last row and the second-to-last column, so row
            ' 0, column 0 and the last column are left out of .Clip, which joins cells with tabs
            ' and rows with carriage returns.
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1
            Write(59, Yazi_Sayi(.Clip))
            FileClose(59)

            If bagyokdevam = True Then
                ' This reports only a failure of the text-file write; clearing Err afterwards lets
                ' the check before Kill see only errors from the rebuild.
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
                Err.Clear()
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins" & ".met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1" & ".met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                kayitno = 1
                Do
                    ' Reset on each pass so that, once the old file is exhausted, a single space
                    ' is written instead of the previous record's text.
                    Karsilasma = " "
                    If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                    ' The grand total replaces record 24 for the normal grid and record 35 when
                    ' Mukayeseli is visible; every other record is copied unchanged from
                    ' icsonins.met.
                    If kayitno = 24 And Mukayeseli.Visible = False Then
                        For f = 1 To .Rows - 1
                            ' The search stops at the first row labelled "GENEL TOPLAM=" even when
                            ' column 7 there is not numeric; in that case, or when no row has the
                            ' label, GENELTOPLAM keeps its initial 0.
                            If .TextMatrix(f, 6) = "GENEL TOPLAM=" Then
                                If IsNumeric(.TextMatrix(f, 7)) = True Then
                                    GENELTOPLAM = .TextMatrix(f, 7)
                                    Exit For
                                Else
                                    Exit For
                                End If
                            End If
                        Next
                        FilePut(24, Yazi_Sayi(GENELTOPLAM), kayitno)
                    ElseIf kayitno = 35 And Mukayeseli.Visible = True Then
                        For f = 1 To .Rows - 1
                            If .TextMatrix(f, 6) = "GENEL TOPLAM=" Then
                                If IsNumeric(.TextMatrix(f, 7)) = True Then
                                    GENELTOPLAM = .TextMatrix(f, 7)
                                    Exit For
                                Else
                                    Exit For
                                End If
                            End If
                        Next
                        FilePut(24, Yazi_Sayi(GENELTOPLAM), kayitno)
                    Else

                        FilePut(24, Karsilasma, kayitno)
                    End If
                    kayitno += 1
                Loop While kayitno <= 50
                FileClose(23)
                FileClose(24)
                If Err.Number = 0 Then
                    Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins" & ".met")
                    Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1" & ".met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                End If
                ' Err is still set here when the rebuild or the Kill or Rename failed; if the
                ' failure came before Kill, icsonins.met keeps its old content.
                If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            End If
        End With
        ' Every save method resets the base path to galrotiadosya1, whatever it was on entry.
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Replaces mahelk.met or mahelkmuk.met with every cell from row 1, column 1 to the last row
    ''' and column, written by Write as one quoted string.
    ''' </summary>
    Public Sub Kaydet_mahal()
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        Dim Dosyadi As String

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dosyadi = "mahelkmuk.met"
            Else
                Dosyadi = "mahelk.met"
            End If

            FileOpen(43, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            Write(43, .Clip)
            FileClose(43)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Same save as Kaydet_mahal, but into mahalelk.met or mahalelkmuk.met with file number 44.
    ''' </summary>
    Public Sub Kaydet_mahal2()
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next

        Dim Dosyadi As String

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dosyadi = "mahalelkmuk.met"
            Else
                Dosyadi = "mahalelk.met"
            End If

            FileOpen(44, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            Write(44, .Clip)
            FileClose(44)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    Public Sub Kaydet_mahal3()
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next

        Dim Dosyadi As String

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dosyadi = "mahal3elkmuk.met"
            Else
                Dosyadi = "mahal3elk.met"
            End If
            ' From row 2 on, removes only the first space of the trimmed column 2 text and writes
            ' it back into the grid, so the change is also visible on screen; for example "12 A 3"
            ' becomes "12A 3". InStr counts from 1 and StringBuilder.Remove from 0, hence i - 1. A
            ' cell with no space is left exactly as it was, untrimmed.
            For kze = 2 To .Rows - 1
                Dim i As Byte = InStr(1, Trim(.TextMatrix(kze, 2)), " ", CompareMethod.Text)
                sb.Clear()
                sb.Append(Trim(.TextMatrix(kze, 2)))
                If i > 0 Then sb.Remove(i - 1, 1) : .TextMatrix(kze, 2) = sb.ToString()
            Next
            FileOpen(54, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            ' Unlike the other text saves, the selection starts at row 0, so the header row goes
            ' into the file too.
            .Col = 1 : .Row = 0 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            Write(54, .Clip)

            FileClose(54)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Writes the grid text to metelk.met, then rebuilds metiselk.met with 1500-byte records,
    ''' comparing each new record with the old one at the same position to decide whether the data
    ''' changed.
    ''' </summary>
    Public Sub Kaydet_form()
        Dim Karsiladeg As Boolean = False
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        Dim Poskon As String, Dosyadi2 As String, Dosyadi1 As String, ke As Integer
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dosyadi1 = "metelkmuk.met"
                Dosyadi2 = "metiselkmuk.met"
            Else
                Dosyadi1 = "metelk.met"
                Dosyadi2 = "metiselk.met"
            End If

            FileOpen(48, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi1, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1
            Write(48, .Clip)
            FileClose(48)
            ke = 0
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            FileOpen(46, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
            FileOpen(47, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2 & "1", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
            ' Each row with a non-blank column 1 takes four record slots: trimmed column 1, column
            ' 2 with all spaces removed, trimmed column 3, and column 11 in the fourth slot when
            ' it is not blank. For example, two such rows fill records 1–3 and 5–7, put column 11
            ' at 4 and 8, and leave ke at 8.
            For kze = 1 To .Rows - 1
                If Trim(.TextMatrix(kze, 1)) <> "" Then
                    Karsilasma = ""
                    ke = ke + 1
                    If EOF(46) = False Then FileGet(46, Karsilasma, ke)
                    FilePut(47, Trim(.TextMatrix(kze, 1)), ke)
                    ' Karsiladeg becomes True when any new record differs from the record at the same
                    ' position in the old file, or when the old file goes on past the new end.
                    If Karsilasma <> Trim(.TextMatrix(kze, 1)) Then Karsiladeg = True
                    Karsilasma = ""
                    ke = ke + 1
                    If EOF(46) = False Then FileGet(46, Karsilasma, ke)
                    ' A blank column 2 is stored as a single space, so an old record holding an
                    ' empty string counts as a change.
                    Poskon = " "
                    If Trim(.TextMatrix(kze, 2)) <> "" Then
                        Poskon = ""
                        ' Every space is removed here, e.g. "A 1 2" becomes "A12", unlike
                        ' Kaydet_mahal3, which removes only the first.
                        For i As Integer = 1 To Len(Trim(.TextMatrix(kze, 2)))
                            If Mid(Trim(.TextMatrix(kze, 2)), i, 1) <> " " Then Poskon = Poskon & Mid(Trim(.TextMatrix(kze, 2)), i, 1)
                        Next
                    End If
                    FilePut(47, Poskon, ke)
                    If Karsilasma <> Poskon Then Karsiladeg = True
                    Karsilasma = ""
                    ke = ke + 1
                    If EOF(46) = False Then FileGet(46, Karsilasma, ke)
                    FilePut(47, Trim(.TextMatrix(kze, 3)), ke)
                    If Karsilasma <> Trim(.TextMatrix(kze, 3)) Then Karsiladeg = True
                    ' This step moves ke onto the fourth slot, which column 11 uses without
                    ' advancing ke again.
                    ke = ke + 1
                End If
                If Trim(.TextMatrix(kze, 11)) <> "" Then
                    Karsilasma = ""
                    If EOF(46) = False Then FileGet(46, Karsilasma, ke)
                    FilePut(47, Trim(.TextMatrix(kze, 11)), ke)
                    If Karsilasma <> Trim(.TextMatrix(kze, 11)) Then Karsiladeg = True
                End If
            Next
            ' With ke = 8 the new data spans 8 × 1500 = 12000 bytes; an old file of 13500 bytes
            ' still holds a ninth record, so the data counts as changed.
            If LOF(46) > CLng(ke) * 1500 Then Karsiladeg = True
            FileClose(46)
            FileClose(47)
            ' On success the old file is deleted and metiselk.met1 (the name plus "1") takes its
            ' name; after an error the copy is deleted and the old file stays as it was.
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2)
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2 & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2)
            Else
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2 & "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)

            ' kesifguncel is only ever set to True here, never cleared.
            If Karsiladeg = True And bagyokdevam = True Then kesifguncel = True

        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Replaces tarifelk.met or tarifelkmuk.met with the cells from row 1, column 1 to the last row
    ''' and column, written as one quoted string.
    ''' </summary>
    Public Sub Kaydet_tarif()
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        Dim Dosyadi As String

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dosyadi = "tarifelkmuk.met"
            Else
                Dosyadi = "tarifelk.met"
            End If

            FileOpen(42, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 1 : .RowSel = .Rows - 1
            Write(42, .Clip)
            FileClose(42)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Repeats Kaydet_form's two steps for ek1elk.met and ek1keselk.met with file numbers 77, 80
    ''' and 81, using the same four-slot record layout and the same change test.
    ''' </summary>
    Public Sub Kaydet_ekmetraj1()

        Dim Karsiladeg As Boolean = False
        If Ag_baglanti.Baglantinasil < 3 Then Exit Sub
        On Error Resume Next
        Dim Poskon As String, Dosyadi2 As String, Dosyadi1 As String, ke As Integer
        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dosyadi1 = "ek1elkmuk.met"
                Dosyadi2 = "ek1keselkmuk.met"
            Else
                Dosyadi1 = "ek1elk.met"
                Dosyadi2 = "ek1keselk.met"
            End If

            FileOpen(77, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi1, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            ' As in Kaydet_form, the last column is left out of the text file; column 11 reaches
            ' disk through the random file.
            .Col = 1 : .Row = 1 : .ColSel = .Cols - 2 : .RowSel = .Rows - 1
            Write(77, .Clip)
            FileClose(77)
            ke = 0
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            FileOpen(80, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
            FileOpen(81, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2 & "1", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 1500)
            For kze = 1 To .Rows - 1
                If Trim(.TextMatrix(kze, 1)) <> "" Then
                    Karsilasma = ""
                    ke = ke + 1
                    If EOF(80) = False Then FileGet(80, Karsilasma, ke)
                    FilePut(81, Trim(.TextMatrix(kze, 1)), ke)
                    If Karsilasma <> Trim(.TextMatrix(kze, 1)) Then Karsiladeg = True

                    Karsilasma = ""
                    ke = ke + 1
                    If EOF(80) = False Then FileGet(80, Karsilasma, ke)
                    Poskon = " "
                    If Trim(.TextMatrix(kze, 2)) <> "" Then
                        Poskon = ""
                        For i As Integer = 1 To Len(Trim(.TextMatrix(kze, 2)))
                            If Mid(Trim(.TextMatrix(kze, 2)), i, 1) <> " " Then Poskon = Poskon & Mid(Trim(.TextMatrix(kze, 2)), i, 1)
                        Next
                    End If
                    FilePut(81, Poskon, ke)
                    If Karsilasma <> Poskon Then Karsiladeg = True
                    Karsilasma = ""
                    ke = ke + 1
                    If EOF(80) = False Then FileGet(80, Karsilasma, ke)
                    FilePut(81, Trim(.TextMatrix(kze, 3)), ke)
                    If Karsilasma <> Trim(.TextMatrix(kze, 3)) Then Karsiladeg = True
                    ke = ke + 1

                End If
                If Trim(.TextMatrix(kze, 11)) <> "" Then
                    Karsilasma = ""
                    If EOF(80) = False Then FileGet(80, Karsilasma, ke)
                    FilePut(81, Trim(.TextMatrix(kze, 11)), ke)
                    If Karsilasma <> Trim(.TextMatrix(kze, 11)) Then Karsiladeg = True
                End If
            Next
            ' The old file counts as changed when it holds records past position ke.
            If LOF(80) > CLng(ke) * 1500 Then Karsiladeg = True
            FileClose(80)
            FileClose(81)
            ' The same replace-or-discard step as in Kaydet_form, applied to ek1keselk.met and its
            ' "1" copy.
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2)
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2 & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2)
            Else
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Dosyadi2 & "1")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)

            ' Sets the flag shared with Kaydet_form, so a change saved by either method leaves
            ' kesifguncel True.
            If Karsiladeg = True And bagyokdevam = True Then kesifguncel = True


        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

End Class
