' Stand-in for OpenNETCF.Threading.Semaphore and OpenNETCF.Media.SystemSounds, handing on to
' System.Threading.Semaphore and System.Media.SystemSounds.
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

        Private m_Sound As System.Media.SystemSound

        Friend Sub New(ByVal pSound As System.Media.SystemSound)
            m_Sound = pSound
        End Sub

        Public Sub Play()
            m_Sound.Play()
        End Sub

    End Class

    Public Class SystemSounds

        Public Shared ReadOnly Property Exclamation() As SystemSound
            Get
                Return New SystemSound(System.Media.SystemSounds.Exclamation)
            End Get
        End Property

        Public Shared ReadOnly Property Asterisk() As SystemSound
            Get
                Return New SystemSound(System.Media.SystemSounds.Asterisk)
            End Get
        End Property

    End Class

End Namespace
