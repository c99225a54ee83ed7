' Main MDI window of the application, which opens child forms from its menu, restores a saved
' background image and reacts to updates. On load it publishes itself and its menu strip through
' global variables, trims the menu by user security and reads or creates the background path in
' the configuration DataSet returned by Carga and written back by Guarda. Once shown, and only
' outside the debugger, it may watch the download folder so that a file change there raises a
' single update notice. Each way out of the program calls CerrarProcesos first: a confirmed close,
' a manual update and the closing of the update notice.
Imports Recursos.Comun.Compatibilidad
Imports Recursos.Comun.WindowsAPI
Imports RecursosSPPF
Imports Recursos.Declaraciones
Imports System.IO
Imports Recursos.Comun.Configuracion

Public Class PrincipalForm

#Region "Declaraciones"

    ''' <summary>
    ''' Process names that CerrarProcesos compares against Process.ProcessName, which has no ".exe"
    ''' extension, so these hold bare names.
    ''' </summary>
    Private Const sNombreProcesoTelrivel As String = "femxaca"
    Private Const sNombreProcesoProyectos As String = "gestionproyectos"
    Private Const sXMLConfiguracion As String = "ConfigActualizacion.xml"
    ''' <summary>
    ''' Appended to GLOBAL_Ruta to give the folder the watcher observes for update downloads.
    ''' </summary>
    Private Const sRutaParcialDescargas As String = "\Actualizacion\Temp"

    ''' <summary>
    ''' Set by the first watcher event and never cleared, so the update notice appears at most once
    ''' per session.
    ''' </summary>
    Private bIntentoActualizacionDetectado As Boolean

    Private WithEvents myFileSystemWatcher As FileSystemWatcher
    Private WithEvents myAvisoActualizacionRemotoForm As AvisoActualizacionRemotoForm

#End Region

#Region "Propiedades"


#End Region

#Region "Métodos Generales"


#Region "Eventos Controles"

    Private Sub PrincipalForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sWallpaperPath As String = String.Empty
        Dim sNombreImagen As String = String.Empty
        Dim sRutaFondoPantalla As String = String.Empty
        Dim iPos As Integer

        ' Fills the status bar with the current server and user before anything else can fail.
        ActualizaTextoFormulario()

        ' Published so code outside this form can add items to the menu and reach this instance.
        GLOBAL_MenuStrip = uxMenuStrip 'Referenciamos el MenuStrip para poder insertar items en la opción actualizaciones
        'Guardamos una referencia a la instancia de esta clase:    
        GLOBAL_FormularioPrincipalInstancia = Me
        ' Read later by the help menu item, so it must be set before that item can be clicked.
        GLOBAL_RutaArchivoAyuda = GLOBAL_Ruta & "\Telrivel Captación\AyudaTelrivel.chm"

        Try
            ' Users named "control" or "CONTROL" keep the full designer menu; for anyone else the
            ' security module decides which items remain, and if it throws the whole menu is
            ' hidden instead.
            If GLOBAL_UsuarioNombre <> "control" And GLOBAL_UsuarioNombre <> "CONTROL" Then
                Recursos.Comun.Seguridad.CargaMenu(uxMenuStrip)
            End If
        Catch ex As Exception
            uxMenuStrip.Visible = False
        End Try

        'opcianes visibles
        uxMenuCambiarFondo.Visible = True
        ' This item is shown only while a debugger is attached; otherwise it keeps whatever
        ' visibility the security load left.
        If System.Diagnostics.Debugger.IsAttached Then
            uxMenuGalvara.Visible = True
        End If
        uxMenuSalir.Visible = True

        Recursos.Comun.ControlUX.CargaIconosMenuPrincipal(uxMenuStrip)

        'Establecemos el wallpaper
        Dim DatosConfiguracion As DataSet = Carga()
        ' The path is kept in a one-row table with a single "Valor" column; the code assumes that
        ' row exists whenever the table does.
        If DatosConfiguracion.Tables.Contains("RutaFondoPantalla") Then
            sRutaFondoPantalla = DatosConfiguracion.Tables("RutaFondoPantalla").Rows(0).Item("Valor")
            If My.Computer.FileSystem.FileExists(sRutaFondoPantalla) Then
                sWallpaperPath = sRutaFondoPantalla
            Else
                ' A stored path whose file is gone is rebuilt from its file name inside the
                ' application's Fondos folder. If it has no backslash at all, sWallpaperPath stays
                ' empty and the image load below shows the notice.
                If sRutaFondoPantalla.Contains("\") Then
                    iPos = sRutaFondoPantalla.LastIndexOf("\")
                    ' The substring keeps the leading backslash: for "D:\Imgs\mar.jpg", iPos is 7,
                    ' sNombreImagen is "\mar.jpg" and the result is GLOBAL_Ruta &
                    ' "\Fondos\mar.jpg".
                    sNombreImagen = sRutaFondoPantalla.Substring(iPos, sRutaFondoPantalla.Length - iPos)
                    sWallpaperPath = GLOBAL_Ruta & "\Fondos" & sNombreImagen

                    ' The rebuilt path is saved without checking that it exists, so later loads
                    ' use it directly.
                    DatosConfiguracion.Tables("RutaFondoPantalla").Rows(0).Item("Valor") = sWallpaperPath
                    Guarda(DatosConfiguracion)
                End If
            End If
        Else
            ' First run, or no entry yet: the default image is used and the table is created so
            ' that uxMenuCambiarFondo can later update row 0 without checking.
            sWallpaperPath = GLOBAL_Ruta & "\Fondos\FondoTelrivel.jpg"

            DatosConfiguracion.Tables.Add("RutaFondoPantalla")
            DatosConfiguracion.Tables("RutaFondoPantalla").Columns.Add("Valor", GetType(String))
            Dim dr As DataRow
            dr = DatosConfiguracion.Tables("RutaFondoPantalla").NewRow
            dr("Valor") = sWallpaperPath
            DatosConfiguracion.Tables("RutaFondoPantalla").Rows.Add(dr)

            Guarda(DatosConfiguracion)
        End If

        Dim imagenFondo As Image
        Try
            ' Backslashes are swapped for the platform separator so the same stored path also
            ' loads where the separator differs.
            imagenFondo = Image.FromFile(sWallpaperPath.Replace("\"c, IO.Path.DirectorySeparatorChar))
            Me.BackgroundImage = imagenFondo
        Catch
            ' On any load failure the form keeps its designer background and only this notice is
            ' shown.
            MsgBox("Non se pode encontrar o fondo de aplicación.", MsgBoxStyle.Information, "Atención")
        End Try
    End Sub

    Private Sub PrincipalForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            Dim DataSetInstalacion As DataSet

            If Not System.Diagnostics.Debugger.IsAttached Then ' Solo iniciamos el sistema de actualización automatica si NO estamos en modo Debug.

                'Sistema de actualizaciones automaticas por noticicación de acceso remoto.
                DataSetInstalacion = New DataSet
                'Indicamos en el Label del status strip si existen actualizaciones opcionales por descargar
                If GLOBAL_AvisoActualizacionOpcional = True Then
                    uxStatusLabelAvisos.Text = "Existen actualizaciones opcionales para el programa."
                End If
                Try
                    ' Without the updater's configuration file nothing else is set up, and no
                    ' error is shown.
                    DataSetInstalacion.ReadXml(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Galvara Sistemas\Actualizador\ConfigActualizacion.xml")
                Catch
                    Exit Sub
                End Try

                ' A missing table or row here throws into the outer Catch, which logs it instead
                ' of stopping the form.
                If CInt(DataSetInstalacion.Tables("ServidorAccesoRemoto").Rows(0).Item("Valor")) = 1 Then
                    myFileSystemWatcher = New FileSystemWatcher
                    ' Assigning a directory that does not exist throws, which also ends in the
                    ' logged exception.
                    myFileSystemWatcher.Path = GLOBAL_Ruta & sRutaParcialDescargas
                    ' An empty filter matches every file in the folder.
                    myFileSystemWatcher.Filter = ""
                    myFileSystemWatcher.NotifyFilter = NotifyFilters.CreationTime Or NotifyFilters.LastWrite _
                        Or NotifyFilters.FileName Or NotifyFilters.DirectoryName Or NotifyFilters.Attributes _
                        Or NotifyFilters.Size Or NotifyFilters.LastAccess Or NotifyFilters.Security
                    ' Events are marshalled to the UI thread, so the Changed handler can create
                    ' and show a form directly.
                    myFileSystemWatcher.SynchronizingObject = Me

                    ' Only Changed is handled, so this is what makes file writes in the folder
                    ' raise the update notice.
                    myFileSystemWatcher.EnableRaisingEvents = True
                End If
            End If 'FIN - Solo iniciamos el sistema de actualización automatica si NO estamos en modo Debug.
        Catch ex As System.Exception
            Recursos.Comun.ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub PrincipalForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        GC.Collect()
        GC.WaitForPendingFinalizers()
        'Antes de cerrar cerramos los procesos que tenemos en uso
        If MsgBox("¿Está seguro de pechar a aplicación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmación") = MsgBoxResult.Yes Then
            CerrarProcesos()
        Else
            e.Cancel = True
        End If
    End Sub

    Public Sub uxMenuCambiarContrasena_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuCambiarContrasena.Click
        Dim myForm As New CambiarContrasenaForm
        myForm.MdiParent = Me
        myForm.Show()
    End Sub

    Private Sub uxMenuSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuSalir.Click
        Me.Close()
    End Sub

    Private Sub uxMenuGruposPlantilas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuGruposPlantilas.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmgruposplantillas")
    End Sub

    Private Sub uxMenuPlantillasAccionesFormativasExportacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuPlantillasAccionesFormativasExportacion.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmplantillaaccion")
    End Sub

    Private Sub uxMenuPlantillasAccionesFormativasCatalogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuPlantillasAccionesFormativasCatalogo.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmplantillaaccion1")
    End Sub

    Public Sub uxMenuParrillasPlantillaAccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuParrillasPlantillaAccion.Click
        Dim myForm As New ParrillasForm
        myForm.MdiParent = Me
        myForm.Show()
    End Sub

    Private Sub uxMenuHorasContenidosTipoPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuHorasContenidosTipoPlan.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmplantillascontenidosplanes")
    End Sub

    Private Sub uxMenuControlPublicacionPlantillas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuControlPublicacionPlantillas.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmcontrolpublicacion")
    End Sub

    Private Sub uxMenuDatosPlantillasAccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuDatosPlantillasAccion.Click
        Dim myForm As New DatosPlantillasAccionForm
        myForm.MdiParent = Me
        myForm.Show()
    End Sub

    Private Sub uxMenuGestionPlanesForcem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuGestionPlanesForcem.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmplanesforcem")
    End Sub

    Private Sub uxMenuContenidosElearning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuContenidosElearning.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmcontenidoselearning")
    End Sub

    Private Sub uxMenuHomologaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuHomologaciones.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmhomologaciones")
    End Sub

    Private Sub uxMenuRestriccionesUso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuRestriccionesUso.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmaccionesformativasrestricciones")
    End Sub

    Private Sub uxMenuTiposPlanes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuTiposPlanes.Click
        MuestraFormulario(Aplicacion.Mar_TELRIVEL, "frmtiposplanes")
    End Sub

    Private Sub uxMenuCascada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuCascada.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub uxMenuMosaicoHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuMosaicoHorizontal.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub uxMenuMosaicoVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuMosaicoVertical.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub uxMenuOrdearIconos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuOrdearIconos.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Public Sub uxMenuConfigurarConexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuConfigurarConexion.Click
        ' Modal, so the status labels are refreshed only after the user has finished changing the
        ' connection.
        Dim myForm As New Conexion.ConexionForm

        myForm.ShowDialog()
        myForm.Dispose()

        ' The connection may now point at another server, so the "Conectado a" label is rebuilt.
        ActualizaTextoFormulario()
    End Sub

    Private Sub uxMenuActualizarPrograma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuActualizarPrograma.Click
        Dim loader As Process
        Dim updater As Process
        Dim versionActualizador As FileVersionInfo
        Dim bActualizarActualizador As Boolean

        ' Everything below runs only if the user accepts, since the program ends at the End
        ' statement.
        If MsgBox("Se continúa cerrarase a aplicación para actualizar, recomendase que garde o seu traballo antes.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atención") = MsgBoxResult.Yes Then
            ' End skips FormClosing, so the related processes must be killed here rather than left
            ' to the close handler.
            CerrarProcesos()

            If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Galvara Sistemas\Actualizador\Actualizacion.exe") = False Then
                'ejecutamos el actualizador del actualizador en caso de no existir el archivo.
                bActualizarActualizador = True
            Else
                ' obtenemos la versión del fichero.
                versionActualizador = FileVersionInfo.GetVersionInfo(My.Computer.FileSystem.SpecialDirectories.ProgramFiles & "\Galvara Sistemas\Actualizador\Actualizacion.exe")
                ' Any updater whose major version is below 17, e.g. 16.3 gives FileMajorPart 16,
                ' counts as outdated in the same way as a missing file.
                If versionActualizador.FileMajorPart < 17 Then
                    bActualizarActualizador = True
                End If
            End If

            ' si detectamos una versión < 17, ejecutamos el actualizador indirecto.
            If bActualizarActualizador = True Then
                updater = New Process
                updater.StartInfo.FileName = GLOBAL_Ruta & "\Actualizacion\acActualizador17_0.exe"
                updater.Start()

                ' esperamos a que ElActualizador (de_Galvara) se actualice y se inicie el programa cerrado automáticamente.
                updater.WaitForExit()
            End If

            'ejecutamos el descargador (de_Galvara)
            loader = New Process()
            loader.StartInfo.FileName = GLOBAL_Ruta & "\LoaderActualizacion.exe"
            loader.Start()

            'Cerramos la Aplicación.
            End
        End If
    End Sub

    Public Sub uxMenuControlVersions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuControlVersions.Click
        Dim myForm As New ControlVersionesForm
        myForm.MdiParent = Me
        myForm.Show()
    End Sub

    Private Sub uxMenuAxuda1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuAxuda1.Click
        'Ayuda del programa
        HtmlHelp(Me.Handle, GLOBAL_RutaArchivoAyuda, ComandoAyuda.HH_DISPLAY_TOPIC, 0)
    End Sub

    Public Sub uxMenuAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuAcercaDe.Click
        Dim myForm As New AboutForm
        myForm.MdiParent = Me
        myForm.Show()
    End Sub

#End Region

#Region "Métodos"

    Private Function CreaCodigoVB6() As String
        Dim sCodigoOriginal As String
        Dim sCodigoVB6 As String
        Dim estado As EstadoCadena
        Dim sConteo As String
        Dim carácter As Char

        sConteo = ""
        sCodigoVB6 = ""
        estado = EstadoCadena.Fuera

        Dim sr As New StreamReader("\\servidor.example\proyectos informatica\Telrivel\TelrivelGestion\Codigo\TelrivelGestion\Formularios\PrincipalForm.vb")
        sCodigoOriginal = sr.ReadToEnd
        sr.Close()

        For Each carácter In sCodigoOriginal
            If carácter = """" Then
                Select Case estado
                    Case EstadoCadena.Dentro
                        estado = EstadoCadena.Fuera

                        sCodigoVB6 = sCodigoVB6 & vbCr
                        sCodigoVB6 = sCodigoVB6 & "CASE " & """" & sConteo & """"
                        sCodigoVB6 = sCodigoVB6 & vbCr
                        sCodigoVB6 = sCodigoVB6 & sConteo & ".show"

                        sConteo = ""
                    Case EstadoCadena.Fuera
                        estado = EstadoCadena.Dentro
                End Select
            Else
                If estado = EstadoCadena.Dentro Then
                    sConteo = sConteo & carácter
                End If
            End If
        Next
        Return sCodigoVB6
    End Function

    Private Sub uxMenuStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles uxMenuStrip.ItemClicked
        'Recolección de basura
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    Private Sub uxStatusLabelServidor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxStatusLabelServidor.Click
        ' The handler ignores its arguments, so passing Nothing is enough to reuse the same dialog
        ' and label refresh.
        uxMenuConfigurarConexion_Click(Nothing, Nothing)
    End Sub

    Private Enum EstadoCadena
        Dentro
        Fuera
    End Enum

    Private Sub ActualizaTextoFormulario()
        ' Also called after the connection dialog, so it must read the globals afresh each time.
        Me.uxStatusLabelServidor.Text = "Conectado a:  " & GLOBAL_Conexion.Servidor
        Me.uxStatusLabelUsuario.Text = "Conectado como:  " & GLOBAL_UsuarioNombre
    End Sub

    Private Sub ClickEnlace(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim opcionDeMenus As ToolStripItem = CType(sender, ToolStripItem)

        ' The item's Tag holds the command line; Shell starts it minimized with focus and returns
        ' at once without waiting.
        Shell(CStr(opcionDeMenus.Tag), AppWinStyle.MinimizedFocus, False)
    End Sub

    Private Sub CerrarProcesos()
        Dim procesos As Process()
        'Enumeramos los procesos ejecutándose en el ordenador del usuario actual.
        procesos = Process.GetProcesses(Environment.MachineName)
        For Each p As Process In procesos
            Try
                ' Only the two named programs are considered, and the WMI owner check keeps other
                ' users' sessions on the same machine running.
                If p.ProcessName = sNombreProcesoTelrivel Or p.ProcessName = sNombreProcesoProyectos Then
                    If Recursos.Comun.WindowsAPI.IsCurrentUserProcessWMI(p) Then
                        ' Cerramos los procesos de TELRIVEL que corresponden al usuario actual.
                        p.Kill()
                    End If
                End If
            Catch

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Maps a form type name to a new instance of it; names not listed return Nothing, which the
    ''' caller must handle.
    ''' </summary>
    Public Overrides Function CogeInstanciaFormulario(ByVal myTypeName As String) As System.Windows.Forms.Form
        Select Case myTypeName
            Case "ConexionForm"
                Return New Conexion.ConexionForm
            Case "AboutForm"
                Return New AboutForm
            Case "CambiarContrasenaForm"
                Return New CambiarContrasenaForm
            Case "ControlVersionesForm"
                Return New ControlVersionesForm
            Case "ParrillasForm"
                Return New ParrillasForm
            Case "DatosPlantillasAccionForm"
                Return New DatosPlantillasAccionForm
        End Select
        Return Nothing
    End Function

    Private Sub uxMenuCambiarFondo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuCambiarFondo.Click
        Dim sDirectorioInicial As String
        Dim sRutaFondoPantalla As String
        Dim sCarpetaFondo As String
        Dim iPos As Integer

        Dim DatosConfiguracion As DataSet
        Dim OpenFileDlg As New OpenFileDialog
        Dim imagenFondo As Image

        sDirectorioInicial = GLOBAL_Ruta & "\Fondos"

        OpenFileDlg.Title = "Seleccione la imagen para mostrar de fondo."
        OpenFileDlg.InitialDirectory = sDirectorioInicial
        OpenFileDlg.CheckFileExists = True
        OpenFileDlg.Multiselect = False
        OpenFileDlg.AddExtension = True
        OpenFileDlg.DefaultExt = "jpg"
        ' The dialog result is ignored; cancelling leaves FileName empty, which the next check
        ' treats as no choice.
        OpenFileDlg.ShowDialog()

        sRutaFondoPantalla = OpenFileDlg.FileName
        If sRutaFondoPantalla = "" Then
            Exit Sub
        End If

        ' Either separator is accepted, e.g. "C:\App\Fondos\azul.jpg" gives iPos 13 and folder
        ' "C:\App\Fondos".
        iPos = sRutaFondoPantalla.LastIndexOfAny({"\"c, IO.Path.DirectorySeparatorChar})
        sCarpetaFondo = sRutaFondoPantalla.Substring(0, iPos)

        ' The folder must equal GLOBAL_Ruta & "\Fondos", whichever separator the dialog used.
        If sCarpetaFondo.Replace("\"c, IO.Path.DirectorySeparatorChar) <> sDirectorioInicial.Replace("\"c, IO.Path.DirectorySeparatorChar) Then
            MsgBox("Só pode escoller unha das imaxes predeterminadas da aplicación.", MsgBoxStyle.Information, "Atención")
            Exit Sub
        End If

        ' The image is applied before saving, so if the save fails the background still changes
        ' for this session.
        ' A file that is not an image only shows a notice, and the background stays as it was.
        Try
            imagenFondo = Image.FromFile(sRutaFondoPantalla.Replace("\"c, IO.Path.DirectorySeparatorChar))
        Catch ex As Exception
            MsgBox("O arquivo escollido non é unha imaxe.", MsgBoxStyle.Information, "Atención")
            Exit Sub
        End Try
        ' The previous image is released, so its file is no longer held open.
        If Me.BackgroundImage IsNot Nothing Then Me.BackgroundImage.Dispose()
        Me.BackgroundImage = imagenFondo

        'Guardamos en el archivo de config la rutaFondoPantalla
        DatosConfiguracion = Carga()
        ' Relies on PrincipalForm_Load having created the RutaFondoPantalla table with one row, so
        ' this updates row 0 without checking that it exists.
        DatosConfiguracion.Tables("RutaFondoPantalla").Rows(0).Item("Valor") = sRutaFondoPantalla
        Guarda(DatosConfiguracion)
    End Sub

    Private Sub uxMenuEditorSeguridad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxMenuEditorSeguridad.Click
        Dim myForm As New EditorSeguridadForm
        myForm.MdiParent = Me
        myForm.Show()
    End Sub

    Private Sub myFileSystemWatcher_Changed(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs) Handles myFileSystemWatcher.Changed
        'Evento de actualizaciones automaticas por noticicación de acceso remoto.
        If Me.bIntentoActualizacionDetectado = False Then
            bIntentoActualizacionDetectado = True
            myAvisoActualizacionRemotoForm = New AvisoActualizacionRemotoForm
            ' Kept above other windows so the notice is seen even while child forms are in front.
            myAvisoActualizacionRemotoForm.TopMost = True
            myAvisoActualizacionRemotoForm.Show()
        End If
    End Sub

    ''' <summary>
    ''' However the notice is closed, the related processes are killed and the program ends without
    ''' the usual close confirmation, because End bypasses FormClosing.
    ''' </summary>
    Private Sub myAvisoActualizacionRemotoForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles myAvisoActualizacionRemotoForm.FormClosed
        'Evento de actualizaciones automaticas por noticicación de acceso remoto.
        CerrarProcesos()
        End
    End Sub

#End Region

#End Region

End Class
