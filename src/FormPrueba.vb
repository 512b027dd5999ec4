''' <summary>
''' An empty form whose Load handler does nothing when the form opens.
''' </summary>
Public Class FormPrueba

    Private Sub FormPrueba_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
