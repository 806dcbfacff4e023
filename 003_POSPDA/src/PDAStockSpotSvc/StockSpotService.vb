Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAStockSpotSvc

    ''' <summary>
    ''' SOAP client for the stock spot service: the spots, one spot's detail, and an item put on a spot.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseRequestClass)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseResponseClass)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="StockSpotServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class StockSpotService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New
            ' WebReferenceWrapper sets Url to the configured server before every call.
            Me.Url = "http://localhost:26000/PDAWatcher/PDAStockSpotSvc.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getListAvailbleStockSpot", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getListAvailbleStockSpot(ByVal request As cListStockSpotRequest) As cListStockSpotResponse
            Dim results() As Object = Me.Invoke("getListAvailbleStockSpot", New Object() {request})
            Return CType(results(0),cListStockSpotResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getStockSpotDetail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getStockSpotDetail(ByVal request As cSelectStockSpotRequest) As cSelectStockSpotResponse
            Dim results() As Object = Me.Invoke("getStockSpotDetail", New Object() {request})
            Return CType(results(0),cSelectStockSpotResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/updateItemStockSpot", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function updateItemStockSpot(ByVal request As cUpdateStockSpotRequest) As cUpdateStockSpotResponse
            Dim results() As Object = Me.Invoke("updateItemStockSpot", New Object() {request})
            Return CType(results(0),cUpdateStockSpotResponse)
        End Function
    End Class

    ''' <summary>
    ''' Device and user header carried by every stock spot request.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cListStockSpotRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cSelectStockSpotRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cUpdateStockSpotRequest))>  _
    Public Class cBaseRequestClass

        Private sPDAIDField As String

        Private sPDANameField As String

        Private iPDAUserIDField As Integer

        Private iPAddressField As String

        Public Property sPDAID() As String
            Get
                Return Me.sPDAIDField
            End Get
            Set
                Me.sPDAIDField = value
            End Set
        End Property

        Public Property sPDAName() As String
            Get
                Return Me.sPDANameField
            End Get
            Set
                Me.sPDANameField = value
            End Set
        End Property

        Public Property iPDAUserID() As Integer
            Get
                Return Me.iPDAUserIDField
            End Get
            Set
                Me.iPDAUserIDField = value
            End Set
        End Property

        Public Property IPAddress() As String
            Get
                Return Me.iPAddressField
            End Get
            Set
                Me.iPAddressField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Asks for the stock spots available; it has no members beyond the header.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cListStockSpotRequest
        Inherits POSPDA.PDAStockSpotSvc.cBaseRequestClass
    End Class

End Namespace
