Imports EMReport_Tool

''' <summary>001's collected-file list (収集ファイル一覧) and its dialogs, opened from the tag tab.</summary>
Public Class ToolFileListTests

    ''' <summary>Opens the list from the tag tab, runs listAction on it, then closes it with 閉じる.</summary>
    Private Shared Function RunFileList(ByVal f As frmTool, ByVal listAction As Action(Of frmListEquipment), ByVal entryAction As Action(Of frmEntryEq)) As List(Of String)
        ' Three OK answers are queued, and any further box also gets OK. Each driver's timer stops
        ' when the Using ends, even if its dialog never opened.
        Using answers As New MessageBoxAnswers(DialogResult.OK, DialogResult.OK, DialogResult.OK),
              entry As New FormDriver(Of frmEntryEq)(entryAction),
              list As New FormDriver(Of frmListEquipment)(Sub(l)
                                                              listAction(l)
                                                              ' Pressing 閉じる ends the list's modal loop, so
                                                              ' PerformClick below can return.
                                                              l.btnClose.PerformClick()
                                                          End Sub)
            ' The click blocks inside the list's modal loop. The drivers' timers tick inside that
            ' loop, so the entry dialog is handled from within the list action.
            f.btnPg3_EquipmentList.PerformClick()
            ' The main window must be enabled again once the modal list has closed.
            Assert.True(f.Enabled)
            ' Texts is returned before answers is disposed, and it stays readable afterwards
            ' because Dispose only disposes the timer.
            Return answers.Texts
        End Using
    End Function

    <Fact>
    Public Sub AddedEntryKeepsItsFileTypeAndTheFilesReadBack()
        Using f As frmTool = OpenTagTab()
            ' btnAdd opens frmEntryEq, which the entry driver fills in and saves.
            Dim texts = RunFileList(f, Sub(l) l.btnAdd.PerformClick(),
                                    Sub(d)
                                        d.txtEqName.Text = "FILE2"
                                        d.ckTransfer.Checked = False
                                        ' The device line asserted below expects LOGGER_B, the
                                        ' Machinery_name of [CSV2] in FileTypeIni.
                                        d.cmbFileType.SelectedIndex = 1
                                        d.txtSaveFolder.Text = "DATA\FILE2"
                                        d.btnSave.PerformClick()
                                    End Sub)
            ' Only the save question appears, so the new entry passed every check.
            Assert.Equal({"保存します。よろしいですか。"}, texts)
        End Using
        ' The new entry is numbered 0002, after the shipped FILE1.
        Assert.Contains("device=0002,FILE2,LOGGER_B,", File.ReadAllText(Path.Combine(BinDir, "FileEntry.ini")))
        ' A fresh clsEntry reads FileEntry.ini again from disk, so the check covers the written
        ' file and not the form's state.
        Dim oEntry As New clsEntry()
        Dim items(,) As String = Nothing
        Assert.Equal(0, oEntry.GetValues(items))
        Assert.Equal({"FILE1", "FILE2"}, {items(0, 1), items(1, 1)})
        Dim oTags As New clsDataManage_DataTag With {.psPath = BinDir}
        oTags.Read()
        Assert.Equal(4, oTags.poDataTable.Rows.Count)
        Dim points(,) As String = Nothing
        ' GetPoints returning 0 shows that PointEntry.ini still parses after the save, and the
        ' BlankTag line for point 0000 must remain as written.
        Assert.Equal(0, New clsPoints(TagCount).GetPoints(points))
        Assert.Contains("point=0000,BlankTag,ブランクタグ,,-99,,,", File.ReadAllText(Path.Combine(BinDir, "PointEntry.ini")))
    End Sub

    <Fact>
    Public Sub FileOfEntriesAloneWithoutALastLineBreakIsRead()
        ShipData("001_EMReportTool", "FileEntry.ini")
        Dim sFile As String = Path.Combine(BinDir, "FileEntry.ini")
        ' TrimEnd drops the trailing line break, so the last entry line ends the file with no
        ' terminator.
        File.WriteAllText(sFile, File.ReadAllText(sFile).TrimEnd())
        Dim items(,) As String = Nothing
        Assert.Equal(0, New clsEntry().GetValues(items))
        Assert.Equal("FILE1", items(0, 1))
    End Sub

    <Fact>
    Public Sub DuplicateNameOrSaveFolderIsRefused()
        Using f As frmTool = OpenTagTab()
            Dim before As Byte() = File.ReadAllBytes(Path.Combine(BinDir, "FileEntry.ini"))
            ' The first save collides on the name FILE1 and the second on the folder DATA\FILE1.
            ' Each refusal leaves the dialog open, so the next edit runs in the same dialog.
            Dim texts = RunFileList(f, Sub(l) l.btnAdd.PerformClick(),
                                    Sub(d)
                                        d.txtEqName.Text = "FILE1"
                                        d.ckTransfer.Checked = False
                                        d.txtSaveFolder.Text = "DATA\FILE3"
                                        d.btnSave.PerformClick()
                                        d.txtEqName.Text = "FILE2"
                                        d.txtSaveFolder.Text = "DATA\FILE1"
                                        d.btnSave.PerformClick()
                                        ' Closing with unsaved edits raises the discard question,
                                        ' which the third OK confirms.
                                        d.btnClose.PerformClick()
                                    End Sub)
            ' The folder message ends with vbCrLf, and the expectation matches that exactly.
            Assert.Equal({"ファイル名が重複しています。", "保存フォルダが重複しています。" & vbCrLf, "変更内容が保存されません。終了してもよろしいですか。"}, texts)
            ' Byte equality shows that neither refused save nor the discarding close wrote
            ' FileEntry.ini.
            Assert.Equal(before, File.ReadAllBytes(Path.Combine(BinDir, "FileEntry.ini")))
        End Using
    End Sub

    <Fact>
    Public Sub RenamedEntryIsRenamedInItsTags()
        Using f As frmTool = OpenTagTab()
            ' btnModfiy edits the entry that the assertions below show as device 0001.
            RunFileList(f, Sub(l) l.btnModfiy.PerformClick(),
                        Sub(d)
                            d.txtEqName.Text = "FILE9"
                            d.btnSave.PerformClick()
                        End Sub)
            ' The rename reaches both the in-memory tag table (TargetEquipment of tag 1) and
            ' PointEntry.ini.
            Assert.Equal("FILE9", CStr(gDataTag.poDataTable.Select("TagNo = 1")(0)("TargetEquipment")))
            Assert.Contains("device=0001,FILE9,WebDLBOX_SETTING,", File.ReadAllText(Path.Combine(BinDir, "FileEntry.ini")))
            Assert.Contains("point=0001,T1,Tag1,kWh,1,,FILE9,", File.ReadAllText(Path.Combine(BinDir, "PointEntry.ini")))
        End Using
    End Sub

    <Fact>
    Public Sub DetailButtonShowsTheChosenFileType()
        Dim texts As New List(Of String)
        ' Walks the control tree recursively and collects the text of every TextBox in the csv
        ' list.
        Dim collect As Action(Of Control) = Sub(c)
                                                If TypeOf c Is TextBox Then texts.Add(c.Text)
                                                For Each child As Control In c.Controls
                                                    collect(child)
                                                Next
                                            End Sub
        ' The csv driver waits for the frmListCsv that btnDetail opens inside the entry dialog,
        ' two modal loops deep.
        Using f As frmTool = OpenTagTab(),
              csv As New FormDriver(Of frmListCsv)(Sub(l)
                                                       collect(l)
                                                       l.btnClose.PerformClick()
                                                   End Sub)
            RunFileList(f, Sub(l) l.btnModfiy.PerformClick(),
                        Sub(d)
                            ' Index 1 is chosen but not saved, so the detail view must follow the
                            ' combo rather than the stored type.
                            d.cmbFileType.SelectedIndex = 1
                            d.btnDetail.PerformClick()
                            d.btnClose.PerformClick()
                        End Sub)
        End Using
        ' LOGGER_B and b%.csv come from the [CSV2] section of FileTypeIni.
        Assert.Contains("LOGGER_B", texts)
        Assert.Contains("b%.csv", texts)
    End Sub
End Class
