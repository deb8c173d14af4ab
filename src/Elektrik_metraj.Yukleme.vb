' Sets up an electrical quantity form and fills its grid from SQLite data banks. On load it styles
' the controls, lists the books from the profile table in ComboBox4 with their positions in
' veriprfno, and reads the job file icsonins.met to choose between the two pricing menus.
' Verial_Click has two modes, picked by which menu item is disabled: it writes unit or
' installation prices for a chosen year into grid columns 5 and 6, or descriptions into the row
' under each code. Both modes share baglanti, adaptor and table and show progress on Form1.
' Closing the form returns to Calisma_kitaplari.
Imports AxMSFlexGridLib
Imports System.Data.SqlClient
Imports galrotia.Veritabani_baglan
Imports System.Data.SQLite
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports Veriler

Partial Public Class Elektrik_metraj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These buttons are declared WithEvents so Handles clauses can bind to them; Escape hides
    ''' Kaydet_prf and Kaydet_birfiy.
    ''' </summary>
    Private WithEvents Kaydet_prf As System.Windows.Forms.Button

    Private WithEvents Kaydet_birfiy As System.Windows.Forms.Button

    Private WithEvents Goturubedelicmal As System.Windows.Forms.Button

    Private WithEvents Birimfiyatmukayeseli As System.Windows.Forms.Button
    Private WithEvents Teklificmal As System.Windows.Forms.Button

    Private Sub Elektrik_metraj_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With this in force, a missing icon file or a failed query skips only that statement, so
        ' loading carries on with whatever did succeed.
        On Error Resume Next

        ' The icons get ImageList indexes 0, 1 and 2 in the order they are added.
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/TLSimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Dolarsimge.gif"))
        imageList1.Images.Add(Image.FromFile(Application.StartupPath & "/Eurosimge.gif"))

        textBox1.Text = Sifre_reg.asisinadi

        DuzenMenu.Enabled = False
        AraclarMenu.Enabled = False
        GorunumMenu.Enabled = False

        KaydetMenu.Enabled = False
        OnizlemeMenu.Enabled = False
        YazdirMenu.Enabled = False
        BulMenu.Enabled = False
        ToolStrip1.Enabled = False

        ' TextBox5 is the style source, so textBox1, TextBox2 and the grid use its font and
        ' colour.
        textBox1.ForeColor = TextBox5.ForeColor
        textBox1.Font = TextBox5.Font
        Fonksiyonlar.Text1_yazibuyuk(textBox1, False)

        TextBox2.Font = TextBox5.Font
        TextBox2.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColor = TextBox5.ForeColor
        AxMSFlexGrid1.ForeColorFixed = TextBox5.ForeColor
        AxMSFlexGrid1.Font = TextBox5.Font

        ComboBox1.Items.Add("İNŞAAT İŞLERİ")
        ComboBox1.Items.Add("TESİSAT İŞLERİ")
        ComboBox1.Items.Add("ELEKTRİK İŞLERİ")
        ComboBox1.Items.Add("TEFRİŞ-PEYZAJ İŞLERİ")
        ' This sets Text, not SelectedItem, so the saved value shows even if it matches none of
        ' the four entries.
        ComboBox1.Text = My.Settings.elkbrans
        ComboBox6.Items.Add("Götürü Bedel")
        ComboBox6.Items.Add("Birim Fiyat Teklif")


        kitapsecins = My.Settings.elkkitap
        kesifguncel = False
        ' If both settings are True, oransec1 wins; if both are False, neither check mark is
        ' changed.
        If My.Settings.oransec1 = True Then
            GeneleOranMenu.Checked = True
            GruplaraOranMenu.Checked = False
        ElseIf My.Settings.oransec2 = True Then
            GeneleOranMenu.Checked = False
            GruplaraOranMenu.Checked = True
        End If

        Dim adapter As New SQLiteDataAdapter
        Dim dstbl As New DataTable
        If prfbaglanti.State = ConnectionState.Closed Then prfbaglanti.Open()
        adapter.SelectCommand = New SQLiteCommand("Select * FROM VeribankasiKitaplariprofil", prfbaglanti)
        dstbl.Clear()
        adapter.Fill(dstbl)
        ComboBox4.Items.Clear()
        ComboBox4.Text = ""
        Dim suro As DataRow
        ' Each row appends its book name to ComboBox4 and its position to veriprfno in the same
        ' order; veriprfno is not cleared first.
        For Each suro In dstbl.Rows
            ComboBox4.Items.Add(suro("Kitaplar"))
            veriprfno.Add(suro("Poz_Kitaplik_Sirasi"))
        Next
        prfbaglanti.Close()

        ComboBox4.Text = My.Settings.prfkitap
        kitapdegistimi = True
        prfkitapdegistimi = True

        ' On a user machine the network connection is made first, and if bagyokdevam is False,
        ' loading stops before the job file is read and the menu checks are set.
        If Ag_baglanti.bilgisayar_sec = "KULLANICI" Then
            Ag_baglanti.Agbag()
            If Ag_baglanti.bagyokdevam = False Then

                Exit Sub
            End If
        End If

        Dim HesapBaslik As String = ""
        Dim Excel_data As String = ""
        ' kayitno is the record counter for the loop below, so it is reset before reading.
        Sifre_reg.kayitno = 0
        ' Dir returns an empty string when the file is absent, so HesapBaslik stays empty and the
        ' götürü bedel default below applies.
        If Dir(Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "icsonins.met") <> "" Then
            Err.Clear()
            ' The file is opened read-only for random access with 200-byte records on file number
            ' 23.
            FileOpen(23, Sifre_reg.galrotiadosyayolu & "\Galrotia Dosyalar\" & Sifre_reg.DosyaAdlari & "\" & Sifre_reg.isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.Read, , 200)

            ' Err.Clear beforehand keeps an error left over from earlier Resume Next statements
            ' from ending the loop before its first pass; any read error or end of file stops it.
            Do Until Err.Number <> 0 OrElse EOF(23)
                Sifre_reg.kayitno = Sifre_reg.kayitno + 1
                FileGet(23, Excel_data, Sifre_reg.kayitno)

                ' Only records 2, 4 and 17 are kept: the first two go to semisye and record 17
                ' holds the pricing type.
                If Sifre_reg.kayitno = 2 Then
                    semisye(0) = Excel_data
                ElseIf Sifre_reg.kayitno = 4 Then
                    semisye(1) = Excel_data
                ElseIf Sifre_reg.kayitno = 17 Then
                    HesapBaslik = Excel_data
                End If
            Loop
            FileClose(23)
        End If
        ' Any other text, including the empty string when the file is absent, falls to the götürü
        ' bedel default.
        If HesapBaslik = "birim fiyat teklif" Then
            Goturubedelmenu.Checked = False
            Birimfiyatteklifmenu.Checked = True
        ElseIf HesapBaslik = "götürü bedel" Then
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
        Else
            Goturubedelmenu.Checked = True
            Birimfiyatteklifmenu.Checked = False
        End If

    End Sub

    Private Sub Elektrik_metraj_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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

    Private Sub Elektrik_metraj_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' A True value triggers a warning that data was entered but the METRAJ İCMALİ page was not
        ' opened to update it.
        If kesifguncel = True Then
            MsgBox("Metraj Sayfanıza veri girişi yaptınız. Güncellemek için 'METRAJ İCMALİ' sayfasına giriş yapmadınız.", MsgBoxStyle.Critical, "Uyarı")
        End If

        Calisma_kitaplari.Show()
        Calisma_kitaplari.Klasorsecim()
    End Sub

    Private Sub Veribank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Veribank.Click
        On Error Resume Next

        Veri_bankasi.Show()
        Veri_bankasi.BringToFront()
        Veri_bankasi.WindowState = FormWindowState.Normal

    End Sub

    Private Sub Verial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Verial.Click
        Try
            With AxMSFlexGrid1
                If baglanti.State = ConnectionState.Closed Then baglanti.Open()
                ds.Clear()
                ' The disabled menu item picks the mode: prices when Metrajicmali is disabled,
                ' otherwise descriptions when Tarifler is disabled; if neither is, the connection
                ' is only opened and closed.
                If Metrajicmali.Enabled = False Then
                    Dim Yil As String
                    Dim mesaj As String = "HANGİ YILIN BİRİM FİYATLARINI ALMAK İSTİYORSUNUZ."
                    Dim baslik As String = "YIL SEÇİMİ"
                    Dim varsayilan As String = Now.Year

                    ' Cancel returns an empty string; Exit Sub still runs the Finally block.
                    Yil = InputBox(mesaj, baslik, varsayilan)
                    If Yil.Length = 0 Then Exit Sub
                    Dim Nearest As Integer
                    Dim pozkod As String
                    Dim Olcuno As Byte
                    Dim birimfiyatmontajno As Byte
                    Dim MFarkkyeri As Integer
                    Form1.Show()
                    Form1.ProgressBar1.Maximum = 3
                    Form1.ProgressBar1.Value = 1

                    For Satir = 1 To .Rows - 1
                        ' A row is filled only if it has a code in column 1, a number in column 4
                        ' and an empty price in column 6, so prices already there are not
                        ' overwritten.
                        If Trim(.TextMatrix(Satir, 1)) <> "" And IsNumeric(.TextMatrix(Satir, 4)) And Trim(.TextMatrix(Satir, 6)) = "" Then
                            ' Olcuno is a Byte, so a code longer than 255 characters overflows and
                            ' goes to the Catch. A code shorter than 2 characters has no
                            ' suffix and is looked up as it is.
                            Olcuno = Len(Trim(.TextMatrix(Satir, 2)))
                            ' For example, "15.01.01/M" has length 10, Mid from position 9 gives
                            ' "/M", so the lookup code is "15.01.01" and mode 1 (installation
                            ' price) applies.
                            If Olcuno > 1 AndAlso (Mid(Trim(.TextMatrix(Satir, 2)), Olcuno - 1, 2) = "/M" Or Mid(Trim(.TextMatrix(Satir, 2)), Olcuno - 1, 2) = "/m") Then
                                pozkod = Mid(Trim(.TextMatrix(Satir, 2)), 1, Olcuno - 2)
                                birimfiyatmontajno = 1
                            ElseIf Olcuno > 1 AndAlso (Mid(Trim(.TextMatrix(Satir, 2)), Olcuno - 1, 2) = "/D" Or Mid(Trim(.TextMatrix(Satir, 2)), Olcuno - 1, 2) = "/d") Then
                                pozkod = Mid(Trim(.TextMatrix(Satir, 2)), 1, Olcuno - 2)
                                birimfiyatmontajno = 2
                            Else
                                pozkod = Trim(.TextMatrix(Satir, 2))
                                birimfiyatmontajno = 3
                            End If
                            table.Clear()
                            ' A new command is built for each row, so parameters never pile up;
                            ' UNION merges both tables and drops duplicate rows.
                            adaptor.SelectCommand = New SQLiteCommand("SELECT Poz_No, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi FROM Veribankasielektrik WHERE Poz_No Like @pozkod AND Poz_Fiyat_Tarihi=@yil UNION Select Poz_No, Poz_Olcu_Birimi, Poz_Birim_Fiyati, Poz_Montaj_Fiyati, Poz_Tarifi, Poz_Fiyat_Tarihi FROM Veribankasielektrik2 WHERE Poz_No Like @pozkod AND Poz_Fiyat_Tarihi=@yil", baglanti)
                            adaptor.SelectCommand.Parameters.AddWithValue("@pozkod", pozkod)
                            adaptor.SelectCommand.Parameters.AddWithValue("@yil", Trim(Yil))
                            adaptor.Fill(table)
                            Dim suro As DataRow
                            ' When several rows match, each one overwrites columns 5 and 6, so the
                            ' last match wins.
                            For Each suro In table.Rows
                                If birimfiyatmontajno = 1 Then

                                    .TextMatrix(Satir, 5) = suro("Poz_Olcu_Birimi")
                                    .TextMatrix(Satir, 6) = suro("Poz_Montaj_Fiyati").ToString
                                ElseIf birimfiyatmontajno = 2 Then
                                    .TextMatrix(Satir, 5) = suro("Poz_Olcu_Birimi")
                                    MFarkkyeri = 0

                                    ' The label is searched for without regard to case, and only
                                    ' when the trimmed description is longer than the 16-character
                                    ' label.
                                    If Len("DEMONTAJ BEDELİ=") < Len(Trim(suro("Poz_Tarifi"))) Then
                                        MFarkkyeri = InStr(1, suro("Poz_Tarifi").ToString, "DEMONTAJ BEDELİ=", CompareMethod.Text)
                                    End If

                                    If MFarkkyeri > 0 Then
                                        ' The value starts 17 characters after the label start,
                                        ' one past "=". In "X DEMONTAJ BEDELİ= 12,50 TL" the label
                                        ' is at 3, so the search starts at 20, the next space is
                                        ' at 25, and "12,50" is taken.
                                        Nearest = InStr(MFarkkyeri + 17, suro("Poz_Tarifi").ToString, " ", CompareMethod.Text)


                                        If Nearest = 0 Then
                                            Nearest = Len(suro("Poz_Tarifi")) + 1
                                        End If
                                        .TextMatrix(Satir, 6) = Mid(suro("Poz_Tarifi").ToString, MFarkkyeri + 17, Nearest - (MFarkkyeri + 17))
                                    Else
                                        ' With no label, half the installation price is used; a
                                        ' null price fails CSng and goes to the Catch.
                                        .TextMatrix(Satir, 6) = (CSng(suro("Poz_Montaj_Fiyati")) / 2).ToString

                                    End If
                                ElseIf birimfiyatmontajno = 3 Then
                                    .TextMatrix(Satir, 5) = suro("Poz_Olcu_Birimi")
                                    .TextMatrix(Satir, 6) = suro("Poz_Birim_Fiyati").ToString
                                End If
                            Next
                        End If
                    Next
                    Form1.ProgressBar1.Value = 3
                    Form1.Close()

                    Keshesap(AxMSFlexGrid1, False)

                ElseIf Tarifler.Enabled = False Then
                    Form1.Show()
                    Form1.ProgressBar1.Maximum = 2
                    Form1.ProgressBar1.Value = 1


                    ' Rows come in pairs, code on Satir and description on Satir+1; the Satir <=
                    ' Rows-2 check makes sure the description row exists.
                    For Satir = 1 To .Rows - 1 Step 2
                        If Satir <= .Rows - 2 AndAlso (Trim(.TextMatrix(Satir, 1)) <> "" And Trim(.TextMatrix(Satir + 1, 2)) = "") Then
                            table.Clear()
                            ' Rows with an empty description are excluded, and a NULL description
                            ' also fails the <> test.
                            adaptor.SelectCommand = New SQLiteCommand("SELECT Poz_No, Poz_Tarifi FROM Veribankasielektrik WHERE Poz_No Like @pozno AND Poz_Tarifi <> ''" & " UNION Select Poz_No, Poz_Tarifi FROM Veribankasielektrik2 WHERE Poz_No Like @pozno AND Poz_Tarifi <> ''", baglanti)
                            adaptor.SelectCommand.Parameters.AddWithValue("@pozno", Trim(.TextMatrix(Satir, 1)))

                            adaptor.Fill(table)
                            Dim suro As DataRow
                            For Each suro In table.Rows

                                ' Each match overwrites the description cell and calls Sonbuyukkes
                                ' with {2, 2}, so the last match is what remains.
                                .TextMatrix(Satir + 1, 2) = suro("Poz_Tarifi").ToString

                                Sonbuyukkes(Me, AxMSFlexGrid1, TextBox2, {2, 2})


                            Next

                        End If
                    Next
                    Form1.ProgressBar1.Value = 2
                    Form1.Close()
                End If

                baglanti.Close()
            End With
        Catch

            ' This message appears for any exception in the block, including conversion errors,
            ' not only failed connections.
            MsgBox("Veri Bankası Bağlantı Sağlanamadı.!")
        Finally
            ' Runs after success, failure or Exit Sub; closing a connection that is already closed
            ' has no effect.
            baglanti.Close()
            Form1.Close()
        End Try

    End Sub
End Class
