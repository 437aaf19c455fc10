' Handles the settings tabs of the tool form: folder and template browsing plus load/save of the
' system settings held in gLogger (tab 0), display and save of one page layout from gPageFile (tab
' 1), and per-tab save and cancel dispatch that also covers the point grid (tab 2). Any user edit
' marks its tab dirty by prefixing "*" to the tab caption through mChangedTagPagesText, and a save
' that returns 0 strips the mark through mClearTabPagesText. m_FlagInitialize is the shared state
' that ties this together: while it is True, change handlers do not mark tabs. Loaders take it
' through Judgement and restore the previous value at the end, so a load nested inside another
' load does not end the outer one early. The equipment-list button hands this form's flags to
' frmListEquipment, shows it modally, and reloads gEntryFile and the tab-3 grid when that form
' reports an update.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.IO
Partial Public Class frmTool
    Inherits System.Windows.Forms.Form

#Region "  発生イベントの定義（外部フォーム参照）  "

    ''' <summary>
    ''' Copies the PRO change, PRO limit and FTP flags, the header colour and the point count into
    ''' frmListEquipment before showing it modally; select modes 1 to 3 give header colour 1, mode 4
    ''' gives 2, and any other mode leaves the list form's existing colour in place.
    ''' </summary>
    Private Sub btnPg3_EquipmentList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPg3_EquipmentList.Click

        'PROのオンライン変更があれば、属性を引き継ぐ
        Select Case m_blnPROChangeFlag
            ' Each Select Case on a Boolean here just copies the flag across unchanged.
            Case False
                frmListEquipment.m_blnPROChangeFlag = False
            Case True
                frmListEquipment.m_blnPROChangeFlag = True
        End Select

        Select Case Me.m_intSelectmode
            Case 1, 2, 3
                frmListEquipment.m_intHeaderColor = 1
            Case 4
                frmListEquipment.m_intHeaderColor = 2
        End Select

        'PROの誤差チェックがあれば、属性を引き継ぐ
        Select Case m_blnPROLimitFlag
            Case False
                frmListEquipment.m_blnPROLimitFlag = False
            Case True
                frmListEquipment.m_blnPROLimitFlag = True
        End Select

        'FTP転送設定チェックがあれば、属性を引き継ぐ
        Select Case m_binFTPEnabled
            Case False
                frmListEquipment.m_binFTPEnabled = False
            Case True
                frmListEquipment.m_binFTPEnabled = True
                ' The FTP point is passed only when FTP is enabled; when FTP is off the list form
                ' keeps whatever m_intFtpPoint it already held.
                frmListEquipment.m_intFtpPoint = m_intFTPPoint '次世代FTPのポイント
        End Select

        'ポイント数を引き継ぐ
        frmListEquipment.m_intPointCount = m_intSelectModeTAG

        ' ShowDialog blocks until the list form closes, so pintUpdateFlag is read only after the
        ' user has finished with it.
        frmListEquipment.ShowDialog()

        ' Only an update flag of exactly 1 triggers the reload; any other value leaves the entry
        ' list and the grid as they were.
        If frmListEquipment.pintUpdateFlag = 1 Then
            Dim iResult As Integer      ' Function戻り値
            Dim binLoadFlag As Boolean     ' Loadフラグ（true=Load中）

            ' A fresh clsEntry replaces gEntryFile and GetValues refills gEntryItem, where a
            ' nonzero result means failure; on failure only a message is shown and the grid
            ' refresh below still runs on whatever gEntryItem holds.
            gEntryFile = New clsEntry
            iResult = gEntryFile.GetValues(gEntryItem)

            If iResult <> 0 Then
                MessageBox.Show("対象ファイル情報の再取得に失敗しました。" & vbCrLf & _
                            gEntryFile.ErrMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' The True assignment is overwritten at once; Judgement forces m_FlagInitialize to
            ' True so the refresh does not mark tabs dirty, and returns the previous value for
            ' restoring afterwards.
            binLoadFlag = True
            binLoadFlag = Judgement()

            ' 収集ファイル名リストの再更新
            mTabPage3_CreateComboList()
            ' 表示データ再取得
            Dim oRow As DataGridViewRow

            ' Every grid row re-derives its displayed values from its saved data and re-applies
            ' its cell style, since the file list behind them may have changed.
            For Each oRow In gridPg3_NewPointList.Rows
                mDataTag_SetSaveDataToDispData(oRow)
                ' セルスタイルの設定
                mDataTag_SetCellStyle(oRow)
            Next

            ' グリッドのCurrentRowを設定し直す
            moNowCurrentRow = Nothing
            ' moNowCurrentRow is cleared first so the handler, called directly with Nothing as
            ' event args, runs with no remembered row.
            gridPg3_NewPointList_CurrentCellChanged(gridPg3_NewPointList, Nothing)

            ' 戻す
            m_FlagInitialize = binLoadFlag

        End If

        'frmListEquipmentを破棄
        frmListEquipment.Dispose()

    End Sub

#End Region

#Region "  発生イベントの定義（タブページ１）   "

    ''' <summary>
    ''' Lets the user pick the report output folder. An empty box starts the dialog in the
    ''' executable's folder. Text without any backslash is treated as relative and prefixed with
    ''' mFolderName of that folder, so "Report" starts at mFolderName(dir) &amp; "Report". Cancel
    ''' leaves both the text and the dirty mark untouched.
    ''' </summary>
    Private Sub btnPg1_Refer1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPg1_Refer1.Click

        Dim lngMarkPos As Integer = 0
        Dim strFolderName As String = ""
        FolderBrowserDialog1.Description = "ファイル出力標準フォルダ　選択"
        FolderBrowserDialog1.ShowNewFolderButton = True
        '---01/05/30
        If Trim(txtPg1_OutPutFolder.Text) = "" Then
            '未選択の時、実行ファイルのフォルダを開く
            FolderBrowserDialog1.SelectedPath = My.Application.Info.DirectoryPath
        Else
            '相対パスをフルパスに変換(to txtPg1_OutPutFolder)
            lngMarkPos = InStr(txtPg1_OutPutFolder.Text, "\")
            ' InStr returns 0 when no "\" is present, so "Out" counts as relative while "D:\Out"
            ' and even "sub\Out" are passed through unchanged.
            If lngMarkPos = 0 Then
                '相対パスの時、
                strFolderName = Me.mFolderName(My.Application.Info.DirectoryPath) & txtPg1_OutPutFolder.Text
            Else
                '絶対パスの時、そのままセット。
                strFolderName = txtPg1_OutPutFolder.Text
            End If

            FolderBrowserDialog1.SelectedPath = strFolderName
        End If

        ' Any result other than Cancel is taken as a confirmed choice.
        If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            ' The full path from the dialog is stored, so a relative entry becomes absolute once
            ' the user browses; tab 0 is then marked dirty.
            txtPg1_OutPutFolder.Text = FolderBrowserDialog1.SelectedPath
            mChangedTagPagesText(0)
        End If

    End Sub

    ''' <summary>
    ''' Same browse pattern as the output folder, applied to the collected-file save folder text
    ''' box.
    ''' </summary>
    Private Sub btnPg1_Refer2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPg1_Refer2.Click

        Dim lngMarkPos As Integer = 0
        Dim strFolderName As String = ""
        FolderBrowserDialog1.Description = "収集ファイル保存フォルダ　選択"
        FolderBrowserDialog1.ShowNewFolderButton = True
        '---01/05/30
        If Trim(txtPg1_SaveFolder.Text) = "" Then
            '未選択の時、実行ファイルのフォルダを開く
            FolderBrowserDialog1.SelectedPath = My.Application.Info.DirectoryPath
        Else
            '相対パスをフルパスに変換(to txtPg1_SaveFolder)
            lngMarkPos = InStr(txtPg1_SaveFolder.Text, "\")
            If lngMarkPos = 0 Then
                '相対パスの時、
                strFolderName = Me.mFolderName(My.Application.Info.DirectoryPath) & txtPg1_SaveFolder.Text
            Else
                '絶対パスの時、そのままセット。
                strFolderName = txtPg1_SaveFolder.Text
            End If
            FolderBrowserDialog1.SelectedPath = strFolderName
        End If

        If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            txtPg1_SaveFolder.Text = FolderBrowserDialog1.SelectedPath
            mChangedTagPagesText(0)
        End If

    End Sub

    ''' <summary>
    ''' Same browse pattern, applied to the daily result folder text box.
    ''' </summary>
    Private Sub btnPg1_Refer3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPg1_Refer3.Click

        Dim lngMarkPos As Integer = 0
        Dim strFolderName As String = ""
        FolderBrowserDialog1.Description = "日処理結果保存フォルダ　選択"
        FolderBrowserDialog1.ShowNewFolderButton = True
        '---01/05/30
        If Trim(txtPg1_ResultFolder.Text) = "" Then
            '未選択の時、実行ファイルのフォルダを開く
            FolderBrowserDialog1.SelectedPath = My.Application.Info.DirectoryPath
        Else
            '相対パスをフルパスに変換(to txtPg1_ResultFolder)
            lngMarkPos = InStr(txtPg1_ResultFolder.Text, "\")
            If lngMarkPos = 0 Then
                '相対パスの時、
                strFolderName = Me.mFolderName(My.Application.Info.DirectoryPath) & txtPg1_ResultFolder.Text
            Else
                '絶対パスの時、そのままセット。
                strFolderName = txtPg1_ResultFolder.Text
            End If
            FolderBrowserDialog1.SelectedPath = strFolderName
        End If

        If FolderBrowserDialog1.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            txtPg1_ResultFolder.Text = FolderBrowserDialog1.SelectedPath
            mChangedTagPagesText(0)
        End If

    End Sub

    ''' <summary>
    ''' Picks the yearly template file. An existing entry is split into folder and file name to
    ''' preselect it, and a bare file name with no folder falls back to the executable's folder.
    ''' Only an OK result updates the box and marks tab 0.
    ''' </summary>
    Private Sub btnPg1_Refer4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPg1_Refer4.Click

        Dim strFolderName As String = ""
        Dim strFileName As String = ""
        OpenFileDialog1.Title = "年報標準テンプレート"
        OpenFileDialog1.Filter = mcFilterString
        OpenFileDialog1.CheckFileExists = True
        If Trim(txtPg1_TempYear.Text) = "" Then
            OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
            OpenFileDialog1.FileName = ""
        Else
            ' For "C:\T\y.xlsx" this gives "C:\T" and "y.xlsx"; for "y.xlsx" alone the folder part
            ' is "", which triggers the fallback below.
            strFolderName = System.IO.Path.GetDirectoryName(txtPg1_TempYear.Text)
            strFileName = System.IO.Path.GetFileName(txtPg1_TempYear.Text)
            If strFolderName = "" Then
                strFolderName = My.Application.Info.DirectoryPath
            End If
            OpenFileDialog1.InitialDirectory = strFolderName
            OpenFileDialog1.FileName = strFileName
        End If

        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtPg1_TempYear.Text = OpenFileDialog1.FileName
            mChangedTagPagesText(0)
        End If

    End Sub

    ''' <summary>
    ''' Same file-pick pattern as the yearly template, for the monthly template box.
    ''' </summary>
    Private Sub btnPg1_Refer5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPg1_Refer5.Click

        Dim strFolderName As String = ""
        Dim strFileName As String = ""
        OpenFileDialog1.Title = "月報標準テンプレート"
        OpenFileDialog1.Filter = mcFilterString
        OpenFileDialog1.CheckFileExists = True
        If Trim(txtPg1_TempMonth.Text) = "" Then
            OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
            OpenFileDialog1.FileName = ""
        Else
            strFolderName = System.IO.Path.GetDirectoryName(txtPg1_TempMonth.Text)
            strFileName = System.IO.Path.GetFileName(txtPg1_TempMonth.Text)
            If strFolderName = "" Then
                strFolderName = My.Application.Info.DirectoryPath
            End If
            OpenFileDialog1.InitialDirectory = strFolderName
            OpenFileDialog1.FileName = strFileName
        End If

        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtPg1_TempMonth.Text = OpenFileDialog1.FileName
            mChangedTagPagesText(0)
        End If

    End Sub

    ''' <summary>
    ''' Same file-pick pattern, for the daily template box.
    ''' </summary>
    Private Sub btnPg1_Refer6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPg1_Refer6.Click

        Dim strFolderName As String = ""
        Dim strFileName As String = ""
        OpenFileDialog1.Title = "日報標準テンプレート"
        OpenFileDialog1.Filter = mcFilterString
        OpenFileDialog1.CheckFileExists = True
        If Trim(txtPg1_TempDay.Text) = "" Then
            OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
            OpenFileDialog1.FileName = ""
        Else
            strFolderName = System.IO.Path.GetDirectoryName(txtPg1_TempDay.Text)
            strFileName = System.IO.Path.GetFileName(txtPg1_TempDay.Text)
            If strFolderName = "" Then
                strFolderName = My.Application.Info.DirectoryPath
            End If
            OpenFileDialog1.InitialDirectory = strFolderName
            OpenFileDialog1.FileName = strFileName
        End If

        If OpenFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            txtPg1_TempDay.Text = OpenFileDialog1.FileName
            mChangedTagPagesText(0)
        End If

    End Sub

    ''' <summary>
    ''' These combo handlers only mark tab 0 dirty; the values themselves are read at save time.
    ''' SelectionChangeCommitted is raised only by user changes, so setting SelectedIndex during
    ''' load does not mark the tab.
    ''' </summary>
    Private Sub cmbPg1_TimeHour_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPg1_TimeHour.SelectionChangeCommitted
        mChangedTagPagesText(0)
    End Sub

    Private Sub cmbPg1_TimeMinutes_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPg1_TimeMinutes.SelectionChangeCommitted
        mChangedTagPagesText(0)
    End Sub

    Private Sub cmbPg1_DeadlineMonth_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPg1_DeadlineMonth.SelectionChangeCommitted
        mChangedTagPagesText(0)
    End Sub

    Private Sub cmbPg1_DeadlineDay_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPg1_DeadlineDay.SelectionChangeCommitted
        mChangedTagPagesText(0)
    End Sub

    Private Sub cmbPg1_DeadlineTime_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPg1_DeadlineTime.SelectionChangeCommitted
        mChangedTagPagesText(0)
    End Sub

    ''' <summary>
    ''' CheckedChanged also fires on programmatic changes, and on both buttons when one is toggled;
    ''' the m_FlagInitialize check inside mChangedTagPagesText keeps loading from marking the tab.
    ''' </summary>
    Private Sub opPg1_BeginningTime0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPg1_BeginningTime0.CheckedChanged
        mChangedTagPagesText(0)
    End Sub

    Private Sub opPg1_BeginningTime1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPg1_BeginningTime1.CheckedChanged
        mChangedTagPagesText(0)
    End Sub

#End Region

#Region "  内部メソッドの定義（タブページ１）   "
    ''' <summary>
    ''' Copies the gLogger settings into the tab-0 controls. Each group has its own Try, so a value
    ''' that fails, for example an index out of a combo's range, shows a message but the remaining
    ''' groups still load.
    ''' </summary>
    Private Sub mTabPage1_Setting()
        Dim binLoadFlag As Boolean = True    ' Loadフラグ（true=Load中）

        binLoadFlag = Judgement()
        Try
            ' OutputTime is read as a four-character HHMM string used directly as indexes: "0730"
            ' selects hour index 7 and minute index 30.
            cmbPg1_TimeHour.SelectedIndex = CInt(Mid(gLogger.OutputTime, 1, 2))
            cmbPg1_TimeMinutes.SelectedIndex = CInt(Mid(gLogger.OutputTime, 3, 2))
        Catch ex As Exception
            MessageBox.Show("システム設定タブ設定中にエラーが発生しました。" & vbCrLf & _
                            ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Try
            ' EndMonth is 1-based while the index is 0-based, so month 4 selects index 3.
            cmbPg1_DeadlineMonth.SelectedIndex = gLogger.EndMonth - 1
        Catch ex As Exception
            MessageBox.Show("システム設定タブ設定中にエラーが発生しました。" & vbCrLf & _
                            ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' EndDay 99 stands for the last-day entry at mcMonthEndDay_LastDay; any other day d
            ' selects index d - 1, e.g. 20 selects 19.
            If gLogger.EndDay = 99 Then
                'コンボボックスの要素は、相対日から作成する仕様に変更
                cmbPg1_DeadlineDay.SelectedIndex = mcMonthEndDay_LastDay
            Else
                cmbPg1_DeadlineDay.SelectedIndex = gLogger.EndDay - 1
            End If
        Catch ex As Exception
            MessageBox.Show("システム設定タブ設定中にエラーが発生しました。" & vbCrLf & _
                            ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' EndHour is used directly as the combo index.
            cmbPg1_DeadlineTime.SelectedIndex = gLogger.EndHour
        Catch ex As Exception
            MessageBox.Show("システム設定タブ設定中にエラーが発生しました。" & vbCrLf & _
                            ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            txtPg1_OutPutFolder.Text = gLogger.ReportOutput
            txtPg1_SaveFolder.Text = gLogger.DataFilePath
            txtPg1_ResultFolder.Text = gLogger.DailyPath
            txtPg1_TempYear.Text = gLogger.YearTemplate
            txtPg1_TempMonth.Text = gLogger.MonthTemplate
            txtPg1_TempDay.Text = gLogger.DayTemplate
            ' Both the result-folder box and the temporary-folder box are filled from the same
            ' DailyPath value.
            txtPg1_TemporaryFolder.Text = gLogger.DailyPath

            ' An OffSet of 0 selects the first start-time option; every other value selects the
            ' second.
            If gLogger.OffSet = 0 Then
                opPg1_BeginningTime0.Checked = True
            Else
                opPg1_BeginningTime1.Checked = True
            End If

            ' An empty nam_Disp or a value of 1 selects the show option, anything else the hide
            ' option. Option Strict Off allows comparing it both to "" and to 1.
            If gLogger.nam_Disp = "" Then
                rdoTagShow.Checked = True
                If gridPg3_NewPointList.DataSource IsNot Nothing Then
                    gridPg3_NewPointList.Columns("TagName").Visible = True
                End If
            Else
                If gLogger.nam_Disp = 1 Then
                    rdoTagShow.Checked = True
                    If gridPg3_NewPointList.DataSource IsNot Nothing Then
                        gridPg3_NewPointList.Columns("TagName").Visible = True
                    End If
                Else
                    rdoTagNonShow.Checked = True
                    If gridPg3_NewPointList.DataSource IsNot Nothing Then
                        gridPg3_NewPointList.Columns("TagName").Visible = True
                    End If
                End If

            End If

        Catch ex As Exception
            MessageBox.Show("システム設定タブ設定中にエラーが発生しました。" & vbCrLf & _
                                ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' 戻す
        m_FlagInitialize = binLoadFlag
    End Sub

    ''' <summary>
    ''' Writes the tab-0 controls back into gLogger and persists them. It returns True on failure,
    ''' so the caller's CInt turns True into -1 and False into 0.
    ''' </summary>
    Private Function mTabPage1_Save() As Boolean
        Dim NG As Boolean = False
        Try
            ' Reverse of the load: hour index 7 and minute index 30 format to "07" & "30" =
            ' "0730".
            gLogger.OutputTime = Format(cmbPg1_TimeHour.SelectedIndex, "00") & _
                                            Format(cmbPg1_TimeMinutes.SelectedIndex, "00")
        Catch ex As Exception
            MessageBox.Show("保存処理中にエラーが発生しました。" & vbCrLf & _
                            ex.Message, "システム設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
            NG = True
        End Try
        Try
            ' Index 3 is saved as month 4.
            gLogger.EndMonth = cmbPg1_DeadlineMonth.SelectedIndex + 1
        Catch ex As Exception
            MessageBox.Show("保存処理中にエラーが発生しました。" & vbCrLf & _
                            ex.Message, "システム設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
            NG = True
        End Try
        Try
            ' The last-day entry is saved as 99; index 19 is saved as day 20.
            If cmbPg1_DeadlineDay.SelectedIndex = mcMonthEndDay_LastDay Then
                gLogger.EndDay = 99
            Else
                gLogger.EndDay = cmbPg1_DeadlineDay.SelectedIndex + 1
            End If
        Catch ex As Exception
            MessageBox.Show("保存処理中にエラーが発生しました。" & vbCrLf & _
                            ex.Message, "システム設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
            NG = True
        End Try
        Try
            gLogger.EndHour = cmbPg1_DeadlineTime.SelectedIndex
        Catch ex As Exception
            MessageBox.Show("保存処理中にエラーが発生しました。" & vbCrLf & _
                            ex.Message, "システム設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
            NG = True
        End Try

        ' Any exception in this block abandons the remaining assignments in it, but the fields
        ' already assigned keep their new values in gLogger.
        Try
            gLogger.DataFilePath = txtPg1_SaveFolder.Text
            gLogger.ReportOutput = txtPg1_OutPutFolder.Text
            gLogger.DailyPath = txtPg1_ResultFolder.Text
            gLogger.YearTemplate = txtPg1_TempYear.Text
            gLogger.MonthTemplate = txtPg1_TempMonth.Text
            gLogger.DayTemplate = txtPg1_TempDay.Text
            ' DailyPath is assigned twice in this block, so the temporary-folder text is the value
            ' that ends up saved.
            gLogger.DailyPath = txtPg1_TemporaryFolder.Text

            ' DayEndSwitch is forced to 1 when the PRO change flag is set; otherwise it equals the
            ' chosen OffSet (0 or 1).
            If opPg1_BeginningTime0.Checked = True Then
                gLogger.OffSet = 0
                If m_blnPROChangeFlag = True Then
                    gLogger.DayEndSwitch = 1
                Else
                    gLogger.DayEndSwitch = gLogger.OffSet
                End If
            End If
            If opPg1_BeginningTime1.Checked = True Then
                gLogger.OffSet = 1
                If m_blnPROChangeFlag = True Then
                    gLogger.DayEndSwitch = 1
                Else
                    gLogger.DayEndSwitch = gLogger.OffSet
                End If

            End If

            ' nam_Disp is saved as 1 for the show option and 0 for the hide option; with neither
            ' checked it is left unchanged.
            If rdoTagShow.Checked = True Then
                gLogger.nam_Disp = 1
            End If

            If rdoTagNonShow.Checked = True Then
                gLogger.nam_Disp = 0
            End If

        Catch ex As Exception
            MessageBox.Show("保存処理中にエラーが発生しました。" & vbCrLf & _
                          ex.Message, "システム設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
            NG = True
        End Try


        ' When any field failed, SetValues is skipped and nothing is persisted, but gLogger fields
        ' assigned earlier keep their new values in memory.
        If NG Then
            Return NG
        End If
        ' SetValues reports failure as a nonzero result and puts the detail in ErrMessage.
        If gLogger.SetValues() <> 0 Then
            MessageBox.Show("保存処理中にエラーが発生しました。" & vbCrLf & _
                            gLogger.ErrMessage, "システム設定", MessageBoxButtons.OK, MessageBoxIcon.Error)
            NG = True
        End If

        Return NG
    End Function


    ''' <summary>
    ''' Marks a tab as changed once by prefixing "*": "System" becomes "*System", and a second call
    ''' leaves it as it is. While m_FlagInitialize is True nothing is marked.
    ''' </summary>
    Private Sub mChangedTagPagesText(ByVal inIndex As Integer)
        If m_FlagInitialize Then Exit Sub

        If Mid(TabControl1.TabPages(inIndex).Text, 1, 1) <> "*" Then
            TabControl1.TabPages(inIndex).Text = "*" & TabControl1.TabPages(inIndex).Text
        End If
    End Sub

    ''' <summary>
    ''' Removes a leading "*", so "*System" becomes "System"; an unmarked caption is left as it is.
    ''' </summary>
    Private Sub mClearTabPagesText(ByVal inIndex As Integer)
        If Mid(TabControl1.TabPages(inIndex).Text, 1, 1) = "*" Then
            TabControl1.TabPages(inIndex).Text = Mid(TabControl1.TabPages(inIndex).Text, 2)
        End If
    End Sub

    '保存の取り消し時の処理
    Private Sub mReturnFormerData(ByVal inTabPageIndex As Integer)
        ' Redisplays the stored data for the given tab to discard edits. m_FlagInitialize is held
        ' True so the reload does not re-mark the tab. The "*" mark is not removed here.
        Dim intResult As Integer = 0
        m_FlagInitialize = True
        If inTabPageIndex = 0 Then
            '----------取り消し時データ呼び出し　システム設定
            mTabPage1_Setting()
        ElseIf inTabPageIndex = 1 Then
            '----------取り消し時データ呼び出し　収集ファイル選択
            intResult = gPageFile.GetPages()
            ' On a GetPages failure the page controls are left as they were; on success the
            ' page-number handler is invoked directly to redisplay the current page.
            If intResult <> 0 Then
                MessageBox.Show("取消し処理中にエラーが発生しました。" & vbCrLf & _
                                 gPageFile.ErrMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Call Me.numPg2_Page_ValueChanged(Me, New System.EventArgs)
            End If
        Else
            '----------取り消し時データ呼び出し　ポイント参照　
            mTabPage3_Setting()
            ' For the point tab, the grid is reloaded first, then the point-number handler runs,
            ' and then gDataTag.Read is called, in that order.
            Call Me.numPg3_PointNo_ValueChanged(Me, New System.EventArgs)
            gDataTag.Read()
        End If
        ' The flag is set to False here rather than restored, so any initialisation that was in
        ' progress before the cancel is ended as well.
        m_FlagInitialize = False
    End Sub
    '保存処理
    Private Function mSaveFormerData(ByVal inTabPageIndex As Integer) As Integer
        ' Saves one tab and returns 0 on success and nonzero on failure; only a 0 result clears
        ' the tab's "*" mark at the end.
        mSaveFormerData = 0

        Dim oImgIcon As PictureBox
        Dim iResult As Integer = 0
        Dim iRet As Integer = 0

        Dim pblnEmptyFlag As Boolean = False
        Dim intWarningCont As Integer = 0
        ' Tab 0 is validated by fncSystemCheck before anything is written, and an NG result
        ' returns 1 without saving.
        If inTabPageIndex = 0 Then
            '---入力チェック
            If fncSystemCheck() = enumFunctionResult.NG Then
                '保存失敗時に色の変更が残り続けるので、
                'ここでもエラー時にリターンする
                Return 1
            End If

            '----SAVE　システム設定
            mSaveFormerData = CInt(mTabPage1_Save())
        ElseIf inTabPageIndex = 1 Then
            '----SAVE　収集ファイル選択
            '全ページをチェック対象とする（v5.2関連対応 2008/08/20）
            Try
                ' Pages 0 to 99 are all checked, not just the displayed one, and the first page
                ' that fails mTabPage2_CheckedData stops the save with 1.
                For index As Integer = 0 To 99
                    If Me.mTabPage2_CheckedData(index) Then
                        mSaveFormerData = 1
                        Return mSaveFormerData
                    End If
                Next index
            Catch ex As Exception
                MessageBox.Show("チェック処理中にエラーが発生しました。" & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' After an exception in the checks this leaves without saving and without reaching
                ' the code that clears the dirty mark.
                Exit Function
            End Try
            '----モードでの分岐はmTabPage2_Save内に書き込んである。
            mSaveFormerData = CInt(mTabPage2_Save(m_intSelectmode))

        Else        'TAB3 ポイント参照
            ' Copies each grid row's displayed values into its save data first, so the check below
            ' sees the user's edits.
            For Each oRow As DataGridViewRow In gridPg3_NewPointList.Rows
                mDataTag_SetDispDataToSaveData(oRow)
            Next

            ' チェック
            Try
                ' An invalid tag raises clsException_DataTagInvalid carrying the tag number and
                ' field name; the grid cursor is moved to that cell before the message is shown,
                ' and the save stops with 1.
                gDataTag.IsCheck(True, rdoTagNonShow.Checked, Nothing, True, m_intSelectModeTAG)
            Catch ex As clsException_DataTagInvalid
                mDataTag_SetGridCursor(ex.pnTagNo, ex.psFieldName)
                MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' タグデータのCheckにおいてエラーが起こったら処理を中断する
                Return 1
            Catch ex As Exception
                MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return 1
            End Try

            '----------------
            ' ■余計なポイント情報を削除
            ' 削除項目があれば、まずそれを優先処理する
            '   なぜなら、タブページ１で入力される収集ファイル数の値を確定するため
            '   逆に変更項目があっても編成し直すので、その必要がある
            If txtPg3_Delete.Text <> "" Then
                ' SetPages is called with -1 for the deletion pass, and a nonzero result aborts
                ' the save before any modified points are written.
                Dim delFlag As Integer = gPageFile.SetPages(-1)

                '削除失敗時は、エラーメッセージを表示して終了
                If delFlag <> 0 Then
                    MessageBox.Show("保存処理中にエラーが発生しました。" & vbCrLf & _
                                      gPageFile.ErrMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return 1
                End If

                ' The pending-deletion text is cleared only after SetPages has succeeded.
                txtPg3_Delete.Text = ""
            End If
            '------------------------------
            '変更項目の保存
            iResult = mTabPage3_Save()

            ' On success both pending text boxes are emptied and the page master points are
            ' refreshed; on failure they are kept so the pending changes are still listed.
            If iResult = 0 Then
                txtPg3_Modify.Text = ""
                txtPg3_Delete.Text = ""
                mTabPage2_SetMasterPoint()
            End If
            mSaveFormerData = iResult
        End If

        '--------------   保存ＯＫなら、変更マーク消すよ
        If mSaveFormerData = 0 Then mClearTabPagesText(inTabPageIndex)

    End Function
#Region "  内部メソッドの定義（タブページ２）   "
    '********************************************************************************
    '*  機能     : ページレイアウトタブ表示処理
    '*  返り値   : なし
    '*  機能説明 : gPageFileのページ(1～100)の内容を画面とポイント一覧に表示する
    '********************************************************************************
    Private Sub mTabPage2_Setting(ByVal inPageNo As Integer)
        ' Shows page inPageNo, 1-based, from gPageFile.Page(inPageNo - 1). Both m_FlagInitialize
        ' and m_blnFirstFlg are saved here and restored at the end, so the caller's state
        ' survives.
        Dim binLoadFlag As Boolean = Judgement()
        Dim binFirstFlg As Boolean = m_blnFirstFlg
        ' Cycle values map to combo indexes through their position in this array: a CsvCycle of 15
        ' selects index 3, and a value not in the list gives -1, which means no selection.
        Dim intCycles() As Integer = {1, 5, 10, 15, 30, 60}
        Dim intRow As Integer
        Dim strFileType As String = ""

        ' 値の再計算を止めてから表示する
        m_blnFirstFlg = True
        Try
            With gPageFile.Page(inPageNo - 1)
                txtPg2_PageTitle.Text = .PageTitle
                ' Page flags are stored as integers, and only a value of 1 counts as on.
                ckPg2_Effective.Checked = (.Enabled = 1)
                ckPg2_AutomaticMaking.Checked = (.Auto = 1)
                pnlPg2_Printed.Enabled = (.Auto = 1)
                ckPg2_AutomaticPrint.Checked = (.Printed = 1)
                ckPg2_PointIDVisible.Checked = (.IDDisplay = 1)
                ' ReportType 1, 2 and 3 select the M, Y and C options; 0 and every other value
                ' select D.
                Select Case .ReportType
                    Case 1 : opPg2_ReportTypeM.Checked = True
                    Case 2 : opPg2_ReportTypeY.Checked = True
                    Case 3 : opPg2_ReportTypeC.Checked = True
                    Case Else : opPg2_ReportTypeD.Checked = True
                End Select
                ' The cycle panel is enabled only for types 0 and 3, auto-print is disabled for
                ' type 3, and the D-interval combo is enabled only for type 0.
                pnlPg2_Cycle.Enabled = (.ReportType = 0 Or .ReportType = 3)
                ckPg2_AutomaticPrint.Enabled = (.ReportType <> 3)
                cmbPg2_ReportTypeD.Enabled = (.ReportType = 0)
                cmbPg2_Cycle.SelectedIndex = Array.IndexOf(intCycles, .CsvCycle)
                If m_intSelectmode = 4 Then
                    ' Mode 4 uses the shorter list {15, 30, 60}, so a ReportTypeD of 30 selects
                    ' index 1 here but index 4 in other modes.
                    cmbPg2_ReportTypeD.SelectedIndex = Array.IndexOf(New Integer() {15, 30, 60}, .ReportTypeD)
                Else
                    cmbPg2_ReportTypeD.SelectedIndex = Array.IndexOf(intCycles, .ReportTypeD)
                End If
                ' Function names hold numeric strings used as indexes: "2" selects item 2, a value
                ' at or past the item count selects nothing, and non-numeric text gives Val 0.
                cmbPg2_Line1.SelectedIndex = IIf(Val(.FuncName1) < cmbPg2_Line1.Items.Count, Val(.FuncName1), -1)
                cmbPg2_Line2.SelectedIndex = IIf(Val(.FuncName2) < cmbPg2_Line2.Items.Count, Val(.FuncName2), -1)
                cmbPg2_Line3.SelectedIndex = IIf(Val(.FuncName3) < cmbPg2_Line3.Items.Count, Val(.FuncName3), -1)
                cmbPg2_Line4.SelectedIndex = IIf(Val(.FuncName4) < cmbPg2_Line4.Items.Count, Val(.FuncName4), -1)
                txtPg2_TemplatFileName.Text = .TempFilePath
                txtPageSheetName.Text = .PageSheetName
                numPg2_TitleRow.Value = .TitleRow
                numPg2_TitleCol.Value = .TitleCol
                numPg2_DateRow.Value = .TimeRow
                numPg2_DateCol.Value = .TimeCol
                ' データ部の行・列は0のとき空欄で表示する
                If .DataRow = 0 Then
                    ' Minimum is lowered before Value is set so that 0 is inside the allowed
                    ' range; the text is then blanked so a 0 row shows as empty.
                    numPg2_DataRow.Minimum = -1
                    numPg2_DataRow.Value = 0
                    numPg2_DataRow.Text = ""
                Else
                    ' Value is set before Minimum is raised to 1, so a previous 0 is replaced
                    ' first rather than being clamped up to 1.
                    numPg2_DataRow.Value = .DataRow
                    numPg2_DataRow.Minimum = 1
                End If
                If .DataCol = 0 Then
                    numPg2_DataCol.Minimum = -1
                    numPg2_DataCol.Value = 0
                    numPg2_DataCol.Text = ""
                Else
                    numPg2_DataCol.Value = .DataCol
                    numPg2_DataCol.Minimum = 1
                End If
                numPg2_FindingRow.Value = .FindingRow
                numPg2_FindingCol.Value = .FindingCol
                numPg2_DateDataRow.Value = .DateDataRow
                numPg2_DateDataCol.Value = .DateDataCOl
                numPg2_CollectionDataRow.Value = .CollectionDataRow
                numPg2_CollectionDataCol.Value = .CollectionDataCol
                numPg2_StatisticsDataRow.Value = .StatisticsDataRow
                numPg2_StatisticsDataCol.Value = .StatisticsDataCol

                ' ポイント一覧
                gridPg2_SelectPoint.Rows.Clear()
                ' The point grid is rebuilt with one row per point; pages with no point data are
                ' left with an empty grid.
                If .IsPointData() Then
                    gridPg2_SelectPoint.RowCount = .PointCount
                    For intRow = 0 To .PointCount - 1
                        gridPg2_SelectPoint.Item(0, intRow).Value = .PointData(intRow).No
                        ' Points numbered 0 stand for whole-row entries, so columns 5 to 11 are
                        ' made read-only and grey instead of being filled.
                        If .PointData(intRow).No = 0 Then
                            ' 行全体（TagNo=0）はグレーアウト
                            For Each intCol As Integer In New Integer() {5, 6, 7, 8, 9, 10, 11}
                                gridPg2_SelectPoint.Item(intCol, intRow).ReadOnly = True
                                gridPg2_SelectPoint.Item(intCol, intRow).Style.BackColor = Color.LightGray
                                gridPg2_SelectPoint.Item(intCol, intRow).Style.SelectionBackColor = Color.DarkGray
                            Next
                        Else
                            gridPg2_SelectPoint.Item(5, intRow).Value = .PointData(intRow).Unit
                            gridPg2_SelectPoint.Item(6, intRow).Value = .PointData(intRow).DecimalPoint
                            gridPg2_SelectPoint.Item(7, intRow).Value = .PointData(intRow).Digit
                            gridPg2_SelectPoint.Item(8, intRow).Value = CInt(Val(.PointData(intRow).Calculate))
                            gridPg2_SelectPoint.Item(11, intRow).Value = .PointData(intRow).SumMove
                        End If
                        ' Looks up the tag by number in gDataTag's table, e.g. "TagNo = 12". With
                        ' no match, columns 1 to 4 stay empty; with several matches, the last
                        ' one's values are shown.
                        For Each r As DataRow In gDataTag.poDataTable.Select("TagNo = " & .PointData(intRow).No)
                            gridPg2_SelectPoint.Item(1, intRow).Value = r.Item("TagName")
                            gridPg2_SelectPoint.Item(2, intRow).Value = r.Item("TargetEquipment")
                            gridPg2_SelectPoint.Item(4, intRow).Value = r.Item("TagID")
                            ' The file-type column is filled only when SearchFileType returns 0
                            ' for the tag's target equipment.
                            If gEntryFile.SearchFileType(CStr(r.Item("TargetEquipment")), gEntryItem, strFileType) = 0 Then
                                gridPg2_SelectPoint.Item(3, intRow).Value = strFileType
                            End If
                            If .PointData(intRow).No <> 0 Then
                                ' Constant tags show their value in column 9; present-value,
                                ' difference and demand tags show their target equipment in column
                                ' 10; other tag types leave both columns empty.
                                Select Case r.Item("TagType")
                                    Case clsDataManage_DataTag.enTagType.TagType_ConstValue
                                        gridPg2_SelectPoint.Item(9, intRow).Value = r.Item("ConstValue")
                                    Case clsDataManage_DataTag.enTagType.TagType_PresentValue, _
                                         clsDataManage_DataTag.enTagType.TagType_DiffValue, _
                                         clsDataManage_DataTag.enTagType.TagType_Demand
                                        gridPg2_SelectPoint.Item(10, intRow).Value = r.Item("TargetEquipment")
                                End Select
                            End If
                        Next
                    Next
                End If
            End With
        Catch ex As Exception
            ' An exception part-way through leaves the controls filled up to that point, and the
            ' flags are still restored below.
            MessageBox.Show("ページレイアウト設定中にエラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' 戻す
        m_blnFirstFlg = binFirstFlg
        m_FlagInitialize = binLoadFlag
    End Sub

    '********************************************************************************
    '*  機能     : ページレイアウト保存処理
    '*  返り値   : 成否(0 - 成功, 0以外 - 失敗)
    '*  機能説明 : gPageFileをpagelayout.iniへ書き込む（モードでの分岐はSetPages内）
    '********************************************************************************
    Private Function mTabPage2_Save(ByVal inSelectMode As Integer) As Integer
        ' Writes all pages through SetPages, which receives the select mode, and returns its
        ' result, where nonzero means failure. The error message is shown here so callers only
        ' need to check the result.
        mTabPage2_Save = gPageFile.SetPages(inSelectMode)
        If mTabPage2_Save <> 0 Then
            MessageBox.Show("保存処理中にエラーが発生しました。" & vbCrLf & _
                            gPageFile.ErrMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Function
#End Region

#Region " 一覧作成 "
#Region "作成"
    ''' <summary>
    ''' Fills a ComboBox from gEntryItem, one entry per row built from that row's columns 1 and 0.
    ''' With no entries the list is unbound and the call still returns True. It returns False only
    ''' when building the list throws.
    ''' </summary>
    Private Function mCreateComboList_EquipmentName(ByVal inCmb As ComboBox) As Boolean
        Dim lngArrayCount As Integer
        Dim rCmbList As New ArrayList
        Dim bResult As Boolean = True

        If gEntryFile.Count = 0 Then
            inCmb.DataSource = Nothing
            Return bResult
        End If
        Try
            For lngArrayCount = 0 To CInt(gEntryItem.GetLength(0) - 1)
                rCmbList.Add(New stcCmbList(gEntryItem(lngArrayCount, 1), gEntryItem(lngArrayCount, 0)))
            Next
            inCmb.DataSource = rCmbList
            inCmb.DisplayMember = "Name"
            inCmb.ValueMember = "Id"
            ' Binding a data source selects the first item, so the selection is reset to -1 and
            ' the user starts with nothing chosen.
            inCmb.SelectedIndex = -1
        Catch ex As Exception
            MessageBox.Show("収集ファイル名リスト作成中にエラーが発生しました。." & vbCrLf & _
                            ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bResult = False
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' Grid-column overload of the same fill. Emptiness is judged by DeviceItem rather than Count,
    ''' and there is no selection to reset on a column.
    ''' </summary>
    Private Function mCreateComboList_EquipmentName(ByVal inCmb As DataGridViewComboBoxColumn) As Boolean
        Dim lngArrayCount As Integer
        Dim rCmbList As New ArrayList
        Dim bResult As Boolean = True

        If gEntryFile.DeviceItem = 0 Then

            inCmb.DataSource = Nothing
            Return bResult
        End If
        Try

            For lngArrayCount = 0 To CInt(gEntryItem.GetLength(0) - 1)
                rCmbList.Add(New stcCmbList(gEntryItem(lngArrayCount, 1), gEntryItem(lngArrayCount, 0)))

            Next
            inCmb.DataSource = rCmbList
            inCmb.DisplayMember = "Name"
            inCmb.ValueMember = "Id"

        Catch ex As Exception
            MessageBox.Show("収集ファイル名リスト作成中にエラーが発生しました。." & vbCrLf & _
                            ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            bResult = False
        End Try

        Return bResult
    End Function

    ''' <summary>
    ''' <para>機能：初期化フラグの判定処理</para>
    ''' <para>機能詳細：初期化フラグがfalseならtrueにしてfalseを返し、trueならそのままtrueを返す</para>
    ''' <para>作成日時：2014/06/06</para>
    ''' </summary>
    Private Function Judgement() As Boolean
        ' If the flag is False, it is set True and False is returned, so the caller's restore
        ' later ends initialisation. If it is already True, True is returned and the restore
        ' leaves it True for the outer caller.
        Dim aFlag As Boolean = True

        If Not m_FlagInitialize Then
            aFlag = False
            m_FlagInitialize = True
        End If

        Return aFlag
    End Function
#End Region
#End Region
#End Region
End Class
