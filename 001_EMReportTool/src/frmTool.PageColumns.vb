' Handles the report tool form's template, page-layout and point-grid controls. Buttons open
' template sheets or pick a folder, combo columns get fixed Name/Id lists, and each numeric box or
' combo on the page tab writes its value into gPageFile.Page at index numPg2_Page.Value - 1 before
' calling mChangedTagPagesText. The page-tab value handlers other than the sheet-name box return
' early while m_blnFirstFlg is True, so setting those controls in code then leaves the page data
' untouched. The daily interval combo stores minutes in ReportTypeD and recomputes the statistics
' start row through StatisticsDataRow, and StatisticsDataRowCheck repeats those offsets from
' stored page data. An empty numeric box is reset to 1 when it loses focus.
Option Explicit On

Partial Public Class frmTool
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills a combo column with four fixed entries whose Id values 0 to 3 follow the listed order
    ''' of value kinds. The result starts as True through the function name and becomes False only
    ''' when an exception is caught, after a message box.
    ''' </summary>
    Private Function mCreateComboList_Kind(ByVal inCmb As DataGridViewComboBoxColumn) As Boolean
        Dim arrList As New ArrayList
        mCreateComboList_Kind = True

        Try
            arrList.Add(New stcCmbList("正時値", 0))
            arrList.Add(New stcCmbList("平均値", 1))
            arrList.Add(New stcCmbList("最大値", 2))
            arrList.Add(New stcCmbList("最小値", 3))

            ' DisplayMember and ValueMember name the Name and Id members of stcCmbList, so the
            ' column shows the text and stores the number.
            inCmb.DataSource = arrList
            inCmb.DisplayMember = "Name"
            inCmb.ValueMember = "Id"

        Catch ex As Exception
            MessageBox.Show("種類リスト作成中にエラーが発生しました。." & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Setting Visible shows frmEntryEq without blocking, so this form stays usable while the other
    ''' one is open.
    ''' </summary>
    Private Sub cmdMacine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'パルスコンフィグ登録画面
        frmEntryEq.Visible = True

    End Sub

    ''' <summary>
    ''' File.Exists is false for an empty path, so the order of tests matters. An existing file
    ''' opens the sheet editor with m_strDayReport, an empty box gets the missing-name message, and
    ''' any other text reaches the last branch as a file that isn't there.
    ''' </summary>
    Private Sub btnPg1_Edit1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg1_Edit1.Click

        'ファイルが存在する場合
        If System.IO.File.Exists(txtPg1_TempDay.Text) Then
            '日次帳票の編集画面
            Call subTempSheetEdit(txtPg1_TempDay.Text, m_strDayReport)
            'ファイルが指定されていません
        ElseIf txtPg1_TempDay.Text = "" Then
            MessageBox.Show("日報のテンプレートにファイル名が入力されていません。", "エラー", _
                                                           MessageBoxButtons.OK, _
                                                           MessageBoxIcon.Exclamation)
            'ファイルが存在しない場合
        ElseIf System.IO.File.Exists(txtPg1_TempDay.Text) = False Then
            MessageBox.Show("指定した日報のファイルが見つかりません。", "エラー", _
                                                           MessageBoxButtons.OK, _
                                                           MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Same three-way check as the daily button, for the monthly template and m_strMonthReport.
    ''' </summary>
    Private Sub btnPg1_Edit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg1_Edit2.Click
        'ファイルが存在する場合
        If System.IO.File.Exists(txtPg1_TempMonth.Text) Then
            '月次帳票の編集画面
            Call subTempSheetEdit(txtPg1_TempMonth.Text, m_strMonthReport)
            'ファイルが指定されていない場合
        ElseIf txtPg1_TempMonth.Text = "" Then
            MessageBox.Show("月報のテンプレートにファイル名が入力されていません。", "エラー", _
                                                           MessageBoxButtons.OK, _
                                                           MessageBoxIcon.Exclamation)
            'ファイルが存在しない場合
        ElseIf System.IO.File.Exists(txtPg1_TempMonth.Text) = False Then
            MessageBox.Show("指定した月報のファイルが見つかりません。", "エラー", _
                                                           MessageBoxButtons.OK, _
                                                           MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Same three-way check as the daily button, for the yearly template and m_strYearReport.
    ''' </summary>
    Private Sub btnPg1_Edit3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg1_Edit3.Click

        'ファイルが存在する場合
        If System.IO.File.Exists(txtPg1_TempYear.Text) Then
            '年次帳票の編集画面
            Call subTempSheetEdit(txtPg1_TempYear.Text, m_strYearReport)
            'ファイルが指定されていない場合
        ElseIf txtPg1_TempYear.Text = "" Then
            MessageBox.Show("年報のテンプレートにファイル名が入力されていません。", "エラー", _
                                                           MessageBoxButtons.OK, _
                                                           MessageBoxIcon.Exclamation)
            'ファイルが存在しない場合
        ElseIf System.IO.File.Exists(txtPg1_TempYear.Text) = False Then
            MessageBox.Show("指定した年報のファイルが見つかりません。", "エラー", _
                                                           MessageBoxButtons.OK, _
                                                           MessageBoxIcon.Exclamation)
        End If

    End Sub

    ''' <summary>
    ''' Both option buttons raise this handler, and whichever one is checked at that moment decides
    ''' whether the TagName column of the new-point grid is shown. Either way mChangedTagPagesText
    ''' gets 0, the value the first-tab folder button also passes, not the 1 used by the page-tab
    ''' controls.
    ''' </summary>
    Private Sub rdoTagShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoTagShow.CheckedChanged, rdoTagNonShow.CheckedChanged

        If m_blnFirstFlg = False Then
            If rdoTagShow.Checked = True Then

                ' The column is looked up by name only once the grid has a DataSource, so an
                ' unbound grid is never indexed.
                If gridPg3_NewPointList.DataSource IsNot Nothing Then
                    gridPg3_NewPointList.Columns("TagName").Visible = True
                End If

                'タグ更新
                Call mChangedTagPagesText(0)

            ElseIf rdoTagNonShow.Checked = True Then

                If gridPg3_NewPointList.DataSource IsNot Nothing Then
                    gridPg3_NewPointList.Columns("TagName").Visible = False
                End If

                'タグ更新
                Call mChangedTagPagesText(0)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Any cell click in the selected-point grid sets m_blnLine, whatever its row or column; this
    ''' handler never clears it.
    ''' </summary>
    Private Sub gridPg2_SelectPoint_CellClick(ByVal sender As Object, _
                                              ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPg2_SelectPoint.CellClick
        m_blnLine = True

    End Sub

    ''' <summary>
    ''' Ids 1 to 4 are the four operators, and 0, listed last, is the entry for using none. These
    ''' are the same codes rdPg2_Calculate_CheckedChanged writes into column 8 of the point grid, so
    ''' a cell set by those buttons shows the matching entry.
    ''' </summary>
    Private Function mCreateComboList_Calculate(ByVal inCmb As DataGridViewComboBoxColumn) As Boolean
        Dim arrList As New ArrayList
        mCreateComboList_Calculate = True

        Try
            arrList.Add(New stcCmbList("×", 1))
            arrList.Add(New stcCmbList("÷", 2))
            arrList.Add(New stcCmbList("＋", 3))
            arrList.Add(New stcCmbList("－", 4))
            arrList.Add(New stcCmbList("使用しない", 0))

            inCmb.DataSource = arrList
            inCmb.DisplayMember = "Name"
            inCmb.ValueMember = "Id"

        Catch ex As Exception
            MessageBox.Show("四則演算のリスト作成中にエラーが発生しました。." & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Offers the shift values 9 down to -9 in descending order, each Name being the text of its
    ''' own Id, so picking "-3" stores -3.
    ''' </summary>
    Private Function mCreateComboList_SUM(ByVal inCmb As DataGridViewComboBoxColumn) As Boolean
        Dim arrList As New ArrayList
        mCreateComboList_SUM = True

        Try

            arrList.Add(New stcCmbList("9", 9))
            arrList.Add(New stcCmbList("8", 8))
            arrList.Add(New stcCmbList("7", 7))
            arrList.Add(New stcCmbList("6", 6))
            arrList.Add(New stcCmbList("5", 5))
            arrList.Add(New stcCmbList("4", 4))
            arrList.Add(New stcCmbList("3", 3))
            arrList.Add(New stcCmbList("2", 2))
            arrList.Add(New stcCmbList("1", 1))
            arrList.Add(New stcCmbList("0", 0))
            arrList.Add(New stcCmbList("-1", -1))
            arrList.Add(New stcCmbList("-2", -2))
            arrList.Add(New stcCmbList("-3", -3))
            arrList.Add(New stcCmbList("-4", -4))
            arrList.Add(New stcCmbList("-5", -5))
            arrList.Add(New stcCmbList("-6", -6))
            arrList.Add(New stcCmbList("-7", -7))
            arrList.Add(New stcCmbList("-8", -8))
            arrList.Add(New stcCmbList("-9", -9))

            inCmb.DataSource = arrList
            inCmb.DisplayMember = "Name"
            inCmb.ValueMember = "Id"

        Catch ex As Exception
            MessageBox.Show("合計移動桁リスト作成中にエラーが発生しました。." & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' An emptied box can keep its old Value while showing no text. Dropping Minimum to 0 and
    ''' setting Value to 0, then raising Minimum to 1 and setting Value to 1, makes the last step a
    ''' real change even when Value was already 1. The box then shows 1 again, and its ValueChanged
    ''' handler runs with 1 as the last value.
    ''' </summary>
    Private Sub numPg2_FindingRow_LostFocus(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles numPg2_FindingRow.LostFocus

        If numPg2_FindingRow.Text = "" Then
            numPg2_FindingRow.Minimum = 0
            numPg2_FindingRow.Value = numPg2_FindingRow.Minimum
            numPg2_FindingRow.Minimum = 1
            numPg2_FindingRow.Value = numPg2_FindingRow.Minimum
        End If

    End Sub

    ''' <summary>
    ''' Writes the finding row into the page shown by numPg2_Page. That control is 1-based while
    ''' Page is indexed from 0, so page 3 updates Page(2).
    ''' </summary>
    Private Sub numPg2_FindingRow_ValueChanged(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) Handles numPg2_FindingRow.ValueChanged

        If m_blnFirstFlg = True Then
            Exit Sub
        Else
            '検索行更新
            gPageFile.Page(numPg2_Page.Value - 1).FindingRow = CInt(numPg2_FindingRow.Value)
            'タグ更新
            Call mChangedTagPagesText(1)
        End If

    End Sub

    ''' <summary>
    ''' Same empty-box reset to 1 as for the finding row.
    ''' </summary>
    Private Sub numPg2_FindingCol_LostFocus(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles numPg2_FindingCol.LostFocus

        If numPg2_FindingCol.Text = "" Then
            numPg2_FindingCol.Minimum = 0
            numPg2_FindingCol.Value = numPg2_FindingCol.Minimum
            numPg2_FindingCol.Minimum = 1
            numPg2_FindingCol.Value = numPg2_FindingCol.Minimum
        End If

    End Sub

    ''' <summary>
    ''' Same write as the finding row, for the finding column of the current page.
    ''' </summary>
    Private Sub numPg2_FindingCol_ValueChanged(ByVal sender As System.Object, _
                                               ByVal e As System.EventArgs) Handles numPg2_FindingCol.ValueChanged

        If m_blnFirstFlg = True Then
            Exit Sub
        Else
            '検索列更新
            gPageFile.Page(numPg2_Page.Value - 1).FindingCol = CInt(numPg2_FindingCol.Value)
            'タグ更新
            Call mChangedTagPagesText(1)
        End If

    End Sub

    ''' <summary>
    ''' Same empty-box reset to 1 as for the finding row.
    ''' </summary>
    Private Sub numPg2_DateDataRow_LostFocus(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles numPg2_DateDataRow.LostFocus

        If numPg2_DateDataRow.Text = "" Then
            numPg2_DateDataRow.Minimum = 0
            numPg2_DateDataRow.Value = numPg2_DateDataRow.Minimum
            numPg2_DateDataRow.Minimum = 1
            numPg2_DateDataRow.Value = numPg2_DateDataRow.Minimum
        End If

    End Sub

    ''' <summary>
    ''' Stores the date data row of the current page, using the same 1-based to 0-based page index
    ''' as the finding row.
    ''' </summary>
    Private Sub numPg2_DateDataRow_ValueChanged(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles numPg2_DateDataRow.ValueChanged

        If m_blnFirstFlg = True Then
            Exit Sub
        Else
            '日時データ行更新
            gPageFile.Page(numPg2_Page.Value - 1).DateDataRow = CInt(numPg2_DateDataRow.Value)
            'タグ更新
            Call mChangedTagPagesText(1)
        End If

    End Sub

    ''' <summary>
    ''' Same empty-box reset to 1 as for the finding row.
    ''' </summary>
    Private Sub numPg2_DateDataCol_LostFocus(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles numPg2_DateDataCol.LostFocus

        If numPg2_DateDataCol.Text = "" Then
            numPg2_DateDataCol.Minimum = 0
            numPg2_DateDataCol.Value = numPg2_DateDataCol.Minimum
            numPg2_DateDataCol.Minimum = 1
            numPg2_DateDataCol.Value = numPg2_DateDataCol.Minimum
        End If

    End Sub

    ''' <summary>
    ''' Stores the date data column into the page's DateDataCOl member, with the same page index
    ''' step.
    ''' </summary>
    Private Sub numPg2_DateDataCol_ValueChanged(ByVal sender As System.Object, _
                                                ByVal e As System.EventArgs) Handles numPg2_DateDataCol.ValueChanged

        If m_blnFirstFlg = True Then
            Exit Sub
        Else
            '日時データ列更新
            gPageFile.Page(numPg2_Page.Value - 1).DateDataCOl = CInt(numPg2_DateDataCol.Value)
            'タグ更新
            Call mChangedTagPagesText(1)
        End If


    End Sub

    ''' <summary>
    ''' Same empty-box reset to 1 as for the finding row.
    ''' </summary>
    Private Sub numPg2_CollectionDataRow_LostFocus(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) Handles numPg2_CollectionDataRow.LostFocus

        If numPg2_CollectionDataRow.Text = "" Then
            numPg2_CollectionDataRow.Minimum = 0
            numPg2_CollectionDataRow.Value = numPg2_CollectionDataRow.Minimum
            numPg2_CollectionDataRow.Minimum = 1
            numPg2_CollectionDataRow.Value = numPg2_CollectionDataRow.Minimum
        End If

    End Sub

    ''' <summary>
    ''' Stores the row of the collection item names for the current page.
    ''' </summary>
    Private Sub numPg2_CollectionDataRow_ValueChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles numPg2_CollectionDataRow.ValueChanged

        If m_blnFirstFlg = True Then
            Exit Sub
        Else
            '収集項目名行更新
            gPageFile.Page(numPg2_Page.Value - 1).CollectionDataRow = CInt(numPg2_CollectionDataRow.Value)
            'タグ更新
            Call mChangedTagPagesText(1)
        End If

    End Sub

    ''' <summary>
    ''' Same empty-box reset to 1 as for the finding row.
    ''' </summary>
    Private Sub numPg2_CollectionDataCol_LostFocus(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) Handles numPg2_CollectionDataCol.LostFocus

        If numPg2_CollectionDataCol.Text = "" Then
            numPg2_CollectionDataCol.Minimum = 0
            numPg2_CollectionDataCol.Value = numPg2_CollectionDataCol.Minimum
            numPg2_CollectionDataCol.Minimum = 1
            numPg2_CollectionDataCol.Value = numPg2_CollectionDataCol.Minimum
        End If

    End Sub

    ''' <summary>
    ''' Stores the column of the collection item names for the current page.
    ''' </summary>
    Private Sub numPg2_CollectionDataCol_ValueChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles numPg2_CollectionDataCol.ValueChanged

        If m_blnFirstFlg = True Then
            Exit Sub
        Else
            '収集項目名列更新
            gPageFile.Page(numPg2_Page.Value - 1).CollectionDataCol = CInt(numPg2_CollectionDataCol.Value)
            'タグ更新
            Call mChangedTagPagesText(1)
        End If

    End Sub

    ''' <summary>
    ''' Same empty-box reset to 1 as for the finding row.
    ''' </summary>
    Private Sub numPg2_StatisticsDataRow_LostFocus(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) Handles numPg2_StatisticsDataRow.LostFocus

        If numPg2_StatisticsDataRow.Text = "" Then
            numPg2_StatisticsDataRow.Minimum = 0
            numPg2_StatisticsDataRow.Value = numPg2_StatisticsDataRow.Minimum
            numPg2_StatisticsDataRow.Minimum = 1
            numPg2_StatisticsDataRow.Value = numPg2_StatisticsDataRow.Minimum
        End If

    End Sub

    ''' <summary>
    ''' Besides the first-load guard, this box alone also skips writing while m_blnChangeFlg is
    ''' True. The interval combo below sets this box's Value in code, and this handler then stores
    ''' that value in the page unless the flag is set.
    ''' </summary>
    Private Sub numPg2_StatisticsDataRow_ValueChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles numPg2_StatisticsDataRow.ValueChanged

        If m_blnFirstFlg = True Then
            Exit Sub
        End If

        If m_blnChangeFlg = True Then
            Exit Sub
        Else
            '統計データ始行更新
            gPageFile.Page(numPg2_Page.Value - 1).StatisticsDataRow = CInt(numPg2_StatisticsDataRow.Value)
            'タグ更新
            Call mChangedTagPagesText(1)
        End If

    End Sub

    ''' <summary>
    ''' Same empty-box reset to 1 as for the finding row.
    ''' </summary>
    Private Sub numPg2_StatisticsDataCol_LostFocus(ByVal sender As System.Object, _
                                                   ByVal e As System.EventArgs) Handles numPg2_StatisticsDataCol.LostFocus

        If numPg2_StatisticsDataCol.Text = "" Then
            numPg2_StatisticsDataCol.Minimum = 0
            numPg2_StatisticsDataCol.Value = numPg2_StatisticsDataCol.Minimum
            numPg2_StatisticsDataCol.Minimum = 1
            numPg2_StatisticsDataCol.Value = numPg2_StatisticsDataCol.Minimum
        End If

    End Sub

    ''' <summary>
    ''' Stores the statistics column of the current page. Unlike the statistics row, this box has no
    ''' m_blnChangeFlg guard.
    ''' </summary>
    Private Sub numPg2_StatisticsDataCol_ValueChanged(ByVal sender As System.Object, _
                                                      ByVal e As System.EventArgs) Handles numPg2_StatisticsDataCol.ValueChanged

        If m_blnFirstFlg = True Then
            Exit Sub
        Else
            '統計データ列更新
            gPageFile.Page(numPg2_Page.Value - 1).StatisticsDataCol = CInt(numPg2_StatisticsDataCol.Value)
            'タグ更新
            Call mChangedTagPagesText(1)
        End If

    End Sub

    ''' <summary>
    ''' Tints the statistics start row box while the interval combo has focus, because a new
    ''' interval choice rewrites that box. Losing focus sets it back to white.
    ''' </summary>
    Private Sub cmbPg2_ReportTypeD_GotFocus(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) Handles cmbPg2_ReportTypeD.GotFocus
        numPg2_StatisticsDataRow.BackColor = System.Drawing.Color.LightCyan

    End Sub

    Private Sub cmbPg2_ReportTypeD_LostFocus(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles cmbPg2_ReportTypeD.LostFocus
        numPg2_StatisticsDataRow.BackColor = System.Drawing.Color.White
    End Sub

    ''' <summary>
    ''' Stores the daily interval in minutes and recomputes the statistics start row, but only when
    ''' the data row box isn't 0. With 0, nothing is stored and only mChangedTagPagesText runs.
    ''' </summary>
    Private Sub cmbPg2_ReportTypeD_SelectedIndexChanged(ByVal sender As System.Object, _
                                                        ByVal e As System.EventArgs) Handles cmbPg2_ReportTypeD.SelectedIndexChanged
        Dim iTemp As Integer

        If m_blnFirstFlg = True Then
            Exit Sub
        End If

        If numPg2_DataRow.Value <> 0 Then
            '分
            If m_intSelectmode <> 4 Then
                Select Case cmbPg2_ReportTypeD.SelectedIndex
                    Case 0
                        gPageFile.Page(numPg2_Page.Value - 1).ReportTypeD = 1
                    Case 1
                        gPageFile.Page(numPg2_Page.Value - 1).ReportTypeD = 5
                    Case 2
                        gPageFile.Page(numPg2_Page.Value - 1).ReportTypeD = 10
                    Case 3
                        gPageFile.Page(numPg2_Page.Value - 1).ReportTypeD = 15
                    Case 4
                        gPageFile.Page(numPg2_Page.Value - 1).ReportTypeD = 30
                    Case 5
                        gPageFile.Page(numPg2_Page.Value - 1).ReportTypeD = 60
                End Select
                '20分
            Else
                Select Case cmbPg2_ReportTypeD.SelectedIndex
                    Case 0
                        gPageFile.Page(numPg2_Page.Value - 1).ReportTypeD = 15
                    Case 1
                        gPageFile.Page(numPg2_Page.Value - 1).ReportTypeD = 30
                    Case 2
                        gPageFile.Page(numPg2_Page.Value - 1).ReportTypeD = 60
                End Select
            End If

            '統計データ行
            iTemp = StatisticsDataRow(CInt(numPg2_DataRow.Value), iTemp)

            ' iTemp only probes where the statistics block would start. StatisticsDataRow returns
            ' data row + rows per day + 3, so data row 10 at 5 minutes gives 10 + 288 + 3 = 301.
            ' At 1 minute, a data row of 8557 already gives 10000, which is over the 9999 limit.
            If iTemp > 9999 Then

                MsgBox("統計データの行数が上限を超えます。" & vbCrLf & "データ部の行数を小さくしてください。", MsgBoxStyle.OkOnly, "エラー")

                ' This exit comes after ReportTypeD has been stored. It leaves the statistics row
                ' box as it was and skips mChangedTagPagesText.
                Exit Sub
            End If

            ' The box's Value is passed as the ByRef argument and also receives the return value,
            ' so the box ends at the +3 result, 301 in the example above. Its ValueChanged handler
            ' then copies that value into the page.
            numPg2_StatisticsDataRow.Value = CDec(StatisticsDataRow(CInt(numPg2_DataRow.Value), numPg2_StatisticsDataRow.Value))

        End If

        'タグ更新
        Call mChangedTagPagesText(1)

    End Sub

    Private Sub txtPageSheetName_TextChanged(ByVal sender As System.Object, _
                                             ByVal e As System.EventArgs) Handles txtPageSheetName.TextChanged

        ' Page 0 means no page is selected, so there is no index to write; Value - 1 would be -1.
        If numPg2_Page.Value = 0 Then
            Exit Sub
        Else
            gPageFile.Page(numPg2_Page.Value - 1).PageSheetName = txtPageSheetName.Text
        End If

        'タグ更新
        Call mChangedTagPagesText(1)

    End Sub

    Private Sub btnPg1_Refer7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg1_Refer7.Click

        ' Lets the user pick the output folder, starting the dialog from the folder named in the
        ' box.
        Dim intMojiFolder As Integer
        Dim strFOLDERNAME As String

        intMojiFolder = 0
        strFOLDERNAME = ""

        'FolderBrowserDialog1の説明文
        FolderBrowserDialog1.Description = "ファイル出力標準フォルダ　選択"
        '［新しいフォルダ］ボタンを表示する
        FolderBrowserDialog1.ShowNewFolderButton = True

        ' A blank or all-space box starts the dialog in the application directory.
        If Trim(txtPg1_TemporaryFolder.Text) = "" Then
            FolderBrowserDialog1.SelectedPath = My.Application.Info.DirectoryPath
        Else
            ' InStr gives the 1-based position of the first backslash, or 0 if there is none. Text
            ' without a backslash is treated as a name under the application directory, built as
            ' mFolderName of that directory followed by the text. Text with a backslash is used as
            ' it is.
            intMojiFolder = InStr(txtPg1_TemporaryFolder.Text, "\")
            If intMojiFolder = 0 Then
                strFOLDERNAME = mFolderName(My.Application.Info.DirectoryPath) + txtPg1_TemporaryFolder.Text
            Else
                strFOLDERNAME = txtPg1_TemporaryFolder.Text
            End If
            FolderBrowserDialog1.SelectedPath = strFOLDERNAME
        End If

        ' Any result other than Cancel takes the chosen path. Cancel leaves the box and page data
        ' untouched.
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.Cancel Then
            '選択されたフォルダを表示する
            txtPg1_TemporaryFolder.Text = FolderBrowserDialog1.SelectedPath

            'タグ更新
            Call mChangedTagPagesText(0)
        End If


    End Sub

    ''' <summary>
    ''' Returns the statistics start row and leaves data row + rows per period in the ByRef
    ''' argument. Year adds 12, month adds 31, and day adds 1440 divided by the chosen interval; the
    ''' return then adds 3 more. A month report with data row 5 leaves 36 and returns 39.
    ''' </summary>
    Private Function StatisticsDataRow(ByVal intDataRowValue As Integer, ByRef intStatisticsDataRowValue As Integer)

        ' While m_blnFirstFlg is set, or when no report type button is checked, the value passed
        ' in comes back unchanged.
        If m_blnFirstFlg = True Then
            StatisticsDataRow = intStatisticsDataRowValue
            Exit Function
        End If

        If opPg2_ReportTypeY.Checked = True Then
            intStatisticsDataRowValue = intDataRowValue + 12
            StatisticsDataRow = intStatisticsDataRowValue + 3
            Exit Function
        End If

        If opPg2_ReportTypeM.Checked = True Then
            '日付のループ数+行数
            intStatisticsDataRowValue = intDataRowValue + 31
            StatisticsDataRow = intStatisticsDataRowValue + 3
            Exit Function
        End If

        If opPg2_ReportTypeD.Checked = True Then
            ' Combo positions are read with the same mode-4 split as the interval handler. Each
            ' case adds the number of intervals in 1440 minutes, such as 96 for 15 minutes.
            If m_intSelectmode <> 4 Then
                Select Case cmbPg2_ReportTypeD.SelectedIndex
                    Case 0 '1分
                        intStatisticsDataRowValue = intDataRowValue + 1440
                    Case 1 '5分
                        intStatisticsDataRowValue = intDataRowValue + 288
                    Case 2 '10分
                        intStatisticsDataRowValue = intDataRowValue + 144
                    Case 3 '15分
                        intStatisticsDataRowValue = intDataRowValue + 96
                    Case 4 '30分
                        intStatisticsDataRowValue = intDataRowValue + 48
                    Case 5 '60分
                        intStatisticsDataRowValue = intDataRowValue + 24
                    ' An index outside the list, such as -1 with nothing selected, returns the
                    ' argument unchanged and without the +3.
                    Case Else
                        StatisticsDataRow = intStatisticsDataRowValue
                        Exit Function
                End Select
            Else
                Select Case cmbPg2_ReportTypeD.SelectedIndex
                    Case 0 '15分
                        intStatisticsDataRowValue = intDataRowValue + 96
                    Case 1 '30分
                        intStatisticsDataRowValue = intDataRowValue + 48
                    Case 2 '60分
                        intStatisticsDataRowValue = intDataRowValue + 24
                    Case Else
                        StatisticsDataRow = intStatisticsDataRowValue
                        Exit Function
                End Select
            End If

            StatisticsDataRow = intStatisticsDataRowValue + 3
            Exit Function
        End If

        StatisticsDataRow = intStatisticsDataRowValue

    End Function

    ''' <summary>
    ''' Works out the same statistics row from stored page data instead of the controls. ReportType
    ''' 2 adds 12 and 1 adds 31, matching the year and month offsets of StatisticsDataRow, while 0
    ''' adds 1440 divided by ReportTypeD; 3 more are then added. The gPageFile parameter shadows the
    ''' form field of the same name, so the page list passed in is the one read.
    ''' </summary>
    Private Function StatisticsDataRowCheck(ByVal inPageNo As Integer, ByRef gPageFile As clsPages, ByRef intStatisticsDataRowValue As Integer)

        If gPageFile.Page(inPageNo).ReportType = 2 Then
            intStatisticsDataRowValue = gPageFile.Page(inPageNo).DataRow + 12
            StatisticsDataRowCheck = intStatisticsDataRowValue + 3
            Exit Function

        ElseIf gPageFile.Page(inPageNo).ReportType = 1 Then
            '日付のループ数+行数
            intStatisticsDataRowValue = gPageFile.Page(inPageNo).DataRow + 31
            StatisticsDataRowCheck = intStatisticsDataRowValue + 3
            Exit Function

        ElseIf gPageFile.Page(inPageNo).ReportType = 0 Then
            ' In mode 4, only 15, 30 and 60 are divided out, and any other stored interval falls
            ' back to 24 rows, the 60-minute count. The division is floating point, so 1440 / 15
            ' gives 96.0, which becomes an Integer on assignment.
            If m_intSelectmode = 4 Then
                Select Case gPageFile.Page(inPageNo).ReportTypeD
                    Case 15 '15分
                        intStatisticsDataRowValue = gPageFile.Page(inPageNo).DataRow + 1440 / gPageFile.Page(inPageNo).ReportTypeD
                    Case 30 '30分
                        intStatisticsDataRowValue = gPageFile.Page(inPageNo).DataRow + 1440 / gPageFile.Page(inPageNo).ReportTypeD
                    Case 60 '60分
                        intStatisticsDataRowValue = gPageFile.Page(inPageNo).DataRow + 1440 / gPageFile.Page(inPageNo).ReportTypeD
                    Case Else
                        intStatisticsDataRowValue = gPageFile.Page(inPageNo).DataRow + 24
                End Select
            Else
                ' Outside mode 4, every stored interval is divided. A 5-minute page with data row
                ' 20 gives 20 + 288 = 308 and a return of 311.
                intStatisticsDataRowValue = gPageFile.Page(inPageNo).DataRow + 1440 / gPageFile.Page(inPageNo).ReportTypeD
            End If

            StatisticsDataRowCheck = intStatisticsDataRowValue + 3

            Exit Function
        End If

        ' Any other ReportType returns the argument as it came in.
        StatisticsDataRowCheck = intStatisticsDataRowValue

    End Function

    ''' <summary>
    ''' Binds one grid combo cell to the collection list. Each row of gEntryItem becomes an entry
    ''' named by its column 1, with its row index as Id, so row 0 is Id 0.
    ''' </summary>
    Private Function mCreateComboList_EquipmentNamedgv(ByRef inCmb As DataGridViewComboBoxCell) _
                                                                         As Object
        Dim arrList As New ArrayList
        Dim inti As Integer

        mCreateComboList_EquipmentNamedgv = True

        ' With gEntryFile empty, the cell is unbound and True is returned. Past this check, the
        ' return value is the cell that was passed in.
        If gEntryFile.Count = 0 Then
            inCmb.DataSource = Nothing
            Return mCreateComboList_EquipmentNamedgv
        End If

        Try

            For inti = 0 To gEntryItem.GetLength(0) - 1
                arrList.Add(New stcCmbList(gEntryItem(inti, 1), inti))
            Next

            inCmb.DataSource = arrList
            inCmb.DisplayMember = "Name"
            inCmb.ValueMember = "Id"

        Catch ex As Exception
            MessageBox.Show("収集ファイル名リスト作成中にエラーが発生しました。." & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            mCreateComboList_EquipmentNamedgv = False

        End Try

        Return inCmb

    End Function

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Clears only the template file name box; this handler itself writes no page data.
        txtPg2_TemplatFileName.Text = ""
    End Sub

    'ラジオボタン
    Private Sub rdPg2_Calculate_CheckedChanged(ByVal sender As System.Object, _
                                        ByVal e As System.EventArgs) Handles rdPg2_Calculate01.CheckedChanged, rdPg2_Calculate02.CheckedChanged, rdPg2_Calculate03.CheckedChanged, _
                                                                             rdPg2_Calculate04.CheckedChanged, rdPg2_Calculate05.CheckedChanged

        ' Writes the chosen operator code into column 8 of one point-grid row. The codes 1 to 4
        ' and 0 are the Ids of the list from mCreateComboList_Calculate.
        Dim inti As Integer
        Dim intJ As Integer

        ' m_intRow of -1 means no stored row, so the first selected row of the grid is used. If no
        ' row is selected, intJ keeps its default 0 and the first row gets the code.
        If m_intRow = -1 Then
            For inti = 0 To gridPg2_SelectPoint.RowCount - 1
                If gridPg2_SelectPoint.Rows(inti).Selected = True Then
                    intJ = inti
                    Exit For
                End If
            Next

            ' Only one of these buttons can be checked, so at most one write happens. With none
            ' checked, the cell is left as it is.
            If rdPg2_Calculate01.Checked = True Then
                gridPg2_SelectPoint.Item(8, intJ).Value = 1
            End If

            If rdPg2_Calculate02.Checked = True Then
                gridPg2_SelectPoint.Item(8, intJ).Value = 2
            End If

            If rdPg2_Calculate03.Checked = True Then
                gridPg2_SelectPoint.Item(8, intJ).Value = 3
            End If

            If rdPg2_Calculate04.Checked = True Then
                gridPg2_SelectPoint.Item(8, intJ).Value = 4
            End If

            If rdPg2_Calculate05.Checked = True Then
                gridPg2_SelectPoint.Item(8, intJ).Value = 0
            End If
        ElseIf m_intRow <> -1 Then
            ' Same code mapping as above, applied to the stored row m_intRow.
            If rdPg2_Calculate01.Checked = True Then
                gridPg2_SelectPoint.Item(8, m_intRow).Value = 1
            End If

            If rdPg2_Calculate02.Checked = True Then
                gridPg2_SelectPoint.Item(8, m_intRow).Value = 2
            End If

            If rdPg2_Calculate03.Checked = True Then
                gridPg2_SelectPoint.Item(8, m_intRow).Value = 3
            End If

            If rdPg2_Calculate04.Checked = True Then
                gridPg2_SelectPoint.Item(8, m_intRow).Value = 4
            End If

            If rdPg2_Calculate05.Checked = True Then
                gridPg2_SelectPoint.Item(8, m_intRow).Value = 0
            End If

        End If
        ' The page data follows the grid, as the grid's own edits do.
        gPageFile.Page(CInt(numPg2_Page.Value - 1)).PointData(IIf(m_intRow = -1, intJ, m_intRow)).Calculate = gridPg2_SelectPoint.Item(8, IIf(m_intRow = -1, intJ, m_intRow)).Value
        ' Passes 1, as the other page-tab value handlers do.
        Call mChangedTagPagesText(1)

        ' Clearing every option lets the same option be chosen again for the next row, since
        ' clicking an already checked button raises no CheckedChanged. Clearing the checked button
        ' re-enters this handler; with nothing checked, it leaves the cell as it is and writes the
        ' cell's value to the page data again, marking the tab.
        rdPg2_Calculate01.Checked = False
        rdPg2_Calculate02.Checked = False
        rdPg2_Calculate03.Checked = False
        rdPg2_Calculate04.Checked = False
        rdPg2_Calculate05.Checked = False


    End Sub

End Class
