' Moves report tag rows between data grids by drag and drop, then rewrites the current page's
' point list in gPageFile from the grid that now holds them. CellMouseDown records the press point
' and the rows to drag. MouseMove starts DoDragDrop once the pointer leaves the system drag
' rectangle, leaving the source grid in mGrid and the ascending row indices in mSelectedIndex for
' the drop handlers. During the drag, DragOver hit-tests the target row into mInsertIndex and
' RowPostPaint draws a red insertion mark on that row. A drop on gridPg2_SelectPoint inserts
' copies at mInsertIndex; a drop on gridPg2_MasterPoint removes the rows from their source grid.
' The file also holds two layout checks that return 0, 1 or 99, and the builder for the tag type
' combo column.
Partial Public Class frmTool
    Inherits System.Windows.Forms.Form

#Region "変数宣言"

#End Region

#Region "ドロップ（タグへ）"
    ''' <summary>
    ''' ドロップ（タグへ）
    ''' </summary>
    Private Sub gridPg2_SelectPoint_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gridPg2_SelectPoint.DragDrop
        Dim m_Grid As DataGridView
        Dim i As Integer    '行（元グリッド用）
        Dim intCount As Integer
        Dim ary_Temp() As String
        Dim intRowCount As Integer
        Dim intLimitNumber As Long

        Dim m_TagType As String

        Try

            '先に選択行数チェック
            If UBound(mSelectedIndex) = -1 Then
                ' mSelectedIndex is filled by MouseMove when a drag starts; an empty array means
                ' there is nothing to drop.
                Exit Sub
            End If

            ' m_Grid is the drop target (sender), while mGrid is the drag source saved by
            ' MouseMove; comparing their names tells a move within one grid from a copy between
            ' grids.
            m_Grid = CType(sender, DataGridView)
            i = 0
            intRowCount = 0
            intCount = 0
            ' Each page holds at most 500 rows, and this limit is enforced only while m_blnLine is
            ' False.
            intLimitNumber = 500

            ' Rows are followed by reference: each move within one grid shifts the rows after it.
            Dim oMoveRows(UBound(mSelectedIndex)) As DataGridViewRow
            For i = 0 To UBound(mSelectedIndex)
                ' mSelectedIndex is already ascending, because MouseMove passed it through
                ' m_SortIndex, so the rows are moved top to bottom.
                oMoveRows(i) = mGrid.Rows(mSelectedIndex(i))
            Next
            For i = 0 To UBound(mSelectedIndex)
                ' The index is read again from the row object on each pass so that it reflects the
                ' removals and insertions made by earlier passes.
                Dim intRow As Integer = oMoveRows(i).Index

                'ページに表示可能タグ数より多い場合
                If m_blnLine = False AndAlso m_Grid.RowCount >= intLimitNumber Then
                    Call MessageBox.Show("１ページは" & intLimitNumber & "タグまでしか使う事ができません。", _
                                         "表示タグ", _
                                          MessageBoxButtons.OK, _
                                          MessageBoxIcon.Information)

                    ' The check runs before each row, so a drop that reaches the limit part way
                    ' stops there: rows already moved stay moved, and only the remaining rows are
                    ' dropped. The marker is reset to row 0 and repainted.
                    mInsertIndex = 0
                    Me.gridPg2_SelectPoint.InvalidateRow(mInsertIndex)
                    Me.gridPg2_SelectPoint.Invalidate()
                    Exit For

                End If

                ' Values are copied into an array sized to the source's column count, and
                ' Rows.Add/Insert fills the new row's cells in column order, so both grids must
                ' share the same column layout.
                ReDim ary_Temp(mGrid.ColumnCount - 1)     'ドロップする行の一時保存用配列
                For intRowCount = 0 To mGrid.ColumnCount - 1
                    ary_Temp(intRowCount) = mGrid.Rows(intRow).Cells(intRowCount).Value
                Next

                '移動元のグリッドが選択されたグリッドと同じか確認。コピーでも同じグリッド間の場合は削除
                If m_Grid.Name = mGrid.Name Then
                    ' Within one grid the row is removed before its copy is inserted. Without this
                    ' the row would be duplicated, and it is the reason for the index adjustment
                    ' below.
                    mGrid.Rows.RemoveAt(intRow)
                End If
                'コピー
                If mInsertIndex = -1 Then
                    '画面外にドロップされた場合はグリッドの最後に追加する
                    m_Grid.Rows.Add(ary_Temp)
                ElseIf mInsertIndex > intRow Then
                    'ドロップ先が選択行より大きい場合は選択行が下へ移動する為１を減じる
                    mInsertIndex = mInsertIndex - 1
                    ' mInsertIndex is -1 when DragOver found no row under the pointer, or after
                    ' MouseMove reset it. It is lowered once per pass, and intCount adds one per
                    ' row already placed. Example: rows 1 and 2 dropped on row 5. Pass 1 removes
                    ' row 1 and inserts it at 4. Pass 2 finds old row 2 at index 1, removes it,
                    ' lowers the index to 3 and inserts it at 3+1=4, so the two rows keep their
                    ' order.
                    m_Grid.Rows.Insert(mInsertIndex + intCount, ary_Temp)
                    intCount += 1
                Else
                    ' Example: rows 2 and 5 dropped on row 0. The first copy is inserted at 0 and
                    ' the second at 0+1=1.
                    m_Grid.Rows.Insert(mInsertIndex + intCount, ary_Temp)
                    intCount += 1
                End If

            Next

            ' After the grid changes, the page's point array is rebuilt from scratch using the
            ' target grid's rows in their new order.
            Dim obj_Pg As clsPages = gPageFile
            ' The page spinner counts from 1, while Page() is indexed from 0.
            Dim intPageNo As Integer = CInt(numPg2_Page.Value - 1)

            'tagBandType 変更値 2009.07.01
            obj_Pg.Page(intPageNo).PointData = Nothing
            obj_Pg.Page(intPageNo).PointCount = 0

            '2010.11.30 手動編集フラグ ---------------------------->>>>>
            Call mChangedTagPagesText(1)
            '2010.11.30 手動編集フラグ ----------------------------<<<<<

            If m_Grid.RowCount = 0 Then
                ' An empty grid leaves the page with PointData = Nothing and PointCount = 0.
                Exit Sub 'グリッドに行がない場合は終了
            End If
            ' The array is sized to the row count before Add runs, because Calculate is then
            ' written to PointData(intCount) by the same row index.
            ReDim obj_Pg.Page(intPageNo).PointData(m_Grid.RowCount - 1)    '一旦ＴＡＧ数にあわせて配列のサイズを変更

            For intCount = 0 To m_Grid.RowCount - 1

                '行全体の場合onーラインは一行追加で対応なのでTagNo=0を除外
                Dim m_rows_online() As DataRow
                ' The tag row is looked up by the tag number in column 0, which is put straight
                ' into the filter text, so the cell must hold a number. If no row matches,
                ' indexing element (0) below throws, and the Catch shows the message.
                m_rows_online = gDataTag.poDataTable.Select("TagNo = " & m_Grid(0, intCount).Value.ToString)

                ' A tag row whose first field is 0 is added with all settings zeroed. Otherwise
                ' the grid's columns 5, 6, 7, 8 and 11 go to Add.
                If m_rows_online(0)(0) <> 0 Then

                    With gPageFile
                        .Add(CInt(numPg2_Page.Value - 1), _
                                m_Grid(0, intCount).Value, _
                                m_Grid(5, intCount).Value, _
                                m_Grid(6, intCount).Value, _
                                m_Grid(7, intCount).Value, _
                                m_Grid(8, intCount).Value, _
                                m_Grid(11, intCount).Value)
                    End With
                Else
                    ' This is the zero-settings case that pairs with the gray-out step further
                    ' down.
                    gPageFile.Add(CInt(numPg2_Page.Value - 1), m_Grid(0, intCount).Value, 0, 0, 0, 0, 0)     '追加
                End If
                '演算種類が変更になった場合のみ対応
                Select Case CStr(m_Grid(8, intCount).Value)
                    ' The operator text in column 8 becomes a calculate code from 0 to 4. Any
                    ' other text, including an empty cell, gives 1, the same code as "×".
                    ' m_TagType is a String that is converted back when it is assigned to
                    ' Calculate.
                    Case "×" : m_TagType = 1
                    Case "÷" : m_TagType = 2
                    Case "＋" : m_TagType = 3
                    Case "－" : m_TagType = 4
                    Case "使用しない" : m_TagType = 0
                    Case Else : 'デフォルトはテーブルの内容にそっている
                        m_TagType = 1
                End Select
                ' This is written after Add, so it overrides whatever Add stored for this row's
                ' Calculate.
                gPageFile.Page(CInt(numPg2_Page.Value - 1)).PointData(intCount).Calculate = m_TagType
                'tagBandType 変更値 2009.07.01

                '未入力の場合のみ初期値をセット
                If m_Grid(6, intCount).Value = Nothing Then m_Grid(6, intCount).Value = "2"
                ' These defaults are filled in after Add has already taken the cell values, so the
                ' page data for this drop keeps the blanks. Only the grid shows the defaults.
                If m_Grid(7, intCount).Value = Nothing Then m_Grid(7, intCount).Value = "1"
                If m_Grid(8, intCount).Value = Nothing Then m_Grid(8, intCount).Value = "×"
                If m_Grid(11, intCount).Value = Nothing Then m_Grid(11, intCount).Value = "0"
                ' Columns 9 and 10 are cleared and then refilled from the tag row: the constant
                ' for a constant tag, or the target equipment for a present, difference or demand
                ' tag. Other tag types leave both columns empty.
                gridPg2_SelectPoint.Item(9, intCount).Value = ""
                gridPg2_SelectPoint.Item(10, intCount).Value = ""
                If m_rows_online IsNot Nothing Then
                    Select Case m_rows_online(0).Item("TagType")
                        Case clsDataManage_DataTag.enTagType.TagType_ConstValue
                            '定数値の場合
                            gridPg2_SelectPoint.Item(9, intCount).Value = m_rows_online(0).Item("ConstValue")
                        Case clsDataManage_DataTag.enTagType.TagType_PresentValue, _
                             clsDataManage_DataTag.enTagType.TagType_DiffValue, _
                             clsDataManage_DataTag.enTagType.TagType_Demand
                            '瞬時値、差分値、デマンド値の場合
                            gridPg2_SelectPoint.Item(10, intCount).Value = m_rows_online(0).Item("TargetEquipment")
                    End Select
                End If

                '増設分全てグレーアウト
                If m_rows_online(0)(0) = 0 Then
                    ' For rows whose tag row has 0 in its first field, the editable columns 5 to
                    ' 11 are blanked, made read-only and shaded gray, including in their selection
                    ' color.
                    gridPg2_SelectPoint.Item(5, intCount).Value = "" '2008.11.27
                    gridPg2_SelectPoint.Item(5, intCount).ReadOnly = True
                    gridPg2_SelectPoint.Item(5, intCount).Style.BackColor = Color.LightGray
                    gridPg2_SelectPoint.Item(5, intCount).Style.SelectionBackColor = Color.DarkGray
                    gridPg2_SelectPoint.Item(6, intCount).Value = "" '2008.11.27
                    gridPg2_SelectPoint.Item(6, intCount).ReadOnly = True
                    gridPg2_SelectPoint.Item(6, intCount).Style.BackColor = Color.LightGray
                    gridPg2_SelectPoint.Item(6, intCount).Style.SelectionBackColor = Color.DarkGray
                    gridPg2_SelectPoint.Item(7, intCount).Value = "" '2008.11.27
                    gridPg2_SelectPoint.Item(7, intCount).ReadOnly = True
                    gridPg2_SelectPoint.Item(7, intCount).Style.BackColor = Color.LightGray
                    gridPg2_SelectPoint.Item(7, intCount).Style.SelectionBackColor = Color.DarkGray
                    gridPg2_SelectPoint.Item(8, intCount).Value = "" '2008.11.27
                    gridPg2_SelectPoint.Item(8, intCount).ReadOnly = True
                    gridPg2_SelectPoint.Item(8, intCount).Style.BackColor = Color.LightGray
                    gridPg2_SelectPoint.Item(8, intCount).Style.SelectionBackColor = Color.DarkGray
                    gridPg2_SelectPoint.Item(11, intCount).Value = "" '2008.11.27
                    gridPg2_SelectPoint.Item(11, intCount).ReadOnly = True
                    gridPg2_SelectPoint.Item(11, intCount).Style.BackColor = Color.LightGray
                    gridPg2_SelectPoint.Item(11, intCount).Style.SelectionBackColor = Color.DarkGray

                    gridPg2_SelectPoint.Item(9, intCount).Value = "" '2008.11.27
                    gridPg2_SelectPoint.Item(9, intCount).ReadOnly = True
                    gridPg2_SelectPoint.Item(9, intCount).Style.BackColor = Color.LightGray
                    gridPg2_SelectPoint.Item(9, intCount).Style.SelectionBackColor = Color.DarkGray

                    gridPg2_SelectPoint.Item(10, intCount).Value = "" '2008.11.27
                    gridPg2_SelectPoint.Item(10, intCount).ReadOnly = True
                    gridPg2_SelectPoint.Item(10, intCount).Style.BackColor = Color.LightGray
                    gridPg2_SelectPoint.Item(10, intCount).Style.SelectionBackColor = Color.DarkGray
                End If
                ' The lookup result is cleared for each row so that none carries over to the next
                ' pass.
                m_rows_online = Nothing
            Next intCount

        Catch ex As Exception
            ' Any failure shows only its message. Rows already moved and the partly rebuilt page
            ' data are left as they are.
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", _
                    System.Windows.Forms.MessageBoxButtons.OK, _
                    System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "ドラッグ中行カーソル表示"
    ''' <summary>
    ''' ドラッグ中行カーソル表示
    ''' </summary>
    Private Sub gridPg2_SelectPoint_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gridPg2_SelectPoint.DragOver
        Dim m_Grid As DataGridView

        ' Setting this flag lets RowPostPaint draw the insertion mark.
        m_blnDragFlag = True

        If e.Effect = DragDropEffects.Move Then
            ' Screen coordinates are converted to client coordinates for HitTest. HitTest gives
            ' row -1 over the headers or the empty area below the last row, which makes the drop
            ' append.
            m_Grid = gridPg2_SelectPoint

            '座標を変換する
            Dim cp As Point = m_Grid.PointToClient(New Point(e.X, e.Y))
            'ヒットテストする
            mInsertIndex = m_Grid.HitTest(cp.X, m_Grid.PointToClient(New Point(e.X, e.Y)).Y).RowIndex

            ' The grid is repainted only when the target row changes, which avoids a redraw on
            ' every DragOver event.
            If mPreIndex <> mInsertIndex Then
                mPreIndex = mInsertIndex
                If mInsertIndex <> -1 Then
                    ' The new target row and the whole grid are invalidated, so the mark on the
                    ' previous row is erased and the new one is drawn.
                    Me.gridPg2_SelectPoint.InvalidateRow(mInsertIndex)  '前回のマーキング消し
                End If
                Me.gridPg2_SelectPoint.Invalidate()
            End If
        End If
    End Sub
