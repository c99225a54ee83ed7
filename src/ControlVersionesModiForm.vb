Imports Recursos
Imports Recursos.Comun
Imports Recursos.Comun.Actualizacion
Imports System.IO
Imports System.Net
Public Class ControlVersionesModiForm

    'Version antiga
    Private myDataTable As DataTable
    Private myDataTableModulo As DataTable
    ''' <summary>
    ''' Set when publishing starts; later FTP calls read the credentials from myUploader, not from
    ''' this row.
    ''' </summary>
    Private myDataRowRuta As DataRow

    'Esta variable nos sirve para determinar si se ha publicado o no el módulo
    Private bFuePublicado As Boolean

    'Esta variable indica si el último guardado terminó bien
    Private bGuardado As Boolean

    'Programa dedicado a subir los programas a la FTP
    Private WithEvents myUploader As New UploaderAsync

    'Clase que contiene la información del archivo a subir, en el momento que se selecciona hace una proyección y
    'descripción de lo que se va a subir, de manera que se puede controlar qué se sube y cómo se sube.
    Private myArchivoSubirInfoActual As ArchivoSubirInfo

    'Representa el acumulador de bytes padre de 1024x1024
    Private Const iConvByteMega As Integer = 1048576

#Region "Clase ArchivoSubirInfo"

    'Esta clase contiene la información de un archivo a subir, es necesario para poder extraer tanto el nombre como la extensión
    'y la versión del mismo.
    Private Class ArchivoSubirInfo
        ''' <summary>
        ''' Filled only by CreaInformacionArchivo; for "acModulo12_3.rar" NombreSimple is "acModulo"
        ''' and VersionPrincipal is 12.
        ''' </summary>
        Private sNombre As String                   'Representa el nombre del archivo
        Private sNombreSimple As String             'Representa el nombre sin el número de versión(s) y extensión(s)
        Private iVersionPrincipal As Integer        'Integer que representa la versión principal del archivo
        Private iVersionSecundaria As Integer       'Integer que representa la versión secundaria del archivo

        Public Property Nombre() As String
            Get
                Return sNombre
            End Get
            Set(ByVal value As String)
                sNombre = value
            End Set
        End Property

        Public Property NombreSimple() As String
            Get
                Return sNombreSimple
            End Get
            Set(ByVal value As String)
                sNombreSimple = value
            End Set
        End Property

        Public Property VersionPrincipal() As Integer
            Get
                Return iVersionPrincipal
            End Get
            Set(ByVal value As Integer)
                iVersionPrincipal = value
            End Set
        End Property

        Public Property VersionSecundaria() As Integer
            Get
                Return iVersionSecundaria
            End Get
            Set(ByVal value As Integer)
                iVersionSecundaria = value
            End Set
        End Property

    End Class

