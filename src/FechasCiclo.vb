''' <summary>
''' Las fechas de un ciclo escolar que registra FormularioCicloControl.
''' </summary>
Public Class FechasCiclo
    Public Property CicloEscolar As CicloEscolarNuevo
    Public Property RangoSemestre As RangoFechas
    Public Property RangoCursos As RangoFechas
    Public Property RangoVigencias As RangoFechas
    Public Property RangoVacacionesAdmin As RangoFechas
    Public Property RangoVacacionesAl As RangoFechas
    Public Property Lema As String
    Public Property modalidadInscripcion As Int16

    Public Sub New(ByVal cicloEscolar As CicloEscolarNuevo)
        ' Each range starts and ends today; note that modalidadInscripcion (0) comes before lema
        ' in the argument order.
        Me.New(cicloEscolar, New RangoFechas, New RangoFechas, New RangoFechas, New RangoFechas, New RangoFechas, 0, String.Empty)
    End Sub

    Public Sub New(ByVal cicloEscolar As CicloEscolarNuevo, ByVal rangoSemestre As RangoFechas, ByVal rangoCursos As RangoFechas,
                   ByVal rangoVigencias As RangoFechas, ByVal rangoVacacionesAdmin As RangoFechas, ByVal rangoVacacionesAl As RangoFechas,
                   ByVal modalidadInscripcion As Int16, ByVal lema As String)
        Me.CicloEscolar = cicloEscolar
        Me.RangoSemestre = rangoSemestre
        Me.RangoCursos = rangoCursos
        Me.RangoVigencias = rangoVigencias
        Me.RangoVacacionesAdmin = rangoVacacionesAdmin
        Me.RangoVacacionesAl = rangoVacacionesAl
        Me.modalidadInscripcion = modalidadInscripcion
        Me.Lema = lema
    End Sub

    ' Las vacaciones de alumnos solo existen fuera de los intersemestrales, como muestra el formulario.
    Public Function InicioPeriodoVacacionalFinCursos() As Date?
        ' The Date? cast makes both If branches Date?; without it the result type would be Date
        ' and Nothing would become Date.MinValue instead of no date.
        Return If(Me.CicloEscolar.EsIntersemestral(), Nothing, CType(Me.RangoVacacionesAl.FechaInicio, Date?))
    End Function

    Public Function FinPeriodoVacacionalfinCursos() As Date?
        ' FechaFin is already Date?, so it may still be Nothing for a non-intersemestral cycle
        ' whose vacation range has no end.
        Return If(Me.CicloEscolar.EsIntersemestral(), Nothing, Me.RangoVacacionesAl.FechaFin)
    End Function

    ' Las vigencias solo existen en los periodos semestrales y cuatrimestrales, como muestra el formulario.
    Public Function InicioHojaActividades() As Date?
        ' Same cast as above, so a cycle without vigencias yields no date rather than
        ' Date.MinValue.
        Return If(TieneVigencias(), CType(Me.RangoVigencias.FechaInicio, Date?), Nothing)
    End Function

    Public Function FinHojaActividades() As Date?
        ' Only the end can be Nothing for a cycle with vigencias, when the range has no FechaFin.
        Return If(TieneVigencias(), Me.RangoVigencias.FechaFin, Nothing)
    End Function

    ''' <summary>
    ''' True for semestral or cuatrimestral cycles; for any other kind both vigencia dates come back
    ''' as Nothing.
    ''' </summary>
    Private Function TieneVigencias() As Boolean
        Return Me.CicloEscolar.EsSemestral() OrElse Me.CicloEscolar.EsCuatrimestral()
    End Function
End Class