#End Region

#Region "ドラッグ中行カーソル表示（罫線）"
    ''' <summary>
    ''' ドラッグ中行カーソル表示
    ''' </summary>
    Private Sub gridPg2_SelectPoint_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles gridPg2_SelectPoint.RowPostPaint
        If m_blnDragFlag = True Then
            If mInsertIndex = e.RowIndex Then
                Using mPen = New Pen(Color.Red, 4)
                    Dim y As Integer
                    y = e.RowBounds.Y + 2
                    e.Graphics.DrawLine(mPen, e.RowBounds.X, y, e.RowBounds.X + 50, y)
                End Using
            End If

        End If
    End Sub
#End Region

#Region "ドロップ（タグへ）"
    ''' <summary>
    ''' ドロップ（タグへ）
    ''' </summary>
    Private Sub gridPg2_MasterPoint_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gridPg2_MasterPoint.DragDrop
        Dim mSortIndex() As Integer
        Dim m_Grid As DataGridView
        Dim mCount As Integer
        Dim strCalToNum As String   '変換後の型を受ける

        Try
            ' With no recorded selection there is nothing to remove.
            If IsNothing(mSelectedIndex) = True Then
                Exit Sub
            End If

            m_Grid = CType(sender, DataGridView)
            mCount = 0
            ' m_SortIndex overwrites the entries of mSelectedIndex when there is more than one, so
            ' its result is kept in a local and mSelectedIndex is cleared at the end.
            mSortIndex = m_SortIndex()

            '選択行の末端行から削除
            For mCount = UBound(mSortIndex) To 0 Step -1
                ' Rows are removed only when they came from another grid. Nothing is added to this
                ' grid; dropping here only takes the rows off the source grid.
                If m_Grid.Name <> mGrid.Name Then   '元がポイントならば削除
                    mGrid.Rows.RemoveAt(mSortIndex(mCount))
                End If
            Next mCount

            'ポイントから
            If m_Grid.Name <> mGrid.Name Then
                ' The page's point list is rebuilt from the source grid, which now lacks the
                ' removed rows.
                Dim obj_Pg As clsPages = gPageFile
                Dim intPageNo As Integer = CInt(numPg2_Page.Value - 1)

                'tagBandType 変更値 2009.07.01
                obj_Pg.Page(intPageNo).PointData = Nothing
                obj_Pg.Page(intPageNo).PointCount = 0

                '2010.11.30 手動編集フラグ ---------------------------->>>>>
                Call mChangedTagPagesText(1)
                '2010.11.30 手動編集フラグ ----------------------------<<<<<

                If mGrid.RowCount = 0 Then
                    ' An empty source grid returns here, before mSelectedIndex is cleared.
                    Exit Sub 'グリッドに行がない場合は終了
                End If
                ' This is sized to the remaining rows so that PointData(mCount) below matches the
                ' grid row index.
                ReDim obj_Pg.Page(intPageNo).PointData(mGrid.RowCount - 1)    '一旦ＴＡＧ数にあわせて配列のサイズを変更

                For mCount = 0 To mGrid.RowCount - 1


                    '行全体の場合onーラインは一行追加で対応なのでTagNo=0を除外
                    If mGrid(0, mCount).Value <> 0 Then  'タグ通番が＝0の場合は一行まるごと追加する仕様なので
                        ' This test uses the grid's column 0 value directly, whereas the drop on
                        ' gridPg2_SelectPoint looks the tag up in the tag table.
                        With gPageFile
                            .Add(CInt(numPg2_Page.Value - 1), _
                                mGrid(0, mCount).Value, _
                                mGrid(5, mCount).Value, _
                                mGrid(6, mCount).Value, _
                                mGrid(7, mCount).Value, _
                                mGrid(8, mCount).Value, _
                                mGrid(11, mCount).Value)
                        End With
                    Else
                        gPageFile.Add(CInt(numPg2_Page.Value - 1), mGrid(0, mCount).Value, 0, 0, 0, 0, 0)     '追加
                    End If

                    'ドラッグドロップ後処理
                    '演算種類が変更になった場合のみ対応
                    Select Case CStr(mGrid(8, mCount).Value)
                        ' This is the same text-to-code mapping as the other drop: unknown or
                        ' empty text gives 1.
                        Case "×" : strCalToNum = 1
                        Case "÷" : strCalToNum = 2
                        Case "＋" : strCalToNum = 3
                        Case "－" : strCalToNum = 4
                        Case "使用しない" : strCalToNum = 0
                        Case Else : 'デフォルトはテーブルの内容にそっている
                            strCalToNum = 1
                    End Select
                    ' The code is written after Add for this row, so it replaces any Calculate
                    ' value that Add set.
                    gPageFile.Page(CInt(numPg2_Page.Value - 1)).PointData(mCount).Calculate = strCalToNum

                Next mCount

            End If
            '選択行配列の初期化
            mSelectedIndex = Nothing



        Catch ex As Exception
            ' After an error, mSelectedIndex keeps its contents, because the statement that clears
            ' it is skipped.
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", _
                    System.Windows.Forms.MessageBoxButtons.OK, _
                    System.Windows.Forms.MessageBoxIcon.Error)

        End Try
    End Sub
