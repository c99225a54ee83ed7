Namespace RecursosSPPF

    Public Module Declaraciones
        ''' <summary>
        ''' Shared by the whole program; it starts False until something sets it.
        ''' </summary>
        Public GLOBAL_AvisoActualizacionOpcional As Boolean
    End Module

End Namespace
