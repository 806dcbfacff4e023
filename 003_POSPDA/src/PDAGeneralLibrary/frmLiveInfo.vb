Namespace PDAGeneralLibrary
''' <summary>
''' Shows the WiFi strength and signal level as cNetworking reads them, refreshed every second
''' until Close is pressed.
''' </summary>
Public Class frmLiveInfo

    Private m_RefForm As frmBase
    Private m_cNet As New cNetworking

    Public Sub New(ByRef RefForm As frmBase)
        InitializeComponent()
        m_RefForm = RefForm
        Me.SetTitle = "   Live Info"
        RefreshInfo()
    End Sub

    Protected Overrides Sub OnLoadComplete(ByVal e As System.EventArgs)
        MyBase.OnLoadComplete(e)
        tmrRefresh.Enabled = True
    End Sub

    Private Sub RefreshInfo()
        lblStrength.Text = m_cNet.GetWifiSignalStrength.ToString
        lblDecibels.Text = m_cNet.GetWifiSignalStrengthDB & " dB"
    End Sub

    Private Sub tmrRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrRefresh.Tick
        RefreshInfo()
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        tmrRefresh.Enabled = False
        Me.Close()
    End Sub

End Class
End Namespace