#End Region

#Region "ドラッグドロップ関連"
#Region "DragEnter"
    Private Sub DataGridDrag_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridDrag.DragEnter
        ' Only a DataGridViewSelectedRowCollection, which is the type MouseMove passes to
        ' DoDragDrop, is accepted, and only as a move.
        If e.Data.GetDataPresent(GetType(DataGridViewSelectedRowCollection)) Then
            e.Effect = DragDropEffects.Move
        Else
            'ポインターを禁止にする（[ドロップのターゲット]はMove以外を受け付けない。
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

#Region "MouseMove"
    ''' <summary>
    ''' マウス移動を開始
    ''' </summary>
    Private Sub DataGridDrag_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridDrag.MouseMove
        Dim rect As Rectangle
        Dim dde As DragDropEffects
        Dim m_Grid As DataGridView
        Dim m_cnt As Integer
        Dim m_Row As DataGridViewRow

        ' A drag can begin only between a left press recorded by CellMouseDown and the next
        ' MouseUp.
        If mMousePoint.IsEmpty = False And mDrag = True Then
            ' The rectangle is the system drag size centered on the press point. With a 4x4 drag
            ' size and a press at (100,50), it spans (98,48) to (102,52). Small jitter inside it
            ' does not start a drag.
            rect = New Rectangle(CInt(mMousePoint.X - (SystemInformation.DragSize.Width / 2)), _
                                CInt(mMousePoint.Y - (SystemInformation.DragSize.Height / 2)), _
                                SystemInformation.DragSize.Width, _
                                SystemInformation.DragSize.Height)

            If rect.Contains(e.X, e.Y) = False Then
                m_Grid = CType(sender, DataGridView)
                '選択行コレクション数チェック
                If mRows.Count = 0 Then Exit Sub

                'ドラッグする行の添字をセットする
                mSelectedIndex = Nothing
                ' The indices are taken from the rows captured at the press, in whatever order the
                ' collection gives them, which is why they are sorted below.
                ReDim mSelectedIndex(mRows.Count - 1)
                m_cnt = 0
                For Each m_Row In mRows
                    mSelectedIndex(m_cnt) = m_Row.Index
                    m_cnt = m_cnt + 1
                Next

                'ドラッグ元を把握するため
                mGrid = m_Grid
                ' mGrid, set just above, tells the drop handlers which grid the rows came from.
                ' Sorting makes the SelectPoint drop move rows top to bottom.
                mSelectedIndex = m_SortIndex()  '選択行を小さい行から並べる
                ' Clearing the mouse-down point before the drag stops the mouse moves that the
                ' drag loop hands this grid from starting a second drag.
                mMousePoint = Point.Empty '値クリア
                ' DoDragDrop blocks until the drop ends and returns the effect the target chose.
                ' Every effect is allowed, and DragEnter narrows it to Move.
                dde = m_Grid.DoDragDrop(mRows, DragDropEffects.All)    'ドラッグ処理開始
                '一旦ドラッグでコピーした場合の戻り
                If dde = DragDropEffects.Move Then
                    ' After a completed move, the insert index is reset so that the next drop does
                    ' not reuse a stale position. Since no row has index -1, no mark is painted.
                    mInsertIndex = -1
                End If
            End If
        End If

    End Sub
#End Region

#Region "CellMouseDown"
    ''' <summary>
    ''' ドラッグ開始位置と選択行を保持
    ''' </summary>
    Private Sub DataGridDrag_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridDrag.CellMouseDown
        Dim m_Grid As DataGridView = CType(sender, DataGridView)
        Dim rect As Rectangle

        ' This works only for the left button on a data row; a header press has RowIndex -1.
        If e.Button = MouseButtons.Left AndAlso e.RowIndex >= 0 Then
            ' e.X and e.Y are relative to the cell; MouseMove compares grid-relative points.
            rect = m_Grid.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
            mMousePoint = New Point(rect.X + e.X, rect.Y + e.Y)
            ' The grid moves its selection to the pressed row only after this event: a press
            ' outside the selection drags the pressed row, a press on a selected row the selection.
            If Not m_Grid.Rows(e.RowIndex).Selected Then
                m_Grid.ClearSelection()
                m_Grid.Rows(e.RowIndex).Selected = True
            End If
            ' mRows keeps the selection at press time for MouseMove, which starts the drag from
            ' it.
            mRows = m_Grid.SelectedRows
            mDrag = True
        End If
    End Sub
