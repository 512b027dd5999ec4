''' <summary>
''' Elemento de los ComboBox que llena ManejoIntefaz.LlenarCombobox: Valor se guarda y Mostrar se ve.
''' </summary>
Public Class Opcion
    Public Property Valor As String
    Public Property Mostrar As String
    Public Property SinSeleccion As Boolean

    Public Sub New(ByVal valor As String, ByVal mostrar As String, Optional ByVal sinSeleccion As Boolean = False)
        Me.Valor = valor
        Me.Mostrar = mostrar
        Me.SinSeleccion = sinSeleccion
    End Sub

    ''' <summary>
    ''' Una opción equivale a su valor, para que ComboBox.SelectedItem = valor la encuentre.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim otra = TryCast(obj, Opcion)
        If otra IsNot Nothing Then Return Valor = otra.Valor AndAlso SinSeleccion = otra.SinSeleccion
        Return obj IsNot Nothing AndAlso Not SinSeleccion AndAlso Valor = obj.ToString()
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return If(Valor, String.Empty).GetHashCode()
    End Function
End Class
