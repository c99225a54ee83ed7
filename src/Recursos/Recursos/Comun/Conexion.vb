Imports System.Data.SqlClient

Namespace Recursos.Comun.Conexion

    ''' <summary>
    ''' The SQL Server connection that the program uses.
    ''' </summary>
    Public Class ConexionSQL
        ''' <summary>True while the limited user is the one that connects (before login).</summary>
        Private myLimitado As Boolean

        Public Property BaseDatos As String
        Public Property Contrasena As String
        Public Property ContrasenaLimitado As String
        Public Property Usuario As String
        Public Property UsuarioLimitado As String
        Public Property Servidor As String

        ''' <summary>
        ''' Takes the server from a saved connection value (e.g. "127.0.0.1,1433"). With limitado the
        ''' limited user connects, otherwise the program's user.
        ''' </summary>
        Public Sub Configurar(ByVal cadenaConexion As String, Optional ByVal limitado As Boolean = False)
            Servidor = cadenaConexion
            myLimitado = limitado
        End Sub

        ''' <summary>
        ''' A new, closed connection to the configured server and database.
        ''' </summary>
        Public Function CogeConexion() As SqlConnection
            Dim myCadena As New SqlConnectionStringBuilder

            myCadena.DataSource = Servidor
            myCadena.InitialCatalog = BaseDatos
            If myLimitado Then
                myCadena.UserID = UsuarioLimitado
                myCadena.Password = ContrasenaLimitado
            Else
                myCadena.UserID = Usuario
                myCadena.Password = Contrasena
            End If
            Return New SqlConnection(myCadena.ConnectionString)
        End Function
    End Class

End Namespace
