' Event handlers for the point tab of frmTool keep its spinners and point grid in step with
' gPageFile. Each change is written into the page whose 1-based number numPg2_Page shows, stored
' at index Page-1. Setting the data-area row or column spreads derived positions to the finding,
' date, collection and statistics fields, after checks against limits of 9999 rows and 999
' columns. Grid edits to unit, decimal places, multiplier, operation and sample shift are
' validated, mirrored onto radio buttons and stored per point row. The value handlers do nothing
' while m_blnFirstFlg or m_blnChangeFlg is set, and a page reload raises m_blnChangeFlg; edits
' that finish normally end by calling mChangedTagPagesText(1).
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Public Class frmTool
	Inherits System.Windows.Forms.Form
	
	''<summary>
	'' 指定ページから開始ボタン押下した際の「開始」ページ
	''</summary>
	''<remarks></remarks>
	''<summary>
	'' 新規データ取得などの初期化が済んでいるかのフラグ
	''</summary>
	''<remarks></remarks>
	
	' カーソルを移動する行
	
#Region "ポイント画面"
	
	Private Sub numPg2_DataRow_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPg2_DataRow.ValueChanged
        ' rMaxRow receives the statistics row that StatisticsDataRow derives from the new data
        ' row, and it is used only for the 9999 limit test below.
        Dim rMaxRow As Integer
		
        ' Nothing is written while either flag is set, so loading a page, which raises
        ' m_blnChangeFlg, does not echo its values back into gPageFile. Page 0 means no page is
        ' selected; because pages are stored at index Page-1, it would otherwise address index -1.
        If (m_blnFirstFlg = False And m_blnChangeFlg = False) Then
            If numPg2_Page.Value = 0 Then
                Exit Sub
            End If

            rMaxRow = CInt(StatisticsDataRow(Convert.ToInt32(numPg2_DataRow.Value), rMaxRow))  '統計データ行数の最大取得
            If numPg2_DataRow.Value = 0 Then
                gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).DataRow = 0
            Else
                ' Once a nonzero row is chosen, the minimum rises to 1, so the spinner can no
                ' longer be stepped back down to 0.
                numPg2_DataRow.Minimum = 1
                gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).DataRow = Convert.ToInt32(numPg2_DataRow.Value)
            End If


            ' The data row is already stored above. On either limit exit the page keeps the new
            ' DataRow, while the dependent rows keep their old values and the tag count is not
            ' recomputed.
            If numPg2_DataRow.Value <> 0 Then
                ' The date data sits three rows below the data row, so the limit is hit when
                ' DataRow + 3 exceeds 9999. For example, DataRow 9997 gives 10000 and is refused.
                If numPg2_DataRow.Value + 3 > 9999 Then
                    'メッセージを表示する
                    MsgBox("日時データの行数が上限を超えます。" & vbCrLf & "データ部の行数を小さくしてください。", MsgBoxStyle.OkOnly, "エラー")
                    Exit Sub
                ElseIf rMaxRow > 9999 Then
                    'メッセージを表示する
                    MsgBox("統計データの行数が上限を超えます。" & vbCrLf & "データ部の行数を小さくしてください。", MsgBoxStyle.OkOnly, "エラー")
                    Exit Sub
                Else
                    If numPg2_DataRow.Value = 0 Then
                        numPg2_FindingRow.Value = numPg2_FindingRow.Minimum
                        numPg2_DateDataRow.Value = numPg2_DateDataRow.Minimum + 3
                        numPg2_CollectionDataRow.Value = numPg2_CollectionDataRow.Minimum + 3
                        numPg2_StatisticsDataRow.Value = StatisticsDataRow(Convert.ToInt32(numPg2_StatisticsDataRow.Minimum), numPg2_StatisticsDataRow.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).FindingRow = Convert.ToInt32(numPg2_FindingRow.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).DateDataRow = Convert.ToInt32(numPg2_DateDataRow.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).CollectionDataRow = Convert.ToInt32(numPg2_CollectionDataRow.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).StatisticsDataRow = Convert.ToInt32(numPg2_StatisticsDataRow.Value)
                    Else
                        ' The finding row equals the data row, the date and collection rows are
                        ' three below it, and the statistics row comes from StatisticsDataRow. For
                        ' DataRow 10 this gives finding 10, date 13 and collection 13, and each
                        ' value is copied into the current page.
                        numPg2_FindingRow.Value = numPg2_DataRow.Value
                        numPg2_DateDataRow.Value = numPg2_DataRow.Value + 3
                        numPg2_CollectionDataRow.Value = numPg2_DataRow.Value + 3
                        numPg2_StatisticsDataRow.Value = StatisticsDataRow(Convert.ToInt32(numPg2_DataRow.Value), numPg2_StatisticsDataRow.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).FindingRow = Convert.ToInt32(numPg2_FindingRow.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).DateDataRow = Convert.ToInt32(numPg2_DateDataRow.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).CollectionDataRow = Convert.ToInt32(numPg2_CollectionDataRow.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).StatisticsDataRow = Convert.ToInt32(numPg2_StatisticsDataRow.Value)
                    End If
                End If
            End If
            ' フラグ個数の計算
            mChangedTagPagesText(1)
        End If


    End Sub
	
    ''' <summary>
    ''' Highlights the data column spinner and tints the four column spinners whose values it
    ''' drives; LostFocus turns them all white again.
    ''' </summary>
    Private Sub numPg2_DataCol_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPg2_DataCol.GotFocus
        numPg2_DataCol.BackColor = System.Drawing.Color.LightBlue
        numPg2_FindingCol.BackColor = System.Drawing.Color.LightCyan
        numPg2_DateDataCol.BackColor = System.Drawing.Color.LightCyan
        numPg2_CollectionDataCol.BackColor = System.Drawing.Color.LightCyan
        numPg2_StatisticsDataCol.BackColor = System.Drawing.Color.LightCyan
    End Sub

    Private Sub numPg2_DataCol_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPg2_DataCol.LostFocus
        ' A cleared spinner is treated as column 0: the page stores 0 and the minimum drops to -1,
        ' so 0 is accepted again after ValueChanged raised it to 1. The text is blanked after
        ' setting Value so the box still shows empty.
        If Me.numPg2_DataCol.Text = "" Then
            gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).DataCol = 0
            numPg2_DataCol.Minimum = -1
            numPg2_DataCol.Value = 0
            numPg2_DataCol.Text = ""
        End If
        numPg2_DataCol.BackColor = System.Drawing.Color.White
        numPg2_FindingCol.BackColor = System.Drawing.Color.White
        numPg2_DateDataCol.BackColor = System.Drawing.Color.White
        numPg2_CollectionDataCol.BackColor = System.Drawing.Color.White
        numPg2_StatisticsDataCol.BackColor = System.Drawing.Color.White
    End Sub

    Private Sub numPg2_DataCol_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPg2_DataCol.ValueChanged

        ' Same guards as the row handler: no writes while m_blnFirstFlg is set, without a selected
        ' page, or while a page is being loaded.
        If m_blnFirstFlg = False Then
            If Me.numPg2_Page.Value = 0 Then
                Exit Sub
            End If
            If m_blnChangeFlg = True Then
                Exit Sub
            End If

            If numPg2_DataCol.Value = 0 Then
                gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).DataCol = 0
            Else
                numPg2_DataCol.Minimum = 1
                gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).DataCol = Convert.ToInt32(numPg2_DataCol.Value)
            End If

            If numPg2_DataCol.Value <> 0 Then
                ' Columns use a 999 limit and a single offset, so DataCol 999 gives 1000 and is
                ' refused. As with rows, DataCol is already stored before this exit and the
                ' dependent columns are left unchanged.
                If numPg2_DataCol.Value + 1 > 999 Then
                    'メッセージを表示する
                    MsgBox("日時データの列数が上限を超えます。" & vbCrLf & "データ部の列数を小さくしてください。", MsgBoxStyle.OkOnly, "エラー")
                    Exit Sub
                Else
                    If numPg2_DataCol.Value = 0 Then
                        numPg2_FindingCol.Value = numPg2_FindingCol.Minimum + 1
                        numPg2_DateDataCol.Value = numPg2_DateDataCol.Minimum
                        numPg2_CollectionDataCol.Value = numPg2_CollectionDataCol.Minimum + 1
                        numPg2_StatisticsDataCol.Value = numPg2_StatisticsDataCol.Minimum + 1
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).FindingCol = Convert.ToInt32(numPg2_FindingCol.Value + 1)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).DateDataCOl = Convert.ToInt32(numPg2_DateDataCol.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).CollectionDataCol = Convert.ToInt32(numPg2_CollectionDataCol.Value + 1)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).StatisticsDataCol = Convert.ToInt32(numPg2_StatisticsDataCol.Value + 1)
                    Else
                        ' The date column equals the data column, while the finding, collection
                        ' and statistics columns sit one to the right. For DataCol 5 this gives
                        ' date 5 and the other three 6.
                        numPg2_FindingCol.Value = numPg2_DataCol.Value + 1
                        numPg2_DateDataCol.Value = numPg2_DataCol.Value
                        numPg2_CollectionDataCol.Value = numPg2_DataCol.Value + 1
                        numPg2_StatisticsDataCol.Value = numPg2_DataCol.Value + 1
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).FindingCol = Convert.ToInt32(numPg2_DataCol.Value + 1)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).DateDataCOl = Convert.ToInt32(numPg2_DataCol.Value)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).CollectionDataCol = Convert.ToInt32(numPg2_DataCol.Value + 1)
                        gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).StatisticsDataCol = Convert.ToInt32(numPg2_DataCol.Value + 1)
                    End If
                End If
            End If
            ' フラグ個数の計算
            Call mChangedTagPagesText(1)
        End If


    End Sub
	
    Private Sub gridPg2_SelectPoint_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPg2_SelectPoint.CellEndEdit
        ' The (4) bound gives five buttons indexed by operation code 0 to 4. Code 0 maps to
        ' rdPg2_Calculate05 and codes 1 to 4 map to rdPg2_Calculate01 to 04.
        Dim radioButton_Conll(4) As System.Windows.Forms.RadioButton

        radioButton_Conll(0) = rdPg2_Calculate05
        radioButton_Conll(1) = rdPg2_Calculate01
        radioButton_Conll(2) = rdPg2_Calculate02
        radioButton_Conll(3) = rdPg2_Calculate03
        radioButton_Conll(4) = rdPg2_Calculate04

        Try
            Dim aaa As String
            Dim lngIndex As Long
            ' Grid columns have fixed meanings: 5 unit, 6 decimal places, 7 multiplier, 8
            ' operation, 11 sample shift; edits in other columns save nothing here. The grid row
            ' index is used directly as the PointData index of the current page.
            Select Case e.ColumnIndex
                Case 5
                    gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).PointData(e.RowIndex).Unit = gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value
                Case 6 ' 小数点位置
                    ' Decimal places must be a number from 0 to 9; anything else, text included,
                    ' becomes 2 before saving. The stored value therefore always falls in that
                    ' range, e.g. "9.6" rounds to 10 and is replaced.
                    If IsNumeric(gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value) Then
                        If CInt(gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value) < 0 Or CInt(gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value) > 9 Then
                            gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = "2"
                        End If
                    Else
                        gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = "2"
                    End If
                    gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).PointData(e.RowIndex).DecimalPoint = CInt(gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value)
                Case 7 ' 乗数
                    ' The multiplier is saved as the cell value without conversion. Numeric text
                    ' longer than 12 characters, or starting with a minus sign, is reset to 1 with
                    ' a message; non-numeric text is reset to 1 without one.
                    If IsNumeric(gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value) Then
                        If Len(gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value) > 12 Then
                            MsgBox("入力桁数が大きすぎます。")
                            gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = "1"
                        End If
                        ' IndexOf returns 0 only when the text begins with "-"; a minus elsewhere,
                        ' as in the numeric text 1E-5, passes. After a length reset the value is
                        ' "1", so this test finds no sign.
                        lngIndex = gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value.indexof("-")
                        If lngIndex = 0 Then
                            MsgBox("乗数の入力はマイナス以外の値を入力して下さい。")
                            gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = "1"
                        End If
                    Else
                        gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = "1"
                    End If
                    gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).PointData(e.RowIndex).Digit = gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value
                Case 8 ' 演算
                    ' The combo text is replaced in place by its numeric code: × 1, ÷ 2, ＋ 3, － 4,
                    ' 使用しない 0. Any other value is left as it is.
                    aaa = gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value
                    Select Case aaa
                        Case "×"
                            gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = 1
                        Case "÷"
                            gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = 2
                        Case "＋"
                            gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = 3
                        Case "－"
                            gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = 4
                        Case "使用しない"
                            gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value = 0
                    End Select
                    ' m_intRow holds the edited row only while the radio button is being checked,
                    ' and goes back to -1 right after.
                    m_intRow = e.RowIndex
                    ' The code picks the radio button through the array; for example, code 2
                    ' checks rdPg2_Calculate02. A value outside 0 to 4 fails this lookup and lands
                    ' in the Catch, so Calculate is not stored.
                    radioButton_Conll(gridPg2_SelectPoint.Item(8, e.RowIndex).Value).Checked = True
                    m_intRow = -1
                    ' The page keeps the code that the cell now holds, not the text read before.
                    gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).PointData(e.RowIndex).Calculate = gridPg2_SelectPoint.Item(8, e.RowIndex).Value
                Case 11 ' サンプル
                    aaa = gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value
                    m_intRow = e.RowIndex
                    ' Shift values 9 down to -9 map to rdPg2_SumMove00 through 18, using index 9
                    ' minus the value; for example, -3 checks rdPg2_SumMove12. Other values check
                    ' no button but are still stored as SumMove.
                    Select Case aaa
                        Case "9"
                            rdPg2_SumMove00.Checked = True
                        Case "8"
                            rdPg2_SumMove01.Checked = True
                        Case "7"
                            rdPg2_SumMove02.Checked = True
                        Case "6"
                            rdPg2_SumMove03.Checked = True
                        Case "5"
                            rdPg2_SumMove04.Checked = True
                        Case "4"
                            rdPg2_SumMove05.Checked = True
                        Case "3"
                            rdPg2_SumMove06.Checked = True
                        Case "2"
                            rdPg2_SumMove07.Checked = True
                        Case "1"
                            rdPg2_SumMove08.Checked = True
                        Case "0"
                            rdPg2_SumMove09.Checked = True
                        Case "-1"
                            rdPg2_SumMove10.Checked = True
                        Case "-2"
                            rdPg2_SumMove11.Checked = True
                        Case "-3"
                            rdPg2_SumMove12.Checked = True
                        Case "-4"
                            rdPg2_SumMove13.Checked = True
                        Case "-5"
                            rdPg2_SumMove14.Checked = True
                        Case "-6"
                            rdPg2_SumMove15.Checked = True
                        Case "-7"
                            rdPg2_SumMove16.Checked = True
                        Case "-8"
                            rdPg2_SumMove17.Checked = True
                        Case "-9"
                            rdPg2_SumMove18.Checked = True
                    End Select
                    m_intRow = -1
                    gPageFile.Page(Convert.ToInt32(numPg2_Page.Value - 1)).PointData(e.RowIndex).SumMove = gridPg2_SelectPoint.Item(e.ColumnIndex, e.RowIndex).Value
            End Select
        Catch ex As Exception
            ' Any error is shown with the handler name appended; the Finally block and the tag
            ' count update below still run.
            Windows.Forms.MessageBox.Show(ex.Message & "【gridPg2_SelectPoint_CellEndEdit】", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' m_blnLine is set after every cell edit, whether it succeeded or failed.
            m_blnLine = True
        End Try

        ' フラグ個数の計算
        Call mChangedTagPagesText(1)

    End Sub


    Private Sub numPg2_Page_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPg2_Page.ValueChanged
        ' Raising m_blnChangeFlg while mTabPage2_Setting loads the chosen page makes the DataRow
        ' and DataCol handlers return early. Values set during the load are therefore not written
        ' back as edits, and the flag is cleared once loading finishes.
        m_blnChangeFlg = True

        Dim intPageNo = Convert.ToInt32(numPg2_Page.Value)

        mTabPage2_Setting(intPageNo)

        m_blnChangeFlg = False

    End Sub


#End Region

#Region "開始/中止ボタン"

    ''' <summary>
    ''' 操作選択 開始
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Every tab switch resets m_CopyPageNo to -1, restyles the point tab buttons and clears
        ' the status text, whichever tab is chosen.
        m_CopyPageNo = -1 '' 開始ページ番号初期化
        mTabPage2_SetButtonStyle()
        lbStatusLabel.Text = ""


        ' Tab 1 is the point screen. It is reloaded from the page number currently in numPg2_Page,
        ' and then mTabPage2_SetMasterPoint runs.
        If 1 = TabControl1.SelectedIndex Then '' 座標画面
            ' 座標画面
            mTabPage2_Setting(numPg2_Page.Value)
            mTabPage2_SetMasterPoint()
        End If
        If 2 = TabControl1.SelectedIndex Then
            ' タグ画面

            Dim blnReturn As Boolean = True

            ' Judgement runs before the grid and tab are reset. Its result goes into
            ' m_FlagInitialize only after mTabPage3_Initialize and the button styling, so those
            ' calls still see the previous flag value.
            blnReturn = Judgement()

            mDataTag_InitDataTag(gridPg3_NewPointList)
            gridPg3_NewPointList.Enabled = True

            mTabPage3_Initialize() '' タグ画面初期化処理
            mTagPage3_SetButtonStyle()

            m_FlagInitialize = blnReturn '' 新規かどうかを判定（新規：True, 既存：False）

            ' Clearing moNowCurrentRow first and then calling the current-cell handler directly,
            ' with Nothing as event arguments, runs that handler once for the freshly initialized
            ' grid without a user click.
            moNowCurrentRow = Nothing
            Call gridPg3_NewPointList_CurrentCellChanged(gridPg3_NewPointList, Nothing)

        End If

	End Sub

#End Region

End Class
