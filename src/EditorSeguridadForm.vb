' Lets the user choose which menu entries, and which toolbars, toolbar buttons and tabs of each
' form, are stored as security records for the current application. On load, reflection over the
' entry assembly and the global menu strip feed a SeguridadManager, which supplies the
' ElementoMenu list behind the left tree. Each node is checked when the rows from
' SeguridadUnificada_Formulario_Select contain it. Selecting a checked form node opens that form,
' lists its toolbars, buttons and tabs in the operations tree, and checks the ones already stored.
' Checking, unchecking or pressing the add buttons runs stored procedures that insert or delete
' rows. The shared flag bMarcandoNodos stops programmatic Checked changes from running the
' AfterCheck handlers again.
Imports System.Reflection
Imports Recursos.Comun.Seguridad
Imports Recursos.Comun
Imports Recursos.Comun.ControlUX
Imports Recursos
Imports System.Data.SqlClient

Public Class EditorSeguridadForm

#Region " Variables "

    ''' <summary>
    ''' Built in Load from myArrayList, the global menu strip and the method array. The tree
    ''' builders read myArrayList only after CogeElementosMenu has run on it.
    ''' </summary>
    Private mySeguridadManager As SeguridadManager
    ''' <summary>
    ''' Rows from SeguridadUnificada_Formulario_Select for this application, read once at load.
    ''' Their "Menu" column decides which menu nodes start checked. Later inserts and deletes do not
    ''' refresh it.
    ''' </summary>
    Private myDataTable As New DataTable
    ''' <summary>
    ''' Operations stored for the currently selected form. ConsultaOperaciones clears and refills it
    ''' on every selection, and its "Control" column is matched against operation node names.
    ''' </summary>
    Private myDataTableOperaciones As New DataTable
    Private mySqlDataAdapter As New SqlDataAdapter
    ''' <summary>
    ''' The assembly, type array and method array are computed once in Load and passed to the
    ''' manager.
    ''' </summary>
    Private myAssembly As Assembly
    Private myTypeArray() As Type
    Private myMethodInfoArray() As MethodInfo
    ''' <summary>
    ''' ElementoMenu objects shared by the manager and the tree builders. Each tree node's Tag
    ''' points to one of them.
    ''' </summary>
    Private myArrayList As New ArrayList
    ''' <summary>
    ''' One image list serves both trees, so the keys added in Load are the ImageKey values used by
    ''' every node.
    ''' </summary>
    Private myImageList As New ImageList
    ''' <summary>
    ''' Re-entrancy guard. While True, both AfterCheck handlers return at once, so Checked values
    ''' set from code run no stored procedure and show no prompt. Code that sets Checked itself
    ''' wraps the change with True and then False.
    ''' </summary>
    Private bMarcandoNodos As Boolean

#End Region

