''' <summary>
''' The dialogs and helpers of PDAGeneralLibrary that need no server.
''' </summary>
Public Class DialogTests
    Inherits UITest

    <Fact>
    Public Sub ShowYesNo_ShowsTitleAndMessage_AndGivesTheAnswer()
        Dim sTitle As String = Nothing, sMessage As String = Nothing, eAlign As HorizontalAlignment
        UI.WhenShown(Of frmMsgBoxYesNo)(Sub(f)
                                            sTitle = UI.Find(Of Label)(f, "lblTitle").Text
                                            sMessage = UI.Find(Of TextBox)(f, "txtMessage").Text
                                            eAlign = UI.Find(Of TextBox)(f, "txtMessage").TextAlign
                                            UI.Find(Of Button)(f, "btnNo").PerformClick()
                                        End Sub)
        Assert.Equal(DialogResult.No, MessageBoxes.ShowYesNo("Delete?", "Question", HorizontalAlignment.Left))
        Assert.Equal("Question", sTitle)
        Assert.Equal("Delete?", sMessage)
        Assert.Equal(HorizontalAlignment.Left, eAlign)

        UI.WhenShown(Of frmMsgBoxOk)(Sub(f) UI.Find(Of Button)(f, "btnOK").PerformClick())
        Assert.Equal(DialogResult.OK, MessageBoxes.ShowOk("Done"))
    End Sub

    <Fact>
    Public Sub FrmExit_NamesTheForm_AndGivesTheChosenExit()
        Using oRef As New TestForm
            oRef.Text = "Sales "
            Dim oExit As New frmExit(oRef)
            Assert.Equal("Exit" & vbCrLf & "Sales?", UI.Find(Of Label)(oExit, "lblHeader").Text)
            UI.WhenShown(Of frmExit)(Sub(f) UI.Find(Of Button)(f, "btnExit").PerformClick())
            oExit.ShowDialog()
            Assert.Equal(frmExit.ET.EXIT_PROGRAAM, oExit.ExitType)
        End Using
    End Sub

    <Fact>
    Public Sub FrmProgramManager_TicksFromTheSavedString()
        Using oManager As New frmProgramManager("STOCKTAKE_PROGRAM=FALSE;minmax_program=TRUE;ITEMLIST_PROGRAM=True;UNKNOWN=TRUE")
            Assert.False(UI.Find(Of CheckBox)(oManager, "chkStocktakeProgram").Checked)
            Assert.True(UI.Find(Of CheckBox)(oManager, "chkMinMaxProgram").Checked)
            Assert.False(UI.Find(Of CheckBox)(oManager, "chkItemListProgram").Checked)
            Assert.True(UI.Find(Of CheckBox)(oManager, "chkPriceUpdaterProgram").Checked)
            Assert.False(UI.Find(Of CheckBox)(oManager, "chkStockSpotProgram").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub WriteErrorToLog_WritesTheFieldsIntoLOGS()
        Dim sLogs As String = cExtraFunctions.getDirName("LOGS")
        Dim ex As New InvalidOperationException("boom")
        frmException.WriteErrorToLog("pda7", "Stock Count", ex)
        Dim sFile As String = Directory.GetFiles(sLogs, "STOCK_COUNT_PDA7_*.txt")(0)
        Dim sText As String = File.ReadAllText(sFile)
        File.Delete(sFile)
        Assert.Contains("PROGRAM= Stock Count" & vbCrLf, sText)
        Assert.Contains("DEVICENAME= pda7" & vbCrLf, sText)
        Assert.Contains("EXCEPTION_TYPE= System.InvalidOperationException" & vbCrLf, sText)
        Assert.Contains("boom", sText)
    End Sub

End Class

Public Class GeneralFunctionsTests
    Inherits UITest

    <Fact>
    Public Sub RunProgram_StartsTracksAndKillsARealProcess()
        Dim sScript As String = cExtraFunctions.getExeFullLoc("Sleeper.sh")
        File.WriteAllText(sScript, "#!/bin/sh" & vbLf & "sleep 30" & vbLf)
        Process.Start("chmod", "+x """ & sScript & """").WaitForExit()

        Assert.Equal(cGeneralFunctions.RunProcessErrors.FILE_NOT_FOUND, cGeneralFunctions.RunProgram("NoSuchProgram.exe"))
        Assert.Equal(cGeneralFunctions.RunProcessErrors.OK, cGeneralFunctions.RunProgram("Sleeper.sh"))
        Dim oFunctions As New cGeneralFunctions
        Dim iId As Integer = oFunctions.RunningProcesses("SLEEPER.SH").ProcessId
        Assert.False(Process.GetProcessById(iId).HasExited)

        Assert.Equal(cGeneralFunctions.RunProcessErrors.OK, cGeneralFunctions.KillProcess("sleeper.sh"))
        cGeneralFunctions.CheckRunningProcesses()
        Assert.False(oFunctions.RunningProcesses.ContainsKey("SLEEPER.SH"))

        cGeneralFunctions.RunProgram("Sleeper.sh")
        iId = oFunctions.RunningProcesses("SLEEPER.SH").ProcessId
        ' Running it again ends the tracked copy and tracks the new one.
        cGeneralFunctions.RunProgram("Sleeper.sh")
        Assert.NotEqual(iId, oFunctions.RunningProcesses("SLEEPER.SH").ProcessId)
        Assert.False(Process.GetProcessById(oFunctions.RunningProcesses("SLEEPER.SH").ProcessId).HasExited)
        Assert.Equal(cGeneralFunctions.RunProcessErrors.OK, cGeneralFunctions.KillAllProcesses())
        cGeneralFunctions.CheckRunningProcesses()
        Assert.Empty(oFunctions.RunningProcesses)
        File.Delete(sScript)
    End Sub

    <Fact>
    Public Sub SQLinFormatArrayList_JoinsWithCommas()
        Assert.Equal("3, 7, 12", cGeneralFunctions.SQLinFormatArrayList(New List(Of Integer) From {3, 7, 12}))
        Assert.Equal("", cGeneralFunctions.SQLinFormatArrayList(New List(Of Integer)))
    End Sub

    <Fact>
    Public Sub Sounds_Play()
        cGeneralFunctions.Sound_PlayExclamation()
        cGeneralFunctions.Sound_PlayAsterisk()
    End Sub

End Class

Public Class FormFunctionsTests
    Inherits UITest

    Private Shared Function Press(ByVal pFilter As Action(Of KeyPressEventArgs), ByVal pcKey As Char) As Boolean
        Dim e As New KeyPressEventArgs(pcKey)
        pFilter(e)
        Return e.Handled
    End Function

    <Fact>
    Public Sub KeyFilters_LetThroughOnlyTheirKeys_AndRaiseEnter()
        Dim oFunctions As New cGeneralFormFunctions
        Dim iEnters As Integer = 0
        AddHandler oFunctions.EnterEvent, Sub() iEnters += 1
        Assert.False(Press(Sub(e) oFunctions.IntegerOnlyKeyPress(e), "5"c))
        Assert.True(Press(Sub(e) oFunctions.IntegerOnlyKeyPress(e), "a"c))
        Assert.False(Press(Sub(e) oFunctions.NegativeIntegerKeypress(e), "-"c))
        Assert.True(Press(Sub(e) oFunctions.AlphaKeyPress(e), "5"c))
        Assert.False(Press(Sub(e) oFunctions.AlphanumericsKeyPress(e), "5"c))
        Assert.True(Press(Sub(e) oFunctions.AlphanumericsKeyPress(e), "%"c))
        Using oBox As New TextBox
            Assert.True(Press(Sub(e) oFunctions.DecimalNumericKeyPress(oBox, e), "."c))
            oBox.Text = "1.5"
            Assert.True(Press(Sub(e) oFunctions.DecimalNumericKeyPress(oBox, e), "."c))
            oBox.Text = "15"
            Assert.False(Press(Sub(e) oFunctions.DecimalNumericKeyPress(oBox, e), "."c))
        End Using
        Assert.True(Press(Sub(e) oFunctions.NormalKeyPress(e), ChrW(13)))
        Assert.True(Press(Sub(e) oFunctions.IntegerOnlyKeyPress(e), ChrW(13)))
        Assert.Equal(2, iEnters)
    End Sub

    <Fact>
    Public Sub BackSpaceFunction_RemovesTheLastCharacter()
        Using oBox As New TextBox With {.Text = "12.5"}
            cGeneralFormFunctions.BackSpaceFunction(oBox)
            Assert.Equal("12.", oBox.Text)
            Assert.Equal(3, oBox.SelectionStart)
            oBox.Text = ""
            cGeneralFormFunctions.BackSpaceFunction(oBox)
            Assert.Equal("", oBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckDbl_PassesUnderTheWarning_AsksAbove_AndRefusesOverTheMaximum()
        Assert.True(cGeneralFormFunctions.CheckDbl(150))
        Assert.False(cGeneralFormFunctions.CheckDbl(10001))
        UI.WhenShown(Of frmMsgBoxYesNo)(Sub(f) UI.Find(Of Button)(f, "btnNo").PerformClick())
        Assert.False(cGeneralFormFunctions.CheckDbl(500))
        UI.WhenShown(Of frmMsgBoxYesNo)(Sub(f) UI.Find(Of Button)(f, "btnOK").PerformClick())
        Assert.True(cGeneralFormFunctions.CheckInt(500))
        Assert.False(cGeneralFormFunctions.CheckInt(10001))
    End Sub

    <Fact>
    Public Sub GeneralSettings_AndPreamble_ComeFromTheSettingsFile()
        Dim oSettings As New cGetGeneralSettings
        Assert.False(oSettings.QuickScanEnabled)
        Assert.Equal(1, oSettings.QuickScanQty)
        Assert.Equal(8, oSettings.iPreambleCharValue)
        Assert.Equal(ChrW(8), cGeneralFormFunctions.preambleCharacter)
    End Sub

    <Fact>
    Public Sub ArrayListExtensions_CastAsTheyEnumerate()
        Dim oList As New ArrayList From {1, 2, 3}
        Assert.Equal(New Integer() {1, 2, 3}, oList.ToEnumerable(Of Integer)().ToArray())
        Assert.Equal(5, oList.ToQueryable(Of Integer)().Where(Function(i) i > 1).Sum())
        oList.Add("four")
        Dim oItems As IEnumerable(Of Integer) = oList.ToEnumerable(Of Integer)()
        Assert.ThrowsAny(Of InvalidCastException)(Sub() oItems.ToArray())
    End Sub

End Class
