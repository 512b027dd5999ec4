' Sustituto de la biblioteca Calcular_Ciclo_Periodo del fabricante (CiclosEscolaresFacade), que aquí no se puede obtener.
' Calcula los ciclos a partir de la fecha, con periodos de seis meses: S1 de agosto a enero del
' ciclo A-(A+1), S2 de febrero a julio del mismo ciclo.
Namespace Calcular_Ciclo_Periodo

    Public Class CiclosEscolaresFacade

        ''' <summary>
        ''' La conexión no hace falta aquí: los ciclos se calculan de la fecha.
        ''' </summary>
        Public Sub New(ByVal conexion As String)
        End Sub

        ''' <summary>
        ''' Crea el ciclo a partir de su clave ("2026-2027") y su periodo ("S1").
        ''' </summary>
        Public Function Crear(ByVal ciclo As String, ByVal periodo As String) As CicloEscolar
            Return New CicloEscolar(CInt(ciclo.Split("-"c)(0)), periodo)
        End Function

        ''' <summary>
        ''' Solo calcula periodos semestrales (meses = 6, como lo llama el programa); sin
        ''' intersemestrales, el ciclo anterior de un S1 es el S2 del ciclo previo.
        ''' </summary>
        Public Function GetCicloEscolarActualYAnterior(ByVal meses As Integer, ByVal fecha As Date, ByVal incluirIntersemestrales As Boolean) As CiclosEscolaresActualYAnterior
            ' Enero todavía pertenece al S1 que empezó en agosto del año anterior.
            Dim anioInicio As Integer = If(fecha.Month >= 8, fecha.Year, fecha.Year - 1)
            Dim actual As New CicloEscolar(anioInicio, If(fecha.Month >= 8 OrElse fecha.Month = 1, "S1", "S2"))
            Dim anterior As CicloEscolar = If(actual.Periodo = "S1", New CicloEscolar(anioInicio - 1, "S2"), New CicloEscolar(anioInicio, "S1"))
            Return New CiclosEscolaresActualYAnterior With {.CicloEscolarActual = actual, .CicloEscolarAnterior = anterior}
        End Function

    End Class

End Namespace
