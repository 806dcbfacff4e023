' A common base form for PDA screens that shows a loading panel with a logo, reads the quick-scan
' settings and then runs the derived form's OnLoadComplete. After that it either closes the form,
' if CloseAfterEvents was called, or hides the panel and sets LoadComplete. A timer polls battery
' and WiFi strength, and only a changed value updates the title-bar picture, progress bar and
' colours and then calls the overridable hooks. The title-bar buttons close the form with an
' optional logout and process kill, toggle the numeric soft keyboard, or open the settings dialog
' and reload the quick-scan values afterwards. While the form is loaded, its own handler for
' unhandled exceptions shows them in an exception form.
Imports System.Web.Services
Imports System.Xml.Serialization
Imports OpenNETCF.Windows.Forms
Imports OpenNETCF.Net.NetworkInformation
Imports System.Threading

Namespace PDAGeneralLibrary
Public Class frmBase
    Inherits System.Windows.Forms.Form

#Region "Variables"

    ''' <summary>
    ''' Shared by every form, so the low-battery message box appears once for the whole application
    ''' each time the level drops to 10% or less; only a reading above 20% clears it.
    ''' </summary>
    Private Shared m_bShownBatWarning As Boolean = False

    ''' <summary>
    ''' Set by CloseAfterEvents and checked in OnLoad only after OnLoadComplete returns, so a
    ''' derived form can call CloseAfterEvents from OnLoadComplete to close before its content is
    ''' shown.
    ''' </summary>
    Private m_bForceCloseOnPostEvents As Boolean = False

#End Region

#Region "User Controls"

    Private m_bFirstActivate As Boolean = True
    Private m_bIsLoaded As Boolean
    ''' <summary>
    ''' Records whether btnKeyboard_Click last showed the numeric keyboard; it starts as hidden.
    ''' </summary>
    Private m_bKeyboardShown As Boolean = False
    Private m_bShowLogOut As Boolean = True
    Private m_cNet As New cNetworking
    ''' <summary>
    ''' Starts at NoSignal, so a first tick that reads NoSignal changes nothing; any other strength
    ''' updates the picture and calls WiFiChanged.
    ''' </summary>
    Private m_stLastWiFiStrength As StrengthType = StrengthType.NoSignal
    ''' <summary>
    ''' Starts at -1, and the tick returns early on a reading of -1, so the first reading that gets
    ''' past that check always counts as a change.
    ''' </summary>
    Private m_iLastBatStrength As Integer = -1
    ''' <summary>
    ''' Filled by SetWiFiBitmaps in the constructor; NotAWirelessAdapter and NoSignal share the
    ''' disconnect image.
    ''' </summary>
    Private m_imgWiFiImages As New Dictionary(Of StrengthType, Image)
    ''' <summary>
    ''' Replaced with a new instance after the settings dialog closes; the quick-scan fields below
    ''' are copied from it at load and again then, for derived forms to read.
    ''' </summary>
    Protected m_GGS As New cGetGeneralSettings()
    Protected m_WRW As New WebReferenceWrapper
    Protected m_bQuickScan As Boolean = False
    Protected m_iQuickScanQty As Integer = 1

#End Region

