Imports System.Data.OleDb
Imports System.Text
Partial Public Class Tefris_metraj
    Inherits System.Windows.Forms.Form

    '--------------------ICMAL METRAJI KAYDETME(KESIF)-------

    Public Sub Kaydet2_Kesif()

        ' Exiting here also skips the reset of galrotiadosyayolu at the end of the sub, so the
        ' current file root stays in place.
        If Baglantinasil() < 3 Then
            Exit Sub
        End If


        ' With On Error Resume Next, a failed open, read, write, delete or rename is skipped and
        ' the sub carries on, and a failed step is then shown in a message. An old record file is
        ' deleted only when no step since its files were opened failed.
        On Error Resume Next
        Dim s As Integer, Dosyadi As String

        Dim Gen_top As Double

        '====================PURRIS BIR METRAJINI YAZIYOR==============

        With AxMSFlexGrid1

            If Mukayeseli.Visible = True Then
                Dosyadi = "purrisbirmuk.met"
            Else
                Dosyadi = "purrisbir.met"
            End If

            FileOpen(63, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Dosyadi, OpenMode.Output, OpenAccess.Write)
            ' The selection starts at row 1 and column 1, which leaves out the header row and
            ' column 0. Because ColSel is Cols - 2, the last column is left out too.
            .Col = 1
            .Row = 1

            .ColSel = .Cols - 2

            .RowSel = .Rows - 1

            ' Clip gives the selected cells as one string with tab-separated columns and
            ' carriage-return-separated rows, so the whole block goes out as one Write item.
            Write(63, Yazi_Sayi(.Clip))
            FileClose(63)

        End With

        '---------Kesifin icindekiler tablosunu yeni imalat programinda kullanabilmek icin------------

        If bagyokdevam Then
            ' The first write's error is reported and cleared here so that the check before the
            ' delete and rename sees only errors from the record rebuild.
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
            Err.Clear()
            ' Both files use 200-byte records: icsonins.met is read and icsonins1.met receives the
            ' rebuilt copy.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, , 200)


            kayitno = 1

            Do
                ' Resetting to a single space means that once the old file ends, the remaining
                ' slots up to 50 are written as " " and not as the previous record's text.
                Karsilasma = " "
                If Not EOF(23) Then
                    FileGet(23, Karsilasma, kayitno)
                End If

                ' Only one slot gets the grand total: slot 25 in normal mode, or slot 36 when
                ' Mukayeseli is visible. Every other slot is copied unchanged from the old file.
                If kayitno = 25 And Mukayeseli.Visible = False Then
                    With AxMSFlexGrid1
                        For s = 1 To .Rows - 1

                            If .TextMatrix(s, 6) = "GENEL TOPLAM=" Then

                                ' The search stops at the first "GENEL TOPLAM=" row in column 6.
                                ' If column 7 there is not numeric, or no such row exists, Gen_top
                                ' keeps its starting value of 0, and that value is written.
                                If IsNumeric(.TextMatrix(s, 7)) Then
                                    Gen_top = CDbl(.TextMatrix(s, 7))
                                    Exit For
                                Else

                                    Exit For
                                End If

                            End If

                        Next

                    End With

                    FilePut(24, Yazi_Sayi(CStr(Gen_top)), kayitno)

                ElseIf kayitno = 36 And Mukayeseli.Visible Then

                    With AxMSFlexGrid1
                        For s = 1 To .Rows - 1

                            If .TextMatrix(s, 6) = "GENEL TOPLAM=" Then

                                If IsNumeric(.TextMatrix(s, 7)) Then
                                    Gen_top = CDbl(.TextMatrix(s, 7))
                                    Exit For
                                Else

                                    Exit For
                                End If

                            End If

                        Next

                    End With

                    FilePut(24, Yazi_Sayi(CStr(Gen_top)), kayitno)


                Else
                    FilePut(24, Karsilasma, kayitno)

                End If
                ' The loop always writes exactly 50 slots, numbered 1 to 50, whatever the length
                ' of the old file.
                kayitno = kayitno + 1

            Loop Until kayitno > 50

            FileClose(23)
            FileClose(24)
            ' The old file is replaced only if no error happened since Err.Clear. Otherwise
            ' icsonins1.met is left on disk next to the untouched old file.
            If Err.Number = 0 Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\icsonins.met")
                Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\icsonins.met")
            End If
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)

        End If

        ' Every save ends by setting the file root back to galrotiadosya1.
        galrotiadosyayolu = galrotiadosya1

    End Sub


    ''' <summary>
    ''' Writes every data row from column 1 through the last column to mahris.met, or to
    ''' mahrismuk.met in comparison mode. No record comparison is done here.
    ''' </summary>
    Public Sub Kaydet_mahal()

        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim Dsygeciciad As String

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dsygeciciad = "mahrismuk.met"
            Else
                Dsygeciciad = "mahris.met"
            End If

            FileOpen(65, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Dsygeciciad, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1

            .ColSel = .Cols - 1

            .RowSel = .Rows - 1

            Write(65, .Clip)
            FileClose(65)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)


        End With

        galrotiadosyayolu = galrotiadosya1

    End Sub

    '-------------SAYFA SAYFA MAHAL RISKLERI (KESIF)------------

    Public Sub Kaydet_mahal2()

        ' Works like Kaydet_mahal, and only the target file names and file number differ.
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next

        Dim Dsygeciciad As String

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dsygeciciad = "mahalrismuk.met"
            Else
                Dsygeciciad = "mahalris.met"
            End If

            FileOpen(66, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Dsygeciciad, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1

            .ColSel = .Cols - 1

            .RowSel = .Rows - 1

            Write(66, .Clip)
            FileClose(66)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)


        End With


        galrotiadosyayolu = galrotiadosya1


    End Sub


    '-------------SAYFA SAYFA MAHAL RISKLERI 3(KESIF)------------

    Public Sub Kaydet_mahal3()

        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next

        Dim Dsygeciciad As String
        Dim uzunluk As Byte

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dsygeciciad = "mahal3rismuk.met"
            Else
                Dsygeciciad = "mahal3ris.met"
            End If
            ' Starting at row 2 leaves rows 0 and 1 untouched. In each later row, the first inner
            ' space of the trimmed column 2 text is removed and the result is written back to the
            ' grid before saving.
            For Satir As Integer = 2 To .Rows - 1
                ' InStr is 1-based and returns 0 when there is no space. For "12 A" it returns 3,
                ' so the Remove at index 2 (0-based) gives "12A". A cell with no space is left as
                ' it is, and is not trimmed.
                uzunluk = InStr(1, Trim(.TextMatrix(Satir, 2)), " ", CompareMethod.Text)
                Me.sb.Clear()
                Me.sb.Append(Trim(.TextMatrix(Satir, 2)))
                If uzunluk > 0 Then
                    sb.Remove(uzunluk - 1, 1)
                    .TextMatrix(Satir, 2) = sb.ToString
                End If
            Next

            FileOpen(74, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Dsygeciciad, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            ' Unlike the other saves, this selection starts at row 0, so the header row is written
            ' along with the data.
            .Row = 0

            .ColSel = .Cols - 1

            .RowSel = .Rows - 1

            Write(74, .Clip)
            FileClose(74)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)


        End With


        galrotiadosyayolu = galrotiadosya1

    End Sub

    '-------------FORM RISKLERI (KESIF)------------

    Public Sub Kaydet_form()

        ' The grid from row 1, columns 1 through Cols-2, is written to metris.met. Then
        ' metisris.met is rebuilt as 1500-byte records, and each record is compared with the old
        ' file to decide whether kesifguncel should be set.
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next

        Dim Dsygeciciad, Formgeciciad As String
        Dim ver As Boolean

        ver = False

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dsygeciciad = "metrismuk.met"
                Formgeciciad = "metisrismuk.met"

            Else
                Dsygeciciad = "metris.met"
                Formgeciciad = "metisris.met"

            End If

            FileOpen(70, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Dsygeciciad, OpenMode.Output, OpenAccess.Write)


            .Col = 1
            .Row = 1

            .ColSel = .Cols - 2

            .RowSel = .Rows - 1

            Write(70, .Clip)
            FileClose(70)


        End With

        Dim Yazdirma, Kayitno As Integer
        Dim Kontrol4 As Integer
        Yazdirma = 0

        If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        ' The old file is opened on 68 and the new "1" copy on 69, both with 1500-byte records.
        ' Slots are numbered by Yazdirma and not by grid row, so empty rows use no slots.
        FileOpen(68, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Formgeciciad, OpenMode.Random, OpenAccess.ReadWrite, , 1500)
        FileOpen(69, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Formgeciciad & "1", OpenMode.Random, OpenAccess.ReadWrite, , 1500)
        Kontrol4 = AxMSFlexGrid1.Rows - 1

        For Kayitno = 1 To Kontrol4

            ' A row with column 1 filled takes three slots, for columns 1, 2 and 3. Yazdirma is
            ' then moved on to a fourth slot, which column 11 fills only if it has text. For
            ' example, the first such row uses slots 1, 2 and 3 and leaves Yazdirma at 4, and the
            ' next row starts at slot 5.
            If Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 1)) <> "" Then

                Karsilasma = ""

                Yazdirma = Yazdirma + 1
                ' Once the old file has no more records, Karsilasma stays "" and any non-empty new
                ' value counts as a change.
                If Not EOF(68) Then FileGet(68, Karsilasma, Yazdirma)
                FilePut(69, Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 1)), Yazdirma)
                If Karsilasma <> Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 1)) Then ver = True

                Karsilasma = ""
                Yazdirma = Yazdirma + 1
                If Not EOF(68) Then FileGet(68, Karsilasma, Yazdirma)

                ' Column 2 is stored with every space removed, so "A 12 B" is stored as "A12B". An
                ' empty column 2 is stored as a single space.
                Dim Gec_alan As String = " "
                If Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 2)) <> "" Then

                    Dim d, Uzunluk As Integer

                    Gec_alan = ""
                    d = 1

                    Uzunluk = Len(Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 2)))

                    While d <= Uzunluk

                        If Mid(Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 2)), d, 1) <> " " Then
                            Gec_alan = Gec_alan + Mid(Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 2)), d, 1)
                        End If
                        d = d + 1

                    End While

                End If
                FilePut(69, Gec_alan, Yazdirma)
                If Karsilasma <> Gec_alan Then ver = True

                Karsilasma = ""
                Yazdirma = Yazdirma + 1
                If Not EOF(68) Then FileGet(68, Karsilasma, Yazdirma)
                FilePut(69, Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 3)), Yazdirma)
                If Karsilasma <> Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 3)) Then ver = True

                Yazdirma = Yazdirma + 1
            End If

            ' Column 11 is written at the current Yazdirma without moving it forward. This is the
            ' fourth slot reserved after a filled row.
            If Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 11)) <> "" Then

                Karsilasma = ""

                If Not EOF(68) Then FileGet(68, Karsilasma, Yazdirma)
                FilePut(69, Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 11)), Yazdirma)
                If Karsilasma <> Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 11)) Then ver = True
            End If


        Next Kayitno
        ' The old file counts as changed when it is longer than the slots just written. For
        ' example, with Yazdirma at 8 the limit is 8 × 1500 = 12000 bytes, so any old record past
        ' slot 8 sets ver.
        If LOF(68) > CLng(Yazdirma) * 1500 Then ver = True
        FileClose(68)
        FileClose(69)
        ' The old file is swapped for the copy only on an error-free rebuild. On failure the copy
        ' is deleted and the old file stays.
        If Err.Number = 0 Then
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Formgeciciad)
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Formgeciciad & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Formgeciciad)
        Else
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Formgeciciad & "1")
        End If
        If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        ' The change flag only sets kesifguncel and never clears it, and only while bagyokdevam is
        ' true.
        If ver And bagyokdevam Then kesifguncel = True

        galrotiadosyayolu = galrotiadosya1

    End Sub

    '-------------TARIF RISKLERI (KESIF)------------

    Public Sub Kaydet_tarif()

        ' Writes the grid from row 1, columns 1 through Cols-1, to tarifris.met, or to
        ' tarifrismuk.met in comparison mode.
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next

        Dim Tarifgeciciad As String

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Tarifgeciciad = "tarifrismuk.met"
            Else
                Tarifgeciciad = "tarifris.met"
            End If

            FileOpen(79, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Tarifgeciciad, OpenMode.Output, OpenAccess.Write)


            .Col = 1
            .Row = 1

            .ColSel = .Cols - 1

            .RowSel = .Rows - 1

            Write(79, .Clip)
            FileClose(79)
            If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)


        End With

        galrotiadosyayolu = galrotiadosya1

    End Sub


    '-------------EK2 METRAJ RISKLERI------------

    Public Sub Kaydet_ekmetraj1()
        ' Follows the same steps as Kaydet_form with the same slot layout, space stripping and
        ' change detection. It writes the grid to ek1ris.met and rebuilds ek1kesris.met, or their
        ' "muk" names in comparison mode, using file numbers 82, 94 and 95.
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next

        Dim Dsygeciciad, Ek1Kesgeciciad As String
        Dim ver As Boolean

        ver = False

        With AxMSFlexGrid1
            If Mukayeseli.Visible = True Then
                Dsygeciciad = "ek1rismuk.met"
                Ek1Kesgeciciad = "ek1kesrismuk.met"
            Else
                Dsygeciciad = "ek1ris.met"
                Ek1Kesgeciciad = "ek1kesris.met"
            End If

            FileOpen(82, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Dsygeciciad, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1

            .ColSel = .Cols - 2

            .RowSel = .Rows - 1

            Write(82, .Clip)
            FileClose(82)

        End With

        Dim Yazdirma, Kayitno As Integer
        Dim Kontrol4 As Integer
        Yazdirma = 0
        If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        FileOpen(94, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Ek1Kesgeciciad, OpenMode.Random, OpenAccess.ReadWrite, , 1500)
        FileOpen(95, galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Ek1Kesgeciciad & "1", OpenMode.Random, OpenAccess.ReadWrite, , 1500)

        Kontrol4 = AxMSFlexGrid1.Rows - 1

        For Kayitno = 1 To Kontrol4

            ' Each row with column 1 filled takes a block of four slots: columns 1, 2 and 3 in
            ' order, then a fourth slot for column 11 if it has text.
            If Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 1)) <> "" Then

                Karsilasma = ""
                Yazdirma = Yazdirma + 1
                If Not EOF(94) Then FileGet(94, Karsilasma, Yazdirma)
                FilePut(95, Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 1)), Yazdirma)
                If Karsilasma <> Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 1)) Then ver = True

                Karsilasma = ""
                Yazdirma = Yazdirma + 1
                If Not EOF(94) Then FileGet(94, Karsilasma, Yazdirma)

                Dim Gec_alan As String = " "

                If Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 2)) <> "" Then

                    Dim d, Uzunluk As Integer
                    Gec_alan = ""
                    d = 1

                    Uzunluk = Len(Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 2)))

                    While d <= Uzunluk

                        If Mid(Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 2)), d, 1) <> " " Then
                            Gec_alan = Gec_alan + Mid(Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 2)), d, 1)
                        End If
                        d = d + 1

                    End While

                End If
                FilePut(95, Gec_alan, Yazdirma)
                If Karsilasma <> Gec_alan Then ver = True

                Karsilasma = ""
                Yazdirma = Yazdirma + 1
                If Not EOF(94) Then FileGet(94, Karsilasma, Yazdirma)
                FilePut(95, Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 3)), Yazdirma)
                If Karsilasma <> Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 3)) Then ver = True

                Yazdirma = Yazdirma + 1
            End If

            If Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 11)) <> "" Then

                Karsilasma = ""
                If Not EOF(94) Then FileGet(94, Karsilasma, Yazdirma)
                FilePut(95, Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 11)), Yazdirma)
                If Karsilasma <> Trim(AxMSFlexGrid1.TextMatrix(Kayitno, 11)) Then ver = True
            End If

        Next Kayitno
        ' Any old data beyond Yazdirma × 1500 bytes means records were dropped, so this counts as
        ' a change even when every written slot matched.
        If LOF(94) > CLng(Yazdirma) * 1500 Then ver = True
        FileClose(94)
        FileClose(95)

        If Err.Number = 0 Then
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Ek1Kesgeciciad)
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Ek1Kesgeciciad & "1", galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Ek1Kesgeciciad)
        Else
            ' On a failed rebuild only the "1" copy is deleted, so the last good ek1kes file is
            ' kept.
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & Ek1Kesgeciciad & "1")
        End If
        If Err.Number <> 0 Then MsgBox("Sayfa kaydedilemedi: " & Err.Description, MsgBoxStyle.Exclamation)

        If ver And bagyokdevam Then kesifguncel = True
        galrotiadosyayolu = galrotiadosya1

    End Sub

End Class
