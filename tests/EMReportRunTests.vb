Imports EMReport

''' <summary>003's manual-run screen driven through its own handlers, with the report program's stand-in.</summary>
Public Class EMReportRunTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh form per test, because xUnit builds a new instance of the class for each test;
    ''' Dispose closes it again.
    ''' </summary>
    Private ReadOnly mForm As frmEMReport
    Private ReadOnly mAutoLog As String = Path.Combine(BinDir, "EMReport_AUTO.log")
    Private ReadOnly mEditLog As String = Path.Combine(BinDir, "EMREPORT_Edit.log")

    Public Sub New()
        ShipData("003_EMReport", "PageLayout.INI", "logger.ini")
        ' Both logs are deleted first, so each test reads only the runs that it started itself.
        File.Delete(mAutoLog)
        File.Delete(mEditLog)
        mForm = New frmEMReport()
        ' Showing the form runs its Load handler, and DoEvents handles the pending messages before
        ' any control is touched.
        mForm.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mForm.Dispose()
    End Sub

    Private Sub TickPages(ByVal ParamArray pages() As Integer)
        ' Ticks the 出力 column only for the listed page numbers and unticks every other page; with
        ' no arguments, all pages end up unticked.
        For Each rv As DataRowView In mForm.ucRepSel.poReportPage
            rv("出力") = pages.Contains(CInt(rv("ページ番号")))
        Next
    End Sub

    ''' <summary>Presses 実行, answers Yes to each question, and returns the messages shown.</summary>
    Private Function Execute(ByVal startDate As Date, ByVal endDate As Date) As List(Of String)
        mForm.dtStartDate.Value = startDate
        mForm.dtEndDate.Value = endDate
        ' The two queued Yes answers cover the one or two questions that a run asks; Texts
        ' collects every message shown, checks included.
        Using answers As New MessageBoxAnswers(DialogResult.Yes, DialogResult.Yes)
            Click(mForm, "btnExec_Click")
            Return answers.Texts
        End Using
    End Function

    Private Function RunLog() As String
        Return If(File.Exists(mAutoLog), File.ReadAllText(mAutoLog).Trim(), Nothing)
    End Function

    <Fact>
    Public Sub DailyReportSendsKindDatesAndTickedPages()
        mForm.tbtnMake.Checked = True
        TickPages(1)
        Dim d As Date = Today.AddDays(-9)
        Execute(d, d.AddDays(2))
        ' Dates go out in yyyy-M-d form without zero padding, and only ticked page 1 appears in
        ' /Page.
        Assert.Equal("/Kind:D /From:" & Format(d, "yyyy-M-d") & " /To:" & Format(d.AddDays(2), "yyyy-M-d") & " /SkipRecv:1 /Page:1", RunLog())
    End Sub

    <Fact>
    Public Sub MonthlyReportWithDailyTotalsSendsTheDailySetFirst()
        mForm.tbtnMake.Checked = True
        mForm.ucRepSel.peReportType = ucReportSelect.enReportType.ReportType_Month
        ' The daily-totals button adds a daily run before the monthly one, and that run skips its
        ' own report.
        mForm.tbtnSime.Checked = True
        TickPages(2)
        Dim d As Date = Today.AddMonths(-2)
        Dim texts = Execute(d, d)
        ' One question is asked for each of the two runs.
        Assert.Equal(2, texts.Count)
        Dim sMonth As String = Format(d, "yyyy-M")
        ' Both runs arrive in a single start, so the log holds one line, with /Next separating the
        ' daily set from the monthly set; only the month of d is sent.
        Assert.Equal("/Kind:D /From:" & sMonth & " /To:" & sMonth & " /SkipReport:1 /SkipRecv:1 /Next /Kind:M /From:" & sMonth & " /To:" & sMonth & " /SkipRecv:1 /Page:2", RunLog())
    End Sub

    <Fact>
    Public Sub EndDateIsFreeAgainWhenAYearlyReportIsTurnedOff()
        mForm.tbtnMake.Checked = True
        mForm.ucRepSel.peReportType = ucReportSelect.enReportType.ReportType_Year
        ' A yearly report fixes the end date, so its picker is disabled only while report making
        ' is on.
        Assert.False(mForm.dtEndDate.Enabled)
        mForm.tbtnMake.Checked = False
        Assert.True(mForm.dtEndDate.Enabled)
        mForm.tbtnMake.Checked = True
        Assert.False(mForm.dtEndDate.Enabled)
    End Sub

    <Fact>
    Public Sub CollectionAloneSkipsTheReport()
        mForm.tbtnFTP.Checked = True
        Dim d As Date = Today.AddDays(-3)
        Execute(d, d)
        ' With collection alone, /SkipReport:1 is sent, and neither /SkipRecv nor /Page appears.
        Assert.Equal("/Kind:D /From:" & Format(d, "yyyy-M-d") & " /To:" & Format(d, "yyyy-M-d") & " /SkipReport:1", RunLog())
    End Sub

    <Fact>
    Public Sub ScreenChecksStopARunAndStartNothing()
        Dim d As Date = Today.AddDays(-5)
        ' Each check shows one message and stops the run; RunLog being Nothing at the end proves
        ' that none of the four attempts started the program.
        Assert.Equal({"処理を一つ以上選択してください。"}, Execute(d, d))
        mForm.tbtnMake.Checked = True
        TickPages()
        Assert.Equal({"出力するページを選択してください。"}, Execute(d, d))
        TickPages(1)
        Assert.Equal({"開始日より終了日が過去の日付になっています。"}, Execute(d, d.AddDays(-1)))
        ' Fifteen months back from d is beyond the fourteen-month limit.
        Assert.Equal({"期間の指定できる範囲は14ヶ月間までです。"}, Execute(d.AddMonths(-15), d))
        Assert.Null(RunLog())
    End Sub

    <Fact>
    Public Sub OutputFolderIsChosenClearedAndFollowedByTheRun()
        ' Mono's folder tree finds folders below the home folder.
        Dim sFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        mForm.tbtnMake.Checked = True
        TickPages(1)
        ' The folder dialog's own OK, with the folder chosen in its tree.
        Using chooser As New FormDriver(Of Form)(Sub(f)
                                                     ' The driver reaches the folder dialog through
                                                     ' private fields of the shown form and presses its
                                                     ' own OK button.
                                                     Dim dialog As Object = GetPrivate(f, "owner")
                                                     CallByName(GetPrivate(dialog, "folderBrowserTreeView"), "SelectedPath", CallType.Set, sFolder)
                                                     DirectCast(GetPrivate(dialog, "okButton"), Button).PerformClick()
                                                 End Sub)
            mForm.btnRefPos.PerformClick()
        End Using
        Assert.Equal(sFolder, mForm.txPos.Text)
        Dim d As Date = Today.AddDays(-2)
        Execute(d, d)
        ' The trailing space shows that another argument follows /OutPath.
        Assert.Contains(" /OutPath:" & sFolder & " ", RunLog())
        mForm.btnOutputClear.PerformClick()
        Assert.Equal("", mForm.txPos.Text)
        ' Deleted so that the second run's line is checked on its own.
        File.Delete(mAutoLog)
        Execute(d, d)
        Assert.DoesNotContain("/OutPath", RunLog())
    End Sub

    <Fact>
    Public Sub ExitAsksAndClosesOnYes()
        ' The first question is answered No and leaves the form open; the second is answered Yes
        ' and closes it.
        Using answers As New MessageBoxAnswers(DialogResult.No, DialogResult.Yes)
            mForm.btnCancel.PerformClick()
            Assert.False(mForm.IsDisposed)
            mForm.btnCancel.PerformClick()
            Assert.Equal(2, answers.Texts.Count)
        End Using
        Assert.True(mForm.IsDisposed)
    End Sub

    <Fact>
    Public Sub DayDataEditStartsTheEditorOrSaysItIsMissing()
        Dim d As Date = Today.AddDays(-4)
        mForm.dtStartDate.Value = d
        mForm.dtEndDate.Value = d.AddDays(1)
        Click(mForm, "btcallEdit_Click")
        ' The editor is started without waiting for it, so its log is polled for up to 100 × 50
        ' ms, that is, five seconds.
        For i As Integer = 1 To 100
            If File.Exists(mEditLog) Then Exit For
            Threading.Thread.Sleep(50)
        Next
        Assert.Equal("Get-" & d.ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture) & "-" & d.AddDays(1).ToString("yyyy/MM/dd", Globalization.CultureInfo.InvariantCulture), File.ReadAllText(mEditLog).Trim())

        Dim sEditor As String = Path.Combine(BinDir, "EMREPORT_Edit.exe")
        ' Hiding the editor brings up the missing-file message; Finally puts it back for the other
        ' tests.
        File.Move(sEditor, sEditor & ".away")
        Try
            Using answers As New MessageBoxAnswers()
                Click(mForm, "btcallEdit_Click")
                Assert.Equal({"「EMREPORT_Edit.exe」がありません。"}, answers.Texts)
            End Using
        Finally
            File.Move(sEditor & ".away", sEditor)
        End Try
    End Sub
End Class
