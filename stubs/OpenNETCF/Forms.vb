' Stand-in for OpenNETCF.Windows.Forms' battery parts: the charge comes from Linux's
' /sys/class/power_supply/*/capacity, or from the file that OPENNETCF_BATTERY names.
Namespace Windows.Forms

    Public Class PowerStatus

        ''' <summary>
        ''' The charge in percent, -1 when the machine has no battery.
        ''' </summary>
        Public ReadOnly Property BatteryLifePercent() As Integer
            Get
                Dim lstFiles As New List(Of String)
                Dim sFile As String = Environment.GetEnvironmentVariable("OPENNETCF_BATTERY")
                If Not String.IsNullOrEmpty(sFile) Then
                    lstFiles.Add(sFile)
                ElseIf Directory.Exists("/sys/class/power_supply") Then
                    For Each sSupply As String In Directory.GetDirectories("/sys/class/power_supply")
                        lstFiles.Add(Path.Combine(sSupply, "capacity"))
                    Next
                End If
                Dim iPercent As Integer
                For Each sCapacity As String In lstFiles
                    If File.Exists(sCapacity) AndAlso Integer.TryParse(File.ReadAllText(sCapacity).Trim(), iPercent) Then Return iPercent
                Next
                Return -1
            End Get
        End Property

    End Class

    Public Class BatteryLife
        Inherits System.Windows.Forms.Control

        Private m_PowerStatus As New PowerStatus

        Public ReadOnly Property PowerStatus() As PowerStatus
            Get
                Return m_PowerStatus
            End Get
        End Property

    End Class

    Public Class BatteryMonitor
        Inherits System.ComponentModel.Component

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

    End Class

End Namespace
