' Stand-in for OpenNETCF.Net.NetworkInformation: the interfaces come from System.Net.NetworkInformation,
' the wireless ones and their signal level (dBm) from Linux's /proc/net/wireless, or from the file
' that the environment variable OPENNETCF_WIRELESS names.
Namespace Net.NetworkInformation

    Public Enum OperationalStatus
        Up = 1
        Down = 2
        Testing = 3
        Unknown = 4
        Dormant = 5
        NotPresent = 6
        LowerLayerDown = 7
    End Enum

    Public Enum NetworkInterfaceType
        Unknown = 1
        Ethernet = 6
        Loopback = 24
        Wireless80211 = 71
    End Enum

    Public Enum StrengthType
        NotAWirelessAdapter = 0
        NoSignal = 1
        VeryLow = 2
        Low = 3
        Good = 4
        VeryGood = 5
        Excellent = 6
    End Enum

    Public Class NetworkInterface

        Private m_sName As String
        Private m_eStatus As OperationalStatus
        Private m_eType As NetworkInterfaceType

        Protected Sub New(ByVal psName As String, ByVal peStatus As OperationalStatus, ByVal peType As NetworkInterfaceType)
            m_sName = psName
            m_eStatus = peStatus
            m_eType = peType
        End Sub

        Public ReadOnly Property Name() As String
            Get
                Return m_sName
            End Get
        End Property

        Public ReadOnly Property OperationalStatus() As OperationalStatus
            Get
                Return m_eStatus
            End Get
        End Property

        Public ReadOnly Property NetworkInterfaceType() As NetworkInterfaceType
            Get
                Return m_eType
            End Get
        End Property

        ''' <summary>
        ''' The machine's interfaces in its own order; those the wireless file lists are
        ''' WirelessNetworkInterfaces, and a listed one the machine doesn't name comes last.
        ''' </summary>
        Public Shared Function GetAllNetworkInterfaces() As NetworkInterface()
            Dim dctLevels As Dictionary(Of String, Integer) = ReadWirelessLevels()
            Dim lstResult As New List(Of NetworkInterface)
            For Each oNic As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
                If dctLevels.ContainsKey(oNic.Name) Then
                    lstResult.Add(New WirelessNetworkInterface(oNic.Name, dctLevels(oNic.Name)))
                    dctLevels.Remove(oNic.Name)
                Else
                    lstResult.Add(New NetworkInterface(oNic.Name, MapStatus(oNic.OperationalStatus), MapType(oNic.NetworkInterfaceType)))
                End If
            Next
            For Each sName As String In dctLevels.Keys
                lstResult.Add(New WirelessNetworkInterface(sName, dctLevels(sName)))
            Next
            Return lstResult.ToArray()
        End Function

        ''' <summary>
        ''' Each line after the two headings: "name: status link level noise ...", level in dBm.
        ''' </summary>
        Private Shared Function ReadWirelessLevels() As Dictionary(Of String, Integer)
            Dim dctLevels As New Dictionary(Of String, Integer)
            Dim sFile As String = Environment.GetEnvironmentVariable("OPENNETCF_WIRELESS")
            If String.IsNullOrEmpty(sFile) Then sFile = "/proc/net/wireless"
            If Not File.Exists(sFile) Then Return dctLevels
            For Each sLine As String In File.ReadAllLines(sFile)
                Dim iColon As Integer = sLine.IndexOf(":"c)
                If iColon <= 0 Then Continue For
                Dim aFields As String() = sLine.Substring(iColon + 1).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                Dim dLevel As Double
                If aFields.Length >= 3 AndAlso Double.TryParse(aFields(2).TrimEnd("."c), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, dLevel) Then
                    dctLevels(sLine.Substring(0, iColon).Trim()) = CInt(dLevel)
                End If
            Next
            Return dctLevels
        End Function

        Private Shared Function MapStatus(ByVal peStatus As System.Net.NetworkInformation.OperationalStatus) As OperationalStatus
            Return CType(CInt(peStatus), OperationalStatus)
        End Function

        Private Shared Function MapType(ByVal peType As System.Net.NetworkInformation.NetworkInterfaceType) As NetworkInterfaceType
            Select Case peType
                Case System.Net.NetworkInformation.NetworkInterfaceType.Ethernet
                    Return NetworkInterfaceType.Ethernet
                Case System.Net.NetworkInformation.NetworkInterfaceType.Loopback
                    Return NetworkInterfaceType.Loopback
                Case System.Net.NetworkInformation.NetworkInterfaceType.Wireless80211
                    Return NetworkInterfaceType.Wireless80211
                Case Else
                    Return NetworkInterfaceType.Unknown
            End Select
        End Function

    End Class

    ''' <summary>
    ''' A radio the wireless file lists: up unless Linux reports its link down or dormant.
    ''' </summary>
    Public Class WirelessNetworkInterface
        Inherits NetworkInterface

        Private m_Signal As SignalStrength

        Friend Sub New(ByVal psName As String, ByVal piDecibels As Integer)
            MyBase.New(psName, ReadStatus(psName), NetworkInterfaceType.Wireless80211)
            m_Signal = New SignalStrength(piDecibels)
        End Sub

        Public ReadOnly Property SignalStrength() As SignalStrength
            Get
                Return m_Signal
            End Get
        End Property

        Private Shared Function ReadStatus(ByVal psName As String) As OperationalStatus
            Dim sFile As String = "/sys/class/net/" & psName & "/operstate"
            Dim sState As String = If(File.Exists(sFile), File.ReadAllText(sFile).Trim(), "up")
            Select Case sState
                Case "down"
                    Return OperationalStatus.Down
                Case "dormant"
                    Return OperationalStatus.Dormant
                Case Else
                    Return OperationalStatus.Up
            End Select
        End Function

    End Class

    Public Class SignalStrength

        Private m_iDecibels As Integer

        Friend Sub New(ByVal piDecibels As Integer)
            m_iDecibels = piDecibels
        End Sub

        Public ReadOnly Property Decibels() As Integer
            Get
                Return m_iDecibels
            End Get
        End Property

        ''' <summary>
        ''' From the level in dBm: -60 and above Excellent, then a step for every 10 dB down to
        ''' VeryLow at -100; below that, or at 0 (no reading), NoSignal.
        ''' </summary>
        Public ReadOnly Property Strength() As StrengthType
            Get
                If m_iDecibels >= 0 OrElse m_iDecibels < -100 Then Return StrengthType.NoSignal
                If m_iDecibels >= -60 Then Return StrengthType.Excellent
                If m_iDecibels >= -70 Then Return StrengthType.VeryGood
                If m_iDecibels >= -80 Then Return StrengthType.Good
                If m_iDecibels >= -90 Then Return StrengthType.Low
                Return StrengthType.VeryLow
            End Get
        End Property

    End Class

End Namespace
