' Lists version records in a grid and lets the user filter, view, create, modify and delete them.
' Load wires the toolbar and search button to the handlers here and builds a ThreadConsulta over
' ProcSelect and myDataTable. Busqueda turns each checked filter into a named parameter for that
' thread and then runs it. Nuevo, Ver and Modificar open a ControlVersionesModiForm as an MDI
' child, and ActualizaGrid, given a record id, refreshes or adds that single row. myDataTable is
' the shared state: the thread's table replaces it when a search ends, and deletion, row refresh
' and the record counter all work on it.
Imports Recursos
Imports Recursos.Comun
Imports Recursos.Comun.ControlUX
Imports Recursos.Comun.Datos
Imports Recursos.Comun.Threads

''' <summary>
''' Overrides ActualizaGrid, ActualizaContador, ThreadConsulta_FinBusqueda and GroupBoxClickElemento
''' from its base form, so those members are called through the base type as well as from here.
''' </summary>
Public Class ControlVersionesForm

#Region " Declaracions "

    'Data table onde se mantén os datos do grid
    Private myDataTable As New DataTable

    'Thread de enchido asíncrono
    Private WithEvents myThreadConsulta As ThreadConsulta

    'Formulario asociado para xestionar as modificacións do rexistro
    Private WithEvents myModiForm As ControlVersionesModiForm

#End Region 'Declaracions