#Region " Form Events "

    ''' <summary>
    ''' Order matters here. The guard is raised before the checks are set so that loading inserts
    ''' nothing. The manager must exist before CreaNodosRaiz calls AsignaFormularioAMenu.
    ''' myDataTable must be filled before PonEstadoCheckNodosRaiz reads it.
    ''' </summary>
    Private Sub EditorSeguridadForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' poner cursor en modo espera
        Me.Cursor = Cursors.AppStarting
        ' Kept True through the whole load, because PonEstadoCheckNodosRaiz sets Checked on many
        ' nodes.
        bMarcandoNodos = True
        CargaIconos(Me)

        ' poner los datos en el treeview
        myAssembly = CogeEnsambladoEntrada()
        ' The type array of the entry assembly and the main form's name narrow the methods handed
        ' to the manager.
        myTypeArray = CreaArrayTipos(myAssembly)
        myMethodInfoArray = CreaArrayMetodos(myTypeArray, CogeNombreFormularioPrincipal())
        mySeguridadManager = New SeguridadManager(myArrayList, GLOBAL_MenuStrip, myMethodInfoArray)
        mySeguridadManager.CogeElementosMenu()

        'Iconos del UsuarioControl
        myImageList.Images.Add("Formulario", DirectCast(GLOBAL_ResourceManager.GetObject("Formulario"), System.Drawing.Bitmap))
        ' The keys "Formulario", "Menu", "BarraHerramientas", "Boton" and "Tab" must match the
        ' ImageKey strings assigned in the tree code below.
        myImageList.Images.Add("Menu", DirectCast(GLOBAL_ResourceManager.GetObject("Menu"), System.Drawing.Bitmap))
        myImageList.Images.Add("BarraHerramientas", DirectCast(GLOBAL_ResourceManager.GetObject("BarraHerramientas"), System.Drawing.Bitmap))
        myImageList.Images.Add("Boton", DirectCast(GLOBAL_ResourceManager.GetObject("Boton"), System.Drawing.Bitmap))
        myImageList.Images.Add("Tab", DirectCast(GLOBAL_ResourceManager.GetObject("Tab"), System.Drawing.Bitmap))

        ' The legend picture boxes show the same bitmaps as the tree icons, so the user can read
        ' each node's kind.
        uxPictureBoxLeyendaBarraHerramientas.Image = DirectCast(GLOBAL_ResourceManager.GetObject("BarraHerramientas"), System.Drawing.Bitmap)
        uxPictureBoxLeyendaBoton.Image = DirectCast(GLOBAL_ResourceManager.GetObject("Boton"), System.Drawing.Bitmap)
        uxPictureBoxLeyendaFormulario.Image = DirectCast(GLOBAL_ResourceManager.GetObject("Formulario"), System.Drawing.Bitmap)
        uxPictureBoxLeyendaMenu.Image = DirectCast(GLOBAL_ResourceManager.GetObject("Menu"), System.Drawing.Bitmap)
        uxPictureBoxLeyendaTab.Image = DirectCast(GLOBAL_ResourceManager.GetObject("Tab"), System.Drawing.Bitmap)

        uxTreeView.ImageList = myImageList
        uxTreeViewPorOperaciones.ImageList = myImageList

        ' Builds the menu tree from myArrayList before the stored rows are loaded. Check state is
        ' applied only in the next step.
        CreaNodosRaiz()
        ' The application id is passed as a string parameter value to the shared Datos.Select
        ' helper.
        myDataTable = Datos.Select("SeguridadUnificada_Formulario_Select", _
                                      "IdAplicacion", CType(GLOBAL_IdAplicacion, String))

        'poner el estado que corresponda
        PonEstadoCheckNodosRaiz()
        'contraer el treeview entero
        uxTreeView.CollapseAll()

        ' Cleared only after every initial check has been set, so from here on user clicks reach
        ' the AfterCheck handlers.
        bMarcandoNodos = False
        ' poner cursor en modo normal
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds one root node per element whose EsRaiz is True. The node key is Nombre, the text is
    ''' Descripcion and the Tag is the element. Each root's subtree is built recursively.
    ''' AsignaFormularioAMenu runs once, after the whole tree exists.
    ''' </summary>
    Private Sub CreaNodosRaiz()
        Dim myTreeNode As TreeNode

        For Each elemMenu As ElementoMenu In myArrayList
            If elemMenu.EsRaiz Then
                myTreeNode = Me.uxTreeView.Nodes.Add(elemMenu.Nombre, elemMenu.Descripcion)
                myTreeNode.Tag = elemMenu
                CreaNodosHijos(myTreeNode, elemMenu)
            End If
        Next

        mySeguridadManager.AsignaFormularioAMenu()

    End Sub

    ''' <summary>
    ''' For each parent, scans the whole list for elements whose trimmed NombrePadre equals the
    ''' parent's trimmed Nombre, then recurses into each match. Example: a parent named "mnuArchivo"
    ''' collects an element whose NombrePadre is "mnuArchivo ". Each node rescans the full list, so
    ''' the work grows with the square of the list size.
    ''' </summary>
    Private Sub CreaNodosHijos(ByRef myTreeNodePadre As TreeNode, ByRef myElementoMenuPadre As ElementoMenu)
        Dim myTreeNodeHijo As TreeNode

        For Each elemMenu As ElementoMenu In myArrayList
            If elemMenu.NombrePadre.Trim = myElementoMenuPadre.Nombre.Trim Then
                myTreeNodeHijo = myTreeNodePadre.Nodes.Add(elemMenu.Nombre, elemMenu.Descripcion)
                myTreeNodeHijo.Tag = elemMenu

                CreaNodosHijos(myTreeNodeHijo, elemMenu)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Walks the root nodes. Each gets the "Formulario" icon when its element has a form, otherwise
    ''' "Menu". It is checked when any stored row's trimmed "Menu" matches its trimmed Nombre, and
    ''' then its children get the same treatment.
    ''' </summary>
    Private Sub PonEstadoCheckNodosRaiz()
        Dim myDataRow As DataRow
        Dim myElementoMenu As ElementoMenu

        For Each myTreeNode As TreeNode In uxTreeView.Nodes
            myElementoMenu = CType(myTreeNode.Tag, ElementoMenu)

            If myElementoMenu.TieneFormulario = True Then
                myTreeNode.ImageKey = "Formulario"
                myTreeNode.SelectedImageKey = "Formulario"
            Else
                myTreeNode.ImageKey = "Menu"
                myTreeNode.SelectedImageKey = "Menu"
            End If

            ' Linear search with an early exit on the first match. A node is checked only by its
            ' own row; a checked parent does not check its children.
            For Each myDataRow In myDataTable.Rows
                If myElementoMenu.Nombre.Trim = CType(myDataRow("Menu"), String).Trim Then
                    myTreeNode.Checked = True
                    Exit For
                End If
            Next

            PonEstadoCheckNodosHijos(myTreeNode)
        Next

    End Sub

    ''' <summary>
    ''' Same icon and check rules as for roots, applied recursively to every descendant of the given
    ''' node.
    ''' </summary>
    Private Sub PonEstadoCheckNodosHijos(ByRef myTreeNodePadre As TreeNode)
        Dim myDataRow As DataRow
        Dim myElementoMenu As ElementoMenu

        For Each myTreeNode As TreeNode In myTreeNodePadre.Nodes
            myElementoMenu = CType(myTreeNode.Tag, ElementoMenu)

            If myElementoMenu.TieneFormulario = True Then
                myTreeNode.ImageKey = "Formulario"
                myTreeNode.SelectedImageKey = "Formulario"
            Else
                myTreeNode.ImageKey = "Menu"
                myTreeNode.SelectedImageKey = "Menu"
            End If

            For Each myDataRow In myDataTable.Rows
                If myElementoMenu.Nombre.Trim = CType(myDataRow("Menu"), String).Trim Then
                    myTreeNode.Checked = True
                    Exit For
                End If
            Next

            PonEstadoCheckNodosHijos(myTreeNode)
        Next

    End Sub

    ''' <summary>
    ''' Checking a node inserts its record and then the record of every unchecked ancestor, so a
    ''' checked node keeps a checked path to its root. Unchecking asks for confirmation, unchecks
    ''' the direct children in the tree and deletes only this node's record. Declining re-checks the
    ''' node.
    ''' </summary>
    Private Sub uxTreeView_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles uxTreeView.AfterCheck

        If bMarcandoNodos = True Then Exit Sub

        ' Raised before any Checked change below, so the changes to ancestors, children or this
        ' node do not run this handler again.
        bMarcandoNodos = True

        Dim myElementoMenu As ElementoMenu
        Dim myCurrentTreeNode As TreeNode

        myElementoMenu = CType(e.Node.Tag, ElementoMenu)

        'habra que hacer recursividad hacia arriba y abajo
        If e.Node.Checked = True Then
            'actualizar datatable
            InsertaFormulario(myElementoMenu)

            ' Walks up from the clicked node. Example: checking "Abrir" under an unchecked
            ' "Archivo" under a checked root inserts "Abrir", then "Archivo", and leaves the root
            ' as it is.
            myCurrentTreeNode = e.Node
            Do While Not myCurrentTreeNode.Parent Is Nothing
                myCurrentTreeNode = myCurrentTreeNode.Parent
                myElementoMenu = CType(myCurrentTreeNode.Tag, ElementoMenu)

                If myCurrentTreeNode.Checked = False Then
                    InsertaFormulario(myElementoMenu)
                    ' The ancestor is ticked while bMarcandoNodos is True, so it is not inserted a
                    ' second time by a nested AfterCheck.
                    myCurrentTreeNode.Checked = True
                End If
            Loop

        Else
            'preguntar si porque se borrara y eliminar la bbdd y poner las otras a false
            If MsgBox("¿Estás seguro de querer eliminalo?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Eliminación") = MsgBoxResult.Yes Then
                ' Only direct children are unchecked in the tree. This code sends no delete for
                ' them; only the clicked node's Menu goes to EliminaFormulario.
                For Each myCurrentTreeNode In e.Node.Nodes
                    myCurrentTreeNode.Checked = False
                Next

                EliminaFormulario(myElementoMenu)
            Else
                ' Restores the check when the user declines. The guard keeps this from inserting
                ' the record again.
                e.Node.Checked = True
            End If

        End If

        bMarcandoNodos = False

    End Sub

    ''' <summary>
    ''' Rebuilds the operations tree for the newly selected menu node. It does so only when the node
    ''' is checked and has a form. The form instance is scanned for controls, and the stored
    ''' operations are then checked.
    ''' </summary>
    Private Sub uxTreeView_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles uxTreeView.AfterSelect
        uxTreeViewPorOperaciones.Nodes.Clear()

        Dim myElementoMenu As ElementoMenu
        myElementoMenu = CType(e.Node.Tag, ElementoMenu)
        'Instanciar formulario y buscar la barra de herramientas
        'habra que buscar todas las opciones de menu que tengan barras de herramientas, sus botones, los tabs
        If e.Node.Checked And myElementoMenu.TieneFormulario Then

            ' When no instance comes back, the handler stops with the operations tree left empty,
            ' because it was cleared above.
            Dim myForm As Form = PrincipalForm.CogeInstanciaFormulario(myElementoMenu.Formulario)

            If myForm Is Nothing Then
                Exit Sub
            End If

            Dim myControl As Object
            Dim myElemento As Object
            Dim ctrl As Object

            ' Only the form's direct controls are visited. A ToolStripContainer counts only when
            ' it is a direct child. TypeName compares the exact runtime class name, so derived
            ' control classes are not matched.
            For Each myControl In myForm.Controls
                If TypeName(myControl) = "ToolStripContainer" Then
                    Dim tsc As ToolStripContainer = DirectCast(myControl, ToolStripContainer)

                    For Each ctrl In tsc.TopToolStripPanel.Controls
                        If TypeName(ctrl) = "ToolStrip" Then
                            Dim ts As ToolStrip = DirectCast(ctrl, ToolStrip)
                            ' Each toolbar in the top panel becomes a root operation node keyed by
                            ' its Name. Tag 2 marks a toolbar, and this Tag is later sent as
                            ' @Tipo.
                            Dim myTreeNode As TreeNode = Me.uxTreeViewPorOperaciones.Nodes.Add(ts.Name, ts.Text, "BarraHerramientas")

                            myTreeNode.SelectedImageKey = "BarraHerramientas"
                            myTreeNode.Tag = 2

                            For Each myElemento In ts.Items
                                If TypeName(myElemento) = "ToolStripButton" Then
                                    Dim tb As ToolStripButton = DirectCast(myElemento, ToolStripButton)
                                    ' Buttons are child nodes keyed by Name and labelled with the
                                    ' tooltip text, with Tag 3. Items that are not ToolStripButton
                                    ' are skipped.
                                    Dim subNode As TreeNode = myTreeNode.Nodes.Add(tb.Name, tb.ToolTipText, "Boton")

                                    subNode.SelectedImageKey = "Boton"
                                    subNode.Tag = 3
                                End If
                            Next
                        End If
                    Next

                    ' Only TabControls placed directly in the content panel are read. Each tab
                    ' page becomes a root-level node with Tag 4, not a child of the TabControl.
                    For Each ctrl In tsc.ContentPanel.Controls
                        If TypeName(ctrl) = "TabControl" Then

                            Dim tc As TabControl = DirectCast(ctrl, TabControl)
                            For Each myElemento In tc.TabPages
                                Dim tp As TabPage = DirectCast(myElemento, TabPage)
                                Dim subNode As TreeNode = Me.uxTreeViewPorOperaciones.Nodes.Add(tp.Name, tp.Text, "Tab")

                                subNode.SelectedImageKey = "Tab"
                                subNode.Tag = 4
                            Next

                        End If
                    Next
                End If
            Next

            ' Runs after the nodes exist, because it matches stored "Control" values against node
            ' names.
            ConsultaOperaciones(myElementoMenu)

            uxTreeViewPorOperaciones.ExpandAll()
        End If
    End Sub

    ''' <summary>
    ''' The form whose operations are edited is the one selected in uxTreeView, since AfterSelect
    ''' filled this tree from it. Checking inserts the operation, and unchecking asks before
    ''' unchecking the children and deleting the operation.
    ''' </summary>
    Private Sub uxTreeViewPorOperaciones_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles uxTreeViewPorOperaciones.AfterCheck

        If bMarcandoNodos = True Then Exit Sub

        bMarcandoNodos = True

        Dim myCurrentTreeNode As TreeNode
        Dim myList As New ArrayList
        'modificar bbdd
        Dim myElementoMenu As ElementoMenu = CType(uxTreeView.SelectedNode.Tag, ElementoMenu)

        myCurrentTreeNode = e.Node
        If Not myCurrentTreeNode.Parent Is Nothing Then
            ' A child may be checked only under a checked parent. The refusal resets the node
            ' while the guard is still raised, and then lowers the guard before returning.
            If myCurrentTreeNode.Parent.Checked = False Then
                MsgBox("Engada a operación pai antes.", MsgBoxStyle.Information, "Non se pode completar a operación")
                e.Node.Checked = False
                bMarcandoNodos = False
                Exit Sub
            End If
        End If

        ' Ancestors are collected from the nearest up to the root.
        If Not myCurrentTreeNode.Parent Is Nothing Then
            Do While Not myCurrentTreeNode.Parent Is Nothing
                myCurrentTreeNode = myCurrentTreeNode.Parent
                myList.Add(myCurrentTreeNode)
            Loop
            For i As Integer = myList.Count - 1 To 0
                myCurrentTreeNode = DirectCast(myList(i), TreeNode)
                If myCurrentTreeNode.Checked = False Then
                    If myCurrentTreeNode.Parent Is Nothing Then
                        'no puede tener padre porque es el ultimo
                        InsertaOperacion(myElementoMenu, myCurrentTreeNode.Text, Nothing, myCurrentTreeNode.Name, False, CInt(myCurrentTreeNode.Tag))
                    Else

                        InsertaOperacion(myElementoMenu, myCurrentTreeNode.Text, myCurrentTreeNode.Parent.Name, myCurrentTreeNode.Name, False, CInt(myCurrentTreeNode.Tag))
                    End If
                    myCurrentTreeNode.Checked = True
                End If
            Next
        End If

        ' Roots are inserted without a parent control name, and children pass their parent's Name.
        ' Read-only is False here, and the type comes from the node's Tag.
        If e.Node.Checked = True Then

            If e.Node.Parent Is Nothing Then
                'no puede tener padre porque es el ultimo
                InsertaOperacion(myElementoMenu, e.Node.Text, Nothing, e.Node.Name, False, CInt(e.Node.Tag))
            Else

                InsertaOperacion(myElementoMenu, e.Node.Text, e.Node.Parent.Name, e.Node.Name, False, CInt(e.Node.Tag))
            End If

        Else
            'preguntar si porque se borrara y eliminar la bbdd y poner las otras a false, msgstyle iconoaviso
            If MsgBox("¿Estás seguro de querer eliminalo?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Eliminación") = MsgBoxResult.Yes Then
                ' Direct children are only unchecked in the tree. The guard stops their own delete
                ' path from running.
                For Each myCurrentTreeNode In e.Node.Nodes
                    myCurrentTreeNode.Checked = False
                Next

                ' The operation is removed by @Control, @IdAplicacion and the selected form's @Menu.
                ' The nombre argument is not sent.
                EliminaOperacion(myElementoMenu, e.Node.Text, e.Node.Name)
            Else
                ' Re-checks the node when the user declines the deletion.
                e.Node.Checked = True
            End If

        End If

        bMarcandoNodos = False

    End Sub

    Private Sub InsertaFormulario(ByRef elementoMenu As ElementoMenu)
        Dim cmdSeguridad As New SqlCommand

        cmdSeguridad.CommandType = CommandType.StoredProcedure
        cmdSeguridad.CommandText = "SeguridadUnificada_Formulario_CreaFormulario"
        cmdSeguridad.Connection = GLOBAL_Conexion.CogeConexion()

        cmdSeguridad.Parameters.AddWithValue("@IdFormulario", 0).Direction = ParameterDirection.Output

        cmdSeguridad.Parameters.AddWithValue("@IdAplicacion", GLOBAL_IdAplicacion)

        cmdSeguridad.Parameters.AddWithValue("@Nombre", elementoMenu.Formulario)
        cmdSeguridad.Parameters.AddWithValue("@NombreMenuPadre", elementoMenu.NombrePadre)
        cmdSeguridad.Parameters.AddWithValue("@DescripcionMenu", elementoMenu.Descripcion)
        cmdSeguridad.Parameters.AddWithValue("@Menu", elementoMenu.Nombre)
        'true 1
        'false 0
        cmdSeguridad.Parameters.AddWithValue("@EsMenu", IIf(elementoMenu.TieneFormulario = False, 1, 0))
        cmdSeguridad.Parameters.AddWithValue("@Orden", elementoMenu.Orden)

        ' The connection is opened just for this call and closed right after it.
        cmdSeguridad.Connection.Open()
        cmdSeguridad.ExecuteNonQuery()
        cmdSeguridad.Connection.Close()
    End Sub

    ''' <summary>
    ''' Deletes the record identified by the menu name and the current application id.
    ''' </summary>
    Private Sub EliminaFormulario(ByRef elementoMenu As ElementoMenu)
        Dim cmdSeguridad As New SqlCommand

        cmdSeguridad.CommandType = CommandType.StoredProcedure
        cmdSeguridad.CommandText = "SeguridadUnificada_Formulario_EliminaFormulario"
        cmdSeguridad.Connection = GLOBAL_Conexion.CogeConexion()

        cmdSeguridad.Parameters.AddWithValue("@Menu", elementoMenu.Nombre)
        cmdSeguridad.Parameters.AddWithValue("@IdAplicacion", GLOBAL_IdAplicacion)

        cmdSeguridad.Connection.Open()
        cmdSeguridad.ExecuteNonQuery()
        cmdSeguridad.Connection.Close()
    End Sub

    ''' <summary>
    ''' Calls SeguridadUnificada_Operacion_CreaOperacion for one control of the form tied to
    ''' elementoMenu. The control argument is the tree node's Name, nombre is its text, and tipo is
    ''' the Tag code (2 toolbar, 3 button, 4 tab).
    ''' </summary>
    Private Sub InsertaOperacion(ByRef elementoMenu As ElementoMenu, ByVal nombre As String, ByVal controlPadre As String, ByVal control As String, ByVal soloLectura As Boolean, ByVal tipo As Integer)

        Dim cmdSeguridad As New SqlCommand

        cmdSeguridad.CommandType = CommandType.StoredProcedure
        cmdSeguridad.CommandText = "SeguridadUnificada_Operacion_CreaOperacion"
        cmdSeguridad.Connection = GLOBAL_Conexion.CogeConexion()

        cmdSeguridad.Parameters.AddWithValue("@IdOperacion", 0).Direction = ParameterDirection.Output

        cmdSeguridad.Parameters.AddWithValue("@IdAplicacion", GLOBAL_IdAplicacion)

        cmdSeguridad.Parameters.AddWithValue("@Menu", elementoMenu.Nombre)
        cmdSeguridad.Parameters.AddWithValue("@Nombre", nombre)
        cmdSeguridad.Parameters.AddWithValue("@Control", control)
        ' The Boolean is sent as 1 or 0. The read-only button passes True, and every other caller
        ' passes False.
        cmdSeguridad.Parameters.AddWithValue("@SoloLectura", IIf(soloLectura, 1, 0))
        cmdSeguridad.Parameters.AddWithValue("@Tipo", tipo)

        'al último porque puede ser nulo
        If Not controlPadre Is Nothing Then
            cmdSeguridad.Parameters.AddWithValue("@ControlPadre", controlPadre)
        End If

        cmdSeguridad.Connection.Open()
        cmdSeguridad.ExecuteNonQuery()
        cmdSeguridad.Connection.Close()
    End Sub

    ''' <summary>
    ''' Deletes one operation through SeguridadUnificada_Operacion_EliminaOperacion.
    ''' </summary>
    Private Sub EliminaOperacion(ByRef elementoMenu As ElementoMenu, ByVal nombre As String, ByVal control As String)
        Dim cmdSeguridad As New SqlCommand

        cmdSeguridad.CommandType = CommandType.StoredProcedure
        cmdSeguridad.CommandText = "SeguridadUnificada_Operacion_EliminaOperacion"
        cmdSeguridad.Connection = GLOBAL_Conexion.CogeConexion()

        cmdSeguridad.Parameters.AddWithValue("@Control", control)
        cmdSeguridad.Parameters.AddWithValue("@IdAplicacion", GLOBAL_IdAplicacion)
        cmdSeguridad.Parameters.AddWithValue("@Menu", elementoMenu.Nombre)

        cmdSeguridad.Connection.Open()
        cmdSeguridad.ExecuteNonQuery()
        cmdSeguridad.Connection.Close()
    End Sub

    ''' <summary>
    ''' Reloads the stored operations for the element's menu and checks every node whose Name equals
    ''' a row's "Control" value. The comparison is exact with no trimming, unlike the form matching.
    ''' When no rows come back, every node stays unchecked.
    ''' </summary>
    Private Sub ConsultaOperaciones(ByRef elementoMenu As ElementoMenu)
        Dim myDataRow As DataRow
        Dim cmdSeguridad As New SqlCommand
        Dim sqlDataAdapter As New SqlDataAdapter

        If Not myDataTableOperaciones Is Nothing Then myDataTableOperaciones.Clear()

        cmdSeguridad.CommandType = CommandType.StoredProcedure
        cmdSeguridad.CommandText = "SeguridadUnificada_Operacion_Select_PorNombreFormulario"
        cmdSeguridad.Connection = GLOBAL_Conexion.CogeConexion()

        cmdSeguridad.Parameters.AddWithValue("@IdAplicacion", GLOBAL_IdAplicacion)
        cmdSeguridad.Parameters.AddWithValue("@Menu", elementoMenu.Nombre)

        sqlDataAdapter.SelectCommand = cmdSeguridad
        sqlDataAdapter.Fill(myDataTableOperaciones)

        If myDataTableOperaciones.Rows.Count = 0 Then Exit Sub

        For Each myTreeNode As TreeNode In uxTreeViewPorOperaciones.Nodes
            For Each myDataRow In myDataTableOperaciones.Rows
                If myTreeNode.Name = CType(myDataRow("Control"), String) Then
                    ' The guard is set around each single assignment, so loading stored state
                    ' inserts nothing.
                    bMarcandoNodos = True
                    myTreeNode.Checked = True
                    bMarcandoNodos = False
                    Exit For
                End If
            Next
            ConsultaOperacionesHijos(myTreeNode)
        Next

    End Sub

    ''' <summary>
    ''' Applies the same matching recursively below the given node, which here means the buttons
    ''' under each toolbar.
    ''' </summary>
    Private Sub ConsultaOperacionesHijos(ByRef treeNodePadre As TreeNode)
        Dim myDataRow As DataRow

        For Each myTreeNode As TreeNode In treeNodePadre.Nodes
            For Each myDataRow In myDataTableOperaciones.Rows
                If myTreeNode.Name = CType(myDataRow("Control"), String) Then
                    bMarcandoNodos = True
                    myTreeNode.Checked = True
                    bMarcandoNodos = False
                    Exit For
                End If
            Next
            ConsultaOperacionesHijos(myTreeNode)
        Next

    End Sub


    ''' <summary>
    ''' Adds the selected menu node only when it is unchecked and its parent, if any, is already
    ''' checked. For that reason no ancestors are inserted here. The check is then set under the
    ''' guard, so AfterCheck does not insert the record a second time.
    ''' </summary>
    Private Sub uxButtonAnadirFormulario_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxButtonAnadirFormulario.Click
        If uxTreeView.SelectedNode Is Nothing Then
            MsgBox("Non hai nodos seleccionados.", MsgBoxStyle.Information, "Non se pode completar a operación")
            Exit Sub
        ElseIf uxTreeView.SelectedNode.Checked Then
            MsgBox("O formulario / menú xa se encontra engadido.", MsgBoxStyle.Information, "Non se pode completar a operación")
            Exit Sub
        ElseIf Not uxTreeView.SelectedNode.Parent Is Nothing Then
            If uxTreeView.SelectedNode.Parent.Checked = False Then
                MsgBox("Engada o formulario pai antes.", MsgBoxStyle.Information, "Non se pode completar a operación")
                uxTreeView.SelectedNode.Checked = False
                Exit Sub
            End If
        End If

        'tratar datos para añadir a bbdd
        Dim myElementoMenu As ElementoMenu
        myElementoMenu = CType(uxTreeView.SelectedNode.Tag, ElementoMenu)

        InsertaFormulario(myElementoMenu)
        bMarcandoNodos = True
        uxTreeView.SelectedNode.Checked = True
        bMarcandoNodos = False
    End Sub

