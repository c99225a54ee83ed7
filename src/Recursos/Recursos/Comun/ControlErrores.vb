Namespace Recursos.Comun

    Public Module ControlErrores
        Public Sub Log(ByVal ex As Exception, ByVal formulario As Form)
            Throw New NotImplementedException()
        End Sub
    End Module

End Namespace
