Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAInvoiceCheckOffSvc

    ''' <summary>
    ''' SOAP client for the invoice check-off service: each call sends one request and returns its own response class.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseRequestClass)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseResponseClass)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="InvoiceCheckOffServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class InvoiceCheckOffService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New
            ' WebReferenceWrapper sets Url to the configured server before every call.
            Me.Url = "http://localhost:26000/PDAWatcher/PDAInvoiceCheckOffSvc.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/commitInvoice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function commitInvoice(ByVal request As cCommitRequest) As cCommitResponse
            Dim results() As Object = Me.Invoke("commitInvoice", New Object() {request})
            Return CType(results(0),cCommitResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/countItem", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function countItem(ByVal request As cCountRequest) As cCountResponse
            Dim results() As Object = Me.Invoke("countItem", New Object() {request})
            Return CType(results(0),cCountResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/listInvoices", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function listInvoices(ByVal request As cListInvoiceRequest) As cListInvoiceResponse
            Dim results() As Object = Me.Invoke("listInvoices", New Object() {request})
            Return CType(results(0),cListInvoiceResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/raiseCredit", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function raiseCredit(ByVal request As cRaiseCreditRequest) As cRaiseCreditResponse
            Dim results() As Object = Me.Invoke("raiseCredit", New Object() {request})
            Return CType(results(0),cRaiseCreditResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RemoveItemFromItemlist", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveItemFromItemlist(ByVal request As cRemoveItemRequest) As cRemoveItemResponse
            Dim results() As Object = Me.Invoke("RemoveItemFromItemlist", New Object() {request})
            Return CType(results(0),cRemoveItemResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/reviewInvoice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function reviewInvoice(ByVal request As cReviewRequest) As cReviewResponse
            Dim results() As Object = Me.Invoke("reviewInvoice", New Object() {request})
            Return CType(results(0),cReviewResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/scanItem", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function scanItem(ByVal request As cScanItemRequest) As cScanItemResponse
            Dim results() As Object = Me.Invoke("scanItem", New Object() {request})
            Return CType(results(0),cScanItemResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/selectInvoice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function selectInvoice(ByVal request As cSelectInvoiceRequest) As cSelectInvoiceResponse
            Dim results() As Object = Me.Invoke("selectInvoice", New Object() {request})
            Return CType(results(0),cSelectInvoiceResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetItemCreditReason", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetItemCreditReason(ByVal request As cCreditReasonRequest) As cCreditReasonResponse
            Dim results() As Object = Me.Invoke("SetItemCreditReason", New Object() {request})
            Return CType(results(0),cCreditReasonResponse)
        End Function
    End Class

End Namespace
