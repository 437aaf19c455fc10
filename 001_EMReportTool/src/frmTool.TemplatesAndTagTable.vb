' Handles the regular-report tab's point grid, the checks on the Excel report templates, and the
' report-point tab's tag table. On the report tab, a set of radio buttons writes a shift value
' into column 11 of one point row and copies it into the page data. Template checks use one shared
' Excel automation instance in m_ExcelObject: subOpenExcelApplication must create it before
' fncTempSheetCheck can use it, and subCloseExcelApplication quits and releases it.
' subTempSheetEdit instead starts its own Excel instance and hands it to the user. On the tag tab,
' mDataTag_InitDataTag binds the shared tag table through a filtered view and fills each row's
' display cells from its stored codes with mDataTag_SetSaveDataToDispData;
' mDataTag_SetDispDataToSaveData writes display cells back as codes.
Partial Public Class frmTool
    Inherits System.Windows.Forms.Form

    ''表示用フィールド名
    Private Const csGridFieldName_DispTagType As String = "clmDispTagType"              'タイプ
    ''' <summary>
    ''' Each display column except clmDispCalSetting pairs with a hidden stored column (TagType,
    ''' ProcType, ConstValue, TargetEquipment); the two mDataTag_Set… methods convert between them
    ''' row by row.
    ''' </summary>
    Private Const csGridFieldName_DispProcType As String = "clmDispProcType"            '種別
    Private Const csGridFieldName_DispConstValue As String = "clmDispConstValue"        '定数値
    Private Const csGridFieldName_DispTargetEquipment As String = "clmDispTargetEquipment"   '対象設備
    ''' <summary>
    ''' This column does not have to come from the table: mDataTag_InitDataTag adds it as a button
    ''' column when the grid lacks it.
    ''' </summary>
    Private Const csGridFieldName_DispCalSetting As String = "clmDispCalSetting"        '演算式

#Region "タブ機能 定期レポート"


    ''' <summary>
    ''' One handler serves all 19 buttons. Button n stores 9 - n, so 00 gives 9, 09 gives 0 and 18
    ''' gives -9. When m_intRow is -1 the target is the first selected grid row; otherwise it is row
    ''' m_intRow.
    ''' </summary>
    Private Sub rdPg2_SumMove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdPg2_SumMove00.CheckedChanged, rdPg2_SumMove01.CheckedChanged, rdPg2_SumMove02.CheckedChanged, rdPg2_SumMove03.CheckedChanged, rdPg2_SumMove04.CheckedChanged, rdPg2_SumMove05.CheckedChanged, rdPg2_SumMove06.CheckedChanged, rdPg2_SumMove07.CheckedChanged, rdPg2_SumMove08.CheckedChanged, rdPg2_SumMove09.CheckedChanged, rdPg2_SumMove10.CheckedChanged, rdPg2_SumMove11.CheckedChanged, rdPg2_SumMove12.CheckedChanged, rdPg2_SumMove13.CheckedChanged, rdPg2_SumMove14.CheckedChanged, rdPg2_SumMove15.CheckedChanged, rdPg2_SumMove16.CheckedChanged, rdPg2_SumMove17.CheckedChanged, rdPg2_SumMove18.CheckedChanged

        ' intIndex starts at 0, so if no grid row is selected, row 0 receives the value.
        Dim i As Integer
        Dim intIndex As Integer
        ''プロットグリッドに１行も存在しない場合
        If (m_intRow = -1) Then
            ' The scan stops at the first selected row, so with several rows selected only the
            ' topmost by index changes.
            For i = 0 To gridPg2_SelectPoint.RowCount - 1
                If gridPg2_SelectPoint.Rows(i).Selected = True Then
                    intIndex = i
                    Exit For
                End If
            Next

            ' Example: with rdPg2_SumMove03 checked, 9 - 3 = 6 goes into column 11. When no button
            ' is checked, as in the nested call raised by the clearing below, none of these lines
            ' writes.
            If rdPg2_SumMove00.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 9
            If rdPg2_SumMove01.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 8
            If rdPg2_SumMove02.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 7
            If rdPg2_SumMove03.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 6
            If rdPg2_SumMove04.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 5
            If rdPg2_SumMove05.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 4
            If rdPg2_SumMove06.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 3
            If rdPg2_SumMove07.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 2
            If rdPg2_SumMove08.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 1
            If rdPg2_SumMove09.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = 0
            If rdPg2_SumMove10.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = -1
            If rdPg2_SumMove11.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = -2
            If rdPg2_SumMove12.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = -3
            If rdPg2_SumMove13.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = -4
            If rdPg2_SumMove14.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = -5
            If rdPg2_SumMove15.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = -6
            If rdPg2_SumMove16.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = -7
            If rdPg2_SumMove17.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = -8
            If rdPg2_SumMove18.Checked = True Then gridPg2_SelectPoint.Item(11, intIndex).Value = -9



            ''ダイアログからの場合
        ElseIf (m_intRow <> -1) Then


            ' This is the same mapping, but the target row is m_intRow, which was set before this
            ' handler runs.
            If rdPg2_SumMove00.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 9
            If rdPg2_SumMove01.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 8
            If rdPg2_SumMove02.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 7
            If rdPg2_SumMove03.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 6
            If rdPg2_SumMove04.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 5
            If rdPg2_SumMove05.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 4
            If rdPg2_SumMove06.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 3
            If rdPg2_SumMove07.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 2
            If rdPg2_SumMove08.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 1
            If rdPg2_SumMove09.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = 0
            If rdPg2_SumMove10.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = -1
            If rdPg2_SumMove11.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = -2
            If rdPg2_SumMove12.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = -3
            If rdPg2_SumMove13.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = -4
            If rdPg2_SumMove14.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = -5
            If rdPg2_SumMove15.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = -6
            If rdPg2_SumMove16.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = -7
            If rdPg2_SumMove17.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = -8
            If rdPg2_SumMove18.Checked = True Then gridPg2_SelectPoint.Item(11, m_intRow).Value = -9
        End If
        ' The page data follows the grid, as the grid's own edits do.
        gPageFile.Page(CInt(numPg2_Page.Value - 1)).PointData(IIf(m_intRow = -1, intIndex, m_intRow)).SumMove = gridPg2_SelectPoint.Item(11, IIf(m_intRow = -1, intIndex, m_intRow)).Value
        Call mChangedTagPagesText(1)

        '全てのラジオボタンをFalseにする///////////////////////////////////////////////////////////////////////////////
        rdPg2_SumMove00.Checked = False
        ' Clearing every button, including the one just checked, raises this handler again for
        ' that button. By then no button is checked, so that nested call leaves the cell as it is,
        ' writes the cell's value to the page data again, marks the tab and clears again. The
        ' clearing also lets the same shift be picked again for the next row.
        rdPg2_SumMove01.Checked = False
        rdPg2_SumMove02.Checked = False
        rdPg2_SumMove03.Checked = False
        rdPg2_SumMove04.Checked = False
        rdPg2_SumMove05.Checked = False
        rdPg2_SumMove06.Checked = False
        rdPg2_SumMove07.Checked = False
        rdPg2_SumMove08.Checked = False
        rdPg2_SumMove09.Checked = False
        rdPg2_SumMove10.Checked = False
        rdPg2_SumMove11.Checked = False
        rdPg2_SumMove12.Checked = False
        rdPg2_SumMove13.Checked = False
        rdPg2_SumMove14.Checked = False
        rdPg2_SumMove15.Checked = False
        rdPg2_SumMove16.Checked = False
        rdPg2_SumMove17.Checked = False
        rdPg2_SumMove18.Checked = False

    End Sub
    '******************************************************************************
    'プログラムコード
    '   名前    rdPg2_SumMove_CheckedChanged
    '
    '   機能    プロットグリッドのデータをラジオボタンの値に書き換え
    '
    '   対象    gridPg2_SelectPoint
    '
    '******************************************************************************

    Private Sub gridPg2_SelectPoint_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles gridPg2_SelectPoint.DataError
        ' Handling this event stops DataGridView from showing its default error dialog when a cell
        ' value cannot be formatted, parsed or committed.
        e.Cancel = False
    End Sub


    ''' <summary>
    ''' The template path is checked first. An empty box reaches the second branch only because
    ''' File.Exists returns False for an empty path; any other path that does not exist reaches the
    ''' third branch.
    ''' </summary>
    Private Sub btnPg2_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg2_Edit.Click
        Dim strSheetKind As String = ""                ' 編集するシートの種別格納用
        If System.IO.File.Exists(txtPg2_TemplatFileName.Text) Then
            ' These tests are independent, so if more than one type were checked the last one
            ' tested (year) would win.
            If (opPg2_ReportTypeD.Checked = True) Then
                strSheetKind = m_strDayReport
            End If
            If (opPg2_ReportTypeM.Checked = True) Then
                strSheetKind = m_strMonthReport
            End If
            If (opPg2_ReportTypeY.Checked = True) Then
                strSheetKind = m_strYearReport
            End If
            ' Excel is opened for the user on the sheet named after the chosen report type.
            subTempSheetEdit(txtPg2_TemplatFileName.Text, strSheetKind)
        ElseIf txtPg2_TemplatFileName.Text = "" Then
            MessageBox.Show("優先テンプレートにファイル名が入力されていません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf Not System.IO.File.Exists(txtPg2_TemplatFileName.Text) Then
            MessageBox.Show("指定した優先テンプレートのファイルが見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' This runs before every cell edit in the point grid, so mInsertIndex always holds the row of
    ''' the most recent edit.
    ''' </summary>
    Private Sub gridPg2_SelectPoint_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gridPg2_SelectPoint.CellBeginEdit
        '削除行のインデックス取得
        mInsertIndex = e.RowIndex
        ' Mono commits a combo cell's edit through the converter of the value the cell holds, so a
        ' code held as a number could never take the chosen text: the code is held as text.
        If TypeOf gridPg2_SelectPoint(e.ColumnIndex, e.RowIndex) Is DataGridViewComboBoxCell Then gridPg2_SelectPoint(e.ColumnIndex, e.RowIndex).Value = CStr(gridPg2_SelectPoint(e.ColumnIndex, e.RowIndex).Value)
    End Sub
    ''' <summary>
    ''' Releasing the mouse over the grid clears m_blnDragFlag, which ends any drag in progress.
    ''' </summary>
    Private Sub gridPg2_SelectPoint_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridPg2_SelectPoint.MouseUp
        m_blnDragFlag = False
    End Sub

    '******************************************************************************
    '   名前    fncTempSheetCheck、subTempSheetEdit、subOpenExcelApplication、subCloseExcelApplication
    '
    '   機能    エクセルテンプレートシート存在チェック、シート表示・非表示切替、エクセルアプリオープン・クローズ
    '
    '   対象    btnPg2_Edit_Click
    '           txtPg2_GridMove_GridClick
    '           btnPg2_Slip_Click
    '           tabMain_Enter
    '          
    '   戻り値  True：存在する　False：存在しない
    '
    '******************************************************************************

    Private Function fncTempSheetCheck(ByVal strFilePath As String, ByVal strSheetKind As String) As Boolean
        ' m_ExcelObject must already exist, so callers run subOpenExcelApplication first. The
        ' workbook is opened before Try: if Open fails, nothing needs closing. If Open succeeds,
        ' Finally closes the workbook on both Return paths.
        Dim wkbObject As Object
        Dim wkbs As Object
        Dim wkb As Object
        Dim wks As Object

        wkbObject = m_ExcelObject.Workbooks
        wkbs = wkbObject.Open(strFilePath)
        wkb = wkbs.Worksheets

        Try
            For Each wks In wkb
                ' The search stops at the first sheet whose name matches, so only the presence of
                ' the name matters.
                If wks.Name = strSheetKind Then
                    Return True
                End If
            Next

            Return False

        Finally
            ' Alerts are turned off so that closing the workbook raises no Excel prompt. They stay
            ' off on the shared instance until subCloseExcelApplication sets them back to True
            ' before quitting.
            m_ExcelObject.DisplayAlerts = (False)

            wks = Nothing
            wkb = Nothing
            wkbs.Close()
            wkbs = Nothing
            wkbObject = Nothing
        End Try
    End Function
    ''' <summary>
    ''' This method starts a new Excel instance separate from m_ExcelObject and keeps no reference
    ''' to it. The workbook and Excel stay open for the user to edit and save, and Excel is made
    ''' visible at the end.
    ''' </summary>
    Private Sub subTempSheetEdit(ByVal strFilePath As String, ByVal strSheetKind As String)
        Dim ExcelObject As Object
        Dim wkbObject As Object
        Dim wkbs As Object
        Dim wkb As Object
        Dim wks As Object

        ExcelObject = CreateObject("Excel.Application")

        ' Workbookオブジェクトを返します。
        wkbObject = ExcelObject.Workbooks
        wkbs = wkbObject.Open(strFilePath)
        wkb = wkbs.Worksheets

        Try
            ' If no sheet name matches strSheetKind, no sheet is selected and the workbook shows
            ' whichever sheet it opened on.
            For Each wks In wkb
                If wks.Name = strSheetKind Then
                    wks.Select()
                    Exit For
                End If
            Next
        Finally
            ' Because this is in Finally, Excel is made visible even if the sheet loop throws, so
            ' the user still sees the opened workbook.
            ExcelObject.Visible = True
        End Try

    End Sub
    ''' <summary>
    ''' This creates the shared instance only when none exists, so repeated calls reuse one Excel
    ''' process.
    ''' </summary>
    Private Sub subOpenExcelApplication()

        Dim ExcelObject As Object

        If m_ExcelObject Is Nothing Then
            ExcelObject = CreateObject("Excel.Application")
            m_ExcelObject = ExcelObject
        Else

        End If

    End Sub
    ''' <summary>
    ''' This method does nothing when no instance is held, so calling it twice in a row is harmless.
    ''' </summary>
    Private Sub subCloseExcelApplication()

        If m_ExcelObject Is Nothing Then
        Else
            ' Alerts are switched back on, after fncTempSheetCheck turned them off, before the
            ' instance quits.
            m_ExcelObject.DisplayAlerts = True

            m_ExcelObject.Quit()
            m_ExcelObject = Nothing
            ' Collecting right away lets the runtime finalize the COM wrappers that released
            ' variables still hold, so the Excel process can end.
            System.GC.Collect()
        End If

    End Sub

    '******************************************************************************
    '   名前    fncSystemCheck
    '
    '   機能    tabMain_Enter内でのエラー時に呼ばれる
    '
    '   対象    tabMain_Enter　
    '          
    '   戻り値  1:エラー   0:エラーなし
    '
    '******************************************************************************
    Private Function fncSystemCheck() As Object
        ' The day, month and year templates are checked in that order, and the first refusal or
        ' missing file returns 1. The method returns 0 when all three pass or the user agrees to
        ' continue past a missing sheet. The value is boxed in an Object return.
        Dim out_errint As Integer = 0

        ' Every return path below calls subCloseExcelApplication first, so the shared instance
        ' does not outlive this check.
        subOpenExcelApplication()

        If System.IO.File.Exists(txtPg1_TempDay.Text) Then

            ' When the sheet is missing, Excel is closed before the question is shown. After a Yes
            ' it is reopened so that the month check has an instance to use.
            If fncTempSheetCheck(txtPg1_TempDay.Text, m_strDayReport) = False Then
                subCloseExcelApplication()
                If MessageBox.Show("日報のテンプレートにシート名「日報」がありません。" & vbCrLf & "正常に動作しない可能性があります。" & vbCrLf & "登録を続けますか？", "日報テンプレート", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    out_errint = 1
                    Return out_errint
                End If
                subOpenExcelApplication()
            End If
        Else
            subCloseExcelApplication()

            MessageBox.Show("指定した日報のファイルが見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            out_errint = 1
            Return out_errint
        End If

        ' The month template follows the same pattern as the day template: a missing file always
        ' fails, while a missing sheet fails only if the user answers No.
        If System.IO.File.Exists(txtPg1_TempMonth.Text) Then

            If fncTempSheetCheck(txtPg1_TempMonth.Text, m_strMonthReport) = False Then
                subCloseExcelApplication()
                ' ユーザーに確認       
                If MessageBox.Show("月報のテンプレートにシート名「月報」がありません。" & vbCrLf & "正常に動作しない可能性があります。" & vbCrLf & "登録を続けますか？", "月報テンプレート", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    out_errint = 1
                    Return out_errint
                End If
                subOpenExcelApplication()
            End If
        Else
            subCloseExcelApplication()
            MessageBox.Show("指定した月報のファイルが見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            out_errint = 1
            Return out_errint
        End If

        If System.IO.File.Exists(txtPg1_TempYear.Text) Then

            ' After a Yes here Excel is not reopened, because no check remains. The closing call
            ' at the end then finds m_ExcelObject is Nothing and does nothing.
            If fncTempSheetCheck(txtPg1_TempYear.Text, m_strYearReport) = False Then
                subCloseExcelApplication()
                If MessageBox.Show("年報のテンプレートにシート名「年報」がありません。" & vbCrLf & "正常に動作しない可能性があります。" & vbCrLf & "登録を続けますか？", "年報テンプレート", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    out_errint = 1
                    Return out_errint
                End If
            End If
        Else
            subCloseExcelApplication()

            MessageBox.Show("指定した年報のファイルが見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            out_errint = 1
            Return out_errint
        End If

        ' This path is reached only when all three files exist and every missing sheet was
        ' accepted.
        subCloseExcelApplication()

        Return out_errint
    End Function
    ''' <summary>
    ''' When the point grid loses focus, m_blnLine is cleared.
    ''' </summary>
    Private Sub gridPg2_SelectPoint_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridPg2_SelectPoint.LostFocus
        m_blnLine = False
    End Sub

#End Region

#Region "タブ機能 帳票ポイント設定"

    '======================================================================
    ' インクリメンタル検索を行う関数
    '   入力　：　Collection
    '       Integer     TAG No
    '   出力　：　なし
    '   戻り値：　DataGridViewRowオブジェクト（見つかった場合：検索対象オブジェクト）
    '             Nothing（見つからなかった場合）
    '======================================================================
    Private Function mGetPointNoToRow(ByVal inTagNo As Integer) As DataGridViewRow

        ' This is a linear scan in the grid's current row order that returns the first row whose
        ' TagNo equals inTagNo, or Nothing. Rows hidden by the view's TagNo filter are not in the
        ' grid, so they are never found.
        Dim outData As DataGridViewRow = Nothing
        'グリッドの行を検索　データ量：少
        For Each row As DataGridViewRow In gridPg3_NewPointList.Rows
            ' Cell values are Objects, so this comparison is late-bound; a TagNo stored as 12
            ' matches an inTagNo of 12.
            If row.Cells("TagNo").Value = inTagNo Then
                outData = row
                Exit For
            End If
        Next
        Return outData

    End Function

    '======================================================================
    ' インクリメンタル検索を行う関数
    '   入力　：　Collection
    '       Integer     TAG No
    '   出力　：　なし
    '   戻り値：　行インデックス（見つかった場合）
    '             -1（見つからなかった場合）
    '======================================================================
    Private Function mGetPointNoToRowIndex(ByVal inTagNo As Integer) As Integer

        ' The result is the row's position in the grid as displayed. After the user sorts a
        ' column, the same tag can return a different index.
        Dim outData As Integer = -1
        'グリッドの行を検索　データ量：少
        For Each row As DataGridViewRow In gridPg3_NewPointList.Rows
            If row.Cells("TagNo").Value = inTagNo Then
                outData = row.Index
                Exit For
            End If
        Next
        Return outData

    End Function

#End Region

#Region "PrivateSub　ユーザー処理"

#Region "⑨テーブル初期値設定"
    'データグリッドの初期処理
    'データグリッドビュー用データテーブルに値を設定し
    'グリッドのビュー設定を行う

    Private Sub mDataTag_InitDataTag(ByVal inGrid As DataGridView)
        ' Steps run in order: make sure the formula column exists, hide and disable the grid, bind
        ' the filtered view, fill each row's display cells, then set headers, widths and order,
        ' hide the stored columns, move the cursor, and show the grid. inGrid and
        ' gridPg3_NewPointList must be the same grid, because columns are looked up on inGrid but
        ' added, bound and filled on gridPg3_NewPointList.
        Dim gridDataCol As DataGridViewColumn

        '隠しフィールド（タグタイプ・対象収集ファイル名）を生成する
        '【演算式のソース】

        gridDataCol = inGrid.Columns(csGridFieldName_DispCalSetting)
        ' Looking up a missing column by name returns Nothing instead of throwing, which is what
        ' lets this test decide whether to add the column.
        If gridDataCol Is Nothing Then
            '該当のフィールドが存在しない場合は追加する
            gridDataCol = New DataGridViewDisableButtonColumn
            gridDataCol.Name = csGridFieldName_DispCalSetting
            gridPg3_NewPointList.Columns.Add(gridDataCol)

        End If

        gridPg3_NewPointList.Visible = False

        '取込み用テーブルにデータがあればデータグリッドビューにセット
        gridPg3_NewPointList.Enabled = False
        ' m_PointTagEntry refers to the same table as the grid's data, not to a separate copy.
        m_PointTagEntry = gDataTag.poDataTable

        ' Example: if m_intSelectModeTAG is 500, the filter becomes "[TagNo] <= 500". Rows above
        ' that number are left out of the grid but remain in the table.
        Dim w_TagNoFilter As String = "[TagNo] <= "
        w_TagNoFilter &= m_intSelectModeTAG.ToString
        ' The grid is bound through a DataView, so edits in the grid change gDataTag.poDataTable
        ' itself.
        ' Columns are generated on every binding: Mono drops the generated columns when the source
        ' changes while AutoGenerateColumns is False, and the settings below are applied again.
        inGrid.AutoGenerateColumns = True
        ' With CurrentRows the view shows added and changed rows but no deleted ones, and the
        ' empty sort string keeps the table's own order.
        gridPg3_NewPointList.DataSource = New DataView(gDataTag.poDataTable, w_TagNoFilter, "", DataViewRowState.CurrentRows)


        ' The display cells must be filled after binding, because the bound rows hold the stored
        ' codes that mDataTag_SetSaveDataToDispData converts.
        For Each row As DataGridViewRow In gridPg3_NewPointList.Rows

            '元データをリストへ設定
            mDataTag_SetSaveDataToDispData(row)

            '背景色、文字色の再設定
            mDataTag_SetCellStyle(row)
        Next

        '有効列へ変換
        gridPg3_NewPointList.Enabled = True

        '項目のヘッダー、幅を設定
        inGrid.AutoGenerateColumns = False
        ' Format "0000" pads tag numbers, so 7 shows as 0007. DisplayIndex values 0 to 8 set the
        ' visible column order regardless of the order the columns were generated in.
        With inGrid.Columns("TagNo")
            .HeaderText = "No."
            .Width = 53
            .ReadOnly = True
            .DefaultCellStyle.Format = "0000"
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DefaultCellStyle.BackColor = Color.FromArgb(160, 160, 192)
            .DisplayIndex = 0
            .SortMode = DataGridViewColumnSortMode.Automatic
        End With
        With inGrid.Columns("TagID")
            .HeaderText = "タグID"
            .Width = 203
            .DisplayIndex = 1
            .SortMode = DataGridViewColumnSortMode.Automatic
        End With
        With inGrid.Columns("TagName")
            .HeaderText = "タグ名称"
            .Width = 203
            .DisplayIndex = 2
            .SortMode = DataGridViewColumnSortMode.Automatic
        End With

        With inGrid.Columns("Unit")
            .HeaderText = "単位"
            .Width = 60
            .DisplayIndex = 3
            .SortMode = DataGridViewColumnSortMode.Automatic
        End With

        ' The display columns are filled by code rather than taken from the view, and they are set
        ' as not sortable.
        With inGrid.Columns(csGridFieldName_DispTagType)
            .HeaderText = "タイプ"
            .Width = 102
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DisplayIndex = 4
            .SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        With inGrid.Columns(csGridFieldName_DispProcType)
            .HeaderText = "種別"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DisplayIndex = 5
            .SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        With inGrid.Columns(csGridFieldName_DispTargetEquipment)
            .HeaderText = "収集ファイル名"
            .Width = 120

            .DisplayIndex = 6
            .SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        With inGrid.Columns(csGridFieldName_DispConstValue)
            .HeaderText = "定数値"
            .Width = 100
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .DisplayIndex = 7
            .SortMode = DataGridViewColumnSortMode.NotSortable

        End With
        ' The formula column is shaded grey to set it apart from the editable text and combo
        ' columns.
        With inGrid.Columns(csGridFieldName_DispCalSetting)
            .HeaderText = "演算式"
            .Width = 100

            .DisplayIndex = 8
            .DefaultCellStyle.BackColor = Color.LightGray
            .SortMode = DataGridViewColumnSortMode.NotSortable

        End With


        '非表示の列を設定
        With inGrid
            ' The stored code columns stay in the grid only to receive converted values; users see
            ' and edit just the display columns.
            .Columns("TagType").Visible = False
            .Columns("ProcType").Visible = False
            .Columns("TargetEquipment").Visible = False
            .Columns("ConstValue").Visible = False
            .Columns("CalString").Visible = False
            ' The tag name follows the chosen display (タグ名称), as the columns are generated anew.
            .Columns("TagName").Visible = rdoTagShow.Checked
        End With

        '演算式列は読み込み専用時は非表示にする
        '演算式非表示時は読み込み専用とする
        If m_blnOperationFlag = False Then
            ' When m_blnOperationFlag is False, the formula column is not shown at all.
            inGrid.Columns(csGridFieldName_DispCalSetting).Visible = False
        End If

        'テーブル格納後、TagNo1行目に遷移
        mDataTag_SetGridCursor(1, "TagID")

        '最終列を非表示する
        inGrid.Rows(inGrid.RowCount - 1).Visible = False
        ' The grid is shown again only once binding, filling and formatting are done. The row
        ' hidden just above is the last grid row, so the grid needs at least one row; with none,
        ' RowCount - 1 is -1.
        gridPg3_NewPointList.Visible = True


    End Sub


    '======================================================================
    ' 内部セル設定とオブジェクト設定をあわせる
    '   入力　：　Integer
    '       行番号データ（オブジェクトは自動選択）
    '               （引数が無い場合はTAGIDを選択する）
    '   　　　：  String 
    '       フィールド名（内部のデータフィールド名を指定）
    '               （引数が無い場合はTAGIDを選択する）
    '   出力　：　なし
    '   戻り値：　なし
    '======================================================================

    Private Sub mDataTag_SetGridCursor(ByVal inTagNo As Integer, Optional ByVal inFieldName As String = "TagID")

        ' A hidden cell cannot be made the current cell, so stored column names are redirected to
        ' their display columns. Example: "TagType" moves the cursor to clmDispTagType. Names
        ' outside the list, such as TagID, are used unchanged.
        Dim fldName As String = inFieldName
        Dim row As DataGridViewRow
        row = mGetPointNoToRow(inTagNo)

        ' When the tag number is not in the grid, the current cell does not change.
        If row IsNot Nothing Then
            'セットするセル名を内部フィールドから表示用フィールドへ切り替える
            Select Case fldName
                Case "TagType"
                    fldName = csGridFieldName_DispTagType
                Case "ProcType"
                    fldName = csGridFieldName_DispProcType
                Case "TargetEquipment"
                    fldName = csGridFieldName_DispTargetEquipment
                Case "CalString"
                    fldName = csGridFieldName_DispCalSetting
            End Select
            gridPg3_NewPointList.CurrentCell = row.Cells(fldName)
        End If

    End Sub


    '======================================================================
    ' 表示用データのセーブテーブルへの格納を行う
    '   修正態様パターン　その１　特定列の随時更新
    '   入力　：　なし
    '   出力　：　なし
    '   戻り値：　なし
    '======================================================================
    Private Sub mDataTag_SetDispDataToSaveData(ByVal inRow As DataGridViewRow)

        '表示データ（引数のオブジェクト）を内部セーブテーブル（gDataTag）へ格納する
        '（内部保存用のテーブル、フィールドへ表示データを格納する　例：combo→index）

        With inRow
            'タイプ
            .Cells("TagType").Value = mGetComboValueToSaveData_TagType(.Cells(csGridFieldName_DispTagType).Value)

            '種別
            .Cells("ProcType").Value = mGetComboValueToSaveData_ProcType(.Cells(csGridFieldName_DispProcType).Value)

            '定数値
            .Cells("ConstValue").Value = Val(.Cells(csGridFieldName_DispConstValue).Value)

            '対象機器					
            .Cells("TargetEquipment").Value = .Cells(csGridFieldName_DispTargetEquipment).Value

        End With

    End Sub


    '======================================================================
    ' セーブテーブルの表示オブジェクトへの格納を行う
    '   入力　：　DataGridViewRowオブジェクト
    '   出力　：　なし
    '   戻り値：　なし
    '======================================================================
    Private Sub mDataTag_SetSaveDataToDispData(ByVal inRow As DataGridViewRow)

        '内部セーブテーブル（gDataTag）に格納されている値を
        '表示オブジェクト（引数のオブジェクト）へ格納する

        Dim outCell_TagType As DataGridViewComboBoxCell
        ' This method only writes display cells. The stored code cells in the row are read but
        ' never changed.
        Dim outCell_ProcType As DataGridViewComboBoxCell
        Dim outCell_ConstValue As DataGridViewTextBoxCell
        Dim outCell_TagetEqData As DataGridViewTextBoxCell
        Dim i_tagType As Integer
        Dim i_procType As Integer

        '対象セーブテーブル（gDataTag）の列を数字、インデックスとして保持
        '表示用コンボボックス（outCbo）にインデックスを格納する
        ', 値を設定しないフィールドは空白を初期値とする
        '保存テーブルの編集は行わない
        '初期値として取り込んだテーブルをセットするため、保存先にデータが無く、初期値を入れる必要の有るものは対象外とする

        'タグタイプ
        '一旦タグタイプの値から変換してみる。
        i_tagType = CInt(inRow.Cells("TagType").Value)   '"Tagtype" = 0 から 7
        ' CInt fails on a DBNull value, so every bound row needs both TagType and ProcType filled
        ' in.
        i_procType = CInt(inRow.Cells("ProcType").Value) '"ProcType" = 0 から 6

        'ComboBoxセルを指定
        outCell_TagType = inRow.Cells(csGridFieldName_DispTagType)
        'デフォルト値が入っていなかった場合（新規登録の場合）は
        'タイプを空白にする
        If i_tagType = -99 Then
            ' The stored value -99 blanks the type combo instead of looking up a label.
            outCell_TagType.Value = ""
        Else
            '入っていた場合は値を設定
            outCell_TagType.Value = mGetSaveDataToComboValue_TagType(i_tagType)

        End If

        'タグタイプが0か-1以外の場合プロセス種別を空白にする
        outCell_ProcType = inRow.Cells(csGridFieldName_DispProcType)
        ' The kind is shown only for types 0 and -1. Example: type 2 with a stored kind of 4 shows
        ' a blank kind, while the stored 4 is kept. A kind of -1 also shows blank.
        If i_tagType = 0 Or i_tagType = -1 Then
            'プロセス種別が設定されていない場合は空白にする
            If i_procType = -1 Then
                outCell_ProcType.Value = ""
            Else
                outCell_ProcType.Value = mGetSaveDataToComboValue_ProcType(i_procType)
            End If
        Else
            outCell_ProcType.Value = ""
        End If

        '定数値
        outCell_ConstValue = inRow.Cells(csGridFieldName_DispConstValue)
        ' Example: type 3 with a stored ConstValue of 12.5 shows 12.5; every other type shows a
        ' blank constant.
        If (i_tagType = 3) Then
            'タイプが定数の場合のみ定数を表示する
            outCell_ConstValue.Value = inRow.Cells("ConstValue").Value
        Else
            'それ以外の場合はブランク
            outCell_ConstValue.Value = ""
        End If

        '対象収集ファイル名
        outCell_TagetEqData = inRow.Cells(csGridFieldName_DispTargetEquipment)

        'タイプが定数の場合は空欄とする
        '機器タイプ（収集ファイル名）は複数行反映するパターン
        '保存項目と表示項目が分離している
        '同期させる必要がある
        Select Case i_tagType
            ' For these types the stored file name is shown only if mExistsTargetEquipment accepts
            ' it; otherwise the cell is blank, and the stored value is left as it was.
            Case 0, 1, 2, 5, CInt(-1)
                '表示データが取り込んだデータテーブルに存在する場合は設定する
                Dim wData As String
                Dim exists As Boolean
                ' ToString on DBNull gives an empty string, so a row without a stored file name
                ' passes an empty name to the check.
                wData = inRow.Cells("TargetEquipment").Value.ToString
                exists = mExistsTargetEquipment(wData)
                If exists Then
                    outCell_TagetEqData.Value = wData
                Else
                    outCell_TagetEqData.Value = ""
                End If
            ' Types 3 and 4 show a blank file name, just as the Else case does for any other type,
            ' including -99.
            Case 3, 4
                outCell_TagetEqData.Value = ""
            Case Else
                outCell_TagetEqData.Value = ""
        End Select
    End Sub
#End Region

#End Region


#Region "frmTool内　グリッド設定"

#End Region


End Class
