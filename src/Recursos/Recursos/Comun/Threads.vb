Namespace Recursos.Comun.Threads

    ''' <summary>
    ''' Runs a select procedure in the background and shows its rows in a grid.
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

        Public Sub New(ByVal formulario As Form, ByVal procedimiento As String, ByVal tabla As DataTable)
            Throw New NotImplementedException()
        End Sub

        Public Property DataGridView As DataGridView
        Public Property ToolStripProgressBar As ToolStripProgressBar
        Public Property ToolStripStatusLabel As ToolStripStatusLabel
        Public Property Button As Button
        Public Property FormatearColumnas As Boolean
        Public Property GestorParametros As Datos.GestorParametros

        Public ReadOnly Property Estado As EstadoThread
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property DataTable As DataTable
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Sub Ejecuta()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
