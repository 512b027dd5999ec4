''' <summary>
''' Un registro del calendario de procesos: el proceso, sus fechas, instrucciones y requisitos.
''' </summary>
Public Class Calendario
    Public Property id As Long
    Public Property Proceso As Proceso
    Public Property Requisitos As Requisitos
    Public Property Instrucciones As String
    Public Property RangoFechas As RangoFechas

    Public Sub New()
        ' A blank record gets a Proceso with id 0 and DESCONOCIDO process and type.
        Me.New(New Proceso)
    End Sub

    Public Sub New(ByVal proceso As Proceso)
        ' Then id 0, empty Requisitos and instructions, and a RangoFechas starting and ending
        ' today.
        Me.New(0, proceso, New Requisitos, String.Empty, New RangoFechas)
    End Sub

    Public Sub New(ByVal proceso As Proceso, ByVal instrucciones As String, ByVal rangoFechas As RangoFechas)
        Me.New(0, proceso, New Requisitos, instrucciones, rangoFechas)
    End Sub

    ''' <summary>
    ''' All other constructors end here, the one place setting the five properties.
    ''' </summary>
    Public Sub New(ByVal id As Long, ByVal proceso As Proceso, ByVal requisitos As Requisitos, ByVal instrucciones As String, ByVal rangoFechas As RangoFechas)
        Me.id = id
        Me.Proceso = proceso
        Me.Requisitos = requisitos
        Me.Instrucciones = instrucciones
        Me.RangoFechas = rangoFechas
    End Sub
End Class
