''' <summary>
''' A user control for the requisites a student must meet to preinscribe, shown inside a collapsible
''' panel whose expansion resizes the control and raises PanelActivado. A record is opened either
''' blank through Inicializar or filled from a Requisitos through LlenarDatos; the Editando flag
''' then switches the form between editing and read-only. Pressing the edit button while editing
''' validates the descriptions and the tutoring range, builds a new Requisitos from the controls and
''' hands it out through ActualizarRequisitos. Two student-key lists read from Excel files are held
''' in fields between loading and saving. ValidaRequisitos lets the host refuse to continue while
''' changes are unsaved.
''' </summary>
Public Class RequisitosControl

#Region "Eventos del Control"
    Public Event ActualizarRequisitos(requisitos As Requisitos)
    Public Event PanelActivado(sender As Object)
#End Region


#Region "Propiedades del control"
    Private AlumnosAdeudosVarios As List(Of String)
    Private AlumnosProcesosVarios As List(Of String)

    Public Property CicloEscolar As CicloEscolarNuevo
    Public Property CicloInscripcion As CicloEscolarNuevo

    ''' <summary>
    ''' Backing field for Editando; it starts False, so the first assignment of True in Inicializar
    ''' does change it and runs HabilitarFormulario.
    ''' </summary>
    Private _editando As Boolean

    Public Property Editando As Boolean
        Get
            Return _editando
        End Get
        Set(value As Boolean)
            ' Only a real change refreshes the form, so assigning the current value again leaves
            ' the enabled state of the controls untouched.
            If Not _editando = value Then
                _editando = value
                HabilitarFormulario()
            End If
        End Set
    End Property
#End Region

#Region "Métodos del control"
    Private Sub RequisitosControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InicializarPanelControl()
        Inicializar(True)
    End Sub

#Region "Panel Control"
    Private Sub InicializarPanelControl()
        panelControl.Inicializar("Elige la(s) opción(es) que serán requisito para que el alumno pueda preinscribir", Me.Height)
        AddHandler panelControl.ExpandiPanel, AddressOf AjustarAltura
    End Sub

    ''' <summary>
    ''' Runs on each ExpandiPanel notification and picks the full or the collapsed height from the
    ''' panel's current state.
    ''' </summary>
    Private Sub AjustarAltura(sender As Object, e As EventArgs)
        Dim nuevaAltura As Single

        nuevaAltura = If(panelControl.Expandido, panelControl.AlturaOriginal, panelControl.AlturaMinima)
        CambiarAlturaControl(nuevaAltura, Me)

        ' The host is told only on expansion, not on collapse.
        If panelControl.Expandido Then RaiseEvent PanelActivado(Me)
    End Sub
