''' <summary>
''' Form whose load handler is empty, so it adds no behaviour.
''' </summary>
Public Class Working
    Private Sub Working_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
