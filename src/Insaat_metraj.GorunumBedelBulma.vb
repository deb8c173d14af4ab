' Handles the form's menu clicks. Two handlers record the pricing method by copying a 50-record,
' 200-byte random-access file with record 17 replaced, swapping the copy in, and relabelling
' column 8 of AxMSFlexGrid1. The show/hide handlers do not remove cells; they repaint cell text
' colours. Font, colour, layout and percentage handlers choose what to do from which page buttons
' are disabled. GeneleOranlaMenu_Click saves and checks state flags, loads purins.met and
' ihalins.met into the helper grids AxMSFlexGrid2 and AxMSFlexGrid4, merges them into
' AxMSFlexGrid1, and calls Hesapihal.
Partial Public Class Insaat_metraj
    Inherits System.Windows.Forms.Form

#Region "menulerden cağrılanlar"
    Private Sub Goturubedelmenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Goturubedelmenu.Click
        Try
            ' The bagyokdevam result of Agbag is not checked here, so the file rewrite below runs
            ' whatever the connection check returns.
            If bilgisayar_sec = "KULLANICI" Then Agbag()    ' bagyokdevam = True de 2 ye bakıyor
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False

            ' File 23 is the source and file 24 is a fresh copy. Both use 200-byte records, so
            ' record n lives at the same offset in each file.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met",
                           OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met",
                           OpenMode.Random, OpenAccess.ReadWrite, , 200)
            ' Exactly 50 records are written to the copy, however many the source holds.
            kayitno = 1
            Do Until kayitno > 50
                ' Reset to a single space so that after EOF(23) the remaining records are written
                ' blank instead of repeating the last text read.
                Karsilasma = " "
                If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)    '200 karakter ediyor
                ' Record 17 is the only slot changed; it receives the method label, and every
                ' other record is copied unchanged.
                If kayitno = 17 Then
                    FilePut(24, "götürü bedel", kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop
            ' Both handles must be closed before Kill and Rename. A failure before Kill leaves the
            ' original icsonins.met untouched.
            FileClose(23)
            FileClose(24)
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" &
                     DosyaAdlari & "\" & isinadi & "\icsonins.met")
            ' Column 8 holds the method only on the summary page; other pages keep their own values.
            If Metrajicmali.Enabled Then Exit Sub
            ' If any row already shows "Götürü Bedel", the grid is assumed to be set and the jump
            ' skips relabelling.
            For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                If AxMSFlexGrid1.TextMatrix(i, 8) = "Götürü Bedel" Then
                    GoTo sonraki1
                End If
            Next
            'yukarıdakai goturubedel satırı yok ise
            For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                ' Only non-blank cells are relabelled, so empty rows stay empty.
                If Trim(AxMSFlexGrid1.TextMatrix(i, 8)) <> "" Then AxMSFlexGrid1.TextMatrix(i, 8) = "Götürü Bedel"
            Next
sonraki1:
        Catch
            ' Any failure in the Try block lands here, including in Agbag, FileGet, Kill or
            ' Rename. The handles are closed before the message.
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub
    ''' <summary>
    ''' Same sequence as Goturubedelmenu_Click. Record 17 gets "birim fiyat teklif" and column 8
    ''' gets "Birim Fiyat Teklif".
    ''' </summary>
    Private Sub Birimfiyatteklifmenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Birimfiyatteklifmenu.Click
        Try

            If bilgisayar_sec = "KULLANICI" Then Agbag()    ' bagyokdevam = True de 2 ye bakıyor

            Birimfiyatteklifmenu.Checked = True
            Goturubedelmenu.Checked = False

            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met",
                           OpenMode.Random, OpenAccess.ReadWrite, , 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met",
                           OpenMode.Random, OpenAccess.ReadWrite, , 200)
            kayitno = 1
            Do Until kayitno > 50
                Karsilasma = " "
                If Not EOF(23) Then FileGet(23, Karsilasma, kayitno)    '200 karakter ediyor
                If kayitno = 17 Then
                    ' Overwrites whatever method label record 17 held before.
                    FilePut(24, "birim fiyat teklif", kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop
            FileClose(23)
            FileClose(24)
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins.met")
            Rename(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\icsonins1.met", galrotiadosyayolu & "\Galrotia Dosyalar\" &
                     DosyaAdlari & "\" & isinadi & "\icsonins.met")
            ' Column 8 holds the method only on the summary page; other pages keep their own values.
            If Metrajicmali.Enabled Then Exit Sub
            For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                ' Exits early when at least one row already carries this label.
                If AxMSFlexGrid1.TextMatrix(i, 8) = "Birim Fiyat Teklif" Then
                    GoTo sonraki1
                End If
            Next
            'yukarıdakai birim fiyat teklif satırı yok ise
            'aşağıdaki ile görüntüye birim fiyat yazıyor
            For i As Integer = 1 To AxMSFlexGrid1.Rows - 1
                If Trim(AxMSFlexGrid1.TextMatrix(i, 8)) <> "" Then AxMSFlexGrid1.TextMatrix(i, 8) = "Birim Fiyat Teklif"
            Next
sonraki1:
        Catch
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides one text column by recolouring each cell in it. Column 1 is used when
    ''' Tarifler is disabled, otherwise column 2.
    ''' </summary>
    Private Sub PozNGizleMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PozNGizleMenu.Click
        ' A failing grid call is skipped and the loop keeps going.
        On Error Resume Next
        With AxMSFlexGrid1
            If Not (PozNGizleMenu.Checked) Then
                If Tarifler.Enabled = False Then .Col = 1 Else .Col = 2     ' Tarifler
                If Tarifler.Enabled = False Then .ColSel = 1 Else .ColSel = 2
                For i = 1 To .Rows - 1      'yukarıdaki 0 ise
                    ' When Mahal3 is disabled, row 1 is left with its current colour.
                    If Mahal3.Enabled = False And i = 1 Then
                    Else
                        .Row = i
                        .RowSel = i
                        ' Row, RowSel, Col and ColSel are set to the same cell first, so only cell
                        ' (i, column) takes the grid's normal ForeColor.
                        .CellForeColor = .ForeColor
                    End If
                Next i
            Else
                If Tarifler.Enabled = False Then     ' Tarifler
                    .Col = 1
                    .ColSel = 1
                    ' Step 2 touches only odd rows 1, 3, 5 and so on. Even rows keep their colour.
                    For i = 1 To .Rows - 1 Step 2
                        .Row = i
                        .RowSel = i
                        .CellForeColor = .BackColorFixed
                    Next i
                Else
                    .Col = 2
                    .ColSel = 2
                    For i = 1 To .Rows - 1      'yukarıdaki 0 ise
                        If Mahal3.Enabled = False And i = 1 Then
                        Else
                            .Row = i
                            .RowSel = i
                            ' Text takes BackColorFixed when Mahal3 is disabled, otherwise the
                            ' grid's BackColor.
                            If Mahal3.Enabled = False Then .CellForeColor = .BackColorFixed Else .CellForeColor = .BackColor
                        End If
                    Next i
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds the caption from asisinadi each time. When the item is unchecked, the ratio sem(0)
    ''' / tem * 100 is appended; for example, 250000 and 1000000 give 25.
    ''' </summary>
    Private Sub GenelOrangizMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GenelOrangizMenu.Click
        On Error Resume Next
        If Not (GenelOrangizMenu.Checked) Then
            TextBox1.Text = ""
            TextBox1.Text = asisinadi
            TextBox1.Text &= "/inşaat pursantajı "           'isinadı kontrol edilerek " /" koyuluyor
            TextBox1.Text &= " /inşaat imalatları yüzdesi= "
            TextBox1.Text &= (sem(0) / tem * 100).ToString
        Else
            TextBox1.Text = ""
            TextBox1.Text = asisinadi
            TextBox1.Text &= "/inşaat pursantajı "
        End If
    End Sub
    ''' <summary>
    ''' Toggles column 5 by recolouring it, only for rows whose column 2 is non-blank. It also
    ''' writes or clears the total label and value on row yuzdesat.
    ''' </summary>
    Private Sub PozOranlarigizMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PozOranlarigizMenu.Click
        On Error Resume Next
        With AxMSFlexGrid1
            If Not (PozOranlarigizMenu.Checked) Then
                .Col = 5
                .ColSel = 5
                For i = 1 To .Rows - 1        'yukarıdaki 0 ise
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        .Row = i
                        .RowSel = i
                        .CellForeColor = .ForeColor
                    End If
                Next i
                .TextMatrix(yuzdesat, 3) = "                               GENEL TOPLAM="
                If GruplaraOranMenu.Checked Then
                    ' Group basis. Column 7 of AxMSFlexGrid4 on the total row is divided by
                    ' sem(0); for example, 50000 / 200000 * 100 = 25.
                    .TextMatrix(yuzdesat, 5) = AxMSFlexGrid4.TextMatrix(yuzdesat, 7) / sem(0) * 100
                ElseIf GeneleOranMenu.Checked Then
                    ' General basis uses tem as divisor. If neither option is checked, column 5 of
                    ' that row keeps its previous text.
                    .TextMatrix(yuzdesat, 5) = AxMSFlexGrid4.TextMatrix(yuzdesat, 7) / tem * 100
                End If
            Else
                .Col = 5
                .ColSel = 5
                For i = 1 To .Rows - 1        'yukarıdaki 0 ise
                    If Trim(.TextMatrix(i, 2)) <> "" Then
                        .Row = i
                        .RowSel = i
                        ' Painting in BackColor matches the cell background; the values stay in
                        ' the cells.
                        .CellForeColor = .BackColor
                    End If
                Next i
                .TextMatrix(yuzdesat, 3) = ""
                .TextMatrix(yuzdesat, 5) = ""
                .TextMatrix(yuzdesat, 5) = ""
            End If
        End With
    End Sub
    ''' <summary>
    ''' Opens the font dialog preset with the saved font. An accepted font is saved and applied to
    ''' the text boxes and the grid, and row layout is redone if the size changed.
    ''' </summary>
    Private Sub YaziTipleriMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YaziTipleriMenu.Click
        On Error Resume Next

        FontDialog1.Font = My.Settings.fonttipi
        Dim yazibuyuk As Boolean
        If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Fonts above 11.3 points are dropped silently; for example, 12 pt exits before
            ' anything is saved or applied.
            If FontDialog1.Font.Size > 11.3 Then Exit Sub
            My.Settings.fonttipi = FontDialog1.Font
            My.Settings.Save()
            Text1_yazibuyuk(TextBox1, False)
            TextBox5.Font = FontDialog1.Font 'varsayılan fonttan sonra gelecek
            TextBox2.Font = FontDialog1.Font
            ' The comparison uses the grid's old font because the grid font is assigned on the
            ' next line. Only a size change triggers relayout.
            If TextBox5.Font.Size <> AxMSFlexGrid1.Font.Size Then yazibuyuk = True
            AxMSFlexGrid1.Font = TextBox5.Font

            If yazibuyuk = True Then
                ' The first matching branch wins, so a page listed earlier takes precedence if
                ' several buttons are disabled.
                If Metraj.Enabled = False Or Metrajform.Enabled = False Or Ekmetraj1.Enabled = False Or Ekmetraj2.Enabled = False Or Demirmetraj.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 11)
                    Saydirmetkes(Me, AxMSFlexGrid1, TextBox2)
                ElseIf Mukayeseli.Enabled = False Or Birimfiyatmukayeseli.Enabled = False Then
                    ' Font size 10 or less gives row height 500; a larger font gives 600.
                    If TextBox5.Font.Size <= 10 Then
                        For kze = 1 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For kze = 1 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 600
                        Next
                    End If
                ElseIf Metrajicmali.Enabled = False Or Metrajicmalbir.Enabled = False Or Goturubedelicmal.Enabled = False Or Teklificmal.Enabled = False Or Pursantaj.Enabled = False Then
                    Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
                ElseIf Mahal3.Enabled = False Then
                    If TextBox5.Font.Size <= 10 Then
                        ' Starts at row 2, so row 1 keeps its height on this page.
                        For kze = 2 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 500
                        Next
                    ElseIf TextBox5.Font.Size > 10 Then
                        For kze = 2 To AxMSFlexGrid1.Rows - 1
                            AxMSFlexGrid1.RowHeight(kze) = 600
                        Next
                    End If
                ElseIf Mahal1.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 3)
                    ' Each Hep_sec and Sonbuyukkes pair gets its own column numbers; Mahal1 uses 3
                    ' with {2, 3}.
                    Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 3})      'mahal.enabled gibi
                ElseIf Mahal2.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 4)
                    Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {3, 4})
                ElseIf Tarifler.Enabled = False Then
                    Hep_sec(AxMSFlexGrid1, 2)
                    Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, New Integer() {2, 2})
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The chosen colour is saved and applied to three text boxes and to both normal and fixed grid
    ''' text.
    ''' </summary>
    Private Sub YaziRengiMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles YaziRengiMenu.Click

        On Error Resume Next

        ColorDialog1.Color = My.Settings.Colorrengi
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            My.Settings.Colorrengi = ColorDialog1.Color
            My.Settings.Save()
            TextBox1.ForeColor = ColorDialog1.Color
            TextBox5.ForeColor = ColorDialog1.Color
            TextBox2.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColor = ColorDialog1.Color
            AxMSFlexGrid1.ForeColorFixed = ColorDialog1.Color
        End If

    End Sub
    ''' <summary>
    ''' Opens the help window, brings it forward, moves the caret to character 13000 with no
    ''' selection, and scrolls it into view.
    ''' </summary>
    Private Sub IcindekilerMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles IcindekilerMenu.Click
        On Error Resume Next
        Galrotia_yardim.Show()
        Galrotia_yardim.Ekranacik()

        Galrotia_yardim.BringToFront()
        Galrotia_yardim.RichTextBox1.Select(13000, 0)
        Galrotia_yardim.RichTextBox1.ScrollToCaret()
    End Sub
    Private Sub HakkindaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HakkindaMenu.Click
        Yardimhakkinda()
    End Sub
    ''' <summary>
    ''' Builds the percentage and approximate-cost page from the saved summary and tender files,
    ''' then locks navigation.
    ''' </summary>
    Private Sub GeneleOranlaMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GeneleOranlaMenu.Click

        ' Sonkaydet runs first and may set geridonus. The flag is reset before exiting so the next
        ' click starts fresh.
        Sonkaydet()       'metrajın kaydedilmesi
        If geridonus = True Then geridonus = False : Exit Sub         ' Eğer ayarlardan geri dönülmüşse exit edilmesine yarıyor
        ' Pending measurement input blocks this page; Metrajicmali is highlighted aqua to point to
        ' the summary page.
        If kesifguncel Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton1, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        ' Eğer ihale bedeli bulunmuşsa
        If Mukayeseli.Visible = True Or Birimfiyatmukayeseli.Visible = True Then
            MsgBox("'MUKAYESELİ' de çalışıyorsunuz. İhale Bedeli bulunmuş zaten. ", vbOKOnly + vbInformation + vbDefaultButton1, "Bilgi")
            Exit Sub
        End If
        Dugme_Kullan()
        ' Unlike the method handlers, this stops when Agbag leaves bagyokdevam False.
        If bilgisayar_sec = "KULLANICI" Then
            Agbag()
            If bagyokdevam = False Then Exit Sub
        End If
        ' From here on, errors are skipped, including file reads and grid calls.
        On Error Resume Next
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 724
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 837
        Calismakitap.Left = 891
        Anasayfa.Left = 891
        ' The suffix is appended to the existing caption rather than replacing it.
        TextBox1.Text &= " /Tahmini Yaklaşık Maliyeti"
        With AxMSFlexGrid1
            .Clear()
            .Cols = 7
            ' 525 rows is the working capacity; the grid is trimmed to the filled rows later.
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                İMALATIN ADI"
            .TextMatrix(0, 4) = "TUTARI"
            .TextMatrix(0, 5) = "YÜZDESİNİ GİRİN"
            .TextMatrix(0, 6) = "Yaklaşık Maliyet"
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .RowHeight(0) = 500
            ' Width 10 makes column 0 practically invisible, so numbering starts in column 1.
            .ColWidth(0) = 10
            .ColWidth(1) = 450
            .ColAlignment(1) = 4           'ortala
            .ColWidth(2) = 1450
            .ColAlignment(2) = 4
            .ColWidth(3) = 4200
            .ColAlignment(3) = 1
            .ColWidth(4) = 1600
            .ColAlignment(4) = 4
            .ColWidth(5) = 1700
            .ColAlignment(5) = 4

            .ColWidth(6) = 1700
            .ColAlignment(6) = 4
            Dim yukleme_s1 As String = ""
            kze = 0
            Text1_yazibuyuk(TextBox1, False)
            yukleme_s1 = ""
            AxMSFlexGrid2.Clear()          ' metraj icmal dosyasını yükleyecek
            AxMSFlexGrid2.Rows = 525
            AxMSFlexGrid2.Cols = 9
            AxMSFlexGrid4.Clear()          ' pozlar eşitlendikten sonra oluşan sıralı dizi
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 9
            ' The file is loaded only if Dir finds it; otherwise AxMSFlexGrid2 stays empty.
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purins.met", FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(4, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\purins.met", OpenMode.Input, OpenAccess.Read, , -1)
                ' Each Input overwrites yukleme_s1, so only the last field read remains. The loop
                ' also stops on the first read error.
                Do Until EOF(4)
                    Input(4, yukleme_s1)
                    If Err.Number <> 0 Then Exit Do
                Loop
                AxMSFlexGrid2.Col = 0
                AxMSFlexGrid2.Row = 1
                AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
                AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
                ' Clip pastes tab- and carriage-return-delimited text into the selected block,
                ' starting at row 1, column 0. The text first passes through Sayi_Yazi.
                AxMSFlexGrid2.Clip = Sayi_Yazi(yukleme_s1)

                FileClose(4)
            End If
            ' metraj_sayfasının2 sutunu buraya aktarılıyor.
            Goturubirimyerles(AxMSFlexGrid4, AxMSFlexGrid2)
            ' Ends as the last row whose column 7 is non-blank. If the last amount sits in row 12,
            ' yuzdesat is 12 and the grid keeps rows 0 to 12.
            yuzdesat = 1
            For i = 1 To AxMSFlexGrid4.Rows - 1
                .TextMatrix(i, 1) = AxMSFlexGrid4.TextMatrix(i, 1)
                .TextMatrix(i, 2) = AxMSFlexGrid4.TextMatrix(i, 2)
                .TextMatrix(i, 3) = AxMSFlexGrid4.TextMatrix(i, 3)
                ' The amount comes from column 7 of the merged grid and goes into the TUTARI
                ' column.
                .TextMatrix(i, 4) = AxMSFlexGrid4.TextMatrix(i, 7)
                If Trim(AxMSFlexGrid4.TextMatrix(i, 7)) <> "" Then yuzdesat = i
            Next i
            ' Runs while all 525 rows still exist, before the trim on the next line.
            Man_sirakoyilk(Me, AxMSFlexGrid1, TextBox2)
            .Rows = yuzdesat + 1
            ' AxMSFlexGrid4 is reused with 7 columns to hold the tender file.
            AxMSFlexGrid4.Clear()
            AxMSFlexGrid4.Rows = 525
            AxMSFlexGrid4.Cols = 7
            yukleme_s1 = ""
            If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalins.met", FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(123, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\ihalins.met", OpenMode.Input, OpenAccess.Read, , -1)
                Do Until EOF(123)
                    Input(123, yukleme_s1)
                    If Err.Number <> 0 Then Exit Do
                Loop
                ' This paste starts at column 1, unlike purins.met, and the text is not passed
                ' through Sayi_Yazi.
                AxMSFlexGrid4.Col = 1
                AxMSFlexGrid4.Row = 1
                AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
                AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
                AxMSFlexGrid4.Clip = yukleme_s1
                FileClose(123)
            End If

            ' Fills AxMSFlexGrid1 from the tender data in AxMSFlexGrid4, with 5 and 0 as its extra
            ' arguments.
            Man_mahihal(AxMSFlexGrid1, AxMSFlexGrid4, 5, 0)
            .Visible = True
            .TopRow = 1
        End With
        ' Runs only after the grid holds amounts and tender data, since it reads AxMSFlexGrid1.
        Hesapihal(AxMSFlexGrid1)

        ' Once the page is built, this item and the page and poz navigation tools are disabled.
        GeneleOranlaMenu.Enabled = False
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
        WordBelgesineDonMenu.Enabled = False
    End Sub
#End Region

End Class
