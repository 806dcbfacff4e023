' Defines the XML-serializable messages exchanged with an item-list service. A request base
' carries device, user and address identity. A response base adds login, success, message and
' version fields. Derived messages cover scanning, quantity changes, item retrieval, list
' creation, printing, printers and label designs. Every public property reads and writes one
' private field with no checks, so all validation rests with whoever fills them. XmlInclude
' attributes on the two base classes let XmlSerializer accept derived messages where a base type
' is declared. Nested item, printer, label-design and key/value classes form the array payloads of
' responses.
Option Explicit On
Option Strict On
Imports System
Imports System.Xml.Serialization
Imports System.Diagnostics

Namespace PDAItemListSvc
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListCommitItemListRequest
		Inherits cBaseRequestClass
		
		''' <summary>
		''' XmlSerializer always writes an Integer element, so an ID that was never assigned goes
		''' out as 0. On receipt, a missing element also leaves 0, and the two cases look the same.
		''' </summary>
		Private iItemListIDField As Integer
		
		''' <summary>
		''' No XmlElement attribute is applied, so the XML element takes the property name exactly.
		''' Renaming a property, or changing its case, changes the message and breaks matching with
		''' the other side.
		''' </summary>
		Public Property iItemListID() As Integer
			Get
				Return Me.iItemListIDField
			End Get
			Set
				Me.iItemListIDField = value
			End Set
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListCreateNewItemListRequest)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListRemoveItemRequest)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListSetItemQtyRequest)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListScanItemRequest)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListGetItemsRequest)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListCommitItemListRequest)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListPrinterListRequest)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListLabelDesignsRequest)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListPrintItemListRequest)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListListItemListsRequest))>  _
	Partial Public Class cBaseRequestClass
		
		''' <summary>
		''' XmlSerializer only writes or reads a derived request through this base type if that type
		''' is in the XmlInclude list above. A derived request missing from the list makes
		''' serialization through the base throw InvalidOperationException. With the list, a
		''' cItemListCommitItemListRequest sent where cBaseRequestClass is declared is written with
		''' an xsi:type attribute naming it, and is read back as that class.
		''' </summary>
		Private sPDAIDField As String
		
		Private sPDANameField As String
		
		Private iPDAUserIDField As Integer
		
		''' <summary>
		''' Named iPAddressField yet holds a String. Only the public property name IPAddress appears
		''' in the XML, so the field name has no effect on the wire.
		''' </summary>
		Private iPAddressField As String
		
		''' <summary>
		''' A string left as Nothing is omitted from the XML, and a missing element leaves the
		''' property Nothing after reading, so readers must allow for Nothing as well as an empty
		''' string.
		''' </summary>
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
		''' Integer defaulting to 0. Nothing here range-checks it, so negative values pass through
		''' unchanged.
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
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class KeyValuePairSerializable
		
		''' <summary>
		''' Both halves are plain strings with no uniqueness rule, so an array of these may hold
		''' repeated keys or Nothing keys; any lookup by key is up to the reader.
		''' </summary>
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
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListItem
		
		''' <summary>
		''' Booleans default to False, so an item read from XML that lacks this element has False
		''' here.
		''' </summary>
		Private bAddedByUserField As Boolean
		
		''' <summary>
		''' Double, so a fractional quantity is held as the nearest binary value: 0.1 is not exact,
		''' and adding 0.1 ten times gives 0.9999999999999999 rather than 1, so compare with a
		''' tolerance.
		''' </summary>
		Private dCountQtyField As Double
		
		Private iItemIDField As Integer
		
		''' <summary>
		''' No rule here keeps line orders unique, contiguous or sorted. An array of items is
		''' serialized in array order, not in iLineOrder order.
		''' </summary>
		Private iLineOrderField As Integer
		
		''' <summary>
		''' The setter stores any string as given; no length is enforced in this class.
		''' </summary>
		Private sDescription20Field As String
		
		Public Property bAddedByUser() As Boolean
			Get
				Return Me.bAddedByUserField
			End Get
			Set
				Me.bAddedByUserField = value
			End Set
		End Property
		
		Public Property dCountQty() As Double
			Get
				Return Me.dCountQtyField
			End Get
			Set
				Me.dCountQtyField = value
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
		
		Public Property sDescription20() As String
			Get
				Return Me.sDescription20Field
			End Get
			Set
				Me.sDescription20Field = value
			End Set
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListLabelDesign
		
		''' <summary>
		''' A design is identified both by this integer and by sLabelCode, and nothing here keeps
		''' the two consistent.
		''' </summary>
		Private iLabelIDField As Integer
		
		Private sLabelCodeField As String
		
		Private sDescriptionField As String
		
		Public Property iLabelID() As Integer
			Get
				Return Me.iLabelIDField
			End Get
			Set
				Me.iLabelIDField = value
			End Set
		End Property
		
		Public Property sLabelCode() As String
			Get
				Return Me.sLabelCodeField
			End Get
			Set
				Me.sLabelCodeField = value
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
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListPrinter
		
		Private sPrinterNameField As String
		
		Private sDisplayNameField As String
		
		Private sHostNameField As String
		
		''' <summary>
		''' Spelled iLabeldesignID with a lower-case d, unlike iLabelDesignID on the print response.
		''' XML names are case-sensitive, so these are distinct elements, and renaming either to the
		''' other spelling changes the message.
		''' </summary>
		Private iLabeldesignIDField As Integer
		
		Public Property sPrinterName() As String
			Get
				Return Me.sPrinterNameField
			End Get
			Set
				Me.sPrinterNameField = value
			End Set
		End Property
		
		Public Property sDisplayName() As String
			Get
				Return Me.sDisplayNameField
			End Get
			Set
				Me.sDisplayNameField = value
			End Set
		End Property
		
		Public Property sHostName() As String
			Get
				Return Me.sHostNameField
			End Get
			Set
				Me.sHostNameField = value
			End Set
		End Property
		
		Public Property iLabeldesignID() As Integer
			Get
				Return Me.iLabeldesignIDField
			End Get
			Set
				Me.iLabeldesignIDField = value
			End Set
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/"),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListCreateNewItemListResponse)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListRemoveItemResponse)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListSetItemQtyResponse)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListScanItemResponse)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListGetItemsResponse)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListCommitItemListResponse)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListPrinterListResponse)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListLabelDesignsResponse)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListPrintItemListResponse)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(cItemListListItemListsResponse))>  _
	Partial Public Class cBaseResponseClass
		
		''' <summary>
		''' The XmlInclude list above plays the same role as on cBaseRequestClass. Each derived
		''' response sent where this base is declared carries an xsi:type naming it, so a new
		''' response class must be added there or serializing it through the base throws.
		''' </summary>
		Private bLoggedInField As Boolean
		
		''' <summary>
		''' Independent of bLoggedIn. Both default to False, so a response deserialized without
		''' either element reads as not logged in and not successful.
		''' </summary>
		Private bSuccessField As Boolean
		
		''' <summary>
		''' Held apart from sResponseMsg. Nothing here ties either text to the value of bSuccess, so
		''' both may be set, empty or Nothing regardless of outcome.
		''' </summary>
		Private sErrorMsgField As String
		
		Private sPDAIDField As String
		
		Private sPDANameField As String
		
		Private iPAddressField As String
		
		Private sResponseMsgField As String
		
		''' <summary>
		''' Integer defaulting to 0 when unset or absent from the XML; no version comparison happens
		''' in this class.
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
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListSetItemQtyResponse
		Inherits cBaseResponseClass
		
		''' <summary>
		''' Double quantity, with the same binary-rounding behavior as dCountQty on cItemListItem.
		''' </summary>
		Private dItemQtyField As Double
		
		Private iItemIDField As Integer
		
		Private iItemListIDField As Integer
		
		Public Property dItemQty() As Double
			Get
				Return Me.dItemQtyField
			End Get
			Set
				Me.dItemQtyField = value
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
		
		Public Property iItemListID() As Integer
			Get
				Return Me.iItemListIDField
			End Get
			Set
				Me.iItemListIDField = value
			End Set
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListScanItemResponse
		Inherits cBaseResponseClass
		
		''' <summary>
		''' bIsDuplicate and bDuplicatedBarcode are two separate flags with no rule linking them, so
		''' either, both or neither may be True.
		''' </summary>
		Private bIsDuplicateField As Boolean
		
		''' <summary>
		''' Defaults to 0, which is also a valid quantity, so read it together with bIsDuplicate
		''' rather than on its own.
		''' </summary>
		Private dDuplicateItemQtyField As Double
		
		Private dExpectedSOHField As Double
		
		Private dCurrentSellPriceField As Double
		
		Private iItemIDField As Integer
		
		Private iItemListIDField As Integer
		
		''' <summary>
		''' An Integer while the stock and price figures are Double, so a fractional on-order amount
		''' can't be carried. Assigning a Double here needs an explicit conversion under Option
		''' Strict On.
		''' </summary>
		Private iOnOrderField As Integer
		
		Private sItemDetailField As String
		
		Private sArticleProductNumberField As String
		
		Private bDuplicatedBarcodeField As Boolean
		
		''' <summary>
		''' Held as a String, so it may be several characters, empty or Nothing; no splitting or
		''' other use of it happens in this class.
		''' </summary>
		Private sItemDelimiterField As String
		
		Public Property bIsDuplicate() As Boolean
			Get
				Return Me.bIsDuplicateField
			End Get
			Set
				Me.bIsDuplicateField = value
			End Set
		End Property
		
		Public Property dDuplicateItemQty() As Double
			Get
				Return Me.dDuplicateItemQtyField
			End Get
			Set
				Me.dDuplicateItemQtyField = value
			End Set
		End Property
		
		Public Property dExpectedSOH() As Double
			Get
				Return Me.dExpectedSOHField
			End Get
			Set
				Me.dExpectedSOHField = value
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
		
		Public Property iItemID() As Integer
			Get
				Return Me.iItemIDField
			End Get
			Set
				Me.iItemIDField = value
			End Set
		End Property
		
		Public Property iItemListID() As Integer
			Get
				Return Me.iItemListIDField
			End Get
			Set
				Me.iItemListIDField = value
			End Set
		End Property
		
		Public Property iOnOrder() As Integer
			Get
				Return Me.iOnOrderField
			End Get
			Set
				Me.iOnOrderField = value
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
	Partial Public Class cItemListRemoveItemResponse
		Inherits cBaseResponseClass
		
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListListItemListsResponse
		Inherits cBaseResponseClass
		
		''' <summary>
		''' lkvpsList and lkvpsItemListUser are independent arrays; nothing here requires equal
		''' lengths or matching keys between them.
		''' </summary>
		Private lkvpsListField() As KeyValuePairSerializable
		
		Private lkvpsItemListUserField() As KeyValuePairSerializable
		
		''' <summary>
		''' The getter hands back the stored array itself, so changing an element through it changes
		''' this response. Assigning Nothing makes XmlSerializer leave the element out.
		''' </summary>
		Public Property lkvpsList() As KeyValuePairSerializable()
			Get
				Return Me.lkvpsListField
			End Get
			Set
				Me.lkvpsListField = value
			End Set
		End Property
		
		Public Property lkvpsItemListUser() As KeyValuePairSerializable()
			Get
				Return Me.lkvpsItemListUserField
			End Get
			Set
				Me.lkvpsItemListUserField = value
			End Set
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListGetItemsResponse
		Inherits cBaseResponseClass
		
		''' <summary>
		''' The element type is written in full from the Global root, which rules out any other
		''' cItemListItem that plain name lookup could reach.
		''' </summary>
		Private lItemsField() As Global.POSPDA.PDAItemListSvc.cItemListItem
		
		Public Property lItems() As Global.POSPDA.PDAItemListSvc.cItemListItem()
			Get
				Return Me.lItemsField
			End Get
			Set
				Me.lItemsField = value
			End Set
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListCreateNewItemListResponse
		Inherits cBaseResponseClass
		
		Private iItemListIDField As Integer
		
		Private itemListDescriptionField As String
		
		Public Property iItemListID() As Integer
			Get
				Return Me.iItemListIDField
			End Get
			Set
				Me.iItemListIDField = value
			End Set
		End Property
		
		Public Property ItemListDescription() As String
			Get
				Return Me.itemListDescriptionField
			End Get
			Set
				Me.itemListDescriptionField = value
			End Set
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListPrintItemListResponse
		Inherits cBaseResponseClass
		
		Private iItemListIDField As Integer
		
		Private iLabelCountField As Integer
		
		Private sPrinterNameField As String
		
		''' <summary>
		''' Capital-D iLabelDesignID here versus iLabeldesignID on cItemListPrinter. Because the
		''' names differ by case, copying between them has to be done by hand.
		''' </summary>
		Private iLabelDesignIDField As Integer
		
		Private sLabelCodeField As String
		
		Private sLabelDescriptionField As String
		
		Private iLabelBatchIDField As Integer
		
		''' <summary>
		''' sComputerName also appears on the label-design and printer-list responses, but each
		''' class has its own field, so nothing is shared between them.
		''' </summary>
		Private sComputerNameField As String
		
		Public Property iItemListID() As Integer
			Get
				Return Me.iItemListIDField
			End Get
			Set
				Me.iItemListIDField = value
			End Set
		End Property
		
		Public Property iLabelCount() As Integer
			Get
				Return Me.iLabelCountField
			End Get
			Set
				Me.iLabelCountField = value
			End Set
		End Property
		
		Public Property sPrinterName() As String
			Get
				Return Me.sPrinterNameField
			End Get
			Set
				Me.sPrinterNameField = value
			End Set
		End Property
		
		Public Property iLabelDesignID() As Integer
			Get
				Return Me.iLabelDesignIDField
			End Get
			Set
				Me.iLabelDesignIDField = value
			End Set
		End Property
		
		Public Property sLabelCode() As String
			Get
				Return Me.sLabelCodeField
			End Get
			Set
				Me.sLabelCodeField = value
			End Set
		End Property
		
		Public Property sLabelDescription() As String
			Get
				Return Me.sLabelDescriptionField
			End Get
			Set
				Me.sLabelDescriptionField = value
			End Set
		End Property
		
		Public Property iLabelBatchID() As Integer
			Get
				Return Me.iLabelBatchIDField
			End Get
			Set
				Me.iLabelBatchIDField = value
			End Set
		End Property
		
		Public Property sComputerName() As String
			Get
				Return Me.sComputerNameField
			End Get
			Set
				Me.sComputerNameField = value
			End Set
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListLabelDesignsResponse
		Inherits cBaseResponseClass
		
		Private sComputerNameField As String
		
		Private lLabelDesignsField() As cItemListLabelDesign
		
		''' <summary>
		''' Nothing here keeps iLabelDesignCount equal to lLabelDesigns.Length. A response whose
		''' array holds three designs but whose count was never set reads 3 and 0, so pick one
		''' source when looping.
		''' </summary>
		Private iLabelDesignCountField As Integer
		
		Public Property sComputerName() As String
			Get
				Return Me.sComputerNameField
			End Get
			Set
				Me.sComputerNameField = value
			End Set
		End Property
		
		Public Property lLabelDesigns() As cItemListLabelDesign()
			Get
				Return Me.lLabelDesignsField
			End Get
			Set
				Me.lLabelDesignsField = value
			End Set
		End Property
		
		Public Property iLabelDesignCount() As Integer
			Get
				Return Me.iLabelDesignCountField
			End Get
			Set
				Me.iLabelDesignCountField = value
			End Set
		End Property
	End Class
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cItemListPrinterListResponse
		Inherits cBaseResponseClass
		
		''' <summary>
		''' Boolean defaulting to False when unset or absent from the XML.
		''' </summary>
		Private bDBPrinterField As Boolean
		
		Private sComputerNameField As String
		
		''' <summary>
		''' Set apart from lPrinterList, like the design count. No code here keeps it equal to
		''' lPrinterList.Length, so a Nothing array with a count of 2 is possible.
		''' </summary>
		Private iPrinterCountField As Integer
		
		Private lPrinterListField() As cItemListPrinter
		
		Public Property bDBPrinter() As Boolean
			Get
				Return Me.bDBPrinterField
			End Get
			Set
				Me.bDBPrinterField = value
			End Set
		End Property
		
		Public Property sComputerName() As String
			Get
				Return Me.sComputerNameField
			End Get
			Set
				Me.sComputerNameField = value
			End Set
		End Property
		
		Public Property iPrinterCount() As Integer
			Get
				Return Me.iPrinterCountField
			End Get
			Set
				Me.iPrinterCountField = value
			End Set
		End Property
		
		''' <summary>
		''' Returns the stored array itself. A Nothing array is left out of the XML and reads back
		''' as Nothing, so check for Nothing before using Length.
		''' </summary>
		Public Property lPrinterList() As cItemListPrinter()
			Get
				Return Me.lPrinterListField
			End Get
			Set
				Me.lPrinterListField = value
			End Set
		End Property
	End Class
	
End Namespace
