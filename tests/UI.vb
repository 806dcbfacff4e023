''' <summary>
''' Drives windows as a user would: pumps the message loop, and acts on a dialog once it shows.
''' </summary>
Public Module UI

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