#Region " Operaciones PorMenu"

    ''' <summary>
    ''' Adds the selected operation with read-only False after the same three validations. Any
    ''' unchecked ancestors are inserted first.
    ''' </summary>
    Private Sub uxButtonAnadirOperacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAnadirOperacion.Click

        Dim myList As New ArrayList

        If uxTreeViewPorOperaciones.SelectedNode Is Nothing Then
            MsgBox("Non hai nodos seleccionados.", MsgBoxStyle.Information, "Non se pode completar a operación")
            Exit Sub
        ElseIf uxTreeViewPorOperaciones.SelectedNode.Checked Then
            MsgBox("A operación Xa se encontra engadida.", MsgBoxStyle.Information, "Non se pode completar a operación")
            Exit Sub
        ElseIf Not uxTreeViewPorOperaciones.SelectedNode.Parent Is Nothing Then
            If uxTreeViewPorOperaciones.SelectedNode.Parent.Checked = False Then
                MsgBox("Engada a operación pai antes.", MsgBoxStyle.Information, "Non se pode completar a operación")
                uxTreeViewPorOperaciones.SelectedNode.Checked = False
                Exit Sub
            End If
        End If

        bMarcandoNodos = True

        'tratar datos para añadir a bbdd
        Dim myCurrentTreeNode As TreeNode
        ' The form element comes from the selection in the menu tree, which is the node that
        ' filled this operations tree.
        Dim myElementoMenu As ElementoMenu = CType(uxTreeView.SelectedNode.Tag, ElementoMenu)

        myCurrentTreeNode = uxTreeViewPorOperaciones.SelectedNode

        If Not myCurrentTreeNode.Parent Is Nothing Then
            Do While Not myCurrentTreeNode.Parent Is Nothing
                myCurrentTreeNode = myCurrentTreeNode.Parent
                myList.Add(myCurrentTreeNode)
            Loop

            ' Walks the collected ancestors from the root down, so each parent row is inserted
            ' before its child. Example: for a button, the list holds only its toolbar, so i runs
            ' from 0 to 0.
            For i As Integer = myList.Count - 1 To 0 Step -1
                myCurrentTreeNode = DirectCast(myList(i), TreeNode)
                If myCurrentTreeNode.Checked = False Then
                    If myCurrentTreeNode.Parent Is Nothing Then
                        'no puede tener padre porque es el ultimo
                        InsertaOperacion(myElementoMenu, myCurrentTreeNode.Text, Nothing, myCurrentTreeNode.Name, False, CInt(myCurrentTreeNode.Tag))
                    Else

                        InsertaOperacion(myElementoMenu, myCurrentTreeNode.Text, myCurrentTreeNode.Parent.Name, myCurrentTreeNode.Name, False, CInt(myCurrentTreeNode.Tag))
                    End If
                    myCurrentTreeNode.Checked = True
                End If
            Next
        End If

        If uxTreeViewPorOperaciones.SelectedNode.Parent Is Nothing Then
            'no puede tener padre porque es el ultimo
            InsertaOperacion(myElementoMenu, uxTreeViewPorOperaciones.SelectedNode.Text, Nothing, uxTreeViewPorOperaciones.SelectedNode.Name, False, CInt(uxTreeViewPorOperaciones.SelectedNode.Tag))
        Else

            InsertaOperacion(myElementoMenu, uxTreeViewPorOperaciones.SelectedNode.Text, uxTreeViewPorOperaciones.SelectedNode.Parent.Name, uxTreeViewPorOperaciones.SelectedNode.Name, False, CInt(uxTreeViewPorOperaciones.SelectedNode.Tag))
        End If
        ' Set while the guard is raised, so the AfterCheck handler does not insert the operation
        ' again.
        uxTreeViewPorOperaciones.SelectedNode.Checked = True

        bMarcandoNodos = False
    End Sub

