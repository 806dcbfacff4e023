''' <summary>
''' A program's form, as the suite's programs make them: it inherits frmBase.
''' </summary>
Public Class TestForm
    Inherits frmBase

    Public iSettingsChanged As Integer
    Public lstBatteryReadings As New List(Of Integer)

    Public ReadOnly Property QuickScan() As Boolean
        Get
            Return m_bQuickScan
        End Get
    End Property

    Protected Overrides Sub PostChangeSettings()
        iSettingsChanged += 1
    End Sub

    Protected Overrides Sub BatteryChanged(ByVal piBatPercent As Integer)
        lstBatteryReadings.Add(piBatPercent)
    End Sub

End Class

''' <summary>
''' frmBase and the dialogs it opens, under Mono in the virtual display.
''' </summary>
Public Class FrmBaseTests
    Inherits UITest

    Private Shared Sub SetBattery(ByVal piPercent As Integer)
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "pospda-battery")
        File.WriteAllText(sFile, piPercent & vbLf)
        Environment.SetEnvironmentVariable("OPENNETCF_BATTERY", sFile)
    End Sub

    <Fact>
    Public Sub Load_ShowsTheTitleBarAndHidesTheLoadingPanel()
        Using oForm As New TestForm
            oForm.SetTitle = "   Stocktake"
            oForm.Show()
            UI.Pump()
            Assert.True(oForm.LoadComplete)
            Assert.False(UI.Find(Of Panel)(oForm, "pnlLoading").Visible)
            Assert.True(UI.Find(Of Panel)(oForm, "pnlTitle").Visible)
            Assert.Equal("   Stocktake", UI.Find(Of Label)(oForm, "lblTitle").Text)
            Assert.True(UI.Find(Of Button)(oForm, "btnClose").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Timer_ShowsWiFiAndBattery_AndWarnsOnceAtTenPercentOrLess()
        NetworkingTests.SetWireless("wlan9: 0000   54.  -55.  -256        0      0      0      0      0        0" & vbLf)
        SetBattery(55)
        Using oForm As New TestForm
            oForm.Show()
            UI.Pump(3000)
            Assert.NotNull(UI.Find(Of PictureBox)(oForm, "picWiFi").Image)
            Assert.Equal(55, UI.Find(Of ProgressBar)(oForm, "prgBatteryLife").Value)

            Dim sTitle As String = Nothing
            UI.WhenShown(Of frmMsgBoxOk)(Sub(f)
                                             sTitle = f.Text
                                             UI.Find(Of Button)(f, "btnOK").PerformClick()
                                         End Sub)
            SetBattery(8)
            UI.Pump(3000)
            Assert.Equal("BATTERY LOW!", sTitle)
            Assert.Equal(Drawing.Color.Red, UI.Find(Of Panel)(oForm, "pnlTitle").BackColor)
            Assert.Equal(New List(Of Integer) From {55, 8}, oForm.lstBatteryReadings)
        End Using
        Environment.SetEnvironmentVariable("OPENNETCF_BATTERY", Nothing)
    End Sub

    <Fact>
    Public Sub Close_WithNoUserLoggedIn_ClosesTheForm()
        Dim oHandlers As Reflection.FieldInfo = GetType(AppDomain).GetField("UnhandledException", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim oBefore As [Delegate] = CType(oHandlers.GetValue(AppDomain.CurrentDomain), [Delegate])
        Dim oForm As New TestForm
        oForm.Show()
        UI.Pump()
        UI.Find(Of Button)(oForm, "btnClose").PerformClick()
        UI.Pump()
        Assert.True(oForm.IsDisposed)
        ' The closed form no longer handles the program's unhandled exceptions.
        Assert.Equal(oBefore, oHandlers.GetValue(AppDomain.CurrentDomain))
    End Sub

    <Fact>
    Public Sub Close_WithAUserLoggedIn_LogsTheDeviceOut_AndKeyboardToggles()
        Server.LogIn()
        Dim oCheck As New cUserCheck("Test", Nothing)
        Assert.True(cUserCheck.LoggedIn)
        Dim oForm As New TestForm
        oForm.Show()
        UI.Pump()
        UI.Find(Of Button)(oForm, "btnKeyboard").PerformClick()
        UI.Find(Of Button)(oForm, "btnKeyboard").PerformClick()
        UI.Find(Of Button)(oForm, "btnClose").PerformClick()
        UI.Pump()
        Assert.True(oForm.IsDisposed)
        Assert.False(cUserCheck.LoggedIn)
        Assert.Equal(PDAMainSvc.LoginResult.NOT_LOGGED_IN, Server.Service().PerformAction(cExtraFunctions.GetDeviceID(), ""))
    End Sub

    <Fact>
    Public Sub SettingsButton_SavesTheSettings_ThenCallsPostChangeSettings()
        Dim oSettings As New cReadWriteSettings
        Using oForm As New TestForm
            oForm.ItemListSetting = True
            oForm.Show()
            UI.Pump()
            Dim sHeader As String = Nothing
            UI.WhenShown(Of frmGeneralSettings)(Sub(f)
                                                    sHeader = UI.Find(Of Label)(f, "lblHeader").Text
                                                    UI.Find(Of CheckBox)(f, "chkQuickScanEnabled").Checked = True
                                                    UI.Find(Of TextBox)(f, "txtQuickScanQty").Text = "3"
                                                    UI.Find(Of Button)(f, "btnSave").PerformClick()
                                                End Sub)
            Try
                UI.Find(Of Button)(oForm, "btnConfig").PerformClick()
                Assert.Equal("ITEMLIST Settings", sHeader)
                Assert.Equal("TRUE", oSettings.readSetting("CONFIG", "QUICKSCANENABLED"))
                Assert.Equal(3, New cGetGeneralSettings().QuickScanQty)
                Assert.Equal(1, oForm.iSettingsChanged)
                Assert.True(oForm.QuickScan)
            Finally
                oSettings.writeSetting("CONFIG", "QUICKSCANENABLED", "FALSE")
                oSettings.writeSetting("CONFIG", "QUICKSCANQTY", "1")
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WiFiPicture_OpensLiveInfo_WithTheReading()
        NetworkingTests.SetWireless("wlan9: 0000   54.  -72.  -256        0      0      0      0      0        0" & vbLf)
        Using oForm As New TestForm
            oForm.Show()
            UI.Pump()
            Dim sStrength As String = Nothing, sDecibels As String = Nothing
            UI.WhenShown(Of frmLiveInfo)(Sub(f)
                                             sStrength = UI.Find(Of Label)(f, "lblStrength").Text
                                             sDecibels = UI.Find(Of Label)(f, "lblDecibels").Text
                                             UI.Find(Of Button)(f, "btnExit").PerformClick()
                                         End Sub)
            Dim oPicture As PictureBox = UI.Find(Of PictureBox)(oForm, "picWiFi")
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oPicture, New Object() {EventArgs.Empty})
            Assert.Equal("Good", sStrength)
            Assert.Equal("-72 dB", sDecibels)
        End Using
    End Sub

End Class
