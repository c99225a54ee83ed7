Namespace Recursos.Comun

    ''' <summary>
    ''' Event handlers that the forms attach to their controls.
    ''' </summary>
    Public Module Eventos
        Public Sub FiltraSoloNumeros(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            Throw New NotImplementedException()
        End Sub

        Public Sub DataGridViewDataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
            Throw New NotImplementedException()
        End Sub

        Public Sub SeleccionaTodoEnFoco(ByVal sender As Object, ByVal e As EventArgs)
            Throw New NotImplementedException()
        End Sub
    End Module

End Namespace
