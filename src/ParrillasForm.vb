' Lists grids ("parrillas") in a data grid and lets the user filter them, open them to view, edit
' or create, delete them and export the selected one's templates to Excel. Each filter checkbox
' enables its input through CargaFiltro. Busqueda gathers the checked filters into a
' GestorParametros and starts myThreadConsulta in the background. When the thread raises
' FinBusqueda, its table replaces myDataTable and PintaGrid colours the rows. A second thread
' fills the client list for the chosen initial letter. ParrillasForm_Load must run first, because
' it creates both threads and wires every toolbar handler.
Imports System.Windows.Forms
Imports Recursos
Imports Recursos.Comun.ControlUX
Imports Recursos.Comun.ControlErrores
Imports Recursos.Comun.Threads
Imports Recursos.Comun.Datos
Imports RecursosSPPF

Public Class ParrillasForm

    ' Datatable
    Dim myDataTable As DataTable = New DataTable

    ' Datatable
    Dim myDataTableClientes As DataTable

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below receive FinBusqueda and FinCancelacion;
    ''' both threads stay Nothing until ParrillasForm_Load creates them.
    ''' </summary>
    Private WithEvents myThreadConsulta As ThreadConsulta
    Private WithEvents myThreadClientes As ThreadConsulta

    ''' <summary>
    ''' Holds only the most recently opened edit form; opening another replaces the reference, while
    ''' the handlers added to earlier instances stay attached to them.
    ''' </summary>
    Private WithEvents myModiForm As ParrillasModiForm
    Private WithEvents myContextMenuStrip As ContextMenuStrip = New ContextMenuStrip

    ''' <summary>
    ''' Lógica secundaria para cargar objetos
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <history>
    ''' 12/03/2008
    ''' </history>
    Private Sub uxCheckBoxNombreParrilla_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCheckBoxNombreParrilla.CheckedChanged
        Try
            CargaFiltro(uxCheckBoxNombreParrilla, uxTextBoxNombreParrilla)
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxTarifa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCheckBoxTarifa.CheckedChanged
        Try
            ' Resets the tariff to its first entry on both checking and unchecking; Busqueda sends
            ' SelectedIndex, so index 0 is what gets filtered on unless the user picks another.
            uxComboBoxTarifa.SelectedIndex = 0
            CargaFiltro(uxCheckBoxTarifa, uxComboBoxTarifa)
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxSectores_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCheckBoxSectores.CheckedChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Unlike the text filters, a loader delegate is passed so CargaFiltro can fill the
            ' sector list; the wait cursor covers that load.
            CargaFiltro(uxCheckBoxSectores, uxListBoxSectores, AddressOf ComunSPPF.Datos.CargaSectores)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxClientes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCheckBoxClientes.CheckedChanged
        Try
            ' When no letter is selected, setting Text selects the "A" item and raises
            ' SelectedIndexChanged, so CargaClientes runs. Checked already holds its new value
            ' here, so checking the box starts loading the clients for "A".
            If uxListBoxLetras.SelectedIndex = -1 Then
                uxListBoxLetras.Text = "A"
            End If
            ' The client list and the letter list are enabled or disabled together by the same
            ' checkbox.
            CargaFiltro(uxCheckBoxClientes, uxListBoxClientes)
            CargaFiltro(uxCheckBoxClientes, uxListBoxLetras)
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxTiposPlan_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCheckBoxTiposPlan.CheckedChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            CargaFiltro(uxCheckBoxTiposPlan, uxListBoxTiposPlan, AddressOf ComunSPPF.Datos.CargaPlanTipo)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxAñoPlantilla_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCheckBoxAñoPlantilla.CheckedChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            CargaFiltro(uxCheckBoxAñoPlantilla, uxComboBoxAñoPlantilla)

            ' The years are loaded only while the combo is empty, so later toggles of the checkbox
            ' reuse the items already loaded.
            If uxComboBoxAñoPlantilla.Items.Count = 0 Then
                ComunSPPF.Datos.CargaAnos(uxComboBoxAñoPlantilla)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxCodigoPlantilla_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCheckBoxCodigoPlantilla.CheckedChanged
        Try
            CargaFiltro(uxCheckBoxCodigoPlantilla, uxTextBoxCodigoPlantilla)
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxDenominacionPlantilla_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCheckBoxDenominacionPlantilla.CheckedChanged
        Try
            CargaFiltro(uxCheckBoxDenominacionPlantilla, uxTextBoxDenominacionPlantilla)
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxModalidadPlantilla_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxCheckBoxModalidadPlantilla.CheckedChanged
        Try
            CargaFiltro(uxCheckBoxModalidadPlantilla, uxComboBoxModalidadPlantilla)

            ' Busqueda sends this combo's SelectedIndex, so a selection is forced here so that -1
            ' is never sent.
            If uxComboBoxModalidadPlantilla.SelectedIndex = -1 Then
                uxComboBoxModalidadPlantilla.SelectedIndex = 0
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Lógica terciaria para cargar objetos
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <history>
    ''' 12/03/2008
    ''' </history>
    Private Sub CargaClientes(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A fresh parameter set on each call, so the letter from an earlier load is never carried
        ' over.
        Dim myGestorParametros As GestorParametros = New GestorParametros
        Try
            If uxCheckBoxClientes.Checked Then
                Me.Cursor = Cursors.AppStarting

                ' The caption shows progress until myThreadClientes_FinBusqueda puts back
                ' "Clientes".
                uxCheckBoxClientes.Text = "Cargando clientes..."
                myGestorParametros.Add("@Letra", uxListBoxLetras.Text)
                myGestorParametros.Add("@IncluidoEnAlgunaParrilla", 1)

                myThreadClientes.GestorParametros = myGestorParametros
                ' Runs asynchronously; the list box is bound only when the thread raises
                ' FinBusqueda.
                myThreadClientes.Ejecuta()
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Nuevo(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            myModiForm = New ParrillasModiForm
            ' Only the new and modify paths subscribe to FinGuardado, each with its own handler;
            ' the view path listens only for FormClosed.
            AddHandler myModiForm.FinGuardado, AddressOf ModiForm_FinGuardado_Nuevo
            AddHandler myModiForm.FormClosed, AddressOf ModiForm_FormClosed

            ' Leva un id a 0 para indicar a subfomulario que é por insert
            myModiForm.Id = 0
            ' Parents the edit form to the main MDI window instead of showing it as a separate
            ' top-level form.
            myModiForm.MdiParent = GLOBAL_FormularioPrincipalInstancia
            myModiForm.Show()

        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Ver(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim myDataRow As DataRow
            myDataRow = CogeRegistroActual(uxDataGridView)

            ' Si el recordset está abierto y no está vacío, se deja editar
            ' Si el recordset no está abierto o está abierto vacío, no se deja editar
            If myDataRow Is Nothing Then
                MsgBox("Seleccione un rexistro.", MsgBoxStyle.Information, "Modificación")
                Return
            End If

            ' No FinGuardado handler here, since the form opens with ModoVer set and is not
            ' expected to save.
            myModiForm = New ParrillasModiForm
            AddHandler myModiForm.FormClosed, AddressOf ModiForm_FormClosed

            myModiForm.Id = myDataRow.Item(NombreIdRegistro)
            myModiForm.MdiParent = GLOBAL_FormularioPrincipalInstancia

            myModiForm.ModoVer = True
            ' The id is recorded before Show so the record counts as open; Nuevo skips this
            ' because Id 0 has no existing record.
            ColeccionIds.Add(myModiForm.Id)
            myModiForm.Show()
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Modificar(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim myDataRow As DataRow
            myDataRow = CogeRegistroActual(uxDataGridView)

            ' Si el recordset está abierto y no está vacío, se deja editar
            ' Si el recordset no está abierto o está abierto vacío, no se deja editar
            If myDataRow Is Nothing Then
                MsgBox("Seleccione un rexistro.", MsgBoxStyle.Information, "Modificación")
                Return
            End If

            ' Same as Ver, but editable, with a save handler that updates the existing row.
            myModiForm = New ParrillasModiForm
            AddHandler myModiForm.FinGuardado, AddressOf ModiForm_FinGuardado_Modi
            AddHandler myModiForm.FormClosed, AddressOf ModiForm_FormClosed

            myModiForm.Id = myDataRow.Item(NombreIdRegistro)
            myModiForm.MdiParent = GLOBAL_FormularioPrincipalInstancia
            ColeccionIds.Add(myModiForm.Id)
            myModiForm.Show()
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Eliminar(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim myDataRow As DataRow
        Dim dtRelacionados As DataTable = New DataTable
        Dim myDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
        Dim myCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim aviso As String

        Try
            myDataRow = CogeRegistroActual(uxDataGridView)
            If myDataRow Is Nothing Then
                MsgBox("Seleccione un rexistro.", MsgBoxStyle.Information, "Modificación")
                Return
            End If

            ' Stops the delete when AvisoEnUso returns True, which shows the given message for a
            ' row that is open in another form.
            If AvisoEnUso("No se puede eliminar el registro seleccionado porque se está visualizando.", myDataRow) Then
                Return
            End If

            myCommand.CommandType = CommandType.StoredProcedure
            ' Stored procedure that counts the records related to this grid; the count only
            ' changes the wording of the confirmation.
            myCommand.CommandText = "up_fx_Parrillas_CompruebaSiRegistrosRelacionados"

            ' Instanciamos la conexión única
            myCommand.Connection = GLOBAL_Conexion.CogeConexion()

            myCommand.Parameters.Add(New SqlClient.SqlParameter("@IdParrilla", myDataRow.Item(NombreIdRegistro)))

            myDataAdapter.SelectCommand = myCommand
            myDataAdapter.Fill(dtRelacionados)

            ' Reads the first result row, so an empty result throws and ends up in Log. With a
            ' count of 0 the plain prompt appears; any other count shows the related-records
            ' warning, but Yes still deletes.
            If CInt(dtRelacionados.Rows(0).Item("RegistrosRelacionados")) = 0 Then
                aviso = "¿Confirma a eliminación do rexistro?"
            Else
                aviso = "A Parrilla ten rexistros relacionados. ¿Confirma que desexa eliminala?"
            End If

            ' Adding the two styles combines an exclamation icon with Yes/No buttons.
            If MsgBox(aviso, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Confirmación") = MsgBoxResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                ' Mandamos nombre del KEY_FIELD, nombre de id del recordset y el valor de ese id
                Execute(ProcDelete, Me.NombreId, CStr(myDataRow.Item(Me.NombreIdRegistro)))
                ' Borra el registro del datatable, así no hay que hacer una 
                ' select de nuevo para actualizar los datos
                myDataRow.Delete()
                ' Committing the deletion drops the row from the table, so ActualizaContador
                ' counts one fewer without running another select.
                myDataTable.AcceptChanges()
                ActualizaContador()
                Me.Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Filtrar(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Switches between the filter tabs and the grid, then shows or hides the colour legend
            ' to match.
            AlternarFiltros(uxTabControlFiltros, uxDataGridView, uxButtonBuscar)
            VisibilidadLeyenda(uxGroupBoxLeyenda, uxDataGridView)
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub Buscar(ByVal sender As Object, ByVal e As System.EventArgs)
        Busqueda()
        ' Si se pulsa el botón buscar y el tab de criterios está visible, 
        ' se oculta
        If uxTabControlFiltros.Visible And TypeName(sender) = "ToolStripButton" Then
            Filtrar(Nothing, Nothing)
        End If
    End Sub

    Private Sub VerRestricciones(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If myDataTable.Rows.Count > 0 Then
                Dim drActual As DataRow

                ' Coge a fila do registro seleccionado
                drActual = CogeRegistroActual(uxDataGridView)

                ' Opens the restrictions form through the compatibility layer, passing the
                ' selected row's idparrilla. With no row selected, drActual is Nothing and the
                ' resulting exception is logged.
                Recursos.Comun.Compatibilidad.MuestraFormulario(Recursos.Comun.Compatibilidad.Aplicacion.SPPF, "frmAccionesFormativasRestricciones", CType(drActual.Item("idparrilla"), Integer))
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub ExcelPlantillasIncluidas(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim informacionRangos As Recursos.Comun.Office.InfoRangoExcelColeccion = New Recursos.Comun.Office.InfoRangoExcelColeccion
        Dim row_actual As Integer, idParrilla As Integer
        Dim dtPlantillas As DataTable, dtSectores As DataTable
        ' Necesario para pasar un array al entrar en la función
        Dim columnas() As String
        Dim sectores As System.Text.StringBuilder = New System.Text.StringBuilder()

        Try
            If myDataTable.Rows.Count > 0 Then
                ' The export always covers the grid on the selected row; its id drives both
                ' queries below.
                idParrilla = CogeRegistroActual(uxDataGridView).Item("idparrilla")

                ' Incluye as plantillas por sector e por parrilla (sen restricción de prioridade) para a parrilla actual
                dtPlantillas = Recursos.Comun.Datos.Select("up_fx_PlantillasAccionParrillas_Select", "@IdParrilla", idParrilla)
                dtSectores = Recursos.Comun.Datos.Select("up_fx_ParrillasSectores_Select", "@IdParrilla", idParrilla)

                ' The keys are "row,column" strings. Data rows start at row 5, so 3 templates give
                ' a range from row 5 to row 3 + 4 = 7 in column 4.
                informacionRangos.Add("5,4", 5, 4, dtPlantillas.Rows.Count + 4, 4, "", 0, True)
                informacionRangos.Add("4,4", 4, 4, "Acciones formativas", "", 0, Recursos.Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.NONE, False, False, False, Recursos.Comun.Office.InfoRangoExcel.ColorExcel.BLACK, Recursos.Comun.Office.InfoRangoExcel.ColorExcel.PALE_BLUE, False)
                ' Title cell, merged across columns 2 to 6 of row 2, holding the grid's name.
                informacionRangos.Add("2,2", 2, 2, 2, 6, CogeRegistroActual(uxDataGridView).Item("nombreparrilla"), "Verdana", 12, Recursos.Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.CENTER, True, True, True, Recursos.Comun.Office.InfoRangoExcel.ColorExcel.BLACK, Recursos.Comun.Office.InfoRangoExcel.ColorExcel.LIGHT_ORANGE, True)

                ' Joins the sector names with ", ", so sectors "A" and "B" become "A, B"; the
                ' separator is added only once the builder already holds text.
                For row_actual = 0 To dtSectores.Rows.Count - 1
                    If sectores.ToString <> "" Then
                        sectores.Append(", ")
                    End If
                    sectores.Append(CStr(dtSectores.Rows(row_actual).Item("Sector")))
                Next

                informacionRangos.Add("3,2", 3, 2, 3, 6, sectores.ToString, "Verdana", 10, Recursos.Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.CENTER, False, False, False, Recursos.Comun.Office.InfoRangoExcel.ColorExcel.DARK_BLUE, Recursos.Comun.Office.InfoRangoExcel.ColorExcel.LIGHT_TURQUOISE, True)
                informacionRangos.Add("4,3", 4, 3, "Código - Grupo acciones", "", 0, Recursos.Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.NONE, False, False, False, Recursos.Comun.Office.InfoRangoExcel.ColorExcel.NONE, Recursos.Comun.Office.InfoRangoExcel.ColorExcel.PALE_BLUE, False)
                ' Right-aligns columns 2 and 6 over the same data rows as the range above.
                informacionRangos.Add("5,2", 5, 2, dtPlantillas.Rows.Count + 4, 2, Recursos.Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.RIGHT)
                informacionRangos.Add("5,6", 5, 6, dtPlantillas.Rows.Count + 4, 6, Recursos.Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.RIGHT)

                ' New String(4) creates five elements, indexes 0 to 4, one for each exported
                ' column in this order.
                columnas = New String(4) {}
                columnas.SetValue("Prioridad", 0)
                columnas.SetValue("Competencia", 1)
                columnas.SetValue("Denominacion", 2)
                columnas.SetValue("Modalidad", 3)
                columnas.SetValue("Horas", 4)
                ' Exports the templates table with the chosen columns and all the range formatting
                ' gathered above.
                Recursos.Comun.Office.ExportaAExcel(dtPlantillas, columnas, "", informacionRangos, "PlantillasEnParrilla", False)
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub ParrillasForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.AppStarting
            Me.SuspendLayout()

            ' The client thread gets no grid or status controls, so myThreadClientes_FinBusqueda
            ' binds its list box itself.
            myThreadClientes = New ThreadConsulta(Me, "up_fx_Clientes_Select_PorLetra", myDataTableClientes)
            ' The main thread is bound to ProcSelect and to the initial empty myDataTable.
            myThreadConsulta = New ThreadConsulta(Me, ProcSelect, myDataTable)

            ' Variables del formulario que se usan en la filtración automática por select
            myThreadConsulta.DataGridView = uxDataGridView
            myThreadConsulta.Button = uxButtonBuscar
            myThreadConsulta.ToolStripProgressBar = uxToolStripProgressBar
            myThreadConsulta.ToolStripStatusLabel = uxToolStripStatusLabelRegistros
            myThreadConsulta.FormatearColumnas = True

            ' Añadimos eventos a controles que cambian los datos del datagrid al click
            AddHandler uxCheckBoxNombreParrilla.Click, AddressOf TabControlClickElemento
            AddHandler uxCheckBoxTarifa.Click, AddressOf TabControlClickElemento
            AddHandler uxCheckBoxTiposPlan.Click, AddressOf TabControlClickElemento
            AddHandler uxCheckBoxClientes.Click, AddressOf TabControlClickElemento
            AddHandler uxCheckBoxSectores.Click, AddressOf TabControlClickElemento
            AddHandler uxCheckBoxAñoPlantilla.Click, AddressOf TabControlClickElemento
            AddHandler uxCheckBoxCodigoPlantilla.Click, AddressOf TabControlClickElemento
            AddHandler uxCheckBoxDenominacionPlantilla.Click, AddressOf TabControlClickElemento
            AddHandler uxCheckBoxModalidadPlantilla.Click, AddressOf TabControlClickElemento

            AddHandler uxToolStripButtonNuevo.Click, AddressOf Nuevo
            AddHandler uxToolStripButtonVer.Click, AddressOf Ver
            AddHandler uxToolStripButtonModificar.Click, AddressOf Modificar
            AddHandler uxToolStripButtonEliminar.Click, AddressOf Eliminar
            AddHandler uxToolStripButtonSalir.Click, AddressOf Salir
            AddHandler uxToolStripButtonFiltrar.Click, AddressOf Filtrar
            AddHandler uxToolStripButtonBuscar.Click, AddressOf Buscar
            AddHandler uxToolStripButtonVerRestricciones.Click, AddressOf VerRestricciones
            AddHandler uxToolStripButtonExcel.Click, AddressOf ExcelPlantillasIncluidas

            AddHandler uxButtonBuscar.Click, AddressOf Buscar
            ' Selecting a letter reloads the client list, but only while the clients filter is
            ' checked.
            AddHandler uxListBoxLetras.SelectedIndexChanged, AddressOf CargaClientes

            ' En esta inicialización do Tag escóndemos os eventos que se van a invocar
            ' no fomulario principal pola súa botonería
            uxToolStripButtonNuevo.Tag = New EventHandler(AddressOf Nuevo)
            uxToolStripButtonVer.Tag = New EventHandler(AddressOf Ver)
            uxToolStripButtonModificar.Tag = New EventHandler(AddressOf Modificar)
            uxToolStripButtonEliminar.Tag = New EventHandler(AddressOf Eliminar)
            uxToolStripButtonSalir.Tag = New EventHandler(AddressOf Salir)
            uxToolStripButtonFiltrar.Tag = New EventHandler(AddressOf Filtrar)
            uxToolStripButtonBuscar.Tag = New EventHandler(AddressOf Buscar)
            ' Sólo en controis con index específico
            uxToolStripButtonExcel.Tag = New EventHandler(AddressOf ExcelPlantillasIncluidas)
            uxToolStripButtonVerRestricciones.Tag = New EventHandler(AddressOf VerRestricciones)

            ' Runs after every handler and Tag is set up.
            InicializaFormulario(Me)

            Me.ResumeLayout()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Búsqueda
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' 06/10/2005 
    ''' </history>
    Private Sub Busqueda()
        ' Declaramos esta variable que despois, se é o caso, se pasa como parámetro
        ' de entrada a GestorParametros
        Dim myGestorParametros As GestorParametros = New GestorParametros

        Try
            ' Comprobamos se o thread está libre ou non
            If myThreadConsulta.Estado = ThreadConsulta.EstadoThread.Libre Then
                ' Inicializamos as variables de filtración
                myGestorParametros = New GestorParametros
                ' Gives immediate visual feedback before the query starts.
                uxToolStripProgressBar.Value = 10

                ' Builds the filter description in the status label: Inicializa starts it, each
                ' checked filter appends with CreaCadenaFiltro, and FinalizaCadenaFiltro closes
                ' it.
                InicializaCadenaFiltro(uxToolStripStatusLabelFiltro.Text)
                If uxCheckBoxNombreParrilla.Checked Then
                    myGestorParametros.Add("@NombreParrilla", uxTextBoxNombreParrilla.Text)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxNombreParrilla, uxTextBoxNombreParrilla)
                End If

                If uxCheckBoxTarifa.Checked Then
                    ' Sends the position in the combo, not a stored value, so the order of the
                    ' combo's items decides what the procedure receives.
                    myGestorParametros.Add("@Tarifa", uxComboBoxTarifa.SelectedIndex)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxTarifa, uxComboBoxTarifa)
                End If


                If uxCheckBoxClientes.Checked Then
                    ' Sends the selected clients as a list of integers separated by spaces; the
                    ' sector and plan-type filters below use the same format.
                    myGestorParametros.Add("@IdsCliente", CreaListaEnteros(uxListBoxClientes, " "))
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, "Clientes seleccionados")
                End If

                If uxCheckBoxSectores.Checked Then
                    myGestorParametros.Add("@IdsSector", CreaListaEnteros(uxListBoxSectores, " "))
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, "Sectores seleccionados")
                End If

                If uxCheckBoxTiposPlan.Checked Then
                    myGestorParametros.Add("@IdsTipoPlan", CreaListaEnteros(uxListBoxTiposPlan, " "))
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, "Tipos de plan seleccionados")
                End If


                If uxCheckBoxAñoPlantilla.Checked Then
                    ' The year filter sends SelectedValue, unlike the tariff and modality filters,
                    ' which send an index.
                    myGestorParametros.Add("@IdAñoPlantilla", uxComboBoxAñoPlantilla.SelectedValue)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxAñoPlantilla, uxComboBoxAñoPlantilla)
                End If

                If uxCheckBoxCodigoPlantilla.Checked Then
                    myGestorParametros.Add("@CodigoPlantilla", uxTextBoxCodigoPlantilla.Text)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxCodigoPlantilla, uxTextBoxCodigoPlantilla, 1)
                End If

                If uxCheckBoxDenominacionPlantilla.Checked Then
                    myGestorParametros.Add("@DenominacionPlantilla", uxTextBoxDenominacionPlantilla.Text)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxDenominacionPlantilla, uxTextBoxDenominacionPlantilla)
                End If

                If uxCheckBoxModalidadPlantilla.Checked Then
                    myGestorParametros.Add("@ModalidadPlantilla", uxComboBoxModalidadPlantilla.SelectedIndex)
                    CreaCadenaFiltro(uxToolStripStatusLabelFiltro.Text, uxCheckBoxModalidadPlantilla, uxComboBoxModalidadPlantilla)
                End If

                myThreadConsulta.GestorParametros = myGestorParametros
                FinalizaCadenaFiltro(uxToolStripStatusLabelFiltro.Text)
            End If

            ' AppStarting keeps the form usable while the query runs; FinBusqueda or
            ' FinCancelacion restores the default cursor.
            Me.Cursor = Cursors.AppStarting

            myThreadConsulta.Ejecuta()
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub


#Region "Eventos thread"
    Private Sub myThreadClientes_FinBusqueda(ByVal sender As Object, ByVal e As System.EventArgs) Handles myThreadClientes.FinBusqueda
        Try
            ' Suspends layout so the list box is rebound in a single pass.
            uxListBoxClientes.SuspendLayout()

            myDataTableClientes = myThreadClientes.DataTable
            ' The display and value members are set before DataSource, so the binding uses them
            ' from the start; the value is what CreaListaEnteros later reads.
            uxListBoxClientes.DisplayMember = "NombreComercial"
            uxListBoxClientes.ValueMember = "IdCliente"
            uxListBoxClientes.DataSource = myDataTableClientes

            uxListBoxClientes.ResumeLayout()
            uxCheckBoxClientes.Text = "Clientes"
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub myThreadConsulta_FinBusqueda(ByVal sender As Object, ByVal e As System.EventArgs) Handles myThreadConsulta.FinBusqueda
        Try
            ' Later deletes, exports and counts all work on this new table rather than the
            ' previous one.
            myDataTable = myThreadConsulta.DataTable
            PintaGrid()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Sorting reorders the grid rows, so the colouring is painted again.
    ''' </summary>
    Private Sub uxDataGridView_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxDataGridView.Sorted
        PintaGrid()
    End Sub

    ''' <summary>
    ''' Called after each search, sort and counter update. A Restricciones value that CInt cannot
    ''' convert throws, and the rows after it keep their old colour.
    ''' </summary>
    Private Sub PintaGrid()
        Try
            Dim row As DataGridViewRow

            For Each row In uxDataGridView.Rows
                ' A Restricciones value above zero marks a grid that has at least one template
                ' with usage restrictions, matching the red legend label; the others get the
                ' default colour back.
                If CInt(row.Cells("uxColumnRestricciones").Value) > 0 Then
                    row.DefaultCellStyle.ForeColor = Color.Red
                Else
                    row.DefaultCellStyle.ForeColor = Color.Empty
                End If
            Next row
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A cancelled search leaves the grid and myDataTable as they were; only the cursor is
    ''' restored.
    ''' </summary>
    Private Sub myThreadConsulta_FinCancelacion(ByVal sender As Object, ByVal e As System.EventArgs) Handles myThreadConsulta.FinCancelacion
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Emiquetado de elementos GUI"
    ''' <summary>
    ''' The counter reads myDataTable, so it follows whichever table the last search returned.
    ''' It runs after a save and a delete, which rebuild the grid's rows, so the marking is
    ''' painted again.
    ''' </summary>
    Public Overrides Sub ActualizaContador()
        ' For example, a table with 12 rows shows "Amosando 12 registro(s)".
        uxToolStripStatusLabelRegistros.Text = "Amosando " & myDataTable.Rows.Count & " registro(s)"
        PintaGrid()
    End Sub

    Private Sub TabControlClickElemento(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Dependendo de que elemento que afecta ao control do datagrid se pulse o mostrado
        ' sera o notificado ou non
        CompruebaCoherencia(uxTabControlFiltros, uxDataGridView)
    End Sub
#End Region

End Class
