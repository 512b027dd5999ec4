''' <summary>
''' Manages one process's date range and instructions, with a checkbox that enables or disables the
''' inner panel. Inicializar must run first: it stores the process and semester ranges and resets
''' every control to its default, disabled state. The ValueChanged handlers keep _rango in step with
''' the two pickers. The public ValidarSeleccion checks both pickers are checked, copies the
''' instruction text, then passes the range and text to the external validators.
''' </summary>
Public Class DatosFechasControl

    Private _rango As New RangoFechas()
    ''' <summary>
    ''' Filled only by the private ValidarSeleccion, so Instrucciones returns Nothing until a
    ''' validation gets past both date checks.
    ''' </summary>
    Private _instrucciones As String
    Private _proceso As Proceso
    Private _nombre As String
    Private _habilitado As Boolean
    Private _rangoSemestre As New RangosSemestre()

    Public Property Nombre As String
        Get
            Return _nombre
        End Get
        Private Set(value As String)
            _nombre = value

            ' The checkbox caption shows the name, and the name also prefixes warning messages.
            chbParcial.Text = value
        End Set
    End Property

    Public ReadOnly Property Rango As RangoFechas
        Get
            Return _rango
        End Get
    End Property

    Public ReadOnly Property Proceso As Proceso
        Get
            Return _proceso
        End Get
    End Property

    Public ReadOnly Property Instrucciones As String
        Get
            Return _instrucciones
        End Get
    End Property

    Public Property Habilitado As Boolean
        Get
            Return _habilitado
        End Get
        Private Set(value As Boolean)
            _habilitado = value

            ManejoIntefaz.HabilitarControles(value, tlpSecundario)
        End Set
    End Property

    Public Sub Inicializar(proceso As Proceso, Optional rangoSemestre As RangosSemestre = Nothing)
        _proceso = proceso
        ' When no ranges are passed, this replaces the default instance with Nothing, which then
        ' reaches ValidadorFechas.
        _rangoSemestre = rangoSemestre

        Me.Nombre = proceso.Tipo.GetDescription()
        ReiniciarControles()
    End Sub

    Private Sub ReiniciarControles()

        MostrarCalendario(True, True)

        MostrarInstrucciones(_proceso.InstruccionesDefault(), True)

        ' MostrarCalendario has just shown this label because the end picker is active, so it is
        ' hidden again here.
        ManejoIntefaz.MostrarControl(False, lbModificar)

        Me.Habilitado = False
    End Sub

    Private Sub MostrarCalendario(activoInicio As Boolean, activoFin As Boolean, Optional rangoFecha As RangoFechas = Nothing)
        ' With no range given, a new RangoFechas supplies the default dates; FechaFin is read
        ' through .Value below, so it must hold a value.
        _rango = If(rangoFecha, New RangoFechas())
        EstablecerFecha(dtpInicio, activoInicio, _rango.FechaInicio)
        EstablecerFecha(dtpFin, activoFin, _rango.FechaFin.Value)
        ManejoIntefaz.MostrarControl(activoFin, lbModificar)
    End Sub

    Private Sub EstablecerFecha(ByRef dtp As DateTimePicker, activo As Boolean, fecha As Date)
        ManejoIntefaz.HabilitarControles(activo, dtp)
        ' Assigning Value raises ValueChanged, which writes the same date back into _rango.
        dtp.Value = fecha
    End Sub

    Private Sub MostrarInstrucciones(instrucciones As String, habilitar As Boolean)

        tbxInstrucciones.Text = instrucciones
        ManejoIntefaz.HabilitarControles(habilitar, tbxInstrucciones)

    End Sub

    Public Function ValidarSeleccion(DTRegistros As DataTable, estado As EnumsGlobales.EDO_SISTEMA) As Boolean

        ' Must run first: it loads _instrucciones, which ValidadorTexto reads two lines down.
        If Not ValidarSeleccion() Then Return False
        If Not ValidadorFechas.Validar(estado, _proceso, _rango, _rangoSemestre, DTRegistros) Then Return False
        If Not ValidadorTexto.ValidarTexto(_instrucciones, Nombre) Then Return False

        Return True

    End Function

    Private Function ValidarSeleccion() As Boolean
        If Not ValidarFecha(dtpInicio, "inicio") Then Return False
        If Not ValidarFecha(dtpFin, "fin") Then Return False
        _instrucciones = tbxInstrucciones.Text

        Return True
    End Function

    Private Function ValidarFecha(dtp As DateTimePicker, tipoFecha As String) As Boolean
        Dim seleccionada As Boolean = dtp.Checked
        If Not seleccionada Then
            Mensajes.MensajeAviso($"{Nombre}: Es necesario seleccionar la fecha de {tipoFecha}.", "SELECCIÓN REQUERIDA")
        End If

        Return seleccionada
    End Function

    Private Sub DtpInicio_ValueChanged(sender As Object, e As EventArgs) Handles dtpInicio.ValueChanged
        _rango.FechaInicio = dtpInicio.Value
    End Sub

    Private Sub DTPFin_ValueChanged(sender As Object, e As EventArgs) Handles dtpFin.ValueChanged
        _rango.FechaFin = dtpFin.Value
    End Sub

    Private Sub ChbParcial_CheckedChanged(sender As Object, e As EventArgs) Handles chbParcial.CheckedChanged
        ' This is the only handler that re-enables the panel after ReiniciarControles disables it.
        Habilitado = chbParcial.Checked
    End Sub
End Class
