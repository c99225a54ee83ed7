Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace com.zalmevia.distribucion

    ''' <summary>
    ''' SOAP client of the distribution web service.
    ''' </summary>
    <WebServiceBinding(Name:="GalvaraDistribucionSrvSoap", [Namespace]:="http://tempuri.org/")>
    Public Class GalvaraDistribucionSrv
        Inherits SoapHttpClientProtocol

        Public Function HelloWorld() As String
            Throw New NotImplementedException()
        End Function

        Public Function CogeModulosPorIdAplicacion(ByVal idAplicacion As Integer) As String
            Throw New NotImplementedException()
        End Function
    End Class

End Namespace
