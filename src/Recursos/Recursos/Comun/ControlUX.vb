Imports System.ComponentModel

Namespace Recursos.Comun

    ''' <summary>
    ''' Base forms and the helpers that the search and edit forms share.
    ''' </summary>
    Public Module ControlUX

        Public TextoBotonAyuda As String = "Axuda"
        Public TextoSinAsignar As String = "Sen asignar"

        Public Enum MetodoFormato
            DesdeColumna
        End Enum

        Public Enum CadenaArgs
            Numero
            Texto
        End Enum

        Public Delegate Function CargaLista(ByVal lista As ListBox) As DataTable

        ''' <summary>
        ''' Separator between the filters in the status bar text.
        ''' </summary>
        Private Const sSeparadorFiltro As String = "; "

#Region "Formularios base"

        Public Class GalvaraForm
            Inherits Form

            Public Overridable Function CogeInstanciaFormulario(ByVal myTypeName As String) As Form
                Return Nothing
            End Function
        End Class

        Public Class IntecoForm
            Inherits Form
        End Class

        Public Class ToolTipRow
            Public Property Control As Control
            Public Property Texto As String
        End Class

        Public Class InfoRegistro
            Public Property Id As Integer
            Public Property Nombre As String
        End Class

        ''' <summary>
        ''' Search form: lists records in a grid and opens the edit forms. The ids of the records open
        ''' for editing are kept in ColeccionIds until their form is closed.
        ''' </summary>
        Public Class GalvaraFormBusqueda
            Inherits Form

            Private myColeccionIds As New List(Of Integer)

            Public Property ProcSelect As String
            Public Property ProcInsert As String
            Public Property ProcUpdate As String
            Public Property ProcDelete As String
            Public Property NombreId As String
            Public Property NombreIdRegistro As String
            Public Property ToolStripContainer As ToolStripContainer

            <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
            Public ReadOnly Property ColeccionIds As List(Of Integer)
                Get
                    Return myColeccionIds
                End Get
            End Property

            ''' <summary>
            ''' Fetches the saved record by its id with ProcSelect and adds it to the grid's table, or
            ''' replaces the row that already had that id.
            ''' </summary>
            Public Overridable Sub ActualizaGrid(ByRef id As Integer)
                Dim myGrid As DataGridView = CogeGrid(Me)
                Dim myDataTableActualizacion As DataTable
                Dim myDataTable As DataTable
                Dim myDataRow As DataRow

                Cursor = Cursors.WaitCursor
                myDataTableActualizacion = [Select](ProcSelect, NombreId, CStr(id))
                FormateaDataTable(myDataTableActualizacion, myGrid)
                myDataTable = CogeTabla(myGrid)
                If myDataTable.Columns.Count = 0 Then
                    ' No search yet: the grid's table takes the columns and the row, and is bound
                    ' again so that the grid sees the new columns.
                    myDataTable.Merge(myDataTableActualizacion)
                    myGrid.DataSource = Nothing
                    myGrid.DataSource = myDataTable
                Else
                    myDataRow = Datos.CompruebaValorRegistro(myDataTable, NombreIdRegistro, CStr(id))
                    If myDataRow Is Nothing Then
                        myDataTable.ImportRow(myDataTableActualizacion.Rows(0))
                    Else
                        myDataRow.ItemArray = myDataTableActualizacion.Rows(0).ItemArray
                    End If
                End If
                ActualizaContador()
                Cursor = Cursors.Default
            End Sub

            Public Overridable Sub ActualizaContador()
            End Sub

            Public Overridable Sub ThreadConsulta_FinBusqueda(ByVal sender As Object, ByVal e As EventArgs)
            End Sub

            Public Overridable Sub GroupBoxClickElemento(ByVal sender As Object, ByVal e As EventArgs)
            End Sub

            Protected Sub ModiForm_FinGuardado_Nuevo(ByVal sender As Object, ByVal e As EventArgs)
                ActualizaGrid(CType(sender, GalvaraFormModi).Id)
            End Sub

            Protected Sub ModiForm_FinGuardado_Modi(ByVal sender As Object, ByVal e As EventArgs)
                ActualizaGrid(CType(sender, GalvaraFormModi).Id)
            End Sub

            Protected Sub ModiForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
                ColeccionIds.Remove(CType(sender, GalvaraFormModi).Id)
            End Sub

            ''' <summary>
            ''' Returns True, after warning with the given text, if the record is open in an edit
            ''' form.
            ''' </summary>
            Protected Function AvisoEnUso(ByVal mensaje As String, ByVal registro As DataRow) As Boolean
                If ColeccionIds.Contains(CInt(registro.Item(NombreIdRegistro))) Then
                    MsgBox(mensaje, MsgBoxStyle.Exclamation, "Atención")
                    Return True
                End If
                Return False
            End Function

            Protected Overloads Function [Select](ByVal procedimiento As String, ByVal nombreParametro As String, ByVal valor As String) As DataTable
                Return Datos.Select(procedimiento, nombreParametro, valor)
            End Function
        End Class

        ''' <summary>
        ''' Edit form of one record. In ModoVer it can only be viewed: the data controls become
        ''' read-only and the buttons, except BotonSalir, disabled.
        ''' </summary>
        Public Class GalvaraFormModi
            Inherits Form

            Private myToolTipColeccion As New List(Of ToolTipRow)
            Private myToolTip As ToolTip
            Private WithEvents myBotonSalir As Button

            Public Event FinGuardado(ByVal sender As Object, ByVal e As EventArgs)

            Public Property ProcSelect As String
            Public Property ProcInsert As String
            Public Property ProcUpdate As String
            Public Property ProcDelete As String
            Public Property NombreId As String
            Public Property NombreIdRegistro As String
            Public Property Id As Integer
            Public Property ModoVer As Boolean

            ''' <summary>
            ''' The button that closes the form, in every mode.
            ''' </summary>
            Public Property BotonSalir As Button
                Get
                    Return myBotonSalir
                End Get
                Set(ByVal value As Button)
                    myBotonSalir = value
                End Set
            End Property

            <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
            Public ReadOnly Property ToolTipColeccion As List(Of ToolTipRow)
                Get
                    Return myToolTipColeccion
                End Get
            End Property

            Protected Sub OnFinGuardado()
                RaiseEvent FinGuardado(Me, EventArgs.Empty)
            End Sub

            Protected Overrides Sub OnLoad(ByVal e As EventArgs)
                MyBase.OnLoad(e)
                If myToolTipColeccion.Count > 0 Then
                    myToolTip = New ToolTip
                    For Each myToolTipRow As ToolTipRow In myToolTipColeccion
                        myToolTip.SetToolTip(myToolTipRow.Control, myToolTipRow.Texto)
                    Next
                End If
                If ModoVer Then BloqueaControles(Controls)
            End Sub

            Private Sub myBotonSalir_Click(ByVal sender As Object, ByVal e As EventArgs) Handles myBotonSalir.Click
                Close()
            End Sub

            Private Sub BloqueaControles(ByVal controles As Control.ControlCollection)
                For Each myControl As Control In controles
                    If myControl Is BotonSalir Then Continue For
                    If TypeOf myControl Is TextBoxBase Then
                        CType(myControl, TextBoxBase).ReadOnly = True
                    ElseIf TypeOf myControl Is DataGridView Then
                        With CType(myControl, DataGridView)
                            .ReadOnly = True
                            .AllowUserToAddRows = False
                            .AllowUserToDeleteRows = False
                        End With
                    ElseIf TypeOf myControl Is ButtonBase OrElse TypeOf myControl Is ListControl _
                        OrElse TypeOf myControl Is UpDownBase OrElse TypeOf myControl Is DateTimePicker Then
                        myControl.Enabled = False
                    Else
                        BloqueaControles(myControl.Controls)
                    End If
                Next
            End Sub
        End Class

#End Region

#Region "Utilidades"

        ''' <summary>
        ''' Gives each menu item the image named by its Tag.
        ''' </summary>
        Public Sub CargaIconosMenuPrincipal(ByVal menu As MenuStrip)
            CargaIconosMenu(menu.Items)
        End Sub

        Private Sub CargaIconosMenu(ByVal elementos As ToolStripItemCollection)
            For Each myItem As ToolStripItem In elementos
                If TypeOf myItem.Tag Is String AndAlso CStr(myItem.Tag) <> "" Then
                    myItem.Image = CType(GLOBAL_ResourceManager.GetObject(CStr(myItem.Tag)), Image)
                End If
                If TypeOf myItem Is ToolStripMenuItem Then CargaIconosMenu(CType(myItem, ToolStripMenuItem).DropDownItems)
            Next
        End Sub

        ''' <summary>
        ''' The form's Tag names the image of its icon, and each button's Tag that of its image.
        ''' </summary>
        Public Sub CargaIconos(ByVal formulario As Form)
            Dim myImagen As Bitmap
            If TypeOf formulario.Tag Is String AndAlso CStr(formulario.Tag) <> "" Then
                myImagen = CType(GLOBAL_ResourceManager.GetObject(CStr(formulario.Tag)), Bitmap)
                If myImagen IsNot Nothing Then formulario.Icon = CreaIcono(myImagen)
            End If
            CargaIconosControles(formulario.Controls)
        End Sub

        ''' <summary>
        ''' An icon (.ico with a single 32-bit image) with the given image.
        ''' </summary>
        Private Function CreaIcono(ByVal imagen As Bitmap) As Icon
            Dim iAncho As Integer = imagen.Width
            Dim iAlto As Integer = imagen.Height
            Dim iMascara As Integer = ((iAncho + 31) \ 32) * 4 * iAlto
            Dim iDatos As Integer = 40 + iAncho * iAlto * 4 + iMascara
            Dim myStream As New IO.MemoryStream
            Dim myWriter As New IO.BinaryWriter(myStream)
            Dim myColor As Color

            ' Header of the file and of its only image.
            myWriter.Write(CShort(0)) : myWriter.Write(CShort(1)) : myWriter.Write(CShort(1))
            myWriter.Write(New Byte() {CByte(iAncho Mod 256), CByte(iAlto Mod 256), 0, 0})
            myWriter.Write(CShort(1)) : myWriter.Write(CShort(32)) : myWriter.Write(iDatos) : myWriter.Write(22)
            ' BITMAPINFOHEADER: the height counts the image and its mask.
            myWriter.Write(40) : myWriter.Write(iAncho) : myWriter.Write(iAlto * 2)
            myWriter.Write(CShort(1)) : myWriter.Write(CShort(32))
            For Each iValor As Integer In New Integer() {0, iDatos - 40, 0, 0, 0, 0}
                myWriter.Write(iValor)
            Next
            For y As Integer = iAlto - 1 To 0 Step -1
                For x As Integer = 0 To iAncho - 1
                    myColor = imagen.GetPixel(x, y)
                    myWriter.Write(New Byte() {myColor.B, myColor.G, myColor.R, myColor.A})
                Next
            Next
            myWriter.Write(New Byte(iMascara - 1) {})
            myStream.Position = 0
            Return New Icon(myStream)
        End Function

        Private Sub CargaIconosControles(ByVal controles As Control.ControlCollection)
            For Each myControl As Control In controles
                If TypeOf myControl Is ButtonBase AndAlso TypeOf myControl.Tag Is String AndAlso CStr(myControl.Tag) <> "" Then
                    CType(myControl, ButtonBase).Image = CType(GLOBAL_ResourceManager.GetObject(CStr(myControl.Tag)), Image)
                End If
                CargaIconosControles(myControl.Controls)
            Next
        End Sub

        ''' <summary>
        ''' Fills the combo with the procedure's rows. With sinAsignar it first adds the row
        ''' TextoSinAsignar of value 0; with seleccionar the first row is left selected, otherwise
        ''' none.
        ''' </summary>
        Public Function CargaCombo(ByVal combo As ComboBox, ByVal procedimiento As String, ByVal miembroMostrar As String, ByVal miembroValor As String, ByVal sinAsignar As Boolean, ByVal seleccionar As Boolean) As DataTable
            Dim myDataTable As DataTable = Datos.Select(procedimiento)
            Dim myDataRow As DataRow
            If sinAsignar Then
                myDataRow = myDataTable.NewRow()
                myDataRow.Item(miembroValor) = 0
                myDataRow.Item(miembroMostrar) = TextoSinAsignar
                myDataTable.Rows.InsertAt(myDataRow, 0)
            End If
            combo.DisplayMember = miembroMostrar
            combo.ValueMember = miembroValor
            combo.DataSource = myDataTable
            If seleccionar AndAlso myDataTable.Rows.Count > 0 Then
                combo.SelectedIndex = 0
            Else
                combo.SelectedIndex = -1
            End If
            Return myDataTable
        End Function

        ''' <summary>
        ''' Binds the table to the grid. With formatear, the table's columns are taken from the grid's
        ''' (FormateaDataTable). Combo columns show the text of their value's item.
        ''' </summary>
        Public Sub CargaGrid(ByVal tabla As DataTable, ByVal grid As DataGridView, Optional ByVal formatear As Boolean = True, Optional ByVal metodo As MetodoFormato = MetodoFormato.DesdeColumna)
            If formatear Then FormateaDataTable(tabla, grid)
            RemoveHandler grid.CellFormatting, AddressOf FormateaCeldaCombo
            AddHandler grid.CellFormatting, AddressOf FormateaCeldaCombo
            grid.DataSource = tabla
        End Sub

        Private Sub FormateaCeldaCombo(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            Dim myColumna As DataGridViewComboBoxColumn = TryCast(CType(sender, DataGridView).Columns(e.ColumnIndex), DataGridViewComboBoxColumn)
            If myColumna Is Nothing OrElse Not TypeOf myColumna.DataSource Is DataTable OrElse e.Value Is Nothing Then Exit Sub
            For Each myDataRow As DataRow In CType(myColumna.DataSource, DataTable).Rows
                If myDataRow.Item(myColumna.ValueMember).Equals(e.Value) Then
                    e.Value = myDataRow.Item(myColumna.DisplayMember)
                    e.FormattingApplied = True
                    Exit Sub
                End If
            Next
        End Sub

#Region "Filtros"

        ''' <summary>
        ''' A ticked box shows and enables its filter's control; unticked, it hides it and, if it is a
        ''' text box, clears it. Lists and combos keep their selection.
        ''' </summary>
        Public Sub CargaFiltro(ByVal chk As CheckBox, ByVal ctrl As Control)
            ctrl.Visible = chk.Checked
            ctrl.Enabled = chk.Checked
            If chk.Checked Then
                ctrl.Focus()
            ElseIf TypeOf ctrl Is TextBoxBase Then
                ctrl.Text = ""
            End If
        End Sub

        ''' <summary>
        ''' Like the previous one; the combo is loaded from the procedure the first time it is ticked.
        ''' </summary>
        Public Sub CargaFiltro(ByVal chk As CheckBox, ByVal combo As ComboBox, ByVal procedimiento As String, ByVal miembroMostrar As String, ByVal miembroValor As String, ByVal sinAsignar As Boolean)
            If chk.Checked AndAlso combo.DataSource Is Nothing Then
                CargaCombo(combo, procedimiento, miembroMostrar, miembroValor, sinAsignar, True)
            End If
            CargaFiltro(chk, combo)
        End Sub

        Public Sub CargaFiltro(ByVal chk As CheckBox, ByVal desde As DateTimePicker, ByVal hasta As DateTimePicker, ByVal etiqueta As Label)
            CargaFiltro(chk, desde)
            CargaFiltro(chk, hasta)
            etiqueta.Visible = chk.Checked
        End Sub

        ''' <summary>
        ''' Like the first one; the list is filled by the delegate the first time it is ticked.
        ''' </summary>
        Public Sub CargaFiltro(ByVal chk As CheckBox, ByVal lista As ListBox, ByVal carga As CargaLista)
            If chk.Checked AndAlso lista.Items.Count = 0 Then carga(lista)
            CargaFiltro(chk, lista)
        End Sub

        Public Sub VisibilidadFiltros(ByVal grupo As GroupBox, ByVal grid As DataGridView, ByVal boton As Button)
            AlternaPanel(grupo, grid, boton)
        End Sub

        Public Sub AlternarFiltros(ByVal tab As TabControl, ByVal grid As DataGridView, ByVal boton As Button)
            AlternaPanel(tab, grid, boton)
        End Sub

        ''' <summary>
        ''' Shows or hides the filter panel above the grid; the grid moves up or down to take its
        ''' place, and the button (if any) follows the panel.
        ''' </summary>
        Private Sub AlternaPanel(ByVal panel As Control, ByVal grid As DataGridView, ByVal boton As Button)
            Dim iArriba As Integer
            panel.Visible = Not panel.Visible
            If panel.Visible Then
                iArriba = panel.Bottom + panel.Margin.Bottom + grid.Margin.Top
            Else
                iArriba = panel.Top
            End If
            grid.SetBounds(grid.Left, iArriba, grid.Width, grid.Bottom - iArriba)
            If boton IsNot Nothing Then boton.Visible = panel.Visible
        End Sub

        ''' <summary>
        ''' Shows or hides the legend below the grid, which stretches or shrinks by the space it takes.
        ''' </summary>
        Public Sub VisibilidadLeyenda(ByVal grupo As GroupBox, ByVal grid As DataGridView)
            grupo.Visible = Not grupo.Visible
            If grupo.Visible Then
                grid.Height -= grupo.Height
            Else
                grid.Height += grupo.Height
            End If
        End Sub

        ''' <summary>
        ''' When a filter changes, the grid's rows no longer match the ticked filters: they are shown
        ''' in grey until the next search (ThreadConsulta gives them their colour back).
        ''' </summary>
        Public Sub CompruebaCoherencia(ByVal ctrl As Control, ByVal grid As DataGridView)
            If grid.Rows.Count > 0 Then grid.DefaultCellStyle.ForeColor = SystemColors.GrayText
        End Sub

        Public Sub InicializaCadenaFiltro(ByRef filtro As String)
            filtro = ""
        End Sub

        Public Sub CreaCadenaFiltro(ByRef filtro As String, ByVal texto As String)
            If filtro <> "" Then filtro &= sSeparadorFiltro
            filtro &= texto
        End Sub

        ''' <summary>
        ''' Adds "Box text = value"; a text value goes in quotes.
        ''' </summary>
        Public Sub CreaCadenaFiltro(ByRef filtro As String, ByVal chk As CheckBox, ByVal ctrl As Control, Optional ByVal tipo As CadenaArgs = CadenaArgs.Texto)
            If tipo = CadenaArgs.Texto Then
                CreaCadenaFiltro(filtro, chk.Text & " = """ & ctrl.Text & """")
            Else
                CreaCadenaFiltro(filtro, chk.Text & " = " & ctrl.Text)
            End If
        End Sub

        Public Sub CreaCadenaFiltro(ByRef filtro As String, ByVal chk As CheckBox, ByVal desde As DateTimePicker, ByVal hasta As DateTimePicker)
            CreaCadenaFiltro(filtro, chk.Text & " entre " & desde.Value.ToShortDateString() & " e " & hasta.Value.ToShortDateString())
        End Sub

        Public Sub FinalizaCadenaFiltro(ByRef filtro As String)
            If filtro = "" Then
                filtro = "Sen filtro"
            Else
                filtro = "Filtro: " & filtro
            End If
        End Sub

        ''' <summary>
        ''' The values of the list's selected items, separated by the separator (for example
        ''' "3 7 12").
        ''' </summary>
        Public Function CreaListaEnteros(ByVal lista As ListBox, ByVal separador As String) As String
            Dim myValores As New List(Of String)
            For Each myInfoRegistro As InfoRegistro In CogeRegistrosSeleccionados(lista)
                myValores.Add(CStr(myInfoRegistro.Id))
            Next
            Return String.Join(separador, myValores.ToArray())
        End Function

#End Region

#Region "Rexistros"

        ''' <summary>
        ''' The data row of the grid's current row, or Nothing if there is none.
        ''' </summary>
        Public Function CogeRegistroActual(ByVal grid As DataGridView) As DataRow
            If grid.CurrentRow Is Nothing Then Return Nothing
            Return FilaDeDatos(grid.CurrentRow)
        End Function

        Private Function FilaDeDatos(ByVal fila As DataGridViewRow) As DataRow
            Dim myDataRowView As DataRowView = TryCast(fila.DataBoundItem, DataRowView)
            If myDataRowView Is Nothing Then Return Nothing
            Return myDataRowView.Row
        End Function

        ''' <summary>
        ''' Marks the grid's current row as deleted; it stays in the table until it is saved.
        ''' </summary>
        Public Sub EliminarRegistro(ByVal grid As DataGridView)
            Dim myDataRow As DataRow = CogeRegistroActual(grid)
            If myDataRow IsNot Nothing Then myDataRow.Delete()
        End Sub

        ''' <summary>
        ''' Id (value) and name (text) of each selected item of the list.
        ''' </summary>
        Public Function CogeRegistrosSeleccionados(ByVal lista As ListBox) As ArrayList
            Dim myLista As New ArrayList
            Dim myInfoRegistro As InfoRegistro
            For Each myItem As Object In lista.SelectedItems
                myInfoRegistro = New InfoRegistro
                If TypeOf myItem Is DataRowView Then
                    myInfoRegistro.Id = CInt(CType(myItem, DataRowView).Item(lista.ValueMember))
                Else
                    myInfoRegistro.Id = CInt(myItem)
                End If
                myInfoRegistro.Nombre = lista.GetItemText(myItem)
                myLista.Add(myInfoRegistro)
            Next
            Return myLista
        End Function

        ''' <summary>
        ''' The data rows of the grid's selected rows or cells, in order, or Nothing if there are
        ''' none.
        ''' </summary>
        Public Function CogeListaRegistrosSeleccionados(ByVal grid As DataGridView) As List(Of DataRow)
            Dim myFilas As New List(Of Integer)
            Dim myLista As New List(Of DataRow)
            Dim myDataRow As DataRow
            For Each myFila As DataGridViewRow In grid.SelectedRows
                myFilas.Add(myFila.Index)
            Next
            For Each myCelda As DataGridViewCell In grid.SelectedCells
                If Not myFilas.Contains(myCelda.RowIndex) Then myFilas.Add(myCelda.RowIndex)
            Next
            myFilas.Sort()
            For Each i As Integer In myFilas
                myDataRow = FilaDeDatos(grid.Rows(i))
                If myDataRow IsNot Nothing Then myLista.Add(myDataRow)
            Next
            If myLista.Count = 0 Then Return Nothing
            Return myLista
        End Function

        ''' <summary>
        ''' Puts a database value into a control; a null leaves the control empty.
        ''' </summary>
        Public Sub PonerValor(ByVal valor As Object, ByVal ctrl As Control)
            Dim bNulo As Boolean = valor Is Nothing OrElse IsDBNull(valor)
            If TypeOf ctrl Is PictureBox Then
                If bNulo Then
                    CType(ctrl, PictureBox).Image = Nothing
                Else
                    CType(ctrl, PictureBox).Image = Image.FromStream(New IO.MemoryStream(CType(valor, Byte())))
                End If
            ElseIf TypeOf ctrl Is ComboBox Then
                If bNulo Then
                    CType(ctrl, ComboBox).SelectedIndex = -1
                ElseIf TypeOf valor Is Boolean Then
                    CType(ctrl, ComboBox).SelectedValue = If(CBool(valor), 1, 0)
                Else
                    CType(ctrl, ComboBox).SelectedValue = valor
                End If
            ElseIf TypeOf ctrl Is NumericUpDown Then
                With CType(ctrl, NumericUpDown)
                    If bNulo Then .Value = .Minimum Else .Value = CDec(valor)
                End With
            ElseIf bNulo Then
                ctrl.Text = ""
            Else
                ctrl.Text = CStr(valor)
            End If
        End Sub

#End Region

        ''' <summary>
        ''' Prepares a search form: the images (CargaIconos, and that of each toolbar button, named
        ''' by its Text) and, for every user other than control, the operations saved in the
        ''' security editor: if there are any for the form, the toolbars, buttons and tabs not among
        ''' them are hidden and the read-only ones are disabled.
        ''' </summary>
        Public Sub InicializaFormulario(ByVal formulario As Form)
            Dim myParametros As New Datos.GestorParametros
            Dim myOperaciones As New Dictionary(Of String, Boolean)
            Dim myBarras As List(Of ToolStrip) = CogeBarras(formulario)

            CargaIconos(formulario)
            For Each myToolStrip As ToolStrip In myBarras
                For Each myItem As ToolStripItem In myToolStrip.Items
                    If TypeOf myItem Is ToolStripButton AndAlso myItem.DisplayStyle = ToolStripItemDisplayStyle.Image Then
                        myItem.Image = CType(GLOBAL_ResourceManager.GetObject(myItem.Text), Image)
                    End If
                Next
            Next

            If GLOBAL_UsuarioNombre = "control" Or GLOBAL_UsuarioNombre = "CONTROL" Then Exit Sub

            myParametros.Add("@IdAplicacion", GLOBAL_IdAplicacion)
            myParametros.Add("@Formulario", formulario.Name)
            For Each myDataRow As DataRow In Datos.Select("SeguridadUnificada_Operacion_Select_PorFormulario", myParametros).Rows
                myOperaciones(CStr(myDataRow.Item("Control"))) = CBool(myDataRow.Item("SoloLectura"))
            Next
            If myOperaciones.Count = 0 Then Exit Sub

            For Each myToolStrip As ToolStrip In myBarras
                AplicaOperacion(myToolStrip.Name, myToolStrip, myOperaciones)
                For Each myItem As ToolStripItem In myToolStrip.Items
                    If TypeOf myItem Is ToolStripButton Then AplicaOperacion(myItem.Name, myItem, myOperaciones)
                Next
            Next
            For Each myControl As Control In formulario.Controls
                If TypeOf myControl Is ToolStripContainer Then
                    For Each myTab As Control In CType(myControl, ToolStripContainer).ContentPanel.Controls
                        If TypeOf myTab Is TabControl Then AplicaOperacion(CType(myTab, TabControl), myOperaciones)
                    Next
                End If
            Next
        End Sub

        ''' <summary>
        ''' Like the one for toolbars, but a tab page cannot be hidden: it is removed.
        ''' </summary>
        Private Sub AplicaOperacion(ByVal tab As TabControl, ByVal operaciones As Dictionary(Of String, Boolean))
            Dim mySeleccionada As TabPage = tab.SelectedTab
            For Each myTabPage As TabPage In New ArrayList(tab.TabPages)
                If operaciones.ContainsKey(myTabPage.Name) Then
                    AplicaOperacion(myTabPage.Name, myTabPage, operaciones)
                Else
                    tab.TabPages.Remove(myTabPage)
                End If
            Next
            ' Mono leaves hidden the page that takes the place of a removed selected one.
            If tab.TabCount > 0 AndAlso Not tab.TabPages.Contains(mySeleccionada) Then
                tab.SelectedIndex = -1
                tab.SelectedIndex = 0
            End If
        End Sub

        Private Sub AplicaOperacion(ByVal nombre As String, ByVal elemento As Object, ByVal operaciones As Dictionary(Of String, Boolean))
            If Not operaciones.ContainsKey(nombre) Then
                elemento.Visible = False
            ElseIf operaciones(nombre) Then
                elemento.Enabled = False
            End If
        End Sub

        ''' <summary>
        ''' The toolbars in the top panel of the form's ToolStripContainers.
        ''' </summary>
        Friend Function CogeBarras(ByVal formulario As Form) As List(Of ToolStrip)
            Dim myBarras As New List(Of ToolStrip)
            For Each myControl As Control In formulario.Controls
                If TypeOf myControl Is ToolStripContainer Then
                    For Each myBarra As Control In CType(myControl, ToolStripContainer).TopToolStripPanel.Controls
                        If TypeOf myBarra Is ToolStrip Then myBarras.Add(CType(myBarra, ToolStrip))
                    Next
                End If
            Next
            Return myBarras
        End Function

        Private Function CogeGrid(ByVal ctrl As Control) As DataGridView
            Dim myGrid As DataGridView
            For Each myControl As Control In ctrl.Controls
                If TypeOf myControl Is DataGridView Then Return CType(myControl, DataGridView)
                myGrid = CogeGrid(myControl)
                If myGrid IsNot Nothing Then Return myGrid
            Next
            Return Nothing
        End Function

        Private Function CogeTabla(ByVal grid As DataGridView) As DataTable
            If TypeOf grid.DataSource Is DataView Then Return CType(grid.DataSource, DataView).Table
            Return TryCast(grid.DataSource, DataTable)
        End Function

        ''' <summary>
        ''' Gives the table's columns the exact DataPropertyName of the grid columns that show them,
        ''' and lets the grid show only its own columns, so the tables of different searches end up
        ''' alike and bind to the grid.
        ''' </summary>
        Public Sub FormateaDataTable(ByVal tabla As DataTable, ByVal grid As DataGridView)
            For Each myColumna As DataGridViewColumn In grid.Columns
                If myColumna.DataPropertyName <> "" AndAlso tabla.Columns.Contains(myColumna.DataPropertyName) Then
                    tabla.Columns(myColumna.DataPropertyName).ColumnName = myColumna.DataPropertyName
                End If
            Next
            If grid.Columns.Count > 0 Then grid.AutoGenerateColumns = False
        End Sub

#End Region

    End Module

End Namespace
