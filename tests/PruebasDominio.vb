Imports ID = Calendario_Procesos.EnumsGlobales.ID_PROCESOS
Imports TIPO = Calendario_Procesos.EnumsGlobales.ID_TIPOS_PROCESOS

''' <summary>
''' Reglas de las clases del dominio: RangoFechas, Proceso, CicloEscolarNuevo y LectorExcel.
''' </summary>
Public Class PruebasDominio

    <Fact>
    Public Sub RangoFechas_TextosHorasDecimalesYRangoInclusivo()
        ' Dates come as text, and hours come as decimal text whose fraction is the minutes: 14.3
        ' reads as 14:30 and 9.05 as 9:05.
        Dim rango As New RangoFechas(#3/1/2027#.ToString(), #3/10/2027#.ToString(), (14.3D).ToString(), "9.05")
        Assert.Equal(New TimeSpan(14, 30, 0), rango.HoraInicio.TimeOfDay)
        Assert.Equal(14.3D, rango.HoraInicioaDecimal())
        Assert.Equal(9.05D, rango.HoraFinDecimal())
        ' Inclusive at both ends, and the last day counts as a whole, up to 11 PM in this check.
        Assert.True(rango.FechaEntreRango(#3/1/2027#) AndAlso rango.FechaEntreRango(#3/10/2027 11:00 PM#))
        Assert.False(rango.FechaEntreRango(#2/28/2027#) OrElse rango.FechaEntreRango(#3/11/2027#))

        Dim sinFin As New RangoFechas(#3/1/2027#.ToString(), "")
        ' An empty end leaves FechaFin without a value, and such a range contains no date, not
        ' even its start.
        Assert.False(sinFin.FechaFin.HasValue OrElse sinFin.FechaEntreRango(#3/1/2027#))

        ' Only a range that starts after today can be deleted; a range starting today cannot.
        Assert.True(New RangoFechas(Today.AddDays(1), Today.AddDays(2)).ProcesoEliminable())
        Assert.False(New RangoFechas(Today, Today.AddDays(2)).ProcesoEliminable())
    End Sub

    <Fact>
    Public Sub Proceso_ClasificacionesYTextos()
        Dim preinscripcion As New Proceso(ID.PRE_INSCRIPCIONESS, TIPO.NORMALES)
        ' ToString gives the process id padded to two digits, while TipoToString gives the type id
        ' without padding.
        Assert.Equal("02", preinscripcion.ToString())
        Assert.Equal("5", preinscripcion.TipoToString())
        Assert.Equal("Pre inscripciones - Normales", preinscripcion.Nombre())
        Assert.True(preinscripcion.EsProcesoDePreinscripcion() AndAlso preinscripcion.EsTipoSolicitud())
        Assert.False(New Proceso(ID.TITULOS, TIPO.SOLICITUDES_EXAMENES).EsTipoSolicitud())

        Assert.True(New Proceso(ID.INSCRIPCIONESS, TIPO.ALTAS_BAJAS_DUI).ConHoras())
        Assert.False(New Proceso(ID.INSCRIPCIONESS, TIPO.NORMALES).ConHoras())
        Assert.True(New Proceso(ID.CAPTURA_CALIF_FINALES, TIPO.ORDINARIO).EsProcesoExamenFinal())
        Assert.False(New Proceso(ID.CAPTURA_CALIF_FINALES, TIPO.ORDINARIO).EsProcesoExamenParcial())

        Dim seleccion As New Proceso
        Assert.Equal(EnumsGlobales.MODOPANTALLA.DESCONOCIDO, seleccion.ModoPantalla())
        Assert.False(seleccion.EsProcesoValidoFormulario() OrElse seleccion.EsTipoValido())
        Dim cambios = 0
        ' Each of the three calls below changes the mode, so the event fires three times.
        AddHandler seleccion.ModoPantallaCambiado, Sub() cambios += 1
        seleccion.CargarProceso(ID.INSERTAR_CICLOS_ESC, Nothing)
        Assert.Equal(EnumsGlobales.MODOPANTALLA.CICLOS, seleccion.ModoPantalla())
        seleccion.CargarProceso(ID.POR_ASIGNAR, Nothing)
        Assert.Equal(EnumsGlobales.MODOPANTALLA.PROCESO, seleccion.ModoPantalla())
        seleccion.InicializarSeleccion()
        Assert.Equal(EnumsGlobales.MODOPANTALLA.DESCONOCIDO, seleccion.ModoPantalla())
        Assert.Equal(3, cambios)
    End Sub

    <Fact>
    Public Sub CicloEscolarNuevo_ModalidadPorPeriodoYCicloAnterior()
        ' The period is matched without regard to case.
        Assert.Equal(EnumsGlobales.MODALIDAD.SEMESTRAL, New CicloEscolarNuevo("2026-2027", "ve").Modalidad)
        Assert.Equal(EnumsGlobales.MODALIDAD.CUATRIMESTRAL, New CicloEscolarNuevo("2026-2027", "C3").Modalidad)
        Assert.Equal(EnumsGlobales.MODALIDAD.ANUAL, New CicloEscolarNuevo("2026-2027", "AN").Modalidad)
        ' Assert.Throws needs the exact type, so an unknown period raises a plain Exception.
        Assert.Throws(Of Exception)(Function() New CicloEscolarNuevo("2026-2027", "X1"))

        Dim s1 As New CicloEscolarNuevo("2026-2027", "S1")
        ' Only the immediately preceding cycle counts: S2 of 2025-2026 precedes S1 of 2026-2027,
        ' while S2 of 2024-2025 does not.
        Assert.True(New CicloEscolarNuevo("2025-2026", "S2").EsCicloAnteriorA(s1))
        Assert.False(New CicloEscolarNuevo("2024-2025", "S2").EsCicloAnteriorA(s1))
        Assert.Equal("2026-2027 - S1", s1.ToString())
    End Sub

    <Fact>
    Public Sub LectorExcel_ClavesBajoElEncabezadoYAvisoConOtroEncabezado()
        ' Neither the header row nor the blank cell is returned, only the codes under the heading.
        Assert.Equal({"A001", "B002"}, LectorExcel.LeerClavesDesdeExcel(ExcelPrueba.Crear("Clave Unica", "A001", " ", "B002")))
        ' Runs on the STA thread because a different heading shows a notice, which Dialogos closes
        ' and records.
        EnHiloUI(Sub()
                     Using dialogos As New Dialogos
                         Assert.Empty(LectorExcel.LeerClavesDesdeExcel(ExcelPrueba.Crear("nombre", "Ana")))
                         Assert.Equal("ARCHIVO INVÁLIDO", dialogos.Ultimo)
                     End Using
                 End Sub)
    End Sub
End Class
