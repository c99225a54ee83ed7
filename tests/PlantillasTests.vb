Imports System.IO

''' <summary>
''' Data for action templates (menu "Datos para plantillas de acción"): the literacy modules with
''' their prices per year and the sectors of the FORCEM plans, listed by DatosPlantillasAccionForm and
''' edited in their own forms, on the seed rows of db/40_plantillas.sql.
''' </summary>
Public Class PlantillasTests

    ''' <summary>
    ''' Clicks the menu item and takes the last DatosPlantillasAccionForm among the MDI children, so
    ''' the call does not fail when another list form of that type is already open, as Single would.
    ''' </summary>
    Private Function AbreDatos(ByVal principal As PrincipalForm) As DatosPlantillasAccionForm
        principal.uxMenuDatosPlantillasAccion.PerformClick()
        Return principal.MdiChildren.OfType(Of DatosPlantillasAccionForm).Last()
    End Function

    ''' <summary>Makes the row the grid's current one, as a click on it does.</summary>
    Private Sub Fila(ByVal grid As DataGridView, ByVal indice As Integer)
        ' Uses the first visible cell of the row, because a DataGridView refuses to make a hidden
        ' cell current and hidden columns may come first.
        grid.CurrentCell = grid.Rows(indice).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
    End Sub

    Private Function Columna(ByVal grid As DataGridView, ByVal nome As String) As String()
        ' Reads FormattedValue, so the result is the text the grid shows; for example a price of 7
        ' comes back as (7D).ToString("0.0000"), as the prices test expects.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(f) CStr(f.Cells(nome).FormattedValue)).ToArray()
    End Function

    ''' <summary>
    ''' Types the number as the user does: enters the box (which selects its text), types it key by key
    ''' in the box's text part and leaves it with Tab, which reads the value. On Mono the box takes the
    ''' first change of its text after the form's EndInit for its own, so a text set at once is lost.
    ''' </summary>
    Private Sub Escribe(ByVal caixa As NumericUpDown, ByVal numero As String)
        ' Single also checks that the box holds exactly one text part.
        Dim texto As TextBox = caixa.Controls.OfType(Of TextBox)().Single()
        caixa.Focus()
        For Each tecla As Char In numero
            ' Setting SelectedText replaces the current selection: the first key replaces the
            ' whole text selected on entry, and each later key is inserted at the caret, so "255"
            ' ends as 255 and not appended to the old value.
            texto.SelectedText = tecla
        Next
        ' Moves forward to the next tab stop, nested and wrapping, as Tab does; losing focus makes
        ' the box parse its text into Value.
        caixa.FindForm().SelectNextControl(caixa, True, True, True, True)
        ' Fails here rather than later if the typed text did not reach Value.
        Assert.Equal(CDec(numero), caixa.Value)
    End Sub

    ''' <summary>A JPEG file of 40 x 40 pixels.</summary>
    Private Function Jpeg() As String
        ' Uses a fixed name in the temp folder, so every call overwrites the same file.
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), "imaxe.jpg")
        Using imaxe As New Bitmap(40, 40)
            ' The 40 x 40 size is what the image tests check after reloading a saved sector.
            imaxe.Save(arquivo, Imaging.ImageFormat.Jpeg)
        End Using
        Return arquivo
    End Function

    Private Function NovoModulo(ByVal principal As PrincipalForm) As ModulosAlfabetizacionModiForm
        ' Single makes the test fail if a module form is already open or none was opened.
        AbreDatos(principal).uxToolStripButtonNuevo.PerformClick()
        Return principal.MdiChildren.OfType(Of ModulosAlfabetizacionModiForm).Single()
    End Function

    Private Function AbrePrezos(ByVal principal As PrincipalForm, ByVal datos As DatosPlantillasAccionForm) As ModuloAlfabetizacionPrecioAnoModiForm
        ' The prices form opens for the current module, so the first module row is made current
        ' before the button is clicked.
        Fila(datos.uxDataGridViewModulos, 0)
        datos.uxToolStripButtonPrecios.PerformClick()
        Return principal.MdiChildren.OfType(Of ModuloAlfabetizacionPrecioAnoModiForm).Single()
    End Function

    Private Function NovoSector(ByVal principal As PrincipalForm) As SectoresPlanesForcemModiForm
        Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
        ' The same New button serves both tabs; selecting the sectors tab first makes it open a
        ' sector form instead of a module form.
        datos.uxTabControl.SelectedTab = datos.uxTabPageSectores
        datos.uxToolStripButtonNuevo.PerformClick()
        Return principal.MdiChildren.OfType(Of SectoresPlanesForcemModiForm).Single()
    End Function

    ''' <summary>A new module is offered the next number and is not obsolete unless chosen.</summary>
    <Fact>
    Public Sub ModuloNovoGardaseCoNumeroSeguinteENonObsoleto()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim modulo As ModulosAlfabetizacionModiForm = NovoModulo(principal)
                                        Dim datos As DatosPlantillasAccionForm = principal.MdiChildren.OfType(Of DatosPlantillasAccionForm).Single()
                                        ' Two modules are listed before saving, so the number
                                        ' offered below is the next one, 3.
                                        Assert.Equal("Mostrando 2 registro(s)", datos.uxToolStripStatusLabelRegistros.Text)
                                        Assert.Equal("3", modulo.uxtxtNumero.Text)
                                        Assert.Equal("Sen asignar", modulo.uxcmbTipoModulo.Text)
                                        Assert.Equal("Non", modulo.uxcmbObsoleto.Text)
                                        modulo.uxtxtDenominacion.Text = "Igualdade no traballo"
                                        modulo.uxcmbTipoModulo.Text = "Igualdade de oportunidades"
                                        modulo.uxbtnGuardar.PerformClick()
                                        Assert.True(modulo.IsDisposed)
                                        ' After saving, the form is closed and the list holds the
                                        ' two earlier numbers plus the new 3.
                                        Assert.Equal({"1", "2", "3"}, Columna(datos.uxDataGridViewModulos, "uxColumnNumero"))
                                        ' Row index 2 is the new module, the third in the list,
                                        ' which shows the type chosen above.
                                        Assert.Equal("Igualdade de oportunidades", datos.uxDataGridViewModulos.Rows(2).Cells("uxColumnNombreModuloTransversal").Value)
                                    End Sub)
        ' "Non" in the obsolete list is stored as 0.
        Assert.Equal("0", Sql("SELECT obsoleto FROM modulosalfabetizacion WHERE numero = 3"))
        SenErros()
    End Sub

    <Fact>
    Public Sub ModuloSenNomeNonSeGarda()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim modulo As ModulosAlfabetizacionModiForm = NovoModulo(principal)
                                        modulo.uxbtnGuardar.PerformClick()
                                        ' The empty name is reported on the name box through the
                                        ' error provider, and the form stays open instead of
                                        ' saving.
                                        Assert.Equal("Por favor, introduza un nome.", modulo.uxErrorProvider.GetError(modulo.uxtxtDenominacion))
                                        Assert.False(modulo.IsDisposed)
                                        ' Closed here so the open form does not outlive the test
                                        ' body.
                                        modulo.Close()
                                    End Sub)
    End Sub

    ''' <summary>Escape in an open list closes the list only: the form stays with what was typed.</summary>
    <Fact>
    Public Sub EscapeNaListaAbertaNonPechaOFormulario()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim modulo As ModulosAlfabetizacionModiForm = NovoModulo(principal)
                                        modulo.uxtxtDenominacion.Text = "Igualdade no traballo"
                                        modulo.uxcmbTipoModulo.Focus()
                                        ' The list is opened before the key arrives, which is the
                                        ' case the test covers.
                                        modulo.uxcmbTipoModulo.DroppedDown = True
                                        ' The key as the message loop hands it on, to the focused list first.
                                        modulo.uxcmbTipoModulo.PreProcessMessage(Message.Create(modulo.uxcmbTipoModulo.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero))
                                        ' If Escape reached the form, it would close and lose the
                                        ' typed name; both asserts check it did not.
                                        Assert.False(modulo.IsDisposed)
                                        Assert.Equal("Igualdade no traballo", modulo.uxtxtDenominacion.Text)
                                        modulo.Close()
                                    End Sub)
    End Sub

    <Fact>
    Public Sub ADuracionTotalSegueAsHoras()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim modulo As ModulosAlfabetizacionModiForm = NovoModulo(principal)
                                        ' The total adds the theoretical and practical hours: 10.5
                                        ' + 4 = 14.5.
                                        modulo.uxnudDuracionTeorica.Value = 10.5D
                                        modulo.uxnudDuracionPractica.Value = 4D
                                        ' Format uses the current culture, so the expected text
                                        ' has the same decimal separator as the form's.
                                        Assert.Equal(Format(14.5, "0.00"), modulo.uxtxtDuracionTotal.Text)
                                        ' A lone sign, as typed before the digits, counts as zero.
                                        modulo.uxnudDuracionTeorica.Controls.OfType(Of TextBox)().Single().Text = "-"
                                        ' With the theoretical part counted as 0, the total is 0 +
                                        ' 4 = 4.
                                        Assert.Equal(Format(4, "0.00"), modulo.uxtxtDuracionTotal.Text)
                                        modulo.Close()
                                    End Sub)
    End Sub

    <Fact>
    Public Sub ModuloModificadoEBorrado()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
                                        Dim grid As DataGridView = datos.uxDataGridViewModulos
                                        ' Row 1 is the second listed module, named "Medio ambiente
                                        ' no traballo", with a total of 4 hours.
                                        Fila(grid, 1)
                                        datos.uxToolStripButtonModificar.PerformClick()
                                        Dim modulo As ModulosAlfabetizacionModiForm = principal.MdiChildren.OfType(Of ModulosAlfabetizacionModiForm).Single()
                                        Assert.Equal("Medio ambiente no traballo", modulo.uxtxtDenominacion.Text)
                                        Assert.Equal(Format(4, "0.00"), modulo.uxtxtDuracionTotal.Text)
                                        modulo.uxtxtDenominacion.Text = "Medio ambiente"
                                        ' Choosing value 1 marks it obsolete, and that 1 is what
                                        ' is stored, as the query below checks.
                                        modulo.uxcmbObsoleto.SelectedValue = 1
                                        modulo.uxbtnGuardar.PerformClick()
                                        ' The grid shows the changed name in the same row once the
                                        ' form has saved.
                                        Assert.Equal("Medio ambiente", grid.Rows(1).Cells("uxColumnNombreModulo").Value)
                                        Assert.Equal("1", Sql("SELECT obsoleto FROM modulosalfabetizacion WHERE numero = 2"))

                                        ' Deleted after the confirmation only.
                                        Fila(grid, 1)
                                        ' The answer No is given for the first confirmation only:
                                        ' the first click leaves both rows, and the second click
                                        ' deletes.
                                        Responde(DialogResult.No)
                                        datos.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal(2, grid.Rows.Count)
                                        datos.uxToolStripButtonEliminar.PerformClick()
                                        ' Checks that the second click asked the confirmation
                                        ' question before deleting.
                                        Assert.Equal("¿Confirma a eliminación do rexistro?", Mensaxes.Last())
                                        ' Only the module with number 1 remains.
                                        Assert.Equal({"1"}, Columna(grid, "uxColumnNumero"))
                                    End Sub)
        SenErros()
    End Sub

    <Fact>
    Public Sub PrezoRexeitaAnoBaleiroRepetidoOuSenPrezo()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim prezos As ModuloAlfabetizacionPrecioAnoModiForm = AbrePrezos(principal, AbreDatos(principal))
                                        ' The first module starts with one price, for the year
                                        ' 2025.
                                        Assert.Equal({"2025"}, Columna(prezos.uxgrd, "uxColumnAno"))
                                        ' With no year chosen, adding is refused.
                                        prezos.uxbtnAñadirAsignacionPrecio.PerformClick()
                                        Assert.Equal("Seleccione un ano.", Mensaxes.Last())
                                        prezos.uxcmbAno.Text = "2025"
                                        prezos.uxtxtPrecio.Text = "7"
                                        prezos.uxbtnAñadirAsignacionPrecio.PerformClick()
                                        ' A year already in the list is refused on adding.
                                        Assert.Equal("Este ano xa se atopa na lista.", Mensaxes.Last())
                                        prezos.uxcmbAno.Text = "2026"
                                        prezos.uxtxtPrecio.Text = ""
                                        prezos.uxbtnAñadirAsignacionPrecio.PerformClick()
                                        ' A year with an empty price is refused.
                                        Assert.Equal("Introduza un prezo.", Mensaxes.Last())
                                        ' Changing a row to the year of another is refused too.
                                        prezos.uxtxtPrecio.Text = "8"
                                        ' Adds 2026 at price 8, so there are two rows for the
                                        ' change test below.
                                        prezos.uxbtnAñadirAsignacionPrecio.PerformClick()
                                        Fila(prezos.uxgrd, 0)
                                        prezos.uxcmbAno.Text = "2026"
                                        ' Row 0 is 2025; changing it to 2026 would repeat a year
                                        ' and is refused, with wording that differs from the
                                        ' adding message.
                                        prezos.uxbtnModificarAsignacionPrecio.PerformClick()
                                        Assert.Equal("Este ano xa se encontra na lista.", Mensaxes.Last())
                                        ' Both years are still listed, so the refused change
                                        ' altered nothing.
                                        Assert.Equal({"2025", "2026"}, Columna(prezos.uxgrd, "uxColumnAno"))
                                        prezos.Close()
                                    End Sub)
    End Sub

    <Fact>
    Public Sub PrezosPorAnoGardados()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
                                        ' On the modules tab the prices button is shown to this
                                        ' user.
                                        Assert.True(datos.uxToolStripButtonPrecios.Visible)
                                        Dim prezos As ModuloAlfabetizacionPrecioAnoModiForm = AbrePrezos(principal, datos)
                                        prezos.uxcmbAno.Text = "2026"
                                        ' ToString uses the current culture, so the text matches
                                        ' what the price box parses.
                                        prezos.uxtxtPrecio.Text = (8.25D).ToString()
                                        prezos.uxbtnAñadirAsignacionPrecio.PerformClick()
                                        Fila(prezos.uxgrd, 0)
                                        prezos.uxcmbAno.Text = "2025"
                                        prezos.uxtxtPrecio.Text = "7"
                                        ' Changes the price of row 0, the year 2025, to 7.
                                        prezos.uxbtnModificarAsignacionPrecio.PerformClick()
                                        ' Saving writes the price rows and closes the form, as the
                                        ' next assert checks.
                                        prezos.uxbtnGuardar.PerformClick()
                                        Assert.True(prezos.IsDisposed)

                                        ' Reopening reads the prices again, so the asserts below
                                        ' check what was stored, not what was typed.
                                        prezos = AbrePrezos(principal, datos)
                                        Assert.Equal({"2025", "2026"}, Columna(prezos.uxgrd, "uxColumnAno"))
                                        ' Prices are shown with four decimals.
                                        Assert.Equal({(7D).ToString("0.0000"), (8.25D).ToString("0.0000")}, Columna(prezos.uxgrd, "uxColumnPrecio"))
                                        Fila(prezos.uxgrd, 0)
                                        ' Deletes row 0, the year 2025; only the save that follows
                                        ' makes the deletion last.
                                        prezos.uxbtnEliminarAsignacionPrecio.PerformClick()
                                        prezos.uxbtnGuardar.PerformClick()
                                        prezos = AbrePrezos(principal, datos)
                                        ' After reopening, only 2026 is left, so the deletion was
                                        ' saved.
                                        Assert.Equal({"2026"}, Columna(prezos.uxgrd, "uxColumnAno"))
                                        prezos.Close()
                                    End Sub)
        SenErros()
    End Sub

    ''' <summary>A user not granted the prices button never sees it, whichever tab he goes through.</summary>
    <Fact>
    Public Sub PrezosNonConcedidoSegueOcultoAoCambiarDePestana()
        Prepara(True)
        Entra("admin", "admin", Sub(principal)
                                    For Each control As String In {"uxToolStripGeneral", "uxToolStripButtonNuevo", "uxTabPageModulos", "uxTabPageSectores"}
                                        ' Grants the toolbar, the New button and both tabs of this
                                        ' menu entry, but not the prices button.
                                        GardaOperacion("uxMenuDatosPlantillasAccion", control)
                                    Next
                                    Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
                                    datos.uxTabControl.SelectedTab = datos.uxTabPageSectores
                                    ' Going to the sectors tab and back to modules exercises the
                                    ' tab change, where the prices button is otherwise shown on
                                    ' modules and hidden on sectors.
                                    datos.uxTabControl.SelectedTab = datos.uxTabPageModulos
                                    Assert.False(datos.uxToolStripButtonPrecios.Visible)
                                    ' The granted New button stays visible, so only the ungranted
                                    ' button is hidden.
                                    Assert.True(datos.uxToolStripButtonNuevo.Visible)
                                End Sub)
    End Sub

    ''' <summary>With the first tab not granted, the one left shows its list.</summary>
    <Fact>
    Public Sub APestanaQueQuedaAmosaASuaLista()
        Prepara(True)
        Entra("admin", "admin", Sub(principal)
                                    GardaOperacion("uxMenuDatosPlantillasAccion", "uxToolStripGeneral")
                                    ' Only the toolbar and the sectors tab are granted; the
                                    ' modules tab, first in the control, is not.
                                    GardaOperacion("uxMenuDatosPlantillasAccion", "uxTabPageSectores")
                                    Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
                                    ' The modules tab is removed, so sectors is the only page
                                    ' left.
                                    Assert.Equal({datos.uxTabPageSectores}, datos.uxTabControl.TabPages.Cast(Of TabPage))
                                    ' The remaining page shows its grid even though it was not the
                                    ' first tab when the form opened.
                                    Assert.True(datos.uxDataGridViewSectores.Visible)
                                End Sub)
    End Sub

    <Fact>
    Public Sub ACorDosTresNumerosEDaPaleta()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim sector As SectoresPlanesForcemModiForm = NovoSector(principal)
                                        Escribe(sector.uxNumericUpDownRojo, "255")
                                        Escribe(sector.uxNumericUpDownVerde, "128")
                                        Escribe(sector.uxNumericUpDownAzul, "0")
                                        ' Colours are compared by ToArgb, since Color equality
                                        ' also compares how the colour was made, not only its
                                        ' components.
                                        Assert.Equal(Color.FromArgb(255, 128, 0).ToArgb(), sector.uxlblColor.BackColor.ToArgb())
                                        ' A box emptied and then clicked keeps the colour.
                                        sector.uxNumericUpDownRojo.Controls.OfType(Of TextBox)().Single().Text = ""
                                        ' OnClick is protected, so it is called through reflection
                                        ' to raise Click as a click on the box would.
                                        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(sector.uxNumericUpDownRojo, {EventArgs.Empty})
                                        ' The emptied box did not reset red, so the sample keeps
                                        ' 255, 128, 0.
                                        Assert.Equal(Color.FromArgb(255, 128, 0).ToArgb(), sector.uxlblColor.BackColor.ToArgb())
                                        ' The handler runs when the palette button opens the
                                        ' colour dialog below: the dialog starts with the current
                                        ' colour, gets 10, 20, 30 in its internal selected-colour
                                        ' panel, and is accepted with its OK button.
                                        AoAbrirDialogo(Of ColorDialog)(Sub(d)
                                                                           Assert.Equal(Color.FromArgb(255, 128, 0).ToArgb(), d.Color.ToArgb())
                                                                           CType(Campo(d, "selectedColorPanel"), Panel).BackColor = Color.FromArgb(10, 20, 30)
                                                                           CType(Campo(d, "okButton"), Button).PerformClick()
                                                                       End Sub)
                                        sector.uxbtnPaletaColor.PerformClick()
                                        ' Accepting the dialog copies its colour back into the
                                        ' three boxes, one per component.
                                        Assert.Equal({10D, 20D, 30D}, {sector.uxNumericUpDownRojo.Value, sector.uxNumericUpDownVerde.Value, sector.uxNumericUpDownAzul.Value})
                                        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), sector.uxlblColor.BackColor.ToArgb())
                                        sector.Close()
                                    End Sub)
    End Sub

    ''' <summary>One denomination a year, on adding and on changing one.</summary>
    <Fact>
    Public Sub DenominacionsUnhaPorAno()
        Prepara()
        Entra("control", "control", Sub(principal)
                                        Dim sector As SectoresPlanesForcemModiForm = NovoSector(principal)
                                        ' The second 2025 is refused, so the list keeps 2025 and
                                        ' 2026.
                                        For Each ano As String In {"2025", "2025", "2026"}
                                            sector.uxcmbAno.Text = ano
                                            sector.uxtxtDenominacionLineas.Text = "Construción " & ano
                                            sector.uxbtnAnadir.PerformClick()
                                        Next
                                        Assert.Equal("Xa existe un rexistro co ano indicado.", Mensaxes.Last())
                                        Assert.Equal({"2025", "2026"}, Columna(sector.uxgrdDenominaciones, "uxColumnAno"))
                                        ' Row 1 is 2026; changing it to 2025 must be refused like
                                        ' adding a repeated year.
                                        Fila(sector.uxgrdDenominaciones, 1)
                                        ' Cleared so the message checked next can only come from
                                        ' the change.
                                        Mensaxes.Clear()
                                        sector.uxcmbAno.Text = "2025"
                                        sector.uxbtnModificar.PerformClick()
                                        Assert.Equal("Xa existe un rexistro co ano indicado.", Mensaxes.Last())
                                        sector.Close()
                                    End Sub)
    End Sub

    ''' <summary>The code is required; saved, the sector comes back with its colour and denominations, and is deleted with them.</summary>
    <Fact>
    Public Sub SectorNovoGardadoEBorrado()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim sector As SectoresPlanesForcemModiForm = NovoSector(principal)
                                        Dim datos As DatosPlantillasAccionForm = principal.MdiChildren.OfType(Of DatosPlantillasAccionForm).Single()
                                        Dim grid As DataGridView = datos.uxDataGridViewSectores
                                        ' On the sectors tab the prices button is hidden.
                                        Assert.False(datos.uxToolStripButtonPrecios.Visible)
                                        sector.uxbtnGuardar.PerformClick()
                                        ' The code is required, and the error is reported on the
                                        ' code box.
                                        Assert.Equal("Por favor, introduz un nome.", sector.uxErrorProvider.GetError(sector.uxtxtCodigo))
                                        sector.uxtxtCodigo.Text = "CONS"
                                        sector.uxtxtDenominacion.Text = "Construción"
                                        ' Only green is typed; red and blue keep their starting
                                        ' values.
                                        Escribe(sector.uxNumericUpDownVerde, "128")
                                        For Each ano As String In {"2025", "2026", "2024"}
                                            sector.uxcmbAno.Text = ano
                                            sector.uxtxtDenominacionLineas.Text = "Construción " & ano
                                            ' The rows stay in the order added: 2025, 2026, 2024.
                                            sector.uxbtnAnadir.PerformClick()
                                        Next
                                        Fila(sector.uxgrdDenominaciones, 1)
                                        sector.uxcmbAno.Text = "2026"
                                        sector.uxtxtDenominacionLineas.Text = "Construción e obras"
                                        ' Row 1, the year 2026, keeps its year and gets a new
                                        ' denomination.
                                        sector.uxbtnModificar.PerformClick()
                                        Fila(sector.uxgrdDenominaciones, 2)
                                        ' Row 2, the year 2024, is deleted, leaving 2025 and the
                                        ' changed 2026.
                                        sector.uxbtnEliminar.PerformClick()
                                        sector.uxbtnGuardar.PerformClick()
                                        Assert.True(sector.IsDisposed)
                                        ' The new sector is listed with the two seed sectors, HOST
                                        ' and META, and comes first.
                                        Assert.Equal({"CONS", "HOST", "META"}, Columna(grid, "uxColumnCodigo"))

                                        ' Row 0 is the new sector CONS, which is reopened to check
                                        ' what was saved.
                                        Fila(grid, 0)
                                        datos.uxToolStripButtonModificar.PerformClick()
                                        sector = principal.MdiChildren.OfType(Of SectoresPlanesForcemModiForm).Single()
                                        Assert.Equal("Construción", sector.uxtxtDenominacion.Text)
                                        Assert.Equal(128D, sector.uxNumericUpDownVerde.Value)
                                        ' Only the two remaining denominations come back, with the
                                        ' changed text for 2026.
                                        Assert.Equal({"Construción 2025", "Construción e obras"}, Columna(sector.uxgrdDenominaciones, "uxColumnDenominacion"))
                                        sector.Close()
                                        Fila(grid, 0)
                                        datos.uxToolStripButtonEliminar.PerformClick()
                                        ' Deleting the sector removes its row; the query after the
                                        ' test checks that its year rows are gone too.
                                        Assert.Equal({"HOST", "META"}, Columna(grid, "uxColumnCodigo"))
                                    End Sub)
        ' No year rows remain for any sector id above 2, which includes the new sector.
        Assert.Equal("0", Sql("SELECT count(*) FROM sectoresplanesforcem_anos WHERE idsectorplanforcem > 2"))
        SenErros()
    End Sub

    <Fact>
    Public Sub ImaxesDoSectorGardadasEBorradas()
        Dim pequena As String = Jpeg()
        Dim grande As String = Path.Combine(Path.GetTempPath(), "grande.jpg")
        ' A VB array bound of 303600 gives 303601 bytes, all zero, which is not an image; the
        ' refusal below is the size message.
        File.WriteAllBytes(grande, New Byte(303600) {})
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
                                        datos.uxTabControl.SelectedTab = datos.uxTabPageSectores
                                        ' Each call makes the first sector row current, opens it
                                        ' for change and returns the form on its images tab.
                                        Dim abre = Function() As SectoresPlanesForcemModiForm
                                                       Fila(datos.uxDataGridViewSectores, 0)
                                                       datos.uxToolStripButtonModificar.PerformClick()
                                                       Dim modi As SectoresPlanesForcemModiForm = principal.MdiChildren.OfType(Of SectoresPlanesForcemModiForm).Single()
                                                       ' The image buttons are on the "Imaxes" tab.
                                                       modi.uxTabControl.SelectedTab = modi.uxTabPageImagenes
                                                       Return modi
                                                   End Function
                                        Dim sector As SectoresPlanesForcemModiForm = abre()
                                        ' The four buttons that choose an image, in the order
                                        ' their files are set below.
                                        Dim botons = {sector.uxbtnPortada, sector.uxbtnLogo, sector.uxbtnFondoIndice, sector.uxbtnFondoAccionesFormativas}
                                        ' Over 300 KB is refused.
                                        EscolleArquivo(grande)
                                        sector.uxbtnPortada.PerformClick()
                                        Assert.Equal("Non se pode asignar a imaxen porque mide máis de 300 kilobytes.", Mensaxes.Last())
                                        ' The refused file leaves the cover picture empty.
                                        Assert.Null(sector.uxPictureBoxPortada.Image)
                                        For Each boton As Button In botons
                                            ' A file is set again for every button, since each
                                            ' click takes one.
                                            EscolleArquivo(pequena)
                                            boton.PerformClick()
                                        Next
                                        ' The logo box shows the path of the chosen file.
                                        Assert.Equal(pequena, sector.uxtxtLogo.Text)
                                        sector.uxbtnGuardar.PerformClick()

                                        sector = abre()
                                        ' A lambda rather than an array, so each call reads the
                                        ' pictures of the form that sector holds at that moment,
                                        ' after it is reassigned by abre.
                                        Dim imaxes = Function() {sector.uxPictureBoxPortada.Image, sector.uxPictureBoxLogo.Image, sector.uxPictureBoxFondoIndice.Image, sector.uxPictureBoxFondoAccionesFormativas.Image}
                                        ' All four images come back from the database at the 40 x
                                        ' 40 size of the file chosen.
                                        Assert.All(imaxes(), Sub(i) Assert.Equal(New Size(40, 40), i.Size))
                                        ' Cleared with their buttons.
                                        sector.uxbtnBorrarPortada.PerformClick()
                                        sector.uxbtnBorrarLogo.PerformClick()
                                        sector.uxbtnBorrarFondoIndice.PerformClick()
                                        sector.uxbtnBorrarFondoAccionesFormativas.PerformClick()
                                        ' Saving with the pictures cleared removes them, so the
                                        ' reopened form shows none.
                                        sector.uxbtnGuardar.PerformClick()
                                        sector = abre()
                                        Assert.All(imaxes(), Sub(i) Assert.Null(i))
                                        sector.Close()
                                    End Sub)
        SenErros()
    End Sub

    ''' <summary>Shown as a dialog, the form is not closed by choosing or clearing an image.</summary>
    <Fact>
    Public Sub ImaxesNonPechanOSectorAbertoComoDialogo()
        Dim pequena As String = Jpeg()
        Dim resultados As New List(Of DialogResult)
        Prepara()
        Entra("control", "control", Sub(principal)
                                        ' The handler runs on the form once ShowDialog opens it
                                        ' below, and closes it when done so ShowDialog returns.
                                        AoAbrir(Of SectoresPlanesForcemModiForm)(Sub(sector)
                                                                                     sector.uxTabControl.SelectedTab = sector.uxTabPageImagenes
                                                                                     For Each boton As Button In {sector.uxbtnPortada, sector.uxbtnBorrarPortada, sector.uxbtnLogo, sector.uxbtnBorrarLogo, sector.uxbtnFondoIndice, sector.uxbtnBorrarFondoIndice, sector.uxbtnFondoAccionesFormativas, sector.uxbtnBorrarFondoAccionesFormativas}
                                                                                         ' Clear buttons need no file; each choose button
                                                                                         ' gets one.
                                                                                         If Not boton.Name.StartsWith("uxbtnBorrar") Then EscolleArquivo(pequena)
                                                                                         boton.PerformClick()
                                                                                         ' The DialogResult is read after each click; a value
                                                                                         ' other than None would close a form shown as a
                                                                                         ' dialog.
                                                                                         resultados.Add(sector.DialogResult)
                                                                                     Next
                                                                                     sector.Close()
                                                                                 End Sub)
                                        ' Using disposes the form, since ShowDialog leaves it
                                        ' undisposed when it closes.
                                        Using sector As New SectoresPlanesForcemModiForm
                                            sector.ShowDialog(principal)
                                        End Using
                                    End Sub)
        ' All eight clicks, four choose and four clear, left DialogResult at None.
        Assert.Equal(Enumerable.Repeat(DialogResult.None, 8), resultados)
    End Sub

End Class
