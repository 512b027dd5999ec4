''' <summary>
''' Fecha de RangosFechas.json dada como la semana-ésima vez que cae dia_semana (0 domingo … 6
''' sábado) en el mes: mes 8, dia_semana 1, semana 2 es el segundo lunes de agosto.
''' </summary>
Public Class FechaJSON
    Private ReadOnly _anio, _mes, _diaSemana, _semana As Short

    Public Sub New(ByVal anio As Short, ByVal mes As Short, ByVal dia_semana As Short, ByVal semana As Short)
        _anio = anio
        _mes = mes
        _diaSemana = dia_semana
        _semana = semana
    End Sub

    Public Function RetornarDate() As Date
        Dim primero As New Date(_anio, _mes, 1)
        Dim diasHastaDia As Integer = (_diaSemana - CInt(primero.DayOfWeek) + 7) Mod 7
        Return primero.AddDays(diasHastaDia + 7 * (_semana - 1))
    End Function
End Class
