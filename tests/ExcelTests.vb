Imports System.IO
Imports System.Xml.Linq

''' <summary>
''' Excel export of the templates included in a grid, from the search form and from the edit form.
''' The Excel stand-in writes the shown sheet to the user's documents.
''' </summary>
Public Class ExcelTests

    Private ReadOnly ruta As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "PlantillasEnParrilla.html")

    ''' <summary>The cells of the written sheet by address (B2, C4…).</summary>
    Private Function Folla() As Dictionary(Of String, XElement)
        Return XDocument.Load(ruta).Descendants("td").ToDictionary(Function(td) td.Attribute("title").Value)
    End Function

    ''' <summary>Opens Parrillas from the menu, searches and selects the grid named nome.</summary>
    Private Function BuscaParrilla(ByVal principal As PrincipalForm, ByVal nome As String) As ParrillasForm
        principal.uxMenuParrillasPlantillaAccion.PerformClick()
        Dim parrillas As ParrillasForm = principal.MdiChildren.OfType(Of ParrillasForm).Single()
        parrillas.uxButtonBuscar.PerformClick()
        Assert.True(Espera(Function() parrillas.uxDataGridView.Rows.Count > 0))
        Dim fila As DataGridViewRow = parrillas.uxDataGridView.Rows.Cast(Of DataGridViewRow).Single(Function(f) CStr(f.Cells("uxColumnNombreParrilla").Value) = nome)
        parrillas.uxDataGridView.CurrentCell = fila.Cells("uxColumnNombreParrilla")
        Return parrillas
    End Function

    <Fact>
    Public Sub ExportaAsPlantillasDaParrillaBuscada()
        Prepara(True)
        File.Delete(ruta)
        Entra("control", "control", Sub(principal) BuscaParrilla(principal, "Metal avanzado").uxToolStripButtonExcel.PerformClick())

        Dim celas As Dictionary(Of String, XElement) = Folla()
        Assert.Equal("Metal avanzado", celas("B2").Value)
        Assert.Equal("5", celas("B2").Attribute("colspan").Value)
        Assert.Contains("background-color:#FF9900", celas("B2").Attribute("style").Value)
        Assert.Equal("Metal", celas("B3").Value)
        Assert.Equal({"Prioridad", "Código - Grupo acciones", "Acciones formativas", "Modalidad", "Horas"}, {"B4", "C4", "D4", "E4", "F4"}.Select(Function(c) celas(c).Value))
        Assert.Contains("background-color:#99CCFF", celas("D4").Attribute("style").Value)
        Assert.Equal({"1", "Competencia técnica", "Soldadura TIG", "Presencial", "60", "2", "Prevención de riscos", "Prevención de riscos laborais", "Distancia", "30"}, {"B5", "C5", "D5", "E5", "F5", "B6", "C6", "D6", "E6", "F6"}.Select(Function(c) celas(c).Value))
        Assert.Contains("text-align:right", celas("F5").Attribute("style").Value)
        Assert.False(celas.ContainsKey("B7"))
    End Sub

    ''' <summary>
    ''' From the edit form of a grid with tariffs: the year, code and tariff columns the grid shows
    ''' are taken out of the sheet, which keeps the search form's layout.
    ''' </summary>
    <Fact>
    Public Sub ExportaAsPlantillasDaParrillaEditada()
        Prepara(True)
        File.Delete(ruta)
        Entra("control", "control", Sub(principal)
                                        BuscaParrilla(principal, "Metal avanzado").uxToolStripButtonVer.PerformClick()
                                        Dim edicion As ParrillasModiForm = principal.MdiChildren.OfType(Of ParrillasModiForm).Single()
                                        Assert.True(edicion.uxDataGridViewPlantillasIncluidas.Columns("uxColumnTarifaPC").Visible)
                                        edicion.uxMenuExportarExcel.PerformClick()
                                        edicion.Close()
                                    End Sub)

        Dim celas As Dictionary(Of String, XElement) = Folla()
        Assert.Equal("Metal avanzado", celas("B2").Value)
        Assert.Contains("background-color:#0000FF", celas("B2").Attribute("style").Value)
        Assert.Equal("Metal", celas("B3").Value)
        Assert.Equal({"Prioridade", "Código - Grupo acciones", "Acciones formativas", "Modalidade", "Horas"}, {"B4", "C4", "D4", "E4", "F4"}.Select(Function(c) celas(c).Value))
        Assert.Equal({"1", "Competencia técnica", "Soldadura TIG", "Presencial", "60", "2", "Prevención de riscos", "Prevención de riscos laborais", "Distancia", "30"}, {"B5", "C5", "D5", "E5", "F5", "B6", "C6", "D6", "E6", "F6"}.Select(Function(c) celas(c).Value))
        Assert.False(celas.ContainsKey("G4"))
    End Sub

End Class
