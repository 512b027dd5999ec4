' Holds an on/off requirement, its description and a list of student keys, and joins those keys
' into comma-separated text.
Imports SqlHelper
Public Class RequisitoVario
    Public Property Activo As Boolean
    Public Property Descripcion As String
    Public Property ClavesAlumnos As List(Of String)
    Public Sub New()
        Me.Activo = False
        Me.Descripcion = ""
        Me.ClavesAlumnos = New List(Of String)
    End Sub
    Public Sub New(ByVal activo As Boolean, ByVal descripcion As String)
        Me.Activo = activo
        Me.Descripcion = descripcion
        Me.ClavesAlumnos = New List(Of String)
    End Sub
    Public Sub New(ByVal activo As Boolean, ByVal descripcion As String, ByVal clavesAlumnos As List(Of String))
        Me.Activo = activo
        Me.Descripcion = descripcion
        ' The caller's list reference is stored as passed, so it can be Nothing.
        ' RetornarTextoClaves handles that case.
        Me.ClavesAlumnos = clavesAlumnos
    End Sub
    Public Function RetornarTextoClaves() As String
        ' Example: keys "A1" and "B2" give "A1,B2". An empty list or Nothing gives "".
        Return If(ClavesAlumnos IsNot Nothing, String.Join(",", ClavesAlumnos.ToArray()), "")
    End Function
End Class
