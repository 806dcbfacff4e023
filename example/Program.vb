''' <summary>
''' An example program of the suite: a form that inherits frmBase, logs the device in on load,
''' types with the numeric pad and asks the store server for its stocktakes.
''' </summary>
Public Module Program

    Sub Main()
        ' As on the device, an unhandled exception reaches frmBase's handler, which shows frmException.
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Dim frmStart As New frmStocktakes
        Try
            Application.Run(frmStart)
        Catch ex As ObjectDisposedException When frmStart.IsDisposed
            ' The form closed itself while loading (the user left the login): the program ends.
        End Try
    End Sub

End Module

Public Class frmStocktakes
    Inherits frmBase

    Private txtQty As New TextBox With {.Location = New Point(10, 40), .Size = New Size(100, 24)}
    Private WithEvents numPad As New POSPDA.PDAControls.cNumPad With {.Location = New Point(10, 70)}
    Private WithEvents btnList As New POSPDA.PDAControls.CustomButton With {.Text = "List~Stocktakes", .Location = New Point(120, 70), .Size = New Size(110, 50)}

    Public Sub New()
        Me.Text = "Stocktakes"
        Me.SetTitle = "   Stocktakes"
        Me.Controls.AddRange(New Control() {txtQty, numPad, btnList})
    End Sub

    Protected Overrides Sub OnLoadComplete(ByVal e As EventArgs)
        Dim oUser As New cUserCheck(Me.Text, Me)
        If oUser.CheckIfExit Then
            Me.CloseAfterEvents()
        Else
            numPad.AttachTextBox(txtQty)
        End If
    End Sub

    Private Sub btnList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnList.Click
        Dim oResponse As POSPDA.PDAStocktakeSvc.cStocktakeListStocktakesResponse = m_WRW.Parse(New POSPDA.PDAStocktakeSvc.cStocktakeListStocktakesRequest, Me)
        Dim sAnswer As String = "Open stocktakes: " & If(oResponse.lkvpsList, {}).Length
        For Each oPair As POSPDA.PDAStocktakeSvc.KeyValuePairSerializable In If(oResponse.lkvpsList, {})
            sAnswer &= vbCrLf & oPair.Key & " " & oPair.Value
        Next
        MessageBoxes.ShowOk(sAnswer, "Stocktakes", HorizontalAlignment.Left)
    End Sub

End Class
