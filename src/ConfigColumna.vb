''' <summary>
''' Formato de una columna que crea ManejoIntefaz.CrearColumnaTexto.
''' </summary>
Public Class ConfigColumna
    Public Property Centrado As Boolean
    Public Property AnchoAjustado As Boolean
    Public Property Sorteable As Boolean = True
End Class
