Namespace Recursos.Comun.Actualizacion

    Public Enum NecesitaActualizar
        noNecesitaActualizar
        moduloNoInstalado
        moduloNecesitaActualizarOpcional
    End Enum

    ''' <summary>
    ''' The installed state of one module, read from its master file.
    ''' </summary>
    Public Class ModuloInfo
        Public Sub New(ByVal rutaArchivo As String)
            Throw New NotImplementedException()
        End Sub

        Public Property EsTipoListados As Boolean
        Public Property NombreRAR As String
        Public Property VersionPrincipalListados As Integer
        Public Property VersionSecundariaListados As Integer
        Public Property NecesitaActualizar As NecesitaActualizar

        Public ReadOnly Property EstaInstalado As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property FileInfo As System.IO.FileInfo
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property FileVersionInfo As FileVersionInfo
            Get
                Throw New NotImplementedException()
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Uploads a file to the FTP server in the background.
    ''' </summary>
    Public Class UploaderAsync
        Public Event InicioSubida(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ProgresoRealizado(ByVal sender As Object, ByVal e As EventArgs)
        Public Event FinSubida(ByVal sender As Object, ByVal e As EventArgs)

        Public Property Archivo As String
        Public Property Servidor As String
        Public Property Usuario As String
        Public Property Contrasena As String

        Public ReadOnly Property EstaTrabajando As Boolean
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property PorcentajeCompletado As Integer
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property BytesEnviados As Long
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property BytesTotales As Long
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property Excepcion As Exception
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Sub Iniciar()
            Throw New NotImplementedException()
        End Sub
    End Class

End Namespace
