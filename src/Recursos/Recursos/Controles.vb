Imports System.ComponentModel
Imports System.Globalization
Imports Recursos.Comun

Namespace Recursos

    ''' <summary>
    ''' Text box that changes to ColorFoco while it has the focus and validates what is typed by
    ''' TipoDatosValidacion: integers, or decimals and currency with Decimales decimal places, never
    ''' below ValorMinimo; left empty, it becomes zero if ForzarCero. Bloqueado stops anything being
    ''' typed in it.
    ''' </summary>
    Public Class TextBoxI
        Inherits TextBox

        ''' <summary>
        ''' andfTexto turns all filtering off; Moneda is handled exactly as andfDecimales, because
        ''' every check in this class only tells andfTexto and andfEnteros apart from the rest.
        ''' </summary>
        Public Enum TipoDatos
            andfTexto
            andfEnteros
            andfDecimales
            Moneda
        End Enum

        ''' <summary>
        ''' The background the box had before it got the focus; OnEnter stores it and OnLeave puts
        ''' it back.
        ''' </summary>
        Private myColorFondo As Color
        Private myBloqueado As Boolean

        Public Property ColorFoco As Color
        Public Property TipoDatosValidacion As TipoDatos
        Public Property Decimales As Integer
        Public Property ForzarCero As Boolean
        ''' <summary>
        ''' Lower bound applied on validation; an empty box only takes it when ForzarCero is set,
        ''' and then never below 0, so ValorMinimo -3 gives "0" and ValorMinimo 5 gives "5".
        ''' </summary>
        Public Property ValorMinimo As Integer

        ''' <summary>
        ''' Setting ReadOnly directly does not change this flag, but ReadOnly is what OnEnter and
        ''' OnValidating read, so a read-only box gets no focus colour and no validation either way.
        ''' </summary>
        Public Property Bloqueado As Boolean
            Get
                Return myBloqueado
            End Get
            Set(ByVal value As Boolean)
                myBloqueado = value
                Me.ReadOnly = value
                TabStop = Not value
            End Set
        End Property

        ''' <summary>
        ''' The colour is saved before it is changed; in the other order OnLeave would restore
        ''' ColorFoco instead of the original.
        ''' </summary>
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            myColorFondo = BackColor
            If Not ColorFoco.IsEmpty AndAlso Not Me.ReadOnly Then BackColor = ColorFoco
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = myColorFondo
            MyBase.OnLeave(e)
        End Sub

        ''' <summary>
        ''' Only printable non-digit keys are filtered: control characters such as Backspace pass,
        ''' and pasted text is checked only in OnValidating; a minus sign is refused. With Decimales
        ''' 2 in a culture whose separator is ",", typing "." writes "," over the selection, and a
        ''' second separator is refused unless the selection covers the existing one.
        ''' </summary>
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            Dim sSeparador As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            If TipoDatosValidacion <> TipoDatos.andfTexto AndAlso Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
                If TipoDatosValidacion <> TipoDatos.andfEnteros AndAlso Decimales > 0 AndAlso (e.KeyChar = "."c OrElse e.KeyChar = ","c) _
                    AndAlso Not Text.Remove(SelectionStart, SelectionLength).Contains(sSeparador) Then
                    ' Either of the two separators is written as the culture's separator.
                    SelectedText = sSeparador
                End If
                ' The typed character itself is always dropped; an allowed separator has already
                ' been written through SelectedText.
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        ''' <summary>
        ''' Parsing and formatting both use the current culture. With Decimales 2 and ValorMinimo 5
        ''' in a "," culture, "3,456" becomes "5,00", "12" becomes "12,00", and unparsable text
        ''' cancels, which keeps the focus in the box.
        ''' </summary>
        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            Dim dValor As Decimal
            If TipoDatosValidacion <> TipoDatos.andfTexto AndAlso Not Me.ReadOnly Then
                If Text.Trim = "" Then
                    If ForzarCero Then Text = Formatea(Math.Max(0, ValorMinimo))
                ElseIf Decimal.TryParse(Text, dValor) Then
                    Text = Formatea(Math.Max(dValor, ValorMinimo))
                Else
                    e.Cancel = True
                End If
            End If
            MyBase.OnValidating(e)
        End Sub

        ''' <summary>
        ''' Integers go through Math.Round, which rounds halves to even, so 2.5 gives "2" and 3.5
        ''' gives "4". Other types use the fixed-point format with Decimales places, so 3.456 with
        ''' Decimales 2 gives "3.46" with the culture's separator.
        ''' </summary>
        Private Function Formatea(ByVal valor As Decimal) As String
            If TipoDatosValidacion = TipoDatos.andfEnteros Then Return Math.Round(valor).ToString("0")
            Return valor.ToString("F" & Decimales)
        End Function
    End Class

    ''' <summary>
    ''' Combo that changes to ColorFoco while it has the focus and fills itself: with the rows of
    ''' CustomTable (UsarCustomTable), with Non/Si of values 0/1 (CargarConSiNo) or, when created,
    ''' with the procedure ProcSelect, showing MiembroMostrar and valued by MiembroValor
    ''' (AutoCargarDatos). UsarComboEscribe completes what is typed from the list's items.
    ''' </summary>
    Public Class ComboBoxI
        Inherits ComboBox

        ''' <summary>
        ''' A row of CustomTable; its property names are the defaults UsarCustomTable gives
        ''' DisplayMember and ValueMember.
        ''' </summary>
        Public Class CustomTableRow
            Public Property Nombre As String
            Public Property Valor As Integer
        End Class

        ''' <summary>
        ''' UsarCustomTable binds this list as DataSource. The attribute on CustomTable makes the
        ''' designer write the rows added to it rather than replace the list. A plain List raises no
        ''' change events, so rows added after binding appear only when DataSource is set again.
        ''' </summary>
        Private myCustomTable As New List(Of CustomTableRow)
        Private myColorFondo As Color
        Private myUsarCustomTable As Boolean
        Private myCargarConSiNo As Boolean
        Private myUsarComboEscribe As Boolean

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property CustomTable As List(Of CustomTableRow)
            Get
                Return myCustomTable
            End Get
        End Property

        Public Property ColorFoco As Color
        Public Property MiembroMostrar As String
        Public Property MiembroValor As String
        Public Property ProcSelect As String
        Public Property AutoCargarDatos As Boolean

        ''' <summary>
        ''' Only True acts: it keeps any DisplayMember and ValueMember already set and binds the
        ''' list. False leaves the current binding in place.
        ''' </summary>
        Public Property UsarCustomTable As Boolean
            Get
                Return myUsarCustomTable
            End Get
            Set(ByVal value As Boolean)
                myUsarCustomTable = value
                If value Then
                    If String.IsNullOrEmpty(DisplayMember) Then DisplayMember = "Nombre"
                    If String.IsNullOrEmpty(ValueMember) Then ValueMember = "Valor"
                    DataSource = myCustomTable
                End If
            End Set
        End Property

        ''' <summary>
        ''' Binds a new two-row table (0 "Non", 1 "Si") and always overwrites DisplayMember and
        ''' ValueMember with its column names. False leaves the binding as it is; when both this and
        ''' UsarCustomTable are True, whichever setter runs last decides the DataSource.
        ''' </summary>
        Public Property CargarConSiNo As Boolean
            Get
                Return myCargarConSiNo
            End Get
            Set(ByVal value As Boolean)
                Dim mySiNo As Datos.DataTableManual
                myCargarConSiNo = value
                If value Then
                    mySiNo = New Datos.DataTableManual("Valor", "Nombre")
                    mySiNo.Inserta(0, "Non")
                    mySiNo.Inserta(1, "Si")
                    DisplayMember = mySiNo.NombreColumnaMostrar
                    ValueMember = mySiNo.NombreColumnaValor
                    DataSource = mySiNo.DataTable
                End If
            End Set
        End Property

        Public Property UsarComboEscribe As Boolean
            Get
                Return myUsarComboEscribe
            End Get
            Set(ByVal value As Boolean)
                myUsarComboEscribe = value
                If value Then
                    AutoCompleteSource = AutoCompleteSource.ListItems
                    AutoCompleteMode = AutoCompleteMode.SuggestAppend
                Else
                    AutoCompleteMode = AutoCompleteMode.None
                End If
            End Set
        End Property

        ''' <summary>
        ''' Loads at run time only, and only when nothing is bound yet. A list bound earlier by
        ''' UsarCustomTable or CargarConSiNo is kept, and ProcSelect is not run.
        ''' </summary>
        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            If AutoCargarDatos AndAlso Not DesignMode AndAlso DataSource Is Nothing AndAlso Not String.IsNullOrEmpty(ProcSelect) Then
                ControlUX.CargaCombo(Me, ProcSelect, MiembroMostrar, MiembroValor, False, False)
            End If
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            myColorFondo = BackColor
            If Not ColorFoco.IsEmpty Then BackColor = ColorFoco
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = myColorFondo
            MyBase.OnLeave(e)
        End Sub
    End Class

    ''' <summary>
    ''' A numeric box that shows ColorFoco as its background while it has the focus and restores the
    ''' previous colour on leaving.
    ''' </summary>
    Public Class NumericUpDownI
        Inherits NumericUpDown

        Private myColorFondo As Color

        Public Property ColorFoco As Color

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            myColorFondo = BackColor
            If Not ColorFoco.IsEmpty Then BackColor = ColorFoco
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            BackColor = myColorFondo
            MyBase.OnLeave(e)
        End Sub
    End Class

    ''' <summary>
    ''' The context menu of a grid: column settings saved per user.
    ''' When it opens it adds to the designer's options, with IntegrarMenuAcciones, the buttons of the
    ''' form's toolbars that carry their action's EventHandler in the Tag; then the list of columns
    ''' to show or hide them and saving that configuration for the user. The saved configuration is
    ''' applied when the grid is created.
    ''' </summary>
    Public Class MenuGrid
        Inherits ContextMenuStrip

        Private myGrid As DataGridView
        ''' <summary>
        ''' The options this menu adds, rebuilt every time it opens.
        ''' </summary>
        Private myOpciones As New List(Of ToolStripItem)

        ''' <summary>
        ''' The constructor the designer uses; it adds the menu to the form's components, so the
        ''' menu is disposed with them.
        ''' </summary>
        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property IntegrarMenuAcciones As Boolean

        ''' <summary>
        ''' The HandleCreated handler moves from the old grid to the new one, so only the current
        ''' grid loads a configuration. A grid whose handle already exists when it is assigned gets
        ''' nothing until its handle is created again.
        ''' </summary>
        Public Property Grid As DataGridView
            Get
                Return myGrid
            End Get
            Set(ByVal value As DataGridView)
                If myGrid IsNot Nothing Then RemoveHandler myGrid.HandleCreated, AddressOf Grid_HandleCreated
                myGrid = value
                If myGrid IsNot Nothing Then AddHandler myGrid.HandleCreated, AddressOf Grid_HandleCreated
            End Set
        End Property

        ''' <summary>
        ''' The handler removes itself before any exit, so a configuration is applied at most once
        ''' per assignment, even if the handle is recreated. An empty select procedure name turns
        ''' loading off. Only the first row's Configuracion is read, and errors are logged, not
        ''' raised.
        ''' </summary>
        Private Sub Grid_HandleCreated(ByVal sender As Object, ByVal e As EventArgs)
            Dim myDataTable As DataTable
            RemoveHandler myGrid.HandleCreated, AddressOf Grid_HandleCreated
            If String.IsNullOrEmpty(GLOBAL_NombreProcMenuGridSelect) Then Exit Sub
            Try
                myDataTable = Datos.Select(GLOBAL_NombreProcMenuGridSelect, CreaParametros())
                If myDataTable.Rows.Count > 0 Then AplicaConfiguracion(CStr(myDataTable.Rows(0).Item("Configuracion")))
            Catch ex As Exception
                ControlErrores.Log(ex, myGrid.FindForm())
            End Try
        End Sub

        ''' <summary>
        ''' A configuration is identified by user, form name and grid name. The grid must be on a
        ''' form, and both names must be the same when saving and when loading.
        ''' </summary>
        Private Function CreaParametros() As Datos.GestorParametros
            Dim myParametros As New Datos.GestorParametros
            myParametros.Add("@IdUsuario", GLOBAL_IdUsuario)
            myParametros.Add("@Formulario", myGrid.FindForm().Name)
            myParametros.Add("@Grid", myGrid.Name)
            Return myParametros
        End Function

        ''' <summary>
        ''' "Column:Visible:Order:Width" of each column, separated by ";".
        ''' </summary>
        Private Function CogeConfiguracion() As String
            ' Example: "Nombre:1:0:120;Importe:0:2:80" hides Importe and puts it third. A column
            ' name containing ":" or ";" splits into the wrong fields, so AplicaConfiguracion
            ' skips it.
            Dim myPartes As New List(Of String)
            For Each myColumna As DataGridViewColumn In myGrid.Columns
                myPartes.Add(myColumna.Name & ":" & If(myColumna.Visible, 1, 0) & ":" & myColumna.DisplayIndex & ":" & myColumna.Width)
            Next
            Return String.Join(";", myPartes.ToArray())
        End Function

        ''' <summary>
        ''' Only parts with four fields whose column still exists are kept. Saved columns that were
        ''' since removed are ignored, and new columns keep their design settings. A non-numeric
        ''' order or width makes CInt throw, and Grid_HandleCreated catches it.
        ''' </summary>
        Private Sub AplicaConfiguracion(ByVal configuracion As String)
            Dim myPartes As New List(Of String())
            For Each sParte As String In configuracion.Split(";"c)
                Dim myCampos As String() = sParte.Split(":"c)
                If myCampos.Length = 4 AndAlso myGrid.Columns.Contains(myCampos(0)) Then myPartes.Add(myCampos)
            Next
            ' The orders are set from lowest to highest so that each one ends up in its place.
            myPartes.Sort(Function(a, b) CInt(a(2)).CompareTo(CInt(b(2))))
            ' B:2, A:0 and C:1 are applied as A, C, B, so no later move displaces an earlier one.
            ' Math.Min keeps a saved order within the current column count, because a DisplayIndex
            ' outside it throws.
            For Each myCampos As String() In myPartes
                With myGrid.Columns(myCampos(0))
                    .Visible = myCampos(1) = "1"
                    .DisplayIndex = Math.Min(CInt(myCampos(2)), myGrid.Columns.Count - 1)
                    .Width = CInt(myCampos(3))
                End With
            Next
        End Sub

        ''' <summary>
        ''' Options from the previous opening are removed first so they do not pile up. The
        ''' designer's own items are never in myOpciones, so they stay; with no grid, only they
        ''' show.
        ''' </summary>
        Protected Overrides Sub OnOpening(ByVal e As CancelEventArgs)
            Dim myColumnas As ToolStripMenuItem
            Dim myFormulario As Form

            For Each myOpcion As ToolStripItem In myOpciones
                Items.Remove(myOpcion)
            Next
            myOpciones.Clear()
            If myGrid Is Nothing Then
                MyBase.OnOpening(e)
                Exit Sub
            End If

            If Items.Count > 0 Then myOpciones.Add(New ToolStripSeparator)
            myFormulario = myGrid.FindForm()
            If IntegrarMenuAcciones AndAlso myFormulario IsNot Nothing Then
                For Each myBarra As ToolStrip In ControlUX.CogeBarras(myFormulario)
                    For Each myItem As ToolStripItem In myBarra.Items
                        ' A button qualifies only if its Tag holds an EventHandler and both it and
                        ' its bar are shown and enabled. Its ToolTipText becomes the menu text,
                        ' and a click calls that handler with the button as sender.
                        If TypeOf myItem.Tag Is EventHandler AndAlso myItem.Available AndAlso myItem.Enabled AndAlso myBarra.Visible AndAlso myBarra.Enabled Then
                            Dim myBoton As ToolStripItem = myItem
                            myOpciones.Add(New ToolStripMenuItem(myItem.ToolTipText, myItem.Image, Sub() CType(myBoton.Tag, EventHandler).Invoke(myBoton, EventArgs.Empty)))
                        End If
                    Next
                Next
                ' Closes the toolbar block with a separator unless the list already ends in one,
                ' for example when no button qualified and only the leading separator was added.
                If myOpciones.Count > 0 AndAlso Not TypeOf myOpciones(myOpciones.Count - 1) Is ToolStripSeparator Then myOpciones.Add(New ToolStripSeparator)
            End If

            myColumnas = New ToolStripMenuItem("Columnas")
            For Each myColumna As DataGridViewColumn In myGrid.Columns
                Dim myColumnaMenu As DataGridViewColumn = myColumna
                ' Each option toggles its own column, hence the copy in myColumnaMenu. The tick
                ' shows visibility at the moment of opening, and it stays right because the list
                ' is rebuilt on every opening.
                Dim myOpcionColumna As New ToolStripMenuItem(myColumna.HeaderText, Nothing, Sub() myColumnaMenu.Visible = Not myColumnaMenu.Visible)
                myOpcionColumna.Checked = myColumna.Visible
                myColumnas.DropDownItems.Add(myOpcionColumna)
            Next
            myOpciones.Add(myColumnas)
            myOpciones.Add(New ToolStripMenuItem("Gardar configuración das columnas", Nothing, AddressOf GardaConfiguracion))
            Items.AddRange(myOpciones.ToArray())

            ' A ContextMenuStrip that had no items when it began opening comes here with Cancel
            ' set; clearing it lets a menu made only of these options open.
            e.Cancel = False
            MyBase.OnOpening(e)
        End Sub

        ''' <summary>
        ''' Saves under the same key CreaParametros gives to loading, adding the string from
        ''' CogeConfiguracion; failures are logged, not raised.
        ''' </summary>
        Private Sub GardaConfiguracion(ByVal sender As Object, ByVal e As EventArgs)
            Dim myParametros As Datos.GestorParametros
            Try
                myParametros = CreaParametros()
                myParametros.Add("@Configuracion", CogeConfiguracion())
                Datos.Execute(GLOBAL_NombreProcMenuGridInsert, myParametros)
            Catch ex As Exception
                ControlErrores.Log(ex, myGrid.FindForm())
            End Try
        End Sub
    End Class

End Namespace
