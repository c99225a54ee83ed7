Imports Recursos.Comun
Imports Recursos.Declaraciones

Namespace Conexion

    ''' <summary>
    ''' The connection dialog: edits the saved connections (table Conexion: Id, Nombre, Valor = the
    ''' server) and picks the current one (table ConexionActual) in the settings file. The server
    ''' picked is also the one the program uses from then on.
    ''' </summary>
    Public Class ConexionForm

        Private myDatosConfiguracion As DataSet

        Private Sub ConexionForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Dim myConexiones As DataTable

            myDatosConfiguracion = Configuracion.Carga()
            myConexiones = myDatosConfiguracion.Tables("Conexion")
            ' New rows take the next Id.
            myConexiones.Columns("Id").AutoIncrement = True
            myConexiones.Columns("Id").AutoIncrementSeed = CInt(myConexiones.Compute("MAX(Id)", "")) + 1

            uxDataGridViewConexiones.DataSource = myConexiones
            uxDataGridViewConexiones.Columns("Id").Visible = False
            uxDataGridViewConexiones.Columns("Nombre").HeaderText = "Nome"
            uxDataGridViewConexiones.Columns("Valor").HeaderText = "Servidor"

            ' A view of its own, so that choosing here does not move the grid's current row.
            uxComboBoxConexionActual.DisplayMember = "Nombre"
            uxComboBoxConexionActual.ValueMember = "Id"
            uxComboBoxConexionActual.DataSource = New DataView(myConexiones)
            uxComboBoxConexionActual.SelectedValue = myDatosConfiguracion.Tables("ConexionActual").Rows(0).Item("Id")
        End Sub

        Private Sub uxButtonAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxButtonAceptar.Click
            Dim myConexionActual As DataRowView

            uxDataGridViewConexiones.EndEdit()
            BindingContext(uxDataGridViewConexiones.DataSource).EndCurrentEdit()

            myConexionActual = CType(uxComboBoxConexionActual.SelectedItem, DataRowView)
            If myConexionActual Is Nothing Then
                MsgBox("Escolla a conexión actual.", MsgBoxStyle.Exclamation, "Atención")
                Exit Sub
            End If

            myDatosConfiguracion.Tables("ConexionActual").Rows(0).Item("Id") = myConexionActual.Item("Id")
            Configuracion.Guarda(myDatosConfiguracion)
            GLOBAL_Conexion.Servidor = CStr(myConexionActual.Item("Valor"))

            DialogResult = DialogResult.OK
            Close()
        End Sub

    End Class

End Namespace
