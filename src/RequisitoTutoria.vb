Imports SqlHelper
Public Class RequisitoTutoria
    Public Property Activo As Boolean
    Public Property generacionInicio As Int16
    Public Property generacionFin As Int16
    ''' <summary>
    ''' Without explicit generations, both bounds stay 0; only the three-argument constructor sets a
    ''' range.
    ''' </summary>
    Public Sub New()
        Me.Activo = False
        Me.generacionInicio = 0
        ' Copying the start bound makes the end bound equal to it, so the range here is the single
        ' value 0.
        generacionFin = Me.generacionInicio
    End Sub
    ''' <summary>
    ''' Only the flag comes from the caller; the generation bounds are set exactly as in the
    ''' parameterless constructor.
    ''' </summary>
    Public Sub New(ByVal activo As Boolean)
        Me.Activo = activo
        Me.generacionInicio = 0
        generacionFin = Me.generacionInicio
    End Sub
    ''' <summary>
    ''' Both bounds are stored exactly as passed, and Int16 limits each one to -32768 through 32767.
    ''' </summary>
    Public Sub New(ByVal activo As Boolean, ByVal generacionInicio As Int16, ByVal generacionFin As Int16)
        Me.Activo = activo
        Me.generacionInicio = generacionInicio
        Me.generacionFin = generacionFin
    End Sub
End Class
