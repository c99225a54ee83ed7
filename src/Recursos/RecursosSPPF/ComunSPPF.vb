Namespace RecursosSPPF.ComunSPPF

    ''' <summary>
    ''' Loaders of the lists shared by the plan forms.
    ''' </summary>
    Public Module Datos

        Public Enum EstadoCliente
            Activo = 1
        End Enum

        Public Function CargaSectores(ByVal lista As ListBox) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CargaPlanTipo(ByVal lista As ListBox) As DataTable
            Throw New NotImplementedException()
        End Function

        Public Function CargaCompetencias() As DataTable
            Throw New NotImplementedException()
        End Function

        Public Sub CargaAnos(ByVal combo As ComboBox, Optional ByVal anoSeleccionado As Integer = 0)
            Throw New NotImplementedException()
        End Sub

    End Module

    Public Module Recursos
    End Module

End Namespace
