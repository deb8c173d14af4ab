' Three click handlers each rebuild the main grid AxMSFlexGrid1 for one view: Elektrikyesildefter
' and Tefrisyesildefter give an eight-column quantity table, and Insaatliste gives a
' thirteen-column amount and percentage table. Each runs the same steps in order. It saves through
' Sonkaydet, calls Dugme_Kullan, does an optional network check, then lays out the grid. It then
' picks the base or "muk" data file from mukayeselimi, mukno, hakno and comboBox1, and sets
' birmiki and the contract amount. Next it computes a completion percentage from sem, loads the
' chosen file into AxMSFlexGrid2, and loads the previous and current goturuhak files side by side
' into AxMSFlexGrid4. Only after those grids are filled does it call its filler routine, restore
' the scroll position from Topunun and disable the pressed button.
Imports System.Text

Partial Public Class Anahtar_hakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the eight-column Elektrikyesildefter view, reading the "purelk" data file and the
    ''' "goturuhakelk" files.
    ''' </summary>
    Private Sub Elektrikyesildefter_Click(sender As Object, e As EventArgs) Handles Elektrikyesildefter.Click
        ' Sonkaydet and Dugme_Kullan run before the network check, so they take effect even when
        ' the handler leaves at that check.
        Sonkaydet()
        Dugme_Kullan()
        ' The connection is tested only in "KULLANICI" mode; if Agbag leaves bagyokdevam False,
        ' the handler returns before any grid is cleared.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' From here on a runtime error is skipped and execution goes on with the next statement,
        ' so a missing or unreadable file never stops the handler; Err is the only trace of a
        ' failure.
        On Error Resume Next
        ' Width 1060 leaves room for the 765-wide grid, with the side panels and buttons moved
        ' just to its right; Insaatliste uses wider values for its thirteen columns.
        Me.Width = 1060
        panel1.Left = 828
        Panel2.Left = 828
        Panel5.Left = 723
        Caliskitap.Left = 881
        Anasay.Left = 881
        Dim i As Integer
        Dim k As String, Adres As String, m As String
        Dim MF As AxMSFlexGridLib.AxMSFlexGrid = AxMSFlexGrid1
        MF.Clear()
        MF.Cols = 8
        ' Row 0 is the header and rows 1 to 524 hold items; AxMSFlexGrid2 and AxMSFlexGrid4 are
        ' sized to the same 525 rows below.
        MF.Rows = 525
        MF.FixedRows = 1
        MF.FixedCols = 1
        MF.Height = Me.Height - 145
        MF.Left = 2
        MF.Top = 98
        MF.Width = 765
        MF.TextMatrix(0, 1) = "SN"
        MF.TextMatrix(0, 2) = "POZ NO"
        MF.TextMatrix(0, 3) = "                   İMALATIN ADI"
        MF.TextMatrix(0, 4) = "İmalatın Toplam Miktarı"
        MF.TextMatrix(0, 5) = "BİRİM"
        MF.TextMatrix(0, 6) = "Bir Önceki Hakediş Miktarı"
        MF.TextMatrix(0, 7) = "Gerçekleşen Hakediş Miktarı"
        Fixed_yazibuyuk(AxMSFlexGrid1, 0)
        MF.RowHeightMin = 500
        ' Data row height follows TextBox5's font size: 10 or less gives 500, anything larger
        ' gives 600. The inner If in the Else branch is always true.
        If TextBox5.Font.Size <= 10 Then
            For i = 1 To MF.Rows - 1
                MF.RowHeight(i) = 500
            Next
        Else
            If TextBox5.Font.Size > 10 Then
                For i = 1 To MF.Rows - 1
                    MF.RowHeight(i) = 600
                Next
            End If
        End If
        ' The header row is set after the loop, which starts at row 1, so it keeps 500 whatever
        ' the font size.
        MF.RowHeight(0) = 500
        ' Column 0 is the fixed column, shrunk to 10 so it barely shows.
        MF.ColWidth(0) = 10
        MF.ColWidth(1) = 450
        ' Alignment 4 centres a cell both ways and 1 aligns it left and vertically centred, so
        ' only the item-name column is left-aligned.
        MF.ColAlignment(1) = 4
        MF.ColWidth(2) = 1400
        MF.ColAlignment(2) = 4
        MF.ColWidth(3) = 3960
        MF.ColAlignment(3) = 1
        MF.ColWidth(4) = 1560
        MF.ColAlignment(4) = 4
        MF.ColWidth(5) = 650
        MF.ColAlignment(5) = 4
        MF.ColWidth(6) = 1550
        MF.ColAlignment(6) = 4
        MF.ColWidth(7) = 1550
        MF.ColAlignment(7) = 4
        k = ""
        Adres = ""
        ' Without a comparison the base file "purelk.met" is read and birmiki is False. With a
        ' comparison the "muk" file is read in two cases: when mukno is 0 and hakno is 0, or when
        ' mukno is non-zero and not above the number in comboBox1. If mukno is 0 and hakno is
        ' negative, Adres stays empty and birmiki keeps its earlier value.
        If Not mukayeselimi Then
            Adres = "purelk.met"
            birmiki = False
            ' The format gives group separators and at most two decimals, so 1234567.891 shows as
            ' 1,234,567.89 (separators follow the current culture).
            TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
        Else
            If mukno = 0 Then
                If hakno = 0 Then
                    Adres = "purelkmuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                Else
                    If hakno > 0 Then
                        Adres = "purelk.met"
                        birmiki = False
                        TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                    End If
                End If
            Else
                ' Example: with mukno 3, comboBox1 "2" gives 3 > 2 and the base file, while
                ' comboBox1 "3" gives the "muk" file.
                If mukno > Val(comboBox1.Text) Then
                    Adres = "purelk.met"
                    birmiki = False
                    TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                Else
                    Adres = "purelkmuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                End If
            End If
        End If
        ' The percentage is one element's share of a four-element group: sem(2) of sem(0..3) for
        ' the base set, sem(6) of sem(4..7) for the "muk" set. With sem(0..3) = 50, 20, 20, 10 the
        ' result is 20.
        Dim gerceklesen As Double
        If Not birmiki Then
            gerceklesen = (sem(2) / (sem(0) + sem(1) + sem(2) + sem(3))) * 100
        Else
            gerceklesen = (sem(6) / (sem(4) + sem(5) + sem(6) + sem(7))) * 100
        End If
        ' The text is appended, not replaced, so whatever TextBox1 already held stays in front of
        ' it.
        TextBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " elektrik hakediş metraj icmali /yüzdesi:" & gerceklesen.ToString() & " /sözleşme bedeli:" & Trim(TextBox3.Text)
        Text1_yazibuyuk(TextBox1, True)
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 525
        AxMSFlexGrid2.Cols = 9
        ' Dir returns an empty string when the file is absent; grid 2 then stays cleared.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Adres, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(40, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Adres, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            ' Each Input overwrites k, so k holds the last field read. The loop also stops at the
            ' first error, leaving whatever k had by then.
            Do Until Err.Number <> 0 OrElse EOF(40)
                Input(40, k)
            Loop
            ' The selection runs from row 1, column 0 to the last cell, and assigning Clip fills
            ' that range, with tabs splitting columns and carriage returns splitting rows.
            AxMSFlexGrid2.Col = 0
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(k)
            FileClose(40)
        End If
        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 11
        k = ""
        ' The previous hakediş file name is the comboBox1 number minus one: "3" gives
        ' "goturuhakelk2", and an empty box gives Val 0 and so "goturuhakelk-1".
        m = "goturuhakelk"
        m += (Val(comboBox1.Text) - 1).ToString()
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, FileAttribute.Normal) <> "" Then
            FileOpen(19, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            Do Until EOF(19)
                Input(19, k)
            Loop
            ' Previous-hakediş data goes into columns 1 to 5 and current data into columns 6 to
            ' 10, so both sit on the same rows of AxMSFlexGrid4.
            AxMSFlexGrid4.Col = 1
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = 5
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid4.Clip = k
            FileClose(19)
        End If
        k = ""
        m = "goturuhakelk"
        m += comboBox1.Text
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, FileAttribute.Normal) <> "" Then
            FileOpen(19, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            Do Until EOF(19)
                Input(19, k)
            Loop
            AxMSFlexGrid4.Col = 6
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = 10
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid4.Clip = k
            FileClose(19)
        End If
        ' Yesildefterkalemleri is called only after grids 2 and 4 are loaded.
        Yesildefterkalemleri()
        ' Topunun(6) holds the first visible row for this view; zero or less falls back to row 1.
        If Topunun(6) > 0 Then
            MF.TopRow = Topunun(6)
        Else
            MF.TopRow = 1
        End If
        ' The pressed button is disabled and greyed, so the same view cannot be rebuilt until
        ' something re-enables it.
        Elektrikyesildefter.Enabled = False
        Elektrikyesildefter.BackColor = Drawing.Color.LightGray
        MF.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the same eight-column layout as Elektrikyesildefter but reads the "purris" and
    ''' "goturuhakris" files, takes sem(3) or sem(7) for the percentage and uses Topunun(7).
    ''' </summary>
    Private Sub Tefrisyesildefter_Click(sender As Object, e As EventArgs) Handles Tefrisyesildefter.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        ' Errors are skipped from here, as in the Elektrikyesildefter handler.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        Panel2.Left = 828
        Panel5.Left = 723
        Caliskitap.Left = 881
        Anasay.Left = 881
        Dim i As Integer
        Dim k As String, Adres As String, m As String
        Dim MF As AxMSFlexGridLib.AxMSFlexGrid = AxMSFlexGrid1
        MF.Clear()
        MF.Cols = 8
        MF.Rows = 525
        MF.FixedRows = 1
        MF.FixedCols = 1
        MF.Height = Me.Height - 145
        MF.Left = 2
        MF.Top = 98
        MF.Width = 765
        MF.TextMatrix(0, 1) = "SN"
        MF.TextMatrix(0, 2) = "POZ NO"
        MF.TextMatrix(0, 3) = "                   İMALATIN ADI"
        MF.TextMatrix(0, 4) = "İmalatın Toplam Miktarı"
        MF.TextMatrix(0, 5) = "BİRİM"
        MF.TextMatrix(0, 6) = "Bir Önceki Hakediş Miktarı"
        MF.TextMatrix(0, 7) = "Gerçekleşen Hakediş Miktarı"
        Fixed_yazibuyuk(AxMSFlexGrid1, 0)
        MF.RowHeightMin = 500
        If TextBox5.Font.Size <= 10 Then
            For i = 1 To MF.Rows - 1
                MF.RowHeight(i) = 500
            Next
        Else
            If TextBox5.Font.Size > 10 Then
                For i = 1 To MF.Rows - 1
                    MF.RowHeight(i) = 600
                Next
            End If
        End If
        MF.RowHeight(0) = 500
        MF.ColWidth(0) = 10
        MF.ColWidth(1) = 450
        MF.ColAlignment(1) = 4
        MF.ColWidth(2) = 1400
        MF.ColAlignment(2) = 4
        MF.ColWidth(3) = 3960
        MF.ColAlignment(3) = 1
        MF.ColWidth(4) = 1560
        MF.ColAlignment(4) = 4
        MF.ColWidth(5) = 650
        MF.ColAlignment(5) = 4
        MF.ColWidth(6) = 1550
        MF.ColAlignment(6) = 4
        MF.ColWidth(7) = 1550
        MF.ColAlignment(7) = 4
        k = ""
        Adres = ""
        ' The file choice follows the same rules as the Elektrikyesildefter handler, with
        ' "purris.met" and "purrismuk.met".
        If Not mukayeselimi Then
            Adres = "purris.met"
            birmiki = False
            TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
        Else
            If mukno = 0 Then
                If hakno = 0 Then
                    Adres = "purrismuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                Else
                    If hakno > 0 Then
                        Adres = "purris.met"
                        birmiki = False
                        TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                    End If
                End If
            Else
                If mukno > Val(comboBox1.Text) Then
                    Adres = "purris.met"
                    birmiki = False
                    TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                Else
                    Adres = "purrismuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                End If
            End If
        End If
        Dim gerceklesen As Double
        If Not birmiki Then
            ' With sem(0..3) = 50, 20, 20, 10 this gives 10, the fourth element's share.
            gerceklesen = (sem(3) / (sem(0) + sem(1) + sem(2) + sem(3))) * 100
        Else
            gerceklesen = (sem(7) / (sem(4) + sem(5) + sem(6) + sem(7))) * 100
        End If
        TextBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " tefriş-peyzaj hakediş metraj icmali /yüzdesi:" & gerceklesen.ToString() & " /sözleşme bedeli:" & Trim(TextBox3.Text)
        Text1_yazibuyuk(TextBox1, True)
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 525
        AxMSFlexGrid2.Cols = 9
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Adres, FileAttribute.Normal) <> "" Then
            FileOpen(64, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Adres, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            ' This loop checks only EOF, not Err, so it ends when the end of the file is reached.
            Do Until EOF(64)
                Input(64, k)
            Loop
            AxMSFlexGrid2.Col = 0
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(k)
            FileClose(64)
        End If
        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 11
        k = ""
        m = "goturuhakris"
        ' comboBox1 "3" gives "goturuhakris2" for the previous hakediş.
        m += (Val(comboBox1.Text) - 1).ToString()
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, FileAttribute.Normal) <> "" Then
            FileOpen(20, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            Do Until EOF(20)
                Input(20, k)
            Loop
            AxMSFlexGrid4.Col = 1
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = 5
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid4.Clip = k
            FileClose(20)
        End If
        k = ""
        m = "goturuhakris"
        m += comboBox1.Text
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, FileAttribute.Normal) <> "" Then
            FileOpen(20, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            Do Until EOF(20)
                Input(20, k)
            Loop
            ' Current-hakediş data fills columns 6 to 10, beside the previous data in columns 1 to
            ' 5.
            AxMSFlexGrid4.Col = 6
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = 10
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid4.Clip = k
            FileClose(20)
        End If
        Yesildefterkalemleri()
        ' Topunun(7) restores this view's scroll position.
        If Topunun(7) > 0 Then
            MF.TopRow = Topunun(7)
        Else
            MF.TopRow = 1
        End If
        Tefrisyesildefter.Enabled = False
        Tefrisyesildefter.BackColor = Drawing.Color.LightGray
        MF.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the thirteen-column Insaatliste view from the "purins" and "goturuhakins" files.
    ''' Failed reads are collected in dosyaHata, and the button stays enabled when a read fails.
    ''' </summary>
    Private Sub Insaatliste_Click(sender As Object, e As EventArgs) Handles Insaatliste.Click
        Sonkaydet()
        Dugme_Kullan()
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then Exit Sub
        End If
        On Error Resume Next
        ' Width 1306 fits the 1070-wide grid, with the panels moved past it.
        Me.Width = 1306
        panel1.Left = 1074
        Panel2.Left = 1074
        Panel5.Left = 969
        Caliskitap.Left = 1127
        Anasay.Left = 1127
        Dim i As Integer
        Dim k As String, Adres As String, m As String
        Dim MF As AxMSFlexGridLib.AxMSFlexGrid = AxMSFlexGrid1
        MF.Clear()
        MF.Cols = 13
        MF.Rows = 525
        MF.FixedRows = 1
        MF.FixedCols = 1
        MF.Height = Me.Height - 145
        MF.Left = 2
        MF.Top = 98
        MF.Width = 1070
        MF.TextMatrix(0, 1) = "S.N"
        MF.TextMatrix(0, 2) = "POZ NO"
        MF.TextMatrix(0, 3) = "                   İMALATIN ADI"
        MF.TextMatrix(0, 4) = "BİRİM"
        MF.TextMatrix(0, 5) = "  İş Programı     Grubu     Yüzdesi(%)"
        MF.TextMatrix(0, 6) = "Toplam İmalat Tutarı"
        MF.TextMatrix(0, 7) = "Gerçekleşen İmalat Yüzdesi(%)"
        MF.TextMatrix(0, 8) = "Gerçekleşen İmalat Tutarı"
        MF.TextMatrix(0, 9) = "Önceki Hak. İmalat Yüzdesi(%)"
        MF.TextMatrix(0, 10) = "Önceki Hak. İmalat Tutarı"
        MF.TextMatrix(0, 11) = "Bu Hakediş İmalat Yüzdesi(%)"
        MF.TextMatrix(0, 12) = "Bu Hakediş İmalat Tutarı"
        Fixed_yazibuyuk(AxMSFlexGrid1, 0)
        MF.RowHeightMin = 500
        If TextBox5.Font.Size <= 10 Then
            For i = 1 To MF.Rows - 1
                MF.RowHeight(i) = 500
            Next
        Else
            If TextBox5.Font.Size > 10 Then
                For i = 1 To MF.Rows - 1
                    MF.RowHeight(i) = 600
                Next
            End If
        End If
        ' The header row is 700 high, taller than in the eight-column views, to fit the longer
        ' headers.
        MF.RowHeight(0) = 700
        MF.ColWidth(0) = 10
        MF.ColWidth(1) = 450
        MF.ColAlignment(1) = 4
        MF.ColWidth(2) = 1400
        MF.ColAlignment(2) = 4
        MF.ColWidth(3) = 3000
        MF.ColAlignment(3) = 1
        MF.ColWidth(4) = 600
        MF.ColAlignment(4) = 4
        MF.ColWidth(5) = 1200
        ' Column 5 is left-aligned and only 1200 wide; its text gets a space inserted after the
        ' list is filled.
        MF.ColAlignment(5) = 1
        MF.ColWidth(6) = 1390
        MF.ColAlignment(6) = 4
        MF.ColWidth(7) = 1150
        MF.ColAlignment(7) = 4
        MF.ColWidth(8) = 1390
        MF.ColAlignment(8) = 4
        MF.ColWidth(9) = 1150
        MF.ColAlignment(9) = 4
        MF.ColWidth(10) = 1385
        MF.ColAlignment(10) = 4
        MF.ColWidth(11) = 1150
        MF.ColAlignment(11) = 4
        MF.ColWidth(12) = 1390
        MF.ColAlignment(12) = 4
        k = ""
        Adres = ""
        If Not mukayeselimi Then
            Adres = "purins.met"
            birmiki = False
            TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
        Else
            If mukno = 0 Then
                If hakno = 0 Then
                    Adres = "purinsmuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                Else
                    If hakno > 0 Then
                        Adres = "purins.met"
                        birmiki = False
                        TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                    End If
                End If
            Else
                If mukno > Val(comboBox1.Text) Then
                    Adres = "purins.met"
                    birmiki = False
                    TextBox3.Text = ilksozbed.ToString("###,###,##0.##")
                Else
                    Adres = "purinsmuk.met"
                    birmiki = True
                    TextBox3.Text = sonsozbed.ToString("###,###,##0.##")
                End If
            End If
        End If
        Dim gerceklesen As Double
        If Not birmiki Then
            ' The base set uses sem(0) and the "muk" set uses sem(4), so this view reports the
            ' first element's share of each group.
            gerceklesen = (sem(0) / (sem(0) + sem(1) + sem(2) + sem(3))) * 100
        Else
            gerceklesen = (sem(4) / (sem(4) + sem(5) + sem(6) + sem(7))) * 100
        End If
        TextBox1.Text += " /" & comboBox1.Text & " ve " & comboBox2.Text & " inşaat hakediş yapılan işler listesi /yüzdesi:" & gerceklesen.ToString() & " /sözleşme bedeli:" & Trim(TextBox3.Text)
        Text1_yazibuyuk(TextBox1, True)
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 525
        AxMSFlexGrid2.Cols = 9
        ' dosyaHata records whether a read of the data file or of the goturuhakins files failed,
        ' and decides the message at the end.
        Dim dosyaHata As Boolean = False
        ' Err is cleared first so that only errors from this read are seen at the check after the
        ' block.
        Err.Clear()
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Adres, FileAttribute.Normal) <> "" Then
            FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & Adres, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            Do Until Err.Number <> 0 OrElse EOF(4)
                Input(4, k)
            Loop
            AxMSFlexGrid2.Col = 0
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(k)
            FileClose(4)
        End If
        ' An error raised anywhere in the block, including in Sayi_Yazi or the Clip assignment,
        ' sets the flag.
        If Err.Number <> 0 Then dosyaHata = True
        ' Listekalemleri runs after grid 2 is loaded. Any error it raises is discarded by the
        ' Err.Clear before the goturuhakins reads.
        Listekalemleri()
        ' Column 5 text longer than 10 characters gets a space after its tenth character:
        ' "12345678901" becomes "1234567890 1".
        For i = 1 To MF.Rows - 1
            If Trim(MF.TextMatrix(i, 5)).Length > 10 Then
                sb.Clear()
                sb.Append(Trim(MF.TextMatrix(i, 5)))
                sb.Insert(10, " ", 1)
                MF.TextMatrix(i, 5) = sb.ToString()
            End If
        Next
        AxMSFlexGrid4.Clear()
        AxMSFlexGrid4.Rows = 525
        ' Thirteen columns hold six previous-hakediş columns and six current ones.
        AxMSFlexGrid4.Cols = 13
        k = ""
        m = "goturuhakins"
        m += (Val(comboBox1.Text) - 1).ToString
        ' Err is not cleared again before the second file, so an error in either goturuhakins read
        ' is still set at the check after them.
        Err.Clear()
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, FileAttribute.Normal) <> "" Then
            FileOpen(17, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            Do Until Err.Number <> 0 OrElse EOF(17)
                Input(17, k)
            Loop
            AxMSFlexGrid4.Col = 1
            AxMSFlexGrid4.Row = 1
            ' Previous data fills columns 1 to 6; the current file below fills columns 7 to 12 on
            ' the same rows.
            AxMSFlexGrid4.ColSel = 6
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid4.Clip = k
            FileClose(17)
        End If
        k = ""
        m = "goturuhakins"
        m += comboBox1.Text
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, FileAttribute.Normal) <> "" Then
            FileOpen(17, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & m, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
            Do Until Err.Number <> 0 OrElse EOF(17)
                Input(17, k)
            Loop
            AxMSFlexGrid4.Col = 7
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = 12
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            AxMSFlexGrid4.Clip = k
            FileClose(17)
        End If
        ' Errors from the goturuhakins reads also mark the data as unreadable.
        If Err.Number <> 0 Then dosyaHata = True
        ' Listekalemaktar runs after both goturuhakins files are in AxMSFlexGrid4.
        Listekalemaktar()
        ' Topunun(8) restores this view's scroll position.
        If Topunun(8) > 0 Then
            MF.TopRow = Topunun(8)
        Else
            MF.TopRow = 1
        End If
        ' On a failed read the message is shown and the button stays enabled, so the user can
        ' rebuild the list. It is disabled only when every read succeeded.
        If dosyaHata Then
            MsgBox("Liste dosyası okunamadı.")
        Else
            Insaatliste.Enabled = False
            Insaatliste.BackColor = Drawing.Color.LightGray
        End If
        MF.Visible = True
    End Sub

End Class
