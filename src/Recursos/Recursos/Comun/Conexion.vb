Imports System.Data.SqlClient

Namespace Recursos.Comun.Conexion

    ''' <summary>
    ''' The SQL Server connection that the program uses.
    ''' </summary>
    Public Class ConexionSQL
        Public Property BaseDatos As String
        Public Property Contrasena As String
        Public Property ContrasenaLimitado As String
        Public Property Usuario As String
        Public Property UsuarioLimitado As String
        Public Property Servidor As String

        Public Sub Configurar(ByVal cadenaConexion As String, Optional ByVal limitado As Boolean = False)
            Throw New NotImplementedException()
        End Sub

        Public Function CogeConexion() As SqlConnection
            Throw New NotImplementedException()
        End Function
    End Class

End Namespace
