Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAItemListSvc

    ''' <summary>
    ''' SOAP client for the item list service: each call sends one request and returns its own response class.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseRequestClass)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cBaseResponseClass)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ItemListServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class ItemListService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New
            ' WebReferenceWrapper sets Url to the configured server before every call.
            Me.Url = "http://localhost:26000/PDAWatcher/PDAItemListSvc.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/commitItemList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function commitItemList(ByVal request As cItemListCommitItemListRequest) As cItemListCommitItemListResponse
            Dim results() As Object = Me.Invoke("commitItemList", New Object() {request})
            Return CType(results(0),cItemListCommitItemListResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/createNewItemList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function createNewItemList(ByVal request As cItemListCreateNewItemListRequest) As cItemListCreateNewItemListResponse
            Dim results() As Object = Me.Invoke("createNewItemList", New Object() {request})
            Return CType(results(0),cItemListCreateNewItemListResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetItems", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetItems(ByVal request As cItemListGetItemsRequest) As cItemListGetItemsResponse
            Dim results() As Object = Me.Invoke("GetItems", New Object() {request})
            Return CType(results(0),cItemListGetItemsResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ListItemLists", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ListItemLists(ByVal request As cItemListListItemListsRequest) As cItemListListItemListsResponse
            Dim results() As Object = Me.Invoke("ListItemLists", New Object() {request})
            Return CType(results(0),cItemListListItemListsResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RemoveItemFromItemlist", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveItemFromItemlist(ByVal request As cItemListRemoveItemRequest) As cItemListRemoveItemResponse
            Dim results() As Object = Me.Invoke("RemoveItemFromItemlist", New Object() {request})
            Return CType(results(0),cItemListRemoveItemResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/scanItem", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function scanItem(ByVal request As cItemListScanItemRequest) As cItemListScanItemResponse
            Dim results() As Object = Me.Invoke("scanItem", New Object() {request})
            Return CType(results(0),cItemListScanItemResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/setItemQty", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function setItemQty(ByVal request As cItemListSetItemQtyRequest) As cItemListSetItemQtyResponse
            Dim results() As Object = Me.Invoke("setItemQty", New Object() {request})
            Return CType(results(0),cItemListSetItemQtyResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getPrinterList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPrinterList(ByVal request As cItemListPrinterListRequest) As cItemListPrinterListResponse
            Dim results() As Object = Me.Invoke("getPrinterList", New Object() {request})
            Return CType(results(0),cItemListPrinterListResponse)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/getLabelDesigns", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getLabelDesigns(ByVal request As cItemListLabelDesignsRequest) As cItemListLabelDesignsResponse
            Dim results() As Object = Me.Invoke("getLabelDesigns", New Object() {request})
            Return CType(results(0),cItemListLabelDesignsResponse)
        End Function
    End Class

End Namespace
