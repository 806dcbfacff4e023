' Reports the device's Wi-Fi signal strength through OpenNETCF network interfaces, and loads a few
' general configuration values. Both strength methods walk the list from GetAllNetworkInterfaces
' and return the reading of the first matching interface that is up. On any exception they log
' through frmException.WriteErrorToLog and return a neutral value instead of throwing.
' cGetGeneralSettings reads its CONFIG entries once in the constructor and only exposes them, so
' later changes to the settings are not seen by an existing instance.
Namespace PDAGeneralLibrary
Public Class cNetworking

    ''' <summary>
    ''' Works in two passes. The first pass returns the strength of the first up interface whose
    ''' type is Wireless80211. If none matches, the second pass tries every up interface whatever
    ''' its reported type, and returns the first strength that can be cast and read.
    ''' </summary>
    Public Function GetWifiSignalStrength() As OpenNETCF.Net.NetworkInformation.StrengthType

        Try

            Dim theNICList As OpenNETCF.Net.NetworkInformation.NetworkInterface() _
                = OpenNETCF.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

        
            For Each theNIC As OpenNETCF.Net.NetworkInformation.NetworkInterface In theNICList

                If theNIC.OperationalStatus = OpenNETCF.Net.NetworkInformation.OperationalStatus.Up Then

                    If theNIC.NetworkInterfaceType = OpenNETCF.Net.NetworkInformation.NetworkInterfaceType.Wireless80211 Then

                        Dim theWireless As OpenNETCF.Net.NetworkInformation.WirelessNetworkInterface _
                             = CType(theNIC, OpenNETCF.Net.NetworkInformation.WirelessNetworkInterface)

                        Return theWireless.SignalStrength.Strength

                    End If

                End If

            Next

            ' The inner Catch swallows a failed cast or read for one interface, so the loop moves
            ' on to the next one instead of dropping into the outer handler.
            For Each theNIC As OpenNETCF.Net.NetworkInformation.NetworkInterface In theNICList
                If theNIC.OperationalStatus = OpenNETCF.Net.NetworkInformation.OperationalStatus.Up Then
                    Try
                        Dim theWireless As OpenNETCF.Net.NetworkInformation.WirelessNetworkInterface = _
                            CType(theNIC, OpenNETCF.Net.NetworkInformation.WirelessNetworkInterface)
                        Return theWireless.SignalStrength.Strength
                    Catch ex As Exception

                    End Try
                End If
            Next

            ' Falls back to NoSignal when no up interface yields a strength, and NoSignal is also
            ' the value returned after a logged error.
            Return OpenNETCF.Net.NetworkInformation.StrengthType.NoSignal

        Catch ex As Exception

            ' The error is logged under the device name with "cNetworking" as the source.
            frmException.WriteErrorToLog(PDABase.cExtraFunctions.GetDeviceName, "cNetworking", ex)
        
            Return OpenNETCF.Net.NetworkInformation.StrengthType.NoSignal

        End Try

            
    End Function

    ''' <summary>
    ''' Does a single typed pass, with no fallback loop like the one in GetWifiSignalStrength. It
    ''' returns 0 both when no up Wireless80211 interface exists and after a logged error.
    ''' </summary>
    Public Function GetWifiSignalStrengthDB() As Integer

        Try

            Dim theNICList As OpenNETCF.Net.NetworkInformation.NetworkInterface() _
                = OpenNETCF.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            For Each theNIC As OpenNETCF.Net.NetworkInformation.NetworkInterface In theNICList

                If theNIC.OperationalStatus = OpenNETCF.Net.NetworkInformation.OperationalStatus.Up Then

                    If theNIC.NetworkInterfaceType = OpenNETCF.Net.NetworkInformation.NetworkInterfaceType.Wireless80211 Then

                        Dim theWireless As OpenNETCF.Net.NetworkInformation.WirelessNetworkInterface _
                             = CType(theNIC, OpenNETCF.Net.NetworkInformation.WirelessNetworkInterface)

                        Return theWireless.SignalStrength.Decibels

                    End If

                End If

            Next

            Return 0

        Catch ex As Exception

            frmException.WriteErrorToLog(PDABase.cExtraFunctions.GetDeviceName, "cNetworking", ex)
            Return 0

        End Try

    End Function

End Class

''' <summary>
''' Reads settings for general PDA tasks.
''' </summary>
Public Class cGetGeneralSettings

    Private m_ReadWriteSettings As PDABase.cReadWriteSettings
    Private m_bQuickScanEnabled As Boolean
    Private m_iQuickScanQty As Integer
    Private m_iPreambleCharValue As Integer

    ''' <summary>
    ''' Reads the three CONFIG keys QUICKSCANENABLED, QUICKSCANQTY and PREAMBLE once, when the
    ''' object is created.
    ''' </summary>
    Public Sub New()

        m_ReadWriteSettings = New PDABase.cReadWriteSettings
        Dim sSetting As String = m_ReadWriteSettings.readSetting("CONFIG", "QUICKSCANENABLED")

        ' The test trims and upper-cases the value, so " true " or "True" enables Quick Scan. Any
        ' other text, such as "1" or "yes", leaves it disabled.
        If sSetting.Trim.ToUpper = "TRUE" Then
            m_bQuickScanEnabled = True
        Else
            m_bQuickScanEnabled = False
        End If

        ' QUICKSCANQTY and PREAMBLE both pass through CIntNull, with 1 and 8 as the second
        ' argument. The stored value is whatever CIntNull returns.
        m_iQuickScanQty = PDABase.cConversion.CIntNull(m_ReadWriteSettings.readSetting("CONFIG", "QUICKSCANQTY"), 1)

        m_iPreambleCharValue = PDABase.cConversion.CIntNull(m_ReadWriteSettings.readSetting("CONFIG", "PREAMBLE"), 8)

    End Sub

    ''' <summary>
    ''' Whether Quick Scan is enabled in the PDA settings.
    ''' </summary>
    Public ReadOnly Property QuickScanEnabled() As Boolean
        Get
            Return m_bQuickScanEnabled
        End Get
    End Property

    Public ReadOnly Property QuickScanQty() As Integer
        Get
            Return m_iQuickScanQty
        End Get
    End Property

    ''' <summary>
    ''' Exposes the PREAMBLE setting as converted in the constructor.
    ''' </summary>
    Public ReadOnly Property iPreambleCharValue() As Integer
        Get
            Return m_iPreambleCharValue
        End Get
    End Property

End Class


End Namespace
