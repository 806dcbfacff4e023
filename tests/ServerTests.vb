''' <summary>
''' The stand-in store server that tests/run.sh starts on this machine, and the device's login.
''' </summary>
Public Module Server

    Public ReadOnly Folder As String = Path.GetFullPath(Path.Combine(cExtraFunctions.getDirName(), "..", "..", "..", "stubs", "PDAWatcher", "bin", "Debug"))

    Public Function Service() As PDAMainSvc.MainService
        Return New PDAMainSvc.MainService With {.Url = "http://localhost:26000/PDAWatcher/PDAMainSvc.asmx"}
    End Function

    Public Sub LogIn()
        Assert.Equal(PDAMainSvc.LoginResult.OK, Service().PerformAction(cExtraFunctions.GetDeviceID(), "1001"))
    End Sub

    Public Sub LogOut()
        Service().LogOut(cExtraFunctions.GetDeviceID())
    End Sub

    ''' <summary>
    ''' Points the settings at a server name that never resolves, for as long as pAction runs.
    ''' </summary>
    Public Sub WhileDown(ByVal pAction As Action)
        Dim oSettings As New cReadWriteSettings
        oSettings.writeSetting("SERVER", "COMPUTERNAME", "no-such-server.invalid")
        Try
            pAction()
        Finally
            BackUp()
        End Try
    End Sub

    ''' <summary>
    ''' Runs pAction with the server down until frmNoConnection shows, which brings it back up.
    ''' </summary>
    Public Sub DownUntilNoConnection(ByVal pAction As Action)
        Dim bShown As Boolean = False
        UI.WhenShown(Of frmNoConnection)(Sub(f)
                                             bShown = True
                                             BackUp()
                                         End Sub)
        WhileDown(pAction)
        Assert.True(bShown)
    End Sub

    Public Sub BackUp()
        Call New cReadWriteSettings().writeSetting("SERVER", "COMPUTERNAME", "localhost")
    End Sub

    ''' <summary>
    ''' Answers the login dialog with the employee id.
    ''' </summary>
    Public Sub AnswerLogin(ByVal psEmployeeID As String)
        UI.WhenShown(Of frmUserLogin)(Sub(f)
                                          UI.Find(Of TextBox)(f, "txtEmployeeID").Text = psEmployeeID
                                          UI.Find(Of Button)(f, "btnLogin").PerformClick()
                                      End Sub)
    End Sub

End Module

