Imports Calcular_Ciclo_Periodo
Imports ID = Calendario_Procesos.EnumsGlobales.ID_PROCESOS
Imports TIPO = Calendario_Procesos.EnumsGlobales.ID_TIPOS_PROCESOS

''' <summary>
''' Los códigos de retorno de los procedimientos, por ConsultasSQL y los sustitutos, contra la base de pruebas.
''' </summary>
Public Class PruebasConsultasSQL

    ''' <summary>
    ''' Paired with the cycle the constructor inserts, 2031-2032 S1; the calls under test find that
    ''' row through this value.
    ''' </summary>
    Private ReadOnly _ciclo As New CicloEscolar(2031, "S1")

    Public Sub New()
        BaseDatos.Preparar()
        ' The semester runs from 20 days ago to 150 days ahead, so calendars at day offsets such
        ' as 1 to 25 fall inside it.
        InsertarCiclo("2031-2032", "S1", Today.AddDays(-20), Today.AddDays(150))
    End Sub

    Private Shared Function Calendario(inicio As Integer, fin As Integer) As Calendario
        ' Process and type never change, only the day offsets from today, so any two overlapping
        ' calls conflict.
        Return New Calendario(New Proceso(ID.SERVICIO_SOCIAL, TIPO.SERVICIO_SOCIAL_SOLICITUD_PLAZA), "Instrucciones",
                              New RangoFechas(Today.AddDays(inicio), Today.AddDays(fin)))
    End Function

    <Fact>
    Public Sub CalendarioDeProcesos_InsertaModificaYEliminaConSusCodigos()
        Assert.Equal(1, ConsultasSQL.InsertaCalendarioProcesos(Calendario(1, 5), EnumsGlobales.EDO_SISTEMA.NUEVO, _ciclo).Rows(0)(0))
        ' Days 4–9 overlap the stored 1–5 of the same process, so instead of a bare code the row
        ' reports resultado 0 with the clashing record's start date and name.
        Dim conflicto = ConsultasSQL.InsertaCalendarioProcesos(Calendario(4, 9), EnumsGlobales.EDO_SISTEMA.NUEVO, _ciclo).Rows(0)
        Assert.Equal(0, conflicto("resultado"))
        Assert.Equal(Today.AddDays(1), conflicto("fecha_inicial"))
        Assert.Equal("Servicio social - Servicio social solicitud de plaza", conflicto("proceso"))
        ' Cycle 2040 S1 was never inserted, and that yields -1.
        Assert.Equal(-1, ConsultasSQL.InsertaCalendarioProcesos(Calendario(20, 25), EnumsGlobales.EDO_SISTEMA.NUEVO, New CicloEscolar(2040, "S1")).Rows(0)(0))

        Dim registrado = Calendario(1, 8)
        ' Id 1 is the first insert, as RESTART IDENTITY in Preparar ensures; id 2 matches no
        ' stored calendar here, so both modify and delete report 0.
        registrado.id = 1
        Assert.Equal(1S, ConsultasSQL.ModificaCalendarioProcesos(registrado, _ciclo))
        Assert.Equal(Today.AddDays(8), Consultar("SELECT fecha_final FROM CalendarioProcesos").Rows(0)(0))
        registrado.id = 2
        Assert.Equal(0S, ConsultasSQL.ModificaCalendarioProcesos(registrado, _ciclo))
        Assert.Equal(0S, ConsultasSQL.EliminarCalendarioProcesos(registrado, _ciclo))
        registrado.id = 1
        Assert.Equal(1S, ConsultasSQL.EliminarCalendarioProcesos(registrado, _ciclo))
    End Sub

    <Fact>
    Public Sub CiclosEscolares_InsertaUnaVezYModificaSoloLoQueExiste()
        Dim fechas As New FechasCiclo(New CicloEscolarNuevo(2032D, "VE", EnumsGlobales.MODALIDAD.SEMESTRAL)) With {.Lema = "Lema"}
        ' The first insert returns 2 and repeating it returns 0; the columns checked below are
        ' left NULL.
        Assert.Equal(2S, ConsultasSQL.InsertaCicloEscolar(fechas))
        Assert.Equal(0S, ConsultasSQL.InsertaCicloEscolar(fechas))
        Dim guardado = Consultar("SELECT * FROM CiclosEscolares WHERE periodo = 'VE'").Rows(0)
        Assert.True(IsDBNull(guardado("inicio_periodo_vacacional_fin_cursos")) AndAlso IsDBNull(guardado("vigenciacorta_inicio_hoja_actividades")))

        ' Modifying returns 2 for the stored cycle and 0 once the period no longer matches a
        ' stored row.
        Assert.Equal(2S, CShort(ConsultasSQL.ModificaCicloEscolar(fechas)))
        fechas.CicloEscolar.Periodo = "IV"
        Assert.Equal(0S, CShort(ConsultasSQL.ModificaCicloEscolar(fechas)))
    End Sub

    <Fact>
    Public Sub ConsultasDeCatalogos_DevuelvenLoQueLeenSusLlamadores()
        ' '015' is the value Preparar restores before each test.
        Assert.Equal("015", ConsultasSQL.ConsultaFacultad())
        Assert.Equal({"1", "2"}, ConsultasSQL.ObtenerTipoModalidadInscripcion().Rows.Cast(Of DataRow)().Select(Function(r) r("id").ToString()))
        Assert.Equal({"12", "31"}, ConsultasSQL.ObtenerTiposProcesos(ID.SERVICIO_SOCIAL).Rows.Cast(Of DataRow)().Select(Function(r) r("id").ToString()).OrderBy(Function(v) v))
        Assert.DoesNotContain("12", ConsultasSQL.ObtenerProcesos().Rows.Cast(Of DataRow)().Select(Function(r) r("id").ToString()))
        Assert.Equal("2031-2032/S1", ConsultasSQL.ObtenerDetalleMeses().Rows(0)("ciclo"))
        Dim rangos = ConsultasSQL.ObtenerRangoInsercion(_ciclo)
        Assert.Equal({0, 1}, rangos.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("tipo_inicio_semestre"))).OrderBy(Function(v) v))
        Assert.True(ConsultasSQL.RestaurarRequisitosAlumnos(New Requisitos))
    End Sub

    <Fact>
    Public Sub BaseDeDatosCaida_ElLlamadorRecibeSuValorDeFalla()
        ' Conexion is shared by every test; Finally restores it even when an assertion fails.
        Dim cadena = ConsultasSQL.Conexion
        Try
            ConsultasSQL.Conexion = cadena.Replace("calendario_pruebas", "no_existe")
            ' With the database unreachable, each method gives its own failure value instead of
            ' throwing: Nothing, -1, False and an empty string.
            Assert.Null(ConsultasSQL.ObtenerProcesos())
            Assert.Equal(-1S, ConsultasSQL.InsertaCicloEscolar(New FechasCiclo(New CicloEscolarNuevo("2032-2033", "S1"))))
            Assert.False(ConsultasSQL.RestaurarRequisitosAlumnos(New Requisitos))
            Assert.Equal(String.Empty, ConsultasSQL.ConsultaFacultad())
        Finally
            ConsultasSQL.Conexion = cadena
        End Try
    End Sub
End Class
