' Keeps a work item's start date, duration in days and end date in step across three text boxes, a
' month calendar, column 3 of AxMSFlexGrid1 and records 39 to 41 of the work's icsonins.met file.
' Editing the start date or the duration recomputes the end date as start plus duration minus one
' day. The file is then rewritten by copying it into icsonins1.met, deleting the original and
' renaming the copy. The fields isbaslama and issure hold the last stored values so that an
' unchanged edit skips the rewrite.
Partial Public Class Icmal
    Inherits System.Windows.Forms.Form

    Private Sub TextBox12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.TextChanged
        Try
            ' Both values matching the stored ones means nothing has changed since the last
            ' rewrite, so the file is not touched.
            If TextBox3.Text = isbaslama And TextBox12.Text = issure Then
                Exit Sub
            End If

            TextBox3.Refresh()
            ' Without a valid start date nothing is stored. A duration typed before a start date
            ' is picked is written later, when TextBox3_TextChanged sees it.
            If IsDate(TextBox3.Text) Then
                If Val(TextBox12.Text) > 0 Then
                    ' The start day counts as day one. A duration of 10 adds 9 days, and a
                    ' duration of 1 gives an end date equal to the start.
                    TextBox13.Text = DateAdd("d", Val(TextBox12.Text) - 1, Convert.ToDateTime(TextBox3.Text))
                End If

                ' These run even when the duration is zero or empty, so record 41 then gets
                ' whatever end date TextBox13 already shows.
                issure = TextBox12.Text
                isbitim = TextBox13.Text

                ' Row 2 shows the duration and row 3 the end date; row 1, the start date, is set
                ' by the calendar handler.
                AxMSFlexGrid1.TextMatrix(2, 3) = TextBox12.Text
                AxMSFlexGrid1.TextMatrix(3, 3) = TextBox13.Text
                ' Runs ComboBox1's selection handler directly so its work is repeated with the
                ' updated values.
                ComboBox1_SelectedIndexChanged(sender, e)


                If bilgisayar_sec = "KULLANICI" Then
                    Agbag()
                End If

                ' Both files are opened for random access with 200-byte records, the source as
                ' file number 23 and the copy as 24. These numbers must not already be open when
                ' this runs.
                FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
                kayitno = 1
                ' Exactly 50 records are written. Karsilasma is reset before each read, so records
                ' past the end of the source are written as a single space and a short source is
                ' padded out. Record 40 takes the duration and 41 the end date.
                Do
                    Karsilasma = " "
                    If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                    If kayitno = 40 Then
                        FilePut(24, TextBox12.Text, kayitno)
                    ElseIf kayitno = 41 Then
                        FilePut(24, TextBox13.Text, kayitno)
                    Else
                        FilePut(24, Karsilasma, kayitno)
                    End If
                    kayitno = kayitno + 1
                Loop Until kayitno > 50
                FileClose(23)
                FileClose(24)
                ' The source is replaced in two steps, delete then rename, using the same paths as
                ' TextBox3_TextChanged.
                Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
                Rename((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met"), (galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met"))
            End If
        Catch
            ' Any failure, such as a bad path or a locked file, closes both file numbers and shows
            ' a connection message instead of throwing.
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    Private Sub TextBox12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        On Error Resume Next
        ' Digits and backspace pass, and any other typed key is blanked so it never reaches the
        ' box. Pasted text does not go through KeyPress.
        If Not IsNumeric(e.KeyChar) Then
            If e.KeyChar <> vbBack Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    Private Sub TextBox12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox12.Click
        MonthCalendar1.Visible = False
    End Sub

    Private Sub TextBox13_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress
        On Error Resume Next
        ' The end date is only set by code from the start date and the duration, so every typed
        ' key is blanked.
        e.KeyChar = ""
    End Sub

    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        On Error Resume Next
        ' Setting this text fires TextBox3_TextChanged, which stores the start date as record 39
        ' and, with a duration, the duration and end date as records 40 and 41.
        TextBox3.Text = MonthCalendar1.SelectionStart.Date
        ' Row 1 of column 3 mirrors the start date.
        AxMSFlexGrid1.TextMatrix(1, 3) = TextBox3.Text
        ' With no positive duration, the end date and rows 2 and 3 are left as they were.
        If Val(TextBox12.Text) > 0 Then
            ' Uses the same start-plus-duration-minus-one rule as TextBox12_TextChanged.
            TextBox13.Text = DateAdd("d", Val(TextBox12.Text) - 1, MonthCalendar1.SelectionStart.Date)
            AxMSFlexGrid1.TextMatrix(2, 3) = TextBox12.Text
            AxMSFlexGrid1.TextMatrix(3, 3) = TextBox13.Text
            ComboBox1_SelectedIndexChanged(sender, e)

        End If
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        Try
            If TextBox3.Text = isbaslama Then
                Exit Sub
            End If
            If bilgisayar_sec = "KULLANICI" Then
                Agbag()
            End If
            ' Stored before the rewrite, so TextBox12_TextChanged's unchanged check compares
            ' against the new start.
            isbaslama = TextBox3.Text

            ' Same copy-and-replace as in TextBox12_TextChanged, with record 39 replaced by the
            ' start date and, when a duration is set, records 40 and 41 by it and the end date.
            FileOpen(23, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            FileOpen(24, galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Default, 200)
            kayitno = 1
            Do
                Karsilasma = " "
                If EOF(23) = False Then FileGet(23, Karsilasma, kayitno)
                ' Record 39 takes the start text as it stands, with no IsDate check. If the
                ' duration is positive, the end date is converted from that text, and a start that
                ' is not a date throws into the Catch.
                If kayitno = 39 Then
                    FilePut(24, TextBox3.Text, kayitno)
                ElseIf kayitno = 40 And Val(TextBox12.Text) > 0 Then
                    issure = TextBox12.Text
                    FilePut(24, issure, kayitno)
                ElseIf kayitno = 41 And Val(TextBox12.Text) > 0 Then
                    ' The end date is recomputed from the start and duration here rather than read
                    ' from TextBox13.
                    isbitim = DateAdd("d", Val(TextBox12.Text) - 1, Convert.ToDateTime(TextBox3.Text))
                    FilePut(24, isbitim, kayitno)
                Else
                    FilePut(24, Karsilasma, kayitno)
                End If
                kayitno = kayitno + 1
            Loop Until kayitno > 50
            FileClose(23)
            FileClose(24)
            Kill(galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met")
            Rename((galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins1.met"), (galrotiadosyayolu & "\Galrotia Dosyalar\" & DosyaAdlari & "\" & isinadi & "\" & "icsonins.met"))
        Catch
            FileClose(23)
            FileClose(24)
            MsgBox("Dosyalara Bağlantı Sağlanamadı.!")
        End Try
    End Sub

    Public Sub Dugme_Kullan()
        ' Fixed pixel positions for the default layout, with the form 1060 wide.
        Me.Width = 1060
        panel1.Left = 828
        panel2.Left = 828
        panel3.Left = 828
        Panel4.Left = 828
        Panel5.Left = 722
        
        TreeView1.Left = 291
        label1.Left = 833
        label2.Left = 839
        label6.Left = 882
        Calismakitap.Left = 875
        Anasayfa.Left = 875

        DuzenMenu.Enabled = True
        AraclarMenu.Enabled = True
        GorunumMenu.Enabled = True
        ToolStrip1.Enabled = True

        ' Hides the start, duration and end date boxes, the calendar and both grids.
        TextBox2.Visible = False
        TextBox5.Visible = False
        ComboBox1.Visible = False
        TextBox3.Visible = False
        TextBox12.Visible = False
        TextBox13.Visible = False
        MonthCalendar1.Visible = False
        ContextMenuStrip1.Visible = False
        AxMSFlexGrid1.Visible = False
        AxMSFlexGrid4.Visible = False

        ' Page navigation, save, preview and print toolbar buttons are switched off in this
        ' layout.
        Toolgerial.Enabled = False
        Toolilerigit.Enabled = False
        Toolsayfageri.Enabled = False
        Toolsayfaileri.Enabled = False
        Toolkaydet.Enabled = False
        Toolonizleme.Enabled = False
        Toolyazdir.Enabled = False

        TextBox1.Clear()
        TextBox1.Text = asisinadi

        ' Every section button is enabled and set to white here. In Onizyazdir, a disabled button
        ' selects the print arguments.
        Icmalsayfa.Enabled = True
        Birfiytekicmal.Enabled = True
        Tekfiyicmal.Enabled = True
        Pursantajicmal.Enabled = True
        Yerteslimi.Enabled = True
        Geneltekniksart.Enabled = True
        Ozeltekniksart.Enabled = True
        Siraliiskalem.Enabled = True
        Siralianaliztab.Enabled = True
        Siralianalizlis.Enabled = True
        Bosanalizformat.Enabled = True
        Insaatisprog.Enabled = True
        Tesisatisprog.Enabled = True
        Elektrikisprog.Enabled = True
        Tefrisisprog.Enabled = True
        Yerteslimi.Enabled = True
        Geneltekniksart.Enabled = True
        Ozeltekniksart.Enabled = True
        Yazi_editor.Enabled = True

        Icmalsayfa.BackColor = Color.White
        Birfiytekicmal.BackColor = Color.White
        Tekfiyicmal.BackColor = Color.White
        Pursantajicmal.BackColor = Color.White
        Yerteslimi.BackColor = Color.White
        Geneltekniksart.BackColor = Color.White
        Ozeltekniksart.BackColor = Color.White
        Siraliiskalem.BackColor = Color.White
        Siralianaliztab.BackColor = Color.White
        Siralianalizlis.BackColor = Color.White
        Bosanalizformat.BackColor = Color.White
        Insaatisprog.BackColor = Color.White
        Tesisatisprog.BackColor = Color.White
        Elektrikisprog.BackColor = Color.White
        Tefrisisprog.BackColor = Color.White
        Yerteslimi.BackColor = Color.White
        Geneltekniksart.BackColor = Color.White
        Ozeltekniksart.BackColor = Color.White
        Yazi_editor.BackColor = Color.White
        WordBelgesineDonMenu.Enabled = True
        ' Closes the text editor form as part of the reset.
        My.Forms.Yazi_editoru.Close()
    End Sub

    Public Sub Dugme_cik()
        ' Re-enables only these four section buttons and leaves the others as they are.
        Yerteslimi.Enabled = True
        Geneltekniksart.Enabled = True
        Ozeltekniksart.Enabled = True
        Yazi_editor.Enabled = True
    End Sub
    Public Sub Onizcik()
        Me.Enabled = True

    End Sub

    Public Sub Onizyazdir()
        On Error Resume Next
        ' With yz1 below 1, nothing is printed.
        If yz1 < 1 Then Exit Sub
        ' Branches are tried in order, and the first disabled section button picks the
        ' FlexGridPrint arguments. The first four buttons share one setting, as do the last four.
        ' If no button is disabled, nothing is printed, and On Error Resume Next lets a failing
        ' print return silently.
        If Icmalsayfa.Enabled = False Or Birfiytekicmal.Enabled = False Or Tekfiyicmal.Enabled = False Or Pursantajicmal.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 5, 0, 0)
        ElseIf Siraliiskalem.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
        ElseIf Siralianaliztab.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 10, 0, 0)
        ElseIf Siralianalizlis.Enabled = False Then
            ' Uses the same arguments as the Siraliiskalem branch.
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 8, 0, 0)
        ElseIf Bosanalizformat.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 9, 2, 2)
        ElseIf Insaatisprog.Enabled = False Or Tesisatisprog.Enabled = False Or Elektrikisprog.Enabled = False Or Tefrisisprog.Enabled = False Then
            FlexGridPrint(Me, AxMSFlexGrid1, AxMSFlexGrid3, TextBox1, 101, 1, 0)
        End If

    End Sub
End Class
