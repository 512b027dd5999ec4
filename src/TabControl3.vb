''' <summary>
''' Pestañas de la ventana principal; ManejoIntefaz.ActivaTabxIndice elige la que se muestra.
''' </summary>
Public Class TabControl3
    Inherits TabControl
End Class

''' <summary>
''' Datos del cambio de pestaña para SelectedTabPageChangeEventHandler.
''' </summary>
Public Class TabPageChangeEventArgs
    Inherits EventArgs
End Class
