' Schedules processes for a school cycle. ProcesosControl picks the cycle and one or more
' processes, and raises events that this control handles. Those handlers rebuild the Calendarios
' list, then show either the dates, message and requisites panels for a single process or the
' exams panel for several. btnAceptar validates the panels and then inserts or updates every
' calendar through ConsultasSQL. The grid lists the processes registered in the current cycle;
' clicking a row loads that record in modify mode, which enables deletion. Every assignment to
' Estado refreshes the buttons and raises CambioEstado, and showing the panels needs
' CicloEscolarActual to be set first.
Imports Calcular_Ciclo_Periodo

Public Class FormularioProcesoControl

    ''' <summary>
    ''' Raised from CambiarEstado on every assignment to Estado, even when the value does not
    ''' change.
    ''' </summary>
    Public Event CambioEstado(estado As EnumsGlobales.EDO_SISTEMA)

    Private CicloEscolarActual As CicloEscolar
    ''' <summary>
    ''' Read only when building the previous course range; it may be Nothing.
    ''' </summary>
    Private CicloEscolarAnterior As CicloEscolar
    ''' <summary>
    ''' Holds one entry in single-process mode or for a loaded record, and one per process in
    ''' multiple-process mode; most methods read only Calendarios(0).
    ''' </summary>
    Private Calendarios As List(Of Calendario)
    ''' <summary>
    ''' Registered processes of the current cycle, filled by CargarInformacionRegistrada and also
    ''' passed to the date and exam validators.
    ''' </summary>
    Private dtProcesos As DataTable

    Private Property _estado As EnumsGlobales.EDO_SISTEMA
    Private Property _conRequisitos As Boolean
    Private Property _modoNormal As Boolean
    ''' <summary>
    ''' True only when a single process is shown and that process carries requisites;
    ''' multiple-process mode never shows the requisites panel.
    ''' </summary>
    Private ReadOnly Property MostrarRequisitos As Boolean
        Get
            Return _modoNormal AndAlso _conRequisitos
        End Get
    End Property

    Dim _procesosFiltrados As Boolean
    ''' <summary>
    ''' The setter ignores a repeated value and any change made before a cycle is set; otherwise it
    ''' re-binds the grid through FiltrarRegistrosXFecha.
    ''' </summary>
    Public Property ProcesosFiltrados As Boolean
        Get
            Return _procesosFiltrados
        End Get
        Set
            If _procesosFiltrados = Value Then Return
            If CicloEscolarActual Is Nothing Then Return

            _procesosFiltrados = Value
            FiltrarRegistrosXFecha()
        End Set
    End Property

    ''' <summary>
    ''' The setter calls CambiarEstado every time, so the button state and the CambioEstado event
    ''' follow each assignment.
    ''' </summary>
    Private Property Estado As EnumsGlobales.EDO_SISTEMA
        Get
            Return _estado
        End Get
        Set(value As EnumsGlobales.EDO_SISTEMA)
            _estado = value
            CambiarEstado(value)
        End Set
    End Property

#Region "INICIALIZADORES"

    ''' <summary>
    ''' Columns are built and child events wired once on Load, so Inicializar and LimpiarPanel can
    ''' run repeatedly without adding duplicate handlers.
    ''' </summary>
    Private Sub FormularioProcesoControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AsignarDGVRegistrosaProcesos()
        InicializarEventos()
    End Sub

    ''' <summary>
    ''' Stores the cycles and resets the panels; the grid stays empty until
    ''' CargarInformacionRegistrada fills it.
    ''' </summary>
    Public Sub Inicializar(cicloEscolarActual As CicloEscolar, cicloEscolarAnterior As CicloEscolar)
        Me.CicloEscolarActual = cicloEscolarActual
        Me.CicloEscolarAnterior = cicloEscolarAnterior
        LimpiarPanel()
    End Sub

    ''' <summary>
    ''' Seeds one blank Calendario so that code reading Calendarios(0) has an element after a reset.
    ''' Estado and the mode flags are left as they were.
    ''' </summary>
    Private Sub LimpiarPanel()
        Calendarios = New List(Of Calendario) From {New Calendario}
        ProcesosControl.Inicializar()
        MostrarPaneles(False)
        dgvRegistros.DataSource = Nothing
        btnAceptar.Text = "Insertar registro"
    End Sub

    ''' <summary>
    ''' All four panels share CambiarPanelActivo, so only one of them is expanded at a time.
    ''' </summary>
    Private Sub InicializarEventos()
        AddHandler ProcesosControl.ActualizarParametros, AddressOf ActualizarInformacionProceso
        AddHandler ProcesosControl.ActualizarParametrosParciales, AddressOf ActualizarInformacionVariosProcesos
        AddHandler ProcesosControl.CicloCambiado, AddressOf CargarInformacionRegistrada
        AddHandler ProcesosControl.MostrarPaneles, AddressOf MostrarPaneles


        AddHandler RequisitosControl.ActualizarRequisitos, AddressOf ActualizarRequisitos
        AddHandler RequisitosControl.PanelActivado, AddressOf CambiarPanelActivo
        AddHandler DatosEnviarControl.PanelActivado, AddressOf CambiarPanelActivo
        AddHandler ExamenesControl1.PanelActivado, AddressOf CambiarPanelActivo
        AddHandler FechasControl.PanelActivado, AddressOf CambiarPanelActivo
    End Sub

    ''' <summary>
    ''' Each column's data name must match a column returned by CargarProcesosRegistrados.
    ''' MostrarDatosProcesoRegistrado reads further fields, such as id and instrucciones, from the
    ''' bound row rather than from these columns.
    ''' </summary>
    Private Sub AsignarDGVRegistrosaProcesos()
        ManejoIntefaz.LimpiarDGV(dgvRegistros)

        Dim columnaCentrada As New ConfigColumna With {.Centrado = True, .AnchoAjustado = True, .Sorteable = False}
        Dim columna As New ConfigColumna With {.Sorteable = False}

        Dim columnaFechaIni = ManejoIntefaz.CrearColumnaTexto("fecha_inicial", "Fecha inicial", columnaCentrada)
        Dim columnaFechaFin = ManejoIntefaz.CrearColumnaTexto("fecha_final", "Fecha final", columnaCentrada)
        Dim columnaCicloEscolar = ManejoIntefaz.CrearColumnaTexto("clave_ciclo_escolar", "Ciclo escolar", columnaCentrada)
        Dim columnaPeriodo = ManejoIntefaz.CrearColumnaTexto("periodo", "Periodo", columnaCentrada)
        Dim columnaProceso = ManejoIntefaz.CrearColumnaTexto("nombre", "Proceso", columna)
        Dim columnaTipoProceso = ManejoIntefaz.CrearColumnaTexto("tipo_proceso", "Tipo", columna)

        dgvRegistros.Columns.Add(columnaFechaIni)
        dgvRegistros.Columns.Add(columnaFechaFin)
        dgvRegistros.Columns.Add(columnaCicloEscolar)
        dgvRegistros.Columns.Add(columnaPeriodo)
        dgvRegistros.Columns.Add(columnaProceso)
        dgvRegistros.Columns.Add(columnaTipoProceso)

    End Sub

#End Region

#Region "CARGADO DE INFORMACIÓN"

    ''' <summary>
    ''' Handler for ProcesosControl.CicloCambiado. Any failure reaches the caller as an
    ''' OperationCanceledException with a user-facing message.
    ''' </summary>
    Private Sub CargarInformacionRegistrada(cicloEscolarActual As CicloEscolar, cicloEscolarAnterior As CicloEscolar)
        Try
            Me.CicloEscolarActual = cicloEscolarActual
            Me.CicloEscolarAnterior = cicloEscolarAnterior
            dgvRegistros.DataSource = Nothing

            dtProcesos = ConsultasSQL.CargarProcesosRegistrados(Me.CicloEscolarActual)
            dgvRegistros.DataSource = dtProcesos
            ' If the grid was filtered, setting False re-binds the full table and resets the
            ' button text. If it was not, the setter returns early and the binding done just above
            ' stands.
            ProcesosFiltrados = False

        Catch ex As Exception
            Throw New OperationCanceledException("Ocurrió un error al cargar los registros. Por favor, intentelo de nuevo.")
        End Try

    End Sub

    ''' <summary>
    ''' Builds the date limits passed to the date and exam panels. The first and second Select calls
    ''' each need a row of their range type, because First throws when nothing matches.
    ''' </summary>
    Private Function CargarRangoFechaProceso() As RangosSemestre
        Dim rangos As New RangosSemestre
        Dim dtRango = ConsultasSQL.ObtenerRangoInsercion(CicloEscolarActual)
        ' The last cycle of the list has no previous one, so there is no previous course to load.
        Dim dtRangoCursosAnterior = If(CicloEscolarAnterior Is Nothing, Nothing, ConsultasSQL.ObtenerRangoCursos(CicloEscolarAnterior))
        Dim dtRangoEntreAnio = ConsultasSQL.ObtenerVacacionesEntrePeriodos(CicloEscolarActual)
        If dtRango Is Nothing OrElse dtRango.Rows.Count = 0 Then
            Throw New OperationCanceledException("Ocurrió un error al cargar el rango de fechas insercion del proceso. Por favor, intentelo de nuevo.")
        End If

        Dim rangoNormal = dtRango.Select("tipo_inicio_semestre = " & TipoRangosSemestre.NORMAL).First
        Dim rangoPreinscripcion = dtRango.Select("tipo_inicio_semestre = " & TipoRangosSemestre.PREINSCRIPCIÓN).First

        rangos.RangoNormal = New RangoFechas(rangoNormal("inicio").ToString, rangoNormal("fin").ToString)
        rangos.RangoPreinscripcion = New RangoFechas(rangoPreinscripcion("inicio").ToString, rangoPreinscripcion("fin").ToString)
        ' RangoCursoAnterior stays unset when there is no previous cycle or its query returns no
        ' rows.
        If dtRangoCursosAnterior IsNot Nothing AndAlso dtRangoCursosAnterior.Rows.Count > 0 Then rangos.RangoCursoAnterior = New RangoFechas(dtRangoCursosAnterior.Rows(0)("inicio_cursos").ToString, dtRangoCursosAnterior.Rows(0)("fin_cursos").ToString)
        rangos.RangoVacacionesEntreCiclos = New RangoFechas(dtRangoEntreAnio.Rows(0)("inicio_periodo_vacacional").ToString, dtRangoEntreAnio.Rows(0)("fin_periodo_vacacional").ToString)

        Return rangos
    End Function

    ''' <summary>
    ''' The sender is the panel that raised PanelActivado; it is compared by reference, every other
    ''' panel collapses, and the container scroll goes back to the top.
    ''' </summary>
    Private Sub CambiarPanelActivo(sender As Object)
        Dim panelActivado = TryCast(sender, Control)
        FechasControl.PanelControl.Expandido = panelActivado Is FechasControl
        RequisitosControl.panelControl.Expandido = panelActivado Is RequisitosControl
        DatosEnviarControl.panelControl.Expandido = panelActivado Is DatosEnviarControl
        ExamenesControl1.PanelControl.Expandido = panelActivado Is ExamenesControl1
        PanelOpcionesCalendario.VerticalScroll.Value = 0
    End Sub

#End Region

#Region "CONFIGURACIÓN DE PANEL"

    ''' <summary>
    ''' Estado must be NUEVO before ConfigurarPanelesNormal runs, because that method initializes
    ''' the panels only in that state.
    ''' </summary>
    Private Sub ActualizarInformacionProceso(proceso As Proceso)
        Estado = EnumsGlobales.EDO_SISTEMA.NUEVO
        Dim calendario As New Calendario(proceso)
        Calendarios = New List(Of Calendario) From {calendario}
        ConfigurarPanelesNormal(True)
    End Sub

    ''' <summary>
    ''' Each selected process gets its own calendar, and the exams panel receives the whole list.
    ''' </summary>
    Private Sub ActualizarInformacionVariosProcesos(procesos As List(Of Proceso))
        Estado = EnumsGlobales.EDO_SISTEMA.NUEVO
        Calendarios = New List(Of Calendario)
        For Each proceso In procesos
            Dim calendario As New Calendario(proceso)
            Calendarios.Add(calendario)
        Next
        ConfigurarPanelesVariosProcesos()
    End Sub

    ''' <summary>
    ''' Requisites are stored only on the first calendar, which matches the single-process mode
    ''' where this panel is visible.
    ''' </summary>
    Private Sub ActualizarRequisitos(requisitos As Requisitos)
        Calendarios(0).Requisitos = requisitos
    End Sub

    ''' <summary>
    ''' The flags are set before MostrarPaneles because it reads them to choose which panels to
    ''' show.
    ''' </summary>
    Private Sub ConfigurarPanelesVariosProcesos()
        _modoNormal = False
        _conRequisitos = False

        MostrarPaneles(True)
        ExamenesControl1.Inicializar(Calendarios, CargarRangoFechaProceso())
    End Sub

    Private Sub ConfigurarPanelesNormal(expandir As Boolean)
        _modoNormal = True
        Dim proceso = Calendarios(0).Proceso
        ' Requisites apply only to a PRE_INSCRIPCIONESS process of request type; any other type or
        ' process hides the requisites panel.
        _conRequisitos = proceso.Proc = EnumsGlobales.ID_PROCESOS.PRE_INSCRIPCIONESS AndAlso proceso.EsTipoSolicitud

        MostrarPaneles(True)
        If Estado = EnumsGlobales.EDO_SISTEMA.NUEVO Then
            FechasControl.Inicializar(expandir, proceso, CargarRangoFechaProceso())
            FechasControl.MostrarCalendario(True, Nothing)
            If _conRequisitos Then RequisitosControl.Inicializar(False)
            DatosEnviarControl.Inicializar(False, proceso)
        End If
    End Sub

    ''' <summary>
    ''' Expects _conRequisitos to be set already by MostrarDatosProcesoRegistrado. Setting MODIFICAR
    ''' enables the delete button, and the selector is loaded with the record's process and cycle.
    ''' </summary>
    Private Sub ConfigurarPanelesCargados()
        _modoNormal = True
        Estado = EnumsGlobales.EDO_SISTEMA.MODIFICAR

        MostrarPaneles(True)
        ProcesosControl.CargarInformacion(Calendarios(0).Proceso, CicloEscolarActual)
        FechasControl.CargarCalendario(Calendarios(0).RangoFechas, Calendarios(0).Proceso, CargarRangoFechaProceso())
        DatosEnviarControl.CargarMensaje(Calendarios(0).Instrucciones)

        If _conRequisitos Then
            RequisitosControl.LlenarDatos(Calendarios(0).Requisitos)
        End If
    End Sub

    ''' <summary>
    ''' Preinscription processes are always editable. Any other process stays editable for two days
    ''' past its end, so one ending on day 10 can be edited through day 12.
    ''' </summary>
    Private Function ProcesoEditable() As Boolean
        If Not Calendarios(0).Proceso.EsProcesoDePreinscripcion Then
            Dim hoy As Date = Date.Today
            Dim fechaFin As Date? = Calendarios(0).RangoFechas.FechaFin?.AddDays(2)
            Dim editable As Boolean? = hoy <= fechaFin
            Return editable
        End If
        Return True
    End Function

    ''' <summary>
    ''' Hiding clears all four panels. Showing them dereferences CicloEscolarActual, which must
    ''' already be set.
    ''' </summary>
    Private Sub MostrarPaneles(mostrar As Boolean)
        If Not mostrar Then
            ManejoIntefaz.MostrarControl(False, DatosEnviarControl, RequisitosControl, FechasControl, ExamenesControl1)
        Else
            ' The requisites check the tutoring generations against the selected cycle.
            RequisitosControl.CicloEscolar = New CicloEscolarNuevo(CicloEscolarActual.Ciclo, CicloEscolarActual.Periodo)
            RequisitosControl.CicloInscripcion = RequisitosControl.CicloEscolar
            ManejoIntefaz.MostrarControl(MostrarRequisitos, RequisitosControl)
            ManejoIntefaz.MostrarControl(_modoNormal, DatosEnviarControl, FechasControl)
            ManejoIntefaz.MostrarControl(Not _modoNormal, ExamenesControl1)
        End If
    End Sub

    ''' <summary>
    ''' CONSULTA disables accept and the registros toggle; only MODIFICAR enables deletion.
    ''' </summary>
    Private Sub CambiarEstado(estado As EnumsGlobales.EDO_SISTEMA)
        ManejoIntefaz.HabilitarControles(estado <> EnumsGlobales.EDO_SISTEMA.CONSULTA, btnAceptar, btnRegistros)
        ManejoIntefaz.HabilitarControles(estado = EnumsGlobales.EDO_SISTEMA.MODIFICAR, btnEliminarRegistro)
        RaiseEvent CambioEstado(estado)
    End Sub

#End Region

#Region "CLICK REGISTROS"

    Private Sub BtnRegistros_Click(sender As Object, e As EventArgs) Handles btnRegistros.Click
        ProcesosFiltrados = Not ProcesosFiltrados
    End Sub

    ''' <summary>
    ''' Builds a new DataView on each call. The filter keeps rows whose range contains today, both
    ''' ends inclusive: a row running from day 1 to day 15 is shown on day 15 but not on day 16.
    ''' </summary>
    Private Sub FiltrarRegistrosXFecha()
        Dim hoy = Date.Today
        Dim dvProcesos As New DataView(dtProcesos)

        If ProcesosFiltrados Then
            dvProcesos.RowFilter = $"fecha_inicial <= #{hoy:yyyy-MM-dd}# AND fecha_final >= #{hoy:yyyy-MM-dd}#"
            dgvRegistros.DataSource = dvProcesos
            btnRegistros.Text = "Todos los registros"
        Else
            dgvRegistros.DataSource = dtProcesos
            btnRegistros.Text = "Registros vigentes"
        End If
    End Sub

    Private Sub DgvRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellClick
        ' Clicks on the header row arrive with index -1.
        If e.RowIndex < 0 Then Return

        ' DataBoundItem is a DataRowView whether the grid is bound to the table or to the filtered
        ' view.
        Dim registro As DataRowView = dgvRegistros.Rows(e.RowIndex).DataBoundItem
        MostrarDatosProcesoRegistrado(registro)
        btnAceptar.Text = "Actualizar registro"
    End Sub

    ''' <summary>
    ''' Rebuilds a single Calendario from the selected row, then switches the panels to modify mode.
    ''' </summary>
    Private Sub MostrarDatosProcesoRegistrado(registro As DataRowView)
        Dim ciclo As New CicloEscolarNuevo(registro("clave_ciclo_escolar").ToString, registro("periodo").ToString)
        Dim rango As New RangoFechas(registro("fecha_inicial").ToString, registro("fecha_final").ToString, registro("hora_inicio").ToString, registro("hora_final").ToString)
        Dim proceso As New Proceso(CLng(registro("id")), CInt(registro("id_proceso").ToString), CInt(registro("id_tipo_proceso").ToString))
        Dim instrucciones As String = CStr(registro("instrucciones"))
        Dim requisitos As New Requisitos

        ' _conRequisitos must be set before ConfigurarPanelesCargados runs, because that method
        ' decides from it whether to fill the requisites panel. Rows without requisites keep an
        ' empty Requisitos.
        _conRequisitos = proceso.Proc = EnumsGlobales.ID_PROCESOS.PRE_INSCRIPCIONESS AndAlso proceso.EsTipoSolicitud
        If _conRequisitos Then
            requisitos = New Requisitos(CBool(registro("evaluacion_docente")), CBool(registro("seguro_facultativo")), CBool(registro("pago_inscripcion")), CBool(registro("acceso_correo_jalvivio")),
                                        New RequisitoVario(CBool(registro("adeudos_varios")), CStr(registro("Descripcion_adeudos_varios"))),
                                        New RequisitoVario(CBool(registro("procesos_varios")), CStr(registro("Descripcion_procesos_varios"))),
                                        CBool(registro("Actualizar_fotografia")), CBool(registro("Verifica_tutoria")), CShort(registro("id_tipo_modalidad")))
            ' Replaces the tutoring requisite built in the constructor with one that also carries
            ' the generation range.
            requisitos.VerificacionTutoria = New RequisitoTutoria(CBool(registro("Verifica_tutoria")), CShort(registro("generacion_inicio")), CShort(registro("generacion_fin")))
        End If

        Calendarios = New List(Of Calendario) From {New Calendario(CLng(registro("id")), proceso, requisitos, instrucciones, rango)}
        ConfigurarPanelesCargados()
    End Sub

