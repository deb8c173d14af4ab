' Saves the contents of AxMSFlexGrid1 to disk for several sheet kinds, and sets which context-menu
' commands and which save routine apply. Each Kaydet_ method builds a file name from a prefix plus
' hakno and checks Baglantinasil. It then writes the selected grid block as one quoted text value
' to a sequential file. All but Kaydet_nakliye then rebuild a companion "ks" file of 1500-byte
' random-access records holding chosen columns of each row. Both menu handlers read which sheet
' buttons are disabled. The context menu uses that to choose which edit commands to enable, and
' the save menu uses it to choose which save routines to call. The save routines build their
' folder from galrotiadosyayolu, DosyaAdlari and isinadi, and once past the Baglantinasil check
' they reset galrotiadosyayolu to galrotiadosya1.
Imports System.Management
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.SQLite

Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes two files for the grid under galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi.
    ''' The first is a text snapshot named from dosya1. The second is a record file with the same
    ''' name prefixed by "ks", holding column 1, column 2 (spaces removed), column 3 and column 11
    ''' of each row that has a key.
    ''' </summary>
    Public Sub Kaydet_birtesisatform()
        Dim dosya1 As String
        ' Left untyped so it holds whatever the grid's Clip property returns before Write outputs
        ' it.
        Dim yazilacak
        dosya1 = "teklifhaktesform"
        ' A hakno of 0 is saved under suffix "1", so hakno 0 and hakno 1 share a file: for
        ' example, 0 gives "teklifhaktesform1" and 5 gives "teklifhaktesform5".
        If hakno = 0 Then
            dosya1 = dosya1 & "1"
        Else
            dosya1 = dosya1 & hakno.ToString
        End If
        ' When Baglantinasil returns below 3, nothing is written and galrotiadosyayolu is not reset
        ' at the end.
        If Baglantinasil() < 3 Then Exit Sub
        ' From here on, any failing step is skipped and the next line runs. A failure while the
        ' sheet file is written is reported and ends the save before the key file is touched.
        On Error Resume Next
        With Me.AxMSFlexGrid1
            ' OpenMode.Output creates or truncates the snapshot, so the previous contents are
            ' replaced rather than appended to.
            FileOpen(31, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya1, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            ' Setting Row/Col and then RowSel/ColSel selects rows 1..Rows-1 and columns 1..Cols-2,
            ' skipping row 0, column 0 and the last column. Clip then returns that block as text,
            ' with tabs between cells and carriage returns between rows.
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            yazilacak = .Clip
            ' Write encloses the whole Clip string in quotes as one field, so the snapshot holds a
            ' single value rather than one line per grid row.
            Write(31, yazilacak)
            FileClose(31)
            ' Because On Error Resume Next is active, Err.Number here holds the last error raised
            ' by any earlier step, including the open, the selection, the write or the close.
            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                galrotiadosyayolu = galrotiadosya1
                Exit Sub
            End If
            Dim Satirsay As Integer
            Dim karakterler As String
            Dim satirno As Integer
            Dim Z As Byte
            karakterler = ""
            Dim dosyadi As String
            ' Dir returns an empty string when the "ks" file does not exist, so Kill runs only on
            ' an existing file.
            dosyadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            If dosyadi <> "" Then
                ' A random-access open does not truncate the file, so deleting it first keeps
                ' records from a longer earlier save from remaining after the new last record.
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            End If
            ' With a record length of 1500, a string whose stored form (length prefix plus text)
            ' exceeds that raises an error. On Error Resume Next passes over it, so that record is
            ' left unwritten.
            FileOpen(67, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1, OpenMode.Random, OpenAccess.Write, OpenShare.Default, 1500)
            ' satirno is not initialised and starts at 0, so the first key row writes its column 1
            ' to record 1.
            For Satirsay = 1 To .Rows - 1
                ' Only rows with a non-blank column 1 get records. Each such row takes four
                ' consecutive records: column 1, column 2, column 3, and one slot left for column
                ' 11.
                If Trim(.TextMatrix(Satirsay, 1)) <> "" Then
                    Karsilasma = ""
                    ' Karsilasma is a shared form-level value and is cleared before each FilePut,
                    ' so it is empty whenever any other code reads it during this save.
                    satirno = satirno + 1
                    FilePut(67, Trim(.TextMatrix(Satirsay, 1)), satirno)
                    ' karakterler is cleared for every key row, so an empty column 2 writes an
                    ' empty record rather than the previous row's text.
                    satirno = satirno + 1
                    karakterler = ""
                    If Trim(.TextMatrix(Satirsay, 2)) <> "" Then
                        karakterler = ""
                        ' Rebuilds column 2 without any space characters, so "A 1 2" becomes
                        ' "A12". Trim already removes the outer spaces, and this loop removes the
                        ' inner ones too.
                        For Z = 1 To Len(Trim(.TextMatrix(Satirsay, 2)))
                            If Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1) <> Chr(32) Then
                                karakterler = karakterler & Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1)
                            End If
                        Next Z
                    End If
                    FilePut(67, karakterler, satirno)
                    Karsilasma = ""
                    ' After column 3 is written at satirno, the extra increment leaves satirno
                    ' pointing at the slot reserved for column 11. For example, the first key row
                    ' fills records 1, 2 and 3, and satirno ends at 4.
                    satirno = satirno + 1
                    FilePut(67, Trim(.TextMatrix(Satirsay, 3)), satirno)
                    satirno = satirno + 1
                End If
                ' Column 11 is checked for every row, not only key rows. It goes to record
                ' satirno, which is the reserved fourth slot of the most recent key row. The next
                ' key row starts one record later, so with the example above it starts at record
                ' 5.
                If Trim(.TextMatrix(Satirsay, 11)) <> "" Then
                    Karsilasma = ""
                    FilePut(67, Trim(.TextMatrix(Satirsay, 11)), satirno)
                End If
            Next Satirsay
            ' The record file is closed without checking Err, so failures while writing records
            ' are not reported.
            FileClose(67)
        End With
        ' Restores the base folder to galrotiadosya1 once the save is finished.
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same two-file layout as Kaydet_birtesisatform, with prefix "teklifhakelk" and file numbers
    ''' 34 and 78.
    ''' </summary>
    Public Sub Kaydet_birelektrik()
        Dim dosya1 As String
        Dim yazilacak
        dosya1 = "teklifhakelk"
        If hakno = 0 Then
            dosya1 = dosya1 & "1"
        Else
            dosya1 = dosya1 & hakno.ToString
        End If
        ' Nothing is written unless Baglantinasil returns 3 or more, and in that case
        ' galrotiadosyayolu stays unchanged.
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With Me.AxMSFlexGrid1
            FileOpen(34, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya1, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            ' Cols-2 leaves the last grid column out of the snapshot. Kaydet_nakliye uses Cols-1
            ' and includes it.
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            yazilacak = .Clip
            Write(34, yazilacak)
            FileClose(34)
            ' An error anywhere in the snapshot step shows its description, restores the base
            ' folder and stops before the "ks" file is deleted, so the previous record file
            ' survives.
            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                galrotiadosyayolu = galrotiadosya1
                Exit Sub
            End If
            Dim Satirsay As Integer
            Dim karakterler As String
            Dim satirno As Integer
            Dim Z As Byte
            karakterler = ""
            Dim dosyadi As String
            dosyadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            If dosyadi <> "" Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            End If
            FileOpen(78, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1, OpenMode.Random, OpenAccess.Write, OpenShare.Default, 1500)
            ' Each key row produces records n+1 to n+3 for columns 1, 2 (spaces removed) and 3,
            ' with column 11 going to n+4 when it is present.
            For Satirsay = 1 To .Rows - 1
                If Trim(.TextMatrix(Satirsay, 1)) <> "" Then
                    Karsilasma = ""
                    satirno = satirno + 1
                    FilePut(78, Trim(.TextMatrix(Satirsay, 1)), satirno)
                    satirno = satirno + 1
                    karakterler = ""
                    If Trim(.TextMatrix(Satirsay, 2)) <> "" Then
                        karakterler = ""
                        For Z = 1 To Len(Trim(.TextMatrix(Satirsay, 2)))
                            If Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1) <> Chr(32) Then
                                karakterler = karakterler & Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1)
                            End If
                        Next Z
                    End If
                    FilePut(78, karakterler, satirno)

                    Karsilasma = ""
                    satirno = satirno + 1
                    FilePut(78, Trim(.TextMatrix(Satirsay, 3)), satirno)
                    satirno = satirno + 1
                End If
                ' Column 11 of a row with blank column 1 is written into the reserved fourth slot
                ' of the previous key row, possibly replacing a value already written there.
                If Trim(.TextMatrix(Satirsay, 11)) <> "" Then
                    Karsilasma = ""
                    FilePut(78, Trim(.TextMatrix(Satirsay, 11)), satirno)
                End If
            Next Satirsay
            FileClose(78)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same two-file layout with prefix "teklifhakelkform", using file numbers 35 and 96.
    ''' </summary>
    Public Sub Kaydet_birelektrikform()
        Dim dosya1 As String
        Dim yazilacak
        dosya1 = "teklifhakelkform"
        If hakno = 0 Then
            dosya1 = dosya1 & "1"
        Else
            ' hakno.ToString gives the plain number, so hakno 12 produces "teklifhakelkform12".
            dosya1 = dosya1 & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With Me.AxMSFlexGrid1
            FileOpen(35, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya1, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            yazilacak = .Clip
            Write(35, yazilacak)
            FileClose(35)
            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                galrotiadosyayolu = galrotiadosya1
                Exit Sub
            End If
            Dim Satirsay As Integer
            Dim karakterler As String
            Dim satirno As Integer
            Dim Z As Byte
            karakterler = ""
            Dim dosyadi As String
            dosyadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            If dosyadi <> "" Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            End If
            ' The "ks" file name differs from the snapshot name only by the "ks" prefix. The two
            ' therefore always sit side by side in the same isinadi folder.
            FileOpen(96, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1, OpenMode.Random, OpenAccess.Write, OpenShare.Default, 1500)
            For Satirsay = 1 To .Rows - 1
                If Trim(.TextMatrix(Satirsay, 1)) <> "" Then
                    Karsilasma = ""
                    satirno = satirno + 1
                    FilePut(96, Trim(.TextMatrix(Satirsay, 1)), satirno)
                    satirno = satirno + 1
                    karakterler = ""
                    If Trim(.TextMatrix(Satirsay, 2)) <> "" Then
                        karakterler = ""
                        ' The loop counter is a Byte and walks the trimmed text one character at a
                        ' time. Mid returns one character per step, which is compared with
                        ' Chr(32), the space.
                        For Z = 1 To Len(Trim(.TextMatrix(Satirsay, 2)))
                            If Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1) <> Chr(32) Then
                                karakterler = karakterler & Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1)
                            End If
                        Next Z
                    End If
                    FilePut(96, karakterler, satirno)

                    Karsilasma = ""
                    satirno = satirno + 1
                    FilePut(96, Trim(.TextMatrix(Satirsay, 3)), satirno)
                    satirno = satirno + 1
                End If
                ' As in the other routines, column 11 always goes to the record after the last
                ' column 3 written.
                If Trim(.TextMatrix(Satirsay, 11)) <> "" Then
                    Karsilasma = ""
                    FilePut(96, Trim(.TextMatrix(Satirsay, 11)), satirno)
                End If
            Next Satirsay
            FileClose(96)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same two-file layout with prefix "teklifhakris", using file numbers 36 and 97.
    ''' </summary>
    Public Sub Kaydet_birtefris()
        Dim dosya1 As String
        Dim yazilacak
        dosya1 = "teklifhakris"
        If hakno = 0 Then
            dosya1 = dosya1 & "1"
        Else
            dosya1 = dosya1 & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With Me.AxMSFlexGrid1
            FileOpen(36, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya1, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            yazilacak = .Clip
            Write(36, yazilacak)
            FileClose(36)
            ' The error check follows FileClose, so the close runs even when the write failed.
            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                galrotiadosyayolu = galrotiadosya1
                Exit Sub
            End If
            Dim Satirsay As Integer
            Dim karakterler As String
            Dim satirno As Integer
            Dim Z As Byte
            karakterler = ""
            Dim dosyadi As String
            dosyadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            If dosyadi <> "" Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            End If
            ' Opened with write access only; the records are read back elsewhere using the same
            ' 1500-byte length and four-record-per-row order.
            FileOpen(97, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1, OpenMode.Random, OpenAccess.Write, OpenShare.Default, 1500)
            For Satirsay = 1 To .Rows - 1
                If Trim(.TextMatrix(Satirsay, 1)) <> "" Then
                    Karsilasma = ""
                    satirno = satirno + 1
                    FilePut(97, Trim(.TextMatrix(Satirsay, 1)), satirno)
                    satirno = satirno + 1
                    karakterler = ""
                    If Trim(.TextMatrix(Satirsay, 2)) <> "" Then
                        karakterler = ""
                        For Z = 1 To Len(Trim(.TextMatrix(Satirsay, 2)))
                            If Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1) <> Chr(32) Then
                                karakterler = karakterler & Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1)
                            End If
                        Next Z
                    End If
                    FilePut(97, karakterler, satirno)

                    Karsilasma = ""
                    satirno = satirno + 1
                    FilePut(97, Trim(.TextMatrix(Satirsay, 3)), satirno)
                    satirno = satirno + 1
                End If
                If Trim(.TextMatrix(Satirsay, 11)) <> "" Then
                    Karsilasma = ""
                    FilePut(97, Trim(.TextMatrix(Satirsay, 11)), satirno)
                End If
            Next Satirsay
            FileClose(97)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same two-file layout with prefix "teklifhakrisform", using file numbers 38 and 98.
    ''' </summary>
    Public Sub Kaydet_birtefrisform()
        Dim dosya1 As String
        Dim yazilacak
        dosya1 = "teklifhakrisform"
        If hakno = 0 Then
            dosya1 = dosya1 & "1"
        Else
            dosya1 = dosya1 & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With Me.AxMSFlexGrid1
            FileOpen(38, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya1, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 2
            .RowSel = .Rows - 1
            yazilacak = .Clip
            Write(38, yazilacak)
            FileClose(38)
            ' On error the routine returns at once, so the "ks" file from the last successful save
            ' is left unchanged.
            If Err.Number <> 0 Then
                MsgBox(Err.Description)
                galrotiadosyayolu = galrotiadosya1
                Exit Sub
            End If
            Dim Satirsay As Integer
            Dim karakterler As String
            Dim satirno As Integer
            Dim Z As Byte
            karakterler = ""
            Dim dosyadi As String
            dosyadi = Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            If dosyadi <> "" Then
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1)
            End If
            FileOpen(98, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ks" & dosya1, OpenMode.Random, OpenAccess.Write, OpenShare.Default, 1500)
            ' The loop starts at row 1 because row 0 of the grid is not saved, which matches the
            ' snapshot selection.
            For Satirsay = 1 To .Rows - 1
                If Trim(.TextMatrix(Satirsay, 1)) <> "" Then
                    Karsilasma = ""
                    satirno = satirno + 1
                    FilePut(98, Trim(.TextMatrix(Satirsay, 1)), satirno)
                    satirno = satirno + 1
                    karakterler = ""
                    If Trim(.TextMatrix(Satirsay, 2)) <> "" Then
                        karakterler = ""
                        For Z = 1 To Len(Trim(.TextMatrix(Satirsay, 2)))
                            If Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1) <> Chr(32) Then
                                karakterler = karakterler & Mid(Trim(.TextMatrix(Satirsay, 2)), Z, 1)
                            End If
                        Next Z
                    End If
                    FilePut(98, karakterler, satirno)
                    Karsilasma = ""
                    satirno = satirno + 1
                    FilePut(98, Trim(.TextMatrix(Satirsay, 3)), satirno)
                    satirno = satirno + 1
                End If
                If Trim(.TextMatrix(Satirsay, 11)) <> "" Then
                    Karsilasma = ""
                    FilePut(98, Trim(.TextMatrix(Satirsay, 11)), satirno)
                End If
            Next Satirsay
            FileClose(98)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Writes only the text snapshot with prefix "nakliye", and no "ks" record file.
    ''' </summary>
    Public Sub Kaydet_nakliye()
        Dim dosya1 As String
        Dim yazilacak
        dosya1 = "nakliye"
        If hakno = 0 Then
            dosya1 = dosya1 & "1"
        Else
            dosya1 = dosya1 & hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With Me.AxMSFlexGrid1
            FileOpen(100, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya1, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            ' Unlike the other save routines, the selection runs to Cols-1, so the last grid
            ' column is included in the snapshot.
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            yazilacak = .Clip
            Write(100, yazilacak)
            FileClose(100)
            ' An error is only shown. Execution continues to the path reset, because there is no
            ' record file to protect.
            If Err.Number <> 0 Then MsgBox(Err.Description)
        End With
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' A button whose Enabled is False is treated as the marker of the current sheet. The ElseIf
    ''' chain means only the first matching group sets the menu. When no button matches, each menu
    ''' item keeps its previous state.
    ''' </summary>
    Private Sub contextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles contextMenuStrip1.Opening
        ' Errors raised while reading or setting the controls are skipped, so a failure partway
        ' through leaves the remaining items as they were.
        On Error Resume Next
        ' Quantity and form sheets enable every edit command, including cut, paste, Excel paste,
        ' row insert, row delete, row copy and position add.
        If Insaat_metraj.Enabled = False Or Me.Insaatmetrajformu.Enabled = False Or Me.Demirmetraj.Enabled = False Or Me.Tesisatmetraj.Enabled = False Or Me.tesisatmetrajformu.Enabled = False Or Me.Elektrikmetraj.Enabled = False Or Me.Elektrikmetrajformu.Enabled = False Or Me.Tefrismetraj.Enabled = False Or Me.Tefrismetrajform.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexeldenyapistir.Enabled = True
            Menusil.Enabled = True
            Menusatirsil.Enabled = True
            Menusatirekle.Enabled = True
            Menusatirkopyala.Enabled = True
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = True
        ElseIf Insaatyesildefter.Enabled = False Or Me.Insaatmetrajicmali.Enabled = False Or Me.Tesisatyesildefter.Enabled = False Or Me.Tesisatmetrajicmali.Enabled = False Or Me.Elektrikyesildefter.Enabled = False Or Me.Elektrikmetrajicmali.Enabled = False Or Me.Tefrisyesildefter.Enabled = False Or Me.Tefrismetrajicmali.Enabled = False Or Me.Revizehesap.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = False
            Menuyapistir.Enabled = False
            Menuexeldenyapistir.Enabled = False
            Menusil.Enabled = False
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = False
        ElseIf Ihzaraat.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexeldenyapistir.Enabled = True
            Menusil.Enabled = True
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = True
            Menuhepsinisec.Enabled = True
            Menupozekle.Enabled = True
        ElseIf Nakliyeler.Enabled = False Then
            Menukopyala.Enabled = True
            Menukes.Enabled = True
            Menuyapistir.Enabled = True
            Menuexeldenyapistir.Enabled = False
            Menusil.Enabled = True
            Menusatirsil.Enabled = False
            Menusatirekle.Enabled = False
            Menusatirkopyala.Enabled = False
            Menuhepsinisec.Enabled = False
            Menupozekle.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Each If is independent rather than part of an ElseIf chain. If several buttons are disabled
    ''' at once, every matching save routine runs in the order listed, and each writes its own file.
    ''' </summary>
    Private Sub kaydetMenu_Click(sender As Object, e As System.EventArgs) Handles kaydetMenu.Click

        If Insaat_metraj.Enabled = False Then
            Me.Kaydet_birinsaat()
        End If
        If Me.Insaatmetrajformu.Enabled = False Then
            Me.Kaydet_birinsaatform()
        End If
        If Me.Demirmetraj.Enabled = False Then
            Me.Kaydet_birinsaatdemir()
        End If
        If Me.Tesisatmetraj.Enabled = False Then
            Me.Kaydet_birtesisat()
        End If
        If Me.tesisatmetrajformu.Enabled = False Then
            Me.Kaydet_birtesisatform()
        End If
        If Me.Elektrikmetraj.Enabled = False Then
            Me.Kaydet_birelektrik()
        End If
        If Me.Elektrikmetrajformu.Enabled = False Then
            Me.Kaydet_birelektrikform()
        End If
        If Me.Tefrismetraj.Enabled = False Then
            Me.Kaydet_birtefris()
        End If
        If Me.Tefrismetrajform.Enabled = False Then
            Me.Kaydet_birtefrisform()
        End If
        ' Kaydet_ihzarat and the summary save routines below are chosen by the same
        ' disabled-button test as the sheet saves above.
        If Ihzaraat.Enabled = False Then
            Me.Kaydet_ihzarat()
        End If
        If Nakliyeler.Enabled = False Then
            Me.Kaydet_nakliye()
        End If
        If Insaatmetrajicmali.Enabled = False Then
            Me.Kaydet_insicmal()
        End If
        If Tesisatmetrajicmali.Enabled = False Then
            Me.Kaydet_tesicmal()
        End If
        If Elektrikmetrajicmali.Enabled = False Then
            Me.Kaydet_elkicmal()
        End If
        If Tefrismetrajicmali.Enabled = False Then
            Me.Kaydet_risicmal()
        End If
        ' Revizehesap is checked last, so a revised-price save runs after any other save triggered
        ' by the same click.
        If Me.Revizehesap.Enabled = False Then
            Me.Kaydet_Revizefiyat()
        End If
    End Sub
End Class
