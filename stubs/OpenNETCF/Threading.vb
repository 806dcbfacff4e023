' Stand-in for OpenNETCF.Threading.Semaphore, handing on to System.Threading.Semaphore, and for
' OpenNETCF.Media.SystemSounds, whose sounds stand in for the device's speaker: the terminal's bell,
' written straight to it (Mono's Console.Beep would first clear the terminal).
Namespace Threading

    Public Class Semaphore

        Private m_Semaphore As System.Threading.Semaphore

        Public Sub New(ByVal piInitialCount As Integer, ByVal piMaximumCount As Integer)
            m_Semaphore = New System.Threading.Semaphore(piInitialCount, piMaximumCount)
        End Sub

        Public Function WaitOne() As Boolean
            Return m_Semaphore.WaitOne()
        End Function

        Public Function Release() As Integer
            Return m_Semaphore.Release()
        End Function

    End Class

End Namespace

Namespace Media

    Public Class SystemSound

        Public Sub Play()
            If Not Console.IsOutputRedirected Then Console.Write(ChrW(7))
        End Sub

    End Class

    Public Class SystemSounds

        Public Shared ReadOnly Property Exclamation() As SystemSound
            Get
                Return New SystemSound()
            End Get
        End Property

        Public Shared ReadOnly Property Asterisk() As SystemSound
            Get
                Return New SystemSound()
            End Get
        End Property

    End Class

End Namespace
