' Drives a form for registering or editing school-cycle calendars. It loads stored cycles into a
' grid, builds the date bounds of five range selectors from an embedded JSON rule file, and saves
' the collected dates through ConsultasSQL. The Load handler must run first, because it fills the
' modality combobox, the faculty and the parsed JSON that every bound computation reads. A cycle
' enters through NuevoCicloEscolar (state NUEVO) or a grid click (MODIFICAR or LECTURA), and both
' paths end in CargarFormulario. FechasCiclo is the shared model: selector events copy their
' ranges into it, and the accept button validates, copies the lema, then inserts or updates
' depending on Estado.
Imports Newtonsoft.Json.Linq
Imports System.IO

Partial Public Class FormularioCicloControl
    ''' <summary>
    ''' Raised from CambiarEstado each time Estado is assigned, so listeners see every state change,
    ''' including a repeat of the same state.
    ''' </summary>
    Public Event CambioEstado(estado As EnumsGlobales.EDO_SISTEMA)
    Private _estado As EnumsGlobales.EDO_SISTEMA
    ''' <summary>
    ''' Faculty key read once at load; it decides whether the modality combobox is shown
    ''' (conModalidad) and whether CasosFacultades shifts dates.
    ''' </summary>
    Private Facultad As String
    ''' <summary>
    ''' Parsed copy of the embedded rule file, indexed by modality, period, selector type, limit and
    ''' bound; it is Nothing until ObtenerRangosFechas runs.
    ''' </summary>
    Private RangosFechas As JObject
    ''' <summary>
    ''' True only for the four faculties listed in ObtenerFacultad; it gates both the visibility of
    ''' tlpModalidad and the modality-selection handler.
    ''' </summary>
    Private conModalidad As Boolean
    ''' <summary>
    ''' Cache for the grid and the duplicate-cycle check. It is refreshed only by
    ''' CargarInformacionRegistrada, which a successful save also runs.
    ''' </summary>
    Private dtCiclosEscolares As DataTable

    Private Property Estado() As EnumsGlobales.EDO_SISTEMA
        Get
            Return _estado
        End Get
        Set(value As EnumsGlobales.EDO_SISTEMA)
            ' The field is written before CambiarEstado runs, so handlers of CambioEstado that
            ' read Estado already see the new value.
            _estado = value
            CambiarEstado(value)
        End Set
    End Property

    ''' <summary>
    ''' The cycle being edited; NuevoFormulario and CargarFormulario replace it, and
    ''' ActualizarInformacion, the modality handler and InsercionDeCiclos write into it.
    ''' </summary>
    Public Property FechasCiclo As FechasCiclo

    ' Carga del formulario
    Private Sub FormularioCicloControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' With no connection string the form stays unconfigured: no selectors, events, combobox,
        ' faculty, JSON rules or grid columns.
        If String.IsNullOrEmpty(ConsultasSQL.Conexion) Then Exit Sub
        ' The selectors are initialised before handlers are attached; ObtenerRangosFechas must
        ' finish before any ObtenerFecha call that builds bounds.
        InicializarCampos()
        InicializarEventos()
        CargarDetalleMeses()
        ObtenerFacultad()
        ObtenerRangosFechas()
        AsignarDGVRegistrosaCiclos()
    End Sub

    ''' <summary>
    ''' Public entry used to reset the form for a given cycle; it clears the inputs and reloads the
    ''' grid cache used by the duplicate check.
    ''' </summary>
    Public Sub Inicializar(cicloEscolar As CicloEscolarNuevo)
        Me.FechasCiclo = New FechasCiclo(cicloEscolar)
        LimpiarFormulario()
        InicializarCampos()
        CicloEscolarControl1.Inicializar()
        CargarInformacionRegistrada()
    End Sub

    Private Sub InicializarCampos()
        srcSemestre.Inicializar(EnumsGlobales.SELECTOR.SEMESTRE)
        srcCursos.Inicializar(EnumsGlobales.SELECTOR.CURSO)
        srcVigencias.Inicializar(EnumsGlobales.SELECTOR.VIGENCIA)
        srcVacacionesAdmin.Inicializar(EnumsGlobales.SELECTOR.VACACIONES_ADMIN)
        srcVacacionesAlum.Inicializar(EnumsGlobales.SELECTOR.VACACIONES_ALUM)
    End Sub

    ''' <summary>
    ''' Each selector reports changes through the same handler, which branches on the selector kind
    ''' it receives.
    ''' </summary>
    Private Sub InicializarEventos()
        AddHandler srcSemestre.ActualizarInformacion, AddressOf ActualizarInformacion
        AddHandler srcCursos.ActualizarInformacion, AddressOf ActualizarInformacion
        AddHandler srcVigencias.ActualizarInformacion, AddressOf ActualizarInformacion
        AddHandler srcVacacionesAdmin.ActualizarInformacion, AddressOf ActualizarInformacion
        AddHandler srcVacacionesAlum.ActualizarInformacion, AddressOf ActualizarInformacion

        ' Course start and end drive dependent dates: the vigencia start and the student vacation
        ' start follow them.
        AddHandler srcCursos.InicioCursosModificado, AddressOf InicioCursosModificado
        AddHandler srcCursos.FinCursosModificado, AddressOf FinCursosModificado
        AddHandler CicloEscolarControl1.NuevoCicloEscolar, AddressOf NuevoCicloEscolar
        AddHandler CicloEscolarControl1.LimpiarInformacion, AddressOf LimpiarFormulario
        ' The cycle control asks this form whether a cycle key already exists, and the answer
        ' comes from the cached table, not a fresh query.
        CicloEscolarControl1.ExisteCicloFunc = AddressOf ExisteCicloEscolarRegistrado
    End Sub

    Private Sub CargarDetalleMeses()
        Dim dt As DataTable = ConsultasSQL.ObtenerTipoModalidadInscripcion()
        ManejoIntefaz.VaciarCombobox(cbxModalidad)
        ' The combobox is emptied before this check, so on failure it stays empty and the
        ' exception leaves the Load handler.
        If dt Is Nothing Then Throw New OperationCanceledException("Ocurrió un error al cargar las modalidades de inscripcion. Por favor, intentelo de nuevo.")
        ManejoIntefaz.LlenarCombobox(cbxModalidad, "id", "descripcion", dt)
    End Sub

    Private Sub ObtenerFacultad()
        Facultad = ConsultasSQL.ConsultaFacultad()
        If String.IsNullOrEmpty(Facultad) Then Throw New OperationCanceledException("No se pudo obtener la facultad. Por favor, intentelo de nuevo.")
        ' Contains runs over a String array, so the faculty key must match one of the constants
        ' exactly.
        Me.conModalidad = {EnumsGlobales.HABITAT, EnumsGlobales.ESTOMA, EnumsGlobales.MEDICINA, EnumsGlobales.ECONOMIA}.Contains(Facultad)
    End Sub

    ' Limpieza y reseteo del formulario
    Private Sub LimpiarFormulario()
        ' Resets every selector, the modality and the lema, disables the lema and modality inputs,
        ' and restores the accept button caption; CargarFormulario re-enables the inputs
        ' afterwards.
        srcSemestre.Reiniciar()
        srcCursos.Reiniciar()
        srcVigencias.Reiniciar()
        srcVacacionesAdmin.Reiniciar()
        srcVacacionesAlum.Reiniciar()
        ManejoIntefaz.ReiniciarSeleccionComboboxes(cbxModalidad)
        ManejoIntefaz.LimpiarTextoControles(tbxLema)
        ManejoIntefaz.HabilitarControles(False, tbxLema, cbxModalidad)
        btnAceptar.Text = "Guardar registro"
    End Sub

    ' Configuracion de registros existentes
    Private Sub AsignarDGVRegistrosaCiclos()
        ' Columns bind by DataPropertyName, so each name must match a column returned by
        ' CargarCiclosRegistrados.
        ManejoIntefaz.LimpiarDGV(dgvRegistros)

        ' Every column is non-sortable; only the month column skips width fitting.
        Dim cfgCentrado As New ConfigColumna With {.Centrado = True, .AnchoAjustado = True, .Sorteable = False}
        Dim cfgCentradoMeses As New ConfigColumna With {.Centrado = True, .Sorteable = False}

        dgvRegistros.Columns.Add(ManejoIntefaz.CrearColumnaTexto("clave_ciclo_escolar", "Ciclo escolar", cfgCentrado))
        dgvRegistros.Columns.Add(ManejoIntefaz.CrearColumnaTexto("periodo", "Periodo", cfgCentrado))
        dgvRegistros.Columns.Add(ManejoIntefaz.CrearColumnaTexto("inicio_semestre", "Inicio de semestre", cfgCentrado))
        dgvRegistros.Columns.Add(ManejoIntefaz.CrearColumnaTexto("fin_semestre", "Fin de semestre", cfgCentrado))
        dgvRegistros.Columns.Add(ManejoIntefaz.CrearColumnaTexto("inicio_cursos", "Inicio de cursos", cfgCentrado))
        dgvRegistros.Columns.Add(ManejoIntefaz.CrearColumnaTexto("fin_cursos", "Fin de cursos", cfgCentrado))
        dgvRegistros.Columns.Add(ManejoIntefaz.CrearColumnaTexto("ciclo_meses", "Meses", cfgCentradoMeses))
    End Sub

    Private Sub CargarInformacionRegistrada()
        Try
            ' The grid is detached before the new table arrives, so it never shows a mix of old
            ' and new bindings.
            dgvRegistros.DataSource = Nothing
            dtCiclosEscolares = ConsultasSQL.CargarCiclosRegistrados()
            dgvRegistros.DataSource = dtCiclosEscolares
        Catch ex As Exception
            ' Any load error is replaced by a single OperationCanceledException carrying a user
            ' message.
            Throw New OperationCanceledException("Ocurrió un error al cargar los registros. Por favor, intentelo de nuevo.")
        End Try
    End Sub

    Private Function ExisteCicloEscolarRegistrado(cicloNuevo As String) As Boolean
        ' With no cache or an empty table, every cycle counts as new.
        If Me.dtCiclosEscolares Is Nothing OrElse Me.dtCiclosEscolares.Rows.Count = 0 Then Return False
        ' cicloNuevo comes as CicloEscolarNuevo.ToString gives it, "2026-2027 - S1".
        Return dtCiclosEscolares.Select(String.Format("clave_ciclo_escolar + ' - ' + periodo = '{0}'", cicloNuevo)).Length > 0
    End Function

    ' Manejo de eventos de controles
    Public Sub NuevoCicloEscolar(cicloEscolar As CicloEscolarNuevo)
        ' The state is set before the form loads, so the accept button is already enabled when the
        ' selectors fill.
        Me.Estado = EnumsGlobales.EDO_SISTEMA.NUEVO
        NuevoFormulario(cicloEscolar)
    End Sub

    Private Sub CambiarEstado(nuevoEstado As EnumsGlobales.EDO_SISTEMA)
        ' Only LECTURA disables the accept button; NUEVO and MODIFICAR enable it.
        ManejoIntefaz.HabilitarControles(nuevoEstado <> EnumsGlobales.EDO_SISTEMA.LECTURA, Me.btnAceptar)
        RaiseEvent CambioEstado(nuevoEstado)
    End Sub

    Private Sub DgvRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRegistros.CellClick
        ' A click on the header row comes with RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim fila As DataRowView = dgvRegistros.Rows(e.RowIndex).DataBoundItem
        SeleccionRegistroCiclo(fila)
        ' Set after loading, because CargarFormulario calls LimpiarFormulario, which resets the
        ' caption to "Guardar registro".
        btnAceptar.Text = "Actualizar registro"
    End Sub

    ''' <summary>
    ''' Rebuilds a FechasCiclo from a grid row. The row must include the vigencia and vacation
    ''' columns even though the grid shows none of them.
    ''' </summary>
    Private Sub SeleccionRegistroCiclo(registro As DataRowView)
        Dim cicloEscolar As New CicloEscolarNuevo(registro("clave_ciclo_escolar").ToString(), registro("periodo").ToString())
        ' A cycle whose semester ends after today opens as MODIFICAR; one ending today or earlier
        ' opens as LECTURA, with the accept button disabled.
        Dim estadoSemestre As Boolean = If(registro("fin_semestre") IsNot Nothing, DateTime.Compare(CDate(registro("fin_semestre")), DateTime.Today) > 0, False)

        ' The cycle selector shows the row's key before the dates are loaded.
        CicloEscolarControl1.CargarInformacion(cicloEscolar)
        Dim fechas As New FechasCiclo(cicloEscolar,
                                      New RangoFechas(registro("inicio_semestre").ToString(), registro("fin_semestre").ToString()),
                                      New RangoFechas(registro("inicio_cursos").ToString(), registro("fin_cursos").ToString()),
                                      New RangoFechas(registro("vigenciacorta_inicio_hoja_actividades").ToString(), registro("vigenciacorta_fin_hoja_actividades").ToString()),
                                      New RangoFechas(registro("inicio_periodo_vacacional").ToString(), registro("fin_periodo_vacacional").ToString()),
                                      New RangoFechas(registro("inicio_periodo_vacacional_fin_cursos").ToString(), registro("fin_periodo_vacacional_fin_cursos").ToString()),
                                      registro("id_tipo_modalidad"), registro("lema_semestre"))
        ' Condiciones para despliegues especificos
        Me.Estado = If(estadoSemestre, EnumsGlobales.EDO_SISTEMA.MODIFICAR, EnumsGlobales.EDO_SISTEMA.LECTURA)
        Me.CargarFormulario(fechas)
    End Sub

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' ValidarDatos also copies every selector's range into FechasCiclo, so the save sends what
        ' is on screen.
        If Not ValidarDatos() Then Exit Sub
        InsercionDeCiclos()
    End Sub

    ' Procedimientos de insercion de registros existentes en BD
    Private Sub InsercionDeCiclos()
        Dim registroExitoso As Boolean = False
        ' The lema is taken from the text box only at save time; the modality is already stored by
        ' its combobox handler.
        Me.FechasCiclo.Lema = tbxLema.Text

        ' In LECTURA neither branch runs, registroExitoso stays False and nothing is saved or
        ' cleared.
        If Me.Estado = EnumsGlobales.EDO_SISTEMA.NUEVO Then
            registroExitoso = InsercionCicloNuevo()
        ElseIf Me.Estado = EnumsGlobales.EDO_SISTEMA.MODIFICAR Then
            registroExitoso = ModificacionCiclo()
        End If

        ' The form is cleared and the grid reloaded only when the save helper returns True.
        If registroExitoso Then
            LimpiarFormulario()
            CargarInformacionRegistrada()
        End If
    End Sub

    Private Function InsercionCicloNuevo() As Boolean
        ' Codes: -1 and 1 are errors, 0 means the cycle exists (returns False, keeping the form),
        ' 2 means success (returns True, clearing the form). Other codes return False silently.
        Select Case ConsultasSQL.InsertaCicloEscolar(Me.FechasCiclo)
            Case -1, 1
                Mensajes.MensajeError("Ocurrió un error al intentar registrar el ciclo escolar. Por favor, intentelo de nuevo.")
                Return False
            Case 0
                Mensajes.MensajeAviso("El ciclo escolar que desea registrar ya existe.", "CICLO EXISTENTE")
                Return False
            Case 2
                Mensajes.MensajeInformacion("El ciclo escolar fué registrado correctamente", "CICLO REGISTRADO")
                Return True
        End Select
        Return False
    End Function

    Private Function ModificacionCiclo() As Boolean
        ' Only -1, 0 and 2 are handled, and only 2 (success) returns True. Any other code returns
        ' False without a message.
        Select Case CShort(ConsultasSQL.ModificaCicloEscolar(Me.FechasCiclo))
            ' Code 0 is reported with the same "ya existe" text as inserts, but under the title
            ' "CICLO INEXISTENTE".
            Case -1
                Mensajes.MensajeError("Ocurrió un error al intentar modificar el ciclo escolar. Por favor, intentelo de nuevo.")
                Return False
            Case 0
                Mensajes.MensajeAviso("El ciclo escolar que desea registrar ya existe.", "CICLO INEXISTENTE")
                Return False
            Case 2
                Mensajes.MensajeInformacion("El ciclo escolar fué actualizado correctamente", "CICLO ACTUALIZADO")
                Return True
        End Select
        Return False
    End Function

    ' Procedimientos de obtencion de informacion en objetos
    Private Sub ObtenerRangosFechas()
        ' The resource name must include the root namespace and folder path as embedded; the
        ' parsed object is kept for all later ObtenerFecha calls.
        Dim json As String = LeerJson("Calendario_Procesos.RangosFechas.json")
        Me.RangosFechas = JObject.Parse(json)
    End Sub

    Private Function LeerJson(recurso As String) As String
        Dim asm As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        ' GetManifestResourceStream returns Nothing for an unknown name, and the StreamReader
        ' constructor then throws.
        Using stream = asm.GetManifestResourceStream(recurso)
            Using reader = New StreamReader(stream)
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Widens the bounds so a stored date always fits. If fecha is earlier than fechaMin, fechaMin
    ''' drops to it; otherwise, if fecha is later than fechaMax, fechaMax rises to it. Example:
    ''' bounds day 10 to day 20 with a stored date of day 25 become day 10 to day 25. Only one bound
    ''' can move per call.
    ''' </summary>
    Private Sub ModificarRangoFechaEdicion(fecha As Date, ByRef fechaMin As Date, ByRef fechaMax As Date)
        If DateTime.Compare(fechaMin, fecha) > 0 Then
            fechaMin = fecha
        ElseIf DateTime.Compare(fechaMax, fecha) < 0 Then
            fechaMax = fecha
        End If
    End Sub

    ''' <summary>
    ''' Resolves one date rule from the JSON along the path modality, period, selector TipoJson,
    ''' "inicio"/"fin", then "minimo"/"maximo"/"fecha", and applies the faculty shift. Any missing
    ''' key fails while walking the path.
    ''' </summary>
    Private Function ObtenerFecha(selectorRango As SelectorRangoControl, limite As EnumsGlobales.LIMITE, rango As EnumsGlobales.RANGO) As Date
        ' Any modality other than SEMESTRAL uses the "cuatrimestral" branch.
        Dim modalidad As String = If(Me.FechasCiclo.CicloEscolar.Modalidad = EnumsGlobales.MODALIDAD.SEMESTRAL, "semestral", "cuatrimestral")
        Dim limiteJson As String = If(limite = EnumsGlobales.LIMITE.INICIO, "inicio", "fin")
        Dim rangoJson As String
        Select Case rango
            Case EnumsGlobales.RANGO.MIN
                rangoJson = "minimo"
            Case EnumsGlobales.RANGO.MAX
                rangoJson = "maximo"
            Case Else
                rangoJson = "fecha"
        End Select

        Dim nodo As JObject = CType(RangosFechas(modalidad)(Me.FechasCiclo.CicloEscolar.Periodo)(selectorRango.TipoJson)(limiteJson)(rangoJson), JObject)
        ' "Inicial" takes the cycle's first year; any other value takes its last year.
        Dim anio As Short = If(CStr(nodo("anio")) = "Inicial", Me.FechasCiclo.CicloEscolar.AnioInicio, Me.FechasCiclo.CicloEscolar.AnioFin)
        Dim fecha As Date

        ' The node's shape picks the rule, checked in order: an Easter-relative offset, a fixed
        ' month and day, or else the nth weekday of a month through FechaJSON.
        Select Case True
            Case nodo.Property("festividad") IsNot Nothing
                ' "dias" may be negative, so dates before Easter Sunday can also be expressed.
                fecha = CalcularDomingoPascua(anio).AddDays(nodo("dias"))
            Case nodo.Property("dia") IsNot Nothing
                fecha = New DateTime(anio, CInt(nodo("mes")), CInt(nodo("dia")))
            Case Else
                fecha = New FechaJSON(anio, CShort(nodo("mes")), CShort(nodo("dia_semana")), CShort(nodo("semana"))).RetornarDate()
        End Select

        ' The shift is applied after the rule, so every bound and every validation limit for the
        ' affected selectors moves together.
        Return CasosFacultades(fecha, selectorRango.Selector)
    End Function

    ''' <summary>
    ''' For a new cycle, FechasCiclo must be replaced after LimpiarFormulario and before the
    ''' selectors load, because the loaders read its cycle data.
    ''' </summary>
    Public Sub NuevoFormulario(cicloEscolar As CicloEscolarNuevo)
        LimpiarFormulario()
        Me.FechasCiclo = New FechasCiclo(cicloEscolar)
        ' True makes every loader place the selectors at their computed minimums instead of stored
        ' dates.
        CargarFormulario(True)
    End Sub

    Public Sub CargarFormulario(fechas As FechasCiclo)
        ' Clearing comes first; lema and modality are set only after the private overload runs,
        ' because clearing would erase them.
        LimpiarFormulario()
        Me.FechasCiclo = fechas
        CargarFormulario(False)
        tbxLema.Text = fechas.Lema
        cbxModalidad.SelectedItem = fechas.modalidadInscripcion
    End Sub

    Private Sub CargarFormulario(nuevo As Boolean)
        ' Visibility is settled before loading; the two conditional branches below match the
        ' selectors that SeleccionarControlesMostrar shows.
        SeleccionarControlesMostrar()
        ManejoIntefaz.HabilitarControles(True, tbxLema, cbxModalidad)
        ' Courses are loaded before student vacations and vigencias, because those loaders read
        ' srcCursos date pickers for their start dates.
        InicioFinSemestre_Selectores(Me.FechasCiclo.RangoSemestre, nuevo)
        InicioFinCursos_Selectores(Me.FechasCiclo.RangoCursos, nuevo)
        ' C1 and C2 cycles skip admin vacations, matching their hidden selector.
        If Not Me.FechasCiclo.CicloEscolar.EsC1OC2() Then InicioFinVacacionesAdmin_Selectores(Me.FechasCiclo.RangoVacacionesAdmin, nuevo)
        If Me.FechasCiclo.CicloEscolar.EsSemestral() OrElse Me.FechasCiclo.CicloEscolar.EsCuatrimestral() Then
            InicioFinVacacionesAlumnos_Selectores(Me.FechasCiclo.RangoVacacionesAl, nuevo)
            InicioFinVigencias_Selectores(Me.FechasCiclo.RangoVigencias, nuevo)
        End If
    End Sub

    ' Procedimientos de carga a controles
    Private Sub InicioFinSemestre_Selectores(rangoActual As RangoFechas, nuevo As Boolean)
        ' For semestral cycles all four lookups use "minimo", so iMin equals iMax and fMin equals
        ' fMax, and the bounds are not applied to the pickers.
        Dim iMin, fMin, iMax, fMax As Date
        iMin = ObtenerFecha(srcSemestre, EnumsGlobales.LIMITE.INICIO, If(Me.FechasCiclo.CicloEscolar.EsSemestral(), EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.FECHA))
        iMax = ObtenerFecha(srcSemestre, EnumsGlobales.LIMITE.INICIO, If(Me.FechasCiclo.CicloEscolar.EsSemestral(), EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.MAX))
        fMin = ObtenerFecha(srcSemestre, EnumsGlobales.LIMITE.FIN, If(Me.FechasCiclo.CicloEscolar.EsSemestral(), EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.FECHA))
        fMax = ObtenerFecha(srcSemestre, EnumsGlobales.LIMITE.FIN, If(Me.FechasCiclo.CicloEscolar.EsSemestral(), EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.MAX))

        ' A new cycle starts at the earliest allowed start and end; an edited cycle keeps its
        ' dates and widens the bounds to include them.
        If nuevo Then
            ' This replaces only the local parameter; FechasCiclo receives the selector's range
            ' later through ActualizarInformacion.
            rangoActual = New RangoFechas(iMin, fMin)
        Else
            ' Las fechas de inicio y fin de semestre se ajustan para el Minimo y Maximo de cada rango / cada fecha de fin
            ModificarRangoFechaEdicion(rangoActual.FechaInicio, iMin, iMax)
            ModificarRangoFechaEdicion(rangoActual.FechaFin.Value, fMin, fMax)
        End If

        ' No es semestral, se asigna el maximo y minimo, si lo es, solo el minimo
        srcSemestre.AsignarInicio(rangoActual.FechaInicio, Not Me.FechasCiclo.CicloEscolar.EsSemestral(), nuevo, iMin, iMax)
        srcSemestre.AsignarFin(rangoActual.FechaFin.Value, Not Me.FechasCiclo.CicloEscolar.EsSemestral(), nuevo, fMin, fMax)
    End Sub

    ''' <summary>
    ''' The start is derived from the course end and is passed with no bounds; only the end is
    ''' limited, by the JSON "minimo" and "maximo".
    ''' </summary>
    Private Sub InicioFinVacacionesAlumnos_Selectores(rangoActual As RangoFechas, ByRef nuevo As Boolean)
        Dim iMin, fMin, fMax As Date
        ' The vacation start defaults to the day after the course end, the same rule
        ' FinCursosModificado keeps when the course end changes.
        iMin = srcCursos.dtpFin.Value.AddDays(1)
        fMin = ObtenerFecha(srcVacacionesAlum, EnumsGlobales.LIMITE.FIN, EnumsGlobales.RANGO.MIN)
        fMax = ObtenerFecha(srcVacacionesAlum, EnumsGlobales.LIMITE.FIN, EnumsGlobales.RANGO.MAX)
        If nuevo Then
            rangoActual = New RangoFechas(iMin, fMin)
        Else
            ModificarRangoFechaEdicion(rangoActual.FechaInicio, iMin, iMin)
            ModificarRangoFechaEdicion(rangoActual.FechaFin.Value, fMin, fMax)
        End If

        srcVacacionesAlum.AsignarInicio(rangoActual.FechaInicio, False, nuevo, DateTime.MinValue, DateTime.MinValue)
        srcVacacionesAlum.AsignarFin(rangoActual.FechaFin.Value, True, nuevo, fMin, fMax)
    End Sub

    ''' <summary>
    ''' The vigencia start copies the course start, and only its end is bounded from the JSON rules.
    ''' </summary>
    Private Sub InicioFinVigencias_Selectores(rangoActual As RangoFechas, ByRef nuevo As Boolean)
        Dim iMin, fMin, fMax As Date
        iMin = srcCursos.dtpInicio.Value
        fMin = ObtenerFecha(srcVigencias, EnumsGlobales.LIMITE.FIN, EnumsGlobales.RANGO.MIN)
        fMax = ObtenerFecha(srcVigencias, EnumsGlobales.LIMITE.FIN, EnumsGlobales.RANGO.MAX)
        If nuevo Then
            rangoActual = New RangoFechas(iMin, fMin)
        Else
            ModificarRangoFechaEdicion(rangoActual.FechaInicio, iMin, iMin)
            ModificarRangoFechaEdicion(rangoActual.FechaFin.Value, fMin, fMax)
        End If

        ' Passing False with DateTime.MinValue leaves the start unbounded; the end gets the
        ' computed limits.
        srcVigencias.AsignarInicio(rangoActual.FechaInicio, False, nuevo, DateTime.MinValue, DateTime.MinValue)
        srcVigencias.AsignarFin(rangoActual.FechaFin.Value, True, nuevo, fMin, fMax)
    End Sub

    ''' <summary>
    ''' Course start and end always receive both bounds, whatever the modality.
    ''' </summary>
    Private Sub InicioFinCursos_Selectores(rangoActual As RangoFechas, nuevo As Boolean)
        Dim iMin, fMin, iMax, fMax As Date
        iMin = ObtenerFecha(srcCursos, EnumsGlobales.LIMITE.INICIO, EnumsGlobales.RANGO.MIN)
        iMax = ObtenerFecha(srcCursos, EnumsGlobales.LIMITE.INICIO, EnumsGlobales.RANGO.MAX)
        ' For period "VE" the minimum end is derived from the minimum start rather than read from
        ' the JSON. Example: if iMin is a Monday, 14 days later is a Monday and the minimum end
        ' becomes the Friday 18 days after iMin.
        fMin = If(Me.FechasCiclo.CicloEscolar.Periodo <> "VE", ObtenerFecha(srcCursos, EnumsGlobales.LIMITE.FIN, EnumsGlobales.RANGO.MIN), CalculaFinCursosVerano(iMin))
        fMax = ObtenerFecha(srcCursos, EnumsGlobales.LIMITE.FIN, EnumsGlobales.RANGO.MAX)


        If nuevo Then
            rangoActual = New RangoFechas(iMin, fMin)
        Else
            ' Las fechas de inicio y fin de cursos se ajustan para el Minimo y Maximo de cada rango / cada fecha de fin
            ModificarRangoFechaEdicion(rangoActual.FechaInicio, iMin, iMax)
            ModificarRangoFechaEdicion(rangoActual.FechaFin.Value, fMin, fMax)
        End If

        srcCursos.AsignarInicio(rangoActual.FechaInicio, True, nuevo, iMin, iMax)
        srcCursos.AsignarFin(rangoActual.FechaFin.Value, True, nuevo, fMin, fMax)
    End Sub

    Private Sub InicioFinVacacionesAdmin_Selectores(rangoActual As RangoFechas, ByRef nuevo As Boolean)
        Dim iMin, iMax, fMin, fMax As Date
        ' Mirrors the semester loader, with EsS2OIntersemestral in place of EsSemestral: when it
        ' is true, every lookup is "minimo" and the pickers get no bounds.
        iMin = ObtenerFecha(srcVacacionesAdmin, EnumsGlobales.LIMITE.INICIO, If(Me.FechasCiclo.CicloEscolar.EsS2OIntersemestral(), EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.FECHA))
        iMax = ObtenerFecha(srcVacacionesAdmin, EnumsGlobales.LIMITE.INICIO, If(Me.FechasCiclo.CicloEscolar.EsS2OIntersemestral(), EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.MAX))
        fMin = ObtenerFecha(srcVacacionesAdmin, EnumsGlobales.LIMITE.FIN, If(Me.FechasCiclo.CicloEscolar.EsS2OIntersemestral(), EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.FECHA))
        fMax = ObtenerFecha(srcVacacionesAdmin, EnumsGlobales.LIMITE.FIN, If(Me.FechasCiclo.CicloEscolar.EsS2OIntersemestral(), EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.MAX))

        If nuevo Then
            rangoActual = New RangoFechas(iMin, fMin)
        Else
            ModificarRangoFechaEdicion(rangoActual.FechaInicio, iMin, iMax)
            ModificarRangoFechaEdicion(rangoActual.FechaFin.Value, fMin, fMax)
        End If

        ' No es primer y segundo intersemestral a la vez, si no lo es se asigna el max y min, si lo es, solo el minimo
        srcVacacionesAdmin.AsignarInicio(rangoActual.FechaInicio, Not Me.FechasCiclo.CicloEscolar.EsS2OIntersemestral(), nuevo, iMin, iMax)
        srcVacacionesAdmin.AsignarFin(rangoActual.FechaFin.Value, Not Me.FechasCiclo.CicloEscolar.EsS2OIntersemestral(), nuevo, fMin, fMax)
    End Sub

    ' Ajustes de interfaz a cambios por eventos de seleccion 
    Private Function ActualizarInformacion(selector As EnumsGlobales.SELECTOR) As Boolean
        ' The selector's range is copied into FechasCiclo even when its check fails, so the model
        ' always mirrors the screen; vigencia and student vacations have no check and return True.
        Dim validar As Boolean = True

        Select Case selector
            Case EnumsGlobales.SELECTOR.SEMESTRE
                validar = ValidaSeleccionSemestre()
                Me.FechasCiclo.RangoSemestre = srcSemestre.RangoFechas
            Case EnumsGlobales.SELECTOR.CURSO
                validar = ValidaDTFinCursos()
                Me.FechasCiclo.RangoCursos = srcCursos.RangoFechas
            Case EnumsGlobales.SELECTOR.VIGENCIA
                Me.FechasCiclo.RangoVigencias = srcVigencias.RangoFechas
            Case EnumsGlobales.SELECTOR.VACACIONES_ADMIN
                validar = ValidaSeleccionVacacionesAdmin()
                Me.FechasCiclo.RangoVacacionesAdmin = srcVacacionesAdmin.RangoFechas
            Case EnumsGlobales.SELECTOR.VACACIONES_ALUM
                Me.FechasCiclo.RangoVacacionesAl = srcVacacionesAlum.RangoFechas
        End Select

        Return validar
    End Function

    Private Function ValidaSeleccionSemestre() As Boolean
        Dim validar As Boolean = True

        ' Both limits are checked, so a bad start does not hide a failing end.
        validar = ValidarSeleccion(srcSemestre, EnumsGlobales.LIMITE.INICIO, Me.FechasCiclo.CicloEscolar.EsSemestral())
        If Not ValidarSeleccion(srcSemestre, EnumsGlobales.LIMITE.FIN, Me.FechasCiclo.CicloEscolar.EsSemestral()) Then validar = False

        Return validar
    End Function

    Private Function ValidaSeleccionVacacionesAdmin() As Boolean
        Dim validar As Boolean = True
        ' C1/C2 cycles neither show nor load admin vacations, so their selector holds no date to check.
        If Me.FechasCiclo.CicloEscolar.EsC1OC2() Then Return validar

        validar = ValidarSeleccion(srcVacacionesAdmin, EnumsGlobales.LIMITE.INICIO, Me.FechasCiclo.CicloEscolar.EsS2OIntersemestral())
        If Not ValidarSeleccion(srcVacacionesAdmin, EnumsGlobales.LIMITE.FIN, Me.FechasCiclo.CicloEscolar.EsS2OIntersemestral()) Then validar = False

        Return validar
    End Function


    ''' <summary>
    ''' Only summer ("VE") cycles are checked: the course end must lie between the derived summer
    ''' end for the current start and the JSON maximum end.
    ''' </summary>
    Private Function ValidaDTFinCursos() As Boolean
        Dim ValidaDTPDuracion As Boolean

        If Me.FechasCiclo.CicloEscolar.Periodo <> "VE" Then ' verano
            Return True
        Else
            ValidaDTPDuracion = srcCursos.ValidaFin(CalculaFinCursosVerano(srcCursos.dtpInicio.Value), ObtenerFecha(srcCursos, EnumsGlobales.LIMITE.FIN, EnumsGlobales.RANGO.MAX))
        End If

        Return ValidaDTPDuracion
    End Function

    ''' <summary>
    ''' Rebuilds the same bounds the loaders used. With condicionFecha true, both lookups use
    ''' "minimo"; otherwise "fecha" and "maximo". The check then goes to ValidaInicio or ValidaFin
    ''' depending on limite.
    ''' </summary>
    Private Function ValidarSeleccion(src As SelectorRangoControl, limite As EnumsGlobales.LIMITE, condicionFecha As Boolean) As Boolean
        Dim _inicio, _fin As Date
        Dim validar As Boolean = True

        _inicio = ObtenerFecha(src, limite, If(condicionFecha, EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.FECHA))
        _fin = ObtenerFecha(src, limite, If(condicionFecha, EnumsGlobales.RANGO.MIN, EnumsGlobales.RANGO.MAX))

        If limite = EnumsGlobales.LIMITE.INICIO Then
            validar = src.ValidaInicio(_inicio, _fin)
        End If
        If limite = EnumsGlobales.LIMITE.FIN Then
            If Not src.ValidaFin(_inicio, _fin) Then validar = False
        End If

        Return validar
    End Function

    ''' <summary>
    ''' AndAlso stops at the first failure, so after an unmarked picker or a failed check, the later
    ''' ranges are neither checked nor copied into FechasCiclo.
    ''' </summary>
    Public Function ValidarDatos()
        'Validar que esten seleccionados todos los valores en los SelectorRangoControl
        Return srcSemestre.ValidaMarcadoDateTimePicker AndAlso srcCursos.ValidaMarcadoDateTimePicker AndAlso
                srcVigencias.ValidaMarcadoDateTimePicker AndAlso srcVacacionesAdmin.ValidaMarcadoDateTimePicker AndAlso
                srcVacacionesAlum.ValidaMarcadoDateTimePicker AndAlso ActualizarInformacion(EnumsGlobales.SELECTOR.SEMESTRE) AndAlso
                ActualizarInformacion(EnumsGlobales.SELECTOR.CURSO) AndAlso ActualizarInformacion(EnumsGlobales.SELECTOR.VIGENCIA) AndAlso
                ActualizarInformacion(EnumsGlobales.SELECTOR.VACACIONES_ADMIN) AndAlso ActualizarInformacion(EnumsGlobales.SELECTOR.VACACIONES_ALUM)
    End Function

    ' Metodos de ajuste a cambios de las fechas de inicio y fin de cursos
    Private Sub InicioCursosModificado()
        ' Keeps the vigencia start equal to the course start, as its loader sets it.
        srcVigencias.dtpInicio.Value = srcCursos.dtpInicio.Value
        If Me.FechasCiclo.CicloEscolar.EsVerano() Then
            ' In summer cycles, editing the course start also moves the course end to the derived
            ' Friday.
            srcCursos.dtpFin.Value = CalculaFinCursosVerano(srcCursos.dtpInicio.Value)
        End If
    End Sub

    Private Sub FinCursosModificado()
        ' Keeps student vacations starting the day after courses end.
        srcVacacionesAlum.dtpInicio.Value = srcCursos.dtpFin.Value.AddDays(1)
    End Sub

    ' Controla el despliegue de controles segun flujo del formulario
    Private Sub SeleccionarControlesMostrar()
        ' Vigencias show only for semestral or cuatrimestral cycles, student vacations and the
        ' lema only outside intersemestral cycles, and admin vacations only outside C1 and C2.
        ManejoIntefaz.MostrarControl(Me.FechasCiclo.CicloEscolar.EsSemestral() OrElse Me.FechasCiclo.CicloEscolar.EsCuatrimestral(), srcVigencias)
        ManejoIntefaz.MostrarControl(Not Me.FechasCiclo.CicloEscolar.EsIntersemestral(), tlpLema, srcVacacionesAlum)
        ManejoIntefaz.MostrarControl(Not Me.FechasCiclo.CicloEscolar.EsC1OC2(), srcVacacionesAdmin)
        ManejoIntefaz.MostrarControl(True, srcCursos, srcSemestre)
        ManejoIntefaz.MostrarControl(Me.conModalidad, tlpModalidad)
    End Sub


    ' Procedimientos de CalculoS de temporalidades
    Private Function CalcularDomingoPascua(anio As Integer)
        ' Gregorian Easter Sunday computus. "month" first holds c \ 4 as an intermediate term and
        ' only later the result month, which comes out as 3 or 4, with day 1 to 31 of that month.
        Dim a, b, c, d, e, m, n, day, month As Integer
        a = anio Mod 19
        b = anio \ 100
        c = anio Mod 100
        d = b \ 4
        e = b Mod 4
        m = (b + 8) \ 25
        n = (b - m + 1) \ 3
        day = (19 * a + b - d - n + 15) Mod 30
        month = (c \ 4)
        Dim k As Integer = c Mod 4
        Dim p As Integer = (32 + 2 * e + 2 * month - day - k) Mod 7
        Dim q As Integer = (a + 11 * day + 22 * p) \ 451
        ' 114 offsets the total so integer division by 31 gives the month and the remainder plus 1
        ' gives the day.
        month = (day + p - 7 * q + 114) \ 31
        day = ((day + p - 7 * q + 114) Mod 31) + 1
        Return New DateTime(anio, month, day)
    End Function

    ''' <summary>
    ''' Shifts dates one week later for the listed faculties, but only for course, vigencia and
    ''' student-vacation selectors in period "S2". Example: a course start on day 3 becomes day 10;
    ''' the semester and admin-vacation selectors are unchanged.
    ''' </summary>
    Private Function CasosFacultades(fecha As Date, selector As EnumsGlobales.SELECTOR) As Date
        Dim facultades_s2 As String() = {EnumsGlobales.DERECHO, EnumsGlobales.ECONOMIA, EnumsGlobales.CONTADURIA}
        Dim selectores_s2 As EnumsGlobales.SELECTOR() = {EnumsGlobales.SELECTOR.CURSO, EnumsGlobales.SELECTOR.VIGENCIA, EnumsGlobales.SELECTOR.VACACIONES_ALUM}

        If facultades_s2.Contains(Facultad) AndAlso selectores_s2.Contains(selector) AndAlso Me.FechasCiclo.CicloEscolar.Periodo = "S2" Then
            Return fecha.AddDays(7)
        Else
            Return fecha
        End If
    End Function

    Private Function CalculaFinCursosVerano(fechaInicio As DateTime) As DateTime
        ' Adds 14 days and then moves forward to the next Friday. DayOfWeek numbers Sunday as 0
        ' and Friday as 5, so a Saturday gives (5 - 6 + 7) Mod 7 = 6 extra days, and a Friday
        ' gives 0, keeping the date.
        Dim fechaDosSemanas As DateTime

        ' Se suman dos semanas a la fecha de inicio
        fechaDosSemanas = fechaInicio.AddDays(14)
        ' Calcula los días a sumar para llegar al viernes
        Dim diasASumar As Integer = (5 - CInt(fechaDosSemanas.DayOfWeek) + 7) Mod 7
        ' Añade los días a la fecha calculada
        Return fechaDosSemanas.AddDays(diasASumar)
    End Function

    ' Ajuste del atributo modalidadInscripcion
    Private Sub CbxModalidad_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cbxModalidad.SelectionChangeCommitted
        ' Ignored for faculties without modality and when nothing is selected, so FechasCiclo
        ' keeps its previous value.
        If Not Me.conModalidad OrElse cbxModalidad.SelectedIndex < 0 Then Exit Sub

        Dim modalidad As Opcion = cbxModalidad.SelectedItem
        ' Stores the option's Valor, which CargarFormulario later assigns back as the combobox
        ' SelectedItem.
        Me.FechasCiclo.modalidadInscripcion = modalidad.Valor
    End Sub
End Class
