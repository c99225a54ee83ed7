Namespace Recursos.Comun

    ''' <summary>
    ''' Opens the forms of the other programs of the suite.
    ''' </summary>
    Public Module Compatibilidad

        Public Enum Aplicacion
            Mar_TELRIVEL
            SPPF
        End Enum

        ''' <summary>
        ''' Asks the program of the application to show one of its forms, by name, with the record
        ''' id when given. Each program registers the class "&lt;Aplicacion&gt;.Formularios".
        ''' </summary>
        Public Sub MuestraFormulario(ByVal aplicacion As Aplicacion, ByVal formulario As String, Optional ByVal id As Integer = 0)
            Dim programa As Object

            programa = CreateObject(aplicacion.ToString & ".Formularios")
            programa.MuestraFormulario(formulario, id)
        End Sub

    End Module

End Namespace
