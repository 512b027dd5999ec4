''' <summary>
''' Checks a process's proposed dates and hours before it is registered, showing one warning through
''' Mensajes and returning False at the first rule broken. Validar is the entry point and runs the
''' checks in a fixed order: dates against today, hour order, the semester window, the
''' preinscription working-day limit, repetition, overlap with registered rows, then one rule chosen
''' by process kind. The repetition, overlap and process-specific checks read the same DataTable of
''' registered processes, rebuilding a Proceso and a RangoFechas from each row's id, id_proceso,
''' id_tipo_proceso, fecha_inicial and fecha_final columns. A row whose id equals the process's Id
''' counts as the record being edited and is excluded by the repetition and overlap checks and by
''' the partial and regularization-final rules.
''' </summary>
Public Module ValidadorFechas

    ''' <summary>
    ''' Each check shows its own warning before returning False, so stopping at the first failure
    ''' means the user sees only that check's message. Later checks can rely on earlier ones, for
    ''' example the overlap and process rules run only once the start is not after the end.
    ''' </summary>
    Public Function Validar(estado As EnumsGlobales.EDO_SISTEMA, proceso As Proceso, rango As RangoFechas, rangosSemestre As RangosSemestre, DTRegistros As DataTable)

        If Not ValidaSeleccionFechas(estado, proceso, rango) Then
            Return False
        End If

        If Not ValidarRangoHoras(proceso, rango) Then
            Return False
        End If

        If Not ValidarFechasDentroDeRango(proceso, rango, rangosSemestre) Then
            Return False
        End If

        If Not ValidarFechaPreinscripcion(proceso, rango, rangosSemestre.RangoVacacionesEntreCiclos) Then
            Return False
        End If

        If Not ValidarRepeticionProceso(proceso, rango, DTRegistros) Then
            Return False
        End If

        If Not ValidarProcesoNoSobrepuesto(proceso, rango, DTRegistros) Then
            Return False
        End If

        If Not ValidacionesPorProceso(proceso, rango, rangosSemestre.RangoNormal, DTRegistros) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Select Case True takes the first case whose flag is True, so order decides ties. A process
    ''' that is both altas/bajas and a solicitud goes only to the altas/bajas rule. Any process
    ''' matching none of the cases passes without a further check.
    ''' </summary>
    Private Function ValidacionesPorProceso(proceso As Proceso, rango As RangoFechas, rangoSemestre As RangoFechas, DTRegistros As DataTable)
        Dim esRangoAltasBajas = proceso.EsTipoProcesoAltasBajas
        Dim esAplicacionRegyTit = (proceso.Proc = EnumsGlobales.ID_PROCESOS.REGULARIZACIONES OrElse
            proceso.Proc = EnumsGlobales.ID_PROCESOS.TITULOS) AndAlso
            proceso.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.APLICACION
        ' True for any solicitud-type process that is an inscription, or that is not a
        ' preinscription. A preinscription that is not also an inscription is left out and falls
        ' through to the later cases.
        Dim esRangosInscripcionPreinscripcion = (proceso.EsProcesoDeInscripcion OrElse Not proceso.EsProcesoDePreinscripcion) AndAlso
            proceso.EsTipoSolicitud

        Select Case True
            Case esRangoAltasBajas
                Return ValidarHorarioAltasBajas(proceso, rango, DTRegistros)
            Case esAplicacionRegyTit
                Return ValidarHorarioAplicacionRegYTit(proceso, rango, DTRegistros)
            Case esRangosInscripcionPreinscripcion
                Return ValidarHorarioInsPre(proceso, rango, DTRegistros)
            Case proceso.EsProcesoCapturaExamenes
                Return ValidarHorarioCapturaDeExamenes(proceso, rango, DTRegistros)
            Case proceso.Proc = EnumsGlobales.ID_PROCESOS.PROGRAMACION_CALIF_PARCIALES
                Return ValidarHorarioProgramacionParciales(proceso, rango, DTRegistros)
            Case proceso.Proc = EnumsGlobales.ID_PROCESOS.PROGRAMACION_CALIF_FINALES
                Return ValidarHorarioProgramacionFinales(proceso, rango, rangoSemestre, DTRegistros)
            Case Else
                Return True
        End Select

    End Function

    ''' <summary>
    ''' New records may not use dates before today, while edits of existing records may keep past
    ''' dates. The end date and the start-before-end order are only checked when the process has an
    ''' end date, which keeps FechaFin.Value from being read when it is empty.
    ''' </summary>
    Private Function ValidaSeleccionFechas(estado As EnumsGlobales.EDO_SISTEMA, proceso As Proceso, rango As RangoFechas)

        Dim esRegistroNuevo As Boolean = estado = EnumsGlobales.EDO_SISTEMA.NUEVO

        Dim fechaInicialValida As Boolean
        Dim fechaFinValida As Boolean
        Dim inicioMayorFin As Boolean

        fechaInicialValida = ValidarFecha(rango.FechaInicio, proceso.Nombre, "inicio", esRegistroNuevo)

        If Not fechaInicialValida Then
            Return fechaInicialValida
        End If

        If proceso.HayFechaFin Then
            fechaFinValida = ValidarFecha(rango.FechaFin.Value, proceso.Nombre, "fin", esRegistroNuevo)

            If Not fechaFinValida Then
                Return fechaFinValida
            End If

            inicioMayorFin = ValidarInicioMayorFin(proceso.Nombre, rango)

            If Not inicioMayorFin Then
                Return inicioMayorFin
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' Compares against Date.Today, so a start equal to today passes, and only days strictly before
    ''' it fail. When esRegistroNuevo is False the result is always True and no message is shown.
    ''' </summary>
    Private Function ValidarFecha(fecha As Date, nombre As String, tipoFecha As String, esRegistroNuevo As Boolean) As Boolean
        Dim validity As Boolean
        Dim fechaActual = Date.Today

        validity = Not (esRegistroNuevo AndAlso (fecha < fechaActual))

        If Not validity Then
            Mensajes.MensajeAviso(String.Format("{0}: La fecha de {1} no puede ser menor que la fecha actual.",
                                         nombre, tipoFecha), "FECHA INVÁLIDA")
        End If
        Return validity
    End Function
    ''' <summary>
    ''' FechaFin is nullable. Comparing a Date with an empty Date? yields Nothing, which the If
    ''' treats as not true, so a missing end returns True. The only caller reaches this only when
    ''' the process has an end date.
    ''' </summary>
    Private Function ValidarInicioMayorFin(nombre As String, rango As RangoFechas) As Boolean
        Dim fechaInicio As Date
        Dim fechaFin As Date?

        fechaInicio = rango.FechaInicio
        fechaFin = rango.FechaFin

        If fechaInicio > fechaFin Then
            Mensajes.MensajeAviso(String.Format("{0}: La fecha de inicio debe ser anterior a la fecha de fin.",
                                                nombre), "PERIODO INVÁLIDO")
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Hours are compared only for processes with ConHoras. For others the OrElse makes the result
    ''' True whatever the hours hold. Equal start and end hours pass.
    ''' </summary>
    Private Function ValidarRangoHoras(proceso As Proceso, rango As RangoFechas) As Boolean
        Dim validity As Boolean

        validity = rango.HoraInicio <= rango.Horafin OrElse Not proceso.ConHoras

        If Not validity Then
            Mensajes.MensajeAviso(String.Format("{0}: La hora de inicio es posterior a la hora de fin.", proceso.Nombre), "HORARIO INVÁLIDO")
        End If

        Return validity

    End Function
    ''' <summary>
    ''' The new start, and the end when there is one, must both fall inside the window from
    ''' ObtenerRangoValidoProceso. Only IMPRESION_HOJA_ACTIVIDADES may be registered outside it, and
    ''' only if the user answers yes to the question. Every other process gets a warning and False.
    ''' </summary>
    Private Function ValidarFechasDentroDeRango(proceso As Proceso, rango As RangoFechas, rangosSemestre As RangosSemestre) As Boolean
        Dim validity As Boolean
        Dim sb As String

        Dim rangoValido As RangoFechas = ObtenerRangoValidoProceso(proceso, rangosSemestre)

        If rangoValido Is Nothing Then
            Return False
        End If

        ' The If operator skips the end-date test for processes without an end, so FechaFin.Value
        ' is never read for them.
        validity = rangoValido.FechaEntreRango(rango.FechaInicio) AndAlso
                    If(proceso.HayFechaFin, rangoValido.FechaEntreRango(rango.FechaFin.Value), True)


        If validity = True Then

            Return validity

        Else
            sb = String.Format("Las fechas de {0} no están dentro del rango:", proceso.Nombre) & vbNewLine
            sb += String.Format("INICIO: {0} ", rangoValido.FechaInicio.ToShortDateString) & vbNewLine
            ' The null-conditional ?. leaves the FIN line empty instead of failing when the window
            ' has no end.
            sb += String.Format("FIN: {0}.", rangoValido.FechaFin?.ToShortDateString) & vbNewLine

            If proceso.Proc = EnumsGlobales.ID_PROCESOS.IMPRESION_HOJA_ACTIVIDADES Then
                If Mensajes.MensajePregunta(String.Format("{0} ¿Aún así desea registrar el proceso?", sb), "PROCESO FUERA DE RANGO") Then
                    Return True
                End If
            Else
                Mensajes.MensajeAviso(String.Format("{0} Por lo que no es posible realizar el registro.", sb), "PROCESO FUERA DE RANGO")
            End If

            Return False

        End If

    End Function
    ''' <summary>
    ''' Starts from the preinscription window of the semester and widens its start per process kind.
    ''' The end always stays the preinscription end. The adjustments run in order, so a later one
    ''' works on the start already moved by an earlier one.
    ''' </summary>
    Private Function ObtenerRangoValidoProceso(proceso As Proceso, rangosSemestre As RangosSemestre)
        Dim fechaInicio As Date
        Dim fechaFin As Date

        fechaInicio = rangosSemestre.RangoPreinscripcion.FechaInicio
        ' Reads .Value, so RangoPreinscripcion must carry an end date for any process to get a
        ' window.
        fechaFin = rangosSemestre.RangoPreinscripcion.FechaFin.Value

        If proceso.EsProcesoDePreinscripcion AndAlso rangosSemestre.RangoCursoAnterior?.FechaFin IsNot Nothing Then
            ' Preinscription may start the day after the previous course ends, when that end is known.
            fechaInicio = rangosSemestre.RangoCursoAnterior.FechaFin?.AddDays(1)
        End If
        ' Example: a start of the 15th of a month becomes the 15th of the previous month, then the
        ' 1st of that previous month.
        If proceso.Proc = EnumsGlobales.ID_PROCESOS.SERVICIO_SOCIAL Then '1 MES ANTES DEL INICIO DE SEMESTRE
            fechaInicio = fechaInicio.AddMonths(-1)
            'ES EL PRIMER DIA DEL MES
            fechaInicio = New Date(fechaInicio.Year, fechaInicio.Month, 1)
        End If
        ' Example: a start of the 15th of a month moves three months back, then to the 1st of that
        ' month, so the window opens on the first day of the third month before.
        If proceso.EsTitORegu Then
            '3 MESES ANTES DEL INICIO DE SEMESTRE
            fechaInicio = fechaInicio.AddMonths(-3)
            'ES EL PRIMER DIA DEL MES
            fechaInicio = New Date(fechaInicio.Year, fechaInicio.Month, 1)
        End If

        Return New RangoFechas(fechaInicio, fechaFin)

    End Function

    ''' <summary>
    ''' Only normal-type preinscriptions are limited. Their start may be at most seven working days
    ''' ahead of today, counting weekdays outside the between-cycles vacation. Other processes, and
    ''' preinscriptions of other types, pass without a check.
    ''' </summary>
    Private Function ValidarFechaPreinscripcion(proceso As Proceso, rango As RangoFechas, RangoVacacionesEntreCiclos As RangoFechas) As Boolean

        If Not proceso.EsProcesoDePreinscripcion Then
            Return True
        End If

        If proceso.Tipo <> EnumsGlobales.ID_TIPOS_PROCESOS.NORMALES Then
            Return True
        End If

        Dim diasValidos As Int16
        Dim fechaMaxVal As Date
        Dim validity As Boolean

        diasValidos = 7
        fechaMaxVal = SumarDiasHabilesSinVacaciones(Date.Today, diasValidos, RangoVacacionesEntreCiclos)

        ' Only the start is limited. The end date of the preinscription is not compared here.
        validity = rango.FechaInicio <= fechaMaxVal


        If Not validity Then
            Mensajes.MensajeAviso(String.Format("{0}: La fecha ingresada excede el límite permitido. Para el proceso de preinscripción, ", proceso.Nombre) +
                                    String.Format("solo es posible seleccionar una fecha de inicio dentro de los próximos {0} días.", diasValidos), "FECHA INVALIDA")

        End If

        Return validity

    End Function
    ''' <summary>
    ''' Walks forward one calendar day at a time and counts only weekdays outside the vacation
    ''' range, including the start day itself. It stops on the day that completes the count.
    ''' Example: starting on a Monday with 7, it counts Monday to Friday as 5, skips the weekend,
    ''' and returns the next Tuesday as the 7th. With 0 it returns fechaInicio unchanged.
    ''' </summary>
    Private Function SumarDiasHabilesSinVacaciones(ByVal fechaInicio As Date, ByVal diasHabiles As Integer, vacaciones As RangoFechas) As Date

        Dim fechaFinal As Date = fechaInicio

        Dim i As Integer = 0
        While i < diasHabiles

            If fechaFinal.DayOfWeek <> DayOfWeek.Saturday AndAlso fechaFinal.DayOfWeek <> DayOfWeek.Sunday Then
                If Not (fechaFinal >= vacaciones.FechaInicio AndAlso fechaFinal <= vacaciones.FechaFin) Then
                    i += 1
                End If
            End If
            ' The day is not advanced after the last count, so the returned date is the counted
            ' day itself and not the day after.
            If i < diasHabiles Then
                fechaFinal = fechaFinal.AddDays(1)
            End If

        End While

        Return fechaFinal

    End Function

    ''' <summary>
    ''' Each repetition rule from the process picks how many registrations of the same Proc and Tipo
    ''' may coexist. Any value other than SIN_LIMITE, UNICO or MENSUAL is rejected with a generic
    ''' validation warning.
    ''' </summary>
    Private Function ValidarRepeticionProceso(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable) As Boolean

        Dim repeticion As EnumsGlobales.REPETICION_PROC = proceso.RepeticionProceso

        Select Case repeticion
            Case EnumsGlobales.REPETICION_PROC.SIN_LIMITE
                Return True
            Case EnumsGlobales.REPETICION_PROC.UNICO
                Return ValidacionProcesoUnico(proceso, DTRegistros)
            Case EnumsGlobales.REPETICION_PROC.MENSUAL
                Return ValidacionProcesoMensual(proceso, rango, DTRegistros)
            Case Else
                Mensajes.MensajeAviso("No se pudo validar la inserción del proceso", "ERROR VALIDACIÓN PROCESO")
                Return False
        End Select

    End Function
    ''' <summary>
    ''' A UNICO process may have only one registration of its Proc and Tipo in the table. Rows with
    ''' the process's own Id are skipped, so saving an edit of the existing record still passes. An
    ''' empty or missing table passes.
    ''' </summary>
    Private Function ValidacionProcesoUnico(proceso As Proceso, DTRegistros As DataTable) As Boolean

        If DTRegistros Is Nothing OrElse DTRegistros.Rows.Count = 0 Then
            Return True
        End If

        Dim procesoMismoTipo = From r In DTRegistros.AsEnumerable
                               Let p = New Proceso(CLng(r.Item("id")), CInt(r.Item("id_proceso")), CInt(r.Item("id_tipo_proceso")))
                               Where p.Proc = proceso.Proc AndAlso
                                p.Tipo = proceso.Tipo AndAlso p.Id <> proceso.Id

        If procesoMismoTipo.Any Then
            Mensajes.MensajeAviso(String.Format("{0}: Este proceso ya fue registrado en el semestre actual", proceso.Nombre), "PROCESO YA EXISTENTE")
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Like the single-registration rule, but a row only conflicts when its dates give the same Mes
    ''' as the new range. The same Proc and Tipo may therefore appear once for each Mes value.
    ''' </summary>
    Private Function ValidacionProcesoMensual(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable) As Boolean

        If DTRegistros Is Nothing OrElse DTRegistros.Rows.Count = 0 Then
            Return True
        End If

        Dim procesoRegistrado = From r In DTRegistros.AsEnumerable
                                Let p = New Proceso(CLng(r.Item("id")), CInt(r.Item("id_proceso")), CInt(r.Item("id_tipo_proceso")))
                                Let rn = New RangoFechas(r.Item("fecha_inicial").ToString, r.Item("fecha_final").ToString)
                                Where p.Proc = proceso.Proc AndAlso
                                p.Tipo = proceso.Tipo AndAlso
                                p.Id <> proceso.Id AndAlso
                                rn.Mes = rango.Mes

        If procesoRegistrado.Any Then
            Mensajes.MensajeAviso(String.Format("{0}: Este proceso ya fue registrado en el mes", proceso.Nombre), "PROCESO YA EXISTENTE")
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Recursion drops each allowed conflicting row from a copy of the table and searches again. It
    ''' ends when no conflict is left or an unallowed one is found. Because one row is removed per
    ''' call, the depth is at most the number of conflicting rows.
    ''' </summary>
    Private Function ValidarProcesoNoSobrepuesto(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable)

        Dim registroSobrepuesto As DataRow

        ' The first conflicting row is examined. If that pair is one of those allowed below, the
        ' remaining rows are checked in the same way.
        registroSobrepuesto = ObtenerProcesoSobrepuesto(proceso, rango, DTRegistros)

        If registroSobrepuesto Is Nothing Then
            Return True
        End If

        Dim procesoRegistroSobrepuesto As Proceso = New Proceso(CInt(registroSobrepuesto.Item("id_proceso").ToString), CInt(registroSobrepuesto.Item("id_tipo_proceso").ToString))
        ' Overlap is allowed between an exam capture and an exam programming in either order, and
        ' between two exam captures of different Tipo. Any other conflicting pair blocks the
        ' registration.
        Dim permiteSuper As Boolean = (proceso.EsProcesoCapturaExamenes AndAlso procesoRegistroSobrepuesto.EsProcesoProgramacionExamenes) OrElse
            (proceso.EsProcesoProgramacionExamenes AndAlso procesoRegistroSobrepuesto.EsProcesoCapturaExamenes) OrElse
            (proceso.EsProcesoCapturaExamenes AndAlso procesoRegistroSobrepuesto.EsProcesoCapturaExamenes AndAlso
             proceso.Tipo <> procesoRegistroSobrepuesto.Tipo)

        If permiteSuper Then
            ' The copy keeps the row order of DTRegistros, so the index found in the current table
            ' removes the same row from the copy, and the caller's table is not changed.
            Dim restantes As DataTable = DTRegistros.Copy()
            restantes.Rows.RemoveAt(DTRegistros.Rows.IndexOf(registroSobrepuesto))
            Return ValidarProcesoNoSobrepuesto(proceso, rango, restantes)
        Else
            Dim rangoRegistro As RangoFechas
            rangoRegistro = New RangoFechas(registroSobrepuesto.Item("fecha_inicial").ToString, registroSobrepuesto.Item("fecha_final").ToString)

            Mensajes.MensajeAviso("Ya existe un proceso entre las fechas seleccionadas." & vbNewLine &
                                  "REGISTRO:" & vbNewLine &
                                  String.Format("{0}", procesoRegistroSobrepuesto.Nombre) & vbNewLine &
                                  String.Format("FECHAS: {0} a {1}", rangoRegistro.FechaInicio, rangoRegistro.FechaFin), "PROCESO EXISTENTE")
            Return False

        End If

    End Function
    ''' <summary>
    ''' Returns Nothing for a missing or empty table. A row whose range meets the new one but whose
    ''' pair PermiteSuperposicion allows is not returned here at all.
    ''' </summary>
    Private Function ObtenerProcesoSobrepuesto(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable) As DataRow

        If DTRegistros Is Nothing OrElse DTRegistros.Rows.Count = 0 Then
            Return Nothing
        End If

        ' A row conflicts when the new start date or end date falls inside its stored range, or its
        ' start falls inside the new range, and PermiteSuperposicion does not exempt the pair. A
        ' process without an end date is only its start day.
        Dim registroSobrepuesto = From r As DataRow In DTRegistros.Rows
                                  Let rn = New RangoFechas(r.Item("fecha_inicial").ToString, r.Item("fecha_final").ToString)
                                  Let p = New Proceso(CLng(r.Item("id")),
                                      CInt(r.Item("id_proceso").ToString), CInt(r.Item("id_tipo_proceso").ToString))
                                  Let fechaEnRango = rn.FechaEntreRango(rango.FechaInicio) OrElse (proceso.HayFechaFin AndAlso
                                      (rn.FechaEntreRango(rango.FechaFin.Value) OrElse rango.FechaEntreRango(rn.FechaInicio)))
                                  Where fechaEnRango AndAlso Not PermiteSuperposicion(p, proceso)
                                  Select r

        ' FirstOrDefault returns the first conflicting row in table order, or Nothing when none
        ' conflicts.
        Return registroSobrepuesto.FirstOrDefault()

    End Function
    ''' <summary>
    ''' The rules are applied top to bottom and the first one that matches decides. A pair that no
    ''' rule forbids is allowed. A row with the same Id is the record being edited, so it never
    ''' conflicts with itself.
    ''' </summary>
    Private Function PermiteSuperposicion(registrado As Proceso, proceso As Proceso) As Boolean

        If registrado.Id = proceso.Id Then
            Return True
        End If

        'LA PREIN DE CICLOS SE PUEDE SUPERPONER DE DATOS DEL ALUMNO A SELECCION DE PERSONAL, POR LO TANTO,
        'SI EL PROCESO ES UN CAMBIO (DISTINTO DE APLICACION) Y EL PROCESO YA EXISTENTE NO ES LO MISMO
        'ENTONCES DEJAMOS PASAR

        If registrado.Proc = proceso.Proc AndAlso proceso.EsTitORegu AndAlso
                proceso.Tipo <> EnumsGlobales.ID_TIPOS_PROCESOS.APLICACION AndAlso
                registrado.Tipo <> EnumsGlobales.ID_TIPOS_PROCESOS.APLICACION Then
            'ESTO SI PUEDE SER
            Return True
        End If


        'SI EL PROCESO A EVALUAR ENCONTRO UNO CUALQUIERA QUE YA ESTA REGISTRADO Y SON DEL MISMO PROCESO-NO INSCRIP NI PREINSCRIP, ENTONCES NO SE PUEDE SUPERPONER

        '20 DE MAYO 2023
        'SE CORRIGE EL BUG AL NO PERMITIR SUPERPONER ACTIVIDADES-TOMA DE PROTESTA-CLAUSURA- CON DISTINTO TIPO DE PROCESO

        If (registrado.Proc = proceso.Proc AndAlso Not registrado.EsProcesoDeInscripcion AndAlso
            Not registrado.EsProcesoDePreinscripcion AndAlso Not registrado.EsProcesoExamenParcial) Then
            ' Two registrations of the same Proc are blocked when the registered one is not an
            ' inscription, preinscription or partial exam, whatever their Tipo, unless the
            ' titles/regularization rule above already allowed them.
            Return False
        End If

        ' Partial exams of the same Proc may overlap only when their Tipo differs. The same Tipo
        ' is blocked.
        If registrado.Proc = proceso.Proc AndAlso registrado.EsProcesoExamenParcial AndAlso registrado.Tipo = proceso.Tipo Then
            Return False
        End If


        'PARA LOS PROCESOS MARCADOS-POSGRADO-CADNER: PERMITIMOS EL PROCESO DE PREINSCRIPCIONES (SOLO DOCUMENTOS) EN CICLO ACTUAL
        'PERO SI YA ESTA INSCRITO PUEDE SOBREPONER
        If Not registrado.EsTipoFueraMapa AndAlso Not proceso.EsTipoFueraMapa Then
            ' Only for processes that are not EsTipoFueraMapa on either side: an inscription or
            ' preinscription cannot overlap another registration of the same Proc, nor can an
            ' inscription overlap a preinscription in either direction.
            If registrado.Proc = proceso.Proc AndAlso (registrado.EsProcesoDeInscripcion OrElse
                        registrado.EsProcesoDePreinscripcion) Then
                Return False
            End If

            If registrado.EsProcesoDeInscripcion AndAlso proceso.EsProcesoDePreinscripcion Then
                Return False
            End If

            If registrado.EsProcesoDePreinscripcion AndAlso proceso.EsProcesoDeInscripcion Then
                Return False
            End If

        End If


        Return True

    End Function

    ''' <summary>
    ''' An application of regularizations or titles needs a SOLICITUDES_EXAMENES registration of the
    ''' same Proc that starts on or before the new start. The solicitation's end date and Id are not
    ''' compared.
    ''' </summary>
    Private Function ValidarHorarioAplicacionRegYTit(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable) As Boolean

        Dim validity As Boolean

        ' Without a table there is nothing to check; an empty one has no solicitation.
        If DTRegistros Is Nothing Then
            Return True
        End If

        Dim solicitudSuperior = From r In DTRegistros.AsEnumerable
                                Let p = New Proceso(CLng(r.Item("id")), CInt(r.Item("id_proceso")), CInt(r.Item("id_tipo_proceso")))
                                Let rn = New RangoFechas(r.Item("fecha_inicial").ToString, r.Item("fecha_final").ToString)
                                Where p.Proc = proceso.Proc AndAlso p.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.SOLICITUDES_EXAMENES AndAlso
                                rn.FechaInicio <= rango.FechaInicio


        validity = solicitudSuperior.Any


        If Not validity Then
            Mensajes.MensajeAviso(String.Format("{0}: No es posible registrar una aplicación sin antes haber registrado una solicitud.", proceso.Nombre), "PROCESO INVÁLIDO")

        End If

        Return validity

    End Function
    ''' <summary>
    ''' Each solicitation type needs a prerequisite of the same Proc that starts on or before the
    ''' new start: extraordinary needs extemporaneous, extemporaneous needs normal. Normal
    ''' inscriptions and normal postgraduate inscriptions each need their normal preinscription. A
    ''' missing or empty table passes.
    ''' </summary>
    Private Function ValidarHorarioInsPre(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable)
        '20 NOVIEMBRE 2023
        'SE AGREGA CONDICION QUE REQUIERE EL REGISTRO DE PREINSCRIPCIONES EN LAPSO PREVIO A LAS INSCRIPCIONES CICLOS

        Dim procesoSuperior As Proceso
        Dim procesoEncontrado As EnumerableRowCollection(Of DataRow)
        Dim validity As Boolean

        If DTRegistros Is Nothing OrElse DTRegistros.Rows.Count = 0 Then
            Return True
        End If

        Select Case True
            Case proceso.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.SOLICITUD_EXTRAORDINARIAS
                procesoSuperior = New Proceso(proceso.Proc, EnumsGlobales.ID_TIPOS_PROCESOS.SOLICITUD_EXTEMPORANEAS)

            Case proceso.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.SOLICITUD_EXTEMPORANEAS
                procesoSuperior = New Proceso(proceso.Proc, EnumsGlobales.ID_TIPOS_PROCESOS.NORMALES)
            Case (proceso.Proc = EnumsGlobales.ID_PROCESOS.INSCRIPCIONESS AndAlso proceso.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.NORMALES)
                procesoSuperior = New Proceso(EnumsGlobales.ID_PROCESOS.PRE_INSCRIPCIONESS, EnumsGlobales.ID_TIPOS_PROCESOS.NORMALES)

            Case (proceso.Proc = EnumsGlobales.ID_PROCESOS.INSCRIPCIONES_POSGRADO AndAlso proceso.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.NORMALES)
                procesoSuperior = New Proceso(EnumsGlobales.ID_PROCESOS.PREINSCRIPCIONES_POSGRADO, EnumsGlobales.ID_TIPOS_PROCESOS.NORMALES)

            Case Else
                ' Any other process searches for rows matching whatever Proc and Tipo a default
                ' Proceso holds, and the warning names that default as the missing prerequisite.
                procesoSuperior = New Proceso()
        End Select


        procesoEncontrado = From r In DTRegistros.AsEnumerable
                            Let p = New Proceso(CLng(r.Item("id")), CInt(r.Item("id_proceso")), CInt(r.Item("id_tipo_proceso"))),
                                rn = New RangoFechas(r.Item("fecha_inicial").ToString, r.Item("fecha_final").ToString)
                            Where rn.FechaInicio <= rango.FechaInicio AndAlso p.Proc = procesoSuperior.Proc AndAlso
                            p.Tipo = procesoSuperior.Tipo
                            Select r

        validity = procesoEncontrado.Any

        If Not validity Then
            Mensajes.MensajeAviso(String.Format("No es posible registrar {0} - {1}", EnumsGlobales.GetDescription(proceso.Proc).ToUpper, EnumsGlobales.GetDescription(proceso.Tipo).ToUpper) &
                                  String.Format(" sin antes haber registrado {0} - {1}.", EnumsGlobales.GetDescription(procesoSuperior.Proc).ToUpper, EnumsGlobales.GetDescription(procesoSuperior.Tipo).ToUpper), "PROCESO INVÁLIDO")

        End If

        Return validity

    End Function
    ''' <summary>
    ''' An alta being registered fails if any registered baja starts or ends at a later hour than
    ''' it. A baja being registered fails if any registered alta starts or ends at an earlier hour.
    ''' Dates are not compared, only hours, and only against rows of the altas/bajas kind.
    ''' </summary>
    Private Function ValidarHorarioAltasBajas(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable) As Boolean
        Dim procesoAltaBajas As List(Of DataRow)
        Dim horaInicio As Double
        Dim horaFin As Double


        If DTRegistros Is Nothing OrElse DTRegistros.Rows.Count = 0 Then
            Return True
        End If

        ' Turns an "hh:mm" text into hours.minutes as a number and adds 12 for a pm hour below 12.
        ' Example: "09:30 p. m." gives 9.30 + 12 = 21.30, and "14:15" gives 14.15. Two-digit
        ' minutes keep this ordered the same way as real times.
        Dim obtenerHora = Function(hora As String) CDbl(hora.Substring(0, 5).Replace(":", ".")) +
            If(hora.ToLower().Contains("p") AndAlso CDbl(hora.Substring(0, 2)) < 12, 12, 0)

        horaInicio = obtenerHora(rango.HoraInicio.ToShortTimeString)
        horaFin = obtenerHora(rango.Horafin.ToShortTimeString)


        procesoAltaBajas = (From r In DTRegistros.AsEnumerable
                            Let rProceso = New Proceso(CLng(r.Item("id")), CInt(r.Item("id_proceso").ToString), CInt(r.Item("id_tipo_proceso").ToString))
                            Where rProceso.EsTipoProcesoAltasBajas
                            Select r).ToList


        For Each dr As DataRow In procesoAltaBajas
            Dim tipoProcesoRegistrado As EnumsGlobales.ID_TIPOS_PROCESOS = CInt(dr.Item("id_tipo_proceso"))
            ' Registered hours are read straight from hora_inicio and hora_final as numbers and
            ' compared with the values built by obtenerHora above.
            Dim horaInicioReg = CDbl(dr.Item("hora_inicio"))
            Dim horaFinReg = CDbl(dr.Item("hora_final"))

            Dim bajaEnHorarioAlta = proceso.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.ALTAS AndAlso
                tipoProcesoRegistrado = EnumsGlobales.ID_TIPOS_PROCESOS.BAJAS AndAlso
                (horaInicioReg > horaInicio OrElse horaFinReg > horaFin)
            Dim altaPosteriorBaja = proceso.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.BAJAS AndAlso
                tipoProcesoRegistrado = EnumsGlobales.ID_TIPOS_PROCESOS.ALTAS AndAlso
                (horaInicioReg < horaInicio OrElse horaFinReg < horaFin)

            If bajaEnHorarioAlta Then
                Mensajes.MensajeAviso(String.Format("{0}: No es posible insertar una baja en horario posterior a una alta.", proceso.Nombre), "PROCESO INVÁLIDO")
                Return False
            End If
            If altaPosteriorBaja Then
                Mensajes.MensajeAviso(String.Format("{0}: No es posible insertar una alta en horario previo a una baja.", proceso.Nombre), "PROCESO INVÁLIDO")
                Return False
            End If
        Next

        Return True

    End Function
    ''' <summary>
    ''' An exam capture needs a programming of exams with the same Tipo that starts on or before the
    ''' capture's start. The programming's Proc is not compared with the capture's.
    ''' </summary>
    Private Function ValidarHorarioCapturaDeExamenes(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable)

        Dim validity As Boolean

        Dim procesosSuperior = From r In DTRegistros.AsEnumerable
                               Let p = New Proceso(CLng(r.Item("id")), CInt(r.Item("id_proceso")), CInt(r.Item("id_tipo_proceso")))
                               Let rn = New RangoFechas(r.Item("fecha_inicial").ToString, r.Item("fecha_final").ToString)
                               Where rn.FechaInicio <= rango.FechaInicio AndAlso p.EsProcesoProgramacionExamenes AndAlso
                               proceso.Tipo = p.Tipo

        validity = procesosSuperior.Any

        If Not validity Then
            Mensajes.MensajeAviso(String.Format("{0}: No es posible registrar una captura de examenes sin antes haber registrado una programación.", proceso.Nombre), "PROCESO INVÁLIDO")
        End If

        Return validity

    End Function
    ''' <summary>
    ''' A partial-exam programming is refused when another registration of the same Proc, of any
    ''' Tipo, starts less than 10 days before or after it. Example: an existing start on day 1
    ''' blocks a new start on day 10 (9 days apart) but allows day 11. Days counts whole days of the
    ''' difference.
    ''' </summary>
    Private Function ValidarHorarioProgramacionParciales(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable)
        Dim validity As Boolean


        Dim registrosPorSuperponer = From r In DTRegistros.AsEnumerable
                                     Let p = New Proceso(CLng(r.Item("id")), CInt(r.Item("id_proceso")), CInt(r.Item("id_tipo_proceso")))
                                     Let rn = New RangoFechas(r.Item("fecha_inicial").ToString, r.Item("fecha_final").ToString)
                                     Where proceso.Proc = p.Proc AndAlso
                                     p.Id <> proceso.Id AndAlso
                                     Math.Abs((rn.FechaInicio - rango.FechaInicio).Days) < 10

        validity = registrosPorSuperponer.Any

        If validity Then
            Mensajes.MensajeAviso(String.Format("{0}: No es posible registrar la programación del examen parcial. ", proceso.Nombre) &
                                "Debe existir una diferencia mínima de 10 días entre fechas.", "PROCESO INVÁLIDO")
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Regularization finals depend on registered regularization applications. Every other final
    ''' type is only held to a minimum date within the semester.
    ''' </summary>
    Private Function ValidarHorarioProgramacionFinales(proceso As Proceso, rango As RangoFechas, rangoSemestre As RangoFechas, DTRegistros As DataTable)


        If proceso.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.REGU Then
            Return ValidarHorarioProgramacionFinalesRegu(proceso, rango, DTRegistros)
        Else
            Return ValidarHorarioProgramacionFinalesNormal(proceso, rango, rangoSemestre)
        End If


    End Function
    ''' <summary>
    ''' The earliest start is 15 weeks after the semester start, moved back to the Monday of that
    ''' week. Since 105 days is a whole number of weeks, that day shares the semester start's
    ''' weekday.
    ''' </summary>
    Private Function ValidarHorarioProgramacionFinalesNormal(proceso As Proceso, rango As RangoFechas, rangoSemestre As RangoFechas)
        Dim fechaMinima As Date
        Dim diaSemana As Integer
        Dim fechaValidaFinal As Boolean

        fechaMinima = rangoSemestre.FechaInicio.AddDays(15 * 7)
        ' Shifts DayOfWeek so Monday is 0 and Sunday is 6. Example: a Thursday gives (7 + 3) Mod 7
        ' = 3, moving back three days to Monday. A Sunday gives 6 and goes back to the previous
        ' Monday.
        diaSemana = (7 + (fechaMinima.DayOfWeek - 1)) Mod 7
        fechaMinima = fechaMinima.AddDays(-diaSemana)

        fechaValidaFinal = rango.FechaInicio >= fechaMinima

        If Not fechaValidaFinal Then
            Mensajes.MensajeAviso(String.Format("{0}: No es posible registrar la programación del examen final. ", proceso.Nombre) &
                                                "La fecha indicada es inválida, ya que los exámenes finales deben programarse " &
                                                String.Format("a partir del: {0}.", fechaMinima.ToShortDateString), "PROCESO INVÁLIDO")
        End If

        Return fechaValidaFinal
    End Function
    ''' <summary>
    ''' A regularization final needs at least one registered regularization application, needs more
    ''' applications than programmings of this Proc and Tipo already registered, and must lie fully
    ''' inside the application with the latest start.
    ''' </summary>
    Private Function ValidarHorarioProgramacionFinalesRegu(proceso As Proceso, rango As RangoFechas, DTRegistros As DataTable)

        Dim validity As Boolean
        Dim countProcesos As Integer

        ' The query keeps each row with its rebuilt Proceso, so the next query can filter on e.p
        ' and still read dates from e.r.
        Dim registrosProcesos = From r In DTRegistros.AsEnumerable
                                Let p = New Proceso(CLng(r.Item("id")), CInt(r.Item("id_proceso")), CInt(r.Item("id_tipo_proceso")))

        Dim rangosSup = From e In registrosProcesos
                        Let rn = New RangoFechas(e.r.Item("fecha_inicial").ToString, e.r.Item("fecha_final").ToString)
                        Where e.p.Proc = EnumsGlobales.ID_PROCESOS.REGULARIZACIONES AndAlso
                        e.p.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.APLICACION
                        Select rn


        Dim procesos = From r In DTRegistros.AsEnumerable
                       Let p = New Proceso(CLng(r.Item("id")), CInt(r.Item("id_proceso")), CInt(r.Item("id_tipo_proceso")))
                       Where p.Proc = proceso.Proc AndAlso
                       p.Tipo = proceso.Tipo AndAlso p.Id <> proceso.Id
                       Select r


        ' There must be more regularization applications than existing programmings of this Proc
        ' and Tipo, leaving out the one being edited. For example, 2 applications with 1
        ' programming pass, but 2 with 2 fail.
        countProcesos = procesos.Count

        If rangosSup.Count = 0 Then
            Mensajes.MensajeAviso(String.Format("{0}: No es posible registrar la programación del examen de regularización. ", proceso.Nombre) &
            "Es necesario registrar primero una aplicación de regularización.", "PROCESO INVÁLIDO")
            Return False
        End If
        If rangosSup.Count <= countProcesos Then
            Mensajes.MensajeAviso(String.Format("{0}: No es posible registrar la programación del examen de regularización. ", proceso.Nombre) &
                       "Solo puede existir una programación por cada aplicación de regularización.", "PROCESO INVÁLIDO")
            Return False
        End If


        Dim procesoSuperior As RangoFechas = rangosSup.OrderByDescending(Function(r) r.FechaInicio).FirstOrDefault()

        ' Both ends must fall inside the latest application, so this requires the process to carry
        ' an end date. A range inside an earlier application is still refused.
        If procesoSuperior.FechaEntreRango(rango.FechaInicio) AndAlso procesoSuperior.FechaEntreRango(rango.FechaFin.Value) Then
            validity = True
        Else
            Mensajes.MensajeAviso(String.Format("{0}: No es posible registrar la programación del examen de regularización. ", proceso.Nombre) &
                      String.Format("Solamente es posible registrar el proceso entre las fechas: {0} y {1}",
                      procesoSuperior.FechaInicio, procesoSuperior.FechaFin), "PROCESO INVÁLIDO")
            validity = False
        End If


        Return validity

    End Function

End Module
