''' <summary>
''' Checks that a text is neither Nothing nor empty and returns that result. When the check fails,
''' it shows a required-information warning through Mensajes. One overload puts the given field name
''' at the start of the message.
''' </summary>
Public Module ValidadorTexto
    Public Function ValidarTexto(texto As String, nombre As String)
        Dim esValido As Boolean = Not String.IsNullOrEmpty(texto)
        If Not esValido Then
            Mensajes.MensajeAviso($"{nombre}: Es necesario colocar las instrucciones.", "INFORMACIÓN REQUERIDA")
        End If
        Return esValido
    End Function
    Public Function ValidarTexto(texto As String)
        Dim esValido As Boolean = Not String.IsNullOrEmpty(texto)
        If Not esValido Then
            Mensajes.MensajeAviso($" Es necesario colocar las instrucciones.", "INFORMACIÓN REQUERIDA")
        End If
        Return esValido
    End Function
End Module
