' Prepares the login window and, once the user signs in, hands control to the main form. On load
' it fills the shared globals and the SQL connection object, restores or records the background
' image path in the saved configuration, and picks the connection string whose Id matches the
' ConexionActual table. Under a debugger it may sign in at once; otherwise it asks a distribution
' web service whether installed modules are outdated. A mandatory update starts external updater
' processes and ends the program, and an optional one only sets a flag. The accept button checks
' the credentials through a stored procedure, fills the user globals and shows the main form
' modally.
Imports System.Diagnostics
Imports SistemaProduccionPlansFormativos.com.zalmevia.distribucion
Imports System.IO
Imports System.Windows.Forms
Imports Recursos.Declaraciones
Imports Recursos.Comun
Imports Recursos.Comun.Conexion

Public Class LoginForm
#Region "Código manual"
    Private Const sCadenaNoInstalado As String = "No instalado"
#End Region

#Region "Métodos privados"

    ''' <summary>
    ''' GLOBAL_Ruta is set before anything else because the background image paths and the updater
    ''' paths below are all built from it.
    ''' </summary>
    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cadenaConexion As String
        Dim fila As DataRow
        Dim datosConfiguracion As New DataSet
        Dim versionActualizar As FileVersionInfo
        Dim imagenLogin As Image
        Dim actualizar As Actualizacion.NecesitaActualizar
        Dim actualizacionGalvara As Boolean
        Dim rutaImagen As String = String.Empty
        Dim indice As Integer
        Dim rutaArchivoTemporal As String = String.Empty
        Dim nombreArchivoTemporal As String = String.Empty
        Dim indexConexionActual As Integer
        Dim datosConexion As DataRow

        Me.Cursor = Cursors.AppStarting

        GLOBAL_Ruta = My.Application.Info.DirectoryPath
        GLOBAL_IdAplicacion = 14
        GLOBAL_NombreAplicacion = "SistemaProduccionFormativos"

        'Asignamos la cadena a mostrar al botón de ayuda
        ControlUX.TextoBotonAyuda = "Axuda"
        Threads.ThreadConsulta.TextoRegistros = "Rexistros"
        Threads.ThreadConsulta.TextoTiempo = "Tempo"
        'Le indicamos al control de UX cual es la cadena a utilizar cuando no esta asignada
        ControlUX.TextoSinAsignar = "Sen asignar"

        GLOBAL_NombreProcMenuGridInsert = "UP_ConfiguracionGrids_Insertar"
        GLOBAL_NombreProcMenuGridSelect = "up_ConfiguracionGrids_Select"

        ' A new connection object is built on every load. The server is left empty here, and the
        ' stored connection string is passed to Configurar further down.
        GLOBAL_Conexion = New ConexionSQL
        GLOBAL_Conexion.BaseDatos = "forcem2001"
        GLOBAL_Conexion.Servidor = ""
        ' The database accounts come from the program's settings (App.config), not from the binary.
        GLOBAL_Conexion.Contrasena = My.Settings.ConexionContrasena
        GLOBAL_Conexion.ContrasenaLimitado = My.Settings.ConexionContrasenaLimitado
        GLOBAL_Conexion.Usuario = My.Settings.ConexionUsuario
        GLOBAL_Conexion.UsuarioLimitado = My.Settings.ConexionUsuarioLimitado

        ' Clips the window to a 369 by 510 pixel rounded rectangle with 30-pixel corner curves, so
        ' nothing outside that shape is drawn or receives clicks.
        WindowsAPI.SetWindowRgn(Me.Handle, WindowsAPI.CreateRoundRectRgn(0, 0, 369, 510, 30, 30), True)

        datosConfiguracion = Configuracion.Carga
        If datosConfiguracion.Tables.Contains("RutaFondoLogin") Then
            rutaImagen = CType(datosConfiguracion.Tables("RutaFondoLogin").Rows(0).Item("Valor"), System.String)
            ' A stored path that still exists is used as it is. A missing path that contains a
            ' backslash keeps only its file name, moved under Logins in the application folder,
            ' and the corrected path is saved. Example: a missing "D:\Fondos\azul.jpg" gives
            ' indice at the last backslash, so Substring keeps "\azul.jpg" with its backslash and
            ' the result is GLOBAL_Ruta & "\Logins\azul.jpg". A missing path with no backslash
            ' leaves rutaArchivoTemporal empty, so the image load below fails.
            If My.Computer.FileSystem.FileExists(rutaImagen) Then
                rutaArchivoTemporal = rutaImagen
            ElseIf rutaImagen.Contains("\") = True Then
                indice = rutaImagen.LastIndexOf("\")
                nombreArchivoTemporal = rutaImagen.Substring(indice, rutaImagen.Length - indice)
                rutaArchivoTemporal = GLOBAL_Ruta & "\Logins" & nombreArchivoTemporal
                datosConfiguracion.Tables("RutaFondoLogin").Rows(0).Item("Valor") = rutaArchivoTemporal
                Configuracion.Guarda(datosConfiguracion)
            End If
        Else
            ' On the first run the table is created with one Valor column and one row pointing at
            ' the default image. Saving it means later loads take the branch above.
            rutaArchivoTemporal = GLOBAL_Ruta & "\Logins\LoginGalvara.jpg"
            datosConfiguracion.Tables.Add("RutaFondoLogin")
            datosConfiguracion.Tables("RutaFondoLogin").Columns.Add("Valor", GetType(System.String))
            fila = datosConfiguracion.Tables("RutaFondoLogin").NewRow
            fila.Item("Valor") = rutaArchivoTemporal
            datosConfiguracion.Tables("RutaFondoLogin").Rows.Add(fila)
            Configuracion.Guarda(datosConfiguracion)
        End If

        Try
            ' Any failure here, whether a missing file, a non-image or an empty path, only shows a
            ' notice. The form then goes on without a picture.
            imagenLogin = Image.FromFile(rutaArchivoTemporal.Replace("\"c, IO.Path.DirectorySeparatorChar))
            uxPictureBoxLogo.Image = imagenLogin
        Catch ex As Exception
            MsgBox("Non se atopou o fondo do formulario de login.", MsgBoxStyle.Information, "Atención")
        End Try

        ' Row 0 of ConexionActual holds the Id of the chosen row in the Conexion table. If no row
        ' matches, Configurar is not called here.
        indexConexionActual = CInt(datosConfiguracion.Tables("ConexionActual").Rows(0).Item("Id"))

        For Each datosConexion In datosConfiguracion.Tables("Conexion").Rows
            If CInt(datosConexion.Item("Id")) = indexConexionActual Then
                cadenaConexion = CStr(datosConexion.Item("Valor"))
                GLOBAL_Conexion.Configurar(cadenaConexion, True)
                Exit For
            End If
        Next

        ' With a debugger attached, the update check is skipped. On the listed machine names the
        ' stored shortcut credentials are submitted at once, so the whole session then runs inside
        ' this handler, because the accept handler shows the main form modally.
        If Debugger.IsAttached Then

            Select Case My.Computer.Name
                Case "equipo-desarrollo1.example"
                    AccesoDirecto()
                Case "equipo-desarrollo2.example"
                    AccesoDirecto()
                Case "equipo-desarrollo3.example"
                    AccesoDirecto()
                Case "equipo-desarrollo4.example"
                    AccesoDirecto()
                Case "equipo-desarrollo5.example"
                    AccesoDirecto()
                Case "equipo-desarrollo6.example"
                    AccesoDirecto()
                Case "equipo-desarrollo7.example"
                    AccesoDirecto()
                Case "equipo-desarrollo8.example"
                    AccesoDirecto()
            End Select

        Else

            actualizar = CompruebaModulos()

            Select Case actualizar

                Case Actualizacion.NecesitaActualizar.moduloNoInstalado

                    MsgBox("Detectouse que existen actualizacións obrigatorias para a aplicación, é recomendable que se actualize.", MsgBoxStyle.Information, "Atención")

                    ' The updater under Program Files is checked first. If it is missing, or its
                    ' file major version is below 17, the bundled updater is run before the
                    ' loader.
                    If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Galvara Ingeniería Avanzada S.L\Actualizador\Actualizacion.exe") Then
                        versionActualizar = FileVersionInfo.GetVersionInfo(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Galvara Ingeniería Avanzada S.L\Actualizador\Actualizacion.exe")
                        If versionActualizar.FileMajorPart < 17 Then
                            actualizacionGalvara = True
                        End If
                    Else
                        actualizacionGalvara = True
                    End If

                    If actualizacionGalvara Then
                        Dim procesoActualizar As Process
                        procesoActualizar = New Process
                        procesoActualizar.StartInfo.FileName = GLOBAL_Ruta & "\Actualizacion\acActualizador17_0.exe"
                        procesoActualizar.Start()
                        ' Waiting here means the loader starts only after the updater has exited.
                        procesoActualizar.WaitForExit()
                    End If

                    Dim procesoLoader As Process
                    procesoLoader = New Process
                    procesoLoader.StartInfo.FileName = GLOBAL_Ruta & "\LoaderActualizacion.exe"
                    procesoLoader.StartInfo.Arguments = "\m 1"
                    procesoLoader.Start()

                    End

                Case Actualizacion.NecesitaActualizar.moduloNecesitaActualizarOpcional

                    ' An optional update only raises this flag, and the login goes on normally.
                    RecursosSPPF.Declaraciones.GLOBAL_AvisoActualizacionOpcional = True

            End Select

        End If


        ' Only reached when no mandatory update ended the program.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Decides whether modules need updating. A HelloWorld call probes the service first, and any
    ''' exception there is reported as no update needed, so an unreachable service never blocks
    ''' login. Each module row is compared with the installed version. The first mandatory case,
    ''' meaning a module that is missing or has a lower major version, returns at once. An optional
    ''' result is remembered while the loop goes on, so a later mandatory module still wins.
    ''' noNecesitaActualizar comes back only when every module is current.
    ''' </summary>
    Private Function CompruebaModulos() As Actualizacion.NecesitaActualizar
        Dim actualizacionGalvara As Actualizacion.NecesitaActualizar = Actualizacion.NecesitaActualizar.noNecesitaActualizar
        Dim datosModulos As DataSet
        Dim tablaDatosModulos As DataTable
        Dim listaModulos As ArrayList
        Dim proxy As New GalvaraDistribucionSrv
        Dim drModulo As DataRow
        Dim stringDatosModulos As String

        datosModulos = New DataSet
        listaModulos = New ArrayList

        Try
            stringDatosModulos = proxy.HelloWorld()
        Catch ex As Exception
            Return Actualizacion.NecesitaActualizar.noNecesitaActualizar
        End Try

        ' The probe's reply is discarded; this call's XML is what gets parsed into datosModulos.
        stringDatosModulos = proxy.CogeModulosPorIdAplicacion(13)

        'Rellenando dataset para mas tarde obtener la tabla de datos.
        Dim lector As New StringReader(stringDatosModulos)
        datosModulos.ReadXml(lector)

        tablaDatosModulos = datosModulos.Tables("ModulosPorIdAplicacion")

        For Each drModulo In tablaDatosModulos.Rows
            'Compruebo si hay actualizaciones para la aplictacion

            Dim moduloinfo As New Actualizacion.ModuloInfo(CStr(drModulo.Item("RutaInstalacion")) & "\" & CStr(drModulo.Item("ArchivoMaestro")))
            ' The module's master file is its install folder joined with ArchivoMaestro.
            ' TipoListados decides where its version is read from.
            moduloinfo.EsTipoListados = CBool(drModulo.Item("TipoListados"))
            moduloinfo.NombreRAR = CStr(drModulo.Item("ArchivoRAR"))
            If moduloinfo.EsTipoListados Then
                Dim datosMaestro As New DataSet

                If moduloinfo.EstaInstalado Then
                    ' For listing modules the master file is itself XML, and the version comes
                    ' from row 0 of its Version table, from the Principal and Secundaria columns.
                    datosMaestro.ReadXml(moduloinfo.FileInfo.FullName)
                    moduloinfo.VersionPrincipalListados = CInt(datosMaestro.Tables.Item("Version").Rows(0).Item("Principal"))
                    moduloinfo.VersionSecundariaListados = CInt(datosMaestro.Tables.Item("Version").Rows(0).Item("Secundaria"))
                End If

                If moduloinfo.EstaInstalado Then
                    ' The installed version is written back into the row as text, for example
                    ' "2.3". This changes only the in-memory DataSet.
                    drModulo.Item("VersionInstalada") = CStr(moduloinfo.VersionPrincipalListados) & "." & CStr(moduloinfo.VersionSecundariaListados)
                    ' The minor part is compared only when the major parts are equal. Installed
                    ' 1.9 against required 2.0 is mandatory, installed 2.3 against required 2.5 is
                    ' optional, and installed 3.1 against required 2.5 needs nothing.
                    If moduloinfo.VersionPrincipalListados < CInt(drModulo.Item("VersionPrincipal")) Then
                        moduloinfo.NecesitaActualizar = Actualizacion.NecesitaActualizar.moduloNoInstalado
                        actualizacionGalvara = Actualizacion.NecesitaActualizar.moduloNoInstalado
                        Return actualizacionGalvara
                    Else
                        If moduloinfo.VersionPrincipalListados = CInt(drModulo.Item("VersionPrincipal")) AndAlso moduloinfo.VersionSecundariaListados < CInt(drModulo.Item("VersionSecundaria")) Then
                            actualizacionGalvara = Actualizacion.NecesitaActualizar.moduloNecesitaActualizarOpcional
                        End If
                    End If
                Else
                    ' A listing module that is not installed counts as a mandatory update.
                    actualizacionGalvara = Actualizacion.NecesitaActualizar.moduloNoInstalado
                    Return actualizacionGalvara
                End If

            Else
                If moduloinfo.EstaInstalado Then
                    ' Other modules use the file version of the master file. Installed 3.9 against
                    ' a required 4.0 is mandatory, installed 4.2 against 4.5 is optional, and 4.7
                    ' against 4.5 needs nothing.
                    drModulo.Item("VersionInstalada") = CStr(moduloinfo.FileVersionInfo.FileMajorPart) & "." & CStr(moduloinfo.FileVersionInfo.FileMinorPart)
                    If moduloinfo.FileVersionInfo.FileMajorPart < CInt(drModulo.Item("VersionPrincipal")) Then
                        moduloinfo.NecesitaActualizar = Actualizacion.NecesitaActualizar.moduloNoInstalado
                        actualizacionGalvara = Actualizacion.NecesitaActualizar.moduloNoInstalado
                        Return actualizacionGalvara
                    Else
                        If moduloinfo.FileVersionInfo.FileMajorPart = CInt(drModulo.Item("VersionPrincipal")) AndAlso moduloinfo.FileVersionInfo.FileMinorPart < CInt(drModulo.Item("VersionSecundaria")) Then
                            moduloinfo.NecesitaActualizar = Actualizacion.NecesitaActualizar.moduloNecesitaActualizarOpcional
                            actualizacionGalvara = Actualizacion.NecesitaActualizar.moduloNecesitaActualizarOpcional
                        End If
                    End If
                Else
                    ' A missing non-listing module is also mandatory and ends the check.
                    actualizacionGalvara = Actualizacion.NecesitaActualizar.moduloNoInstalado
                    Return actualizacionGalvara
                End If
            End If

            listaModulos.Add(moduloinfo)
        Next

        Return actualizacionGalvara
    End Function

    ''' <summary>
    ''' Fills both boxes from the program settings and runs the accept handler directly. Passing
    ''' Nothing is harmless because that handler never reads sender or e.
    ''' </summary>
    Private Sub AccesoDirecto()
        uxTextBoxUsuario.Text = My.Settings.AccesoDirectoUsuario
        uxTextBoxContraseña.Text = My.Settings.AccesoDirectoContrasena
        uxButtonAceptar_Click(Nothing, Nothing)
    End Sub

#End Region

#Region "Métodos públicos"

    Private Sub uxButtonAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAceptar.Click
        Dim principalLogin As New PrincipalForm
        Dim datosUsuario As New DataTable
        Dim gestorParametrosTemp As Datos.GestorParametros = New Datos.GestorParametros
        Dim datosConfiguracion As New DataSet
        Dim cadenaConexion As String
        Dim indexConexionActual As Integer
        Dim datosConexion As DataRow

        Try
            gestorParametrosTemp.Add("@Usuario", uxTextBoxUsuario.Text)
            gestorParametrosTemp.Add("@Contrasena", uxTextBoxContraseña.Text)
            ' Any exception from the query, such as an unreachable server, shows a connection
            ' error and leaves the user on the login form.
            datosUsuario = Datos.Select("SeguridadUnificada_Identidad_Select", gestorParametrosTemp)
        Catch
            MsgBox("Non se puido establecer contacto co servidor. Por favor revise a configuración.", MsgBoxStyle.Critical, "Erro de conexión")
            Exit Sub
        End Try

        ' The row count is used as a Boolean, so any nonzero count means the credentials matched.
        ' Only the first row is read below.
        If datosUsuario.Rows.Count Then
            ' The configuration is read from storage again instead of reusing the copy from load,
            ' so a connection saved after the form loaded is picked up.
            datosConfiguracion = Configuracion.Carga()
            indexConexionActual = CInt(datosConfiguracion.Tables("ConexionActual").Rows(0).Item("Id"))

            For Each datosConexion In datosConfiguracion.Tables("Conexion").Rows
                If CInt(datosConexion.Item("Id")) = indexConexionActual Then
                    cadenaConexion = CStr(datosConexion.Item("Valor"))
                    GLOBAL_Conexion.Configurar(cadenaConexion)
                    Exit For
                End If
            Next

            ' These globals hold the signed-in identity for the rest of the program, taken from
            ' the first returned row.
            GLOBAL_IdIdentidad = CInt(datosUsuario.Rows(0).Item("IdIdentidad"))
            GLOBAL_IdUsuario = CInt(datosUsuario.Rows(0).Item("IdUsuario"))
            GLOBAL_IdTipoUsuario = CInt(datosUsuario.Rows(0).Item("IdTipoUsuario"))
            GLOBAL_UsuarioNombre = uxTextBoxUsuario.Text
            GLOBAL_UsuarioContrasena = uxTextBoxContraseña.Text

            ' The backup check runs before the main form opens, only when AvisoBackup is 1.
            If CInt(datosUsuario.Rows(0).Item("AvisoBackup")) = 1 Then Seguridad.CompruebaBackup()

            Me.Hide()
            ' ShowDialog blocks until the main form closes. Only then is the hidden login form
            ' closed and disposed.
            principalLogin.ShowDialog()

            Me.Close()
            Me.Dispose()
        Else
            ' On a failed login the password is focused and fully selected, so typing replaces it
            ' straight away.
            MsgBox("Usuario inexistente ou contrasinal non válida.", MsgBoxStyle.Exclamation, "Erro de inicio de sesión")
            uxTextBoxContraseña.Focus()
            uxTextBoxContraseña.SelectAll()
        End If
    End Sub

    Private Sub uxButtonCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonCancelar.Click
        Me.Close()
    End Sub

    Private Sub uxButtonConfigurarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonConfigurarConexion.Click
        Dim formularioConexion As New Global.Conexion.ConexionForm
        ' The connection form is modal. Close and Dispose release it once the user dismisses it.
        formularioConexion.ShowDialog()
        formularioConexion.Close()
        formularioConexion.Dispose()
    End Sub

    Private Sub uxMenuCambiarFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuCambiarFondo.Click
        Dim dialogoSeleccionarArchivo As New OpenFileDialog
        Dim rutaFondoLogin As String = GLOBAL_Ruta & "\Logins"
        Dim rutaArchivo As String
        Dim datosConfiguracion As DataSet
        Dim imagenLogin As Image

        dialogoSeleccionarArchivo.Title = "Seleccione la imagen para mostrar de fondo."
        dialogoSeleccionarArchivo.InitialDirectory = rutaFondoLogin
        dialogoSeleccionarArchivo.CheckFileExists = True
        dialogoSeleccionarArchivo.Multiselect = False
        dialogoSeleccionarArchivo.AddExtension = True
        dialogoSeleccionarArchivo.DefaultExt = "jpg"
        ' The dialog result is not checked. When the user cancels, FileName stays empty and the
        ' check below exits.
        dialogoSeleccionarArchivo.ShowDialog()

        rutaArchivo = dialogoSeleccionarArchivo.FileName

        If rutaArchivo = "" Then
            Exit Sub
        End If

        ' A file that is not an image only shows a notice, and the background stays as it was.
        Try
            ' The image is loaded before anything changes, so a bad file leaves the current
            ' picture and the saved path untouched.
            imagenLogin = Image.FromFile(rutaArchivo.Replace("\"c, IO.Path.DirectorySeparatorChar))
        Catch ex As Exception
            MsgBox("O arquivo escollido non é unha imaxe.", MsgBoxStyle.Information, "Atención")
            Exit Sub
        End Try
        ' The previous image is released, so its file is no longer held open.
        If uxPictureBoxLogo.Image IsNot Nothing Then uxPictureBoxLogo.Image.Dispose()
        uxPictureBoxLogo.Image = imagenLogin

        datosConfiguracion = Configuracion.Carga()
        ' Row 0 of RutaFondoLogin always exists at this point, because the load handler creates
        ' that table when it is missing.
        datosConfiguracion.Tables("RutaFondoLogin").Rows(0).Item("Valor") = rutaArchivo
        Configuracion.Guarda(datosConfiguracion)

    End Sub

#End Region

End Class