#Region " Eventos "

    ''' <summary>
    ''' Evento axuste do combobox módulo ao seleccionalo
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub uxCheckBoxModulo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxCheckBoxModulo.CheckedChanged
        ' The module list comes from the TelrivelGestion_Modulo_Select procedure, with Nombre as
        ' the shown text and IdModulo as the SelectedValue that Busqueda later sends as @IdModulo.
        CargaFiltro(uxCheckBoxModulo, uxComboBoxModulo, "TelrivelGestion_Modulo_Select", "Nombre", "IdModulo", True)
    End Sub

    ''' <summary>
    ''' Evento activo/descatívanse os controis de versión principal
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub uxCheckBoxVersionPrincipal_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxCheckBoxVersionPrincipal.CheckedChanged
        CargaFiltro(uxCheckBoxVersionPrincipal, uxTextBoxVersionPrincipal)
    End Sub

    ''' <summary>
    ''' Each filter checkbox hands its own input controls to CargaFiltro, so adding a filter means a
    ''' checkbox, its controls, one handler like this and a matching block in Busqueda.
    ''' </summary>
    Private Sub uxCheckBoxVersionSecundaria_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxCheckBoxVersionSecundaria.CheckedChanged
        CargaFiltro(uxCheckBoxVersionSecundaria, uxTextBoxVersionSecundaria)
    End Sub

    Private Sub uxCheckBoxPublicado_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxCheckBoxPublicado.CheckedChanged
        CargaFiltro(uxCheckBoxPublicado, uxComboBoxIPublicado)
    End Sub
    ''' <summary>
    ''' Evento activo/descatívanse os controis de texto
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub uxCheckBoxTexto_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxCheckBoxTexto.CheckedChanged
        CargaFiltro(uxCheckBoxTexto, uxTextBoxTexto)
    End Sub

    Private Sub uxCheckBoxFechaDesarrollo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxCheckBoxFechaDesarrollo.CheckedChanged
        ' Date filters pass both pickers and the label between them, because Busqueda sends both
        ' bounds of the range as separate parameters.
        CargaFiltro(uxCheckBoxFechaDesarrollo, uxDateTimePickerFechaDesarrolloDesde, uxDateTimePickerFechaDesarrolloHasta, uxLabelFechaDesarrolloHasta)
    End Sub

    Private Sub uxCheckBoxFechaPublicacion_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxCheckBoxFechaPublicacion.CheckedChanged
        CargaFiltro(uxCheckBoxFechaPublicacion, uxDateTimePickerFechaPublicacionDesde, uxDateTimePickerFechaPublicacionHasta, uxLabelFechaPublicacionHasta)
    End Sub

    Private Sub Nuevo(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' A new record is opened with Id 0 and, unlike Ver and Modificar, is not added to
            ' ColeccionIds.
            myModiForm = New ControlVersionesModiForm
            ' New and modified records get different FinGuardado handlers, so a save can be
            ' handled differently for each case.
            AddHandler myModiForm.FinGuardado, AddressOf ModiForm_FinGuardado_Nuevo
            AddHandler myModiForm.FormClosed, AddressOf ModiForm_FormClosed
            myModiForm.Id = 0
            myModiForm.MdiParent = GLOBAL_FormularioPrincipalInstancia
            myModiForm.Show()
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Ver(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mydatarow As DataRow
        Try
            mydatarow = CogeRegistroActual(uxDataGridView)
            If mydatarow Is Nothing Then
                MsgBox("Seleccione un rexistro.", MsgBoxStyle.Information, "Modificación")
                Exit Sub
            End If

            ' Ver attaches no FinGuardado handler and sets ModoVer, so this path opens the record
            ' for viewing rather than saving.
            myModiForm = New ControlVersionesModiForm

            AddHandler myModiForm.FormClosed, AddressOf ModiForm_FormClosed
            myModiForm.Id = CInt(mydatarow(NombreIdRegistro))
            myModiForm.MdiParent = GLOBAL_FormularioPrincipalInstancia
            myModiForm.ModoVer = True
            ' The viewed id is recorded in ColeccionIds before the form is shown; Modificar does
            ' the same.
            ColeccionIds.Add(myModiForm.Id)
            myModiForm.Show()
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Modificar(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim mydatarow As DataRow
        Try
            mydatarow = CogeRegistroActual(uxDataGridView)
            If mydatarow Is Nothing Then
                MsgBox("Seleccione un rexistro.", MsgBoxStyle.Information, "Modificación")
                Exit Sub
            End If

            myModiForm = New ControlVersionesModiForm
            AddHandler myModiForm.FinGuardado, AddressOf ModiForm_FinGuardado_Modi
            AddHandler myModiForm.FormClosed, AddressOf ModiForm_FormClosed
            myModiForm.Id = CInt(mydatarow(NombreIdRegistro))
            myModiForm.MdiParent = GLOBAL_FormularioPrincipalInstancia
            ' The id is recorded just before Show, after every property has been set, so a failure
            ' earlier in the Try leaves ColeccionIds unchanged.
            ColeccionIds.Add(myModiForm.Id)
            myModiForm.Show()
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Eliminar(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim mydatarow As DataRow
        Try
            mydatarow = CogeRegistroActual(uxDataGridView)

            If mydatarow Is Nothing Then
                MsgBox("Seleccione un rexistro.", MsgBoxStyle.Information, "Modificación")
                Exit Sub
            End If

            ' Deletion stops when AvisoEnUso returns True for the selected row; the message passed
            ' here is the text meant for that case.
            If AvisoEnUso("Non se pode eliminar o rexistro seleccionado porque estase visualizando.", mydatarow) Then
                Exit Sub
            End If

            ' A row whose Publicado column converts to 1 is never deleted; any other value passes
            ' this check.
            If CInt(mydatarow("Publicado")) = 1 Then
                MsgBox("Non se pode eliminar unha versión que xa foi publicada.", MsgBoxStyle.Information, "Modificación")
                Exit Sub
            End If

            If MsgBox("¿Confirma a eliminación do rexistro?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, "Confirmación") = MsgBoxResult.Yes Then
                Cursor = Cursors.WaitCursor
                ' The record is deleted on the server first; only if that call returns without
                ' throwing is the local row removed, so a failure leaves the grid as it was and
                ' the Catch restores the cursor.
                Execute(ProcDelete, NombreId, CStr(mydatarow(NombreIdRegistro)))
                mydatarow.Delete()
                ' AcceptChanges turns the Deleted row into a real removal, so the row count used
                ' by ActualizaContador drops by one without a new query.
                myDataTable.AcceptChanges()
                ActualizaContador()
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Cursor = Cursors.Default
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Filtrar(ByVal sender As System.Object, ByVal e As System.EventArgs)
        VisibilidadFiltros(uxGroupBoxFiltros, uxDataGridView, Nothing)
    End Sub

    Private Sub Buscar(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Busqueda()

        ' When the search was started from the toolbar button and the filter group is visible,
        ' Filtrar is called again to pass the group back through VisibilidadFiltros; the plain
        ' uxButtonBuscar does not do this.
        If uxGroupBoxFiltros.Visible And (TypeName(sender) = "ToolStripButton") Then
            Filtrar(Nothing, Nothing)
        End If
    End Sub

    Private Sub ControlVersionesForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.AppStarting
            Me.SuspendLayout()

            ' Filtrar is called once at load so VisibilidadFiltros sets the filter group's initial
            ' state before the rest of the form is set up.
            Filtrar(Nothing, Nothing)

            ' The thread is built over myDataTable and given the grid, search button, progress bar
            ' and status label it works with; FormatearColumnas is set before any search can run.
            myThreadConsulta = New ThreadConsulta(Me, ProcSelect, myDataTable)
            myThreadConsulta.DataGridView = uxDataGridView
            myThreadConsulta.Button = uxButtonBuscar
            myThreadConsulta.ToolStripProgressBar = uxToolStripProgressBar
            myThreadConsulta.ToolStripStatusLabel = uxToolStripStatusLabelRegistros
            myThreadConsulta.FormatearColumnas = True

            ' Only these three checkboxes get the Click handler that calls CompruebaCoherencia;
            ' the other filter checkboxes do not.
            AddHandler uxCheckBoxVersionPrincipal.Click, AddressOf GroupBoxClickElemento
            AddHandler uxCheckBoxFechaDesarrollo.Click, AddressOf GroupBoxClickElemento
            AddHandler uxCheckBoxModulo.Click, AddressOf GroupBoxClickElemento

            AddHandler uxToolStripButtonNuevo.Click, AddressOf Nuevo
            AddHandler uxToolStripButtonVer.Click, AddressOf Ver
            AddHandler uxToolStripButtonModificar.Click, AddressOf Modificar
            AddHandler uxToolStripButtonEliminar.Click, AddressOf Eliminar
            AddHandler uxToolStripButtonSalir.Click, AddressOf Salir
            AddHandler uxToolStripButtonFiltrar.Click, AddressOf Filtrar
            AddHandler uxToolStripButtonBuscar.Click, AddressOf Buscar

            AddHandler uxButtonBuscar.Click, AddressOf Buscar

            ' Each toolbar button's Tag holds the same handler it is wired to, as an EventHandler
            ' delegate, set before InicializaFormulario runs.
            uxToolStripButtonNuevo.Tag = New EventHandler(AddressOf Nuevo)
            uxToolStripButtonVer.Tag = New EventHandler(AddressOf Ver)
            uxToolStripButtonModificar.Tag = New EventHandler(AddressOf Modificar)
            uxToolStripButtonEliminar.Tag = New EventHandler(AddressOf Eliminar)
            uxToolStripButtonSalir.Tag = New EventHandler(AddressOf Salir)
            uxToolStripButtonFiltrar.Tag = New EventHandler(AddressOf Filtrar)
            uxToolStripButtonBuscar.Tag = New EventHandler(AddressOf Buscar)

            InicializaFormulario(Me)

            ' Outside a debugger the New, Modify and Delete buttons are hidden and the Publicado
            ' filter is forced to value 1 and locked, so every search then includes @Publicado =
            ' 1.
            If Not Debugger.IsAttached Then
                uxToolStripButtonNuevo.Visible = False
                uxToolStripButtonModificar.Visible = False
                uxToolStripButtonEliminar.Visible = False
                uxCheckBoxPublicado.Checked = True
                uxComboBoxIPublicado.SelectedValue = 1
                uxCheckBoxPublicado.Enabled = False
                uxComboBoxIPublicado.Enabled = False
            End If

            Me.ResumeLayout()
            Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Busqueda()
        Dim myGestorParametros As New GestorParametros
        Try
            ' Parameters and the filter label are rebuilt only while the thread is Libre; Ejecuta
            ' below is called in either case.
            If myThreadConsulta.Estado = ThreadConsulta.EstadoThread.Libre Then
                myGestorParametros = New GestorParametros
                ' The progress bar is set to 10 here, before the parameters are built.
                uxToolStripProgressBar.Value = 10

                ' The filter label text is built in three steps: InicializaCadenaFiltro, one
                ' CreaCadenaFiltro per checked filter, then FinalizaCadenaFiltro, in that order.
                InicializaCadenaFiltro(uxToolStripStatusLabelFiltro.Text)

                ' Only checked filters add parameters; with Modulo and VersionPrincipal "3"
                ' checked, the thread gets exactly @IdModulo and @VersionPrincipal = "3".
                If uxCheckBoxPublicado.Checked Then
                    myGestorParametros.Add("@Publicado", uxComboBoxIPublicado.SelectedValue)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxPublicado, uxComboBoxIPublicado)
                End If

                If uxCheckBoxModulo.Checked Then
                    myGestorParametros.Add("@IdModulo", uxComboBoxModulo.SelectedValue)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxModulo, uxComboBoxModulo)
                End If

                If uxCheckBoxVersionPrincipal.Checked Then
                    myGestorParametros.Add("@VersionPrincipal", uxTextBoxVersionPrincipal.Text)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxVersionPrincipal, uxTextBoxVersionPrincipal, CadenaArgs.Numero)
                End If

                If uxCheckBoxVersionSecundaria.Checked Then
                    myGestorParametros.Add("@VersionSecundaria", uxTextBoxVersionSecundaria.Text)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxVersionSecundaria, uxTextBoxVersionSecundaria, CadenaArgs.Numero)
                End If

                ' A checked date range always sends both bounds, so two parameters are added for
                ' one checkbox.
                If uxCheckBoxFechaDesarrollo.Checked Then
                    myGestorParametros.Add("@FechaInicioDesarrolloDesde", uxDateTimePickerFechaDesarrolloDesde.Value)
                    myGestorParametros.Add("@FechaInicioDesarrolloHasta", uxDateTimePickerFechaDesarrolloHasta.Value)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxFechaDesarrollo, uxDateTimePickerFechaDesarrolloDesde, uxDateTimePickerFechaDesarrolloHasta)
                End If
                If uxCheckBoxFechaPublicacion.Checked Then
                    myGestorParametros.Add("@FechaPublicacionDesde", uxDateTimePickerFechaPublicacionDesde.Value)
                    myGestorParametros.Add("@FechaPublicacionHasta", uxDateTimePickerFechaPublicacionHasta.Value)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxFechaPublicacion, uxDateTimePickerFechaPublicacionDesde, uxDateTimePickerFechaPublicacionHasta)
                End If

                If uxCheckBoxTexto.Checked Then
                    myGestorParametros.Add("@Texto", uxTextBoxTexto.Text)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxTexto, uxTextBoxTexto, CadenaArgs.Texto)
                End If

                ' The parameter set is replaced as a whole, so filters unchecked since the last
                ' search are not sent again.
                myThreadConsulta.GestorParametros = myGestorParametros

                FinalizaCadenaFiltro(uxToolStripStatusLabelFiltro.Text)
            End If

            myThreadConsulta.Ejecuta()
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

