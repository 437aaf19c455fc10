Imports EMReport_Tool

''' <summary>001's data-tag tab (データタグ設定) and the formula parser behind frmInputCalc.</summary>
Public Class ToolTagTests

    ''' <summary>
    ''' Looks a row up by its TagNo cell rather than its index, so it still works after rows move.
    ''' First throws if the number is absent.
    ''' </summary>
    Private Shared Function TagRow(ByVal f As frmTool, ByVal tagNo As Integer) As DataGridViewRow
        Return f.gridPg3_NewPointList.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("TagNo").Value) = tagNo)
    End Function

    ''' <summary>
    ''' Presses 保存, answers every message box OK and returns the texts shown. A lone confirmation
    ''' means the checks passed; an error text alone means the save was refused.
    ''' </summary>
    Private Shared Function SaveTags(ByVal f As frmTool) As List(Of String)
        Using answers As New MessageBoxAnswers(DialogResult.OK)
            f.btnPg3_Save.PerformClick()
            Return answers.Texts
        End Using
    End Function

    <Fact>
    Public Sub EditedTagsAreSavedWithTheirFormula()
        Using f As frmTool = OpenTagTab()
            With TagRow(f, 2)
                .Cells("TagID").Value = "F2"
                .Cells("TagName").Value = "Formula2"
                ' Choosing 演算式 in the display column is what the saved TagType of 4 below comes
                ' from.
                .Cells("clmDispTagType").Value = "演算式"
                .Cells("CalString").Value = "[TAG:1] + [TAG:3] * 2"
            End With
            Assert.Equal({"データタグ設定を保存します。" & vbNewLine & "よろしいですか？"}, SaveTags(f))
        End Using
        ' A fresh reader loads from BinDir, so the values are checked as written to disk, not as
        ' held by the form.
        Dim oTags As New clsDataManage_DataTag With {.psPath = BinDir}
        oTags.Read()
        Dim r As DataRow = oTags.poDataTable.Select("TagNo = 2")(0)
        Assert.Equal({"F2", "Formula2", "4", "[TAG:1] + [TAG:3] * 2"}, {CStr(r("TagID")), CStr(r("TagName")), CStr(r("TagType")), CStr(r("CalString"))})
        ' Each formula is also written to Calculate.ini under a key made of CAL and the tag
        ' number.
        Assert.Contains("CAL2=[TAG:1] + [TAG:3] * 2", File.ReadAllText(Path.Combine(BinDir, "Calculate.ini")))
    End Sub

    <Fact>
    Public Sub ChainedFormulasAreSavedAndALoopIsRefused()
        Using f As frmTool = OpenTagTab()
            ' Builds the chain 3 → 2 → 1 → constant, which has no loop and must save. Each pair is
            ' a tag number and its formula.
            For Each formula In {({1, "10 * 2"}), ({2, "[TAG:1] + 1"}), ({3, "[TAG:2] * 2"})}
                With TagRow(f, formula(0))
                    .Cells("TagID").Value = "F" & formula(0)
                    .Cells("TagName").Value = "Formula" & formula(0)
                    .Cells("clmDispTagType").Value = "演算式"
                    .Cells("CalString").Value = formula(1)
                End With
            Next
            Assert.Equal({"データタグ設定を保存します。" & vbNewLine & "よろしいですか？"}, SaveTags(f))
            ' Pointing tag 1 at tag 3 closes the loop 1 → 3 → 2 → 1. The message names the edited
            ' tag with four digits, plus the tag that would close the loop.
            TagRow(f, 1).Cells("CalString").Value = "[TAG:3] + 1"
            Assert.Equal({"タグNo.0001のタグ設定が不正です。演算式が不正です。(循環参照となるため、3番のタグは演算式に指定できません)"}, SaveTags(f))
        End Using
        ' The refused save left the earlier file in place, so CAL1 still holds its constant.
        Dim sCalculate As String = File.ReadAllText(Path.Combine(BinDir, "Calculate.ini"))
        Assert.Contains("CAL1=10 * 2", sCalculate)
        Assert.Contains("CAL3=[TAG:2] * 2", sCalculate)
    End Sub

    <Fact>
    Public Sub CheckRefusalsStopTheSave()
        Using f As frmTool = OpenTagTab()
            ' Snapshot of PointEntry.ini, so the end of the test can prove that neither refusal
            ' wrote it.
            Dim before As Byte() = File.ReadAllBytes(Path.Combine(BinDir, "PointEntry.ini"))
            ' Tag 1 already has T1, so tag 3 duplicates it and the error cites both tag numbers.
            TagRow(f, 3).Cells("TagID").Value = "T1"
            Assert.Equal({"タグNo.0003のタグ設定が不正です。タグNo.0001のタグIDと重複しています。"}, SaveTags(f))
            ' Restoring C1 clears the first fault, so the next save reaches the missing-formula
            ' check for tag 2.
            TagRow(f, 3).Cells("TagID").Value = "C1"
            With TagRow(f, 2)
                .Cells("TagID").Value = "F2"
                .Cells("TagName").Value = "Formula2"
                .Cells("clmDispTagType").Value = "演算式"
            End With
            Assert.Equal({"タグNo.0002のタグ設定が不正です。演算式がありません。"}, SaveTags(f))
            Assert.Equal(before, File.ReadAllBytes(Path.Combine(BinDir, "PointEntry.ini")))
        End Using
    End Sub

    <Fact>
    Public Sub DeletedTagLeavesThePagesThatUseIt()
        Using f As frmTool = OpenTool()
            ' Replaces the month page definition, and GetPages reloads gPageFile so that the tag
            ' tab works on it.
            WritePages(MonthPage, "page=3,1,1,1,Twice,1,1,60,2,3,0,0,Month_Template.xlsx,2,3,4,5,6,7,6,8,9,7,9,8,40,8,60,月報,3," &
                                  "3,m3,0,10,0,1,3,m3,0,10,0,1,1,kWh,2,1,3,-2")
            Assert.Equal(0, gPageFile.GetPages())
            ShowTagTab(f)
            f.gridPg3_NewPointList.ClearSelection()
            ' Only tag 3 is selected, so only it is deleted. The delete's own prompt is answered
            ' OK.
            TagRow(f, 3).Selected = True
            Using answers As New MessageBoxAnswers(DialogResult.OK)
                Click(f, "btnPg3_Delete_Click")
            End Using
            Assert.Equal({"データタグ設定を保存します。" & vbNewLine & "よろしいですか？"}, SaveTags(f))
        End Using
        ' Pages reread from disk keep only point 1 in pages 1 and 2. The deleted tag's entries are
        ' taken out while the pages themselves stay.
        Dim oPages As New clsPages()
        Assert.Equal(0, oPages.GetPages())
        Assert.Equal({1}, oPages.Page(1).PointData.Select(Function(p) p.No).ToArray())
        Assert.Equal({1}, oPages.Page(2).PointData.Select(Function(p) p.No).ToArray())
    End Sub

    ''' <summary>The parser as frmInputCalc's チェック runs it for tag 3, with tag 2 a formula that refers to 3.</summary>
    Private Shared Function Check(ByVal formula As String) As clsException_SyntaxError
        ' Reloads the globals on each call, so edits made by an earlier call don't carry over.
        LoadToolData()
        Dim r As DataRow = gDataTag.poDataTable.Select("TagNo = 2")(0)
        ' Tag 2 becomes a formula over tags 1 and 3, so a formula for tag 3 that uses tag 2 forms
        ' a loop.
        r("TagType") = clsDataManage_DataTag.enTagType.TagType_Calculate
        r("CalString") = "[TAG:1] + [TAG:3]"
        Dim oParser As New clsCalculateParser()
        ' Tag 3 is the tag being edited, which is what makes [TAG:3] a self-reference.
        oParser.Initialize(3, gDataTag.poDataTable)
        Try
            oParser.CheckSyntax(formula)
            Return Nothing
        Catch ex As clsException_SyntaxError
            Return ex
        End Try
    End Function

    <Fact>
    Public Sub ParserAcceptsAGoodFormulaAndRefusesEachFault()
        Assert.Null(Check("([TAG:1] + 2) * 2.5"))
        ' Each case gives a formula, the expected message and the zero-based start of the
        ' offending part. In "1 + [TAG:01]" the bracket sits at 4. In "[TAG:1] + [TAG:2]" the
        ' second tag starts at 10, after the seven-character first tag and " + ". In "[TAG:1] +"
        ' the trailing plus is at 8.
        For Each c In {({"[TAG:7]", "タグNo.0007のタグは存在しません。", "0"}),
                       ({"[TAG:2001]", "参照可能なタグ番号の範囲は 1 ～ 2000 です", "0"}),
                       ({"1 + [TAG:01]", "タグ番号の最初の文字に'0'は使用できません", "4"}),
                       ({"[TAG:3]", "自己参照をすることは出来ません", "0"}),
                       ({"[TAG:1] + [TAG:2]", "循環参照となるため、2番のタグは演算式に指定できません", "10"}),
                       ({"[TAG:1] +", "演算式の最後は「定数」または「タグ」でなければいけません", "8"})}
            Dim ex As clsException_SyntaxError = Check(c(0))
            Assert.Equal({c(1), c(2)}, {ex.Message, CStr(ex.pnPosStartIndex)})
        Next
    End Sub

    <Fact>
    Public Sub CopiedRowsArePastedThroughTheClipboard()
        Using f As frmTool = OpenTagTab()
            ' Tag 1 is both the current cell and the only selected row when copying.
            f.gridPg3_NewPointList.CurrentCell = TagRow(f, 1).Cells("TagID")
            f.gridPg3_NewPointList.ClearSelection()
            TagRow(f, 1).Selected = True
            Click(f, "btnPg3_Copy_Click")
            ' Moving the current cell to tag 2 makes it the row the paste is expected to fill.
            f.gridPg3_NewPointList.CurrentCell = TagRow(f, 2).Cells("TagID")
            Using answers As New MessageBoxAnswers(DialogResult.OK)
                Click(f, "btnPg3_Paste_Click")
                Assert.Equal({"貼付けますか？"}, answers.Texts)
            End Using
            Assert.Equal({"T1", "Tag1", "kWh", "FILE1"}, {"TagID", "TagName", "Unit", "TargetEquipment"}.Select(Function(c) CStr(TagRow(f, 2).Cells(c).Value)).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub FormulaDialogBuildsChecksAndStoresTheFormula()
        Using f As frmTool = OpenTagTab()
            Dim row As DataGridViewRow = TagRow(f, 2)
            row.Cells("clmDispTagType").Value = "演算式"
            ' Runs the two private steps that follow a type change, so the row holds the formula
            ' type before its clmDispCalSetting cell is clicked.
            CallPrivate(f, "mDataTag_SetDispDataToSaveData", row)
            CallPrivate(f, "mDataTag_SetCellStyle", row)
            Dim shown As frmInputCalc = Nothing
            Using answers As New MessageBoxAnswers(DialogResult.OK),
                  dialog As New FormDriver(Of frmInputCalc)(Sub(d)
                                                                 shown = d
                                                                 d.gridTag.ClearSelection()
                                                                 d.gridTag.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("TagNo").Value) = 3).Selected = True
                                                                 CallPrivate(d, "btnTag_Click", d.btnTagPlus, EventArgs.Empty)
                                                                 CallPrivate(d, "btnTenKey_Click", d.btn2, EventArgs.Empty)
                                                                 Click(d, "btnCheck_Click")
                                                                 Click(d, "btnSave_Click")
                                                             End Sub)
                ' Clicking the row's clmDispCalSetting cell is what opens frmInputCalc.
                CallPrivate(f, "gridPg3_NewPointList_CellContentClick", f.gridPg3_NewPointList,
                            New DataGridViewCellEventArgs(f.gridPg3_NewPointList.Columns("clmDispCalSetting").Index, row.Index))
                ' The single OK answer went to the check's "no errors" box; no other box was
                ' shown.
                Assert.Equal({"エラーはありません"}, answers.Texts)
            End Using
            ' Saving closed and disposed the dialog and wrote the built formula back into the
            ' row's CalString.
            Assert.True(shown.IsDisposed)
            Assert.Equal("[TAG:3] + 2", CStr(row.Cells("CalString").Value))
        End Using
    End Sub
End Class
