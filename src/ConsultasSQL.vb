' Gathers the database calls for process calendars and school cycles behind one ConsultorSQL
' instance, which is created when Conexion is assigned, so Conexion must be set before any other
' member runs. Catalogue and date-range readers either build inline SQL or name a stored
' procedure, pass parameters as a dictionary keyed by SQL parameter name, and return the DataTable
' as it comes back. Write operations map Calendario, Requisitos and FechasCiclo properties onto
' stored procedure parameters. Most of them reduce the reply to one value through GeneraResultado,
' which falls back to -1, False or an empty string when nothing usable returns. Ejecutar gets True
' as its second argument for stored procedure names and False for inline text.
Imports SqlHelper

Friend Module ConsultasSQL

    ''' <summary>
    ''' Shared by every query in the module; it stays Nothing until Conexion is assigned, and each
    ''' assignment replaces it with a new consultor for the new connection string.
    ''' </summary>
    Private _consultor As ConsultorSQL
    ''' <summary>
    ''' Reading gives Nothing while no connection has been set, because of the null-conditional
    ''' access; writing is what makes the other members usable.
    ''' </summary>
    Friend Property Conexion() As String
        Get
            Return _consultor?.Conexion
        End Get
        Set(value As String)
            _consultor = New ConsultorSQL(value)
        End Set
    End Property


    ''' <summary>
    ''' Lists process ids and names sorted by name, leaving out the ids in the NOT IN list; an empty
    ''' table comes back when nothing remains.
    ''' </summary>
    Public Function ObtenerProcesos() As DataTable
        Dim sentencia_sql As String = "SELECT 
	                                id_proceso AS id
	                                ,nombre AS proceso
                                 FROM DescripcionProcesos
                                 WHERE id_proceso NOT IN('05','12','05','14','21','00')
                                 ORDER BY nombre"

        Return _consultor.Ejecutar(sentencia_sql, False, Enumeradores.TipoResultado.DataTable, Nothing)
    End Function

    ''' <summary>
    ''' Finds the active process types whose comma-separated procesos_aplica column includes the
    ''' given process.
    ''' </summary>
    Public Function ObtenerTiposProcesos(proceso As EnumsGlobales.ID_PROCESOS) As DataTable
        ' The enum value is formatted with two digits to match the stored codes, so a value of 2
        ' is sent as "02".
        Dim parametros As New Dictionary(Of String, Object) From {
                    {"@proceso", CInt(proceso).ToString("D2")}
        }

        ' Spaces are stripped and commas added at both ends so that only whole entries match: "01,
        ' 02,12" becomes ",01,02,12," and the pattern "%,02,%" finds it, while "02" cannot match
        ' inside an entry such as "102". Only rows with aplica = 1 qualify.
        Dim sentencia_sql As String = "SELECT  
                                     id_tipo_proceso AS id 
                                    ,nombre AS tipo
                                  FROM TiposProcesos
                                  WHERE ',' + REPLACE(procesos_aplica, ' ', '') + 
                                        ',' LIKE '%,' + @proceso + ',%' 	  
                                    AND aplica = 1"

        Return _consultor.Ejecutar(sentencia_sql, False, Enumeradores.TipoResultado.DataTable, parametros)
    End Function

    Public Function ObtenerDetalleMeses() As DataTable
        ' Returns at most ten cycle/period labels with their ciclo_meses text, only for cycles
        ' joined to an inscription modality, one row per matching modality row. The sort key is
        ' the text "clave-periodo", so ordering is descending string comparison, not numeric.
        Dim sentencia_sql As String = "SELECT TOP 10
	                                  CONCAT(CE.clave_ciclo_escolar , '/', CE.periodo) ciclo
                                      ,CE.ciclo_meses AS detalle
                                  FROM
                                      CiclosEscolares CE
                                      INNER JOIN  ModalidadInscripciones MI ON CE.clave_ciclo_escolar = MI.clave_ciclo_escolar
                                      INNER JOIN TipoModalidadInscripcion TM ON TM.id_tipo_modalidad = MI.id_tipo_modalidad
                                  WHERE
                                      CE.periodo = MI.periodo
                                  ORDER BY
                                      CE.clave_ciclo_escolar + '-' + CE.periodo DESC"

        Return _consultor.Ejecutar(sentencia_sql, False, Enumeradores.TipoResultado.DataTable, Nothing)
    End Function

    ''' <summary>
    ''' Active periods, grouped by period type and then ordered by their orden column.
    ''' </summary>
    Public Function ObtenerPeriodos() As DataTable
        Dim sentencia_sql As String = "SELECT
                             periodo AS id,
                             clave_tipo_periodo AS tipo
                         FROM DetallesPeriodos
                         WHERE activo = 1
                         ORDER BY clave_tipo_periodo, orden"

        Return _consultor.Ejecutar(sentencia_sql, False, Enumeradores.TipoResultado.DataTable, Nothing)
    End Function

    Public Function ObtenerTipoModalidadInscripcion() As DataTable
        ' Which modality ids come back depends on the id_dependencia of the Facultad rows: each of
        ' the three listed dependencies gets a fixed set, and any other dependency gets ids 1, 2
        ' and 4. Because of the CROSS JOIN, the result is empty when Facultad has no rows.
        Dim sentencia_sql As String = "SELECT 
                                     TMI.id_tipo_modalidad AS id
                                   , TMI.descripcion AS descripcion
                                   FROM TipoModalidadInscripcion TMI
                                   CROSS JOIN Facultad F
                                   WHERE 
                                         (F.id_dependencia = '015' AND TMI.id_tipo_modalidad IN (1,2))
                                      OR (F.id_dependencia = '009' AND TMI.id_tipo_modalidad = 4)
                                      OR (F.id_dependencia = '019' AND TMI.id_tipo_modalidad = 5)
                                      OR (F.id_dependencia NOT IN ('015','009','019')
                                          AND TMI.id_tipo_modalidad IN (1,2,4));"

        Return _consultor.Ejecutar(sentencia_sql, False, Enumeradores.TipoResultado.DataTable, Nothing)
    End Function

    Public Function CargarProcesosRegistrados(cicloEscolar As Calcular_Ciclo_Periodo.CicloEscolar) As DataTable

        ' The entries for one cycle and period come from a stored procedure, which defines the
        ' columns of the returned table.
        Dim parametros As New Dictionary(Of String, Object) From {
            {"@ciclo", cicloEscolar.Ciclo},
            {"@periodo", cicloEscolar.Periodo}
        }
        Dim sp_nombre As String = "Consulta_Calendario_ProcesosDts"
        Return _consultor.Ejecutar(sp_nombre, True, Enumeradores.TipoResultado.DataTable, parametros)
    End Function

    Public Function ObtenerRangoInsercion(cicloEscolar As Calcular_Ciclo_Periodo.CicloEscolar) As DataTable

        Dim parametros As New Dictionary(Of String, Object) From {
            {"@ciclo", cicloEscolar.Ciclo},
            {"@periodo", cicloEscolar.Periodo}
        }

        ' The CROSS JOIN with VALUES (0),(1) duplicates the cycle row so both start rules come
        ' back side by side. For tipo 0 the start is inicio_cursos; for tipo 1 it is the
        ' fecha_inicial of the calendar entry with process '02' and type '5', or inicio_cursos
        ' when no such entry exists. Both rows share fin_semestre as the end. Example: courses
        ' start on the 10th and the entry starts on the 3rd, giving rows (10th, 0) and (3rd, 1).
        Dim sentenciaSql As String = "SELECT TOP 2
                                      CASE v.tipo_inicio_semestre
                                           WHEN 0 THEN CE.inicio_cursos
                                           WHEN 1 THEN COALESCE(CP.fecha_inicial, CE.inicio_cursos)
                                      END AS inicio,
                                      CE.fin_semestre AS fin,
                                      v.tipo_inicio_semestre
                                  FROM CiclosEscolares CE
                                  LEFT JOIN CalendarioProcesos CP 
                                         ON CP.clave_ciclo_escolar = CE.clave_ciclo_escolar
                                        AND CP.periodo = CE.periodo
                                        AND CP.id_proceso = '02'
                                        AND CP.id_tipo_proceso = '5'
                                  CROSS JOIN (VALUES (0),(1)) v(tipo_inicio_semestre)
                                  WHERE CE.clave_ciclo_escolar = @ciclo
                                    AND CE.periodo = @periodo"

        Return _consultor.Ejecutar(sentenciaSql, False, Enumeradores.TipoResultado.DataTable, parametros)
    End Function

    Public Function ObtenerRangoCursos(cicloEscolar As Calcular_Ciclo_Periodo.CicloEscolar) As DataTable
        Dim parametros As New Dictionary(Of String, Object) From {
            {"@ciclo", cicloEscolar.Ciclo},
            {"@periodo", cicloEscolar.Periodo}
        }
        ' Returns one row with the course start and end of the cycle, or an empty table when the
        ' cycle/period pair does not exist.
        Dim sentenciaSql As String = "SELECT inicio_cursos, fin_cursos FROM CiclosEscolares WHERE clave_ciclo_escolar = @ciclo AND periodo = @periodo"
        Return _consultor.Ejecutar(sentenciaSql, False, Enumeradores.TipoResultado.DataTable, parametros)
    End Function

    Public Function ObtenerVacacionesEntrePeriodos(cicloEscolar As Calcular_Ciclo_Periodo.CicloEscolar) As DataTable
        Dim parametros As New Dictionary(Of String, Object) From {
            {"@ciclo", cicloEscolar.Ciclo},
            {"@periodo", cicloEscolar.Periodo}
        }
        ' Uses the same filter as ObtenerRangoCursos and adds the vacation start and end columns.
        Dim sentenciaSql As String = "SELECT 
                       	    inicio_cursos
                       	    ,fin_cursos
                       	    ,inicio_periodo_vacacional
                        	,fin_periodo_vacacional
                       FROM CiclosEscolares 
                       WHERE clave_ciclo_escolar = @ciclo
                       AND periodo = @periodo"
        Return _consultor.Ejecutar(sentenciaSql, False, Enumeradores.TipoResultado.DataTable, parametros)
    End Function

    ''' <summary>
    ''' Unlike the other writes, this returns the stored procedure's table untouched, so the caller
    ''' reads the outcome itself.
    ''' </summary>
    Public Function InsertaCalendarioProcesos(calendario As Calendario, estado As EnumsGlobales.EDO_SISTEMA,
                                              cicloEscolar As Calcular_Ciclo_Periodo.CicloEscolar) As DataTable

        '/** Corrección de inconsistencia:
        '  Alerta de duplicidad de proceso seleccionado(ej. ALTAS)
        '    20240117TASK 25958 Corrección de altas-bajas para SISE: calendario_procesos.altas_o_bajas
        '**/
        Dim alta_baja As Short = CShort(If(New EnumsGlobales.ID_TIPOS_PROCESOS() {EnumsGlobales.ID_TIPOS_PROCESOS.ALTAS, EnumsGlobales.ID_TIPOS_PROCESOS.BAJAS, EnumsGlobales.ID_TIPOS_PROCESOS.ALTAS_BAJAS_DUI}.Contains(calendario.Proceso.Tipo), 1, 0))
        '/*Fin del Bloque
        Dim sp_nombre = "Inserta_CalendarioProcesos5"
        ' @altas_o_bajas is 1 only when the process type is ALTAS, BAJAS or ALTAS_BAJAS_DUI, and 0
        ' otherwise. @modificar is 1 only in the MODIFICAR state. @encuesta_facultad is always
        ' sent as False, and both hours go as decimals produced by RangoFechas.
        Dim parametros As New Dictionary(Of String, Object) From {
            {"@fechai", calendario.RangoFechas.FechaInicio},
            {"@fechaf", calendario.RangoFechas.FechaFin},
            {"@ciclo", cicloEscolar.Ciclo},
            {"@periodo", cicloEscolar.Periodo},
            {"@proceso", calendario.Proceso.ToString},
            {"@tipo_proceso", calendario.Proceso.Tipo},
            {"@instrucciones", calendario.Instrucciones},
            {"@altas_o_bajas", alta_baja},
            {"@horai", calendario.RangoFechas.HoraInicioaDecimal()},
            {"@horaf", calendario.RangoFechas.HoraFinDecimal()},
            {"@modificar", If(estado = EnumsGlobales.EDO_SISTEMA.MODIFICAR, 1, 0)},
            {"@evaluacion_docente", calendario.Requisitos.EvaluacionDocente},
            {"@encuesta_facultad", False},
            {"@seguro_facultativo", calendario.Requisitos.SeguroFacultativo},
            {"@pago_inscripcion", calendario.Requisitos.PagoInscripcion},
            {"@acceso_correo_jalvivio", calendario.Requisitos.AccesoCorreoJALVIVIO},
            {"@adeudos_varios", calendario.Requisitos.AdeudosVarios.Activo},
            {"@procesos_varios", calendario.Requisitos.ProcesosVarios.Activo},
            {"@Descripcion_procesos_varios", calendario.Requisitos.ProcesosVarios.Descripcion},
            {"@Descripcion_adeudos_varios", calendario.Requisitos.AdeudosVarios.Descripcion},
            {"@actualizo_fotografia", calendario.Requisitos.ActualizaFotografia},
            {"@verifico_tutoria", calendario.Requisitos.VerificacionTutoria.Activo},
            {"@generacioni", calendario.Requisitos.VerificacionTutoria.generacionInicio},
            {"@generacionf", calendario.Requisitos.VerificacionTutoria.generacionFin}
        }

        Return _consultor.Ejecutar(sp_nombre, True, Enumeradores.TipoResultado.DataTable, parametros)
    End Function


    ''' <summary>
    ''' Updates an existing entry by id. Among the dates, only the new end date is sent, together
    ''' with the hours, modality and requisites. Returns the first cell of the reply as Int16, or -1
    ''' when the reply is empty or null.
    ''' </summary>
    Function ModificaCalendarioProcesos(Calendario As Calendario, cicloEscolar As Calcular_Ciclo_Periodo.CicloEscolar) As Int16
        Dim sp_nombre As String = "Modifica_CalendarioProcesos3"
        Dim parametros As New Dictionary(Of String, Object) From {{"@fecha_final_nueva", Calendario.RangoFechas.FechaFin},
                                    {"@id", Calendario.id},
                                    {"@instrucciones", Calendario.Instrucciones},
                                    {"@proceso", Calendario.Proceso.ToString()},
                                    {"@ciclo", cicloEscolar.Ciclo},
                                    {"@periodo", cicloEscolar.Periodo},
                                    {"@evaluacion_docente", Calendario.Requisitos.EvaluacionDocente},
                                    {"@encuesta_facultad", False},
                                    {"@seguro_facultativo", Calendario.Requisitos.SeguroFacultativo},
                                    {"@pago_inscripcion", Calendario.Requisitos.PagoInscripcion},
                                    {"@acceso_correo_jalvivio", Calendario.Requisitos.AccesoCorreoJALVIVIO},
                                    {"@adeudos_varios", Calendario.Requisitos.AdeudosVarios.Activo},
                                    {"@procesos_varios", Calendario.Requisitos.ProcesosVarios.Activo},
                                    {"@Descripcion_procesos_varios", Calendario.Requisitos.ProcesosVarios.Descripcion},
                                    {"@Descripcion_adeudos_varios", Calendario.Requisitos.AdeudosVarios.Descripcion},
                                    {"@actualizo_fotografia", Calendario.Requisitos.ActualizaFotografia},
                                    {"@verifico_tutoria", Calendario.Requisitos.VerificacionTutoria.Activo},
                                    {"@id_tipo_modalidad", Calendario.Requisitos.ModalidadInscripciones},
                                    {"@hora_inicio", Calendario.RangoFechas.HoraInicioaDecimal()},
                                    {"@hora_fin", Calendario.RangoFechas.HoraFinDecimal()}
                                   }
        Dim dt As DataTable = _consultor.Ejecutar(sp_nombre, True, Enumeradores.TipoResultado.DataTable, parametros)
        Return RetornaResultadoDTShort(dt)
    End Function

    ''' <summary>
    ''' Identifies the entry by id together with cycle, period, process and type; the result is -1
    ''' when the procedure returns no value.
    ''' </summary>
    Public Function EliminarCalendarioProcesos(calendario As Calendario, cicloEscolar As Calcular_Ciclo_Periodo.CicloEscolar) As Int16
        Dim sp_nombre As String = "Elimina_Calendario_Proceso2"

        Dim parametros As New Dictionary(Of String, Object) From {
            {"@id", calendario.id},
            {"@clave_ciclo_escolar", cicloEscolar.Ciclo},
            {"@periodo", cicloEscolar.Periodo},
            {"@proceso", calendario.Proceso.ToString()},
            {"@id_tipo_proceso", calendario.Proceso.Tipo}
        }

        Dim dt As DataTable = _consultor.Ejecutar(sp_nombre, True, Enumeradores.TipoResultado.DataTable, parametros)

        Return RetornaResultadoDTShort(dt)
    End Function

    ''' <summary>
    ''' Returns the first id_dependencia read, or an empty string when Facultad has no rows or the
    ''' value is null.
    ''' </summary>
    Public Function ConsultaFacultad() As String
        Dim sentencia_sql As String = "SELECT TOP 1 id_dependencia FROM Facultad"
        Dim dt As DataTable = _consultor.Ejecutar(sentencia_sql, False, Enumeradores.TipoResultado.DataTable, Nothing)

        Return RetornaResultadoString(dt)
    End Function

    ''' <summary>
    ''' True only when the procedure's first cell converts to True; an empty or null reply gives
    ''' False.
    ''' </summary>
    Public Function RestaurarRequisitosAlumnos(requisitos As Requisitos) As Boolean

        Dim sp_nombre As String = "RestaurarRequisitosAlumnos"

        ' Adeudos and procesos varios send their student keys as text built by
        ' RetornarTextoClaves.
        Dim parametros As New Dictionary(Of String, Object) From {{"@evaluacionDocente", requisitos.EvaluacionDocente},
                                    {"@pagoInscripcion", requisitos.PagoInscripcion},
                                    {"@accesoCorreoJALVIVIO", requisitos.AccesoCorreoJALVIVIO},
                                    {"@adeudosVarios", requisitos.AdeudosVarios.Activo},
                                    {"@alumnosAdeudosVarios", requisitos.AdeudosVarios.RetornarTextoClaves()},
                                    {"@procesosVarios", requisitos.ProcesosVarios.Activo},
                                    {"@alumnosProcesosVarios", requisitos.ProcesosVarios.RetornarTextoClaves()},
                                    {"@actualizaFotografia", requisitos.ActualizaFotografia},
                                    {"@verificacionTutoria", requisitos.VerificacionTutoria.Activo}}
        Dim dt As DataTable = _consultor.Ejecutar(sp_nombre, True, Enumeradores.TipoResultado.DataTable, parametros)

        Return RetornaResultadoBool(dt)
    End Function

    ''' <summary>
    ''' Función que selecciona todos los Ciclos disponibles por ciclo y periodo
    ''' </summary>
    ''' <returns></returns>
    Public Function CargarCiclosRegistrados()
        ' Declared without a return type, so the DataTable reaches callers typed as Object. The
        ' query returns one row per cycle and modality pair, sorted descending on the
        ' "clave-periodo" text.
        Dim sentencia_sql As String = "SELECT CE.clave_ciclo_escolar,
                                           CE.periodo,
                                           inicio_semestre,
                                           fin_semestre,
                                           ciclo_meses,
                                           inicio_cursos,
                                           fin_cursos,
                                           inicio_periodo_vacacional,
                                           fin_periodo_vacacional,
                                           lema_semestre,
                                           vigenciacorta_inicio_hoja_actividades,
                                           vigenciacorta_fin_hoja_actividades,
                                           inicio_periodo_vacacional_fin_cursos,
                                           fin_periodo_vacacional_fin_cursos,
                                           TM.descripcion,
                                           TM.id_tipo_modalidad
                                    From CiclosEscolares CE
                                    INNER JOIN ModalidadInscripciones MI ON CE.clave_ciclo_escolar = MI.clave_ciclo_escolar
                                    INNER JOIN TipoModalidadInscripcion TM ON TM.id_tipo_modalidad = MI.id_tipo_modalidad
                                    WHERE CE.periodo = MI.periodo
                                    ORDER BY CE.clave_ciclo_escolar + '-' + CE.periodo DESC"

        Return _consultor.Ejecutar(sentencia_sql, False, Enumeradores.TipoResultado.DataTable, Nothing)
    End Function

    Public Function InsertaCicloEscolar(fechasCiclo As FechasCiclo) As Int16
        Dim sp_nombre As String = "Inserta_CicloEscolar"

        Dim parametros As New Dictionary(Of String, Object) From {
                    {"@anioInicio", fechasCiclo.CicloEscolar.AnioInicio},
                    {"@anioFin", fechasCiclo.CicloEscolar.AnioFin},
                    {"@periodo", fechasCiclo.CicloEscolar.Periodo},
                    {"@inicioSemestre", fechasCiclo.RangoSemestre.FechaInicio},
                    {"@finSemestre", fechasCiclo.RangoSemestre.FechaFin},
                    {"@inicioPeriodoVacacional", fechasCiclo.RangoVacacionesAdmin.FechaInicio},
                    {"@finPeriodoVacacional", fechasCiclo.RangoVacacionesAdmin.FechaFin},
                    {"@lemaSemestre", fechasCiclo.Lema},
                    {"@inicioCursos", fechasCiclo.RangoCursos.FechaInicio},
                    {"@finCursos", fechasCiclo.RangoCursos.FechaFin},
                    {"@inicioPeriodoVacacionalFinCursos", fechasCiclo.InicioPeriodoVacacionalFinCursos()},
                    {"@finPeriodoVacacionalfinCursos", fechasCiclo.FinPeriodoVacacionalfinCursos()},
                    {"@modificar", 0},
                    {"@vigenciacorta_inicio_hoja_actividades", fechasCiclo.InicioHojaActividades()},
                    {"@vigenciacorta_fin_hoja_actividades", fechasCiclo.FinHojaActividades()},
                    {"@modalidad", fechasCiclo.modalidadInscripcion}
                }

        'Parametro Agregado @modalidad
        Dim result As DataTable = _consultor.Ejecutar(sp_nombre, True, Enumeradores.TipoResultado.DataTable, parametros)

        Return RetornaResultadoDTShort(result)
    End Function


    Function ModificaCicloEscolar(fechasCiclo As FechasCiclo)
        Dim result As DataTable
        Dim sp_nombre As String = "Modifica_CicloEscolar"
        Dim parametros As New Dictionary(Of String, Object) From {
                        {"@anioInicio", fechasCiclo.CicloEscolar.AnioInicio},
                        {"@anioFin", fechasCiclo.CicloEscolar.AnioFin},
                        {"@periodo", fechasCiclo.CicloEscolar.Periodo},
                        {"@inicioSemestre", fechasCiclo.RangoSemestre.FechaInicio},
                        {"@finSemestre", fechasCiclo.RangoSemestre.FechaFin},
                        {"@inicioPeriodoVacacional", fechasCiclo.RangoVacacionesAdmin.FechaInicio},
                        {"@finPeriodoVacacional", fechasCiclo.RangoVacacionesAdmin.FechaFin},
                        {"@lemaSemestre", fechasCiclo.Lema},
                        {"@inicioCursos", fechasCiclo.RangoCursos.FechaInicio},
                        {"@finCursos", fechasCiclo.RangoCursos.FechaFin},
                        {"@inicioPeriodoVacacionalFinCursos", fechasCiclo.InicioPeriodoVacacionalFinCursos()},
                        {"@finPeriodoVacacionalfinCursos", fechasCiclo.FinPeriodoVacacionalfinCursos()},
                        {"@vigenciacorta_inicio_hoja_actividades", fechasCiclo.InicioHojaActividades()},
                        {"@vigenciacorta_fin_hoja_actividades", fechasCiclo.FinHojaActividades()}
                    }

        result = _consultor.Ejecutar(sp_nombre, True, Enumeradores.TipoResultado.DataTable, parametros)

        Return RetornaResultadoDTShort(result)
    End Function

    ''' <summary>
    ''' -1 marks "no result" for the Int16 replies of the write procedures, so callers can tell it
    ''' apart from a returned 0.
    ''' </summary>
    Private Function RetornaResultadoDTShort(dt As DataTable) As Int16
        Return GeneraResultado(Of Int16)(dt, -1)
    End Function

    Private Function RetornaResultadoBool(dt As DataTable) As Boolean
        Return GeneraResultado(Of Boolean)(dt, False)
    End Function

    Private Function RetornaResultadoString(dt As DataTable) As String
        Return GeneraResultado(Of String)(dt, String.Empty)
    End Function

    ''' <summary>
    ''' Método que genera el resultado de una consulta sql separada en capas
    ''' </summary>
    ''' <typeparam name="T">Tipo de dato esperado</typeparam>
    ''' <param name="dt">Respuesta de SQL</param>
    ''' <param name="defaultValue">Valor por defecto</param>
    ''' <returns>Retorna el resultado de una consulta sql basado en el tipo de dato T</returns>
    Private Function GeneraResultado(Of T)(dt As DataTable, defaultValue As T) As T
        ' Nothing, a table without columns and a table without rows all fall back to the default
        ' instead of throwing.
        If dt Is Nothing OrElse dt.Columns.Count = 0 OrElse dt.Rows.Count = 0 Then
            Return defaultValue
        Else
            ' Only the first column of the first row is read; any further rows or columns are
            ' ignored.
            Dim valor = dt.Rows(0)(0)

            If valor Is Nothing OrElse IsDBNull(valor) Then
                Return defaultValue
            Else
                ' Convert.ChangeType does the conversion: a numeric 1 becomes Int16 1 or Boolean
                ' True. Non-numeric text, or a value such as 40000 for Int16, throws instead of
                ' falling back to the default.
                Return CType(Convert.ChangeType(valor, GetType(T)), T)
            End If
        End If
    End Function



End Module
