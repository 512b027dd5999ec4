''' <summary>
''' Estado del sistema que muestra la etiqueta de la ventana principal.
''' </summary>
Public Class Estado
    Public Property Id As EnumsGlobales.EDO_SISTEMA
End Class
