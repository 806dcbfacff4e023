' Declares the XML-serializable message classes for the order check-off web service: a request
' that commits an order against an item list, the shared request base, a purchase-order line, and
' one entry of a purchase-order list. cCommitOrderRequest inherits the device and user identity
' fields of cBaseRequestClass. The XmlInclude attributes on that base name cCommitOrderRequest and
' four other request types, so XmlSerializer can handle any of them through a base-typed
' reference. cPurchaseOrderItem and cListPurchaseOrderResponseListObject have no base class and
' carry only their own values; every class is a property bag over private fields with no logic.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAOrderCheckOffSvc
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cCommitOrderRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' The request names both the item list and the order; either left unset is written as 0.
        ''' </summary>
        Private iItemListIDField As Integer
        
        Private iOrderIDField As Integer
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property iItemListID() As Integer
            Get
                Return Me.iItemListIDField
            End Get
            Set
                Me.iItemListIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iOrderID() As Integer
            Get
                Return Me.iOrderIDField
            End Get
            Set
                Me.iOrderIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cCountRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cListPurchaseOrderRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cScanItemRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cCommitOrderRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cSelectOrderRequest)),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class cBaseRequestClass
        
        ''' <summary>
        ''' The string identity fields are omitted from the XML when Nothing, while iPDAUserID is
        ''' always written.
        ''' </summary>
        Private sPDAIDField As String
        
        Private sPDANameField As String
        
        Private iPDAUserIDField As Integer
        
        ''' <summary>
        ''' The XML element is IPAddress, after the property, not after this field's name.
        ''' </summary>
        Private iPAddressField As String
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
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
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cPurchaseOrderItem
        
        ''' <summary>
        ''' dCountQty and dQty are separate Doubles and nothing here relates them, so a line with
        ''' dQty 10 and dCountQty 4 is stored as given, and any difference is left to the code that
        ''' reads it.
        ''' </summary>
        Private dCountQtyField As Double
        
        Private dQtyField As Double
        
        Private iItemIDField As Integer
        
        ''' <summary>
        ''' Line order and item ID default to 0 when their elements are missing.
        ''' </summary>
        Private iLineOrderField As Integer
        
        ''' <summary>
        ''' sDescription20 is a plain String; nothing in this class limits its length.
        ''' </summary>
        Private sDescription20Field As String
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property dCountQty() As Double
            Get
                Return Me.dCountQtyField
            End Get
            Set
                Me.dCountQtyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dQty() As Double
            Get
                Return Me.dQtyField
            End Get
            Set
                Me.dQtyField = value
            End Set
        End Property
        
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
        Public Property iLineOrder() As Integer
            Get
                Return Me.iLineOrderField
            End Get
            Set
                Me.iLineOrderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sDescription20() As String
            Get
                Return Me.sDescription20Field
            End Get
            Set
                Me.sDescription20Field = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cListPurchaseOrderResponseListObject
        
        ''' <summary>
        ''' A Date starts at its minimum value, so an entry whose XML lacks dtSent reads as that
        ''' minimum rather than as missing; XmlSerializer writes it as an xs:dateTime.
        ''' </summary>
        Private dtSentField As Date
        
        ''' <summary>
        ''' The property is iOrderId with a lower-case d, unlike iOrderID on cCommitOrderRequest;
        ''' XML element names are case-sensitive, so the two are distinct elements.
        ''' </summary>
        Private iOrderIdField As Integer
        
        Private sDescField As String
        
        Private sSupplierCodeField As String
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property dtSent() As Date
            Get
                Return Me.dtSentField
            End Get
            Set
                Me.dtSentField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iOrderId() As Integer
            Get
                Return Me.iOrderIdField
            End Get
            Set
                Me.iOrderIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sDesc() As String
            Get
                Return Me.sDescField
            End Get
            Set
                Me.sDescField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sSupplierCode() As String
            Get
                Return Me.sSupplierCodeField
            End Get
            Set
                Me.sSupplierCodeField = value
            End Set
        End Property
    End Class
End Namespace
