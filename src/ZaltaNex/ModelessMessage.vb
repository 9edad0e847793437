' Declares the ModelessMessage class with one private label click handler.
Namespace ZaltaNex
Public Class ModelessMessage
    Private Sub Label1_Click(sender As Object, e As EventArgs)

    End Sub
End Class
End Namespace
