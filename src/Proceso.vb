''' <summary>
''' Un proceso del calendario (Proc) con su tipo (Tipo), y las reglas que dependen de ellos.
''' </summary>
Public Class Proceso

    ''' <summary>
    ''' Se lanza al cargar o reiniciar la selección, para que la ventana cambie de modo de pantalla.
    ''' </summary>
    Public Event ModoPantallaCambiado()

    Public Property Id As Long
    Public Property Proc As EnumsGlobales.ID_PROCESOS
    Public Property Tipo As EnumsGlobales.ID_TIPOS_PROCESOS

#Region "CONSTRUCTORES"

    Public Sub New()
        Me.New(0, EnumsGlobales.ID_PROCESOS.DESCONOCIDO, EnumsGlobales.ID_TIPOS_PROCESOS.DESCONOCIDO)
    End Sub

    Public Sub New(ByVal proc As EnumsGlobales.ID_PROCESOS, ByVal tipo As EnumsGlobales.ID_TIPOS_PROCESOS)
        Me.New(0, proc, tipo)
    End Sub

    Public Sub New(ByVal id As Long, ByVal proc As EnumsGlobales.ID_PROCESOS, ByVal tipo As EnumsGlobales.ID_TIPOS_PROCESOS)
        Me.Id = id
        Me.Proc = proc
        Me.Tipo = tipo
    End Sub

#End Region

