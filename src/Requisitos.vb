''' <summary>
''' Groups the enrollment requirement flags, two RequisitoVario entries, a RequisitoTutoria and an
''' Int16 inscription mode. The parameterless constructor turns every flag off, sets the mode to 0
''' and creates fresh sub-objects. The two full constructors differ only in their last two
''' parameters. One takes a Boolean tutoring flag, builds a RequisitoTutoria from it and stores the
''' numeric mode unchanged. The other takes a ready RequisitoTutoria and turns a Boolean mode into 3
''' or 0.
''' </summary>
Public Class Requisitos
    Public Property ActualizaFotografia As Boolean
    Public Property PagoInscripcion As Boolean
    Public Property SeguroFacultativo As Boolean
    Public Property EvaluacionDocente As Boolean
    Public Property AccesoCorreoJALVIVIO As Boolean
    Public Property AdeudosVarios As RequisitoVario
    Public Property ProcesosVarios As RequisitoVario
#Disable Warning IDE1006 ' Estilos de nombres: las propiedades deben tener la primera letra en mayúsculas (empezar con una letra mayúscula).
    Public Property VerificacionTutoria As RequisitoTutoria
#Enable Warning IDE1006 ' Estilos de nombres: las propiedades deben tener la primera letra en mayúsculas (empezar con una letra mayúscula).
    Public Property ModalidadInscripciones As Int16
    Public Sub New()
        Me.ActualizaFotografia = False
        Me.PagoInscripcion = False
        Me.SeguroFacultativo = False
        Me.EvaluacionDocente = False
        Me.AccesoCorreoJALVIVIO = False
        ' Each instance gets its own RequisitoVario objects, so these members start non-null with
        ' empty key lists.
        Me.AdeudosVarios = New RequisitoVario()
        Me.ProcesosVarios = New RequisitoVario()
        Me.VerificacionTutoria = New RequisitoTutoria()
        Me.ModalidadInscripciones = 0
    End Sub
    ''' <summary>
    ''' The parameter order differs from the property order. Callers must pass evaluacionDocente
    ''' first and actualizaFotografia seventh.
    ''' </summary>
    Public Sub New(ByVal evaluacionDocente As Boolean, ByVal seguroFacultativo As Boolean, ByVal pagoInscripcion As Boolean, ByVal accesoCorreoJALVIVIO As Boolean, ByVal adeudosVarios As RequisitoVario, ByVal procesosVarios As RequisitoVario, ByVal actualizaFotografia As Boolean, ByVal verificacionTutoria As Boolean, ByVal modalidadInscripciones As Int16)
        Me.ActualizaFotografia = actualizaFotografia
        Me.PagoInscripcion = pagoInscripcion
        Me.SeguroFacultativo = seguroFacultativo
        Me.EvaluacionDocente = evaluacionDocente
        Me.AccesoCorreoJALVIVIO = accesoCorreoJALVIVIO
        ' Both RequisitoVario references are stored as passed, and Nothing is kept.
        Me.AdeudosVarios = adeudosVarios
        Me.ProcesosVarios = procesosVarios
        Me.VerificacionTutoria = New RequisitoTutoria(verificacionTutoria)
        Me.ModalidadInscripciones = modalidadInscripciones
    End Sub
    Public Sub New(ByVal evaluacionDocente As Boolean, ByVal seguroFacultativo As Boolean, ByVal pagoInscripcion As Boolean, ByVal accesoCorreoJALVIVIO As Boolean, ByVal adeudosVarios As RequisitoVario, ByVal procesosVarios As RequisitoVario, ByVal actualizaFotografia As Boolean, ByVal verificacionTutoria As RequisitoTutoria, ByVal modalidadInscripciones As Boolean)
        Me.ActualizaFotografia = actualizaFotografia
        Me.PagoInscripcion = pagoInscripcion
        Me.SeguroFacultativo = seguroFacultativo
        Me.EvaluacionDocente = evaluacionDocente
        Me.AccesoCorreoJALVIVIO = accesoCorreoJALVIVIO
        Me.AdeudosVarios = adeudosVarios
        Me.ProcesosVarios = procesosVarios
        Me.VerificacionTutoria = verificacionTutoria
        ' True stores mode 3 and False stores 0. No other mode value can be set through this
        ' overload.
        Me.ModalidadInscripciones = If(modalidadInscripciones, 3, 0)
    End Sub

End Class
