Namespace Conexion

    ''' <summary>
    ''' The connection dialog: edits the saved connections and picks the current one.
    ''' </summary>
    Public Class ConexionForm
        Inherits Form
    End Class

End Namespace
