' Builds two read-only pages on the form's main grid, each from `.met` files in the job folder
' under `galrotiadosyayolu`. `Tarifler_Click` shows poz descriptions. It pastes the quantity and
' description files into the scratch grid `AxMSFlexGrid2`, passes both grids to `Tarif_duzelt`,
' then fills still-empty descriptions from two SQLite tables. `Mukayeseli_Click` shows a 12-column
' comparison. It places `purtes.met` through `AxMSFlexGrid4` and `Goturubirimyerles`, then merges
' or appends the "Götürü Bedel" rows of `purtesmuk.met` as second quantities before calling
' `Mukayesehesap`. Both handlers follow the same order: `Sonkaydet`, then the `geridonus` and
' `kesifguncel` checks, then `Dugme_Kullan` and the optional `Agbag` connection check, and only
' then the rebuild.
Imports System.Math
Imports System.Management
Imports System.Data.SQLite

Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    Private Sub Tarifler_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tarifler.Click
        Dim a As Integer
        ' `Sonkaydet` runs before anything else; when it leaves `geridonus` set, the flag is
        ' cleared and the click ends with the current page untouched.
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If

        ' While `kesifguncel` is set the page is refused, and the `Metrajicmali` button is
        ' coloured Aqua so the user can find the page the message names.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        ' Both statements after `Then` belong to the single-line `If`, so `bagyokdevam` is only
        ' checked when `bilgisayar_sec` is "KULLANICI".
        If bilgisayar_sec = "KULLANICI" Then Call Agbag() : If bagyokdevam = False Then Exit Sub

        ' The undo and redo buffers shrink to two elements and both counters go to -1, so no step
        ' recorded on another page can be undone or redone here.
        ReDim Geri_Al_Yazi(1)
        ReDim Geri_Al_Row(1)
        ReDim Geri_Al_Col(1)
        ReDim Al_Row(1)
        ReDim Al_Col(1)
        ReDim Top_R(1)
        Geri_Al_Sayac = -1
        ileri_Sayac = -1

        ' During the layout steps, any runtime error skips to the next statement. Errors while
        ' loading the descriptions are reported to the user and stop the page.
        On Error Resume Next
        Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        Panel3.Left = 828
        Panel4.Left = 723
        Panel5.Left = 828
        TreeView1.Left = 291
        label1.Left = 848
        Calismakitap.Left = 888
        Anasayfa.Left = 888
        Verial.Enabled = True

        textBox1.Text &= " /" & "tesisat" & " Poz Tarifleri"
        Text1_yazibuyuk(textBox1, False)
        ' Column 0 is 10 twips wide and effectively hidden; the loop further down reads the grid
        ' in row pairs, with the poz number in column 1 of odd rows and the description in column
        ' 2 of the row below.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 3
            .Rows = 1020
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 765
            .FixedRows = 1
            .FixedCols = 1
            .RowHeightMin = 500
            .set_TextMatrix(0, 1, "POZ NO")
            .set_TextMatrix(0, 2, "                                                POZ ADI VE TARİFLERİ")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .set_RowHeight(0, 400)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 1450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 9650)
            .set_ColAlignment(2, 1)
        End With

        ' `AxMSFlexGrid2` is a six-column scratch grid: columns 0 to 3 take the quantity file and
        ' columns 4 and 5 take the description file.
        AxMSFlexGrid2.Clear()
        AxMSFlexGrid2.Rows = 1020
        AxMSFlexGrid2.Cols = 6

        On Error GoTo Tarif_Hata
        Dim buffer As String = ""
        Dim buffertarif, bufferpur As String
        ' Only when the comparison button is visible are the `muk` variants used, and each one
        ' falls back to the plain file on its own if it does not exist.
        If Mukayeseli.Visible = True Then
            If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & "tariftesmuk.met", FileAttribute.Normal) <> "" Then
                buffertarif = "tariftesmuk.met"
            Else
                buffertarif = "tariftes.met"
            End If
            If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & "purtesmuk.met", FileAttribute.Normal) <> "" Then
                bufferpur = "purtesmuk.met"
            Else
                bufferpur = "purtes.met"
            End If
        Else
            buffertarif = "tariftes.met"
            bufferpur = "purtes.met"
        End If
        ' Each `Input` overwrites `buffer`, so after the loop it holds the last field read; that
        ' text is converted by `Sayi_Yazi` and pasted through `Clip` from row 1, column 0.
        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & bufferpur, FileAttribute.Normal) <> "" Then
            FileOpen(12, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & bufferpur, OpenMode.Input, OpenAccess.Read)
            Do Until EOF(12)
                Input(12, buffer)
            Loop
            AxMSFlexGrid2.Col = 0
            AxMSFlexGrid2.Row = 1
            ' `Cols - 3` is 3 here, so the selection spans columns 0 to 3 and rows 1 to 1019.
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 3
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = Sayi_Yazi(buffer)
            FileClose(12)
        End If
        Dim bufferr As String = ""
        If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & buffertarif, FileAttribute.Normal) <> "" Then
            FileOpen(14, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & buffertarif, OpenMode.Input, OpenAccess.Read)
            Do Until EOF(14)
                Input(14, bufferr)
            Loop
            ' `Cols - 1` is 5, so the description text lands in columns 4 and 5, unconverted by
            ' `Sayi_Yazi`.
            AxMSFlexGrid2.Col = 4
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = AxMSFlexGrid2.Rows - 1
            AxMSFlexGrid2.Clip = bufferr
            FileClose(14)
        End If 'tarif yükleme
        Tarif_duzelt(AxMSFlexGrid1, AxMSFlexGrid2)

        ' An already open connection is reused.
        If baglanti.State = ConnectionState.Closed Then
            baglanti.Open()
        End If
        ds.Clear()		 ' Tarifler Datadan yükleme --
        With AxMSFlexGrid1
            ' With `Step 2`, `a` visits 1, 3, 5 and so on; the `a < Rows - 2` test keeps `a + 1`
            ' inside the grid.
            For a = 1 To .Rows - 1 Step 2
                If a < .Rows - 2 Then
                    ' Only a pair with a poz number and an empty description row triggers a
                    ' lookup, so descriptions that came from the file are never replaced.
                    If Trim(.get_TextMatrix(a, 1)) <> "" And Trim(.get_TextMatrix(a + 1, 2)) = "" Then 'yenisi
                        table.Clear()
                        ' The trimmed poz number is the `LIKE` pattern, so any % or _ in it acts
                        ' as a wildcard. `UNION` drops identical pairs found in both tables. When
                        ' several rows remain, each one overwrites the same cell and the last row
                        ' wins.
                        adaptor.SelectCommand = New SQLiteCommand("SELECT Poz_No, Poz_Tarifi FROM Veribankasitesisat WHERE Poz_No Like @poz AND Poz_Tarifi <> '' UNION Select Poz_No, Poz_Tarifi FROM Veribankasitesisat2 WHERE Poz_No Like @poz AND Poz_Tarifi <> ''", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@poz", Trim(.get_TextMatrix(a, 1)))
                        adaptor.Fill(table)
                        For Each row As DataRow In table.Rows
                            .set_TextMatrix(a + 1, 2, row("Poz_Tarifi").ToString)
                        Next row
                    End If
                End If
            Next a
        End With
        ' The connection is closed after the lookups even when it was already open before this
        ' handler ran.
        baglanti.Close()
        ' From here on, errors are skipped again instead of reaching `Tarif_Hata`, so a display
        ' step cannot trigger the load-failure message.
        On Error Resume Next

        ' Yüklenen tarifleri maksimum yüksekliğe kadar artırma----
        For kze = 1 To AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.set_RowHeight(kze, 500)
        Next

        Sonbuyuk(Me, AxMSFlexGrid1, TextBox2, {2, 2})
        AxMSFlexGrid1.Visible = True
        ' `Topunun(9)` keeps the scroll position of this page; the comparison page uses
        ' `Topunun(10)`.
        If Topunun(9) > 0 Then AxMSFlexGrid1.TopRow = Topunun(9) Else AxMSFlexGrid1.TopRow = 1
        ' Poz numbers are hidden by painting them in the fixed back colour. The extra `kze += 1`
        ' plus the `Next` step visits rows 1, 3, 5 and so on, which are exactly the poz rows.
        If PozNGizleMenu.Checked = True Then
            AxMSFlexGrid1.Col = 1
            AxMSFlexGrid1.ColSel = 1
            For kze = 1 To AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Row = kze
                AxMSFlexGrid1.RowSel = kze
                AxMSFlexGrid1.CellForeColor = AxMSFlexGrid1.BackColorFixed
                kze += 1
            Next kze
        End If
        ' The page's own button is disabled so the page is not rebuilt while it is shown, and the
        ' page-navigation and add-poz tools are switched off for this view.
        Tarifler.Enabled = False
        Tarifler.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Exit Sub
' The handler closes file numbers 12 and 14 and the connection, whichever of them was reached
' before the error.
Tarif_Hata:
        ' The page is not shown, so leaving it saves no partly loaded page over the files.
        MsgBox("Tarifler yüklenirken hata oluştu: " & Err.Description, MsgBoxStyle.Critical, "Uyarı")
        FileClose(12)
        FileClose(14)
        baglanti.Close()
    End Sub

    Private Sub Mukayeseli_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Mukayeseli.Click

        Dim sayac As Integer, sbuf As Integer, a As Integer
        Sonkaydet()
        If geridonus = True Then
            geridonus = False
            Exit Sub
        End If

        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. 'METRAJ İCMALİ' sayfasına giriş yaparak güncellemiş olacaksınız. ", MsgBoxStyle.Critical, "Uyarı")
            Metrajicmali.BackColor = Color.Aqua
            Exit Sub
        End If
        Dugme_Kullan()
        If bilgisayar_sec = "KULLANICI" Then Call Agbag() : If bagyokdevam = False Then Exit Sub

        ' This handler never switches to an error handler, so a failing file read or grid step is
        ' skipped silently until the end.
        On Error Resume Next
        Width = 1306
        panel1.Left = 1074
        panel2.Left = 1074
        Panel3.Left = 1074
        Panel4.Left = 969
        Panel5.Left = 1074
        TreeView1.Left = 537
        label1.Left = 1094
        Calismakitap.Left = 1134
        Anasayfa.Left = 1134

        textBox1.Text &= " /" & "tesisat" & " mukayeseli icmali(götürü bedel)"
        Text1_yazibuyuk(textBox1, False)

        ' Columns 4 and 7 hold the first quantity and amount, columns 8 and 9 the second, and
        ' columns 10 and 11 the difference.
        With AxMSFlexGrid1
            .Clear()
            .Cols = 12
            .Rows = 525
            .Height = Me.Height - 145
            .Left = 2
            .Top = 98
            .Width = 1070
            .FixedCols = 1
            .FixedRows = 1
            .set_TextMatrix(0, 1, "S.No")
            .set_TextMatrix(0, 2, "POZ NO")
            .set_TextMatrix(0, 3, "                  İŞİN TANIMI")
            .set_TextMatrix(0, 4, "1.MİKTAR")
            .set_TextMatrix(0, 5, "BİRİM")
            .set_TextMatrix(0, 6, "BİRİM FİYAT")
            .set_TextMatrix(0, 7, "1.TUTAR")
            .set_TextMatrix(0, 8, "2.MİKTAR")
            .set_TextMatrix(0, 9, "2.TUTAR")
            .set_TextMatrix(0, 10, "FARK MİK")
            .set_TextMatrix(0, 11, "FARK TUTAR")
            Fixed_yazibuyuk(AxMSFlexGrid1, 0)
            .RowHeightMin = 500
            .set_RowHeight(0, 400)
            .set_ColWidth(0, 10)
            .set_ColWidth(1, 450)
            .set_ColAlignment(1, 4)
            .set_ColWidth(2, 1400)
            .set_ColAlignment(2, 4)
            .set_ColWidth(3, 3050)
            .set_ColAlignment(3, 1)
            .set_ColWidth(4, 1430)
            .set_ColAlignment(4, 4)
            .set_ColWidth(5, 650)
            .set_ColAlignment(5, 4)
            .set_ColWidth(6, 1450)
            .set_ColAlignment(6, 4)
            .set_ColWidth(7, 1450)
            .set_ColAlignment(7, 4)
            .set_ColWidth(8, 1440)
            .set_ColAlignment(8, 4)
            .set_ColWidth(9, 1450)
            .set_ColAlignment(9, 4)
            .set_ColWidth(10, 1450)
            .set_ColAlignment(10, 4)
            .set_ColWidth(11, 1450)
            .set_ColAlignment(11, 4)
            ' Row height follows `TextBox5`'s font: 500 at size 10 or below, 600 above it.
            If TextBox5.Font.Size <= 10 Then                                ' Yüklenen tarifleri maksimum yüksekliğe kadar artırma
                For kze = 1 To AxMSFlexGrid1.Rows - 1
                    AxMSFlexGrid1.set_RowHeight(kze, 500)
                Next kze
            ElseIf TextBox5.Font.Size > 10 Then
                For kze = 1 To AxMSFlexGrid1.Rows - 1
                    AxMSFlexGrid1.set_RowHeight(kze, 600)
                Next kze
            End If

        End With
        '-----------------------------------2.Metraji Dizinden Yükleme ---------------------
        Dim buffer1 As String = ""
        ' Here `ColSel = Cols - 1` is 8, so all nine columns of `purtes.met` are pasted into the
        ' scratch grid.
        With AxMSFlexGrid4
            .Clear()
            .Rows = 525
            .Cols = 9
            If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & "purtes.met", FileAttribute.Normal) <> "" Then
                FileOpen(12, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & "purtes.met", OpenMode.Input, OpenAccess.Read)
                Do Until EOF(12)        ' Normal Metraji Dizinden Yükleme ---------------
                    Input(12, buffer1)
                Loop
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(buffer1)
                FileClose(12)
            End If
        End With
        '---------------------------------------------------------------------------------
        Goturubirimyerles(AxMSFlexGrid1, AxMSFlexGrid4)
        ' After `Goturubirimyerles` has used the first file, `Clear` empties the cells but keeps
        ' 525 rows and 9 columns for `purtesmuk.met`. If that file is missing, the grid stays
        ' empty and only the total row is added below.
        buffer1 = ""
        With AxMSFlexGrid4
            .Clear()
            If Dir(galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & "purtesmuk.met", FileAttribute.Normal) <> "" Then
                FileOpen(12, galrotiadosyayolu & "\" & "Galrotia Dosyalar" & "\" & Sifre_reg.DosyaAdlari & "\" & isinadi & "\" & "purtesmuk.met", OpenMode.Input, OpenAccess.Read)
                Do Until EOF(12)        ' Normal Metraji Dizinden Yükleme ---------------
                    Input(12, buffer1)
                Loop
                .Col = 0
                .Row = 1
                .ColSel = .Cols - 1
                .RowSel = .Rows - 1
                .Clip = Sayi_Yazi(buffer1)
                FileClose(12)
            End If
        End With
        ' `sbuf` keeps the last numeric S.No read from column 1 of the display grid at each row
        ' index the loop visits, and appended rows continue from it.
        For kze = 1 To AxMSFlexGrid4.Rows - 1
            If IsNumeric(AxMSFlexGrid1.get_TextMatrix(kze, 1)) Then sbuf = CInt(Val(AxMSFlexGrid1.get_TextMatrix(kze, 1)))
            ' A lump-sum row in the second file is matched to the first display row with the same
            ' trimmed poz number. Its quantity and amount go to columns 8 and 9, and its poz and
            ' marker are blanked so the append loop skips it.
            If AxMSFlexGrid4.get_TextMatrix(kze, 8) = "Götürü Bedel" Then
                With AxMSFlexGrid1
                    For a = 1 To .Rows - 1
                        If Trim(.get_TextMatrix(a, 2)) = Trim(AxMSFlexGrid4.get_TextMatrix(kze, 2)) Then
                            .set_TextMatrix(a, 8, AxMSFlexGrid4.get_TextMatrix(kze, 4))
                            .set_TextMatrix(a, 9, AxMSFlexGrid4.get_TextMatrix(kze, 7))
                            AxMSFlexGrid4.set_TextMatrix(kze, 1, "")
                            AxMSFlexGrid4.set_TextMatrix(kze, 2, "")
                            AxMSFlexGrid4.set_TextMatrix(kze, 8, "")
                            Exit For
                        End If
                    Next a
                End With
            End If
        Next kze
        With AxMSFlexGrid1
            ' This finds the last row with a unit price or amount; if no row has one, the loop
            ' runs out and leaves `sayac` at 0, so appending starts at row 1.
            For sayac = .Rows - 1 To 1 Step -1
                If Trim(.get_TextMatrix(sayac, 6)) <> "" Or Trim(.get_TextMatrix(sayac, 7)) <> "" Then
                    Exit For
                End If
            Next sayac
        End With

        ' Unmatched lump-sum rows are appended below that row. For example, if the last priced row
        ' is 40 and `sbuf` is 40, the first appended row is 41 with S.No 41, and its quantity and
        ' amount go only into the second-quantity columns 8 and 9.
        For kze = 1 To AxMSFlexGrid4.Rows - 1
            If AxMSFlexGrid4.get_TextMatrix(kze, 8) = "Götürü Bedel" Then
                sayac += 1
                sbuf += 1
                AxMSFlexGrid1.set_TextMatrix(sayac, 1, sbuf.ToString)
                AxMSFlexGrid1.set_TextMatrix(sayac, 2, AxMSFlexGrid4.get_TextMatrix(kze, 2))
                AxMSFlexGrid1.set_TextMatrix(sayac, 3, AxMSFlexGrid4.get_TextMatrix(kze, 3))
                AxMSFlexGrid1.set_TextMatrix(sayac, 8, AxMSFlexGrid4.get_TextMatrix(kze, 4))
                AxMSFlexGrid1.set_TextMatrix(sayac, 5, AxMSFlexGrid4.get_TextMatrix(kze, 5))
                AxMSFlexGrid1.set_TextMatrix(sayac, 6, AxMSFlexGrid4.get_TextMatrix(kze, 6))
                AxMSFlexGrid1.set_TextMatrix(sayac, 9, AxMSFlexGrid4.get_TextMatrix(kze, 7))
                AxMSFlexGrid4.set_TextMatrix(kze, 1, "")
                AxMSFlexGrid4.set_TextMatrix(kze, 2, "")
                AxMSFlexGrid4.set_TextMatrix(kze, 8, "")
            End If
        Next kze
        ' The row after the last used row gets "GENEL TOPLAM=" in columns 6, 8 and 10 before the
        ' grid is passed to `Mukayesehesap`.
        AxMSFlexGrid1.set_TextMatrix(sayac + 1, 6, "GENEL TOPLAM=")
        AxMSFlexGrid1.set_TextMatrix(sayac + 1, 8, "GENEL TOPLAM=")
        AxMSFlexGrid1.set_TextMatrix(sayac + 1, 10, "GENEL TOPLAM=")
        Mukayesehesap(AxMSFlexGrid1)
        AxMSFlexGrid1.Visible = True
        If Topunun(10) > 0 Then AxMSFlexGrid1.TopRow = Topunun(10) Else AxMSFlexGrid1.TopRow = 1
        ' Unlike the descriptions page, the comparison page also disables `Toolgerial` and
        ' `Toolilerigit` and leaves the undo buffers as they are.
        Mukayeseli.Enabled = False
        Mukayeseli.BackColor = Color.LightGray
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolpozekle.Enabled = False
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
    End Sub


End Class
