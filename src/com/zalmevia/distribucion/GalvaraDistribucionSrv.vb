Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace com.zalmevia.distribucion

    ''' <summary>
    ''' SOAP client of the distribution web service. Its address is the setting
    ''' SistemaProduccionPlansFormativos_com_zalmevia_distribucion_GalvaraDistribucionSrv.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),
     System.ComponentModel.DesignerCategoryAttribute("code"),
     WebServiceBinding(Name:="GalvaraDistribucionSrvSoap", [Namespace]:="http://tempuri.org/")>
    Public Class GalvaraDistribucionSrv
        Inherits SoapHttpClientProtocol

        ''' <summary>
        ''' The service address is read from the application settings here, once; setting Url
        ''' afterwards points this instance elsewhere.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me.Url = Global.SistemaProduccionPlansFormativos.My.MySettings.Default.SistemaProduccionPlansFormativos_com_zalmevia_distribucion_GalvaraDistribucionSrv
        End Sub

        ''' <summary>
        ''' Invoke finds the method by the name it is given and reads its SoapDocumentMethod
        ''' attribute, so the name passed must match this method's own name.
        ''' </summary>
        <SoapDocumentMethod("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function HelloWorld() As String
            ' The call takes no parameters, hence the empty array; results(0) is the return value
            ' carried by the response.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            Return CType(results(0), String)
        End Function

        <SoapDocumentMethod("http://tempuri.org/CogeModulosPorIdAplicacion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Wrapped)>
        Public Function CogeModulosPorIdAplicacion(ByVal idAplicacion As Integer) As String
            ' idAplicacion is sent as the only request parameter, and the string result is
            ' returned as it arrives.
            Dim results() As Object = Me.Invoke("CogeModulosPorIdAplicacion", New Object() {idAplicacion})
            Return CType(results(0), String)
        End Function
    End Class

End Namespace
