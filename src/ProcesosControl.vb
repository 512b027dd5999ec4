' A user control where the user picks a school cycle, a process and a process type, and the
' control reports each choice to its host through events. On load it fills the cycle and process
' combo boxes from ConsultasSQL, and the type combo is refilled from whichever process is
' selected. Picking a cycle resets the process selection, enables the process and type combos and
' raises CicloCambiado. Process and type choices are written into the shared Seleccion object, and
' EnviarSeleccion then raises ActualizarParametros for one process, or
' ActualizarParametrosParciales with one Proceso per valid type when the process is an exam.
Imports Calcular_Ciclo_Periodo

Public Class ProcesosControl
#Region "EVENTOS"
    Public Event ActualizarParametros(ByVal proceso As Proceso)
    Public Event ActualizarParametrosParciales(ByVal procesos As List(Of Proceso))
    Public Event CicloCambiado(ByVal cicloEscolarActual As CicloEscolar, ByVal cicloEscolarAnterior As CicloEscolar)
    Public Event MostrarPaneles(ByVal mostrar As Boolean)
#End Region

#Region "PROPIEDADES"
    Private Property MesSeleccionado As String
    Private Property Seleccion As Proceso
    ''' <summary>
    ''' Set only when ConsultasSQL.Conexion is not empty; GenerarCiclo depends on it.
    ''' </summary>
    Private ReadOnly Property _CiclosEscolaresFacade As CiclosEscolaresFacade
#End Region

#Region "CONSTRUCTOR"
    Public Sub New()
        InitializeComponent()

        If (String.IsNullOrEmpty(ConsultasSQL.Conexion)) Then Exit Sub
        Me._CiclosEscolaresFacade = New CiclosEscolaresFacade(ConsultasSQL.Conexion)
    End Sub
#End Region

#Region "METODOS USERCONTROL"
    ''' <summary>
    ''' Processes load before cycles, and CargarProcesos also fills the type combo for the initially
    ''' selected process; either loader throws OperationCanceledException when its query returns
    ''' Nothing.
    ''' </summary>
    Private Sub ProcesosControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.CargarProcesos()
        Me.CargarDetalleMeses()
    End Sub
#End Region

#Region "METODOS PUBLICOS"
    ''' <summary>
    ''' Returns the control to its state before any cycle is chosen; clearing MesSeleccionado stops
    ''' both send paths from raising events until a new cycle is picked.
    ''' </summary>
    Public Sub Inicializar()
        ManejoIntefaz.ReiniciarSeleccionComboboxes(cboDetalleMeses)
        Me.LimpiarSeleccionProcesos()
        ManejoIntefaz.LimpiarTextoControles(lbCiclo)
        ManejoIntefaz.HabilitarControles(False, cboProceso, cboTipo)
        ManejoIntefaz.HabilitarControles(True, cboDetalleMeses)
        Me.MesSeleccionado = Nothing
    End Sub
    ''' <summary>
    ''' A fresh Proceso replaces the old one, so an object already handed out through
    ''' ActualizarParametros is not changed by later choices.
    ''' </summary>
    Private Sub LimpiarSeleccionProcesos()
        ManejoIntefaz.ReiniciarSeleccionComboboxes(cboProceso, cboTipo)
        Seleccion = New Proceso
    End Sub
    ''' <summary>
    ''' The type list is reloaded for the given process before cboTipo's value is set, so that the
    ''' type exists in the list. The cycle value is built as, for example, 2023, 2024 and period 1
    ''' giving "2023-2024/1". Setting SelectedValue from code does not raise
    ''' SelectionChangeCommitted, so no events fire here.
    ''' </summary>
    Public Sub CargarInformacion(ByVal proceso As Proceso, ByVal ciclo As CicloEscolar)
        Seleccion = proceso
        cboProceso.SelectedValue = proceso.ToString
        CargarTipoProceso()
        cboTipo.SelectedValue = proceso.TipoToString
        cboDetalleMeses.SelectedValue = String.Format("{0}-{1}/{2}", ciclo.AnioInicio, ciclo.AnioFin, ciclo.Periodo)

        ManejoIntefaz.HabilitarControles(False, cboTipo, cboProceso, cboDetalleMeses)
    End Sub
