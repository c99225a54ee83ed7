' Edits one grid ("parrilla"): its name and tariff setting, plus four linked sets (sectors, plan
' types, clients and action templates), each bound to its own DataTable. On load it reads the main
' record and every included set through stored procedures. The "available" lists are filtered with
' a NOT IN row filter built from the ids already included, so moving an item between lists only
' adds or deletes rows in the included table and re-filters. Clients and templates are fetched by
' background ThreadConsulta queries whose completion events replace the source table and re-apply
' that filter. Saving validates first, writes the main record to obtain its Id, then stamps that
' Id into each included table before sending it through a GestorEnlaces.
Imports Recursos
Imports Recursos.Declaraciones.ConstantesGlobales
Imports Recursos.Comun
Imports Recursos.Comun.ConstantesComun
Imports Recursos.Declaraciones

Imports RecursosSPPF.ComunSPPF.Recursos

Imports System.Data.SqlClient
Imports System.Windows.Forms.DataGridViewComboBoxColumn

Public Class ParrillasModiForm

    Inherits Recursos.Comun.ControlUX.GalvaraFormModi

    ''' <summary>
    ''' Names given to the three tables placed in myDataSet, so the relations built on load can look
    ''' them up by name; they must be set before the tables are added.
    ''' </summary>
    Private Const sTablaMaestra1 As String = "Maestra1" ' Tabla de competencias
    Private Const sTablaMaestra2 As String = "Maestra2" ' Tabla de tipos de tarifa
    Private Const sTablaSecundaria As String = "Hija"   ' Tabla de plantillas

    ''' <summary>
    ''' Holds the included-templates table together with the competencies and tariff-type lookup
    ''' tables, so that DataRelations can link the template columns to their lookups.
    ''' </summary>
    Private myDataSet As New DataSet()
    Private myDataRelation As DataRelation
    ''' <summary>
    ''' Main record of the grid, read by Id on load; save uses its first row, or creates one when
    ''' the read returned none.
    ''' </summary>
    Private myDataTable As DataTable
    Private myDataTableSectores As DataTable
    Private myDataTableSectoresIncluidos As DataTable
    Private myDataTableTiposPlan As DataTable
    Private myDataTableTiposPlanIncluidos As DataTable
    Private myDataTableClientes As DataTable
    Private myDataTableClientesIncluidos As DataTable
    Private myDataTablePlantillas As DataTable
    Private myDataTablePlantillasIncluidas As DataTable
    Private myDataTableCompetencias As DataTable
    ''' <summary>
    ''' In-memory lookup for the tariff types; the relations and both tariff-type grid columns use
    ''' its Id column as the stored value.
    ''' </summary>
    Private myDataTableManualTipoTarifaPCS As New Comun.Datos.DataTableManual("Id", "Nombre")

    ''' <summary>
    ''' Declared WithEvents so the InicioBusqueda, FinBusqueda and FinCancelacion handlers below
    ''' receive the background query notifications.
    ''' </summary>
    Private WithEvents myThreadPlantillas As Comun.Threads.ThreadConsulta
    Private WithEvents myThreadClientes As Comun.Threads.ThreadConsulta
    Private WithEvents myContextMenuStrip As New ContextMenuStrip

    Private Sub ParrillasModiForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Layout is suspended while the many list and grid bindings below are set, and resumed
            ' at the end of the Try block.
            Me.Cursor = Cursors.AppStarting
            Me.SuspendLayout()

            ' Cargamos iconos.
            Comun.ControlUX.CargaIconos(Me)

            uxMenuEspecífico.Image = GLOBAL_ResourceManager.GetObject("PuntoAzulClaroReducido16")
            uxMenuExportarExcel.Image = GLOBAL_ResourceManager.GetObject("Excel16")

            ' Establecemos la gestión de errores
            AddHandler uxDataGridViewPlantillasIncluidas.DataError, AddressOf Comun.Eventos.DataGridViewDataError
            ' Routes grid data errors and editor setup of the included-templates grid to shared
            ' handlers instead of the default grid error dialog.
            AddHandler uxDataGridViewPlantillasIncluidas.EditingControlShowing, AddressOf Comun.Eventos.DataGridViewEditingControlShowing
            ' Creamos el hilo de búsqueda de plantillas y clientes
            myThreadPlantillas = New Comun.Threads.ThreadConsulta(Me, "up_fx_PlantillaAccion_Select", myDataTablePlantillas)
            myThreadPlantillas.FormatearColumnas = True
            myThreadPlantillas.Button = uxButtonBuscar
            ' Same pattern for clients; the query runs only when a letter is chosen in
            ' uxComboBoxClientesLetra.
            myThreadClientes = New Comun.Threads.ThreadConsulta(Me, "up_fx_Clientes_Select_PorLetra", myDataTableClientes)

            ' Obtenemos los datos generales de la parrilla a modificar.
            myDataTable = Comun.Datos.Select(ProcSelect, NombreId, Id)
            ' No row means the Id was not found, so the form starts as a new grid with tariff
            ' index 0.
            If myDataTable.Rows.Count > 0 Then
                Dim registroParrilla As DataRow = myDataTable.Rows(0)
                uxTextBoxNombreParrilla.Text = registroParrilla("nombreparrilla")
                ' The stored tariff is the combo index itself, and save writes SelectedIndex back
                ' to the same column. Changing the index can raise SelectedIndexChanged, which
                ' shows or hides the tariff columns of the grid.
                uxComboBoxTarifa.SelectedIndex = CInt(registroParrilla("tarifa"))
            Else
                uxComboBoxTarifa.SelectedIndex = 0
            End If

            ' Cargamos los sectores.
            myDataTableSectores = RecursosSPPF.ComunSPPF.Datos.CargaSectores(uxListBoxSectores)
            myDataTableSectoresIncluidos = Comun.Datos.Select("up_fx_ParrillasSectores_Select", "@IdParrilla", Id)
            uxListBoxSectoresIncluidos.DisplayMember = "Sector"
            uxListBoxSectoresIncluidos.ValueMember = "IdSector"
            uxListBoxSectoresIncluidos.DataSource = myDataTableSectoresIncluidos
            ' Needs both the available and the included sector tables, so it runs only after both
            ' are loaded.
            ActualizaListSectores()

            ' Cargamos los tipos de plan
            myDataTableTiposPlan = RecursosSPPF.ComunSPPF.Datos.CargaPlanTipo(uxListBoxTiposPlan)
            myDataTableTiposPlanIncluidos = Comun.Datos.Select("up_fx_ParrillasTiposPlanes_Select", "@IdParrilla", Id)
            uxListBoxTiposPlanIncluidos.DisplayMember = "Descripcion"
            uxListBoxTiposPlanIncluidos.ValueMember = "IdTipoPlan"
            uxListBoxTiposPlanIncluidos.DataSource = myDataTableTiposPlanIncluidos
            ' Same order as for sectors: both tables first, then the exclusion filter.
            ActualizaListTiposPlan()

            ' Inicializamos la lista de clientes
            myDataTableClientesIncluidos = Comun.Datos.Select("up_fx_ParrillasClientes_Select", "@IdParrilla", Id)
            uxListBoxClientesIncluidos.DisplayMember = "NombreComercial"
            uxListBoxClientesIncluidos.ValueMember = "IdCliente"
            uxListBoxClientesIncluidos.DataSource = myDataTableClientesIncluidos
            ' When "A" is one of the combo's items, setting the text selects it and raises
            ' SelectedIndexChanged, which starts the first client query for that letter.
            uxComboBoxClientesLetra.Text = "A"

            ' Cargamos las plantillas asignadas a esta parrilla
            myDataTablePlantillasIncluidas = Comun.Datos.Select("up_fx_PlantillasAccionParrillas_Select", "@IdParrilla", Id)

            ' Cargamos las competencias
            myDataTableCompetencias = RecursosSPPF.ComunSPPF.Datos.CargaCompetencias()

            ' Creamos el datatable manual de los tipos de tarifa PCS, para los combo de ese tipo
            ' Se utiliza dos veces, ya que son dos columnas 
            myDataTableManualTipoTarifaPCS.Inserta(1, "€")
            myDataTableManualTipoTarifaPCS.Inserta(2, "€/hora")
            myDataTableManualTipoTarifaPCS.Inserta(3, "€/alumno")
            myDataTableManualTipoTarifaPCS.Inserta(4, "€/hora/alumno")

            ' Inicializa los datasource, con la tabla de plantillas que hemos encontrado en la base de datos, la de competencias y la tabla manual de tipos de tarifa
            myDataTablePlantillasIncluidas.TableName = sTablaSecundaria
            myDataTableCompetencias.TableName = sTablaMaestra1
            myDataTableManualTipoTarifaPCS.DataTable.TableName = sTablaMaestra2

            ' ValueMember and DisplayMember are set before DataSource so the combo column binds
            ' with the right columns at once.
            uxColumnCompetencia.ValueMember = "IdCompetencia"
            uxColumnCompetencia.DisplayMember = "Competencia"
            uxColumnCompetencia.DataSource = myDataTableCompetencias

            uxColumnTipoTarifaPC.ValueMember = myDataTableManualTipoTarifaPCS.NombreColumnaValor
            uxColumnTipoTarifaPC.DisplayMember = myDataTableManualTipoTarifaPCS.NombreColumnaMostrar
            uxColumnTipoTarifaPC.DataSource = myDataTableManualTipoTarifaPCS.DataTable

            uxColumnTipoTarifaPCS.ValueMember = myDataTableManualTipoTarifaPCS.NombreColumnaValor
            uxColumnTipoTarifaPCS.DisplayMember = myDataTableManualTipoTarifaPCS.NombreColumnaMostrar
            uxColumnTipoTarifaPCS.DataSource = myDataTableManualTipoTarifaPCS.DataTable

            ' Inicializa las relaciones entre los datatable maestros y la tabla de plantillas.
            With myDataSet

                ' A DataTable can belong to only one DataSet, so these tables must not already be
                ' in another one.
                .Tables.Add(myDataTablePlantillasIncluidas)
                .Tables.Add(myDataTableCompetencias)
                .Tables.Add(myDataTableManualTipoTarifaPCS.DataTable)

                ' Relations.Add creates constraints by default: the parent column must hold unique
                ' values and every non-null child value must exist in the parent. A template row
                ' whose IdCompetencia is not among the competencies, or whose tariff type is
                ' outside 1 to 4, makes this or a later edit throw.
                .Relations.Add("myDataRelationCompetencias", .Tables(sTablaMaestra1).Columns("IdCompetencia"), .Tables(sTablaSecundaria).Columns("IdCompetencia"))
                .Relations.Add("myDataRelationTiposTarifaPC", .Tables(sTablaMaestra2).Columns("Id"), .Tables(sTablaSecundaria).Columns("TipoTarifaPC"))
                ' Both tariff-type relations share the same parent column, since the two grid
                ' columns draw on the same lookup table.
                .Relations.Add("myDataRelationTiposTarifaPCS", .Tables(sTablaMaestra2).Columns("Id"), .Tables(sTablaSecundaria).Columns("TipoTarifaPCS"))

            End With

            ' Cargamos el grid con las plantillas
            ControlUX.CargaGrid(myDataTablePlantillasIncluidas, uxDataGridViewPlantillasIncluidas)

            Me.ResumeLayout()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' Any load failure is logged and the form stays open with whatever had been bound up
            ' to that point.
            ControlErrores.Log(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Se encarga de empezar a grabar
    ''' </summary>
    ''' <param name="sender">Parámetro no utilizado en el procedimiento</param>
    ''' <param name="e">Parámetro no utilizado en el procedimiento</param> 
    Private Sub uxButtonGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonGuardar.Click

        Dim registroParrilla As DataRow
        Dim gestor As New Datos.GestorEnlaces()

        Try

            Me.Cursor = Cursors.WaitCursor

            ' On failure nothing is written; the messages stay on the ErrorProvider and on the row
            ' column errors for the user to correct.
            If Not Validacion() Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' A grid that is not yet in the database gets a new row, which the gestor sends
            ' through the insert procedure.
            If myDataTable.Rows.Count = 0 Then
                registroParrilla = myDataTable.NewRow()
                myDataTable.Rows.Add(registroParrilla)
            Else
                registroParrilla = myDataTable.Rows(0)
            End If

            With registroParrilla
                .Item("nombreparrilla") = uxTextBoxNombreParrilla.Text
                .Item("Tarifa") = uxComboBoxTarifa.SelectedIndex
            End With

            ' Guardamos la parrilla
            gestor.ProcedimientoInsert = ProcInsert
            gestor.ProcedimientoUpdate = ProcUpdate
            gestor.Add(NombreIdRegistro, NombreId, True)
            gestor.Add("nombreparrilla", "@NombreParrilla")
            gestor.Add("Tarifa", "@Tarifa")
            gestor.DataSource = myDataTable
            gestor.Actualiza()
            ' Id is re-read from the row so that the linked sections use the value the row holds
            ' after the save.
            Id = registroParrilla.Item(NombreIdRegistro)

            ' Guardamos los sectores
            gestor = New Datos.GestorEnlaces()
            ' Linked rows are only added or removed, never edited, so only the delete and insert
            ' procedures are set.
            gestor.Add("IdParrillaSector", "@IdParrillaSector", True)
            gestor.Add("IdSector", "@IdSector")
            gestor.Add("IdParrilla", "@IdParrilla")
            gestor.ProcedimientoDelete = "up_fx_ParrillasSectores_Delete"
            gestor.ProcedimientoInsert = "up_fx_ParrillasSectores_Insert"
            ' Rows added in this form carry only IdSector and Sector; this writes the saved grid
            ' Id into IdParrilla before the insert.
            Comun.Datos.ActualizaValorRegistro(myDataTableSectoresIncluidos, "IdParrilla", Id)
            gestor.DataSource = myDataTableSectoresIncluidos
            gestor.Actualiza()

            ' Guardamos los tipos de plan de la parrilla
            gestor = New Datos.GestorEnlaces()
            gestor.Add("IdParrillaTipoPlan", "@IdParrillaTipoPlan", True)
            gestor.Add("IdTipoPlan", "@IdTipoPlan")
            gestor.Add("IdParrilla", "@IdParrilla")
            gestor.ProcedimientoDelete = "up_fx_ParrillasTiposPlanes_Delete"
            gestor.ProcedimientoInsert = "up_fx_ParrillasTiposPlanes_Insert"
            ' Same stamping of IdParrilla as for sectors, for the plan types added in this form.
            Comun.Datos.ActualizaValorRegistro(myDataTableTiposPlanIncluidos, "IdParrilla", Id)
            gestor.DataSource = myDataTableTiposPlanIncluidos
            gestor.Actualiza()

            ' Guardamos los clientes
            gestor = New Datos.GestorEnlaces()
            gestor.Add("IdParrillaCliente", "@IdParrillaCliente", True)
            gestor.Add("IdCliente", "@IdCliente")
            gestor.Add("IdParrilla", "@IdParrilla")
            gestor.ProcedimientoDelete = "up_fx_ParrillasClientes_Delete"
            gestor.ProcedimientoInsert = "up_fx_ParrillasClientes_Insert"
            ' Same stamping of IdParrilla for the clients added in this form.
            Comun.Datos.ActualizaValorRegistro(myDataTableClientesIncluidos, "IdParrilla", Id)
            gestor.DataSource = myDataTableClientesIncluidos
            gestor.Actualiza()

            ' Guardamos las plantillas de acción dentro de la parrilla
            gestor = New Datos.GestorEnlaces()
            ' Template rows can also be edited in the grid (priority, hours, competency, tariffs),
            ' so an update procedure is set as well as insert and delete.
            gestor.Add("IdPlantillaAccionParrilla", "@IdPlantillaAccionParrilla", True)
            gestor.Add("IdPlantillaAccion", "@IdPlantillaAccion")
            gestor.Add("IdParrilla", "@IdParrilla")
            gestor.Add("Prioridad", "@Prioridad", Comun.Datos.Enlace.TipoForzado.Si)
            gestor.Add("IdCompetencia", "@IdCompetencia")
            gestor.Add("Horas", "@Horas", Comun.Datos.Enlace.TipoForzado.Si)
            ' Both tariff amounts are sent with the SQL Money type.
            gestor.Add("TarifaPC", "@TarifaPC", SqlDbType.Money, Comun.Datos.Enlace.TipoForzado.Si)
            gestor.Add("TipoTarifaPC", "@TipoTarifaPC")
            gestor.Add("TarifaPCS", "@TarifaPCS", SqlDbType.Money, Comun.Datos.Enlace.TipoForzado.Si)
            gestor.Add("TipoTarifaPCS", "@TipoTarifaPCS")
            ' Index 0 means the grid has no tariff: amounts become 0 and the tariff types null,
            ' which the relations allow. Deleted rows are skipped because reading or writing a
            ' field of a deleted DataRow throws.
            If uxComboBoxTarifa.SelectedIndex = 0 Then
                ' Si la parrilla no tiene tarifa, borramos los datos de las plantillas (las quitadas no se tocan)
                For Each registro As DataRow In myDataTablePlantillasIncluidas.Rows
                    If registro.RowState = DataRowState.Deleted Then Continue For
                    registro.Item("TarifaPC") = 0
                    registro.Item("TipoTarifaPC") = DBNull.Value
                    registro.Item("TarifaPCS") = 0
                    registro.Item("TipoTarifaPCS") = DBNull.Value
                Next
            End If
            gestor.ProcedimientoDelete = "up_fx_PlantillasAccionParrillas_Delete"
            gestor.ProcedimientoInsert = "up_fx_PlantillasAccionParrillas_Insert"
            gestor.ProcedimientoUpdate = "up_fx_PlantillasAccionParrillas_Update"
            Comun.Datos.ActualizaValorRegistro(myDataTablePlantillasIncluidas, "IdParrilla", Id)
            gestor.DataSource = myDataTablePlantillasIncluidas
            gestor.Actualiza()

            ' Runs only after every section has been sent; each section goes through its own
            ' Actualiza call in the order grid, sectors, plan types, clients, templates.
            OnFinGuardado()
            Close()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            ' A failure in any section is logged and the form stays open, with no further sections
            ' sent.
            ControlErrores.Log(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the name, the tariff choice and every non-deleted template row pass.
    ''' Errors are shown through the ErrorProvider for the controls and through SetColumnError for
    ''' grid cells.
    ''' </summary>
    Private Function Validacion() As Boolean

        ' descartados marks that at least one template row failed, so a single summary error is
        ' set on the grid.
        Dim descartados As Boolean
        Dim datosvalidados As Boolean

        Try

            ' Starts as True and is switched to False by each failed check, so every check runs
            ' and all errors are shown at once.
            datosvalidados = True

            ' Nombre de la parrilla. No debe estar en blanco
            If String.IsNullOrEmpty(uxTextBoxNombreParrilla.Text) Then
                uxErrorProvider.SetError(uxTextBoxNombreParrilla, "Por favor, introduza un nome.")
                datosvalidados = False
            Else
                uxErrorProvider.SetError(uxTextBoxNombreParrilla, "")
            End If

            ' Tarifa de la parrilla. No debe estar vacía
            If uxComboBoxTarifa.SelectedIndex = -1 Then
                uxErrorProvider.SetError(uxComboBoxTarifa, "Por favor, seleccione unha opción.")
                datosvalidados = False
            Else
                uxErrorProvider.SetError(uxComboBoxTarifa, "")
            End If

            ' Comprobamos que las plantillas tengan la competencia identificada
            For Each registro As DataRow In myDataTablePlantillasIncluidas.Rows

                ' Fields of a deleted row cannot be read, and those rows will be removed on save
                ' anyway.
                If registro.RowState = DataRowState.Deleted Then
                    Continue For
                End If

                If IsDBNull(registro.Item("IdCompetencia")) Then
                    registro.SetColumnError("IdCompetencia", "Por favor, especifique un valor da lista")
                    datosvalidados = False
                    descartados = True
                End If

                ' Null hours pass, and so does zero. CInt rounds first, so -0.4 becomes 0 and
                ' passes, while -0.6 becomes -1 and is flagged.
                If Not IsDBNull(registro.Item("Horas")) AndAlso CInt(registro.Item("Horas")) < 0 Then
                    registro.SetColumnError("Horas", "Por favor, introduza un valor maior que cero")
                    datosvalidados = False
                    descartados = True
                End If

                ' Si la parrilla tiene tarifa, comprobamos que cada plantilla tenga datos de tarifa    
                If uxComboBoxTarifa.SelectedIndex = 1 Then

                    ' As with hours, CInt rounds before the comparison, so an amount of -0.3
                    ' becomes 0 and passes.
                    If Not IsDBNull(registro.Item("TarifaPC")) AndAlso CInt(registro.Item("TarifaPC")) < 0 Then
                        registro.SetColumnError("TarifaPC", "Por favor, introduza un valor igual ou maior que cero")
                        datosvalidados = False
                        descartados = True
                    End If

                    If Not IsDBNull(registro.Item("TarifaPCS")) AndAlso CInt(registro.Item("TarifaPCS")) < 0 Then
                        registro.SetColumnError("TarifaPCS", "Por favor, introduza un valor igual ou mayor que cero")
                        datosvalidados = False
                        descartados = True
                    End If

                End If

            Next

            If descartados Then
                uxErrorProvider.SetError(uxDataGridViewPlantillasIncluidas, "Especificou datos incorrectos ou faltan datos para algunha plantilla")
            End If

        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try

        ' If an exception is logged, the value returned is whatever datosvalidados held at that
        ' point.
        Return datosvalidados

    End Function

#Region "Tratamiento de los datasource de listas de sectores/tipos de plan/clientes/plantillas incluidos"

    Private Sub uxButtonAñadirSector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAñadirSector.Click
        Dim lista As ArrayList
        Dim infoRegistro As Comun.ControlUX.InfoRegistro
        Dim registro As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Each selected entry comes back with an Id and a Nombre, which are copied into the
            ' new included row.
            lista = Comun.ControlUX.CogeRegistrosSeleccionados(uxListBoxSectores)
            If lista.Count = 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' The available list already hides included sectors, so the same sector cannot be
            ' added twice from it.
            For Each infoRegistro In lista
                registro = myDataTableSectoresIncluidos.NewRow()
                registro.Item("IdSector") = infoRegistro.Id
                registro.Item("Sector") = infoRegistro.Nombre
                ' The new row has no IdParrilla yet; save fills it in before inserting.
                myDataTableSectoresIncluidos.Rows.Add(registro)
            Next
            ActualizaListSectores()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxButtonEliminarSector_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonEliminarSector.Click
        Dim lista As ArrayList
        Dim infoRegistro As Comun.ControlUX.InfoRegistro
        Dim registro As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor
            lista = Comun.ControlUX.CogeRegistrosSeleccionados(uxListBoxSectoresIncluidos)
            If lista.Count = 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            For Each infoRegistro In lista
                ' Finds the included row whose IdSector matches the selected entry.
                registro = Comun.Datos.CompruebaValorRegistro(myDataTableSectoresIncluidos, "IdSector", infoRegistro.Id)
                ' Delete on a row loaded from the database only marks it Deleted, so save calls
                ' the delete procedure; a row added in this session is removed outright and never
                ' reaches the database.
                registro.Delete()
            Next
            ActualizaListSectores()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub ActualizaListSectores()
        Dim cadena As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Included sector ids are joined with a comma and placed in a NOT IN filter, for
            ' example ids 3 and 7 give "IdSector NOT IN (3,7)". An empty list clears the filter,
            ' since "NOT IN ()" is not a valid expression.
            cadena = Comun.Datos.CreaListaValores(myDataTableSectoresIncluidos, "IdSector", ","c)
            If Not String.IsNullOrEmpty(cadena) Then
                myDataTableSectores.DefaultView.RowFilter = "IdSector NOT IN (" & cadena & ")"
            Else
                myDataTableSectores.DefaultView.RowFilter = ""
            End If
            uxListBoxSectores.DisplayMember = "Sector"
            uxListBoxSectores.ValueMember = "IdSector"
            ' The DefaultView is re-bound each time so the list box shows the newly filtered rows.
            uxListBoxSectores.DataSource = myDataTableSectores.DefaultView
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxButtonAñadirTipoPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAñadirTipoPlan.Click
        Dim lista As ArrayList
        Dim infoRegistro As Comun.ControlUX.InfoRegistro
        Dim registro As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor
            lista = Comun.ControlUX.CogeRegistrosSeleccionados(uxListBoxTiposPlan)
            If lista.Count = 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            For Each infoRegistro In lista
                registro = myDataTableTiposPlanIncluidos.NewRow()
                registro.Item("IdTipoPlan") = infoRegistro.Id
                registro.Item("Descripcion") = infoRegistro.Nombre
                myDataTableTiposPlanIncluidos.Rows.Add(registro)
            Next
            ActualizaListTiposPlan()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxButtonEliminarTipoPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonEliminarTipoPlan.Click
        Dim lista As ArrayList
        Dim infoRegistro As Comun.ControlUX.InfoRegistro
        Dim registro As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor
            lista = Comun.ControlUX.CogeRegistrosSeleccionados(uxListBoxTiposPlanIncluidos)
            If lista.Count = 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            For Each infoRegistro In lista
                registro = Comun.Datos.CompruebaValorRegistro(myDataTableTiposPlanIncluidos, "IdTipoPlan", infoRegistro.Id)
                registro.Delete()
            Next
            ActualizaListTiposPlan()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub ActualizaListTiposPlan()
        Dim cadena As String
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Same exclusion filter as for sectors, keyed on IdTipoPlan.
            cadena = Comun.Datos.CreaListaValores(myDataTableTiposPlanIncluidos, "IdTipoPlan", ","c)
            If Not String.IsNullOrEmpty(cadena) Then
                myDataTableTiposPlan.DefaultView.RowFilter = "IdTipoPlan NOT IN (" & cadena & ")"
            Else
                myDataTableTiposPlan.DefaultView.RowFilter = ""
            End If
            uxListBoxTiposPlan.DisplayMember = "Descripcion"
            uxListBoxTiposPlan.ValueMember = "IdTipoPlan"
            uxListBoxTiposPlan.DataSource = myDataTableTiposPlan.DefaultView
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxButtonAñadirCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAñadirCliente.Click
        Dim lista As ArrayList
        Dim infoRegistro As Comun.ControlUX.InfoRegistro
        Dim registro As DataRow
        Try
            ' While a client query is running, myDataTableClientes is about to be replaced, so
            ' adding is ignored.
            If myThreadClientes.Estado = Comun.Threads.ThreadConsulta.EstadoThread.Buscando Then
                Exit Sub
            End If
            lista = Comun.ControlUX.CogeRegistrosSeleccionados(uxListBoxClientes)
            If lista.Count = 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            For Each infoRegistro In lista
                registro = myDataTableClientesIncluidos.NewRow()
                registro.Item("IdCliente") = infoRegistro.Id
                registro.Item("NombreComercial") = infoRegistro.Nombre
                myDataTableClientesIncluidos.Rows.Add(registro)
            Next
            ' Re-filters the available clients so the ones just added disappear from it.
            ActualizaListClientes()
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxButtonEliminarCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonEliminarCliente.Click
        Dim lista As ArrayList
        Dim infoRegistro As Comun.ControlUX.InfoRegistro
        Dim registro As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Removing is also ignored while the client query runs, since re-filtering needs the
            ' finished table.
            If myThreadClientes.Estado = Comun.Threads.ThreadConsulta.EstadoThread.Buscando Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            lista = Comun.ControlUX.CogeRegistrosSeleccionados(uxListBoxClientesIncluidos)
            If lista.Count = 0 Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            For Each infoRegistro In lista
                ' Finds the included client row by IdCliente; Delete then follows the same rule as
                ' for sectors.
                registro = Comun.Datos.CompruebaValorRegistro(myDataTableClientesIncluidos, "IdCliente", infoRegistro.Id)
                registro.Delete()
            Next
            ActualizaListClientes()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxComboBoxClientesLetra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxComboBoxClientesLetra.SelectedIndexChanged
        Dim gestorParametros As New Comun.Datos.GestorParametros()
        Try
            ' Only active clients whose names match the chosen letter are requested; the query
            ' runs in the background and its finish handler fills the list.
            gestorParametros.Add("@Letra", uxComboBoxClientesLetra.Text)
            gestorParametros.Add("@Estado", ComunSPPF.Datos.EstadoCliente.Activo)
            myThreadClientes.GestorParametros = gestorParametros
            myThreadClientes.Ejecuta()
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub ActualizaListClientes()
        Try
            Dim cadena As String
            Dim gestorParametros As New Comun.Datos.GestorParametros()
            Me.Cursor = Cursors.WaitCursor
            uxComboBoxClientesLetra.SuspendLayout()
            ' The exclusion filter is re-applied on every new letter, because each query returns a
            ' fresh table without any filter.
            cadena = Comun.Datos.CreaListaValores(myDataTableClientesIncluidos, "IdCliente", ","c)
            If Not String.IsNullOrEmpty(cadena) Then
                myDataTableClientes.DefaultView.RowFilter = "IdCliente NOT IN (" & cadena & ")"
            Else
                myDataTableClientes.DefaultView.RowFilter = ""
            End If
            uxListBoxClientes.DisplayMember = "NombreComercial"
            uxListBoxClientes.ValueMember = "IdCliente"
            uxListBoxClientes.DataSource = myDataTableClientes.DefaultView
            uxComboBoxClientesLetra.ResumeLayout()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxButtonAñadirPlantilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAñadirPlantilla.Click
        Dim lista As List(Of DataRow)
        Dim registro As DataRow
        Dim nuevoRegistro As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Adding is ignored while a template search runs, because myDataTablePlantillas is
            ' about to be replaced.
            If myThreadPlantillas.Estado = Comun.Threads.ThreadConsulta.EstadoThread.Buscando Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            lista = Comun.ControlUX.CogeListaRegistrosSeleccionados(uxDataGridViewPlantillas)
            ' Nothing here means no rows are selected in the available templates grid.
            If lista Is Nothing Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            For Each registro In lista
                nuevoRegistro = myDataTablePlantillasIncluidas.NewRow()
                nuevoRegistro.Item("IdPlantillaAccion") = registro.Item("IdPlantillaAccion")
                nuevoRegistro.Item("NombreAño") = registro.Item("NombreAño")
                nuevoRegistro.Item("CodAccion") = registro.Item("CodAccion")
                nuevoRegistro.Item("Denominacion") = registro.Item("Denominacion")
                nuevoRegistro.Item("Modalidad") = registro.Item("Modalidad")
                ' Each new row gets the current highest priority plus one, computed inside the
                ' loop: with a highest priority of 3, adding two templates gives them 4 and 5. An
                ' empty table gives DBNull, so the first template gets 1.
                If Not myDataTablePlantillasIncluidas.Compute("MAX(Prioridad)", "") Is System.DBNull.Value Then
                    nuevoRegistro.Item("Prioridad") = CInt(myDataTablePlantillasIncluidas.Compute("MAX(Prioridad)", "")) + 1
                Else
                    nuevoRegistro.Item("Prioridad") = 1
                End If
                myDataTablePlantillasIncluidas.Rows.Add(nuevoRegistro)
            Next
            ActualizaDataGridPlantillas()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxButtonEliminarPlantilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonEliminarPlantilla.Click
        Dim lista As List(Of DataRow)
        Dim registro As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor
            If myThreadPlantillas.Estado = Comun.Threads.ThreadConsulta.EstadoThread.Buscando Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            lista = Comun.ControlUX.CogeListaRegistrosSeleccionados(uxDataGridViewPlantillasIncluidas)
            If lista Is Nothing Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            For Each registro In lista
                ' Same Delete rule as in the lists. Remaining priorities are not renumbered:
                ' removing 2 from 1, 2, 3 leaves 1 and 3.
                registro.Delete()
            Next
            ActualizaDataGridPlantillas()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub ActualizaDataGridPlantillas()
        Try
            ' Before the first template search finishes there is no available table to filter, so
            ' the method does nothing.
            If myDataTablePlantillas Is Nothing Then Exit Sub
            Dim cadena As String
            Me.Cursor = Cursors.WaitCursor
            ' Excludes from the available templates every template already included in this grid,
            ' using the same comma list and NOT IN filter as the lists.
            cadena = Comun.Datos.CreaListaValores(myDataTablePlantillasIncluidas, "IdPlantillaAccion", ","c)
            If Not String.IsNullOrEmpty(cadena) Then
                myDataTablePlantillas.DefaultView.RowFilter = "IdPlantillaAccion NOT IN (" & cadena & ")"
            Else
                myDataTablePlantillas.DefaultView.RowFilter = ""
            End If
            uxDataGridViewPlantillas.DataSource = myDataTablePlantillas.DefaultView
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub


#End Region

    Private Sub uxCheckBoxAño_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxCheckBoxAño.CheckedChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            Comun.ControlUX.CargaFiltro(uxCheckBoxAño, uxComboBoxAñoPlantilla)
            ' The years combo is filled only the first time, when it still has no items.
            If uxComboBoxAñoPlantilla.Items.Count = 0 Then ComunSPPF.Datos.CargaAnos(uxComboBoxAñoPlantilla, 1)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxCodigo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxCheckBoxCodigo.CheckedChanged
        Try
            Comun.ControlUX.CargaFiltro(uxCheckBoxCodigo, uxTextBoxCodigoPlantilla)
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxDenominacion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxCheckBoxDenominacion.CheckedChanged
        Try
            Comun.ControlUX.CargaFiltro(uxCheckBoxDenominacion, uxTextBoxDenominacionPlantilla)
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxCheckBoxModalidad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxCheckBoxModalidad.CheckedChanged
        Try
            Comun.ControlUX.CargaFiltro(uxCheckBoxModalidad, uxComboBoxModalidadPlantilla)
            ' Makes sure a modality is selected, so a search with this filter sends a valid index.
            If uxComboBoxModalidadPlantilla.SelectedIndex = -1 Then uxComboBoxModalidadPlantilla.SelectedIndex = 0
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub uxButtonBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonBuscar.Click
        Dim gestorParametros As New Comun.Datos.GestorParametros()
        Try
            ' Only the filters whose check box is ticked become parameters, so an unticked filter
            ' is left out of the query.
            If uxCheckBoxAño.Checked Then
                gestorParametros.Add("@IdAño", uxComboBoxAñoPlantilla.SelectedValue)
            End If
            If uxCheckBoxCodigo.Checked Then
                gestorParametros.Add("@Codigo", uxTextBoxCodigoPlantilla.Text)
            End If
            If uxCheckBoxDenominacion.Checked Then
                gestorParametros.Add("@Denominacion", uxTextBoxDenominacionPlantilla.Text)
            End If
            If uxCheckBoxModalidad.Checked Then
                ' Modality is sent as the combo's index, not as a bound value.
                gestorParametros.Add("@Modalidad", uxComboBoxModalidadPlantilla.SelectedIndex)
            End If
            myThreadPlantillas.GestorParametros = gestorParametros
            Me.Cursor = Cursors.AppStarting
            ' The search runs in the background; myThreadPlantillas_FinBusqueda takes the result.
            myThreadPlantillas.Ejecuta()
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

#Region "Gestión de los mensajes recibidos del proceso de carga en background de los datos"

    Private Sub myThreadClientes_InicioBusqueda(ByVal sender As Object, ByVal e As System.EventArgs) Handles myThreadClientes.InicioBusqueda
        Try
            Me.Cursor = Cursors.AppStarting
            uxLabelClientes.Text = "Cargando clientes disponibles..."
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub myThreadClientes_FinBusqueda(ByVal sender As Object, ByVal e As System.EventArgs) Handles myThreadClientes.FinBusqueda
        Try
            ' The finished query's table replaces the previous one, so the exclusion filter must
            ' be applied again on the new table.
            myDataTableClientes = myThreadClientes.DataTable
            ActualizaListClientes()
            uxLabelClientes.Text = "Clientes disponibles"
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try
    End Sub

    Private Sub myThreadPlantillas_FinBusqueda(ByVal sender As Object, ByVal e As System.EventArgs) Handles myThreadPlantillas.FinBusqueda
        ' Replaces the available templates table with the search result and hides the templates
        ' already included.
        myDataTablePlantillas = myThreadPlantillas.DataTable
        ActualizaDataGridPlantillas()
    End Sub

    ''' <summary>
    ''' Only the cursor needs resetting when a search is cancelled.
    ''' </summary>
    Private Sub myThreadPlantillas_FinCancelacion(ByVal sender As Object, ByVal e As System.EventArgs) Handles myThreadPlantillas.FinCancelacion
        Me.Cursor = Cursors.Default
    End Sub


#End Region

    Private Sub uxDataGridViewPlantillasIncluidas_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles uxDataGridViewPlantillasIncluidas.CellEndEdit
        ' Repaints the whole grid after each cell edit.
        uxDataGridViewPlantillasIncluidas.Refresh()
    End Sub

    ''' <summary>
    ''' Index 0 hides the four tariff columns and any other index shows them, matching save zeroing
    ''' the tariffs and validation checking them only with a tariff.
    ''' </summary>
    Private Sub uxComboBoxTarifa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxComboBoxTarifa.SelectedIndexChanged

        Try
            With uxDataGridViewPlantillasIncluidas.Columns
                .Item("uxColumnTarifaPC").Visible = uxComboBoxTarifa.SelectedIndex <> 0
                .Item("uxColumnTipoTarifaPC").Visible = uxComboBoxTarifa.SelectedIndex <> 0
                .Item("uxColumnTarifaPCS").Visible = uxComboBoxTarifa.SelectedIndex <> 0
                .Item("uxColumnTipoTarifaPCS").Visible = uxComboBoxTarifa.SelectedIndex <> 0
            End With
        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a list of formatted cell ranges and exports the included-templates grid with them.
    ''' Data rows start at row 5 under the header on row 4, which is why the row counts have 4
    ''' added: with 3 rows the ranges end at row 7.
    ''' </summary>
    Private Sub ExcelPlantillasIncluidas(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxMenuExportarExcel.Click

        Dim informacionRangos As New Comun.Office.InfoRangoExcelColeccion
        Dim i As Integer
        Dim sectores As New Text.StringBuilder

        Try
            ' Datos borrado previo
            informacionRangos.Add("4,4", 4, 4, uxDataGridViewPlantillasIncluidas.RowCount + 4, 5, True)
            informacionRangos.Add("4,7", 4, 7, uxDataGridViewPlantillasIncluidas.RowCount + 4, 10, True)
            informacionRangos.Add("5,4", 5, 4, uxDataGridViewPlantillasIncluidas.RowCount + 4, 4, "", 0, True)

            ' Fila de la cabecera principal
            informacionRangos.Add("4,4_2", 4, 4, "Acciones formativas", "", 0, Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.General, False, False, False, Comun.Office.InfoRangoExcel.ColorExcel.Negro, Comun.Office.InfoRangoExcel.ColorExcel.Amarillo, False)

            ' Fila del nombre de la parrilla
            informacionRangos.Add("2,2", 2, 2, 2, 6, uxTextBoxNombreParrilla.Text, "Verdana", 12, Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.Centrado, True, True, True, Comun.Office.InfoRangoExcel.ColorExcel.Negro, Comun.Office.InfoRangoExcel.ColorExcel.Azul, True)

            ' Fila del nombre de los sectores incluidos
            For i = 0 To myDataTableSectoresIncluidos.Rows.Count - 1
                ' Sector names are joined with ", " and no leading separator, for example "A, B";
                ' removed sectors are left out.
                If myDataTableSectoresIncluidos.Rows(i).RowState = DataRowState.Deleted Then Continue For
                ' The separator is added only when the builder already holds text.
                If sectores.ToString <> "" Then sectores.Append(", ")
                sectores.Append(CStr(myDataTableSectoresIncluidos.Rows(i).Item("Sector")))
            Next

            ' Sector names across row 3, columns 2 to 6, in white Verdana 10 on a pale yellow
            ' fill.
            informacionRangos.Add("3,2", 3, 2, 3, 6, sectores.ToString, "Verdana", 10, Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.Centrado, False, False, False, Comun.Office.InfoRangoExcel.ColorExcel.Blanco, Comun.Office.InfoRangoExcel.ColorExcel.AmarilloSuave, True)

            ' Fila de cabecera del detalle
            informacionRangos.Add("4,3", 4, 3, "Código - Grupo acciones", "", 0, Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.General, False, False, False, Comun.Office.InfoRangoExcel.ColorExcel.Automatico, Comun.Office.InfoRangoExcel.ColorExcel.Amarillo, False)

            ' Ajustamos tipografías
            informacionRangos.Add("5,2", 5, 2, myDataTablePlantillasIncluidas.Rows.Count + 4, 2, Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.Derecha)
            informacionRangos.Add("5,6", 5, 6, myDataTablePlantillasIncluidas.Rows.Count + 4, 6, Comun.Office.InfoRangoExcel.AlineacionHorizontalExcel.Derecha)

            ' Passes the grid and the collected ranges to the shared export helper, under the name
            ' PlantillasEnParrilla.
            Comun.Office.ExportaAExcel(uxDataGridViewPlantillasIncluidas, "", informacionRangos, "PlantillasEnParrilla", False)

        Catch ex As Exception
            ControlErrores.Log(ex, Me)
        End Try


    End Sub

End Class
