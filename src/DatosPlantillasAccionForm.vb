Imports Recursos
Imports Recursos.Comun
Imports Recursos.Comun.ControlUX
Imports Recursos.Comun.Datos

''' <summary>
''' Lists the literacy modules and the sectors of the FORCEM plans, and opens the edit form of
''' the selected record.
''' </summary>
Public Class DatosPlantillasAccionForm

#Region " Declaracions "

    ''' <summary>
    ''' Created empty so that a tab change raised before the first Carga (InicializaFormulario can
    ''' remove tab pages) counts zero rows instead of failing; each Carga replaces both tables.
    ''' </summary>
    Private myDataTableModulos As New DataTable
    Private myDataTableSectores As New DataTable
    ' Whether the user is granted the prices button (InicializaFormulario hides it otherwise).
    Private bPreciosPermitido As Boolean

#End Region 'Declaracions

#Region " Eventos "

    Private Sub DatosPlantillasAccionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor = Cursors.AppStarting
            InicializaFormulario(Me)
            ' Read here, after InicializaFormulario and before any tab change: from then on the
            ' tab handler also sets Visible, so Visible alone could no longer tell whether
            ' security hid the button.
            bPreciosPermitido = uxToolStripButtonPrecios.Available
            Carga()
            Cursor = Cursors.Default
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxToolStripButtonNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxToolStripButtonNuevo.Click
        Try
            ' Id 0 tells the edit form that the record is new.
            If uxTabControl.SelectedTab Is uxTabPageModulos Then
                AbreFormulario(New ModulosAlfabetizacionModiForm With {.Id = 0})
            Else
                AbreFormulario(New SectoresPlanesForcemModiForm With {.Id = 0})
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxToolStripButtonModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxToolStripButtonModificar.Click
        Dim bModulos As Boolean = uxTabControl.SelectedTab Is uxTabPageModulos
        Dim myDataRow As DataRow
        Try
            ' The row comes from the grid of the selected tab; it is Nothing when that grid has no
            ' current row or the row is not bound to a DataRowView.
            myDataRow = CogeRegistroActual(If(bModulos, uxDataGridViewModulos, uxDataGridViewSectores))
            If myDataRow Is Nothing Then
                MsgBox("Seleccione un rexistro.", MsgBoxStyle.Information, "Modificación")
                Exit Sub
            End If
            If bModulos Then
                ' The id column differs per table; a DBNull there makes CInt throw, which is
                ' caught and logged below.
                AbreFormulario(New ModulosAlfabetizacionModiForm With {.Id = CInt(myDataRow("IdModuloAlfabetizacion"))})
            Else
                AbreFormulario(New SectoresPlanesForcemModiForm With {.Id = CInt(myDataRow("IdSectorPlanForcem"))})
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxToolStripButtonPrecios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxToolStripButtonPrecios.Click
        Dim myDataRow As DataRow
        Try
            ' Always the modules grid, whatever tab is selected: the handler at the tab change
            ' keeps the button visible only on the modules tab.
            myDataRow = CogeRegistroActual(uxDataGridViewModulos)
            If myDataRow Is Nothing Then
                MsgBox("Seleccione un módulo.", MsgBoxStyle.Information, "Modificación")
                Exit Sub
            End If
            ' This edit form takes the module id through IdModuloAlfabetizacion, not through Id.
            AbreFormulario(New ModuloAlfabetizacionPrecioAnoModiForm With {.IdModuloAlfabetizacion = CInt(myDataRow("IdModuloAlfabetizacion"))})
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxToolStripButtonEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxToolStripButtonEliminar.Click
        Dim bModulos As Boolean = uxTabControl.SelectedTab Is uxTabPageModulos
        Dim myDataRow As DataRow
        Try
            myDataRow = CogeRegistroActual(If(bModulos, uxDataGridViewModulos, uxDataGridViewSectores))
            If myDataRow Is Nothing Then
                MsgBox("Seleccione un rexistro.", MsgBoxStyle.Information, "Modificación")
                Exit Sub
            End If
            If MsgBox("¿Confirma a eliminación do rexistro?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirmación") = MsgBoxResult.Yes Then
                Cursor = Cursors.WaitCursor
                If bModulos Then
                    ' The id goes to the procedure as text. Carga afterwards reloads both lists,
                    ' so the deleted row disappears and the counter is updated.
                    Execute("up_fx_ModulosAlfabetizacion_Delete", "@IdModuloAlfabetizacion", CStr(myDataRow("IdModuloAlfabetizacion")))
                Else
                    Execute("up_fx_SectoresPlanesForcem_Delete", "@IdSectorPlanForcem", CStr(myDataRow("IdSectorPlanForcem")))
                End If
                Carga()
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

    Private Sub uxToolStripButtonSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uxToolStripButtonSalir.Click
        Close()
    End Sub

    Private Sub uxTabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles uxTabControl.SelectedIndexChanged
        ' Only the modules have prices per year.
        uxToolStripButtonPrecios.Visible = bPreciosPermitido AndAlso uxTabControl.SelectedTab Is uxTabPageModulos
        ' Only the counter switches to the table of the new tab; nothing is reloaded.
        ActualizaContador()
    End Sub

    ''' <summary>
    ''' After any edit form saves, both lists are loaded again.
    ''' </summary>
    Private Sub ModiForm_FinGuardado(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Both tables are reloaded, not only the one the edit form saved, because the same
            ' handler serves both kinds of form.
            Carga()
        Catch ex As Exception
            Log(ex, Me)
        End Try
    End Sub

#End Region 'Eventos

#Region " Métodos "

    Private Sub AbreFormulario(ByVal myModiForm As GalvaraFormModi)
        ' Each opened form gets its own handler, so every form that saves reloads this list.
        ' Several may be open at once.
        AddHandler myModiForm.FinGuardado, AddressOf ModiForm_FinGuardado
        ' The form opens inside the main MDI window. Show returns at once, so this list stays
        ' usable while the form is open.
        myModiForm.MdiParent = GLOBAL_FormularioPrincipalInstancia
        myModiForm.Show()
    End Sub

    Private Sub Carga()
        ' CargaGrid first renames the table's columns to the grid columns' DataPropertyName, then
        ' binds the table.
        myDataTableModulos = Datos.Select("up_fx_ModulosAlfabetizacion_Select")
        CargaGrid(myDataTableModulos, uxDataGridViewModulos)
        myDataTableSectores = Datos.Select("up_fx_SectoresPlanesForcem_Select")
        CargaGrid(myDataTableSectores, uxDataGridViewSectores)
        ' Run after both loads so the count matches the newly loaded table of the selected tab.
        ActualizaContador()
    End Sub

    Private Sub ActualizaContador()
        ' For example, with 12 modules and 5 sectors on the Sectores tab, the text is "Mostrando 5
        ' registro(s)".
        Dim myDataTable As DataTable = If(uxTabControl.SelectedTab Is uxTabPageModulos, myDataTableModulos, myDataTableSectores)
        uxToolStripStatusLabelRegistros.Text = "Mostrando " & myDataTable.Rows.Count & " registro(s)"
    End Sub

#End Region 'Métodos

End Class
