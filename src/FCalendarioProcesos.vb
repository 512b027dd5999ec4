' Form that lets the user choose between creating a school cycle and assigning a process, then
' shows the matching tab. The constructor puts the connection string in the shared
' ConsultasSQL.Conexion and loads the current and previous school cycles once. These cycles later
' feed the embedded cycle and process controls. While estado is DESCONOCIDO the form shows the
' radio-button selection panel; any other value shows the tab picked by proceso.ModoPantalla.
Imports Calcular_Ciclo_Periodo

Public Class FCalendarioProcesos

    Private estado As Estado
    Private proceso As Proceso
    Private cicloEscolarActual As CicloEscolar
    Private cicloEscolarAnterior As CicloEscolar

    Public Sub New(ByVal cadena_conexion As String)
        ' This must be set first, because ObtenerCicloEscolar builds its facade from
        ' ConsultasSQL.Conexion.
        ConsultasSQL.Conexion = cadena_conexion
        estado = New Estado
        proceso = New Proceso
        ObtenerCicloEscolar()

        InitializeComponent()
    End Sub

    Private Sub FCalendarioProcesos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InicializarEventos()
        ActualizarEstado(EnumsGlobales.EDO_SISTEMA.DESCONOCIDO)
        CambiarModoPantalla()

        ManejoIntefaz.LimpiarRadiobutton(rbCiclo, rbProceso)
    End Sub

    Private Sub InicializarEventos()
        ' Each layout change in proceso re-runs CambiarModoPantalla, which reads estado, so estado
        ' must be current before proceso changes mode.
        AddHandler proceso.ModoPantallaCambiado, AddressOf CambiarModoPantalla

        AddHandler FormularioProcesoControl1.CambioEstado, AddressOf ActualizarEstado

        AddHandler FormularioCicloControl1.CambioEstado, AddressOf ActualizarEstado
    End Sub

    Private Sub ObtenerCicloEscolar()
        Dim ciclosEscolaresFacade = New CiclosEscolaresFacade(ConsultasSQL.Conexion)
        ' The cycles are taken relative to today's date and kept for the form's lifetime; nothing
        ' here reloads them.
        Dim ciclosEscolaresResult = ciclosEscolaresFacade.GetCicloEscolarActualYAnterior(6, Date.Today, False)

        cicloEscolarActual = ciclosEscolaresResult.CicloEscolarActual
        cicloEscolarAnterior = ciclosEscolaresResult.CicloEscolarAnterior
    End Sub

    Private Sub tsm_nuevo_Click(sender As Object, e As EventArgs) Handles tsm_nuevo.Click
        ' Resetting to DESCONOCIDO first sends any mode switch raised by InicializarSeleccion back
        ' to the selection panel.
        ActualizarEstado(EnumsGlobales.EDO_SISTEMA.DESCONOCIDO)
        proceso.InicializarSeleccion()
    End Sub

    Private Sub ActualizarEstado(ByVal idEstado As EnumsGlobales.EDO_SISTEMA)
        estado.Id = idEstado
        ManejoIntefaz.AsignarColorLabel(lbEstado, estado)

        ManejoIntefaz.ActivaTabxIndice(TabDatos, proceso.ModoPantalla)
    End Sub

    Private Sub RbProceso_CheckedChanged(sender As Object, e As EventArgs) Handles rbProceso.CheckedChanged
        ' CheckedChanged also fires on unchecking, so only the newly checked button goes on.
        If Not rbProceso.Checked Then Return
        ' Assigned directly, so lbEstado keeps its old color. NUEVO is set before CargarProceso so
        ' that a resulting CambiarModoPantalla leaves the selection layout.
        estado.Id = EnumsGlobales.EDO_SISTEMA.NUEVO
        proceso.CargarProceso(EnumsGlobales.ID_PROCESOS.POR_ASIGNAR, Nothing)
    End Sub

    Private Sub RbCiclo_CheckedChanged(sender As Object, e As EventArgs) Handles rbCiclo.CheckedChanged
        If Not rbCiclo.Checked Then Return
        estado.Id = EnumsGlobales.EDO_SISTEMA.NUEVO
        proceso.CargarProceso(EnumsGlobales.ID_PROCESOS.INSERTAR_CICLOS_ESC, Nothing)
    End Sub

    Private Sub CambiarModoPantalla()

        If estado.Id = EnumsGlobales.EDO_SISTEMA.DESCONOCIDO Then
            ModoPantallaNuevoProceso()
        Else
            If proceso.ModoPantalla() = EnumsGlobales.MODOPANTALLA.CICLOS Then
                ModoPantallaCiclos()
            ElseIf proceso.ModoPantalla() = EnumsGlobales.MODOPANTALLA.PROCESO Then
                ModoPantallaProcesos()
            End If

        End If

    End Sub

    Private Sub ModoPantallaNuevoProceso()
        ManejoIntefaz.LimpiarRadiobutton(rbCiclo, rbProceso)
        ManejoIntefaz.MostrarControl(False, TabDatos)
        ManejoIntefaz.MostrarControl(True, tlpAccion)
    End Sub

    ''Cambia el modo de pantalla al de ciclos escolares
    Private Sub ModoPantallaCiclos()
        ManejoIntefaz.MostrarControl(False, tlpAccion)
        ' The new cycle is seeded from the current cycle's Ciclo and Periodo.
        Dim cicloEscolarNuevo = New CicloEscolarNuevo(cicloEscolarActual.Ciclo, cicloEscolarActual.Periodo)
        FormularioCicloControl1.Inicializar(cicloEscolarNuevo)
        ManejoIntefaz.ActivaTabxIndice(TabDatos, EnumsGlobales.MODOPANTALLA.CICLOS)
    End Sub

    Private Sub ModoPantallaProcesos()
        ManejoIntefaz.MostrarControl(False, tlpAccion)
        FormularioProcesoControl1.Inicializar(cicloEscolarActual, cicloEscolarAnterior)
        ManejoIntefaz.ActivaTabxIndice(TabDatos, EnumsGlobales.MODOPANTALLA.PROCESO)
    End Sub

End Class
