' Sustituto de la biblioteca SqlHelper del fabricante (ConsultorSQL), que aquí no se puede obtener.
' SQL Server tampoco está: las sentencias pasan tal cual a PostgreSQL por medio de Npgsql.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Npgsql
Imports NpgsqlTypes

Namespace SqlHelper

    Public Class ConsultorSQL

        Public ReadOnly Property Conexion As String

        Public Sub New(ByVal conexion As String)
            Me.Conexion = conexion
        End Sub

        ''' <summary>
        ''' Ejecuta una sentencia o un procedimiento almacenado. Devuelve Nothing cuando la base de
        ''' datos falla, y el error queda escrito en la consola.
        ''' </summary>
        Public Function Ejecutar(ByVal sentencia As String, ByVal esProcedimiento As Boolean, ByVal tipo As Enumeradores.TipoResultado,
                                 ByVal parametros As Dictionary(Of String, Object)) As Object
            If parametros Is Nothing Then parametros = New Dictionary(Of String, Object)
            Try
                Using conexionBD As New NpgsqlConnection(Conexion)
                    Using comando As New NpgsqlCommand(TraducirSentencia(sentencia, esProcedimiento, parametros), conexionBD)
                        For Each parametro In parametros
                            comando.Parameters.Add(New NpgsqlParameter(parametro.Key.TrimStart("@"c), NpgsqlDbType.Unknown) With {.Value = ValorTexto(parametro.Value)})
                        Next
                        Dim tabla As New DataTable
                        Using adaptador As New NpgsqlDataAdapter(comando)
                            adaptador.Fill(tabla)
                        End Using
                        Return tabla
                    End Using
                End Using
            Catch ex As Exception
                Console.Error.WriteLine("ConsultorSQL: {0}", ex.Message)
                Return Nothing
            End Try
        End Function

        ' SELECT TOP n pasa a LIMIT n; un procedimiento se llama como función con argumentos nombrados.
        Private Shared Function TraducirSentencia(ByVal sentencia As String, ByVal esProcedimiento As Boolean, ByVal parametros As Dictionary(Of String, Object)) As String
            If esProcedimiento Then
                Dim argumentos = parametros.Keys.Select(Function(nombre) String.Format("{0} => @{0}", nombre.TrimStart("@"c)))
                Return String.Format("SELECT * FROM {0}({1})", sentencia, String.Join(", ", argumentos))
            End If
            Dim top As Match = Regex.Match(sentencia, "^\s*SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
            If Not top.Success Then Return sentencia
            Dim resto As String = sentencia.Substring(top.Length).TrimEnd().TrimEnd(";"c)
            Return String.Format("SELECT {0} LIMIT {1}", resto, top.Groups(1).Value)
        End Function

        ' Cada valor viaja como texto de tipo desconocido, para que PostgreSQL lo convierta al tipo
        ' de la columna o del argumento.
        Private Shared Function ValorTexto(ByVal valor As Object) As Object
            Select Case True
                Case valor Is Nothing, TypeOf valor Is DBNull
                    Return DBNull.Value
                Case TypeOf valor Is Date
                    Return CDate(valor).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                Case TypeOf valor Is Boolean
                    Return If(CBool(valor), "true", "false")
                Case TypeOf valor Is [Enum]
                    Return Convert.ToInt64(valor).ToString(CultureInfo.InvariantCulture)
                Case TypeOf valor Is IFormattable
                    Return DirectCast(valor, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
                Case Else
                    Return valor.ToString()
            End Select
        End Function

    End Class

End Namespace
