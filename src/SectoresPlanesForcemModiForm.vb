Imports System.IO
Imports Recursos.Comun
Imports Recursos.Comun.ControlUX
Imports Recursos.Comun.Datos
Imports Recursos.Comun.ControlErrores
Imports Recursos.Comun.Eventos
Imports RecursosSPPF.ComunSPPF.Datos

Public Class SectoresPlanesForcemModiForm

    ''' <summary>
    ''' Holds the single record returned by ProcSelect. Its first row is filled on save and is read
    ''' back for the Id.
    ''' </summary>
    Private myDataTable As DataTable
    ''' <summary>
    ''' Year denominations for this sector, edited in memory and saved as a whole after the parent
    ''' record.
    ''' </summary>
    Private myDataTableDenominaciones As DataTable
    Private myColor As Color = New Color ' Color del control.
    ''' <summary>
    ''' While True, MuestraColor does nothing.
    ''' </summary>
    Private bCambiandoColor As Boolean ' Para evitar el refresco del color mientras que se asignan los colores rojo, verde y azul.
    ''' <summary>
    ''' Maximum accepted image file size, in bytes. All four image buttons compare the chosen file's
    ''' length against it.
    ''' </summary>
    Private Const iTamanoMaximoImagen As Integer = 303600
    ''' <summary>
    ''' Se carga el formulario.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub SectoresPlanesForcemModiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.AppStarting
            ' Con esto consigo que se cargue más rápido.
            SuspendLayout()
            CargaIconos(Me)
            ' Click is handled as well as ValueChanged, so the label is repainted when the spin
            ' buttons are used.
            AddHandler uxNumericUpDownRojo.ValueChanged, AddressOf MuestraColor
            AddHandler uxNumericUpDownRojo.Click, AddressOf MuestraColor
            AddHandler uxNumericUpDownVerde.ValueChanged, AddressOf MuestraColor
            AddHandler uxNumericUpDownVerde.Click, AddressOf MuestraColor
            AddHandler uxNumericUpDownAzul.ValueChanged, AddressOf MuestraColor
            AddHandler uxNumericUpDownAzul.Click, AddressOf MuestraColor
            ' Selecting all the text on focus lets a typed number replace the old value.
            AddHandler uxNumericUpDownRojo.GotFocus, AddressOf SeleccionaTodoEnFoco
            AddHandler uxNumericUpDownVerde.GotFocus, AddressOf SeleccionaTodoEnFoco
            AddHandler uxNumericUpDownAzul.GotFocus, AddressOf SeleccionaTodoEnFoco
            CargaAnos(uxcmbAno, 0)
            ' Se carga el registro seleccionado en el datagrid.
            ' Así accedo a los datos modificados y no a la caché de datos (evito tener que refrescar la consulta principal).
            myDataTable = Datos.Select(ProcSelect, NombreId, CStr(Id))
            ' No row means the Id did not match an existing record, so the controls keep their
            ' designer defaults.
            If myDataTable.Rows.Count > 0 Then
                Dim myRow As DataRow = myDataTable.Rows(0)
                PonerValor(myRow.Item("Codigo"), uxtxtCodigo)
                PonerValor(myRow.Item("Denominacion"), uxtxtDenominacion)
                PonerValor(myRow.Item("Rojo"), uxNumericUpDownRojo)
                PonerValor(myRow.Item("Verde"), uxNumericUpDownVerde)
                PonerValor(myRow.Item("Azul"), uxNumericUpDownAzul)
                PonerValor(myRow.Item("FondoAccionesFormativas"), uxPictureBoxFondoAccionesFormativas)
                PonerValor(myRow.Item("Logo"), uxPictureBoxLogo)
                PonerValor(myRow.Item("Portada"), uxPictureBoxPortada)
                PonerValor(myRow.Item("FondoIndice"), uxPictureBoxFondoIndice)
            End If
            myDataTableDenominaciones = Datos.Select("up_fx_SectoresPlanesForcem_Anos_Select", NombreId, Id)
            CargaGrid(myDataTableDenominaciones, uxgrdDenominaciones)
            '-----------------------------------------------------------------------------------------------------------
            ' Asigno el color y muestro su valor.
            MuestraColor(Me, New System.EventArgs)
            ResumeLayout()
            Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rutina que se ejecuta al pulsar sobre el botón "Guardar".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnGuardar.Click
        ' Creo el objeto que prepara los datos para que se puedan insertar o actualizar en la tabla.
        Dim gestor As New GestorEnlaces(myDataTable)
        ' One variable is reused for all four images, and a new stream is created for each one.
        Dim memstream As MemoryStream
        Try
            Cursor = Cursors.WaitCursor
            ' Comprobaciones.
            If MsgBox("¿Confirma que desexa gardar os datos?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmación") <> vbYes Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' On a validation failure the form stays open with the ErrorProvider marker showing.
            If Not Validacion() Then
                Cursor = Cursors.Default
                Exit Sub
            End If
            ' Se actualiza el registro con los datos que están en los controles.
            With gestor
                .ProcedimientoInsert = ProcInsert
                .ProcedimientoUpdate = ProcUpdate
                .RellenarPrimerRegistro = True

                .Add(NombreIdRegistro, NombreId, True)
                .Add("Codigo", "@Codigo").Valor = uxtxtCodigo.Text.Trim
                .Add("Denominacion", "@Denominacion").Valor = uxtxtDenominacion.Text.Trim
                ' These columns have no control on this form. They are listed without a value from
                ' the controls.
                .Add("Sitcps", "@Sitcps")
                .Add("Territorio", "@Territorio")
                .Add("Constituida", "@Constituida")
                .Add("Mesa", "@Mesa")
                .Add("Fc", "@Fc")
                .Add("Uc", "@Uc")
                .Add("Ts", "@Ts")
                .Add("Uic", "@Uic")
                .Add("Verde", "@Verde").Valor = Convert.ToInt32(uxNumericUpDownVerde.Value)
                .Add("Rojo", "@Rojo").Valor = Convert.ToInt32(uxNumericUpDownRojo.Value)
                .Add("Azul", "@Azul").Valor = Convert.ToInt32(uxNumericUpDownAzul.Value)
                'Imágenes
                If uxPictureBoxFondoAccionesFormativas.Image IsNot Nothing Then
                    memstream = New MemoryStream
                    ' Whatever the source file was, the image is written out as JPEG.
                    uxPictureBoxFondoAccionesFormativas.Image.Save(memstream, Imaging.ImageFormat.Jpeg)
                    .Add("FondoAccionesFormativas", "@FondoAccionesFormativas", SqlDbType.Image).Valor = memstream.GetBuffer
                Else
                    ' A picture box with no image sends DBNull, so clearing an image on the form
                    ' clears it in the stored record.
                    .Add("FondoAccionesFormativas", "@FondoAccionesFormativas", SqlDbType.Image).Valor = DBNull.Value
                End If
                If uxPictureBoxLogo.Image IsNot Nothing Then
                    memstream = New MemoryStream
                    uxPictureBoxLogo.Image.Save(memstream, Imaging.ImageFormat.Jpeg)
                    .Add("Logo", "@Logo", SqlDbType.Image).Valor = memstream.GetBuffer
                Else
                    .Add("Logo", "@Logo", SqlDbType.Image).Valor = DBNull.Value
                End If
                If uxPictureBoxPortada.Image IsNot Nothing Then
                    memstream = New MemoryStream
                    uxPictureBoxPortada.Image.Save(memstream, Imaging.ImageFormat.Jpeg)
                    .Add("Portada", "@Portada", SqlDbType.Image).Valor = memstream.GetBuffer
                Else
                    .Add("Portada", "@Portada", SqlDbType.Image).Valor = DBNull.Value
                End If
                If uxPictureBoxFondoIndice.Image IsNot Nothing Then
                    memstream = New MemoryStream
                    uxPictureBoxFondoIndice.Image.Save(memstream, Imaging.ImageFormat.Jpeg)
                    .Add("FondoIndice", "@FondoIndice", SqlDbType.Image).Valor = memstream.GetBuffer
                Else
                    .Add("FondoIndice", "@FondoIndice", SqlDbType.Image).Valor = DBNull.Value
                End If
                ' Se guardan los datos.
                .Actualiza()
            End With
            ' The parent must be saved before the year rows, because its Id is read back from the
            ' first row of myDataTable here. For a new sector this is the first point where the Id
            ' exists, and the year rows below need it.
            Id = CType(myDataTable.Rows(0).Item(NombreIdRegistro), Integer)
            ' Tabla temporal.
            gestor = New GestorEnlaces(myDataTableDenominaciones)
            '-------------------------
            With gestor
                .ProcedimientoInsert = "up_fx_SectoresPlanesForcem_Anos_Insert"
                .ProcedimientoUpdate = "up_fx_SectoresPlanesForcem_Anos_Update"
                .ProcedimientoDelete = "up_fx_SectoresPlanesForcem_Anos_Delete"
                .Add("IdSectorPlanForcemAno", "@IdSectorPlanForcemAno", True)
                .Add("IdAno", "@IdAno")
                .Add("Denominacion", "@Denominacion")
                ' The sector Id is sent as an extra parameter for every year row. Rows added while
                ' the sector was still new carry the Id the form had at that moment, so the column
                ' value cannot be relied on.
                .ParametrosExtra.Add("@IdSectorPlanForcem", Id)
                '--
                .Actualiza()
            End With
            '-------------------------
            OnFinGuardado()
            Me.Close()
            Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Validación del formulario antes de guardar los datos.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Validacion() As Boolean
        Try
            Validacion = True
            ' Validaciones. Utilizo el control "uxErrorProvider" para informar del error.
            If String.IsNullOrWhiteSpace(uxtxtCodigo.Text) Then
                uxErrorProvider.SetError(uxtxtCodigo, "Por favor, introduz un nome.")
                Validacion = False
                Exit Function
            Else
                ' A passing check clears any marker left by an earlier failed attempt.
                uxErrorProvider.SetError(uxtxtCodigo, "")
            End If
        Catch ex As Exception
            Validacion = False
            Log(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Rutina que muestra el color marcado.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub MuestraColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not bCambiandoColor Then
            ' All three values are limited to 0..255 by the designer Maximum, which is the range
            ' Color.FromArgb accepts; the typed text may be empty or out of range until validated,
            ' so it is not read. For example, 255, 128, 0 gives orange.
            myColor = Color.FromArgb(CInt(uxNumericUpDownRojo.Value), CInt(uxNumericUpDownVerde.Value), CInt(uxNumericUpDownAzul.Value))
            uxlblColor.BackColor = myColor
        End If
    End Sub

    ''' <summary>
    ''' Rutina que muestra la paleta de cores para escoller o definir unha nova cor.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnPaletaColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxbtnPaletaColor.Click
        ' Muestra una paleta de colores (el cuadro de diálogo "ColorDialog").
        Dim colorD As New ColorDialog
        colorD.FullOpen = True
        ' Se asigna el color asignado a la paleta personalizada, para que cuando se abra se muestre el color asignado.
        colorD.CustomColors(0) = myColor.ToArgb
        colorD.Color = myColor
        If colorD.ShowDialog() = DialogResult.OK Then
            bCambiandoColor = True
            uxNumericUpDownRojo.Value = colorD.Color.R
            uxNumericUpDownVerde.Value = colorD.Color.G
            ' bCambiandoColor is raised while the three values are assigned. Otherwise each
            ' ValueChanged would repaint with a mix of new and old components. For example, red
            ' would already be new while green and blue were still old. Because those repaints are
            ' suppressed, the explicit call below is required.
            uxNumericUpDownAzul.Value = colorD.Color.B
            bCambiandoColor = False
            MuestraColor(Me, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Rutina que permite cargar una imagen de "Portada".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnPortada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnPortada.Click
        Dim fichero As IO.FileInfo
        Dim openFD As New OpenFileDialog
        Try
            openFD.Filter = "Archivos de imagen (*.jpeg, *.jpg)|*.jpg; *.jpeg"
            openFD.FilterIndex = 0
            openFD.Title = "Buscar portada"
            openFD.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            If openFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                fichero = My.Computer.FileSystem.GetFileInfo(openFD.FileName)
                ' Todavía no se sabe si dejar que manden imágenes de más de 300 Kbytes. Se pone limite por si acaso.
                If fichero.Length > iTamanoMaximoImagen Then
                    ' After the message the picture box and path keep their previous values.
                    MsgBox("Non se pode asignar a imaxen porque mide máis de 300 kilobytes.", MsgBoxStyle.Information, "Atención")
                    Exit Sub
                End If
                uxtxtPortada.Text = openFD.FileName
                ' Read into memory, as the stored images are, so the file is not held open.
                PonerValor(IO.File.ReadAllBytes(openFD.FileName), uxPictureBoxPortada)
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rutina que permite cargar una imagen de "Logo".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnLogo.Click
        Dim fichero As IO.FileInfo
        Dim openFD As New OpenFileDialog
        Try
            openFD.Filter = "Archivos de imagen (*.jpeg, *.jpg)|*.jpg; *.jpeg"
            openFD.FilterIndex = 0
            openFD.Title = "Buscar logo"
            openFD.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            If openFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                fichero = My.Computer.FileSystem.GetFileInfo(openFD.FileName)
                ' Todavía no se sabe si dejar que manden imágenes de más de 300 Kbytes. Se pone limite por si acaso.
                If fichero.Length > iTamanoMaximoImagen Then
                    MsgBox("Non se pode asignar  imaxen porque mide máis de 300 kilobytes.", MsgBoxStyle.Information, "Atención")
                    Exit Sub
                End If
                uxtxtLogo.Text = openFD.FileName
                PonerValor(IO.File.ReadAllBytes(openFD.FileName), uxPictureBoxLogo)
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rutina que permite cargar una imagen de "Fondo del índice".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnFondoIndice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnFondoIndice.Click
        Dim fichero As IO.FileInfo
        Dim openFD As New OpenFileDialog
        Try
            openFD.Filter = "Archivos de imagen (*.jpeg, *.jpg)|*.jpg; *.jpeg"
            openFD.FilterIndex = 0
            openFD.Title = "Buscar fondo del índice"
            openFD.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            If openFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                fichero = My.Computer.FileSystem.GetFileInfo(openFD.FileName)
                ' Todavía no se sabe si dejar que manden imágenes de más de 300 Kbytes. Se pone limite por si acaso.
                If fichero.Length > iTamanoMaximoImagen Then
                    MsgBox("Non se pode asignar a imaxen porque mide máis de 300 kilobytes.", MsgBoxStyle.Information, "Atención")
                    Exit Sub
                End If
                uxtxtFondoIndice.Text = openFD.FileName
                PonerValor(IO.File.ReadAllBytes(openFD.FileName), uxPictureBoxFondoIndice)
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rutina que permite cargar una imagen de "Fondo de las acciones formativas".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnFondoAccionesFormativas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnFondoAccionesFormativas.Click
        Dim fichero As IO.FileInfo
        Dim openFD As New OpenFileDialog
        Try
            openFD.Filter = "Archivos de imagen (*.jpeg, *.jpg)|*.jpg; *.jpeg"
            openFD.FilterIndex = 0
            openFD.Title = "Buscar fondo de las acciones formativas"
            openFD.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop
            If openFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                fichero = My.Computer.FileSystem.GetFileInfo(openFD.FileName)
                ' Todavía no se sabe si dejar que manden imágenes de más de 300 Kbytes. Se pone limite por si acaso.
                If fichero.Length > iTamanoMaximoImagen Then
                    MsgBox("Non se pode asignar a imaxen porque mide máis de 300 kilobytes.", MsgBoxStyle.Information, "Atención")
                    Exit Sub
                End If
                uxtxtFondoAccionesFormativas.Text = openFD.FileName
                PonerValor(IO.File.ReadAllBytes(openFD.FileName), uxPictureBoxFondoAccionesFormativas)
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Rutina que permite borrar la imagen de "Portada".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnBorrarPortada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnBorrarPortada.Click
        ' Clearing both the path and the image means the next save sends DBNull for this image.
        uxtxtPortada.Text = String.Empty
        uxPictureBoxPortada.Image = Nothing
    End Sub

    ''' <summary>
    ''' Rutina que permite borrar la imagen de "Logo".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnBorrarLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnBorrarLogo.Click
        uxtxtLogo.Text = String.Empty
        uxPictureBoxLogo.Image = Nothing
    End Sub

    ''' <summary>
    ''' Rutina que permite borrar la imagen del "Fondo del índice".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnBorrarFondoIndice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnBorrarFondoIndice.Click
        uxtxtFondoIndice.Text = String.Empty
        uxPictureBoxFondoIndice.Image = Nothing
    End Sub

    ''' <summary>
    ''' Rutina que permite borrar la imagen del "Fondo de las acciones formativas".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub uxbtnBorrarFondoAccionesFormativas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnBorrarFondoAccionesFormativas.Click
        uxtxtFondoAccionesFormativas.Text = String.Empty
        uxPictureBoxFondoAccionesFormativas.Image = Nothing
    End Sub

    Private Sub uxbtnAnadir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnAnadir.Click
        If String.IsNullOrEmpty(uxtxtDenominacionLineas.Text) Then
            MsgBox("Escriba a denominación.", MsgBoxStyle.Exclamation, "Atención")
            uxtxtDenominacionLineas.Focus()
            Exit Sub
        End If
        ' SelectedIndex is -1 when no year is chosen, and SelectedValue would not be a usable id
        ' then.
        If uxcmbAno.SelectedIndex = -1 Then
            MsgBox("Seleccione un ano.", MsgBoxStyle.Exclamation, "Atención")
            uxcmbAno.Focus()
            Exit Sub
        End If
        ' Only one denomination per reference year is allowed. The new row is rejected if any row
        ' in the table already has the selected IdAno.
        If CompruebaValorRegistro(myDataTableDenominaciones, "IdAno", CStr(uxcmbAno.SelectedValue)) IsNot Nothing Then
            MsgBox("Xa existe un rexistro co ano indicado.", MsgBoxStyle.Information, "Atención")
            Exit Sub
        End If
        ' Rows are only added to the in-memory table. Nothing reaches the database until Guardar
        ' saves myDataTableDenominaciones.
        Dim newRow As DataRow = myDataTableDenominaciones.NewRow
        newRow.Item("IdSectorPlanForcem") = Id
        newRow.Item("IdAno") = uxcmbAno.SelectedValue
        ' The year text is copied as well as its id so the grid can show it without reloading the
        ' table.
        newRow.Item("Ano") = uxcmbAno.Text
        newRow.Item("Denominacion") = uxtxtDenominacionLineas.Text
        myDataTableDenominaciones.Rows.Add(newRow)
    End Sub

    Private Sub uxbtnModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnModificar.Click
        Dim duplicated As Boolean
        If String.IsNullOrEmpty(uxtxtDenominacionLineas.Text) Then
            MsgBox("Escriba a denominación.", MsgBoxStyle.Exclamation, "Atención")
            uxtxtDenominacionLineas.Focus()
            Exit Sub
        End If
        If uxcmbAno.SelectedIndex = -1 Then
            MsgBox("Seleccione un ano.", MsgBoxStyle.Exclamation, "Atención")
            uxcmbAno.Focus()
            Exit Sub
        End If
        ' Modifying needs a selected grid row as well as a year and a text, and the row is updated
        ' in place.
        Dim myRow As DataRow = CogeRegistroActual(uxgrdDenominaciones)
        If myRow Is Nothing Then
            MsgBox("Seleccione unha denominación.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If
        ' The duplicate check skips the row being edited. A row can therefore keep its own year,
        ' and only a different row with the same year blocks the change.
        Dim myRows As List(Of DataRow) = CompruebaValorRegistros(myDataTableDenominaciones, "IdAno", CStr(uxcmbAno.SelectedValue))
        If myRows.Count <> 0 Then
            Dim myRowMismoAno As DataRow
            For Each myRowMismoAno In myRows
                If myRowMismoAno IsNot myRow Then
                    duplicated = True
                    Exit For
                End If
            Next
        End If
        If duplicated Then
            MsgBox("Xa existe un rexistro co ano indicado.", MsgBoxStyle.Information, "Atención")
            Exit Sub
        End If
        myRow.Item("IdSectorPlanForcem") = Id
        myRow.Item("IdAno") = uxcmbAno.SelectedValue
        myRow.Item("Ano") = uxcmbAno.Text
        myRow.Item("Denominacion") = uxtxtDenominacionLineas.Text
    End Sub

    Private Sub uxbtnEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnEliminar.Click
        ' Elimina un registro.
        Dim myRow As DataRow = CogeRegistroActual(uxgrdDenominaciones)
        ' A message is shown instead of attempting a delete when no row is selected.
        If myRow Is Nothing Then
            MsgBox("Seleccione unha denominación.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If
        EliminarRegistro(uxgrdDenominaciones)
    End Sub
End Class
