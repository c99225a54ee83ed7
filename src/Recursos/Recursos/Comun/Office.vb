Imports System.Collections.ObjectModel
Imports System.Linq

Namespace Recursos.Comun

    ''' <summary>
    ''' Export of tables and grids to Excel, driven through late binding.
    ''' </summary>
    Public Module Office

        ' The sheet's layout: headers in row 4 from column 2, data below them
        Private Const iFilaCabecera As Integer = 4
        Private Const iColumnaInicial As Integer = 2

        ' Excel constants (XlDeleteShiftDirection, XlUnderlineStyle)
        Private Const iXlToLeft As Integer = -4159
        Private Const iXlUnderlineStyleSingle As Integer = 2

        ''' <summary>
        ''' What is done to one range of the sheet after the data are written. Empty texts, zero sizes,
        ''' NONE and False leave the range as it is.
        ''' </summary>
        Public Class InfoRangoExcel
            ' Values of Excel's XlHAlign
            Public Enum AlineacionHorizontalExcel
                NONE = 0
                General = 1
                CENTER = -4108
                Centrado = -4108
                RIGHT = -4152
                Derecha = -4152
            End Enum

            ' Indexes of Excel's default palette (ColorIndex); Automatico is xlColorIndexAutomatic
            Public Enum ColorExcel
                NONE = 0
                Automatico = -4105
                BLACK = 1
                Negro = 1
                Blanco = 2
                Azul = 5
                Amarillo = 6
                DARK_BLUE = 11
                LIGHT_TURQUOISE = 34
                AmarilloSuave = 36
                PALE_BLUE = 37
                LIGHT_ORANGE = 45
            End Enum

            Public Property Clave As String
            Public Property Fila1 As Integer
            Public Property Columna1 As Integer
            Public Property Fila2 As Integer
            Public Property Columna2 As Integer
            ' The range is deleted, the cells on its right moving left into its place
            Public Property Eliminar As Boolean
            ' Written in the range's first cell; Nothing writes nothing
            Public Property Valor As String
            Public Property Fuente As String = ""
            Public Property Tamano As Integer
            Public Property Alineacion As AlineacionHorizontalExcel
            Public Property Negrita As Boolean
            Public Property Cursiva As Boolean
            Public Property Subrayado As Boolean
            Public Property ColorTexto As ColorExcel
            Public Property ColorFondo As ColorExcel
            Public Property Combinar As Boolean
            Public Property Formato As String = ""
            Public Property Ancho As Integer
            Public Property AjustarTexto As Boolean
        End Class

        ''' <summary>
        ''' The ranges of one export, applied in the order they were added; each key once only.
        ''' </summary>
        Public Class InfoRangoExcelColeccion
            Inherits KeyedCollection(Of String, InfoRangoExcel)

            Protected Overrides Function GetKeyForItem(ByVal item As InfoRangoExcel) As String
                Return item.Clave
            End Function

            Public Overloads Sub Add(ByVal clave As String, ByVal fila1 As Integer, ByVal columna1 As Integer, ByVal fila2 As Integer, ByVal columna2 As Integer, ByVal eliminar As Boolean)
                Add(New InfoRangoExcel With {.Clave = clave, .Fila1 = fila1, .Columna1 = columna1, .Fila2 = fila2, .Columna2 = columna2, .Eliminar = eliminar})
            End Sub

            Public Overloads Sub Add(ByVal clave As String, ByVal fila1 As Integer, ByVal columna1 As Integer, ByVal fila2 As Integer, ByVal columna2 As Integer, ByVal alineacion As InfoRangoExcel.AlineacionHorizontalExcel)
                Add(New InfoRangoExcel With {.Clave = clave, .Fila1 = fila1, .Columna1 = columna1, .Fila2 = fila2, .Columna2 = columna2, .Alineacion = alineacion})
            End Sub

            Public Overloads Sub Add(ByVal clave As String, ByVal fila1 As Integer, ByVal columna1 As Integer, ByVal fila2 As Integer, ByVal columna2 As Integer, ByVal formato As String, ByVal ancho As Integer, ByVal ajustarTexto As Boolean)
                Add(New InfoRangoExcel With {.Clave = clave, .Fila1 = fila1, .Columna1 = columna1, .Fila2 = fila2, .Columna2 = columna2, .Formato = formato, .Ancho = ancho, .AjustarTexto = ajustarTexto})
            End Sub

            Public Overloads Sub Add(ByVal clave As String, ByVal fila As Integer, ByVal columna As Integer, ByVal valor As String, ByVal fuente As String, ByVal tamano As Integer, ByVal alineacion As InfoRangoExcel.AlineacionHorizontalExcel, ByVal negrita As Boolean, ByVal cursiva As Boolean, ByVal subrayado As Boolean, ByVal colorTexto As InfoRangoExcel.ColorExcel, ByVal colorFondo As InfoRangoExcel.ColorExcel, ByVal combinar As Boolean)
                Add(clave, fila, columna, fila, columna, valor, fuente, tamano, alineacion, negrita, cursiva, subrayado, colorTexto, colorFondo, combinar)
            End Sub

            Public Overloads Sub Add(ByVal clave As String, ByVal fila1 As Integer, ByVal columna1 As Integer, ByVal fila2 As Integer, ByVal columna2 As Integer, ByVal valor As String, ByVal fuente As String, ByVal tamano As Integer, ByVal alineacion As InfoRangoExcel.AlineacionHorizontalExcel, ByVal negrita As Boolean, ByVal cursiva As Boolean, ByVal subrayado As Boolean, ByVal colorTexto As InfoRangoExcel.ColorExcel, ByVal colorFondo As InfoRangoExcel.ColorExcel, ByVal combinar As Boolean)
                Add(New InfoRangoExcel With {.Clave = clave, .Fila1 = fila1, .Columna1 = columna1, .Fila2 = fila2, .Columna2 = columna2, .Valor = If(valor, ""), .Fuente = fuente, .Tamano = tamano, .Alineacion = alineacion, .Negrita = negrita, .Cursiva = cursiva, .Subrayado = subrayado, .ColorTexto = colorTexto, .ColorFondo = colorFondo, .Combinar = combinar})
            End Sub
        End Class

        ''' <summary>
        ''' Exports the given columns of the table, their names as headers.
        ''' </summary>
        Public Sub ExportaAExcel(ByVal tabla As DataTable, ByVal columnas As String(), ByVal texto As String, ByVal rangos As InfoRangoExcelColeccion, ByVal nombre As String, ByVal guardar As Boolean)
            Dim datos(tabla.Rows.Count, columnas.Length - 1) As Object

            For c As Integer = 0 To columnas.Length - 1
                datos(0, c) = columnas(c)
                For f As Integer = 0 To tabla.Rows.Count - 1
                    datos(f + 1, c) = tabla.Rows(f).Item(columnas(c))
                Next
            Next
            Exporta(datos, texto, rangos, nombre, guardar)
        End Sub

        ''' <summary>
        ''' Exports the grid's visible columns in their display order, as the user sees them.
        ''' </summary>
        Public Sub ExportaAExcel(ByVal grid As DataGridView, ByVal texto As String, ByVal rangos As InfoRangoExcelColeccion, ByVal nombre As String, ByVal guardar As Boolean)
            Dim columnas As List(Of DataGridViewColumn) = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim filas As List(Of DataGridViewRow) = grid.Rows.Cast(Of DataGridViewRow).Where(Function(f) Not f.IsNewRow).ToList()

            Dim datos(filas.Count, columnas.Count - 1) As Object
            For c As Integer = 0 To columnas.Count - 1
                datos(0, c) = columnas(c).HeaderText
                For f As Integer = 0 To filas.Count - 1
                    datos(f + 1, c) = filas(f).Cells(columnas(c).Index).FormattedValue
                Next
            Next
            Exporta(datos, texto, rangos, nombre, guardar)
        End Sub

        ''' <summary>
        ''' Writes the title in row 1, the headers (first row of datos) in row 4 and the data below them,
        ''' from column 2, fits the columns and applies the ranges. The book is shown to the user,
        ''' or with guardar saved in the user's documents as nombre and Excel closed.
        ''' </summary>
        Private Sub Exporta(ByVal datos(,) As Object, ByVal texto As String, ByVal rangos As InfoRangoExcelColeccion, ByVal nombre As String, ByVal guardar As Boolean)
            Dim excel As Object = CreateObject("Excel.Application")
            Dim libro As Object = excel.Workbooks.Add()
            Dim hoja As Object = libro.ActiveSheet
            Dim rango As Object

            hoja.Name = nombre
            If texto <> "" Then
                hoja.Cells(1, iColumnaInicial).Value = texto
                hoja.Cells(1, iColumnaInicial).Font.Bold = True
            End If

            For f As Integer = 0 To datos.GetUpperBound(0)
                For c As Integer = 0 To datos.GetUpperBound(1)
                    hoja.Cells(iFilaCabecera + f, iColumnaInicial + c).Value = datos(f, c)
                Next
            Next
            hoja.Range(hoja.Cells(iFilaCabecera, iColumnaInicial), hoja.Cells(iFilaCabecera, iColumnaInicial + datos.GetUpperBound(1))).Font.Bold = True
            ' Fitted to the data before the ranges, so that a width given by a range stays
            hoja.Columns.AutoFit()

            For Each info As InfoRangoExcel In rangos
                rango = hoja.Range(hoja.Cells(info.Fila1, info.Columna1), hoja.Cells(info.Fila2, info.Columna2))
                If info.Eliminar Then
                    rango.Delete(iXlToLeft)
                    Continue For
                End If
                If info.Valor IsNot Nothing Then hoja.Cells(info.Fila1, info.Columna1).Value = info.Valor
                If info.Combinar Then rango.Merge()
                If info.Fuente <> "" Then rango.Font.Name = info.Fuente
                If info.Tamano <> 0 Then rango.Font.Size = info.Tamano
                If info.Negrita Then rango.Font.Bold = True
                If info.Cursiva Then rango.Font.Italic = True
                If info.Subrayado Then rango.Font.Underline = iXlUnderlineStyleSingle
                If info.ColorTexto <> InfoRangoExcel.ColorExcel.NONE Then rango.Font.ColorIndex = CInt(info.ColorTexto)
                If info.ColorFondo <> InfoRangoExcel.ColorExcel.NONE Then rango.Interior.ColorIndex = CInt(info.ColorFondo)
                If info.Alineacion <> InfoRangoExcel.AlineacionHorizontalExcel.NONE Then rango.HorizontalAlignment = CInt(info.Alineacion)
                If info.Formato <> "" Then rango.NumberFormat = info.Formato
                If info.AjustarTexto Then rango.WrapText = True
                If info.Ancho <> 0 Then rango.ColumnWidth = info.Ancho
            Next

            If guardar Then
                libro.SaveAs(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), nombre))
                excel.Quit()
            Else
                excel.Visible = True
            End If
        End Sub

    End Module

End Namespace