#End Region

#Region "MouseUp"
    Private Sub DataGridDrag_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridDrag.MouseUp
        ' Clearing both values means that a later mouse move without a new press cannot start a
        ' drag.
        mMousePoint = Point.Empty '値クリア

        If mDrag = True Then
            mDrag = False
        End If
    End Sub
#End Region

#Region "行添字を小さい行から並び換えする(m_SortIndex())"
    ''' <summary>
    ''' 行添字を小さい行から並び換えする
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function m_SortIndex() As Integer()
        Dim m_intCountS As Integer
        Dim m_intCountN As Integer
        Dim m_blnFlag As Boolean
        Dim m_intWk As Integer
        Dim m_intSaveCnt As Integer

        m_intCountS = 0
        m_intCountN = 0
        m_blnFlag = False
        m_intWk = 0
        m_intSaveCnt = 0


        Try
            ' A single index is returned as the same array, without copying.
            If UBound(mSelectedIndex) = 0 Then  '1行のみの場合
                m_SortIndex = mSelectedIndex
            Else
                ' This is a selection sort: each pass takes the smallest remaining index and marks
                ' its slot as used. Example: {5,2,7} gives 2, then 5, then 7. Because a strict
                ' comparison is used, duplicates are each taken once.
                ReDim m_SortIndex(UBound(mSelectedIndex))


                'ソートのロジックは小さい添字の取り出しを繰り返す
                For m_intCountS = 0 To UBound(m_SortIndex)
                    m_intSaveCnt = 0
                    ' The scan starts from slot 0 even if that slot was already used. Its 9999
                    ' mark is then replaced by any smaller value.
                    m_intWk = mSelectedIndex(m_intSaveCnt)
                    For m_intCountN = 0 To UBound(mSelectedIndex)
                        If m_intWk > mSelectedIndex(m_intCountN) Then
                            m_intWk = mSelectedIndex(m_intCountN)
                            m_intSaveCnt = m_intCountN
                        End If
                    Next m_intCountN
                    m_SortIndex(m_intCountS) = m_intWk  'm_SortIndexの小さい方から添字を代入
                    ' 9999 marks a slot as taken. This requires every row index to be below 9999,
                    ' and it leaves mSelectedIndex altered, so callers either assign the result
                    ' back or stop using it. Exceptions are swallowed and the partial result, or
                    ' Nothing, is returned.
                    mSelectedIndex(m_intSaveCnt) = 9999  '対象外とする
                Next
            End If
        Catch ex As Exception

        End Try

    End Function
