''' <summary>
''' Settings form that shows four numeric values from Sifre_reg fields and lets the user edit them
''' on two tabs. Each save button handles only its own tab's pair, updating the field and calling
''' Sifre_reg.DegerYaz with a string key. Clicking the tab control refills the selected tab's boxes
''' from the fields, which discards any unsaved edits. Escape or Cik closes the form.
''' </summary>
Public Class Seceneklert
    Private Sub Seceneklert_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TopMost = True
        ' With KeyPreview on, the form's KeyDown handler sees Escape even while a text box has
        ' focus.
        KeyPreview = True
        Kdvorani.Text = Sifre_reg.kdv.ToString
        Bkatsayi.Text = Sifre_reg.bkat.ToString
        Damgavergi.Text = Sifre_reg.damgav.ToString
        Kdvtevkifat.Text = Sifre_reg.kdvtev.ToString
    End Sub
    Private Sub Kaydet1_Click(sender As Object, e As EventArgs) Handles Kaydet1.Click
        Try
            ' A value is written only when it parses and differs from the field. If the second box
            ' then fails to parse, the first value is already saved when the error message
            ' appears.
            If Sifre_reg.kdv <> Convert.ToSingle(Trim(Kdvorani.Text)) Then
                Sifre_reg.kdv = Convert.ToSingle(Trim(Kdvorani.Text))
                ' The trimmed text is passed on, not the parsed Single, so the stored string keeps
                ' the user's own formatting.
                Sifre_reg.DegerYaz("kdv", Trim(Kdvorani.Text))
            End If
            If Sifre_reg.bkat <> Convert.ToSingle(Trim(Bkatsayi.Text)) Then
                Sifre_reg.bkat = Convert.ToSingle(Trim(Bkatsayi.Text))
                Sifre_reg.DegerYaz("bkat", Trim(Bkatsayi.Text))
            End If
        Catch ex As Exception
            MsgBox("Rakam girmelisiniz.", MsgBoxStyle.Critical, "Hata Mesajı")
        End Try
    End Sub
    Private Sub Cik_Click(sender As Object, e As EventArgs) Handles Cik.Click
        Me.Close()
    End Sub
    Private Sub Kaydet2_Click(sender As Object, e As EventArgs) Handles Kaydet2.Click
        Try
            If Sifre_reg.damgav <> Convert.ToSingle(Trim(Damgavergi.Text)) Then
                Sifre_reg.damgav = Convert.ToSingle(Trim(Damgavergi.Text))
                Sifre_reg.DegerYaz("damgav", Trim(Damgavergi.Text))
            End If
            ' Same pattern as the first tab. A bad Damgavergi entry stops the handler before
            ' Kdvtevkifat is checked.
            If Sifre_reg.kdvtev <> Convert.ToSingle(Trim(Kdvtevkifat.Text)) Then
                Sifre_reg.kdvtev = Convert.ToSingle(Trim(Kdvtevkifat.Text))
                Sifre_reg.DegerYaz("kdvtev", Trim(Kdvtevkifat.Text))
            End If
        Catch ex As Exception
            MsgBox("Rakam girmelisiniz.", MsgBoxStyle.Critical, "Hata Mesajı")
        End Try
    End Sub
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        If TabControl1.SelectedIndex = 0 Then
            Kdvorani.Text = Sifre_reg.kdv.ToString
            Bkatsayi.Text = Sifre_reg.bkat.ToString
        ElseIf TabControl1.SelectedIndex = 1 Then
            Damgavergi.Text = Sifre_reg.damgav.ToString
            Kdvtevkifat.Text = Sifre_reg.kdvtev.ToString
        End If
    End Sub
    Private Sub Seceneklert_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
