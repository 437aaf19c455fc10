' Runs the settings tool window. Load first checks a HASP key and turns its data bytes into
' feature flags and point limits, which it shows on frmData, then fills the system, page layout
' and data tag tab pages. A tab caption starting with "*" marks unsaved edits. The tab Deselecting
' handler and each Exit button read that marker to offer a save, a revert or a cancel. The save
' buttons validate before writing, checking template files and sheet names through Excel or
' checking data tag consistency, and then clear the marker.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Reflection

Partial Public Class frmTool
    Inherits System.Windows.Forms.Form

    '①ユーザー管理形式　＆　ＦＩＯ未使用
    '②ユーザー管理形式　＆　ＦＩＯ使用
    '③オペレーター管理形式　
    '④ＮＥＯ管理システム

#Region "ブーリアン"
    ''' <summary>
    ''' Stays True for the whole of Load and is set False only as Load's last step.
    ''' </summary>
    Private m_blnFirstFlg As Boolean = True
    Private m_blnDragFlag As Boolean = False
    Private m_blnCombo As Boolean = False
    Private m_blnToGrid As Boolean = True
    Private m_blnLine As Boolean = False
    Private m_blnChangeFlg As Boolean = False
#End Region

#Region "いろんなフラグ"
    Private m_intRow As Integer = -1            ''　選択中の行番号
    ''' <summary>
    ''' Cleared only after the three tab pages are filled and their button styles set, before the
    ''' round button regions and grid combo lists are built.
    ''' </summary>
    Private m_FlagInitialize As Boolean = True  ''　初期化フラグ
    Private m_CopyPageNo As Integer = -1        ''　コピー元ページ番号
#End Region

#Region "データグリッド共通"
    '選択状態  
#End Region

#Region "DailyReportCycle"
    '注釈）サイクルはインデックスと対応すること
    '1:1分,  2:5分,  3:10分,  4:15分,  5: 30分, 6: 60分
    Private ReadOnly m_strDailyReportCycle() As String = {"1分", "5分", "10分", "15分", "30分", "60分"}
    ''' <summary>
    ''' Used instead of the full cycle list only when m_intSelectmode is 4. In either case Load
    ''' preselects the last entry, 60分.
    ''' </summary>
    Private ReadOnly m_strDailyReportCycleNEO() As String = {"15分", "30分", "60分"}
#End Region

#Region "集計対象言語定数"
    '集計処理
    Private ReadOnly msItems_ProcType() As String = New String() {"正時値", "平均値", "最大値", "最小値"}
    ''' <summary>
    ''' Parallel to msItems_ProcType: the label at index i pairs with the value at index i here.
    ''' </summary>
    Private ReadOnly mnValues_ProcType() As Integer = New Integer() {0, 1, 2, 3}
#End Region

#Region "変数"
#End Region

#Region "ドラッグ"
    Private mInsertIndex As Integer = -1         ' 挿入するｲﾝﾃﾞｯｸｽ
    Private mPreIndex As Integer = -1            ' 前の挿入するｲﾝﾃﾞｯｸｽ
    Private mMousePoint As Point = Point.Empty   ' ドラッグでカーソルの座標
    Private mDrag As Boolean = False             ' ドラッグ中であればTrue
#End Region

