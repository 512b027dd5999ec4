''' <summary>
''' Valores de tipo_inicio_semestre en ConsultasSQL.ObtenerRangoInsercion.
''' </summary>
Public Enum TipoRangosSemestre
    NORMAL = 0
    PREINSCRIPCIÓN = 1
End Enum

''' <summary>
''' Rangos del ciclo dentro de los que se registran los procesos.
''' </summary>
Public Class RangosSemestre
    Public Property RangoNormal As RangoFechas
    Public Property RangoPreinscripcion As RangoFechas
    Public Property RangoCursoAnterior As RangoFechas
    Public Property RangoVacacionesEntreCiclos As RangoFechas
End Class
