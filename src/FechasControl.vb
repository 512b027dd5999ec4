''' <summary>
''' Control para seleccionar un rango de fechas y, opcionalmente, horas.
''' </summary>
Public Class FechasControl
    ''' <summary>
    ''' Raised only by AjustarAltura when the panel has just been expanded, passing this control as
    ''' sender; collapsing raises nothing.
    ''' </summary>
    Public Event PanelActivado(ByVal sender As Object)

    ''' <summary>
    ''' Public, and replaced with a new RangoFechas by Inicializar and MostrarCalendario, so a
    ''' reference a caller kept to the earlier object no longer receives calendar or time edits.
    ''' </summary>
    Public Rango As New RangoFechas()

    Private _proceso As Proceso

    Private _rangosSemestre As New RangosSemestre

#Region "SE CREA EL PANEL"
    ''' <summary>
    ''' On every Load the control starts expanded, with a new Proceso and no semester ranges, until
    ''' a caller runs Inicializar or CargarCalendario.
    ''' </summary>
    Private Sub FechasControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        InicializarPanelControl()
        Inicializar(True, New Proceso, Nothing)
    End Sub

    Private Sub InicializarPanelControl()
        PanelControl.Inicializar("Fechas", Me.Height)
        ' From here on, each ExpandiPanel notification resizes the control through AjustarAltura.
        AddHandler PanelControl.ExpandiPanel, AddressOf AjustarAltura
    End Sub
#End Region

    Private Sub AjustarAltura(sender As Object, e As EventArgs)
        ' Uses the original height when expanded and the minimum height when collapsed.
        Dim altura As Single = If(PanelControl.Expandido, PanelControl.AlturaOriginal, PanelControl.AlturaMinima)

        CambiarAlturaControl(altura, Me)
        If PanelControl.Expandido Then
            RaiseEvent PanelActivado(Me)
        End If
    End Sub

    ''' <summary>
    ''' Clears calendars, labels and pickers and hides lbModificar and the hours group before
    ''' setting the expanded state last.
    ''' </summary>
    Public Sub Inicializar(expandido As Boolean, proceso As Proceso, Optional rangoSemestreActual As RangosSemestre = Nothing)
        Rango = New RangoFechas

        _rangosSemestre = rangoSemestreActual
        _proceso = proceso

        LimpiarMonthCalendar(mcInicio, mcFinal)
        ' Emptying the date labels matters because ValidarFecha treats an empty label as a date
        ' not yet chosen.
        LimpiarTextoControles(lbFechaI, lbFechaF)
        LimpiarDateTimePickers(dtpHoraI, dtpHoraF)
        MostrarControl(False, lbModificar, gbxHoras)

        PanelControl.Expandido = expandido
    End Sub

    ''' <summary>
    ''' Loads an existing range: the start calendar is shown disabled (activoInicio False), while
    ''' the end calendar is enabled when the process has one.
    ''' </summary>
    Public Sub CargarCalendario(rangoFecha As RangoFechas, proceso As Proceso, rangosSemestreActual As RangosSemestre)
        _proceso = proceso
        _rangosSemestre = rangosSemestreActual

        ' Must follow the assignment of _proceso, since MostrarCalendario reads HayFechaFin and
        ' ConHoras.
        MostrarCalendario(False, rangoFecha)
        CargarHoras(rangoFecha)
    End Sub

    Private Sub CargarHoras(rangoFecha As RangoFechas)
        MostrarControl(_proceso.ConHoras, gbxHoras)

        ' Both pickers end up enabled and checked, so ValidarHora passes for a loaded range.
        CargarDatosSelectorHora(dtpHoraI, rangoFecha.HoraInicio, True)
        CargarDatosSelectorHora(dtpHoraF, rangoFecha.Horafin, True)
    End Sub

    Private Sub CargarDatosSelectorHora(dtp As DateTimePicker, hora As Date, marcado As Boolean)
        HabilitarControles(True, dtp)
        dtp.Value = hora
        dtp.Checked = marcado
    End Sub

    Public Sub MostrarCalendario(activoInicio As Boolean, Optional rangoFecha As RangoFechas = Nothing)
        ' A Nothing argument gives a fresh default RangoFechas.
        Rango = If(rangoFecha, New RangoFechas())

        'Fecha inicio
        EstablecerFechaCalendario(mcInicio, lbFechaI, activoInicio, Rango.FechaInicio)

        'Fecha fin
        If _proceso.HayFechaFin Then EstablecerFechaCalendario(mcFinal, lbFechaF, True, CDate(Rango.FechaFin))

        ' The end-date panel and lbTituloFechaI are shown only when the process has an end date.
        MostrarControl(_proceso.HayFechaFin, tlpFechaFinal, lbTituloFechaI)
        MostrarControl(True, lbModificar)

        MostrarSelectorHoras()
    End Sub

    Private Sub EstablecerFechaCalendario(ByRef mc As MonthCalendar, lbFecha As Label, activo As Boolean, fecha As Date)
        HabilitarControles(activo, mc)
        ' If SetDate changes the selection, the DateChanged handlers also store the date in Rango;
        ' the next line then rewrites the label as dd/MM/yyyy.
        mc.SetDate(fecha)
        lbFecha.Text = fecha.ToString("dd/MM/yyyy")
    End Sub

    Private Sub MostrarSelectorHoras()
        MostrarControl(_proceso.ConHoras, gbxHoras)
    End Sub

    ''' <summary>
    ''' Local required-field checks run first, then ValidadorFechas with state, semester ranges and
    ''' records; Rango reaches the caller's Calendario only when both pass.
    ''' </summary>
    Public Function ValidarSeleccion(ByRef Calendario As Calendario, estado As EDO_SISTEMA, DTRegistros As DataTable) As Boolean
        If Not ValidarSeleccion() Then
            Return False
        End If
        If Not ValidadorFechas.Validar(estado, _proceso, Rango, _rangosSemestre, DTRegistros) Then
            Return False
        End If
        Calendario.RangoFechas = Rango

        Return True
    End Function

    Private Function ValidarSeleccion() As Boolean
        ' Short-circuits, so the first missing value shows one warning and stops; with both dates
        ' empty, only the start-date message appears.
        Return ValidarFecha(lbFechaI, "inicio") AndAlso
            (Not _proceso.HayFechaFin OrElse ValidarFecha(lbFechaF, "fin")) AndAlso
            (Not _proceso.ConHoras OrElse (ValidarHora(dtpHoraI, "inicio") AndAlso
            ValidarHora(dtpHoraF, "fin")))
    End Function

    Private Function ValidarFecha(labelFecha As Label, nombre As String) As Boolean
        Dim activo As Boolean = Not String.IsNullOrEmpty(labelFecha.Text)

        If Not activo Then MensajeAviso($"Es necesario seleccionar la fecha de {nombre}.", "SELECCIÓN REQUERIDA")

        Return activo
    End Function

    Private Function ValidarHora(dtp As DateTimePicker, nombre As String) As Boolean
        Dim activo As Boolean = dtp.Checked

        If Not activo Then MensajeAviso($"Es necesario seleccionar la hora de {nombre}.", "SELECCION REQUERIDA")

        Return activo
    End Function

    Private Sub McInicio_DateChanged(sender As Object, e As DateRangeEventArgs) Handles mcInicio.DateChanged
        ' Only SelectionStart is kept, so a multi-day selection stores its first day.
        Dim fechaInicio As Date = mcInicio.SelectionStart

        Rango.FechaInicio = fechaInicio
        lbFechaI.Text = fechaInicio.ToShortDateString()
    End Sub

    Private Sub McFinal_DateChanged(sender As Object, e As DateRangeEventArgs) Handles mcFinal.DateChanged
        Dim fechaFin As Date = mcFinal.SelectionStart

        Rango.FechaFin = fechaFin
        lbFechaF.Text = fechaFin.ToShortDateString()
    End Sub


    Private Sub DtpHoraI_ValueChanged(sender As Object, e As EventArgs) Handles dtpHoraI.ValueChanged
        ' Rango tracks every picker value change, while the Checked state is read only during
        ' validation.
        Rango.HoraInicio = dtpHoraI.Value
    End Sub

    Private Sub DtpHoraF_ValueChanged(sender As Object, e As EventArgs) Handles dtpHoraF.ValueChanged
        Rango.Horafin = dtpHoraF.Value
    End Sub

End Class