#End Region

#Region "BTN ACEPTAR"

    ''' <summary>
    ''' Validation runs once, then every calendar is attempted even after one fails. The panel is
    ''' cleared only when all of them succeed, so any failure leaves the data on screen.
    ''' </summary>
    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim registroExitoso As Boolean = True
        If Not ValidarDatos() Then Return

        For Each calendario In Calendarios
            If Not InsercionDeProcesos(calendario) Then registroExitoso = False
        Next

        If registroExitoso Then
            LimpiarPanel()
        End If
    End Sub

    ''' <summary>
    ''' Normal mode validates dates, message and visible requisites; multiple-process mode validates
    ''' the exams panel instead. The intersemestral check runs last in both modes.
    ''' </summary>
    Private Function ValidarDatos() As Boolean
        If Not ProcesosControl.ValidarSeleccion Then Return False

        If _modoNormal Then
            If Not FechasControl.ValidarSeleccion(Calendarios(0), Estado, dtProcesos) Then Return False
            If Not DatosEnviarControl.ValidarTexto(Calendarios(0).Instrucciones) Then Return False
            If MostrarRequisitos AndAlso Not RequisitosControl.ValidaRequisitos Then Return False
        Else
            If Not ExamenesControl1.ValidarContenido(dtProcesos, Calendarios, Estado) Then Return False
        End If

        If Not ProcesoPermitidoEnIntersemestral() Then Return False
        Return True
    End Function

    Private Function ProcesoPermitidoEnIntersemestral()
        ' The periods VE and IV are treated as intersemestral; any other period passes.
        If Not {"VE", "IV"}.Contains(CicloEscolarActual.Periodo) Then Return True

        ' Only the first calendar's process is checked against the four inscription and
        ' preinscription processes.
        Dim esProcesoNoPermitido = {EnumsGlobales.ID_PROCESOS.INSCRIPCIONESS, EnumsGlobales.ID_PROCESOS.INSCRIPCIONES_POSGRADO, EnumsGlobales.ID_PROCESOS.PRE_INSCRIPCIONESS,
                                    EnumsGlobales.ID_PROCESOS.PREINSCRIPCIONES_POSGRADO}.Contains(Calendarios(0).Proceso.Proc)

        If esProcesoNoPermitido Then
            Mensajes.MensajeAviso("Este proceso no puede ser registrado durante un período intersemestral.", "PERÍODO NO VÁLIDO")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' In NUEVO, preinscription processes, both undergraduate and graduate, first restore student
    ''' requisites, and insertion is skipped if that fails. In MODIFICAR, the update runs only after
    ''' the user confirms for each calendar. Any other state returns False.
    ''' </summary>
    Private Function InsercionDeProcesos(calendario As Calendario) As Boolean
        ' This list is separate from the test that decides whether the requisites panel is shown,
        ' and it includes the graduate preinscription.
        Dim esProcesoConRequisitos = {EnumsGlobales.ID_PROCESOS.PRE_INSCRIPCIONESS, EnumsGlobales.ID_PROCESOS.PREINSCRIPCIONES_POSGRADO}

        If Estado = EnumsGlobales.EDO_SISTEMA.NUEVO Then
            If esProcesoConRequisitos.Contains(calendario.Proceso.Proc) AndAlso Not RestauracionDeRequisitos(calendario.Requisitos) Then Return False
            Return InsercionDeProceso(calendario)
        Else
            If Estado = EnumsGlobales.EDO_SISTEMA.MODIFICAR AndAlso Mensajes.MensajePregunta("¿Está seguro que desea modificar el registro seleccionado?", "MOSIFICAR REGISTRO") Then Return ActualizacionDeProceso(calendario)
            Return False
        End If
    End Function

    Private Function RestauracionDeRequisitos(requisitos As Requisitos) As Boolean
        Dim requisitosInsertados As Boolean = ConsultasSQL.RestaurarRequisitosAlumnos(requisitos)
        If Not requisitosInsertados Then
            Mensajes.MensajeError("Ocurrió un error al restaurar los requisitos de los alumnos. Por favor, intentelo de nuevo.")
        End If
        Return requisitosInsertados
    End Function

    ''' <summary>
    ''' The first cell of the result decides the outcome: -1 or a missing result means an error, and
    ''' 1 means success. Any other value means the returned rows describe the conflicting
    ''' registrations, which are listed in the message.
    ''' </summary>
    Private Function InsercionDeProceso(ByVal calendario As Calendario) As Boolean
        Dim proceso As String = $"{EnumsGlobales.GetDescription(calendario.Proceso.Proc)} - {EnumsGlobales.GetDescription(calendario.Proceso.Tipo)}"
        Dim resultado As DataTable = ConsultasSQL.InsertaCalendarioProcesos(calendario, Estado, CicloEscolarActual)

        If resultado Is Nothing OrElse resultado.Rows.Count = 0 OrElse resultado.Rows(0)(0) = -1 Then
            Mensajes.MensajeError($"Ocurrió un error al intentar registrar el proceso {proceso}. Por favor, intentelo de nuevo.")
            Return False 'Hubo un error al momento de insertar.
        ElseIf resultado.Rows(0)(0) = 1 Then
            Mensajes.MensajeInformacion($"El proceso {proceso} fué registrado correctamente.", "PROCESO REGISTRADO")
            Return True 'Se registró correctamente
        Else
            Dim mensaje = $"No es posible insertar el proceso {proceso} debido a que otro que impide su inserción.{vbNewLine}"
            For Each fila As DataRow In resultado.Rows
                mensaje &= $"Fecha: {fila("fecha_inicial")} - {fila("fecha_final")}{vbNewLine}" &
                           $"Ciclo escolar:{fila("clave_ciclo_escolar")} - {fila("periodo")}{vbNewLine}" &
                           $"Proceso:: {fila("proceso")}"
            Next
            Mensajes.MensajeError(mensaje)
            Return False 'Ya existe un proceso.
        End If
    End Function

    ''' <summary>
    ''' ModificaCalendarioProcesos returns -1 on error and 1 when the record was updated; any other
    ''' value, such as 0, is reported as record not found.
    ''' </summary>
    Private Function ActualizacionDeProceso(calendario As Calendario)
        Dim resultado As Int16 = ConsultasSQL.ModificaCalendarioProcesos(calendario, CicloEscolarActual)

        If resultado = -1 Then
            Mensajes.MensajeError("Ocurrió un error al intentar actualizar el proceso. Por favor, intentelo de nuevo.")
            Return False
        ElseIf resultado = 1 Then
            Mensajes.MensajeInformacion("El proceso fué actualizado correctamente.", "PROCESO ACTUALIZADO")
            Return True
        Else
            Mensajes.MensajeError("No se encontró el proceso para modificar.Por favor, recargue el formulario.")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Deletion needs a loaded grid row (MODIFICAR), a range that ProcesoEliminable accepts, and
    ''' the user's confirmation.
    ''' </summary>
    Private Sub BtnEliminarRegistro_Click(sender As Object, e As EventArgs) Handles btnEliminarRegistro.Click
        If Estado <> EnumsGlobales.EDO_SISTEMA.MODIFICAR Then
            Mensajes.MensajeAviso("Es necesario seleccionar un registro.", "SELECCIÓN NECESARIA")
            Return
        End If

        If Not Calendarios(0).RangoFechas.ProcesoEliminable() Then
            Mensajes.MensajeAviso("No es posible eliminar el proceso debido a que actualmente se encuentra en curso o ha finalizado", "ELIMINACIÓN RESTRINGIDA")
            Return
        End If

        If Mensajes.MensajePregunta("¿Está seguro que desea eliminar el proceso seleccionado?", "ELIMINAR DE PROCESO") Then
            EliminarProceso()
        End If
    End Sub

    ''' <summary>
    ''' The panel is cleared only on code 1; a code other than -1, 0 or 1 shows no message.
    ''' </summary>
    Private Sub EliminarProceso()
        Select Case ConsultasSQL.EliminarCalendarioProcesos(Calendarios(0), CicloEscolarActual)
            Case -1 : Mensajes.MensajeError("Ocurrió un error al tratar de eliminar el proceso. Por favor, intentelo de nuevo.")
            Case 0 : Mensajes.MensajeError("El registro seleccionado no existe. Por favor, recargue el formulario.")
            Case 1
                Mensajes.MensajeInformacion("El proceso fué eliminado correctamente", "PROCESO ELIMINADO")
                LimpiarPanel()
        End Select
    End Sub

#End Region

End Class
