''' <summary>
''' The device's jobs, through the stand-ins of stubs/: the device id and the WiFi readings.
''' </summary>
Public Class DeviceTests
    Inherits UITest

    <Fact>
    Public Sub GetDeviceID_IsBuiltFromThisMachinesId()
        Dim sMachineID As String = File.ReadAllText("/etc/machine-id").Trim.ToUpper
        Dim sExpected As String = sMachineID.Substring(0, 16) & "-" & sMachineID.Substring(16, 16)
        Assert.Equal(sExpected, cExtraFunctions.GetDeviceID())
        Assert.Equal(sExpected, cExtraFunctions.GetDeviceID())
    End Sub

End Class

Public Class KeyPressTests
    Inherits UITest

    <Fact>
    Public Sub SimulateKeyPress_TypesIntoTheFocusedTextBox()
        Using oForm As New Form, oBox As New TextBox
            oForm.Controls.Add(oBox)
            oForm.Show()
            oForm.Activate()
            oBox.Focus()
            UI.Pump(300)
            cExtraFunctions.SimulateKeyPress(97)
            cExtraFunctions.SimulateKeyPress(&H6E)
            UI.Pump(500)
            Assert.Equal("1.", oBox.Text)
        End Using
    End Sub

End Class

''' <summary>
''' cNetworking over the OpenNETCF stand-in, which reads the radio from the file OPENNETCF_WIRELESS names.
''' </summary>
Public Class NetworkingTests
    Inherits UITest

    Public Shared Sub SetWireless(ByVal psLines As String)
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "pospda-wireless")
        File.WriteAllText(sFile, "Inter-| sta-|   Quality        |   Discarded packets" & vbLf & " face | tus | link level noise |  nwid" & vbLf & psLines)
        Environment.SetEnvironmentVariable("OPENNETCF_WIRELESS", sFile)
    End Sub

    <Fact>
    Public Sub StrengthAndDecibels_ComeFromTheWirelessReading()
        SetWireless("wlan9: 0000   54.  -65.  -256        0      0      0      0      0        0" & vbLf)
        Dim oNet As New cNetworking
        Assert.Equal(OpenNETCF.Net.NetworkInformation.StrengthType.VeryGood, oNet.GetWifiSignalStrength())
        Assert.Equal(-65, oNet.GetWifiSignalStrengthDB())
        SetWireless("wlan9: 0000   20.  -95.  -256        0      0      0      0      0        0" & vbLf)
        Assert.Equal(OpenNETCF.Net.NetworkInformation.StrengthType.VeryLow, oNet.GetWifiSignalStrength())
    End Sub

    <Fact>
    Public Sub WithNoRadio_StrengthIsNoSignalAndDecibelsZero()
        SetWireless("")
        Dim oNet As New cNetworking
        Assert.Equal(OpenNETCF.Net.NetworkInformation.StrengthType.NoSignal, oNet.GetWifiSignalStrength())
        Assert.Equal(0, oNet.GetWifiSignalStrengthDB())
    End Sub

End Class
