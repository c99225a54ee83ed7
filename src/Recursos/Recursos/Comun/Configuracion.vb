Imports System.IO

Namespace Recursos.Comun

    ''' <summary>
    ''' The program's settings file (a DataSet saved as XML with its schema beside the program).
    ''' </summary>
    Public Module Configuracion
        Private Const sArchivoConfiguracion As String = "Configuracion.xml"

        Private Function RutaArchivo() As String
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sArchivoConfiguracion)
        End Function

        Public Function Carga() As DataSet
            Dim datos As New DataSet

            datos.ReadXml(RutaArchivo(), XmlReadMode.ReadSchema)
            Return datos
        End Function

        Public Sub Guarda(ByVal datos As DataSet)
            datos.WriteXml(RutaArchivo(), XmlWriteMode.WriteSchema)
        End Sub
    End Module

End Namespace
