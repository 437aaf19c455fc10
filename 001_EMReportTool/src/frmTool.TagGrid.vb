' Keeps the data-tag grid on the third tab page consistent while the user edits it, and sets up
' the mode-dependent choices for the report tool. The tag-type and processing-type columns show
' display text, and parallel item/value arrays convert that text to stored integers and back.
' After an edit, the edited row goes display → save → display and is restyled, so each cell's
' read-only state and colours follow the row's tag type. Edits and calculation dialogs call
' mTabPage3_SetFlag when something changed. subSelectVersion sets the operation and PRO flags that
' ComboBoxChange later reads to build the tag-type list, so the order of those calls matters.
Option Explicit On

Partial Public Class frmTool
    Inherits System.Windows.Forms.Form

#Region "  定数定義  "

    ''' <summary>
    ''' Holds string constants for edit modes; the delete mode is matched against its Japanese
    ''' display text.
    ''' </summary>
    Private Class csEditMode
        Public Const EditMode_Delete As String = "削除"     '編集モード「削除」
    End Class

#End Region

#Region "  列挙型定義  "

    ''' <summary>
    ''' The two cell states that mDataTag_SetCellStyle applies: InputOK makes a cell editable with
    ''' normal colours, and InputNG makes it read-only and greyed.
    ''' </summary>
    Private Enum enCellStatus
        CellStatus_InputOK = 1
        CellStatus_InputNG = 2
    End Enum

    Private Enum eFieldType
        FieldType_Tag = 2           'データタグ設定タブ
    End Enum

#End Region

#Region "  メンバー変数定義  "

#End Region

#Region "  enum項目  "

    Enum enumDataState
        None = 0
        Add = 1
        Update = 2
        Delete = 3
    End Enum

    Enum enumFunctionResult
        OK = 0
        NG = 1
        SystemError = 99
    End Enum

    Enum enumReportType
        Daily = 0
        Monthly = 1
        Yearly = 2
        Csv = 3
    End Enum

    ''' <summary>
    ''' Each value is a column position, not the declaration order: EqName is 6 and FixNumber is 7,
    ''' so any change must keep these numbers in step with the grid's real column order.
    ''' </summary>
    Enum enumColumnPointList
        No = 0
        PointID = 1
        PointName = 2
        Unit = 3
        PointType = 4
        PointValue = 5
        FixNumber = 7
        EqName = 6
        FileType = 8
        Cycle = 9
        TransFlag = 10
        TransFolder = 11
        TransFile = 12
        SaveFolder = 13
        UserName = 14
        IPAddress = 15
        Password = 16
    End Enum

    Enum enumColumnSelectPoint
        No = 0
        PointName = 1
        EqName = 2
        FileType = 3
        PointID = 4
        Unit = 5
        DecimalPoint = 6
        Digit = 7
        Calculate = 8
        FixNumber = 9
        Gather = 10
        SumMove = 11
    End Enum

#End Region

#Region "  3TabPageの処理  "

