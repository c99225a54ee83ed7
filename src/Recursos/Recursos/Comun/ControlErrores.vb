Imports System.IO

Namespace Recursos.Comun

    Public Module ControlErrores
        Private Const sArchivoLog As String = "Erros.log"

        ''' <summary>
        ''' Shows the error to the user and appends it, with the form and the time, to the log file
        ''' beside the program.
        ''' </summary>
        Public Sub Log(ByVal ex As Exception, ByVal formulario As Form)
            File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sArchivoLog), _
                               Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & formulario.Name & vbCrLf & ex.ToString & vbCrLf & vbCrLf)
            MsgBox("Produciuse un erro: " & ex.Message, MsgBoxStyle.Critical, "Erro")
        End Sub
    End Module

End Namespace
