' Validates one page definition held in basMain.gPageFile before it is registered, fills the
' master tag grid from the tag table in gDataTag, switches the copy button from m_CopyPageNo, and
' pastes tab-separated clipboard lines into the new point grid. The page check runs a fixed
' sequence of rules and stops at the first one that fails, showing a message box for most of them.
' Its template step opens Excel with subOpenExcelApplication around fncTempSheetCheck and closes
' it with subCloseExcelApplication. Option Strict Off lets the Object values of grid cells and
' page fields be compared with numbers and strings without explicit conversions.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class frmTool
    Inherits System.Windows.Forms.Form

    '### ADD RevNo.0(2005/03/07	MonthCall) START ###     
    Private Const m_strDayReport As String = "日報"
    ''' <summary>
    ''' Together with the day report constant above, these are the sheet names looked for in a
    ''' page's template workbook. ReportType 0, 1 and 2 map to day, month and year report, and any
    ''' other type leaves mstrExcelTitle at its initial value.
    ''' </summary>
    Private Const m_strMonthReport As String = "月報"
    Private Const m_strYearReport As String = "年報"
    '### ADD RevNo.0(2005/03/07	MonthCall) END ###     

    Private Function mTabPage2_CheckedData(ByVal inPageNo As Integer) As Boolean
        '機能                   ：新規ページ登録時にページ情報のデータチェックを行う
        '返り値                 ：True  = 登録 / False = 未登録
        '機能説明               ：渡されたページ情報のデータチェックを行う
        '補足説明               ：Nothing
        '変更履歴               ：V0.0
        Dim intFunctionReturnValue As Boolean = True
        '変更履歴(vrs.V1.3追加)
        Dim mOldFuncName1 As Integer
        ' The result starts True and stays True whenever a rule shows a message and leaves through
        ' Exit Try, or when an exception is caught. It becomes False when the page is disabled,
        ' when IsPointData is False, or when control reaches the end of the With block after every
        ' rule passed. mErrTemplate starts non-zero and is replaced by m_CheckAreaTemplate only
        ' for report types other than 3, the only path that reads it.
        Dim mErrTemplate As Integer = 1 '0row
        Dim mstrExcelTitle As String = ""

        Try
            With basMain.gPageFile
                ' A page whose Enabled is not numeric or is 0 is treated as unused and returns
                ' False with no message, the same value a fully valid page gets.
                If Not IsNumeric(.Page(inPageNo).Enabled) Then
                    intFunctionReturnValue = False
                    Exit Try
                End If
                If .Page(inPageNo).Enabled = 0 Then
                    intFunctionReturnValue = False
                    Exit Try
                End If

                If .Page(inPageNo).PageTitle = "" Then
                    ' Messages number pages from 1, so inPageNo 0 is shown as ページ=1. After this
                    ' dialog, Exit Try leaves the result at True.
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                                    ":ページタイトルは必須入力です。" & vbNewLine & _
                                    "空文字以外を入力して下さい。", _
                                    "ページタイトルエラー", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Exclamation)
                    Exit Try
                End If

                If Not IsNumeric(.Page(inPageNo).ReportType) Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":レポートタイプが選択されていません。" & vbNewLine, _
                                    "レポートタイプエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                ' Only report type 3 needs a data cycle (CsvCycle). The same type also skips the
                ' layout template check further down.
                If .Page(inPageNo).ReportType = 3 Then
                    If Not IsNumeric(.Page(inPageNo).CsvCycle) Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":データ周期が選択されていません。" & vbNewLine, _
                                        "レポートタイプエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    End If
                End If

                ' All four statistics selections must be numeric before the duplicate checks below
                ' compare them.
                If Not IsNumeric(.Page(inPageNo).FuncName1) Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報が選択されていません。" & vbNewLine, _
                                    "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                If Not IsNumeric(.Page(inPageNo).FuncName2) Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報が選択されていません。" & vbNewLine, _
                                    "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                If Not IsNumeric(.Page(inPageNo).FuncName3) Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報が選択されていません。" & vbNewLine, _
                                    "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                If Not IsNumeric(.Page(inPageNo).FuncName4) Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報が選択されていません。" & vbNewLine, _
                                    "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If

                ' Pairs are compared only when the earlier selection is nonzero, so several zeros
                ' may coexist while any repeated nonzero value is rejected. For example, 0,0,3,5
                ' passes, and 2,4,2,0 fails on FuncName1 = FuncName3.
                If .Page(inPageNo).FuncName1 <> 0 Then
                    If .Page(inPageNo).FuncName1 = .Page(inPageNo).FuncName2 Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報に同じものが指定されています。" & vbNewLine, _
                                        "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    ElseIf .Page(inPageNo).FuncName1 = .Page(inPageNo).FuncName3 Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報に同じものが指定されています。" & vbNewLine, _
                                        "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    ElseIf .Page(inPageNo).FuncName1 = .Page(inPageNo).FuncName4 Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報に同じものが指定されています。" & vbNewLine, _
                                        "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    End If
                End If
                If .Page(inPageNo).FuncName2 <> 0 Then
                    If .Page(inPageNo).FuncName2 = .Page(inPageNo).FuncName3 Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報に同じものが指定されています。" & vbNewLine, _
                                        "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    ElseIf .Page(inPageNo).FuncName2 = .Page(inPageNo).FuncName4 Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報に同じものが指定されています。" & vbNewLine, _
                                        "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    End If
                End If
                If .Page(inPageNo).FuncName3 <> 0 Then
                    If .Page(inPageNo).FuncName3 = .Page(inPageNo).FuncName4 Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & ":統計情報に同じものが指定されています。" & vbNewLine, _
                                        "統計情報エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    End If
                End If

                If .Page(inPageNo).ReportType <> 3 Then
                    ' m_CheckAreaTemplate must return 0 for a valid layout. Any other value stops
                    ' validation with the layout position message.
                    mErrTemplate = m_CheckAreaTemplate(inPageNo)
                    If mErrTemplate <> 0 Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & "：表示レイアウト位置指定が間違っています。" & vbNewLine, _
                            "表示レイアウト位置エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    End If
                End If

                '----ポイント数のチェック--------
                If .Page(inPageNo).IsPointData = False Then
                    ' A page without point data returns False silently, like a disabled page.
                    intFunctionReturnValue = False
                    Exit Try
                End If
                '-------------------------------

                '----エラーチェック--------
                '表示タグの小数点有効桁チェック
                '表示タグのタグ単位に不正な文字がないかチェック
                If .Page(inPageNo).TempFilePath Like "*.xls" Then
                    ' For template paths matching *.xls, 255 or more points raises a Yes/No
                    ' warning. Answering Yes lets the remaining checks run.
                    If .Page(inPageNo).PointCount >= 255 Then
                        If MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                                                "：ポイント数が255点を超えています。" & vbNewLine & _
                                                "正常にファイルが作成されない可能性があります。よろしいですか？", _
                                                "表示エラー", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) _
                                                 = Windows.Forms.DialogResult.No Then
                            Exit Try
                        End If
                    End If
                End If
                ' Points are checked from index 0 to PointCount - 1, and the first failing point
                ' stops validation. With PointCount 0 the loop body never runs.
                For intIndex As Integer = 0 To .Page(inPageNo).PointCount - 1
                    ' A True result from mCheckedChar means the unit text was rejected. The
                    ' message names comma and double quote as the refused characters.
                    If mCheckedChar(.Page(inPageNo).PointData(intIndex).Unit) Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                                        "：表示タグの表示単位に不正な文字がありました。" & vbNewLine & _
                                        "[,]と[""]は使用できません。", _
                                        "表示タグエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    End If
                    If Not IsNumeric(.Page(inPageNo).PointData(intIndex).DecimalPoint) Then
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                                        "：表示タグの有効小数桁は必須入力です。" & vbNewLine & _
                                        "0-9を指定して下さい。", _
                                        "小数桁エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    End If
                    '割る数に0を入力してはいけない
                    If .Page(inPageNo).PointData(intIndex).Calculate = 2 And .Page(inPageNo).PointData(intIndex).Digit = 0 Then
                        ' Per the message, Calculate 2 is the division choice, so a Digit of 0 as
                        ' the divisor is refused. And evaluates both operands here.
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                                        "：入力した値が正しくありません。" & vbNewLine & _
                                        "演算式で「÷」を選択している場合、係数は「0」を入力出来ません。", _
                                        "小数桁エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    End If
                Next
                '----エラーチェック--------
                '入力されたテキスト文字列がシート名やテンプレート名に使用できるか判定
                '(使用禁止文字かどうか)
                'シート(テンプレート)に使用できない文字:
                '  , " : \ / ? * [ ]
                If .Page(inPageNo).PageSheetName Like "*,*" _
                                          Or .Page(inPageNo).PageSheetName Like "*""*" _
                                          Or .Page(inPageNo).PageSheetName Like "*:*" _
                                          Or .Page(inPageNo).PageSheetName Like "*\*" _
                                          Or .Page(inPageNo).PageSheetName Like "*/*" _
                                          Or .Page(inPageNo).PageSheetName.IndexOf("?") <> -1 _
                                          Or .Page(inPageNo).PageSheetName.IndexOf("[") <> -1 _
                                          Or .Page(inPageNo).PageSheetName.IndexOf("]") <> -1 _
                                          Or .Page(inPageNo).PageSheetName.IndexOf("*") <> -1 Then

                    ' Comma, double quote, colon and the two slashes are tested with Like because
                    ' they have no pattern meaning there. ?, * and [ ] are Like wildcards or
                    ' bracket syntax and would not match literally, so IndexOf is used for them
                    ' instead.
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                                    "：シート名に「,」「""」「:」「\」「/」「?」「*」「[」「]」を含む場合は登録することができません。", _
                                    "シート名エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If

                'シート名の文字数チェック
                '(Excel2000以降)デフォルト値=31 文字まで
                If .Page(inPageNo).PageSheetName.Length >= 32 Then
                    ' A length of 32 or more is refused, so 31 characters is the longest accepted
                    ' sheet name.
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                                    "：シート名が最大文字数「31」を超えています。", _
                                    "シート名エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If

                'データシートとして設定できるかどうかのチェックを行う
                For mLoop1 As Integer = 0 To 99
                    'シート名の重複チェック
                    If .Page(inPageNo).PageSheetName <> "" _
                        AndAlso gPageFile.Page(mLoop1).PageNo <> .Page(inPageNo).PageNo _
                        AndAlso gPageFile.Page(mLoop1).ReportType = .Page(inPageNo).ReportType _
                        AndAlso gPageFile.Page(mLoop1).PageSheetName = .Page(inPageNo).PageSheetName Then
                        ' The loop covers page slots 0 to 99, so gPageFile.Page must hold at least
                        ' 100 entries. A clash needs a nonempty name, a different PageNo, the same
                        ' ReportType and the same sheet name. Equal names on different report
                        ' types are therefore allowed.
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                                        "：指定したシート名は既に存在しています。" & _
                                        "別のシート名を入力してください。", _
                                        "シート名エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Try
                    End If
                Next
                '見出し部、日時データ部、収集データ部、統計データ部の行番号・列番号の最小値チェック
                If .Page(inPageNo).DataRow > .Page(inPageNo).FindingRow Then
                    ' The heading row must be at least DataRow, and the message quotes that
                    ' minimum.
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & _
                    "：見出し部(行)の値が不正です。" & vbNewLine & _
                    gPageFile.Page(inPageNo).DataRow & "以上の値を入力してください。", _
                        "最小値エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                If .Page(inPageNo).DataRow + 3 > .Page(inPageNo).DateDataRow Then
                    ' Date and collection rows must be at least DataRow + 3, so with DataRow 2
                    ' both need row 5 or later. Because of the ElseIf, the collection row is
                    ' examined only after the date row passes.
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & _
                    "：日時データ部(行)の値が不正です。" & vbNewLine & _
                    .Page(inPageNo).DataRow + 3 & "以上の値を入力してください。", _
                        "最小値エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                ElseIf .Page(inPageNo).DataRow + 3 > .Page(inPageNo).CollectionDataRow Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & _
                    "：収集データ部(行)の値が不正です。" & vbNewLine & _
                    .Page(inPageNo).DataRow + 3 & "以上の値を入力してください。", _
                        "最小値エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                ' mOldFuncName1 is handed to StatisticsDataRowCheck with the page file and is then
                ' used as the lowest allowed statistics row. As an Integer it holds 0 before the
                ' call.
                Call StatisticsDataRowCheck(inPageNo, gPageFile, mOldFuncName1)     'V1.3
                If mOldFuncName1 > gPageFile.Page(inPageNo).StatisticsDataRow Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & _
                    "：統計データ部(行)の値が不正です。" & vbNewLine & _
                    mOldFuncName1 & "以上の値を入力してください。", _
                        "最小値エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                ' Heading, collection and statistics columns need DataCol + 1 or more, while the
                ' date column needs only DataCol. With DataCol 1 the date column may be 1, but the
                ' others must be 2 or more.
                If gPageFile.Page(inPageNo).DataCol + 1 > gPageFile.Page(inPageNo).FindingCol Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & _
                    "：見出し部(列)の値が不正です。" & vbNewLine & _
                    gPageFile.Page(inPageNo).DataCol + 1 & "以上の値を入力してください。", _
                        "最小値エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                If gPageFile.Page(inPageNo).DataCol > gPageFile.Page(inPageNo).DateDataCOl Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & _
                    "：日時データ部(列)の値が不正です。" & vbNewLine & _
                    gPageFile.Page(inPageNo).DataCol & "以上の値を入力してください。", _
                        "最小値エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                ElseIf gPageFile.Page(inPageNo).DataCol + 1 > gPageFile.Page(inPageNo).CollectionDataCol Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & _
                    "：収集データ部(列)の値が不正です。" & vbNewLine & _
                    gPageFile.Page(inPageNo).DataCol + 1 & "以上の値を入力してください。", _
                        "最小値エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If
                If gPageFile.Page(inPageNo).DataCol + 1 > gPageFile.Page(inPageNo).StatisticsDataCol Then
                    MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & _
                    "：統計データ部(列)の値が不正です。" & vbNewLine & _
                    gPageFile.Page(inPageNo).DataCol + 1 & "以上の値を入力してください。", _
                        "最小値エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Try
                End If

                ' ページ情報のテンプレートファイルが存在するかのチェックを行う
                If .Page(inPageNo).TempFilePath <> "" Then
                    ' 存在する場合、テンプレートファイルに指定シートが要るかどうかチェックする
                    ' 存在しない場合、メッセージを表示し、処理を終了する。

                    Select Case .Page(inPageNo).ReportType
                        '### ADD RevNo.0(2005/03/07	MonthCall) START ###     
                        Case 0
                            mstrExcelTitle = m_strDayReport
                            '### ADD RevNo.0(2005/03/07	MonthCall) END ###     
                        Case 1
                            mstrExcelTitle = m_strMonthReport
                        Case 2
                            mstrExcelTitle = m_strYearReport
                    End Select

                    ' A template path that is set but missing on disk stops validation with an
                    ' error. An empty path skips the whole template step.
                    If System.IO.File.Exists(.Page(inPageNo).TempFilePath) = True Then

                        ' Excel is opened only for fncTempSheetCheck, which is given the template
                        ' path and the report title to look for as a sheet.
                        Call subOpenExcelApplication()

                        If fncTempSheetCheck(.Page(inPageNo).TempFilePath, mstrExcelTitle) = False Then
                            ' Excel is closed before the question is shown, so answering No exits
                            ' with the application already closed. Answering Yes continues to the
                            ' close call below.
                            Call subCloseExcelApplication()

                            If MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                            "：" & mstrExcelTitle & _
                                      "のテンプレートにシート名" & _
                                      "「" & mstrExcelTitle & "」がありません。" & _
                            vbNewLine & "正常に動作しない可能性があります。" & vbNewLine & _
                                      "登録を続けますか？", _
                                      mstrExcelTitle & "テンプレート", _
                                      MessageBoxButtons.YesNo, _
                                      MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                                Exit Try
                            End If
                        End If
                        Call subCloseExcelApplication()
                    Else
                        MessageBox.Show("ページ=" & Format(inPageNo + 1, "") & "" & _
                                        "：指定した" & mstrExcelTitle & _
                                        "のファイルが見つかりません。", _
                                        "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        Exit Try
                    End If
                End If
            End With

            ' This line is reached only when every rule passed or was accepted by the user, so
            ' False is what callers receive for a valid page.
            intFunctionReturnValue = False

        Catch ex As Exception
            ' Any exception is reported here, and the result remains True, the same as a failed
            ' rule.
            MessageBox.Show("データチェック中にエラーが発生しました。" & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return intFunctionReturnValue
    End Function

    ''' <summary>
    ''' Rebuilds gridPg2_MasterPoint from gDataTag.poDataTable using rows with a nonempty TagID and
    ''' a TagNo up to m_intSelectModeTAG, sorted by TagNo ascending. For m_intSelectModeTAG 500 the
    ''' filter reads TagID &lt;&gt; '' AND [TagNo] &lt;= 500. Columns 0 to 5 receive TagNo, TagName,
    ''' TargetEquipment, file name, TagID and Unit.
    ''' </summary>
    Private Sub mTabPage2_SetMasterPoint()
        '機能                   ：DataGridView_MasterPointに登録されているタグを表示する
        '返り値                 ：
        '機能説明               ：マスターテーブル(dbData.Mdb)に登録されているタグデータを配列に取得
        '補足説明               ：Nothing
        '変更履歴               ：
        Dim intFileType As Integer = 0
        '整理番号(V2.0)
        Dim intRowNo As Integer = 0
        ' Holds the SearchFileType result. Only a result of 0 makes the file name appear.
        Dim intNumber As Integer = 1
        Dim mstrFileName As String = ""
        Try
            Me.gridPg2_MasterPoint.Rows.Clear()
            Dim poDataView As DataView
            Dim mstrCriteria As String
            Dim mstrTemp As String
            Dim mstrSort As String

            '検索条件設定
            mstrCriteria = "TagID" & " <> ''"
            'decimal to integerへの修正
            mstrTemp = " AND [TagNo] <= "
            ' CStr turns the selection limit into the numeric literal of the filter expression.
            mstrTemp &= CStr(m_intSelectModeTAG)
            mstrCriteria &= mstrTemp

            '検索結果のソート順
            mstrSort = "TagNo" & " ASC"

            '指定した検索条件のデータを取得する
            poDataView = New DataView(gDataTag.poDataTable, mstrCriteria, mstrSort, DataViewRowState.CurrentRows)

            With Me.gridPg2_MasterPoint
                ' RowCount is set to the filtered count first, so every row index written below
                ' already exists.
                Me.gridPg2_MasterPoint.RowCount = poDataView.Count
                intRowNo = 0
                ' Rows are filled in the view's sort order. intRowNo tracks the grid row because
                ' For Each gives no index.
                For Each row As DataRowView In poDataView
                    .Item(0, intRowNo).Value = row.Item("TagNo")
                    .Item(4, intRowNo).Value = row.Item("TagID")
                    .Item(1, intRowNo).Value = row.Item("TagName")
                    .Item(5, intRowNo).Value = row.Item("Unit")
                    .Item(2, intRowNo).Value = row.Item("TargetEquipment")
                    ' The equipment is read back from column 2 and passed to SearchFileType with
                    ' gEntryItem. When the call returns 0, mstrFileName is shown in column 3;
                    ' otherwise that cell is blank.
                    intNumber = gEntryFile.SearchFileType(.Item(2, intRowNo).Value, gEntryItem, mstrFileName)
                    If intNumber <> 0 Then
                        .Item(3, intRowNo).Value = ""
                    Else
                        .Item(3, intRowNo).Value = mstrFileName
                    End If
                    intRowNo += 1
                Next
            End With

        Catch ex As Exception
            ' A failure while filling leaves whatever rows were already written in the grid.
            MessageBox.Show("ページレイアウト設定中にエラーが発生しました。" & vbNewLine & ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' btnPg2_Copy is enabled only while m_CopyPageNo holds a value other than -1, and the status
    ''' bar then reports that page. The number is shown as stored, without the +1 that the page
    ''' check messages add.
    ''' </summary>
    Private Sub mTabPage2_SetButtonStyle()
        '機能                   ：ボタンを有効、無効にする
        '返り値                 ：
        '機能説明               ：コピー機能で使用するボタンを使用出来る、出来ないに設定する
        '補足説明               ：Nothing
        '変更履歴               ：
        If Me.m_CopyPageNo = -1 Then
            Me.btnPg2_Copy.Enabled = False
            Me.lbStatusLabel.Text = ""
        Else
            Me.btnPg2_Copy.Enabled = True
            Me.lbStatusLabel.Text = "ページレイアウト設定 - " & m_CopyPageNo.ToString & "頁をコピーしました。"
        End If
    End Sub

    ''' <summary>
    ''' Pastes clipboard text into gridPg3_NewPointList, one line per grid row with tab-separated
    ''' fields, starting at the current row and moving down.
    ''' </summary>
    Private Sub btnPg3_Paste_Click(sender As Object, e As EventArgs) Handles btnPg3_Paste.Click


        ' With no current row there is no start position, so nothing happens.
        If gridPg3_NewPointList.CurrentRow Is Nothing Then
            Exit Sub
        End If

        If MessageBox.Show("貼付けますか？", "貼付処理", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Try
            Dim strRowText As String
            Dim strColList() As String
            Dim strText As String
            Dim strRowSplit() As String
            Dim intRowCount As Integer
            Dim intDestRow As Integer
            Dim row As System.Windows.Forms.DataGridViewRow

            strText = My.Computer.Clipboard.GetText()
            intRowCount = 0
            intDestRow = Me.gridPg3_NewPointList.CurrentRow.Index

            ' Splitting on carriage return leaves the line feed of each CRLF at the start of the
            ' next piece. For A tab B CRLF C tab D CRLF the pieces are A tab B, LF C tab D and a
            ' lone LF, which become A tab B, C tab D and an empty piece after the Replace calls.
            strRowSplit = strText.Split(vbCr)

            For Each strRowText In strRowSplit
                ' Pasting stops once the destination index passes the last grid row. With 10 rows
                ' and a start at index 8, only rows 8 and 9 receive data.
                If Me.gridPg3_NewPointList.Rows.Count < intDestRow + 1 Then
                    MessageBox.Show("行の最大数を超えました。超えた行についてはコピーしません。", "貼付", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit For
                End If
                With Me.gridPg3_NewPointList
                    strRowText = strRowText.Replace(vbCr, "")
                    strRowText = strRowText.Replace(vbLf, "")
                    ' Empty pieces, such as the one after a final line break, are skipped without
                    ' advancing the destination row.
                    If strRowText <> "" Then
                        strColList = strRowText.Split(vbTab)
                        ' ReDim Preserve resizes the field array to 10 elements (0 to 9), so a
                        ' line with fewer fields raises no index error. Missing fields become
                        ' Nothing, and fields beyond index 9 are dropped. Field 0 is never copied,
                        ' so the destination row keeps its own TagNo.
                        ReDim Preserve strColList(9)
                        row = .Rows(intDestRow)
                        ' A destination row whose TagNo is 0 ends the paste, just like running
                        ' past the last row.
                        If row.Cells("TagNo").Value = 0 Then
                            MessageBox.Show("行の最大数を超えました。超えた行についてはコピーしません。", "貼付", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit For
                        End If
                        With row
                            .Cells("TagID").Value = strColList(1)
                            .Cells("TagName").Value = strColList(2)
                            .Cells("Unit").Value = strColList(3)
                            .Cells("TagType").Value = strColList(4)
                            .Cells("ProcType").Value = strColList(5)
                            .Cells("TargetEquipment").Value = strColList(6)
                            .Cells("ConstValue").Value = strColList(7)
                            .Cells("CalString").Value = strColList(8)
                        End With
                        ' After the raw text is stored, each row goes through
                        ' mDataTag_SetSaveDataToDispData and then mDataTag_SetCellStyle before the
                        ' next row is written.
                        Call mDataTag_SetSaveDataToDispData(row)
                        Call mDataTag_SetCellStyle(row)
                        intDestRow += 1
                    End If
                End With
            Next

            ' mTabPage3_SetFlag runs once after the loop, including when the loop was left early
            ' by a limit message.
            Call mTabPage3_SetFlag()

        Catch ex As Exception
            ' Rows pasted before an exception keep their new values, and mTabPage3_SetFlag is not
            ' called on this path.
            MessageBox.Show(ex.Message, "貼付", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try
    End Sub
End Class