#End Region


    Private Sub ControlVersionesModiForm_Load(ByVal sender As Object, _
                                       ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.AppStarting
            Me.SuspendLayout()
            'Asignamos los iconos específicos del interfaz
            ControlUX.CargaIconos(Me)
            'Asignamos algunos eventos de formulario
            AddHandler uxTextBoxVersionPrincipal.KeyPress, AddressOf Eventos.FiltraSoloNumeros
            AddHandler uxTextBoxVersionSecundaria.KeyPress, AddressOf Eventos.FiltraSoloNumeros

            'Rellenamos el combo de módulo
            myDataTableModulo = ControlUX.CargaCombo(uxComboBoxModulo, "TelrivelGestion_Modulo_Select" _
                                          , "Nombre", "IdModulo", True, False)
            uxDateTimePickerFechaDesarrollo.Value = Date.Today
            'Comprobamos si se está modificando o engadindo un módulo
            myDataTable = Datos.Select(ProcSelect, NombreId, CStr(Id))
            ' A row found for Id means editing an existing record; otherwise the form stays blank
            ' for a new one, with today as the start date.
            If myDataTable.Rows.Count > 0 Then
                'Estamos modificando un módulo, rellanamos los combos, así como los campos de texto
                With myDataTable.Rows(0)
                    uxComboBoxModulo.SelectedValue = CInt(.Item("IdModulo"))
                    uxDateTimePickerFechaDesarrollo.Value = CDate(.Item("FechaInicioDesarrollo"))
                    uxTextBoxVersionPrincipal.Text = .Item("VersionPrincipal")
                    uxTextBoxVersionSecundaria.Text = .Item("VersionSecundaria")
                    uxTextBoxTexto.Text = .Item("Texto")

                    ' Fires SelectedIndexChanged; the picker's visibility is then set again from
                    ' whether FechaPublicacion is null.
                    uxComboBoxIPublicado.SelectedValue = CInt(.Item("Publicado"))

                    If .IsNull("FechaPublicacion") Then
                        uxDateTimePickerFechaPublicacion.Visible = False
                    Else
                        uxDateTimePickerFechaPublicacion.Visible = True
                        uxDateTimePickerFechaPublicacion.Value = CDate(.Item("FechaPublicacion"))
                    End If
                End With
            End If
            Me.ResumeLayout()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxButtonGuardar_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) Handles uxButtonGuardar.Click
        Dim myDataRow As DataRow
        Dim gBD As New Datos.GestorEnlaces
        bGuardado = False
        Try
            Cursor = Cursors.WaitCursor
            ' After FuerzaVersion the publish was already confirmed, so the question is skipped.
            If bFuePublicado = False Then
                If MsgBox("¿Confirma que desexa gardar os datos?", _
                          MsgBoxStyle.YesNo Or MsgBoxStyle.Question, _
                          "Confirmación") _
                    <> MsgBoxResult.Yes Then
                    Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            ' Validation comes after the confirmation, so error marks appear only once the user
            ' has agreed to save.
            If Validacion() = False Then
                Me.Cursor = Cursors.Default
                Exit Sub                'Algunos campos son obligatorios
            End If

            ' An empty table means the form was opened for a new record, so a row is added;
            ' otherwise the loaded row is overwritten and saved as an update.
            If myDataTable.Rows.Count = 0 Then
                myDataRow = myDataTable.NewRow
                myDataTable.Rows.Add(myDataRow)
            Else
                myDataRow = myDataTable.Rows(0)
            End If

            'Asignación de los valores del panel 'Datos da versión'
            With myDataRow
                .Item("IdModulo") = CInt(uxComboBoxModulo.SelectedValue)
                .Item("FechaInicioDesarrollo") = uxDateTimePickerFechaDesarrollo.Value
                .Item("VersionPrincipal") = uxTextBoxVersionPrincipal.Text
                .Item("VersionSecundaria") = uxTextBoxVersionSecundaria.Text
                .Item("Texto") = uxTextBoxTexto.Text
                .Item("Publicado") = uxComboBoxIPublicado.SelectedValue
                ' Publicado 0 always saves a null FechaPublicacion, whatever the hidden date
                ' picker holds.
                If CInt(uxComboBoxIPublicado.SelectedValue) = 0 Then
                    .Item("FechaPublicacion") = DBNull.Value
                Else
                    .Item("FechaPublicacion") = uxDateTimePickerFechaPublicacion.Value
                End If
            End With

            'Asignamos los campos necesarios

            gBD.ProcedimientoInsert = ProcInsert 'Procedimiento de inserción
            gBD.ProcedimientoUpdate = ProcUpdate 'Procedimiento de actualización
            'Identificamos los diferentes campos que intervienen en el mantenimiento.
            gBD.Add(NombreIdRegistro, NombreId, True)
            gBD.Add("IdModulo", "@IdModulo")
            gBD.Add("FechaInicioDesarrollo", "@FechaInicioDesarrollo")
            gBD.Add("VersionPrincipal", "@VersionPrincipal")
            gBD.Add("VersionSecundaria", "@VersionSecundaria")
            gBD.Add("Texto", "@Texto")
            gBD.Add("Publicado", "@Publicado")
            gBD.Add("FechaPublicacion", "@FechaPublicacion")
            gBD.DataSource = myDataTable
            gBD.Actualiza()
            ' Publishing refuses while Id is 0, so reading the key back from the saved row is what
            ' allows uxButtonPublicar afterwards.
            Id = myDataRow(NombreIdRegistro)
            bGuardado = True

            'Provocamos el evento guardado con éxito para que se cierre al formulario padre
            OnFinGuardado()
            Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try

    End Sub

    Private Function Validacion() As Boolean
        'Funcion que nos sirve para tratar los diferentes errores que pueden sucederse al validar la entrada
        'de información en los diferentes campos
        Dim bResultado As Boolean, myDataTablePrueba As DataTable
        Dim gParam As Datos.GestorParametros
        Try
            bResultado = True

            If String.IsNullOrEmpty(uxTextBoxVersionPrincipal.Text) = True Then
                uxErrorProvider.SetError(uxTextBoxVersionPrincipal, "Por favor, introduza a versión principal.")
                bResultado = False
            Else
                uxErrorProvider.SetError(uxTextBoxVersionPrincipal, "")
            End If
            If String.IsNullOrEmpty(uxTextBoxVersionSecundaria.Text) = True Then
                uxErrorProvider.SetError(uxTextBoxVersionSecundaria, "Por favor, introduza a versión secundaria.")
                bResultado = False
            Else
                uxErrorProvider.SetError(uxTextBoxVersionSecundaria, "")
            End If

            ' The duplicate query only runs once both version fields are filled.
            If bResultado Then
                gParam = New Datos.GestorParametros
                gParam.Add("@IdModulo", uxComboBoxModulo.SelectedValue)
                gParam.Add("@VersionPrincipal", uxTextBoxVersionPrincipal.Text)
                gParam.Add("@VersionSecundaria", uxTextBoxVersionSecundaria.Text)
                myDataTablePrueba = Datos.Select(ProcSelect, gParam)
                If Not myDataTablePrueba Is Nothing Then
                    'Si no hay ningún registro (por ejemplo, que la búsqueda se ha realizado con una cadena incorrecta)
                    'se añade un DataRow para añadir un registro, en caso de que exista, se obtiene el único registro
                    'para actualizar los datos
                    If Id = 0 Then
                        ' A new record (Id 0) must not match any existing row of the same module
                        ' and versions.
                        If myDataTablePrueba.Rows.Count >= 1 Then
                            MsgBox("A versión que introduciu xa existe.", _
                                   MsgBoxStyle.Information, "Atención")
                            bResultado = False
                        End If
                    Else
                        ' When editing, the record's own row may match its own module and versions,
                        ' so only a row of another record counts as a duplicate.
                        If myDataTablePrueba.Select(NombreIdRegistro & " <> " & Id).Length >= 1 Then
                            MsgBox("A versión que introduciu xa existe.", _
                                    MsgBoxStyle.Information, "Atención")
                            bResultado = False
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Without the duplicate check nothing is saved.
            bResultado = False
            ControlErrores.Log(ex, Me)
        End Try
        Return bResultado
    End Function

    Private Sub uxComboBoxIPublicado_SelectedIndexChanged(ByVal sender As System.Object, _
                                                          ByVal e As System.EventArgs) Handles uxComboBoxIPublicado.SelectedIndexChanged
        If CInt(uxComboBoxIPublicado.SelectedValue) = 1 Then
            uxLabelFechaPublicacion.Visible = True
            uxDateTimePickerFechaPublicacion.Visible = True
        Else
            uxLabelFechaPublicacion.Visible = False
            uxDateTimePickerFechaPublicacion.Visible = False
        End If
    End Sub

    Private Sub uxButtonPublicar_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles uxButtonPublicar.Click
        'Cargamos los datos del servidor para poder subir los archivos
        If Id = 0 Then
            MsgBox("Debe gardar a información de versión antes de publicar.", _
                   MsgBoxStyle.Information, "Atención")
            Exit Sub
        End If
        ' Only one upload at a time; a second click while myUploader is working is refused.
        If myUploader.EstaTrabajando Then
            MsgBox("xa se está publicando un arquivo actualmente.", _
                   MsgBoxStyle.Information, "Atención")
            Exit Sub
        End If
        If MsgBox("Decidiu publicar o arquivo, a continuación realizaranse os siguientes pasos:" _
                  + vbNewLine + vbNewLine + "1 - Subirase o arquivo á FTP." _
                  + vbNewLine + "2 - Preguntaráselle si desexa eliminar versións anteriores do" _
                  + " módulo aloxadas na FTP." _
                  + vbNewLine + "3 - Cambiarase a versión do módulo na BBDD, de maneira que automáticamente" _
                  + " farase visible como actualización.", _
                  MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Atención") = MsgBoxResult.No Then
            Exit Sub
        End If
        If String.IsNullOrEmpty(uxTextBoxArchivo.Text) = False Then
            ' Reads the main download path row (@Principal = 1); its server, user and password are
            ' also what CompruebaVersionAntigua and EliminaVersionAntigua use, through myUploader.
            myDataRowRuta = Datos.SelectRegistro("up_fx_RutasDescarga_Select", "@Principal", 1)
            myUploader.Archivo = uxTextBoxArchivo.Text
            myUploader.Contrasena = myDataRowRuta("Contrasena")
            myUploader.Servidor = myDataRowRuta("Servidor")
            myUploader.Usuario = myDataRowRuta("Usuario")
            ' The rest of publishing continues in myUploader_FinSubida, not here.
            myUploader.Iniciar()
        Else
            MsgBox("Seleccione un arquivo a publicar.", MsgBoxStyle.Information, "Atención")
        End If
    End Sub

    Private Sub uxButtonSeleccionarArchivo_Click(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) Handles uxButtonSeleccionarArchivo.Click
        Dim oFileDialog As New OpenFileDialog, bInvalidar As Boolean, oFileInfo As IO.FileInfo
        oFileDialog.Title = "Seleccione o arquivo que desexe subir o servidor."
        oFileDialog.ShowDialog()
        ' Cancelling the dialog leaves FileName empty, so the current selection is kept unchanged.
        If Not String.IsNullOrEmpty(oFileDialog.FileName) Then
            'Comprobamos el nombre del archivo para saber si coincide con la versión que especificamos o no
            oFileInfo = New IO.FileInfo(oFileDialog.FileName)
            'Etapa 1: CompruebaNombreArchivo() {Ac01__vv_vv.rar}
            myArchivoSubirInfoActual = CreaInformacionArchivo(oFileInfo.Name)
            If myArchivoSubirInfoActual Is Nothing Then
                MsgBox("O nome do arquivo non cumpre o estándar:" & vbNewLine & vbNewLine _
                       & "'ac' + NomeModulo + VersionPrincipal + '_' + VersionSecundaria", _
                       MsgBoxStyle.Exclamation, "Atención")
                bInvalidar = True
            Else
                'Comprobamos que la versión principal no es diferente a la que conocemos previamente
                If Not String.IsNullOrEmpty(uxTextBoxVersionPrincipal.Text) Then
                    ' The file's versions must match the boxes only when those boxes are filled;
                    ' empty boxes accept any version from the file name.
                    If myArchivoSubirInfoActual.VersionPrincipal <> CInt(uxTextBoxVersionPrincipal.Text) Then
                        MsgBox("A versión principal non coincide coa especificada previamente.", _
                               MsgBoxStyle.Information, "Atención")
                        bInvalidar = True
                    End If
                End If
                If Not String.IsNullOrEmpty(uxTextBoxVersionSecundaria.Text) Then
                    If myArchivoSubirInfoActual.VersionSecundaria <> CInt(uxTextBoxVersionSecundaria.Text) Then
                        MsgBox("A versión secundaria non coincide coa especificada previamente.", _
                               MsgBoxStyle.Information, "Atención")
                        bInvalidar = True
                    End If
                End If
            End If
            ' A rejected file clears the path, so uxButtonPublicar_Click asks for a file again
            ' instead of uploading it.
            If bInvalidar Then
                'El archivo especificado no es aceptable, el nombre no coincide y ¿no lo podemos forzar?
                uxTextBoxArchivo.Text = String.Empty
            Else
                'El nombre enuncia una versión correcta, seleccionamos el archivo
                uxTextBoxArchivo.Text = oFileDialog.FileName
            End If
        End If
    End Sub

    Private Sub CompruebaVersionAntigua()
        Dim myWebRequest As FtpWebRequest, oStreamReader As StreamReader, sLinea As String, sServidor As String
        Dim oArchivoSubirInfoList As New List(Of ArchivoSubirInfo), oArchivoSubirInfo As ArchivoSubirInfo

        'Creamos la dirección del servidor
        sServidor = "ftp://" + myUploader.Servidor + "/"

        'Creamos un webrequest para mirar los directorios de los archivos y enumerar los que se encuentren en el directorio raiz
        myWebRequest = CType(WebRequest.Create(sServidor), FtpWebRequest)
        myWebRequest.Credentials = New NetworkCredential(myUploader.Usuario, myUploader.Contrasena)
        ' NLST lists only names in the server root, one per line, so files in subfolders are never
        ' considered.
        myWebRequest.Method = "NLST"
        oStreamReader = New StreamReader(myWebRequest.GetResponse.GetResponseStream)

        'Tratamos en línea los archivos que hay en el directorio, preguntando si cumplen un patrón de nombre
        'de módulos acepcations y guardándolos en la información de archivos
        sLinea = oStreamReader.ReadLine

        'Vamos agregando los archivos que sean versiones anteriores o iguales del módulo, de todas maneras, en principio no
        'se van a proceder a borrar los archivos, es una separación a mano
        Do Until sLinea Is Nothing
            Try
                ' CreaInformacionArchivo never throws, so unparsable names are added as Nothing
                ' rather than falling into the Catch.
                oArchivoSubirInfoList.Add(CreaInformacionArchivo(sLinea))
                sLinea = oStreamReader.ReadLine
            Catch
                'La lectura del listado ha fallado: se tratan los nombres leídos hasta ahora
                Exit Do
            End Try
        Loop

        'Tratamiento de versiones del programa
        oStreamReader.Close()
        oStreamReader.Dispose()
        oStreamReader = Nothing
        myWebRequest = Nothing

        'Comprobamos las versiones anteriores (pero seguidas), con lo cual, elimina todos los archivos del mismo
        'nombre que sean anteriores de manera que sólo nos queden los "opcionales para versiones antigüas" y
        'los de "última versión"
        For Each oArchivoSubirInfo In oArchivoSubirInfoList
            Try
                ' Names that failed to parse were added as Nothing and are skipped here.
                If oArchivoSubirInfo IsNot Nothing Then
                    ' NombreSimple keeps the prefix and is compared case-sensitively, so only
                    ' files named exactly like the one being published are considered.
                    If oArchivoSubirInfo.NombreSimple = myArchivoSubirInfoActual.NombreSimple Then
                        'Es el mismo módulo, ¿tiene versiones anteriores?
                        If (oArchivoSubirInfo.VersionPrincipal < (myArchivoSubirInfoActual.VersionPrincipal - 1)) Then
                            'Tiene versiones anteriores, las eliminamos (sólo eliminaremos
                            'la versión majo anterior, con lo cual, dejamos esta versión disponible "
                            'para cosas opcionales y para versiones muy antigüas
                            EliminaVersionAntigua(oArchivoSubirInfo.Nombre)
                        End If
                        If oArchivoSubirInfo.VersionPrincipal = myArchivoSubirInfoActual.VersionPrincipal _
                           AndAlso (oArchivoSubirInfo.VersionSecundaria < (myArchivoSubirInfoActual.VersionSecundaria - 1)) Then
                            'Tiene versiones secundarias anteriores de la misma versión principal, las eliminamos
                            EliminaVersionAntigua(oArchivoSubirInfo.Nombre)
                        End If
                    End If
                End If
            Catch
                'No se ha hecho nada, es posible que el archivo no cumpla el estándar de
                'nombramiento
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing instead of throwing for any name that doesn't split into name, major and
    ''' minor; callers test for Nothing rather than catching.
    ''' </summary>
    Private Function CreaInformacionArchivo(ByVal sCadena As String) As ArchivoSubirInfo
        Dim oArchivoSubirInfo As New ArchivoSubirInfo, sNumerosArchivoInverso As String = String.Empty
        Dim iVersionSecundaria As Integer, iExtension As Integer, sNombreArchivo As String, sNumerosArchivo As String = String.Empty, cSubCadena As Char
        Try
            'Una vez obtenido el nombre del archivo, lo iteramos para obtener la información del mismo
            oArchivoSubirInfo.Nombre = sCadena
            iExtension = sCadena.LastIndexOf("."c)
            iVersionSecundaria = sCadena.LastIndexOf("_"c)
            ' Takes the text from just after the last '_' up to and including the extension dot, a
            ' length of iExtension - iVersionSecundaria, and converts it to Integer. With no '.'
            ' the length goes negative and Substring throws, so the name is rejected through the
            ' Catch below.
            oArchivoSubirInfo.VersionSecundaria = (sCadena.Substring(iVersionSecundaria + 1, iExtension - iVersionSecundaria))
            'Obtenemos el nombre y la versión principal
            sNombreArchivo = sCadena.Substring(0, iVersionSecundaria)
            ' Builds the name reversed so the next loop can walk the trailing digits from the end
            ' until the first non-digit.
            For Each cSubCadena In sNombreArchivo
                sNumerosArchivoInverso = cSubCadena & sNumerosArchivoInverso
            Next
            ' Each digit found is put back in order and removed from the end of sNombreArchivo;
            ' for "acModulo12" this leaves "acModulo" and "12".
            For Each cSubCadena In sNumerosArchivoInverso
                If Char.IsNumber(cSubCadena) = True Then
                    sNumerosArchivo = cSubCadena & sNumerosArchivo
                    sNombreArchivo = sNombreArchivo.Remove(sNombreArchivo.Length - 1, 1)
                Else
                    Exit For
                End If
            Next
            ' With no trailing digits sNumerosArchivo is empty and the conversion to Integer
            ' throws, so such names also return Nothing.
            oArchivoSubirInfo.VersionPrincipal = sNumerosArchivo
            oArchivoSubirInfo.NombreSimple = sNombreArchivo
            Return oArchivoSubirInfo
        Catch ex As Exception
            'La creación de este archivo simple y llanamente no se puede conseguir, no intereza
            Return Nothing
        End Try
    End Function

    Private Sub FuerzaVersion()
        'Forzamos la versión del módulo en la BBDD
        Dim gParam As New Datos.GestorParametros

        gParam.Add("@IdModulo", uxComboBoxModulo.SelectedValue)
        gParam.Add("@VersionPrincipal", uxTextBoxVersionPrincipal.Text)
        gParam.Add("@VersionSecundaria", uxTextBoxVersionSecundaria.Text)
        gParam.Add("@ArchivoRAR", myArchivoSubirInfoActual.Nombre)
        'Ejecutamos las instrucciones necesarias para "forzar la versión" y hacerla visible
        Datos.Execute("TelrivelGestion_Modulo_FuerzaVersion", gParam)
        ' Setting Publicado to 1 fires SelectedIndexChanged, which shows the date picker, and
        ' makes the save below store FechaPublicacion instead of a null.
        uxComboBoxIPublicado.SelectedValue = 1
        uxDateTimePickerFechaPublicacion.Value = Date.Today
        ' Makes uxButtonGuardar_Click skip its confirmation question, since publishing was already
        ' confirmed.
        bFuePublicado = True
        'Guardamos la información del formulario y nos salimos del formulario
        uxButtonGuardar_Click(Me, New EventArgs)
        ' A save that failed has already shown its error or its marks, so completion is not told.
        If bGuardado Then MsgBox("Operación completada.", MsgBoxStyle.Information, "Completado")

    End Sub

    ''' <summary>
    ''' Asks before each deletion; answering No leaves the file on the server.
    ''' </summary>
    Private Sub EliminaVersionAntigua(ByVal sArchivo As String)
        Dim myWebRequest As FtpWebRequest, sServidor As String

        'Creamos la dirección del servidor
        sServidor = "ftp://" + myUploader.Servidor + "/" + sArchivo

        'Preguntamos si queremos eliminar la versión antigua
        If MsgBox("Vaise eliminar a versión antiga " & sArchivo & "., ¿desexa continuar?", _
                  MsgBoxStyle.Question Or MsgBoxStyle.YesNo, _
                  "Atención") = MsgBoxResult.Yes Then
            'La borramos
            myWebRequest = CType(WebRequest.Create(sServidor), FtpWebRequest)
            myWebRequest.Credentials = New NetworkCredential(myUploader.Usuario, myUploader.Contrasena)
            'Eliminamos el archivo
            myWebRequest.Method = "DELE"
            ' The response is requested only to send DELE, and closed at once; a failure throws to
            ' the caller, where the Catch in CompruebaVersionAntigua skips that file.
            myWebRequest.GetResponse().Close()
        End If

    End Sub

#Region "Subida de archivos"

    Private Sub myUploader_InicioSubida(ByVal sender As Object, ByVal e As System.EventArgs) Handles myUploader.InicioSubida
        uxLabelPorcentaje.Text = "0 %"
        uxProgressBar.Value = 0
    End Sub

    Private Sub myUploader_ProgresoRealizado(ByVal sender As Object, ByVal e As System.EventArgs) Handles myUploader.ProgresoRealizado
        uxLabelPorcentaje.Text = myUploader.PorcentajeCompletado & " %"
        ' The ProgressBar keeps its default Maximum of 100, so PorcentajeCompletado must stay
        ' within 0 to 100 or setting Value throws.
        uxProgressBar.Value = myUploader.PorcentajeCompletado
        ' Divides by 1048576 (1024 x 1024), e.g. 5242880 bytes shows as 5.00 MB.
        uxLabelBytes.Text = "Completados " & Format(myUploader.BytesEnviados / iConvByteMega, "N2") _
                            & " de " & Format(myUploader.BytesTotales / iConvByteMega, "N2") & " MB"
    End Sub

    Private Sub myUploader_FinSubida(ByVal sender As Object, ByVal e As System.EventArgs) Handles myUploader.FinSubida
        ' The upload reports its failure through Excepcion rather than by throwing, so nothing is
        ' forced or saved unless it is Nothing.
        If Not myUploader.Excepcion Is Nothing Then
            'Se ha producido un error al tratar de subir el archivo
            MsgBox("Ocorreu un problema subindo o arquivo:" & vbNewLine & vbNewLine & myUploader.Excepcion.Message _
                    & vbNewLine & vbNewLine & myUploader.Excepcion.Source _
                    & vbNewLine & vbNewLine & "Non se forzou a versión.", MsgBoxStyle.Exclamation, "Erro")
        Else
            MsgBox("O arquivo foi subido correctamente.", MsgBoxStyle.Information, "Completado")
            ' The old-version cleanup runs before the version is forced; a failure while listing the
            ' server is shown, and the version is forced all the same.
            Try
                CompruebaVersionAntigua()
            Catch ex As Exception
                ControlErrores.Log(ex, Me)
            End Try
            FuerzaVersion()
        End If
    End Sub

#End Region

End Class
