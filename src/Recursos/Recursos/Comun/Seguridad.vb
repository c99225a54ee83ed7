Imports System.Reflection

Namespace Recursos.Comun

    ''' <summary>
    ''' Menu and form permissions, and the reflection that the security editor uses.
    ''' </summary>
    Public Module Seguridad

        ''' <summary>
        ''' One item of the main menu, as the security editor shows and saves it.
        ''' </summary>
        Public Class ElementoMenu
            Public Property EsRaiz As Boolean
            Public Property Nombre As String
            Public Property Descripcion As String
            ''' <summary>The parent item's Name; empty for a root.</summary>
            Public Property NombrePadre As String
            Public Property TieneFormulario As Boolean
            ''' <summary>The type name of the form the item opens; empty when it opens none.</summary>
            Public Property Formulario As String
            ''' <summary>The position among the parent's items.</summary>
            Public Property Orden As Integer
        End Class

        ''' <summary>
        ''' Fills a list of ElementoMenu from the main menu, and finds the form each item opens in the
        ''' main form's handler for that item (named after the item, "&lt;Name&gt;_Click").
        ''' </summary>
        Public Class SeguridadManager
            Private myElementos As ArrayList
            Private myMenu As MenuStrip
            Private myMetodos As MethodInfo()

            Public Sub New(ByVal elementos As ArrayList, ByVal menu As MenuStrip, ByVal metodos As MethodInfo())
                myElementos = elementos
                myMenu = menu
                myMetodos = metodos
            End Sub

            Public Sub CogeElementosMenu()
                CogeElementos(myMenu.Items, String.Empty)
            End Sub

            Private Sub CogeElementos(ByVal elementos As ToolStripItemCollection, ByVal nombrePadre As String)
                For Each myItem As ToolStripItem In elementos
                    If TypeOf myItem Is ToolStripMenuItem Then
                        myElementos.Add(New ElementoMenu With {.EsRaiz = (nombrePadre = String.Empty), .Nombre = myItem.Name, _
                                                               .Descripcion = myItem.Text, .NombrePadre = nombrePadre, _
                                                               .Formulario = String.Empty, .Orden = elementos.IndexOf(myItem)})
                        CogeElementos(DirectCast(myItem, ToolStripMenuItem).DropDownItems, myItem.Name)
                    End If
                Next
            End Sub

            ''' <summary>
            ''' An item opens a form when its handler declares a local variable of a Form type (the
            ''' "Dim myForm As New ...Form" of the main form's handlers).
            ''' </summary>
            Public Sub AsignaFormularioAMenu()
                For Each myElemento As ElementoMenu In myElementos
                    For Each myMetodo As MethodInfo In myMetodos
                        If myMetodo.Name = myElemento.Nombre & "_Click" Then
                            For Each myLocal As LocalVariableInfo In myMetodo.GetMethodBody().LocalVariables
                                If GetType(Form).IsAssignableFrom(myLocal.LocalType) Then
                                    myElemento.TieneFormulario = True
                                    myElemento.Formulario = myLocal.LocalType.Name
                                End If
                            Next
                        End If
                    Next
                Next
            End Sub
        End Class

        ''' <summary>
        ''' Hides every menu item, at any depth, whose Name the database does not grant the logged-in
        ''' identity for this application.
        ''' </summary>
        Public Sub CargaMenu(ByVal menu As MenuStrip)
            Dim myParametros As New Datos.GestorParametros
            Dim myPermitidos As New List(Of String)

            myParametros.Add("@IdIdentidad", GLOBAL_IdIdentidad)
            myParametros.Add("@IdAplicacion", GLOBAL_IdAplicacion)
            For Each myRow As DataRow In Datos.Select("SeguridadUnificada_Menu_Select_PorIdentidad", myParametros).Rows
                myPermitidos.Add(CStr(myRow("Menu")).Trim)
            Next

            OcultaElementos(menu.Items, myPermitidos)
        End Sub

        Private Sub OcultaElementos(ByVal elementos As ToolStripItemCollection, ByVal permitidos As List(Of String))
            For Each myItem As ToolStripItem In elementos
                If Not permitidos.Contains(myItem.Name) Then myItem.Visible = False
                If TypeOf myItem Is ToolStripMenuItem Then
                    OcultaElementos(DirectCast(myItem, ToolStripMenuItem).DropDownItems, permitidos)
                End If
            Next
        End Sub

        ''' <summary>
        ''' Tells the user the date of the last recorded database backup, or that none is recorded.
        ''' </summary>
        Public Sub CompruebaBackup()
            Dim myDataTable As DataTable = Datos.Select("SeguridadUnificada_Backup_Select")

            If myDataTable.Rows.Count = 0 OrElse IsDBNull(myDataTable.Rows(0)("FechaUltimoBackup")) Then
                MsgBox("Non consta ningunha copia de seguridade da base de datos.", MsgBoxStyle.Exclamation, "Copia de seguridade")
            Else
                MsgBox("A última copia de seguridade da base de datos é do " & _
                       CDate(myDataTable.Rows(0)("FechaUltimoBackup")).ToString("dd/MM/yyyy HH:mm") & ".", _
                       MsgBoxStyle.Information, "Copia de seguridade")
            End If
        End Sub

        ''' <summary>
        ''' The program's assembly: the one that holds the main form. (The process entry assembly is
        ''' the program's too, except under a test runner.)
        ''' </summary>
        Public Function CogeEnsambladoEntrada() As Assembly
            Return GLOBAL_FormularioPrincipalInstancia.GetType().Assembly
        End Function

        Public Function CreaArrayTipos(ByVal ensamblado As Assembly) As Type()
            Return ensamblado.GetTypes()
        End Function

        ''' <summary>
        ''' The methods declared by the main form's type (its menu handlers among them).
        ''' </summary>
        Public Function CreaArrayMetodos(ByVal tipos As Type(), ByVal nombreFormularioPrincipal As String) As MethodInfo()
            For Each myTipo As Type In tipos
                If myTipo.Name = nombreFormularioPrincipal Then
                    Return myTipo.GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
                End If
            Next
            Return New MethodInfo() {}
        End Function

        Public Function CogeNombreFormularioPrincipal() As String
            Return GLOBAL_FormularioPrincipalInstancia.GetType().Name
        End Function

    End Module

End Namespace
