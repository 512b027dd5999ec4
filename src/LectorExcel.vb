Imports System.IO
Imports ExcelDataReader

''' <summary>
''' Lee las claves de alumno de un archivo de Excel (.xlsx o .xls).
''' </summary>
Public Module LectorExcel

    Private Const ENCABEZADO As String = "clave unica"

    ''' <summary>
    ''' Devuelve las claves bajo el encabezado 'clave unica' de la primera columna de la primera
    ''' hoja, sin celdas vacías. Con otro encabezado avisa y no devuelve ninguna.
    ''' </summary>
    Public Function LeerClavesDesdeExcel(ByVal ruta As String) As List(Of String)
        Dim claves As New List(Of String)
        Using archivo As FileStream = File.Open(ruta, FileMode.Open, FileAccess.Read)
            Using lector As IExcelDataReader = ExcelReaderFactory.CreateReader(archivo)
                If Not lector.Read() OrElse Not String.Equals(Convert.ToString(lector.GetValue(0)).Trim(), ENCABEZADO, StringComparison.OrdinalIgnoreCase) Then
                    Mensajes.MensajeAviso($"La primera columna del archivo debe tener el encabezado '{ENCABEZADO}'.", "ARCHIVO INVÁLIDO")
                    Return claves
                End If
                While lector.Read()
                    Dim clave As String = Convert.ToString(lector.GetValue(0)).Trim()
                    If clave <> String.Empty Then claves.Add(clave)
                End While
            End Using
        End Using
        Return claves
    End Function

End Module
