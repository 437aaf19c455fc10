Imports UpdateProgram

''' <summary>
''' Checks the updater's Logger.ini rewrite and its start screen. Each instance uses its own
''' GUID-named temp folder, since xUnit builds a new instance for each test.
''' </summary>
Public Class UpdateProgramTests
    Private ReadOnly mDir As String = Path.Combine(Path.GetTempPath(), "emr002-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Writes the given lines in Shift_JIS, runs basIniRW.iniRead on the file, requires a result of
    ''' 1 and returns the file as reread.
    ''' </summary>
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
    Public Sub LoggerIniThatHasOffsetIsLeftAlone()
        ' With offset already present, nothing changes. Compare the run test, where a file lacking
        ' offset gains dayendswitch=1 and offset=0.
        Dim lines = RewriteLogger("[COMMON]", "dayendswitch=0", "offset=1", "[Install]")
        Assert.Equal({"[COMMON]", "dayendswitch=0", "offset=1", "[Install]"}, lines)
    End Sub

    <Fact>
    Public Sub StartShowsTheIntroductionAndCloseEndsIt()
        Dim f As New frmMain()
        f.Show()
        ' The log list holds these seven lines, blanks included, as soon as the form is shown.
        Assert.Equal({" ", " **** EMREPORT NEO アップデートプログラム ***** ", " ", "当プログラムは、EMREPORT NEOのバージョンアップを自動で行います。",
                      " ", "画面下部の「実行」ボタンを押下し処理を開始して下さい。", " "}, f.lstLog.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        f.cmdClose.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class

''' <summary>002's 実行 button on an installation that each test makes in a temporary folder.</summary>
Public Class UpdateRunTests
    Implements IDisposable

    ''' <summary>
    ''' The LocalMachine key that holds the install path and version. Writing it needs rights to
    ''' LocalMachine.
    ''' </summary>
    Private Const cKey As String = "Software\VALTENO\EMREPORT NEO"
    Private ReadOnly mRoot As String = Path.Combine(Path.GetTempPath(), "emr002-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly mInstall As String = Path.Combine(mRoot, "inst")
    Private ReadOnly mUpdater As String = Path.Combine(mRoot, "updater")
    Private ReadOnly mOldDir As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' The default form instance is shared by all tests, so its log is cleared before each run.
    ''' </summary>
    Private ReadOnly mForm As frmMain = UpdateProgram.My.MyProject.Forms.frmMain

    ''' <summary>
    ''' Builds an old install: a TEMPLATE folder, a Logger.ini without offset, and five ini files,
    ''' office.dll and five executables all holding "old". It also adds eleven "new" files in the
    ''' updater's File folder to copy from.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(mInstall, "TEMPLATE"))
        Directory.CreateDirectory(Path.Combine(mUpdater, "File"))
        File.WriteAllText(Path.Combine(mInstall, "TEMPLATE", "Day.xls"), "template")
        File.WriteAllLines(Path.Combine(mInstall, "Logger.ini"), {"[COMMON]", "dayendswitch=0", "[Install]"})
        For Each sName As String In {"pagelayout.ini", "PointEntry.ini", "FileEntry.ini", "Calculate.ini", "FT.ini", "office.dll",
                                     "EMREPORT_Auto.exe", "EMREPORT_Tool.exe", "EMReport.exe", "EMREPORT_Edit.exe", "EMReport_Task.exe"}
            File.WriteAllText(Path.Combine(mInstall, sName), "old")
        Next
        For Each sName As String In {"EMReport_Auto.exe", "EMReport.exe", "EMReport_Tool.exe", "EMReport_Task.exe", "EMReport_Edit.exe",
                                     "EMREPORT NEO_Ver1.03.05 操作説明書.pdf", "hasp_net_windows.dll", "hasp_windows_70513.dll",
                                     "haspdnert.dll", "haspdnert_x64.dll", "office.dll"}
            File.WriteAllText(Path.Combine(mUpdater, "File", sName), "new")
        Next
        Using key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(cKey)
            ' The path is stored with a trailing separator and the version as 1.03.02, the
            ' starting point every test checks against.
            key.SetValue("Path", mInstall & Path.DirectorySeparatorChar)
            key.SetValue("Version", "1.03.02")
        End Using
        ' The updater runs with its own folder as the current directory, and the backup is
        ' expected under that folder.
        Directory.SetCurrentDirectory(mUpdater)
        mForm.lstLog.Items.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Restores the working directory and removes the registry key, so the next test starts
        ' from a fresh install record.
        Directory.SetCurrentDirectory(mOldDir)
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(cKey)
    End Sub

    Private Function RunUpdate() As String
        mForm.lstLog.Items.Clear()
        Click(mForm, "cmdExec_Click")
        ' Lines are joined with LF so that Contains can search the whole log at once.
        Return String.Join(vbLf, mForm.lstLog.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Function

    Private Function InstalledVersion() As String
        Using key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(cKey)
            Return CStr(key.GetValue("Version"))
        End Using
    End Function

    <Fact>
    Public Sub UpdateBacksUpRewritesAndCopies()
        Dim sLog As String = RunUpdate()
        Assert.Contains("1.03.02です", sLog)
        Assert.Contains("アップデート処理が完了しました。", sLog)
        Dim sBackup As String = Path.Combine(mUpdater, "UpdateBackup")
        Assert.True(File.Exists(Path.Combine(sBackup, "TEMPLATE", "Day.xls")))
        ' Six ini files are backed up: Logger.ini plus the five written in the constructor.
        Assert.Equal(6, Directory.GetFiles(Path.Combine(sBackup, "INI")).Length)
        Assert.Equal("old", File.ReadAllText(Path.Combine(sBackup, "EXE", "EMREPORT_Auto.exe")))
        Assert.True(File.Exists(Path.Combine(sBackup, "EXE", "office.dll")))
        ' dayendswitch=0 without offset becomes dayendswitch=1 followed by offset=0.
        Assert.Equal({"[COMMON]", "dayendswitch=1", "offset=0", "[Install]"}, File.ReadAllLines(Path.Combine(mInstall, "Logger.ini")))
        Assert.Equal("new", File.ReadAllText(Path.Combine(mInstall, "EMReport.exe")))
        Assert.Equal("new", File.ReadAllText(Path.Combine(mInstall, "EMREPORT NEO_Ver1.03.05 操作説明書.pdf")))
        Assert.Equal("1.03.05", InstalledVersion())

        ' A second run on the now 1.03.05 install stops as already up to date.
        Assert.Contains("既に最新バージョンがインストールされています。", RunUpdate())
    End Sub

    <Fact>
    Public Sub MissingRequiredIniIsAnErrorAndKeepsTheVersion()
        ' PointEntry.ini is required. Its absence stops the run before any file is replaced or the
        ' version is changed.
        File.Delete(Path.Combine(mInstall, "PointEntry.ini"))
        Dim sLog As String = RunUpdate()
        Assert.Contains("PointEntry.iniが所定のフォルダに存在しません", sLog)
        Assert.DoesNotContain("完了", sLog)
        Assert.Equal("old", File.ReadAllText(Path.Combine(mInstall, "EMReport.exe")))
        Assert.Equal("1.03.02", InstalledVersion())
    End Sub

    <Fact>
    Public Sub MissingOptionalIniIsLoggedAndTheUpdateGoesOn()
        ' FT.ini is optional, so its absence is only logged.
        File.Delete(Path.Combine(mInstall, "FT.ini"))
        Dim sLog As String = RunUpdate()
        Assert.Contains("FT.iniが所定のフォルダに存在しません", sLog)
        Assert.Contains("アップデート処理が完了しました。", sLog)
        Assert.Equal("1.03.05", InstalledVersion())
    End Sub

    <Fact>
    Public Sub FailedCopyIsAnErrorAndKeepsTheVersion()
        ' Removing a source file makes the copy step fail, which leaves the version at 1.03.02.
        File.Delete(Path.Combine(mUpdater, "File", "office.dll"))
        Dim sLog As String = RunUpdate()
        Assert.Contains("アップデート処理中にエラーが発生しました。", sLog)
        Assert.Equal("1.03.02", InstalledVersion())

        ' An install without TEMPLATE fails in the backup; the error is logged and the updater stays open.
        Directory.Delete(Path.Combine(mInstall, "TEMPLATE"), True)
        sLog = RunUpdate()
        Assert.Contains("エラー内容 [", sLog)
        Assert.Equal("1.03.02", InstalledVersion())
    End Sub
End Class
