' Fills the summary and cumulative cost pages shown in AxMSFlexGrid1 from figures held in
' AxMSFlexGrid2 and AxMSFlexGrid4, prints the current page, and reports which saved .met data file
' exists for the job. The page in use is signalled by which of the paired Birim_/Gotur_ buttons is
' disabled, and Hakbirimozetsayfam and Onizyazdir both branch on that state, so the buttons must
' be set before either is called. Numbers are written to the grid as strings in the format
' "###,###,##0.##". Hakbirimozetsayfam reads some of those strings back with IsNumeric and CDbl to
' derive later columns. Three of the methods run under On Error Resume Next, so a failing cell
' read or write is skipped and the rest of the method still runs.
Partial Public Class Hakedis_kapak
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one row of the summary page. The row index comes from the leading number in comboBox1
    ''' on the Birim page or ComboBox3 on the Gotur page, read with Val, so text without a leading
    ''' number gives 0. Columns 1 to 10 are filled left to right because columns 5, 7 and 10 are
    ''' derived from columns already written in the same row.
    ''' </summary>
    Sub Hakbirimozetsayfam()
        On Error Resume Next
        Dim Yeniyil As Integer
        If Birim_Hakedisozeti.Enabled = False Then
            Yeniyil = Val(comboBox1.Text)
        ElseIf Gotur_hakozet.Enabled = False Then
            Yeniyil = Val(ComboBox3.Text)
        End If
        ' If neither Birim_Hakedisozeti nor Gotur_hakozet is disabled, Yeniyil keeps its default
        ' of 0 and the method writes nothing.
        If Yeniyil > 0 Then
            With AxMSFlexGrid2
                'Tutar-Keşifli tutar yürütülebilir indirim oranlarından gelir
                AxMSFlexGrid1.set_TextMatrix(Yeniyil, 1, .get_TextMatrix(1, 2))
                If Birim_Hakedisozeti.Enabled = False Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 2, comboBox1.Text & " ve " & comboBox2.Text)
                ElseIf Gotur_hakozet.Enabled = False Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 2, ComboBox3.Text & " ve " & ComboBox4.Text)
                End If
                AxMSFlexGrid1.set_TextMatrix(Yeniyil, 3, .get_TextMatrix(2, 3))
                ' Column 4 is AxMSFlexGrid2 cell (6,3) less AxMSFlexGrid4 cell (38,4). A
                ' non-numeric subtrahend counts as 0, and a non-numeric first value writes "0".
                ' For example, 200 and 50 give 150.
                If IsNumeric(.get_TextMatrix(6, 3)) = True And IsNumeric(AxMSFlexGrid4.get_TextMatrix(38, 4)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 4, (CDbl(.get_TextMatrix(6, 3)) - CDbl(AxMSFlexGrid4.get_TextMatrix(38, 4))).ToString("###,###,##0.##"))
                ElseIf IsNumeric(.get_TextMatrix(6, 3)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 4, CDbl(.get_TextMatrix(6, 3)).ToString("###,###,##0.##"))
                Else
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 4, "0")
                End If
                ' Column 5 is column 3 minus column 4, read back from the strings just written.
                ' IsNumeric and CDbl accept the group separators the format adds in the current
                ' culture. With column 3 at 1500 and column 4 at 150 the result is 1350.
                If IsNumeric(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 3)) = True And IsNumeric(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 4)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 5, (CDbl(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 3)) - CDbl(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 4))).ToString("###,###,##0.##"))
                ElseIf IsNumeric(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 3)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 5, CDbl(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 3)).ToString("###,###,##0.##"))
                Else
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 5, "0")
                End If
            End With
            'Malzeme Fiyat Farkını Ekleniyor
            With AxMSFlexGrid4
                If IsNumeric(.get_TextMatrix(1, 2)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 6, CDbl(.get_TextMatrix(1, 2)).ToString("###,###,##0.##"))
                Else
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 6, "0")
                End If
                ' Column 7 takes the column 6 amount, copied just above from AxMSFlexGrid4 cell
                ' (1,2), off column 5. With the figures above and 100 in column 6, 1350 less 100
                ' gives 1250.
                If IsNumeric(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 5)) = True And IsNumeric(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 6)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 7, (CDbl(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 5)) - CDbl(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 6))).ToString("###,###,##0.##"))
                ElseIf IsNumeric(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 5)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 7, CDbl(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 5)).ToString("###,###,##0.##"))
                Else
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 7, "0")
                End If

                ' Column 8 is copied as raw text, with no numeric check and no reformatting.
                AxMSFlexGrid1.set_TextMatrix(Yeniyil, 8, .get_TextMatrix(18, 4))
                ' Column 9 is AxMSFlexGrid4 cell (19,4) less cell (38,4), the same cell already
                ' taken off column 4. For example, 80 less 50 gives 30.
                If IsNumeric(.get_TextMatrix(19, 4)) = True And IsNumeric(.get_TextMatrix(38, 4)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 9, (CDbl(.get_TextMatrix(19, 4)) - CDbl(.get_TextMatrix(38, 4))).ToString("###,###,##0.##"))
                ElseIf IsNumeric(.get_TextMatrix(19, 4)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 9, CDbl(.get_TextMatrix(19, 4)).ToString("###,###,##0.##"))
                Else
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 9, "0")
                End If

                ' Column 10 adds column 9 to column 5, not to column 7, so with the figures above
                ' it is 1350 + 30 = 1380.
                If IsNumeric(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 5)) = True And IsNumeric(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 9)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 10, (CDbl(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 5)) + CDbl(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 9))).ToString("###,###,##0.##"))
                ElseIf IsNumeric(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 5)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 10, CDbl(AxMSFlexGrid1.get_TextMatrix(Yeniyil, 5)).ToString("###,###,##0.##"))
                Else
                    AxMSFlexGrid1.set_TextMatrix(Yeniyil, 10, "0")
                End If
            End With
            'Renklendirme fonksiyonu
            With AxMSFlexGrid1
                Dim ilkcol1 As Byte
                Dim ilkrow1 As Integer
                ' Each cell in the rows below the one just written gets its text colour set to the
                ' grid background, so older entries there are drawn invisibly while their text
                ' stays in the cells. Row, Col, RowSel and ColSel all point at the one cell, so
                ' CellForeColor applies to that cell alone.
                For ilkrow1 = Yeniyil + 1 To .Rows - 1
                    For ilkcol1 = 1 To .Cols - 1
                        .Row = ilkrow1
                        .Col = ilkcol1
                        .RowSel = ilkrow1
                        .ColSel = ilkcol1
                        .CellForeColor = .BackColor
                    Next ilkcol1
                Next ilkrow1
            End With
        End If
    End Sub

    ''' <summary>
    ''' Fills cells of AxMSFlexGrid1 with the sum of column 3 of AxMSFlexGrid4 and AxMSFlexGrid2 at
    ''' a matching source row. Either value is used alone when the other is not numeric. When
    ''' neither value is numeric, the target cell keeps whatever it held before and is not cleared.
    ''' </summary>
    Sub Hakkumukesfissayfam()
        Dim yzc As Double
        Dim satirno, satirsayi As Byte
        satirno = 2
        On Error Resume Next
        With AxMSFlexGrid1
            ' The source row satirno jumps from 4 to 6 and from 10 to 21. Traced through, target
            ' rows 3 to 10 in column 4 read source rows 2, 3, 6, 7, 8, 9, 21 and 22.
            For satirsayi = 3 To 10
                If satirno = 4 Then
                    satirno = 6
                End If
                If satirno = 10 Then
                    satirno = 21
                End If
                If IsNumeric(AxMSFlexGrid4.get_TextMatrix(satirno, 3)) = True And IsNumeric(AxMSFlexGrid2.get_TextMatrix(satirno, 3)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(satirsayi, 4, (CDbl(AxMSFlexGrid4.get_TextMatrix(satirno, 3)) + CDbl(AxMSFlexGrid2.get_TextMatrix(satirno, 3))).ToString("###,###,##0.##"))
                ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(satirno, 3)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(satirsayi, 4, CDbl(AxMSFlexGrid4.get_TextMatrix(satirno, 3)).ToString("###,###,##0.##"))
                ElseIf IsNumeric(AxMSFlexGrid2.get_TextMatrix(satirno, 3)) = True Then
                    AxMSFlexGrid1.set_TextMatrix(satirsayi, 4, CDbl(AxMSFlexGrid2.get_TextMatrix(satirno, 3)).ToString("###,###,##0.##"))
                End If
                satirno = satirno + 1
            Next satirsayi

            'Ana Serithalat ve Spor sahalarının iç tesisat
            If IsNumeric(AxMSFlexGrid4.get_TextMatrix(20, 3)) = True And IsNumeric(AxMSFlexGrid2.get_TextMatrix(20, 3)) = True Then
                ' Target rows 12 to 16 of column 3 take source rows 20, 16, 15, 19 and 17, in that
                ' order. This first block maps source row 20 to target row 12.
                AxMSFlexGrid1.set_TextMatrix(12, 3, (CDbl(AxMSFlexGrid4.get_TextMatrix(20, 3)) + CDbl(AxMSFlexGrid2.get_TextMatrix(20, 3))).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(20, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(12, 3, CDbl(AxMSFlexGrid4.get_TextMatrix(20, 3)).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid2.get_TextMatrix(20, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(12, 3, CDbl(AxMSFlexGrid2.get_TextMatrix(20, 3)).ToString("###,###,##0.##"))
            End If
            'Genel geçici tuşaş ve elektrik tesis işleri
            If IsNumeric(AxMSFlexGrid4.get_TextMatrix(16, 3)) = True And IsNumeric(AxMSFlexGrid2.get_TextMatrix(16, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(13, 3, (CDbl(AxMSFlexGrid4.get_TextMatrix(16, 3)) + CDbl(AxMSFlexGrid2.get_TextMatrix(16, 3))).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(16, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(13, 3, CDbl(AxMSFlexGrid4.get_TextMatrix(16, 3)).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid2.get_TextMatrix(16, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(13, 3, CDbl(AxMSFlexGrid2.get_TextMatrix(16, 3)).ToString("###,###,##0.##"))
            End If
            'Peyzaj Düzentleme
            If IsNumeric(AxMSFlexGrid4.get_TextMatrix(15, 3)) = True And IsNumeric(AxMSFlexGrid2.get_TextMatrix(15, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(14, 3, (CDbl(AxMSFlexGrid4.get_TextMatrix(15, 3)) + CDbl(AxMSFlexGrid2.get_TextMatrix(15, 3))).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(15, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(14, 3, CDbl(AxMSFlexGrid4.get_TextMatrix(15, 3)).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid2.get_TextMatrix(15, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(14, 3, CDbl(AxMSFlexGrid2.get_TextMatrix(15, 3)).ToString("###,###,##0.##"))
            End If
            'Hazırlık Çalışmaları
            If IsNumeric(AxMSFlexGrid4.get_TextMatrix(19, 3)) = True And IsNumeric(AxMSFlexGrid2.get_TextMatrix(19, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(15, 3, (CDbl(AxMSFlexGrid4.get_TextMatrix(19, 3)) + CDbl(AxMSFlexGrid2.get_TextMatrix(19, 3))).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(19, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(15, 3, CDbl(AxMSFlexGrid4.get_TextMatrix(19, 3)).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid2.get_TextMatrix(19, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(15, 3, CDbl(AxMSFlexGrid2.get_TextMatrix(19, 3)).ToString("###,###,##0.##"))
            End If
            'Sosyal Tesisler
            If IsNumeric(AxMSFlexGrid4.get_TextMatrix(17, 3)) = True And IsNumeric(AxMSFlexGrid2.get_TextMatrix(17, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(16, 3, (CDbl(AxMSFlexGrid4.get_TextMatrix(17, 3)) + CDbl(AxMSFlexGrid2.get_TextMatrix(17, 3))).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(17, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(16, 3, CDbl(AxMSFlexGrid4.get_TextMatrix(17, 3)).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid2.get_TextMatrix(17, 3)) = True Then
                AxMSFlexGrid1.set_TextMatrix(16, 3, CDbl(AxMSFlexGrid2.get_TextMatrix(17, 3)).ToString("###,###,##0.##"))
            End If
            ' Target row 17 is a running total in yzc, which starts at 0. It adds source rows 11
            ' to 14 and then row 18, each contributing whichever of its two grid values are
            ' numeric. For example, row 11 at 100 + 20 and row 18 at 5, with the rest blank, give
            ' 125.
            For satirno = 11 To 14
                If IsNumeric(AxMSFlexGrid4.get_TextMatrix(satirno, 3)) = True And IsNumeric(AxMSFlexGrid2.get_TextMatrix(satirno, 3)) = True Then
                    yzc = yzc + (CDbl(AxMSFlexGrid4.get_TextMatrix(satirno, 3)) + CDbl(AxMSFlexGrid2.get_TextMatrix(satirno, 3)))
                ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(satirno, 3)) = True Then
                    yzc = yzc + CDbl(AxMSFlexGrid4.get_TextMatrix(satirno, 3))
                ElseIf IsNumeric(AxMSFlexGrid2.get_TextMatrix(satirno, 3)) = True Then
                    yzc = yzc + CDbl(AxMSFlexGrid2.get_TextMatrix(satirno, 3))
                End If
            Next satirno

            'Fizibilite Giderleri
            If IsNumeric(AxMSFlexGrid4.get_TextMatrix(18, 3)) = True And IsNumeric(AxMSFlexGrid2.get_TextMatrix(18, 3)) = True Then
                yzc = yzc + (CDbl(AxMSFlexGrid4.get_TextMatrix(18, 3)) + CDbl(AxMSFlexGrid2.get_TextMatrix(18, 3)))
            ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(18, 3)) = True Then
                yzc = yzc + CDbl(AxMSFlexGrid4.get_TextMatrix(18, 3))
            ElseIf IsNumeric(AxMSFlexGrid2.get_TextMatrix(18, 3)) = True Then
                yzc = yzc + CDbl(AxMSFlexGrid2.get_TextMatrix(18, 3))
            End If
            ' yzc is written even when every source cell was blank, so row 17 then shows "0".
            .set_TextMatrix(17, 3, yzc.ToString("###,###,##0.##"))

            'Yüklenicinin Sorumluluğunda Olmayan İşler
            If IsNumeric(AxMSFlexGrid4.get_TextMatrix(21, 3)) = True And IsNumeric(AxMSFlexGrid2.get_TextMatrix(21, 3)) = True Then
                ' Target row 18 reads source row 21, which also fed target row 9. That cell was in
                ' column 4, while this one is in column 3.
                .set_TextMatrix(18, 3, (CDbl(AxMSFlexGrid4.get_TextMatrix(21, 3)) + CDbl(AxMSFlexGrid2.get_TextMatrix(21, 3))).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid4.get_TextMatrix(21, 3)) = True Then
                .set_TextMatrix(18, 3, CDbl(AxMSFlexGrid4.get_TextMatrix(21, 3)).ToString("###,###,##0.##"))
            ElseIf IsNumeric(AxMSFlexGrid2.get_TextMatrix(21, 3)) = True Then
                .set_TextMatrix(18, 3, CDbl(AxMSFlexGrid2.get_TextMatrix(21, 3)).ToString("###,###,##0.##"))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Prints the current page by calling Flexyazdir.FlexGridPrint with AxMSFlexGrid1,
    ''' AxMSFlexGrid3, textBox1 and three integers chosen per page. Nothing is printed while yz1 is
    ''' below 1. The branches are tested in order and the first one with a disabled button wins, so
    ''' if buttons of several pages are disabled, the earlier page is printed.
    ''' </summary>
    Sub Onizyazdir()
        On Error Resume Next
        If yz1 < 1 Then
            Exit Sub
        End If
        If Birim_hakicsayfa.Enabled = False Or Gotur_Hakicsayfa.Enabled = False Then
            '--------Yeni Yazdırma fonksiyonu
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 6, 1, 0)
        ElseIf Birim_Hakapak.Enabled = False Or Gotur_hakkapak.Enabled = False Then
            '---Yeni Yazdırma fonksiyonu
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 5, 2, 100)
        ElseIf Birim_Malfiyfark.Enabled = False Or Gotur_Malzmfiyfark.Enabled = False Then
            '--------Yeni Yazdırma fonksiyonu
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 5, 3, 0)
        ElseIf Birim_Hakarkasayfa.Enabled = False Or Gotur_hakarkakap.Enabled = False Then
            ' celpic and dikeymi are form-level flags set before the call on some pages. This
            ' method never sets them back, so they keep these values for later calls.
            celpic = True
            '--------Yeni Yazdırma fonksiyonu
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 4, 4, 0)
        ElseIf Birim_Kesinhesapfisi.Enabled = False Or Gotur_kesinhesap.Enabled = False Or Kumulatifkesinhesap.Enabled = False Then
            'KESİN HESAP FİSİ
            dikeymi = False
            ' This branch, like the summary branch below with Kumalatifozet, also matches a third,
            ' cumulative button.
            celpic = True
            '--------Yeni Yazdırma fonksiyonu
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 6, 5, 0)
        ElseIf Birim_Hakedisozeti.Enabled = False Or Gotur_hakozet.Enabled = False Or Kumalatifozet.Enabled = False Then
            'HAKEDIS OZETI
            dikeymi = False
            '--------Yeni Yazdırma fonksiyonu
            Flexyazdir.FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, textBox1, 11, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Lets the form accept input again by setting Enabled back to True.
    ''' </summary>
    Sub Onizcik()
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns a code from 1 to 8 naming the first of eight .met files found in the job folder
    ''' built from galrotiadosyayolu, DosyaAdlari and isinadi. It returns the Byte default of 0 when
    ''' none exists. The files are checked in a fixed order, so if both purtesmuk.met and
    ''' purelkbirmuk.met exist, the result is 2.
    ''' </summary>
    Function Gorsifirla() As Byte
        On Error GoTo Hata
        ' Dir returns an empty string when the file does not exist. An error in the path ends
        ' the checks, so it counts as not found.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsmuk" & ".met") <> "" Then    'DosyaYapisi kullanilarak kaydedilmis dosya varmi
            Gorsifirla = 1 'SADECE DIKEY FIZIBILITE 1
            Gorsifirla = Gorsifirla
        ElseIf Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesmuk" & ".met") <> "" Then    'DosyaYapisi kullanilarak kaydedilmis dosya varmi
            Gorsifirla = 2 'SADECE DIKEY TESISAT 2
            Gorsifirla = Gorsifirla
        ElseIf Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelkmuk" & ".met") <> "" Then    'DosyaYapisi kullanilarak kaydedilmis dosya varmi
            Gorsifirla = 3 'SADECE DIKEY ELEK 3
            Gorsifirla = Gorsifirla
        ElseIf Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrismuk" & ".met") <> "" Then    'DosyaYapisi kullanilarak kaydedilmis dosya varmi
            Gorsifirla = 4 'SADECE DIKEY RIS 4
            Gorsifirla = Gorsifirla
        ElseIf Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purinsbirmuk" & ".met") <> "" Then    'DosyaYapisi kullanilarak kaydedilmis dosya varmi
            Gorsifirla = 5 'SADECE BIRIM FIZIBILITE 1
            Gorsifirla = Gorsifirla
        ElseIf Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purtesbirmuk" & ".met") <> "" Then    'DosyaYapisi kullanilarak kaydedilmis dosya varmi
            Gorsifirla = 6 'SADECE BIRIM TESISAT 2
            Gorsifirla = Gorsifirla
        ElseIf Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purelkbirmuk" & ".met") <> "" Then    'DosyaYapisi kullanilarak kaydedilmis dosya varmi
            Gorsifirla = 7 'SADECE BIRIM ELEK 3
            Gorsifirla = Gorsifirla
        ElseIf Dir(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "purrisbirmuk" & ".met") <> "" Then    'DosyaYapisi kullanilarak kaydedilmis dosya varmi
            Gorsifirla = 8 'SADECE BIRIM RIS 4
            Gorsifirla = Gorsifirla
        End If
Hata:
    End Function

    ''' <summary>
    ''' Keeps the grid's height 145 less than the form's outer height, so a 745-high form gives a
    ''' 600-high grid. The grid's width is not touched here.
    ''' </summary>
    Private Sub Hakedis_kapak_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        AxMSFlexGrid1.Height = Me.Height - 145
    End Sub

End Class
