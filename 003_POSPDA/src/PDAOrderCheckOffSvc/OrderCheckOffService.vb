Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAOrderCheckOffSvc

    ''' <summary>
    ''' SOAP client for the order check-off service: each call sends one request and returns its own response class.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseRequestClass)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseResponseClass)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="OrderCheckOffServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class OrderCheckOffService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New
            ' WebReferenceWrapper sets Url to the configured server before every call.
            Me.Url = "http://localhost:26000/PDAWatcher/PDAOrderCheckOffSvc.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CommitOrder", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CommitOrder(ByVal request As cCommitOrderRequest) As cCommitOrderResponse
            Dim results() As Object = Me.Invoke("CommitOrder", New Object() {request})
            Return CType(results(0),cCommitOrderResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/countItem", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function countItem(ByVal request As cCountRequest) As cCountResponse
            Dim results() As Object = Me.Invoke("countItem", New Object() {request})
            Return CType(results(0),cCountResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/listPurchaseOrders", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function listPurchaseOrders(ByVal request As cListPurchaseOrderRequest) As cListPurchaseOrderResponse
            Dim results() As Object = Me.Invoke("listPurchaseOrders", New Object() {request})
            Return CType(results(0),cListPurchaseOrderResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/scanItem", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function scanItem(ByVal request As cScanItemRequest) As cScanItemResponse
            Dim results() As Object = Me.Invoke("scanItem", New Object() {request})
            Return CType(results(0),cScanItemResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/selectOrder", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function selectOrder(ByVal request As cSelectOrderRequest) As cSelectOrderResponse
            Dim results() As Object = Me.Invoke("selectOrder", New Object() {request})
            Return CType(results(0),cSelectOrderResponse)
        End Function
    End Class

    ''' <summary>
    ''' Shared header of the order check-off responses.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cCommitOrderResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cCountResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cListPurchaseOrderResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cScanItemResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cSelectOrderResponse))>  _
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

    ''' <summary>
    ''' Asks for the purchase orders open for check-off.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cListPurchaseOrderRequest
        Inherits cBaseRequestClass
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cListPurchaseOrderResponse
        Inherits cBaseResponseClass

        Private lPurchaseOrdersField() As cListPurchaseOrderResponseListObject

        Public Property lPurchaseOrders() As cListPurchaseOrderResponseListObject()
            Get
                Return Me.lPurchaseOrdersField
            End Get
            Set
                Me.lPurchaseOrdersField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Opens one purchase order for check-off.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cSelectOrderRequest
        Inherits cBaseRequestClass

        Private iOrderIDField As Integer

        Public Property iOrderID() As Integer
            Get
                Return Me.iOrderIDField
            End Get
            Set
                Me.iOrderIDField = value
            End Set
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cSelectOrderResponse
        Inherits cBaseResponseClass

        Private lstContentsField() As cPurchaseOrderItem

        Public Property LstContents() As cPurchaseOrderItem()
            Get
                Return Me.lstContentsField
            End Get
            Set
                Me.lstContentsField = value
            End Set
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cScanItemRequest
        Inherits cBaseRequestClass

        Private iOrderIDField As Integer

        Private sArticleProductNumberField As String

        Public Property iOrderID() As Integer
            Get
                Return Me.iOrderIDField
            End Get
            Set
                Me.iOrderIDField = value
            End Set
        End Property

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
    Public Class cScanItemResponse
        Inherits cBaseResponseClass

        Private bNewItemField As Boolean

        Private dCountedField As Double

        Private dExpectedField As Double

        Private iItemIDField As Integer

        Private iLineOrderField As Integer

        Private sItemDetailField As String

        Private sArticleProductNumberField As String

        Private bDuplicatedBarcodeField As Boolean

        Private sItemDelimiterField As String

        Public Property bNewItem() As Boolean
            Get
                Return Me.bNewItemField
            End Get
            Set
                Me.bNewItemField = value
            End Set
        End Property

        Public Property dCounted() As Double
            Get
                Return Me.dCountedField
            End Get
            Set
                Me.dCountedField = value
            End Set
        End Property

        Public Property dExpected() As Double
            Get
                Return Me.dExpectedField
            End Get
            Set
                Me.dExpectedField = value
            End Set
        End Property

        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set
                Me.iItemIDField = value
            End Set
        End Property

        Public Property iLineOrder() As Integer
            Get
                Return Me.iLineOrderField
            End Get
            Set
                Me.iLineOrderField = value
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

        Public Property sArticleProductNumber() As String
            Get
                Return Me.sArticleProductNumberField
            End Get
            Set
                Me.sArticleProductNumberField = value
            End Set
        End Property

        Public Property bDuplicatedBarcode() As Boolean
            Get
                Return Me.bDuplicatedBarcodeField
            End Get
            Set
                Me.bDuplicatedBarcodeField = value
            End Set
        End Property

        Public Property sItemDelimiter() As String
            Get
                Return Me.sItemDelimiterField
            End Get
            Set
                Me.sItemDelimiterField = value
            End Set
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cCountRequest
        Inherits cBaseRequestClass

        Private bNewItemField As Boolean

        Private dCountField As Double

        Private iOrderIDField As Integer

        Private iItemIDField As Integer

        Private iLineOrderField As Integer

        Private sDescriptionField As String

        Private bRecountField As Boolean

        Public Property bNewItem() As Boolean
            Get
                Return Me.bNewItemField
            End Get
            Set
                Me.bNewItemField = value
            End Set
        End Property

        Public Property dCount() As Double
            Get
                Return Me.dCountField
            End Get
            Set
                Me.dCountField = value
            End Set
        End Property

        Public Property iOrderID() As Integer
            Get
                Return Me.iOrderIDField
            End Get
            Set
                Me.iOrderIDField = value
            End Set
        End Property

        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set
                Me.iItemIDField = value
            End Set
        End Property

        Public Property iLineOrder() As Integer
            Get
                Return Me.iLineOrderField
            End Get
            Set
                Me.iLineOrderField = value
            End Set
        End Property

        Public Property sDescription() As String
            Get
                Return Me.sDescriptionField
            End Get
            Set
                Me.sDescriptionField = value
            End Set
        End Property

        Public Property bRecount() As Boolean
            Get
                Return Me.bRecountField
            End Get
            Set
                Me.bRecountField = value
            End Set
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cCountResponse
        Inherits cBaseResponseClass

        Private lstContentsField() As cPurchaseOrderItem

        Public Property LstContents() As cPurchaseOrderItem()
            Get
                Return Me.lstContentsField
            End Get
            Set
                Me.lstContentsField = value
            End Set
        End Property
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cCommitOrderResponse
        Inherits cBaseResponseClass
    End Class

End Namespace