#End Region

#Region "エリアチェック(m_CheckAreaTemplate)"
    ''' <summary>
    ''' エリアチェック
    ''' </summary>
    ''' <param name="inIndex"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function m_CheckAreaTemplate(ByVal inIndex As Integer) As Integer
        ' Returns 0 when the page layout is valid or is a temporary report, 1 when the title or
        ' time cell lies inside the data area or the two share a cell, and 99 on an exception.
        Dim m_intFlag As Integer

        Dim m_strFlag As String
        Dim m_intTitleX As Integer
        Dim m_intTitleY As Integer
        Dim m_intTimeX As Integer
        Dim m_intTimeY As Integer
        Dim m_intStartX As Integer
        Dim m_intStartY As Integer
        Dim m_intDataX As Integer
        Dim m_intDataY As Integer
        Dim m_intStatRow As Integer
        Dim m_Row As Integer

        '初期化
        m_intFlag = 1
        m_Row = 0
        m_strFlag = ""

        m_intTitleX = gPageFile.Page(inIndex).TitleCol      'タイトル書き込み列数
        m_intTitleY = gPageFile.Page(inIndex).TitleRow      'タイトル書き込み行数
        m_intTimeX = gPageFile.Page(inIndex).TimeCol        '時間値書き込み列数
        m_intTimeY = gPageFile.Page(inIndex).TimeRow        '時間値書き込み行数
        m_intStartX = gPageFile.Page(inIndex).DateDataCOl    'データ書き込み開始列
        ' The data area starts at column DateDataCOl and row FindingRow. Its far corner is
        ' computed below.
        m_intStartY = gPageFile.Page(inIndex).FindingRow      'データ書き込み開始行

        m_intDataX = 1
        ' The starting count is three rows, and one more is added for each FuncName that is not
        ' "0".
        m_intDataY = 3  'サブテンプレート、ヘッダー、必ず有り

        Try
            With gPageFile
                '計算式の欄はタイトルのため対象外 2008.02.04
                If .Page(inIndex).FuncName1 <> "0" Then
                    m_intDataY = m_intDataY + 1 '2008.02.04
                End If
                If .Page(inIndex).FuncName2 <> "0" Then
                    m_intDataY = m_intDataY + 1 '2008.02.04
                End If
                If .Page(inIndex).FuncName3 <> "0" Then
                    m_intDataY = m_intDataY + 1 '2008.02.04
                End If
                If .Page(inIndex).FuncName4 <> "0" Then
                    m_intDataY = m_intDataY + 1 '2008.02.04
                End If
            End With
            'タイプにより行数の調節をします。
            Select Case gPageFile.Page(inIndex).ReportType
                Case 0       '日報
                    ' For a daily report, the data end row is the start row plus the header rows
                    ' plus the result of StatisticsDataRowCheck, minus the page's DataRow.
                    m_intDataY = m_intStartY + m_intDataY + StatisticsDataRowCheck(inIndex, gPageFile, m_intStatRow) - gPageFile.Page(inIndex).DataRow

                Case 1     '月報
                    ' Example for a monthly report with FindingRow 5 and two formulas set: 5 + 5 +
                    ' 31 = 41 is the last data row.
                    m_intDataY = m_intStartY + m_intDataY + 31
                Case 2      '年報
                    m_intDataY = m_intStartY + m_intDataY + 12
                Case 3     '一時帳票
                    ' A temporary report is never checked. Finally still runs, so the function
                    ' returns 0.
                    m_intFlag = 0
                    Exit Function
            End Select
            'データ列数
            m_intDataX = m_intStartX + m_intDataX + gPageFile.Page(inIndex).PointCount '登録数により決める

            'タイトルエリアチェック（タイトル行数をとる)
            '計算用公式に限りタイトルエリアは対象外

            'データエリアとタイトル行が重なっていないか？

            If (m_intTitleY >= m_intStartY And m_intTitleY <= m_intDataY) AndAlso (m_intTitleX >= m_intStartX And m_intTitleX <= m_intDataX) Then
                ' If the title cell falls inside the rectangle from (StartX, StartY) to (DataX,
                ' DataY), the early exit leaves the result at 1.
                Exit Function
            End If

            '時間列行とデータエリアが重なっていないか？

            If (m_intTimeY >= m_intStartY And m_intTimeY <= m_intDataY) AndAlso (m_intTimeX >= m_intStartX And m_intTimeX <= m_intDataX) Then
                Exit Function
            End If

            '時間列行とタイトル行が同じであってはいけない

            If (m_intTimeY = m_intTitleY And m_intTimeX = m_intTitleX) Then
                ' The time cell and the title cell may not be the same cell.
                Exit Function
            End If
            ' This is reached only after all three overlap tests pass.
            m_intFlag = 0

        Catch Ex As Exception
            m_intFlag = 99
        Finally
            ' Finally runs on every Exit Function, so each early exit still returns the flag as it
            ' stands.
            m_CheckAreaTemplate = m_intFlag
        End Try
    End Function

    ''' <summary>
    ''' Checks the layout entered in the form's numeric fields instead of the stored page. It
    ''' returns 0 when valid, 1 when a rule fails and 99 on an exception.
    ''' </summary>
    Private Function m_CheckAreaTemplate2() As Integer
        Dim m_intFlag As Integer
        Dim m_strFlag As String
        Dim m_intTitleX As Integer
        Dim m_intTitleY As Integer
        Dim m_intTimeX As Integer
        Dim m_intTimeY As Integer
        Dim m_intDataX As Integer
        Dim m_intDataY As Integer
        Dim m_Row As Integer

        '初期化
        m_intFlag = 1
        m_Row = 0
        m_strFlag = ""
        m_intTitleX = CInt(numPg2_TitleCol.Value)  'タイトル書き込み列数
        m_intTitleY = CInt(numPg2_TitleRow.Value)  'タイトル書き込み行数
        m_intTimeX = CInt(numPg2_DateCol.Value)  '時間値書き込み列数
        m_intTimeY = CInt(numPg2_DateRow.Value)  '時間値書き込み行数
        m_intDataX = CInt(numPg2_DataCol.Value)  'データ書き込み列数
        m_intDataY = CInt(numPg2_DataRow.Value)  'データ書き込み行数

        Try
            ' Or on two Integers is a bitwise Or. When both columns are 2 the left side is 2, so a
            ' data column of 2 fails.
            If (m_intTimeX Or m_intTitleX) = m_intDataX Then Exit Function '時間項目、タイトル項目がデータ列と重ならない事
            If (m_intDataY Or m_intTimeY) = m_intTitleY Then Exit Function 'データ項目、時間項目がタイトル行と重ならない事
            ' The time and title items must share a column, and the next check requires the data
            ' and time items to share a row.
            If m_intTimeX <> m_intTitleX Then Exit Function      '時間項目とタイトル項目は同じ列であること
            If m_intDataY <> m_intTimeY Then Exit Function      'データ項目と時間項目は同じ行であること

            'データは有効な数値を入れる
            m_Row = m_intDataX - 1

            ' Example: with a time column of 1, a data column of 2 gives 2 - 1 = 1, which passes,
            ' while a data column of 1 fails.
            If m_Row < 1 Or m_Row < m_intTimeX Then 'データー列数が１以下の場合、時間項目に重なる場合
                Exit Function
            End If
            ' Example: with a title row of 1, a data row of 6 gives 6 - 5 = 1, which passes, while
            ' a data row of 5 fails.
            m_Row = m_intDataY - 5
            If m_Row < 1 Or m_Row < m_intTitleY Then 'データー行数が１以下の場合、タイトルに重なる場合
                Exit Function
            End If

            m_intFlag = 0
        Catch Ex As Exception
            m_intFlag = 99
        Finally
            m_CheckAreaTemplate2 = m_intFlag
        End Try
    End Function
