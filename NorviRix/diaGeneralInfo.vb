Public Class diaGeneralInfo

    'The caller reads TextBox1-8 back after the dialog closes.
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
