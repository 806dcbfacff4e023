' Declares the XML-serializable message classes that the PDA client exchanges with the item-list
' web service. There are request classes for scanning an item, setting its quantity, removing it,
' fetching a list's items, listing lists, creating a list, printing a list, and listing label
' designs and printers, plus one response that returns a list ID after a commit. Every request
' here derives from cBaseRequestClass and the response from cBaseResponseClass, so whatever those
' bases declare travels with each message. Each class is a property bag in which every public
' read/write property wraps one private field. XmlSerializer writes and reads those properties by
' name, and nothing in these classes runs logic, so callers may set properties in any order before
' a call.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAItemListSvc
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class cItemListCommitItemListResponse
        Inherits cBaseResponseClass
        
        ''' <summary>
        ''' After a commit the service sends the list ID back here; an Integer element missing from
        ''' the XML leaves this at 0, so 0 cannot be told apart from an unset value.
        ''' </summary>
        Private iItemListIDField As Integer
        
        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to build the object while reading
        ''' a response; this one only runs the base constructor, so every field starts at its type
        ''' default (0, False or Nothing).
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property iItemListID() As Integer
            Get
                ' The property name, not the backing field name, becomes the XML element name, so
                ' renaming iItemListID would change the element the service receives.
                Return Me.iItemListIDField
            End Get
            Set
                Me.iItemListIDField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cItemListSetItemQtyRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' A Double, so fractional quantities such as 2.5 can be sent; an unset quantity goes out
        ''' as 0.
        ''' </summary>
        Private dItemQtyField As Double
        
        ''' <summary>
        ''' The request names both the item and its list; either left unset is still written, as 0,
        ''' because XmlSerializer always emits Integer members here.
        ''' </summary>
        Private iItemIDField As Integer
        
        Private iItemListIDField As Integer
        
        ''' <summary>
        ''' XmlSerializer omits a String member that is Nothing but writes an empty element for an
        ''' empty string, so those two cases reach the service differently.
        ''' </summary>
        Private sArticleProductNumberField As String
        
        Private sItemDescField As String
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property dItemQty() As Double
            Get
                Return Me.dItemQtyField
            End Get
            Set
                Me.dItemQtyField = value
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
        Public Property iItemListID() As Integer
            Get
                Return Me.iItemListIDField
            End Get
            Set
                Me.iItemListIDField = value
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
        Public Property sItemDesc() As String
            Get
                Return Me.sItemDescField
            End Get
            Set
                Me.sItemDescField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cItemListScanItemRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' Carries only the target list and the scanned article product number; unlike
        ''' cItemListSetItemQtyRequest it sends no item ID, quantity or description.
        ''' </summary>
        Private iItemListIDField As Integer
        
        Private sArticleProductNumberField As String
        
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
        Public Property sArticleProductNumber() As String
            Get
                Return Me.sArticleProductNumberField
            End Get
            Set
                Me.sArticleProductNumberField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cItemListRemoveItemRequest
        Inherits cBaseRequestClass
        
        Private iItemIDField As Integer
        
        Private iItemListIDField As Integer
        
        ''' <summary>
        ''' The line order is sent together with the item ID and list ID, and each goes out as 0 if
        ''' the caller never sets it.
        ''' </summary>
        Private iLineOrderField As Integer
        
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
        Public Property iItemListID() As Integer
            Get
                Return Me.iItemListIDField
            End Get
            Set
                Me.iItemListIDField = value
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
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cItemListListItemListsRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' This flag is the only value the list request adds; as a Boolean it starts False, so a
        ''' caller that never sets ShowOtherList sends False.
        ''' </summary>
        Private showOtherListField As Boolean
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property ShowOtherList() As Boolean
            Get
                ' The element is named ShowOtherList after the property, not showOtherList after
                ' the field.
                Return Me.showOtherListField
            End Get
            Set
                Me.showOtherListField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/")>  _
    Public Class cItemListGetItemsRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' The sole request value naming the list whose items are wanted; an unset ID is sent as 0.
        ''' </summary>
        Private iItemListIDField As Integer
        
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
    End Class
    
    '''<remarks/>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class cItemListCreateNewItemListRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' The request carries an ID as well as the description; if the caller leaves the ID unset
        ''' it is written as 0.
        ''' </summary>
        Private iItemListIDField As Integer
        
        ''' <summary>
        ''' The XML element is ItemListDescription, taken from the property, and is left out
        ''' entirely when the description is Nothing.
        ''' </summary>
        Private itemListDescriptionField As String
        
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
        Public Property ItemListDescription() As String
            Get
                Return Me.itemListDescriptionField
            End Get
            Set
                Me.itemListDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class cItemListPrintItemListRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' Private fields are declared in a different order from the properties; XmlSerializer
        ''' ignores private fields, so this order has no effect on the XML.
        ''' </summary>
        Private sHostNameField As String
        
        Private iItemListIDField As Integer
        
        Private iLabelCountField As Integer
        
        Private sPrinterNameField As String
        
        ''' <summary>
        ''' The label design ID, code and description are set independently; nothing here keeps them
        ''' consistent with one another.
        ''' </summary>
        Private iLabelDesignIDField As Integer
        
        Private sLabelCodeField As String
        
        Private sLabelDescriptionField As String
        
        ''' <summary>
        ''' Unlike every other backing field in these classes, this one is typed Object: it stays
        ''' Nothing until iPrintOffset is set and then holds a boxed Integer.
        ''' </summary>
        Private m_iPrintOffset As Object
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Property iPrintOffset() As Integer
            Get
                ' CInt(Nothing) yields 0, so reading iPrintOffset before any set returns 0; after
                ' setting 5 the boxed 5 is converted back to 5.
                Return CInt(Me.m_iPrintOffset)
            End Get
            Set
                ' Assigning boxes the Integer into the Object field; since only this Integer
                ' setter writes the field, the getter's CInt is never handed a non-numeric value.
                Me.m_iPrintOffset = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sHostName() As String
            Get
                Return Me.sHostNameField
            End Get
            Set
                Me.sHostNameField = value
            End Set
        End Property
        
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
        Public Property iLabelCount() As Integer
            Get
                ' An unset label count is sent as 0.
                Return Me.iLabelCountField
            End Get
            Set
                Me.iLabelCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sPrinterName() As String
            Get
                ' Printer name and host name are plain strings; when Nothing they are left out of
                ' the XML.
                Return Me.sPrinterNameField
            End Get
            Set
                Me.sPrinterNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property iLabelDesignID() As Integer
            Get
                Return Me.iLabelDesignIDField
            End Get
            Set
                Me.iLabelDesignIDField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sLabelCode() As String
            Get
                Return Me.sLabelCodeField
            End Get
            Set
                Me.sLabelCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sLabelDescription() As String
            Get
                Return Me.sLabelDescriptionField
            End Get
            Set
                Me.sLabelDescriptionField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class cItemListLabelDesignsRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' Adds no fields of its own, so the message carries only what cBaseRequestClass declares.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class cItemListPrinterListRequest
        Inherits cBaseRequestClass
        
        ''' <summary>
        ''' Like cItemListLabelDesignsRequest, this request adds no fields and sends only the
        ''' base-class values.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
        End Sub
    End Class
End Namespace
