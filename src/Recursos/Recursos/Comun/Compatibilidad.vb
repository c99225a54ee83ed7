Namespace Recursos.Comun

    ''' <summary>
    ''' Opens the forms of the other programs of the suite.
    ''' </summary>
    Public Module Compatibilidad

        Public Enum Aplicacion
            Mar_TELRIVEL
            SPPF
        End Enum

        Public Sub MuestraFormulario(ByVal aplicacion As Aplicacion, ByVal formulario As String, Optional ByVal id As Integer = 0)
            Throw New NotImplementedException()
        End Sub

    End Module

End Namespace
