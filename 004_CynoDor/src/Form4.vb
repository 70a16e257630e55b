''' <summary>
''' Declares a form class whose Load event handler does no work when raised.
''' </summary>
Public Class Form4

    Private Sub Form4_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
