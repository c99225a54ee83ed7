''' <summary>
''' Grids of action templates (menu "Parrillas de plantillas de acción"): search, new, view, modify
''' and delete through ParrillasForm, and editing through ParrillasModiForm, on the seed rows of
''' db/20_parrillas.sql; then the rules of the search and edit framework they rest on.
''' </summary>
Public Class ParrillasTests

    ''' <summary>Opens Parrillas from the menu as the user does.</summary>
    Private Function AbreParrillas(ByVal principal As PrincipalForm) As ParrillasForm
        principal.uxMenuParrillasPlantillaAccion.PerformClick()
        ' Last returns the most recently added Parrillas child, should more than one be open.
        Return principal.MdiChildren.OfType(Of ParrillasForm).Last()
    End Function

    ''' <summary>Clicks Buscar and waits for the search to end.</summary>
    Private Sub Busca(ByVal parrillas As ParrillasForm)
        parrillas.uxButtonBuscar.PerformClick()
        ' The button reads "Cancelar" while a search runs and goes back to "Buscar" when it ends.
        ' Waiting for that text (up to 20 seconds) means the grid has been filled.
        Assert.True(Espera(Function() parrillas.uxButtonBuscar.Text = "Buscar"))
    End Sub

    Private Function Nomes(ByVal parrillas As ParrillasForm) As String()
        ' Names are returned in the grid's display order, so a sort changes the array.
        Return parrillas.uxDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(f) CStr(f.Cells("uxColumnNombreParrilla").Value)).ToArray()
    End Function

    ''' <summary>Clicks a control that has no PerformClick (a check box is ticked).</summary>
    Private Sub Pulsa(ByVal control As Control)
        ' OnClick is protected and virtual, so it is called through reflection. The control's own
        ' override runs: a CheckBox toggles Checked and raises the same events as a mouse click.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Leaves only that item selected in the list.</summary>
    Private Sub Escolle(ByVal lista As ListBox, ByVal texto As String)
        lista.ClearSelected()
        ' FindStringExact returns -1 for a missing text. SetSelected then throws, so a wrong name
        ' fails the test at once.
        lista.SetSelected(lista.FindStringExact(texto), True)
    End Sub

    ''' <summary>Makes the grid row with that name the current one.</summary>
    Private Sub Selecciona(ByVal parrillas As ParrillasForm, ByVal nome As String)
        ' Single throws when no row, or more than one row, has that name.
        Dim fila As DataGridViewRow = parrillas.uxDataGridView.Rows.Cast(Of DataGridViewRow).Single(Function(f) CStr(f.Cells("uxColumnNombreParrilla").Value) = nome)
        parrillas.uxDataGridView.CurrentCell = fila.Cells("uxColumnNombreParrilla")
    End Sub

    Private Function AbertaEdicion(ByVal principal As PrincipalForm) As ParrillasModiForm
        ' Single makes the test fail when saving left the edit form open where none was expected,
        ' or when a second one opened.
        Return principal.MdiChildren.OfType(Of ParrillasModiForm).Single()
    End Function

    Private Function Textos(ByVal lista As ListBox) As String()
        ' GetItemText applies the list's display member, so bound items yield the text the user
        ' sees.
        Return lista.Items.Cast(Of Object).Select(Function(i) lista.GetItemText(i)).ToArray()
    End Function

    ''' <summary>Chooses the item in a combo cell through its editing control, as the user does.</summary>
    Private Sub EscolleNaCela(ByVal grid As DataGridView, ByVal fila As Integer, ByVal columna As String, ByVal texto As String)
        ' Focus and BeginEdit(True) give the cell its editing ComboBox. Setting the index and then
        ' moving to Horas commits the choice, as leaving the cell does for the user.
        grid.Focus()
        grid.CurrentCell = grid.Rows(fila).Cells(columna)
        grid.BeginEdit(True)
        Dim combo As ComboBox = CType(grid.EditingControl, ComboBox)
        combo.SelectedIndex = combo.FindStringExact(texto)
        ' Horas is the column moved to afterwards, so this helper cannot be used on the Horas
        ' column itself.
        grid.CurrentCell = grid.Rows(fila).Cells("uxColumnHoras")
    End Sub

    ''' <summary>Searches and opens the grid named nome for editing.</summary>
    Private Function Edita(ByVal principal As PrincipalForm, ByVal nome As String) As ParrillasModiForm
        Dim parrillas As ParrillasForm = principal.MdiChildren.OfType(Of ParrillasForm).SingleOrDefault()
        If parrillas Is Nothing Then parrillas = AbreParrillas(principal)
        Busca(parrillas)
        Selecciona(parrillas, nome)
        parrillas.uxToolStripButtonModificar.PerformClick()
        Return AbertaEdicion(principal)
    End Function

    Private Function Codigos(ByVal grid As DataGridView) As String()
        ' Template codes in row order.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(f) CStr(f.Cells("uxColumnCodAccionInc").Value)).ToArray()
    End Function

    Private Function Vermellas(ByVal parrillas As ParrillasForm) As String()
        ' A row counts as marked when its default fore colour equals Color.Red exactly.
        Return parrillas.uxDataGridView.Rows.Cast(Of DataGridViewRow).Where(Function(f) f.DefaultCellStyle.ForeColor = Color.Red).Select(Function(f) CStr(f.Cells("uxColumnNombreParrilla").Value)).ToArray()
    End Function

    <Fact>
    Public Sub BuscarListaAsParrillasEMarcaAsRestrinxidas()
        ' Prepara(True) reloads the seed rows, so the two names below are the whole list.
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        Busca(parrillas)
                                        Assert.Equal({"Hostalería básica", "Metal avanzado"}, Nomes(parrillas))
                                        ' With no filter ticked, the status label reads "Sen
                                        ' filtro".
                                        Assert.Equal("Sen filtro", parrillas.uxToolStripStatusLabelFiltro.Text)
                                        ' The grid with a restricted template is red.
                                        Assert.Equal({"Metal avanzado"}, Vermellas(parrillas))
                                    End Sub)
        SenErros()
    End Sub

    <Fact>
    Public Sub CambiarUnFiltroPonAsFilasEnGrisAtaBuscar()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        Busca(parrillas)
                                        ' Ticking a filter after a search greys the rows, since
                                        ' they no longer reflect the filters. The next search
                                        ' brings back the normal text colour.
                                        Pulsa(parrillas.uxCheckBoxNombreParrilla)
                                        Assert.Equal(SystemColors.GrayText, parrillas.uxDataGridView.DefaultCellStyle.ForeColor)
                                        Busca(parrillas)
                                        Assert.Equal(SystemColors.ControlText, parrillas.uxDataGridView.DefaultCellStyle.ForeColor)
                                    End Sub)
    End Sub

    <Fact>
    Public Sub FiltrosDasParrillas()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        parrillas.uxCheckBoxNombreParrilla.Checked = True
                                        parrillas.uxTextBoxNombreParrilla.Text = "metal"
                                        parrillas.uxCheckBoxTarifa.Checked = True
                                        parrillas.uxComboBoxTarifa.SelectedIndex = 1
                                        parrillas.uxCheckBoxSectores.Checked = True
                                        Escolle(parrillas.uxListBoxSectores, "Metal")
                                        parrillas.uxCheckBoxTiposPlan.Checked = True
                                        Escolle(parrillas.uxListBoxTiposPlan, "Plan sectorial")
                                        parrillas.uxCheckBoxClientes.Checked = True
                                        parrillas.uxListBoxLetras.Text = "M"
                                        ' The client list is filled only after a letter is chosen,
                                        ' and possibly later, so Espera waits for its items.
                                        Assert.True(Espera(Function() parrillas.uxListBoxClientes.Items.Count > 0))
                                        Escolle(parrillas.uxListBoxClientes, "Metalúrxica Vigo")
                                        Busca(parrillas)
                                        Assert.Equal({"Metal avanzado"}, Nomes(parrillas))
                                        ' The label lists the active filters in the program's own
                                        ' order: name, tariff, clients, sectors, plan types. This
                                        ' is not the order in which they were set above.
                                        Assert.Equal("Filtro: Nome = ""metal""; Tarifa = ""Sí""; Clientes seleccionados; Sectores seleccionados; Tipos de plan seleccionados", parrillas.uxToolStripStatusLabelFiltro.Text)
                                        ' StartsWith allows more text after the count.
                                        Assert.StartsWith("Rexistros: 1", parrillas.uxToolStripStatusLabelRegistros.Text)
                                    End Sub)
        SenErros()
    End Sub

    <Fact>
    Public Sub FiltrosDasPlantillasIncluidas()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        parrillas.uxCheckBoxAñoPlantilla.Checked = True
                                        parrillas.uxComboBoxAñoPlantilla.Text = "2024"
                                        parrillas.uxCheckBoxCodigoPlantilla.Checked = True
                                        parrillas.uxTextBoxCodigoPlantilla.Text = "B00"
                                        parrillas.uxCheckBoxDenominacionPlantilla.Checked = True
                                        parrillas.uxTextBoxDenominacionPlantilla.Text = "alimentos"
                                        parrillas.uxCheckBoxModalidadPlantilla.Checked = True
                                        ' Index 2 of the modality list appears as "Mixta" in the
                                        ' filter text below.
                                        parrillas.uxComboBoxModalidadPlantilla.SelectedIndex = 2
                                        Busca(parrillas)
                                        Assert.Equal({"Hostalería básica"}, Nomes(parrillas))
                                        ' All four template filters together narrow the result to
                                        ' one grid.
                                        Assert.Equal("Filtro: Ano plantilla = ""2024""; Código plantilla = ""B00""; Denominación plantilla = ""alimentos""; Modalidad plantilla = ""Mixta""", parrillas.uxToolStripStatusLabelFiltro.Text)
                                    End Sub)
        SenErros()
    End Sub

    <Fact>
    Public Sub NovaAntesDeBuscarAmosaAParrillaGardada()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        ' Nuevo is used before any search, with the grid still
                                        ' empty.
                                        parrillas.uxToolStripButtonNuevo.PerformClick()
                                        AbertaEdicion(principal).uxTextBoxNombreParrilla.Text = "Nova parrilla"
                                        AbertaEdicion(principal).uxButtonGuardar.PerformClick()
                                        ' Saving closes the edit form.
                                        Assert.Empty(principal.MdiChildren.OfType(Of ParrillasModiForm))
                                        ' Before a search, the list holds only the row just saved,
                                        ' and the count label says so.
                                        Assert.Equal({"Nova parrilla"}, Nomes(parrillas))
                                        Assert.Equal("Amosando 1 registro(s)", parrillas.uxToolStripStatusLabelRegistros.Text)
                                        Busca(parrillas)
                                        ' A search afterwards lists all three, in name order.
                                        Assert.Equal({"Hostalería básica", "Metal avanzado", "Nova parrilla"}, Nomes(parrillas))
                                    End Sub)
        SenErros()
    End Sub

    <Fact>
    Public Sub ModificarRefrescaAFila()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim edicion As ParrillasModiForm = Edita(principal, "Hostalería básica")
                                        edicion.uxTextBoxNombreParrilla.Text = "Hostalería renomeada"
                                        edicion.uxButtonGuardar.PerformClick()
                                        ' The renamed row is shown without a new search.
                                        Assert.Equal({"Hostalería renomeada", "Metal avanzado"}, Nomes(principal.MdiChildren.OfType(Of ParrillasForm).Single()))
                                    End Sub)
        SenErros()
    End Sub

    ''' <summary>A plain confirmation, or the stronger one for a grid with related records.</summary>
    <Fact>
    Public Sub EliminarConfirmaSegundoOsRexistrosRelacionados()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        parrillas.uxToolStripButtonNuevo.PerformClick()
                                        AbertaEdicion(principal).uxTextBoxNombreParrilla.Text = "Baleira"
                                        AbertaEdicion(principal).uxButtonGuardar.PerformClick()
                                        Busca(parrillas)
                                        Selecciona(parrillas, "Baleira")
                                        ' Baleira has no related records. With no answer queued,
                                        ' Contesta answers the plain Yes/No confirmation with Yes
                                        ' and the row is deleted.
                                        parrillas.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal("¿Confirma a eliminación do rexistro?", Mensaxes.Last())
                                        Assert.Equal({"Hostalería básica", "Metal avanzado"}, Nomes(parrillas))
                                        ' The count label follows the deletion.
                                        Assert.Equal("Amosando 2 registro(s)", parrillas.uxToolStripStatusLabelRegistros.Text)
                                        Selecciona(parrillas, "Metal avanzado")
                                        ' Metal avanzado has related records, so the stronger
                                        ' confirmation appears. No declines it, and both rows
                                        ' stay.
                                        Responde(DialogResult.No)
                                        parrillas.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal("A Parrilla ten rexistros relacionados. ¿Confirma que desexa eliminala?", Mensaxes.Last())
                                        Assert.Equal(2, parrillas.uxDataGridView.Rows.Count)
                                    End Sub)
        SenErros()
    End Sub

    ''' <summary>An open grid cannot be deleted; Saír closes its form, in view mode too, and frees it.</summary>
    <Fact>
    Public Sub SairPechaAParrillaVistaEDeixaEliminala()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        Busca(parrillas)
                                        Selecciona(parrillas, "Hostalería básica")
                                        ' Ver opens the grid read-only, yet it still counts as
                                        ' open for deletion.
                                        parrillas.uxToolStripButtonVer.PerformClick()
                                        Dim vista As ParrillasModiForm = AbertaEdicion(principal)
                                        parrillas.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal("No se puede eliminar el registro seleccionado porque se está visualizando.", Mensaxes.Last())
                                        vista.uxButtonSalir.PerformClick()
                                        ' Saír disposes of the form, not just hides it, so the
                                        ' grid is free to delete.
                                        Assert.True(vista.IsDisposed)
                                        Selecciona(parrillas, "Hostalería básica")
                                        ' The second confirmation is answered Yes by default,
                                        ' since nothing is queued.
                                        parrillas.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal({"Metal avanzado"}, Nomes(parrillas))
                                    End Sub)
        SenErros()
    End Sub

    ''' <summary>Saving into a sorted grid and deleting rebuild its rows: the red stays on the restricted one.</summary>
    <Fact>
    Public Sub AMarcaVermellaSegueAsFilasTrasGardarEEliminar()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        Busca(parrillas)
                                        ' Sorting descending before saving moves rows away from
                                        ' their load order. The red mark must follow the
                                        ' restricted grid's row, not a row index, through the
                                        ' rebuilds.
                                        parrillas.uxDataGridView.Sort(parrillas.uxColumnNombreParrilla, ComponentModel.ListSortDirection.Descending)
                                        parrillas.uxToolStripButtonNuevo.PerformClick()
                                        AbertaEdicion(principal).uxTextBoxNombreParrilla.Text = "Xeral"
                                        AbertaEdicion(principal).uxButtonGuardar.PerformClick()
                                        Assert.Equal({"Metal avanzado"}, Vermellas(parrillas))
                                        Selecciona(parrillas, "Xeral")
                                        ' Deleting the new grid rebuilds the rows again, and the
                                        ' mark must still be on Metal avanzado only.
                                        parrillas.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal({"Metal avanzado"}, Vermellas(parrillas))
                                    End Sub)
        SenErros()
    End Sub

    <Fact>
    Public Sub ATarifaAmosaAsColumnasDeTarifa()
        ' Prepara() does not reload the database, so this test reads the grid as earlier tests
        ' left it.
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim edicion As ParrillasModiForm = Edita(principal, "Hostalería básica")
                                        ' The tariff columns stay hidden until a tariff is chosen
                                        ' in the combo.
                                        Assert.False(edicion.uxDataGridViewPlantillasIncluidas.Columns("uxColumnTarifaPC").Visible)
                                        edicion.uxComboBoxTarifa.SelectedIndex = 1
                                        Assert.True(edicion.uxDataGridViewPlantillasIncluidas.Columns("uxColumnTarifaPC").Visible)
                                        ' If closing asks for confirmation, Contesta answers it
                                        ' with its default, since nothing is queued.
                                        edicion.Close()
                                    End Sub)
    End Sub

    <Fact>
    Public Sub SectoresTiposEClientesGardanseCoaParrilla()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim edicion As ParrillasModiForm = Edita(principal, "Hostalería básica")
                                        Escolle(edicion.uxListBoxSectores, "Comercio")
                                        edicion.uxButtonAñadirSector.PerformClick()
                                        Escolle(edicion.uxListBoxSectoresIncluidos, "Hostalería")
                                        edicion.uxButtonEliminarSector.PerformClick()
                                        ' A sector added to the grid leaves the list of available
                                        ' ones.
                                        Assert.Equal(-1, edicion.uxListBoxSectores.FindStringExact("Comercio"))
                                        Escolle(edicion.uxListBoxTiposPlan, "Plan agrupado")
                                        edicion.uxButtonAñadirTipoPlan.PerformClick()
                                        ' Choosing the letter B fills the client list, possibly
                                        ' later, so the next line waits for the client to appear.
                                        edicion.uxComboBoxClientesLetra.Text = "B"
                                        Assert.True(Espera(Function() edicion.uxListBoxClientes.FindStringExact("Bodegas Ribeiro") >= 0))
                                        Escolle(edicion.uxListBoxClientes, "Bodegas Ribeiro")
                                        edicion.uxButtonAñadirCliente.PerformClick()
                                        Escolle(edicion.uxListBoxClientesIncluidos, "Hotel Compostela")
                                        edicion.uxButtonEliminarCliente.PerformClick()
                                        ' The removed sector is not exported, and a removed template is saved as removed.
                                        edicion.uxMenuExportarExcel.PerformClick()
                                        edicion.uxDataGridViewPlantillasIncluidas.ClearSelection()
                                        ' Row 1 is the second included template. Selecting one of
                                        ' its cells is enough for Eliminar.
                                        edicion.uxDataGridViewPlantillasIncluidas.Rows(1).Cells("uxColumnDenominacionInc").Selected = True
                                        edicion.uxButtonEliminarPlantilla.PerformClick()
                                        edicion.uxButtonGuardar.PerformClick()
                                        ' A successful save closes the edit form.
                                        Assert.True(edicion.IsDisposed)

                                        ' Reopening through a new search shows what was actually
                                        ' stored.
                                        edicion = Edita(principal, "Hostalería básica")
                                        Assert.Equal({"Comercio"}, Textos(edicion.uxListBoxSectoresIncluidos))
                                        ' "Plan de empresa" was already included, so the added
                                        ' plan type appears next to it.
                                        Assert.Equal({"Plan agrupado", "Plan de empresa"}, Textos(edicion.uxListBoxTiposPlanIncluidos))
                                        Assert.Equal({"Bodegas Ribeiro"}, Textos(edicion.uxListBoxClientesIncluidos))
                                        ' One of the two templates is left after the removal.
                                        Assert.Equal(1, edicion.uxDataGridViewPlantillasIncluidas.Rows.Count)
                                        edicion.Close()
                                    End Sub)
        SenErros()
    End Sub

    ''' <summary>A template found by the search goes after the last priority; a selected one is removed.</summary>
    <Fact>
    Public Sub PlantillaEngadidaTomaAPrioridadeSeguinte()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim edicion As ParrillasModiForm = Edita(principal, "Hostalería básica")
                                        Dim plantillas As DataGridView = edicion.uxDataGridViewPlantillasIncluidas
                                        edicion.uxCheckBoxCodigo.Checked = True
                                        edicion.uxTextBoxCodigoPlantilla.Text = "C00"
                                        edicion.uxButtonBuscar.PerformClick()
                                        ' The wait needs both a single result and the button back
                                        ' to "Buscar", so the search has really ended.
                                        Assert.True(Espera(Function() edicion.uxDataGridViewPlantillas.Rows.Count = 1 AndAlso edicion.uxButtonBuscar.Text = "Buscar"))
                                        edicion.uxDataGridViewPlantillas.ClearSelection()
                                        edicion.uxDataGridViewPlantillas.Rows(0).Selected = True
                                        edicion.uxButtonAñadirPlantilla.PerformClick()
                                        plantillas.ClearSelection()
                                        ' After the addition the added template is row 2, so
                                        ' removing row 1 leaves the first template and the new
                                        ' one.
                                        plantillas.Rows(1).Cells("uxColumnDenominacionInc").Selected = True
                                        edicion.uxButtonEliminarPlantilla.PerformClick()
                                        Assert.Equal({"A001", "C001"}, Codigos(plantillas))
                                        ' The added template took priority 3, after the last one.
                                        ' It keeps that number after the middle row is removed, so
                                        ' priorities are not renumbered on removal.
                                        Assert.Equal(3, CInt(plantillas.Rows(1).Cells("uxColumnPrioridad").Value))
                                        edicion.Close()
                                    End Sub)
        SenErros()
    End Sub

    <Fact>
    Public Sub GardarPideNomeCompetenciaEHorasMaioresCaCero()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim edicion As ParrillasModiForm = Edita(principal, "Hostalería básica")
                                        Dim fila As DataGridViewRow = edicion.uxDataGridViewPlantillasIncluidas.Rows(0)
                                        ' Three invalid inputs at once: an empty name, no
                                        ' competency and negative hours.
                                        edicion.uxTextBoxNombreParrilla.Text = ""
                                        fila.Cells("uxColumnCompetencia").Value = DBNull.Value
                                        fila.Cells("uxColumnHoras").Value = -1
                                        edicion.uxButtonGuardar.PerformClick()
                                        ' Saving is refused and the form stays open.
                                        Assert.False(edicion.IsDisposed)
                                        Assert.Equal("Por favor, introduza un nome.", edicion.uxErrorProvider.GetError(edicion.uxTextBoxNombreParrilla))
                                        ' DataBoundItem is a DataRowView. Its DataRow holds the
                                        ' column errors, keyed by data column names
                                        ' (IdCompetencia, Horas) rather than grid column names.
                                        Dim registro As DataRow = CType(fila.DataBoundItem, DataRowView).Row
                                        Assert.Equal("Por favor, especifique un valor da lista", registro.GetColumnError("IdCompetencia"))
                                        Assert.Equal("Por favor, introduza un valor maior que cero", registro.GetColumnError("Horas"))
                                        edicion.Close()
                                    End Sub)
    End Sub

    ''' <summary>
    ''' The competency and tariff type chosen in their dropdown cells are saved. A cell opened and left
    ''' without choosing opens on its own item, or on none when empty, and keeps its value.
    ''' </summary>
    <Fact>
    Public Sub CompetenciaETipoDeTarifaEscollidosNasCelasGardanse()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim edicion As ParrillasModiForm = Edita(principal, "Hostalería básica")
                                        Dim plantillas As DataGridView = edicion.uxDataGridViewPlantillasIncluidas
                                        ' Choosing a tariff makes the tariff columns visible, so
                                        ' their cells can be edited.
                                        edicion.uxComboBoxTarifa.SelectedIndex = 1
                                        plantillas.Rows(0).Cells("uxColumnTarifaPC").Value = 100
                                        ' Row 0 gets new choices in both dropdown cells through
                                        ' their editing controls.
                                        EscolleNaCela(plantillas, 0, "uxColumnCompetencia", "Idiomas")
                                        EscolleNaCela(plantillas, 0, "uxColumnTipoTarifaPC", "€/hora")
                                        ' Each pair is a cell of row 1 and the text it must open
                                        ' with and keep. The empty text stands for a cell with no
                                        ' value.
                                        For Each cela In {("uxColumnCompetencia", "Competencia técnica"), ("uxColumnTipoTarifaPCS", "")}
                                            plantillas.CurrentCell = plantillas.Rows(1).Cells(cela.Item1)
                                            plantillas.BeginEdit(True)
                                            Dim combo As ComboBox = CType(plantillas.EditingControl, ComboBox)
                                            Assert.Equal(cela.Item2, combo.Text)
                                            ' Opening and closing the list without choosing must
                                            ' leave the value as it was.
                                            combo.DroppedDown = True
                                            combo.DroppedDown = False
                                            plantillas.CurrentCell = plantillas.Rows(1).Cells("uxColumnHoras")
                                            ' After leaving the cell, its formatted value must
                                            ' still be the original text.
                                            Assert.Equal(cela.Item2, CStr(plantillas.Rows(1).Cells(cela.Item1).FormattedValue))
                                        Next
                                        edicion.uxButtonGuardar.PerformClick()
                                        Assert.True(edicion.IsDisposed)
                                        edicion = Edita(principal, "Hostalería básica")
                                        Assert.Equal({"Idiomas", "€/hora"}, {"uxColumnCompetencia", "uxColumnTipoTarifaPC"}.Select(Function(c) CStr(edicion.uxDataGridViewPlantillasIncluidas.Rows(0).Cells(c).FormattedValue)))
                                        edicion.Close()
                                    End Sub)
        SenErros()
        ' No message box starting "O valor non é válido" may have appeared at any step.
        Assert.DoesNotContain(Mensaxes, Function(m) m.StartsWith("O valor non é válido"))
    End Sub

    ''' <summary>
    ''' Clicking Buscar again while searching cancels: the button is back and the late result is never
    ''' shown, though the next search's is.
    ''' </summary>
    <Fact>
    Public Sub UnhaBuscaCanceladaNonEncheOGrid()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                        Dim enchidos As Integer = 0
                                        ' Each assignment of a data source to the grid is counted.
                                        AddHandler parrillas.uxDataGridView.DataSourceChanged, Sub() enchidos += 1
                                        parrillas.uxButtonBuscar.PerformClick()
                                        Assert.Equal("Cancelar", parrillas.uxButtonBuscar.Text)
                                        ' A second click while searching cancels.
                                        parrillas.uxButtonBuscar.PerformClick()
                                        Assert.Equal("Buscar", parrillas.uxButtonBuscar.Text)
                                        ' The button text and the form's cursor are back to normal
                                        ' right after the cancel.
                                        Assert.Equal(Cursors.Default, parrillas.Cursor)
                                        Busca(parrillas)
                                        ' Exactly one fill: the cancelled search never assigned
                                        ' its result, even though the later search gave it time to
                                        ' arrive.
                                        Assert.Equal(1, enchidos)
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
        ' The login is as admin because saved operations apply to users other than control.
        Entra("admin", "admin", Sub(principal)
                                    GardaOperacion("uxMenuParrillasPlantillaAccion", "uxToolStripGeneral")
                                    GardaOperacion("uxMenuParrillasPlantillaAccion", "uxToolStripButtonVer")
                                    ' The last argument 1 saves Modificar as read-only, so it
                                    ' stays visible but disabled.
                                    GardaOperacion("uxMenuParrillasPlantillaAccion", "uxToolStripButtonModificar", 1)
                                    GardaOperacion("uxMenuParrillasPlantillaAccion", "uxTabPageFiltrosParrillas")
                                    Dim parrillas As ParrillasForm = AbreParrillas(principal)
                                    ' Toolbars without a saved operation are hidden.
                                    Assert.False(parrillas.uxToolStripDatos.Visible)
                                    Assert.False(parrillas.uxToolStripOtros.Visible)
                                    Assert.False(parrillas.uxToolStripButtonNuevo.Available)
                                    Assert.True(parrillas.uxToolStripButtonVer.Available And parrillas.uxToolStripButtonVer.Enabled)
                                    Assert.False(parrillas.uxToolStripButtonModificar.Enabled)
                                    ' The tab page without a saved operation is removed from
                                    ' TabPages, not just hidden, so only the saved one remains.
                                    Assert.Equal({parrillas.uxTabPageFiltrosParrillas}, parrillas.uxTabControlFiltros.TabPages.Cast(Of TabPage))
                                    ' The menu is shown before its items are read, as the user
                                    ' opens it.
                                    parrillas.uxMenuGrid.Show(parrillas.uxDataGridView, New Point(10, 10))
                                    ' Only the first two menu items are compared: Ver, the one
                                    ' action left, then Columnas.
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
                                        ' The Tarifa entry in the Columnas submenu toggles that
                                        ' column's visibility.
                                        columnas.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Tarifa").PerformClick()
                                        Assert.False(parrillas.uxColumnTarifa.Visible)
                                        ' The column layout is saved for the logged-in user before
                                        ' the form is closed.
                                        menu.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Gardar configuración das columnas").PerformClick()
                                        menu.Close()
                                        parrillas.Close()

                                        ' A fresh form reads the saved layout back, so Tarifa
                                        ' stays hidden.
                                        parrillas = AbreParrillas(principal)
                                        Assert.False(parrillas.uxColumnTarifa.Visible)
                                    End Sub)
        SenErros()
    End Sub

End Class
