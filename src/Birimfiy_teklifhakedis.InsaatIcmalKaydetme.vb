' Saves the sheet in AxMSFlexGrid1 to files in the job folder made of galrotiadosyayolu, "Galrotia
' Dosyalar", DosyaAdlari and isinadi. Each method names its file from a fixed prefix and the hakno
' number, then writes the grid's Clip text as one quoted value to a sequential file. Four of the
' methods then rebuild a companion file, named with a "ks" prefix, as a random-access file. Each
' row that has a column 1 entry becomes a block of records holding columns 1, 2 and 3, plus column
' 11 when it is filled. Nothing is written unless Baglantinasil() returns 3 or more.
Imports System.Data.SqlClient
Imports System.Data.SQLite
Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the sheet under the "teklifhakins" prefix and rebuilds its "ks" record file, in that
    ''' order. The record file is only replaced after the Clip write succeeded, so a failed sheet
    ''' write leaves the old record file as it was.
    ''' </summary>
    Public Sub Kaydet_birinsaat()
        Dim noktali_yer As String = "teklifhakins"
        Dim i, curcurrow As Integer
        Dim hudut As String

        ' hakno 0 and hakno 1 both give the suffix "1", so they share one file; for example hakno
        ' 3 gives "teklifhakins3" and hakno 0 gives "teklifhakins1".
        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        ' This leaves before On Error and before any file is opened, so galrotiadosyayolu is not
        ' reset on this path.
        If Baglantinasil() < 3 Then Exit Sub

        ' From here on, a failing statement is passed over, so a save never raises an error to the
        ' caller. A failure while the sheet file is written is reported and ends the save before
        ' the key file is touched.
        On Error Resume Next
        With AxMSFlexGrid1
            ' OpenMode.Output truncates an existing file, so the earlier contents of the sheet
            ' file are replaced rather than appended to.
            FileOpen(22, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            ' The selection starts at row 1, column 1, so row 0 and column 0 are left out, and it
            ' stops one column short of the last. With 13 columns (0 to 12), ColSel is 11 and
            ' columns 1 to 11 go into Clip. The Clip text separates cells with tabs and rows with
            ' carriage returns, and Write stores it as one quoted string.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            Dim panoyaz22 As Object
            panoyaz22 = .Clip
            Write(22, panoyaz22)
            FileClose(22)
            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                galrotiadosyayolu = galrotiadosya1
                Exit Sub
            End If
            hudut = ""
            ' Random mode does not truncate, so deleting the old file first keeps records from an
            ' earlier, longer save from surviving past the new last record.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer)
            ' Every record is 1500 bytes long, so a cell value, written with its length
            ' descriptor, has to fit in that size.
            FileOpen(55, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer, OpenMode.Random, OpenAccess.Write, , 1500)

            ' curcurrow starts at 0 and only moves for rows whose column 1 is filled, so such a
            ' row takes the next three record numbers. Trace: row 1 "A", row 2 blank, row 3 "B"
            ' with column 11 "X" give A in 1, its column 2 in 2 and column 3 in 3. Row 3 then uses
            ' 5, 6 and 7, and X goes to 8, while record 4 stays unwritten.
            For i = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 1)) <> "" Then
                    Karsilasma = ""
                    curcurrow = curcurrow + 1
                    FilePut(55, Trim(.TextMatrix(i, 1)), curcurrow)
                    curcurrow = curcurrow + 1
                    hudut = ""
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        hudut = ""
                        Dim p As Byte
                        ' Column 2 is stored with every space removed, not only the outer ones; "
                        ' 12 A 3 " is trimmed to "12 A 3" and then becomes "12A3".
                        For p = 1 To Len(Trim(.TextMatrix(i, 2)))
                            If Mid(Trim(.TextMatrix(i, 2)), p, 1) <> " " Then
                                hudut = hudut & Mid(Trim(.TextMatrix(i, 2)), p, 1)
                            End If
                        Next p

                    End If

                    FilePut(55, hudut, curcurrow)
                    Karsilasma = ""
                    curcurrow = curcurrow + 1
                    FilePut(55, Trim(.TextMatrix(i, 3)), curcurrow)
                    curcurrow = curcurrow + 1
                End If

                ' curcurrow is not advanced here, so after a filled row the column 11 value goes
                ' to the record just past that row's three. The next block then begins one record
                ' further on, so each block uses four record numbers.
                If Trim(.TextMatrix(i, 11)) <> "" Then
                    Karsilasma = ""
                    FilePut(55, Trim(.TextMatrix(i, 11)), curcurrow)
                End If
            Next i

            FileClose(55)
        End With
        ' Points galrotiadosyayolu back at galrotiadosya1 after every attempted save, so later saves
        ' use that folder unless a caller changes it again.
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same steps as Kaydet_birinsaat, with the "teklifhakinsfr" prefix and file numbers 25 and 57.
    ''' </summary>
    Public Sub Kaydet_birinsaatform()
        Dim noktali_yer As String = "teklifhakinsfr"
        Dim i, curcurrow As Integer
        Dim hudut As String

        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(25, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            Dim panoyaz25 As Object
            panoyaz25 = .Clip
            Write(25, panoyaz25)
            FileClose(25)
            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                galrotiadosyayolu = galrotiadosya1
                Exit Sub
            End If
            hudut = ""
            ' The old "ks" file is deleted for the same reason as in Kaydet_birinsaat, before the
            ' record file is reopened in random mode.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer)
            FileOpen(57, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer, OpenMode.Random, OpenAccess.Write, , 1500)

            For i = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 1)) <> "" Then
                    Karsilasma = ""
                    curcurrow = curcurrow + 1
                    FilePut(57, Trim(.TextMatrix(i, 1)), curcurrow)
                    curcurrow = curcurrow + 1
                    hudut = ""
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        hudut = ""
                        Dim p As Byte
                        For p = 1 To Len(Trim(.TextMatrix(i, 2)))
                            If Mid(Trim(.TextMatrix(i, 2)), p, 1) <> " " Then
                                hudut = hudut & Mid(Trim(.TextMatrix(i, 2)), p, 1)
                            End If
                        Next p

                    End If

                    FilePut(57, hudut, curcurrow)
                    Karsilasma = ""
                    curcurrow = curcurrow + 1
                    FilePut(57, Trim(.TextMatrix(i, 3)), curcurrow)
                    curcurrow = curcurrow + 1
                End If

                If Trim(.TextMatrix(i, 11)) <> "" Then
                    Karsilasma = ""
                    FilePut(57, Trim(.TextMatrix(i, 11)), curcurrow)
                End If
            Next i

            FileClose(57)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same steps as Kaydet_birinsaat, with the "teklifhakinsdm" prefix and file numbers 26 and 58.
    ''' </summary>
    Public Sub Kaydet_birinsaatdemir()
        Dim noktali_yer As String = "teklifhakinsdm"
        Dim i, curcurrow As Integer
        Dim hudut As String

        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(26, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            Dim panoyaz25 As Object
            panoyaz25 = .Clip
            Write(26, panoyaz25)
            FileClose(26)
            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                galrotiadosyayolu = galrotiadosya1
                Exit Sub
            End If
            hudut = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer)
            FileOpen(58, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer, OpenMode.Random, OpenAccess.Write, , 1500)

            For i = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 1)) <> "" Then
                    Karsilasma = ""
                    curcurrow = curcurrow + 1
                    FilePut(58, Trim(.TextMatrix(i, 1)), curcurrow)
                    curcurrow = curcurrow + 1
                    hudut = ""
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        hudut = ""
                        Dim p As Byte
                        For p = 1 To Len(Trim(.TextMatrix(i, 2)))
                            If Mid(Trim(.TextMatrix(i, 2)), p, 1) <> " " Then
                                hudut = hudut & Mid(Trim(.TextMatrix(i, 2)), p, 1)
                            End If
                        Next p

                    End If

                    FilePut(58, hudut, curcurrow)
                    Karsilasma = ""
                    curcurrow = curcurrow + 1
                    FilePut(58, Trim(.TextMatrix(i, 3)), curcurrow)
                    curcurrow = curcurrow + 1
                End If

                If Trim(.TextMatrix(i, 11)) <> "" Then
                    Karsilasma = ""
                    FilePut(58, Trim(.TextMatrix(i, 11)), curcurrow)
                End If
            Next i

            FileClose(58)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Writes only the Clip text under the "insaatbirimicmal" prefix, with no companion record
    ''' file.
    ''' </summary>
    Public Sub Kaydet_insicmal()
        Dim noktali_yer As String = "insaatbirimicmal"
        Dim i As Integer


        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(101, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            ' ColSel is Cols - 1 here, so the last column is included, unlike the methods that
            ' also build a "ks" file.
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim panoyaz25 As Object
            panoyaz25 = .Clip
            Write(101, panoyaz25)
            FileClose(101)
            ' An error is reported but the method does not exit early, so it still reaches the
            ' reset of galrotiadosyayolu, the same as a successful save.
            If Err.Number <> 0 Then MsgBox(Err.Description)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same as Kaydet_insicmal with the "tesisatbirimicmal" prefix and file number 102.
    ''' </summary>
    Public Sub Kaydet_tesicmal()
        Dim noktali_yer As String = "tesisatbirimicmal"
        Dim i As Integer


        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(102, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim panoyaz25 As Object
            panoyaz25 = .Clip
            Write(102, panoyaz25)
            FileClose(102)
            If Err.Number <> 0 Then MsgBox(Err.Description)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same as Kaydet_insicmal with the "elektrikbirimicmal" prefix and file number 103.
    ''' </summary>
    Public Sub Kaydet_elkicmal()
        Dim noktali_yer As String = "elektrikbirimicmal"
        Dim i As Integer


        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(103, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim panoyaz25 As Object
            panoyaz25 = .Clip
            Write(103, panoyaz25)
            FileClose(103)
            If Err.Number <> 0 Then MsgBox(Err.Description)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Same as Kaydet_insicmal with the "tefrisbirimicmal" prefix and file number 104.
    ''' </summary>
    Public Sub Kaydet_risicmal()
        Dim noktali_yer As String = "tefrisbirimicmal"
        Dim i As Integer


        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(104, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim panoyaz25 As Object
            panoyaz25 = .Clip
            Write(104, panoyaz25)
            FileClose(104)
            If Err.Number <> 0 Then MsgBox(Err.Description)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Same as Kaydet_insicmal with the "ihzarat" prefix and file number 99.
    ''' </summary>
    Public Sub Kaydet_ihzarat()
        Dim noktali_yer As String = "ihzarat"
        Dim i As Integer


        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(99, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim panoyaz25 As Object
            panoyaz25 = .Clip
            Write(99, panoyaz25)
            FileClose(99)
            If Err.Number <> 0 Then MsgBox(Err.Description)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same as Kaydet_insicmal with the "revizefiyat" prefix and file number 28.
    ''' </summary>
    Public Sub Kaydet_Revizefiyat()
        Dim noktali_yer As String = "revizefiyat"
        Dim i As Integer


        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(28, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim panoyaz63 As Object
            panoyaz63 = .Clip
            Write(28, panoyaz63)
            FileClose(28)
            If Err.Number <> 0 Then MsgBox(Err.Description)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub

    ''' <summary>
    ''' Same steps as Kaydet_birinsaat, with the "teklifhaktes" prefix and file numbers 30 and 60.
    ''' The layout of its "ks" file matches the other three record files block for block.
    ''' </summary>
    Public Sub Kaydet_birtesisat()
        Dim noktali_yer As String = "teklifhaktes"
        Dim i, curcurrow As Integer
        Dim hudut As String

        If hakno = 0 Then
            noktali_yer = noktali_yer & "1"
        Else
            noktali_yer = noktali_yer & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub

        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(30, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & noktali_yer, OpenMode.Output, OpenAccess.Write)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            Dim panoyaz25 As Object
            panoyaz25 = .Clip
            Write(30, panoyaz25)
            FileClose(30)
            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                galrotiadosyayolu = galrotiadosya1
                Exit Sub
            End If
            hudut = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer, FileAttribute.Normal) <> "" Then Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer)
            FileOpen(60, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & noktali_yer, OpenMode.Random, OpenAccess.Write, , 1500)

            For i = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 1)) <> "" Then
                    Karsilasma = ""
                    curcurrow = curcurrow + 1
                    FilePut(60, Trim(.TextMatrix(i, 1)), curcurrow)
                    curcurrow = curcurrow + 1
                    hudut = ""
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        hudut = ""
                        Dim p As Byte
                        For p = 1 To Len(Trim(.TextMatrix(i, 2)))
                            If Mid(Trim(.TextMatrix(i, 2)), p, 1) <> " " Then
                                hudut = hudut & Mid(Trim(.TextMatrix(i, 2)), p, 1)
                            End If
                        Next p

                    End If

                    FilePut(60, hudut, curcurrow)
                    Karsilasma = ""
                    curcurrow = curcurrow + 1
                    FilePut(60, Trim(.TextMatrix(i, 3)), curcurrow)
                    curcurrow = curcurrow + 1
                End If

                ' As in the other record files, column 11 takes the fourth record number of the
                ' block after a filled row.
                If Trim(.TextMatrix(i, 11)) <> "" Then
                    Karsilasma = ""
                    FilePut(60, Trim(.TextMatrix(i, 11)), curcurrow)
                End If
            Next i

            FileClose(60)
        End With
        ' This reset runs on both the success path and the error path, because the error path also
        ' resets before it leaves.
        galrotiadosyayolu = galrotiadosya1
    End Sub

End Class
