''' <summary>
''' A collapsible panel header whose button flips Expandido; the setter acts only on a real change,
''' swapping the arrow image and raising ExpandiPanel, and the control resizes nothing itself. The
''' header height measured at load becomes AlturaMinima, and the height given to Inicializar becomes
''' AlturaOriginal. ReinitializeComponents rebuilds the designer controls, then restores the title
''' and arrow.
''' </summary>
Public Class PanelControl

    Private Sub PanelControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Measured only at load, so AlturaMinima reads zero before the control has loaded.
        _alturaMinima = tlpEncabezado.Height
    End Sub

    Public Sub Inicializar(nombrePanel As String, alturaOriginal As Single)
        CambiarTitulo(nombrePanel)
        _alturaOriginal = alturaOriginal
    End Sub

    Public Sub CambiarTitulo(nombrePanel As String)
        lbTitulo.Text = nombrePanel
    End Sub

    Private Sub BtnMostrar_Click(sender As Object, e As EventArgs) Handles btnMostrar.Click
        ' Going through the property updates the arrow and raises the event; from the default
        ' True, the first click collapses.
        Expandido = Not Expandido
    End Sub

    Private Sub CambiarEstado()
        If Expandido = True Then
            btnMostrar.Image = My.Resources.arrow_up_png
        Else
            btnMostrar.Image = My.Resources.arrow_down_png
        End If
        RaiseEvent ExpandiPanel(Me, EventArgs.Empty)
    End Sub

    Public Event ExpandiPanel As EventHandler

    Private _expandido As Boolean = True
    Public Property Expandido As Boolean
        Get
            Return _expandido
        End Get
        Set(ByVal value As Boolean)
            ' Assigning the current value does nothing and raises no event.
            If value <> _expandido Then
                _expandido = value

                CambiarEstado()
            End If
        End Set
    End Property

    Private _alturaMinima As Single
    Public ReadOnly Property AlturaMinima As Single
        Get
            Return _alturaMinima
        End Get
    End Property

    Private _alturaOriginal As Single
    Public Property AlturaOriginal As Single
        Get
            Return _alturaOriginal
        End Get
        Set(ByVal value As Single)
            _alturaOriginal = value
        End Set
    End Property

    ''' <summary>
    ''' The old header goes before the new one is built; the title and the arrow keep the panel's
    ''' state.
    ''' </summary>
    Public Sub ReinitializeComponents()
        Dim titulo As String = lbTitulo.Text
        tlpEncabezado.Dispose()
        InitializeComponent()
        CambiarTitulo(titulo)
        ' Only the collapsed arrow is reapplied; when expanded, the image the new components start
        ' with is kept.
        If Not Expandido Then btnMostrar.Image = My.Resources.arrow_down_png
    End Sub
End Class
