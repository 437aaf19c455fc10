Imports EMReport_Tool

''' <summary>
''' 001's start as basMain.Main makes it, and its main window as frmTool_Load fills it after the
''' licence check. That check refuses on every machine without the dongle (and ends the process),
''' so the window is created, filled and shown without running Load, as if a key for mode 2
''' with three tags and two transfer stations had been read.
''' </summary>
Friend Module ToolFixture
    Friend Const TagCount As Integer = 3

    Friend Const FileTypeIni As String =
        "[CSV1]" & vbCrLf & "Machinery_name=WebDLBOX_SETTING" & vbCrLf & "File_name_format=nippou(yyyymmdd_%).csv" & vbCrLf &
        "ID_Gyou_number=2" & vbCrLf & "Date_Retsu_number=1" & vbCrLf & "Date_format=yyyy/mm/dd,HH:MM:SS" & vbCrLf &
        "Data_Origin_Gyou_number=8" & vbCrLf & "Data_Origin_Retsu_number=3" & vbCrLf &
        "[CSV2]" & vbCrLf & "Machinery_name=LOGGER_B" & vbCrLf & "File_name_format=b%.csv" & vbCrLf &
        "ID_Gyou_number=1" & vbCrLf & "Date_Retsu_number=2" & vbCrLf & "Date_format=yyyy/mm/dd" & vbCrLf &
        "Data_Origin_Gyou_number=3" & vbCrLf & "Data_Origin_Retsu_number=4" & vbCrLf

    ''' <summary>The shipped files and a FileType.ini, loaded through the calls that Main makes.</summary>
    Friend Sub LoadToolData()
        ShipData("001_EMReportTool", "logger.ini", "pagelayout.ini", "PointEntry.ini", "Calculate.ini", "FileEntry.ini",
                 "Day_Template.xlsx", "Month_Template.xlsx", "Year_Template.xlsx")
        File.WriteAllText(Path.Combine(BinDir, "FileType.ini"), FileTypeIni)
        gLogger = New clsLogger()
        Assert.Equal(0, gLogger.GetValues())
        gPageFile = New clsPages()
        Assert.Equal(0, gPageFile.GetPages())
        gDataTag = New clsDataManage_DataTag
        gDataTag.psPath = Application.StartupPath
        gDataTag.Read()
        gFileType = New clsFileType()
        Assert.Equal(0, gFileType.GetValues())
        gEntryFile = New clsEntry()
        Assert.Equal(0, gEntryFile.GetValues(gEntryItem))
    End Sub

    ''' <summary>frmTool with its tabs filled by the same calls that frmTool_Load makes after the key check.</summary>
    Friend Function OpenTool() As frmTool
        LoadToolData()
        Dim f As New frmTool()
        SetPrivate(f, "m_intSelectmode", 2)
        SetPrivate(f, "m_binFTPEnabled", True)
        f.m_intSelectModeTAG = TagCount
        SetPrivate(f, "m_intFTPPoint", 2)
        CallPrivate(f, "subSelectVersion")
        For Each sCycle As String In CType(GetPrivate(f, "m_strDailyReportCycle"), String())
            f.cmbPg2_ReportTypeD.Items.Add(sCycle)
        Next
        f.cmbPg2_ReportTypeD.SelectedIndex = f.cmbPg2_ReportTypeD.Items.Count - 1
        For Each grid As DataGridView In {f.gridPg2_SelectPoint, f.gridPg2_MasterPoint}
            AddHandler grid.CellMouseDown, DirectCast([Delegate].CreateDelegate(GetType(DataGridViewCellMouseEventHandler), f, "DataGridDrag_CellMouseDown"), DataGridViewCellMouseEventHandler)
        Next
        CallPrivate(f, "mTabPage2_SetMasterPoint")
        CallPrivate(f, "mTabPage3_Initialize")
        CallPrivate(f, "mTabPage1_Setting")
        SetPrivate(f, "m_FlagInitialize", False)
        CallPrivate(f, "mCreateComboList_Calculate", f.gridPg2_SelectPoint.Columns(8))
        CallPrivate(f, "mCreateComboList_SUM", f.gridPg2_SelectPoint.Columns(11))
        CallPrivate(f, "ComboBoxChange")
        SetPrivate(f, "m_blnFirstFlg", False)
        ' Shown without its Load, so that the controls take clicks as on screen.
        RemoveHandler f.Load, DirectCast([Delegate].CreateDelegate(GetType(EventHandler), f, "frmTool_Load"), EventHandler)
        f.Show()
        Return f
    End Function

    ''' <summary>The tool on its tag tab, as choosing the tab shows it.</summary>
    Friend Function OpenTagTab() As frmTool
        Dim f As frmTool = OpenTool()
        ShowTagTab(f)
        Return f
    End Function

    Friend Sub ShowTagTab(ByVal f As frmTool)
        f.TabControl1.SelectedIndex = 2
        CallPrivate(f, "TabControl1_SelectedIndexChanged", f.TabControl1, EventArgs.Empty)
    End Sub

    ''' <summary>Shows the page tab on the given page, as choosing the tab and the page does.</summary>
    Friend Sub ShowPage(ByVal f As frmTool, ByVal pageNo As Integer)
        f.numPg2_Page.Value = pageNo
        CallPrivate(f, "numPg2_Page_ValueChanged", f.numPg2_Page, EventArgs.Empty)
    End Sub
End Module

Friend Module PageFixture
    ''' <summary>A month page with two points (tags 1 and 3) that the page tests put on page 2.</summary>
    Friend Const MonthPage As String = "page=2,1,1,1,Monthly,1,1,60,2,3,0,0,Month_Template.xlsx,2,3,4,5,6,7,6,8,9,7,9,8,40,8,60,月報,2,1,kWh,2,1,3,-2,3,m3,0,10,0,1"

    ''' <summary>pagelayout.ini as shipped, with the given page lines in place of the blank ones.</summary>
    Friend Sub WritePages(ByVal ParamArray pageLines() As String)
        Dim lines As New List(Of String) From {"[PAGE]"}
        For n As Integer = 1 To 100
            Dim sHead As String = "page=" & n & ","
            Dim sOwn As String = pageLines.FirstOrDefault(Function(l) l.StartsWith(sHead))
            lines.Add(If(sOwn, "page=" & n & ",0,0,0,,0,0,60,0,0,0,0,,1,1,1,1,1,1,1,2,4,1,4,2,28,2,60,,0"))
        Next
        File.WriteAllLines(Path.Combine(BinDir, "pagelayout.ini"), lines, Text.Encoding.GetEncoding("Shift-JIS"))
    End Sub

    ''' <summary>The tool opened on its page tab at the given page, with MonthPage as page 2.</summary>
    Friend Function OpenPageTab(ByVal pageNo As Integer, ByVal ParamArray pageLines() As String) As frmTool
        Dim f As frmTool = OpenTool()
        WritePages(If(pageLines.Length = 0, {MonthPage}, pageLines))
        Assert.Equal(0, gPageFile.GetPages())
        f.TabControl1.SelectedIndex = 1
        ShowPage(f, pageNo)
        Return f
    End Function

    Friend Function GridColumn(ByVal f As frmTool, ByVal col As Integer) As String()
        Return f.gridPg2_SelectPoint.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(col).Value)).ToArray()
    End Function
End Module