#Region " フォーム"
#End Region

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        'バージョン表示
        Dim asmExec As Assembly
        Dim verExec As Version
        asmExec = Assembly.GetExecutingAssembly()
        verExec = asmExec.GetName().Version
        Console.WriteLine(verExec)
        With lblVer
            ' MajorRevision and MinorRevision are the high and low 16 bits of Revision, so Build
            ' is not shown. For example, version 1.2.3.65541 has Revision &H00010005 and displays
            ' as "Ver.1.2.1.5".
            .Text = "Ver." & CStr(verExec.Major) & "." & CStr(verExec.Minor) & "." & CStr(CInt(verExec.MajorRevision)) & "." & CStr(CInt(verExec.MinorRevision))
        End With

    End Sub

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Private Sub frmTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fixed at 2 before the key check. So below, a first key byte of 3 or 4 ends the program,
        ' 2 passes, and any other value matches no Case and passes unchecked.
        m_intSelectmode = 2

        Dim strOpt As String = ""
        Dim ldngHandle As Long = 0
        Dim lngStatus As Long = 0
        Dim bytVender() As Byte = Nothing
        strOpt = "<HASP_VENDOR_CODE>"
        ' Every failure path below does the same three things: it shows a message, deletes
        ' FileType.ini from the working directory if it exists, and ends the process with exit
        ' code 0.
        lngStatus = HASP_Login(ldngHandle, strOpt) ' ログインする
        If ldngHandle = -1 Then
            MsgBox("HASPキー認証時にエラーが発生しました。")
            If System.IO.File.Exists("FileType.ini") Then
                System.IO.File.Delete("FileType.ini")
            End If
            System.Environment.Exit(0)
        End If
        ' Fills bytVender with the key's data bytes. These bytes set the mode check, the feature
        ' flags and the two point limits below.
        lngStatus = HASP_Read(ldngHandle, strOpt, bytVender)
        If ldngHandle = -1 Then
            MsgBox("HASPデータ読み出し時にエラーが発生しました。")
            If System.IO.File.Exists("FileType.ini") Then
                System.IO.File.Delete("FileType.ini")
            End If
            System.Environment.Exit(0)
        End If
        ' A one-byte result counts as an empty key. The parsing below reads entries 0 to 6, so it
        ' needs at least seven bytes.
        If bytVender.Length = 1 Then
            MsgBox("HASPキーにデータがありません。")
            If System.IO.File.Exists("FileType.ini") Then
                System.IO.File.Delete("FileType.ini")
            End If
            System.Environment.Exit(0)
        End If

        ' BitConverter writes each byte as two hex digits joined by "-". For example, bytes 02 01
        ' 00 01 F4 00 64 give "02-01-00-01-F4-00-64", which splits into seven entries.
        Dim strTmp As String = BitConverter.ToString(bytVender)
        Dim strArrayData() As String
        strArrayData = VB.Split(strTmp, "-")
        ' The first pair is the mode byte; with the example above, CInt("02") is 2.
        Dim ritm As Integer = CInt(strArrayData(0))
        Const strKey1 As String = "4"
        Const strKey2 As String = "2"
        Const strKey3 As String = "3"

        Select Case ritm
            Case CInt(strKey1)
                If m_intSelectmode <> 4 Then
                    MsgBox("正しいHASPキーを挿入してください。")
                    If System.IO.File.Exists("FileType.ini") Then
                        System.IO.File.Delete("FileType.ini")
                    End If
                    System.Environment.Exit(0)
                End If
            Case CInt(strKey2)
                If m_intSelectmode <> 2 Then
                    MsgBox("正しいHASPキーを挿入してください。")
                    If System.IO.File.Exists("FileType.ini") Then
                        System.IO.File.Delete("FileType.ini")
                    End If
                    System.Environment.Exit(0)
                End If
            Case CInt(strKey3)
                If m_intSelectmode <> 3 Then
                    MsgBox("正しいHASPキーを挿入してください。")
                    If System.IO.File.Exists("FileType.ini") Then
                        System.IO.File.Delete("FileType.ini")
                    End If
                    System.Environment.Exit(0)
                End If
        End Select
        '-------------------CALC  BASIC-------------------
        Select Case CInt(strArrayData(1))
            ' Second byte: 1 turns the calculation feature on and 0 turns it off. Any other value
            ' leaves both the flag and the frmData text as they were.
            Case "1"
                m_binSelectModePRO = True
                frmData.txtCalcEnabled.Text = "Enable"
            Case "0"
                m_binSelectModePRO = False
                frmData.txtCalcEnabled.Text = "Disable"
        End Select
        '----------------------------------------------------
        '-------------------FTP  BASIC-------------------
        Select Case CInt(strArrayData(2))
            ' Third byte does the same for FTP: 1 enables it, 0 disables it, and other values
            ' change nothing.
            Case "1"
                m_binFTPEnabled = True
                frmData.txtFTPEnabled.Text = "Enable"
            Case "0"
                m_binFTPEnabled = False
                frmData.txtFTPEnabled.Text = "Disable"
        End Select
        '----------------------------------------------------

        '-------------------CONVERT TAG-------------------
        Dim sTagData As String
        ' Fourth and fifth bytes are joined as a hex literal, high byte first. With "01" and "F4"
        ' this gives "&H01F4", which the assignment converts to 500, the tag limit later passed to
        ' the data tag check.
        sTagData = "&H" & strArrayData(3) & strArrayData(4)
        m_intSelectModeTAG = sTagData
        frmData.txtMaxTagPg.Text = CStr(m_intSelectModeTAG)

        '-------------------FTP  POINT-------------------
        sTagData = "&H" & strArrayData(5) & strArrayData(6)
        ' Sixth and seventh bytes are read the same way. For example, "00" and "64" give "&H0064",
        ' which is 100 FTP points.
        m_intFTPPoint = sTagData
        frmData.txtFTPMax.Text = CStr(m_intFTPPoint)
        '----------------------------------------------------
        m_blnIntegratedFlag = False
        m_blnLastValueFlag = False
        m_blnCalcDispFlag = False

        subSelectVersion()

        'Form Title
        Me.Text = basMain.GetFormTitle()
        ToolStripStatusLabel1.Text = csFormTitle & "  設定ツール"

        '個別画面タイトル
        lbScreenTitle.Parent = PictureBox3
        lbScreenTitle.Text = csScreenTitle

        Dim hSysMenu As IntPtr
        ' Takes the Close item off the window's system menu. That leaves the Exit buttons, with
        ' their unsaved-data prompt, to close the form.
        hSysMenu = GetSystemMenu(Handle, 0)
        RemoveMenu(hSysMenu, SC_CLOSE, MF_BYCOMMAND)

        'DPI100％外観　1024*768%
        If Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            ' Shrinks the window to 10 pixels under the primary screen's work area so it fits on
            ' small displays. The centering below then uses the clamped size.
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height - 10
        End If
        If Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
            Me.Width = Screen.PrimaryScreen.WorkingArea.Width - 10
        End If

        CenterToParent()

        ' Upper limits for the spin boxes: point number, page number, and the column and row
        ' positions within a report sheet.
        numPg3_PointNo.Maximum = 2001
        numPg2_Page.Maximum = 100
        numPg2_TitleCol.Maximum = 999
        numPg2_DataCol.Maximum = 999
        numPg2_DateCol.Maximum = 999
        numPg2_FindingCol.Maximum = 999
        numPg2_CollectionDataCol.Maximum = 999
        numPg2_StatisticsDataCol.Maximum = 999
        numPg2_DateDataCol.Maximum = 999
        numPg2_TitleRow.Maximum = 9999
        numPg2_DataRow.Maximum = 9999
        numPg2_DateRow.Maximum = 9999
        numPg2_FindingRow.Maximum = 9999
        numPg2_CollectionDataRow.Maximum = 9999
        numPg2_StatisticsDataRow.Maximum = 9999
        numPg2_DateDataRow.Maximum = 9999

        '-----------集計周期の選択--------------
        Dim i As Integer = 0

        ' Cleared first so the list holds only the cycles for the current mode.
        cmbPg2_ReportTypeD.Items.Clear()
        If m_intSelectmode <> 4 Then
            For i = 0 To UBound(m_strDailyReportCycle)
                Me.cmbPg2_ReportTypeD.Items.Add(m_strDailyReportCycle(i))
            Next
            ' UBound is 5 here, so index 5, "60分", is selected by default.
            Me.cmbPg2_ReportTypeD.SelectedIndex = UBound(m_strDailyReportCycle)
        Else
            For i = 0 To UBound(m_strDailyReportCycleNEO)
                Me.cmbPg2_ReportTypeD.Items.Add(m_strDailyReportCycleNEO(i))
            Next
            Me.cmbPg2_ReportTypeD.SelectedIndex = UBound(m_strDailyReportCycleNEO)
        End If

        Dim iRowCount As Integer = 0


        ' このコードでデータグリッドをドラッグ可能にする()
        With Me.gridPg2_SelectPoint
            ' Both grids get the same four handlers. A drag between them therefore shares
            ' mInsertIndex, mPreIndex, mMousePoint and mDrag.
            AddHandler .DragEnter, AddressOf DataGridDrag_DragEnter
            AddHandler .MouseMove, AddressOf DataGridDrag_MouseMove
            AddHandler .MouseUp, AddressOf DataGridDrag_MouseUp
            AddHandler .CellMouseDown, AddressOf DataGridDrag_CellMouseDown
        End With

        With Me.gridPg2_MasterPoint
            AddHandler .DragEnter, AddressOf DataGridDrag_DragEnter
            AddHandler .MouseMove, AddressOf DataGridDrag_MouseMove
            AddHandler .MouseUp, AddressOf DataGridDrag_MouseUp
            AddHandler .CellMouseDown, AddressOf DataGridDrag_CellMouseDown
        End With

        ' The page layout master point list is filled before the data tag page and the system
        ' settings page are set up.
        mTabPage2_SetMasterPoint()  'ページ設定用マスタポイント一覧の表示

        mTabPage3_Initialize()          'データタグ設定
        mTabPage1_Setting()         'システム設定

        mTabPage2_SetButtonStyle()  'Button Style
        mTagPage3_SetButtonStyle()  'Button Style

        m_FlagInitialize = False

        'Button Style
        Dim gp As New System.Drawing.Drawing2D.GraphicsPath()

        ' A 50-pixel circle offset 5 pixels from each corner. Each button's Region is clipped to
        ' it, so only the inside of the circle is drawn and takes clicks. Every button gets its
        ' own Region built from this one path.
        gp.AddEllipse(New Rectangle(5, 5, 50, 50))

        Me.btnPg1_Save.Region = New System.Drawing.Region(gp)
        Me.btnPg1_Exit.Region = New System.Drawing.Region(gp)
        Me.btnPg2_Save.Region = New System.Drawing.Region(gp)
        Me.btnPg2_Exit.Region = New System.Drawing.Region(gp)
        Me.btnPg3_Save.Region = New System.Drawing.Region(gp)
        Me.btnPg3_Exit.Region = New System.Drawing.Region(gp)

        Me.btnPg2_Copy.Region = New System.Drawing.Region(gp)
        Me.btnPg2_CopyBase.Region = New System.Drawing.Region(gp)
        Me.btnPg2_Insert.Region = New System.Drawing.Region(gp)
        Me.btnPg2_Delete.Region = New System.Drawing.Region(gp)

        Me.btnPg3_Copy.Region = New System.Drawing.Region(gp)
        Me.btnPg3_Paste.Region = New System.Drawing.Region(gp)
        Me.btnPg3_Delete.Region = New System.Drawing.Region(gp)

        ' Columns 8 and 11 of the selection grid must be combo box columns, or DirectCast throws
        ' here during Load.
        Dim tempCmb As DataGridViewComboBoxColumn = DirectCast(Me.gridPg2_SelectPoint.Columns.Item(8), DataGridViewComboBoxColumn)
        mCreateComboList_Calculate(tempCmb)

        tempCmb = DirectCast(Me.gridPg2_SelectPoint.Columns.Item(11), DataGridViewComboBoxColumn)
        mCreateComboList_SUM(tempCmb)

        ComboBoxChange()

        m_blnFirstFlg = False

    End Sub

    '----------------------------
    '       タブページの変更
    '   Parameters IN, OUT
    '       IN  : e As System.Windows.Forms.TabControlCancelEventArgs
    '   Return Value
    '       なし
    '----------------------------
    Private Sub TabControl1_Deselecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles TabControl1.Deselecting
        Dim result As DialogResult
        Dim bDoCancel As Boolean = False
        Dim ret As Integer = 0


        ' Only a caption starting with "*" counts as unsaved. Any other tab is left without a
        ' prompt.
        If Mid$(e.TabPage.Text, 1, 1) <> "*" Then
            Exit Sub
        End If

        Try
            result = MessageBox.Show(Mid$(e.TabPage.Text, 2) & "を保存します。よろしいですか？", "設定保存", System.Windows.Forms.MessageBoxButtons.YesNoCancel, System.Windows.Forms.MessageBoxIcon.Exclamation)

            ' No reloads the tab's former data and removes its "*" marker, then lets the switch go
            ' ahead.
            If result = Windows.Forms.DialogResult.No Then
                Call mReturnFormerData(e.TabPageIndex)
                Call mClearTabPagesText(e.TabPageIndex)
                Exit Sub
            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                ' Cancel keeps the user on the current tab with the edits in place.
                e.Cancel = True
                Exit Sub
            End If

            ' Yes saves the tab. A nonzero result keeps the user on the tab so the failure can be
            ' corrected.
            ret = mSaveFormerData(e.TabPageIndex)
            If ret <> 0 Then
                e.Cancel = True
            End If
        Catch ex As Exception
            MessageBox.Show("タブ移動処理中にエラーが発生しました。" & vbNewLine & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An exception anywhere in the prompt or the save also blocks the tab change.
            e.Cancel = True
        End Try
    End Sub

    '----------------------------
    '       終了ボタンのクリック
    '   Parameters IN, OUT
    '       IN  : sender As System.Object
    '           : e As System.EventArgs
    '   Return Value
    '       なし
    '----------------------------
    Private Sub btnPg1_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg1_Exit.Click
        ' Checks only this tab's caption for the "*" marker before asking to close.
        If Mid$(tbCommon.Text, 1, 1) = "*" Then
            If MessageBox.Show("未保存のデータが存在します。" & vbNewLine & "設定ツールを終了してもよろしいですか？", "終了", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        Me.Close()
    End Sub

    '----------------------------
    '       終了ボタンのクリック
    '   Parameters IN, OUT
    '       IN  : sender As System.Object
    '           : e As System.EventArgs
    '   Return Value
    '       なし
    '----------------------------
    Private Sub btnPg2_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg2_Exit.Click
        ' Same check as the system settings Exit button, but against the page layout tab's marker.
        If Mid$(tbPageLayout.Text, 1, 1) = "*" Then
            If MessageBox.Show("未保存のデータが存在します。" & vbNewLine & "設定ツールを終了してもよろしいですか？", "終了", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        Me.Close()
    End Sub

    '----------------------------
    '       終了ボタンのクリック
    '   Parameters IN, OUT
    '       IN  : sender As System.Object
    '           : e As System.EventArgs
    '   Return Value
    '       なし
    '----------------------------
    Private Sub btnPg3_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg3_Exit.Click
        ' Same check, against the data tag tab's marker.
        If Mid$(tbPointSetting.Text, 1, 1) = "*" Then
            If MessageBox.Show("未保存のデータが存在します。" & vbNewLine & "設定ツールを終了してもよろしいですか？", "終了", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        Me.Close()
    End Sub

    '----------------------------
    '       保存クリック
    '   Parameters IN, OUT
    '       IN  : sender As System.Object
    '           : e As System.EventArgs
    '   Return Value
    '       なし
    '----------------------------
    Private Sub btnPg1_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg1_Save.Click
        'ADD TO CHECK FILE TEMPLATE------
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Excel is opened for the three checks. It is closed before each warning and opened again
        ' when the user carries on; every early exit restores the cursor and closes it.
        subOpenExcelApplication()
        ' A missing daily template stops the save. A template that exists but lacks the sheet
        ' named by m_strDayReport only warns, and the user may carry on.
        If System.IO.File.Exists(txtPg1_TempDay.Text) = True Then
            If fncTempSheetCheck(txtPg1_TempDay.Text, m_strDayReport) = False Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                subCloseExcelApplication()
                If MessageBox.Show("日報のテンプレートにシート名「日報」がありません。" & vbNewLine & "正常に動作しない可能性があります。" & vbNewLine & "登録を続けますか？", "日報テンプレート", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                subOpenExcelApplication()
            End If
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
            subCloseExcelApplication()
            MessageBox.Show("指定した日報のファイルが見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Same rule for the monthly template and the sheet named by m_strMonthReport.
        If System.IO.File.Exists(txtPg1_TempMonth.Text) = True Then
            If fncTempSheetCheck(txtPg1_TempMonth.Text, m_strMonthReport) = False Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                subCloseExcelApplication()
                If MessageBox.Show("月報のテンプレートにシート名「月報」がありません。" & vbNewLine & "正常に動作しない可能性があります。" & vbNewLine & "登録を続けますか？", "月報テンプレート", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                subOpenExcelApplication()
            End If
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
            subCloseExcelApplication()
            MessageBox.Show("指定した月報のファイルが見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Same rule for the yearly template. If the user continues, control goes straight to the
        ' close below.
        If System.IO.File.Exists(txtPg1_TempYear.Text) = True Then
            If fncTempSheetCheck(txtPg1_TempYear.Text, m_strYearReport) = False Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                subCloseExcelApplication()
                If MessageBox.Show("年報のテンプレートにシート名「年報」がありません。" & vbNewLine & "正常に動作しない可能性があります。" & vbNewLine & "登録を続けますか？", "年報テンプレート", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        Else
            Me.Cursor = System.Windows.Forms.Cursors.Default
            subCloseExcelApplication()
            MessageBox.Show("指定した年報のファイルが見つかりません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        subCloseExcelApplication()

        Me.Cursor = System.Windows.Forms.Cursors.Default
        '-----------------------------------------------
        If MessageBox.Show("システム設定を保存します。" & vbNewLine & "よろしいですか？", "設定保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        '----------------------------------------------
        If mTabPage1_Save() Then
            Exit Sub
        End If

        ' Index 0 is the system settings tab, whose caption loses its unsaved marker here.
        mClearTabPagesText(0)
    End Sub

    '----------------------------
    '       保存クリック
    '   Parameters IN, OUT
    '       IN  : sender As System.Object
    '           : e As System.EventArgs
    '   Return Value
    '       なし
    '----------------------------
    Private Sub btnPg3_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg3_Save.Click
        Dim iDispRowIndex As Integer = 0    '仮追加　－データタグ設定－ 「追加行」
        Dim i As Integer

        Dim tdgrid As DataGridViewRow
        Dim iPointTotal As Integer = 0
        Dim ret As Integer = 0
        '#####CheckLimit of TAG GRID POINT####
        Dim j As Integer = 0
        '######################################

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        'データタグ整合性チェック
        'グリッドの他にリストも更新する
        For Each tdgrid In gridPg3_NewPointList.Rows
            ' Each grid row is copied into gDataTag first so the check below sees the current
            ' edits, not the last saved state.
            mDataTag_SetDispDataToSaveData(tdgrid)
        Next

        Try
            ' Checks against the tag limit read from the HASP key. A clsException_DataTagInvalid
            ' carries the tag number and field name, which are used to move the grid cursor to the
            ' offending cell before the message is shown.
            gDataTag.IsCheck(True, True, Nothing, True, m_intSelectModeTAG)
        Catch DtEx As clsException_DataTagInvalid
            Me.Cursor = System.Windows.Forms.Cursors.Default
            mDataTag_SetGridCursor(DtEx.pnTagNo, DtEx.psFieldName)
            MessageBox.Show(DtEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Catch ex As Exception
            Me.Cursor = System.Windows.Forms.Cursors.Default
            '他のタグ設定画面と同様の処理を取り込み
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

        Me.Cursor = System.Windows.Forms.Cursors.Default
        '-----------------------------------------------
        If MessageBox.Show("データタグ設定を保存します。" & vbNewLine & "よろしいですか？", "設定保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        '----------------------------------------------

        'Page region in data tag is deleted
        If txtPg3_Delete.Text <> "" Then

            ' Runs only when deletions are pending. A nonzero result shows the error message, but
            ' the tag save still goes ahead and the pending-delete text is cleared.
            ret = gPageFile.SetPages(-1)
            If ret <> 0 Then
                MessageBox.Show("保存処置中にエラーが発生しました。" & vbNewLine & gPageFile.ErrMessage, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            txtPg3_Delete.Text = ""
        End If

        Dim iDispRowCounter As Integer = gridPg3_NewPointList.RowCount

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        '追加行を一時的に表示する
        iDispRowCounter = gridPg3_NewPointList.RowCount
        ' The grid's last row, the add row, is shown for the duration of the save and hidden again
        ' at the end whether or not the save succeeds.
        gridPg3_NewPointList.Rows.Item(iDispRowCounter - 1).Visible = True

        ' On a zero result the modify and delete markers are cleared, the data tag tab's "*" is
        ' removed, and the page layout master list is reloaded so it shows the saved tags.
        ret = mTabPage3_Save()
        If ret = 0 Then
            txtPg3_Modify.Text = ""
            txtPg3_Delete.Text = ""

            mClearTabPagesText(2)
            mTabPage2_SetMasterPoint()

        End If

        '追加行を非表示に戻す
        iDispRowCounter = gridPg3_NewPointList.RowCount
        gridPg3_NewPointList.Rows.Item(iDispRowCounter - 1).Visible = False

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    '-------------------------------------------------------------------
    '処理概要
    '  PagerList呼び出し
    '-------------------------------------------------------------------
    Private Sub btnPg2_PageList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg2_PageList.Click
        Dim HeaderBlue As Boolean = True       ' ヘッダーーブルー
        Dim intPageNo As Integer = 0

        ' Case HeaderBlue is Case True, so the list's header colour is 2 when m_blnPROChangeFlag
        ' is True and 1 when it is False.
        Select Case m_blnPROChangeFlag
            Case False
                frmListPage.m_intHeaderColor = 1
            Case HeaderBlue
                frmListPage.m_intHeaderColor = 2
        End Select

        frmListPage.ShowDialog()
        ' The chosen page number is read after the dialog closes but before Dispose. A value of 0
        ' or less leaves the current page unchanged.
        intPageNo = frmListPage.pintPageNo
        frmListPage.Dispose()
        If intPageNo > 0 Then
            numPg2_Page.Value = intPageNo
        End If
    End Sub

End Class
