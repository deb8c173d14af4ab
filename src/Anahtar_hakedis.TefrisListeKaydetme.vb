' Lays out AxMSFlexGrid1 as a 13-column list, fills it from files in the folder
' galrotiadosyayolu\Galrotia Dosyalar\DosyaAdlari\isinadi, and writes grid contents back to that
' folder. The disabled state of the view buttons is the shared state linking the parts. The click
' handler disables Tefrisliste once its files load, and Sonkaydet and KaydetMenu_Click choose
' which Kaydet_ routine to run from whichever button is disabled. Sonkaydet runs before a new view
' is drawn, so with automatic saving checked the outgoing grid is written and its scroll row kept
' in Topunun before AxMSFlexGrid1 is cleared. Each Kaydet_ routine stores a Clip selection as one
' quoted field, which the loader reads back with Input.
Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sonkaydet is called first, while the previous view's button is still disabled, so the old
    ''' grid is saved before .Clear wipes it.
    ''' </summary>
    Private Sub Tefrisliste_Click(sender As Object, e As EventArgs) Handles Tefrisliste.Click
        Sonkaydet()
        Dugme_Kullan()
        ' When the computer choice is "KULLANICI", Agbag runs first, and a False bagyokdevam ends
        ' the handler before the layout or grid is touched.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' From here on, errors don't stop the handler. Each later step still runs, and the file
        ' reads check Err.Number to detect a failure.
        On Error Resume Next
        Me.Width = 1306
        panel1.Left = 1074
        Panel2.Left = 1074
        Panel5.Left = 969
        Caliskitap.Left = 1127
        Anasay.Left = 1127
        Dim iproy As Double
        With AxMSFlexGrid1
            .Clear()
            ' The same 525-row count is also given to AxMSFlexGrid2 and AxMSFlexGrid4 below, which
            ' leaves 524 data rows under the fixed header row.
            .Cols = 13
            .Rows = 525
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .TextMatrix(0, 1) = "S.N"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "BİRİM"
            .TextMatrix(0, 5) = "  İş Programı     Grubu     Yüzdesi(%)"
            .TextMatrix(0, 6) = "Toplam İmalat Tutarı"
            .TextMatrix(0, 7) = "Gerçekleşen İmalat Yüzdesi(%)"
            .TextMatrix(0, 8) = "Gerçekleşen İmalat Tutarı"
            .TextMatrix(0, 9) = "Önceki Hak. İmalat Yüzdesi(%)"
            .TextMatrix(0, 10) = "Önceki Hak. İmalat Tutarı"
            .TextMatrix(0, 11) = "Bu Hakediş İmalat Yüzdesi(%)"
            .TextMatrix(0, 12) = "Bu Hakediş İmalat Tutarı"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            ' The two branches cover every font size: 10 or below gets 500 per row, larger sizes
            ' get 600.
            If TextBox5.Font.Size <= 10 Then
                For i As Integer = 1 To .Rows - 1
                    .RowHeight(i) = 500
                Next
            ElseIf TextBox5.Font.Size > 10 Then
                For i As Integer = 1 To .Rows - 1
                    .RowHeight(i) = 600
                Next
            End If
            .RowHeight(0) = 700
            ' Column 0 is the fixed column and is squeezed to width 10. Alignment 4 centres a
            ' column's text and 1 left-aligns it.
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4
            .ColWidth(2) = 1400
            .ColAlignment(2) = 4
            .ColWidth(3) = 3000
            .ColAlignment(3) = 1
            .ColWidth(4) = 600
            .ColAlignment(4) = 4
            .ColWidth(5) = 1200
            .ColAlignment(5) = 1
            .ColWidth(6) = 1390
            .ColAlignment(6) = 4
            .ColWidth(7) = 1150
            .ColAlignment(7) = 4
            .ColWidth(8) = 1390
            .ColAlignment(8) = 4
            .ColWidth(9) = 1150
            .ColAlignment(9) = 4
            .ColWidth(10) = 1385
            .ColAlignment(10) = 4
            .ColWidth(11) = 1150
            .ColAlignment(11) = 4
            .ColWidth(12) = 1390
            .ColAlignment(12) = 4
            Dim bir_yaz As String = ""
            Dim dosya_yazac As String = ""
            '////////////////////////////////////////////////
            If Not mukayeselimi Then
                dosya_yazac = "purris.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            ElseIf mukno = 0 Then
                If hakno = 0 Then
                    dosya_yazac = "purrismuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                ElseIf hakno > 0 Then
                    dosya_yazac = "purris.met"
                    birmiki = False
                    TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                End If
            ElseIf mukno > Val(comboBox1.Text) Then
                dosya_yazac = "purris.met"
                birmiki = False
                TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
            Else
                dosya_yazac = "purrismuk.met"
                birmiki = True
                TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
            End If
            '/////////////////////////////////////////////////////
            If Not birmiki Then
                iproy = (sem(3) / (sem(0) + sem(1) + sem(2) + sem(3))) * 100
            Else
                iproy = (sem(7) / (sem(4) + sem(5) + sem(6) + sem(7))) * 100
            End If
            ' Appended with &=, so whatever TextBox1 already holds stays in front of the new text.
            TextBox1.Text &= " /" & comboBox1.Text & " ve " & comboBox2.Text & " tefriş-peyzaj hakediş yapılan işler listesi /yüzdesi:" & iproy.ToString & " /sözleşme bedeli:" & Trim(TextBox3.Text)
            Text1_yazibuyuk(TextBox1, True)
            AxMSFlexGrid2.Clear()
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            Dim dosyaHata As Boolean = False
            Err.Clear()
            ' Dir returns "" when the file is absent, in which case AxMSFlexGrid2 simply stays
            ' cleared and no error is raised.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_yazac, FileAttribute.Normal) <> "" Then
                FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_yazac, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                ' Input overwrites bir_yaz on every pass, so only the last field read survives.
                ' Testing Err.Number stops the loop after a failed read, which Resume Next would
                ' otherwise repeat up to EOF.
                While Err.Number = 0 AndAlso Not EOF(64)
                    Input(64, bir_yaz)
                End While
                ' The selection spans columns 0 to 8 and rows 1 to 524. Assigning Clip pastes the
                ' tab- and row-separated text returned by Sayi_Yazi into that block.
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                AxMSFlexGrid2.Clip = Sayi_Yazi(bir_yaz)
                FileClose(64)
            End If
            ' Err is tested once after the block, so a failure in Dir, FileOpen, Input or
            ' FileClose all mark dosyaHata.
            If Err.Number <> 0 Then dosyaHata = True
            Listekalemleri()
            ' After Listekalemleri fills the grid, trimmed column-5 text longer than 10 characters
            ' gets a space at index 10 so it can wrap: "abcdefghijkl" becomes "abcdefghij kl".
            ' Text of 10 characters or fewer is left alone. sb is cleared before each use.
            For i As Integer = 1 To .Rows - 1
                If Trim(.TextMatrix(i, 5)).Length > 10 Then
                    sb.Clear()
                    sb.Append(Trim(.TextMatrix(i, 5)))
                    sb.Insert(10, " ", 1)
                    .TextMatrix(i, 5) = sb.ToString
                End If
            Next
            ' AxMSFlexGrid4 gets the previous payment's saved file in columns 1 to 6 and the
            ' current payment's in columns 7 to 12.
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 13
            bir_yaz = ""
            dosya_yazac = "goturuhakris"
            ' With comboBox1 "3" the files are goturuhakris2 here and goturuhakris3 below. An
            ' empty comboBox1 has Val 0, giving goturuhakris-1.
            dosya_yazac &= (Val(comboBox1.Text) - 1).ToString
            Err.Clear()
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_yazac, FileAttribute.Normal) <> "" Then
                FileOpen(20, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_yazac, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                While Err.Number = 0 AndAlso Not EOF(20)
                    Input(20, bir_yaz)
                End While
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = 6
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = bir_yaz
                FileClose(20)
            End If
            ' No Err.Clear precedes this second read, so an error left from the first read is
            ' still seen by the check after this block.
            bir_yaz = ""
            dosya_yazac = "goturuhakris"
            dosya_yazac &= comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_yazac, FileAttribute.Normal) <> "" Then
                FileOpen(20, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosya_yazac, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                While Err.Number = 0 AndAlso Not EOF(20)
                    Input(20, bir_yaz)
                End While
                AxMSFlexGrid4.Col = 7
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = 12
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = bir_yaz
                FileClose(20)
            End If
            If Err.Number <> 0 Then dosyaHata = True

            ' Listekalemaktar runs only after both halves of AxMSFlexGrid4 have been loaded.
            Listekalemaktar()
            ' Topunun(11) is the top row Sonkaydet stored when this view was last left. With 0
            ' nothing was stored, so the grid starts at row 1.
            If Topunun(11) > 0 Then
                .TopRow = Topunun(11)
            Else
                .TopRow = 1
            End If
            ' On a read error the button stays enabled, so the view is not marked active. On
            ' success it is disabled and greyed, which is the marker Sonkaydet and
            ' KaydetMenu_Click test.
            If dosyaHata Then
                MsgBox("Liste dosyası okunamadı.")
            Else
                Tefrisliste.Enabled = False
                Tefrisliste.BackColor = Color.LightGray
            End If
            .Visible = True
        End With
    End Sub
    ''' <summary>
    ''' Does nothing unless OtamatikKayMenu is checked. It first rewrites icsonins.met through a
    ''' copy, then saves and remembers the scroll row of the active view.
    ''' </summary>
    Public Sub Sonkaydet()
        On Error Resume Next
        If OtamatikKayMenu.Checked Then
            If comboBox1.Text <> "" Then
                If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", FileAttribute.Normal) <> "" Then
                    ' Both files use 200-byte Random records, and opening icsonins1.met this way
                    ' creates it when missing.
                    FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                    FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                    kayitno = 1
                    Do
                        ' Karsilasma is reset each pass, so a record past the end of icsonins.met
                        ' compares as Val(" ") = 0 and is copied across as " ".
                        Karsilasma = " "
                        If Not EOF(23) Then
                            FileGet(23, Karsilasma, kayitno)
                        End If
                        ' Record 6 takes comboBox1 only when it is not lower than the stored
                        ' number: stored "4" with comboBox1 "5" writes 5, while comboBox1 "3"
                        ' keeps 4. Record 8 takes a non-empty comboBox2 under the same test
                        ' against record 8's own stored value.
                        If kayitno = 6 And Val(comboBox1.Text) >= Val(Karsilasma) Then
                            FilePut(24, comboBox1.Text, kayitno)
                        ElseIf kayitno = 8 And comboBox2.Text <> "" And Val(comboBox1.Text) >= Val(Karsilasma) Then
                            FilePut(24, comboBox2.Text, kayitno)
                        ElseIf kayitno = 10 And mukayeselimi And mukno = 0 And Val(comboBox1.Text) > hakno Then
                            FilePut(24, comboBox1.Text, kayitno)
                            mukno = CByte(Val(comboBox1.Text))
                        Else
                            FilePut(24, Karsilasma, kayitno)
                        End If
                        kayitno += 1
                    Loop Until kayitno > 50
                    FileClose(23)
                    FileClose(24)
                    ' The swap runs only when no error occurred during the copy. After a failure
                    ' icsonins.met stays as it was and icsonins1.met remains beside it.
                    If Err.Number = 0 Then
                        Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
                        Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
                    End If
                End If
            End If
            ' Only the first disabled button in this ElseIf order is handled. Its TopRow goes into
            ' the matching Topunun slot, 0 to 11. The four yesildefter views only keep the scroll
            ' row and write no file here.
            If Not Insaatpursantaj.Enabled Then
                Topunun(0) = AxMSFlexGrid1.TopRow
                Kaydet_insaat()
            ElseIf Not Tesisatpursantaj.Enabled Then
                Topunun(1) = AxMSFlexGrid1.TopRow
                Kaydet_tesisat()
            ElseIf Not Elektrikpursantaj.Enabled Then
                Topunun(2) = AxMSFlexGrid1.TopRow
                Kaydet_elektrik()
            ElseIf Not Tefrispursantaj.Enabled Then
                Topunun(3) = AxMSFlexGrid1.TopRow
                Kaydet_tefris()
            ElseIf Not Insaatyesildefter.Enabled Then
                Topunun(4) = AxMSFlexGrid1.TopRow
            ElseIf Not Tesisatyesildefter.Enabled Then
                Topunun(5) = AxMSFlexGrid1.TopRow
            ElseIf Not Elektrikyesildefter.Enabled Then
                Topunun(6) = AxMSFlexGrid1.TopRow
            ElseIf Not Tefrisyesildefter.Enabled Then
                Topunun(7) = AxMSFlexGrid1.TopRow
            ElseIf Not Insaatliste.Enabled Then
                Topunun(8) = AxMSFlexGrid1.TopRow
                Kaydet_insgoturicmal()
            ElseIf Not Tesisatliste.Enabled Then
                Topunun(9) = AxMSFlexGrid1.TopRow
                Kaydet_tesgoturicmal()
            ElseIf Not Elektrikliste.Enabled Then
                Topunun(10) = AxMSFlexGrid1.TopRow
                Kaydet_elkgoturicmal()
            ElseIf Not Tefrisliste.Enabled Then
                Topunun(11) = AxMSFlexGrid1.TopRow
                Kaydet_risgoturicmal()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The file name is goturuhakins plus hakno, with 0 treated as 1: hakno 0 gives goturuhakins1
    ''' and hakno 4 gives goturuhakins4.
    ''' </summary>
    Public Sub Kaydet_insaat()
        Dim dosyano As String = "goturuhakins"
        If hakno = 0 Then
            dosyano &= "1"
        Else
            dosyano &= hakno.ToString
        End If
        ' A Baglantinasil result below 3 returns before anything is written and before
        ' galrotiadosyayolu is reset.
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            ' Output mode replaces any existing file of that name.
            FileOpen(17, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyano, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            ' The selection runs from column 2 to the last column over all data rows. Write stores
            ' the Clip text as one quoted string, the form the loader's Input reads back.
            .Col = 2
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim bir = .Clip
            Write(17, bir)
            FileClose(17)
        End With
        ' Any error from opening, writing or closing is shown, and the path reset below still
        ' runs.
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The folder path is reset to galrotiadosya1 after every write.
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Works like Kaydet_insaat, but writes goturuhaktes plus the number through file number 18.
    ''' </summary>
    Public Sub Kaydet_tesisat()
        Dim dosyano As String = "goturuhaktes"
        If hakno = 0 Then
            dosyano &= "1"
        Else
            dosyano &= hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(18, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyano, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 2
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim bir = .Clip
            Write(18, bir)
            FileClose(18)
        End With
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Works like Kaydet_insaat, but writes goturuhakelk plus the number through file number 19.
    ''' </summary>
    Public Sub Kaydet_elektrik()
        Dim dosyano As String = "goturuhakelk"
        If hakno = 0 Then
            dosyano &= "1"
        Else
            dosyano &= hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(19, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyano, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 2
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim bir = .Clip
            Write(19, bir)
            FileClose(19)
        End With
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Works like Kaydet_insaat, but writes goturuhakris plus the number through file number 20.
    ''' </summary>
    Public Sub Kaydet_tefris()
        Dim dosyano As String = "goturuhakris"
        If hakno = 0 Then
            dosyano &= "1"
        Else
            dosyano &= hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(20, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyano, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 2
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim bir = .Clip
            Write(20, bir)
            FileClose(20)
        End With
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same steps as the savers above, except the selection starts at column 1, so the
    ''' sequence-number column is stored too.
    ''' </summary>
    Public Sub Kaydet_insgoturicmal()
        Dim dosyano As String = "insaatgoturicmal"
        If hakno = 0 Then
            dosyano &= "1"
        Else
            dosyano &= hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(105, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyano, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim bir = .Clip
            Write(105, bir)
            FileClose(105)
        End With
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same as Kaydet_insgoturicmal, but writes tesisatgoturicmal plus the number through file
    ''' number 106.
    ''' </summary>
    Public Sub Kaydet_tesgoturicmal()
        Dim dosyano As String = "tesisatgoturicmal"
        If hakno = 0 Then
            dosyano &= "1"
        Else
            dosyano &= hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(106, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyano, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim bir = .Clip
            Write(106, bir)
            FileClose(106)
        End With
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same as Kaydet_insgoturicmal, but writes elektrikgoturicmal plus the number through file
    ''' number 108.
    ''' </summary>
    Public Sub Kaydet_elkgoturicmal()
        Dim dosyano As String = "elektrikgoturicmal"
        If hakno = 0 Then
            dosyano &= "1"
        Else
            dosyano &= hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(108, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyano, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim bir = .Clip
            Write(108, bir)
            FileClose(108)
        End With
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Same as Kaydet_insgoturicmal, but writes tefrisgoturicmal plus the number through file
    ''' number 109.
    ''' </summary>
    Public Sub Kaydet_risgoturicmal()
        Dim dosyano As String = "tefrisgoturicmal"
        If hakno = 0 Then
            dosyano &= "1"
        Else
            dosyano &= hakno.ToString
        End If
        If Baglantinasil() < 3 Then Exit Sub
        On Error Resume Next
        With AxMSFlexGrid1
            FileOpen(109, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & dosyano, OpenMode.Output, OpenAccess.Write, OpenShare.Default, -1)
            .Col = 1
            .Row = 1
            .ColSel = .Cols - 1
            .RowSel = .Rows - 1
            Dim bir = .Clip
            Write(109, bir)
            FileClose(109)
        End With
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical)
        galrotiadosyayolu = galrotiadosya1
    End Sub
    ''' <summary>
    ''' Unlike Sonkaydet, these are independent Ifs that ignore OtamatikKayMenu. The saver runs for
    ''' every disabled button, and no scroll row is kept in Topunun.
    ''' </summary>
    Private Sub KaydetMenu_Click(sender As Object, e As EventArgs) Handles KaydetMenu.Click
        If Not Insaatpursantaj.Enabled Then Kaydet_insaat()
        If Not Tesisatpursantaj.Enabled Then Kaydet_tesisat()
        If Not Elektrikpursantaj.Enabled Then Kaydet_elektrik()
        If Not Tefrispursantaj.Enabled Then Kaydet_tefris()
        If Not Insaatliste.Enabled Then Kaydet_insgoturicmal()
        If Not Tesisatliste.Enabled Then Kaydet_tesgoturicmal()
        If Not Elektrikliste.Enabled Then Kaydet_elkgoturicmal()
        If Not Tefrisliste.Enabled Then Kaydet_risgoturicmal()
    End Sub
End Class