#Region "Properties"

    Private m_bCloseAllProgramsOnExit As Boolean = False
    Public Property CloseAllProgramsOnExit() As Boolean
        Get
            Return m_bCloseAllProgramsOnExit
        End Get
        Set(ByVal Value As Boolean)
            m_bCloseAllProgramsOnExit = Value
        End Set
    End Property

    Private m_bEnforceLogin As Boolean = True
    Public Property EnforceLogin() As Boolean
        Get
            Return m_bEnforceLogin
        End Get
        Set(ByVal Value As Boolean)
            m_bEnforceLogin = Value
        End Set
    End Property

    Private m_bForceLogOutOnClose As Boolean = False
    Public Property ForceLogOutOnClose() As Boolean
        Get
            Return m_bForceLogOutOnClose
        End Get
        Set(ByVal Value As Boolean)
            m_bForceLogOutOnClose = Value
        End Set
    End Property

    Private m_bLoadComplete As Boolean = False
    Public ReadOnly Property LoadComplete() As Boolean
        Get
            Return m_bLoadComplete
        End Get
    End Property

    Private m_cBackColour As Drawing.Color = Drawing.Color.Wheat
    Public Property SetBackColour() As Drawing.Color
        Get
            Return m_cBackColour
        End Get
        Set(ByVal Value As Drawing.Color)
            m_cBackColour = Value
        End Set

    End Property

    Private m_sTitle As String = "   PDA"
    Public Property SetTitle() As String
        Get
            Return m_sTitle
        End Get

        Set(ByVal Value As String)
            m_sTitle = Value
            ' The constructor sets the label from the default title, so a form that never sets
            ' this still shows a title.
            Me.lblTitle.Text = m_sTitle
        End Set
    End Property

    Private m_bShowClose As Boolean = True
    Public Property ShowClose() As Boolean
        Get
            Return m_bShowClose
        End Get
        Set(ByVal Value As Boolean)
            m_bShowClose = Value
            If (m_bShowClose = False) Then
                Me.btnClose.Visible = False
            Else
                Me.btnClose.Visible = True
            End If
        End Set
    End Property

    Private m_bShowSettingsButton As Boolean = True
    Public Property ShowSettings() As Boolean
        Get
            Return m_bShowSettingsButton
        End Get

        Set(ByVal Value As Boolean)
            m_bShowSettingsButton = Value
            If (m_bShowSettingsButton = False) Then
                Me.btnConfig.Visible = False
            Else
                Me.btnConfig.Visible = True
            End If
        End Set
    End Property

    Private m_bShowTitle As Boolean = True
    Public Property ShowTitle() As Boolean
        Get
            Return m_bShowTitle
        End Get

        Set(ByVal Value As Boolean)
            m_bShowTitle = Value

            If (m_bShowTitle = True) Then
                Me.pnlTitle.Dock = DockStyle.Top
                ' When hidden, the panel is undocked with zero height so that docked content can
                ' use the space.
                Me.pnlTitle.Height = 22
                Me.pnlTitle.Visible = True
            Else
                Me.pnlTitle.Dock = DockStyle.None
                Me.pnlTitle.Height = 0
                Me.pnlTitle.Visible = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Toggles the timer that checks WiFi and battery
    ''' </summary>
    Public Property WiFiCheckerEnabled() As Boolean
        Get
            ' Reads and writes the timer's own Enabled flag; there is no separate field.
            Return tmrWiFiCheck.Enabled
        End Get
        Set(ByVal value As Boolean)
            tmrWiFiCheck.Enabled = value
        End Set
    End Property

    Private m_bStocktakeSetting As Boolean = False
    Public Property StocktakeSetting() As Boolean
        Get
            Return m_bStocktakeSetting
        End Get
        Set(ByVal value As Boolean)
            m_bStocktakeSetting = value
        End Set
    End Property

    Private m_bItemListSetting As Boolean = False
    Public Property ItemListSetting() As Boolean
        Get
            Return m_bItemListSetting
        End Get
        Set(ByVal value As Boolean)
            m_bItemListSetting = value
        End Set
    End Property

#End Region

#Region "Public Functions"

    Public Sub New()
        MyBase.New()

        InitializeComponent()
        Me.lblTitle.Text = m_sTitle

        'Order and Add Bitmaps
        SetWiFiBitmaps()
    End Sub

    Public Sub CloseAfterEvents()
        m_bForceCloseOnPostEvents = True
    End Sub

#End Region

#Region "Protected Functions"

    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        MyBase.OnActivated(e)

        ' Later activations exit here; only the first one clears the flag.
        If Me.m_bFirstActivate = False Then Exit Sub

        Me.m_bFirstActivate = False
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As EventArgs)
        ' Matches the AddHandler in OnLoad; without it the closed form's handler would stay on the
        ' app domain and keep showing exceptions under its title.
        RemoveHandler AppDomain.CurrentDomain.UnhandledException, AddressOf ErrorHandler
        MyBase.OnClosed(e)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Each form adds its own handler to the app domain's UnhandledException event while it
        ' is loaded, and removes it when it closes; a dialog shown again loads again.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf ErrorHandler

        Me.WindowState = FormWindowState.Maximized
        Me.pnlLoading.Visible = True

        Me.pixBoxLogo.Image = My.Resources.PDAlogo()
        ' The loading panel is brought in front of the other controls so it covers them while
        ' derived load code runs.
        Me.pnlLoading.BringToFront()

        'Load General Settings
        m_bQuickScan = m_GGS.QuickScanEnabled
        m_iQuickScanQty = m_GGS.QuickScanQty

        MyBase.OnLoad(e)

        ' Show and DoEvents let the loading panel paint before OnLoadComplete runs, which may take
        ' a while.
        Me.Show()

        Application.DoEvents()

        Me.WindowState = FormWindowState.Maximized

        OnLoadComplete(e)

        ' On an early close, LoadComplete stays False and the loading panel is not hidden.
        If (Me.m_bForceCloseOnPostEvents = True) Then

            Me.Close()

        Else
            ' The logo image is released once loading is over.
            Me.pixBoxLogo.Image = Nothing
            Me.pnlLoading.Visible = False
            Me.m_bLoadComplete = True

        End If
    End Sub

#End Region

#Region "Virtual Functions"

    ''' <summary>
    ''' OnLoadComplete is called from OnLoad, WiFiChanged and BatteryChanged from the timer after
    ''' the display updates, and PostChangeSettings after the settings are reloaded; the default
    ''' versions do nothing.
    ''' </summary>
    Protected Overridable Sub OnLoadComplete(ByVal e As EventArgs)

    End Sub

    Protected Overridable Sub WiFiChanged(ByVal pstWiFiStrength As StrengthType)

    End Sub

    Protected Overridable Sub BatteryChanged(ByVal piBatPercent As Integer)

    End Sub

    Protected Overridable Function GoBack() As Boolean
        Return False
    End Function

    Protected Overridable Sub PostChangeSettings()

    End Sub

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' With no user logged in, both branches just close the form; when a user is logged in, LogOut
    ''' closes it too. A failed process kill only shows a message, and logout still goes ahead.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        If Not (m_bForceLogOutOnClose) Then
            If (cUserCheck.LoggedIn) Then
                LogOut()
            Else
                Me.Close()
            End If
        Else
            If (cUserCheck.LoggedIn) Then
                'Kill all processes
                If (m_bCloseAllProgramsOnExit = True) Then
                    Dim eError As cGeneralFunctions.RunProcessErrors = cGeneralFunctions.KillAllProcesses()
                    If Not (eError = cGeneralFunctions.RunProcessErrors.OK) Then
                        MessageBoxes.ShowOk("Could not terminate all processes, please restart PDA", "Error Occured", System.Windows.Forms.HorizontalAlignment.Center)
                    End If
                End If
                LogOut()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub LogOut()
        ' LogOut is called on an instance, so one is built with empty arguments just for that
        ' call.
        Dim cUser As New cUserCheck("", Nothing, False)
        cUser.LogOut()
        Me.Close()
    End Sub

    Private Sub btnKeyboard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnKeyboard.Click
        If (m_bKeyboardShown = True) Then
            SIPHandler.HideSIP()
            m_bKeyboardShown = False
        Else
            SIPHandler.ShowSIPNumeric()
            m_bKeyboardShown = True
        End If
    End Sub

    ''' <summary>
    ''' It has no Handles clause, so it runs only if it is attached with AddHandler.
    ''' </summary>
    Private Sub btnLogOut_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        LogOut()
    End Sub

    Private Sub ErrorHandler(ByVal sender As Object, ByVal args As UnhandledExceptionEventArgs)

        'Trap error here
        Dim e As Exception = CType(args.ExceptionObject, Exception)

        Dim frm As frmException
        ' The title is trimmed of the leading spaces in its default value; ShowDialog blocks the
        ' handler until the exception form is dismissed.
        frm = New frmException(m_sTitle.Trim, e)
        frm.ShowDialog()

    End Sub

    Private Sub SetWiFiBitmaps()

        ' Clearing first keeps a repeat call from throwing on duplicate keys in Add.
        m_imgWiFiImages.Clear()
        m_imgWiFiImages.Add(StrengthType.NotAWirelessAdapter, My.Resources.WifiDisconnect)
        m_imgWiFiImages.Add(StrengthType.NoSignal, My.Resources.WifiDisconnect)
        m_imgWiFiImages.Add(StrengthType.VeryLow, My.Resources.Wifi20)
        m_imgWiFiImages.Add(StrengthType.Low, My.Resources.Wifi40)
        m_imgWiFiImages.Add(StrengthType.Good, My.Resources.Wifi60)
        m_imgWiFiImages.Add(StrengthType.VeryGood, My.Resources.Wifi80)
        m_imgWiFiImages.Add(StrengthType.Excellent, My.Resources.Wifi100)

    End Sub

    Private Sub tmrWiFiCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrWiFiCheck.Tick
        ' An exception from either reading ends the tick, so neither the WiFi nor the battery
        ' display is updated.
        Try
            Dim iBatPercent As Integer = Me.BatteryLife1.PowerStatus.BatteryLifePercent
            Dim stWifiSigStrength As StrengthType = m_cNet.GetWifiSignalStrength

            ' WiFi is handled before the battery check, so an unknown battery reading does not
            ' stop a WiFi update.
            If (stWifiSigStrength <> m_stLastWiFiStrength) Then
                m_stLastWiFiStrength = stWifiSigStrength
                UpdateWiFiPic(stWifiSigStrength)
                WiFiChanged(stWifiSigStrength)
            End If

            ' A reading of -1 skips the battery update and leaves the last stored value as it was.
            If (iBatPercent = -1) Then Exit Sub

            If (iBatPercent <> m_iLastBatStrength) Then
                m_iLastBatStrength = iBatPercent
                UpdateBattery(iBatPercent)
                BatteryChanged(iBatPercent)
            End If

        Catch ex As Exception
            ' Do nothing as the WiFi card is not properly set up (Usually the case in emulator)
        End Try

    End Sub

    Private Sub UpdateWiFiPic(ByVal pstWifiSigStrength As StrengthType)

        ' A strength with no image leaves the picture as it is.
        If (m_imgWiFiImages.ContainsKey(pstWifiSigStrength) = True) Then

            Try
                Me.picWiFi.Image = m_imgWiFiImages.Item(pstWifiSigStrength)
                Me.picWiFi.Refresh()
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub UpdateBattery(ByVal piBatPercent As Integer)
        ' The bar value is clamped to the bar's range, but the colour checks below use the raw
        ' reading; with a maximum of 100, a reading of 120 shows a full bar and the normal
        ' colours.
        If piBatPercent > prgBatteryLife.Maximum Then
            prgBatteryLife.Value = prgBatteryLife.Maximum
        ElseIf piBatPercent < prgBatteryLife.Minimum Then
            prgBatteryLife.Value = prgBatteryLife.Minimum
        Else
            prgBatteryLife.Value = piBatPercent
        End If

        ' At 10% or less the title bar turns red and the message box is shown. At 11 to 20% only
        ' the title text turns red. For example, 15% gives red text and no message. Above 20%
        ' the title bar takes its own colours again.
        If (piBatPercent <= 10) Then
            Me.pnlTitle.BackColor = Drawing.Color.Red

            If (m_bShownBatWarning = False) Then
                m_bShownBatWarning = True
                MessageBoxes.ShowOk("Less than 10% battery life remaining!" & vbCrLf & "Please Recharge", "BATTERY LOW!", HorizontalAlignment.Left)
            End If

        ElseIf (piBatPercent <= 20) Then
            Me.lblTitle.ForeColor = Drawing.Color.Red
        Else
            ' Clearing the shared flag lets a later drop to 10% show the warning again.
            m_bShownBatWarning = False
            Me.pnlTitle.BackColor = Drawing.Color.SteelBlue
            Me.lblTitle.ForeColor = Drawing.Color.White
        End If

    End Sub

    Private Sub btnConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfig.Click
        Dim frmSettings As frmGeneralSettings
        ' If both flags are set, the stocktake settings take precedence over the item list
        ' settings.
        If (m_bStocktakeSetting) Then
            frmSettings = New frmGeneralSettings(True, "STOCKTAKE")
        ElseIf (m_bItemListSetting) Then
            frmSettings = New frmGeneralSettings(True, "ITEMLIST")
        Else
            frmSettings = New frmGeneralSettings()
        End If
        frmSettings.ShowDialog()
        ' A new settings object is built so that values saved by the dialog are read again.
        m_GGS = New cGetGeneralSettings
        m_bQuickScan = m_GGS.QuickScanEnabled
        m_iQuickScanQty = m_GGS.QuickScanQty
        PostChangeSettings()
    End Sub


    Private Sub picWFi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picWiFi.Click
        DisplayLiveInfo()
    End Sub

    Private Sub DisplayLiveInfo()
        ' This form is passed to the live info dialog, which is shown modally.
        Dim frmWifiSignal As New frmLiveInfo(Me)
        frmWifiSignal.ShowDialog()
    End Sub

#End Region

End Class
End Namespace
