' Declares the XML-serializable message classes for the min/max web service: a request base and a
' response base, a request and response for fetching order methods, and a request and response
' carrying an item's min, max, order method and stock figures. cBaseRequestClass holds the device
' and user identity fields inherited by cGetOrderMethodRequest and cMinMaxRequest.
' cBaseResponseClass holds the login, success, error and identity fields inherited by
' cGetOrderMethodResponse and cMinMaxResponse. XmlInclude attributes on each base name its
' subclasses, so XmlSerializer can write and read them through a base-typed reference.
' cGetOrderMethodResponse returns an array of cOrderMethodInfo entries, and every class is a
' property bag over private fields with no logic or required call order.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAMinMaxSvc
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cGetOrderMethodRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' The only value this request adds; an unset ID is written as 0, so the service receives
        ''' it as an ordinary number rather than as missing.
        ''' </summary>
        Private iOrderMethodIDField As Integer
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property iOrderMethodID() As Integer
            Get
                Return Me.iOrderMethodIDField
            End Get
            Set
                Me.iOrderMethodIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cMinMaxRequest)),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cGetOrderMethodRequest))>  _
    Public Class cBaseRequestClass
        
        ''' <summary>
        ''' The XmlInclude attributes on this class name cMinMaxRequest and cGetOrderMethodRequest,
        ''' letting XmlSerializer accept either where a cBaseRequestClass is declared; a further
        ''' subclass would need its own XmlInclude entry to be handled that way.
        ''' </summary>
        Private sPDAIDField As String
        
        Private sPDANameField As String
        
        ''' <summary>
        ''' The user ID is an Integer and always written, as 0 when unset, whereas the string
        ''' identity fields are omitted when Nothing.
        ''' </summary>
        Private iPDAUserIDField As Integer
        
        ''' <summary>
        ''' The field is iPAddressField, but the property, and so the XML element, is IPAddress; the
        ''' element name follows the property.
        ''' </summary>
        Private iPAddressField As String
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            ' The public parameterless constructor is what XmlSerializer calls when it creates a
            ' request object; it sets nothing, so every field keeps its type default.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property sPDAID() As String
            Get
                Return Me.sPDAIDField
            End Get
            Set
                Me.sPDAIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sPDAName() As String
            Get
                Return Me.sPDANameField
            End Get
            Set
                Me.sPDANameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iPDAUserID() As Integer
            Get
                Return Me.iPDAUserIDField
            End Get
            Set
                Me.iPDAUserIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IPAddress() As String
            Get
                Return Me.iPAddressField
            End Get
            Set
                Me.iPAddressField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class cOrderMethodInfo
        
        ''' <summary>
        ''' One entry of the order-method array in cGetOrderMethodResponse; it has no base class, so
        ''' it carries no identity or status fields.
        ''' </summary>
        Private iOrderMethedIDField As Integer
        
        Private sMethodCodeField As String
        
        Private sMethodDescriptionField As String
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property iOrderMethedID() As Integer
            Get
                Return Me.iOrderMethedIDField
            End Get
            Set
                Me.iOrderMethedIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sMethodCode() As String
            Get
                Return Me.sMethodCodeField
            End Get
            Set
                Me.sMethodCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sMethodDescription() As String
            Get
                Return Me.sMethodDescriptionField
            End Get
            Set
                Me.sMethodDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cGetOrderMethodResponse)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cMinMaxResponse))>  _
    Public Class cBaseResponseClass
        
        ''' <summary>
        ''' XmlInclude on this class names cGetOrderMethodResponse and cMinMaxResponse, so the
        ''' serializer can read either through a base-typed reference; both expose these status
        ''' fields the same way.
        ''' </summary>
        Private bLoggedInField As Boolean
        
        ''' <summary>
        ''' Both flags start False, so a response whose XML lacks bLoggedIn or bSuccess deserializes
        ''' as not logged in and not successful.
        ''' </summary>
        Private bSuccessField As Boolean
        
        ''' <summary>
        ''' An absent error element leaves sErrorMsg as Nothing, while an empty element sets it to
        ''' an empty string.
        ''' </summary>
        Private sErrorMsgField As String
        
        Private sPDAIDField As String
        
        Private sPDANameField As String
        
        Private iPAddressField As String
        
        Private sResponseMsgField As String
        
        ''' <summary>
        ''' A missing version element leaves iVersion at 0.
        ''' </summary>
        Private iVersionField As Integer
        
        Private iPDAUserIDField As Integer
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property bLoggedIn() As Boolean
            Get
                Return Me.bLoggedInField
            End Get
            Set
                Me.bLoggedInField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property bSuccess() As Boolean
            Get
                Return Me.bSuccessField
            End Get
            Set
                Me.bSuccessField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sErrorMsg() As String
            Get
                Return Me.sErrorMsgField
            End Get
            Set
                Me.sErrorMsgField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sPDAID() As String
            Get
                Return Me.sPDAIDField
            End Get
            Set
                Me.sPDAIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sPDAName() As String
            Get
                Return Me.sPDANameField
            End Get
            Set
                Me.sPDANameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IPAddress() As String
            Get
                Return Me.iPAddressField
            End Get
            Set
                Me.iPAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sResponseMsg() As String
            Get
                Return Me.sResponseMsgField
            End Get
            Set
                Me.sResponseMsgField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iVersion() As Integer
            Get
                Return Me.iVersionField
            End Get
            Set
                Me.iVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iPDAUserID() As Integer
            Get
                Return Me.iPDAUserIDField
            End Get
            Set
                Me.iPDAUserIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cMinMaxResponse
        Inherits cBaseResponseClass
        
        ''' <summary>
        ''' Carries an item's ID, descriptions, min and max, order method and stock figures on top
        ''' of the base response status.
        ''' </summary>
        Private iItemIDField As Integer
        
        Private sFullDescriptionField As String
        
        Private sArticleProductNumberField As String
        
        ''' <summary>
        ''' bDuplicatedBarcode and sItemDelimiter exist with the same names and types on
        ''' cMinMaxRequest, so their values can be copied onto a later request without conversion.
        ''' </summary>
        Private bDuplicatedBarcodeField As Boolean
        
        Private sItemDelimiterField As String
        
        ''' <summary>
        ''' Nothing here keeps iMin at or below iMax; the class stores whatever values the XML
        ''' holds.
        ''' </summary>
        Private iMinField As Integer
        
        Private iMaxField As Integer
        
        ''' <summary>
        ''' The order method arrives both as an Integer and as the method code string; the two are
        ''' stored separately and nothing checks that they agree.
        ''' </summary>
        Private iOrderMethodField As Integer
        
        Private sMethodCodeField As String
        
        Private sFullCategoryField As String
        
        ''' <summary>
        ''' dCurrentSOH and dROS are Doubles while iMin and iMax are Integers, so in VB a comparison
        ''' of a stock figure of 7.5 with a max of 10 widens the 10 to a Double; a missing element
        ''' reads as 0.
        ''' </summary>
        Private dCurrentSOHField As Double
        
        Private dROSField As Double
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set
                Me.iItemIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sFullDescription() As String
            Get
                Return Me.sFullDescriptionField
            End Get
            Set
                Me.sFullDescriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sArticleProductNumber() As String
            Get
                Return Me.sArticleProductNumberField
            End Get
            Set
                Me.sArticleProductNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property bDuplicatedBarcode() As Boolean
            Get
                Return Me.bDuplicatedBarcodeField
            End Get
            Set
                Me.bDuplicatedBarcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sItemDelimiter() As String
            Get
                Return Me.sItemDelimiterField
            End Get
            Set
                Me.sItemDelimiterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iMin() As Integer
            Get
                Return Me.iMinField
            End Get
            Set
                Me.iMinField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iMax() As Integer
            Get
                Return Me.iMaxField
            End Get
            Set
                Me.iMaxField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iOrderMethod() As Integer
            Get
                Return Me.iOrderMethodField
            End Get
            Set
                Me.iOrderMethodField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sMethodCode() As String
            Get
                Return Me.sMethodCodeField
            End Get
            Set
                Me.sMethodCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sFullCategory() As String
            Get
                Return Me.sFullCategoryField
            End Get
            Set
                Me.sFullCategoryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dCurrentSOH() As Double
            Get
                Return Me.dCurrentSOHField
            End Get
            Set
                Me.dCurrentSOHField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dROS() As Double
            Get
                Return Me.dROSField
            End Get
            Set
                Me.dROSField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cGetOrderMethodResponse
        Inherits cBaseResponseClass
        
        ''' <summary>
        ''' A single order method ID is carried alongside the array of cOrderMethodInfo entries.
        ''' </summary>
        Private iOrderMethodIDField As Integer
        
        ''' <summary>
        ''' XmlSerializer writes this array as a wrapper element holding one cOrderMethodInfo
        ''' element per entry; if the wrapper is absent the array stays Nothing, so callers must
        ''' check for Nothing as well as for zero length before indexing.
        ''' </summary>
        Private lstOrderMethodInfoField() As cOrderMethodInfo
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property iOrderMethodID() As Integer
            Get
                Return Me.iOrderMethodIDField
            End Get
            Set
                Me.iOrderMethodIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lstOrderMethodInfo() As cOrderMethodInfo()
            Get
                ' The getter returns the stored array itself, so changes a caller makes to its
                ' elements are seen by every other holder of this response.
                Return Me.lstOrderMethodInfoField
            End Get
            Set
                Me.lstOrderMethodInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class cMinMaxRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' String members such as sLogMessage are omitted from the XML when Nothing, while the
        ''' Integer and Boolean members are always written, using their defaults when unset.
        ''' </summary>
        Private sLogMessageField As String
        
        Private sArticleProductNumberField As String
        
        ''' <summary>
        ''' As on cMinMaxResponse, the order method is sent both as an ID and as a code; each is set
        ''' separately and nothing here ties one to the other.
        ''' </summary>
        Private iOrderMethodIDField As Integer
        
        Private sMethodCodeField As String
        
        ''' <summary>
        ''' The min and max values are sent as given, with no check of their order or sign.
        ''' </summary>
        Private iMinField As Integer
        
        Private iMaxField As Integer
        
        Private bDuplicatedBarcodeField As Boolean
        
        Private sItemDelimiterField As String
        
        ''' <summary>
        ''' bPerformUpdate and bFirstItemScan are independent Booleans written on every request; a
        ''' request that never sets them sends False for both.
        ''' </summary>
        Private bPerformUpdateField As Boolean
        
        Private bFirstItemScanField As Boolean
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property sLogMessage() As String
            Get
                Return Me.sLogMessageField
            End Get
            Set
                Me.sLogMessageField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sArticleProductNumber() As String
            Get
                Return Me.sArticleProductNumberField
            End Get
            Set
                Me.sArticleProductNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iOrderMethodID() As Integer
            Get
                Return Me.iOrderMethodIDField
            End Get
            Set
                Me.iOrderMethodIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sMethodCode() As String
            Get
                Return Me.sMethodCodeField
            End Get
            Set
                Me.sMethodCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iMin() As Integer
            Get
                Return Me.iMinField
            End Get
            Set
                Me.iMinField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iMax() As Integer
            Get
                Return Me.iMaxField
            End Get
            Set
                Me.iMaxField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property bDuplicatedBarcode() As Boolean
            Get
                Return Me.bDuplicatedBarcodeField
            End Get
            Set
                Me.bDuplicatedBarcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sItemDelimiter() As String
            Get
                Return Me.sItemDelimiterField
            End Get
            Set
                Me.sItemDelimiterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property bPerformUpdate() As Boolean
            Get
                Return Me.bPerformUpdateField
            End Get
            Set
                Me.bPerformUpdateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property bFirstItemScan() As Boolean
            Get
                Return Me.bFirstItemScanField
            End Get
            Set
                Me.bFirstItemScanField = value
            End Set
        End Property
    End Class
End Namespace
