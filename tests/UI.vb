''' <summary>
''' Drives windows as a user would: pumps the message loop, and acts on a dialog once it shows.
''' </summary>
Public Module UI

    Private m_lstPending As New List(Of Timer)

    ''' <summary>
    ''' Drops the actions that no dialog took, so that none acts in a later test.
    ''' </summary>
    Public Sub StopPending()
        For Each oTimer As Timer In m_lstPending
            oTimer.Stop()
        Next
        m_lstPending.Clear()
    End Sub

    Public Sub Pump(Optional ByVal piMilliseconds As Integer = 200)
        Dim dtEnd As DateTime = DateTime.Now.AddMilliseconds(piMilliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < dtEnd
    End Sub

    ''' <summary>
    ''' Runs pAction on the first visible form of type T, from a timer of this thread's message
    ''' loop, so that it acts inside a ShowDialog that the test's next call makes.
    ''' </summary>
    Public Function WhenShown(Of T As Form)(ByVal pAction As Action(Of T)) As Timer
        Dim oTimer As New Timer With {.Interval = 100}
        m_lstPending.Add(oTimer)
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If TypeOf oForm Is T AndAlso oForm.Visible Then
                                            oTimer.Stop()
                                            pAction(CType(oForm, T))
                                            Exit For
                                        End If
                                    Next
                                End Sub
        oTimer.Start()
        Return oTimer
    End Function

    ''' <summary>
    ''' A control of the form by its name, nested or not.
    ''' </summary>
    Public Function Find(Of T As Control)(ByVal pParent As Control, ByVal psName As String) As T
        Return CType(pParent.Controls.Find(psName, True)(0), T)
    End Function

End Module

''' <summary>
''' Every test that answers dialogs starts with none of an earlier test's answers pending.
''' </summary>
Public MustInherit Class UITest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.StopPending()
    End Sub

End Class
