' Loads the electrical quantity sheet. It lays out the main grid, then uses the comparison flags
' and the selected number to pick one of two sets of three .met files. Two of those files are
' joined in AxMSFlexGrid2, and the third fills the POZ grid AxMSFlexGrid4. Each AxMSFlexGrid2 row
' whose POZ code is found in AxMSFlexGrid4 becomes a ComboBox3 entry, with rownok and rownokson
' holding that entry's first and last row. Finally the saved sheet for comboBox1's number, or the
' number before it, is pasted into AxMSFlexGrid1 and counted by Fonksiyonlar.Saydirmetraj. The
' field kze carries the last filled AxMSFlexGrid2 row from one step to the next, so the steps must
' keep this order.
Option Explicit On


Imports System.ComponentModel
Imports MSFlexGridLib



Partial Public Class Birimfiy_teklifhakedis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the electrical quantity button is pressed. It is also the only place in this code
    ''' that disables that button again, at the end.
    ''' </summary>
    Private Sub Elektrikmetraj_Click(sender As Object, e As EventArgs) Handles Elektrikmetraj.Click
        Sonkaydet()
        Dugme_Kullan()

        ' A "KULLANICI" machine must pass the Ag_baglanti check first; if bagyokdevam comes back
        ' False, nothing below runs and the grids keep their previous content.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then

            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then
                Exit Sub
            End If
        End If
        rownok = Nothing
        rownokson = Nothing
        ' Each ReDim starts over with 526 zero slots, so no row ranges from an earlier load stay
        ' behind for ComboBox3.
        ReDim rownok(525), rownokson(525)

        ' The undo and redo buffers are cut back to two slots, and both counters are set to -1, so
        ' earlier edits can't be undone or redone on the new sheet.
        ReDim Fonksiyonlar.Geri_Al_Yazi(1), Fonksiyonlar.Geri_Al_Row(1), Fonksiyonlar.Geri_Al_Col(1), Fonksiyonlar.Al_Row(1), Fonksiyonlar.Al_Col(1), Fonksiyonlar.Top_R(1)
        Fonksiyonlar.Geri_Al_Sayac = -1
        Fonksiyonlar.ileri_Sayac = -1
        ' From here on any runtime error skips to the next statement. A file that exists but can't
        ' be read is reported and ends the load before the sheet is marked open, so it is not saved
        ' over.
        On Error Resume Next
        Dim satir As Integer, sonsutun, luzunluk As Byte, okunandeger, okunandeger1, dosyaad, dosyaad1, dosyaad2 As String, sozbedel As Double
        Width = 1060
        panel1.Left = 827
        Panel2.Left = 723
        calis_kitap.Left = 829
        Ana_sayfaam.Left = 940

        '*****************     FLEXGRİD AYARLARI    *************************** 

        With AxMSFlexGrid1
            .Clear()
            ' Column 0 is a fixed column only 10 twips wide. Columns 1 to 12 carry the headers set
            ' below.
            .Cols = 13
            .Height = Height - 145
            .Left = 2
            .Top = 98
            .Width = 812
            .FixedRows = 1
            .FixedCols = 1
            .MergeCells = MergeCellsSettings.flexMergeNever
            .GridLines = GridLineSettings.flexGridFlat
            .GridLinesFixed = GridLineSettings.flexGridFlat

            .TextMatrix(0, 1) = "SN"
            .TextMatrix(0, 2) = "POZ NO"
            .TextMatrix(0, 3) = "                   İMALATIN ADI"
            .TextMatrix(0, 4) = "AD."
            .TextMatrix(0, 5) = "BEN"
            .TextMatrix(0, 6) = "EN"
            .TextMatrix(0, 7) = "BOY"
            .TextMatrix(0, 8) = "YÜK"
            .TextMatrix(0, 9) = "MİNHA"
            .TextMatrix(0, 10) = "TUTAR"
            .TextMatrix(0, 11) = "TOPLAM"
            .TextMatrix(0, 12) = "SATIR"

            Fonksiyonlar.Fixed_yazibuyuk(AxMSFlexGrid1, 0)

            .RowHeightMin = 350
            .RowHeight(0) = 350
            .ColWidth(0) = 10
            .ColWidth(1) = 400
            .ColAlignment(1) = 4
            .ColWidth(2) = 1000
            .ColAlignment(2) = 4
            .ColWidth(3) = 3000
            .ColAlignment(3) = 1
            .ColWidth(4) = 500
            .ColAlignment(4) = 4
            .ColWidth(5) = 500
            .ColAlignment(5) = 4
            .ColWidth(6) = 860
            .ColAlignment(6) = 4
            .ColWidth(7) = 860
            .ColAlignment(7) = 4
            .ColWidth(8) = 860
            .ColAlignment(8) = 4
            .ColWidth(9) = 1013
            .ColAlignment(9) = 4
            .ColWidth(10) = 1013
            .ColAlignment(10) = 4
            .ColWidth(11) = 1100
            .ColAlignment(11) = 4
            .ColWidth(12) = 700
            .ColAlignment(12) = 4

        End With
        okunandeger = ""
        dosyaad = ""
        dosyaad1 = ""
        dosyaad2 = ""
        ' Outside comparison mode the first set of files is always used. In comparison mode the
        ' "muk" set is used when mukno is 0 and hakno is 0, or when mukno is not greater than the
        ' number in comboBox1. Example: with mukno 3 and comboBox1 "2", the plain files are read;
        ' with comboBox1 "3", the "muk" files are read.
        If mukayeselimi = False Then
            dosyaad = "elk.met"
            dosyaad1 = "ek1elk.met"
            dosyaad2 = "purelkbir.met"
            birmiki = False
        Else

            If mukno = 0 Then
                If hakno = 0 Then
                    dosyaad = "elkmuk.met"
                    dosyaad1 = "ek1elkmuk.met"
                    dosyaad2 = "purelkbirmuk.met"
                    birmiki = True
                ElseIf hakno > 0 Then
                    dosyaad = "elk.met"
                    dosyaad1 = "ek1elk.met"
                    dosyaad2 = "purelkbir.met"
                    birmiki = False
                End If
            Else
                If mukno > Val(comboBox1.Text) Then
                    dosyaad = "elk.met"
                    dosyaad1 = "ek1elk.met"
                    dosyaad2 = "purelkbir.met"
                    birmiki = False
                Else

                    dosyaad = "elkmuk.met"
                    dosyaad1 = "ek1elkmuk.met"
                    dosyaad2 = "purelkbirmuk.met"
                    birmiki = True
                End If
            End If
        End If
        ' birmiki records which set was chosen, and with it whether the first or the last contract
        ' amount is shown in the title.
        If birmiki = False Then
            sozbedel = ilksozbed
        Else
            sozbedel = sonsozbed
        End If

        ' The format groups thousands and keeps at most two decimals. Example: 1234567.891 is
        ' shown as 1,234,567.89, using the separators of the current culture.
        textBox1.Text = textBox1.Text & " /" & comboBox1.Text & " ve " & comboBox2.Text & " elektrik hakediş metrajı /sözleşme bedeli:" & sozbedel.ToString("###,###,##0.##")
        Fonksiyonlar.Text1_yazibuyuk(textBox1, True)

        ''*****************  FLEXGRİD2 METRAJ FLEXGRİDİ  *******************************************
        AxMSFlexGrid2.Clear()
        ' There is room for 8600 rows: up to 4299 rows from the first file, then up to 4300 more
        ' from the second file, placed after the last filled row.
        AxMSFlexGrid2.Rows = 8600
        AxMSFlexGrid2.Cols = 12

        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & dosyaad, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(39, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & dosyaad, OpenMode.Input, OpenAccess.Read)
            ' Input reads the file field by field into the same variable. Whatever that variable
            ' holds when the loop stops is what Clip pastes in.
            Do Until Err.Number <> 0 OrElse EOF(39)
                Input(39, okunandeger)
            Loop
            If Err.Number <> 0 Then FileClose(39) : MsgBox("Kayıtlı dosya okunamadı: " & dosyaad, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            AxMSFlexGrid2.Col = 1
            AxMSFlexGrid2.Row = 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            ' Clip fills the block from row 1, column 1 to row 4299, column 11, splitting the text
            ' on tab and line-break characters.
            AxMSFlexGrid2.RowSel = 4299
            AxMSFlexGrid2.Clip = okunandeger

            FileClose(39)
        End If
        ' This searches upward for the last row that has any text in columns 1 to 11 and leaves
        ' that row in kze. If every row is empty, the loop runs to the end and kze becomes 0, so
        ' the second file starts at row 1.
        For kze = AxMSFlexGrid2.Rows - 1 To AxMSFlexGrid2.FixedRows Step -1
            For sonsutun = 1 To AxMSFlexGrid2.Cols - 1
                If Trim(AxMSFlexGrid2.TextMatrix(kze, sonsutun)) <> "" Then GoTo dolusatir1
            Next sonsutun
        Next
dolusatir1:
        okunandeger = ""
        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & dosyaad1, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(77, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & dosyaad1, OpenMode.Input, OpenAccess.Read)
            Do Until Err.Number <> 0 OrElse EOF(77)
                Input(77, okunandeger)
            Loop
            If Err.Number <> 0 Then FileClose(77) : MsgBox("Kayıtlı dosya okunamadı: " & dosyaad1, MsgBoxStyle.Critical, "Uyarı") : Exit Sub

            AxMSFlexGrid2.Col = 1
            ' The second file is placed straight after the first file's last filled row. Example:
            ' if kze is 37, its text goes from row 38 onward.
            AxMSFlexGrid2.Row = kze + 1
            AxMSFlexGrid2.ColSel = AxMSFlexGrid2.Cols - 1
            AxMSFlexGrid2.RowSel = kze + 4300
            AxMSFlexGrid2.Clip = okunandeger
            FileClose(77)
        End If

        ' The search runs again so that kze becomes the last filled row of the combined content.
        For kze = AxMSFlexGrid2.Rows - 1 To AxMSFlexGrid2.FixedRows Step -1
            For sonsutun = 1 To AxMSFlexGrid2.Cols - 1
                If Trim(AxMSFlexGrid2.TextMatrix(kze, sonsutun)) <> "" Then GoTo dolusatir2
            Next sonsutun
        Next
dolusatir2:
        ' The work grid is cut to its filled rows, and the main grid gets 1499 spare rows beyond
        ' that count for new entries.
        AxMSFlexGrid2.Rows = kze + 1
        AxMSFlexGrid1.Rows = kze + 1500
        ComboBox3.Items.Clear()
        ComboBox3.Text = ""
        ''************************  FLEXGRİD4 POZ FLEXGRİDİ  **********************
        AxMSFlexGrid4.Clear()
        ' The POZ grid is cleared and sized to 525 rows, which matches the upper bound that rownok
        ' starts with.
        AxMSFlexGrid4.Rows = 525
        AxMSFlexGrid4.Cols = 9
        okunandeger = ""

        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & dosyaad2, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(59, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & dosyaad2, OpenMode.Input, OpenAccess.Read)
            Do Until Err.Number <> 0 OrElse EOF(59)
                Input(59, okunandeger)
            Loop
            If Err.Number <> 0 Then FileClose(59) : MsgBox("Kayıtlı dosya okunamadı: " & dosyaad2, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            AxMSFlexGrid4.Col = 1
            AxMSFlexGrid4.Row = 1
            AxMSFlexGrid4.ColSel = AxMSFlexGrid4.Cols - 1
            AxMSFlexGrid4.RowSel = AxMSFlexGrid4.Rows - 1
            ' Unlike the other files, this text goes through Sifre_reg.Sayi_Yazi before it is
            ' pasted.
            AxMSFlexGrid4.Clip = Sifre_reg.Sayi_Yazi(okunandeger)
            FileClose(59)
        End If
        ' Each row with a POZ code in column 2 is tested against the codes in column 2 of the POZ
        ' grid.
        For satir = 1 To AxMSFlexGrid2.Rows - 1
            If Trim(AxMSFlexGrid2.TextMatrix(satir, 2)) <> "" Then
                okunandeger1 = ""
                ' All spaces are removed from the code, not just those at the ends. Example: "7 01
                ' 2" is compared as "7012".
                For luzunluk = 1 To Len(Trim(AxMSFlexGrid2.TextMatrix(satir, 2)))
                    If Mid(Trim(AxMSFlexGrid2.TextMatrix(satir, 2)), luzunluk, 1) <> " " Then
                        okunandeger1 = okunandeger1 & Mid(Trim(AxMSFlexGrid2.TextMatrix(satir, 2)), luzunluk, 1)
                    End If
                Next
                ' Only the first matching POZ row counts, because the Exit For below stops the
                ' search once an entry is added.
                For tarama = 1 To AxMSFlexGrid4.Rows - 1
                    If okunandeger1 = Trim(AxMSFlexGrid4.TextMatrix(tarama, 2)) Then
                        ComboBox3.Items.Add(okunandeger1 & " - " & AxMSFlexGrid2.TextMatrix(satir, 3))
                        ' Items.Count after Add is the item's 1-based position, so the combo index
                        ' i maps to rownok(i + 1). The arrays grow as needed to hold every entry.
                        If ComboBox3.Items.Count >= UBound(rownok) Then
                            ReDim Preserve rownok(ComboBox3.Items.Count + 1), rownokson(ComboBox3.Items.Count + 1)
                        End If
                        ' The entry's range starts at its own row. Its end is first set to the
                        ' last filled row kze.
                        rownok(ComboBox3.Items.Count) = satir
                        rownokson(ComboBox3.Items.Count) = kze
                        ' The end is moved to the row just before the next row that has a POZ
                        ' code. Example: codes at rows 5 and 12 with kze 20 give the ranges 5–11
                        ' and 12–20.
                        For tarama1 = satir + 1 To kze
                            If Trim(AxMSFlexGrid2.TextMatrix(tarama1, 2)) <> "" Then
                                rownokson(ComboBox3.Items.Count) = tarama1 - 1
                                Exit For
                            End If
                        Next
                        Exit For
                    End If
                Next
            End If
        Next

        okunandeger = ""
        ' The saved sheet file takes its name from "teklifhakelk" followed by the text in
        ' comboBox1, with no extension.
        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "teklifhakelk" & comboBox1.Text, FileAttribute.Normal) <> "" Then
            Err.Clear()
            FileOpen(34, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "teklifhakelk" & comboBox1.Text, OpenMode.Input, OpenAccess.Read)
            Do Until Err.Number <> 0 OrElse EOF(34)
                Input(34, okunandeger)
            Loop
            If Err.Number <> 0 Then FileClose(34) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakelk" & comboBox1.Text, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
            AxMSFlexGrid1.Col = 1
            AxMSFlexGrid1.Row = 1

            ' The paste stops at column 11, so column 12 (SATIR) receives nothing from the file.
            AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
            AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
            AxMSFlexGrid1.Clip = okunandeger
            FileClose(34)

        End If

        ' okunandeger was emptied before the saved sheet was read. It is still blank only if that
        ' file is missing or held nothing, and only then is the sheet numbered one lower used as
        ' the starting point. Example: an empty sheet 4 is filled from "teklifhakelk3".
        If Trim(okunandeger) = "" And Val(comboBox1.Text) > 1 Then
            Dim onceki As Byte
            onceki = Val(comboBox1.Text) - 1

            If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "teklifhakelk" & onceki.ToString, FileAttribute.Normal) <> "" Then
                Err.Clear()
                FileOpen(34, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "teklifhakelk" & onceki.ToString, OpenMode.Input, OpenAccess.Read)
                Do Until Err.Number <> 0 OrElse EOF(34)
                    Input(34, okunandeger)
                Loop
                If Err.Number <> 0 Then FileClose(34) : MsgBox("Kayıtlı dosya okunamadı: " & "teklifhakelk" & onceki.ToString, MsgBoxStyle.Critical, "Uyarı") : Exit Sub
                AxMSFlexGrid1.Col = 1
                AxMSFlexGrid1.Row = 1

                AxMSFlexGrid1.ColSel = AxMSFlexGrid1.Cols - 2
                AxMSFlexGrid1.RowSel = AxMSFlexGrid1.Rows - 1
                AxMSFlexGrid1.Clip = okunandeger
                FileClose(34)
            End If
        End If
        ' Fonksiyonlar.Saydirmetraj runs only after all the grids are loaded, because it works on
        ' the pasted main grid together with TextBox2.
        Fonksiyonlar.Saydirmetraj(Me, AxMSFlexGrid1, TextBox2)

        ' The button is disabled, and the undo, redo and add-POZ tools are enabled only after a
        ' successful load. An early Exit Sub above leaves them as they were.
        Elektrikmetraj.Enabled = False
        Elektrikmetraj.BackColor = Color.LightGray
        Toolgerial.Enabled = True
        Toolilerigit.Enabled = True
        Toolpozekle.Enabled = True
        AxMSFlexGrid1.Visible = True
        ' Topunun(10) holds a top row for this sheet. When it is zero or less, the grid scrolls to
        ' the first data row.
        If Topunun(10) > 0 Then
            AxMSFlexGrid1.TopRow = Topunun(10)
        Else
            AxMSFlexGrid1.TopRow = 1
        End If
    End Sub
End Class
