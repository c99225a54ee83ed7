Namespace Recursos.Comun

    ''' <summary>
    ''' Export of tables and grids to Excel.
    ''' </summary>
    Public Module Office

        Public Class InfoRangoExcel
            Public Enum AlineacionHorizontalExcel
                NONE
                General
                CENTER
                Centrado
                RIGHT
                Derecha
            End Enum

            Public Enum ColorExcel
                NONE
                Automatico
                BLACK
                Negro
                Blanco
                Amarillo
                AmarilloSuave
                Azul
                PALE_BLUE
                LIGHT_ORANGE
                DARK_BLUE
                LIGHT_TURQUOISE
            End Enum
        End Class

        Public Class InfoRangoExcelColeccion
            Public Sub Add(ByVal clave As String, ByVal fila1 As Integer, ByVal columna1 As Integer, ByVal fila2 As Integer, ByVal columna2 As Integer, ByVal alineacion As InfoRangoExcel.AlineacionHorizontalExcel)
                Throw New NotImplementedException()
            End Sub

            Public Sub Add(ByVal clave As String, ByVal fila1 As Integer, ByVal columna1 As Integer, ByVal fila2 As Integer, ByVal columna2 As Integer, ByVal texto As String, ByVal n As Integer, ByVal flag As Boolean)
                Throw New NotImplementedException()
            End Sub

            Public Sub Add(ByVal clave As String, ByVal fila As Integer, ByVal columna As Integer, ByVal valor As String, ByVal fuente As String, ByVal tamano As Integer, ByVal alineacion As InfoRangoExcel.AlineacionHorizontalExcel, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal colorTexto As InfoRangoExcel.ColorExcel, ByVal colorFondo As InfoRangoExcel.ColorExcel, ByVal b4 As Boolean)
                Throw New NotImplementedException()
            End Sub

            Public Sub Add(ByVal clave As String, ByVal fila1 As Integer, ByVal columna1 As Integer, ByVal fila2 As Integer, ByVal columna2 As Integer, ByVal valor As String, ByVal fuente As String, ByVal tamano As Integer, ByVal alineacion As InfoRangoExcel.AlineacionHorizontalExcel, ByVal b1 As Boolean, ByVal b2 As Boolean, ByVal b3 As Boolean, ByVal colorTexto As InfoRangoExcel.ColorExcel, ByVal colorFondo As InfoRangoExcel.ColorExcel, ByVal b4 As Boolean)
                Throw New NotImplementedException()
            End Sub
        End Class

        Public Sub ExportaAExcel(ByVal tabla As DataTable, ByVal columnas As String(), ByVal texto As String, ByVal rangos As InfoRangoExcelColeccion, ByVal nombre As String, ByVal flag As Boolean)
            Throw New NotImplementedException()
        End Sub

        Public Sub ExportaAExcel(ByVal grid As DataGridView, ByVal texto As String, ByVal rangos As InfoRangoExcelColeccion, ByVal nombre As String, ByVal flag As Boolean)
            Throw New NotImplementedException()
        End Sub

    End Module

End Namespace
