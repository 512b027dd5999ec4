''' <summary>
''' Rango de fechas de un proceso o de un ciclo, con horas para los procesos que las llevan.
''' </summary>
Public Class RangoFechas
    Public Property FechaInicio As Date
    Public Property FechaFin As Date?
    Public Property HoraInicio As Date
    Public Property Horafin As Date

#Region "CONSTRUCTORES"

    ''' <summary>
    ''' Un rango nuevo empieza y termina hoy, con las horas a las 00:00.
    ''' </summary>
    Public Sub New()
        Me.New(Date.Today, Date.Today)
    End Sub

    Public Sub New(ByVal fechaInicio As Date, ByVal fechaFin As Date?)
        Me.FechaInicio = fechaInicio
        Me.FechaFin = fechaFin
        Me.HoraInicio = Date.Today
        Me.Horafin = Date.Today
    End Sub

    ''' <summary>
    ''' Fechas en texto, como las da un DataRow; un texto vacío es una fecha que falta.
    ''' </summary>
    Public Sub New(ByVal fechaInicio As String, ByVal fechaFin As String)
        Me.New(If(String.IsNullOrEmpty(fechaInicio), Date.MinValue, CDate(fechaInicio)),
               If(String.IsNullOrEmpty(fechaFin), CType(Nothing, Date?), CDate(fechaFin)))
    End Sub

    ''' <summary>
    ''' Con las horas guardadas como decimales HH.MM ("14.30" son las 14:30).
    ''' </summary>
    Public Sub New(ByVal fechaInicio As String, ByVal fechaFin As String, ByVal horaInicio As String, ByVal horaFin As String)
        Me.New(fechaInicio, fechaFin)
        If Not String.IsNullOrEmpty(horaInicio) Then Me.HoraInicio = DecimalAHora(CDec(horaInicio))
        If Not String.IsNullOrEmpty(horaFin) Then Me.Horafin = DecimalAHora(CDec(horaFin))
    End Sub

#End Region

#Region "HORAS"

    Public Function HoraInicioaDecimal() As Decimal
        Return HoraADecimal(Me.HoraInicio)
    End Function

    Public Function HoraFinDecimal() As Decimal
        Return HoraADecimal(Me.Horafin)
    End Function

    Private Shared Function HoraADecimal(ByVal hora As Date) As Decimal
        Return hora.Hour + hora.Minute / 100D
    End Function

    Private Shared Function DecimalAHora(ByVal valor As Decimal) As Date
        Dim horas As Integer = CInt(Math.Truncate(valor))
        Return Date.Today.AddHours(horas).AddMinutes(CInt((valor - horas) * 100))
    End Function

#End Region

#Region "CONSULTAS"

    ''' <summary>
    ''' Ambos extremos cuentan; solo se comparan los días, sin la hora.
    ''' </summary>
    Public Function FechaEntreRango(ByVal fecha As Date) As Boolean
        Return Me.FechaFin.HasValue AndAlso Me.FechaInicio.Date <= fecha.Date AndAlso fecha.Date <= Me.FechaFin.Value.Date
    End Function

    Public Function Mes() As Integer
        Return Me.FechaInicio.Month
    End Function

    ''' <summary>
    ''' Solo un proceso que aún no ha comenzado puede eliminarse.
    ''' </summary>
    Public Function ProcesoEliminable() As Boolean
        Return Me.FechaInicio.Date > Date.Today
    End Function

#End Region

End Class
