''' <summary>
''' Button1 hides this form and brings up the Screenshot default form.
''' </summary>
Public Class Form6

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Hide()
        Screenshot.Show()
    End Sub
End Class
