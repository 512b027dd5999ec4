' Represents a school cycle as a start year, an end year and an upper-cased period code, plus a
' modality that is either passed in or derived from the period. The year-based constructor sets
' the end year to one above the start year. The string constructor parses "start-end" text through
' the Ciclo setter and then classifies Periodo with the Es* predicates. Comparison methods match
' on the formatted Ciclo text and on Periodo, so period codes must be upper case on both sides.
Imports SqlHelper

Public Class CicloEscolarNuevo
    Public Property AnioInicio As Int16
    Public Property AnioFin As Int16
    Public Property Periodo As String
    Private Property _modalidad As EnumsGlobales.MODALIDAD
    Public Sub New(ByVal anioInicial As Decimal, ByVal periodo As String, ByVal modalidad As EnumsGlobales.MODALIDAD)
        AnioInicio = CShort(anioInicial)
        ' Example: 2023 gives AnioInicio 2023 and AnioFin 2024. CShort rounds any fractional
        ' decimal before storing it.
        AnioFin = CShort(anioInicial + 1)
        Me.Periodo = periodo.ToUpper
        Me._modalidad = modalidad
    End Sub
    Public Sub New(ByVal ciclo As String, ByVal periodo As String)
        Me.Ciclo = ciclo
        Me.Periodo = periodo.ToUpper
        ' This call must come after Periodo is set, because the predicates read it. A code that no
        ' group lists, such as "X9", throws.
        AsignarModalidad()
    End Sub
    Public Sub New(ByVal cicloCopiar As CicloEscolarNuevo)
        Me.Ciclo = cicloCopiar.Ciclo
        Me.Periodo = cicloCopiar.Periodo
        Me._modalidad = cicloCopiar.Modalidad
    End Sub
    Private Sub AsignarModalidad()
        'semestral
        Select Case True
            ' Select Case True runs the first case that is true. Codes from both the semestral
            ' list and the intersemestral list map to SEMESTRAL.
            Case Me.EsSemestral Or Me.EsIntersemestral
                Me._modalidad = EnumsGlobales.MODALIDAD.SEMESTRAL
            Case Me.EsCuatrimestral
                Me._modalidad = EnumsGlobales.MODALIDAD.CUATRIMESTRAL
            Case Me.EsAnual
                Me._modalidad = EnumsGlobales.MODALIDAD.ANUAL
            Case Else
                Throw New Exception("Periodo no válido")
        End Select
    End Sub
    Public Overrides Function ToString() As String
        Return String.Format("{0} - {1}", Me.Ciclo, Me.Periodo)
    End Function
    Public Function CicloOpcion() As String
        Return String.Format("{0}-{1}/{2}", AnioInicio, AnioFin, Me.Periodo)
    End Function
    Public ReadOnly Property Modalidad As EnumsGlobales.MODALIDAD
        Get
            Return Me._modalidad
        End Get
    End Property
    Public Property Ciclo As String
        Get
            ' Example: AnioInicio 2023 and AnioFin 2024 give "2023-2024". A new instance with no
            ' years set gives "0-0".
            Return String.Format("{0}-{1}", Me.AnioInicio, Me.AnioFin)
        End Get
        Set(value As String)
            ' Null or empty text leaves both years unchanged.
            If String.IsNullOrEmpty(value) Then Exit Property
            Dim d() As String = value.Split("-"c)
            ' The first two parts of the "-"-separated text are converted to Int16 implicitly.
            ' "2023-2024" sets 2023 and 2024, and any further parts are ignored.
            AnioInicio = d(0)
            AnioFin = d(1)
        End Set
    End Property
    Public Function CicloIgualA(ByVal cicloEscolar As CicloEscolarNuevo) As Boolean
        Return Me.Ciclo = cicloEscolar.Ciclo AndAlso Me.Periodo = cicloEscolar.Periodo
    End Function
    Public Function CicloIgualA(ByVal ciclo As String, ByVal periodo As String) As Boolean
        ' The periodo argument is compared as given, not upper-cased, so it must already be upper
        ' case to match the stored value.
        Return Me.Ciclo = ciclo AndAlso Me.Periodo = periodo
    End Function
    ''' <summary>
    ''' Returns True only when this cycle directly precedes the argument. S2 of 2022-2023 precedes
    ''' S1 of 2023-2024, checked by subtracting one from the argument's years. S1 precedes S2 of the
    ''' same cycle.
    ''' </summary>
    Public Function EsCicloAnteriorA(ByVal cicloEscolar As CicloEscolarNuevo) As Boolean
        If Me.Periodo = "S2" AndAlso cicloEscolar.Periodo = "S1" Then
            Return Me.Ciclo = String.Format("{0}-{1}", cicloEscolar.AnioInicio - 1, cicloEscolar.AnioFin - 1)
        ElseIf Me.Periodo = "S1" AndAlso cicloEscolar.Periodo = "S2" Then
            Return Me.Ciclo = cicloEscolar.Ciclo
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' "VE" appears both here and in EsVerano. These code lists decide the modality in
    ''' AsignarModalidad.
    ''' </summary>
    Public Function EsIntersemestral()
        Return {"VE", "IV"}.Contains(Me.Periodo)
    End Function
    Public Function EsVerano()
        Return {"VE"}.Contains(Me.Periodo)
    End Function
    Public Function EsSemestral()
        Return {"S1", "S2"}.Contains(Me.Periodo)
    End Function
    Public Function EsCuatrimestral()
        Return {"C2", "C3", "C1"}.Contains(Me.Periodo)
    End Function
    Public Function EsAnual()
        Return {"AN"}.Contains(Me.Periodo)
    End Function
    Public Function EsS2OIntersemestral()
        Return {"S2", "IV"}.Contains(Me.Periodo)
    End Function
    Public Function EsC1OC2()
        Return {"C1", "C2"}.Contains(Me.Periodo)
    End Function
End Class
