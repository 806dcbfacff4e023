Imports POSPDA

''' <summary>
''' WebReferenceWrapper.Parse against the stand-in store server.
''' </summary>
Public Class WrapperTests
    Inherits UITest

    Private Shared Function Send(Of T)(ByVal pRequest As Object) As T
        Using oForm As New TestForm
            Return CType(New WebReferenceWrapper().Parse(pRequest, oForm), T)
        End Using
    End Function

    <Fact>
    Public Sub EachService_GetsTheRequestStamped_AndAnswersWithItsOwnType()
        Server.LogIn()
        Dim oInvoices = Send(Of PDAInvoiceCheckOffSvc.cListInvoiceResponse)(New PDAInvoiceCheckOffSvc.cListInvoiceRequest)
        Assert.Equal(cExtraFunctions.GetDeviceID(), oInvoices.sPDAID)
        Assert.Equal(cExtraFunctions.GetDeviceName(), oInvoices.sPDAName)
        Assert.False(String.IsNullOrEmpty(oInvoices.IPAddress))
        Assert.True(oInvoices.bLoggedIn)

        Dim oNewList = Send(Of PDAItemListSvc.cItemListCreateNewItemListResponse)(New PDAItemListSvc.cItemListCreateNewItemListRequest With {.ItemListDescription = "Shelf 4"})
        Send(Of PDAItemListSvc.cItemListSetItemQtyResponse)(New PDAItemListSvc.cItemListSetItemQtyRequest With {.iItemListID = oNewList.iItemListID, .iItemID = 7, .dItemQty = 2.5})
        Assert.Equal(2.5, Send(Of PDAItemListSvc.cItemListGetItemsResponse)(New PDAItemListSvc.cItemListGetItemsRequest With {.iItemListID = oNewList.iItemListID}).lItems(0).dCountQty)

        Dim oStocktake = Send(Of PDAStocktakeSvc.cStocktakeCreateNewStocktakeResponse)(New PDAStocktakeSvc.cStocktakeCreateNewStocktakeRequest)
        Dim oStocktakes = Send(Of PDAStocktakeSvc.cStocktakeListStocktakesResponse)(New PDAStocktakeSvc.cStocktakeListStocktakesRequest)
        Assert.Contains(oStocktakes.lkvpsList, Function(p) p.Key = CStr(oStocktake.iStocktakeID))
        Assert.Contains(oStocktakes.lkvpsList, Function(p) p.Value = "Shelf 4")

        Dim oScan = Send(Of PDAPriceUpdateSvc.cPriceUpdateScanItemResponse)(New PDAPriceUpdateSvc.cPriceUpdateScanItemRequest With {.sArticleProductNumber = "9300001"})
        Send(Of PDAPriceUpdateSvc.cPriceUpdateUpdateSellPriceResponse)(New PDAPriceUpdateSvc.cPriceUpdateUpdateSellPriceRequest With {.iItemID = oScan.iItemID, .dSellPrice = 4.95})
        Assert.Equal(4.95, Send(Of PDAPriceUpdateSvc.cPriceUpdateScanItemResponse)(New PDAPriceUpdateSvc.cPriceUpdateScanItemRequest With {.sArticleProductNumber = "9300001"}).dCurrentSellPrice)
        Assert.True(Send(Of PDAPriceUpdateSvc.cPriceUpdateFinishResponse)(New PDAPriceUpdateSvc.cPriceUpdateFinishRequest).bSuccess)

        Assert.Equal("9300001", Send(Of PDAOrderCheckOffSvc.cScanItemResponse)(New PDAOrderCheckOffSvc.cScanItemRequest With {.sArticleProductNumber = "9300001"}).sArticleProductNumber)
        Assert.Equal(42, Send(Of PDAStockSpotSvc.cUpdateStockSpotResponse)(New PDAStockSpotSvc.cUpdateStockSpotRequest With {.iStockSpotID = 42}).iStockSpotID)
        Assert.Equal(3, Send(Of PDAMinMaxSvc.cMinMaxResponse)(New PDAMinMaxSvc.cMinMaxRequest With {.sArticleProductNumber = "9300001", .iMin = 3, .iMax = 9, .bPerformUpdate = True}).iMin)
    End Sub

    <Fact>
    Public Sub LoggedOutResponse_OpensTheLogin_ThenSendsTheRequestAgain()
        Server.LogOut()
        Server.AnswerLogin("1001")
        Dim oList = Send(Of PDAStockSpotSvc.cListStockSpotResponse)(New PDAStockSpotSvc.cListStockSpotRequest)
        Assert.True(oList.bLoggedIn)

        ' Leaving the login ends the program: the request is not sent again.
        Server.LogOut()
        Dim oLeave As Action(Of frmUserLogin) = Nothing
        oLeave = Sub(f)
                     UI.Find(Of Button)(f, "btnExit").PerformClick()
                     UI.WhenShown(oLeave)
                 End Sub
        UI.WhenShown(oLeave)
        Assert.False(Send(Of PDAStockSpotSvc.cListStockSpotResponse)(New PDAStockSpotSvc.cListStockSpotRequest).bLoggedIn)
    End Sub

    <Fact>
    Public Sub OtherServerVersion_ShowsTheVersionMessage_OnTheChecksTurn()
        Server.LogIn()
        Dim sIni As String = Path.Combine(Server.Folder, "PDAWatcher.ini")
        Dim sOriginal As String = File.ReadAllText(sIni)
        File.WriteAllText(sIni, sOriginal.Replace("VERSION=101", "VERSION=" & (cVERSION.GETVERSION + 1)))
        Dim lstTitles As New List(Of String)
        Try
            For i As Integer = 1 To 20
                UI.WhenShown(Of frmMsgBoxOk)(Sub(f)
                                                 lstTitles.Add(f.Text)
                                                 UI.Find(Of Button)(f, "btnOK").PerformClick()
                                             End Sub).Interval = 50
                Send(Of PDAMinMaxSvc.cGetOrderMethodResponse)(New PDAMinMaxSvc.cGetOrderMethodRequest)
            Next
        Finally
            File.WriteAllText(sIni, sOriginal)
        End Try
        Assert.Equal(New String() {"Incorrect Version"}, lstTitles.ToArray())
    End Sub

    <Fact>
    Public Sub ServerDown_LeadsAfterTheRetriesToNoConnection_WhoseReconnectSendsTheRequestAgain()
        Server.LogIn()
        Server.DownUntilNoConnection(Sub()
            Assert.True(Send(Of PDAInvoiceCheckOffSvc.cScanItemResponse)(New PDAInvoiceCheckOffSvc.cScanItemRequest).bLoggedIn)
        End Sub)
    End Sub

    <Fact>
    Public Sub RequestOfNoService_EndsInTheWrappersException()
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() Send(Of Object)("not a request"))
        Assert.Equal("Unexpected Connection Error Occured", ex.Message)
    End Sub

End Class
