Namespace RecursosSPPF.ComunSPPF

    ''' <summary>
    ''' Loaders of the lists shared by the plan forms.
    ''' </summary>
    Public Module Datos

        Public Enum EstadoCliente
            Activo = 1
        End Enum

        ''' <summary>
        ''' Fills the list with the sectors (shows "Sector", value "IdSector"), with none selected.
        ''' </summary>
        Public Function CargaSectores(ByVal lista As ListBox) As DataTable
            Return CargaLista(lista, "up_fx_Sectores_Select", "Sector", "IdSector")
        End Function

        ''' <summary>
        ''' Fills the list with the plan types (shows "Descripcion", value "IdTipoPlan").
        ''' </summary>
        Public Function CargaPlanTipo(ByVal lista As ListBox) As DataTable
            Return CargaLista(lista, "up_fx_TiposPlanes_Select", "Descripcion", "IdTipoPlan")
        End Function

        Private Function CargaLista(ByVal lista As ListBox, ByVal procedimiento As String, ByVal miembroMostrar As String, ByVal miembroValor As String) As DataTable
            Dim myDataTable As DataTable = Global.Recursos.Comun.Datos.Select(procedimiento)
            lista.DisplayMember = miembroMostrar
            lista.ValueMember = miembroValor
            lista.DataSource = myDataTable
            lista.ClearSelected()
            Return myDataTable
        End Function

        ''' <summary>
        ''' The competences ("IdCompetencia", "Competencia").
        ''' </summary>
        Public Function CargaCompetencias() As DataTable
            Return Global.Recursos.Comun.Datos.Select("up_fx_Competencias_Select")
        End Function

        ''' <summary>
        ''' Fills the combo with the years, from the most recent to the oldest (shows "nombreaño",
        ''' value "idaño"); with anoSeleccionado other than 0 the year with that id is selected.
        ''' </summary>
        Public Sub CargaAnos(ByVal combo As ComboBox, Optional ByVal anoSeleccionado As Integer = 0)
            combo.DisplayMember = "nombreaño"
            combo.ValueMember = "idaño"
            combo.DataSource = Global.Recursos.Comun.Datos.Select("up_fx_Anos_Select")
            If anoSeleccionado <> 0 Then combo.SelectedValue = anoSeleccionado
        End Sub

    End Module

    Public Module Recursos
    End Module

End Namespace
