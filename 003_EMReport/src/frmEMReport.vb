''' <summary>
''' A manual-run form that lets the user pick any mix of three steps (file collection, daily
''' aggregation, report creation), a report type and a date range, then runs them through
''' csEMReportAutoProcess objects. The three toggle handlers and the report selector's change
''' handler keep the steps consistent: collection turns aggregation on, and aggregation cannot be
''' turned off while collection or a daily report is chosen. On execute, the controls are copied
''' into a tpScreenInfo snapshot, dates are normalised per report type, and the snapshot is
''' validated, warned about and confirmed. Up to two process objects are then built, and the first
''' one, kept in moWaitProcess, is given both and waited on while the form is disabled. Settings
''' come from logger.ini in the application folder through the Win32 profile API. m_intSelectmode
''' picks the title and image set, and m_BlnEditOn shows or hides the button that launches the
''' separate edit program.
''' </summary>
Public Class frmEMReport

    '----------------------------------------------------------------
    '   ローカル定数定義
    '----------------------------------------------------------------
    Private Const SEC_COMMON As String = "COMMON"
    ''' <summary>
    ''' Key names looked up in the COMMON section of logger.ini through m_GetSelectionValue; each
    ''' string must match the key in the file exactly as written, since the profile API finds
    ''' nothing and the lookup returns an empty string otherwise.
    ''' </summary>
    Private Const KEY_LOGPATH As String = "logpath" '----ロパス
    Private Const KEY_DATAFILE As String = "datafilepath" '----データファイルパス
    Private Const KEY_REPORT As String = "reportoutput" '----レポート出力先
    Private Const KEY_DAILYPATH As String = "daylypath" '-----日別データファイルパス
    Private Const KEY_OUTPUTTIME As String = "outputtime" '---レポート出力時刻
    Private Const KEY_ENDMONTH As String = "yearendmonth" '---一年の終わりの月
    Private Const KEY_ENDDAY As String = "monthendday" '----一月の終わりの日
    Private Const KEY_ENDHOUR As String = "dayendhour" '----１日の終わりの時間
    Private Const KEY_YEARTEMP As String = "yeartemplate" '---年報テンプレートファイル
    Private Const KEY_MONTHTEMP As String = "monthtemplate" '--月報テンプレートファイル
    Private Const KEY_DAYTEMP As String = "daytemplate" '-----日報テンプレートファイル
    Private Const KEY_DAYSWITCH As String = "dayendswitch" '-----日報切替通知メール必要フラグ
    Private Const KEY_NAMEDISP As String = "nameDisp" '-----名前ファイル有無
    Private Const KEY_OFFSET As String = "offset" '-----エラーオフセット
    Private Const KEY_REPORTDay As String = "reportoutputDay" '----レポート出力先
    Private Const KEY_REPORTMonth As String = "reportoutputMonth" '----レポート出力先
    Private Const KEY_REPORTYear As String = "reportoutputYear" '----レポート出力先
    Private Const KEY_REPORTEnabled As String = "reportFolderEnabled" '----レポート出力先
    Private Const KEY_REPORTType As String = "reportoutputType" '----レポート出力先

    '----------------------------------------------------------------
    '   ローカル変数定義
    '----------------------------------------------------------------
    Private Const INIFILENAME As String = "logger.ini"
    ''' <summary>
    ''' Not a constant because subSelectVersion overwrites it with one of the three variant titles
    ''' below; the initial value is only seen before that call, and the cancel dialog and
    ''' GetFormTitle read whatever it holds at the time.
    ''' </summary>
    Private csFormTitle As String = "EMREPORT"          'フォームタイトル
    Private Const csFormTitle_NEO As String = "EMREPORT NEO"
    Private Const csFormTitle_PRO As String = "EMREPORT PRO"    ''2010/07/30 項目追加
    Private Const csFormTitle_TELVATEC As String = "EMREPORT NEO for TELVATEC"

    '手動変更画面
    Private Const csEMRPORT_Edit As String = "EMREPORT_Edit.exe"
    ''' <summary>
    ''' Shown on the label laid over the header picture during load.
    ''' </summary>
    Private Const csScreenTitle As String = "手動実行"
    Private Const cEMReportExeName As String = "EMREPORT_AUTO.EXE"

    ''' <summary>
    ''' Largest allowed span, in months, between the normalised start and end dates;
    ''' mCheckScreenInfo rejects a start earlier than the end minus this many months.
    ''' </summary>
    Private Const cMaxPeriodMonth As Long = 14    '2017_5Q
    ''' <summary>
    ''' Pause in milliseconds taken before a second process object is built while moWaitProcess
    ''' already holds the first one.
    ''' </summary>
    Private Const cProcessIntervalTime As Long = 500


    '----------------------------------------------------------------
    '   ローカル変数定義
    '----------------------------------------------------------------
    Private Structure tpScreenInfo
        ''' <summary>
        ''' Snapshot of the form filled by mGetScreenInfo and passed by value to the check, warning
        ''' and process-building methods, so they all work on the same values even if controls
        ''' change while the run is being set up.
        ''' </summary>
        Dim bFTP As Boolean             '収集データ転送
        Dim bFTP_ReTrans As Boolean     '　収集ファイル上書き
        Dim bDayCalc As Boolean         'データ作成
        Dim bReport As Boolean          'データ作成
        Dim bReport_Print As Boolean    '　レポートの印刷
        Dim dStartDate As Date          '開始日
        Dim dEndDate As Date            '終了日
        Dim sOutPath As String          'レポート出力先
        Dim sCSVName As String          'レポート出力先
        Dim eReportType As enReportType 'レポート出力方法
        Dim sPage As String             'レポート出力先
        ''' <summary>
        ''' Filled case by case from the selector control's report type in mGetScreenInfo; when no
        ''' report is made the daily value is used, so every later Select on this field always sees
        ''' one of the four members.
        ''' </summary>
        Public Enum enReportType
            ReportType_Day = 1              'レポート出力方法　日報
            ReportType_Month = 2            'レポート出力方法　月報
            ReportType_Year = 3             'レポート出力方法　年報
            ReportType_CSV = 4              '2017_4Q  レポート出力方法　csv
        End Enum

        ''' <summary>
        ''' Resets every field: flags off, text empty, daily type, and both dates set to the current
        ''' date and time rather than a date at midnight.
        ''' </summary>
        Public Sub Clear()
            bFTP = False            '収集データ転送
            bFTP_ReTrans = False    '　収集ファイル上書き
            bDayCalc = False        'データ作成
            bReport = False         'データ作成
            bReport_Print = False   '　レポートの印刷
            dStartDate = Now        '開始日
            dEndDate = Now          '終了日
            sOutPath = ""           'レポート出力先
            sCSVName = ""           'レポート出力先
            eReportType = enReportType.ReportType_Day   'レポート出力方法
            sPage = ""           'レポート出力先
        End Sub
    End Structure

    ''' <summary>
    ''' Holds the first process object built during a run; btnExec_Click clears it first, and the
    ''' two builder methods only fill it when it is still Nothing, so a later builder sees it set
    ''' and pauses before creating its own object.
    ''' </summary>
    Private moWaitProcess As csEMReportAutoProcess
    ''' <summary>
    ''' Visual variant chosen at load; the value 3 selects the blue image set in every toggle
    ''' handler and in subSelectVersion, and any other value uses the green set.
    ''' </summary>
    Private m_intSelectmode As Int32
    ''' <summary>
    ''' Decides in subSelectVersion whether the button that launches the edit program is visible;
    ''' load sets it True before that call.
    ''' </summary>
    Private m_BlnEditOn As Boolean

    '----------------------------------------------------------------
    '   ユーザー定義例外宣言
    '----------------------------------------------------------------
    Public Class csExceptionCheckMessage
        Inherits ApplicationException

        ''' <summary>
        ''' Text returned by the overridden Message, so the validation text thrown by
        ''' mCheckScreenInfo is exactly what btnExec_Click's Catch shows, instead of the base
        ''' class's default wording for an exception built without a message.
        ''' </summary>
        Private msMessage As String
        Public Overrides ReadOnly Property Message As String
            Get
                Return msMessage
            End Get
        End Property
        Public Sub New(ByVal inMessage As String)
            msMessage = inMessage
        End Sub
    End Class

    '----------------------------------------------------------------
    '   API宣言
    '----------------------------------------------------------------
    '構成情報取得
    Private Declare Function GetPrivateProfileString Lib "Kernel32.dll" Alias "GetPrivateProfileStringA" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpAppName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpKeyName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal lnSize As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpFileName As String) As Integer
    '構成情報設定
    Private Declare Function WritePrivateProfileString Lib "Kernel32.dll" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Reads one key from logger.ini beside the executable through the ANSI profile API and returns
    ''' the value, or an empty string when the key is missing or empty, when the call reports zero
    ''' characters, or when any exception occurs; values are limited by the 256-character buffer
    ''' handed to the API.
    ''' </summary>
    Public Function m_GetSelectionValue(ByRef lpSection As String, ByRef lpKey As String) As String

        Dim ret As Integer
        Dim Buf As String
        Dim Path As String

        '初期化
        m_GetSelectionValue = ""
        Buf = ""

        'アプリケーションパス取得
        Path = My.Application.Info.DirectoryPath & "\" & INIFILENAME
        Try
            '取得する情報バッファの初期化
            Buf = Space(256)

            '構成情報の取得
            ret = GetPrivateProfileString(lpSection, lpKey, CStr(Nothing), Buf, Len(Buf), Path)

            '情報取得に失敗したときは初期化
            If ret = 0 Then
                ' A return of zero means no characters were copied, so the space-filled buffer is
                ' replaced rather than returned as 256 spaces.
                Buf = ""
            Else
                ' The API ends the value with a null inside the space-filled buffer, so everything
                ' from the first null on is cut away; a stored value of 12 leaves the two
                ' characters 1 and 2.
                Buf = Mid(Buf, 1, InStr(Buf, vbNullChar) - 1)
            End If
        Catch ex As Exception
            '例外エラー発生　構成情報取得失敗とする
            Buf = ""
        Finally
            '戻り値の設定
            m_GetSelectionValue = Buf
        End Try

    End Function

    ''' <summary>
    ''' Closes the form only after a Yes to the confirmation; disposing the form ends its message
    ''' loop, and any exception is only shown, leaving the form open.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            '---------------------------------------------------
            '終了確認
            '---------------------------------------------------
            Dim lMsgResult As MsgBoxResult
            ' Uses the variant title set by subSelectVersion both in the question and as the
            ' caption.
            lMsgResult = MsgBox(csFormTitle & " を終了します。" + vbCrLf + "よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, csFormTitle)
            If lMsgResult = MsgBoxResult.No Then
                Exit Sub
            End If

            '---------------------------------------------------
            '終了する
            '---------------------------------------------------
            Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables everything tied to report creation; also called directly from
    ''' mSetDefault so the off state is drawn even when no change event fires, and sender is read
    ''' late-bound, which works for the toggle passed in both cases.
    ''' </summary>
    Private Sub tbtnMake_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnMake.CheckedChanged
        Try
            If sender.Checked = False Then
                lbPos.ForeColor = Color.Gray
                btnRefPos.Enabled = False
                btnOutputClear.Enabled = False
                ckMake_Print.Enabled = False

                ' With no report chosen there is no month or year type, so both pickers go back to
                ' full dates and the end picker is re-enabled, undoing what a year selection may
                ' have set.
                dtStartDate.Format = DateTimePickerFormat.Custom
                dtStartDate.CustomFormat = "yyyy/MM/dd"
                dtEndDate.Format = DateTimePickerFormat.Custom
                dtEndDate.CustomFormat = "yyyy/MM/dd"
                dtEndDate.Enabled = True
                ucRepSel.SetEnabled(False)
                If m_intSelectmode = 3 Then
                    tbtnMake.BackgroundImage = My.Resources.BL_Repo_off
                Else
                    tbtnMake.BackgroundImage = My.Resources.Gr_Repo_off
                End If
            Else
                lbPos.ForeColor = Color.Black
                btnRefPos.Enabled = True
                btnOutputClear.Enabled = True
                ckMake_Print.Enabled = True
                ' A daily report needs aggregation, so switching reports on while the selector
                ' shows daily checks aggregation; that raises tbtnSime's own handler, which draws
                ' its on image.
                If ucRepSel.peReportType = ucReportSelect.enReportType.ReportType_Day Then
                    tbtnSime.Checked = True
                End If
                ucRepSel.SetEnabled(True)
                If m_intSelectmode = 3 Then
                    tbtnMake.BackgroundImage = My.Resources.BL_Repo_on
                Else
                    tbtnMake.BackgroundImage = My.Resources.Gr_Repo_on
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Refuses to clear aggregation while collection is on or a daily report is chosen; only when
    ''' neither applies does the off image get drawn.
    ''' </summary>
    Private Sub tbtnSime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnSime.CheckedChanged
        Try
            If sender.Checked = False Then
                If tbtnFTP.Checked = True Then
                    ' Putting the check back inside the handler raises this handler again with
                    ' Checked True, which draws the on image, and only then is the message shown.
                    sender.Checked = True
                    MsgBox("ファイル収集する場合は、日集計をはずすことはできません。", MsgBoxStyle.Exclamation, Application.ProductName)
                ElseIf tbtnMake.Checked = True AndAlso ucRepSel.peReportType = ucReportSelect.enReportType.ReportType_Day Then
                    sender.Checked = True
                    MsgBox("日報のレポート作成する場合は日集計をはずすことはできません。", MsgBoxStyle.Exclamation, Application.ProductName)
                Else
                    If m_intSelectmode = 3 Then
                        tbtnSime.BackgroundImage = My.Resources.BL_Syu_off
                    Else
                        tbtnSime.BackgroundImage = My.Resources.Gr_Syu_off
                    End If
                End If
            Else
                If m_intSelectmode = 3 Then
                    tbtnSime.BackgroundImage = My.Resources.BL_Syu_on
                Else
                    tbtnSime.BackgroundImage = My.Resources.Gr_Syu_on
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Collection needs aggregation, so checking collection also checks aggregation, and the
    ''' overwrite option is only editable while collection is on.
    ''' </summary>
    Private Sub tbtnFTP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbtnFTP.CheckedChanged
        Try
            If sender.Checked = False Then
                ' Disabling leaves the overwrite box's checked state as it was, and mGetScreenInfo
                ' reads that state whatever the enabled state is.
                ckFTP_Retrans.Enabled = False
                If m_intSelectmode = 3 Then
                    tbtnFTP.BackgroundImage = My.Resources.BL_File_off
                Else
                    tbtnFTP.BackgroundImage = My.Resources.Gr_File_off
                End If
            Else
                ckFTP_Retrans.Enabled = True
                tbtnSime.Checked = True
                If m_intSelectmode = 3 Then
                    tbtnFTP.BackgroundImage = My.Resources.BL_File_on
                Else
                    tbtnFTP.BackgroundImage = My.Resources.Gr_File_on
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Reacts to a report type change in two parts: if reports are on, aggregation is forced on for
    ''' a daily report or dropped for the other types, then the picker formats and enabled states
    ''' are set for the chosen type.
    ''' </summary>
    Private Sub ucRepSel_evReportTypeChange(ByVal inSender As Object, ByVal e As ucReportSelect.csReportTypeChangeEventArgs) Handles ucRepSel.evReportTypeChange
        Try
            If tbtnMake.Checked = True Then
                If e.peReportType = ucReportSelect.enReportType.ReportType_Day Then
                    If tbtnSime.Checked = False Then
                        '2012_1Q
                        tbtnSime.Checked = True
                        ' The check is forced first and the message explains it afterwards, so the
                        ' user cannot keep a daily report without aggregation.
                        MsgBox("日報のレポート作成する場合はデータ作成処理は必ず指定します。", MsgBoxStyle.Exclamation, Application.ProductName)
                    End If
                Else
                    ' Aggregation is only dropped when collection is off, since the collection
                    ' handler requires aggregation whenever collection is on; with collection on,
                    ' a month report keeps both.
                    If tbtnSime.Checked = True And tbtnFTP.Checked = False Then
                        tbtnSime.Checked = False
                    End If
                End If
            End If

            '2017_4Q
            Dim lDateTimePickerFormat As DateTimePickerFormat = DateTimePickerFormat.Custom
            Dim lCustFormat As String = "yyyy/MM/dd"
            ' Only the display format changes; the pickers keep full dates, and mGetInputDate
            ' later reduces them to the month or year that is shown, e.g. a month picker shows
            ' 2024/05.
            Select Case e.peReportType
                Case ucReportSelect.enReportType.ReportType_Day
                    lCustFormat = "yyyy/MM/dd"      'yyyy年MM月dd日
                    ckMake_Print.Enabled = True
                    dtEndDate.Enabled = True
                Case ucReportSelect.enReportType.ReportType_Month
                    lCustFormat = "yyyy/MM"       'yyyy年MM月
                    ckMake_Print.Enabled = True
                    dtEndDate.Enabled = True
                Case ucReportSelect.enReportType.ReportType_Year
                    lCustFormat = "yyyy"            'yyyy年
                    ckMake_Print.Enabled = True
                    dtEndDate.Enabled = False
                    ' A year report covers one year, so the end picker is locked and copied from
                    ' the start; dtStartDate_ValueChanged keeps copying it on later changes.
                    dtEndDate.Value = dtStartDate.Value
                Case ucReportSelect.enReportType.ReportType_CSV

                    '2017_4Q
                    lCustFormat = "yyyy/MM/dd"      'yyyy年MM月dd日
                    ' A CSV run cannot be printed, so the print option is both disabled and
                    ' cleared; mGetScreenInfo would otherwise still read a stale tick.
                    ckMake_Print.Enabled = False
                    ckMake_Print.Checked = False
                    dtEndDate.Enabled = True
            End Select
            dtStartDate.Format = lDateTimePickerFormat
            dtStartDate.CustomFormat = lCustFormat
            dtEndDate.Format = lDateTimePickerFormat
            dtEndDate.CustomFormat = lCustFormat
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub


    ''' <summary>
    ''' Load order matters: the single-instance check comes first, the mode and edit flag must be
    ''' set before subSelectVersion, the title must be read after it, and defaults are applied only
    ''' after the selector control has loaded without error.
    ''' </summary>
    Private Sub frmEMReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            '2017_7Q
            'EMRレポートの二重起動禁止
            If UBound(System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
                ' GetProcessesByName also returns the current process, so an upper bound above
                ' zero means at least two processes share this name; two instances give a
                ' two-element array with upper bound 1.
                MsgBox("既に起動しています。", MsgBoxStyle.Exclamation, Application.ProductName)
                Me.Dispose()
                Exit Sub
            End If

            '2017_7Q
            m_intSelectmode = 1

            '2014_4Q
            '手動変更画面
            m_BlnEditOn = True

            'バージョンを選択する
            subSelectVersion()

            ' Read after subSelectVersion so the window shows the variant title rather than the
            ' initial field value.
            Me.Text = GetFormTitle()

            'スクリーンタイトルを設定する
            lbScreenTitle.Parent = PictureBox1 'こうしないと透過にならない
            lbScreenTitle.Text = csScreenTitle

            '月報とかの切り替え
            If ucRepSel.pbLoadError = True Then         '2011_11Q
                ' If the report selector failed to load, the form closes without applying defaults
                ' or drawing buttons.
                Me.Dispose()
                Exit Sub
            End If

            '2017/11/02
            dtStartDate.Format = DateTimePickerFormat.Custom
            dtStartDate.CustomFormat = "yyyy/MM/dd"
            dtEndDate.Format = DateTimePickerFormat.Custom
            dtEndDate.CustomFormat = "yyyy/MM/dd"

            ' --- 初期値設定
            mSetDefault()

            'ボタン描画
            mPaintButton()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub


    ''' <summary>
    ''' Opens a folder dialog starting at the current output path; the text box changes only when
    ''' the dialog returns OK, so cancelling keeps the old path.
    ''' </summary>
    Private Sub btnRefPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefPos.Click
        Dim lsDirDlg As New FolderBrowserDialog

        Try
            '---------------------------------------------------
            '説明文の表示
            '---------------------------------------------------
            With lsDirDlg
                .Description = "フォルダを指定してください。"
                '最初に選択するルートフォルダを指定する場合
                .RootFolder = System.Environment.SpecialFolder.Desktop
                '最初に選択するフォルダを指定する場合
                .SelectedPath = txPos.Text
                '「新しいフォルダを作成する」ボタンを表示する
                .ShowNewFolderButton = True
            End With

            '---------------------------------------------------
            'ダイアログを表示する
            '---------------------------------------------------
            If lsDirDlg.ShowDialog(Me) = DialogResult.OK Then
                '---------------------------------------------------
                '選択したフォルダをセット
                '---------------------------------------------------
                txPos.Text = lsDirDlg.SelectedPath
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the manual job: snapshot the controls, validate (errors arrive as
    ''' csExceptionCheckMessage in the Catch), warn, confirm the period, build the needed process
    ''' objects, start them through moWaitProcess and block until it exits; the Finally re-enables
    ''' and raises the form whatever happened.
    ''' </summary>
    Private Sub btnExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExec.Click
        Dim lsScreenInfo As tpScreenInfo = Nothing
        Dim lsAlarmMessage As String = ""
        Dim lMsgResult As MsgBoxResult
        Dim lsActDataDiff As Long
        Dim loFtpCalcProc As csEMReportAutoProcess = Nothing
        Dim loMakeReportProc As csEMReportAutoProcess = Nothing
        Dim lbWarningCheckReulst As Boolean

        Try
            '---------------------------------------------------
            ' --- 各選択肢の情報を取得する
            '---------------------------------------------------
            mGetScreenInfo(lsScreenInfo)

            '---------------------------------------------------
            ' --- 画面情報をチェックする
            '---------------------------------------------------
            mCheckScreenInfo(lsScreenInfo)

            '---------------------------------------------------
            ' --- 画面情報の警告チェックメッセージを取得する
            '---------------------------------------------------
            lbWarningCheckReulst = mWarningScreenInfo(lsScreenInfo)

            ' The user answered No to the slow-processing warning; nothing has been built or
            ' disabled yet.
            If lbWarningCheckReulst = False Then
                Exit Sub
            End If

            If lsScreenInfo.bReport = True Then
                '------------------------------------
                'レポート出力あり
                '------------------------------------
                Select Case lsScreenInfo.eReportType
                    ' Spans count both ends, hence the plus one: 2024/05/01 to 2024/05/03 gives
                    ' DateDiff 2 and a three-day message.
                    Case tpScreenInfo.enReportType.ReportType_Day
                        '------------------------------------
                        '日報
                        '------------------------------------
                        '2016_3Q
                        'データスパン取得
                        lsActDataDiff = DateDiff(DateInterval.Day, lsScreenInfo.dStartDate, lsScreenInfo.dEndDate) + 1

                        '------------------------------------
                        'アラームメッセージ設定
                        '------------------------------------

                        lsAlarmMessage = lsAlarmMessage & Format(lsScreenInfo.dStartDate, "yyyy年MM月dd日") & " ～ " &
                                         Format(lsScreenInfo.dEndDate, "yyyy年MM月dd日") &
                                         "(" & lsActDataDiff.ToString() & "日間)" & vbCrLf
                        lsAlarmMessage = lsAlarmMessage & "の日報処理を開始します。" & vbCrLf & vbCrLf
                        lsAlarmMessage = lsAlarmMessage & "よろしいですか？"

                    ' DateDiff in months counts month boundaries crossed, so normalised dates
                    ' 2024/01/31 and 2024/03/31 give 2, shown as three months.
                    Case tpScreenInfo.enReportType.ReportType_Month
                        '------------------------------------
                        '月報
                        '------------------------------------

                        '2016_3Q
                        '期間をデータスパン取得
                        lsActDataDiff = DateDiff(DateInterval.Month, lsScreenInfo.dStartDate, lsScreenInfo.dEndDate) + 1

                        '------------------------------------
                        'アラームメッセージ設定
                        '------------------------------------
                        lsAlarmMessage = lsAlarmMessage & Format(lsScreenInfo.dStartDate, "yyyy年MM月") & " ～ " &
                                         Format(lsScreenInfo.dEndDate, "yyyy年MM月") &
                                         "(" & lsActDataDiff.ToString() & "ヶ月間)" & vbCrLf

                        lsAlarmMessage = lsAlarmMessage & "の月報処理を開始します。" & vbCrLf & vbCrLf
                        lsAlarmMessage = lsAlarmMessage & "よろしいですか？"

                    ' The end picker mirrors the start for year reports, so this span is normally
                    ' one year.
                    Case tpScreenInfo.enReportType.ReportType_Year
                        '------------------------------------
                        '年報
                        '------------------------------------

                        '2016_3Q
                        '期間をデータスパン取得
                        lsActDataDiff = DateDiff(DateInterval.Year, lsScreenInfo.dStartDate, lsScreenInfo.dEndDate) + 1

                        '------------------------------------
                        'アラームメッセージ設定
                        '------------------------------------
                        lsAlarmMessage = lsAlarmMessage & Format(lsScreenInfo.dStartDate, "yyyy年") & " ～ " & Format(lsScreenInfo.dEndDate, "yyyy年") & "(" & lsActDataDiff.ToString() & "年間)" & vbCrLf

                        lsAlarmMessage = lsAlarmMessage & "の年報処理を開始します。" & vbCrLf & vbCrLf
                        lsAlarmMessage = lsAlarmMessage & "よろしいですか？"

                    ' CSV uses whole days exactly as the daily report does.
                    Case tpScreenInfo.enReportType.ReportType_CSV
                        '------------------------------------
                        'CSV
                        '------------------------------------
                        lsActDataDiff = DateDiff(DateInterval.Day, lsScreenInfo.dStartDate, lsScreenInfo.dEndDate) + 1

                        '------------------------------------
                        'アラームメッセージ設定
                        '------------------------------------

                        lsAlarmMessage = lsAlarmMessage & Format(lsScreenInfo.dStartDate, "yyyy年MM月dd日") & " ～ " &
                                         Format(lsScreenInfo.dEndDate, "yyyy年MM月dd日") &
                                         "(" & lsActDataDiff.ToString() & "日間)" & vbCrLf
                        lsAlarmMessage = lsAlarmMessage & "のCSV処理を開始します。" & vbCrLf & vbCrLf
                        lsAlarmMessage = lsAlarmMessage & "よろしいですか？"
                End Select
            Else
                '------------------------------------
                'レポート出力なし
                '------------------------------------

                '2016_3Q
                '期間をデータスパン取得
                lsActDataDiff = DateDiff(DateInterval.Day, lsScreenInfo.dStartDate, lsScreenInfo.dEndDate) + 1

                '------------------------------------
                'アラームメッセージ設定
                '------------------------------------

                lsAlarmMessage = lsAlarmMessage & Format(lsScreenInfo.dStartDate, "yyyy年MM月dd日") & " ～ " &
                                 Format(lsScreenInfo.dEndDate, "yyyy年MM月dd日") &
                                 "(" & lsActDataDiff.ToString() & "日間)" & vbCrLf
                ' Without a report mGetScreenInfo sets the daily type, so the span counted here is
                ' in days like the daily case.
                lsAlarmMessage = lsAlarmMessage & "のデータ処理を開始します。" & vbCrLf & vbCrLf
                lsAlarmMessage = lsAlarmMessage & "よろしいですか？"
            End If

            lMsgResult = MsgBox(lsAlarmMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Application.ProductName)
            If lMsgResult = MsgBoxResult.No Then
                Exit Sub
            End If

            ' Repaints before disabling so the form is drawn fully while it is blocked; the
            ' Finally block re-enables it even after an exception.
            Me.Refresh()
            Me.Enabled = False


            '---------------------------------------------------
            ' --- 実処理　
            '---------------------------------------------------
            moWaitProcess = Nothing
            ' For month, year and CSV types a separate aggregation process is built only when
            ' collection or aggregation is chosen. For the daily type it is built only when there
            ' is no report, because the daily report process carries the collection flags itself;
            ' a daily report with collection therefore builds one process, while a month report
            ' with aggregation builds two.
            If lsScreenInfo.eReportType <> tpScreenInfo.enReportType.ReportType_Day Then
                If lsScreenInfo.bFTP Or lsScreenInfo.bDayCalc Then

                    loFtpCalcProc = mExecFtpCalc(lsScreenInfo, False)
                End If
            Else
                If lsScreenInfo.bReport = False Then
                    loFtpCalcProc = mExecFtpCalc(lsScreenInfo, False)
                End If
            End If


            If lsScreenInfo.bReport = True Then
                loMakeReportProc = mExecMakeReport(lsScreenInfo, False)
            End If

            ' moWaitProcess is the first object built, i.e. the aggregation process when there is
            ' one; it is handed both objects in aggregation-then-report order, and either argument
            ' may be Nothing.
            moWaitProcess.Execute(False, loFtpCalcProc, loMakeReportProc)

            If Not moWaitProcess Is Nothing Then
                moWaitProcess.WaitForExit()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        Finally
            ' Sleeping briefly, then switching TopMost on and off, brings the re-enabled form back
            ' in front of whatever the run opened before activating it.
            Me.Enabled = True
            Threading.Thread.Sleep(50)
            Me.TopMost = True
            Me.TopMost = False
            Me.Activate()
        End Try
    End Sub

    ''' <summary>
    ''' Puts every toggle off and both pickers on yesterday. The collection and report handlers are
    ''' called directly because setting Checked to a value it already has raises no CheckedChanged,
    ''' and those handlers draw the off images and disable the dependent controls.
    ''' </summary>
    Private Sub mSetDefault()
        tbtnFTP.Checked = False
        tbtnFTP_CheckedChanged(tbtnFTP, Nothing)
        tbtnSime.Checked = False
        tbtnMake.Checked = False
        tbtnMake_CheckedChanged(tbtnMake, Nothing)

        ' Yesterday is used because mCheckScreenInfo rejects start or end dates on or after today.
        dtStartDate.Value = Now.AddDays(-1)
        dtEndDate.Value = Now.AddDays(-1)
    End Sub

    ''' <summary>
    ''' Copies the toggles, output path, report type, CSV name and chosen pages into the snapshot
    ''' and normalises both dates for the type; called both before a run and on every start-date
    ''' change.
    ''' </summary>
    Private Sub mGetScreenInfo(ByRef inScreenInfo As tpScreenInfo)
        Dim loRowView As DataRowView
        Dim liReportType As Integer = 0
        Dim liReportEnabled As Integer = 0

        '初期化
        inScreenInfo.bFTP = tbtnFTP.Checked
        inScreenInfo.bFTP_ReTrans = ckFTP_Retrans.Checked
        inScreenInfo.bDayCalc = tbtnSime.Checked
        inScreenInfo.bReport = tbtnMake.Checked
        inScreenInfo.bReport_Print = ckMake_Print.Checked

        '2017_4Q
        If m_GetSelectionValue(SEC_COMMON, KEY_REPORTType) = "" Or
            m_GetSelectionValue(SEC_COMMON, KEY_REPORTType) Is Nothing Then
            'レポートタイプを求める
        Else
            ' Parsed only when the key has a non-empty value; CInt on non-numeric text throws, and
            ' the exception goes to the caller.
            liReportType = CInt(m_GetSelectionValue(SEC_COMMON, KEY_REPORTType))
        End If

        '2017_7Q
        If m_GetSelectionValue(SEC_COMMON, KEY_REPORTEnabled) = "" Or
            m_GetSelectionValue(SEC_COMMON, KEY_REPORTEnabled) Is Nothing Then
            'レポートタイプを求める
        Else
            liReportEnabled = CInt(m_GetSelectionValue(SEC_COMMON, KEY_REPORTEnabled))
        End If

        ' Trimmed but not checked anywhere in the shown checks, so an empty folder is passed on as
        ' is.
        inScreenInfo.sOutPath = Trim(txPos.Text)
        If inScreenInfo.bReport Then
            '2017_4Q
            Select Case ucRepSel.peReportType
                Case ucReportSelect.enReportType.ReportType_Day
                    inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Day
                Case ucReportSelect.enReportType.ReportType_Month
                    inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Month
                Case ucReportSelect.enReportType.ReportType_Year
                    inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Year
                Case ucReportSelect.enReportType.ReportType_CSV
                    inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_CSV
            End Select
            ' Copied whatever the type; only the CSV type checks it and hands it to the report
            ' process.
            inScreenInfo.sCSVName = ucRepSel.psCsvFileName
            '2014_4Q
            inScreenInfo.sPage = ""
            ' Builds a comma-separated list of the page numbers whose output column is ticked,
            ' e.g. pages 1 and 3 give 1,3; no ticked rows leaves it empty, which mCheckScreenInfo
            ' rejects.
            For Each loRowView In ucRepSel.poReportPage
                If loRowView.Item("出力") = True Then
                    If inScreenInfo.sPage <> "" Then inScreenInfo.sPage = inScreenInfo.sPage & ","
                    inScreenInfo.sPage = inScreenInfo.sPage & loRowView.Item("ページ番号").ToString
                End If
            Next
        Else
            ' Without a report the daily type is used, so dates are taken at day precision and the
            ' aggregation process gets daily parameters.
            inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Day
            inScreenInfo.sCSVName = ""
            inScreenInfo.sPage = ""
        End If
        ' Both dates pass through the same type-specific normalisation, so a month or year choice
        ' becomes concrete days before any check or DateDiff.
        inScreenInfo.dStartDate = mGetInputDate(dtStartDate, inScreenInfo.eReportType)
        inScreenInfo.dEndDate = mGetInputDate(dtEndDate, inScreenInfo.eReportType)
    End Sub

    ''' <summary>
    ''' Throws csExceptionCheckMessage at the first broken rule, in this order: at least one step,
    ''' CSV name and pages when reporting, start not after end per type, the fourteen-month span,
    ''' then end and start both before today.
    ''' </summary>
    Private Sub mCheckScreenInfo(ByVal inScreenInfo As tpScreenInfo)
        Dim lbErrFlg As Boolean = False

        '---------------------------------------------------
        ' --- すべての処理が未入力の場合
        '---------------------------------------------------
        If Not inScreenInfo.bFTP And
        Not inScreenInfo.bDayCalc And
        Not inScreenInfo.bReport Then
            ' With no step chosen there is nothing to build, so the run stops before any date
            ' check.
            Throw New csExceptionCheckMessage("処理を一つ以上選択してください。")
        End If

        '---------------------------------------------------
        ' --- レポート出力している場合
        '---------------------------------------------------
        If inScreenInfo.bReport = True Then
            '----------------------------------------------------
            '２０１７－４Ｑ　ＣＳＶ選択時
            '----------------------------------------------------
            If inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_CSV Then
                'CSV選択時の未入力
                If inScreenInfo.sCSVName.Trim() = "" Then
                    ' Only the CSV type needs a file name; Trim means a name of spaces counts as
                    ' empty.
                    Throw New csExceptionCheckMessage("CSVファイル名を入力してください。")
                End If
            End If

            '----------------------------------------------------
            'ページ未選択
            '----------------------------------------------------
            If inScreenInfo.sPage.Trim() = "" Then
                Throw New csExceptionCheckMessage("出力するページを選択してください。")
            End If
        End If

        '---------------------------------------------------
        ' --- 期間をとるもの　
        '---------------------------------------------------
        lbErrFlg = False
        ' --- 日報 指定期間　過去
        If inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Day Or inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_CSV Then
            ' This start-not-after-end test applies to the daily and CSV types.
            If inScreenInfo.dStartDate > inScreenInfo.dEndDate Then
                Throw New csExceptionCheckMessage("開始日より終了日が過去の日付になっています。")
            End If

            ' --- 月報 開始月が終了月より未来（月報時 年、月比較）
        ElseIf inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Month Then
            ' Months are compared by year and then by month only, because normalisation can leave
            ' different day numbers in the same month.
            If inScreenInfo.dStartDate.Year > inScreenInfo.dEndDate.Year Then
                lbErrFlg = True
            Else
                If inScreenInfo.dStartDate.Year = inScreenInfo.dEndDate.Year Then
                    If inScreenInfo.dStartDate.Month > inScreenInfo.dEndDate.Month Then
                        lbErrFlg = True
                    End If
                End If
            End If

            If lbErrFlg Then
                Throw New csExceptionCheckMessage("開始月より終了月が過去の日付になっています。")
            End If
        ElseIf inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Year Then
            ' Only a future start year is caught here; the end mirrors the start for this type.
            If inScreenInfo.dStartDate.Year > Now.Year Then
                lbErrFlg = True
            End If

            If lbErrFlg Then
                Throw New csExceptionCheckMessage("開始年が現在より未来の日付になっています。")
            End If
        End If

        '2017_5Q
        If inScreenInfo.dEndDate.AddMonths(-cMaxPeriodMonth) > inScreenInfo.dStartDate Then
            ' For example, end 2024/03/31 minus 14 months is 2023/01/31, so start 2023/01/31
            ' passes and 2023/01/30 is rejected.
            Throw New csExceptionCheckMessage("期間の指定できる範囲は" & cMaxPeriodMonth.ToString() & "ヶ月間までです。")
        End If

        '--------------------------
        '前日以前チェック
        '--------------------------
        If inScreenInfo.dEndDate >= Date.Now.Date Then
            '期間の終了日
            Throw New csExceptionCheckMessage("期間の終了日を前日以前で指定してください。")
        End If

        ' Date.Now.Date is midnight today, so yesterday passes. A future month normalises to its
        ' first day and fails these tests, and the current month or year normalises to yesterday
        ' and passes.
        If inScreenInfo.dStartDate >= Date.Now.Date Then
            '期間の開始日
            Throw New csExceptionCheckMessage("期間の開始日を前日以前で指定してください。。")
        End If

    End Sub

    ''' <summary>
    ''' Returns False only when a warning was shown and the user answered No; without a warning it
    ''' returns True without asking.
    ''' </summary>
    Private Function mWarningScreenInfo(ByVal inScreenInfo As tpScreenInfo) As Boolean
        Dim lsWarningMessage As String = ""
        Dim lMsgResult As MsgBoxResult
        Dim lbRetMsg As Boolean = True

        '---------------------------------------------------
        ' --- 入力チェック　警告処理
        '---------------------------------------------------
        If inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Month Or inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Year Then

            ' The warning applies to month and year reports combined with collection or
            ' aggregation, which run over the whole normalised range.
            If inScreenInfo.bDayCalc = True Or inScreenInfo.bFTP = True Then
                lsWarningMessage = lsWarningMessage & "・種別が月報、年報の時、ファイル収集または日集計を指定すると、処理に時間がかかることがあります。" & vbCrLf
            End If
        End If

        If lsWarningMessage <> "" Then
            lsWarningMessage = lsWarningMessage & vbCrLf
            lsWarningMessage = lsWarningMessage & "処理を実行しますか？"

            lMsgResult = MsgBox(lsWarningMessage, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Application.ProductName)
            If lMsgResult = MsgBoxResult.No Then
                lbRetMsg = False
            End If
        End If

        Return lbRetMsg
    End Function

    ''' <summary>
    ''' Builds the collection and aggregation process: daily kind with report skipped, receive flags
    ''' from the snapshot, and the range kind and dates from the report type. In the shown calls
    ''' inExecute is False, so the object is only prepared and returned, and it becomes
    ''' moWaitProcess when none exists yet.
    ''' </summary>
    Private Function mExecFtpCalc(ByVal inScreenInfo As tpScreenInfo, ByVal inExecute As Boolean) As csEMReportAutoProcess
        Dim loCalcProc As New csEMReportAutoProcess

        loCalcProc.peParamKind = csEMReportAutoProcess.enParamKind.ParamKind_Day
        loCalcProc.pbParamSkipReport = True

        ' The overwrite option asks for files to be received again; without collection, receiving
        ' is skipped entirely.
        If inScreenInfo.bFTP_ReTrans Then
            loCalcProc.pbParamDoRecv = True
        End If

        If inScreenInfo.bFTP = False Then
            loCalcProc.pbParamSkipRecv = True
        End If

        Select Case inScreenInfo.eReportType
            Case tpScreenInfo.enReportType.ReportType_Day
                loCalcProc.peParamFromToKind = csEMReportAutoProcess.enParamKind.ParamKind_Day
            Case tpScreenInfo.enReportType.ReportType_Month
                loCalcProc.peParamFromToKind = csEMReportAutoProcess.enParamKind.ParamKind_Month
            Case tpScreenInfo.enReportType.ReportType_Year
                loCalcProc.peParamFromToKind = csEMReportAutoProcess.enParamKind.ParamKind_Year
            Case tpScreenInfo.enReportType.ReportType_CSV
                loCalcProc.peParamFromToKind = csEMReportAutoProcess.enParamKind.ParamKind_CSV        '2017_4Q
        End Select

        loCalcProc.pdParamFrom = inScreenInfo.dStartDate
        loCalcProc.pdParamTo = inScreenInfo.dEndDate

        ' In btnExec_Click moWaitProcess is cleared before this is called, so this pause is only
        ' taken when some process was already built.
        If Not moWaitProcess Is Nothing Then
            Threading.Thread.Sleep(cProcessIntervalTime)
        End If

        If inExecute = True Then
            loCalcProc.Execute(False)
        End If

        If moWaitProcess Is Nothing Then
            moWaitProcess = loCalcProc
        End If

        Return loCalcProc
    End Function

    ''' <summary>
    ''' Builds the report process. The daily kind carries the collection flags like the aggregation
    ''' process, while month, year and CSV always skip receiving; the output path, pages, print flag
    ''' and dates come from the snapshot, and the range kind equals the report kind.
    ''' </summary>
    Private Function mExecMakeReport(ByVal inScreenInfo As tpScreenInfo, ByVal inExecute As Boolean) As csEMReportAutoProcess
        Dim loMakeReportProc As New csEMReportAutoProcess

        Select Case inScreenInfo.eReportType
            Case tpScreenInfo.enReportType.ReportType_Day
                loMakeReportProc.peParamKind = csEMReportAutoProcess.enParamKind.ParamKind_Day
                If inScreenInfo.bFTP_ReTrans Then
                    loMakeReportProc.pbParamDoRecv = True
                End If

                If inScreenInfo.bFTP = False Then
                    loMakeReportProc.pbParamSkipRecv = True
                End If

            Case tpScreenInfo.enReportType.ReportType_Month
                loMakeReportProc.peParamKind = csEMReportAutoProcess.enParamKind.ParamKind_Month
                loMakeReportProc.pbParamSkipRecv = True

            Case tpScreenInfo.enReportType.ReportType_Year
                loMakeReportProc.peParamKind = csEMReportAutoProcess.enParamKind.ParamKind_Year
                loMakeReportProc.pbParamSkipRecv = True

            Case tpScreenInfo.enReportType.ReportType_CSV
                loMakeReportProc.peParamKind = csEMReportAutoProcess.enParamKind.ParamKind_CSV        '2017_4Q
                loMakeReportProc.pbParamSkipRecv = True
        End Select

        'パラメータを設定する
        If loMakeReportProc.peParamKind = csEMReportAutoProcess.enParamKind.ParamKind_CSV Then      '2017_4Q
            loMakeReportProc.psParamCsvName = inScreenInfo.sCSVName
        End If

        loMakeReportProc.psParamOutPath = inScreenInfo.sOutPath
        loMakeReportProc.psParamPage = inScreenInfo.sPage

        If inScreenInfo.bReport_Print Then
            loMakeReportProc.pbParamPrint = True
        End If

        'From To
        loMakeReportProc.peParamFromToKind = loMakeReportProc.peParamKind
        loMakeReportProc.pdParamFrom = inScreenInfo.dStartDate
        loMakeReportProc.pdParamTo = inScreenInfo.dEndDate

        ' When an aggregation process was built first, a 500-millisecond pause comes before this
        ' object is set up.
        If Not moWaitProcess Is Nothing Then
            Threading.Thread.Sleep(cProcessIntervalTime)
        End If

        If inExecute Then
            '------------------------------------------------------
            '排他制御　実行
            '------------------------------------------------------
            loMakeReportProc.Execute(False)
        End If

        If moWaitProcess Is Nothing Then
            moWaitProcess = loMakeReportProc
        End If

        Return loMakeReportProc
    End Function

    ''' <summary>
    ''' Turns a picker value into the date a run uses. Daily and CSV keep the date only. A month
    ''' becomes yesterday when it is the current month, the last day of a past month, or the first
    ''' day of a future month. A year becomes yesterday in the current year, 31 December of a past
    ''' year, or 1 January of a future year. The Date is returned boxed as Object.
    ''' </summary>
    Private Function mGetInputDate(ByVal inDateTimePicker As DateTimePicker, ByVal inReportType As tpScreenInfo.enReportType) As Object

        Dim ldInputDate As Date = Nothing
        Dim lYYYYMM As Long
        Dim lYYYYMMDD_Now As Long


        Select Case inReportType
            Case tpScreenInfo.enReportType.ReportType_Day, tpScreenInfo.enReportType.ReportType_CSV      '2017_4Q
                '----------------------------------------------------------------------
                '日報　
                '----------------------------------------------------------------------
                ldInputDate = inDateTimePicker.Value.Date

            Case tpScreenInfo.enReportType.ReportType_Month
                '----------------------------------------------------------------------
                '月報の場合
                ' --- 検索年月が初期化年月と同じ場合、前日の24時の日付へ置換
                ' --- 検索年月が初期化年月より年が大きい場合、年月の初日１時の日付へ置換
                ' --- 検索年月が初期化年月より年が小さい場合、検索年月の次月の０日の日付へ置換
                '----------------------------------------------------------------------
                lYYYYMMDD_Now = (Now.Year * 10000) + (Now.Month * 100)
                lYYYYMM = (inDateTimePicker.Value.Year * 10000) + (inDateTimePicker.Value.Month * 100)
                ' Year and month are packed into one number so a single comparison orders them:
                ' 2024/05 becomes 20240500 and 2023/12 becomes 20231200, so a larger value means a
                ' later month.
                If lYYYYMMDD_Now = lYYYYMM Then
                    ' DateSerial rolls day zero back, so on 2024/05/15 this gives 2024/05/14, and
                    ' on 2024/05/01 it gives 2024/04/30.
                    ldInputDate = DateSerial(inDateTimePicker.Value.Year, inDateTimePicker.Value.Month, Now.Day - 1)
                ElseIf lYYYYMMDD_Now > lYYYYMM Then
                    ' Day zero of the following month is the last day of the chosen month: a
                    ' 2024/02 choice gives 2024/02/29.
                    ldInputDate = DateSerial(inDateTimePicker.Value.Year, inDateTimePicker.Value.Month + 1, 0)
                Else
                    ldInputDate = DateSerial(inDateTimePicker.Value.Year, inDateTimePicker.Value.Month, 1)
                End If

            Case tpScreenInfo.enReportType.ReportType_Year
                '----------------------------------------------------------------------
                '年報の場合
                ' --- 検索年月の初期化年月と同じ場合、前日の24時の日付へ置換
                ' --- 検索年月の初期化年月より年が大きい場合、その年の１月１日の日付へ置換
                ' --- 検索年月の初期化年月より年が小さい場合、検索年月の年の12月31日の日付へ置換
                '----------------------------------------------------------------------
                lYYYYMMDD_Now = (Now.Year * 10000)
                lYYYYMM = (inDateTimePicker.Value.Year * 10000)
                If lYYYYMMDD_Now = lYYYYMM Then
                    ' The picked year equals the current year here, so this is yesterday; on 1
                    ' January it rolls back to 31 December of the previous year.
                    ldInputDate = DateSerial(inDateTimePicker.Value.Year, Now.Month, Now.Day - 1)
                ElseIf lYYYYMMDD_Now > lYYYYMM Then
                    ldInputDate = DateSerial(inDateTimePicker.Value.Year, 12, 31)
                Else
                    ldInputDate = DateSerial(inDateTimePicker.Value.Year, 1, 1)
                End If

        End Select

        Return ldInputDate

    End Function

    ''' <summary>
    ''' Both bands are redrawn on every paint, so they survive resizing and overlapping windows.
    ''' </summary>
    Private Sub frmTool_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        mPaintHeader()
        mPaintfooter()
    End Sub

    ''' <summary>
    ''' Clips each button to an ellipse, so clicks and drawing outside the ellipse miss the control;
    ''' the three toggles share one path, and each gets its own Region built from it.
    ''' </summary>
    Private Sub mPaintButton()
        'キャンセルボタンを丸くする
        Dim gr As New Drawing2D.GraphicsPath()
        gr.AddEllipse(New Rectangle(4, 5, 47, 46))
        btnCancel.Region = New Region(gr)
        Dim gr2 As New Drawing2D.GraphicsPath()
        gr2.AddEllipse(New Rectangle(3, 3, 48, 48))
        btnExec.Region = New Region(gr2)
        Dim gr3 As New Drawing2D.GraphicsPath
        gr3.AddEllipse(New Rectangle(5, 3, 80, 72))
        tbtnFTP.Region = New Region(gr3)
        tbtnMake.Region = New Region(gr3)
        tbtnSime.Region = New Region(gr3)

    End Sub
    Private Sub mPaintHeader()
        Dim gr As Graphics = Me.CreateGraphics
        Dim r As New Rectangle(0, 0, Me.Width, Panel1.Top)
        Dim f As New Font("MS UI Gothic", 16, FontStyle.Bold)
        Dim f2 As New Font("ＭＳ Ｐ明朝", 10)
        Dim b As New Drawing2D.LinearGradientBrush(r, Color.Blue, Color.Azure, Drawing2D.LinearGradientMode.Vertical)
        gr.FillRectangle(b, r)
        '----------------
        'タイトルバーを描画
        '----------------
        gr.DrawString(Application.ProductName, f, Brushes.White, 6, 6)

        gr.DrawString("Copyright by " & Application.CompanyName, f2, Brushes.White, 460, 25)
        b.Dispose()
        f.Dispose()
        f2.Dispose()
        gr.Dispose()

    End Sub
    ''' <summary>
    ''' Fills a diagonal gradient from the bottom of Panel1 downward and disposes its brush and
    ''' graphics after each paint.
    ''' </summary>
    Private Sub mPaintfooter()
        Dim gr As Graphics = Me.CreateGraphics
        Dim r As New Rectangle(0, Panel1.Top + Panel1.Height, Me.Width, Me.Height)
        Dim b As New Drawing2D.LinearGradientBrush(r, Color.Blue, Color.WhiteSmoke, Drawing2D.LinearGradientMode.ForwardDiagonal)
        gr.FillRectangle(b, r)
        b.Dispose()
        gr.Dispose()
    End Sub
    ''' <summary>
    ''' Only gives the variant title after subSelectVersion has run; before that it returns the
    ''' initial field value.
    ''' </summary>
    Public Function GetFormTitle() As String
        Return csFormTitle
    End Function

    ''' <summary>
    ''' Applies the variant chosen by m_intSelectmode: title, header and footer images and the off
    ''' images of the three toggles; a value outside 1 to 3 changes none of these. The edit button's
    ''' visibility is then set from m_BlnEditOn.
    ''' </summary>
    Private Sub subSelectVersion()
        Dim bln_EditMenuVisible As Boolean = True

        Select Case m_intSelectmode
            Case 1
                '----------------
                'NEO
                '----------------

                csFormTitle = csFormTitle_NEO
                Me.PictureBox1.Image = My.Resources.EMRTOP
                Me.PictureBox2.Image = My.Resources.EMRDOWN
                Me.tbtnFTP.BackgroundImage = My.Resources.Gr_File_off
                Me.tbtnSime.BackgroundImage = My.Resources.Gr_Syu_off
                Me.tbtnMake.BackgroundImage = My.Resources.Gr_Repo_off

            ' Same green images as case 1; only the title differs.
            Case 2
                '-----------------
                'TELVATEC
                '-----------------

                csFormTitle = csFormTitle_TELVATEC
                Me.PictureBox1.Image = My.Resources.EMRTOP
                Me.PictureBox2.Image = My.Resources.EMRDOWN
                Me.tbtnFTP.BackgroundImage = My.Resources.Gr_File_off
                Me.tbtnSime.BackgroundImage = My.Resources.Gr_Syu_off
                Me.tbtnMake.BackgroundImage = My.Resources.Gr_Repo_off

            Case 3
                '----------------
                'PRO
                '----------------

                csFormTitle = csFormTitle_PRO
                Me.PictureBox1.Image = My.Resources.EMRTOP_blue
                Me.PictureBox2.Image = My.Resources.EMRDOWN_blue
                Me.tbtnFTP.BackgroundImage = My.Resources.BL_File_off
                Me.tbtnSime.BackgroundImage = My.Resources.BL_Syu_off
                Me.tbtnMake.BackgroundImage = My.Resources.BL_Repo_off

        End Select

        '-----------------------
        '手動変更画面
        '----------------------
        Dim lcCondition As Boolean = m_BlnEditOn
        ' The second Case compares against bln_EditMenuVisible, which is always True here, so it
        ' acts as Case True and the flag alone decides the button's visibility.
        Select Case lcCondition
            Case False
                'なし
                Me.btcallEdit.Visible = False
            Case bln_EditMenuVisible
                'あり
                Me.btcallEdit.Visible = True
        End Select

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    ''' <summary>
    ''' Launches the edit program from the folder of the running assembly with the picker range as
    ''' its argument, and returns without waiting for it; a missing file gets an error box and
    ''' nothing is started.
    ''' </summary>
    Private Sub btcallEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcallEdit.Click
        Try
            Dim str_EMRProgramPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
            If System.IO.File.Exists(str_EMRProgramPath & "\" & csEMRPORT_Edit) = False Then
                System.Windows.Forms.MessageBox.Show("「" & csEMRPORT_Edit & "」がありません。", Me.Text, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If

            Dim dt_StartDate As Date = Me.dtStartDate.Value
            dt_StartDate = dt_StartDate.Date
            Dim dt_EndDate As Date = Me.dtEndDate.Value
            dt_EndDate = dt_EndDate.Date
            ' Formats the date as yyyy/MM/dd regardless of the current culture, so the argument
            ' becomes e.g. Get-2024/05/01-2024/05/03. These are
            ' the raw picker dates, not the ones normalised by mGetInputDate.
            Dim str_YYYYMMDD As String = dt_StartDate.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            Dim str_YYMMDD_End As String = dt_EndDate.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)
            Dim str_Param As String = "Get-" & str_YYYYMMDD & "-" & str_YYMMDD_End
            System.Diagnostics.Process.Start(str_EMRProgramPath & "\" & csEMRPORT_Edit, str_Param)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Application.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole snapshot only to learn the current report type, which also rereads the
    ''' two settings; for year reports the end picker is kept equal to the start.
    ''' </summary>
    Private Sub dtStartDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtStartDate.ValueChanged
        '2017/11/02
        Dim inScreenInfo As tpScreenInfo = Nothing
        mGetScreenInfo(inScreenInfo)
        If inScreenInfo.eReportType = tpScreenInfo.enReportType.ReportType_Year Then
            dtEndDate.Value = dtStartDate.Value
        End If
    End Sub

    ''' <summary>
    ''' Clears the output folder; mCheckScreenInfo does not require one, so the report process then
    ''' gets an empty path.
    ''' </summary>
    Private Sub btnOutputClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutputClear.Click
        txPos.Text = ""
    End Sub


End Class