#End Region
#End Region

#Region "コンボボックス作成"
#Region "DataGridViewComboBoxColumn(タグタイプ)"
    ''' <summary>
    ''' コンボボックス作成（タグ）
    ''' [2008.02.16 9130]曜日、トレンド廃止
    ''' </summary>
    ''' <remarks></remarks>
    Private Function mCreateComboList_Type(ByVal inCmb As DataGridViewComboBoxColumn) As Boolean
        '目的：タグタイプのコンボボックス作成

        Dim myList As New ArrayList

        ' The function returns True unless building the list throws.
        mCreateComboList_Type = True

        Try


            ' Each entry pairs a display name with its tag type value. The column shows Name and
            ' stores Id, so cells hold the enumeration value.
            myList.Add(New stcCmbList("瞬時値", clsDataManage_DataTag.enTagType.TagType_PresentValue))
            myList.Add(New stcCmbList("差分値", clsDataManage_DataTag.enTagType.TagType_DiffValue))
            myList.Add(New stcCmbList("デマンド値", clsDataManage_DataTag.enTagType.TagType_Demand))
            myList.Add(New stcCmbList("定数値", clsDataManage_DataTag.enTagType.TagType_ConstValue))

            ' The calculation entry is offered only while m_blnOperationFlag is True when the
            ' column is built.
            If m_blnOperationFlag = True Then
                myList.Add(New stcCmbList("演算式", clsDataManage_DataTag.enTagType.TagType_Calculate))    '2008.11.27 追加
            End If

            ' The data source is assigned before DisplayMember and ValueMember, and those two
            ' names must match the stcCmbList properties.
            inCmb.DataSource = myList
            inCmb.DisplayMember = "Name"
            inCmb.ValueMember = "Id"

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("タイプリスト作成中にエラーが発生しました。." & _
                 ControlChars.CrLf & ex.Message, "Error", _
                System.Windows.Forms.MessageBoxButtons.OK, _
                System.Windows.Forms.MessageBoxIcon.Error)
            ' On failure the message is shown, and False tells the caller that the column has no
            ' list.
            mCreateComboList_Type = False
        End Try
    End Function
#End Region


#End Region

End Class
