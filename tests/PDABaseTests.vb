''' <summary>
''' PDABase's jobs that need neither the server nor the device.
''' </summary>
Public Class PDABaseTests
    Inherits UITest

    <Fact>
    Public Sub Conversions_GiveTheValueOrTheDefault()
        Assert.Equal(12, cConversion.CIntNull("12", 5))
        Assert.Equal(5, cConversion.CIntNull(DBNull.Value, 5))
        Assert.Equal(5, cConversion.CIntNull("  ", 5))
        Assert.Equal(5, cConversion.CIntNull("abc", 5))
        Assert.Equal(0, cConversion.CIntNull(Nothing))
        Assert.Equal(2.5, cConversion.CDblNull("2.5", 1))
        Assert.Equal(1.0, cConversion.CDblNull("x", 1))
        Assert.Equal(7L, cConversion.CLngNull("", 7))
        Assert.Equal(CShort(3), cConversion.CShortNull("70000", 3))
        Assert.Equal(1.5F, cConversion.CSngNull(Nothing, 1.5F))
        Assert.Equal("d", cConversion.CStrNull(DBNull.Value, "d"))
        Assert.Equal("4", cConversion.CStrNull(4))
        Assert.Equal(New DateTime(2004, 5, 13), cConversion.CDateNull("2004/05/13"))
        Assert.Equal(New DateTime(2001, 1, 1), cConversion.CDateNull("not a date", New DateTime(2001, 1, 1)))
        Assert.Equal(Nothing, cConversion.CDateNull(""))
    End Sub

    <Fact>
    Public Sub CalculateChecksum_GivesTheDashedMd5OfTheFile()
        Dim sFile As String = Path.GetTempFileName()
        File.WriteAllText(sFile, "abc")
        Assert.Equal("90-01-50-98-3C-D2-4F-B0-D6-96-3F-7D-28-E1-7F-72", New cExtraFunctions().CalculateChecksum(sFile))
        File.Delete(sFile)
    End Sub

    <Fact>
    Public Sub Paths_AreInTheProgramFolder()
        Dim sFolder As String = Path.GetDirectoryName(GetType(cExtraFunctions).Assembly.Location)
        Assert.Equal(Path.Combine(sFolder, "LOGS"), cExtraFunctions.getDirName("LOGS"))
        Assert.Equal(Path.Combine(sFolder, "PDAMainMenu.exe"), cExtraFunctions.getExeFullLoc("PDAMainMenu.exe"))
    End Sub

    <Fact>
    Public Sub ReadSetting_GivesTheShippedValue_AndEmptyWhenAbsent()
        Dim oSettings As New cReadWriteSettings()
        Assert.Equal("localhost", oSettings.readSetting("server", "ComputerName"))
        Assert.Equal("", oSettings.readSetting("SERVER", "NO_SUCH_KEY"))
        Assert.Equal("", oSettings.readSetting("NO_SUCH_SECTION", "COMPUTERNAME"))
    End Sub

    <Fact>
    Public Sub UpdateFile_RefusesANameOutsideTheProgramFolder()
        Dim oFunctions As New cExtraFunctions()
        Assert.Equal(cExtraFunctions.TransferErrors.TRANSFER_FAILED_UNKNOWN_ERROR, oFunctions.UpdateFile("../evil.dll"))
        Assert.Equal(cExtraFunctions.TransferErrors.TRANSFER_FAILED_UNKNOWN_ERROR, oFunctions.UpdateFile("/tmp/evil.dll"))
        Assert.False(File.Exists(Path.Combine(Path.GetTempPath(), "evil.dll")))
    End Sub

End Class
