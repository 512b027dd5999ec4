Imports ID = Calendario_Procesos.EnumsGlobales.ID_PROCESOS
Imports TIPO = Calendario_Procesos.EnumsGlobales.ID_TIPOS_PROCESOS

''' <summary>
''' Reglas de ValidadorFechas: cada una pasa y falla con el aviso que la nombra.
''' </summary>
Public Class PruebasValidadorFechas

    ''' <summary>
    ''' Valida y devuelve el título del último aviso, o "" cuando pasa.
    ''' </summary>
    Private Shared Function Validar(proceso As Proceso, inicio As Integer, fin As Integer, Optional registros As DataTable = Nothing,
                                    Optional estado As EnumsGlobales.EDO_SISTEMA = EnumsGlobales.EDO_SISTEMA.NUEVO,
                                    Optional respuesta As DialogResult = DialogResult.Yes, Optional horas As Tuple(Of Integer, Integer) = Nothing,
                                    Optional sinFin As Boolean = False) As String
        ' CType to Date? makes both branches nullable; without it, Nothing would become the
        ' default date instead of no end.
        Dim rango As New RangoFechas(Today.AddDays(inicio), If(sinFin, Nothing, CType(Today.AddDays(fin), Date?)))
        If horas IsNot Nothing Then
            ' Hours are set as times on today's date: 14 gives today at 14:00.
            rango.HoraInicio = Today.AddHours(horas.Item1)
            rango.Horafin = Today.AddHours(horas.Item2)
        End If
        ' The cycle ranges are fixed. Normal and preinscription run from 30 days ago to 150 ahead,
        ' the previous course from 200 to 40 days ago, and the vacations between cycles from 300
        ' to 310 days ahead. Any offset past 150 lies outside the cycle.
        Dim rangos As New RangosSemestre With {
            .RangoNormal = New RangoFechas(Today.AddDays(-30), Today.AddDays(150)),
            .RangoPreinscripcion = New RangoFechas(Today.AddDays(-30), Today.AddDays(150)),
            .RangoCursoAnterior = New RangoFechas(Today.AddDays(-200), Today.AddDays(-40)),
            .RangoVacacionesEntreCiclos = New RangoFechas(Today.AddDays(300), Today.AddDays(310))}
        Dim titulo As String = Nothing
        ' Validation may show notices or Yes/No questions, so it runs on an STA thread with
        ' Dialogos answering with respuesta. The result is "" when Validar returns True, and
        ' otherwise the last title.
        EnHiloUI(Sub()
                     Using dialogos As New Dialogos With {.Respuesta = respuesta}
                         titulo = If(CBool(ValidadorFechas.Validar(estado, proceso, rango, rangos, registros)), "", dialogos.Ultimo)
                     End Using
                 End Sub)
        Return titulo
    End Function

    ''' <summary>
    ''' Registros como los da Consulta_Calendario_ProcesosDts: (proceso, tipo, inicio, fin, hora inicio, hora fin).
    ''' </summary>
    Private Shared Function Registros(ParamArray filas As Object()()) As DataTable
        ' The columns mirror the calendar records, and ids start at 100 in row order, so the
        ' second row gets 101.
        Dim tabla As New DataTable
        For Each columna In {"id", "id_proceso", "id_tipo_proceso"}
            tabla.Columns.Add(columna, GetType(Integer))
        Next
        tabla.Columns.Add("fecha_inicial", GetType(Date))
        tabla.Columns.Add("fecha_final", GetType(Date))
        tabla.Columns.Add("hora_inicio", GetType(Decimal))
        tabla.Columns.Add("hora_final", GetType(Decimal))
        For Each fila In filas
            ' Day offsets become dates counted from today, and hours that are left out default to
            ' 0.
            tabla.Rows.Add(tabla.Rows.Count + 100, fila(0), fila(1), Today.AddDays(CInt(fila(2))), Today.AddDays(CInt(fila(3))),
                           If(fila.Length > 4, fila(4), 0D), If(fila.Length > 5, fila(5), 0D))
        Next
        Return tabla
    End Function

    ''' <summary>
    ''' One service-social process reused by most tests below.
    ''' </summary>
    Private Shared ReadOnly ServicioSocial As New Proceso(ID.SERVICIO_SOCIAL, TIPO.SERVICIO_SOCIAL_SOLICITUD_PLAZA)

    <Fact>
    Public Sub SeleccionDeFechas_NoAntesDeHoyNiInicioDespuesDelFin()
        ' Today to today passes. Starting yesterday fails for a new record but passes when
        ' modifying, and a start after the end fails.
        Assert.Equal("", Validar(ServicioSocial, 0, 0))
        Assert.Equal("FECHA INVÁLIDA", Validar(ServicioSocial, -1, 3))
        Assert.Equal("", Validar(ServicioSocial, -1, 3, estado:=EnumsGlobales.EDO_SISTEMA.MODIFICAR))
        Assert.Equal("PERIODO INVÁLIDO", Validar(ServicioSocial, 5, 3))
        ' This process accepts a start after its end.
        Assert.Equal("", Validar(New Proceso(ID.DEFINICION_ESTATUS_ALUMNO, TIPO.DEFINICION_ESTATUS_ALUMNO), 5, -3))
    End Sub

    <Fact>
    Public Sub Horas_SoloLosProcesosConHorasLasComparan()
        Dim alta As New Proceso(ID.INSCRIPCIONESS, TIPO.ALTAS)
        ' For a process with hours, start 14 after end 9 fails and 9 to 14 passes; ServicioSocial
        ' ignores the same inverted hours.
        Assert.Equal("HORARIO INVÁLIDO", Validar(alta, 1, 2, horas:=Tuple.Create(14, 9)))
        Assert.Equal("", Validar(alta, 1, 2, horas:=Tuple.Create(9, 14)))
        Assert.Equal("", Validar(ServicioSocial, 1, 2, horas:=Tuple.Create(14, 9)))
    End Sub

    <Fact>
    Public Sub RangoDelCiclo_FueraSeRechazaSalvoHojaDeActividadesConfirmada()
        ' Days 140–160 cross the cycle end at 150. The activity-sheet process asks first: the
        ' default Yes keeps it and No rejects it.
        Assert.Equal("PROCESO FUERA DE RANGO", Validar(ServicioSocial, 140, 160))
        Dim hoja As New Proceso(ID.IMPRESION_HOJA_ACTIVIDADES, TIPO.IMPRESION_HOJAS_ACTIVIDADES)
        Assert.Equal("", Validar(hoja, 140, 160))
        Assert.Equal("PROCESO FUERA DE RANGO", Validar(hoja, 140, 160, respuesta:=DialogResult.No))
    End Sub

    <Fact>
    Public Sub Preinscripcion_NormalEmpiezaDentroDeSieteDiasHabiles()
        Dim preinscripcion As New Proceso(ID.PRE_INSCRIPCIONESS, TIPO.NORMALES)
        ' A normal preinscription starting tomorrow passes and one starting in 15 days fails; the
        ' payments type has no such limit.
        Assert.Equal("", Validar(preinscripcion, 1, 20))
        Assert.Equal("FECHA INVALIDA", Validar(preinscripcion, 15, 20))
        Assert.Equal("", Validar(New Proceso(ID.PRE_INSCRIPCIONESS, TIPO.PAGOS), 15, 20))
    End Sub

    <Fact>
    Public Sub Repeticion_UnicoPorCicloYMensualPorMes()
        ' A stored row with ids 6 and 31 blocks a second one, while changing only the type to 12
        ' lets it pass, so the type is part of the match.
        Assert.Equal("PROCESO YA EXISTENTE", Validar(ServicioSocial, 60, 61, Registros({6, 31, 1, 2})))
        Assert.Equal("", Validar(ServicioSocial, 60, 61, Registros({6, 12, 1, 2})))
        Dim listas As New Proceso(ID.LISTAS_ASISTENCIAS_PROFESORES, TIPO.IMPRESION_LISTAS_ASISTENCIA)
        ' The first day of the month two months ahead. For example, on 10 May it is 1 July, so +3
        ' gives 4 July in the same month and +40 gives 10 August in the next month.
        Dim mismoMes = New Date(Today.Year, Today.Month, 1).AddMonths(2)
        Dim registro = Registros({7, 13, (mismoMes - Today).Days, (mismoMes - Today).Days})
        Assert.Equal("PROCESO YA EXISTENTE", Validar(listas, (mismoMes - Today).Days + 3, (mismoMes - Today).Days + 3, registro))
        Assert.Equal("", Validar(listas, (mismoMes - Today).Days + 40, (mismoMes - Today).Days + 40, registro))
    End Sub

    <Fact>
    Public Sub Superposicion_FechasTraslapadasSalvoCapturaConProgramacion()
        Dim titulo As New Proceso(ID.TITULOS, TIPO.APLICACION)
        ' Days 5–8 overlap the stored days 0–6, while days 8–9 start after that record ends and
        ' pass.
        Assert.Equal("PROCESO EXISTENTE", Validar(titulo, 5, 8, Registros({4, 4, 0, 6}, {4, 6, 30, 31})))
        Assert.Equal("", Validar(titulo, 8, 9, Registros({4, 4, 0, 6}, {4, 6, 30, 31})))
        ' El rango nuevo contiene por completo el de un registro.
        Assert.Equal("PROCESO EXISTENTE", Validar(titulo, 8, 40, Registros({4, 4, 0, 6}, {4, 6, 30, 31})))
        ' Sin fecha de fin (cargado para modificar), solo cuenta su día de inicio.
        Dim estatus As New Proceso(ID.DEFINICION_ESTATUS_ALUMNO, TIPO.DEFINICION_ESTATUS_ALUMNO)
        Assert.Equal("", Validar(estatus, 20, 0, Registros({6, 31, 0, 1}), EnumsGlobales.EDO_SISTEMA.MODIFICAR, sinFin:=True))
        Dim captura As New Proceso(ID.CAPTURA_CALIF_PARCIALES, TIPO.PARCIAL1)
        ' A partial capture may share dates with the stored 10/14 row covering days 0–10.
        Assert.Equal("", Validar(captura, 5, 8, Registros({10, 14, 0, 10})))
        ' Una captura de otro tipo puede compartir fechas, pero otra del mismo tipo después de ella no.
        Dim capturaFinal As New Proceso(ID.CAPTURA_CALIF_FINALES, TIPO.ORDINARIO)
        Assert.Equal("PROCESO EXISTENTE", Validar(capturaFinal, 20, 21, Registros({11, 27, 0, 1}, {9, 28, 19, 22}, {9, 27, 20, 23})))
    End Sub

    <Fact>
    Public Sub ReglasPorProceso_RequierenElProcesoPrevio()
        Dim aplicacion As New Proceso(ID.REGULARIZACIONES, TIPO.APLICACION)
        ' The application is rejected when only an unrelated row exists and accepted once the row
        ' with ids 3 and 4 is stored.
        Assert.Equal("PROCESO INVÁLIDO", Validar(aplicacion, 20, 21, Registros({6, 31, 0, 1})))
        Assert.Equal("", Validar(aplicacion, 20, 21, Registros({3, 4, 0, 1})))

        Dim inscripcion As New Proceso(ID.INSCRIPCIONESS, TIPO.NORMALES)
        ' Normal enrollment needs the 2/5 row; the extemporaneous request type is rejected even
        ' when that row is there.
        Assert.Equal("PROCESO INVÁLIDO", Validar(inscripcion, 20, 21, Registros({6, 31, 0, 1})))
        Assert.Equal("", Validar(inscripcion, 20, 21, Registros({2, 5, 0, 1})))
        Assert.Equal("PROCESO INVÁLIDO", Validar(New Proceso(ID.INSCRIPCIONESS, TIPO.SOLICITUD_EXTEMPORANEAS), 20, 21, Registros({2, 5, 0, 1})))

        Dim captura As New Proceso(ID.CAPTURA_CALIF_FINALES, TIPO.ORDINARIO)
        ' The final capture fails with type 28 stored and passes with 27.
        Assert.Equal("PROCESO INVÁLIDO", Validar(captura, 20, 21, Registros({11, 28, 0, 1})))
        Assert.Equal("", Validar(captura, 20, 21, Registros({11, 27, 0, 1})))
    End Sub

    <Fact>
    Public Sub AltasYBajas_LaBajaNoAntesDeLaAlta()
        Dim registro = Registros({1, 1, 40, 41, 9D, 14D})
        ' The dates and the stored row stay the same and only the hours change the result: 10–15
        ' fails and 8–13 passes.
        Assert.Equal("PROCESO INVÁLIDO", Validar(New Proceso(ID.INSCRIPCIONESS, TIPO.BAJAS), 1, 2, registro, horas:=Tuple.Create(10, 15)))
        Assert.Equal("", Validar(New Proceso(ID.INSCRIPCIONESS, TIPO.BAJAS), 1, 2, registro, horas:=Tuple.Create(8, 13)))
    End Sub

    <Fact>
    Public Sub ProgramacionDeExamenes_ParcialesSeparadosYFinalesDesdeLaSemanaQuince()
        Dim parcial As New Proceso(ID.PROGRAMACION_CALIF_PARCIALES, TIPO.PARCIAL2)
        ' With the stored partial ending on day 7, a start on day 15 fails and a start on day 16
        ' passes.
        Assert.Equal("PROCESO INVÁLIDO", Validar(parcial, 15, 16, Registros({10, 14, 6, 7})))
        Assert.Equal("", Validar(parcial, 16, 17, Registros({10, 14, 6, 7})))

        ' El semestre empieza hace 30 días: la semana quince empieza en el lunes de hoy + 75 días.
        Dim minimo = Today.AddDays(75)
        ' Steps back to that week's Monday. Sunday is 0, which gives (7 - 1) Mod 7 = 6 days back;
        ' Wednesday gives 2 and Monday gives 0.
        minimo = minimo.AddDays(-((7 + (minimo.DayOfWeek - 1)) Mod 7))
        Dim final As New Proceso(ID.PROGRAMACION_CALIF_FINALES, TIPO.ORDINARIO)
        ' A start one day before that Monday fails, and a start on it passes.
        Assert.Equal("PROCESO INVÁLIDO", Validar(final, (minimo - Today).Days - 1, (minimo - Today).Days))
        Assert.Equal("", Validar(final, (minimo - Today).Days, (minimo - Today).Days + 1))

        Dim regularizacion As New Proceso(ID.PROGRAMACION_CALIF_FINALES, TIPO.REGU)
        ' With the 3/6 row at days 60–70 the regularization at 20–21 fails, and with it at 19–25
        ' it passes; adding an 11/30 row at days 50–51 makes it fail again.
        Assert.Equal("PROCESO INVÁLIDO", Validar(regularizacion, 20, 21, Registros({3, 6, 60, 70})))
        Assert.Equal("", Validar(regularizacion, 20, 21, Registros({3, 6, 19, 25})))
        Assert.Equal("PROCESO INVÁLIDO", Validar(regularizacion, 20, 21, Registros({3, 6, 19, 25}, {11, 30, 50, 51})))
        ' Al modificar la única programación, ella misma no cuenta.
        Dim editada As New Proceso(101, ID.PROGRAMACION_CALIF_FINALES, TIPO.REGU)
        ' Proceso id 101 is the second row, which Registros numbered 100 + 1, so in MODIFICAR that
        ' row is left out of the comparison.
        Assert.Equal("", Validar(editada, 20, 21, Registros({3, 6, 19, 25}, {11, 30, 20, 21}), EnumsGlobales.EDO_SISTEMA.MODIFICAR))
    End Sub
End Class
