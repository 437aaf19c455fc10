' Edits one collection-file entry held in frmListEquipment.g_EntryItem, either a new one or an
' existing one as penFormType says. Load arranges the layout from flags the caller sets
' beforehand, binds the gFileType names to cmbFileType and copies the entry into the controls
' through mSetItems. Saving runs mCheckedData, a name duplicate check against
' frmListEquipment.gridEquipment and the FTP station limit. mGetItems then writes the controls
' back and pintResultButton is set to 1. Closing sets 2, after a confirmation when
' mCheckedCheangedData finds edits. In the PRO layout the save folder is generated from a fixed
' base, the IP address and the chosen data kind.
Imports System.Drawing.Drawing2D

''' <summary>
''' Callers configure the form through its public members before Load runs. m_binFTPEnabled,
''' m_blnPROChangeFlag, m_blnPROLimitFlag and m_intHeaderColor shape the layout, and penFormType
''' picks the title. poPointList is read by mGetItems when a rename is saved. The FTP station limit
''' checked at save time is read from frmListEquipment, not from this form's m_intFtpPoint.
''' </summary>
Public Class frmEntryEq
    ''' <summary>表題文字列（追加）</summary>
    Private Const csScreenTitle_Add As String = "収集ファイル情報追加"
    ''' <summary>表題文字列（編集）</summary>
    Private Const csScreenTitle_Edit As String = "収集ファイル情報編集"
    ''' <summary>フォルダ使用不可文字</summary>
    Private mcFolderChar As String = "/"":<>*?|,"
    ''' <summary>表示タイプ</summary>
    Private menFormType As enumFormType
    ''' <summary>更新タイプ</summary>
    Public Property penFormType() As enumFormType
        Get
            Return menFormType
        End Get
        Set(ByVal Value As enumFormType)
            menFormType = Value
        End Set
    End Property

    ''' <summary>呼出元DataGridView</summary>
    Public poPointList As DataGridView

    ''' <summary>
    ''' 表示タイプ（画面）
    ''' </summary>
    Public Enum enumFormType
        ''' <summary>新規</summary>
        FormType_AddNew = 1
        ''' <summary>変更</summary>
        FormType_Modfiy = 2
    End Enum

    ''' <summary>
    ''' IPアドレスチェック結果
    ''' </summary>
    Public Enum enumResultIPAdrr
        ''' <summary>正常</summary>
        OK = 0
        ''' <summary>範囲エラー</summary>
        Err_1 = 1
        ''' <summary>形式エラー</summary>
        Err_2 = 2
        ''' <summary>システムエラー</summary>
        SystemError = 99
    End Enum

    ''' <summary>
    ''' 更新フラグ
    ''' </summary>
    Private m_FlagUpdate As Boolean = False

    ''' <summary>
    ''' PRO変更フラグ
    ''' </summary>
    Public m_blnPROChangeFlag As Boolean

    ''' <summary>
    ''' PRO用限界値フラグ
    ''' </summary>
    Public m_blnPROLimitFlag As Boolean

    ''' <summary>
    ''' While True, SaveFolderInput builds the folder path but does not write it. This lets the
    ''' radio and IP assignments made by mSetItems during loading keep the stored save folder.
    ''' mSetItems clears it when loading ends, and from then on every radio or IP change rewrites
    ''' txtSaveFolder.
    ''' </summary>
    Private m_blnFirstFlag As Boolean = True

    ''' <summary>
    ''' ファイル取得元の固定アドレス(CSV)
    ''' </summary>
    Const m_strFixAddress As String = "InfoEnergy\TagConf\DATA"

    ''' <summary>
    ''' フォルダ 実測
    ''' </summary>
    Const m_strLOG As String = "LOGDATA"

    ''' <summary>
    ''' フォルダ 演算
    ''' </summary>
    Const m_strCALC As String = "CALCDATA"

    ''' <summary>
    ''' ヘッダーの色フラグ
    ''' </summary>
    Public m_intHeaderColor As Integer

    ''' <summary>
    ''' FTP対象機器か否かのフラグ
    ''' </summary>
    Public m_binFTPEnabled As Boolean

    ''' <summary>
    ''' FTP可能局数
    ''' </summary>
    Public m_intFtpPoint As Integer

    ''' <summary>
    ''' メッセージ用タイトルを格納する
    ''' </summary>
    Private m_strMSGTitle As String
    '----------------------------------
    ' Load処理
    '----------------------------------
    Private Sub frmEntryEq_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim wControl As ComboBox
        Dim wsubControl As TextBox
        Dim wintIndex As Integer
        Dim warrList As ArrayList

        Try
            '------------------------------------------------------
            ' FTP使用可否設定に応じたコントロール名称の変更を実施
            '------------------------------------------------------
            If m_binFTPEnabled = False Then
                ' FTP対象でなければコントロールを全て不可視にする
                Me.ckTransfer.Checked = False
                ' Clearing and hiding the box keeps transfer off for devices without FTP;
                ' mSetItems also forces g_EntryItem.FTPFlag to 0 in that case.
                Me.ckTransfer.Visible = False
            Else
                'FTP対象時は「⽣データ転送分」を可視化してチェック操作を有効にする
                Me.ckTransfer.Visible = True
                
            End If
            ' subDispChange must run before mSetItems so the PRO and cycle-limit panels are
            ' arranged before their controls receive values.
            subDispChange()
            Me.Text = GetFormTitle()
            ' 表題を設定
            lbScreenTitle.Parent = Panel1
            ' Any value other than FormType_AddNew, including an unset 0, is treated as editing.
            If menFormType = enumFormType.FormType_AddNew Then
                lbScreenTitle.Text = csScreenTitle_Add '追加
                m_strMSGTitle = "追加"
            Else
                lbScreenTitle.Text = csScreenTitle_Edit '編集
                m_strMSGTitle = "編集"
            End If
            ' No.表示
            txtTargetNme.Text = Format(frmListEquipment.g_EntryItem.No, "0000")

            '-------------------------------------------------
            ' ファイルタイプ
            '-------------------------------------------------
            If gFileType.TypeCount = 0 Then
                ' With no file types the form stays open but Save and Detail are disabled, and
                ' mSetItems is skipped, so the controls keep their designer values.
                MessageBox.Show("定義済みCSVファイルタイプ情報がありません。", _
                                "Error", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.btnDetail.Enabled = False
                Me.btnSave.Enabled = False
                Exit Sub
            End If

            wControl = Me.cmbFileType
            wsubControl = Me.txtFileType
            wintIndex = 0

            ' Names are added in index order, so combo index i matches gFileType.TypeInfo(i);
            ' binding the list selects the first item by default.
            warrList = New ArrayList
            For wintIndex = 0 To gFileType.TypeCount - 1
                warrList.Add(gFileType.TypeInfo(wintIndex).TypeName)
            Next
            wControl.DataSource = warrList
            ' 選択 リスト
            Me.txtFileType.Text = gFileType.TypeInfo(0).TypeName

            ' 現在値を表示
            Call mSetItems()

            'データ変更フラグ
            m_FlagUpdate = False

            ' ボタン丸
            Dim myPath As GraphicsPath = New GraphicsPath
            ' The 50 by 50 ellipse at offset (5,5) clips both buttons to a circle; each button
            ' gets its own Region built from the same path.
            myPath.AddEllipse(New Rectangle(5, 5, 50, 50))
            btnSave.Region = New Region(myPath)
            btnClose.Region = New Region(myPath)
        Catch ex As Exception
            ' Setup exceptions are only reported; the form stays open with whatever was filled in
            ' up to that point.
            MessageBox.Show(ex.Message, _
                            "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without saving. mCheckedCheangedData returns True when any control differs from
    ''' g_EntryItem, and only then is the user asked to confirm. Cancelling that prompt keeps the
    ''' form open, otherwise 2 is left in frmListEquipment.pintResultButton, against 1 after a save.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnClose.Click
        Dim bError As Boolean = False

        '------------------------------------------------------------
        ' 入力チェック
        '------------------------------------------------------------
        bError = mCheckedCheangedData()

        If bError = True Then
            Dim wTitle As String = "収集ファイル情報" + m_strMSGTitle + "　終了"
            If MessageBox.Show("変更内容が保存されません。終了してもよろしいですか。", _
                               wTitle, _
                               MessageBoxButtons.OKCancel, _
                               MessageBoxIcon.Question) = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If

        frmListEquipment.pintResultButton = 2

        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failure stops the save with g_EntryItem unchanged:
    ''' field validation, name uniqueness, the PRO data-kind choice, then the FTP station limit.
    ''' Only after the user confirms does mGetItems copy the controls into g_EntryItem, followed by
    ''' result code 1 and closing.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnSave.Click
        Dim bError As Boolean = False

        '------------------------------------------------------------
        ' 入力チェック
        '------------------------------------------------------------
        bError = mCheckedData()
        If bError = True Then
            Exit Sub
        End If

        '------------------------------------------------------------
        ' 重複チェック
        '------------------------------------------------------------
        bError = mCheckedMultiple(CInt(Me.txtTargetNme.Text), Me.txtEqName.Text)

        ' True means another grid row with a different No already has this name in column 1.
        ' txtTargetNme holds the zero-padded No, such as 0007, and CInt turns it back into 7 for
        ' that comparison.
        If bError = True Then
            MessageBox.Show("ファイル名が重複しています。", _
                            "保存", _
                            MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' In the PRO layout a data kind must be chosen, because it sets the transfer file prefix
        ' and the generated save folder.
        If m_blnPROChangeFlag = True Then
            If rbLogData.Checked = False And rbCalcData.Checked = False Then
                MessageBox.Show("ファイルの種類が選択されていません。", _
                                    "保存", _
                                    MessageBoxButtons.OKCancel, _
                                    MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        'FTP設定⽣データ転送ありで登録する場合のチェックを⾏う
        If Me.ckTransfer.Checked = True Then
            ' Both the limit and the current count come from frmListEquipment. Saving with
            ' transfer checked is refused once the count has reached the limit, e.g. a limit of 4
            ' with a count of 4.
            If frmListEquipment.m_intFtpPoint <= frmListEquipment.m_intFTPCount Then
                '局数上限に達している場合、エラーメッセージを出して終了する
                MsgBox("登録されたFTP局数が上限数(" & frmListEquipment.m_intFtpPoint & "局)です。" & vbCrLf & "FTP転送のチェックを外すか、別のFTP転送設定を削除した後再度登録して下さい。", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' Cancel here leaves g_EntryItem, the grids and the data table untouched.
        If MessageBox.Show("保存します。よろしいですか。", _
                               "ファイル情報　保存", _
                               MessageBoxButtons.OKCancel, _
                               MessageBoxIcon.Exclamation) = MsgBoxResult.Cancel Then

            Exit Sub
        Else
            ' ファイル設定保存
            Call mGetItems()
            frmListEquipment.pintResultButton = 1
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Shows the defined file list modally, then disposes the default instance so the next click
    ''' creates a fresh form.
    ''' </summary>
    Private Sub btnDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetail.Click
        ' 定義済ファイル詳細
        frmListCsv.ShowDialog()
        frmListCsv.Dispose()
    End Sub

    '-------------------------------------------------------------------------------
    '   機能   :ファイル転送対象チェックボックスチェック動作
    '-------------------------------------------------------------------------------
    Private Sub ckTransfer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckTransfer.CheckedChanged
        ' Outside the PRO layout the whole FTP group follows the checkbox. In the PRO layout the
        ' group stays enabled and the IP box is always editable, because the IP also forms the
        ' save folder path. User name, password and transfer folder follow the checkbox. mSetItems
        ' applies the same states for the loaded entry.
        If ckTransfer.Checked = True Then '選択時
            If (m_blnPROChangeFlag = False) Then
                grpFTPInfo.Enabled = True    'FTP情報グループを操作可能にする
            ElseIf (m_blnPROChangeFlag = True) Then
                'PROの場合
                grpFTPInfo.Enabled = True    'FTP情報グループを操作可能にする
                txtIPAddress.Enabled = True
                txtUserName.Enabled = True
                txtPassword.Enabled = True
                txtTransferFolder.Enabled = True
            End If
        Else '非選択時
            If (m_blnPROChangeFlag = False) Then
                grpFTPInfo.Enabled = False   'FTP情報グループの操作を不可能にする
            ElseIf (m_blnPROChangeFlag = True) Then
                'PROの場合
                grpFTPInfo.Enabled = True    'FTP情報グループを操作可能にする
                txtIPAddress.Enabled = True
                txtUserName.Enabled = False
                txtPassword.Enabled = False
                txtTransferFolder.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' 保存先フォルダ使用不可文字入力規制
    ''' </summary>
    Private Sub txtSaveFolder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSaveFolder.KeyPress
        ' InStr gives the 1-based position of the typed character in mcFolderChar, or 0 when it is
        ' absent. Replacing KeyChar with Chr(0) discards the key. The backslash is not in the
        ' list, so folder separators can still be typed.
        If InStr(mcFolderChar, e.KeyChar) > 0 Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    ''' <summary>
    ''' Folder名称の取得を行う
    ''' </summary>
    Private Function mFolderName(ByRef inFolderName As String) As String
        ' Builds a full path from gLogger.DataFilePath and inFolderName. A setting with no
        ' backslash anywhere is taken as relative to the application directory, and a single
        ' trailing backslash is ensured before appending. For example, Data with X gives the
        ' application directory plus \Data\X, while D:\Log\ with X gives D:\Log\X. An empty
        ' setting or an exception returns an empty string.
        Dim wstrFolder As String = ""
        Dim idx As Integer = 0
        Dim wstring As String = ""
        Try
            If gLogger.DataFilePath = "" Then
                ' ファイル設定:空の場合は未設定
                wstrFolder = ""
            Else
                idx = InStr(gLogger.DataFilePath, "\")
                If idx = 0 Then
                    ' ファイル設定:先頭 \以外の場合 システム フォルダを結合
                    wstrFolder = My.Application.Info.DirectoryPath & "\" & gLogger.DataFilePath
                Else
                    wstrFolder = gLogger.DataFilePath
                End If

                If Microsoft.VisualBasic.Right(wstrFolder, 1) <> "\" Then
                    ' ファイル設定:右端が \でない場合は \を連結する
                    wstrFolder = wstrFolder & "\"
                Else
                    ' ファイル設定:右端が \の場合は \を連結しない
                    wstrFolder = wstrFolder
                End If
                ' ファイル情報に設定するフォルダ名を連結する
                wstrFolder = wstrFolder & inFolderName
            End If
        Catch ex As Exception
            wstrFolder = ""
        End Try
        Return wstrFolder
    End Function


    '-------------------------------------------------------------------------------
    '   機能   :データ更新
    '-------------------------------------------------------------------------------
    Private Sub mGetItems()
        ' Copies the controls into frmListEquipment.g_EntryItem and is called only from
        ' btnSave_Click once every check has passed. The cycle arrays pair by index with the radio
        ' arrays, so opCycle3 checked stores 10 and opCycleNEO_2 checked stores 30.
        Dim intCtr As Integer   ' カウンタ
        Dim intCycle() As Integer = {1, 5, 10, 15, 30, 60}
        Dim opCycleList() As RadioButton = {opCycle1, opCycle2, opCycle3, _
                                            opCycle4, opCycle5, opCycle6}
        Dim intCycleNEO() As Integer = {15, 30, 60}
        Dim opCycleListNEO() As RadioButton = {opCycleNEO_1, opCycleNEO_2, opCycleNEO_3}
        Try
            With frmListEquipment
                '===============
                ' NO変更があった場合に設定を行う
                '===============
                If Not .g_EntryItem.EqName = "" _
                AndAlso Not .g_EntryItem.EqName = txtEqName.Text Then
                    ' A rename is carried over only when an old name exists. It updates column 1
                    ' of poPointList, the list's points (g_PointItem, field 6 TargetEquipment) and
                    ' every TargetEquipment row of gDataTag.poDataTable. This
                    ' must run before EqName is overwritten below, because the old name is read
                    ' from g_EntryItem. Single quotes are doubled so the name is valid inside the
                    ' RowFilter literal.
                    Dim wOldName As String = .g_EntryItem.EqName
                    Dim wNewName As String = txtEqName.Text
                    For intCtr = 0 To poPointList.RowCount - 1
                        If poPointList.Item(1, intCtr).Value = wOldName Then
                            poPointList.Item(1, intCtr).Value = wNewName
                        End If
                    Next
                    If .g_PointItem IsNot Nothing Then
                        For intCtr = 0 To .g_PointItem.GetUpperBound(0)
                            If .g_PointItem(intCtr, 6) = wOldName Then .g_PointItem(intCtr, 6) = wNewName
                        Next
                    End If
                    ' 収集情報の更新
                    Dim wDataView As New DataView(gDataTag.poDataTable, _
                                          "TargetEquipment = '" & wOldName.Replace("'", "''") & "'", _
                                          "", DataViewRowState.CurrentRows)
                    Dim wDataRowView As DataRowView
                    For Each wDataRowView In wDataView
                        wDataRowView.Item("TargetEquipment") = wNewName
                    Next
                End If

                '===============
                ' データ格納
                '===============
                .g_EntryItem.EqName = Me.txtEqName.Text

                .g_EntryItem.FileType = Me.cmbFileType.Text
                'NEO=㎰の周期設定
                If m_blnPROLimitFlag = False Then
                    '収集した機器情報に従いコントロールの選択操作を実行
                    For intCtr = 0 To 5
                        ' Buttons are tested in array order and the first checked one wins; if
                        ' none is checked, Cycle keeps its previous value.
                        If opCycleList(intCtr).Checked = True Then
                            'データを書き込み
                            .g_EntryItem.Cycle = intCycle(intCtr)
                            Exit For
                        End If
                    Next intCtr
                Else
                    ' With m_blnPROLimitFlag set, only 15, 30 or 60 can be stored. It is the same
                    ' flag that swaps GroupBox1 and GroupBox2 in subDispChange.
                    For intCtr = 0 To 2
                        If opCycleListNEO(intCtr).Checked = True Then
                            'データを書き込み
                            .g_EntryItem.Cycle = intCycleNEO(intCtr)
                            Exit For
                        End If
                    Next intCtr
                End If

                ' The connection fields are stored in both branches, so unchecking transfer keeps
                ' the typed user, IP, password and folder in the entry; only FTPFlag records
                ' whether transfer is on.
                If ckTransfer.Checked = True Then
                    .g_EntryItem.FTPFlag = 1
                    .g_EntryItem.UserName = Me.txtUserName.Text
                    .g_EntryItem.IPAddr = Me.txtIPAddress.Text
                    .g_EntryItem.Password = Me.txtPassword.Text
                    .g_EntryItem.FolderTrans = Me.txtTransferFolder.Text
                Else
                    .g_EntryItem.FTPFlag = 0
                    .g_EntryItem.UserName = Me.txtUserName.Text
                    .g_EntryItem.IPAddr = Me.txtIPAddress.Text
                    .g_EntryItem.Password = Me.txtPassword.Text
                    .g_EntryItem.FolderTrans = Me.txtTransferFolder.Text
                End If
                .g_EntryItem.FileTrans = Me.txtTransferFile.Text
                .g_EntryItem.FolderSave = Me.txtSaveFolder.Text
            End With
        Catch ex As Exception
            ' A failure here is only shown. btnSave_Click still sets result 1 and closes, and
            ' g_EntryItem keeps the fields assigned before the exception.
            MessageBox.Show("" & ex.Message & "(mGetItems)", _
                            "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   機能   :データ設定
    '-------------------------------------------------------------------------------
    Private Sub mSetItems()
        ' Copies g_EntryItem into the controls; Load calls it once, after the file-type list is
        ' bound and the layout is applied. Assigning control values here raises their change
        ' events, which is why m_blnFirstFlag stays True until the PRO branch at the end.
        Dim intCtr As Integer   ' カウンタ
        Dim intCycle() As Integer = {1, 5, 10, 15, 30, 60}
        Dim opCycleList() As RadioButton = {opCycle1, opCycle2, opCycle3, _
                                            opCycle4, opCycle5, opCycle6}

        Dim intCycleNEO() As Integer = {15, 30, 60}
        Dim opCycleListNEO() As RadioButton = {opCycleNEO_1, opCycleNEO_2, opCycleNEO_3}
        Dim strFileName As String
        Try
            With frmListEquipment
                Me.txtEqName.Text = CStr(frmListEquipment.g_EntryItem.EqName)
                ' FindStringExact returns -1 when the stored type is not in the list; the combo
                ' then keeps the first type selected by the binding.
                If cmbFileType.FindStringExact(.g_EntryItem.FileType) <> -1 Then cmbFileType.SelectedIndex = cmbFileType.FindStringExact(.g_EntryItem.FileType)

                'PROとNEO=㎰の周期設定
                If m_blnPROLimitFlag = False Then
                    'PROの場合
                    '収集した機器情報に従いコントロールの選択操作を実行
                    For intCtr = 0 To 5
                        ' A stored cycle that matches no entry, such as 20, leaves every radio in
                        ' the active set unchecked.
                        If .g_EntryItem.Cycle = intCycle(intCtr) Then
                            opCycleList(intCtr).Checked = True

                            Exit For
                        End If
                    Next intCtr
                Else
                    'NEO=㎰の場合
                    For intCtr = 0 To 2
                        If .g_EntryItem.Cycle = intCycleNEO(intCtr) Then
                            opCycleListNEO(intCtr).Checked = True
                            Exit For
                        End If
                    Next intCtr
                End If
                ' FTP使用可否の設定により動作を分岐。FTP対象で無い場合常にfalseを設定する
                If m_binFTPEnabled = False Then
                    ' This changes the shared entry itself, not just the checkbox, so a device
                    ' without FTP is saved with transfer off even if the stored entry had it on.
                    .g_EntryItem.FTPFlag = 0
                    ckTransfer.Visible = False
                Else
                    ckTransfer.Visible = True
                End If

                ' Assigning Checked raises ckTransfer_CheckedChanged only when the value actually
                ' changes, so the enable states are also set here directly.
                If .g_EntryItem.FTPFlag = 1 Then
                    Me.ckTransfer.Checked = True
                    If (m_blnPROChangeFlag = False) Then
                        grpFTPInfo.Enabled = True    'FTP情報グループを操作可能にする
                    ElseIf (m_blnPROChangeFlag = True) Then
                        'PROの場合
                        grpFTPInfo.Enabled = True    'FTP情報グループを操作可能にする
                        txtIPAddress.Enabled = True
                        txtUserName.Enabled = True
                        txtPassword.Enabled = True
                        txtTransferFolder.Enabled = True
                    End If
                Else
                    Me.ckTransfer.Checked = False
                    ' FTP情報グループの動作を分岐する場合あり
                    If (m_blnPROChangeFlag = False) Then
                        grpFTPInfo.Enabled = False   'FTP情報グループを操作不可能にする
                    ElseIf (m_blnPROChangeFlag = True) Then
                        'PROの場合
                        grpFTPInfo.Enabled = True    'FTP情報グループを操作可能にする
                        txtIPAddress.Enabled = True
                        txtUserName.Enabled = False
                        txtPassword.Enabled = False
                        txtTransferFolder.Enabled = False
                    End If
                End If

                ' The IP is assigned before txtSaveFolder. Its TextChanged handler calls
                ' SaveFolderInput, and m_blnFirstFlag stops that call from overwriting the folder.
                Me.txtUserName.Text = .g_EntryItem.UserName
                Me.txtIPAddress.Text = .g_EntryItem.IPAddr
                Me.txtPassword.Text = .g_EntryItem.Password
                Me.txtTransferFolder.Text = .g_EntryItem.FolderTrans

                Me.txtTransferFile.Text = .g_EntryItem.FileTrans
                Me.txtSaveFolder.Text = .g_EntryItem.FolderSave

                If m_blnPROChangeFlag = True Then
                    strFileName = Me.txtSaveFolder.Text.ToUpper()

                    If strFileName Like "*" & m_strLOG & "*" Then
                        Me.rbLogData.Checked = True
                    ElseIf strFileName Like "*" & m_strCALC & "*" Then
                        Me.rbCalcData.Checked = True
                    Else
                        ' When neither name appears, the flag is cleared before rbLogData is
                        ' checked. The resulting SaveFolderInput call then replaces the folder
                        ' with a generated LOGDATA path.
                        m_blnFirstFlag = False
                        Me.rbLogData.Checked = True
                    End If
                    ' From here on, any radio or IP edit rebuilds txtSaveFolder.
                    m_blnFirstFlag = False
                End If

            End With
        Catch ex As Exception
            MessageBox.Show("" & ex.Message & "(mSetItems)", _
                            "Error", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    '   機能   :属性トランザクションのNULLチェック
    '-------------------------------------------------------------------------------
    Private Function mCheckedData() As Boolean
        ' Returns True when input is rejected. The first failing rule sets pstrMessage and leaves
        ' the Try, which skips pbError = False, so only that one message is shown after the block.
        ' The order is the name, then the FTP fields when transfer is on, then the IP alone in the
        ' PRO layout without transfer, then the transfer file name and the save folder.
        Dim pstrMessage As String = ""
        Dim pbError As Boolean = True
        ' ファイル名
        Try
            If Me.txtEqName.Text = "" Then
                pstrMessage = "収集ファイル名が入力されていません。"
                Exit Try
            End If

            If mCheckedChar(Me.txtEqName.Text) = True Then
                pstrMessage = "収集ファイル名に不正な文字があります。" & vbCrLf _
                        & "[.]及び、[""]は使用できません。"
                Exit Try
            End If
            ' ファイル転送する場合
            If Me.ckTransfer.Checked = True Then
                If Me.txtIPAddress.Text = "" Then
                    pstrMessage = "IPアドレスが入力されていません。"
                    Exit Try
                End If

                ' Err_1 means four numeric parts with one outside 0 to 255; Err_2 and SystemError
                ' both lead to the format message.
                If mCheckedIPAddress(Me.txtIPAddress.Text) <> enumResultIPAdrr.OK Then
                    If mCheckedIPAddress(Me.txtIPAddress.Text) = enumResultIPAdrr.Err_1 Then
                        pstrMessage = "IPアドレスの形式が違います。" & vbCrLf _
                                    & "IPアドレスは0-255までの整数を指定して下さい。"
                    Else
                        pstrMessage = "IPアドレスの形式が違います。" & vbCrLf _
                                    & "xxx.xxx.xxx.xxx形式で指定して下さい。"
                    End If
                    Exit Try
                End If

                If Me.txtUserName.Text = "" Then
                    pstrMessage = "ユーザー名が入力されていません。"
                    Exit Try
                End If

                If mCheckedChar(Me.txtUserName.Text) = True Then
                    pstrMessage = "ユーザー名に不正な文字が含まれています。" & vbCrLf _
                            & "[.]及び、[""]は使用できません。"
                    Exit Try
                End If

                If Me.txtPassword.Text = "" Then
                    pstrMessage = "パスワードが入力されていません。"
                    Exit Try
                End If

                If mCheckedChar(Me.txtPassword.Text) = True Then
                    pstrMessage = "パスワードに不正な文字が含まれています。" & vbCrLf _
                            & "[.]及び、[""]は使用できません。"
                    Exit Try
                End If

                If Me.txtTransferFolder.Text = "" Then
                    pstrMessage = "転送元フォルダが入力されていません。"
                    Exit Try
                End If

                If mCheckedChar(Me.txtTransferFolder.Text) = True Then
                    pstrMessage = "転送元フォルダに不正な文字が含まれています。" & vbCrLf _
                            & "[.]及び、[""]は使用できません。"
                    Exit Try
                End If
            End If
            'IPアドレスのチェック行う
            If m_blnPROChangeFlag = True AndAlso Me.ckTransfer.Checked = False Then

                ' In the PRO layout the IP is required even without transfer, because
                ' SaveFolderInput puts it into the save folder path.
                If Me.txtIPAddress.Text = "" Then
                    pstrMessage = "IPアドレスが入力されていません。"
                    Exit Try
                End If

                If mCheckedIPAddress(Me.txtIPAddress.Text) <> enumResultIPAdrr.OK Then
                    If mCheckedIPAddress(Me.txtIPAddress.Text) = enumResultIPAdrr.Err_1 Then
                        pstrMessage = "IPアドレスの形式が違います。" & vbCrLf _
                                    & "IPアドレスは0-255までの整数を指定して下さい。"
                    Else
                        pstrMessage = "IPアドレスの形式が違います。" & vbCrLf _
                                    & "xxx.xxx.xxx.xxx形式で指定して下さい。"
                    End If
                    Exit Try
                End If
            End If
            If mCheckedChar(Me.txtTransferFile.Text) = True Then
                pstrMessage = "転送元ファイル名に不正な文字が含まれています。" & vbCrLf _
                        & "[.]及び、[""]は使用できません。"
                Exit Try
            End If

            ' A leading or trailing backslash is rejected: \LOG and LOG\ fail, while LOG\SUB
            ' passes.
            If Me.txtSaveFolder.Text <> "" Then
                If Mid(Me.txtSaveFolder.Text, 1, 1) = "\" Or _
                        Microsoft.VisualBasic.Right(Me.txtSaveFolder.Text, 1) = "\" Then
                    ' ¥は先頭及び後尾には入力不可
                    pstrMessage = "保存先フォルダに不正な文字が含まれています。" & vbCrLf _
                            & "[\]は先頭及び後尾には使用できません。"
                    Exit Try
                End If

                ' 重複チェック
                If mCheckedMultiple(CInt(Me.txtTargetNme.Text), Me.txtSaveFolder.Text, 9) = True Then
                    ' The folder must not already appear in column 9 of another gridEquipment row,
                    ' using the same No exclusion as the name check.
                    pstrMessage = "保存フォルダが重複しています。" & vbCrLf _
                            & ""
                    Exit Try
                End If
            End If

            ' An empty save folder is only a warning; validation still succeeds and pbError
            ' becomes False.
            If Me.txtSaveFolder.Text = "" Then
                MessageBox.Show("保存先フォルダが指定されていません。" & vbCrLf _
                            & "「システム設定」の「収集ファイル」を参照します。", _
                    Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            pbError = False
        Catch ex As Exception
            ' An exception counts as a rejection, and its text is appended to the message shown
            ' below.
            pstrMessage = "入力データチェック中にエラーが発生しました。" & vbCrLf _
                        & ex.Message
            pbError = True
        Finally
        End Try

        If pstrMessage <> "" Then
            MessageBox.Show(pstrMessage, _
                            "入力チェック", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return pbError
    End Function

    '-------------------------------------------------------------------------------
    '   機能   : チェック変更データ
    '-------------------------------------------------------------------------------
    Private Function mCheckedCheangedData() As Boolean
        ' Returns True as soon as one control differs from g_EntryItem, jumping straight to the
        ' return. It also stays True if a comparison throws, so Close then asks for confirmation.
        Dim bError As Boolean = True        ' 変更あり

        Try
            With frmListEquipment
                If Me.txtEqName.Text <> .g_EntryItem.EqName Then
                    GoTo EXIT_Change
                End If

                ' With nothing selected, the file type is not compared.
                If Not cmbFileType.SelectedIndex = -1 Then
                    If .g_EntryItem.FileType <> cmbFileType.Text Then
                        GoTo EXIT_Change
                    End If
                End If

                'PROとNEO=㎰の周期設定
                If m_blnPROLimitFlag = False Then
                    '収集した機器情報の周期を取得する
                    Select Case .g_EntryItem.Cycle
                        ' Only the radio belonging to the stored cycle is tested; a stored value
                        ' not listed in the Select leaves the cycle uncompared.
                        Case 1
                            If opCycle1.Checked = False Then
                                GoTo EXIT_Change
                            End If
                        Case 5
                            If opCycle2.Checked = False Then
                                GoTo EXIT_Change
                            End If
                        Case 10
                            If opCycle3.Checked = False Then
                                GoTo EXIT_Change
                            End If
                        Case 15
                            If opCycle4.Checked = False Then
                                GoTo EXIT_Change
                            End If
                        Case 30
                            If opCycle5.Checked = False Then
                                GoTo EXIT_Change
                            End If
                        Case 60
                            If opCycle6.Checked = False Then
                                GoTo EXIT_Change
                            End If
                    End Select
                Else
                    '収集した機器情報の周期を取得する
                    Select Case .g_EntryItem.Cycle
                        Case 15
                            If opCycleNEO_1.Checked = False Then
                                GoTo EXIT_Change
                            End If
                        Case 30
                            If opCycleNEO_2.Checked = False Then
                                GoTo EXIT_Change
                            End If
                        Case 60
                            If opCycleNEO_3.Checked = False Then
                                GoTo EXIT_Change
                            End If
                    End Select
                End If

                ' Here only a stored FTPFlag of 1 with the box cleared counts as a change.
                If .g_EntryItem.FTPFlag = 1 Then
                    If Me.ckTransfer.Checked = False Then
                        GoTo EXIT_Change
                    End If
                End If

                ' The text fields are compared as exact strings, so a change in case or spacing
                ' counts as an edit.
                If Me.txtIPAddress.Text <> .g_EntryItem.IPAddr Then
                    GoTo EXIT_Change
                End If

                If Me.txtUserName.Text <> .g_EntryItem.UserName Then
                    GoTo EXIT_Change
                End If

                If Me.txtPassword.Text <> .g_EntryItem.Password Then
                    GoTo EXIT_Change
                End If

                If Me.txtTransferFolder.Text <> .g_EntryItem.FolderTrans Then
                    GoTo EXIT_Change
                End If

                If Me.txtTransferFile.Text <> .g_EntryItem.FileTrans Then
                    GoTo EXIT_Change
                End If

                If Me.txtSaveFolder.Text <> .g_EntryItem.FolderSave Then
                    GoTo EXIT_Change
                End If

                ' 画面上は変更なし
                bError = False
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                        "Error", _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
EXIT_Change:
        Return bError
    End Function

    '-------------------------------------------------------------------------------
    '   機能   : 属性情報の重複チェック
    '-------------------------------------------------------------------------------
    Private Function mCheckedMultiple(ByVal inNo As Integer, ByVal inData As String, ByVal inIndex As Integer) As Boolean
        ' Returns True when some gridEquipment row holds inData in column inIndex and a different
        ' No in column 0, so the row being edited never matches itself. For example, editing No 3
        ' while No 5 holds the same value gives True. An empty grid or any exception gives False.
        Dim bReturn As Boolean = False     ' 返却値

        Dim intPointCount As Integer
        Dim wint As Integer
        Dim wlist As DataGridView
        Try
            ' データ画面の情報
            wlist = frmListEquipment.gridEquipment
            intPointCount = wlist.RowCount

            If intPointCount = 0 Then
                bReturn = False
                GoTo GoExit
            End If
            For wint = 0 To intPointCount - 1
                If wlist.Rows(wint).Cells(inIndex).Value = inData Then
                    If CInt(wlist.Rows(wint).Cells(0).Value) <> inNo Then
                        bReturn = True
                        Exit For
                    End If
                End If
            Next
        Catch ex As Exception
            bReturn = False
        End Try
GoExit:
        Return bReturn
    End Function

    '===============================================================================
    ' 機能： 属性情報の重複チェック
    '
    ' 引数： 
    '   In  inNo:       No
    '   In  inData:     名称
    '
    ' 備考：
    '       収集機器一覧の名称を対象とする
    '===============================================================================
    Private Function mCheckedMultiple(ByVal inNo As Integer, ByVal inData As String) As Boolean
        ' Same scan as the overload above, fixed to column 1, the name column; btnSave_Click uses
        ' it for the file name.
        Dim bReturn As Boolean = False     ' 返却値
        Dim intPointCount As Integer
        Dim wint As Integer
        Dim wlist As DataGridView
        Try
            ' データ画面の情報
            wlist = frmListEquipment.gridEquipment
            intPointCount = wlist.RowCount

            If intPointCount = 0 Then
                bReturn = False
                GoTo GoExit
            End If
            For wint = 0 To intPointCount - 1
                If wlist.Rows(wint).Cells(1).Value = inData Then
                    If CInt(wlist.Rows(wint).Cells(0).Value) <> inNo Then
                        bReturn = True
                        Exit For
                    End If
                End If
            Next

        Catch ex As Exception
            bReturn = False
        End Try
GoExit:
        Return bReturn
    End Function


    Private Function mCheckedIPAddress(ByRef szIP As String) As enumResultIPAdrr
        Dim enumReturn As enumResultIPAdrr

        ' 返却値
        '   0:OK    1:Err_1 2:Err_2     99:SystemError
        Dim intCtr As Integer = 0                               ' カウンタ
        Dim szSptArray() As String = Nothing                    ' 分割結果配列
        '------------------------------------------------------------------
        '   文字列の各要素をチェック
        '------------------------------------------------------------------
        Try
            ' パラメータNULLチェック
            If szIP = "" Then
                Exit Try
            End If

            ' 要素へ分割
            szSptArray = Split(szIP, ".")

            ' 要素数チェック
            If UBound(szSptArray) <> 3 Then
                enumReturn = enumResultIPAdrr.Err_2
                Exit Try
            End If

            ' 0 - 255 チェック
            For intCtr = 0 To UBound(szSptArray)
                If IsNumeric(szSptArray(intCtr)) = True Then
                    ' A part like -1 passes IsNumeric and then fails the range test, giving Err_1.
                    If CInt(szSptArray(intCtr)) < 0 Or CInt(szSptArray(intCtr)) > 255 Then
                        enumReturn = enumResultIPAdrr.Err_1
                        Exit Try
                    End If
                Else
                    enumReturn = enumResultIPAdrr.Err_2
                    Exit Try
                End If
            Next

            enumReturn = enumResultIPAdrr.OK
        Catch ex As Exception
            enumReturn = enumResultIPAdrr.SystemError
        Finally
        End Try
        Return enumReturn
    End Function

    '-------------------------------------------------------------------------------
    '   機能   : 入力文字列に使用禁止文字が含まれているか否かをチェック
    '-------------------------------------------------------------------------------
    Private Function mCheckedChar(ByRef lpString As String) As Boolean
        ' Returns True when the text contains either character of the literal scanned below.
        ' Jumping to GoExit keeps bReturn at its initial True. Empty text gives False, and an
        ' exception gives True.
        Dim bReturn As Boolean = True      ' 返却値
        Dim intCtr As Integer = 0           ' カウンタ
        Dim intCtr2 As Integer = 0          ' カウンタ

        ' Nullチェック
        '   Nullの場合使用禁止文字は無い
        '※intCtr2 = 1 .. Len(","""")：　操作文字に「,」「"」を指定
        '     Mid(",""", intCtr2, 1)  ：　上記文字一覧を1文字ずつ抽出
        '                                   1文字目:「,」　2文字目「"」
        Try
            If lpString = "" Then
                bReturn = False
                GoTo GoExit
            End If

            For intCtr = 1 To Len(lpString)
                For intCtr2 = 1 To Len(",""")
                    If Mid(lpString, intCtr, 1) = Mid(",""", intCtr2, 1) Then
                        GoTo GoExit
                    End If
                Next
            Next

            bReturn = False
        Catch ex As Exception
            bReturn = True
        End Try
GoExit:
        Return bReturn
    End Function

    '-------------------------------------------------------------------------------
    '   機能   : 初期化
    '-------------------------------------------------------------------------------
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '-------------------------------------------------------------------------------
    '   機能   : Radioオプション選択動作
    '-------------------------------------------------------------------------------
    Private Sub rbLogData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLogData.CheckedChanged, rbCalcData.CheckedChanged
        ' Handles both radios, so switching kind raises it twice: once for the button being
        ' cleared and once for the one being set. Each time the prefix follows whichever is
        ' checked, LG for log data and CD for calculated data. With neither checked the file name
        ' stays as it was, but the folder is still rebuilt.
        If rbLogData.Checked = True Then
            txtTransferFile.Text = "LG"
        ElseIf rbCalcData.Checked = True Then
            txtTransferFile.Text = "CD"
        End If

        Call SaveFolderInput()
    End Sub

    '-------------------------------------------------------------------------------
    '   機能   : ラジオボタンが押下された場合にフォルダ情報に値を設定する
    '-------------------------------------------------------------------------------
    Private Sub SaveFolderInput()
        Dim strSaveFolder As String

        ' In VB, comparing a String with Nothing is also True for an empty string, so a cleared IP
        ' box drops the IP segment.
        If Me.txtIPAddress.Text = Nothing Then
            strSaveFolder = m_strFixAddress
        Else
            strSaveFolder = m_strFixAddress & "\" & txtIPAddress.Text
        End If

        If rbLogData.Checked = True Then
            strSaveFolder = strSaveFolder & "\" & m_strLOG

        ElseIf rbCalcData.Checked = True Then
            strSaveFolder = strSaveFolder & "\" & m_strCALC

        Else
            strSaveFolder = strSaveFolder
        End If

        '-------------------------------------------------------------------------------
        '   Dynamixの年対応
        '-------------------------------------------------------------------------------
        strSaveFolder = strSaveFolder & "\" & "%YEAR%"

        ' The path is built even while loading, but it is only written after mSetItems clears
        ' m_blnFirstFlag.
        If m_blnFirstFlag = True Then
            Exit Sub
        End If

        txtSaveFolder.Text = strSaveFolder
    End Sub

    '-------------------------------------------------------------------------------
    '   機能   : IPアドレス文字列の変更に伴いフォルダ情報の文字列を変更する
    '-------------------------------------------------------------------------------
    Private Sub txtIPAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIPAddress.TextChanged
        ' Only the PRO layout ties the folder to the IP. Every keystroke rebuilds it, so partial
        ' addresses appear in the folder while typing.
        If m_blnPROChangeFlag = True Then
            Call SaveFolderInput()
        End If
    End Sub

    '''<summary>
    ''' フォームを動的に変更する
    '''</summary>
    Sub subDispChange()
        ' Header colours 1 and 2 pick matching top and bottom images; any other value keeps the
        ' designer images.
        Select Case m_intHeaderColor
            Case 1
                Me.Panel1.BackgroundImage = My.Resources.EMRTOP
                Me.PictureBox1.Image = My.Resources.EMRDOWN
            Case 2
                Me.Panel1.BackgroundImage = My.Resources.EMRTOP_blue
                Me.PictureBox1.Image = My.Resources.EMRDOWN_blue
        End Select

        ' The PRO layout hides pnSave and shows the data-kind panel and group instead; the same
        ' flag also governs the FTP field enabling and the IP requirement in mCheckedData.
        If m_blnPROChangeFlag = True Then
            pnSave.Visible = False
            pnFileType.Visible = True
            grFileType.Visible = True
        ElseIf m_blnPROChangeFlag = False Then
            pnSave.Visible = True
            pnFileType.Visible = False
            grFileType.Visible = False
        End If

        ' m_blnPROLimitFlag shows GroupBox2 instead of GroupBox1. mSetItems, mGetItems and
        ' mCheckedCheangedData use the same flag to choose between the six-value and three-value
        ' cycle radio sets.
        If m_blnPROLimitFlag = True Then
            GroupBox1.Visible = False
            GroupBox2.Visible = True
        Else
            GroupBox1.Visible = True
            GroupBox2.Visible = False
        End If

    End Sub
End Class
