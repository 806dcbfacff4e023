' Stand-in for PDAWatcher, the store's back-office server: what each call does. It keeps its state
' in memory while it runs: which device is logged in and by whom, the program setting string,
' the stocktakes and item lists handed out, an item id for each barcode scanned, and the prices,
' quantities and min/max levels set. Files: PDAWatcher.ini (its settings), employees.txt (who may
' log in, with their security levels), updates/ (offered to the devices, each with the MD5 that a
' NAME.md5 beside it publishes, or else its own), uploads/ (sent by them).
Imports POSPDA.PDAMainSvc

Module Services

    Private m_dctLoggedIn As New Dictionary(Of String, String)
    Private m_sProgramSetting As String = ""
    Private m_iLastID As Integer = 0
    Private m_dctOpenLists As New Dictionary(Of Integer, String)
    Private m_dctItemIDs As New Dictionary(Of String, Integer)
    Private m_dctPrices As New Dictionary(Of Integer, Double)
    Private m_dctListQty As New Dictionary(Of Integer, Dictionary(Of Integer, Double))
    Private m_dctMinMax As New Dictionary(Of Integer, Integer())

    Private ReadOnly Property Folder(ByVal psName As String) As String
        Get
            Dim sFolder As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, psName)
            Directory.CreateDirectory(sFolder)
            Return sFolder
        End Get
    End Property

    ''' <summary>
    ''' The KEY=VALUE lines of a file beside the stand-in; lines starting with ";" are notes.
    ''' </summary>
    Private Function ReadPairs(ByVal psFile As String) As Dictionary(Of String, String)
        Dim dctPairs As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each sLine As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, psFile))
            Dim iPos As Integer = sLine.IndexOf("="c)
            If iPos > 0 AndAlso Not sLine.StartsWith(";") Then dctPairs(sLine.Substring(0, iPos).Trim) = sLine.Substring(iPos + 1).Trim
        Next
        Return dctPairs
    End Function

    Public Function Handle(ByVal psOperation As String, ByVal args As Object(), ByVal pReturnType As Type) As Object
        Select Case psOperation
            Case "CheckConnectivity"
                Return True
            Case "PerformAction"
                Return PerformAction(CStr(args(0)), CStr(args(1)))
            Case "GetUserSecurityLevel"
                Dim sEmployee As String = Nothing
                If Not m_dctLoggedIn.TryGetValue(CStr(args(0)), sEmployee) Then Return 0
                Return CInt(ReadPairs("employees.txt")(sEmployee))
            Case "LogOut"
                m_dctLoggedIn.Remove(CStr(args(0)))
            Case "GetPDAProgramSetting"
                Return m_sProgramSetting
            Case "SetPDAProgramSetting"
                m_sProgramSetting = CStr(args(0))
            Case "GetLocationDetail"
                Dim dctSettings As Dictionary(Of String, String) = ReadPairs("PDAWatcher.ini")
                Return New cLocationDetail With {.iLocationID = CInt(dctSettings("LOCATIONID")), .sLocationName = dctSettings("LOCATIONNAME")}
            Case "GetUpdateFileList"
                Return (From sFile In Directory.GetFiles(Folder("updates")) Where Not sFile.EndsWith(".md5")
                        Select New KeyValuePairSerializable With {.Key = Path.GetFileName(sFile), .Value = PublishedHash(sFile)}).ToArray()
            Case "GetFile"
                Return GetFile(CStr(args(0)))
            Case "UploadFile"
                Dim oFile As FileTransferSerializable = CType(args(0), FileTransferSerializable)
                File.WriteAllBytes(Path.Combine(Folder("uploads"), Path.GetFileName(oFile.FileName)), oFile.FileContents)
            Case Else
                Return StoreResponse(args(0), pReturnType)
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' An empty employee id asks whether the device is logged in; any other logs it in when the
    ''' employee is listed.
    ''' </summary>
    Private Function PerformAction(ByVal psPDAID As String, ByVal psEmployeeID As String) As LoginResult
        If String.IsNullOrEmpty(psEmployeeID) Then
            Return If(m_dctLoggedIn.ContainsKey(psPDAID), LoginResult.OK, LoginResult.NOT_LOGGED_IN)
        End If
        If Not ReadPairs("employees.txt").ContainsKey(psEmployeeID.Trim) Then Return LoginResult.FAILED
        m_dctLoggedIn(psPDAID) = psEmployeeID.Trim
        Return LoginResult.OK
    End Function

    Private Function GetFile(ByVal psFileName As String) As FileTransferSerializable
        Dim sFile As String = Path.Combine(Folder("updates"), Path.GetFileName(psFileName))
        Dim oResult As New FileTransferSerializable With {.FileName = Path.GetFileName(psFileName)}
        If Not File.Exists(sFile) Then
            oResult.HasError = True
            Return oResult
        End If
        oResult.FileContents = File.ReadAllBytes(sFile)
        oResult.FileSize = oResult.FileContents.Length
        oResult.FileHash = PublishedHash(sFile)
        Return oResult
    End Function

    Private Function PublishedHash(ByVal psFile As String) As String
        If File.Exists(psFile & ".md5") Then Return File.ReadAllText(psFile & ".md5").Trim
        Return New POSPDA.PDABase.cExtraFunctions().CalculateChecksum(psFile)
    End Function

    Private Function GetValue(ByVal pObj As Object, ByVal psName As String) As Object
        Dim oProperty As PropertyInfo = pObj.GetType().GetProperty(psName)
        Return If(oProperty Is Nothing, Nothing, oProperty.GetValue(pObj, Nothing))
    End Function

    Private Sub SetValue(ByVal pObj As Object, ByVal psName As String, ByVal pValue As Object)
        Dim oProperty As PropertyInfo = pObj.GetType().GetProperty(psName)
        If oProperty IsNot Nothing Then oProperty.SetValue(pObj, pValue, Nothing)
    End Sub

    ''' <summary>
    ''' A list of key/value pairs of the element type the response declares.
    ''' </summary>
    Private Function Pairs(ByVal pArrayType As Type, ByVal dctPairs As Dictionary(Of Integer, String)) As Array
        Dim oArray As Array = Array.CreateInstance(pArrayType.GetElementType(), dctPairs.Count)
        Dim i As Integer = 0
        For Each kvp As KeyValuePair(Of Integer, String) In dctPairs
            Dim oPair As Object = Activator.CreateInstance(pArrayType.GetElementType())
            SetValue(oPair, "Key", CStr(kvp.Key))
            SetValue(oPair, "Value", kvp.Value)
            oArray.SetValue(oPair, i)
            i += 1
        Next
        Return oArray
    End Function

    ''' <summary>
    ''' The store services: the response echoes what it shares with the request (the device's id,
    ''' name and addresses, ids, barcodes, quantities, prices), carries the device's login state,
    ''' success and the server's version, and what the call computes.
    ''' </summary>
    Private Function StoreResponse(ByVal pRequest As Object, ByVal pReturnType As Type) As Object
        Dim oResponse As Object = Activator.CreateInstance(pReturnType)
        For Each oProperty As PropertyInfo In pReturnType.GetProperties()
            Dim oSame As PropertyInfo = pRequest.GetType().GetProperty(oProperty.Name)
            If oSame IsNot Nothing AndAlso oSame.PropertyType Is oProperty.PropertyType Then oProperty.SetValue(oResponse, oSame.GetValue(pRequest, Nothing), Nothing)
        Next
        SetValue(oResponse, "bLoggedIn", m_dctLoggedIn.ContainsKey(If(CStr(GetValue(pRequest, "sPDAID")), "")))
        SetValue(oResponse, "bSuccess", True)
        SetValue(oResponse, "iVersion", CInt(ReadPairs("PDAWatcher.ini")("VERSION")))

        Dim sBarcode As String = CStr(GetValue(pRequest, "sArticleProductNumber"))
        Dim iItemID As Integer = 0
        If Not String.IsNullOrEmpty(sBarcode) Then
            If Not m_dctItemIDs.TryGetValue(sBarcode, iItemID) Then
                iItemID = m_dctItemIDs.Count + 1
                m_dctItemIDs(sBarcode) = iItemID
            End If
            SetValue(oResponse, "iItemID", iItemID)
            SetValue(oResponse, "sItemDetail", "Item " & sBarcode)
            SetValue(oResponse, "sFullDescription", "Item " & sBarcode)
        End If

        Select Case pRequest.GetType().Name
            Case "cStocktakeCreateNewStocktakeRequest", "cItemListCreateNewItemListRequest"
                m_iLastID += 1
                Dim sDescription As String = If(CStr(GetValue(pRequest, "ItemListDescription")), "Stocktake " & m_iLastID)
                m_dctOpenLists(m_iLastID) = sDescription
                m_dctListQty(m_iLastID) = New Dictionary(Of Integer, Double)
                SetValue(oResponse, "iStocktakeID", m_iLastID)
                SetValue(oResponse, "iItemListID", m_iLastID)
                SetValue(oResponse, "ItemListDescription", sDescription)
            Case "cStocktakeListStocktakesRequest", "cItemListListItemListsRequest"
                SetValue(oResponse, "lkvpsList", Pairs(pReturnType.GetProperty("lkvpsList").PropertyType, m_dctOpenLists))
            Case "cStocktakeCommitStocktakeRequest", "cItemListCommitItemListRequest"
                Dim iListID As Integer = CInt(If(GetValue(pRequest, "iStocktakeID"), GetValue(pRequest, "iItemListID")))
                SetValue(oResponse, "bSuccess", m_dctOpenLists.Remove(iListID))
            Case "cItemListSetItemQtyRequest"
                Dim iListID As Integer = CInt(GetValue(pRequest, "iItemListID"))
                If m_dctListQty.ContainsKey(iListID) Then m_dctListQty(iListID)(CInt(GetValue(pRequest, "iItemID"))) = CDbl(GetValue(pRequest, "dItemQty"))
                SetValue(oResponse, "bSuccess", m_dctListQty.ContainsKey(iListID))
            Case "cItemListGetItemsRequest"
                Dim iListID As Integer = CInt(GetValue(pRequest, "iItemListID"))
                If m_dctListQty.ContainsKey(iListID) Then
                    SetValue(oResponse, "lItems", (From kvp In m_dctListQty(iListID)
                                                   Select New POSPDA.PDAItemListSvc.cItemListItem With {.iItemID = kvp.Key, .dCountQty = kvp.Value}).ToArray())
                End If
            Case "cPriceUpdateScanItemRequest"
                SetValue(oResponse, "dCurrentSellPrice", If(m_dctPrices.ContainsKey(iItemID), m_dctPrices(iItemID), 0.0))
            Case "cPriceUpdateUpdateSellPriceRequest"
                m_dctPrices(CInt(GetValue(pRequest, "iItemID"))) = CDbl(GetValue(pRequest, "dSellPrice"))
            Case "cMinMaxRequest"
                If CBool(GetValue(pRequest, "bPerformUpdate")) Then m_dctMinMax(iItemID) = New Integer() {CInt(GetValue(pRequest, "iMin")), CInt(GetValue(pRequest, "iMax"))}
                Dim aLevels As Integer() = If(m_dctMinMax.ContainsKey(iItemID), m_dctMinMax(iItemID), New Integer() {0, 0})
                SetValue(oResponse, "iMin", aLevels(0))
                SetValue(oResponse, "iMax", aLevels(1))
        End Select
        Return oResponse
    End Function

End Module
