Imports EMReport_Tool

''' <summary>001's start (basMain.Main's loads) and the Windows DLL stand-ins its classes call.</summary>
Public Class ToolStartTests

    <Fact>
    Public Sub MainLoadsTheShippedFiles()
        ' Fills the globals gPageFile, gDataTag, gEntryItem and gLogger that the assertions below
        ' read.
        LoadToolData()
        Assert.Equal(100, gPageFile.Page.Length)
        ' Rows keep their file order, and a tag whose TagID is blank comes back as an empty string
        ' rather than being skipped.
        Assert.Equal({"T1", "", "C1", "BlankTag"}, gDataTag.poDataTable.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("TagID"))).ToArray())
        Assert.Equal("FILE1", gEntryItem(0, 1))
        Assert.Equal("Day_Template.xlsx", gLogger.DayTemplate)
    End Sub

    <Fact>
    Public Sub LoggerValuesSurviveSaveAndReload()
        ' The file has no offset key, so GetValues must derive one. A return of 0 is the success
        ' code these tests expect throughout.
        File.WriteAllText(Path.Combine(BinDir, "logger.ini"), "[COMMON]" & vbCrLf & "outputtime=0730" & vbCrLf & "dayendswitch=0" & vbCrLf)
        Dim oLogger As New clsLogger()
        Assert.Equal(0, oLogger.GetValues())
        ' A missing offset is taken from dayendswitch and written back.
        Assert.Equal(0, oLogger.OffSet)
        Assert.Contains("offset=0", File.ReadAllText(Path.Combine(BinDir, "logger.ini")))
        oLogger.EndMonth = 3
        ' A non-ASCII template name checks that the value survives the file's encoding on write
        ' and reread.
        oLogger.DayTemplate = "日報.xls"
        Assert.Equal(0, oLogger.SetValues())
        ' A second instance rereads the file. This proves that SetValues wrote to disk and kept
        ' outputtime, which was never set in code.
        Dim oReload As New clsLogger()
        Assert.Equal(0, oReload.GetValues())
        Assert.Equal({"0730", "3", "日報.xls", "0"}, {oReload.OutputTime, CStr(oReload.EndMonth), oReload.DayTemplate, CStr(oReload.OffSet)})
    End Sub

    <Fact>
    Public Sub FileTypeReadsEachCsvSection()
        ' The shared FileTypeIni text is extended with a [CSV99] section holding only
        ' Machinery_name and a [CSV3] section holding only File_name_format. TypeInfo must still
        ' hold exactly the two entries below, in this order.
        File.WriteAllText(Path.Combine(BinDir, "FileType.ini"), FileTypeIni & "[CSV99]" & vbCrLf & "Machinery_name=X" & vbCrLf & "[CSV3]" & vbCrLf & "File_name_format=x.csv" & vbCrLf)
        Dim oType As New clsFileType()
        Assert.Equal(0, oType.GetValues())
        Assert.Equal({"WebDLBOX_SETTING", "LOGGER_B"}, oType.TypeInfo.Select(Function(t) t.TypeName).ToArray())
        Assert.Equal({8, 3}, oType.TypeInfo.Select(Function(t) t.DataRow).ToArray())
    End Sub
End Class
