''' <summary>
''' Lo que hace el programa, desde la ventana principal como la abre Sub Main.
''' </summary>
Public Class PruebasVentana

    ''' <summary>
    ''' xUnit creates a new instance of the test class for each test, so this runs before every one.
    ''' The tests then count rows as if each started only with what it inserts itself, for example
    ''' the zero cycles expected after the rejected save in the new-cycle test.
    ''' </summary>
    Public Sub New()
        BaseDatos.Preparar()
    End Sub

    <Fact>
    Public Sub Inicio_MuestraLaSeleccionConElCicloActual()
        ' All form work runs inside the lambda given to EnHiloUI. Checks made straight on the
        ' tables after the window is closed sit outside it.
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana()
                         ' On opening, only the action choice shows. The data tabs stay hidden
                         ' until an option is picked.
                         Assert.True(ventana.tlpAccion.Visible)
                         Assert.False(ventana.TabDatos.Visible)
                         Assert.Equal("¿ Qué desea registrar ?", ventana.Label3.Text)
                         ' Neither option starts selected, so no tab is loaded before the user
                         ' chooses.
                         Assert.False(ventana.rbProceso.Checked OrElse ventana.rbCiclo.Checked)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub CiclosRegistrados_SeMuestranAlElegirCicloEscolar()
        ' The cycle is inserted before the window opens, so the grid can only show it if choosing
        ' the cycle option loads its rows.
        InsertarCiclo("2026-2027", "S1", #8/1/2026#, #1/31/2027#)
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana()
                         ventana.rbCiclo.Checked = True
                         ' DoEvents pumps pending window messages, so the visibility and grid
                         ' changes triggered by checking the option are processed before the
                         ' assertions read them.
                         Application.DoEvents()
                         Assert.True(ventana.TabDatos.Visible)
                         Assert.Same(ventana.tab_Calendario, ventana.TabDatos.SelectedTab)
                         Dim grid = ventana.FormularioCicloControl1.dgvRegistros
                         ' Exactly one row is expected: the single cycle inserted above, keyed by
                         ' its "clave_ciclo_escolar" column.
                         Assert.Equal(1, grid.Rows.Count)
                         Assert.Equal("2026-2027", grid.Rows(0).Cells("clave_ciclo_escolar").Value)
                     End Using
                 End Sub)
    End Sub

    ''' <summary>
    ''' Abre la pantalla de ciclos escolares.
    ''' </summary>
    Private Function AbrirCiclos() As FCalendarioProcesos
        ' The window is returned still open. The caller owns it and closes it with its own Using
        ' block.
        Dim ventana = AbrirVentana()
        ventana.rbCiclo.Checked = True
        Application.DoEvents()
        Return ventana
    End Function

    ''' <summary>
    ''' Both pickers of all five date-range selectors are checked. Before this runs, the new-cycle
    ''' test shows a save stopped with "SELECCIÓN REQUERIDA".
    ''' </summary>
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
                         ' Start year 2025 with period S2 yields semester dates 1 Feb 2026 to 31
                         ' Jul 2026. S2 of cycle 2025-2026 falls in the calendar year after the
                         ' start year.
                         formulario.CicloEscolarControl1.nupAnioInicial.Value = 2025
                         Elegir(formulario.CicloEscolarControl1.cbPeriodo, "S2")
                         Assert.Equal(#2/1/2026#, formulario.srcSemestre.dtpInicio.Value.Date)
                         Assert.Equal(#7/31/2026#, formulario.srcSemestre.dtpFin.Value.Date)
                         ' The other ranges start unchecked. Only the semester range is filled in
                         ' from the year and period.
                         Assert.False(formulario.srcCursos.dtpInicio.Checked)
                         ' Once year and period are set, the modality choice is shown.
                         Assert.True(formulario.tlpModalidad.Visible)

                         ' Saving with ranges still unchecked is refused, and the table stays
                         ' empty.
                         Clic(formulario.btnAceptar)
                         Assert.Equal("SELECCIÓN REQUERIDA", dialogos.Ultimo)
                         Assert.Equal(0, Consultar("SELECT * FROM CiclosEscolares").Rows.Count)

                         ' This completes every required field: all ranges checked, a modality and
                         ' a motto.
                         MarcarFechas(formulario)
                         Elegir(formulario.cbxModalidad, "Semiescolarizada")
                         formulario.tbxLema.Text = "Por una humanidad culta"
                         Clic(formulario.btnAceptar)
                         Assert.Equal("CICLO REGISTRADO", dialogos.Ultimo)
                         ' Guardado: el formulario se limpia y la tabla muestra el ciclo nuevo.
                         Assert.False(formulario.tbxLema.Enabled)
                         ' After the save, the grid is reloaded and holds the one new cycle.
                         Assert.Equal(1, formulario.dgvRegistros.Rows.Count)
                     End Using
                 End Sub)
        ' Cycles are joined to their modality on both key columns. Only one cycle exists, so row 0
        ' is the one just saved.
        Dim ciclo = Consultar("SELECT ce.*, mi.id_tipo_modalidad FROM CiclosEscolares ce JOIN ModalidadInscripciones mi USING (clave_ciclo_escolar, periodo)").Rows(0)
        ' The key comes from the start year: 2025 gives "2025-2026".
        Assert.Equal("2025-2026", ciclo("clave_ciclo_escolar"))
        Assert.Equal("S2", ciclo("periodo"))
        Assert.Equal(#2/1/2026#, ciclo("inicio_semestre"))
        ' The month text is built from the semester range: 1 Feb 2026 to 31 Jul 2026 gives
        ' "FEBRERO 2026 - JULIO 2026".
        Assert.Equal("FEBRERO 2026 - JULIO 2026", ciclo("ciclo_meses"))
        ' Choosing "Semiescolarizada" in the form is stored as modality type 2.
        Assert.Equal(2, ciclo("id_tipo_modalidad"))
        Assert.Equal("Por una humanidad culta", ciclo("lema_semestre"))
    End Sub

    <Fact>
    Public Sub NuevoCiclo_AvisaCuandoElCicloYaEstaRegistrado()
        ' The same cycle is stored in advance, so the duplicate is detected as soon as year and
        ' period are chosen, before any save.
        InsertarCiclo("2025-2026", "S2", #2/1/2026#, #7/31/2026#)
        EnHiloUI(Sub()
                     Using ventana = AbrirCiclos(), dialogos As New Dialogos
                         Dim control = ventana.FormularioCicloControl1.CicloEscolarControl1
                         control.nupAnioInicial.Value = 2025
                         Elegir(control.cbPeriodo, "S2")
                         Assert.Equal("CICLO EXISTENTE", dialogos.Ultimo)
                         ' After the warning, the period combo is reset to its first item instead
                         ' of keeping the duplicate.
                         Assert.Equal(0, control.cbPeriodo.SelectedIndex)

                         ' Registrado por otro después de abrir la pantalla: el aviso llega al guardar y el formulario se queda.
                         Elegir(control.cbPeriodo, "S1")
                         ' S1 was already accepted when it was chosen. This insert comes
                         ' afterwards, so only the check made when saving can catch it.
                         InsertarCiclo("2025-2026", "S1", #8/1/2025#, #1/31/2026#)
                         MarcarFechas(ventana.FormularioCicloControl1)
                         Clic(ventana.FormularioCicloControl1.btnAceptar)
                         ' Titulos records dialog titles in order. The first warning comes from
                         ' choosing S2, the second from the refused save.
                         Assert.Equal({"CICLO EXISTENTE", "CICLO EXISTENTE"}, dialogos.Titulos)
                         ' The form is not cleared, unlike after a successful save, where the
                         ' motto box becomes disabled.
                         Assert.True(ventana.FormularioCicloControl1.tbxLema.Enabled)
                     End Using
                 End Sub)
    End Sub

    ''' <summary>
    ''' El semestre siguiente al actual, que siempre termina después de hoy: (año inicial, periodo).
    ''' </summary>
    Private Shared Function SemestreSiguiente() As Tuple(Of Integer, String)
        ' The test data uses S1 from 1 Aug to 31 Jan and S2 from 1 Feb to 31 Jul. In March 2026
        ' this gives (2026, "S1"), running Aug 2026 to Jan 2027. In January 2026 it gives (2025,
        ' "S2"), running Feb to Jul 2026. In September 2026 it gives (2026, "S2"), running Feb to
        ' Jul 2027.
        If Today.Month >= 2 AndAlso Today.Month <= 7 Then Return Tuple.Create(Today.Year, "S1")
        Return Tuple.Create(If(Today.Month = 1, Today.Year - 1, Today.Year), "S2")
    End Function

    ''' <summary>
    ''' These are the same steps that lead to "CICLO REGISTRADO" in the new-cycle test: year,
    ''' period, all ranges, modality, then save.
    ''' </summary>
    Private Shared Sub RegistrarCiclo(formulario As FormularioCicloControl, anio As Integer, periodo As String)
        formulario.CicloEscolarControl1.nupAnioInicial.Value = anio
        Elegir(formulario.CicloEscolarControl1.cbPeriodo, periodo)
        MarcarFechas(formulario)
        Elegir(formulario.cbxModalidad, "Semiescolarizada")
        Clic(formulario.btnAceptar)
    End Sub

    <Fact>
    Public Sub ModificarCiclo_GuardaElCambioYUnCicloTerminadoQuedaEnLectura()
        ' This cycle ended in January 2021, so it is the one expected to open read-only.
        InsertarCiclo("2020-2021", "S1", #8/1/2020#, #1/31/2021#)
        Dim siguiente = SemestreSiguiente()
        EnHiloUI(Sub()
                     Using ventana = AbrirCiclos(), dialogos As New Dialogos
                         Dim formulario = ventana.FormularioCicloControl1
                         ' The future cycle is registered through the form, not inserted, so it
                         ' also gets the modality the edit screen later shows.
                         RegistrarCiclo(formulario, siguiente.Item1, siguiente.Item2)
                         Assert.Equal("CICLO REGISTRADO", dialogos.Ultimo)
                         ' "Nuevo" returns to the action choice. Choosing cycles again reloads the
                         ' grid with both cycles.
                         ventana.tsm_nuevo.PerformClick()
                         ventana.rbCiclo.Checked = True
                         Application.DoEvents()

                         ' These checks rely on the grid listing the newly registered cycle in row
                         ' 0 and the 2020-2021 cycle in row 1.
                         ClicFila(formulario.dgvRegistros, 1)
                         ' An ended cycle opens in LECTURA state, with saving disabled.
                         Assert.Equal("LECTURA", ventana.lbEstado.Text)
                         Assert.False(formulario.btnAceptar.Enabled)

                         ClicFila(formulario.dgvRegistros, 0)
                         Assert.Equal("MODIFICAR", ventana.lbEstado.Text)
                         ' While modifying, the period cannot change. It is one of the two columns
                         ' the cycle and modality tables are joined on.
                         Assert.False(formulario.CicloEscolarControl1.cbPeriodo.Enabled)
                         ' The modality chosen at registration is loaded back into the form.
                         Assert.Equal("Semiescolarizada", formulario.cbxModalidad.Text)
                         formulario.tbxLema.Text = "Lema nuevo"
                         Clic(formulario.btnAceptar)
                         Assert.Equal("CICLO ACTUALIZADO", dialogos.Ultimo)
                         ' After the update, the button caption returns to the one used for a new
                         ' record.
                         Assert.Equal("Guardar registro", formulario.btnAceptar.Text)
                         ' Selecting the row again reloads it, so the saved motto is read back
                         ' from the stored data, not left over in the text box.
                         ClicFila(formulario.dgvRegistros, 0)
                         Assert.Equal("Lema nuevo", formulario.tbxLema.Text)
                     End Using
                 End Sub)
        Assert.Equal("Lema nuevo", Consultar("SELECT lema_semestre FROM CiclosEscolares WHERE periodo = @p0", siguiente.Item2).Rows(0)(0))
    End Sub

    ''' <summary>
    ''' Dos ciclos registrados: el elegido, en curso hoy, y el anterior, con cursos ya terminados.
    ''' </summary>
    Private Shared Sub InsertarCiclosDeProcesos()
        ' The 2031-2032 S1 cycle runs from 20 days ago to 150 days ahead, so today lies inside it.
        ' The 2030-2031 S2 cycle ended 25 days ago.
        InsertarCiclo("2031-2032", "S1", Today.AddDays(-20), Today.AddDays(150))
        InsertarCiclo("2030-2031", "S2", Today.AddDays(-200), Today.AddDays(-25))
    End Sub

    Private Shared Sub InsertarProceso(proceso As String, tipo As Integer, inicio As Date, fin As Date)
        ' Every process inserted here belongs to 2031-2032/S1. The arguments fill @p0 to @p3 in
        ' order: start, end, process id, type id.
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
        ' Cycles are picked by their "key/period" text, here the cycle that today falls in.
        Elegir(ventana.FormularioProcesoControl1.ProcesosControl.cboDetalleMeses, "2031-2032/S1")
        Return ventana
    End Function

    <Fact>
    Public Sub ProcesosDelCiclo_SeCarganYSeFiltranPorHoy()
        InsertarCiclosDeProcesos()
        ' Process "06", type 31, spans today (two days back to two days ahead). Process "13", type
        ' 32, starts in five days.
        InsertarProceso("06", 31, Today.AddDays(-2), Today.AddDays(2))
        InsertarProceso("13", 32, Today.AddDays(5), Today.AddDays(9))
        EnHiloUI(Sub()
                     Using ventana = AbrirProcesos()
                         ' Choosing processes selects the processes tab and hides the calendar
                         ' tab.
                         Assert.Same(ventana.tab_Procesos, ventana.TabDatos.SelectedTab)
                         Assert.False(ventana.tab_Calendario.Visible)
                         Dim formulario = ventana.FormularioProcesoControl1
                         Assert.Equal(2, formulario.dgvRegistros.Rows.Count)
                         ' Row 0 shows the "06" process by its name, "Servicio social".
                         Assert.Equal("Servicio social", formulario.dgvRegistros.Rows(0).Cells("nombre").Value)
                         ' The first click filters the list down to one of the two processes, and
                         ' the caption switches to offering all records. The second click restores
                         ' both.
                         Clic(formulario.btnRegistros)
                         Assert.Equal(1, formulario.dgvRegistros.Rows.Count)
                         Assert.Equal("Todos los registros", formulario.btnRegistros.Text)
                         Clic(formulario.btnRegistros)
                         Assert.Equal(2, formulario.dgvRegistros.Rows.Count)

                         ' El último ciclo de la lista no tiene otro después.
                         Elegir(formulario.ProcesosControl.cboDetalleMeses, "2030-2031/S2")
                         ' Both processes were inserted for 2031-2032/S1, so nothing shows for
                         ' this cycle.
                         Assert.Equal(0, formulario.dgvRegistros.Rows.Count)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub RegistrarProceso_InsertaElProcesoConSusFechasEInstrucciones()
        InsertarCiclosDeProcesos()
        EnHiloUI(Sub()
                     Using ventana = AbrirProcesos(), dialogos As New Dialogos
                         Dim formulario = ventana.FormularioProcesoControl1
                         ' Picking "Servicio social" with this type is what is stored below as
                         ' process "06", type 31.
                         Elegir(formulario.ProcesosControl.cboProceso, "Servicio social")
                         Elegir(formulario.ProcesosControl.cboTipo, "Servicio social solicitud de plaza")
                         ' This process shows the dates and data panels only. The requirements
                         ' panel and the hours box stay hidden.
                         Assert.True(formulario.FechasControl.Visible AndAlso formulario.DatosEnviarControl.Visible)
                         Assert.False(formulario.RequisitosControl.Visible OrElse formulario.FechasControl.gbxHoras.Visible)
                         Assert.Equal("NUEVO", ventana.lbEstado.Text)

                         ' With the instructions emptied, the save is refused before anything is
                         ' written.
                         formulario.DatosEnviarControl.tbxInstrucciones.Text = ""
                         Clic(formulario.btnAceptar)
                         Assert.Equal("INFORMACIÓN REQUERIDA", dialogos.Ultimo)

                         ' Start today+3 and end today+10 both fall inside the chosen cycle, which
                         ' runs from today-20 to today+150.
                         formulario.FechasControl.mcInicio.SetDate(Today.AddDays(3))
                         formulario.FechasControl.mcFinal.SetDate(Today.AddDays(10))
                         formulario.DatosEnviarControl.tbxInstrucciones.Text = "Acudir a la coordinación"
                         Clic(formulario.btnAceptar)
                         Assert.Equal("PROCESO REGISTRADO", dialogos.Ultimo)
                         ' After a successful save, the dates panel is hidden again as the form
                         ' resets.
                         Assert.False(formulario.FechasControl.Visible)
                     End Using
                 End Sub)
        ' Only one process has been inserted, so row 0 is the one just saved.
        Dim registro = Consultar("SELECT * FROM CalendarioProcesos").Rows(0)
        Assert.Equal(Today.AddDays(3), registro("fecha_inicial"))
        Assert.Equal(Today.AddDays(10), registro("fecha_final"))
        Assert.Equal("06", registro("id_proceso"))
        Assert.Equal(31, registro("id_tipo_proceso"))
        Assert.Equal("Acudir a la coordinación", registro("instrucciones"))

        ' Con un solo ciclo registrado no hay ciclo anterior ni fin de sus cursos.
        Consultar("DELETE FROM ModalidadInscripciones WHERE periodo = 'S2'; DELETE FROM CiclosEscolares WHERE periodo = 'S2'")
        EnHiloUI(Sub()
                     Using ventana = AbrirProcesos(), dialogos As New Dialogos
                         Dim formulario = ventana.FormularioProcesoControl1
                         ' Confirming the requirements with btnEditar is needed. The requirements
                         ' test shows saving without it is refused.
                         ElegirPreinscripcion(formulario)
                         Clic(formulario.RequisitosControl.btnEditar)
                         ' A range that starts and ends on the same day, today, is accepted.
                         formulario.FechasControl.mcInicio.SetDate(Today)
                         formulario.FechasControl.mcFinal.SetDate(Today)
                         Clic(formulario.btnAceptar)
                         Assert.Equal("PROCESO REGISTRADO", dialogos.Ultimo)
                     End Using
                 End Sub)
        ' "Pre inscripciones" is stored as process "02", and one such row exists even with no
        ' earlier cycle.
        Assert.Equal(1, Consultar("SELECT * FROM CalendarioProcesos WHERE id_proceso = '02'").Rows.Count)
    End Sub

    <Fact>
    Public Sub ProcesosDeExamen_UnPanelPorTipoYSeInsertaCadaUnoActivado()
        InsertarCiclosDeProcesos()
        EnHiloUI(Sub()
                     Using ventana = AbrirProcesos(), dialogos As New Dialogos
                         Dim formulario = ventana.FormularioProcesoControl1
                         Elegir(formulario.ProcesosControl.cboProceso, "Programación de calificaciones parciales")
                         ' For this process the type combo is disabled. Types come from the exam
                         ' panels instead.
                         Assert.False(formulario.ProcesosControl.cboTipo.Enabled)
                         ' The panel collection is reversed so that index 0 is the panel labelled
                         ' "Parcial 1".
                         Dim paneles = formulario.ExamenesControl1.panelFechas.Controls.Cast(Of DatosFechasControl)().Reverse().ToList()
                         Assert.Equal(12, paneles.Count)
                         Assert.Equal("Parcial 1", paneles(0).chbParcial.Text)

                         For Each indice In {0, 1}
                             paneles(indice).chbParcial.Checked = True
                             ' First pass: panel 0 covers today+2 to today+3 and panel 1 covers
                             ' today+7 to today+8. This pair is refused as conflicting.
                             paneles(indice).dtpInicio.Value = Today.AddDays(2 + 5 * indice)
                             paneles(indice).dtpFin.Value = Today.AddDays(3 + 5 * indice)
                         Next
                         Clic(formulario.btnAceptar)
                         Assert.Equal("RANGOS EN CONFLICTO", dialogos.Ultimo)

                         ' Moving panel 1 to today+20 to today+21 makes the same two panels
                         ' acceptable.
                         paneles(1).dtpInicio.Value = Today.AddDays(20)
                         paneles(1).dtpFin.Value = Today.AddDays(21)
                         Clic(formulario.btnAceptar)
                         ' Skip(1) drops the conflict title. Each checked panel then produces its
                         ' own registration message.
                         Assert.Equal({"PROCESO REGISTRADO", "PROCESO REGISTRADO"}, dialogos.Titulos.Skip(1))
                     End Using
                 End Sub)
        ' Ordering by start date puts panel 0 (today+2) in row 0 and panel 1 (today+20) in row 1.
        ' They are stored as types 14 and 15.
        Dim registros = Consultar("SELECT id_proceso, id_tipo_proceso, fecha_inicial FROM CalendarioProcesos ORDER BY fecha_inicial")
        Assert.Equal(2, registros.Rows.Count)
        Assert.Equal(14, registros.Rows(0)("id_tipo_proceso"))
        Assert.Equal(15, registros.Rows(1)("id_tipo_proceso"))
        Assert.Equal(Today.AddDays(20), registros.Rows(1)("fecha_inicial"))
    End Sub

    <Fact>
    Public Sub ModificarProceso_CargaFechasYHorasPreguntaYGuarda()
        InsertarCiclosDeProcesos()
        InsertarProceso("01", 1, Today.AddDays(-2), Today.AddDays(2))
        ' Hours are stored as decimals. The check on the loaded form shows 9.30 read back as 9:30,
        ' and 14 as 14:00.
        Consultar("UPDATE CalendarioProcesos SET hora_inicio = 9.30, hora_final = 14")
        EnHiloUI(Sub()
                     Using ventana = AbrirProcesos(), dialogos As New Dialogos
                         Dim formulario = ventana.FormularioProcesoControl1
                         ClicFila(formulario.dgvRegistros, 0)
                         Assert.Equal("MODIFICAR", ventana.lbEstado.Text)
                         ' Selecting the row loads its process id, instructions, dates and hours
                         ' into the form.
                         Assert.Equal("01", formulario.ProcesosControl.cboProceso.SelectedValue)
                         Assert.Equal("Instrucciones", formulario.DatosEnviarControl.tbxInstrucciones.Text)
                         Assert.True(formulario.FechasControl.gbxHoras.Visible)
                         Assert.Equal(New TimeSpan(9, 30, 0), formulario.FechasControl.dtpHoraI.Value.TimeOfDay)

                         formulario.FechasControl.mcFinal.SetDate(Today.AddDays(6))
                         ' Respuesta is the answer given to the confirmation question. With No,
                         ' the new end date (today+6) must not reach the table.
                         dialogos.Respuesta = DialogResult.No
                         Clic(formulario.btnAceptar)
                         Assert.Equal("MOSIFICAR REGISTRO", dialogos.Ultimo)
                         ' This reads the table while the window is still open, to prove the
                         ' refused change left the end date at today+2.
                         Assert.Equal(Today.AddDays(2), Consultar("SELECT fecha_final FROM CalendarioProcesos").Rows(0)(0))

                         dialogos.Respuesta = DialogResult.Yes
                         ' Answering Yes writes the pending change.
                         Clic(formulario.btnAceptar)
                         Assert.Equal("PROCESO ACTUALIZADO", dialogos.Ultimo)
                     End Using
                 End Sub)
        Dim registro = Consultar("SELECT * FROM CalendarioProcesos").Rows(0)
        Assert.Equal(Today.AddDays(6), registro("fecha_final"))
        ' The hour 9:30 is written back as 9.3, the same form it was inserted in.
        Assert.Equal(9.3D, CDec(registro("hora_inicio")))
        Assert.Equal(14D, CDec(registro("hora_final")))
    End Sub

    <Fact>
    Public Sub EliminarProceso_SoloUnoQueNoHaComenzadoYTrasConfirmar()
        InsertarCiclosDeProcesos()
        InsertarProceso("06", 31, Today.AddDays(-2), Today.AddDays(2))
        InsertarProceso("13", 32, Today.AddDays(5), Today.AddDays(9))
        EnHiloUI(Sub()
                     Using ventana = AbrirProcesos(), dialogos As New Dialogos
                         Dim formulario = ventana.FormularioProcesoControl1
                         ' Deleting with no row selected only shows a warning.
                         Clic(formulario.btnEliminarRegistro)
                         Assert.Equal("SELECCIÓN NECESARIA", dialogos.Ultimo)

                         ' Row 0 is the "06" process, which started two days ago, so deletion is
                         ' refused.
                         ClicFila(formulario.dgvRegistros, 0)
                         Clic(formulario.btnEliminarRegistro)
                         Assert.Equal("ELIMINACIÓN RESTRINGIDA", dialogos.Ultimo)

                         ' Row 1 is the "13" process, starting in five days. It asks for
                         ' confirmation first and is then deleted.
                         ClicFila(formulario.dgvRegistros, 1)
                         Clic(formulario.btnEliminarRegistro)
                         ' Skip(2) drops the two earlier warnings, leaving the confirmation and
                         ' the result.
                         Assert.Equal({"ELIMINAR DE PROCESO", "PROCESO ELIMINADO"}, dialogos.Titulos.Skip(2))
                     End Using
                 End Sub)
        ' Single fails unless exactly one process remains, and it must be the one that had already
        ' started.
        Assert.Equal("06", Consultar("SELECT id_proceso FROM CalendarioProcesos").Rows.Cast(Of DataRow)().Single()(0))
    End Sub

    <Fact>
    Public Sub Nuevo_VuelveALaSeleccionDesdeCadaPantalla()
        InsertarCiclosDeProcesos()
        EnHiloUI(Sub()
                     Using ventana = AbrirProcesos()
                         ' The first pass starts from the processes screen AbrirProcesos already
                         ' opened. The second goes through the cycles screen.
                         For Each opcion In {ventana.rbProceso, ventana.rbCiclo}
                             opcion.Checked = True
                             Application.DoEvents()
                             Assert.True(ventana.TabDatos.Visible)
                             ventana.tsm_nuevo.PerformClick()
                             Application.DoEvents()
                             Assert.True(ventana.tlpAccion.Visible)
                             ' After "Nuevo", the tabs are hidden and both options are cleared, so
                             ' the next choice starts from scratch.
                             Assert.False(ventana.TabDatos.Visible OrElse ventana.rbProceso.Checked OrElse ventana.rbCiclo.Checked)
                         Next
                     End Using
                 End Sub)
    End Sub

    Private Shared Sub ElegirPreinscripcion(formulario As FormularioProcesoControl)
        ' This pair is the normal preinscription, stored as process "02".
        Elegir(formulario.ProcesosControl.cboProceso, "Pre inscripciones")
        Elegir(formulario.ProcesosControl.cboTipo, "Normales")
    End Sub

    <Fact>
    Public Sub RequisitosDePreinscripcion_ClavesDeExcelTutoriaYRestauracion()
        InsertarCiclosDeProcesos()
        EnHiloUI(Sub()
                     ' The workbook has a "clave unica" header and keys A001 and B002. These are
                     ' the keys later found in RequisitosAlumnos after the "Seleccionar archivo
                     ' Excel" dialog.
                     Using ventana = AbrirProcesos(), dialogos As New Dialogos With {.Archivo = ExcelPrueba.Crear("clave unica", "A001", "B002")}
                         Dim formulario = ventana.FormularioProcesoControl1
                         ElegirPreinscripcion(formulario)
                         Dim requisitos = formulario.RequisitosControl
                         Assert.True(requisitos.Visible)
                         ' For preinscriptions, the data panel carries this title.
                         Assert.Equal("Datos que serán enviados al alumno", formulario.DatosEnviarControl.panelControl.lbTitulo.Text)

                         ' Saving before the requirements are confirmed is refused.
                         Clic(formulario.btnAceptar)
                         Assert.Equal("REQUISITOS NO CONFIRMADOS", dialogos.Ultimo)

                         requisitos.chbAdeudosV.Checked = True
                         ' btnEditar toggles the requirements between editing (caption "Guardar")
                         ' and confirmed (caption "Editar").
                         Clic(requisitos.btnEditar)
                         Assert.Equal("Guardar", requisitos.btnEditar.Text)
                         requisitos.tbxAdeudosV.Text = "Adeudo de biblioteca"
                         Clic(requisitos.btnAdeudos)
                         Assert.Equal("Seleccionar archivo Excel", dialogos.Ultimo)

                         requisitos.chbVerTut.Checked = True
                         ' Initial generation 2040 is later than the limit generation, so
                         ' confirming is refused with the first message.
                         requisitos.dtpGeneracionI.Value = #1/1/2040#
                         Clic(requisitos.btnEditar)
                         Assert.Equal("La generación inicial no puede ser menor que la generación límite.", dialogos.Textos.Last())
                         requisitos.dtpGeneracionI.Value = #1/1/2020#
                         ' Generations 2020 to 2035 reach beyond the 2031-2032 cycle year, so
                         ' confirming is refused again.
                         requisitos.dtpGeneracionf.Value = #1/1/2035#
                         Clic(requisitos.btnEditar)
                         Assert.StartsWith("El rango  generaciones no puede ser mayor que el año del ciclo escolar: 2031-2032 - S1", dialogos.Textos.Last())
                         ' Generations 2020 to 2024 pass both checks, and the caption returns to
                         ' "Editar".
                         requisitos.dtpGeneracionf.Value = #1/1/2024#
                         Clic(requisitos.btnEditar)
                         Assert.Equal("Editar", requisitos.btnEditar.Text)

                         formulario.FechasControl.mcInicio.SetDate(Today.AddDays(1))
                         formulario.FechasControl.mcFinal.SetDate(Today.AddDays(4))
                         Clic(formulario.btnAceptar)
                         Assert.Equal("PROCESO REGISTRADO", dialogos.Ultimo)
                         ' The two keys from the workbook are stored flagged for varied debts, in
                         ' key order.
                         Assert.Equal({"A001", "B002"}, Consultar("SELECT clave_unica FROM RequisitosAlumnos WHERE adeudos_varios ORDER BY 1").Rows.Cast(Of DataRow)().Select(Function(r) r(0)))

                         ' Otra preinscripción sin archivo de claves no usa las de la anterior.
                         Elegir(formulario.ProcesosControl.cboDetalleMeses, "2031-2032/S1")
                         ' This is a second preinscription of another type, for the same cycle,
                         ' with a debt description but no key file chosen.
                         Elegir(formulario.ProcesosControl.cboProceso, "Pre inscripciones")
                         Elegir(formulario.ProcesosControl.cboTipo, "Solicitudes extemporáneas")
                         requisitos.chbAdeudosV.Checked = True
                         requisitos.tbxAdeudosV.Text = "Otro adeudo"
                         Clic(requisitos.btnEditar)
                         formulario.FechasControl.mcInicio.SetDate(Today.AddDays(6))
                         formulario.FechasControl.mcFinal.SetDate(Today.AddDays(8))
                         Clic(formulario.btnAceptar)
                         Assert.Equal("PROCESO REGISTRADO", dialogos.Ultimo)
                         ' The query covers the whole table, not just this process. After this
                         ' save, no row carries the varied-debts flag.
                         Assert.Empty(Consultar("SELECT clave_unica FROM RequisitosAlumnos WHERE adeudos_varios").Rows)

                         ' La primera, cargada de nuevo, muestra sus generaciones de tutoría.
                         Elegir(formulario.ProcesosControl.cboDetalleMeses, "2031-2032/S1")
                         ' Row 0 is expected to be the first preinscription. Its saved generation
                         ' range 2020 to 2024 comes back into the pickers.
                         ClicFila(formulario.dgvRegistros, 0)
                         Assert.Equal(2020, requisitos.dtpGeneracionI.Value.Year)
                         Assert.Equal(2024, requisitos.dtpGeneracionf.Value.Year)
                     End Using
                 End Sub)
        ' Ordering by start date puts the first preinscription (today+1) ahead of the second
        ' (today+6).
        Dim registro = Consultar("SELECT * FROM CalendarioProcesos ORDER BY fecha_inicial").Rows(0)
        Assert.Equal("Adeudo de biblioteca", registro("descripcion_adeudos_varios"))
        Assert.True(CBool(registro("adeudos_varios")) AndAlso CBool(registro("verifica_tutoria")))
        ' 2020S is a Short literal, compared as the stored start generation, the year taken from
        ' the 1/1/2020 picker value.
        Assert.Equal(2020S, registro("generacion_inicio"))
    End Sub

    <Fact>
    Public Sub PanelesPlegables_LaFlechaDespliegaUnoYPliegaLosDemas()
        InsertarCiclosDeProcesos()
        EnHiloUI(Sub()
                     Using ventana = AbrirProcesos()
                         Dim formulario = ventana.FormularioProcesoControl1
                         ElegirPreinscripcion(formulario)
                         Dim fechas = formulario.FechasControl, requisitos = formulario.RequisitosControl
                         ' On a preinscription, the dates panel starts expanded and the other two
                         ' start collapsed.
                         Assert.True(fechas.PanelControl.Expandido)
                         Assert.False(requisitos.panelControl.Expandido OrElse formulario.DatosEnviarControl.panelControl.Expandido)

                         ' Expanding one panel collapses the others. The expanded one takes
                         ' AlturaOriginal, the collapsed ones AlturaMinima, converted with CInt to
                         ' compare with Height.
                         Clic(requisitos.panelControl.btnMostrar)
                         Assert.True(requisitos.panelControl.Expandido)
                         Assert.False(fechas.PanelControl.Expandido OrElse formulario.DatosEnviarControl.panelControl.Expandido)
                         Assert.Equal(CInt(requisitos.panelControl.AlturaOriginal), requisitos.Height)
                         Assert.Equal(CInt(fechas.PanelControl.AlturaMinima), fechas.Height)
                         Assert.NotNull(requisitos.panelControl.btnMostrar.Image)

                         ' Fechas, plegada mientras los requisitos estaban desplegados, vuelve a mostrar su contenido.
                         Clic(fechas.PanelControl.btnMostrar)
                         Assert.Empty(SinMostrar(fechas))
                         Assert.False(requisitos.panelControl.Expandido)
                         Assert.Equal(CInt(requisitos.panelControl.AlturaMinima), requisitos.Height)
                         ' A second click on the same arrow collapses the panel it had expanded.
                         Clic(fechas.PanelControl.btnMostrar)
                         Assert.False(fechas.PanelControl.Expandido)

                         ' Rehecho plegado: un solo encabezado, con su título, y la flecha lo despliega.
                         fechas.PanelControl.ReinitializeComponents()
                         ' After rebuilding, the panel holds only its header.
                         Assert.Equal(1, fechas.PanelControl.Controls.Count)
                         Assert.Equal("Fechas", fechas.PanelControl.lbTitulo.Text)
                         ' The rebuilt header's arrow still expands the panel.
                         Clic(fechas.PanelControl.btnMostrar)
                         Assert.True(fechas.PanelControl.Expandido)
                     End Using
                 End Sub)
    End Sub
End Class
