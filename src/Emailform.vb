''' <summary>
''' Reads a phone number from the masked text box and stores a reformatted copy in shared
''' Telefon_kayit. Input over 13 characters closes the form and calls
''' Calisma_kitaplari.Lisansnosorgula; shorter input shows an error.
''' </summary>
Public Class Emailform
    Private Sub Emailform_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MaskedTextBox1.Text = ""
    End Sub

    Private Sub Tamam_Click(sender As Object, e As EventArgs) Handles Tamam.Click
        On Error Resume Next
        Dim Numara As String
        Dim sayac As Byte
        Numara = Trim(MaskedTextBox1.Text)
        Telefon_kayit = ""
        If Numara.Length > 13 Then
            For sayac = 1 To Numara.Length
                ' The sixth character is replaced by a space rather than copied, so the result
                ' keeps the input's length.
                If sayac = 6 Then
                    Telefon_kayit = Telefon_kayit + " "
                Else
                    Telefon_kayit = Telefon_kayit + Mid(Numara, sayac, 1)
                End If
            Next
            Close()
            Calisma_kitaplari.Lisansnosorgula()

        Else
            MsgBox("Telefon Numarası Eksik", MsgBoxStyle.Critical)
        End If

    End Sub

End Class