#End Region 'Eventos

#Region " Métodos "

    ''' <summary>
    ''' Looks up id in myDataTable; if absent, for example a new record or one outside the current
    ''' filter, its row is fetched and added, otherwise the existing row is refreshed in place. Both
    ''' paths read Rows(0) of the single-record result.
    ''' </summary>
    Public Overrides Sub ActualizaGrid(ByRef id As Integer)
        Dim myDataRow As DataRow
        myDataRow = CompruebaValorRegistro(myDataTable, NombreIdRegistro, CStr(id))
        If myDataRow Is Nothing Then
            Cursor = Cursors.WaitCursor
            Dim myDataTableActualizacion As DataTable
            myDataTableActualizacion = [Select](ProcSelect, NombreId, CStr(id))
            FormateaDataTable(myDataTableActualizacion, uxDataGridView)

            'Se non existe no datatable principal (esta filtrado) no evento anterior non se selecciono o rexistro
            'actualizase o datable principal con add ou import row
            'e en ambos casos o datarow pasa a segmento e non pertence ó datatable secundario
            If myDataTable.Rows.Count = 0 Then
                'Engádese o rexistro á táboa principal, e a grella pasa a amosala
                myDataTable = myDataTableActualizacion
                ' An empty table is replaced by the one-row result and the grid rebound to it, so
                ' myDataTable and the grid's source stay the same object.
                uxDataGridView.DataSource = myDataTable
            Else
                ' With rows already present the fetched row is copied in with ImportRow; for a
                ' grid of 10 rows the counter then shows 11.
                myDataTable.ImportRow(myDataTableActualizacion.Rows(0))
            End If
            ActualizaContador()
            Cursor = Cursors.Default
        Else
            Cursor = Cursors.WaitCursor
            Dim myDataTableActualizacion As DataTable
            ' The row is re-read by the id stored in the grid row and formatted like the grid
            ' before its values are copied.
            myDataTableActualizacion = [Select](ProcSelect, NombreId, CStr(myDataRow(NombreIdRegistro)))
            FormateaDataTable(myDataTableActualizacion, uxDataGridView)
            ' Copying ItemArray updates the existing DataRow rather than replacing it, so its
            ' position in the table is kept.
            myDataRow.ItemArray = myDataTableActualizacion.Rows(0).ItemArray
            Cursor = Cursors.Default
        End If
    End Sub

    Public Overrides Sub ActualizaContador()
        ' Reads the count from myDataTable, so it is correct only while that field holds the table
        ' the grid shows; with 3 rows it reads "Mostrando 3 registro(s)".
        uxToolStripStatusLabelRegistros.Text = "Mostrando " & myDataTable.Rows.Count & " registro(s)"
    End Sub

    ''' <summary>
    ''' When a search ends, the field is pointed at the thread's table so that Eliminar,
    ''' ActualizaGrid and ActualizaContador work on the rows of that search.
    ''' </summary>
    Public Overrides Sub ThreadConsulta_FinBusqueda(ByVal sender As Object, ByVal e As EventArgs) Handles myThreadConsulta.FinBusqueda
        myDataTable = myThreadConsulta.DataTable
    End Sub

    ''' <summary>
    ''' Runs on the Click of the three checkboxes wired in Load and hands the filter group and grid
    ''' to CompruebaCoherencia.
    ''' </summary>
    Public Overrides Sub GroupBoxClickElemento(ByVal sender As Object, ByVal e As EventArgs)
        CompruebaCoherencia(uxGroupBoxFiltros, uxDataGridView)
    End Sub

#End Region 'Métodos
End Class
