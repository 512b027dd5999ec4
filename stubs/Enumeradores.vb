' Sustituto de la biblioteca SqlHelper del fabricante (Enumeradores), que aquí no se puede obtener.
Namespace SqlHelper

    Public Class Enumeradores
        Public Enum TipoResultado
            DataTable
        End Enum
    End Class

End Namespace
