''' <summary>
''' Reads a non-blank license number into shared Lisans_No, then closes the form and calls
''' Calisma_kitaplari.Lisansnosorgulama; blank input leaves Lisans_No empty.
''' </summary>
Public Class Numara

    Private Sub Numara_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = ""
    End Sub

    Private Sub Tamam_Click(sender As Object, e As EventArgs) Handles Tamam.Click
        On Error Resume Next
        Lisans_No = ""
        If Trim(TextBox1.Text) <> "" Then
            Lisans_No = Trim(TextBox1.Text)
            Close()
            Calisma_kitaplari.Lisansnosorgulama()
        End If

    End Sub

End Class
