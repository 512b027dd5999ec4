' Sustituto de la biblioteca Calcular_Ciclo_Periodo del fabricante (CicloEscolar), que aquí no se puede obtener.
Namespace Calcular_Ciclo_Periodo

    ''' <summary>
    ''' Un ciclo escolar y su periodo, por ejemplo 2026-2027 / S1.
    ''' </summary>
    Public Class CicloEscolar
        Public ReadOnly Property AnioInicio As Integer
        Public ReadOnly Property AnioFin As Integer
        Public ReadOnly Property Periodo As String

        Public Sub New(ByVal anioInicio As Integer, ByVal periodo As String)
            Me.AnioInicio = anioInicio
            Me.AnioFin = anioInicio + 1
            Me.Periodo = periodo
        End Sub

        Public ReadOnly Property Ciclo As String
            Get
                Return String.Format("{0}-{1}", AnioInicio, AnioFin)
            End Get
        End Property
    End Class

    Public Class CiclosEscolaresActualYAnterior
        Public Property CicloEscolarActual As CicloEscolar
        Public Property CicloEscolarAnterior As CicloEscolar
    End Class

End Namespace
