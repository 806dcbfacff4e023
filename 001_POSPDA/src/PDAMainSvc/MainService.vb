Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PDAMainSvc

    ''' <summary>
    ''' SOAP client for the main store-server service (PDAMainSvc.asmx): connectivity, device
    ''' login, program settings and file transfer. Set Url to the server's address before any call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="MainServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class MainService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Sub New()
            MyBase.New
            Me.Url = "http://localhost:26000/PDAWatcher/PDAMainSvc.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CheckConnectivity", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckConnectivity() As Boolean
            Dim results() As Object = Me.Invoke("CheckConnectivity", New Object(-1) {})
            Return CType(results(0),Boolean)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetPDAProgramSetting", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPDAProgramSetting() As String
            Dim results() As Object = Me.Invoke("GetPDAProgramSetting", New Object(-1) {})
            Return CType(results(0),String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/SetPDAProgramSetting", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetPDAProgramSetting(ByVal psContent As String)
            Me.Invoke("SetPDAProgramSetting", New Object() {psContent})
        End Sub

        ''' <summary>
        ''' Each entry names a file of the update folder (Key) and its MD5 in CalculateChecksum's
        ''' format (Value).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUpdateFileList", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUpdateFileList() As KeyValuePairSerializable()
            Dim results() As Object = Me.Invoke("GetUpdateFileList", New Object(-1) {})
            Return CType(results(0),KeyValuePairSerializable())
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFile(ByVal psFileName As String) As FileTransferSerializable
            Dim results() As Object = Me.Invoke("GetFile", New Object() {psFileName})
            Return CType(results(0),FileTransferSerializable)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/UploadFile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub UploadFile(ByVal pFile As FileTransferSerializable, ByVal psPath As String)
            Me.Invoke("UploadFile", New Object() {pFile, psPath})
        End Sub

        ''' <summary>
        ''' An empty employee id asks whether the device is logged in; any other id logs the device
        ''' in with it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/PerformAction", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PerformAction(ByVal psPDAID As String, ByVal psEmployeeID As String) As LoginResult
            Dim results() As Object = Me.Invoke("PerformAction", New Object() {psPDAID, psEmployeeID})
            Return CType(results(0),LoginResult)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetUserSecurityLevel", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserSecurityLevel(ByVal psPDAID As String) As Integer
            Dim results() As Object = Me.Invoke("GetUserSecurityLevel", New Object() {psPDAID})
            Return CType(results(0),Integer)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LogOut", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LogOut(ByVal psPDAID As String)
            Me.Invoke("LogOut", New Object() {psPDAID})
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetLocationDetail", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocationDetail() As cLocationDetail
            Dim results() As Object = Me.Invoke("GetLocationDetail", New Object(-1) {})
            Return CType(results(0),cLocationDetail)
        End Function
    End Class

    ''' <summary>
    ''' A string pair: a file name and its checksum in GetUpdateFileList.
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
    ''' The store the server stands for: its id and name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class cLocationDetail

        Private iLocationIDField As Integer

        Private sLocationNameField As String

        Public Property iLocationID() As Integer
            Get
                Return Me.iLocationIDField
            End Get
            Set
                Me.iLocationIDField = value
            End Set
        End Property

        Public Property sLocationName() As String
            Get
                Return Me.sLocationNameField
            End Get
            Set
                Me.sLocationNameField = value
            End Set
        End Property
    End Class
End Namespace
