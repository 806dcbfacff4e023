Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAMinMaxSvc

    ''' <summary>
    ''' SOAP client for the min/max service: the order methods, and an item scanned to read or set its min and max.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseRequestClass)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseResponseClass)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MinMaxServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class MinMaxService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New
            ' WebReferenceWrapper sets Url to the configured server before every call.
            Me.Url = "http://localhost:26000/PDAWatcher/PDAMinMaxSvc.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetOrderMethodList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrderMethodList(ByVal request As cGetOrderMethodRequest) As cGetOrderMethodResponse
            Dim results() As Object = Me.Invoke("GetOrderMethodList", New Object() {request})
            Return CType(results(0),cGetOrderMethodResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ScanItem", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ScanItem(ByVal request As cMinMaxRequest) As cMinMaxResponse
            Dim results() As Object = Me.Invoke("ScanItem", New Object() {request})
            Return CType(results(0),cMinMaxResponse)
        End Function
    End Class

End Namespace
