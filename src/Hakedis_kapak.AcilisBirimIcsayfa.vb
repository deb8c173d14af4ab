' Loads saved settings for the selected job folder into module-level fields and two number combo
' boxes, and on request builds a summary grid from several saved text files. The Shown handler
' reads numbered records from icsonins.met and then sets cıkısyap, which lets the combo handlers
' start acting. Choosing a different number runs Sonkaydet before the new number is stored. The
' Birim_hakicsayfa button lays out AxMSFlexGrid1, fills AxMSFlexGrid2 and AxMSFlexGrid4 from files
' named after comboBox1's number, calls Hakbirimicsayfam, copies chosen AxMSFlexGrid3 cells into
' AxMSFlexGrid1 and then calls Hakbirimicsyhesap. Every close runs Sonkaydet and returns to
' Calisma_kitaplari.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When bilgisayar_sec is "KULLANICI", Agbag runs first, and a False bagyokdevam stops loading
    ''' entirely, so cıkısyap is not set by this call.
    ''' </summary>
    Private Sub Hakedis_kapak_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim str As String = ""
        ' From here a failing read or conversion skips only that statement, so a damaged record
        ' leaves its target field at its earlier value.
        On Error Resume Next
        ' kayitno is both the loop counter and the random-access record number, so resetting it
        ' makes the first pass read record 1.
        kayitno = 0
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' mukayeselimi is only ever set True here; a zero or negative result leaves its earlier
        ' value.
        If Gorsifirla() > 0 Then mukayeselimi = True
        ' Dir returns an empty string for a missing file, and an empty string compares equal to
        ' Nothing, so the read is skipped and both number combos stay empty.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met") <> Nothing Then
            ' Opened for random access with 200-byte records; every record is read in turn, but
            ' only the record numbers tested below are kept.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met", OpenMode.Random, OpenAccess.Read, OpenShare.Default, 200)
            Dim j, k As Byte
            Do While Not (EOF(23))
                kayitno = kayitno + 1
                FileGet(23, str, kayitno)
                If kayitno = 2 Then
                    semisye(0) = str
                ElseIf kayitno = 4 Then
                    semisye(1) = str
                ElseIf kayitno = 6 Then
                    ' Record 6 holds a count n: the combo gets items "1" to n and shows n, e.g.
                    ' "4" gives items 1 to 4 with 4 shown. hakno and hakno11 both start at n;
                    ' hakno later follows the selection while hakno11 stays the limit for the
                    ' KESİN test. Zero or non-numeric text leaves the combo empty.
                    If Val(str) > 0 Then
                        j = Val(str)
                        For k = 1 To j
                            ComboBox3.Items.Add(k.ToString)
                        Next
                        ComboBox3.Text = str
                        hakno = Val(str)
                        hakno11 = Val(str)
                    End If
                ElseIf kayitno = 8 Then
                    ' Only the exact strings ARA and KESİN are accepted; aramikesmi is set for
                    ' KESİN and is never cleared here.
                    If str = "ARA" Or str = "KESİN" Then
                        ComboBox4.Text = str
                        If str = "KESİN" Then aramikesmi = True
                    End If
                ElseIf kayitno = 12 Then
                    ' Same scheme as record 6 for the second pair: comboBox1 with haknobir and
                    ' hakno11bir.
                    If Val(str) > 0 Then
                        j = Val(str)
                        For k = 1 To j
                            comboBox1.Items.Add(k.ToString)
                        Next
                        comboBox1.Text = str
                        haknobir = Val(str)
                        hakno11bir = Val(str)
                    End If
                ElseIf kayitno = 14 Then
                    If str = "ARA" Or str = "KESİN" Then
                        comboBox2.Text = str
                        If str = "KESİN" Then aramikesmibir = True
                    End If
                ElseIf kayitno = 22 Then
                    ' Records 22–25 and 33–36 pass through Sayi_Yazi and are stored only when the
                    ' result is numeric, filling sem(0)–sem(3) and sem(4)–sem(7) for the sums
                    ' after the loop.
                    If IsNumeric(Sayi_Yazi(str)) Then sem(0) = Convert.ToDouble(Sayi_Yazi(str))
                ElseIf kayitno = 23 Then
                    If IsNumeric(Sayi_Yazi(str)) Then sem(1) = Convert.ToDouble(Sayi_Yazi(str))
                ElseIf kayitno = 24 Then
                    If IsNumeric(Sayi_Yazi(str)) Then sem(2) = Convert.ToDouble(Sayi_Yazi(str))
                ElseIf kayitno = 25 Then
                    If IsNumeric(Sayi_Yazi(str)) Then sem(3) = Convert.ToDouble(Sayi_Yazi(str))
                ElseIf kayitno = 27 Then
                    ' Records 27 and 32 become display strings with group separators and at most
                    ' two decimals, e.g. 1234567.456 gives 1,234,567.46 under a culture with comma
                    ' grouping and a dot decimal.
                    If Val(str) > 0 Then ilksozbed = Convert.ToDouble(str).ToString("###,###,##0.##")
                ElseIf kayitno = 32 Then
                    If Val(str) > 0 Then sonsozbed = Convert.ToDouble(str).ToString("###,###,##0.##")
                ElseIf kayitno = 33 Then
                    If IsNumeric(Sayi_Yazi(str)) Then sem(4) = Convert.ToDouble(Sayi_Yazi(str))
                ElseIf kayitno = 34 Then
                    If IsNumeric(Sayi_Yazi(str)) Then sem(5) = Convert.ToDouble(Sayi_Yazi(str))
                ElseIf kayitno = 35 Then
                    If IsNumeric(Sayi_Yazi(str)) Then sem(6) = Convert.ToDouble(Sayi_Yazi(str))
                ElseIf kayitno = 36 Then
                    If IsNumeric(Sayi_Yazi(str)) Then sem(7) = Convert.ToDouble(Sayi_Yazi(str))
                ElseIf kayitno = 39 Then
                    ' Records 39–41 are kept as raw text with no check.
                    isbaslama = str
                ElseIf kayitno = 40 Then
                    issure = str
                ElseIf kayitno = 41 Then
                    isbitim = str
                End If
            Loop
            FileClose(23)
        End If

        ' Each total adds four sem entries, e.g. 1000, 250, 0 and 50 give birimilksozbed 1300; an
        ' entry not read here keeps whatever sem already held.
        birimilksozbed = sem(0) + sem(1) + sem(2) + sem(3)
        birimsonsozbed = sem(4) + sem(5) + sem(6) + sem(7)

        ' Set only after loading, so the Text and item changes made while reading records are
        ' ignored by the combo handlers.
        cıkısyap = True
    End Sub

    ''' <summary>
    ''' Runs on every close, including those started by the two navigation buttons, so the save
    ''' comes before Calisma_kitaplari is shown.
    ''' </summary>
    Private Sub Hakedis_kapak_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        Sonkaydet()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub
    ''' <summary>
    ''' Me.Close raises Closed, which already shows Calisma_kitaplari and calls Klasorsecim; the two
    ''' lines after it then run again on the same form.
    ''' </summary>
    Private Sub Calis_Kitap_Click(sender As Object, e As EventArgs) Handles Calis_Kitap.Click
        Me.Close()
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub
    ''' <summary>
    ''' Closed shows Calisma_kitaplari first; it is then closed and Galrotia shown in its place.
    ''' </summary>
    Private Sub Ana_Sayfam_Click(sender As Object, e As EventArgs) Handles Ana_Sayfam.Click
        Me.Close()
        Calisma_kitaplari.Close()
        Galrotia.Show()
    End Sub

    ''' <summary>
    ''' Sets comboBox2 from the chosen number: with aramikesmibir False it is ARA; with it True, a
    ''' number below hakno11bir gives ARA and one at or above gives KESİN, e.g. with limit 5,
    ''' choosing 3 gives ARA and 5 gives KESİN.
    ''' </summary>
    Private Sub comboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboBox1.SelectedIndexChanged
        On Error Resume Next
        If cıkısyap = True And comboBox1.Text <> "" Then
            If aramikesmibir = False Then
                comboBox2.Text = "ARA"
            Else
                If Val(comboBox1.Text) < hakno11bir Then
                    comboBox2.Text = "ARA"
                ElseIf aramikesmibir = True And Val(comboBox1.Text) >= hakno11bir Then
                    comboBox2.Text = "KESİN"
                End If
            End If
            ' Sonkaydet and Dugme_Kullan run while haknobir still holds the previous number, and
            ' the summary grid stays hidden until the page is rebuilt; storing the new number last
            ' means picking the same number again does nothing.
            If Val(comboBox1.Text) <> haknobir Then
                Sonkaydet()
                Dugme_Kullan()
                AxMSFlexGrid1.Visible = False
                haknobir = Val(comboBox1.Text)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same logic as comboBox1 for the other pair, using aramikesmi, hakno11 and hakno with
    ''' ComboBox4.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        On Error Resume Next
        If cıkısyap = True And ComboBox3.Text <> "" Then
            If aramikesmi = False Then
                ComboBox4.Text = "ARA"
            Else
                If Val(ComboBox3.Text) < hakno11 Then
                    ComboBox4.Text = "ARA"
                ElseIf aramikesmi = True And Val(ComboBox3.Text) >= hakno11 Then
                    ComboBox4.Text = "KESİN"
                End If
            End If
            If Val(ComboBox3.Text) <> hakno Then
                Sonkaydet()
                Dugme_Kullan()
                AxMSFlexGrid1.Visible = False
                hakno = Val(ComboBox3.Text)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Replacing the typed character with a null char discards each keystroke, so ARA or KESİN can
    ''' come only from code or the list.
    ''' </summary>
    Private Sub comboBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles comboBox2.KeyPress
        e.KeyChar = Nothing
    End Sub
    Private Sub ComboBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox4.KeyPress
        e.KeyChar = Nothing
    End Sub
    ''' <summary>
    ''' Runs the same connection check as Shown before anything is saved or changed.
    ''' </summary>
    Private Sub Birim_hakicsayfa_Click(sender As Object, e As EventArgs) Handles Birim_hakicsayfa.Click
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        Sonkaydet()
        Dugme_Kullan()
        ' The undo and redo buffers become two-element arrays and both counters are set to -1,
        ' dropping the history of the previous page.
        Geri_Al_Yazi = New String(1) {}
        Geri_Al_Row = New Integer(1) {}
        Geri_Al_Col = New Integer(1) {}
        Al_Row = New Integer(1) {}
        Al_Col = New Integer(1) {}
        Top_R = New Integer(1) {}
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        Dim i As Integer, k, g As Byte
        On Error Resume Next

        ' Widens the form and moves the side panels and buttons to make room for the grid.
        Me.Width = 1060
        panel1.Left = 827
        Panel2.Left = 827
        Panel3.Left = 827
        Calis_Kitap.Left = 875
        Ana_Sayfam.Left = 875

        ' Appended to textBox1's current text rather than replacing it, with the current comboBox1
        ' and comboBox2 values.
        textBox1.Text += " /işine ait " & comboBox1.Text & " ve " & comboBox2.Text & " hakediş icmali (Birim Fiyat Teklif)"
        Text1_yazibuyuk(textBox1, True)

        ' Fixed layout of 22 rows and 6 columns, with row 0 and column 0 fixed.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 6
            .Rows = 22
            .FixedRows = 1
            .FixedCols = 1
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765

            .GridLines = MSFlexGridLib.GridLineSettings.flexGridFlat
            .GridLinesFixed = MSFlexGridLib.GridLineSettings.flexGridFlat
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictRows
            .set_TextMatrix(0, 1, "SN")
            .set_TextMatrix(0, 2, "İŞİN CİNSİ")
            .set_TextMatrix(0, 3, "İŞ TUTARI (a)")
            .set_TextMatrix(0, 4, "FİYAT FARKI TUTARI (b)")
            .set_TextMatrix(0, 5, "TOPLAM (a+b)")
            .set_TextMatrix(1, 1, "1")
            .set_TextMatrix(1, 2, "İNŞAAT İŞLERİ=")
            .set_TextMatrix(2, 1, "2")
            .set_TextMatrix(2, 2, "TESİSAT İŞLERİ=")
            .set_TextMatrix(3, 1, "3")
            .set_TextMatrix(3, 2, "ELEKTRİK İŞLERİ=")
            .set_TextMatrix(4, 1, "4")
            .set_TextMatrix(4, 2, "TEFRİŞ İŞLERİ=")
            .set_TextMatrix(5, 1, "5")
            .set_TextMatrix(5, 2, "NAKLİYELER=")
            .set_TextMatrix(6, 1, "6")
            .set_TextMatrix(6, 2, "IHZARAT=")
            ' Column 0 is set only 10 units wide below, so these markers stay in the grid but are
            ' effectively hidden; rows 14–17 and 19–21 get none.
            .set_TextMatrix(1, 0, "4")
            .set_TextMatrix(2, 0, "4")
            .set_TextMatrix(3, 0, "4")
            .set_TextMatrix(4, 0, "4")
            .set_TextMatrix(5, 0, "4")
            .set_TextMatrix(6, 0, "4")
            .set_TextMatrix(7, 0, "1")
            .set_TextMatrix(8, 0, "1")
            .set_TextMatrix(9, 0, "1")
            .set_TextMatrix(10, 0, "1")
            .set_TextMatrix(11, 0, "1")
            .set_TextMatrix(12, 0, "1")
            .set_TextMatrix(13, 0, "1")
            .set_TextMatrix(14, 1, "A")
            .set_TextMatrix(14, 2, "Toplam=")

            .set_TextMatrix(18, 0, "2")
            .set_TextMatrix(19, 1, "B")
            .set_TextMatrix(21, 1, "C")

            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            ' Rows 15, 16 and 20 get the same text in columns 1–5, and rows 17, 18, 19 and 21 in
            ' columns 2–4, so with MergeRow set below each run of equal cells can show as one wide
            ' cell.
            For g = 1 To .Cols - 1
                .set_TextMatrix(15, g, "  ")
                .set_TextMatrix(16, g, "Hakediş İçeriğinden Yapılan Kesintiler                                                                    ")
                .set_TextMatrix(20, g, "  ")
                If g > 1 And g < 5 Then
                    .set_TextMatrix(17, g, "Revize Fiyat Kesintisi=           ")
                    .set_TextMatrix(18, g, "Hakedişten Yapılan Kesinti=")
                    .set_TextMatrix(19, g, "Toplam Kesinti Tutarı=            ")
                    .set_TextMatrix(21, g, "Toplam Hakediş Tutarı: (A - B)=")
                End If
            Next
            .set_MergeRow(15, True)
            .set_MergeRow(16, True)
            .set_MergeRow(17, True)
            .set_MergeRow(18, True)
            .set_MergeRow(19, True)
            .set_MergeRow(20, True)
            .set_MergeRow(21, True)

            ' Heights and widths are in twips; alignment 4 centers text horizontally and
            ' vertically.
            .RowHeightMin = 600
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 600)
            .set_ColWidth(2, 3520)
            .set_ColWidth(3, 2330)
            .set_ColWidth(4, 2330)
            .set_ColWidth(5, 2330)

            .set_ColAlignment(1, 4)
            .set_ColAlignment(2, 4)
            .set_ColAlignment(3, 4)
            .set_ColAlignment(4, 4)
            .set_ColAlignment(5, 4)

            For i = 0 To .Rows - 1
                .set_RowHeight(i, 600)
            Next
        End With

        ' A 1700-row holding grid: four saved files are pasted into row blocks starting at 1, 525,
        ' 1050 and 1575, each file named by its prefix plus comboBox1's number, e.g.
        ' "tesisatbirimicmal3".
        With AxMSFlexGrid2
            .Clear()
            .Rows = 1700
            .Cols = 12
            Dim str0 As String = ""
            Dim str As String = "insaatbirimicmal"
            str += comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, FileAttribute.Normal) <> Nothing Then
                FileOpen(101, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, OpenMode.Input, OpenAccess.Read, , -1)
                ' Each Input call overwrites str0, so Clip receives the last item read; selecting
                ' from the start cell to the last row and column lets Clip spread tab- and
                ' line-separated text from that corner. A missing file leaves its block empty
                ' after Clear.
                Do While Not (EOF(101))
                    Input(101, str0)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = str0
                FileClose(101)
            End If

            str0 = ""
            str = "tesisatbirimicmal"
            str += comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, FileAttribute.Normal) <> Nothing Then
                FileOpen(102, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not (EOF(102))
                    Input(102, str0)
                Loop
                .Col = 1
                .Row = 525
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = str0
                FileClose(102)
            End If

            str0 = ""
            str = "elektrikbirimicmal"
            str += comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, FileAttribute.Normal) <> Nothing Then
                FileOpen(103, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not (EOF(103))
                    Input(103, str0)
                Loop
                .Col = 1
                .Row = 1050
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = str0
                FileClose(103)
            End If

            str0 = ""
            str = "tefrisbirimicmal"
            str += comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, FileAttribute.Normal) <> Nothing Then
                FileOpen(104, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not (EOF(104))
                    Input(104, str0)
                Loop
                .Col = 1
                .Row = 1575
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = str0
                FileClose(104)
            End If
        End With


        ' Same loading scheme with 3301 rows and 13 columns, blocks starting at rows 1, 525 and
        ' 2776.
        With AxMSFlexGrid4
            .Clear()
            .Rows = 3301
            .Cols = 13
            Dim str0 As String = ""
            Dim str As String = "ihzarat"
            str += comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, FileAttribute.Normal) <> Nothing Then
                FileOpen(99, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not (EOF(99))
                    Input(99, str0)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = str0
                FileClose(99)
            End If
            str0 = ""
            str = "nakliye"
            str += comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, FileAttribute.Normal) <> Nothing Then
                FileOpen(100, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not (EOF(100))
                    Input(100, str0)
                Loop
                .Col = 1
                .Row = 525
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = str0
                FileClose(100)
            End If
            str0 = ""
            str = "revizefiyat"
            str += comboBox1.Text
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, FileAttribute.Normal) <> Nothing Then
                FileOpen(28, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & str, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not (EOF(28))
                    Input(28, str0)
                Loop
                .Col = 1
                .Row = 2776
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = str0
                FileClose(28)
            End If
        End With

        ' Called only after AxMSFlexGrid2 and AxMSFlexGrid4 are filled, and before AxMSFlexGrid3
        ' is reloaded and read.
        Hakbirimicsayfam()

        ' Sized like AxMSFlexGrid1 and filled from birimicsayfa plus comboBox1's number, then used
        ' here only as a source of cells.
        With AxMSFlexGrid3
            .Clear()
            .Cols = 6
            .Rows = 22
            Dim str0 As String = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimicsayfa" & comboBox1.Text, FileAttribute.Normal) <> Nothing Then
                FileOpen(47, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\birimicsayfa" & comboBox1.Text, OpenMode.Input, OpenAccess.Read, , -1)
                Do While Not (EOF(47))
                    Input(47, str0)
                Loop
                .Col = 1
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = str0
                FileClose(47)
            End If

            ' For rows 1–13 column 4 is copied; for rows 7–13 columns 1–4 then all receive
            ' AxMSFlexGrid3's column 1, replacing the column 4 value just copied.
            For i = 1 To 13
                AxMSFlexGrid1.set_TextMatrix(i, 4, .get_TextMatrix(i, 4))
                If i > 6 Then
                    For k = 1 To 4
                        AxMSFlexGrid1.set_TextMatrix(i, k, .get_TextMatrix(i, 1))
                    Next
                End If
            Next
            ' Columns 2–4 of row 18 replace the label text only when AxMSFlexGrid3's cell (18,2)
            ' is non-blank; column 5 is copied in every case.
            For k = 2 To 4
                If Trim(.get_TextMatrix(18, 2)) <> "" Then
                    AxMSFlexGrid1.set_TextMatrix(18, k, .get_TextMatrix(18, k))
                End If
            Next
            AxMSFlexGrid1.set_TextMatrix(18, 5, .get_TextMatrix(18, 5))
        End With

        ' Runs only after every copied cell is in place in AxMSFlexGrid1.
        Hakbirimicsyhesap()

        ' The grid is shown again and the button disabled, so the page is not rebuilt until
        ' something enables the button again.
        AxMSFlexGrid1.Visible = True
        Birim_hakicsayfa.Enabled = False
        Birim_hakicsayfa.BackColor = Color.LightGray

    End Sub
End Class
