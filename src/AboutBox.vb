' Shows the program's name, version and description; OK closes the dialog.
Public Class AboutBox
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Close()
    End Sub
End Class
