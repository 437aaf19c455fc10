' Runs the tag registration tab of frmTool. It copies the selected grid rows to the clipboard as
' tab-separated text. It deletes a tag by blanking its rows in m_PointTagEntry and removing it
' from gPageFile. It fills the equipment detail boxes from gEntryItem when the combo selection
' changes, and it saves through gDataTag. Shared flags control the order of events: m_blnCombo
' suppresses the combo handler while its list is rebuilt, m_blnToGrid decides whether combo and
' number changes are written back into the grid, and m_blnPROChangeFlag selects how the save
' folder is shown and which processing type gDataTag writes. Edits are flagged through
' mChangedTagPagesText and the txtPg3_Delete/txtPg3_Modify boxes, which saving and
' mTabPage3_Setting clear.
Option Explicit On

Partial Public Class frmTool
    Inherits System.Windows.Forms.Form


#Region " タグ登録タブイベント "
    '********************************************************************************
    '*  機能     : [タグコピー]ボタンクリック処理
    '*  返り値   : なし
    '*  機能説明 : [タグコピー]ボタンクリック処理
    '********************************************************************************
    Private Sub btnPg3_Copy_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                              Handles btnPg3_Copy.Click
        ' Cnt counts the copied rows. If it stays zero because no row is selected, the method
        ' leaves before the clipboard is touched.
        Dim Cnt As Integer          'INDEX
        Dim RowData As String       'クリップボードデータ作成

        ' With no current row, for example on an empty grid, nothing is copied.
        If Me.gridPg3_NewPointList.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Try
            Cnt = 0
            RowData = ""
            '選択行編集
            Dim gRow As System.Windows.Forms.DataGridViewRow
            ' Rows are walked in display order rather than through SelectedRows, so the copied
            ' lines follow the grid order whatever order the rows were selected in.
            For Each gRow In Me.gridPg3_NewPointList.Rows
                If gRow.Selected Then
                    '先頭行以外にはタブ・リターンを編集
                    If RowData <> "" Then
                        RowData += ControlChars.CrLf
                    End If
                    'GRID上のカレントレコードをコピー対象とする
                    RowData += gRow.Cells.Item("TagNo").Value.ToString
                    RowData += ControlChars.Tab + gRow.Cells.Item("TagID").Value.ToString
                    RowData += ControlChars.Tab + gRow.Cells.Item("TagName").Value.ToString
                    RowData += ControlChars.Tab + gRow.Cells.Item("Unit").Value.ToString
                    RowData += ControlChars.Tab + gRow.Cells.Item("TagType").Value.ToString
                    RowData += ControlChars.Tab + gRow.Cells.Item("ProcType").Value.ToString
                    RowData += ControlChars.Tab + gRow.Cells.Item("TargetEquipment").Value.ToString
                    RowData += ControlChars.Tab + gRow.Cells.Item("ConstValue").Value.ToString
                    RowData += ControlChars.Tab + gRow.Cells.Item("CalString").Value.ToString
                    Cnt += 1
                End If
            Next
            ' When no row is selected the clipboard keeps its earlier content and the paste button
            ' state is not changed.
            If Cnt = 0 Then
                Exit Sub
            End If
            'クリップボードクリア
            My.Computer.Clipboard.Clear()
            'クリップボードにコピー
            My.Computer.Clipboard.SetText(RowData)
            'ボタン制御
            mTagPage3_SetButtonStyle()
            'ステータスバーへ結果表示
            lbStatusLabel.Text = Cnt.ToString & "件のタグをコピーしました。"
        Catch ex As Exception
            ' Any failure while building the text or using the clipboard ends in this message, and
            ' the status bar is not updated.
            MessageBox.Show("コピー処理中にエラーが発生しました。" + ControlChars.CrLf + ex.Message, _
                            "コピー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    '********************************************************************************
    '*  機能     : [タグ削除]ボタンクリック処理
    '*  返り値   : なし
    '*  機能説明 : [タグ削除]ボタンクリック処理
    '********************************************************************************
    Private Sub btnPg3_Delete_Click(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                Handles btnPg3_Delete.Click
        Dim mTagNo As Integer                   'タグナンバー格納用
        ' mTagNo2 collects the TagNo of every selected row. It starts as the single sentinel -1,
        ' so when nothing is selected the blanking loop does nothing.
        Dim mTagNo2() As Integer
        Dim mTagIdx As Integer
        Dim mDataNo As Integer
        Dim mForColumnsArray As DataRow
        Dim GetTagRows As DataRow()
        Dim DeletedTagNo As Integer             '開始行を保存


        '削除時確認ダイアログ
        Dim nDialogResult As System.Windows.Forms.DialogResult
        ' Only Cancel stops the deletion. OK carries on, and the tags are also taken out of the
        ' page layout.
        nDialogResult = System.Windows.Forms.MessageBox.Show( _
            "タグを削除します。よろしいですか。" + ControlChars.CrLf _
            + "削除対象タグがページレイアウトに採用されている場合は、ページレイアウトから削除されます。", _
            "タグ削除", MessageBoxButtons.OKCancel, _
            MessageBoxIcon.Warning)
        If nDialogResult = DialogResult.Cancel Then
            Exit Sub
        End If

        Try
            mDataNo = 0                             '処理タグNo.初期化
            mTagIdx = 0                             '消去対象個数。初期化
            ' -1 means no selected row was found, and the cursor repositioning at the end is then
            ' skipped.
            DeletedTagNo = -1                    '開始タグNo.を初期化

            '選択行開始タグナンバー取得
            '【開始タグナンバー】
            Dim gRow As System.Windows.Forms.DataGridViewRow
            ' The first selected row in display order supplies the tag number the cursor returns
            ' to after the grid is rebuilt.
            For Each gRow In Me.gridPg3_NewPointList.Rows
                If gRow.Selected Then
                    DeletedTagNo = gRow.Cells.Item("TagNo").Value
                    Exit For
                End If
            Next

            '選択行タグナンバー取得
            '【選択行タグナンバー】
            ReDim mTagNo2(0)
            mTagNo2(0) = -1
            ' The array grows by one slot per selected row with ReDim Preserve. Selecting the rows
            ' of tags 5 and 7 gives mTagNo2 = {5, 7}, in the order SelectedRows yields them.
            For Each gRow In Me.gridPg3_NewPointList.SelectedRows
                ReDim Preserve mTagNo2(mTagIdx)
                mTagNo2(mTagIdx) = gRow.Cells.Item("TagNo").Value
                mTagIdx += 1
            Next

            '選択行タグ情報空欄設定
            '【選択行タグ情報空欄設定】
            For Each mTagNo In mTagNo2
                ' Skips the -1 sentinel that is left when no row was selected.
                If mTagNo <> -1 Then
                    'TAG_ENTRYの元レコード取得
                    GetTagRows = m_PointTagEntry.Select("TagNo = " & mTagNo.ToString)
                    For Each mForColumnsArray In GetTagRows
                        'TAG_ENTRY値 空欄(削除)設定
                        mForColumnsArray.Item("TagID") = ""
                        mForColumnsArray.Item("TagName") = ""
                        mForColumnsArray.Item("Unit") = ""
                        mForColumnsArray.Item("TagType") = clsDataManage_DataTag.enTagType.TagType_None
                        mForColumnsArray.Item("ProcType") = clsDataManage_DataTag.enProcType.ProcType_None
                        mForColumnsArray.Item("TargetEquipment") = ""
                        mForColumnsArray.Item("ConstValue") = 0
                        mForColumnsArray.Item("CalString") = ""
                    Next
                    GetTagRows = Nothing
                    'ページレイアウトからタグを削除
                    mDataNo = gPageFile.RemoveAt(mTagNo)
                    If mDataNo = -1 Then '削除エラー
                        MessageBox.Show(gPageFile.ErrMessage, _
                                        "タグ削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Next

            '画面再表示（TagNo <= m_intSelectModeTAG のタグを再バインド）
            mDataTag_InitDataTag(Me.gridPg3_NewPointList)
            '空欄設定のタグと並列するタグNo表示値をTagIDの値で再設定
            '【タグID空欄タグ再表示】
            For Each gRow In Me.gridPg3_NewPointList.Rows
                ' After the rebind, display values and cell styles are rebuilt for every row so
                ' that blanked tags show correctly.
                mDataTag_SetSaveDataToDispData(gRow)
                mDataTag_SetCellStyle(gRow)
            Next

            '最終行を非表示
            gridPg3_NewPointList.Rows(gridPg3_NewPointList.RowCount - 1).Visible = False
            '【グリッドカーソルを開始タグナンバーへ】
            If DeletedTagNo <> -1 Then
                ' Places the cursor on the TagID cell of the first deleted tag.
                mDataTag_SetGridCursor(DeletedTagNo, "TagID")
            End If

            ' Clearing moNowCurrentRow before calling the CurrentCellChanged handler directly
            ' makes the handler treat the current row as newly selected, which refreshes the
            ' detail fields. Nothing is passed as the EventArgs.
            moNowCurrentRow = Nothing
            gridPg3_NewPointList_CurrentCellChanged(gridPg3_NewPointList, Nothing)

            'テキストボックスへ追記
            mChangedTagPagesText(eFieldType.FieldType_Tag)
            '編集モード設定
            txtPg3_Delete.Text = csEditMode.EditMode_Delete

        Catch ex As Exception
            ' An exception partway through leaves the tags processed before it blanked and
            ' removed.
            MessageBox.Show("削除処理中にエラーが発生しました。" + ControlChars.CrLf + ex.Message, _
                            "削除", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '********************************************************************************
    '*  機能     : [収集ファイル名]コンボボックス選択変更処理
    '*  返り値   : なし
    '*  機能説明 : [収集ファイル名]コンボボックス選択変更処理
    '********************************************************************************
    Private Sub cmbPg3_TagetEquipment_SelectedIndexChanged(ByVal sender As System.Object, _
                                                           ByVal e As System.EventArgs) _
                                                       Handles cmbPg3_TagetEquipment.SelectedIndexChanged
        '収集ファイル毎のデータを各テキストへ出力
        '【コンボ初期化中は処理中断】
        Dim lblnCk As Boolean
        ' lblnCk is always True, so "Case lblnCk" below matches when m_blnPROChangeFlag is True.
        lblnCk = True
        ' m_blnCombo is False while mTabPage3_CreateComboList fills the list, so selection changes
        ' fired during filling are ignored.
        If m_blnCombo = False Then
            Exit Sub
        End If

        Dim mItemId As Integer
        mItemId = cmbPg3_TagetEquipment.SelectedIndex
        ' When the combo is disabled, all nine detail fields are cleared and the method returns
        ' before anything is written to the grid.
        If cmbPg3_TagetEquipment.Enabled = False Then '設備選択不可設定

            txtPg3_FileType.Text = ""
            txtPg3_Cycle.Text = ""
            ckPg3_TransferFile.Checked = False
            txtPg3_BaseFolder.Text = ""
            txtPg3_BaseFile.Text = ""
            txtPg3_SaveFolder.Text = ""
            txtPg3_UserName.Text = ""
            txtPg3_IPAddress.Text = ""
            txtPg3_Password.Text = ""

            Exit Sub
        End If
        Try
            ' With no selection (-1) the fields are cleared, but the grid write below still runs
            ' if m_blnToGrid is set.
            If mItemId = -1 Then '元にもどす（未設定)
                txtPg3_FileType.Text = ""
                txtPg3_Cycle.Text = ""
                ckPg3_TransferFile.Checked = False
                txtPg3_BaseFolder.Text = ""
                txtPg3_BaseFile.Text = ""
                txtPg3_SaveFolder.Text = ""
                txtPg3_UserName.Text = ""
                txtPg3_IPAddress.Text = ""
                txtPg3_Password.Text = ""
            Else
                '値取り出し
                Dim RowItem As Object
                ' SelectedItem is late-bound, and its id is 1-based, so gEntryItem is read at row
                ' id - 1; an id of 3 reads row 2. The columns read here are 2 file type, 3 cycle,
                ' 4 transfer flag, 5 IP, 6 user, 7 password, 8 base folder, 9 base file and 10
                ' save folder.
                RowItem = cmbPg3_TagetEquipment.SelectedItem

                txtPg3_FileType.Text = gEntryItem(RowItem.id - 1, 2)
                txtPg3_Cycle.Text = gEntryItem(RowItem.id - 1, 3)
                ' A blank column 4 unchecks the box, "1" checks it and any other number unchecks
                ' it. Non-numeric text makes CInt throw, and the Catch reports it.
                If Trim(gEntryItem(RowItem.id - 1, 4)) = "" Then  '収集ファイル設定（なし）
                    ckPg3_TransferFile.Checked = False
                ElseIf CInt(gEntryItem(RowItem.id - 1, 4)) = 1 Then '収集ファイル設定(ftp取得)
                    ckPg3_TransferFile.Checked = True
                Else
                    ckPg3_TransferFile.Checked = False '収集ファイル設定(なし)
                End If
                txtPg3_BaseFolder.Text = gEntryItem(RowItem.id - 1, 8)
                txtPg3_BaseFile.Text = gEntryItem(RowItem.id - 1, 9)


                ' When the flag is False, the raw folder path is shown. When it is True, the path
                ' is uppercased and matched: "d:\LogData\a" contains LOGDATA and shows 実測ファイル.
                ' LOGDATA is tested first, so a path containing both words also shows 実測ファイル. A
                ' path with neither shows blank.
                Select Case m_blnPROChangeFlag
                    Case False
                        txtPg3_SaveFolder.Text = gEntryItem(RowItem.id - 1, 10)    'ログデータ／計算データフォルダ設定
                    Case lblnCk
                        If m_blnPROChangeFlag = True Then
                            Dim procstr As String
                            procstr = gEntryItem(RowItem.id - 1, 10)
                            procstr = procstr.ToUpper
                            If procstr Like "*LOGDATA*" Then
                                txtPg3_SaveFolder.Text = "実測ファイル"    'ログデータ／計算データフォルダ設定
                            Else
                                If procstr Like "*CALCDATA*" Then
                                    txtPg3_SaveFolder.Text = "演算ファイル"    'ログデータ／計算データフォルダ設定
                                Else
                                    txtPg3_SaveFolder.Text = ""    'ログデータ／計算データフォルダ設定
                                End If
                            End If
                        End If
                End Select
                txtPg3_UserName.Text = gEntryItem(RowItem.id - 1, 6)
                txtPg3_IPAddress.Text = gEntryItem(RowItem.id - 1, 5)
                txtPg3_Password.Text = gEntryItem(RowItem.id - 1, 7)
            End If
            ' The combo text goes into the current row's display cell, is converted to save data
            ' and the tag page is marked as changed. If the grid has no current row, the resulting
            ' exception reaches the Catch.
            If m_blnToGrid = True Then
                'グリッドのカレントレコードへ値を出力
                gridPg3_NewPointList.CurrentRow.Cells(csGridFieldName_DispTargetEquipment).Value = cmbPg3_TagetEquipment.Text
                mDataTag_SetDispDataToSaveData(gridPg3_NewPointList.CurrentRow)
                'テキストボックスへ追記
                mTabPage3_SetFlag()
            End If
        Catch ex As Exception
            MessageBox.Show("タグ登録タブ設定中にエラーが発生しました。" + ControlChars.CrLf + ex.Message, _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '********************************************************************************
    '*  機能     : [タグNo.]数値変更処理
    '*  返り値   : なし
    '*  機能説明 : [タグNo.]数値変更処理
    '********************************************************************************
    Private Sub numPg3_PointNo_ValueChanged(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                        Handles numPg3_PointNo.ValueChanged
        ' Convert.ToInt32 rounds the Decimal value of the control to the nearest integer.
        Dim mTagNo As Integer = Convert.ToInt32(numPg3_PointNo.Value)           'タグナンバー格納用
        Try
            '【グリッドカーソルを開始タグナンバーへ】
            If m_blnToGrid Then
                ' The cursor moves only when m_blnToGrid is set. Otherwise a value change just
                ' updates the control.
                mDataTag_SetGridCursor(mTagNo, "TagID")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message + "【ValueChanged】", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

#Region " タグ登録タブ設定処理 "
    '********************************************************************************
    '***  機能     : タブ初期設定処理
    '***  返り値   : なし
    '***  機能説明 : [タグ登録]初期設定処理。
    '********************************************************************************
    Private Sub mTabPage3_Initialize()

        ' Initialisation of this tab currently consists only of building the equipment combo list.
        Try
            '画面設定
            mTabPage3_CreateComboList()

        Catch ex As Exception
            MessageBox.Show("タグ登録タブ設定中にエラーが発生しました。" + ControlChars.CrLf + ex.Message, _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '********************************************************************************
    '***  機能     : コンボボックス選択設定処理
    '***  返り値   : なし
    '***  機能説明 : [タグ登録]コンボボックス選択設定処理
    '********************************************************************************
    Private Sub mTabPage3_CreateComboList()

        Try
            ' The flag is lowered around list construction. If mCreateComboList_EquipmentName
            ' throws, m_blnCombo stays False and the combo handler keeps exiting early until a
            ' later build succeeds.
            m_blnCombo = False
            'コンボボックス作成処理
            Call mCreateComboList_EquipmentName(cmbPg3_TagetEquipment)
            m_blnCombo = True
        Catch ex As Exception
            MessageBox.Show("収集ファイル名リスト作成中にエラーが発生しました。" + ControlChars.CrLf + ex.Message, _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '********************************************************************************
    '*  機能     : タグ登録後処理設定処理
    '*  返り値   : なし
    '*  機能説明 : [タグ登録]タグ登録後処理設定処理
    '********************************************************************************
    Private Sub mTabPage3_Setting()

        ' Clears both edit mode markers so that the tab no longer shows pending delete or modify
        ' work.
        txtPg3_Delete.Text = ""     '編集モード「削除」
        txtPg3_Modify.Text = ""     '編集モード「変更」
    End Sub

#End Region

#Region " タグ登録後操作処理  "

    '********************************************************************************
    '*  機能     : 保存処理前 一覧処理
    '*  返り値   : 成否("0" - 成功,"1" - 失敗)
    '*  機能説明 : [タグ登録]保存処理。
    '********************************************************************************
    Private Function mTabPage3_Save() As Integer

        ' Returns 0 on success and 1 after showing the error. The stated return strings "0"/"1"
        ' are actually Integer values.
        Try
            '収集データ計算処理種類の設定
            If m_blnPROChangeFlag = True Then
                ' The processing type must be set before Write so that the file is written with
                ' the current mode.
                gDataTag.m_blnPROType = True
            Else
                gDataTag.m_blnPROType = False
            End If

            ' Reading straight after writing reloads the stored data, so the grid conversion below
            ' works from what was persisted.
            gDataTag.Write()
            gDataTag.Read()

            '変更されたデータを画面に表示するためのデータへ変換
            Dim gRow As System.Windows.Forms.DataGridViewRow
            For Each gRow In Me.gridPg3_NewPointList.Rows
                ' Every row is refreshed, so rows that were not edited are also restyled.
                mDataTag_SetSaveDataToDispData(gRow)
                mDataTag_SetCellStyle(gRow)
            Next

            'テキストボックスへ編集モード初期化
            txtPg3_Modify.Text = ""
            ' Clearing both markers records that no unsaved delete or modify edits remain.
            txtPg3_Delete.Text = ""

            Return 0

        Catch ex As Exception
            '失敗の場合は、エラーメッセージを表示し、終了する
            MessageBox.Show(ex.Message, "保存エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 1
        End Try

    End Function

#End Region

#Region " タグ系列編集後使用可能処理  "

    '********************************************************************************
    '*  機能     : 変更,削除後処理をCompleteに変更
    '*  返り値   : なし
    '*  機能説明 : 変更,削除後処理をCompleteに変更
    '********************************************************************************
    Private Sub mTabPage3_SetFlag()
        '登録タブまたは計算タブにフラグを設定する
        mChangedTagPagesText(eFieldType.FieldType_Tag)
    End Sub

    '********************************************************************************
    '*  機能     : 貼付けボタン有効化処理
    '*  返り値   : なし
    '*  機能説明 : [タグコピー]ボタンクリック処理
    '********************************************************************************
    Private Sub mTagPage3_SetButtonStyle()

        '貼付けボタン有効
        btnPg3_Paste.Enabled = True
    End Sub

    '********************************************************************************
    '*  機能     : 不正文字列チェック処理
    '*  返り値   : True - 不正文字あり, False - 不正文字なし
    '*  機能説明 : 不正文字列（カンマ，"）チェック処理
    '********************************************************************************
    Private Function mCheckedChar(ByRef lpString As String) As Boolean
        ' The result defaults to True, and the Catch below also returns True, so a failed check
        ' counts as invalid input.
        mCheckedChar = True
        Dim i As Integer
        Dim j As Integer

        Try
            '----入力テキスト長さをチェック----
            If lpString = "" Then Return False
            ' Compares each character of lpString with comma and double quote, the two characters
            ' of ",""". For "a,b", i = 2 matches j = 1 and the function returns True. lpString is
            ' passed ByRef but is not changed.
            For i = 1 To Len(lpString)
                For j = 1 To Len(",""")
                    '----入力テキスト内の１文字が一致なら----
                    If (Mid(lpString, i, 1) = Mid(",""", j, 1)) Then
                        Return True
                    End If
                Next
            Next
            Return False
        Catch ex As Exception
            Return True
        End Try

    End Function
#End Region
End Class