#Region "SELECCIÓN"

    ''' <summary>
    ''' Sin tipo (Nothing) el tipo queda DESCONOCIDO.
    ''' </summary>
    Public Sub CargarProceso(ByVal proc As EnumsGlobales.ID_PROCESOS, ByVal tipo As EnumsGlobales.ID_TIPOS_PROCESOS?)
        Me.Proc = proc
        Me.Tipo = If(tipo, EnumsGlobales.ID_TIPOS_PROCESOS.DESCONOCIDO)
        RaiseEvent ModoPantallaCambiado()
    End Sub

    Public Sub InicializarSeleccion()
        Me.Proc = EnumsGlobales.ID_PROCESOS.DESCONOCIDO
        InicializarTipoSeleccion()
        RaiseEvent ModoPantallaCambiado()
    End Sub

    Public Sub InicializarTipoSeleccion()
        Me.Tipo = EnumsGlobales.ID_TIPOS_PROCESOS.DESCONOCIDO
    End Sub

    Public Function ModoPantalla() As EnumsGlobales.MODOPANTALLA
        Select Case Me.Proc
            Case EnumsGlobales.ID_PROCESOS.DESCONOCIDO
                Return EnumsGlobales.MODOPANTALLA.DESCONOCIDO
            Case EnumsGlobales.ID_PROCESOS.INSERTAR_CICLOS_ESC
                Return EnumsGlobales.MODOPANTALLA.CICLOS
            Case Else
                Return EnumsGlobales.MODOPANTALLA.PROCESO
        End Select
    End Function

#End Region

#Region "TEXTOS"

    ''' <summary>
    ''' El proceso a dos dígitos, como se guarda: INSCRIPCIONESS da "01".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return CInt(Me.Proc).ToString("D2")
    End Function

    Public Function TipoToString() As String
        Return CInt(Me.Tipo).ToString()
    End Function

    Public Function Nombre() As String
        Return String.Format("{0} - {1}", EnumsGlobales.GetDescription(Me.Proc), EnumsGlobales.GetDescription(Me.Tipo))
    End Function

    Public Function InstruccionesDefault() As String
        Return If(EsProcesoValidoFormulario() AndAlso EsTipoValido(), Nombre(), String.Empty)
    End Function

#End Region

#Region "CLASIFICACIONES"

    Public Function EsProcesoValidoFormulario() As Boolean
        Return [Enum].IsDefined(GetType(EnumsGlobales.ID_PROCESOS), Me.Proc) AndAlso
            Not {EnumsGlobales.ID_PROCESOS.DESCONOCIDO, EnumsGlobales.ID_PROCESOS.POR_ASIGNAR, EnumsGlobales.ID_PROCESOS.INSERTAR_CICLOS_ESC}.Contains(Me.Proc)
    End Function

    Public Function EsTipoValido() As Boolean
        Return [Enum].IsDefined(GetType(EnumsGlobales.ID_TIPOS_PROCESOS), Me.Tipo) AndAlso Me.Tipo <> EnumsGlobales.ID_TIPOS_PROCESOS.DESCONOCIDO
    End Function

    Public Function EsProcesoDeInscripcion() As Boolean
        Return {EnumsGlobales.ID_PROCESOS.INSCRIPCIONESS, EnumsGlobales.ID_PROCESOS.INSCRIPCIONES_POSGRADO}.Contains(Me.Proc)
    End Function

    Public Function EsProcesoDePreinscripcion() As Boolean
        Return {EnumsGlobales.ID_PROCESOS.PRE_INSCRIPCIONESS, EnumsGlobales.ID_PROCESOS.PREINSCRIPCIONES_POSGRADO}.Contains(Me.Proc)
    End Function

    ''' <summary>
    ''' Las solicitudes de inscripción y preinscripción; SOLICITUDES_EXAMENES sigue su propia regla.
    ''' </summary>
    Public Function EsTipoSolicitud() As Boolean
        Return {EnumsGlobales.ID_TIPOS_PROCESOS.NORMALES, EnumsGlobales.ID_TIPOS_PROCESOS.SOLICITUD_EXTEMPORANEAS,
                EnumsGlobales.ID_TIPOS_PROCESOS.SOLICITUD_EXTRAORDINARIAS}.Contains(Me.Tipo)
    End Function

    Public Function EsProcesoExamen() As Boolean
        Return EsProcesoCapturaExamenes() OrElse EsProcesoProgramacionExamenes()
    End Function

    ' Parciales y finales cuentan tanto la captura como la programación de calificaciones.
    Public Function EsProcesoExamenParcial() As Boolean
        Return {EnumsGlobales.ID_PROCESOS.CAPTURA_CALIF_PARCIALES, EnumsGlobales.ID_PROCESOS.PROGRAMACION_CALIF_PARCIALES}.Contains(Me.Proc)
    End Function

    Public Function EsProcesoExamenFinal() As Boolean
        Return {EnumsGlobales.ID_PROCESOS.CAPTURA_CALIF_FINALES, EnumsGlobales.ID_PROCESOS.PROGRAMACION_CALIF_FINALES}.Contains(Me.Proc)
    End Function

    Public Function EsProcesoCapturaExamenes() As Boolean
        Return {EnumsGlobales.ID_PROCESOS.CAPTURA_CALIF_PARCIALES, EnumsGlobales.ID_PROCESOS.CAPTURA_CALIF_FINALES}.Contains(Me.Proc)
    End Function

    Public Function EsProcesoProgramacionExamenes() As Boolean
        Return {EnumsGlobales.ID_PROCESOS.PROGRAMACION_CALIF_PARCIALES, EnumsGlobales.ID_PROCESOS.PROGRAMACION_CALIF_FINALES}.Contains(Me.Proc)
    End Function

    Public Function EsTipoProcesoAltasBajas() As Boolean
        Return {EnumsGlobales.ID_TIPOS_PROCESOS.ALTAS, EnumsGlobales.ID_TIPOS_PROCESOS.BAJAS, EnumsGlobales.ID_TIPOS_PROCESOS.ALTAS_BAJAS_DUI}.Contains(Me.Tipo)
    End Function

    Public Function EsTitORegu() As Boolean
        Return {EnumsGlobales.ID_PROCESOS.TITULOS, EnumsGlobales.ID_PROCESOS.REGULARIZACIONES}.Contains(Me.Proc)
    End Function

    ' Fuera del mapa de inscripción: pagos, visualización y hoja de inscripción (solo documentos).
    Public Function EsTipoFueraMapa() As Boolean
        Return {EnumsGlobales.ID_TIPOS_PROCESOS.PAGOS, EnumsGlobales.ID_TIPOS_PROCESOS.VISUALIZACION,
                EnumsGlobales.ID_TIPOS_PROCESOS.HOJA_INSCRIPCION}.Contains(Me.Tipo)
    End Function

    ''' <summary>
    ''' Las horas van con las altas y bajas, que ValidarHorarioAltasBajas compara.
    ''' </summary>
    Public Function ConHoras() As Boolean
        Return EsTipoProcesoAltasBajas()
    End Function

    ' Solo la definición de estatus del alumno ocurre en un único día, sin fecha de fin.
    Public Function HayFechaFin() As Boolean
        Return Me.Proc <> EnumsGlobales.ID_PROCESOS.DEFINICION_ESTATUS_ALUMNO
    End Function

    ' Las listas de asistencia se repiten cada mes; regularizaciones, títulos, mensajes y la
    ' programación de finales (una por cada aplicación de regularización) no tienen límite; el
    ' resto se registra una sola vez por ciclo.
    Public Function RepeticionProceso() As EnumsGlobales.REPETICION_PROC
        Select Case Me.Proc
            Case EnumsGlobales.ID_PROCESOS.LISTAS_ASISTENCIAS_PROFESORES
                Return EnumsGlobales.REPETICION_PROC.MENSUAL
            Case EnumsGlobales.ID_PROCESOS.REGULARIZACIONES, EnumsGlobales.ID_PROCESOS.TITULOS,
                 EnumsGlobales.ID_PROCESOS.MENSAJES_Y_AVISOS, EnumsGlobales.ID_PROCESOS.PROGRAMACION_CALIF_FINALES,
                 EnumsGlobales.ID_PROCESOS.CAPTURA_CALIF_FINALES
                Return EnumsGlobales.REPETICION_PROC.SIN_LIMITE
            Case Else
                Return EnumsGlobales.REPETICION_PROC.UNICO
        End Select
    End Function

#End Region

End Class
