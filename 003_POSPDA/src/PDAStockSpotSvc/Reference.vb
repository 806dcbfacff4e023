' Declares the XML data shapes exchanged with the stock spot web service: requests to select and
' to update a stock spot, responses for update, select and list, and the two record types a
' response can carry. Every class is a set of public read/write properties over private fields,
' which is the form XmlSerializer reads and writes, so each property name becomes an element name
' in the service namespace. The three responses inherit status and device fields from
' cBaseResponseClass, which lists them with XmlInclude so an instance typed as the base still
' travels as its real subtype. A select response holds one cStockSpotDetail, while a list response
' holds an array of cStockSpotInfo.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAStockSpotSvc
    
    ''' <summary>
    ''' Request that identifies a stock spot by ID, parent ID, code and full path, inheriting
    ''' further fields from cBaseRequestClass. An Integer left unset still goes out as 0 because
    ''' XmlSerializer always writes value types, so the receiver cannot tell an unset ID from an ID
    ''' of 0.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cSelectStockSpotRequest
        Inherits POSPDA.PDAStockSpotSvc.cBaseRequestClass
        
        ''' <summary>
        ''' Defaults to 0, so a request built without setting it carries an iStockSpotID element
        ''' containing 0 rather than omitting the element.
        ''' </summary>
        Private iStockSpotIDField As Integer
        
        Private iParentSpotIDField As Integer
        
        ''' <summary>
        ''' String fields default to Nothing, and XmlSerializer leaves a Nothing string out of the
        ''' XML entirely instead of sending an empty element.
        ''' </summary>
        Private sCodeField As String
        
        Private sFullPathField As String
        
        Public Property iStockSpotID() As Integer
            Get
                Return Me.iStockSpotIDField
            End Get
            Set
                Me.iStockSpotIDField = value
            End Set
        End Property
        
        Public Property iParentSpotID() As Integer
            Get
                Return Me.iParentSpotIDField
            End Get
            Set
                Me.iParentSpotIDField = value
            End Set
        End Property
        
        Public Property sCode() As String
            Get
                Return Me.sCodeField
            End Get
            Set
                Me.sCodeField = value
            End Set
        End Property
        
        Public Property sFullPath() As String
            Get
                Return Me.sFullPathField
            End Get
            Set
                Me.sFullPathField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base of every response in this namespace. The three XmlInclude entries register the derived
    ''' responses with XmlSerializer; without the entry for a subtype, serializing that subtype
    ''' through a base-typed reference fails because the serializer does not expect the derived
    ''' type.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cUpdateStockSpotResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cListStockSpotResponse)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cSelectStockSpotResponse)),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class cBaseResponseClass
        
        ''' <summary>
        ''' bLoggedIn and bSuccess default to False, so a response whose XML lacks these elements
        ''' reads as not logged in and not successful.
        ''' </summary>
        Private bLoggedInField As Boolean
        
        Private bSuccessField As Boolean
        
        ''' <summary>
        ''' sErrorMsg, like the other String fields here, stays Nothing when the response carries no
        ''' matching element, so test for Nothing before using its text.
        ''' </summary>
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
        
        ''' <summary>
        ''' The XML element is named IPAddress after this property; the private backing field name
        ''' never reaches the wire.
        ''' </summary>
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
        
        ''' <summary>
        ''' iVersion and iPDAUserID read as 0 whenever the response omits them, which is
        ''' indistinguishable from a real value of 0.
        ''' </summary>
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
    ''' Response to an update. It adds item fields (iItemID, sFullDescription,
    ''' sArticleProductNumber), spot fields (iStockSpotID, sStockSpotfullCode), a duplicate-barcode
    ''' flag and a delimiter string to the inherited status fields.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cUpdateStockSpotResponse
        Inherits POSPDA.PDAStockSpotSvc.cBaseResponseClass
        
        Private iItemIDField As Integer
        
        Private sFullDescriptionField As String
        
        Private sArticleProductNumberField As String
        
        Private iStockSpotIDField As Integer
        
        ''' <summary>
        ''' Reads as False unless the response contains this element with a true value, so an absent
        ''' flag and a false flag look the same.
        ''' </summary>
        Private bDuplicatedBarcodeField As Boolean
        
        Private sItemDelimiterField As String
        
        Private sStockSpotfullCodeField As String
        
        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set
                Me.iItemIDField = value
            End Set
        End Property
        
        Public Property sFullDescription() As String
            Get
                Return Me.sFullDescriptionField
            End Get
            Set
                Me.sFullDescriptionField = value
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
        
        Public Property iStockSpotID() As Integer
            Get
                Return Me.iStockSpotIDField
            End Get
            Set
                Me.iStockSpotIDField = value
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
        
        Public Property sStockSpotfullCode() As String
            Get
                Return Me.sStockSpotfullCodeField
            End Get
            Set
                Me.sStockSpotfullCodeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Single-result response. SelectedStockSpot stays Nothing if the reply has no
    ''' SelectedStockSpot element, so check bSuccess and test for Nothing before reading its
    ''' properties.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cSelectStockSpotResponse
        Inherits POSPDA.PDAStockSpotSvc.cBaseResponseClass
        
        Private selectedStockSpotField As POSPDA.PDAStockSpotSvc.cStockSpotDetail
        
        Public Property SelectedStockSpot() As POSPDA.PDAStockSpotSvc.cStockSpotDetail
            Get
                Return Me.selectedStockSpotField
            End Get
            Set
                Me.selectedStockSpotField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' List response holding an array of cStockSpotInfo.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cListStockSpotResponse
        Inherits POSPDA.PDAStockSpotSvc.cBaseResponseClass
        
        ''' <summary>
        ''' Nothing when the lStockSpot element is absent, and an empty array when the element is
        ''' present with no children, so code that loops over it must handle both.
        ''' </summary>
        Private lStockSpotField() As POSPDA.PDAStockSpotSvc.cStockSpotInfo
        
        Public Property lStockSpot() As POSPDA.PDAStockSpotSvc.cStockSpotInfo()
            Get
                Return Me.lStockSpotField
            End Get
            Set
                Me.lStockSpotField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' cStockSpotDetail and cStockSpotInfo have the same four properties but are separate types, so
    ''' neither can be assigned to the other; moving data between them means copying each property.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStockSpotDetail
        
        ''' <summary>
        ''' Defaults to 0 when the element is absent from the XML.
        ''' </summary>
        Private iLevelField As Integer
        
        Private iStockSpotIDField As Integer
        
        Private sCodeField As String
        
        Private sFullPathField As String
        
        Public Property iLevel() As Integer
            Get
                Return Me.iLevelField
            End Get
            Set
                Me.iLevelField = value
            End Set
        End Property
        
        Public Property iStockSpotID() As Integer
            Get
                Return Me.iStockSpotIDField
            End Get
            Set
                Me.iStockSpotIDField = value
            End Set
        End Property
        
        Public Property sCode() As String
            Get
                Return Me.sCodeField
            End Get
            Set
                Me.sCodeField = value
            End Set
        End Property
        
        Public Property sFullPath() As String
            Get
                Return Me.sFullPathField
            End Get
            Set
                Me.sFullPathField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Element type of the lStockSpot array in cListStockSpotResponse; each entry is deserialized
    ''' independently, so one entry missing a field gets that field's default (0 or Nothing) without
    ''' affecting the others.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cStockSpotInfo
        
        Private iLevelField As Integer
        
        Private iStockSpotIDField As Integer
        
        Private sCodeField As String
        
        Private sFullPathField As String
        
        Public Property iLevel() As Integer
            Get
                Return Me.iLevelField
            End Get
            Set
                Me.iLevelField = value
            End Set
        End Property
        
        Public Property iStockSpotID() As Integer
            Get
                Return Me.iStockSpotIDField
            End Get
            Set
                Me.iStockSpotIDField = value
            End Set
        End Property
        
        Public Property sCode() As String
            Get
                Return Me.sCodeField
            End Get
            Set
                Me.sCodeField = value
            End Set
        End Property
        
        Public Property sFullPath() As String
            Get
                Return Me.sFullPathField
            End Get
            Set
                Me.sFullPathField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Update request naming a spot by iStockSpotID and sStockSpotfullCode and an item by
    ''' sArticleProductNumber, plus free text in sLogMessage, on top of what cBaseRequestClass
    ''' carries.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cUpdateStockSpotRequest
        Inherits POSPDA.PDAStockSpotSvc.cBaseRequestClass
        
        Private sLogMessageField As String
        
        Private sArticleProductNumberField As String
        
        Private iStockSpotIDField As Integer
        
        Private sStockSpotfullCodeField As String
        
        Public Property sLogMessage() As String
            Get
                Return Me.sLogMessageField
            End Get
            Set
                Me.sLogMessageField = value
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
        
        ''' <summary>
        ''' Sent as 0 when not set, like every Integer property in these classes.
        ''' </summary>
        Public Property iStockSpotID() As Integer
            Get
                Return Me.iStockSpotIDField
            End Get
            Set
                Me.iStockSpotIDField = value
            End Set
        End Property
        
        Public Property sStockSpotfullCode() As String
            Get
                Return Me.sStockSpotfullCodeField
            End Get
            Set
                Me.sStockSpotfullCodeField = value
            End Set
        End Property
    End Class
    
End Namespace
