''' <summary>
''' Log in, connection settings, menu permissions, change password and the backup notice; the
''' security editor. Users of db/10_seguridad.sql (password = name): control, admin, limitado, copias.
''' </summary>
Public Class SeguridadTests

    ''' <summary>The menu items the user can reach: available, under available parents.</summary>
    Private Shared Function Disponibles(ByVal items As ToolStripItemCollection) As List(Of String)
        Dim nomes As New List(Of String)
        ' OfType skips separators and other non-menu items. An unavailable item is dropped
        ' together with its whole subtree, and each parent is listed before its children through
        ' the depth-first recursion.
        For Each item As ToolStripMenuItem In items.OfType(Of ToolStripMenuItem)()
            If item.Available Then
                nomes.Add(item.Name)
                nomes.AddRange(Disponibles(item.DropDownItems))
            End If
        Next
        Return nomes
    End Function

    ''' <summary>A login that must not open the main window.</summary>
    Private Shared Function Falla(ByVal usuario As String, ByVal contrasena As String) As LoginForm
        ' A fresh LoginForm is shown, the credentials are typed and Aceptar is clicked. The form
        ' is returned still open so callers can inspect focus and selection, and the caller must
        ' close it.
        Dim login As New LoginForm
        login.Show()
        login.uxTextBoxUsuario.Text = usuario
        login.uxTextBoxContraseña.Text = contrasena
        login.uxButtonAceptar.PerformClick()
        Return login
    End Function

    Private Shared Sub Pulsa(ByVal f As Form, ByVal boton As String)
        ' Controls(boton) searches only the form's direct children by Name, so the button must sit
        ' directly on the form.
        CType(f.Controls(boton), Button).PerformClick()
    End Sub

    ''' <summary>Adds a connection with Engadir and types its name and server in the grid, as the user does.</summary>
    Private Shared Sub Engade(ByVal f As Global.Conexion.ConexionForm, ByVal nome As String, ByVal servidor As String)
        ' Engadir is expected to add a row and make it current, so both cells are written through
        ' CurrentRow.
        Dim grid As DataGridView = CType(f.Controls("uxDataGridViewConexiones"), DataGridView)
        Pulsa(f, "uxButtonEngadir")
        For Each columna As String In {"Nombre", "Valor"}
            grid.CurrentCell = grid.CurrentRow.Cells(columna)
            ' BeginEdit(True) opens the cell editor with its text selected, and EndEdit commits
            ' what is typed there to the cell, as the user's typing would.
            grid.BeginEdit(True)
            grid.EditingControl.Text = If(columna = "Nombre", nome, servidor)
            grid.EndEdit()
        Next
    End Sub

    ''' <summary>In the connection dialog, once open: picks the saved connection with this name (after
    ''' adding it, or setting its server, when one is given) and accepts.</summary>
    Private Shared Sub EscolleConexion(ByVal nome As String, Optional ByVal servidor As String = Nothing)
        ' AoAbrir registers the action for when the dialog opens. EscolleConexion must therefore
        ' be called before the click that opens ConexionForm.
        AoAbrir(Of Global.Conexion.ConexionForm)(
            Sub(f)
                Dim combo As ComboBox = CType(f.Controls("uxComboBoxConexionActual"), ComboBox)
                ' The row is matched by exact name in the Nombre column, and FirstOrDefault gives
                ' Nothing when no row has that name.
                Dim fila As DataGridViewRow = CType(f.Controls("uxDataGridViewConexiones"), DataGridView).Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells("Nombre").Value) = nome)
                If fila Is Nothing Then
                    Engade(f, nome, servidor)
                ElseIf servidor IsNot Nothing Then
                    ' For an existing row with a server given, only its Valor cell is overwritten.
                    ' Without a server, the saved row is left as it is.
                    fila.Cells("Valor").Value = servidor
                End If
                ' FindStringExact returns -1 when the name is not in the list. A newly added row
                ' must already show up in the combo for the selection to take.
                combo.SelectedIndex = combo.FindStringExact(nome)
                Pulsa(f, "uxButtonAceptar")
            End Sub)
    End Sub

    ''' <summary>The names of the ticked nodes, parents first.</summary>
    Private Shared Function Marcadas(ByVal nodos As TreeNodeCollection) As List(Of String)
        Dim nomes As New List(Of String)
        For Each n As TreeNode In nodos
            ' The walk is pre-order: a ticked node comes before its ticked descendants. Children
            ' of unticked nodes are still visited.
            If n.Checked Then nomes.Add(n.Name)
            nomes.AddRange(Marcadas(n.Nodes))
        Next
        Return nomes
    End Function

    ''' <summary>Menu "Cambiar contrasinal": types both boxes and accepts.</summary>
    Private Shared Sub CambiaContrasinal(ByVal p As PrincipalForm, ByVal contrasena As String, ByVal confirmacion As String)
        p.uxMenuCambiarContrasena.PerformClick()
        ' Last picks the form this click just opened. Closing the form after Aceptar keeps
        ' repeated calls from leaving extra children open.
        Dim f As CambiarContrasenaForm = p.MdiChildren.OfType(Of CambiarContrasenaForm).Last()
        f.uxTextBoxContrasena.Text = contrasena
        f.uxTextBoxConfirmar.Text = confirmacion
        f.uxButtonAceptar.PerformClick()
        f.Close()
    End Sub

    ''' <summary>Logs in as control and opens the security editor as its menu item does.</summary>
    Private Shared Sub Editor(ByVal accion As Action(Of EditorSeguridadForm))
        Entra("control", "control", Sub(p)
                                        p.uxMenuEditorSeguridad.PerformClick()
                                        ' The editor opens as an MDI child, and Last picks the one
                                        ' this click created.
                                        accion(p.MdiChildren.OfType(Of EditorSeguridadForm).Last())
                                    End Sub)
    End Sub

    <Fact>
    Public Sub EntrarMostraServidorEUsuario()
        Prepara()
        Dim barra As String = Nothing
        ' The two labels are joined with | so one assert checks both. Each label text has two
        ' spaces after its colon.
        Entra("admin", "admin", Sub(p) barra = p.uxStatusLabelServidor.Text & "|" & p.uxStatusLabelUsuario.Text)
        Assert.Equal("Conectado a:  127.0.0.1,1433|Conectado como:  admin", barra)
    End Sub

    <Fact>
    Public Sub ContrasinalErradoEServidorSenContacto()
        Prepara()
        Dim login As LoginForm = Falla("admin", "mal")
        Assert.Equal("Usuario inexistente ou contrasinal non válida.", Mensaxes.Last())
        ' After a wrong password, focus goes back to the password box with its whole text
        ' selected, so the user can retype it at once.
        Assert.Same(login.uxTextBoxContraseña, login.ActiveControl)
        Assert.Equal("mal", login.uxTextBoxContraseña.SelectedText)
        ' A server where nothing listens, chosen in the connection dialog, as with the stand-in stopped.
        EscolleConexion("Servidor local", "127.0.0.1,1")
        ' This click opens the dialog that runs the registered action. The user name typed by
        ' Falla stays in its box, and only the password is typed again.
        login.uxButtonConfigurarConexion.PerformClick()
        login.uxTextBoxContraseña.Text = "admin"
        login.uxButtonAceptar.PerformClick()
        Assert.Equal("Non se puido establecer contacto co servidor. Por favor revise a configuración.", Mensaxes.Last())
        login.Close()
    End Sub

    <Fact>
    Public Sub AvisoDeCopiaDeSeguridade()
        Prepara()
        ' The action puts a "principal" marker into Mensaxes once the main window is reached. This
        ' lets the backup notice be ordered against it by index.
        Entra("copias", "copias", Sub(p) Mensaxes.Add("principal"))
        ' Shown before the main window opens.
        Assert.InRange(Mensaxes.IndexOf("A última copia de seguridade da base de datos é do 11/12/2026 22:30."), 0, Mensaxes.IndexOf("principal"))
    End Sub

    <Fact>
    Public Sub UsuarioLimitadoVeSoOsSeusMenus()
        Prepara()
        Dim limitado As List(Of String) = Nothing, control As List(Of String) = Nothing
        ' The two users log in one after the other. Each list comes from the main menu strip only.
        Entra("limitado", "limitado", Sub(p) limitado = Disponibles(p.uxMenuStrip.Items))
        Entra("control", "control", Sub(p) control = Disponibles(p.uxMenuStrip.Items))
        ' Order matters here: Disponibles lists each parent before its children.
        Assert.Equal({"uxMenuArchivo", "uxMenuCambiarContrasena", "uxMenuSalir", "uxMenuCreacionPlanes",
                      "uxMenuParrillasPlantillaAccion", "uxMenuAxuda", "uxMenuAcercaDe"}, limitado)
        ' Every item of the designer but the Galvara menu, shown only under a debugger.
        Assert.Equal(28, control.Count)
    End Sub

    <Fact>
    Public Sub ConexionDesdeLoginMenuEBarraDeEstado()
        Prepara()
        Dim barra As New List(Of String)
        ' From the login window: a new connection to the same server without its port.
        EscolleConexion("Outro", "127.0.0.1")
        Dim login As New LoginForm
        login.Show()
        login.uxButtonConfigurarConexion.PerformClick()
        login.Close()
        ' The status bar shows Outro's server after login. The menu then switches to Servidor
        ' local, and clicking the status label, which also opens the dialog, switches back to
        ' Outro.
        Entra("admin", "admin", Sub(p)
                                    barra.Add(p.uxStatusLabelServidor.Text)
                                    EscolleConexion("Servidor local")
                                    p.uxMenuConfigurarConexion.PerformClick()
                                    barra.Add(p.uxStatusLabelServidor.Text)
                                    EscolleConexion("Outro")
                                    p.uxStatusLabelServidor.PerformClick()
                                    barra.Add(p.uxStatusLabelServidor.Text)
                                End Sub)
        ' A fresh login still shows Outro, so the last choice survives the end of the session.
        Entra("admin", "admin", Sub(p) barra.Add(p.uxStatusLabelServidor.Text))
        Assert.Equal({"Conectado a:  127.0.0.1", "Conectado a:  127.0.0.1,1433", "Conectado a:  127.0.0.1", "Conectado a:  127.0.0.1"}, barra)
    End Sub

    ''' <summary>
    ''' Connections added with one, two and three saved: the current choice stays, a row left empty
    ''' is not saved, and leaving asks once.
    ''' </summary>
    <Fact>
    Public Sub ConexionsEngadidasGardanseSenFilasBaleiras()
        Prepara()
        Entra("control", "control", Sub(p)
                                        For Each nome As String In {"Segunda", "Terceira", "Cuarta"}
                                            Dim engadida As String = nome
                                            ' On each pass the action adds a connection and clicks
                                            ' Engadir once more to leave an empty row. It then
                                            ' checks that the current choice is still Servidor
                                            ' local before accepting.
                                            AoAbrir(Of Global.Conexion.ConexionForm)(Sub(f)
                                                                                        Engade(f, engadida, "127.0.0.1,1433")
                                                                                        Pulsa(f, "uxButtonEngadir")
                                                                                        Assert.Equal("Servidor local", CType(f.Controls("uxComboBoxConexionActual"), ComboBox).Text)
                                                                                        Pulsa(f, "uxButtonAceptar")
                                                                                    End Sub)
                                            ' This menu click opens the dialog that runs the
                                            ' action registered just above. That happens once per
                                            ' name, so the saved list grows from one to four.
                                            p.uxMenuConfigurarConexion.PerformClick()
                                        Next
                                    End Sub)
        ' Rows are appended after Servidor local in the order they were added. None of the three
        ' empty rows left by the extra Engadir clicks is saved.
        Assert.Equal({"Servidor local", "Segunda", "Terceira", "Cuarta"}, Recursos.Comun.Configuracion.Carga().Tables("Conexion").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Nombre"))))
        ' The exit question appears once for the whole session, despite the three dialogs opened
        ' during it.
        Assert.Single(Mensaxes, "¿Está seguro de pechar a aplicación?")
    End Sub

    <Fact>
    Public Sub ConexionActualSenServidorRexeitase()
        Prepara()
        ' No login happens first: the action waits for the dialog opened below by the login
        ' window's button.
        AoAbrir(Of Global.Conexion.ConexionForm)(Sub(f)
                                                    Dim combo As ComboBox = CType(f.Controls("uxComboBoxConexionActual"), ComboBox)
                                                    Engade(f, "Sen servidor", "")
                                                    combo.SelectedIndex = combo.FindStringExact("Sen servidor")
                                                    Pulsa(f, "uxButtonAceptar")
                                                    ' Accepting while the current connection has an
                                                    ' empty server keeps the dialog visible. Cancel is
                                                    ' then needed to close it.
                                                    Assert.True(f.Visible)
                                                    Pulsa(f, "uxButtonCancelar")
                                                End Sub)
        Dim login As New LoginForm
        login.Show()
        login.uxButtonConfigurarConexion.PerformClick()
        login.Close()
        Assert.Equal("A conexión actual non ten servidor. Por favor, introduza un.", Mensaxes.Last())
        ' ConexionActual still holds Id 1, so the refused choice was not saved.
        Assert.Equal(1, Recursos.Comun.Configuracion.Carga().Tables("ConexionActual").Rows(0)("Id"))
    End Sub

    <Fact>
    Public Sub CambiarContrasinal()
        ' Prepara(True) is used by this file's tests that change what the database holds.
        Prepara(True)
        Dim avisos As New List(Of String), usuario As String = Nothing
        Entra("admin", "admin", Sub(p)
                                    ' Boxes that differ are refused first. The same value in both
                                    ' boxes is then accepted and saved.
                                    CambiaContrasinal(p, "nova", "outra")
                                    avisos.Add(Mensaxes.Last())
                                    CambiaContrasinal(p, "nova", "nova")
                                    avisos.Add(Mensaxes.Last())
                                End Sub)
        ' The old password now fails to log in, and the next line logs in with the new one.
        Falla("admin", "admin").Close()
        avisos.Add(Mensaxes.Last())
        Entra("admin", "nova", Sub(p) usuario = p.uxStatusLabelUsuario.Text)
        Assert.Equal({"O contrasinal debe coincidir nas duas caixas.", "Actualizouse o seu contrasinal.",
                      "Usuario inexistente ou contrasinal non válida."}, avisos)
        Assert.Equal("Conectado como:  admin", usuario)
    End Sub

    <Fact>
    Public Sub EditorMostraOMenuCoAsEntradasGardadas()
        Prepara()
        Dim raices As String = Nothing, nodo As TreeNode = Nothing, pai As TreeNode = Nothing
        Editor(Sub(ed)
                   ' The root texts are joined with | so their order is checked in one assert.
                   raices = String.Join("|", ed.uxTreeView.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
                   pai = ed.uxTreeView.Nodes("uxMenuCreacionPlanes")
                   nodo = pai.Nodes("uxMenuParrillasPlantillaAccion")
               End Sub)
        Assert.Equal("Arquivo|Creación de plans|Ventá|Axuda|Galvara", raices)
        ' ImageKey tells a menu node from a form node.
        Assert.Equal({"Menu", "Formulario"}, {pai.ImageKey, nodo.ImageKey})
        Assert.Equal("Parrillas de plantillas de acción", nodo.Text)
        Assert.True(pai.Checked And nodo.Checked)
    End Sub

    <Fact>
    Public Sub EditorEngadeEEliminaEntradas()
        Prepara(True)
        Dim avisos As New List(Of String), marcas As String = Nothing
        Editor(Sub(ed)
                   Dim axuda As TreeNode = ed.uxTreeView.Nodes("uxMenuAxuda")
                   Dim acercaDe As TreeNode = axuda.Nodes("uxMenuAcercaDe")
                   ' With no node selected, Anadir refuses with the no-selection message.
                   ed.uxButtonAnadirFormulario.PerformClick()
                   avisos.Add(Mensaxes.Last())
                   ' Unticking a saved root removes that entry after the confirmation.
                   axuda.Checked = False ' asks, answered Yes
                   avisos.Add(Mensaxes.Last())
                   ed.uxTreeView.SelectedNode = acercaDe
                   ' Adding a child whose parent entry is no longer saved is refused until the
                   ' parent is added.
                   ed.uxButtonAnadirFormulario.PerformClick()
                   avisos.Add(Mensaxes.Last())
                   acercaDe.Checked = True ' saves it and its parent
                   ed.uxTreeView.SelectedNode = axuda
                   ' Axuda is saved again by ticking its child, so adding it once more reports
                   ' that it is already there.
                   ed.uxButtonAnadirFormulario.PerformClick()
                   avisos.Add(Mensaxes.Last())
                   ' As saved: the editor opened again.
                   Dim principal As PrincipalForm = CType(ed.MdiParent, PrincipalForm)
                   ed.Close()
                   principal.uxMenuEditorSeguridad.PerformClick()
                   axuda = principal.MdiChildren.OfType(Of EditorSeguridadForm).Single().uxTreeView.Nodes("uxMenuAxuda")
                   ' These are the ticks of Axuda's children after the editor is reopened, one
                   ' character each in node order. "00001" means only the last child stays saved.
                   marcas = String.Join("", axuda.Nodes.Cast(Of TreeNode).Select(Function(n) If(n.Checked, "1", "0")))
               End Sub)
        Assert.Equal({"Non hai nodos seleccionados.", "¿Estás seguro de querer eliminalo?", "Engada o formulario pai antes.",
                      "O formulario / menú xa se encontra engadido."}, avisos)
        Assert.Equal("00001", marcas)
    End Sub

    <Fact>
    Public Sub EditorEngadeEEliminaOperacions()
        Prepara(True)
        Dim avisos As New List(Of String), vistas As New List(Of String)
        Editor(Sub(ed)
                   ' The same control saved for another form stays when this form's is removed.
                   GardaOperacion("uxMenuControlVersions", "uxToolStripGeneral")
                   Dim parrillas As TreeNode = ed.uxTreeView.Nodes("uxMenuCreacionPlanes").Nodes("uxMenuParrillasPlantillaAccion")
                   Dim operacions As TreeNodeCollection = ed.uxTreeViewPorOperaciones.Nodes
                   Dim xeral As TreeNode
                   ' Operations apply to the entry selected in uxTreeView, so the Parrillas node
                   ' is selected before the operation tree is used.
                   ed.uxTreeView.SelectedNode = parrillas
                   xeral = operacions("uxToolStripGeneral")
                   ed.uxTreeViewPorOperaciones.SelectedNode = xeral.Nodes("uxToolStripButtonNuevo")
                   ' Adding Nuevo before its parent General is refused. Ticking Buscar without
                   ' Datos gives the same refusal.
                   ed.uxButtonAnadirOperacion.PerformClick()
                   avisos.Add(Mensaxes.Last())
                   operacions("uxToolStripDatos").Nodes("uxToolStripButtonBuscar").Checked = True
                   avisos.Add(Mensaxes.Last())
                   ed.uxTreeViewPorOperaciones.SelectedNode = xeral
                   ed.uxButtonAnadirOperacion.PerformClick()
                   ed.uxTreeViewPorOperaciones.SelectedNode = xeral.Nodes("uxToolStripButtonNuevo")
                   ' General is added first, then Nuevo is added through the read-only button
                   ' under it.
                   ed.uxButtonAnadirOperacionSoloLectura.PerformClick()
                   ' As saved: the entry selected again.
                   ed.uxTreeView.SelectedNode = parrillas.Parent
                   ed.uxTreeView.SelectedNode = parrillas
                   ' The result is "uxToolStripGeneral,uxToolStripButtonNuevo": both are saved,
                   ' parent first, and Buscar is not.
                   vistas.Add(String.Join(",", Marcadas(operacions)))
                   operacions("uxToolStripGeneral").Checked = False ' asks, answered Yes
                   avisos.Add(Mensaxes.Last())
                   ed.uxTreeView.SelectedNode = parrillas.Parent
                   ed.uxTreeView.SelectedNode = parrillas
                   ' The list is empty after the reload, so removing General also removed Nuevo
                   ' under it.
                   vistas.Add(String.Join(",", Marcadas(operacions)))
               End Sub)
        Assert.Equal({"Engada a operación pai antes.", "Engada a operación pai antes.", "¿Estás seguro de querer eliminalo?"}, avisos)
        Assert.Equal({"uxToolStripGeneral,uxToolStripButtonNuevo", ""}, vistas)
        ' Sql returns the count as text, and "1" means the other menu's row survived.
        Assert.Equal("1", Sql("SELECT count(*) FROM seguridadunificada_operacion WHERE menu = 'uxMenuControlVersions'"))
    End Sub

End Class
