''' <summary>
''' Grids of action templates (menu "Parrillas de plantillas de acción"): search, new, view, modify
''' and delete through ParrillasForm, and editing through ParrillasModiForm, on the seed rows of
''' db/20_parrillas.sql; then the rules of the search and edit framework they rest on.
''' </summary>
Public Class ParrillasTests

    ''' <summary>Opens Parrillas from the menu as the user does.</summary>
    Private Function AbreParrillas(ByVal principal As PrincipalForm) As ParrillasForm
        principal.uxMenuParrillasPlantillaAccion.PerformClick()
        Return principal.MdiChildren.OfType(Of ParrillasForm).Last()
    End Function

    ''' <summary>Clicks Buscar and waits for the search to end.</summary>
    Private Sub Busca(ByVal parrillas As ParrillasForm)
        parrillas.uxButtonBuscar.PerformClick()
        Assert.True(Espera(Function() parrillas.uxButtonBuscar.Text = "Buscar"))
    End Sub

    Private Function Nomes(ByVal parrillas As ParrillasForm) As String()
        Return parrillas.uxDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(f) CStr(f.Cells("uxColumnNombreParrilla").Value)).ToArray()
    End Function

    ''' <summary>Clicks a control that has no PerformClick (a check box is ticked).</summary>
    Private Sub Pulsa(ByVal control As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Leaves only that item selected in the list.</summary>
    Private Sub Escolle(ByVal lista As ListBox, ByVal texto As String)
        lista.ClearSelected()
        lista.SetSelected(lista.FindStringExact(texto), True)
    End Sub

    ''' <summary>Makes the grid row with that name the current one.</summary>
    Private Sub Selecciona(ByVal parrillas As ParrillasForm, ByVal nome As String)
        Dim fila As DataGridViewRow = parrillas.uxDataGridView.Rows.Cast(Of DataGridViewRow).Single(Function(f) CStr(f.Cells("uxColumnNombreParrilla").Value) = nome)
        parrillas.uxDataGridView.CurrentCell = fila.Cells("uxColumnNombreParrilla")
    End Sub

    Private Function AbertaEdicion(ByVal principal As PrincipalForm) As ParrillasModiForm
        Return principal.MdiChildren.OfType(Of ParrillasModiForm).Single()
    End Function

    Private Function Textos(ByVal lista As ListBox) As String()
        Return lista.Items.Cast(Of Object).Select(Function(i) lista.GetItemText(i)).ToArray()
    End Function

    ''' <summary>No error was shown (ControlErrores.Log).</summary>
    Private Sub SenErros()
        Assert.DoesNotContain(Mensaxes, Function(m) m.StartsWith("Produciuse un erro"))
    End Sub

    <Fact>
    Public Sub BuscaConCadaFiltro()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        Busca(parrillas)
                                        Assert.Equal({"Hostalería básica", "Metal avanzado"}, Nomes(parrillas))
                                        Assert.Equal("Sen filtro", parrillas.uxToolStripStatusLabelFiltro.Text)
                                        ' The grid with a restricted template is red.
                                        Assert.Equal(Color.Red, parrillas.uxDataGridView.Rows(1).DefaultCellStyle.ForeColor)
                                        Assert.NotEqual(Color.Red, parrillas.uxDataGridView.Rows(0).DefaultCellStyle.ForeColor)

                                        ' Filters of grids. Changing one greys the rows until the next search.
                                        Pulsa(parrillas.uxCheckBoxNombreParrilla)
                                        Assert.Equal(SystemColors.GrayText, parrillas.uxDataGridView.DefaultCellStyle.ForeColor)
                                        parrillas.uxTextBoxNombreParrilla.Text = "metal"
                                        parrillas.uxCheckBoxTarifa.Checked = True
                                        parrillas.uxComboBoxTarifa.SelectedIndex = 1
                                        parrillas.uxCheckBoxSectores.Checked = True
                                        Escolle(parrillas.uxListBoxSectores, "Metal")
                                        parrillas.uxCheckBoxTiposPlan.Checked = True
                                        Escolle(parrillas.uxListBoxTiposPlan, "Plan sectorial")
                                        parrillas.uxCheckBoxClientes.Checked = True
                                        parrillas.uxListBoxLetras.Text = "M"
                                        Assert.True(Espera(Function() parrillas.uxListBoxClientes.Items.Count > 0))
                                        Escolle(parrillas.uxListBoxClientes, "Metalúrxica Vigo")
                                        Busca(parrillas)
                                        Assert.Equal({"Metal avanzado"}, Nomes(parrillas))
                                        Assert.Equal(SystemColors.ControlText, parrillas.uxDataGridView.DefaultCellStyle.ForeColor)
                                        Assert.Equal("Filtro: Nome = ""metal""; Tarifa = ""Sí""; Clientes seleccionados; Sectores seleccionados; Tipos de plan seleccionados", parrillas.uxToolStripStatusLabelFiltro.Text)
                                        Assert.StartsWith("Rexistros: 1", parrillas.uxToolStripStatusLabelRegistros.Text)

                                        ' Filters of the templates they include.
                                        For Each filtro As CheckBox In {parrillas.uxCheckBoxNombreParrilla, parrillas.uxCheckBoxTarifa, parrillas.uxCheckBoxSectores, parrillas.uxCheckBoxTiposPlan, parrillas.uxCheckBoxClientes}
                                            filtro.Checked = False
                                        Next
                                        parrillas.uxCheckBoxAñoPlantilla.Checked = True
                                        parrillas.uxComboBoxAñoPlantilla.Text = "2024"
                                        parrillas.uxCheckBoxCodigoPlantilla.Checked = True
                                        parrillas.uxTextBoxCodigoPlantilla.Text = "B00"
                                        parrillas.uxCheckBoxDenominacionPlantilla.Checked = True
                                        parrillas.uxTextBoxDenominacionPlantilla.Text = "alimentos"
                                        parrillas.uxCheckBoxModalidadPlantilla.Checked = True
                                        parrillas.uxComboBoxModalidadPlantilla.SelectedIndex = 2
                                        Busca(parrillas)
                                        Assert.Equal({"Hostalería básica"}, Nomes(parrillas))
                                        Assert.Equal("Filtro: Ano plantilla = ""2024""; Código plantilla = ""B00""; Denominación plantilla = ""alimentos""; Modalidad plantilla = ""Mixta""", parrillas.uxToolStripStatusLabelFiltro.Text)
                                    End Sub)
        SenErros()
    End Sub

    <Fact>
    Public Sub NovaVerModificaEElimina()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        ' New, before any search: the grid shows the saved grid.
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        parrillas.uxToolStripButtonNuevo.PerformClick()
                                        AbertaEdicion(principal).uxTextBoxNombreParrilla.Text = "Nova parrilla"
                                        AbertaEdicion(principal).uxButtonGuardar.PerformClick()
                                        Assert.Empty(principal.MdiChildren.OfType(Of ParrillasModiForm))
                                        Assert.Equal({"Nova parrilla"}, Nomes(parrillas))
                                        Assert.Equal("Amosando 1 registro(s)", parrillas.uxToolStripStatusLabelRegistros.Text)
                                        Busca(parrillas)
                                        Assert.Equal({"Hostalería básica", "Metal avanzado", "Nova parrilla"}, Nomes(parrillas))

                                        ' View: read-only, and the record cannot be deleted while it is open.
                                        Selecciona(parrillas, "Nova parrilla")
                                        parrillas.uxToolStripButtonVer.PerformClick()
                                        Assert.True(AbertaEdicion(principal).uxTextBoxNombreParrilla.ReadOnly)
                                        Assert.False(AbertaEdicion(principal).uxButtonGuardar.Enabled)
                                        Assert.True(AbertaEdicion(principal).uxButtonSalir.Enabled)
                                        parrillas.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal("No se puede eliminar el registro seleccionado porque se está visualizando.", Mensaxes.Last())
                                        AbertaEdicion(principal).Close()

                                        ' Modify: the row is refreshed in place.
                                        parrillas.uxToolStripButtonModificar.PerformClick()
                                        AbertaEdicion(principal).uxTextBoxNombreParrilla.Text = "Parrilla renomeada"
                                        AbertaEdicion(principal).uxButtonGuardar.PerformClick()
                                        Assert.Equal({"Hostalería básica", "Metal avanzado", "Parrilla renomeada"}, Nomes(parrillas))

                                        ' Delete: plain confirmation, or the stronger one with related records.
                                        Selecciona(parrillas, "Parrilla renomeada")
                                        parrillas.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal("¿Confirma a eliminación do rexistro?", Mensaxes.Last())
                                        Assert.Equal({"Hostalería básica", "Metal avanzado"}, Nomes(parrillas))
                                        Assert.Equal("Amosando 2 registro(s)", parrillas.uxToolStripStatusLabelRegistros.Text)
                                        Selecciona(parrillas, "Metal avanzado")
                                        Responde(DialogResult.No)
                                        parrillas.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal("A Parrilla ten rexistros relacionados. ¿Confirma que desexa eliminala?", Mensaxes.Last())
                                        Assert.Equal(2, parrillas.uxDataGridView.Rows.Count)
                                    End Sub)
        SenErros()
    End Sub

    <Fact>
    Public Sub EditaListasPlantillasETarifas()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        Busca(parrillas)
                                        Selecciona(parrillas, "Hostalería básica")
                                        parrillas.uxToolStripButtonModificar.PerformClick()
                                        Dim edicion As ParrillasModiForm = AbertaEdicion(principal)
                                        Dim plantillas As DataGridView = edicion.uxDataGridViewPlantillasIncluidas

                                        ' Without tariff the tariff columns are hidden.
                                        Assert.False(plantillas.Columns("uxColumnTarifaPC").Visible)
                                        edicion.uxComboBoxTarifa.SelectedIndex = 1
                                        Assert.True(plantillas.Columns("uxColumnTarifaPC").Visible)

                                        ' Sectors, plan types and clients move between the two lists.
                                        Escolle(edicion.uxListBoxSectores, "Comercio")
                                        edicion.uxButtonAñadirSector.PerformClick()
                                        Escolle(edicion.uxListBoxSectoresIncluidos, "Hostalería")
                                        edicion.uxButtonEliminarSector.PerformClick()
                                        Assert.Equal(-1, edicion.uxListBoxSectores.FindStringExact("Comercio"))
                                        Escolle(edicion.uxListBoxTiposPlan, "Plan agrupado")
                                        edicion.uxButtonAñadirTipoPlan.PerformClick()
                                        edicion.uxComboBoxClientesLetra.Text = "B"
                                        Assert.True(Espera(Function() edicion.uxListBoxClientes.FindStringExact("Bodegas Ribeiro") >= 0))
                                        Escolle(edicion.uxListBoxClientes, "Bodegas Ribeiro")
                                        edicion.uxButtonAñadirCliente.PerformClick()
                                        Escolle(edicion.uxListBoxClientesIncluidos, "Hotel Compostela")
                                        edicion.uxButtonEliminarCliente.PerformClick()

                                        ' Templates: search, add after the last priority, remove.
                                        edicion.uxCheckBoxCodigo.Checked = True
                                        edicion.uxTextBoxCodigoPlantilla.Text = "C00"
                                        edicion.uxButtonBuscar.PerformClick()
                                        Assert.True(Espera(Function() edicion.uxDataGridViewPlantillas.Rows.Count = 1 AndAlso edicion.uxButtonBuscar.Text = "Buscar"))
                                        edicion.uxDataGridViewPlantillas.ClearSelection()
                                        edicion.uxDataGridViewPlantillas.Rows(0).Selected = True
                                        edicion.uxButtonAñadirPlantilla.PerformClick()
                                        plantillas.ClearSelection()
                                        plantillas.Rows(1).Cells("uxColumnDenominacionInc").Selected = True
                                        edicion.uxButtonEliminarPlantilla.PerformClick()
                                        Assert.Equal({"A001", "C001"}, plantillas.Rows.Cast(Of DataGridViewRow).Select(Function(f) CStr(f.Cells("uxColumnCodAccionInc").Value)))
                                        Dim nova As DataGridViewRow = plantillas.Rows(1)
                                        Assert.Equal(3, CInt(nova.Cells("uxColumnPrioridad").Value))

                                        ' Validation: name, competency, negative hours.
                                        edicion.uxTextBoxNombreParrilla.Text = ""
                                        nova.Cells("uxColumnHoras").Value = -1
                                        edicion.uxButtonGuardar.PerformClick()
                                        Assert.Equal("Por favor, introduza un nome.", edicion.uxErrorProvider.GetError(edicion.uxTextBoxNombreParrilla))
                                        Dim registro As DataRow = CType(nova.DataBoundItem, DataRowView).Row
                                        Assert.Equal("Por favor, especifique un valor da lista", registro.GetColumnError("IdCompetencia"))
                                        Assert.Equal("Por favor, introduza un valor maior que cero", registro.GetColumnError("Horas"))

                                        edicion.uxTextBoxNombreParrilla.Text = "Hostalería completa"
                                        nova.Cells("uxColumnCompetencia").Value = 3
                                        nova.Cells("uxColumnHoras").Value = 15
                                        nova.Cells("uxColumnTarifaPC").Value = 100
                                        nova.Cells("uxColumnTipoTarifaPC").Value = 2
                                        edicion.uxButtonGuardar.PerformClick()
                                        Assert.True(edicion.IsDisposed)

                                        ' Reopened, it shows what was saved.
                                        Selecciona(parrillas, "Hostalería completa")
                                        parrillas.uxToolStripButtonModificar.PerformClick()
                                        edicion = AbertaEdicion(principal)
                                        plantillas = edicion.uxDataGridViewPlantillasIncluidas
                                        Assert.Equal(1, edicion.uxComboBoxTarifa.SelectedIndex)
                                        Assert.Equal({"Comercio"}, Textos(edicion.uxListBoxSectoresIncluidos))
                                        Assert.Equal({"Plan agrupado", "Plan de empresa"}, Textos(edicion.uxListBoxTiposPlanIncluidos))
                                        Assert.Equal({"Bodegas Ribeiro"}, Textos(edicion.uxListBoxClientesIncluidos))
                                        Assert.Equal({"A001", "C001"}, plantillas.Rows.Cast(Of DataGridViewRow).Select(Function(f) CStr(f.Cells("uxColumnCodAccionInc").Value)))
                                        Assert.Equal({"3", "Idiomas", "15", "100.00", "€/hora"}, {"uxColumnPrioridad", "uxColumnCompetencia", "uxColumnHoras", "uxColumnTarifaPC", "uxColumnTipoTarifaPC"}.Select(Function(c) CStr(plantillas.Rows(1).Cells(c).FormattedValue)))
                                        edicion.Close()
                                    End Sub)
        SenErros()
    End Sub

    ''' <summary>
    ''' Clicking Buscar again while searching cancels: the button is back and the late result is never shown.
    ''' </summary>
    <Fact>
    Public Sub UnhaBuscaCanceladaNonEncheOGrid()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        parrillas.uxButtonBuscar.PerformClick()
                                        Assert.Equal("Cancelar", parrillas.uxButtonBuscar.Text)
                                        parrillas.uxButtonBuscar.PerformClick()
                                        Assert.Equal("Buscar", parrillas.uxButtonBuscar.Text)
                                        Espera(Function() False, 2)
                                        Assert.Equal(0, parrillas.uxDataGridView.Rows.Count)
                                        Assert.Equal(Cursors.Default, parrillas.Cursor)
                                    End Sub)
        SenErros()
    End Sub

    ''' <summary>
    ''' The security editor's operations for the form apply to other users than control: toolbars,
    ''' buttons and tabs not saved are hidden, read-only ones disabled, and the grid menu offers only
    ''' the actions left.
    ''' </summary>
    <Fact>
    Public Sub AsOperacionsGardadasLimitanOFormulario()
        Prepara(True)
        Entra("admin", "admin", Sub(principal)
                                    For Each operacion As String() In {({"uxToolStripGeneral", "0"}), ({"uxToolStripButtonVer", "0"}), ({"uxToolStripButtonModificar", "1"}), ({"uxTabPageFiltrosParrillas", "0"})}
                                        Dim parametros As New Recursos.Comun.Datos.GestorParametros
                                        parametros.Add("@IdOperacion", 0)
                                        parametros.Add("@IdAplicacion", 14)
                                        parametros.Add("@Menu", "uxMenuParrillasPlantillaAccion")
                                        parametros.Add("@Nombre", operacion(0))
                                        parametros.Add("@Control", operacion(0))
                                        parametros.Add("@SoloLectura", operacion(1))
                                        parametros.Add("@Tipo", 3)
                                        Recursos.Comun.Datos.Execute("SeguridadUnificada_Operacion_CreaOperacion", parametros)
                                    Next
                                    Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                    Assert.False(parrillas.uxToolStripDatos.Visible)
                                    Assert.False(parrillas.uxToolStripOtros.Visible)
                                    Assert.False(parrillas.uxToolStripButtonNuevo.Available)
                                    Assert.True(parrillas.uxToolStripButtonVer.Available And parrillas.uxToolStripButtonVer.Enabled)
                                    Assert.False(parrillas.uxToolStripButtonModificar.Enabled)
                                    Assert.Equal({parrillas.uxTabPageFiltrosParrillas}, parrillas.uxTabControlFiltros.TabPages.Cast(Of TabPage))
                                    parrillas.uxMenuGrid.Show(parrillas.uxDataGridView, New Point(10, 10))
                                    Assert.Equal({"Ver", "Columnas"}, parrillas.uxMenuGrid.Items.OfType(Of ToolStripMenuItem).Take(2).Select(Function(i) i.Text))
                                    parrillas.uxMenuGrid.Close()
                                End Sub)
        SenErros()
    End Sub

    ''' <summary>
    ''' Columns hidden through the grid menu and saved come back so for the same user.
    ''' </summary>
    <Fact>
    Public Sub AConfiguracionDasColumnasGardaseParaOUsuario()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        Dim menu As Recursos.MenuGrid = parrillas.uxMenuGrid
                                        menu.Show(parrillas.uxDataGridView, New Point(10, 10))
                                        Dim columnas As ToolStripMenuItem = menu.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Columnas")
                                        columnas.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Tarifa").PerformClick()
                                        Assert.False(parrillas.uxColumnTarifa.Visible)
                                        menu.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Gardar configuración das columnas").PerformClick()
                                        menu.Close()
                                        parrillas.Close()

                                        parrillas = AbreParrillas(principal)
                                        Assert.False(parrillas.uxColumnTarifa.Visible)
                                    End Sub)
        SenErros()
    End Sub

End Class
