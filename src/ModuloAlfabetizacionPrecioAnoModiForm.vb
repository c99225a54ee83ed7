''' <summary>
''' Edits the per-year prices of one ModuloAlfabetizacion record in a DataTable and writes the
''' pending changes back in one save. The caller must set IdModuloAlfabetizacion before the form
''' loads, because Load passes it as the query parameter and the add and modify handlers stamp it on
''' every row they write. Clicking a grid row copies its year and price into uxcmbAno and
''' uxtxtPrecio, so that modify can then change the grid's current row. Guardar asks for
''' confirmation, validates, hands myDataTable with its column-to-parameter mappings to a
''' GestorEnlaces, and closes the form only if Actualiza raises no exception.
''' </summary>
Public Class ModuloAlfabetizacionPrecioAnoModiForm

#Region "Declaraciones"
    ''' <summary>
    ''' Key of the parent record; defaults to 0 when the property is never set, and that 0 is then
    ''' sent as the query parameter.
    ''' </summary>
    Private iIdModuloAlfabetizacion As Integer
    ''' <summary>
    ''' Working table shared by every handler: filled in Load, handed to the grid, edited in place
    ''' by add and modify, and handed to GestorEnlaces on save.
    ''' </summary>
    Private myDataTable As DataTable

    Public Property IdModuloAlfabetizacion() As Integer
        Get
            Return iIdModuloAlfabetizacion
        End Get

        Set(ByVal value As Integer)
            iIdModuloAlfabetizacion = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The select parameter is sent as a string built with CStr, so the property must already hold
    ''' its final value at this point.
    ''' </summary>
    Private Sub ModuloAlfabetizacionPrecioAnoModiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'Cambio el puntero del mouse a carga
            Me.Cursor = Cursors.AppStarting

            ' Evita que se pinte el form
            Me.SuspendLayout()

            ' Añadimos iconos a los botones
            Recursos.Comun.ControlUX.CargaIconos(Me)

            ' Cargo los datos
            myDataTable = Recursos.Comun.Datos.Select(ProcSelect, _
                                               "@IdModuloAlfabetizacion", CStr(iIdModuloAlfabetizacion))

            Recursos.Comun.ControlUX.CargaGrid(myDataTable, uxgrd, True, Recursos.Comun.ControlUX.MetodoFormato.DesdeColumna)

            ' Establece el Layout autamático
            ' Cambia el puntero del mouse a su forma habitual
            Me.ResumeLayout()

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Recursos.Comun.ControlErrores.Log(ex, Me)
        End Try

    End Sub

    Private Sub uxbtnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnGuardar.Click

        ' Built before the Try from the table as it stands when the button is clicked, so every
        ' add and modify made since Load is included.
        Dim miGestorBasedeDatos As New Recursos.Comun.Datos.GestorEnlaces(myDataTable)

        Try
            Me.Cursor = Cursors.WaitCursor

            ' WaitCursor is already set, so each early exit below puts the default cursor back
            ' itself.
            If (MsgBox("¿Confirma que desexa gardar os datos?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmación") <> MsgBoxResult.Yes) Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If Not Validacion() Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Creo la sentencia SQL
            With miGestorBasedeDatos
                .ProcedimientoInsert = ProcInsert
                .ProcedimientoUpdate = ProcUpdate
                .ProcedimientoDelete = ProcDelete
                ' The record's key mapping is registered before the data columns; each later Add
                ' pairs a column of myDataTable with the parameter name written with an @ prefix.
                .Add(NombreIdRegistro, NombreId, True)
                .Add("IdModuloAlfabetizacion", "@IdModuloAlfabetizacion")
                .Add("IdAno", "@IdAno")
                .Add("Precio", "@Precio")
                .Actualiza()
            End With

            ' Reached only when Actualiza returns normally; on an exception the form stays open
            ' with its edits kept.
            Me.OnFinGuardado()
            Me.Close()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Recursos.Comun.ControlErrores.Log(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless the price box is empty; an exception also yields False, so Guardar stops
    ''' instead of saving.
    ''' </summary>
    Private Function Validacion() As Boolean
        Try
            Validacion = True

            If String.IsNullOrEmpty(uxtxtPrecio.Text) Then
                uxErrorProvider.SetError(uxtxtPrecio, "Por favor, introduza un nome.")
                Return False
            Else
                ' Clearing the message removes a mark left by an earlier failed check.
                uxErrorProvider.SetError(uxtxtPrecio, String.Empty)
            End If
        Catch ex As Exception
            Validacion = False
            Recursos.Comun.ControlErrores.Log(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Adds a row only to myDataTable, and only after a year is picked, a price is typed and the
    ''' year is not already present.
    ''' </summary>
    Private Sub uxbtnAñadirAsignacionPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnAñadirAsignacionPrecio.Click

        Dim myNewRow As DataRow

        Dim lstIdentificadoresARevisar As New List(Of Recursos.Comun.Datos.NombreValor)
        Dim lstRegistrosCoincidentes As New List(Of DataRow)

        If uxcmbAno.SelectedIndex = -1 Then
            MsgBox("Seleccione un ano.", MsgBoxStyle.Exclamation, "Atención")
            uxcmbAno.Focus()
            Exit Sub
        End If
        If uxtxtPrecio.Text = String.Empty Then
            MsgBox("Introduza un prezo.", MsgBoxStyle.Exclamation, "Atención")
            uxtxtPrecio.Focus()
            Exit Sub

        End If

        'Compruebo que el Ano no esta repetido

        lstIdentificadoresARevisar.Add(New Recursos.Comun.Datos.NombreValor("IdAno", CStr(uxcmbAno.SelectedValue)))
        ' Matches on the IdAno value as text; if the table already has a row with IdAno 3 and 3 is
        ' selected, the list is non-empty and the add is refused.
        lstRegistrosCoincidentes = Recursos.Comun.Datos.CompruebaValorRegistros(myDataTable, lstIdentificadoresARevisar)

        If lstRegistrosCoincidentes.Count > 0 Then
            MsgBox("Este ano xa se atopa na lista.", MsgBoxStyle.Information, "Atención")
            Exit Sub
        End If

        ' Cambio los campos del Grid por los de la pantalla
        myNewRow = myDataTable.NewRow
        myNewRow("IdAno") = uxcmbAno.SelectedValue
        myNewRow("Ano") = uxcmbAno.Text
        myNewRow("Precio") = uxtxtPrecio.Text
        myNewRow("IdModuloAlfabetizacion") = iIdModuloAlfabetizacion
        ' Inserto el registro
        myDataTable.Rows.Add(myNewRow)

    End Sub

    ''' <summary>
    ''' Overwrites the grid's current row in place with the inputs, keeping the same
    ''' one-row-per-year rule as add.
    ''' </summary>
    Private Sub uxbtnModificarAsignacionPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnModificarAsignacionPrecio.Click

        Dim myRow As DataRow

        Dim lstIdentificadoresARevisar As New List(Of Recursos.Comun.Datos.NombreValor)
        Dim lstRegistrosCoincidentes As New List(Of DataRow)

        If uxcmbAno.SelectedIndex = -1 Then
            MsgBox("Seleccione un ano.", MsgBoxStyle.Exclamation, "Atención")
            uxcmbAno.Focus()
            Exit Sub
        End If
        If uxtxtPrecio.Text = String.Empty Then
            MsgBox("Introduza un prezo.", MsgBoxStyle.Exclamation, "Atención")
            uxtxtPrecio.Focus()
            Exit Sub
        End If

        ' Leo el registro seleccionado
        myRow = Recursos.Comun.ControlUX.CogeRegistroActual(uxgrd)

        If myRow Is Nothing Then
            MsgBox("Seleccione un módulo.", MsgBoxStyle.Exclamation, "Atención")
            Exit Sub
        End If

        ' Compruebo si hay algún  registro con la misma Ano que el que estoy introduciendo.

        lstIdentificadoresARevisar.Add(New Recursos.Comun.Datos.NombreValor("IdAno", CStr(uxcmbAno.SelectedValue)))
        lstRegistrosCoincidentes = Recursos.Comun.Datos.CompruebaValorRegistros(myDataTable, lstIdentificadoresARevisar)

        If lstRegistrosCoincidentes.Count > 0 Then
            ' Hay coincidencias, compruebo que no sea la misma fila
            If Not myRow Is lstRegistrosCoincidentes(0) Then

                MsgBox("Este ano xa se encontra na lista.", MsgBoxStyle.Information, "Atención")
                Exit Sub
            End If
        End If

        myRow("IdAno") = uxcmbAno.SelectedValue
        myRow("Ano") = uxcmbAno.Text
        myRow("Precio") = uxtxtPrecio.Text
        myRow("IdModuloAlfabetizacion") = iIdModuloAlfabetizacion

    End Sub

    Private Sub uxbtnEliminarAsignacionPrecio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxbtnEliminarAsignacionPrecio.Click

        ' Borro los datos
        Recursos.Comun.ControlUX.EliminarRegistro(uxgrd)
    End Sub

    ''' <summary>
    ''' Loads the clicked row into the inputs, so a following modify starts from that row's values;
    ''' an empty selection leaves them unchanged.
    ''' </summary>
    Private Sub uxgrd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxgrd.Click

        Dim myRow As DataRow

        ' Cargo los datos del Grid
        myRow = Recursos.Comun.ControlUX.CogeRegistroActual(uxgrd)
        If myRow Is Nothing Then
            Exit Sub
        End If

        ' Cargo en pantalla
        uxcmbAno.SelectedValue = myRow("IdAno")
        uxtxtPrecio.Text = CStr(myRow("Precio"))
    End Sub

End Class
