Namespace Recursos.Comun.Actualizacion

    ''' <summary>
    ''' noNecesitaActualizar is 0, so it is the value that a new ModuloInfo's NecesitaActualizar
    ''' starts with.
    ''' </summary>
    Public Enum NecesitaActualizar
        noNecesitaActualizar
        moduloNoInstalado
        moduloNecesitaActualizarOpcional
    End Enum

    ''' <summary>
    ''' The installed state of one module, read from its master file.
    ''' </summary>
    Public Class ModuloInfo
        Private myFileInfo As IO.FileInfo
        Private myFileVersionInfo As FileVersionInfo

        Public Sub New(ByVal rutaArchivo As String)
            ' Building the FileInfo does not require the file to exist; EstaInstalado tells
            ' whether it does.
            myFileInfo = New IO.FileInfo(rutaArchivo)
        End Sub

        Public Property EsTipoListados As Boolean
        Public Property NombreRAR As String
        Public Property VersionPrincipalListados As Integer
        Public Property VersionSecundariaListados As Integer
        Public Property NecesitaActualizar As NecesitaActualizar

        Public ReadOnly Property EstaInstalado As Boolean
            Get
                ' FileInfo keeps the state it first reads, so a file installed after that is only
                ' seen once the FileInfo is refreshed.
                Return myFileInfo.Exists
            End Get
        End Property

        Public ReadOnly Property FileInfo As IO.FileInfo
            Get
                Return myFileInfo
            End Get
        End Property

        ''' <summary>
        ''' Read from the file the first time it is asked for.
        ''' </summary>
        Public ReadOnly Property FileVersionInfo As FileVersionInfo
            Get
                ' GetVersionInfo throws when the file is missing, so check EstaInstalado first.
                ' The result is kept, so a replaced file's version is not read again.
                If myFileVersionInfo Is Nothing Then myFileVersionInfo = FileVersionInfo.GetVersionInfo(myFileInfo.FullName)
                Return myFileVersionInfo
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Uploads Archivo to the root of the FTP server in the background. The events are raised on
    ''' the thread that called Iniciar (the form's), and a failure is left in Excepcion.
    ''' </summary>
    Public Class UploaderAsync
        Public Event InicioSubida(ByVal sender As Object, ByVal e As EventArgs)
        Public Event ProgresoRealizado(ByVal sender As Object, ByVal e As EventArgs)
        Public Event FinSubida(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>
        ''' Each block of up to 64 KiB is written and then reported as progress.
        ''' </summary>
        Private Const iTamanoBloque As Integer = 65536

        ''' <summary>
        ''' Because the field is declared WithEvents, assigning a new worker in Iniciar moves the
        ''' Handles bindings to that worker.
        ''' </summary>
        Private WithEvents myBackgroundWorker As ComponentModel.BackgroundWorker
        Private myExcepcion As Exception
        Private lBytesEnviados As Long
        Private lBytesTotales As Long

        Public Property Archivo As String
        Public Property Servidor As String
        Public Property Usuario As String
        Public Property Contrasena As String

        Public ReadOnly Property EstaTrabajando As Boolean
            Get
                ' False before the first Iniciar, while there is no worker yet.
                Return myBackgroundWorker IsNot Nothing AndAlso myBackgroundWorker.IsBusy
            End Get
        End Property

        Public ReadOnly Property PorcentajeCompletado As Integer
            Get
                ' Returns 0 before the worker has opened the file, and also for an empty file,
                ' which avoids a division by zero.
                If lBytesTotales = 0 Then Return 0
                ' Multiplying before the integer division keeps precision. For example, 196608
                ' bytes sent of 262144 gives 19660800 \ 262144 = 75.
                Return CInt(lBytesEnviados * 100 \ lBytesTotales)
            End Get
        End Property

        Public ReadOnly Property BytesEnviados As Long
            Get
                Return lBytesEnviados
            End Get
        End Property

        Public ReadOnly Property BytesTotales As Long
            Get
                Return lBytesTotales
            End Get
        End Property

        Public ReadOnly Property Excepcion As Exception
            Get
                Return myExcepcion
            End Get
        End Property

        ''' <summary>
        ''' The counters and the last failure are reset on every run.
        ''' </summary>
        Public Sub Iniciar()
            myExcepcion = Nothing
            lBytesEnviados = 0
            lBytesTotales = 0
            myBackgroundWorker = New ComponentModel.BackgroundWorker
            myBackgroundWorker.WorkerReportsProgress = True
            ' Raised synchronously, before the worker starts.
            RaiseEvent InicioSubida(Me, EventArgs.Empty)
            myBackgroundWorker.RunWorkerAsync()
        End Sub

        Private Sub myBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As ComponentModel.DoWorkEventArgs) Handles myBackgroundWorker.DoWork
            Dim peticion As Net.FtpWebRequest
            Dim bloque(iTamanoBloque - 1) As Byte
            Dim leidos As Integer

            ' Only the file name is appended after the server, so the folder part of Archivo is
            ' dropped.
            peticion = CType(Net.WebRequest.Create("ftp://" & Servidor & "/" & IO.Path.GetFileName(Archivo)), Net.FtpWebRequest)
            peticion.Method = Net.WebRequestMethods.Ftp.UploadFile
            peticion.Credentials = New Net.NetworkCredential(Usuario, Contrasena)
            peticion.UseBinary = True
            Using origen As IO.FileStream = IO.File.OpenRead(Archivo)
                lBytesTotales = origen.Length
                Using destino As IO.Stream = peticion.GetRequestStream()
                    ' The loop ends when Read returns 0 at the end of the file. Only the bytes
                    ' actually read are written, since the last block may be shorter.
                    leidos = origen.Read(bloque, 0, iTamanoBloque)
                    Do While leidos > 0
                        destino.Write(bloque, 0, leidos)
                        lBytesEnviados += leidos
                        ' Progress is reported after every block, even when the percentage has not
                        ' changed.
                        myBackgroundWorker.ReportProgress(PorcentajeCompletado)
                        leidos = origen.Read(bloque, 0, iTamanoBloque)
                    Loop
                End Using
            End Using
            ' The upload is completed only by the response that follows closing the request
            ' stream. A server error thrown here ends DoWork.
            peticion.GetResponse().Close()
        End Sub

        Private Sub myBackgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As ComponentModel.ProgressChangedEventArgs) Handles myBackgroundWorker.ProgressChanged
            RaiseEvent ProgresoRealizado(Me, EventArgs.Empty)
        End Sub

        Private Sub myBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As ComponentModel.RunWorkerCompletedEventArgs) Handles myBackgroundWorker.RunWorkerCompleted
            ' An exception from DoWork does not propagate. It arrives here as e.Error, which is
            ' Nothing after a successful upload.
            myExcepcion = e.Error
            RaiseEvent FinSubida(Me, EventArgs.Empty)
        End Sub
    End Class

End Namespace
