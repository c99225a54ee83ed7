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
        Private myIdActual As Object

        Private Sub ConexionForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            Dim myConexiones As DataTable

            myDatosConfiguracion = Configuracion.Carga()
            myConexiones = myDatosConfiguracion.Tables("Conexion")
            ' New rows take the next Id.
            myConexiones.Columns("Id").AutoIncrement = True
            myConexiones.Columns("Id").AutoIncrementSeed = CInt(myConexiones.Compute("MAX(Id)", "")) + 1

            ' Rows are added with Engadir: Mono's grid fails adding them through its new-row line.
            uxDataGridViewConexiones.AllowUserToAddRows = False
            uxDataGridViewConexiones.DataSource = myConexiones
            uxDataGridViewConexiones.Columns("Id").Visible = False
            uxDataGridViewConexiones.Columns("Nombre").HeaderText = "Nome"
            uxDataGridViewConexiones.Columns("Valor").HeaderText = "Servidor"

            ' A view of its own, so that choosing here does not move the grid's current row.
            uxComboBoxConexionActual.DisplayMember = "Nombre"
            uxComboBoxConexionActual.ValueMember = "Id"
            uxComboBoxConexionActual.DataSource = New DataView(myConexiones)
            uxComboBoxConexionActual.SelectedValue = myDatosConfiguracion.Tables("ConexionActual").Rows(0).Item("Id")
            myIdActual = uxComboBoxConexionActual.SelectedValue
            AddHandler CType(uxComboBoxConexionActual.DataSource, DataView).ListChanged, AddressOf Conexiones_ListChanged
        End Sub

        Private Sub uxButtonEngadir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxButtonEngadir.Click
            Dim myConexiones As DataTable = CType(uxDataGridViewConexiones.DataSource, DataTable)

            myConexiones.Rows.Add(myConexiones.NewRow())
            uxDataGridViewConexiones.CurrentCell = uxDataGridViewConexiones.Rows(uxDataGridViewConexiones.Rows.Count - 1).Cells("Nombre")
            uxDataGridViewConexiones.Focus()
        End Sub

        Private Sub uxComboBoxConexionActual_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles uxComboBoxConexionActual.SelectionChangeCommitted
            myIdActual = uxComboBoxConexionActual.SelectedValue
        End Sub

        ''' <summary>
        ''' Mono's combo loses its choice when the connections change: the current one is chosen
        ''' again.
        ''' </summary>
        Private Sub Conexiones_ListChanged(ByVal sender As Object, ByVal e As ComponentModel.ListChangedEventArgs)
            If myIdActual IsNot Nothing Then uxComboBoxConexionActual.SelectedValue = myIdActual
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
            If Trim(myConexionActual.Item("Valor").ToString()) = "" Then
                MsgBox("A conexión actual non ten servidor. Por favor, introduza un.", MsgBoxStyle.Exclamation, "Atención")
                Exit Sub
            End If

            ' Rows left with neither name nor server are not saved.
            For Each myConexion As DataRow In myDatosConfiguracion.Tables("Conexion").Select("ISNULL(Nombre, '') = '' AND ISNULL(Valor, '') = ''")
                myConexion.Delete()
            Next
            myDatosConfiguracion.Tables("ConexionActual").Rows(0).Item("Id") = myConexionActual.Item("Id")
            Configuracion.Guarda(myDatosConfiguracion)
            GLOBAL_Conexion.Servidor = CStr(myConexionActual.Item("Valor"))

            ' A modal dialog closes by its DialogResult.
            DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