#End Region

#Region "METODOS PRIVADOS"
    Private Sub CargarDetalleMeses()
        Dim detalleMeses = ConsultasSQL.ObtenerDetalleMeses

        ' The combo is emptied before the Nothing check, so after a failed query it stays empty.
        ManejoIntefaz.VaciarCombobox(cboDetalleMeses)

        If (detalleMeses Is Nothing) Then
            Throw New OperationCanceledException("Ocurrió un error al cargar los ciclos escolares. Por favor, intentelo de nuevo.")
        End If
        ManejoIntefaz.LlenarCombobox(cboDetalleMeses, "ciclo", "detalle", detalleMeses)
    End Sub
    Private Sub CargarProcesos()
        Dim procesos = ConsultasSQL.ObtenerProcesos

        ManejoIntefaz.VaciarCombobox(cboProceso)

        If (procesos Is Nothing) Then
            Throw New OperationCanceledException("Ocurrió un error al cargar los. Por favor, intentelo de nuevo.")
        End If
        ManejoIntefaz.LlenarCombobox(cboProceso, "id", "proceso", procesos)
        CargarTipoProceso()
    End Sub
    Private Sub CargarTipoProceso()
        ' The value handed to the lambda goes through CInt, so process ids must be numeric.
        ManejoIntefaz.LlenarComboboxSecundario(cboTipo, cboProceso, "id", "tipo", Function(valor) ConsultasSQL.ObtenerTiposProcesos(CInt(valor)))
    End Sub
    Private Sub CboDetalleMeses_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboDetalleMeses.SelectionChangeCommitted
        Dim opcionMes = CType(cboDetalleMeses.SelectedItem, Opcion)
        Dim opcionMesAnterior As Opcion = Nothing
        Dim cicloActual As CicloEscolar
        Dim cicloAnterior As CicloEscolar = Nothing

        ' Panels are hidden first on every cycle change, including a change back to no selection.
        RaiseEvent MostrarPaneles(False)
        If (opcionMes.SinSeleccion) Then
            Me.Inicializar()
            Exit Sub
        End If
        ' The list runs from the newest cycle down, so the item after the selected one is the
        ' previous cycle; the last in the list has none, and Nothing is passed.
        If cboDetalleMeses.SelectedIndex + 1 < cboDetalleMeses.Items.Count Then opcionMesAnterior = CType(cboDetalleMeses.Items(cboDetalleMeses.SelectedIndex + 1), Opcion)

        ManejoIntefaz.HabilitarControles(True, cboProceso, cboTipo)
        ' MesSeleccionado being non-Nothing is the precondition both send paths check.
        Me.MesSeleccionado = opcionMes.Valor
        lbDescripcion.Text = opcionMes.Valor
        ManejoIntefaz.HabilitarControles(True, cboProceso, cboTipo)
        Me.LimpiarSeleccionProcesos()
        cicloActual = Me.GenerarCiclo(opcionMes)
        If opcionMesAnterior IsNot Nothing Then cicloAnterior = Me.GenerarCiclo(opcionMesAnterior)
        RaiseEvent CicloCambiado(cicloActual, cicloAnterior)
    End Sub
    Private Sub CboProceso_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboProceso.SelectionChangeCommitted
        Dim opcionProceso = CType(cboProceso.SelectedItem, Opcion)

        RaiseEvent MostrarPaneles(False)

        ' With no process chosen, Seleccion is reset and nothing is sent, leaving the panels
        ' hidden.
        If (opcionProceso.SinSeleccion) Then
            Seleccion.InicializarSeleccion()
            Exit Sub
        End If
        Seleccion.Proc = opcionProceso.Valor
        CargarTipoProceso()

        ' For exam processes the type combo is locked, because the selection is sent with every
        ' valid type at once.
        ManejoIntefaz.HabilitarControles(Not Seleccion.EsProcesoExamen, cboTipo)
        Me.EnviarSeleccion()
    End Sub
    Private Sub CboTipo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTipo.SelectionChangeCommitted
        Dim opcionTipo = CType(cboTipo.SelectedItem, Opcion)

        ' Unlike the other handlers, a type change does not hide the panels.
        If (opcionTipo.SinSeleccion) Then
            Seleccion.InicializarTipoSeleccion()
            Exit Sub
        End If
        Seleccion.Tipo = opcionTipo.Valor
        Me.EnviarSeleccion()
    End Sub
    Private Sub SeleccionCompleta()

        Dim opcionCiclo = CType(cboDetalleMeses.SelectedItem, Opcion)
        Dim opcionProceso = CType(cboProceso.SelectedItem, Opcion)
        Dim opcionTipo = CType(cboTipo.SelectedItem, Opcion)

    End Sub
    Private Sub EnviarSeleccion()
        ' Only a valid exam process takes the exam path; anything else falls to the normal path,
        ' which repeats its own checks.
        If (Me.ElProcesoFueSeleccionado() AndAlso Seleccion.EsProcesoExamen) Then
            Me.EnviarSeleccionExamenes()
            Exit Sub
        End If
        Me.EnviarSeleccionNormal()
    End Sub
    Private Sub EnviarSeleccionNormal()
        ' Needs a cycle, a valid process and a type; ElTipoFueSeleccionado already counts any exam
        ' process as typed.
        If (Not (Me.MesSeleccionado Is Nothing) AndAlso Me.ElProcesoFueSeleccionado() AndAlso Me.ElTipoFueSeleccionado()) Then
            RaiseEvent ActualizarParametros(Seleccion)
        End If
    End Sub
    Private Sub EnviarSeleccionExamenes()
        Dim procesos As List(Of Proceso)

        ' No type is required here, since one Proceso is built per type in the list.
        If (Not (Me.MesSeleccionado Is Nothing) AndAlso Me.ElProcesoFueSeleccionado()) Then
            procesos = Me.GenerarListaProcesos()
            RaiseEvent ActualizarParametrosParciales(procesos)
        End If

    End Sub
    Private Function GenerarCiclo(ByVal opcion As Opcion) As CicloEscolar
        ' A value such as "2023-2024/1" splits into "2023-2024" and "1" for Crear; a value with no
        ' "/" makes ciclos(1) throw IndexOutOfRangeException.
        Dim ciclos As String() = opcion.Valor.Split("/"c)

        Return _CiclosEscolaresFacade.Crear(ciclos(0), ciclos(1))
    End Function
    Private Function GenerarListaProcesos() As List(Of Proceso)
        Dim opcionTipo As Opcion
        Dim tipoProceso As EnumsGlobales.ID_TIPOS_PROCESOS
        Dim proceso As Proceso
        Dim procesos As New List(Of Proceso)

        ' Every item in the type combo is tried, and only pairs passing both validity checks are
        ' kept; a Valor that cannot convert to the enum throws InvalidCastException.
        For Each opcionTipo In cboTipo.Items
            tipoProceso = CType(opcionTipo.Valor, EnumsGlobales.ID_TIPOS_PROCESOS)
            proceso = New Proceso(Seleccion.Proc, tipoProceso)
            If (proceso.EsProcesoValidoFormulario AndAlso proceso.EsTipoValido) Then
                procesos.Add(proceso)
            End If
        Next

        Return procesos
    End Function
    Private Function ElProcesoFueSeleccionado() As Boolean
        Return Seleccion.EsProcesoValidoFormulario
    End Function
    Private Function ElTipoFueSeleccionado() As Boolean
        Return (Seleccion.EsProcesoExamen OrElse (Seleccion.EsProcesoValidoFormulario AndAlso Seleccion.EsTipoValido))
    End Function
#End Region

#Region "FUNCIONES PUBLICAS"
    ''' <summary>
    ''' Checks the process before the type and warns about the first one missing; the cycle is not
    ''' checked here.
    ''' </summary>
    Public Function ValidarSeleccion() As Boolean
        If (Not Me.ElProcesoFueSeleccionado()) Then
            Mensajes.MensajeAviso("Por favor, seleccione un proceso", "SELECCIÓN REQUERIDA")
            Return False
        End If
        If (Not Me.ElTipoFueSeleccionado()) Then
            Mensajes.MensajeAviso("Por favor, seleccione un tipo de proceso", "SELECCIÓN REQUERIDA")
            Return False
        End If
        Return True
    End Function
#End Region
End Class
