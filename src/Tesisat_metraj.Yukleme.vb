' Prepares the installation metering form on load and fills its grid with prices or descriptions
' taken from two SQLite price tables. The load handler disables the editing menus and toolbar,
' matches the fonts and colours of several controls to TextBox5, and fills the combo boxes. It
' then reads the PRF book list and pulls three records from the job's random-access file to set
' the pricing-system menu checks. Verial_Click chooses its mode from whichever of Metrajicmali and
' Tarifler is disabled. It shares the baglanti connection, the adaptor, table and ds fields, and
' the Form1 progress window.
Imports System.Data.SQLite


Partial Public Class Tesisat_metraj
    Inherits System.Windows.Forms.Form

    Private WithEvents Kaydet_prf As System.Windows.Forms.Button
    Private WithEvents Kaydet_birfiy As System.Windows.Forms.Button
    Private WithEvents Goturubedelicmal As System.Windows.Forms.Button
    Private WithEvents Birimfiyatmukayeseli As System.Windows.Forms.Button
    Private WithEvents Teklificmal As System.Windows.Forms.Button
    Private WithEvents Menupozekle As System.Windows.Forms.ToolStripMenuItem

    Private Sub Tesisat_metraj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failing step, such as a missing icon file, is skipped and loading continues with the
        ' next statement.
        On Error Resume Next
        ' Icons are added in this order, so their image indices are 0, 1 and 2 in the order
        ' listed.
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/TLSimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Dolarsimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Eurosimge.gif"))
        TextBox1.Text = asisinadi

        ' These menus and the toolbar start disabled, and nothing in this handler turns them back
        ' on.
        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False
        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        BulMenu.Enabled = False
        ToolStrip1.Enabled = False

        ' The text boxes and the grid copy TextBox5's font and colour so they all look the same.
        TextBox1.ForeColor = TextBox5.ForeColor
        Fonksiyonlar.Text1_yazibuyuk(TextBox1, False)

        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor

        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font

        'Metraj icmali sayfası için gereken kbk ve birimfiyat için gereken bd-bb 
        ComboBox1.Items.Add("İNŞAAT İŞLERİ")
        ComboBox1.Items.Add("TESİSAT İŞLERİ")
        ComboBox1.Items.Add("ELEKTRİK İŞLERİ")
        ComboBox1.Items.Add("TEFRİŞ-PEYZAJ İŞLERİ")
        ComboBox1.Text = My.Settings.tesisatbrans
        ComboBox6.Items.Add("Götürü Bedel")
        ComboBox6.Items.Add("Birim Fiyat Teklif")

        kitapsecins = My.Settings.tesisatkitap

        kesifguncel = False

        ' If neither setting is True, both menu items keep the checked state they already had.
        If My.Settings.oransec1 = True Then
            GeneleOranMenu.Checked = True
            GruplaraOranMenu.Checked = False

        ElseIf My.Settings.oransec2 = True Then
            GeneleOranMenu.Checked = False
            GruplaraOranMenu.Checked = True
        End If

        'PRF kitaplarını ekler
        Dim adp As New SQLiteDataAdapter
        Dim dt As New DataTable
        If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()
        adp.SelectCommand = New SQLiteCommand("Select * FROM VeribankasiKitaplariprofil", prfbaglanti)
        dt.Clear()
        adp.Fill(dt)
        ComboBox4.Items.Clear()
        ComboBox4.Text = ""
        For Each dr As DataRow In dt.Rows
            ComboBox4.Items.Add(dr("Kitaplar"))
            veriprfno.Add(dr("Poz_Kitaplik_Sirasi"))
        Next
        prfbaglanti.Close()
        ' The saved book name is set only after the list is refilled.
        ComboBox4.Text = My.Settings.prfkitap
        kitapdegistimi = True
        prfkitapdegistimi = True

        ' In KULLANICI mode the handler stops here when bagyokdevam is False. The pricing-system
        ' menu checks below then keep their previous state.
        If bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If bagyokdevam = False Then
                Exit Sub
            End If
        End If

        Dim sistemadi As String = ""
        Dim hizadi As String = ""
        kayitno = 0
        ' Dir returns an empty string when the file is absent, and the record read is then
        ' skipped.
        If Dir(galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", vbNormal) <> "" Then  'dosya varmı
            Err.Clear()
            ' The file is opened for random read access with 200-byte records, and record numbers
            ' start at 1.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar" & "\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.Read, , 200)
            ' The loop ends at end of file or at the first error. Under On Error Resume Next, a
            ' failed FileGet sets Err.Number instead of raising.
            Do While Err.Number = 0 AndAlso Not EOF(23)
                kayitno = kayitno + 1
                FileGet(23, hizadi, kayitno, False)
                ' Only records 2, 4 and 17 are kept. A file with 10 records fills semisye(0) and
                ' semisye(1) but leaves sistemadi empty.
                If kayitno = 2 Then
                    semisye(0) = hizadi
                ElseIf kayitno = 4 Then
                    semisye(1) = hizadi
                ElseIf kayitno = 17 Then
                    sistemadi = hizadi
                End If
            Loop
            FileClose(23)
        End If
        ' An empty or unrecognised system name falls through to the default, which checks the
        ' lump-sum menu item.
        If sistemadi = "birim fiyat teklif" Then
            Goturubedelmenu.Checked = False
            Birimfiyatteklifmenu.Checked = True
        ElseIf sistemadi = "götürü bedel" Then
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
        Else
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Escape hides the five combo boxes and the two save buttons, which cancels an in-place
    ''' selection.
    ''' </summary>
    Private Sub Tesisat_metraj_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ComboBox1.Visible = False
            ComboBox2.Visible = False
            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ComboBox5.Visible = False
            Kaydet_birfiy.Visible = False
            Kaydet_prf.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' kesifguncel is reset to False on load. The warning therefore appears only if something later
    ''' sets it to True.
    ''' </summary>
    Private Sub Tesisat_metraj_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. Güncellemek için 'METRAJ İCMALİ' sayfasına giriş yapmadınız.", vbCritical, "Uyarı")
        End If
        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub


    Private Sub Veribank_Click(sender As Object, e As EventArgs) Handles Veribank.Click
        On Error Resume Next

        Veri_bankasi.Show()
        Veri_bankasi.BringToFront()
        Veri_bankasi.WindowState = FormWindowState.Normal


    End Sub

    ''' <summary>
    ''' Does nothing beyond opening the connection and clearing ds when both Metrajicmali and
    ''' Tarifler are enabled.
    ''' </summary>
    Private Sub Verial_Click(sender As Object, e As EventArgs) Handles Verial.Click
        Dim i, j As Integer
        Dim veribank_yil As String
        Dim veribank_grupno As Byte
        Dim poz_no_uzunlugu As Byte
        Dim grupno As Integer
        Dim gelenpozno As String
        Dim msf4t As AxMSFlexGridLib.AxMSFlexGrid

        Try
            msf4t = AxMSFlexGrid1
            If baglanti.State = ConnectionState.Closed Then baglanti.Open()
            ds.Clear()
            If Metrajicmali.Enabled = False Then
                'Metraj İcmalinde Poz no ve Yıla göre sadece birim fiyatlar veri bankasından yerleştirilir.
                veribank_yil = InputBox("HANGİ YILIN BİRİM FİYATLARINI ALMAK İSTİYORSUNUZ.", "YIL SEÇİMİ", Year(Now).ToString)
                If veribank_yil.Length = 0 Then Exit Sub

                Form1.Show()
                Form1.ProgressBar1.Maximum = 3
                Form1.ProgressBar1.Value = 1

                For grupno = 1 To msf4t.Rows - 1
                    ' A row is priced only when it has a column 1 entry, a numeric column 4 and an
                    ' empty column 6, so prices already entered are never overwritten.
                    If Trim(msf4t.TextMatrix(grupno, 1)) <> "" And IsNumeric(msf4t.TextMatrix(grupno, 4)) = True And Trim(msf4t.TextMatrix(grupno, 6)) = "" Then
                        poz_no_uzunlugu = Len(Trim(msf4t.TextMatrix(grupno, 2)))
                        ' The suffix picks the price type. For "25.110/M" the length is 8 and Mid
                        ' at 7 gives "/M", so the lookup uses "25.110" with group 1.
                        If poz_no_uzunlugu > 1 AndAlso (Mid(Trim(msf4t.TextMatrix(grupno, 2)), poz_no_uzunlugu - 1, 2) = "/M" Or Mid(Trim(msf4t.TextMatrix(grupno, 2)), poz_no_uzunlugu - 1, 2) = "/m") Then
                            gelenpozno = Mid(Trim(msf4t.TextMatrix(grupno, 2)), 1, poz_no_uzunlugu - 2) : veribank_grupno = 1

                        ElseIf poz_no_uzunlugu > 1 AndAlso (Mid(Trim(msf4t.TextMatrix(grupno, 2)), poz_no_uzunlugu - 1, 2) = "/D" Or Mid(Trim(msf4t.TextMatrix(grupno, 2)), poz_no_uzunlugu - 1, 2) = "/d") Then
                            gelenpozno = Mid(Trim(msf4t.TextMatrix(grupno, 2)), 1, poz_no_uzunlugu - 2) : veribank_grupno = 2

                        Else : gelenpozno = Trim(msf4t.TextMatrix(grupno, 2)) : veribank_grupno = 3

                        End If

                        table.Clear()
                        ' Both tables are searched for the same year. LIKE without wildcards
                        ' matches the whole poz number, ignoring ASCII case.
                        adaptor.SelectCommand = New SQLiteCommand("SELECT Poz_No, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi FROM Veribankasitesisat WHERE Poz_No Like @pozno AND " & "Poz_Fiyat_Tarihi=@yil" & " UNION Select Poz_No, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi FROM Veribankasitesisat2 WHERE Poz_No Like @pozno AND " & "Poz_Fiyat_Tarihi=@yil", baglanti)
                        adaptor.SelectCommand.Parameters.AddWithValue("@pozno", gelenpozno)
                        adaptor.SelectCommand.Parameters.AddWithValue("@yil", Trim(veribank_yil))
                        adaptor.Fill(table)
                        ' When several rows match, each one overwrites columns 5 and 6, so the
                        ' last row returned decides the result.
                        For Each row As DataRow In table.Rows
                            If veribank_grupno = 1 Then
                                msf4t.TextMatrix(grupno, 5) = row("Poz_Olcu_Birimi")
                                msf4t.TextMatrix(grupno, 6) = row("Poz_Montaj_Fiyati").ToString
                            ElseIf veribank_grupno = 2 Then
                                msf4t.TextMatrix(grupno, 5) = row("Poz_Olcu_Birimi")
                                i = 0
                                ' For "X DEMONTAJ BEDELİ= 12,50 TL" the marker starts at i=3.
                                ' Reading begins at i+17=20, one character past the "=", and the
                                ' next space is at 25, so the cell gets "12,50".
                                If Len("DEMONTAJ BEDELİ=") < Len(Trim(row("Poz_Tarifi"))) Then i = InStr(1, row("Poz_Tarifi").ToString, "DEMONTAJ BEDELİ=", CompareMethod.Text)

                                If i > 0 Then
                                    j = InStr(i + 17, row("Poz_Tarifi").ToString, " ", CompareMethod.Text)
                                    ' With no space after the value, the value runs to the end of
                                    ' the description.
                                    If j = 0 Then j = Len(row("Poz_Tarifi")) + 1
                                    msf4t.TextMatrix(grupno, 6) = Mid(row("Poz_Tarifi").ToString, i + 17, j - (i + 17))
                                Else
                                    ' Without the marker, half the montage price is used, so 40
                                    ' becomes "20".
                                    msf4t.TextMatrix(grupno, 6) = (CSng(row("Poz_Montaj_Fiyati")) / 2).ToString
                                End If
                            ElseIf veribank_grupno = 3 Then
                                msf4t.TextMatrix(grupno, 5) = row("Poz_Olcu_Birimi")
                                msf4t.TextMatrix(grupno, 6) = row("Poz_Birim_Fiyati").ToString

                            End If

                        Next
                    End If
                Next

                Form1.ProgressBar1.Value = 3
                Form1.Close()
                Call Keshesap(AxMSFlexGrid1, False)

            ElseIf Tarifler.Enabled = False Then
                'Tarifler sekmesi yada form açıkken verilerin yerleştirilmesi.
                Form1.Show()
                Form1.ProgressBar1.Maximum = 2
                Form1.ProgressBar1.Value = 1

                'Tarife, birim, birim fiyat, montaj fiyatları veribankasından alınır.
                For grupno = 1 To msf4t.Rows - 1 Step 2
                    ' Guards grupno + 1 so that an odd last row does not index past the grid.
                    If grupno <= msf4t.Rows - 2 Then
                        'GrupBasligi-Malzeme-Iscilik-Nakliye
                        If Trim(msf4t.TextMatrix(grupno, 1)) <> "" And Trim(msf4t.TextMatrix(grupno + 1, 2)) = "" Then
                            table.Clear()
                            adaptor.SelectCommand = New SQLiteCommand("SELECT Poz_No, Poz_Tarifi FROM Veribankasitesisat WHERE Poz_No Like @pozno AND " & "Poz_Tarifi <> ''" & " UNION Select Poz_No, Poz_Tarifi FROM Veribankasitesisat2 WHERE Poz_No Like @pozno AND " & "Poz_Tarifi <> ''", baglanti)
                            adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(msf4t.TextMatrix(grupno, 1)))
                            adaptor.Fill(table)
                            For Each row As DataRow In table.Rows
                                msf4t.TextMatrix(grupno + 1, 2) = row("Poz_Tarifi").ToString
                                Call Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})
                            Next
                        End If
                    End If
                Next

                Form1.ProgressBar1.Value = 2
                Form1.Close()
            End If
            ' Finally repeats these closes, so the connection and progress window also close after
            ' an error or an early Exit Sub.
            baglanti.Close()
            msf4t = Nothing

        Catch
            ' Every exception in the block, whether from the query or from a conversion such as
            ' CSng, ends here with the same message.
            MsgBox("Veri Bankası Bağlantı Sağlanamadı.!")
        Finally
            baglanti.Close()
            Form1.Close()
        End Try

    End Sub


End Class
