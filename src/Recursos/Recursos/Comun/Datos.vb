Imports System.Data.SqlClient

Namespace Recursos.Comun

    ''' <summary>
    ''' Data access through the stored procedures of the configured connection.
    ''' </summary>
    Public Module Datos

        ''' <summary>
        ''' Parameters of a stored procedure call, by name ("@Nombre"); Nothing is sent as NULL.
        ''' </summary>
        Public Class GestorParametros
            Private myParametros As New List(Of KeyValuePair(Of String, Object))

            Public Sub Add(ByVal nombre As String, ByVal valor As Object)
                If valor Is Nothing Then valor = DBNull.Value
                myParametros.Add(New KeyValuePair(Of String, Object)(nombre, valor))
            End Sub

            ''' <summary>
            ''' Adds the parameters to a command. Each call makes new SqlParameters, so one gestor
            ''' can serve several commands.
            ''' </summary>
            Public Sub AsignaParametros(ByVal comando As SqlCommand)
                For Each parametro As KeyValuePair(Of String, Object) In myParametros
                    comando.Parameters.AddWithValue(parametro.Key, parametro.Value)
                Next
            End Sub
        End Class

        ''' <summary>
        ''' Links a column of the GestorEnlaces table to a parameter of its procedures.
        ''' </summary>
        Public Class Enlace
            ''' <summary>Si: a NULL in the column is sent as 0.</summary>
            Public Enum TipoForzado
                No
                Si
            End Enum

            Private myValor As Object
            Private myValorAsignado As Boolean

            Public Property Campo As String
            Public Property Parametro As String
            Public Property EsClave As Boolean
            Public Property Forzado As TipoForzado
            ''' <summary>Nothing leaves the parameter type to the value.</summary>
            Public Property Tipo As Nullable(Of SqlDbType)

            ''' <summary>
            ''' The value for the column. With RellenarPrimerRegistro it is written into the first row
            ''' before saving.
            ''' </summary>
            Public Property Valor As Object
                Get
                    Return myValor
                End Get
                Set(ByVal value As Object)
                    myValor = value
                    myValorAsignado = True
                End Set
            End Property

            Public ReadOnly Property ValorAsignado As Boolean
                Get
                    Return myValorAsignado
                End Get
            End Property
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

        ''' <summary>
        ''' Saves the changed rows of DataSource through the named procedures. Actualiza sends, in this
        ''' order and each row in one call:
        ''' - every Deleted row to ProcedimientoDelete with only the key parameter (its original value);
        ''' - every Modified row to ProcedimientoUpdate with every link (key included) as an input;
        ''' - every Added row to ProcedimientoInsert with every link, the key as an OUTPUT int parameter
        '''   whose returned value is written back into the row's key column.
        ''' ParametrosExtra are added to each of these calls. A procedure left empty skips its rows.
        ''' Parameter values are the row's column values; a link added with TipoForzado.Si sends a NULL
        ''' as 0, and one added with a SqlDbType is sent with that type. With RellenarPrimerRegistro the
        ''' table gets a row if it has none, and every link whose Valor was set writes that value into
        ''' the first row first. Each saved row is then accepted.
        ''' </summary>
        Public Class GestorEnlaces
            Private myEnlaces As New List(Of Enlace)
            Private myParametrosExtra As New GestorParametros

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
                    Return myParametrosExtra
                End Get
            End Property

            Public Function Add(ByVal campo As String, ByVal parametro As String, Optional ByVal esClave As Boolean = False) As Enlace
                Dim myEnlace As New Enlace With {.Campo = campo, .Parametro = parametro, .EsClave = esClave}
                myEnlaces.Add(myEnlace)
                Return myEnlace
            End Function

            Public Function Add(ByVal campo As String, ByVal parametro As String, ByVal forzado As Enlace.TipoForzado) As Enlace
                Dim myEnlace As Enlace = Add(campo, parametro)
                myEnlace.Forzado = forzado
                Return myEnlace
            End Function

            Public Function Add(ByVal campo As String, ByVal parametro As String, ByVal tipo As SqlDbType) As Enlace
                Dim myEnlace As Enlace = Add(campo, parametro)
                myEnlace.Tipo = tipo
                Return myEnlace
            End Function

            Public Function Add(ByVal campo As String, ByVal parametro As String, ByVal tipo As SqlDbType, ByVal forzado As Enlace.TipoForzado) As Enlace
                Dim myEnlace As Enlace = Add(campo, parametro, tipo)
                myEnlace.Forzado = forzado
                Return myEnlace
            End Function

            Public Sub Actualiza()
                Dim myConexion As SqlConnection = GLOBAL_Conexion.CogeConexion()

                If RellenarPrimerRegistro Then
                    If DataSource.Rows.Count = 0 Then DataSource.Rows.Add(DataSource.NewRow)
                    For Each myEnlace As Enlace In myEnlaces
                        If myEnlace.ValorAsignado Then
                            DataSource.Rows(0).Item(myEnlace.Campo) = If(myEnlace.Valor, DBNull.Value)
                        End If
                    Next
                End If

                myConexion.Open()
                Try
                    For Each myEstado As DataViewRowState In New DataViewRowState() {DataViewRowState.Deleted, DataViewRowState.ModifiedCurrent, DataViewRowState.Added}
                        For Each myRow As DataRow In DataSource.Select("", "", myEstado)
                            GuardaRegistro(myConexion, myRow)
                        Next
                    Next
                Finally
                    myConexion.Close()
                End Try
            End Sub

            Private Sub GuardaRegistro(ByVal conexion As SqlConnection, ByVal registro As DataRow)
                Dim estado As DataRowState = registro.RowState
                Dim myComando As New SqlCommand
                Dim myParametro As SqlParameter
                Dim myClave As SqlParameter = Nothing
                Dim myValor As Object

                Select Case estado
                    Case DataRowState.Deleted
                        myComando.CommandText = ProcedimientoDelete
                    Case DataRowState.Modified
                        myComando.CommandText = ProcedimientoUpdate
                    Case Else
                        myComando.CommandText = ProcedimientoInsert
                End Select
                If String.IsNullOrEmpty(myComando.CommandText) Then Exit Sub

                myComando.CommandType = CommandType.StoredProcedure
                myComando.Connection = conexion

                For Each myEnlace As Enlace In myEnlaces
                    If estado = DataRowState.Added And myEnlace.EsClave Then
                        myClave = myComando.Parameters.Add(myEnlace.Parametro, SqlDbType.Int)
                        myClave.Direction = ParameterDirection.Output
                    ElseIf estado <> DataRowState.Deleted Or myEnlace.EsClave Then
                        If estado = DataRowState.Deleted Then
                            myValor = registro.Item(myEnlace.Campo, DataRowVersion.Original)
                        Else
                            myValor = registro.Item(myEnlace.Campo)
                        End If
                        If myEnlace.Forzado = Enlace.TipoForzado.Si And IsDBNull(myValor) Then myValor = 0
                        myParametro = myComando.Parameters.AddWithValue(myEnlace.Parametro, myValor)
                        If myEnlace.Tipo.HasValue Then myParametro.SqlDbType = myEnlace.Tipo.Value
                    End If
                Next
                myParametrosExtra.AsignaParametros(myComando)

                myComando.ExecuteNonQuery()

                If myClave IsNot Nothing Then
                    For Each myEnlace As Enlace In myEnlaces
                        If myEnlace.EsClave Then registro.Item(myEnlace.Campo) = myClave.Value
                    Next
                End If
                registro.AcceptChanges()
            End Sub
        End Class

        ''' <summary>
        ''' Runs a stored procedure and returns its rows (a table with no rows when it returns none).
        ''' </summary>
        Public Function [Select](ByVal procedimiento As String) As DataTable
            Return [Select](procedimiento, New GestorParametros)
        End Function

        Public Function [Select](ByVal procedimiento As String, ByVal parametros As GestorParametros) As DataTable
            Dim myDataTable As New DataTable
            Dim myAdaptador As New SqlDataAdapter(CreaComando(procedimiento, parametros))

            myAdaptador.Fill(myDataTable)
            Return myDataTable
        End Function

        Public Function [Select](ByVal procedimiento As String, ByVal nombreParametro As String, ByVal valor As String) As DataTable
            Dim myParametros As New GestorParametros

            myParametros.Add(nombreParametro, valor)
            Return [Select](procedimiento, myParametros)
        End Function

        ''' <summary>
        ''' The first row the procedure returns, or Nothing.
        ''' </summary>
        Public Function SelectRegistro(ByVal procedimiento As String, ByVal nombreParametro As String, ByVal valor As Object) As DataRow
            Dim myParametros As New GestorParametros
            Dim myDataTable As DataTable

            myParametros.Add(nombreParametro, valor)
            myDataTable = [Select](procedimiento, myParametros)
            If myDataTable.Rows.Count = 0 Then Return Nothing
            Return myDataTable.Rows(0)
        End Function

        Public Sub Execute(ByVal procedimiento As String, ByVal parametros As GestorParametros)
            Dim myComando As SqlCommand = CreaComando(procedimiento, parametros)

            myComando.Connection.Open()
            Try
                myComando.ExecuteNonQuery()
            Finally
                myComando.Connection.Close()
            End Try
        End Sub

        Public Sub Execute(ByVal procedimiento As String, ByVal nombreParametro As String, ByVal valor As String)
            Dim myParametros As New GestorParametros

            myParametros.Add(nombreParametro, valor)
            Execute(procedimiento, myParametros)
        End Sub

        Private Function CreaComando(ByVal procedimiento As String, ByVal parametros As GestorParametros) As SqlCommand
            Dim myComando As New SqlCommand(procedimiento, GLOBAL_Conexion.CogeConexion())

            myComando.CommandType = CommandType.StoredProcedure
            parametros.AsignaParametros(myComando)
            Return myComando
        End Function

        ''' <summary>
        ''' The first row (deleted rows aside) whose column, as text, equals the value; or Nothing.
        ''' </summary>
        Public Function CompruebaValorRegistro(ByVal tabla As DataTable, ByVal columna As String, ByVal valor As String) As DataRow
            Dim myRows As List(Of DataRow) = CompruebaValorRegistros(tabla, columna, valor)

            If myRows.Count = 0 Then Return Nothing
            Return myRows(0)
        End Function

        Public Function CompruebaValorRegistros(ByVal tabla As DataTable, ByVal columna As String, ByVal valor As String) As List(Of DataRow)
            Dim myValores As New List(Of NombreValor)

            myValores.Add(New NombreValor(columna, valor))
            Return CompruebaValorRegistros(tabla, myValores)
        End Function

        ''' <summary>
        ''' The rows (deleted rows aside) whose columns, as text, equal every given value.
        ''' </summary>
        Public Function CompruebaValorRegistros(ByVal tabla As DataTable, ByVal valores As List(Of NombreValor)) As List(Of DataRow)
            Dim myRows As New List(Of DataRow)
            Dim coincide As Boolean

            For Each myRow As DataRow In tabla.Rows
                If myRow.RowState <> DataRowState.Deleted Then
                    coincide = True
                    For Each myValor As NombreValor In valores
                        If myRow.Item(myValor.Nombre).ToString <> myValor.Valor Then coincide = False
                    Next
                    If coincide Then myRows.Add(myRow)
                End If
            Next
            Return myRows
        End Function

        ''' <summary>
        ''' Sets the column to the value in every row (deleted rows aside) that holds another value, so
        ''' rows that already hold it stay unchanged.
        ''' </summary>
        Public Sub ActualizaValorRegistro(ByVal tabla As DataTable, ByVal columna As String, ByVal valor As Object)
            For Each myRow As DataRow In tabla.Rows
                If myRow.RowState <> DataRowState.Deleted AndAlso Not myRow.Item(columna).Equals(valor) Then
                    myRow.Item(columna) = valor
                End If
            Next
        End Sub

        ''' <summary>
        ''' The column's values (deleted rows aside) joined by the separator, e.g. "3,7"; empty when none.
        ''' </summary>
        Public Function CreaListaValores(ByVal tabla As DataTable, ByVal columna As String, ByVal separador As Char) As String
            Dim myValores As New List(Of String)

            For Each myRow As DataRow In tabla.Rows
                If myRow.RowState <> DataRowState.Deleted Then myValores.Add(myRow.Item(columna).ToString)
            Next
            Return String.Join(separador, myValores)
        End Function

    End Module

End Namespace
