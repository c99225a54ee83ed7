Imports System.IO

''' <summary>
''' Data for action templates (menu "Datos para plantillas de acción"): the literacy modules with
''' their prices per year and the sectors of the FORCEM plans, listed by DatosPlantillasAccionForm and
''' edited in their own forms, on the seed rows of db/40_plantillas.sql.
''' </summary>
Public Class PlantillasTests

    Private Function AbreDatos(ByVal principal As PrincipalForm) As DatosPlantillasAccionForm
        principal.uxMenuDatosPlantillasAccion.PerformClick()
        Return principal.MdiChildren.OfType(Of DatosPlantillasAccionForm).Last()
    End Function

    ''' <summary>Makes the row the grid's current one, as a click on it does.</summary>
    Private Sub Fila(ByVal grid As DataGridView, ByVal indice As Integer)
        grid.CurrentCell = grid.Rows(indice).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
    End Sub

    Private Function Columna(ByVal grid As DataGridView, ByVal nome As String) As String()
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(f) CStr(f.Cells(nome).FormattedValue)).ToArray()
    End Function

    ''' <summary>
    ''' Types the number as the user does: enters the box (which selects its text), types it key by key
    ''' in the box's text part and leaves it with Tab, which reads the value. On Mono the box takes the
    ''' first change of its text after the form's EndInit for its own, so a text set at once is lost.
    ''' </summary>
    Private Sub Escribe(ByVal caixa As NumericUpDown, ByVal numero As String)
        Dim texto As TextBox = caixa.Controls.OfType(Of TextBox)().Single()
        caixa.Focus()
        For Each tecla As Char In numero
            texto.SelectedText = tecla
        Next
        caixa.FindForm().SelectNextControl(caixa, True, True, True, True)
        Assert.Equal(CDec(numero), caixa.Value)
    End Sub

    ''' <summary>A JPEG file of 40 x 40 pixels.</summary>
    Private Function Jpeg() As String
        Dim arquivo As String = Path.Combine(Path.GetTempPath(), "imaxe.jpg")
        Using imaxe As New Bitmap(40, 40)
            imaxe.Save(arquivo, Imaging.ImageFormat.Jpeg)
        End Using
        Return arquivo
    End Function

    <Fact>
    Public Sub ModuloDeAlfabetizacionNovoModificadoEBorrado()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
                                        Dim grid As DataGridView = datos.uxDataGridViewModulos
                                        Assert.Equal({"Iniciación á informática", "Medio ambiente no traballo"}, Columna(grid, "uxColumnNombreModulo"))
                                        Assert.Equal("Mostrando 2 registro(s)", datos.uxToolStripStatusLabelRegistros.Text)

                                        ' New: the next number is offered, the combos are loaded, the total follows the hours.
                                        datos.uxToolStripButtonNuevo.PerformClick()
                                        Dim modulo As ModulosAlfabetizacionModiForm = principal.MdiChildren.OfType(Of ModulosAlfabetizacionModiForm).Single()
                                        Assert.Equal("3", modulo.uxtxtNumero.Text)
                                        Assert.Equal(4, modulo.uxcmbTipoModulo.Items.Count)
                                        Assert.Equal("Sen asignar", modulo.uxcmbTipoModulo.Text)
                                        Assert.Equal(2, modulo.uxcmbObsoleto.Items.Count)
                                        modulo.uxnudDuracionTeorica.Value = 10.5D
                                        modulo.uxnudDuracionPractica.Value = 4D
                                        Assert.Equal(Format(14.5, "0.00"), modulo.uxtxtDuracionTotal.Text)
                                        ' The name is required.
                                        modulo.uxbtnGuardar.PerformClick()
                                        Assert.Equal("Por favor, introduza un nome.", modulo.uxErrorProvider.GetError(modulo.uxtxtDenominacion))
                                        Assert.False(modulo.IsDisposed)
                                        modulo.uxtxtDenominacion.Text = "Igualdade no traballo"
                                        modulo.uxcmbTipoModulo.Text = "Igualdade de oportunidades"
                                        modulo.uxcmbObsoleto.SelectedValue = 1
                                        modulo.uxbtnGuardar.PerformClick()
                                        Assert.True(modulo.IsDisposed)
                                        Assert.Equal({"1", "2", "3"}, Columna(grid, "uxColumnNumero"))
                                        Assert.Equal("Igualdade de oportunidades", grid.Rows(2).Cells("uxColumnNombreModuloTransversal").Value)

                                        ' Modify the new one: its data come back.
                                        Fila(grid, 2)
                                        datos.uxToolStripButtonModificar.PerformClick()
                                        modulo = principal.MdiChildren.OfType(Of ModulosAlfabetizacionModiForm).Single()
                                        Assert.Equal("Igualdade no traballo", modulo.uxtxtDenominacion.Text)
                                        Assert.Equal("Igualdade de oportunidades", modulo.uxcmbTipoModulo.Text)
                                        Assert.Equal("Si", modulo.uxcmbObsoleto.Text)
                                        Assert.Equal(Format(14.5, "0.00"), modulo.uxtxtDuracionTotal.Text)
                                        modulo.uxtxtDenominacion.Text = "Igualdade e conciliación"
                                        modulo.uxnudDuracionPractica.Value = 6D
                                        Assert.Equal(Format(16.5, "0.00"), modulo.uxtxtDuracionTotal.Text)
                                        modulo.uxbtnGuardar.PerformClick()
                                        Assert.Equal("Igualdade e conciliación", grid.Rows(2).Cells("uxColumnNombreModulo").Value)

                                        ' Delete it, after the confirmation.
                                        Fila(grid, 2)
                                        Responde(DialogResult.No)
                                        datos.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal(3, grid.Rows.Count)
                                        datos.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal({"1", "2"}, Columna(grid, "uxColumnNumero"))
                                        Assert.Equal("¿Confirma a eliminación do rexistro?", Mensaxes.Last())
                                    End Sub)
        Assert.DoesNotContain(Mensaxes, Function(m) m.StartsWith("Produciuse un erro"))
    End Sub

    <Fact>
    Public Sub PrezosPorAnoDunModulo()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
                                        Dim prezos As ModuloAlfabetizacionPrecioAnoModiForm = Nothing
                                        Dim abre = Sub()
                                                       Fila(datos.uxDataGridViewModulos, 0)
                                                       datos.uxToolStripButtonPrecios.PerformClick()
                                                       prezos = principal.MdiChildren.OfType(Of ModuloAlfabetizacionPrecioAnoModiForm).Single()
                                                   End Sub
                                        abre()
                                        Assert.Equal({"2025"}, Columna(prezos.uxgrd, "uxColumnAno"))

                                        ' Missing year, duplicate year, missing price.
                                        prezos.uxbtnAñadirAsignacionPrecio.PerformClick()
                                        Assert.Equal("Seleccione un ano.", Mensaxes.Last())
                                        prezos.uxcmbAno.Text = "2025"
                                        prezos.uxtxtPrecio.Text = "7"
                                        prezos.uxbtnAñadirAsignacionPrecio.PerformClick()
                                        Assert.Equal("Este ano xa se atopa na lista.", Mensaxes.Last())
                                        prezos.uxcmbAno.Text = "2026"
                                        prezos.uxtxtPrecio.Text = ""
                                        prezos.uxbtnAñadirAsignacionPrecio.PerformClick()
                                        Assert.Equal("Introduza un prezo.", Mensaxes.Last())

                                        ' Add 2026, change the price of 2025; a year of another row is refused.
                                        prezos.uxtxtPrecio.Text = (8.25D).ToString()
                                        prezos.uxbtnAñadirAsignacionPrecio.PerformClick()
                                        Fila(prezos.uxgrd, 0)
                                        prezos.uxcmbAno.Text = "2026"
                                        prezos.uxbtnModificarAsignacionPrecio.PerformClick()
                                        Assert.Equal("Este ano xa se encontra na lista.", Mensaxes.Last())
                                        prezos.uxcmbAno.Text = "2025"
                                        prezos.uxtxtPrecio.Text = "7"
                                        prezos.uxbtnModificarAsignacionPrecio.PerformClick()
                                        prezos.uxbtnGuardar.PerformClick()
                                        Assert.True(prezos.IsDisposed)

                                        abre()
                                        Assert.Equal({"2025", "2026"}, Columna(prezos.uxgrd, "uxColumnAno"))
                                        Assert.Equal({(7D).ToString("0.0000"), (8.25D).ToString("0.0000")}, Columna(prezos.uxgrd, "uxColumnPrecio"))
                                        ' Delete 2025.
                                        Fila(prezos.uxgrd, 0)
                                        prezos.uxbtnEliminarAsignacionPrecio.PerformClick()
                                        prezos.uxbtnGuardar.PerformClick()
                                        abre()
                                        Assert.Equal({"2026"}, Columna(prezos.uxgrd, "uxColumnAno"))
                                        prezos.Close()
                                    End Sub)
        Assert.DoesNotContain(Mensaxes, Function(m) m.StartsWith("Produciuse un erro"))
    End Sub

    <Fact>
    Public Sub SectorNovoConCorEDenominacionsPorAno()
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
                                        Dim grid As DataGridView = datos.uxDataGridViewSectores
                                        datos.uxTabControl.SelectedTab = datos.uxTabPageSectores
                                        Assert.False(datos.uxToolStripButtonPrecios.Visible)
                                        Assert.Equal({"HOST", "META"}, Columna(grid, "uxColumnCodigo"))

                                        datos.uxToolStripButtonNuevo.PerformClick()
                                        Dim sector As SectoresPlanesForcemModiForm = principal.MdiChildren.OfType(Of SectoresPlanesForcemModiForm).Single()
                                        ' The code is required.
                                        sector.uxbtnGuardar.PerformClick()
                                        Assert.Equal("Por favor, introduz un nome.", sector.uxErrorProvider.GetError(sector.uxtxtCodigo))
                                        sector.uxtxtCodigo.Text = "CONS"
                                        sector.uxtxtDenominacion.Text = "Construción"

                                        ' The colour from the three numbers, then from the palette.
                                        Escribe(sector.uxNumericUpDownRojo, "255")
                                        Escribe(sector.uxNumericUpDownVerde, "128")
                                        Escribe(sector.uxNumericUpDownAzul, "0")
                                        Assert.Equal(Color.FromArgb(255, 128, 0).ToArgb(), sector.uxlblColor.BackColor.ToArgb())
                                        AoAbrirDialogo(Of ColorDialog)(Sub(d)
                                                                           Assert.Equal(Color.FromArgb(255, 128, 0).ToArgb(), d.Color.ToArgb())
                                                                           CType(Campo(d, "selectedColorPanel"), Panel).BackColor = Color.FromArgb(10, 20, 30)
                                                                           CType(Campo(d, "okButton"), Button).PerformClick()
                                                                       End Sub)
                                        sector.uxbtnPaletaColor.PerformClick()
                                        Assert.Equal({10D, 20D, 30D}, {sector.uxNumericUpDownRojo.Value, sector.uxNumericUpDownVerde.Value, sector.uxNumericUpDownAzul.Value})
                                        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), sector.uxlblColor.BackColor.ToArgb())

                                        ' Denominations per year: one per year.
                                        sector.uxcmbAno.Text = "2025"
                                        sector.uxtxtDenominacionLineas.Text = "Construción 2025"
                                        sector.uxbtnAnadir.PerformClick()
                                        sector.uxbtnAnadir.PerformClick()
                                        Assert.Equal("Xa existe un rexistro co ano indicado.", Mensaxes.Last())
                                        sector.uxcmbAno.Text = "2026"
                                        sector.uxtxtDenominacionLineas.Text = "Construción 2026"
                                        sector.uxbtnAnadir.PerformClick()
                                        sector.uxcmbAno.Text = "2024"
                                        sector.uxtxtDenominacionLineas.Text = "Sobra"
                                        sector.uxbtnAnadir.PerformClick()
                                        Assert.Equal({"2025", "2026", "2024"}, Columna(sector.uxgrdDenominaciones, "uxColumnAno"))
                                        Fila(sector.uxgrdDenominaciones, 1)
                                        sector.uxcmbAno.Text = "2025"
                                        sector.uxbtnModificar.PerformClick()
                                        Assert.Equal("Xa existe un rexistro co ano indicado.", Mensaxes.Last())
                                        sector.uxcmbAno.Text = "2026"
                                        sector.uxtxtDenominacionLineas.Text = "Construción e obras"
                                        sector.uxbtnModificar.PerformClick()
                                        Fila(sector.uxgrdDenominaciones, 2)
                                        sector.uxbtnEliminar.PerformClick()
                                        sector.uxbtnGuardar.PerformClick()
                                        Assert.True(sector.IsDisposed)
                                        Assert.Equal({"CONS", "HOST", "META"}, Columna(grid, "uxColumnCodigo"))

                                        ' Reopen it: colour and denominations come back; change and delete one.
                                        Fila(grid, 0)
                                        datos.uxToolStripButtonModificar.PerformClick()
                                        sector = principal.MdiChildren.OfType(Of SectoresPlanesForcemModiForm).Single()
                                        Assert.Equal("Construción", sector.uxtxtDenominacion.Text)
                                        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), sector.uxlblColor.BackColor.ToArgb())
                                        Assert.Equal({"Construción 2025", "Construción e obras"}, Columna(sector.uxgrdDenominaciones, "uxColumnDenominacion"))
                                        sector.uxtxtCodigo.Text = "OBRA"
                                        Fila(sector.uxgrdDenominaciones, 0)
                                        sector.uxbtnEliminar.PerformClick()
                                        sector.uxbtnGuardar.PerformClick()
                                        Assert.Equal({"HOST", "META", "OBRA"}, Columna(grid, "uxColumnCodigo"))
                                        Fila(grid, 2)
                                        datos.uxToolStripButtonModificar.PerformClick()
                                        sector = principal.MdiChildren.OfType(Of SectoresPlanesForcemModiForm).Single()
                                        Assert.Equal({"Construción e obras"}, Columna(sector.uxgrdDenominaciones, "uxColumnDenominacion"))
                                        sector.Close()

                                        ' Delete it with its denominations.
                                        Fila(grid, 2)
                                        datos.uxToolStripButtonEliminar.PerformClick()
                                        Assert.Equal({"HOST", "META"}, Columna(grid, "uxColumnCodigo"))
                                    End Sub)
        Assert.DoesNotContain(Mensaxes, Function(m) m.StartsWith("Produciuse un erro"))
    End Sub

    <Fact>
    Public Sub ImaxesDoSectorGardadasEBorradas()
        Dim pequena As String = Jpeg()
        Dim grande As String = Path.Combine(Path.GetTempPath(), "grande.jpg")
        File.WriteAllBytes(grande, New Byte(303600) {})
        Prepara(True)
        Entra("control", "control", Sub(principal)
                                        Dim datos As DatosPlantillasAccionForm = AbreDatos(principal)
                                        datos.uxTabControl.SelectedTab = datos.uxTabPageSectores
                                        Dim abre = Function() As SectoresPlanesForcemModiForm
                                                       Fila(datos.uxDataGridViewSectores, 0)
                                                       datos.uxToolStripButtonModificar.PerformClick()
                                                       Dim modi As SectoresPlanesForcemModiForm = principal.MdiChildren.OfType(Of SectoresPlanesForcemModiForm).Single()
                                                       ' The image buttons are on the "Imaxes" tab.
                                                       modi.TabControl1.SelectedTab = modi.uxTabPageImagenes
                                                       Return modi
                                                   End Function
                                        Dim sector As SectoresPlanesForcemModiForm = abre()
                                        Dim botons = {sector.uxbtnPortada, sector.uxbtnLogo, sector.uxbtnFondoIndice, sector.uxbtnFondoAccionesFormativas}
                                        ' Over 300 KB is refused.
                                        EscolleArquivo(grande)
                                        sector.uxbtnPortada.PerformClick()
                                        Assert.Equal("Non se pode asignar a imaxen porque mide máis de 300 kilobytes.", Mensaxes.Last())
                                        Assert.Null(sector.uxPictureBoxPortada.Image)
                                        For Each boton As Button In botons
                                            EscolleArquivo(pequena)
                                            boton.PerformClick()
                                        Next
                                        Assert.Equal(pequena, sector.uxtxtLogo.Text)
                                        sector.uxbtnGuardar.PerformClick()

                                        sector = abre()
                                        Dim imaxes = Function() {sector.uxPictureBoxPortada.Image, sector.uxPictureBoxLogo.Image, sector.uxPictureBoxFondoIndice.Image, sector.uxPictureBoxFondoAccionesFormativas.Image}
                                        Assert.All(imaxes(), Sub(i) Assert.Equal(New Size(40, 40), i.Size))
                                        ' Cleared with their buttons.
                                        sector.uxbtnBorrarPortada.PerformClick()
                                        sector.uxbtnBorrarLogo.PerformClick()
                                        sector.uxbtnBorrarFondoIndice.PerformClick()
                                        sector.uxbtnBorrarFondoAccionesFormativas.PerformClick()
                                        sector.uxbtnGuardar.PerformClick()
                                        sector = abre()
                                        Assert.All(imaxes(), Sub(i) Assert.Null(i))
                                        sector.Close()
                                    End Sub)
        Assert.DoesNotContain(Mensaxes, Function(m) m.StartsWith("Produciuse un erro"))
    End Sub

End Class
