''' <summary>
''' Una prueba por trabajo del programa, desde la ventana principal como la abre Sub Main.
''' </summary>
Public Class PruebasTrabajos

    Public Sub New()
        BaseDatos.Preparar()
    End Sub

    <Fact>
    Public Sub Inicio_MuestraLaSeleccionConElCicloActual()
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana()
                         Assert.True(ventana.tlpAccion.Visible)
                         Assert.False(ventana.TabDatos.Visible)
                         Assert.Equal("¿ Qué desea registrar ?", ventana.Label3.Text)
                         Assert.False(ventana.rbProceso.Checked OrElse ventana.rbCiclo.Checked)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub CiclosRegistrados_SeMuestranAlElegirCicloEscolar()
        InsertarCiclo("2026-2027", "S1", #8/1/2026#, #1/31/2027#)
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana()
                         ventana.rbCiclo.Checked = True
                         Application.DoEvents()
                         Assert.True(ventana.TabDatos.Visible)
                         Assert.Same(ventana.tab_Calendario, ventana.TabDatos.SelectedTab)
                         Dim grid = ventana.FormularioCicloControl1.dgvRegistros
                         Assert.Equal(1, grid.Rows.Count)
                         Assert.Equal("2026-2027", grid.Rows(0).Cells("clave_ciclo_escolar").Value)
                     End Using
                 End Sub)
    End Sub

    ''' <summary>
    ''' Abre la pantalla de ciclos escolares.
    ''' </summary>
    Private Function AbrirCiclos() As FCalendarioProcesos
        Dim ventana = AbrirVentana()
        ventana.rbCiclo.Checked = True
        Application.DoEvents()
        Return ventana
    End Function

    Private Shared Sub MarcarFechas(formulario As FormularioCicloControl)
        For Each selector In {formulario.srcSemestre, formulario.srcCursos, formulario.srcVigencias, formulario.srcVacacionesAdmin, formulario.srcVacacionesAlum}
            selector.dtpInicio.Checked = True
            selector.dtpFin.Checked = True
        Next
    End Sub

    <Fact>
    Public Sub NuevoCiclo_SeRegistraConSusFechasModalidadYLema()
        EnHiloUI(Sub()
                     Using ventana = AbrirCiclos(), dialogos As New Dialogos
                         Dim formulario = ventana.FormularioCicloControl1
                         formulario.CicloEscolarControl1.nupAnioInicial.Value = 2025
                         Elegir(formulario.CicloEscolarControl1.cbPeriodo, "S2")
                         Assert.Equal(#2/1/2026#, formulario.srcSemestre.dtpInicio.Value.Date)
                         Assert.Equal(#7/31/2026#, formulario.srcSemestre.dtpFin.Value.Date)
                         Assert.False(formulario.srcCursos.dtpInicio.Checked)
                         Assert.True(formulario.tlpModalidad.Visible)

                         Clic(formulario.btnAceptar)
                         Assert.Equal("SELECCIÓN REQUERIDA", dialogos.Ultimo)
                         Assert.Equal(0, Consultar("SELECT * FROM CiclosEscolares").Rows.Count)

                         MarcarFechas(formulario)
                         Elegir(formulario.cbxModalidad, "Semiescolarizada")
                         formulario.tbxLema.Text = "Por una humanidad culta"
                         Clic(formulario.btnAceptar)
                         Assert.Equal("CICLO REGISTRADO", dialogos.Ultimo)
                     End Using
                 End Sub)
        Dim ciclo = Consultar("SELECT ce.*, mi.id_tipo_modalidad FROM CiclosEscolares ce JOIN ModalidadInscripciones mi USING (clave_ciclo_escolar, periodo)").Rows(0)
        Assert.Equal("2025-2026", ciclo("clave_ciclo_escolar"))
        Assert.Equal("S2", ciclo("periodo"))
        Assert.Equal(#2/1/2026#, ciclo("inicio_semestre"))
        Assert.Equal("FEBRERO 2026 - JULIO 2026", ciclo("ciclo_meses"))
        Assert.Equal(2, ciclo("id_tipo_modalidad"))
        Assert.Equal("Por una humanidad culta", ciclo("lema_semestre"))
    End Sub

    <Fact>
    Public Sub NuevoCiclo_AvisaCuandoElCicloYaEstaRegistrado()
        InsertarCiclo("2025-2026", "S2", #2/1/2026#, #7/31/2026#)
        EnHiloUI(Sub()
                     Using ventana = AbrirCiclos(), dialogos As New Dialogos
                         Dim control = ventana.FormularioCicloControl1.CicloEscolarControl1
                         control.nupAnioInicial.Value = 2025
                         Elegir(control.cbPeriodo, "S2")
                         Assert.Equal("CICLO EXISTENTE", dialogos.Ultimo)
                         Assert.Equal(0, control.cbPeriodo.SelectedIndex)
                     End Using
                 End Sub)
    End Sub

    ''' <summary>
    ''' El semestre siguiente al actual, que siempre termina después de hoy: (año inicial, periodo).
    ''' </summary>
    Private Shared Function SemestreSiguiente() As Tuple(Of Integer, String)
        If Today.Month >= 2 AndAlso Today.Month <= 7 Then Return Tuple.Create(Today.Year, "S1")
        Return Tuple.Create(If(Today.Month = 1, Today.Year - 1, Today.Year), "S2")
    End Function

    Private Shared Sub RegistrarCiclo(formulario As FormularioCicloControl, anio As Integer, periodo As String)
        formulario.CicloEscolarControl1.nupAnioInicial.Value = anio
        Elegir(formulario.CicloEscolarControl1.cbPeriodo, periodo)
        MarcarFechas(formulario)
        Clic(formulario.btnAceptar)
    End Sub

    <Fact>
    Public Sub ModificarCiclo_GuardaElCambioYUnCicloTerminadoQuedaEnLectura()
        InsertarCiclo("2020-2021", "S1", #8/1/2020#, #1/31/2021#)
        Dim siguiente = SemestreSiguiente()
        EnHiloUI(Sub()
                     Using ventana = AbrirCiclos(), dialogos As New Dialogos
                         Dim formulario = ventana.FormularioCicloControl1
                         RegistrarCiclo(formulario, siguiente.Item1, siguiente.Item2)
                         Assert.Equal("CICLO REGISTRADO", dialogos.Ultimo)
                         ventana.tsm_nuevo.PerformClick()
                         ventana.rbCiclo.Checked = True
                         Application.DoEvents()

                         ClicFila(formulario.dgvRegistros, 1)
                         Assert.Equal("LECTURA", ventana.lbEstado.Text)
                         Assert.False(formulario.btnAceptar.Enabled)

                         ClicFila(formulario.dgvRegistros, 0)
                         Assert.Equal("MODIFICAR", ventana.lbEstado.Text)
                         Assert.False(formulario.CicloEscolarControl1.cbPeriodo.Enabled)
                         formulario.tbxLema.Text = "Lema nuevo"
                         Clic(formulario.btnAceptar)
                         Assert.Equal("CICLO ACTUALIZADO", dialogos.Ultimo)
                     End Using
                 End Sub)
        Assert.Equal("Lema nuevo", Consultar("SELECT lema_semestre FROM CiclosEscolares WHERE periodo = @p0", siguiente.Item2).Rows(0)(0))
    End Sub

    ''' <summary>
    ''' Dos ciclos registrados: el elegido, en curso hoy, y el anterior, con cursos ya terminados.
    ''' </summary>
    Private Shared Sub InsertarCiclosDeProcesos()
        InsertarCiclo("2031-2032", "S1", Today.AddDays(-20), Today.AddDays(150))
        InsertarCiclo("2030-2031", "S2", Today.AddDays(-200), Today.AddDays(-25))
    End Sub

    Private Shared Sub InsertarProceso(proceso As String, tipo As Integer, inicio As Date, fin As Date)
        Consultar("INSERT INTO CalendarioProcesos (fecha_inicial, fecha_final, clave_ciclo_escolar, periodo, id_proceso, id_tipo_proceso, instrucciones)
                   VALUES (@p0, @p1, '2031-2032', 'S1', @p2, @p3, 'Instrucciones')", inicio, fin, proceso, tipo)
    End Sub

    ''' <summary>
    ''' Abre la pantalla de procesos con el ciclo 2031-2032/S1 elegido.
    ''' </summary>
    Private Function AbrirProcesos() As FCalendarioProcesos
        Dim ventana = AbrirVentana()
        ventana.rbProceso.Checked = True
        Application.DoEvents()
        Elegir(ventana.FormularioProcesoControl1.ProcesosControl.cboDetalleMeses, "2031-2032/S1")
        Return ventana
    End Function

    <Fact>
    Public Sub ProcesosDelCiclo_SeCarganYSeFiltranPorHoy()
        InsertarCiclosDeProcesos()
        InsertarProceso("06", 31, Today.AddDays(-2), Today.AddDays(2))
        InsertarProceso("13", 32, Today.AddDays(5), Today.AddDays(9))
        EnHiloUI(Sub()
                     Using ventana = AbrirProcesos()
                         Assert.Same(ventana.tab_Procesos, ventana.TabDatos.SelectedTab)
                         Assert.Equal("True False", ventana.tab_Procesos.Visible & " " & ventana.tab_Calendario.Visible)
                         Dim formulario = ventana.FormularioProcesoControl1
                         Assert.Equal(2, formulario.dgvRegistros.Rows.Count)
                         Assert.Equal("Servicio social", formulario.dgvRegistros.Rows(0).Cells("nombre").Value)
                         Clic(formulario.btnRegistros)
                         Assert.Equal(1, formulario.dgvRegistros.Rows.Count)
                         Assert.Equal("Todos los registros", formulario.btnRegistros.Text)
                         Clic(formulario.btnRegistros)
                         Assert.Equal(2, formulario.dgvRegistros.Rows.Count)
                     End Using
                 End Sub)
    End Sub
End Class
