' Client side of the stocktake web service. StocktakeService sends four SOAP operations over HTTP
' (cancel an item, commit a stocktake, create a new stocktake, list stocktakes), each as a
' blocking call and as a Begin/End pair for asynchronous use. A caller fills a request derived
' from cBaseRequestClass, which carries PDA identity and user fields, passes it to an operation,
' and receives a response derived from cBaseResponseClass, whose bLoggedIn, bSuccess and sErrorMsg
' report the outcome. All data classes are public properties over private fields so XmlSerializer
' can map them, and the XmlInclude lists on the client and on both base classes tell the
' serializer which subtypes may appear.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAStocktakeSvc
    
    ''' <summary>
    ''' XmlInclude of the two base classes makes them and their subtypes known to the serializer
    ''' that builds each message; WebServiceBinding names the SOAP binding these methods belong to.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseRequestClass)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseResponseClass)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="StocktakeServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class StocktakeService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Sets the default endpoint. Every call below goes to whatever Url holds when the call
        ''' starts, so a caller can reassign Url after construction to reach another server.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Points at the local machine; a client running elsewhere reaches the service only
            ' after replacing Url.
            Me.Url = "http://localhost:13085/PDAWatcher/PDAStocktakeSvc.asmx"
        End Sub
        
        ''' <summary>
        ''' The SoapAction and namespaces fix the wire format. Literal use with Wrapped style places
        ''' p_cSCIR as an element named after the parameter inside a cancelItem element, so renaming
        ''' the parameter changes the XML element the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/cancelItem", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function cancelItem(ByVal p_cSCIR As cStocktakeCancelItemRequest) As cStocktakeCancelItemResponse
            ' Invoke looks up this method's SOAP metadata by the string name, so the string must
            ' match the method name exactly. The call blocks until the reply arrives, and a SOAP
            ' fault from the server surfaces as a SoapException.
            Dim results() As Object = Me.Invoke("cancelItem", New Object() {p_cSCIR})
            ' results holds the return value first, followed by any ByRef parameters; this
            ' operation has none, so only index 0 is read.
            Return CType(results(0),cStocktakeCancelItemResponse)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking; callback runs when it completes, and
        ''' asyncState comes back through the returned IAsyncResult.
        ''' </summary>
        Public Function BegincancelItem(ByVal p_cSCIR As cStocktakeCancelItemRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("cancelItem", New Object() {p_cSCIR}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes the IAsyncResult returned by BegincancelItem. It blocks if the call is still
        ''' running and rethrows any error the call raised, so exceptions appear here rather than in
        ''' Begin.
        ''' </summary>
        Public Function EndcancelItem(ByVal asyncResult As System.IAsyncResult) As cStocktakeCancelItemResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),cStocktakeCancelItemResponse)
        End Function
        
        ''' <summary>
        ''' Same Literal and Wrapped binding as cancelItem, with p_cSCSR as the wrapped parameter
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/commitStocktake", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function commitStocktake(ByVal p_cSCSR As cStocktakeCommitStocktakeRequest) As cStocktakeCommitStocktakeResponse
            ' The name string must stay in step with the method name, exactly as in cancelItem.
            Dim results() As Object = Me.Invoke("commitStocktake", New Object() {p_cSCSR})
            Return CType(results(0),cStocktakeCommitStocktakeResponse)
        End Function
        
        Public Function BegincommitStocktake(ByVal p_cSCSR As cStocktakeCommitStocktakeRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("commitStocktake", New Object() {p_cSCSR}, callback, asyncState)
        End Function
        
        Public Function EndcommitStocktake(ByVal asyncResult As System.IAsyncResult) As cStocktakeCommitStocktakeResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),cStocktakeCommitStocktakeResponse)
        End Function
        
        ''' <summary>
        ''' Same binding pattern, with p_cSCNSR as the wrapped parameter element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/createNewStocktake", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function createNewStocktake(ByVal p_cSCNSR As cStocktakeCreateNewStocktakeRequest) As cStocktakeCreateNewStocktakeResponse
            Dim results() As Object = Me.Invoke("createNewStocktake", New Object() {p_cSCNSR})
            Return CType(results(0),cStocktakeCreateNewStocktakeResponse)
        End Function
        
        Public Function BegincreateNewStocktake(ByVal p_cSCNSR As cStocktakeCreateNewStocktakeRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("createNewStocktake", New Object() {p_cSCNSR}, callback, asyncState)
        End Function
        
        Public Function EndcreateNewStocktake(ByVal asyncResult As System.IAsyncResult) As cStocktakeCreateNewStocktakeResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),cStocktakeCreateNewStocktakeResponse)
        End Function
        
        ''' <summary>
        ''' Unlike the other three operations, the parameter is named request, so the wrapped
        ''' element sent to the server is called request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ListStocktakes", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListStocktakes(ByVal request As cStocktakeListStocktakesRequest) As cStocktakeListStocktakesResponse
            ' The returned list arrives inside the response object at index 0; the array within it
            ' may still be Nothing.
            Dim results() As Object = Me.Invoke("ListStocktakes", New Object() {request})
            Return CType(results(0),cStocktakeListStocktakesResponse)
        End Function
        
        Public Function BeginListStocktakes(ByVal request As cStocktakeListStocktakesRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ListStocktakes", New Object() {request}, callback, asyncState)
        End Function
        
        Public Function EndListStocktakes(ByVal asyncResult As System.IAsyncResult) As cStocktakeListStocktakesResponse
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),cStocktakeListStocktakesResponse)
        End Function
    End Class
    
    ''' <summary>
    ''' Identifies one item within one stocktake by ID. Both Integers default to 0 and are always
    ''' sent, so a request built without setting them names item 0 of stocktake 0.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStocktakeCancelItemRequest
        Inherits POSPDA.PDAStocktakeSvc.cBaseRequestClass
        
        Private iItemIDField As Integer
        
        Private iStocktakeIDField As Integer
        
        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set
                Me.iItemIDField = value
            End Set
        End Property
        
        Public Property iStocktakeID() As Integer
            Get
                Return Me.iStocktakeIDField
            End Get
            Set
                Me.iStocktakeIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Fields sent with every stocktake request. The four XmlInclude entries let a request held in
    ''' a cBaseRequestClass variable still serialize as its concrete subtype; a new request subtype
    ''' needs its own entry here.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cStocktakeCommitStocktakeRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cStocktakeCreateNewStocktakeRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cStocktakeCancelItemRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cStocktakeListStocktakesRequest))>  _
    Public Class cBaseRequestClass
        
        Private sPDAIDField As String
        
        Private sPDANameField As String
        
        Private iPDAUserIDField As Integer
        
        ''' <summary>
        ''' Text behind IPAddress; the element on the wire takes the property name, not this field
        ''' name.
        ''' </summary>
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
        
        ''' <summary>
        ''' Defaults to 0 and is always sent, so a request with no user set carries a user ID of 0.
        ''' </summary>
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
    ''' Plain string pair with public read/write Key and Value, a shape XmlSerializer can write and
    ''' read back, unlike the framework KeyValuePair structure whose properties are read-only.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class KeyValuePairSerializable
        
        Private keyField As String
        
        Private valueField As String
        
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base of the four stocktake responses. Its XmlInclude list must name every subtype for the
    ''' serializer to accept that subtype in a base-typed position.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cStocktakeCreateNewStocktakeResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cStocktakeListStocktakesResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cStocktakeCancelItemResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cStocktakeCommitStocktakeResponse))>  _
    Public Class cBaseResponseClass
        
        ''' <summary>
        ''' Defaults to False, so a reply missing bLoggedIn or bSuccess reads as not logged in or
        ''' not successful.
        ''' </summary>
        Private bLoggedInField As Boolean
        
        Private bSuccessField As Boolean
        
        ''' <summary>
        ''' Stays Nothing when the reply carries no error text, so test for Nothing before showing
        ''' it.
        ''' </summary>
        Private sErrorMsgField As String
        
        Private sPDAIDField As String
        
        Private sPDANameField As String
        
        Private iPAddressField As String
        
        Private sResponseMsgField As String
        
        ''' <summary>
        ''' Reads as 0 when the reply omits it.
        ''' </summary>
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
    
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStocktakeListStocktakesResponse
        Inherits POSPDA.PDAStocktakeSvc.cBaseResponseClass
        
        ''' <summary>
        ''' Nothing when the lkvpsList element is absent and an empty array when it is present but
        ''' empty, so guard both cases before looping.
        ''' </summary>
        Private lkvpsListField() As KeyValuePairSerializable
        
        Public Property lkvpsList() As KeyValuePairSerializable()
            Get
                Return Me.lkvpsListField
            End Get
            Set
                Me.lkvpsListField = value
            End Set
        End Property
    End Class
    
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStocktakeCreateNewStocktakeResponse
        Inherits POSPDA.PDAStocktakeSvc.cBaseResponseClass
        
        ''' <summary>
        ''' Reads as 0 if the reply omits it, so a 0 here does not tell apart a missing value from a
        ''' stocktake whose ID is 0.
        ''' </summary>
        Private iStocktakeIDField As Integer
        
        Public Property iStocktakeID() As Integer
            Get
                Return Me.iStocktakeIDField
            End Get
            Set
                Me.iStocktakeIDField = value
            End Set
        End Property
    End Class
    
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStocktakeCommitStocktakeResponse
        Inherits POSPDA.PDAStocktakeSvc.cBaseResponseClass
        
        ''' <summary>
        ''' Reads as 0 when the reply omits it, the same as in the create response.
        ''' </summary>
        Private iStocktakeIDField As Integer
        
        Public Property iStocktakeID() As Integer
            Get
                Return Me.iStocktakeIDField
            End Get
            Set
                Me.iStocktakeIDField = value
            End Set
        End Property
    End Class
    
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStocktakeCancelItemResponse
        Inherits POSPDA.PDAStocktakeSvc.cBaseResponseClass
        
        ''' <summary>
        ''' Both IDs read as 0 when missing from the reply.
        ''' </summary>
        Private iItemIDField As Integer
        
        Private iStocktakeIDField As Integer
        
        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set
                Me.iItemIDField = value
            End Set
        End Property
        
        Public Property iStocktakeID() As Integer
            Get
                Return Me.iStocktakeIDField
            End Get
            Set
                Me.iStocktakeIDField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds no fields, so the message carries only the inherited device and user fields.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStocktakeListStocktakesRequest
        Inherits POSPDA.PDAStocktakeSvc.cBaseRequestClass
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStocktakeCreateNewStocktakeRequest
        Inherits POSPDA.PDAStocktakeSvc.cBaseRequestClass
        
        ''' <summary>
        ''' Always sent, and sent as 0 if never set.
        ''' </summary>
        Private iStocktakeIDField As Integer
        
        Public Property iStocktakeID() As Integer
            Get
                Return Me.iStocktakeIDField
            End Get
            Set
                Me.iStocktakeIDField = value
            End Set
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStocktakeCommitStocktakeRequest
        Inherits POSPDA.PDAStocktakeSvc.cBaseRequestClass
        
        ''' <summary>
        ''' Always sent; a commit request built without setting it names stocktake 0.
        ''' </summary>
        Private iStocktakeIDField As Integer
        
        Public Property iStocktakeID() As Integer
            Get
                Return Me.iStocktakeIDField
            End Get
            Set
                Me.iStocktakeIDField = value
            End Set
        End Property
    End Class
    
End Namespace
