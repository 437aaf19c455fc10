Imports UpdateProgram

Public Class UpdateProgramTests
    Private ReadOnly mDir As String = Path.Combine(Path.GetTempPath(), "emr002-" & Guid.NewGuid().ToString("N"))

    Private Function RewriteLogger(ByVal ParamArray lines() As String) As String()
        Directory.CreateDirectory(mDir)
        Dim sIni As String = Path.Combine(mDir, "Logger.ini")
        File.WriteAllLines(sIni, lines, Text.Encoding.GetEncoding("Shift_JIS"))
        Dim lResult As Long = 0
        basIniRW.iniRead(lResult, sIni)
        Assert.Equal(1L, lResult)
        Return File.ReadAllLines(sIni, Text.Encoding.GetEncoding("Shift_JIS"))
    End Function

    <Fact>
    Public Sub LoggerIniGetsOffsetBeforeInstallAndDayEndSwitchOne()
        Dim lines = RewriteLogger("[COMMON]", "dayendswitch=0", "[Install]", "path=x")
        Assert.Equal({"[COMMON]", "dayendswitch=1", "offset=0", "[Install]", "path=x"}, lines)
    End Sub

    <Fact>
    Public Sub LoggerIniThatHasOffsetIsLeftAlone()
        Dim lines = RewriteLogger("[COMMON]", "dayendswitch=0", "offset=1", "[Install]")
        Assert.Equal({"[COMMON]", "dayendswitch=0", "offset=1", "[Install]"}, lines)
    End Sub
End Class
