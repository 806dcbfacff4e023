' A request type, serialized to XML, that adds an Integer array of selected invoice IDs and a
' cInvoiceItem array to what cBaseRequestClass carries.
Option Explicit On
Option Strict On
Imports System
Imports System.Xml.Serialization
Imports System.Diagnostics

Namespace PDAInvoiceCheckOffSvc
	
	<System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
	Partial Public Class cCreditReasonRequest
		Inherits cBaseRequestClass
		
		Private lSelectedInvoiceIDsField() As Integer
		
		Private lstContentsField() As cInvoiceItem
		
		''' <summary>
		''' The getter returns the stored array itself, so element changes made by a caller show
		''' through this request, and a Nothing array is left out of the XML.
		''' </summary>
		Public Property lSelectedInvoiceIDs() As Integer()
			Get
				Return Me.lSelectedInvoiceIDsField
			End Get
			Set
				Me.lSelectedInvoiceIDsField = value
			End Set
		End Property
		
		Public Property LstContents() As cInvoiceItem()
			Get
				Return Me.lstContentsField
			End Get
			Set
				Me.lstContentsField = value
			End Set
		End Property
	End Class
	
End Namespace
