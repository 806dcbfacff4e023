' Stand-in for PDAWatcher, the store's back-office server, which can't be had here. It is not that
' server rebuilt: it answers, on this machine, the SOAP 1.1 calls (document/literal, wrapped,
' namespace http://tempuri.org/) that the project's own clients send to
' http://SERVER:26000/PDAWatcher/<service>.asmx, reading and writing the messages with
' XmlSerializer over the project's own request and response classes. See Services.vb for what
' each call does.
Imports System.Net

Module Program

    Public Const SOAP_NS As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Public Const SERVICE_NS As String = "http://tempuri.org/"

    ''' <summary>
    ''' Each .asmx the clients call, with the client class whose methods name its operations.
    ''' </summary>
    Private ReadOnly m_dctServices As New Dictionary(Of String, Type)(StringComparer.OrdinalIgnoreCase) From {
        {"PDAMainSvc.asmx", GetType(POSPDA.PDAMainSvc.MainService)},
        {"PDAInvoiceCheckOffSvc.asmx", GetType(POSPDA.PDAInvoiceCheckOffSvc.InvoiceCheckOffService)},
        {"PDAItemListSvc.asmx", GetType(POSPDA.PDAItemListSvc.ItemListService)},
        {"PDAOrderCheckOffSvc.asmx", GetType(POSPDA.PDAOrderCheckOffSvc.OrderCheckOffService)},
        {"PDAPriceUpdateSvc.asmx", GetType(POSPDA.PDAPriceUpdateSvc.PriceUpdateService)},
        {"PDAStocktakeSvc.asmx", GetType(POSPDA.PDAStocktakeSvc.StocktakeService)},
        {"PDAStockSpotSvc.asmx", GetType(POSPDA.PDAStockSpotSvc.StockSpotService)},
        {"PDAMinMaxSvc.asmx", GetType(POSPDA.PDAMinMaxSvc.MinMaxService)}}

    Sub Main(ByVal args As String())
        Dim oListener As New HttpListener
        oListener.Prefixes.Add("http://*:26000/PDAWatcher/")
        oListener.Start()
        Console.WriteLine("PDAWatcher stand-in listening on port 26000 under /PDAWatcher/")
        Do
            Dim oContext As HttpListenerContext = oListener.GetContext()
            Try
                Answer(oContext)
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal oContext As HttpListenerContext)
        Dim sService As String = oContext.Request.Url.Segments.Last()
        Dim iStatus As Integer = 200
        Dim sBody As String
        Try
            If Not m_dctServices.ContainsKey(sService) Then Throw New ArgumentException("No service " & sService)
            Dim oRequest As New XmlDocument
            oRequest.Load(oContext.Request.InputStream)
            Dim oNs As New XmlNamespaceManager(oRequest.NameTable)
            oNs.AddNamespace("soap", SOAP_NS)
            Dim oCall As XmlElement = CType(oRequest.SelectSingleNode("/soap:Envelope/soap:Body/*", oNs), XmlElement)
            Dim oMethod As MethodInfo = m_dctServices(sService).GetMethod(oCall.LocalName)
            If oMethod Is Nothing OrElse oMethod.GetCustomAttributes(GetType(System.Web.Services.Protocols.SoapDocumentMethodAttribute), False).Length = 0 Then
                Throw New ArgumentException("No operation " & oCall.LocalName & " in " & sService)
            End If
            Dim lstArgs As New List(Of Object)
            For Each oParam As ParameterInfo In oMethod.GetParameters()
                Dim oElement As XmlNode = oCall.Item(oParam.Name, SERVICE_NS)
                lstArgs.Add(If(oElement Is Nothing, Nothing, New XmlSerializer(oParam.ParameterType, New XmlRootAttribute(oParam.Name) With {.Namespace = SERVICE_NS}).Deserialize(New XmlNodeReader(oElement))))
            Next
            Console.WriteLine(sService & " " & oMethod.Name)
            Dim oResult As Object = Services.Handle(oMethod.Name, lstArgs.ToArray(), oMethod.ReturnType)
            sBody = "<" & oMethod.Name & "Response xmlns=""" & SERVICE_NS & """>"
            If oMethod.ReturnType IsNot GetType(Void) Then
                Dim oWriter As New StringWriter
                Using oXml As XmlWriter = XmlWriter.Create(oWriter, New XmlWriterSettings With {.OmitXmlDeclaration = True})
                    Dim oSerializer As New XmlSerializer(oMethod.ReturnType, New XmlRootAttribute(oMethod.Name & "Result") With {.Namespace = SERVICE_NS})
                    oSerializer.Serialize(oXml, oResult)
                End Using
                sBody &= oWriter.ToString
            End If
            sBody &= "</" & oMethod.Name & "Response>"
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            iStatus = 500
            sBody = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>"
        End Try
        Dim aBytes As Byte() = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SOAP_NS & """><soap:Body>" & sBody & "</soap:Body></soap:Envelope>")
        oContext.Response.StatusCode = iStatus
        oContext.Response.ContentType = "text/xml; charset=utf-8"
        oContext.Response.ContentLength64 = aBytes.Length
        oContext.Response.OutputStream.Write(aBytes, 0, aBytes.Length)
        oContext.Response.Close()
    End Sub

End Module
