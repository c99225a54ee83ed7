Imports System.Data.SqlClient

Namespace Recursos.Comun

    ''' <summary>
    ''' Data access through the stored procedures of the configured connection.
    ''' </summary>
    Public Module Datos

        Public Class GestorParametros
            Public Sub Add(ByVal nombre As String, ByVal valor As Object)
                Throw New NotImplementedException()
            End Sub
        End Class

        Public Class Enlace
            Public Enum TipoForzado
                No
                Si
            End Enum

            Public Property Valor As Object
        End Class

        Public Class NombreValor
            Public Sub New(ByVal nombre As String, ByVal valor As String)
                Me.Nombre = nombre
                Me.Valor = valor
            End Sub

            Public Property Nombre As String
            Public Property Valor As String
        End Class

        Public Class DataTableManual
            Private myDataTable As New DataTable
            Private myNombreColumnaValor As String
            Private myNombreColumnaMostrar As String

            Public Sub New(ByVal columnaValor As String, ByVal columnaMostrar As String)
                myNombreColumnaValor = columnaValor
                myNombreColumnaMostrar = columnaMostrar
                myDataTable.Columns.Add(columnaValor, GetType(Integer))
                myDataTable.Columns.Add(columnaMostrar, GetType(String))
            End Sub

            Public Sub Inserta(ByVal valor As Integer, ByVal mostrar As String)
                myDataTable.Rows.Add(valor, mostrar)
            End Sub

            Public ReadOnly Property DataTable As DataTable
                Get
                    Return myDataTable
                End Get
            End Property

            Public ReadOnly Property NombreColumnaValor As String
                Get
                    Return myNombreColumnaValor
                End Get
            End Property

            Public ReadOnly Property NombreColumnaMostrar As String
                Get
                    Return myNombreColumnaMostrar
                End Get
            End Property
        End Class

        Public Class GestorEnlaces
            Public Sub New()
            End Sub

            Public Sub New(ByVal tabla As DataTable)
                DataSource = tabla
            End Sub

            Public Property ProcedimientoInsert As String
            Public Property ProcedimientoUpdate As String
            Public Property ProcedimientoDelete As String
            Public Property RellenarPrimerRegistro As Boolean
            Public Property DataSource As DataTable

            Public ReadOnly Property ParametrosExtra As GestorParametros
                Get
                    Throw New NotImplementedException()
                End Get
            End Property

            Public Function Add(ByVal campo As String, ByVal parametro As String, Optional ByVal esClave As Boolean = False) As Enlace
                Throw New NotImplementedException()
            End Function

            Public Function Add(ByVal campo As String, ByVal parametro As String, ByVal forzado As Enlace.TipoForzado) As Enlace
                Throw New NotImplementedException()
            End Function

            Public Function Add(ByVal campo As String, ByVal parametro As String, ByVal tipo As SqlDbType) As Enlace
                Throw New NotImplementedException()
            End Function

            Public Function Add(ByVal campo As String, ByVal parametro As String, ByVal tipo As SqlDbType, ByVal forzado As Enlace.TipoForzado) As Enlace
                Throw New NotImplementedException()
            End Function

            Public Sub Actualiza()
                Throw New NotImplementedException()
            End Sub
        End Class

        Public Function [Select](ByVal procedimiento As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function [Select](ByVal procedimiento As String, ByVal parametros As GestorParametros) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function [Select](ByVal procedimiento As String, ByVal nombreParametro As String, ByVal valor As String) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function SelectRegistro(ByVal procedimiento As String, ByVal nombreParametro As String, ByVal valor As Object) As DataRow
            Throw New NotImplementedException()
        End Function

        Public Sub Execute(ByVal procedimiento As String, ByVal parametros As GestorParametros)
            Throw New NotImplementedException()
        End Sub

        Public Sub Execute(ByVal procedimiento As String, ByVal nombreParametro As String, ByVal valor As String)
            Throw New NotImplementedException()
        End Sub

        Public Function CompruebaValorRegistro(ByVal tabla As DataTable, ByVal columna As String, ByVal valor As String) As DataRow
            Throw New NotImplementedException()
        End Function

        Public Function CompruebaValorRegistros(ByVal tabla As DataTable, ByVal columna As String, ByVal valor As String) As List(Of DataRow)
            Throw New NotImplementedException()
        End Function

        Public Function CompruebaValorRegistros(ByVal tabla As DataTable, ByVal valores As List(Of NombreValor)) As List(Of DataRow)
            Throw New NotImplementedException()
        End Function

        Public Sub ActualizaValorRegistro(ByVal tabla As DataTable, ByVal columna As String, ByVal valor As Object)
            Throw New NotImplementedException()
        End Sub

        Public Function CreaListaValores(ByVal tabla As DataTable, ByVal columna As String, ByVal separador As Char) As String
            Throw New NotImplementedException()
        End Function

    End Module

End Namespace
