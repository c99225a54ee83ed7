Imports System.Reflection

Namespace Recursos.Comun

    ''' <summary>
    ''' Menu and form permissions, and the reflection that the security editor uses.
    ''' </summary>
    Public Module Seguridad

        Public Class ElementoMenu
            Public Property EsRaiz As Boolean
            Public Property Nombre As String
            Public Property Descripcion As String
            Public Property NombrePadre As String
            Public Property TieneFormulario As Boolean
            Public Property Formulario As String
            Public Property Orden As Integer
        End Class

        Public Class SeguridadManager
            Public Sub New(ByVal elementos As ArrayList, ByVal menu As MenuStrip, ByVal metodos As MethodInfo())
                Throw New NotImplementedException()
            End Sub

            Public Sub CogeElementosMenu()
                Throw New NotImplementedException()
            End Sub

            Public Sub AsignaFormularioAMenu()
                Throw New NotImplementedException()
            End Sub
        End Class

        Public Sub CargaMenu(ByVal menu As MenuStrip)
            Throw New NotImplementedException()
        End Sub

        Public Sub CompruebaBackup()
            Throw New NotImplementedException()
        End Sub

        Public Function CogeEnsambladoEntrada() As Assembly
            Throw New NotImplementedException()
        End Function

        Public Function CreaArrayTipos(ByVal ensamblado As Assembly) As Type()
            Throw New NotImplementedException()
        End Function

        Public Function CreaArrayMetodos(ByVal tipos As Type(), ByVal nombreFormularioPrincipal As String) As MethodInfo()
            Throw New NotImplementedException()
        End Function

        Public Function CogeNombreFormularioPrincipal() As String
            Throw New NotImplementedException()
        End Function

    End Module

End Namespace
