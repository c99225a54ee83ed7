Namespace Recursos.Comun

    ''' <summary>
    ''' The program's settings file (a DataSet saved as XML beside the program).
    ''' </summary>
    Public Module Configuracion
        Public Function Carga() As DataSet
            Throw New NotImplementedException()
        End Function

        Public Sub Guarda(ByVal datos As DataSet)
            Throw New NotImplementedException()
        End Sub
    End Module

End Namespace
