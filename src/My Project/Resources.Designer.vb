Namespace My.Resources

    ''' <summary>
    ''' Recursos del proyecto (Resources.resx): las flechas de PanelControl.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Calendario_Procesos.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property arrow_up_png() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_up_png"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property arrow_down_png() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("arrow_down_png"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module

End Namespace
