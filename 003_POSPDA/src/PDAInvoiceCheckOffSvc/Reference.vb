' Defines the request and response message classes that XmlSerializer turns into XML and back for
' a SOAP web service. Every class is a plain holder of private fields exposed through public
' read/write properties, and XmlSerializer writes only those public properties. Request classes
' inherit sPDAID, sPDAName, iPDAUserID and IPAddress from cBaseRequestClass. Response classes
' inherit the same four plus status, message and version fields from cBaseResponseClass. Both base
' classes list their derived types in XmlInclude attributes, so a subclass can travel where the
' base type is declared. cInvoiceItem is the shared line-item shape carried in both directions.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAInvoiceCheckOffSvc

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these property bodies.
    ''' DesignerCategory("code") keeps the IDE from opening the class in a visual designer. XmlType
    ''' puts the serialized type in the service namespace, so both ends must agree on that namespace
    ''' string.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cCommitRequest
        Inherits cBaseRequestClass

        ''' <summary>
        ''' Uses the same property name and Integer array type as cSelectInvoiceRequest,
        ''' cScanItemRequest, cReviewRequest and cCountRequest, so every one of them serializes this
        ''' list under the same element name.
        ''' </summary>
        Private lSelectedInvoiceIDsField() As Integer

        ''' <summary>
        ''' Each element is a full cInvoiceItem, so all of an item's quantity, ID and text
        ''' properties go back with the request, not just its key.
        ''' </summary>
        Private lstContentsField() As cInvoiceItem

        ''' <summary>
        ''' XmlSerializer names the element after the property and not after the private field, so
        ''' renaming this property changes the wire format. An array set to Nothing is omitted and
        ''' comes back as Nothing, while an empty array is written as an empty element and comes
        ''' back with zero length.
        ''' </summary>
        Public Property lSelectedInvoiceIDs() As Integer()
            Get
                Return Me.lSelectedInvoiceIDsField
            End Get
            Set(value As Integer())
                Me.lSelectedInvoiceIDsField = value
            End Set
        End Property

        ''' <summary>
        ''' The element is named LstContents, with an upper-case L, because the property name is
        ''' used and not the lower-case field name.
        ''' </summary>
        Public Property LstContents() As cInvoiceItem()
            Get
                Return Me.lstContentsField
            End Get
            Set(value As cInvoiceItem())
                Me.lstContentsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The line-item record used in the contents arrays of cCommitRequest, cSelectInvoiceResponse,
    ''' cReviewResponse and cCountResponse. XmlSerializer needs a public parameterless constructor,
    ''' which this class gets implicitly because it declares none.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cInvoiceItem

        ''' <summary>
        ''' Double lets fractional amounts round-trip. For example, dCountQty 10.5 and dQty 12 are
        ''' written as 10.5 and 12 and read back unchanged.
        ''' </summary>
        Private dCountQtyField As Double

        Private dQtyField As Double

        ''' <summary>
        ''' An absent element leaves a value-type property at its default, so a missing ID reads as
        ''' 0 and not as Nothing.
        ''' </summary>
        Private iElecInvoiceIDField As Integer

        Private iItemIDField As Integer

        ''' <summary>
        ''' In the shown messages, iLineOrder travels alongside an invoice ID, as in
        ''' cRemoveItemRequest, cRaiseCreditRequest and cCountRequest.
        ''' </summary>
        Private iLineOrderField As Integer

        ''' <summary>
        ''' Short is serialized as xs:short, so any value outside -32768 to 32767 cannot be
        ''' deserialized into this property. The type matches iReasonID on cRaiseCreditRequest.
        ''' </summary>
        Private ireasonidField As Short

        ''' <summary>
        ''' A string left as Nothing is omitted from the XML and reads back as Nothing, which is not
        ''' the same as an empty string.
        ''' </summary>
        Private sDescription20Field As String

        Private sOrdercodeField As String

        Public Property dCountQty() As Double
            Get
                Return Me.dCountQtyField
            End Get
            Set(value As Double)
                Me.dCountQtyField = value
            End Set
        End Property

        Public Property dQty() As Double
            Get
                Return Me.dQtyField
            End Get
            Set(value As Double)
                Me.dQtyField = value
            End Set
        End Property

        Public Property iElecInvoiceID() As Integer
            Get
                Return Me.iElecInvoiceIDField
            End Get
            Set(value As Integer)
                Me.iElecInvoiceIDField = value
            End Set
        End Property

        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set(value As Integer)
                Me.iItemIDField = value
            End Set
        End Property

        Public Property iLineOrder() As Integer
            Get
                Return Me.iLineOrderField
            End Get
            Set(value As Integer)
                Me.iLineOrderField = value
            End Set
        End Property

        ''' <summary>
        ''' The property keeps the all-lower-case name ireasonid, and that name is the element name
        ''' on the wire. cRaiseCreditRequest spells its own property iReasonID, so the two elements
        ''' differ in case.
        ''' </summary>
        Public Property ireasonid() As Short
            Get
                Return Me.ireasonidField
            End Get
            Set(value As Short)
                Me.ireasonidField = value
            End Set
        End Property

        Public Property sDescription20() As String
            Get
                Return Me.sDescription20Field
            End Get
            Set(value As String)
                Me.sDescription20Field = value
            End Set
        End Property

        Public Property sOrdercode() As String
            Get
                Return Me.sOrdercodeField
            End Get
            Set(value As String)
                Me.sOrdercodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A string-only key/value pair for XML. Generic KeyValuePair does not serialize with
    ''' XmlSerializer, because its Key and Value properties are read-only.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class KeyValuePairSerializable

        Private keyField As String

        Private valueField As String

        ''' <summary>
        ''' Both Key and Value are strings, so a numeric key must be formatted by the sender and
        ''' parsed by the receiver.
        ''' </summary>
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set(value As String)
                Me.keyField = value
            End Set
        End Property

        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set(value As String)
                Me.valueField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One row in the array returned by cListInvoiceResponse.lInvoices.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cListInvoiceResponseListObject

        ''' <summary>
        ''' Date is written as xs:dateTime. A default Date that was never set still serializes, as
        ''' the minimum date value.
        ''' </summary>
        Private dtInvoiceDateField As Date

        Private iInvoiceIdField As Integer

        Private sDescField As String

        Private sInvoiceCodeField As String

        Private sSupplierCodeField As String

        Public Property dtInvoiceDate() As Date
            Get
                Return Me.dtInvoiceDateField
            End Get
            Set(value As Date)
                Me.dtInvoiceDateField = value
            End Set
        End Property

        Public Property iInvoiceId() As Integer
            Get
                Return Me.iInvoiceIdField
            End Get
            Set(value As Integer)
                Me.iInvoiceIdField = value
            End Set
        End Property

        Public Property sDesc() As String
            Get
                Return Me.sDescField
            End Get
            Set(value As String)
                Me.sDescField = value
            End Set
        End Property

        Public Property sInvoiceCode() As String
            Get
                Return Me.sInvoiceCodeField
            End Get
            Set(value As String)
                Me.sInvoiceCodeField = value
            End Set
        End Property

        Public Property sSupplierCode() As String
            Get
                Return Me.sSupplierCodeField
            End Get
            Set(value As String)
                Me.sSupplierCodeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The XmlInclude list names every response subclass, so one base-typed signature can carry any
    ''' of them. A subclass goes out with an xsi:type attribute, for example
    ''' xsi:type="cScanItemResponse". Serializing a subclass left off this list makes XmlSerializer
    ''' throw InvalidOperationException, so each new response type must be added here.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cCommitResponse)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cCreditReasonResponse)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cCountResponse)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cListInvoiceResponse)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cRaiseCreditResponse)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cRemoveItemResponse)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cScanItemResponse)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cSelectInvoiceResponse)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cReviewResponse))> _
    Public Class cBaseResponseClass

        ''' <summary>
        ''' Holds the same identity fields as cBaseRequestClass plus status fields, so a reply can
        ''' echo the caller's identity back to it.
        ''' </summary>
        Private bLoggedInField As Boolean

        ''' <summary>
        ''' Defaults to False when the element is absent, so a reply without this element reads as
        ''' unsuccessful.
        ''' </summary>
        Private bSuccessField As Boolean

        Private sErrorMsgField As String

        Private sPDAIDField As String

        Private sPDANameField As String

        ''' <summary>
        ''' The field is named iPAddressField but the property is IPAddress, and the property name
        ''' is what appears in the XML.
        ''' </summary>
        Private iPAddressField As String

        Private sResponseMsgField As String

        ''' <summary>
        ''' Defaults to 0 when absent, so a sender that does not set it cannot be told apart from
        ''' one that sends 0.
        ''' </summary>
        Private iVersionField As Integer

        Private iPDAUserIDField As Integer

        Public Property bLoggedIn() As Boolean
            Get
                Return Me.bLoggedInField
            End Get
            Set(value As Boolean)
                Me.bLoggedInField = value
            End Set
        End Property

        Public Property bSuccess() As Boolean
            Get
                Return Me.bSuccessField
            End Get
            Set(value As Boolean)
                Me.bSuccessField = value
            End Set
        End Property

        Public Property sErrorMsg() As String
            Get
                Return Me.sErrorMsgField
            End Get
            Set(value As String)
                Me.sErrorMsgField = value
            End Set
        End Property

        Public Property sPDAID() As String
            Get
                Return Me.sPDAIDField
            End Get
            Set(value As String)
                Me.sPDAIDField = value
            End Set
        End Property

        Public Property sPDAName() As String
            Get
                Return Me.sPDANameField
            End Get
            Set(value As String)
                Me.sPDANameField = value
            End Set
        End Property

        Public Property IPAddress() As String
            Get
                Return Me.iPAddressField
            End Get
            Set(value As String)
                Me.iPAddressField = value
            End Set
        End Property

        Public Property sResponseMsg() As String
            Get
                Return Me.sResponseMsgField
            End Get
            Set(value As String)
                Me.sResponseMsgField = value
            End Set
        End Property

        Public Property iVersion() As Integer
            Get
                Return Me.iVersionField
            End Get
            Set(value As Integer)
                Me.iVersionField = value
            End Set
        End Property

        Public Property iPDAUserID() As Integer
            Get
                Return Me.iPDAUserIDField
            End Get
            Set(value As Integer)
                Me.iPDAUserIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds only a contents array to the base response, with the same element name LstContents as
    ''' cCountResponse and cReviewResponse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cSelectInvoiceResponse
        Inherits cBaseResponseClass

        Private lstContentsField() As cInvoiceItem

        Public Property LstContents() As cInvoiceItem()
            Get
                Return Me.lstContentsField
            End Get
            Set(value As cInvoiceItem())
                Me.lstContentsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Describes the outcome of one scan. It holds both the expected and counted amounts, so the
    ''' caller can compare them without a second request.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cScanItemResponse
        Inherits cBaseResponseClass

        Private bNewItemField As Boolean

        ''' <summary>
        ''' Counted and expected amounts are Doubles, matching dCountQty and dQty on cInvoiceItem.
        ''' For example, a response with dExpected 6 and dCounted 4 carries a difference of 2 that
        ''' the receiver can work out itself.
        ''' </summary>
        Private dCountedField As Double

        Private dExpectedField As Double

        Private iItemIDField As Integer

        ''' <summary>
        ''' cScanItemResponse names this property iItemInvoiceID, while cInvoiceItem uses
        ''' iElecInvoiceID and the request classes use iInvoiceID. Each name is a separate XML
        ''' element.
        ''' </summary>
        Private iItemInvoiceIDField As Integer

        Private iLineOrderField As Integer

        Private sItemDetailField As String

        Private sArticleProductNumberField As String

        ''' <summary>
        ''' Boolean flags such as this one default to False when absent from the XML.
        ''' </summary>
        Private bDuplicatedBarcodeField As Boolean

        ''' <summary>
        ''' Carried as a plain string, and nothing in this class interprets its value.
        ''' </summary>
        Private sItemDelimiterField As String

        Private bModuleItemField As Boolean

        Public Property bNewItem() As Boolean
            Get
                Return Me.bNewItemField
            End Get
            Set(value As Boolean)
                Me.bNewItemField = value
            End Set
        End Property

        Public Property dCounted() As Double
            Get
                Return Me.dCountedField
            End Get
            Set(value As Double)
                Me.dCountedField = value
            End Set
        End Property

        Public Property dExpected() As Double
            Get
                Return Me.dExpectedField
            End Get
            Set(value As Double)
                Me.dExpectedField = value
            End Set
        End Property

        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set(value As Integer)
                Me.iItemIDField = value
            End Set
        End Property

        Public Property iItemInvoiceID() As Integer
            Get
                Return Me.iItemInvoiceIDField
            End Get
            Set(value As Integer)
                Me.iItemInvoiceIDField = value
            End Set
        End Property

        Public Property iLineOrder() As Integer
            Get
                Return Me.iLineOrderField
            End Get
            Set(value As Integer)
                Me.iLineOrderField = value
            End Set
        End Property

        Public Property sItemDetail() As String
            Get
                Return Me.sItemDetailField
            End Get
            Set(value As String)
                Me.sItemDetailField = value
            End Set
        End Property

        Public Property sArticleProductNumber() As String
            Get
                Return Me.sArticleProductNumberField
            End Get
            Set(value As String)
                Me.sArticleProductNumberField = value
            End Set
        End Property

        Public Property bDuplicatedBarcode() As Boolean
            Get
                Return Me.bDuplicatedBarcodeField
            End Get
            Set(value As Boolean)
                Me.bDuplicatedBarcodeField = value
            End Set
        End Property

        Public Property sItemDelimiter() As String
            Get
                Return Me.sItemDelimiterField
            End Get
            Set(value As String)
                Me.sItemDelimiterField = value
            End Set
        End Property

        Public Property bModuleItem() As Boolean
            Get
                Return Me.bModuleItemField
            End Get
            Set(value As Boolean)
                Me.bModuleItemField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Returns contents together with a list of reasons as key/value string pairs. The request
    ''' classes carry reason IDs as Short, so a receiver that needs a reason ID must convert a Key
    ''' string itself.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cReviewResponse
        Inherits cBaseResponseClass

        Private lkvpsReasonsField() As KeyValuePairSerializable

        Private lstContentsField() As cInvoiceItem

        Public Property lkvpsReasons() As KeyValuePairSerializable()
            Get
                Return Me.lkvpsReasonsField
            End Get
            Set(value As KeyValuePairSerializable())
                Me.lkvpsReasonsField = value
            End Set
        End Property

        Public Property LstContents() As cInvoiceItem()
            Get
                Return Me.lstContentsField
            End Get
            Set(value As cInvoiceItem())
                Me.lstContentsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Declares no members of its own, so on the wire it carries only the base response fields plus
    ''' an xsi:type naming this class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cRemoveItemResponse
        Inherits cBaseResponseClass
    End Class

    ''' <summary>
    ''' Empty subclass: success or failure comes back only through the inherited bSuccess, sErrorMsg
    ''' and sResponseMsg.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cRaiseCreditResponse
        Inherits cBaseResponseClass
    End Class

    ''' <summary>
    ''' lInvoices is an array of cListInvoiceResponseListObject, so it serializes as one wrapper
    ''' element holding one child element per row.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cListInvoiceResponse
        Inherits cBaseResponseClass

        Private lInvoicesField() As cListInvoiceResponseListObject

        Public Property lInvoices() As cListInvoiceResponseListObject()
            Get
                Return Me.lInvoicesField
            End Get
            Set(value As cListInvoiceResponseListObject())
                Me.lInvoicesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same single property and element name as cSelectInvoiceResponse, but its own
    ''' xsi:type keeps the two distinguishable.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cCountResponse
        Inherits cBaseResponseClass

        Private lstContentsField() As cInvoiceItem

        Public Property LstContents() As cInvoiceItem()
            Get
                Return Me.lstContentsField
            End Get
            Set(value As cInvoiceItem())
                Me.lstContentsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' No extra members, so it relies entirely on the inherited response fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cCreditReasonResponse
        Inherits cBaseResponseClass
    End Class

    ''' <summary>
    ''' An empty subclass whose value on the wire is its type name together with the inherited
    ''' status fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cCommitResponse
        Inherits cBaseResponseClass
    End Class

    ''' <summary>
    ''' Lists every request subclass for the same reason as the response base: serializing a
    ''' subclass not named here throws InvalidOperationException. cCommitRequest appears in this
    ''' list and, earlier in the namespace, inherits from this class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cCountRequest)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cListInvoiceRequest)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cRaiseCreditRequest)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cScanItemRequest)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cSelectInvoiceRequest)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cReviewRequest)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cRemoveItemRequest)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cCreditReasonRequest)), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cCommitRequest))> _
    Public Class cBaseRequestClass

        ''' <summary>
        ''' These four identity fields are inherited by every request, so each request carries them
        ''' whatever its own members are.
        ''' </summary>
        Private sPDAIDField As String

        Private sPDANameField As String

        Private iPDAUserIDField As Integer

        Private iPAddressField As String

        Public Property sPDAID() As String
            Get
                Return Me.sPDAIDField
            End Get
            Set(value As String)
                Me.sPDAIDField = value
            End Set
        End Property

        Public Property sPDAName() As String
            Get
                Return Me.sPDANameField
            End Get
            Set(value As String)
                Me.sPDANameField = value
            End Set
        End Property

        Public Property iPDAUserID() As Integer
            Get
                Return Me.iPDAUserIDField
            End Get
            Set(value As Integer)
                Me.iPDAUserIDField = value
            End Set
        End Property

        ''' <summary>
        ''' Written under the element name IPAddress, matching the property of the same name on
        ''' cBaseResponseClass.
        ''' </summary>
        Public Property IPAddress() As String
            Get
                Return Me.iPAddressField
            End Get
            Set(value As String)
                Me.iPAddressField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries only the chosen invoice IDs on top of the base identity fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cSelectInvoiceRequest
        Inherits cBaseRequestClass

        Private lSelectedInvoiceIDsField() As Integer

        Public Property lSelectedInvoiceIDs() As Integer()
            Get
                Return Me.lSelectedInvoiceIDsField
            End Get
            Set(value As Integer())
                Me.lSelectedInvoiceIDsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Carries both the selected invoice list and one specific invoice ID. Because
    ''' iSpecificInvoiceID is an Integer, leaving it unset sends 0 and not an absent value.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cScanItemRequest
        Inherits cBaseRequestClass

        Private lSelectedInvoiceIDsField() As Integer

        Private iSpecificInvoiceIDField As Integer

        ''' <summary>
        ''' Carries the same element name as sArticleProductNumber on cScanItemResponse, so a value
        ''' can be sent in the request and read back from the response under the same name.
        ''' </summary>
        Private sArticleProductNumberField As String

        Public Property lSelectedInvoiceIDs() As Integer()
            Get
                Return Me.lSelectedInvoiceIDsField
            End Get
            Set(value As Integer())
                Me.lSelectedInvoiceIDsField = value
            End Set
        End Property

        Public Property iSpecificInvoiceID() As Integer
            Get
                Return Me.iSpecificInvoiceIDField
            End Get
            Set(value As Integer)
                Me.iSpecificInvoiceIDField = value
            End Set
        End Property

        Public Property sArticleProductNumber() As String
            Get
                Return Me.sArticleProductNumberField
            End Get
            Set(value As String)
                Me.sArticleProductNumberField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same single-member shape as cSelectInvoiceRequest. Only the xsi:type tells the two apart on
    ''' the wire.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cReviewRequest
        Inherits cBaseRequestClass

        Private lSelectedInvoiceIDsField() As Integer

        Public Property lSelectedInvoiceIDs() As Integer()
            Get
                Return Me.lSelectedInvoiceIDsField
            End Get
            Set(value As Integer())
                Me.lSelectedInvoiceIDsField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The pair of iInvoiceID and iLineOrder is the only item reference this request carries. Both
    ''' are Integers that default to 0 if not set.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cRemoveItemRequest
        Inherits cBaseRequestClass

        Private iInvoiceIDField As Integer

        Private iLineOrderField As Integer

        Public Property iInvoiceID() As Integer
            Get
                Return Me.iInvoiceIDField
            End Get
            Set(value As Integer)
                Me.iInvoiceIDField = value
            End Set
        End Property

        Public Property iLineOrder() As Integer
            Get
                Return Me.iLineOrderField
            End Get
            Set(value As Integer)
                Me.iLineOrderField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds iReasonID to the same invoice ID and line order pair used by cRemoveItemRequest.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cRaiseCreditRequest
        Inherits cBaseRequestClass

        Private iInvoiceIDField As Integer

        Private iLineOrderField As Integer

        ''' <summary>
        ''' Short, so the range limit described for cInvoiceItem.ireasonid applies here too. The
        ''' element name differs from it in case.
        ''' </summary>
        Private iReasonIDField As Short

        Public Property iInvoiceID() As Integer
            Get
                Return Me.iInvoiceIDField
            End Get
            Set(value As Integer)
                Me.iInvoiceIDField = value
            End Set
        End Property

        Public Property iLineOrder() As Integer
            Get
                Return Me.iLineOrderField
            End Get
            Set(value As Integer)
                Me.iLineOrderField = value
            End Set
        End Property

        Public Property iReasonID() As Short
            Get
                Return Me.iReasonIDField
            End Get
            Set(value As Short)
                Me.iReasonIDField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' No members beyond the base identity fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cListInvoiceRequest
        Inherits cBaseRequestClass
    End Class

    ''' <summary>
    ''' Combines a single iInvoiceID with the full lSelectedInvoiceIDs array, an item reference
    ''' (iItemID, iLineOrder), the count value and two Boolean flags, in that declaration order for
    ''' serialization after the inherited fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")> _
    Public Class cCountRequest
        Inherits cBaseRequestClass

        Private bNewItemField As Boolean

        ''' <summary>
        ''' A Double, so a count such as 2.5 goes through unchanged. The count is written even when
        ''' it is 0, because value types are never omitted.
        ''' </summary>
        Private dCountField As Double

        Private iInvoiceIDField As Integer

        Private lSelectedInvoiceIDsField() As Integer

        Private iItemIDField As Integer

        Private iLineOrderField As Integer

        Private sDescriptionField As String

        ''' <summary>
        ''' bRecount and bNewItem both default to False, so a request that does not set them sends
        ''' False for each.
        ''' </summary>
        Private bRecountField As Boolean

        Public Property bNewItem() As Boolean
            Get
                Return Me.bNewItemField
            End Get
            Set(value As Boolean)
                Me.bNewItemField = value
            End Set
        End Property

        Public Property dCount() As Double
            Get
                Return Me.dCountField
            End Get
            Set(value As Double)
                Me.dCountField = value
            End Set
        End Property

        Public Property iInvoiceID() As Integer
            Get
                Return Me.iInvoiceIDField
            End Get
            Set(value As Integer)
                Me.iInvoiceIDField = value
            End Set
        End Property

        Public Property lSelectedInvoiceIDs() As Integer()
            Get
                Return Me.lSelectedInvoiceIDsField
            End Get
            Set(value As Integer())
                Me.lSelectedInvoiceIDsField = value
            End Set
        End Property

        Public Property iItemID() As Integer
            Get
                Return Me.iItemIDField
            End Get
            Set(value As Integer)
                Me.iItemIDField = value
            End Set
        End Property

        Public Property iLineOrder() As Integer
            Get
                Return Me.iLineOrderField
            End Get
            Set(value As Integer)
                Me.iLineOrderField = value
            End Set
        End Property

        Public Property sDescription() As String
            Get
                Return Me.sDescriptionField
            End Get
            Set(value As String)
                Me.sDescriptionField = value
            End Set
        End Property

        Public Property bRecount() As Boolean
            Get
                Return Me.bRecountField
            End Get
            Set(value As Boolean)
                Me.bRecountField = value
            End Set
        End Property
    End Class

End Namespace
