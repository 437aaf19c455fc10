Imports EMReport_Tool

''' <summary>001's main window: leaving a tab with unsaved changes, and the 終了 buttons.</summary>
Public Class ToolWindowTests

    <Fact>
    Public Sub LeavingAMarkedTabSavesRevertsOrStays()
        Dim sAsk As String = "システム設定を保存します。よろしいですか？"
        Using f As frmTool = OpenTool()
            ' Choosing the other start-time option marks the system tab as changed. As the revert
            ' below shows, the tab begins with opPg1_BeginningTime1 checked.
            f.opPg1_BeginningTime0.Checked = True
            ' The first switch is answered Cancel and must leave tab 0 showing. The second is
            ' answered No, which lets the switch go through.
            Using answers As New MessageBoxAnswers(DialogResult.Cancel, DialogResult.No)
                f.TabControl1.SelectedIndex = 1
                Assert.Equal(0, f.TabControl1.SelectedIndex)
                f.TabControl1.SelectedIndex = 1
                Assert.Equal({sAsk, sAsk}, answers.Texts)
            End Using
            Assert.Equal({"1", "システム設定"}, {CStr(f.TabControl1.SelectedIndex), f.tbCommon.Text})
            ' Answering No threw the change away and restored the earlier option.
            Assert.True(f.opPg1_BeginningTime1.Checked)
            f.TabControl1.SelectedIndex = 0
            f.opPg1_BeginningTime0.Checked = True
            ' Yes saves before switching. The fresh clsLogger below reads OffSet 0, showing the
            ' save reached the logger file.
            Using answers As New MessageBoxAnswers(DialogResult.Yes)
                f.TabControl1.SelectedIndex = 1
                Assert.Equal({sAsk}, answers.Texts)
            End Using
            Assert.Equal({"1", "システム設定"}, {CStr(f.TabControl1.SelectedIndex), f.tbCommon.Text})
        End Using
        Dim oLogger As New clsLogger()
        Assert.Equal(0, oLogger.GetValues())
        Assert.Equal(0, oLogger.OffSet)
    End Sub

    <Fact>
    Public Sub ExitAsksOnlyForItsOwnMarkedTab()
        Dim sAsk As String = "未保存のデータが存在します。" & vbNewLine & "設定ツールを終了してもよろしいですか？"
        Using f As frmTool = OpenTool()
            f.opPg1_BeginningTime0.Checked = True
            ' Cancel keeps the form open.
            Using answers As New MessageBoxAnswers(DialogResult.Cancel)
                f.btnPg1_Exit.PerformClick()
                Assert.Equal({sAsk}, answers.Texts)
            End Using
            Assert.True(f.Visible)
            Using answers As New MessageBoxAnswers(DialogResult.No)
                f.TabControl1.SelectedIndex = 1
            End Using
            ' Tab 0 is marked again while tab 1 is showing. Tab 1's 終了 then closes the form with
            ' no box at all, so each exit button asks only about changes on its own tab.
            f.opPg1_BeginningTime0.Checked = True
            Using answers As New MessageBoxAnswers()
                f.btnPg2_Exit.PerformClick()
                Assert.Empty(answers.Texts)
            End Using
            Assert.True(f.IsDisposed)
        End Using
    End Sub
End Class
