''' <summary>
''' Las fechas que FormularioCicloControl propone desde RangosFechas.json para cada periodo.
''' </summary>
Public Class PruebasFormularioCiclo

    ''' <summary>
    ''' Runs before every test, so each one starts with empty tables and dependency '015'.
    ''' </summary>
    Public Sub New()
        BaseDatos.Preparar()
    End Sub

    ''' <summary>
    ''' Abre la pantalla de ciclos y elige el periodo de 2025-2026; devuelve el formulario.
    ''' </summary>
    Private Shared Function ElegirPeriodo(ventana As FCalendarioProcesos, periodo As String) As FormularioCicloControl
        ' Checking the cycle option switches the window to the cycle form; DoEvents lets that
        ' switch finish before the form is used.
        ventana.rbCiclo.Checked = True
        Application.DoEvents()
        Dim formulario = ventana.FormularioCicloControl1
        ' Start year 2025 makes the cycle 2025-2026, so the S2 and VE dates fall in 2026.
        formulario.CicloEscolarControl1.nupAnioInicial.Value = 2025
        Elegir(formulario.CicloEscolarControl1.cbPeriodo, periodo)
        Return formulario
    End Function

    <Fact>
    Public Sub FechasCalculadas_PascuaEnesimoLunesYFinDeCursosDeVerano()
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana()
                         Dim formulario = ElegirPeriodo(ventana, "S2")
                         ' Pascua de 2026: 5 de abril; las vacaciones van del lunes santo al sábado siguiente.
                         Assert.Equal(#3/30/2026#, formulario.srcVacacionesAdmin.dtpInicio.Value.Date)
                         ' Easter Sunday, 5 April, minus six days gives Monday 30 March, and plus
                         ' six days gives Saturday 11 April.
                         Assert.Equal(#4/11/2026#, formulario.srcVacacionesAdmin.dtpFin.Value.Date)
                         ' Segundo lunes de febrero.
                         Assert.Equal(#2/9/2026#, formulario.srcCursos.dtpInicio.Value.Date)

                         ' The new action clears the form so that another period can be chosen
                         ' from scratch.
                         ventana.tsm_nuevo.PerformClick()
                         formulario = ElegirPeriodo(ventana, "VE")
                         ' Cuarto lunes de junio, y dos semanas después hasta el viernes.
                         Assert.Equal(#6/22/2026#, formulario.srcCursos.dtpInicio.Value.Date)
                         ' 22 June plus 14 days is Monday 6 July, and the first Friday from there
                         ' is 10 July.
                         Assert.Equal(#7/10/2026#, formulario.srcCursos.dtpFin.Value.Date)
                         formulario.srcCursos.dtpInicio.Value = #6/24/2026#
                         ' Starting on Wednesday 24 June keeps the end: 24 June plus 14 days is 8
                         ' July, and the first Friday from there is still 10 July.
                         Assert.Equal(#7/10/2026#, formulario.srcCursos.dtpFin.Value.Date)
                         formulario.srcCursos.dtpInicio.Value = #6/27/2026#
                         ' Starting on Saturday 27 June, plus 14 days is 11 July, so the end moves
                         ' to Friday 17 July.
                         Assert.Equal(#7/17/2026#, formulario.srcCursos.dtpFin.Value.Date)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub FacultadesConCorrimiento_CursosDelS2UnaSemanaDespues()
        ' Changed before the window opens; Preparar puts '015' back for the next test.
        Consultar("UPDATE Facultad SET id_dependencia = '020'")
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana()
                         Dim formulario = ElegirPeriodo(ventana, "S2")
                         ' With this dependency the S2 courses start on 16 February, a week after
                         ' the 9 February of the default case, while the semester starts on 1
                         ' February and the modality panel is hidden.
                         Assert.Equal(#2/16/2026#, formulario.srcCursos.dtpInicio.Value.Date)
                         Assert.Equal(#2/1/2026#, formulario.srcSemestre.dtpInicio.Value.Date)
                         Assert.False(formulario.tlpModalidad.Visible)
                     End Using
                 End Sub)
    End Sub

    <Fact>
    Public Sub CadaPeriodo_ProponeFechasDentroDeSusLimitesYSeRegistra()
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana(), dialogos As New Dialogos
                         ' All eight periods go through one window, and each one is registered
                         ' before the next is chosen.
                         For Each periodo In {"AN", "C1", "C2", "C3", "S1", "S2", "VE", "IV"}
                             Dim formulario = ElegirPeriodo(ventana, periodo)
                             For Each selector In {formulario.srcSemestre, formulario.srcCursos, formulario.srcVigencias, formulario.srcVacacionesAdmin, formulario.srcVacacionesAlum}
                                 If selector.Visible Then
                                     ' Only visible selectors are checked against their pickers'
                                     ' limits and order; the failure message names the period and
                                     ' the selector's title.
                                     Assert.InRange(selector.dtpInicio.Value, selector.dtpInicio.MinDate, selector.dtpInicio.MaxDate)
                                     Assert.InRange(selector.dtpFin.Value, selector.dtpFin.MinDate, selector.dtpFin.MaxDate)
                                     Assert.True(selector.dtpInicio.Value <= selector.dtpFin.Value, $"{periodo}: {selector.lbTitulo.Text}")
                                 End If
                                 ' Both pickers of every selector, visible or not, are checked
                                 ' before accepting.
                                 selector.dtpInicio.Checked = True
                                 selector.dtpFin.Checked = True
                             Next
                             Clic(formulario.btnAceptar)
                             ' Putting the period on both sides makes a failure show which period
                             ' didn't register.
                             Assert.Equal(periodo & " CICLO REGISTRADO", periodo & " " & dialogos.Ultimo)
                             ventana.tsm_nuevo.PerformClick()
                         Next
                     End Using
                 End Sub)
        ' Counted after the UI thread has finished: one row per period.
        Assert.Equal(8, Consultar("SELECT * FROM CiclosEscolares").Rows.Count)
    End Sub

    <Fact>
    Public Sub CicloGuardadoFueraDeLosLimites_NoSeActualiza()
        ' A stored S1 of the current year, from 30 days ago to 60 days ahead.
        InsertarCiclo($"{Today.Year}-{Today.Year + 1}", "S1", Today.AddDays(-30), Today.AddDays(60), "Lema")
        EnHiloUI(Sub()
                     Using ventana = AbrirVentana(), dialogos As New Dialogos
                         ventana.rbCiclo.Checked = True
                         Application.DoEvents()
                         ' Clicking the first row loads the stored cycle for editing; accepting it
                         ' unchanged ends in a notice whose title ends in INVÁLIDA.
                         ClicFila(ventana.FormularioCicloControl1.dgvRegistros, 0)
                         Clic(ventana.FormularioCicloControl1.btnAceptar)
                         Assert.EndsWith("INVÁLIDA", dialogos.Ultimo)
                     End Using
                 End Sub)
        ' The stored end is still 60 days ahead, so nothing was written.
        Assert.Equal(Today.AddDays(60), Consultar("SELECT fin_semestre FROM CiclosEscolares").Rows(0)(0))
    End Sub
End Class
