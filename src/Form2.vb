''' <summary>
''' Clicking Label4 ends the whole application, closing every open form.
''' </summary>
Public Class Form2

    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click
        Application.Exit()
    End Sub
End Class
