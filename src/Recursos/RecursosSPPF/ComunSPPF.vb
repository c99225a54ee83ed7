Namespace RecursosSPPF.ComunSPPF

    ''' <summary>
    ''' Loaders of the lists shared by the plan forms.
    ''' </summary>
    Public Module Datos

        Public Enum EstadoCliente
            Activo = 1
        End Enum

        ''' <summary>
        ''' Enche a lista cos sectores (mostra "Sector", vale "IdSector"), sen ningún escollido.
        ''' </summary>
        Public Function CargaSectores(ByVal lista As ListBox) As DataTable
            Return CargaLista(lista, "up_fx_Sectores_Select", "Sector", "IdSector")
        End Function

        ''' <summary>
        ''' Enche a lista cos tipos de plan (mostra "Descripcion", vale "IdTipoPlan").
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
        ''' As competencias ("IdCompetencia", "Competencia").
        ''' </summary>
        Public Function CargaCompetencias() As DataTable
            Return Global.Recursos.Comun.Datos.Select("up_fx_Competencias_Select")
        End Function

        ''' <summary>
        ''' Enche o combo cos anos, do máis recente ao máis antigo (mostra "nombreaño", vale
        ''' "idaño"); con anoSeleccionado distinto de 0 queda escollido o ano dese id.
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