#Region "  DropDownListのときのイベントは  "

    ''' <summary>
    ''' Sets which tag-related cells of one row are editable, based on the row's stored TagType, and
    ''' sets the calculation-setting button's state and caption. It is called after edits, after
    ''' sorting and after the calculation dialog closes, so each of these paths leaves the row
    ''' styled to match its data.
    ''' </summary>
    Private Sub mDataTag_SetCellStyle(ByVal inRow As DataGridViewRow)
        Dim intTagType As Integer
        Dim intProcType As Integer


        intTagType = CInt(inRow.Cells("TagType").Value)
        intProcType = CInt(inRow.Cells("ProcType").Value)

        '演算処理
        Dim oProcCell As DataGridViewComboBoxCell = inRow.Cells(csGridFieldName_DispProcType)
        ' Processing type can be edited only for present-value tags. -99 matches what
        ' mGetComboValueToSaveData_TagType returns for text that is in no list item, and such a
        ' row is left editable.
        If intTagType = clsDataManage_DataTag.enTagType.TagType_PresentValue Then
            '通常項目
            Call mDataTag_SetCellStyle(oProcCell, enCellStatus.CellStatus_InputOK)
        ElseIf intTagType = -99 Then
            '計測値なし
            Call mDataTag_SetCellStyle(oProcCell, enCellStatus.CellStatus_InputOK)
        Else
            '上記以外
            Call mDataTag_SetCellStyle(oProcCell, enCellStatus.CellStatus_InputNG)
        End If
        oProcCell = Nothing

        '定数値
        Dim oConstCell As DataGridViewTextBoxCell = inRow.Cells(csGridFieldName_DispConstValue)
        ' The constant-value cell can be edited only when the tag type is the constant type, or
        ' -99 as above.
        If intTagType = clsDataManage_DataTag.enTagType.TagType_ConstValue Then
            '定数値
            Call mDataTag_SetCellStyle(oConstCell, enCellStatus.CellStatus_InputOK)
        ElseIf intTagType = -99 Then
            '計測値なし
            Call mDataTag_SetCellStyle(oConstCell, enCellStatus.CellStatus_InputOK)
        Else
            '上記以外
            Call mDataTag_SetCellStyle(oConstCell, enCellStatus.CellStatus_InputNG)
        End If
        oConstCell = Nothing

        '対象機器
        oConstCell = inRow.Cells(csGridFieldName_DispTargetEquipment)
        ' Target equipment applies to the five measured kinds (present, difference, demand, auto,
        ' integrated). Every other type locks the cell unless the type is -99.
        Select Case intTagType
            Case clsDataManage_DataTag.enTagType.TagType_PresentValue, _
                 clsDataManage_DataTag.enTagType.TagType_DiffValue, _
                 clsDataManage_DataTag.enTagType.TagType_Demand, _
                 clsDataManage_DataTag.enTagType.TagType_Auto, _
                 clsDataManage_DataTag.enTagType.TagType_Integrated
                '対象機器（有効項目のみ)
                Call mDataTag_SetCellStyle(oConstCell, enCellStatus.CellStatus_InputOK)

            Case Else
                '上記以外
                If intTagType = -99 Then
                    '計測値なし
                    Call mDataTag_SetCellStyle(oConstCell, enCellStatus.CellStatus_InputOK)
                Else
                    '上記以外
                    Call mDataTag_SetCellStyle(oConstCell, enCellStatus.CellStatus_InputNG)
                End If
        End Select
        oConstCell = Nothing

        '演算設定
        Dim oCalcCell As DataGridViewDisableButtonCell = inRow.Cells(csGridFieldName_DispCalSetting)

        ' The calculation-setting cell is a custom button cell. It is enabled only for calculation
        ' tags, and the greyed fore colours make a disabled button look inert even while selected.
        Select Case intTagType
            Case clsDataManage_DataTag.enTagType.TagType_Calculate
                '演算
                oCalcCell.Enabled = True
                oCalcCell.Style.ForeColor = Color.Black
                oCalcCell.Style.SelectionForeColor = Color.White
                ' The caption gets an asterisk when the hidden CalString column already holds a
                ' formula. For example, a calculation row with a non-empty CalString shows "設定 *",
                ' and an empty one shows "設定".
                If inRow.Cells("CalString").Value.ToString <> "" Then
                    oCalcCell.Value = "設定 *"
                Else
                    oCalcCell.Value = "設定"
                End If

            Case Else
                '上記以外
                oCalcCell.Enabled = False
                oCalcCell.Style.ForeColor = Color.DarkGray
                oCalcCell.Style.SelectionForeColor = Color.DarkGray
                oCalcCell.Value = "設定"

        End Select
        oCalcCell = Nothing



    End Sub

    ''' <summary>
    ''' Records the cell's text before editing starts, so CellEndEdit can tell whether the value
    ''' really changed before it marks the page as modified.
    ''' </summary>
    Private Sub gridPg3_NewPointList_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gridPg3_NewPointList.CellBeginEdit
        Dim ogridView As DataGridView = CType(sender, DataGridView)


        msBeforeEditValue = ogridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString

        ogridView = Nothing
    End Sub

    Private Sub gridPg3_NewPointList_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPg3_NewPointList.CellEndEdit
        Dim ogridView As DataGridView = CType(sender, DataGridView)
        Dim blnExists As Boolean

        '使用可能の場合(項目表示領域が解放中の場合のみ入力可とする）
        If ogridView.Enabled = False Then Exit Sub

        '入力NGの場合は更新を行わない
        Dim strColumnName As String
        strColumnName = ogridView.Columns(e.ColumnIndex).Name

        Select Case strColumnName
            ' A target-equipment entry is kept only if it exactly matches a name in column 1 of
            ' gEntryItem. A null value or an unknown name is replaced with an empty string, not
            ' rejected, so the edit still ends normally.
            Case csGridFieldName_DispTargetEquipment

                '値がNULLかどうかのチェック
                If ogridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Nothing Then
                    '空にしておく
                    ogridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""

                Else
                    '上記以外
                    '対象機器が存在するかどうか
                    blnExists = mExistsTargetEquipment(ogridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString)

                    '存在しない場合
                    If blnExists = False Then
                        '空にしておく
                        ogridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = ""
                    End If
                End If

        End Select

        Select Case strColumnName

            ' For the five columns that affect tag behaviour, the display text is converted to
            ' stored values and then shown again from them, which normalises the text (unmatched
            ' text shows as the reverse lookup's result). Then the row is restyled, because a
            ' tag-type change can lock or unlock the other cells.
            Case csGridFieldName_DispTagType, _
                 csGridFieldName_DispProcType, _
                 csGridFieldName_DispConstValue, _
                 csGridFieldName_DispTargetEquipment, _
                 csGridFieldName_DispCalSetting
                mDataTag_SetDispDataToSaveData(ogridView.Rows(e.RowIndex))
                mDataTag_SetSaveDataToDispData(ogridView.Rows(e.RowIndex))
                mDataTag_SetCellStyle(ogridView.Rows(e.RowIndex))

        End Select

        ' Syncs the equipment combo box with the row tracked in moNowCurrentRow by
        ' CurrentCellChanged. The combo is enabled only for the same five measured tag types that
        ' make the grid's equipment cell editable. FindStringExact returns -1 when the name is not
        ' in the list, which clears the selection.
        Select Case ogridView.Rows(e.RowIndex).Cells("TagType").Value
            Case clsDataManage_DataTag.enTagType.TagType_PresentValue, _
                 clsDataManage_DataTag.enTagType.TagType_DiffValue, _
                 clsDataManage_DataTag.enTagType.TagType_Demand, _
                 clsDataManage_DataTag.enTagType.TagType_Auto, _
                 clsDataManage_DataTag.enTagType.TagType_Integrated
                Me.cmbPg3_TagetEquipment.SelectedIndex = Me.cmbPg3_TagetEquipment.FindStringExact(CStr(moNowCurrentRow.Cells(csGridFieldName_DispTargetEquipment).Value))
                Me.cmbPg3_TagetEquipment.Enabled = True

            Case Else
                Me.cmbPg3_TagetEquipment.SelectedIndex = -1
                Me.cmbPg3_TagetEquipment.Enabled = False
        End Select

        '値が異なる場合
        If msBeforeEditValue <> ogridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString Then
            ' Marks the tab page as modified only when the text differs from the value saved in
            ' CellBeginEdit, so opening and leaving a cell unchanged does not mark the page dirty.
            Call mTabPage3_SetFlag()
        End If

        ogridView = Nothing
    End Sub

    ''' <summary>
    ''' Runs when the current cell moves, but the work is done only when the move reaches a
    ''' different row. It copies the row's tag number into the numeric box and enables or clears the
    ''' equipment combo box for that row.
    ''' </summary>
    Private Sub gridPg3_NewPointList_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridPg3_NewPointList.CurrentCellChanged
        Dim ogridView As DataGridView = CType(sender, DataGridView)



        '使用可能の場合(項目表示領域が解放中の場合のみ入力可とする）
        If ogridView.Enabled = False Then Exit Sub

        ' Moving between cells of the same row does nothing, so the combo box is not reset on
        ' every horizontal move.
        If moNowCurrentRow Is ogridView.CurrentRow Then
            Exit Sub
        End If

        ' m_blnToGrid stays False while the combo box is set up from the grid, and it is turned
        ' back on only after the explicit handler call below.
        m_blnToGrid = False
        moNowCurrentRow = ogridView.CurrentRow


        If Not moNowCurrentRow Is Nothing Then
            ' CDec requires TagNo to hold a number. The value also has to fall within the numeric
            ' box's range, or assigning it throws.
            numPg3_PointNo.Value = CDec(moNowCurrentRow.Cells("TagNo").Value)

            Select Case moNowCurrentRow.Cells("TagType").Value
                Case clsDataManage_DataTag.enTagType.TagType_PresentValue, _
                     clsDataManage_DataTag.enTagType.TagType_DiffValue, _
                     clsDataManage_DataTag.enTagType.TagType_Demand, _
                     clsDataManage_DataTag.enTagType.TagType_Auto, _
                     clsDataManage_DataTag.enTagType.TagType_Integrated
                    Me.cmbPg3_TagetEquipment.SelectedIndex = Me.cmbPg3_TagetEquipment.FindStringExact(CStr(moNowCurrentRow.Cells(csGridFieldName_DispTargetEquipment).Value))
                    Me.cmbPg3_TagetEquipment.Enabled = True

                Case Else
                    Me.cmbPg3_TagetEquipment.SelectedIndex = -1
                    Me.cmbPg3_TagetEquipment.Enabled = False
            End Select

        Else
            Me.cmbPg3_TagetEquipment.SelectedIndex = -1
            Me.cmbPg3_TagetEquipment.Enabled = False
        End If
        ' The handler is called directly because setting SelectedIndex raises SelectedIndexChanged
        ' only when the index actually changes. Calling it here makes it run on every row change,
        ' including when the row is Nothing.
        Call cmbPg3_TagetEquipment_SelectedIndexChanged(cmbPg3_TagetEquipment, Nothing)

        m_blnToGrid = True

    End Sub


    ''' <summary>
    ''' The report panel is enabled only when exactly one row is selected. Zero rows or several rows
    ''' disable it.
    ''' </summary>
    Private Sub gridPg3_NewPointList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridPg3_NewPointList.SelectionChanged
        Dim ogridPg3_NewPointList As DataGridView

        ogridPg3_NewPointList = CType(sender, DataGridView)

        '複数選択の場合、無効
        If ogridPg3_NewPointList.SelectedRows.Count = 1 Then
            Me.pnReport.Enabled = True
        Else
            Me.pnReport.Enabled = False
        End If

        ogridPg3_NewPointList = Nothing
    End Sub

#End Region

#Region "  演算   "

    ''' <summary>
    ''' Opens the calculation-formula dialog when an enabled calculation-setting button is clicked,
    ''' and refreshes the row's button afterwards.
    ''' </summary>
    Private Sub gridPg3_NewPointList_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPg3_NewPointList.CellContentClick
        Dim ogridView As DataGridView = CType(sender, DataGridView)
        Dim strColumnName As String
        Dim ofrmClac As frmInputCalc
        Dim oCalcCell As DataGridViewDisableButtonCell

        ' Clicks on header cells arrive with index -1 and are ignored.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        strColumnName = ogridView.Columns(e.ColumnIndex).Name

        Select Case strColumnName
            Case csGridFieldName_DispCalSetting

                '対象のセルが使用可能の場合
                oCalcCell = ogridView.Rows(e.RowIndex).Cells(e.ColumnIndex)
                ' The Enabled flag is the one set in mDataTag_SetCellStyle, so only
                ' calculation-type rows open the dialog.
                If oCalcCell.Enabled = True Then

                    'データタグの演算フォームを起動する
                    ofrmClac = New frmInputCalc

                    ' The grid's DataSource is accessed late-bound through its Table property, so
                    ' the dialog gets the whole tag table, not just the visible rows.
                    ofrmClac.poTagList = ogridView.DataSource.Table
                    ofrmClac.pnTagNo = ogridView.Rows(e.RowIndex).Cells("TagNo").Value
                    ' Modes 1 to 3 give the dialog header colour 1 and mode 4 gives colour 2,
                    ' matching what subSelectVersion sets on the other list forms. Any other mode
                    ' leaves the dialog's default.
                    Select Case m_intSelectmode

                        Case 1
                            ofrmClac.m_intHeaderColor = 1
                        Case 2
                            ofrmClac.m_intHeaderColor = 1
                        Case 3
                            ofrmClac.m_intHeaderColor = 1
                        Case 4
                            ofrmClac.m_intHeaderColor = 2

                    End Select

                    ofrmClac.m_blnOpeFlag = m_blnCalcDispFlag

                    ofrmClac.m_intMaxTag = m_intSelectModeTAG

                    ' Shown modally, so pbUpdateCalculate is read only after the user closes the
                    ' dialog.
                    ofrmClac.ShowDialog(Me)

                    If ofrmClac.pbUpdateCalculate = True Then
                        Call mTabPage3_SetFlag()
                    End If
                    ofrmClac.Dispose()

                    ' Restyling after the dialog closes updates the button caption, so it shows or
                    ' drops the asterisk according to the CalString the dialog left behind.
                    Call mDataTag_SetCellStyle(ogridView.Rows(e.RowIndex))

                End If
        End Select

    End Sub

#End Region

    ''' <summary>
    ''' After the user sorts, every row's display values and cell styles are rebuilt, and rows whose
    ''' TagNo is 0 are hidden again.
    ''' </summary>
    Private Sub gridPg3_NewPointList_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridPg3_NewPointList.Sorted
        Dim ogridView As DataGridView = CType(sender, DataGridView)
        Dim orowGrid As DataGridViewRow

        ' The per-row display and style refresh runs before any row is hidden, so hidden rows are
        ' also styled correctly.
        For Each orowGrid In ogridView.Rows
            Call mDataTag_SetSaveDataToDispData(orowGrid)
            Call mDataTag_SetCellStyle(orowGrid)
        Next

        Dim intrRow As Integer
        For intrRow = 0 To gridPg3_NewPointList.RowCount - 1
            ' TagNo 0 marks rows that must stay hidden.
            If gridPg3_NewPointList.Rows(intrRow).Cells("TagNo").Value = 0 Then
                ' A row that holds the current cell cannot be hidden, so the current cell is moved
                ' to the next row, or cleared when there is no next row, before this row is hidden.
                If gridPg3_NewPointList.Rows(intrRow).Selected = True Then
                    If intrRow + 1 < gridPg3_NewPointList.RowCount Then
                        gridPg3_NewPointList.CurrentCell = gridPg3_NewPointList.Rows(intrRow + 1).Cells("TagNo")
                    Else
                        gridPg3_NewPointList.CurrentCell = Nothing
                    End If
                End If
                gridPg3_NewPointList.Rows(intrRow).Visible = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Converts tag-type display text to its stored value by its position in msItems_TagType, and
    ''' reads the matching position in mnValues_TagType. Text that matches no item gives -99, which
    ''' mDataTag_SetCellStyle treats as "no measured value".
    ''' </summary>
    Private Function mGetComboValueToSaveData_TagType(ByVal inValue As String) As Integer
        Dim intResult As Integer
        Dim intCnt As Integer
        Dim strValue As String

        intResult = -99
        intCnt = 0

        For Each strValue In msItems_TagType
            If strValue = inValue Then
                intResult = mnValues_TagType(intCnt)
                Exit For
            End If
            intCnt += 1
        Next

        Return intResult

    End Function

    ''' <summary>
    ''' Reverse of the lookup above: it finds the first position whose stored value equals inValue
    ''' and returns that item's text, or an empty string when there is no match.
    ''' </summary>
    Private Function mGetSaveDataToComboValue_TagType(ByVal inValue As Integer) As String
        Dim strResult As String
        Dim intCnt As Integer
        Dim nValue As Integer

        strResult = ""
        intCnt = 0

        For Each nValue In mnValues_TagType
            If nValue = inValue Then
                strResult = msItems_TagType(intCnt)
                Exit For
            End If
            intCnt += 1
        Next
        Return strResult

    End Function

    ''' <summary>
    ''' Same position-based lookup for processing types, but text that matches nothing gives -1
    ''' instead of -99.
    ''' </summary>
    Private Function mGetComboValueToSaveData_ProcType(ByVal inValue As String) As Integer
        Dim intResult As Integer
        Dim intCnt As Integer
        Dim strValue As String

        intResult = -1
        intCnt = 0

        For Each strValue In msItems_ProcType
            If strValue = inValue Then
                intResult = mnValues_ProcType(intCnt)
                Exit For
            End If
            intCnt += 1
        Next

        Return intResult
    End Function

    ''' <summary>
    ''' Returns the processing-type text for a stored value, or an empty string when the value is
    ''' not in mnValues_ProcType.
    ''' </summary>
    Private Function mGetSaveDataToComboValue_ProcType(ByVal inValue As Integer) As String
        Dim strResult As String
        Dim intCnt As Integer
        Dim nValue As Integer

        strResult = ""
        intCnt = 0

        For Each nValue In mnValues_ProcType
            If nValue = inValue Then
                strResult = msItems_ProcType(intCnt)
                Exit For
            End If
            intCnt += 1
        Next
        Return strResult
    End Function

    ''' <summary>
    ''' Applies one status to one cell. InputOK makes the cell editable with a white background and
    ''' the system highlight colours. InputNG makes it read-only with grey colours, so a selected
    ''' locked cell stays grey.
    ''' </summary>
    Private Sub mDataTag_SetCellStyle(ByVal inCell As DataGridViewCell, ByVal inCellStatus As enCellStatus)


        Select Case inCellStatus
            Case enCellStatus.CellStatus_InputOK
                inCell.ReadOnly = False
                inCell.Style.BackColor = System.Drawing.Color.White
                inCell.Style.SelectionBackColor = System.Drawing.SystemColors.Highlight
                inCell.Style.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            Case enCellStatus.CellStatus_InputNG
                inCell.ReadOnly = True
                inCell.Style.BackColor = System.Drawing.Color.LightGray
                inCell.Style.SelectionBackColor = System.Drawing.Color.DarkGray
                inCell.Style.SelectionForeColor = System.Drawing.Color.DarkGray
        End Select

    End Sub

    ''' <summary>
    ''' Checks whether an equipment name is registered by exact, case-sensitive comparison against
    ''' column 1 of the two-dimensional gEntryItem array.
    ''' </summary>
    Private Function mExistsTargetEquipment(ByVal inEquipmentName As String) As Boolean
        Dim blnExists As Boolean
        Dim nCnt As Integer


        blnExists = False

        ' Goes through every row of dimension 0 and stops at the first match.
        For nCnt = 0 To gEntryItem.GetUpperBound(0)
            If gEntryItem(nCnt, 1) = inEquipmentName Then
                blnExists = True
                Exit For
            End If
        Next
        Return blnExists

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

#End Region
    ''' <summary>
    ''' Rebuilds the tag-type choices for the current mode and binds them to the grid's tag-type
    ''' combo column. m_blnOperationFlag adds the calculation-formula item, m_blnPROChangeFlag puts
    ''' "自動" first, and m_blnIntegratedFlag appends the integrated item last. The parallel
    ''' msItems_TagType and mnValues_TagType arrays are rebuilt to match, and the lookup functions
    ''' rely on them.
    ''' </summary>
    Public Sub ComboBoxChange()

        Dim gridview As DataGridView
        Dim intRow As Integer
        Dim objCombo2 As DataGridViewComboBoxColumn
        Dim meArr As New ArrayList

        '// 演算につかう Rows
        gridview = gridPg3_NewPointList
        ' intRow first holds the column index of the tag-type column, and is then reused as the
        ' loop counter below.
        intRow = gridPg3_NewPointList.Columns.Item(csGridFieldName_DispTagType).Index
        '// 演算に使う DataGridViewComboBoxColumn
        objCombo2 = gridPg3_NewPointList.Columns(intRow)

        If m_blnOperationFlag = False Then
            If m_blnPROChangeFlag = False Then
                '旧ロガー付帯の場合、積算⇔瞬時値の表記が異なるため、作成する
                meArr.Add("瞬時値")
                meArr.Add("差分値")
                meArr.Add("デマンド値")
                meArr.Add("定数値")
                If m_blnIntegratedFlag = True Then
                    meArr.Add("積算値")
                End If
                ' Both arrays are sized to the item count, so each text has exactly one stored
                ' value at the same index. Without the PRO item, the values are simply 0 to n-1:
                ' for example 瞬時値 0, 差分値 1, デマンド値 2, 定数値 3, and 積算値 4 when it is added.
                ReDim msItems_TagType(meArr.Count - 1)
                ReDim mnValues_TagType(meArr.Count - 1)

                For intRow = 0 To meArr.Count - 1
                    msItems_TagType(intRow) = meArr.Item(intRow)
                    mnValues_TagType(intRow) = intRow
                Next
            ElseIf m_blnPROChangeFlag = True Then
                '前月末１日設定可能(演算式はなし)
                meArr.Add("自動")
                meArr.Add("瞬時値")
                meArr.Add("差分値")
                meArr.Add("デマンド値")
                meArr.Add("定数値")
                If m_blnIntegratedFlag = True Then
                    meArr.Add("積算値")
                End If
                ReDim msItems_TagType(meArr.Count - 1)
                ReDim mnValues_TagType(meArr.Count - 1)

                ' The loop starts at -1 so that "自動" stores -1 and every later item shifts down by
                ' one. For example, with six items: 自動 -1, 瞬時値 0, 差分値 1, デマンド値 2, 定数値 3, 積算値 4.
                For intRow = -1 To meArr.Count - 2
                    msItems_TagType(intRow + 1) = meArr.Item(intRow + 1)
                    mnValues_TagType(intRow + 1) = intRow
                Next
            End If
        ElseIf m_blnOperationFlag = True Then
            If m_blnPROChangeFlag = False Then
                '前月末１日設定不可能(演算式あり)
                meArr.Add("瞬時値")
                meArr.Add("差分値")
                meArr.Add("デマンド値")
                meArr.Add("定数値")
                meArr.Add("演算式")
                If m_blnIntegratedFlag = True Then
                    meArr.Add("積算値")
                End If
                ReDim msItems_TagType(meArr.Count - 1)
                ReDim mnValues_TagType(meArr.Count - 1)

                For intRow = 0 To meArr.Count - 1
                    msItems_TagType(intRow) = meArr.Item(intRow)
                    mnValues_TagType(intRow) = intRow
                Next
            ElseIf m_blnPROChangeFlag = True Then
                meArr.Add("自動")
                meArr.Add("瞬時値")
                meArr.Add("差分値")
                meArr.Add("デマンド値")
                meArr.Add("定数値")
                meArr.Add("演算式")
                If m_blnIntegratedFlag = True Then
                    meArr.Add("積算値")
                End If
                ReDim msItems_TagType(meArr.Count - 1)
                ReDim mnValues_TagType(meArr.Count - 1)

                For intRow = -1 To meArr.Count - 2
                    msItems_TagType(intRow + 1) = meArr.Item(intRow + 1)
                    mnValues_TagType(intRow + 1) = intRow
                Next
            End If
        End If

        ' The column is bound to the plain text list, so grid cells hold display text, and the
        ' conversion to stored numbers happens only through the arrays built above.
        objCombo2.DataPropertyName = csGridFieldName_DispTagType
        objCombo2.DataSource = meArr
    End Sub

    ''' <summary>
    ''' Fills the four line-total combo boxes with the same aggregation choices. 最終値 is added only
    ''' when m_blnLastValueFlag is set.
    ''' </summary>
    Public Sub subLayoutTotal()
        Dim mArr As New ArrayList
        Dim mString As String

        mArr.Add("なし")
        mArr.Add("平均値")
        mArr.Add("合計")
        mArr.Add("最大値")
        mArr.Add("最小値")
        If m_blnLastValueFlag = True Then
            mArr.Add("最終値")
        End If

        ' The boxes are cleared first, so calling this again after a mode change does not
        ' duplicate items.
        cmbPg2_Line1.Items.Clear()
        cmbPg2_Line2.Items.Clear()
        cmbPg2_Line3.Items.Clear()
        cmbPg2_Line4.Items.Clear()


        For Each mString In mArr

            Me.cmbPg2_Line1.Items.Add(mString)
            Me.cmbPg2_Line2.Items.Add(mString)
            Me.cmbPg2_Line3.Items.Add(mString)
            Me.cmbPg2_Line4.Items.Add(mString)

        Next

    End Sub

    ''' <summary>
    ''' Applies the settings for m_intSelectmode (1 to 4): the operation and PRO flags, the form
    ''' title, the header images, the header colours of the equipment and page list forms, and
    ''' whether the base-file field is shown. Other mode values leave all of these as they were, and
    ''' only the total list is rebuilt.
    ''' </summary>
    Private Sub subSelectVersion()
        Dim strFileType As String
        strFileType = "ファイルの種類"

        Select Case m_intSelectmode

                '通常(スタンダード)(一般成績)ver1
            Case 1
                m_blnOperationFlag = False
                m_blnPROChangeFlag = False
                csFormTitle = csFormTitleNEO

                PictureBox3.Image = My.Resources.EMRTOP
                PictureBox2.Image = My.Resources.EMRDOWN

                frmListEquipment.m_intHeaderColor = 1
                frmListPage.m_intHeaderColor = 1

                Me.Label46.Visible = True
                Me.txtPg3_BaseFile.Visible = True

                '運用中(演算使用可)ver1
            Case 2
                m_blnOperationFlag = True
                m_blnPROChangeFlag = False
                csFormTitle = csFormTitleNEO

                PictureBox3.Image = My.Resources.EMRTOP
                PictureBox2.Image = My.Resources.EMRDOWN

                frmListEquipment.m_intHeaderColor = 1
                frmListPage.m_intHeaderColor = 1

                Me.Label46.Visible = True
                Me.txtPg3_BaseFile.Visible = True


                '旧ロガー型式一般(産機)ver1
            Case 3
                m_blnOperationFlag = True
                m_blnPROChangeFlag = False
                csFormTitle = csFormTitleSANKI

                PictureBox3.Image = My.Resources.EMRTOP
                PictureBox2.Image = My.Resources.EMRDOWN

                frmListEquipment.m_intHeaderColor = 1
                frmListPage.m_intHeaderColor = 1

                Me.Label46.Visible = True
                Me.txtPg3_BaseFile.Visible = True

                '旧ロガー付帯型式一般ver2
            Case 4
                m_blnOperationFlag = False
                m_blnPROChangeFlag = True
                ' Only mode 4 sets m_blnPROLimitFlag, and no branch here clears it.
                m_blnPROLimitFlag = True

                csFormTitle = csFormTitlePRO

                PictureBox3.Image = My.Resources.EMRTOP_blue
                PictureBox2.Image = My.Resources.EMRDOWN_blue

                frmListEquipment.m_intHeaderColor = 2
                frmListPage.m_intHeaderColor = 2

                Me.Label46.Visible = False
                Me.txtPg3_BaseFile.Visible = False
                Label47.Text = strFileType
                ' In mode 4 the operation flag set above is replaced by m_binSelectModePRO, so PRO
                ' mode can allow calculation formulas or not.
                If m_binSelectModePRO = True Then
                    m_blnOperationFlag = True
                Else
                    m_blnOperationFlag = False
                End If


        End Select

        ' Only PRO mode (mode 4) forces the logger's day-end switch. It runs before the total list
        ' is rebuilt.
        If m_blnPROChangeFlag Then
            Call subDayEndSwithCheck()
        End If

        Call subLayoutTotal()
    End Sub

    ''' <summary>
    ''' The statistics-row box is highlighted in light cyan while any of the daily, monthly or
    ''' yearly report options has focus, and turns white again when that option loses focus.
    ''' </summary>
    Private Sub opPg2_ReportTypeD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeD.GotFocus
        numPg2_StatisticsDataRow.BackColor = Color.LightCyan
    End Sub

    Private Sub opPg2_ReportTypeD_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeD.LostFocus
        numPg2_StatisticsDataRow.BackColor = Color.White
    End Sub

    Private Sub opPg2_ReportTypeM_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeM.GotFocus
        numPg2_StatisticsDataRow.BackColor = Color.LightCyan
    End Sub

    Private Sub opPg2_ReportTypeM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeM.LostFocus
        numPg2_StatisticsDataRow.BackColor = Color.White
    End Sub

    Private Sub opPg2_ReportTypeY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeY.GotFocus
        numPg2_StatisticsDataRow.BackColor = Color.LightCyan
    End Sub

    Private Sub opPg2_ReportTypeY_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeY.LostFocus
        numPg2_StatisticsDataRow.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' When the logger's DayEndSwitch is 0, it is set to 1 and saved through SetValues. Any other
    ''' value is left as it is, so repeated calls write only once.
    ''' </summary>
    Private Sub subDayEndSwithCheck()
        '前月末１日を選択した場合
        If gLogger.DayEndSwitch = 0 Then
            '成績書の日報対応するため、更新
            gLogger.DayEndSwitch = 1
            gLogger.SetValues()
        End If
    End Sub

    Private Sub Label67_doubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label67.DoubleClick
        'ラベルのダブルクリック
    End Sub
End Class