#End Region

    Public Sub Inicializar(expandido As Boolean)
        ' Editing is switched on before the checkboxes are cleared, so their CheckedChanged
        ' handlers then disable the description and file controls of both varied requisites.
        Editando = True
        LimpiarCheckboxes({chbPagInsc, chbProcesosV, chbAdeudosV, chbSegFac, chbCorreoJALVIVIO, chbActFot, chbVerTut, chbMantenimiento, chbEvalDoc})
        LimpiarDateTimePickers(New DateTimePicker() {dtpGeneracionf, dtpGeneracionI})
        LimpiarTextoControles(New Control() {tbxProcesosV, tbxAdeudosV})
        ' A new record starts with no student lists, not the ones of an earlier record.
        AlumnosAdeudosVarios = New List(Of String)
        AlumnosProcesosVarios = New List(Of String)
        HabilitarControles(True, btnEditar)
        panelControl.Expandido = expandido
    End Sub

    ''' <summary>
    ''' Copies every field of the record into the controls and ends in read-only mode; Editando is
    ''' set last so that HabilitarFormulario sees the final checkbox states.
    ''' </summary>
    Public Sub LlenarDatos(requisitos As Requisitos)
        chbEvalDoc.Checked = requisitos.EvaluacionDocente
        chbActFot.Checked = requisitos.ActualizaFotografia
        chbSegFac.Checked = requisitos.SeguroFacultativo
        chbPagInsc.Checked = requisitos.PagoInscripcion
        chbCorreoJALVIVIO.Checked = requisitos.AccesoCorreoJALVIVIO
        chbAdeudosV.Checked = requisitos.AdeudosVarios.Activo
        chbProcesosV.Checked = requisitos.ProcesosVarios.Activo
        tbxProcesosV.Text = requisitos.ProcesosVarios.Descripcion
        tbxAdeudosV.Text = requisitos.AdeudosVarios.Descripcion
        chbVerTut.Checked = requisitos.VerificacionTutoria.Activo
        ' Generations are stored only with a tutoring range; without one the pickers keep theirs.
        If requisitos.VerificacionTutoria.generacionInicio > 0 Then
            ' A stored year becomes January 1 of that year, e.g. 2019 gives 2019-01-01, and only
            ' the year is read back on save.
            dtpGeneracionI.Value = New Date(requisitos.VerificacionTutoria.generacionInicio, 1, 1)
            dtpGeneracionf.Value = New Date(requisitos.VerificacionTutoria.generacionFin, 1, 1)
        End If
        ' The loaded student lists are kept until a file button loads others.
        AlumnosAdeudosVarios = requisitos.AdeudosVarios.ClavesAlumnos
        AlumnosProcesosVarios = requisitos.ProcesosVarios.ClavesAlumnos
        HabilitarControles(True, btnEditar)
        ' The maintenance option is shown only for a loaded record, not for a new one.
        MostrarControl(True, chbMantenimiento)
        Editando = False
    End Sub

    Private Sub HabilitarFormulario()
        HabilitarControles(Editando, tlpOpciones)
        HabilitarProcesoVario(chbAdeudosV)
        HabilitarProcesoVario(chbProcesosV)
        btnEditar.Text = If(Editando, "Guardar", "Editar")
    End Sub

    Private Function GuardarRequisitos() As Boolean
        ' When tutoring is not checked this default object goes into the record unchanged, since
        ' the validation returns without replacing it.
        Dim verificacionTutoria As New RequisitoTutoria

        If Not ValidarProcesosVario() Then
            Return False
        ElseIf Not ValidarVerificacionTutoria(verificacionTutoria) Then
            Return False
        Else
            ' Passes the list that the matching button last loaded, or the one that the record
            ' was initialized or loaded with.
            Dim adeudosVarios As New RequisitoVario(chbAdeudosV.Checked, tbxAdeudosV.Text, AlumnosAdeudosVarios)
            Dim procesosVarios As New RequisitoVario(chbProcesosV.Checked, tbxProcesosV.Text, AlumnosProcesosVarios)
            Dim requisitos As New Requisitos(chbEvalDoc.Checked, chbSegFac.Checked, chbPagInsc.Checked, chbCorreoJALVIVIO.Checked, adeudosVarios, procesosVarios, chbActFot.Checked, verificacionTutoria, chbMantenimiento.Checked)
            RaiseEvent ActualizarRequisitos(requisitos)

            Return True
        End If
    End Function

    Private Function ValidarProcesosVario() As Boolean
        If chbAdeudosV.Checked AndAlso String.IsNullOrEmpty(tbxAdeudosV.Text) Then
            MensajeAviso("Es necesario capturar una descripción para ADEUDOS VARIOS", "AVISO")
            Return False
        ElseIf chbProcesosV.Checked AndAlso String.IsNullOrEmpty(tbxProcesosV.Text) Then
            MensajeAviso("Es necesario capturar una descripción para PROCESOS VARIOS", "AVISO")
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The object is passed ByRef so that a valid range can replace the caller's default object.
    ''' </summary>
    Private Function ValidarVerificacionTutoria(ByRef verificacionTutoria As RequisitoTutoria) As Boolean
        Dim generacionInicial, generacionLimite, AnioLimite As Integer

        If Not chbVerTut.Checked Then
            Return True
        End If

        generacionInicial = dtpGeneracionI.Value.Year
        generacionLimite = dtpGeneracionf.Value.Year
        ' The upper year comes from the enrolment cycle: for period S1 and any other period it is
        ' AnioInicio, for S2 it is AnioFin. E.g. an enrolment cycle 2024–2025 in S2 allows a range
        ' such as 2020–2025 but rejects 2020–2026.
        AnioLimite = If(CicloEscolar.Periodo = "S1", CicloInscripcion.AnioInicio, If(CicloEscolar.Periodo = "S2", CicloInscripcion.AnioFin, CicloInscripcion.AnioInicio))

        If generacionInicial > generacionLimite Then
            MensajeAviso("La generación inicial no puede ser menor que la generación límite.", "AVISO")
            Return False
        ElseIf generacionLimite > AnioLimite OrElse generacionInicial > AnioLimite Then
            MensajeAviso($"El rango  generaciones no puede ser mayor que el año del ciclo escolar: {CicloInscripcion.ToString()}", "AVISO")
            Return False
        Else
            ' Both years are narrowed to Short to fit the RequisitoTutoria constructor.
            verificacionTutoria = New RequisitoTutoria(chbVerTut.Checked, CShort(generacionInicial), CShort(generacionLimite))
            Return True
        End If
    End Function

    ''' <summary>
    ''' Shows the format notice first, then opens the file dialog. When the dialog is cancelled the
    ''' result is an empty list, so the caller's list is replaced by an empty one.
    ''' </summary>
    Private Function LeerClavesValidarExcel() As List(Of String)
        MessageBox.Show("Antes de seleccionar el archivo, asegúrese de que el documento de Excel incluya la lista de claves de alumno en la primera columna." + vbCrLf +
        "El encabezado de esa columna debe ser: 'clave unica'.", "AVISO", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Dim rutaArchivo As String = AbrirExcelClaves()
        Dim alumnosClaves As New List(Of String)

        If Not String.IsNullOrEmpty(rutaArchivo) Then
            alumnosClaves = LectorExcel.LeerClavesDesdeExcel(rutaArchivo)
        End If

        Return alumnosClaves
    End Function

    Private Function AbrirExcelClaves() As String
        Using openFileDialog As New OpenFileDialog()
            openFileDialog.Title = "Seleccionar archivo Excel"
            openFileDialog.Filter = "Archivos Excel (*.xlsx;*.xls)|*.xlsx;*.xls"
            ' The dialog starts in the user's documents folder.
            openFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

            If openFileDialog.ShowDialog() = DialogResult.OK Then
                Return openFileDialog.FileName
            End If
        End Using

        ' Reached when the dialog is closed without OK; the caller treats an empty path as no file
        ' chosen.
        Return ""
    End Function

    ''' <summary>
    ''' The Boolean result is returned as Object; it is False, with a notice, only while the form is
    ''' still in edit mode.
    ''' </summary>
    Public Function ValidaRequisitos() As Object
        If Editando Then
            MensajeAviso("Es necesario guardar los requisitos para poder insertar el proceso.", "REQUISITOS NO CONFIRMADOS")
            Return False
        Else
            Return True
        End If
    End Function
#End Region

#Region "Manipulación controles"
    ''' <summary>
    ''' One button both enters edit mode and saves. A failed validation exits before the toggle, so
    ''' the form stays editable with the entered values.
    ''' </summary>
    Private Sub BtnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        If Editando Then
            If Not GuardarRequisitos() Then
                Exit Sub
            End If
        End If
        Editando = Not Editando
    End Sub

    ''' <summary>
    ''' Each button replaces its own list only; the other list keeps its keys.
    ''' </summary>
    Private Sub btnAdeudos_Click(sender As Object, e As EventArgs) Handles btnAdeudos.Click
        AlumnosAdeudosVarios = LeerClavesValidarExcel()
    End Sub

    Private Sub btnProcesos_Click(sender As Object, e As EventArgs) Handles btnProcesos.Click
        AlumnosProcesosVarios = LeerClavesValidarExcel()
    End Sub

    ''' <summary>
    ''' Refreshed on KeyUp so the counter follows each typed or deleted character.
    ''' </summary>
    Private Sub tbxAdeudosV_KeyUp(sender As Object, e As KeyEventArgs) Handles tbxAdeudosV.KeyUp
        TextoLimitado(tbxAdeudosV, lbCapAdeudos)
    End Sub

    Private Sub tbxProcesosV_KeyUp(sender As Object, e As KeyEventArgs) Handles tbxProcesosV.KeyUp
        TextoLimitado(tbxProcesosV, lbCapProcesos)
    End Sub

    Private Sub ChbAdeudosV_CheckedChanged(sender As Object, e As EventArgs) Handles chbAdeudosV.CheckedChanged
        HabilitarProcesoVario(chbAdeudosV)
    End Sub

    Private Sub ChbProcesosV_CheckedChanged(sender As Object, e As EventArgs) Handles chbProcesosV.CheckedChanged
        HabilitarProcesoVario(chbProcesosV)
    End Sub

    ''' <summary>
    ''' The checkbox is matched by its Name, so each varied requisite enables its own description
    ''' panel and file button.
    ''' </summary>
    Private Sub HabilitarProcesoVario(chbx As CheckBox)
        Dim isChecked As Boolean = chbx.Checked
        Select Case chbx.Name
            Case chbAdeudosV.Name
                HabilitarControles(isChecked, New Control() {tlpAdeudos2, btnAdeudos})
            Case chbProcesosV.Name
                HabilitarControles(isChecked, New Control() {tlpProcesos2, btnProcesos})
        End Select
    End Sub

    Public Sub TextoLimitado(tbx As TextBox, contador As Label)
        ' Shows the characters still allowed, e.g. a MaxLength of 200 with 150 typed shows 50.
        contador.Text = CStr(tbx.MaxLength - tbx.Text.Length)
    End Sub
#End Region

End Class
