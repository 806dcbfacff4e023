Imports POSPDA.PDAControls

''' <summary>
''' A CustomButton that takes the mouse messages a user's press sends.
''' </summary>
Public Class PressableButton
    Inherits CustomButton

    Public Sub Send(ByVal piMessage As Integer)
        WndProc(Message.Create(Handle, piMessage, IntPtr.Zero, CType((5 << 16) Or 5, IntPtr)))
    End Sub

End Class

''' <summary>
''' The controls of 002 in a window of the virtual display.
''' </summary>
Public Class ControlsTests
    Inherits UITest

    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202

    Private Shared Function Pixel(ByVal pControl As Control, ByVal x As Integer, ByVal y As Integer) As Integer
        Using oBitmap As New Bitmap(pControl.Width, pControl.Height)
            pControl.DrawToBitmap(oBitmap, New Rectangle(0, 0, pControl.Width, pControl.Height))
            Return oBitmap.GetPixel(x, y).ToArgb()
        End Using
    End Function

    <Fact>
    Public Sub CustomButton_PaintsPushedWhileDown_AndRaisesClick()
        Using oForm As New Form, oButton As New PressableButton With {.Text = "List~Stocktakes", .Size = New Size(100, 40)}
            Dim iClicks As Integer = 0
            AddHandler oButton.Click, Sub() iClicks += 1
            oForm.Controls.Add(oButton)
            oForm.Show()
            UI.Pump()
            Assert.Equal(Color.SteelBlue.ToArgb(), Pixel(oButton, 3, 3))
            oButton.Send(WM_LBUTTONDOWN)
            Assert.Equal(Color.DarkGray.ToArgb(), Pixel(oButton, 3, 3))
            Assert.Equal(Color.Red.ToArgb(), Pixel(oButton, 0, 0))
            oButton.Send(WM_LBUTTONUP)
            Assert.Equal(1, iClicks)
            Assert.Equal(Color.SteelBlue.ToArgb(), Pixel(oButton, 3, 3))
            Assert.Equal("List" & vbCrLf & "Stocktakes", oButton.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NumPad_TypesIntoTheAttachedBox_AndBackRemovesTheLastCharacter()
        Using oForm As New Form, oBox As New TextBox, oPad As New cNumPad With {.Top = 30}
            oForm.Controls.AddRange(New Control() {oBox, oPad})
            oForm.Show()
            UI.Pump()
            Assert.False(UI.Find(Of Button)(oPad, "btn1").Enabled)
            oPad.AttachTextBox(oBox)
            For Each sName As String In New String() {"btn1", "btnDot", "btn5", "btn0"}
                UI.Find(Of Button)(oPad, sName).PerformClick()
                UI.Pump(150)
            Next
            Assert.Equal("1.50", oBox.Text)
            UI.Find(Of Button)(oPad, "btnBack").PerformClick()
            Assert.Equal("1.5", oBox.Text)
            oPad.AttachTextBox(Nothing)
            Assert.False(UI.Find(Of Button)(oPad, "btnBack").Enabled)
        End Using
    End Sub

End Class
