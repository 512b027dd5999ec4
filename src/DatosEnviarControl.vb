' Shows editable instructions inside a collapsible panel. On load it sets up the panel, hooks its
' expand event, then fills the control from a new Proceso. Hosts can refill it, read the text
' through ValidarTexto, and learn of expansion through PanelActivado.
Imports System.ComponentModel

Public Class DatosEnviarControl

    Public Event PanelActivado(sender As Object)

    Private ReadOnly TextoSolicitud As String = "Datos que serán enviados al alumno"
    Private ReadOnly TextoNormal As String = "Descripción del proceso"

    Private Sub DatosEnviarControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim proceso As New Proceso
        InicializarPanelControl()
        ' Runs after InicializarPanelControl so the panel is set up before its title and expanded
        ' state change.
        Inicializar(True, proceso)
    End Sub

    Public Sub InicializarPanelControl()
        Me.panelControl.Inicializar(TextoNormal, Me.Height)
        AddHandler Me.panelControl.ExpandiPanel, AddressOf AjustarAltura
    End Sub

    'inicializar el panel : 
    Public Sub Inicializar(ByVal expandido As Boolean, ByVal proceso As Proceso)
        ' The request title is used only when both flags are true.
        If proceso.EsProcesoDePreinscripcion And proceso.EsTipoSolicitud Then
            Me.panelControl.CambiarTitulo(TextoSolicitud)
        Else
            Me.panelControl.CambiarTitulo(TextoNormal)
        End If
        Me.tbxInstrucciones.Text = proceso.InstruccionesDefault()
        Me.panelControl.Expandido = expandido
    End Sub

    Public Sub CargarMensaje(ByVal instrucciones As String)
        Me.tbxInstrucciones.Text = instrucciones
    End Sub

    ''' <summary>
    ''' The caller gets the raw text through the ByRef argument and the validator's result as the
    ''' return value.
    ''' </summary>
    Public Function ValidarTexto(ByRef instrucciones As String) As Object
        instrucciones = tbxInstrucciones.Text
        Return ValidadorTexto.ValidarTexto(instrucciones)
    End Function

    Private Sub AjustarAltura(ByVal sender As Object, e As EventArgs)
        Dim alturaNueva As Single = If(Me.panelControl.Expandido, Me.panelControl.AlturaOriginal, Me.panelControl.AlturaMinima)
        ManejoIntefaz.CambiarAlturaControl(alturaNueva, Me)
        ' Raised only on expanding, not on collapsing.
        If Me.panelControl.Expandido Then RaiseEvent PanelActivado(Me)
    End Sub

End Class
