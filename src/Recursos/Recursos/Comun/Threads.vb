Imports System.Threading

Namespace Recursos.Comun.Threads

    ''' <summary>
    ''' Runs a select procedure in the background and shows its rows in a grid.
    ''' Ejecuta runs the procedure with the parameters of GestorParametros on a separate thread; when
    ''' it ends, on the form's thread, the new table goes to DataTable (and to the grid, if any), the
    ''' label shows records and time, and FinBusqueda is raised. While searching, the button cancels:
    ''' a cancelled search leaves its result unused and FinCancelacion is raised.
    ''' </summary>
    Public Class ThreadConsulta

        Public Enum EstadoThread
            Libre
            Buscando
        End Enum

        Public Shared Property TextoRegistros As String = "Rexistros"
        Public Shared Property TextoTiempo As String = "Tempo"

        Public Event InicioBusqueda(ByVal sender As Object, ByVal e As EventArgs)
        Public Event FinBusqueda(ByVal sender As Object, ByVal e As EventArgs)
        Public Event FinCancelacion(ByVal sender As Object, ByVal e As EventArgs)

        Private myFormulario As Form
        Private myProcedimiento As String
        Private myDataTable As DataTable
        Private myDataGridView As DataGridView
        Private myEstado As EstadoThread = EstadoThread.Libre
        ''' <summary>
        ''' Number of the search in progress: a result that arrives with another number belongs to a
        ''' cancelled search.
        ''' </summary>
        Private myBusqueda As Integer
        Private myInicio As DateTime
        Private myTextoBoton As String
        Private WithEvents myTimer As New System.Windows.Forms.Timer With {.Interval = 100}

        Public Sub New(ByVal formulario As Form, ByVal procedimiento As String, ByVal tabla As DataTable)
            myFormulario = formulario
            myProcedimiento = procedimiento
            myDataTable = tabla
        End Sub

        ''' <summary>
        ''' The grid shows at once the table given when the thread was created, which is the form's.
        ''' </summary>
        Public Property DataGridView As DataGridView
            Get
                Return myDataGridView
            End Get
            Set(ByVal value As DataGridView)
                myDataGridView = value
                If value IsNot Nothing AndAlso myDataTable IsNot Nothing Then value.DataSource = myDataTable
            End Set
        End Property

        Public Property ToolStripProgressBar As ToolStripProgressBar
        Public Property ToolStripStatusLabel As ToolStripStatusLabel
        Public Property Button As Button
        Public Property FormatearColumnas As Boolean
        Public Property GestorParametros As Datos.GestorParametros

        Public ReadOnly Property Estado As EstadoThread
            Get
                Return myEstado
            End Get
        End Property

        Public ReadOnly Property DataTable As DataTable
            Get
                Return myDataTable
            End Get
        End Property

        ''' <summary>
        ''' Starts the search. If one is already in progress, cancels it; with no button to cancel with,
        ''' it then starts the new one with the current parameters.
        ''' </summary>
        Public Sub Ejecuta()
            If myEstado = EstadoThread.Buscando Then
                Cancela()
                If Button IsNot Nothing Then Exit Sub
            End If

            Dim iBusqueda As Integer
            Dim myParametros As Datos.GestorParametros = GestorParametros
            Dim myThread As Thread

            myEstado = EstadoThread.Buscando
            myBusqueda += 1
            iBusqueda = myBusqueda
            myInicio = Now
            RaiseEvent InicioBusqueda(Me, EventArgs.Empty)
            If Button IsNot Nothing Then
                myTextoBoton = Button.Text
                Button.Text = "Cancelar"
            End If
            If ToolStripProgressBar IsNot Nothing Then myTimer.Start()

            myThread = New Thread(Sub() Consulta(iBusqueda, myParametros))
            myThread.IsBackground = True
            myThread.Start()
        End Sub

        Private Sub Consulta(ByVal iBusqueda As Integer, ByVal parametros As Datos.GestorParametros)
            Dim myTabla As DataTable = Nothing
            Dim myExcepcion As Exception = Nothing
            Try
                myTabla = Datos.Select(myProcedimiento, If(parametros, New Datos.GestorParametros))
            Catch ex As Exception
                myExcepcion = ex
            End Try
            Try
                myFormulario.BeginInvoke(New Action(Sub() FinConsulta(iBusqueda, myTabla, myExcepcion)))
            Catch ex As InvalidOperationException
                ' The form has already closed: there is nowhere to show the result.
            End Try
        End Sub

        Private Sub FinConsulta(ByVal iBusqueda As Integer, ByVal tabla As DataTable, ByVal excepcion As Exception)
            If iBusqueda <> myBusqueda OrElse myEstado <> EstadoThread.Buscando Then Exit Sub
            myEstado = EstadoThread.Libre
            RestauraControles()
            If excepcion IsNot Nothing Then
                ControlErrores.Log(excepcion, myFormulario)
                RaiseEvent FinCancelacion(Me, EventArgs.Empty)
                Exit Sub
            End If

            myDataTable = tabla
            If myDataGridView IsNot Nothing Then
                If FormatearColumnas Then ControlUX.FormateaDataTable(tabla, myDataGridView)
                myDataGridView.DataSource = tabla
                myDataGridView.DefaultCellStyle.ForeColor = SystemColors.ControlText
            End If
            If ToolStripStatusLabel IsNot Nothing Then
                ToolStripStatusLabel.Text = TextoRegistros & ": " & tabla.Rows.Count & "  " & TextoTiempo & ": " & Format(Now.Subtract(myInicio).TotalSeconds, "0.0") & " s"
            End If
            RaiseEvent FinBusqueda(Me, EventArgs.Empty)
        End Sub

        Private Sub Cancela()
            myEstado = EstadoThread.Libre
            myBusqueda += 1
            RestauraControles()
            RaiseEvent FinCancelacion(Me, EventArgs.Empty)
        End Sub

        Private Sub RestauraControles()
            If Button IsNot Nothing Then Button.Text = myTextoBoton
            If ToolStripProgressBar IsNot Nothing Then
                myTimer.Stop()
                ToolStripProgressBar.Value = 0
            End If
        End Sub

        Private Sub myTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles myTimer.Tick
            With ToolStripProgressBar
                .Value = If(.Value >= .Maximum, .Minimum, Math.Min(.Maximum, .Value + .Step))
            End With
        End Sub

    End Class

End Namespace
