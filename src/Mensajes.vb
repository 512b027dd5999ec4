''' <summary>
''' Cuadros de mensaje del sistema.
''' </summary>
Public Module Mensajes

    Public Sub MensajeAviso(ByVal texto As String, ByVal titulo As String)
        ' Shows only an OK button with a warning icon and returns once the user closes the box.
        MessageBox.Show(texto, titulo, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    Public Sub MensajeError(ByVal texto As String)
        ' The title is always ERROR, so callers pass only the text.
        MessageBox.Show(texto, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Sub MensajeInformacion(ByVal texto As String, ByVal titulo As String)
        MessageBox.Show(texto, titulo, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' True cuando se responde Sí.
    ''' </summary>
    Public Function MensajePregunta(ByVal texto As String, ByVal titulo As String) As Boolean
        ' Any result other than Yes, such as No, returns False.
        Return MessageBox.Show(texto, titulo, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
    End Function

End Module
