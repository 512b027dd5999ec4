''' <summary>
''' A user control that edits a start and end date for one kind of period, chosen by the SELECTOR
''' given to Inicializar, which also sets the title, display name and JSON type key. Code-driven
''' assignments go through AsignarInicio and AsignarFin, which lower a loaded flag so the
''' ValueChanged handlers ignore the changes they cause. User edits copy the picker value into the
''' shared RangoFechas and raise ActualizarInformacion, plus a start or end event for CURSO. Callers
''' check the pickers with ValidaInicio, ValidaFin and ValidaMarcadoDateTimePicker, which show
''' warnings. Inicializar must run first, because it creates the RangoFechas that every assignment
''' writes into.
''' </summary>
Public Class SelectorRangoControl
    Private _selector As EnumsGlobales.SELECTOR
    Private _nombre As String
    Private _tipoJson As String
    Private _rangoFechas As RangoFechas
    ''' <summary>
    ''' These flags are False only while code is setting a picker, so the matching ValueChanged
    ''' handler skips those changes.
    ''' </summary>
    Private _inicioCargado As Boolean
    Private _finCargado As Boolean

    Public Event ActualizarInformacion(selector As EnumsGlobales.SELECTOR)
    Public Event InicioCursosModificado()
    Public Event FinCursosModificado()

    ''' <summary>
    ''' Order matters: the selector is stored before SeleccionarDatos reads it, and the range exists
    ''' before AsignarInicio writes into it. Both pickers start at today, disabled and checked,
    ''' because activo is False.
    ''' </summary>
    Public Sub Inicializar(selector As EnumsGlobales.SELECTOR)
        _selector = selector
        _rangoFechas = New RangoFechas()

        SeleccionarDatos()
        AsignarInicio(Date.Today, False, True)
        AsignarFin(Date.Today, False, True)

    End Sub

    ''' <summary>
    ''' A new RangoFechas object replaces the old one, so a reference taken earlier from RangoFechas
    ''' no longer receives updates. The selector, title and name are kept.
    ''' </summary>
    Public Sub Reiniciar()
        _rangoFechas = New RangoFechas

        AsignarInicio(Date.Today, False, True)
        AsignarFin(Date.Today, False, True)

        ManejoIntefaz.MostrarControl(True, Me)
    End Sub

    Public ReadOnly Property Selector() As EnumsGlobales.SELECTOR
        Get
            Return _selector
        End Get
    End Property
    Public ReadOnly Property TipoJson() As String
        Get
            Return _tipoJson
        End Get
    End Property
    Public ReadOnly Property RangoFechas() As RangoFechas
        Get
            Return _rangoFechas
        End Get
    End Property

    Private Sub SeleccionarDatos()
        ' A selector outside these five cases leaves the title, _nombre and _tipoJson as they
        ' were, which is Nothing on the first call.
        Select Case _selector
            Case EnumsGlobales.SELECTOR.SEMESTRE
                lbTitulo.Text = "Fechas del semestre"
                _nombre = "semestre"
                _tipoJson = "ciclo_escolar"
            Case EnumsGlobales.SELECTOR.CURSO
                lbTitulo.Text = "Fechas de cursos"
                _nombre = "curso"
                _tipoJson = "curso"
            Case EnumsGlobales.SELECTOR.VIGENCIA
                lbTitulo.Text = "Vigencias cortas hoja actividades"
                _nombre = "vigencia de hora de actividades"
                _tipoJson = "vigencia"
            Case EnumsGlobales.SELECTOR.VACACIONES_ADMIN
                lbTitulo.Text = "Periodo vacacional administrativos - docentes"
                _nombre = "Periodo vacacional de administrativos"
                _tipoJson = "vacaciones_administrativos"
            Case EnumsGlobales.SELECTOR.VACACIONES_ALUM
                lbTitulo.Text = "Periodo vacacional alumnos"
                _nombre = "Periodo vacacional alumnos"
                _tipoJson = "vacaciones_alumnos"
        End Select
    End Sub

    ''' <summary>
    ''' The range takes dtpInicio.Value rather than valor, because a MinDate or MaxDate applied
    ''' afterwards can move the picker's value into its limits.
    ''' </summary>
    Public Sub AsignarInicio(ByVal valor As Date, ByVal activo As Boolean, ByVal nuevo As Boolean, Optional min As Date = Nothing, Optional max As Date = Nothing)
        _inicioCargado = False
        AsignarRangosDateTimePicker(dtpInicio, valor, activo, nuevo, min, max)
        _rangoFechas.FechaInicio = dtpInicio.Value
        _inicioCargado = True
    End Sub

    Public Sub AsignarFin(ByVal valor As Date, ByVal activo As Boolean, ByVal nuevo As Boolean, Optional min As Date = Nothing, Optional max As Date = Nothing)
        _finCargado = False

        AsignarRangosDateTimePicker(dtpFin, valor, activo, nuevo, min, max)
        _rangoFechas.FechaFin = dtpFin.Value
        _finCargado = True
    End Sub

    Private Sub AsignarRangosDateTimePicker(ByRef dtFecha As DateTimePicker, ByVal valor As Date, ByVal activo As Boolean, ByVal nuevo As Boolean, min As Date, max As Date)
        ManejoIntefaz.LimpiarDateTimePickers(dtFecha)
        dtFecha.Value = valor
        ' An omitted Date parameter equals the zero Date (Nothing), so the test skips the limit
        ' and keeps whatever bound the picker already has.
        If (min <> Nothing) Then
            dtFecha.MinDate = min
        End If
        If (max <> Nothing) Then
            dtFecha.MaxDate = max
        End If
        dtFecha.Enabled = activo

        ' Checked is False only for a new, editable picker, so the user must tick it. A disabled
        ' or existing value stays checked.
        dtFecha.Checked = If(nuevo AndAlso activo, False, True)
    End Sub

    ''' <summary>
    ''' On failure the picker is moved to its MinDate. Because _inicioCargado is True at this point,
    ''' that move runs the ValueChanged handler, which updates the range and raises the events.
    ''' </summary>
    Public Function ValidaInicio(ByVal fechaMinima As Date, ByVal fechaMaxima As Date) As Boolean
        Dim valido As Boolean
        Dim nombrePeriodo As String = "fecha de inicio de " & _nombre

        valido = ValidaSeleccionDateTimePicker(dtpInicio, fechaMinima, fechaMaxima, nombrePeriodo)

        If Not valido Then
            dtpInicio.Value = dtpInicio.MinDate
        End If

        Return valido
    End Function

    Public Function ValidaFin(ByVal fechaMinima As Date, ByVal fechaMaxima As Date) As Boolean
        Dim valido As Boolean
        Dim nombrePeriodo As String = "fecha de fin de " & _nombre

        valido = ValidaSeleccionDateTimePicker(dtpFin, fechaMinima, fechaMaxima, nombrePeriodo)

        If Not valido Then
            dtpFin.Value = dtpFin.MinDate
        End If

        Return valido
    End Function

    Private Function ValidaSeleccionDateTimePicker(ByRef DTPicker As DateTimePicker, ByVal fechaMinima As Date, ByVal fechaMaxima As Date, ByVal nombre As String) As Boolean
        Dim mensaje As String
        ' Both bounds are inclusive. With limits of 1 and 28 February, a value of 28 February
        ' passes.
        If DTPicker.Value < fechaMinima Or DTPicker.Value > fechaMaxima Then
            mensaje = String.Format("La fecha de {0} no es una fecha válida.", nombre)
            mensaje &= vbNewLine
            mensaje &= String.Format("Debe estar entre las fechas: {0} y {1}", fechaMinima, fechaMaxima)
            Mensajes.MensajeAviso(mensaje, String.Format("{0} INVÁLIDA", UCase(nombre)))
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each unchecked picker gets its own warning, so two messages can appear. The result is True
    ''' only when both pickers are checked.
    ''' </summary>
    Public Function ValidaMarcadoDateTimePicker()
        Dim seleccionCompleta As Boolean = dtpInicio.Checked AndAlso dtpFin.Checked
        If Not dtpInicio.Checked Then
            Mensajes.MensajeAviso(String.Format("Es necesario seleccionar la fecha de inicio para {0}", _nombre), "SELECCIÓN REQUERIDA")
        End If
        If Not dtpFin.Checked Then
            Mensajes.MensajeAviso(String.Format("Es necesario seleccionar el la fecha de fin para {0}", _nombre), "SELECCIÓN REQUERIDA")
        End If
        Return seleccionCompleta
    End Function

    Private Sub DtpInicio_ValueChanged(sender As Object, e As EventArgs) Handles dtpInicio.ValueChanged
        If (Not _inicioCargado) Then
            Return
        End If
        ' InicioCursosModificado is raised before FechaInicio is updated, so its handlers still
        ' read the previous start date from RangoFechas.
        If (_selector = EnumsGlobales.SELECTOR.CURSO) Then
            RaiseEvent InicioCursosModificado()
        End If
        _rangoFechas.FechaInicio = dtpInicio.Value
        RaiseEvent ActualizarInformacion(_selector)
    End Sub

    Private Sub DtpFin_ValueChanged(sender As Object, e As EventArgs) Handles dtpFin.ValueChanged
        If (Not _finCargado) Then
            Return
        End If
        ' FinCursosModificado is raised before FechaFin is updated, so its handlers still see the
        ' previous end date.
        If (_selector = EnumsGlobales.SELECTOR.CURSO) Then
            RaiseEvent FinCursosModificado()
        End If
        _rangoFechas.FechaFin = dtpFin.Value
        RaiseEvent ActualizarInformacion(_selector)
    End Sub


End Class
