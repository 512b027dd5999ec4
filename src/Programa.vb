''' <summary>
''' Inicio del programa: el primer argumento es la cadena de conexión.
''' </summary>
Public Module Programa
    <STAThread>
    Public Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        Application.Run(New FCalendarioProcesos(args(0)))
    End Sub
End Module
