Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAPriceUpdateSvc

    ''' <summary>
    ''' SOAP client for the price update service: an item scanned for its price, its sell price set, and the update finished.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseRequestClass)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseResponseClass)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PriceUpdateServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class PriceUpdateService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New
            ' WebReferenceWrapper sets Url to the configured server before every call.
            Me.Url = "http://localhost:26000/PDAWatcher/PDAPriceUpdateSvc.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/scanItem", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function scanItem(ByVal request As cPriceUpdateScanItemRequest) As cPriceUpdateScanItemResponse
            Dim results() As Object = Me.Invoke("scanItem", New Object() {request})
            Return CType(results(0),cPriceUpdateScanItemResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UpdateSellPrice", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateSellPrice(ByVal request As cPriceUpdateUpdateSellPriceRequest) As cPriceUpdateUpdateSellPriceResponse
            Dim results() As Object = Me.Invoke("UpdateSellPrice", New Object() {request})
            Return CType(results(0),cPriceUpdateUpdateSellPriceResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FinishUpdate", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FinishUpdate(ByVal request As cPriceUpdateFinishRequest) As cPriceUpdateFinishResponse
            Dim results() As Object = Me.Invoke("FinishUpdate", New Object() {request})
            Return CType(results(0),cPriceUpdateFinishResponse)
        End Function
    End Class

    ''' <summary>
    ''' Device and user header carried by every price update request.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cPriceUpdateScanItemRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cPriceUpdateUpdateSellPriceRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cPriceUpdateFinishRequest))>  _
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
    ''' Shared header of the price update responses.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cPriceUpdateScanItemResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cPriceUpdateUpdateSellPriceResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cPriceUpdateFinishResponse))>  _
    Public Class cBaseResponseClass

        Private bLoggedInField As Boolean

        Private bSuccessField As Boolean

        Private sErrorMsgField As String

        Private sPDAIDField As String

        Private sPDANameField As String

        Private iPAddressField As String

        Private sResponseMsgField As String

        Private iVersionField As Integer

        Private iPDAUserIDField As Integer

        Public Property bLoggedIn() As Boolean
            Get
                Return Me.bLoggedInField
            End Get
            Set
                Me.bLoggedInField = value
            End Set
        End Property

        Public Property bSuccess() As Boolean
            Get
                Return Me.bSuccessField
            End Get
            Set
                Me.bSuccessField = value
            End Set
        End Property

        Public Property sErrorMsg() As String
            Get
                Return Me.sErrorMsgField
            End Get
            Set
                Me.sErrorMsgField = value
            End Set
        End Property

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

        Public Property IPAddress() As String
            Get
                Return Me.iPAddressField
            End Get
            Set
                Me.iPAddressField = value
            End Set
        End Property

        Public Property sResponseMsg() As String
            Get
                Return Me.sResponseMsgField
            End Get
            Set
                Me.sResponseMsgField = value
            End Set
        End Property

        Public Property iVersion() As Integer
            Get
                Return Me.iVersionField
            End Get
            Set
                Me.iVersionField = value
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
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cPriceUpdateScanItemRequest
        Inherits cBaseRequestClass

        Private sArticleProductNumberField As String

        Public Property sArticleProductNumber() As String
            Get
                Return Me.sArticleProductNumberField
            End Get
            Set
                Me.sArticleProductNumberField = value
            End Set
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cPriceUpdateScanItemResponse
        Inherits cBaseResponseClass

        Private iItemIDField As Integer

        Private sItemDetailField As String

        Private dCurrentSellPriceField As Double

        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set
                Me.iItemIDField = value
            End Set
        End Property

        Public Property sItemDetail() As String
            Get
                Return Me.sItemDetailField
            End Get
            Set
                Me.sItemDetailField = value
            End Set
        End Property

        Public Property dCurrentSellPrice() As Double
            Get
                Return Me.dCurrentSellPriceField
            End Get
            Set
                Me.dCurrentSellPriceField = value
            End Set
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cPriceUpdateUpdateSellPriceRequest
        Inherits cBaseRequestClass

        Private iItemIDField As Integer

        Private dSellPriceField As Double

        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set
                Me.iItemIDField = value
            End Set
        End Property

        Public Property dSellPrice() As Double
            Get
                Return Me.dSellPriceField
            End Get
            Set
                Me.dSellPriceField = value
            End Set
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cPriceUpdateUpdateSellPriceResponse
        Inherits cBaseResponseClass

        Private iItemIDField As Integer

        Private dSellPriceField As Double

        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set
                Me.iItemIDField = value
            End Set
        End Property

        Public Property dSellPrice() As Double
            Get
                Return Me.dSellPriceField
            End Get
            Set
                Me.dSellPriceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Ends the price update; it has no members beyond the header.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cPriceUpdateFinishRequest
        Inherits cBaseRequestClass
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cPriceUpdateFinishResponse
        Inherits cBaseResponseClass
    End Class

End Namespace