Public Class PDABaseServerTests
    Inherits UITest

    <Fact>
    Public Sub CheckServerComms_AndServerName_SeeWhetherTheServerAnswers()
        Dim oFunctions As New cExtraFunctions
        Assert.True(oFunctions.CheckServerComms())
        Assert.True(oFunctions.CheckServerName("localhost"))
        Assert.False(oFunctions.CheckServerName("no-such-server.invalid"))
        Server.WhileDown(Sub() Assert.False(oFunctions.CheckServerComms()))
    End Sub

    <Fact>
    Public Sub ProgramSetting_IsKept_AndProgramManagerSavesItsTicks()
        Dim oFunctions As New cExtraFunctions
        oFunctions.SetPDAProgramSetting("STOCKTAKE_PROGRAM=TRUE")
        Assert.Equal("STOCKTAKE_PROGRAM=TRUE", oFunctions.GetPDAProgramSetting())
        Using oManager As New frmProgramManager("ITEMLIST_PROGRAM=FALSE")
            oManager.Show()
            UI.Pump()
            UI.Find(Of CheckBox)(oManager, "chkMinMaxProgram").Checked = True
            UI.Find(Of Button)(oManager, "btnExit").PerformClick()
            Dim sSaved As String = oFunctions.GetPDAProgramSetting()
            Assert.Equal(oManager.sPDAProgramSetting, sSaved)
            Assert.Contains("ITEMLIST_PROGRAM=FALSE", sSaved)
            Assert.Contains("MINMAX_PROGRAM=TRUE", sSaved)
            Assert.Contains("STOCKTAKE_PROGRAM=TRUE", sSaved)
            Assert.Equal(7, sSaved.Split(";"c).Length)
        End Using
    End Sub

    <Fact>
    Public Sub Updates_ListOnlyMissingOrChangedFiles_AndReplaceOrRefuseThem()
        Dim sUpdates As String = Path.Combine(Server.Folder, "updates")
        File.WriteAllText(Path.Combine(sUpdates, "upd_same.txt"), "same")
        File.WriteAllText(cExtraFunctions.getExeFullLoc("upd_same.txt"), "same")
        File.WriteAllText(Path.Combine(sUpdates, "upd_changed.txt"), "new")
        File.WriteAllText(cExtraFunctions.getExeFullLoc("upd_changed.txt"), "old")
        File.WriteAllText(Path.Combine(sUpdates, "upd_bad.txt"), "corrupted")
        File.WriteAllText(Path.Combine(sUpdates, "upd_bad.txt.md5"), "00-11-22")
        Try
            Dim oFunctions As New cExtraFunctions
            Dim lstFiles As List(Of String) = oFunctions.GetUpdateFileList()
            Assert.DoesNotContain("upd_same.txt", lstFiles)
            Assert.Contains("upd_changed.txt", lstFiles)
            Assert.Contains("upd_bad.txt", lstFiles)

            Assert.Equal(cExtraFunctions.TransferErrors.TRANSFER_OK, oFunctions.UpdateFile("upd_changed.txt"))
            Assert.Equal("new", File.ReadAllText(cExtraFunctions.getExeFullLoc("upd_changed.txt")))
            Assert.DoesNotContain("upd_changed.txt", oFunctions.GetUpdateFileList())

            Assert.Equal(cExtraFunctions.TransferErrors.TRANSFER_FAILED_MD5, oFunctions.UpdateFile("upd_bad.txt"))
            Assert.False(File.Exists(cExtraFunctions.getExeFullLoc("upd_bad.txt")))
            Assert.Equal(cExtraFunctions.TransferErrors.TRANSFER_FAILED_ON_SERVER, oFunctions.UpdateFile("upd_missing.txt"))
            Dim oFiles As Process = Process.Start(New ProcessStartInfo("ls", "-l /proc/" & Process.GetCurrentProcess().Id & "/fd") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Assert.DoesNotContain("TMP_upd_missing.txt", oFiles.StandardOutput.ReadToEnd())
        Finally
            For Each sName As String In New String() {"upd_same.txt", "upd_changed.txt", "upd_bad.txt", "upd_bad.txt.md5"}
                File.Delete(Path.Combine(sUpdates, sName))
                File.Delete(cExtraFunctions.getExeFullLoc(sName))
            Next
        End Try
    End Sub

    <Fact>
    Public Sub ExceptionForm_WritesTheLog_AndUploadsIt()
        Dim oForm As New frmException("Upload Test", New ApplicationException("uploaded"))
        Assert.Equal("Upload Test", UI.Find(Of Label)(oForm, "lblProgram").Text)
        Assert.Empty(Directory.GetFiles(cExtraFunctions.getDirName("LOGS"), "UPLOAD_TEST_*"))
        Dim sUploaded As String = Directory.GetFiles(Path.Combine(Server.Folder, "uploads"), "UPLOAD_TEST_*")(0)
        Assert.Contains("EXCEPTION= " & vbCrLf & "System.ApplicationException: uploaded", File.ReadAllText(sUploaded))
        File.Delete(sUploaded)
        oForm.Dispose()
    End Sub

End Class

Public Class UserCheckTests
    Inherits UITest

    <Fact>
    Public Sub LoggedOutDevice_GetsTheLoginDialog_WhichRefusesABadIdThenLogsIn()
        Call New cUserCheck("", Nothing, False).LogOut()
        Dim lstMessages As New List(Of String)
        UI.WhenShown(Of frmUserLogin)(Sub(f)
                                          Dim oBox As TextBox = UI.Find(Of TextBox)(f, "txtEmployeeID")
                                          Dim oLogin As Button = UI.Find(Of Button)(f, "btnLogin")
                                          For Each sTry As String In New String() {"", "9999", "1001"}
                                              oBox.Text = sTry
                                              If sTry <> "1001" Then UI.WhenShown(Of frmMsgBoxOk)(Sub(m)
                                                                                                      lstMessages.Add(UI.Find(Of TextBox)(m, "txtMessage").Text)
                                                                                                      UI.Find(Of Button)(m, "btnOK").PerformClick()
                                                                                                  End Sub)
                                              oLogin.PerformClick()
                                          Next
                                      End Sub)
        Dim oCheck As New cUserCheck("Test", Nothing)
        Assert.False(oCheck.CheckIfExit)
        Assert.True(cUserCheck.LoggedIn)
        Assert.Equal(5, oCheck.CSPSecuirtyLevel)
        Assert.Equal(2, lstMessages.Count)
        Assert.Contains("Employee ID", lstMessages(0))
        Assert.Contains("Incorrect", lstMessages(1))

        Dim oAgain As New cUserCheck("Test", Nothing)
        Assert.True(cUserCheck.LoggedIn)
        Assert.Equal(5, oAgain.CSPSecuirtyLevel)
        oAgain.LogOut()
        Assert.False(cUserCheck.LoggedIn)
        Assert.Equal(PDAMainSvc.LoginResult.NOT_LOGGED_IN, Server.Service().PerformAction(cExtraFunctions.GetDeviceID(), ""))
    End Sub

    <Fact>
    Public Sub LoginDialogExit_SetsCheckIfExit()
        Server.LogOut()
        UI.WhenShown(Of frmUserLogin)(Sub(f) UI.Find(Of Button)(f, "btnExit").PerformClick())
        Assert.True(New cUserCheck("Test", Nothing).CheckIfExit)
    End Sub

    <Fact>
    Public Sub ExampleProgram_EndsWhenTheLoginIsLeftWhileItLoads()
        Server.LogOut()
        UI.WhenShown(Of frmUserLogin)(Sub(f) UI.Find(Of Button)(f, "btnExit").PerformClick())
        PDAExample.Program.Main()
    End Sub

    <Fact>
    Public Sub LocationDetail_NamesTheStore()
        Dim oLocation As PDAMainSvc.cLocationDetail = New cUserCheck("Test", Nothing, False).LocationDetail()
        Assert.Equal(1, oLocation.iLocationID)
        Assert.Equal("Stand-in Store", oLocation.sLocationName)
    End Sub

    <Fact>
    Public Sub ServerDown_ShowsNoConnection_WhoseCountdownReconnects()
        Server.LogIn()
        UI.WhenShown(Of frmMsgBoxYesNo)(Sub(f) UI.Find(Of Button)(f, "btnOK").PerformClick())
        Server.DownUntilNoConnection(Sub()
            Dim oCheck As New cUserCheck("Test", Nothing)
            Assert.False(oCheck.CheckIfExit)
            Assert.True(cUserCheck.LoggedIn)
        End Sub)
    End Sub

End Class
