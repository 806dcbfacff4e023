' Sends a request object from the handheld to whichever of several SOAP web services its type
' belongs to, and returns that service's response. Parse writes the device ID, device name and IP
' address list gathered by the constructor into the request, picks the service proxy by matching
' the request type's namespace, then picks the web method by the concrete request class. A shared
' OpenNETCF semaphore lets only one Parse run at a time across all instances, and the server name
' is reread from settings on each pass, so a change takes effect without a new wrapper. Network
' errors are retried, then a no-connection dialog is shown and the request is sent again. A
' response saying the user is not logged in brings up a login check, and the same request is
' resent; responses also hand their version number to CheckVersion, which compares it only on a
' counted share of calls.
Imports POSPDA.PDABase.cExtraFunctions
Imports POSPDA.PDABase
Imports OpenNETCF.Threading
Namespace PDAGeneralLibrary
Public Class WebReferenceWrapper
    ''' <summary>
    ''' Device ID and name are read once here and written into every request this instance sends.
    ''' </summary>
    Private m_DeviceID As String
    Private m_DeviceName As String
    ''' <summary>
    ''' Kept so Parse can reread the server name on every pass instead of relying on the value read
    ''' in the constructor.
    ''' </summary>
    Private m_Settings As cReadWriteSettings

    ''' <summary>
    ''' Host part of every service URL built in Parse; it is replaced each time Parse rereads the
    ''' setting.
    ''' </summary>
    Private m_sServerName As String
    ''' <summary>
    ''' Number of failed attempts in one pass before the no-connection dialog is shown. With 2, the
    ''' first WebException resends at once and the second ends the pass. iTries is not reset between
    ''' passes, so after the dialog each further failure (iTries 3, 4, ...) goes straight back to
    ''' the dialog without an immediate resend.
    ''' </summary>
    Private m_iRetrysBeforeFailure As Integer = 2
    ''' <summary>
    ''' Shared by all instances, so one wrapper's Parse blocks every other wrapper's Parse until it
    ''' releases.
    ''' </summary>
    Private Shared mainSema As Semaphore
    ''' <summary>
    ''' Built by the constructor as every local address followed by CrLf, and sent with each
    ''' request.
    ''' </summary>
    Private m_sIPAddress As String = ""
    ''' <summary>
    ''' Shared across all instances and calls. CheckVersion compares versions only when this has
    ''' reached 19, then resets it to 0. Starting at 5, calls 1 to 14 raise it to 19, the 15th call
    ''' compares, and after that every 20th call compares.
    ''' </summary>
    Private Shared m_iActionCount As Integer = 5
    'This is not thread safe REALLY, but I don't care because the person that should call this isn't using threads 
    Public Shared Sub CheckVersion(ByVal iVersion As Integer)
        If m_iActionCount >= 19 Then
            Try
                ' -1 is treated as no version supplied. The counter is still reset below, so the
                ' next comparison waits a full cycle of 20 calls.
                If iVersion <> -1 Then
                    ' GETVERSION lower than the server's value means the handheld software is
                    ' behind, and higher means the server side is behind. Equal values show
                    ' nothing.
                    If cVERSION.GETVERSION < iVersion Then
                        MessageBoxes.ShowOk("The PDA is running a previous version of PWSuitePDA," & vbCrLf & "Please Restart the PDA at a convenient time to get Full Functionality", "Incorrect Version", HorizontalAlignment.Center)
                    ElseIf cVERSION.GETVERSION > iVersion Then
                        MessageBoxes.ShowOk("PDAWatcher is a prior version," & vbCrLf & "Please Contact BraleVel to ensure software is up to dayte!", "Incorrect Version", HorizontalAlignment.Center)
                    End If
                End If
            Catch ex As Exception
                ' Any error while reading or comparing the local version gets the same message as
                ' the handheld-behind case.
                MessageBoxes.ShowOk("The PDA is running a previous version of PWSuitePDA," & vbCrLf & "Please Restart the PDA at a convenient time to get Full Functionality", "Incorrect Version", HorizontalAlignment.Center)
            End Try
            ' Reset after every comparison attempt, whether or not a message was shown.
            m_iActionCount = 0
        Else
            m_iActionCount = m_iActionCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Gathers device identity, the host's addresses and the server name once per instance. Parse
    ''' later rereads the server name but reuses the identity and addresses. An error from the DNS
    ''' lookup is not caught here, so it leaves the constructor.
    ''' </summary>
    Public Sub New()
        Dim oIP As System.Net.IPAddress
        m_DeviceID = GetDeviceID()
        m_DeviceName = GetDeviceName()
        ' Each address of the local host is appended followed by CrLf. Two addresses give the
        ' first, CrLf, the second, CrLf, with a trailing break; no addresses leave the string
        ' empty.
        For Each oIP In System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList
            m_sIPAddress = m_sIPAddress & oIP.ToString & vbCrLf
        Next
        m_Settings = New cReadWriteSettings()

        ' Reads key COMPUTERNAME from section SERVER. The value becomes the host in every service
        ' URL Parse builds.
        m_sServerName = m_Settings.readSetting("SERVER", "COMPUTERNAME")

        ' The first wrapper constructed creates the semaphore with one slot and a maximum of one,
        ' so WaitOne in Parse admits a single caller at a time. Later instances reuse the same
        ' semaphore.
        If mainSema Is Nothing Then
            mainSema = New Semaphore(1, 1)
        End If

    End Sub
    ''' <summary>
    ''' Returns the server name last read, either by the constructor or by the latest pass of Parse,
    ''' so it can change after a call.
    ''' </summary>
    Public ReadOnly Property sServerName() As String
        Get
            Return m_sServerName
        End Get
    End Property

    ''' <summary>
    ''' Sends pObj to the service it belongs to and returns that service's response as Object. pObj
    ''' is changed in place because the device fields are written into it. pRefForm is the owner for
    ''' the login check and the no-connection dialog. Parse throws if no response is obtained, if
    ''' the request class is not recognised after one retry, or if an unexpected error repeats.
    ''' </summary>
    Public Function Parse(ByVal pObj As Object, ByRef pRefForm As frmBase) As Object
        Dim oRet As Object
        Dim iTries As Integer = 0
        Dim bcontinue As Boolean = True
        Dim bRetry As Boolean = False
        oRet = Nothing
        Try
            ' Blocks until no other Parse holds the semaphore. The normal path releases it after
            ' the loops, and the Catch at the end releases it when an exception leaves.
            mainSema.WaitOne()

            ' The outer loop sends the request again each time the no-connection dialog closes.
            Do
                'read the server name in case it has changed
                m_sServerName = m_Settings.readSetting("SERVER", "COMPUTERNAME")
                ' A pass starts out assuming success. Only the retry handlers below set this
                ' False, and that is what sends control to the no-connection dialog.
                bcontinue = True


                Do
                    ' Only a caught exception still under the retry limit sets this True. That
                    ' repeats the same send without rereading the server name.
                    bRetry = False
                    Try
                        Dim oType As Type = pObj.GetType()
                        Dim bLoggedIn As Boolean = False
                        ' The service is chosen by comparing trimmed, upper-cased namespaces: the
                        ' request type's namespace must end with the namespace of that service's
                        ' base request class. Branches are tried in order and the first match
                        ' wins. A request whose namespace matches none leaves oRet as Nothing,
                        ' which ends in the exception after the loops.
                        If oType.Namespace.Trim.ToUpper.EndsWith((GetType(POSPDA.PDAInvoiceCheckOffSvc.cBaseRequestClass)).Namespace.Trim.ToUpper) Then 'PDAInvoiceCheckOff Mobile Webservice
                            ' This loop resends the same request until the server reports the user
                            ' as logged in, or no response comes back. After each login prompt the
                            ' request is sent again rather than dropped, unless the user chose exit.
                            Do
                                Cursor.Current = Cursors.WaitCursor
                                ' A fresh proxy is made for each send and disposed before the next
                                ' send or before leaving the loop.
                                Dim oSvc As New POSPDA.PDAInvoiceCheckOffSvc.InvoiceCheckOffService


                                ' Every service is on the configured host at port 26000 under the
                                ' same virtual directory. Only the .asmx file name differs between
                                ' branches.
                                oSvc.Url = "http://" & m_sServerName & ":26000/PDAWatcher/PDAInvoiceCheckOffSvc.asmx"
                                Try
                                    ' Assigning to the base request type fails when pObj does not
                                    ' derive from it. Otherwise the device ID, name and address
                                    ' list are written into the request itself, so the caller's
                                    ' object still carries them afterwards.
                                    Dim oObj As POSPDA.PDAInvoiceCheckOffSvc.cBaseRequestClass = pObj
                                    oObj.sPDAID = m_DeviceID
                                    oObj.sPDAName = m_DeviceName
                                    oObj.IPAddress = m_sIPAddress


                                Catch ex As Exception
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    ' This exception, like the one for an unmatched request class,
                                    ' is caught by the general handler of the retry loop. The send
                                    ' is therefore tried once more before the error reaches the
                                    ' caller, wrapped in the connection-error message.
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End Try
                                ' The concrete request class picks the web method. Each method
                                ' receives pObj as its own request type and returns that service's
                                ' response object.
                                If TypeOf (pObj) Is POSPDA.PDAInvoiceCheckOffSvc.cCommitRequest Then
                                    oRet = oSvc.commitInvoice(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAInvoiceCheckOffSvc.cCountRequest Then
                                    oRet = oSvc.countItem(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAInvoiceCheckOffSvc.cListInvoiceRequest Then
                                    oRet = oSvc.listInvoices(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAInvoiceCheckOffSvc.cRaiseCreditRequest Then
                                    oRet = oSvc.raiseCredit(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAInvoiceCheckOffSvc.cRemoveItemRequest Then
                                    oRet = oSvc.RemoveItemFromItemlist(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAInvoiceCheckOffSvc.cReviewRequest Then
                                    oRet = oSvc.reviewInvoice(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAInvoiceCheckOffSvc.cScanItemRequest Then
                                    oRet = oSvc.scanItem(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAInvoiceCheckOffSvc.cSelectInvoiceRequest Then
                                    oRet = oSvc.selectInvoice(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAInvoiceCheckOffSvc.cCreditReasonRequest Then
                                    oRet = oSvc.SetItemCreditReason(pObj)
                                Else
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End If
                                ' The wait cursor is cleared only when the call returns. An
                                ' exception skips this line, and the outer Catch restores the
                                ' cursor if the exception ends up leaving Parse.
                                Cursor.Current = Cursors.Default
                                If oRet IsNot Nothing Then
                                    ' Every response of this service is read through its base
                                    ' response class to get the login flag and the server's
                                    ' version number.
                                    Dim oBaseResponse As POSPDA.PDAInvoiceCheckOffSvc.cBaseResponseClass = oRet
                                    bLoggedIn = oBaseResponse.bLoggedIn
                                    If bLoggedIn = False Then
                                        ' The check is built from the calling form's caption and
                                        ' the form itself. After it returns, the form is redrawn
                                        ' and given focus again before the request is resent.
                                        Dim oUserCheck As New cUserCheck(pRefForm.Text, pRefForm, True)
                                        oUserCheck.CheckUserLoggedIn()
                                        pRefForm.Refresh()
                                        pRefForm.Focus()
                                        ' The user chose to exit from the login check: the request
                                        ' is not sent again, and the response goes to the caller.
                                        If oUserCheck.CheckIfExit = True Then
                                            oSvc.Dispose()
                                            oSvc = Nothing
                                            ' Application.Exit asks the application to close but
                                            ' still returns here, so Exit Do is needed to leave
                                            ' the login loop. The retry loop and outer loop then
                                            ' end, because neither of their flags was changed.
                                            Application.Exit()
                                            Exit Do
                                        End If
                                    End If
                                    ' This runs for every response, logged in or not, unless the
                                    ' user chose exit, so it moves the version-check counter forward.
                                    CheckVersion(oBaseResponse.iVersion)
                                End If
                                ' Disposed on both outcomes of the login test. The loop ends on a
                                ' logged-in response or a Nothing response, and otherwise resends
                                ' with a new proxy.
                                oSvc.Dispose()
                                oSvc = Nothing
                            Loop Until bLoggedIn = True Or oRet Is Nothing
                        ElseIf oType.Namespace.Trim.ToUpper.EndsWith((GetType(POSPDA.PDAItemListSvc.cBaseRequestClass)).Namespace.Trim.ToUpper) Then 'PDAItemList MobileWebservice
                            Do
                                Cursor.Current = Cursors.WaitCursor
                                ' Same send, login and version handling as the invoice branch,
                                ' against the item list service.
                                Dim oSvc As New POSPDA.PDAItemListSvc.ItemListService
                                oSvc.Url = "http://" & m_sServerName & ":26000/PDAWatcher/PDAItemListSvc.asmx"
                                Try
                                    Dim oObj As POSPDA.PDAItemListSvc.cBaseRequestClass = pObj
                                    oObj.sPDAID = m_DeviceID
                                    oObj.sPDAName = m_DeviceName
                                    oObj.IPAddress = m_sIPAddress
                                Catch ex As Exception
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End Try
                                ' Nine item list request classes are mapped. Any other class from
                                ' this namespace throws, and the retry loop handles it as
                                ' described above.
                                If TypeOf (pObj) Is POSPDA.PDAItemListSvc.cItemListCommitItemListRequest Then
                                    oRet = oSvc.commitItemList(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAItemListSvc.cItemListCreateNewItemListRequest Then
                                    oRet = oSvc.createNewItemList(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAItemListSvc.cItemListGetItemsRequest Then
                                    oRet = oSvc.GetItems(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAItemListSvc.cItemListListItemListsRequest Then
                                    oRet = oSvc.ListItemLists(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAItemListSvc.cItemListRemoveItemRequest Then
                                    oRet = oSvc.RemoveItemFromItemlist(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAItemListSvc.cItemListScanItemRequest Then
                                    oRet = oSvc.scanItem(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAItemListSvc.cItemListSetItemQtyRequest Then
                                    oRet = oSvc.setItemQty(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAItemListSvc.cItemListPrinterListRequest Then
                                    oRet = oSvc.getPrinterList(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAItemListSvc.cItemListLabelDesignsRequest Then
                                    oRet = oSvc.getLabelDesigns(pObj)
                                Else
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End If
                                Cursor.Current = Cursors.Default
                                If oRet IsNot Nothing Then
                                    Dim oBaseResponse As POSPDA.PDAItemListSvc.cBaseResponseClass = oRet
                                    bLoggedIn = oBaseResponse.bLoggedIn
                                    If bLoggedIn = False Then
                                        Dim oUserCheck As New cUserCheck(pRefForm.Text, pRefForm, True)
                                        oUserCheck.CheckUserLoggedIn()
                                        pRefForm.Refresh()
                                        pRefForm.Focus()
                                        If oUserCheck.CheckIfExit = True Then
                                            oSvc.Dispose()
                                            oSvc = Nothing
                                            Application.Exit()
                                            Exit Do
                                        End If
                                    End If
                                    ' Version counting happens here as well, so calls to any
                                    ' service share the one static counter.
                                    CheckVersion(oBaseResponse.iVersion)
                                End If
                                oSvc.Dispose()
                                oSvc = Nothing
                            Loop Until bLoggedIn = True Or oRet Is Nothing
                        ElseIf oType.Namespace.Trim.ToUpper.EndsWith((GetType(POSPDA.PDAOrderCheckOffSvc.cBaseRequestClass)).Namespace.Trim.ToUpper) Then 'PDAOrderCheckOff MobileWebservice
                            Do
                                Cursor.Current = Cursors.WaitCursor
                                ' Order check-off branch, using the same flow with its own proxy
                                ' and .asmx file.
                                Dim oSvc As New POSPDA.PDAOrderCheckOffSvc.OrderCheckOffService
                                oSvc.Url = "http://" & m_sServerName & ":26000/PDAWatcher/PDAOrderCheckOffSvc.asmx"
                                Try
                                    Dim oObj As POSPDA.PDAOrderCheckOffSvc.cBaseRequestClass = pObj
                                    oObj.sPDAID = m_DeviceID
                                    oObj.sPDAName = m_DeviceName
                                    oObj.IPAddress = m_sIPAddress
                                Catch ex As Exception
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End Try
                                ' cCountRequest and cScanItemRequest here are the order service's
                                ' own classes, separate from the invoice service's classes with
                                ' the same short names. The namespace test above has already
                                ' chosen this proxy.
                                If TypeOf (pObj) Is POSPDA.PDAOrderCheckOffSvc.cCommitOrderRequest Then
                                    oRet = oSvc.CommitOrder(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAOrderCheckOffSvc.cCountRequest Then
                                    oRet = oSvc.countItem(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAOrderCheckOffSvc.cListPurchaseOrderRequest Then
                                    oRet = oSvc.listPurchaseOrders(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAOrderCheckOffSvc.cScanItemRequest Then
                                    oRet = oSvc.scanItem(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAOrderCheckOffSvc.cSelectOrderRequest Then
                                    oRet = oSvc.selectOrder(pObj)
                                Else
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End If
                                Cursor.Current = Cursors.Default
                                If oRet IsNot Nothing Then
                                    Dim oBaseResponse As POSPDA.PDAOrderCheckOffSvc.cBaseResponseClass = oRet
                                    bLoggedIn = oBaseResponse.bLoggedIn
                                    If bLoggedIn = False Then
                                        Dim oUserCheck As New cUserCheck(pRefForm.Text, pRefForm, True)
                                        oUserCheck.CheckUserLoggedIn()
                                        pRefForm.Refresh()
                                        pRefForm.Focus()
                                        If oUserCheck.CheckIfExit = True Then
                                            oSvc.Dispose()
                                            oSvc = Nothing
                                            Application.Exit()
                                            Exit Do
                                        End If
                                    End If
                                    CheckVersion(oBaseResponse.iVersion)
                                End If
                                oSvc.Dispose()
                                oSvc = Nothing
                            Loop Until bLoggedIn = True Or oRet Is Nothing
                        ElseIf oType.Namespace.Trim.ToUpper.EndsWith((GetType(POSPDA.PDAPriceUpdateSvc.cBaseRequestClass)).Namespace.Trim.ToUpper) Then 'PDAPriceUpdate MobileWebservice
                            Do
                                Cursor.Current = Cursors.WaitCursor
                                Dim oSvc As New POSPDA.PDAPriceUpdateSvc.PriceUpdateService
                                oSvc.Url = "http://" & m_sServerName & ":26000/PDAWatcher/PDAPriceUpdateSvc.asmx"
                                Try
                                    Dim oObj As POSPDA.PDAPriceUpdateSvc.cBaseRequestClass = pObj
                                    oObj.sPDAID = m_DeviceID
                                    oObj.sPDAName = m_DeviceName
                                    oObj.IPAddress = m_sIPAddress
                                Catch ex As Exception
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End Try
                                ' Three price update request classes are accepted: scanning an
                                ' item, updating its sell price and finishing the update.
                                If TypeOf (pObj) Is POSPDA.PDAPriceUpdateSvc.cPriceUpdateScanItemRequest Then
                                    oRet = oSvc.scanItem(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAPriceUpdateSvc.cPriceUpdateUpdateSellPriceRequest Then
                                    oRet = oSvc.UpdateSellPrice(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAPriceUpdateSvc.cPriceUpdateFinishRequest Then
                                    ' Only this call converts explicitly with CType. The other
                                    ' calls pass pObj as Object and rely on implicit conversion to
                                    ' the parameter type.
                                    oRet = oSvc.FinishUpdate(CType(pObj, POSPDA.PDAPriceUpdateSvc.cPriceUpdateFinishRequest))
                                Else
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End If
                                Cursor.Current = Cursors.Default
                                If oRet IsNot Nothing Then
                                    Dim oBaseResponse As POSPDA.PDAPriceUpdateSvc.cBaseResponseClass = oRet
                                    bLoggedIn = oBaseResponse.bLoggedIn
                                    If bLoggedIn = False Then
                                        Dim oUserCheck As New cUserCheck(pRefForm.Text, pRefForm, True)
                                        oUserCheck.CheckUserLoggedIn()
                                        pRefForm.Refresh()
                                        pRefForm.Focus()
                                        If oUserCheck.CheckIfExit = True Then
                                            oSvc.Dispose()
                                            oSvc = Nothing
                                            Application.Exit()
                                            Exit Do
                                        End If
                                    End If
                                    CheckVersion(oBaseResponse.iVersion)
                                End If
                                oSvc.Dispose()
                                oSvc = Nothing
                            Loop Until bLoggedIn = True Or oRet Is Nothing
                        ElseIf oType.Namespace.Trim.ToUpper.EndsWith((GetType(POSPDA.PDAStocktakeSvc.cBaseRequestClass)).Namespace.Trim.ToUpper) Then 'PDAStocktake MobileWebservice
                            Do
                                Cursor.Current = Cursors.WaitCursor
                                Dim oSvc As New POSPDA.PDAStocktakeSvc.StocktakeService
                                oSvc.Url = "http://" & m_sServerName & ":26000/PDAWatcher/PDAStocktakeSvc.asmx"
                                Try
                                    Dim oObj As POSPDA.PDAStocktakeSvc.cBaseRequestClass = pObj
                                    oObj.sPDAID = m_DeviceID
                                    oObj.sPDAName = m_DeviceName
                                    oObj.IPAddress = m_sIPAddress
                                Catch ex As Exception
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End Try
                                ' Four stocktake requests are mapped: cancel an item, commit,
                                ' create and list.
                                If TypeOf (pObj) Is POSPDA.PDAStocktakeSvc.cStocktakeCancelItemRequest Then
                                    oRet = oSvc.cancelItem(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAStocktakeSvc.cStocktakeCommitStocktakeRequest Then
                                    oRet = oSvc.commitStocktake(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAStocktakeSvc.cStocktakeCreateNewStocktakeRequest Then
                                    oRet = oSvc.createNewStocktake(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAStocktakeSvc.cStocktakeListStocktakesRequest Then
                                    oRet = oSvc.ListStocktakes(pObj)
                                Else
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End If
                                Cursor.Current = Cursors.Default
                                If oRet IsNot Nothing Then
                                    Dim oBaseResponse As POSPDA.PDAStocktakeSvc.cBaseResponseClass = oRet
                                    bLoggedIn = oBaseResponse.bLoggedIn
                                    If bLoggedIn = False Then
                                        Dim oUserCheck As New cUserCheck(pRefForm.Text, pRefForm, True)
                                        oUserCheck.CheckUserLoggedIn()
                                        pRefForm.Refresh()
                                        pRefForm.Focus()
                                        If oUserCheck.CheckIfExit = True Then
                                            oSvc.Dispose()
                                            oSvc = Nothing
                                            Application.Exit()
                                            Exit Do
                                        End If
                                    End If
                                    CheckVersion(oBaseResponse.iVersion)
                                End If
                                oSvc.Dispose()
                                oSvc = Nothing
                            Loop Until bLoggedIn = True Or oRet Is Nothing
                        ElseIf oType.Namespace.Trim.ToUpper.EndsWith((GetType(POSPDA.PDAStockSpotSvc.cBaseRequestClass)).Namespace.Trim.ToUpper) Then 'PDAStockSpot MobileWebservice
                            Do
                                Cursor.Current = Cursors.WaitCursor
                                Dim oSvc As New POSPDA.PDAStockSpotSvc.StockSpotService
                                oSvc.Url = "http://" & m_sServerName & ":26000/PDAWatcher/PDAStockSpotSvc.asmx"
                                Try
                                    Dim oObj As POSPDA.PDAStockSpotSvc.cBaseRequestClass = pObj
                                    oObj.sPDAID = m_DeviceID
                                    oObj.sPDAName = m_DeviceName
                                    oObj.IPAddress = m_sIPAddress
                                Catch ex As Exception
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End Try
                                ' Three stock spot requests are mapped, to the list, detail and
                                ' update methods.
                                If TypeOf (pObj) Is POSPDA.PDAStockSpotSvc.cListStockSpotRequest Then
                                    oRet = oSvc.getListAvailbleStockSpot(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAStockSpotSvc.cSelectStockSpotRequest Then
                                    oRet = oSvc.getStockSpotDetail(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAStockSpotSvc.cUpdateStockSpotRequest Then
                                    oRet = oSvc.updateItemStockSpot(pObj)
                                Else
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End If
                                Cursor.Current = Cursors.Default
                                If oRet IsNot Nothing Then
                                    Dim oBaseResponse As POSPDA.PDAStockSpotSvc.cBaseResponseClass = oRet
                                    bLoggedIn = oBaseResponse.bLoggedIn
                                    If bLoggedIn = False Then
                                        Dim oUserCheck As New cUserCheck(pRefForm.Text, pRefForm, True)
                                        oUserCheck.CheckUserLoggedIn()
                                        pRefForm.Refresh()
                                        pRefForm.Focus()
                                        If oUserCheck.CheckIfExit = True Then
                                            oSvc.Dispose()
                                            oSvc = Nothing
                                            Application.Exit()
                                            Exit Do
                                        End If
                                    End If
                                    CheckVersion(oBaseResponse.iVersion)
                                End If
                                oSvc.Dispose()
                                oSvc = Nothing
                            Loop Until bLoggedIn = True Or oRet Is Nothing
                        ElseIf oType.Namespace.Trim.ToUpper.EndsWith((GetType(POSPDA.PDAMinMaxSvc.cBaseRequestClass)).Namespace.Trim.ToUpper) Then 'PDAMinMax MobileWebservice
                            Do
                                Cursor.Current = Cursors.WaitCursor
                                Dim oSvc As New POSPDA.PDAMinMaxSvc.MinMaxService
                                oSvc.Url = "http://" & m_sServerName & ":26000/PDAWatcher/PDAMinMaxSvc.asmx"
                                Try
                                    Dim oObj As POSPDA.PDAMinMaxSvc.cBaseRequestClass = pObj
                                    oObj.sPDAID = m_DeviceID
                                    oObj.sPDAName = m_DeviceName
                                    oObj.IPAddress = m_sIPAddress
                                Catch ex As Exception
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End Try
                                ' Two min/max requests are mapped: cGetOrderMethodRequest to the
                                ' order method list and cMinMaxRequest to ScanItem.
                                If TypeOf (pObj) Is POSPDA.PDAMinMaxSvc.cGetOrderMethodRequest Then
                                    oRet = oSvc.GetOrderMethodList(pObj)
                                ElseIf TypeOf (pObj) Is POSPDA.PDAMinMaxSvc.cMinMaxRequest Then
                                    oRet = oSvc.ScanItem(pObj)
                                Else
                                    oSvc.Dispose()
                                    oSvc = Nothing
                                    Throw New Exception("Object Type Not Passable through WebReferenceWrapper.Parse, Incorrect Type")
                                End If
                                Cursor.Current = Cursors.Default
                                If oRet IsNot Nothing Then
                                    Dim oBaseResponse As POSPDA.PDAMinMaxSvc.cBaseResponseClass = oRet
                                    bLoggedIn = oBaseResponse.bLoggedIn
                                    If bLoggedIn = False Then
                                        Dim oUserCheck As New cUserCheck(pRefForm.Text, pRefForm, True)
                                        oUserCheck.CheckUserLoggedIn()
                                        pRefForm.Refresh()
                                        pRefForm.Focus()
                                        If oUserCheck.CheckIfExit = True Then
                                            oSvc.Dispose()
                                            oSvc = Nothing
                                            Application.Exit()
                                            Exit Do
                                        End If
                                    End If
                                    CheckVersion(oBaseResponse.iVersion)
                                End If
                                oSvc.Dispose()
                                oSvc = Nothing
                            Loop Until bLoggedIn = True Or oRet Is Nothing
                        End If
                    Catch ex As System.Net.WebException
                        ' Web-level failures from the proxy count as a failed try. The first
                        ' resends at once. The second ends the pass without throwing, so the
                        ' no-connection dialog can run.
                        iTries = iTries + 1
                        If iTries >= m_iRetrysBeforeFailure Then
                            bcontinue = False
                            bRetry = False
                        Else
                            bRetry = True
                        End If
                    Catch ex As System.Net.Sockets.SocketException
                        ' Socket failures are counted the same way as web failures and also never
                        ' reach the caller directly.
                        iTries = iTries + 1
                        If iTries >= m_iRetrysBeforeFailure Then
                            bcontinue = False
                            bRetry = False
                        Else
                            bRetry = True
                        End If
                    Catch ex As Exception
                        ' Any other error, including the incorrect-type exceptions thrown above,
                        ' is also retried once. On reaching the limit it is rethrown with the full
                        ' text of the original, and the outer Catch passes it on after releasing
                        ' the semaphore.
                        iTries = iTries + 1
                        If iTries >= m_iRetrysBeforeFailure Then
                            bcontinue = False
                            bRetry = False
                            Throw New Exception("Unexpected Connection Error Occured: " & vbCrLf & ex.ToString)
                        Else
                            bRetry = True
                        End If

                    End Try
                Loop Until bRetry = False

                ' Reached only when a web or socket failure has hit the retry limit in this pass.
                If bcontinue = False Then
                    ' The dialog is modal over the calling form. It closes when the server is
                    ' reachable again or the user closes it; bcontinue stays False, so the outer
                    ' loop sends the request again in a new pass.
                    Dim oNoconnection As New frmNoConnection(pRefForm)
                    oNoconnection.ShowDialog()
                    ' Redraw and focus go back to the calling form once the dialog closes, before
                    ' the next pass rereads the server name.
                    pRefForm.Refresh()
                    pRefForm.Focus()
                End If
            Loop Until bcontinue = True
            ' Released here only after a pass finishes without a retry-limited network failure.
            mainSema.Release()
        Catch ex As Exception
            ' The semaphore is released and the cursor restored before the exception passes to
            ' the caller, so a failed call does not block later ones.
            Cursor.Current = Cursors.Default
            mainSema.Release()
            Throw ex
        End Try
        ' oRet is Nothing here when no service branch matched the request's namespace or a proxy
        ' call returned Nothing. Both cases become the same connection-error exception.
        If oRet Is Nothing Then
            Throw New Exception("Unexpected Connection Error Occured")

        End If
        ' The response from the last send. It reports the user as logged in unless the user chose
        ' exit from the login check.
        Return oRet
    End Function
End Class
End Namespace