#End Region

    ''' <summary>
    ''' Same flow as the plain add, except that the selected operation is stored with read-only
    ''' True. Ancestors inserted on the way are stored with False.
    ''' </summary>
    Private Sub uxButtonAnadirOperacionSoloLectura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxButtonAnadirOperacionSoloLectura.Click
        Dim myCurrentTreeNode As TreeNode

        Dim myList As New ArrayList

        If uxTreeViewPorOperaciones.SelectedNode Is Nothing Then
            MsgBox("Non hai nodos seleccionados.", MsgBoxStyle.Information, "Non se pode completar a operación")
            Exit Sub
        ElseIf uxTreeViewPorOperaciones.SelectedNode.Checked Then
            MsgBox("A operación xa se encontra engadida.", MsgBoxStyle.Information, "Non se pode completar a operación")
            Exit Sub
        ElseIf Not uxTreeViewPorOperaciones.SelectedNode.Parent Is Nothing Then

            If uxTreeViewPorOperaciones.SelectedNode.Parent.Checked = False Then
                MsgBox("Engada a operación pai antes.", MsgBoxStyle.Information, "Non se pode completar a operación")
                uxTreeViewPorOperaciones.SelectedNode.Checked = False
                Exit Sub
            End If
        End If

        bMarcandoNodos = True

        'tratar datos para añadir a bbdd
        Dim myElementoMenu As ElementoMenu = CType(uxTreeView.SelectedNode.Tag, ElementoMenu)

        myCurrentTreeNode = uxTreeViewPorOperaciones.SelectedNode

        If Not myCurrentTreeNode.Parent Is Nothing Then
            Do While Not myCurrentTreeNode.Parent Is Nothing
                myCurrentTreeNode = myCurrentTreeNode.Parent
                myList.Add(myCurrentTreeNode)
            Loop

            For i As Integer = myList.Count - 1 To 0
                myCurrentTreeNode = DirectCast(myList(i), TreeNode)
                If myCurrentTreeNode.Checked = False Then
                    If myCurrentTreeNode.Parent Is Nothing Then
                        'no puede tener padre porque es el ultimo
                        InsertaOperacion(myElementoMenu, myCurrentTreeNode.Text, Nothing, myCurrentTreeNode.Name, False, CInt(myCurrentTreeNode.Tag))
                    Else
                        InsertaOperacion(myElementoMenu, myCurrentTreeNode.Text, myCurrentTreeNode.Parent.Name, myCurrentTreeNode.Name, False, CInt(myCurrentTreeNode.Tag))
                    End If
                    myCurrentTreeNode.Checked = True
                End If
            Next
        End If

        ' This step is the only one that differs from uxButtonAnadirOperacion_Click: read-only is
        ' True.
        If uxTreeViewPorOperaciones.SelectedNode.Parent Is Nothing Then
            'no puede tener padre porque es el ultimo
            InsertaOperacion(myElementoMenu, uxTreeViewPorOperaciones.SelectedNode.Text, Nothing, uxTreeViewPorOperaciones.SelectedNode.Name, True, CInt(uxTreeViewPorOperaciones.SelectedNode.Tag))
        Else
            InsertaOperacion(myElementoMenu, uxTreeViewPorOperaciones.SelectedNode.Text, uxTreeViewPorOperaciones.SelectedNode.Parent.Name, uxTreeViewPorOperaciones.SelectedNode.Name, True, CInt(uxTreeViewPorOperaciones.SelectedNode.Tag))
        End If
        uxTreeViewPorOperaciones.SelectedNode.Checked = True

        bMarcandoNodos = False
    End Sub


    ''' <summary>
    ''' Checks each unchecked direct child of the selected node with the guard lowered. Each change
    ''' therefore runs uxTreeView_AfterCheck, which inserts the child and any unchecked ancestors.
    ''' The selected node itself is left as it is.
    ''' </summary>
    Private Sub uxButtonAnadirGrupoFormularios_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not uxTreeView.SelectedNode Is Nothing Then
            For Each myTreeNode As TreeNode In uxTreeView.SelectedNode.Nodes
                If myTreeNode.Checked = False Then myTreeNode.Checked = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks the selected operation's direct children through the operations AfterCheck handler.
    ''' While the selected node is unchecked, each child is refused with the "pai" message and
    ''' reset.
    ''' </summary>
    Private Sub uxButtonAnadirGrupoOperaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not uxTreeViewPorOperaciones.SelectedNode Is Nothing Then
            For Each myTreeNode As TreeNode In uxTreeViewPorOperaciones.SelectedNode.Nodes
                If myTreeNode.Checked = False Then myTreeNode.Checked = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks every node top-down with the guard lowered. Parents are checked before their
    ''' children, so each child's AfterCheck finds its ancestors already checked and inserts only
    ''' its own record.
    ''' </summary>
    Private Sub uxButtonAnadirTodo_Click(ByVal sender As Object, ByVal e As EventArgs)
        For Each myTreeNode As TreeNode In Me.uxTreeView.Nodes
            If myTreeNode.Checked = False Then myTreeNode.Checked = True
            AnadirTodoHijos(myTreeNode)
        Next
    End Sub

    ''' <summary>
    ''' Recursive part of the add-all walk. It handles a node before that node's descendants.
    ''' </summary>
    Private Sub AnadirTodoHijos(ByRef myTreeNodePadre As TreeNode)

        For Each myTreeNodeHijo As TreeNode In myTreeNodePadre.Nodes
            If myTreeNodeHijo.Checked = False Then myTreeNodeHijo.Checked = True
            AnadirTodoHijos(myTreeNodeHijo)
        Next

    End Sub

    ''' <summary>
    ''' A ticked box collapses the menu tree, and an unticked box expands it.
    ''' </summary>
    Private Sub uxCheckBoxExpandirContraerElemMenu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxCheckBoxExpandirContraerElemMenu.CheckedChanged
        If uxCheckBoxExpandirContraerElemMenu.Checked = True Then
            uxTreeView.CollapseAll()
        Else
            uxTreeView.ExpandAll()
        End If
    End Sub

    ''' <summary>
    ''' Same rule for the operations tree: ticked collapses and unticked expands.
    ''' </summary>
    Private Sub uxCheckBoxExpandirContraerElemOper_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxCheckBoxExpandirContraerElemOper.CheckedChanged

        If uxCheckBoxExpandirContraerElemOper.Checked = True Then
            uxTreeViewPorOperaciones.CollapseAll()
        Else
            uxTreeViewPorOperaciones.ExpandAll()
        End If

    End Sub
#End Region

End Class
