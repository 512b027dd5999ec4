''' <summary>
''' Shows one date editor per exam calendar inside a collapsible panel, and turns the editors the
''' user has enabled back into calendars. Inicializar stores the semester ranges and builds the
''' editors through CargarFechas, which sizes the panel to fit them. The panel's expand state then
''' switches the control between that full height and the panel's minimum height. ValidarContenido
''' takes the enabled editors and checks each one's selection. It then applies a no-overlap rule for
''' final exams or a ten-day spacing rule for partial exams, and replaces the caller's calendar list
''' only when every check passes.
''' </summary>
Public Class ExamenesControl

#Region "DECLARACIONES"

    Public Event PanelActivado(ByVal sender As Object)

    Private rangosSemestreActual As RangosSemestre
    Private rangosSemestreAnterior As RangosSemestre
    Private ListaDfc As List(Of DatosFechasControl)

#End Region

#Region "PROPIEDADES"

    ''' <summary>
    ''' Setting the height also records it as the panel's original height, so collapsing and
    ''' re-expanding returns to the height last computed by AjustarAltura.
    ''' </summary>
    Private Property AlturaControl As Integer
        Get
            Return Me.Height
        End Get
        Set(value As Integer)
            Me.Height = value
            Me.PanelControl.AlturaOriginal = value
        End Set
    End Property

#End Region

#Region "EVENTOS"

    Private Sub ExamenesControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InicializarPanelControl()
    End Sub

#End Region

#Region "METODOS"

    Private Sub InicializarPanelControl()
        ' The panel starts with whatever height the control has when it loads, and
        ' AjustarAlturaControl runs whenever the panel reports an expand or collapse.
        Me.PanelControl.Inicializar("Fechas", AlturaControl)
        AddHandler Me.PanelControl.ExpandiPanel, AddressOf AjustarAlturaControl
    End Sub

    Private Sub AjustarAlturaControl(sender As Object, e As EventArgs)
        ' Expanded uses the stored original height and collapsed uses the panel's minimum;
        ' PanelActivado is raised only on expanding, never on collapsing.
        Dim NuevaAltura As Single = If(Me.PanelControl.Expandido, Me.PanelControl.AlturaOriginal, Me.PanelControl.AlturaMinima)
        ManejoIntefaz.CambiarAlturaControl(NuevaAltura, Me)
        If Me.PanelControl.Expandido Then
            RaiseEvent PanelActivado(Me)
        End If
    End Sub

    Private Sub AjustarAltura()
        Dim AlturaPanelFecha As Integer = 0
        For Each Ctrl As DatosFechasControl In ListaDfc
            ' Padding is added once per editor, not once for the panel. Two editors of height 50
            ' with vertical margin 6 and panel padding 4 give 60 each, 120 in total, so
            ' panelFechas becomes 130 and the control 130 plus the panel's minimum height.
            AlturaPanelFecha += Ctrl.Height + Ctrl.Margin.Vertical + panelFechas.Padding.Vertical
        Next

        panelFechas.Height = AlturaPanelFecha + 10
        AlturaControl = CInt(panelFechas.Height + Me.PanelControl.AlturaMinima)
    End Sub

    ''' <summary>
    ''' The ranges must be stored before CargarFechas runs, since each new editor is initialised
    ''' with them; later direct calls to CargarFechas reuse the same stored ranges.
    ''' </summary>
    Public Sub Inicializar(calendarios As List(Of Calendario), rangosSemestre As RangosSemestre)
        Me.rangosSemestreActual = rangosSemestre

        CargarFechas(calendarios)
    End Sub

    Public Sub CargarFechas(calendarios As List(Of Calendario))

        'Inicializar los controles de fechas correspondientes a las fechas existentes para el semestre seleccionado
        ' The date controls of the previous load are released before the new ones are made.
        If ListaDfc IsNot Nothing Then ListaDfc.ForEach(Sub(dfc) dfc.Dispose())
        ' On the first load the list is still Nothing, so nothing is disposed; an empty calendar
        ' list leaves the list empty and the panel at height 10.
        ListaDfc = New List(Of DatosFechasControl)
        panelFechas.Controls.Clear()
        For Each calend As Calendario In calendarios
            Dim proceso = calend.Proceso
            Dim Ctrl = New DatosFechasControl With {.Name = $"dfc{calend.Proceso.Tipo.ToString()}", .Dock = DockStyle.Top}
            Ctrl.Inicializar(proceso, rangosSemestreActual)
            panelFechas.Controls.Add(Ctrl)
            ' Index 0 makes each new editor dock after the ones already added, so with
            ' DockStyle.Top they stack top to bottom in the order of the calendar list.
            panelFechas.Controls.SetChildIndex(Ctrl, 0)
            ListaDfc.Add(Ctrl)
            'La lista de fechas y el panel son inicializados con la misma longitud

        Next
        AjustarAltura()
    End Sub

    Public Function ValidarContenido(DTRegistros As DataTable, ByRef calendarios As List(Of Calendario), estado As EnumsGlobales.EDO_SISTEMA) As Boolean
        Dim ListaDfcActivos As List(Of DatosFechasControl) = ObtenerControlesActivos()
        ' When no editor is enabled, ObtenerControlesActivos has already shown a warning;
        ' calendarios is left untouched here, as on every failure path.
        If ListaDfcActivos.Count = 0 Then Return False
        If Not ValidarSelecciones(DTRegistros, estado, ListaDfcActivos) Then Return False

        ' The kind of process is read from the first enabled editor only, and the chosen rule is
        ' then applied to all enabled editors.
        If ListaDfcActivos(0).Proceso.EsProcesoExamenFinal AndAlso Not ValidarRangosFinales(ListaDfcActivos) Then Return False
        If ListaDfcActivos(0).Proceso.EsProcesoExamenParcial AndAlso Not ValidarRangosParciales(ListaDfcActivos) Then Return False

        calendarios = GenerarListaCalendarios(ListaDfcActivos)

        Return True
    End Function

    Private Function ObtenerControlesActivos() As List(Of DatosFechasControl)
        Dim ListaDfcActivos As New List(Of DatosFechasControl)
        For Each Dfc As DatosFechasControl In ListaDfc
            If Dfc.Habilitado Then ListaDfcActivos.Add(Dfc)
        Next
        If ListaDfcActivos.Count = 0 Then Mensajes.MensajeAviso("Es necesario activar procesos que desea insertar.", "SELECCIÓN REQUERIDA")
        Return ListaDfcActivos
    End Function

    Private Function ValidarSelecciones(DTRegistros As DataTable, estado As EnumsGlobales.EDO_SISTEMA, ListaDfcActivos As List(Of DatosFechasControl)) As Boolean
        For Each Dfc As DatosFechasControl In ListaDfcActivos
            'Verificar qué ciclos, planes de estudio, calendarios, etc se traslaparan
            If Not Dfc.ValidarSeleccion(DTRegistros, estado) Then Return False
        Next
        Return True
    End Function

    Private Function ValidarRangosFinales(ListaDfcActivos As List(Of DatosFechasControl)) As Boolean

        'Verifica que los rangos no se traslapen para los nuevos calendarios
        Dim listaFechas As New List(Of String)
        ' Every pair is checked once, so n editors give n(n-1)/2 comparisons, and all conflicts
        ' are gathered into one message instead of stopping at the first.
        For indice As Integer = 0 To ListaDfcActivos.Count - 2
            Dim actual = ListaDfcActivos(indice)
            For indice2 As Integer = indice + 1 To ListaDfcActivos.Count - 1
                Dim siguiente = ListaDfcActivos(indice2)
                ' Separate means one range ends strictly before the other starts. Ranges that
                ' share a boundary day count as a conflict: one ending on the 10th and another
                ' starting on the 10th are reported.
                Dim separados As Boolean? = actual.Rango.FechaFin < siguiente.Rango.FechaInicio OrElse siguiente.Rango.FechaFin < actual.Rango.FechaInicio
                If Not separados Then
                    listaFechas.Add(String.Format("- '{0}' y '{1}'", actual.Nombre, siguiente.Nombre))
                End If

            Next
        Next
        If listaFechas.Any() Then
            Mensajes.MensajeAviso(String.Format("Los siguientes rangos se encuentran en conflicto:{0}{1}", Environment.NewLine, String.Join(Environment.NewLine, listaFechas.ToArray())), "RANGOS EN CONFLICTO")
            Return False
        End If
        Return True
    End Function

    Private Function ValidarRangosParciales(ListaDfcActivos As List(Of DatosFechasControl))
        Dim listaFechas As New List(Of String)
        For indice As Integer = 0 To ListaDfcActivos.Count - 2
            Dim actual = ListaDfcActivos(indice)
            For indice2 As Integer = indice + 1 To ListaDfcActivos.Count - 1
                Dim siguiente = ListaDfcActivos(indice2)
                ' Only start dates are compared, as whole days. Starts on the 1st and the 9th
                ' differ by 8 and conflict, while the 1st and the 11th differ by 10 and pass.
                Dim diferenciaDias As Integer = Math.Abs((actual.Rango.FechaInicio - siguiente.Rango.FechaInicio).Days)
                If diferenciaDias < 10 Then
                    listaFechas.Add(String.Format("- '{0}' y '{1}'", actual.Nombre, siguiente.Nombre))
                End If
            Next
        Next
        If listaFechas.Any() Then
            Mensajes.MensajeAviso(String.Format("Debe existir una diferencia mínima de 10 días entre fechas:{0}{1}", Environment.NewLine, String.Join(Environment.NewLine, listaFechas.ToArray())), "RANGOS EN CONFLICTO")
            Return False
        End If
        Return True
    End Function

    Private Function GenerarListaCalendarios(ListaDfcActivos As List(Of DatosFechasControl)) As List(Of Calendario)
        'Llenar la lista de calendarios con la lista obtenida de los controles de fechas
        Dim calendarios As New List(Of Calendario)
        For Each Dfc As DatosFechasControl In ListaDfcActivos
            ' Each calendar is rebuilt from the editor's process, instructions and range, so the
            ' returned list keeps the same order as the editors.
            Dim calend As New Calendario(Dfc.Proceso, Dfc.Instrucciones, Dfc.Rango)
            calendarios.Add(calend)
        Next
        Return calendarios
    End Function

#End Region

End Class
