''' <summary>
''' A user control for picking a new school cycle. The host calls Inicializar to set the start year
''' to last year, load the period combo from ConsultasSQL and enable the inputs, or calls
''' CargarInformacion to show an existing cycle with the inputs disabled. Changing the start year
''' recomputes the end year and clears the period and result labels. Committing a period builds a
''' CicloEscolarNuevo and checks it through ConsultarCiclo. NuevoCicloEscolar is raised only when no
''' match is reported; otherwise the control warns, resets and raises LimpiarInformacion.
''' </summary>
Public Class CicloEscolarControl

#Region "Delegados"

    Public Delegate Function ExisteCicloDelegate(ByVal ciclo As String) As Boolean
    ''' <summary>
    ''' The host supplies this check. While it is Nothing, ConsultarCiclo returns False, so every
    ''' committed period raises NuevoCicloEscolar.
    ''' </summary>
    Public ExisteCicloFunc As ExisteCicloDelegate

    Public Event NuevoCicloEscolar(ByVal ciclo As CicloEscolarNuevo)
    Public Event LimpiarInformacion()
#End Region

#Region "Metodos publicos"

    Public Sub Inicializar()
        ManejoIntefaz.InicializarNumericUpDown(Today.Year - 1, nupAnioInicial)
        CargarPeriodos()
        Habilitar(True)
    End Sub

    ''' <summary>
    ''' Carga la informacion del ciclo escolar en la interfaz
    ''' </summary>
    ''' <param name="cicloEscolar">Objeto de tipo CicloEscolarNuevo</param>
    Public Sub CargarInformacion(ByVal cicloEscolar As CicloEscolarNuevo)
        nupAnioInicial.Value = cicloEscolar.AnioInicio
        lbAnioFinal.Text = cicloEscolar.AnioFin
        cbPeriodo.Text = cicloEscolar.Periodo
        Habilitar(False)
    End Sub

#End Region

#Region "Metodos privados"

    Private Sub NupAnioInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupAnioInicial.ValueChanged
        ' The end year is always the start year plus one: a start of 2023 shows 2024.
        lbAnioFinal.Text = nupAnioInicial.Value + 1
        ManejoIntefaz.LimpiarTextoControles(labCicloNuevo, labDescripcionCiclo)
        ManejoIntefaz.ReiniciarSeleccionComboboxes(cbPeriodo)
    End Sub

    Private Sub CargarPeriodos()
        Dim tblPeriodos As DataTable = ConsultasSQL.ObtenerPeriodos()
        ManejoIntefaz.VaciarCombobox(cbPeriodo)

        ' The combo is emptied before this check, so a failed query leaves it empty and the
        ' exception reaches the caller of Inicializar.
        If tblPeriodos Is Nothing Then
            Throw New OperationCanceledException("Ocurrió un error al cargar los periodos. Por favor, intentelo de nuevo.")
        End If
        ManejoIntefaz.LlenarCombobox(cbPeriodo, "tipo", "id", tblPeriodos)
    End Sub

    Private Sub ReiniciarSeleccionPeriodo()
        ManejoIntefaz.ReiniciarSeleccionComboboxes(cbPeriodo)
        ManejoIntefaz.LimpiarTextoControles(labCicloNuevo, labDescripcionCiclo)
        RaiseEvent LimpiarInformacion()
    End Sub

    Private Sub Habilitar(ByVal habilitar As Boolean)
        ManejoIntefaz.HabilitarControles(habilitar, cbPeriodo, nupAnioInicial)
    End Sub

    Private Sub cbPeriodo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPeriodo.SelectionChangeCommitted
        Dim opcion As Opcion
        Dim cicloEscolar As CicloEscolarNuevo

        ' Creamos el objeto opcion seleccionado del combobox
        opcion = DirectCast(cbPeriodo.SelectedItem, Opcion)

        ' Creamos un objeto ciclo escolar desde la informacion ingresada en la interfaz del usuario
        cicloEscolar = New CicloEscolarNuevo(nupAnioInicial.Value, opcion.Mostrar, CType(opcion.Valor, EnumsGlobales.MODALIDAD))

        If opcion.SinSeleccion Then
            ReiniciarSeleccionPeriodo()
        Else
            labCicloNuevo.Text = cicloEscolar.ToString()

            ' The same ToString text shown in labCicloNuevo is used as the lookup key.
            If Not ConsultarCiclo(cicloEscolar.ToString()) Then
                RaiseEvent NuevoCicloEscolar(cicloEscolar)
            Else
                Mensajes.MensajeAviso("El ciclo escolar seleccionado ya se encuentra registrado.", "CICLO EXISTENTE")
                ReiniciarSeleccionPeriodo()
            End If
        End If
    End Sub

#End Region

#Region "Funciones publicas"

    ''' <summary>
    ''' Consultar si el ciclo escolar existe en la base de datos
    ''' </summary>
    ''' <param name="ciclo">String con el ciclo escolar</param>
    Public Function ConsultarCiclo(ByVal ciclo As String) As Boolean
        If ExisteCicloFunc IsNot Nothing Then
            Return ExisteCicloFunc(ciclo)
        End If
        Return False
    End Function

#End Region

End Class
