Imports EMReport_Tool

''' <summary>001's page-layout tab (ページレイアウト).</summary>
Public Class ToolPageTests

    <Fact>
    Public Sub PageTabShowsTheStoredPage()
        ' Page 2 is MonthPage as WritePages placed it, and every control on the tab must show its
        ' stored values.
        Using f As frmTool = OpenPageTab(2)
            Assert.Equal("Monthly", f.txtPg2_PageTitle.Text)
            Assert.True(f.ckPg2_Effective.Checked AndAlso f.ckPg2_AutomaticPrint.Checked AndAlso f.ckPg2_PointIDVisible.Checked)
            Assert.True(f.opPg2_ReportTypeM.Checked)
            Assert.Equal({2, 3, 0, 0}, {f.cmbPg2_Line1.SelectedIndex, f.cmbPg2_Line2.SelectedIndex, f.cmbPg2_Line3.SelectedIndex, f.cmbPg2_Line4.SelectedIndex})
            Assert.Equal({"Month_Template.xlsx", "月報"}, {f.txtPg2_TemplatFileName.Text, f.txtPageSheetName.Text})
            Assert.Equal({6D, 7D, 40D, 8D}, {f.numPg2_DataRow.Value, f.numPg2_DataCol.Value, f.numPg2_StatisticsDataRow.Value, f.numPg2_StatisticsDataCol.Value})
            ' Column 0 holds tag numbers 1 and 3 from the page line, and column 1 holds the names
            ' the tag table gives them.
            Assert.Equal({"1", "3"}, GridColumn(f, 0))
            Assert.Equal({"Tag1", "Const1"}, GridColumn(f, 1))
            Assert.Equal({"kWh", "m3"}, GridColumn(f, 5))
            Assert.Equal({"3", "0"}, GridColumn(f, 8))
            Assert.Equal({"-2", "1"}, GridColumn(f, 11))
            ' The first point has no value for column 9, so its cell value is Nothing rather than
            ' an empty string.
            Assert.Equal({Nothing, "10"}, GridColumn(f, 9))
        End Using
    End Sub

    <Fact>
    Public Sub SavedPageReadsBackAsEdited()
        Using f As frmTool = OpenPageTab(2)
            f.txtPg2_PageTitle.Text = "Edited"
            ' Setting Text does not raise Validated here, so the handler is called as leaving the
            ' box would call it.
            Click(f, "txtPg2_PageTitle_Validated")
            f.opPg2_ReportTypeY.Checked = True
            f.txtPg2_TemplatFileName.Text = "Year_Template.xlsx"
            f.txtPageSheetName.Text = "年報"
            f.cmbPg2_Line4.SelectedIndex = 1
            Using answers As New MessageBoxAnswers(DialogResult.OK)
                ' One OK confirms the save. The tab text checked below has no leading asterisk, so
                ' the save clears the unsaved mark.
                Click(f, "btnPg2_Save_Click")
                Assert.Equal({"ページレイアウト設定を保存します。" & vbCrLf & "よろしいですか？"}, answers.Texts)
            End Using
            Assert.Equal("ページレイアウト", f.TabControl1.TabPages(1).Text)
        End Using
        ' A fresh clsPages reads the written file, so the check covers the file and not gPageFile.
        Dim oPages As New clsPages()
        Assert.Equal(0, oPages.GetPages())
        ' Page(1) holds page 2, because the page array is zero-based.
        With oPages.Page(1)
            ' ReportType 2 follows from the year option, and PointCount stays 2.
            Assert.Equal({"Edited", "2", "1", "Year_Template.xlsx", "年報", "2"}, {.PageTitle, CStr(.ReportType), .FuncName4, .TempFilePath, .PageSheetName, CStr(.PointCount)})
            Assert.Equal({1, 3}, .PointData.Select(Function(p) p.No).ToArray())
            Assert.Equal({"3", "0"}, .PointData.Select(Function(p) p.Calculate).ToArray())
        End With
    End Sub

    ''' <summary>Drops rows of the drag source on a grid, as the drop after DataGridDrag_MouseMove does.</summary>
    Private Shared Sub Drop(ByVal f As frmTool, ByVal source As DataGridView, ByVal target As DataGridView, ByVal insertAt As Integer, ByVal ParamArray rows() As Integer)
        ' mGrid, mSelectedIndex and mInsertIndex are the state that the form's drag code leaves
        ' for its drop handler. Setting them directly replays a drop without any mouse events.
        SetPrivate(f, "mGrid", source)
        SetPrivate(f, "mSelectedIndex", rows)
        SetPrivate(f, "mInsertIndex", insertAt)
        ' The handler name is built from the target grid's name plus _DragDrop, so the same helper
        ' serves drops on either grid.
        CallPrivate(f, target.Name & "_DragDrop", target, New DragEventArgs(Nothing, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    <Fact>
    Public Sub DroppedTagsJoinThePageInOrderAndKeepTheOtherOperators()
        ' The page starts with tag 3 alone, and that point's Calculate is 2.
        Using f As frmTool = OpenPageTab(2, "page=2,1,0,0,Daily,0,0,60,0,0,0,0,,1,1,1,1,1,1,1,2,4,1,4,2,28,2,60,,1,3,m3,0,10,2,1")
            ' Insert index -1 appends master row 1, which arrives as tag 1 after the existing
            ' point.
            Drop(f, f.gridPg2_MasterPoint, f.gridPg2_SelectPoint, -1, 1)
            With gPageFile.Page(1)
                Assert.Equal({3, 1}, .PointData.Select(Function(p) p.No).ToArray())
                ' The dropped tag gets Calculate 1, while tag 3 keeps its 2.
                Assert.Equal({"2", "1"}, .PointData.Select(Function(p) p.Calculate).ToArray())
            End With
            ' The leading asterisk on the tab marks unsaved changes.
            Assert.StartsWith("*", f.TabControl1.TabPages(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub RowsMovedTogetherWithinThePageKeepTheirOrder()
        ' The page holds four points whose units are a, b, c and d, in that order.
        Using f As frmTool = OpenPageTab(2, "page=2,1,0,0,Daily,0,0,60,0,0,0,0,,1,1,1,1,1,1,1,2,4,1,4,2,28,2,60,,4,1,a,0,1,1,0,3,b,0,1,1,0,1,c,0,1,1,0,3,d,0,1,1,0")
            ' Rows 0 and 1 dropped at insert index 3 land after c, giving c, a, b, d with the
            ' moved rows still in their own order.
            Drop(f, f.gridPg2_SelectPoint, f.gridPg2_SelectPoint, 3, 0, 1)
            Assert.Equal({"c", "a", "b", "d"}, gPageFile.Page(1).PointData.Select(Function(p) p.Unit).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub OperatorRadioSetsTheSelectedPointInThePage()
        Using f As frmTool = OpenPageTab(2)
            ' Only row 1 is selected, so the radios must change the second point alone.
            f.gridPg2_SelectPoint.ClearSelection()
            f.gridPg2_SelectPoint.Rows(1).Selected = True
            f.rdPg2_Calculate02.Checked = True
            f.rdPg2_SumMove00.Checked = True
            ' rdPg2_Calculate02 is stored as Calculate 2 and rdPg2_SumMove00 as SumMove 9.
            Assert.Equal({"2", "9"}, {gPageFile.Page(1).PointData(1).Calculate, CStr(gPageFile.Page(1).PointData(1).SumMove)})
            ' The unselected first point keeps its Calculate of 3.
            Assert.Equal("3", gPageFile.Page(1).PointData(0).Calculate)
            Assert.StartsWith("*", f.TabControl1.TabPages(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PageCopyInsertAndDeleteShiftThePages()
        ' Reads the titles of the first five pages from gPageFile each time it is called.
        Dim titles = Function() gPageFile.Page.Take(5).Select(Function(p) p.PageTitle).ToArray()
        Using f As frmTool = OpenPageTab(2)
            Using answers As New MessageBoxAnswers(DialogResult.Yes, DialogResult.Yes, DialogResult.Yes, DialogResult.No)
                ' Insert on page 2 pushes Monthly to page 3 and leaves page 2 blank.
                Click(f, "btnPg2_Insert_Click")
                Assert.Equal({"", "", "Monthly", "", ""}, titles())
                ShowPage(f, 3)
                ' CopyBase takes page 3 as the source, and Copy on page 1 then inserts the copy
                ' there.
                Click(f, "btnPg2_CopyBase_Click")
                ShowPage(f, 1)
                Click(f, "btnPg2_Copy_Click")
                ' The copy lands at page 1 and shifts the later pages down, so the original
                ' Monthly moves from page 3 to page 4.
                Assert.Equal({"Monthly", "", "", "Monthly", ""}, titles())
                ' Delete on page 1 removes it and shifts the later pages up by one.
                Click(f, "btnPg2_Delete_Click")
                Assert.Equal({"", "", "Monthly", "", ""}, titles())
                ShowPage(f, 3)
                ' Page 3 holds Monthly at this point, so deleting it leaves the first five pages
                ' blank.
                Click(f, "btnPg2_Delete_Click")
                Assert.Equal({"", "", "", "", ""}, titles())
                ' Inserts and deletes keep the array at 100 pages, the number of page lines
                ' WritePages writes.
                Assert.Equal(100, gPageFile.Page.Length)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub RevertReadsThePagesAgainAfterAFailedRead()
        Dim sAsk As String = "ページレイアウトを保存します。よろしいですか？"
        Using f As frmTool = OpenPageTab(2)
            ' The file now holds a single page line, so the revert's read does not find the page
            ' count it expects and fails with 件数不一致.
            File.WriteAllLines(Path.Combine(BinDir, "pagelayout.ini"), {"[PAGE]", MonthPage})
            f.txtPg2_PageTitle.Text = "Edited"
            Click(f, "txtPg2_PageTitle_Validated")
            Using answers As New MessageBoxAnswers(DialogResult.No, DialogResult.OK)
                ' Leaving the tab with unsaved edits asks whether to save. No takes the revert
                ' path, whose failing read reports the error, and OK answers that report.
                f.TabControl1.SelectedIndex = 0
                Assert.Equal({sAsk, "取消し処理中にエラーが発生しました。" & vbCrLf & "件数不一致"}, answers.Texts)
            End Using
            ' A full file with the title Fixed lets the next revert read succeed.
            WritePages(MonthPage.Replace(",Monthly,", ",Fixed,"))
            Using answers As New MessageBoxAnswers(DialogResult.No)
                f.TabControl1.SelectedIndex = 1
                f.txtPg2_PageTitle.Text = "Edited"
                Click(f, "txtPg2_PageTitle_Validated")
                ' No reverts again, and this time only the question is shown.
                f.TabControl1.SelectedIndex = 0
                Assert.Equal({sAsk}, answers.Texts)
            End Using
            f.TabControl1.SelectedIndex = 1
            ' The tab shows the title read again from the file, so the earlier failed read did not
            ' block later reverts.
            Assert.Equal("Fixed", f.txtPg2_PageTitle.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CheckErrorStopsTheSave()
        ' The second page differs only in its number and title, so it shares the sheet name 月報
        ' with page 2.
        Dim sSecond As String = MonthPage.Replace("page=2,", "page=3,").Replace(",Monthly,", ",Second,")
        Using f As frmTool = OpenPageTab(1, MonthPage, sSecond)
            Dim before As Byte() = File.ReadAllBytes(Path.Combine(BinDir, "pagelayout.ini"))
            Using answers As New MessageBoxAnswers()
                ' No answers are queued, so the error box is closed with the default OK.
                Click(f, "btnPg2_Save_Click")
                Assert.Equal({"ページ=2：指定したシート名は既に存在しています。別のシート名を入力してください。"}, answers.Texts)
            End Using
            ' The check stops the save before pagelayout.ini is written.
            Assert.Equal(before, File.ReadAllBytes(Path.Combine(BinDir, "pagelayout.ini")))
        End Using
    End Sub

    <Fact>
    Public Sub PageListChoosesThePageToShowAndLeavesTheWindowEnabled()
        Using f As frmTool = OpenPageTab(1)
            ' Closing the list without choosing a row leaves page 1 shown.
            Using list As New FormDriver(Of frmListPage)(Sub(l) l.btnClose.PerformClick())
                f.btnPg2_PageList.PerformClick()
            End Using
            Assert.Equal(1D, f.numPg2_Page.Value)
            Using list As New FormDriver(Of frmListPage)(Sub(l)
                                                             Assert.Equal({"2", "月報", "Monthly"}, {CStr(l.gridListPage(0, 0).Value), CStr(l.gridListPage(1, 0).Value), CStr(l.gridListPage(2, 0).Value)})
                                                             l.gridListPage.CurrentCell = l.gridListPage(2, 0)
                                                             ' Raises the grid's cell click on the title cell,
                                                             ' which chooses page 2 and moves the tab to it.
                                                             CallPrivate(l.gridListPage, "OnCellClick", New DataGridViewCellEventArgs(2, 0))
                                                         End Sub)
                f.btnPg2_PageList.PerformClick()
            End Using
            Assert.Equal({"2", "Monthly"}, {CStr(f.numPg2_Page.Value), f.txtPg2_PageTitle.Text})
            ' The main window is enabled again after the list closes.
            Assert.True(f.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub CopiedPageHasPointsOfItsOwn()
        Using f As frmTool = OpenPageTab(2)
            Using answers As New MessageBoxAnswers(DialogResult.Yes)
                ' One Yes answers the box that these copy clicks raise, and the copy of page 2
                ' lands on page 3.
                f.btnPg2_CopyBase.PerformClick()
                ShowPage(f, 3)
                f.btnPg2_Copy.PerformClick()
            End Using
            f.gridPg2_SelectPoint(5, 0).Value = "MWh"
            ' OnCellEndEdit commits the edited unit to the page's point data.
            CallPrivate(f.gridPg2_SelectPoint, "OnCellEndEdit", New DataGridViewCellEventArgs(5, 0))
            ' Only page 3's point changes, so the copy does not share point data with page 2.
            Assert.Equal({"MWh", "kWh"}, {gPageFile.Page(2).PointData(0).Unit, gPageFile.Page(1).PointData(0).Unit})
        End Using
    End Sub

    <Fact>
    Public Sub OperatorChosenInTheGridIsSavedAsItsCode()
        Using f As frmTool = OpenPageTab(2)
            ' The grid's own edit: the combo's ＋ chosen, then committed.
            f.gridPg2_SelectPoint.CurrentCell = f.gridPg2_SelectPoint(8, 1)
            f.gridPg2_SelectPoint.BeginEdit(False)
            DirectCast(f.gridPg2_SelectPoint.EditingControl, ComboBox).SelectedIndex = 2
            Assert.True(f.gridPg2_SelectPoint.EndEdit())
            Using answers As New MessageBoxAnswers(DialogResult.OK)
                Click(f, "btnPg2_Save_Click")
                Assert.Equal({"ページレイアウト設定を保存します。" & vbCrLf & "よろしいですか？"}, answers.Texts)
            End Using
        End Using
        Dim oPages As New clsPages()
        Assert.Equal(0, oPages.GetPages())
        ' The second point's Calculate was 0 when the page was loaded, so choosing ＋ saves it as
        ' code 3.
        Assert.Equal({"3", "3"}, oPages.Page(1).PointData.Select(Function(p) p.Calculate).ToArray())
    End Sub

    <Fact>
    Public Sub PressedTagRowIsTheOneDragged()
        Using f As frmTool = OpenPageTab(2)
            Dim grid As DataGridView = f.gridPg2_MasterPoint
            grid.ClearSelection()
            grid.Rows(0).Selected = True
            ' The press falls on row 2 while row 0 is selected, so mRows must hold the pressed row
            ' rather than the earlier selection.
            CallPrivate(grid, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(0, 2, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
            Assert.Equal({2}, CType(GetPrivate(f, "mRows"), DataGridViewSelectedRowCollection).Cast(Of DataGridViewRow).Select(Function(r) r.Index).ToArray())
        End Using
    End Sub
End Class
