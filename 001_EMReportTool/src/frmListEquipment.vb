' Shows the registered collection files from basMain.gEntryItem in gridEquipment, lets the user
' add, edit and delete rows through the frmEntryEq dialog, and writes the grid back when the form
' closes. Load fills the grid and loads point data into g_PointItem. Edits are made on the grid
' only and are marked by m_UpdateFlag. btnClose_Click (or FormClosing when the result is Cancel)
' copies the grid into a string table, saves it through gEntryFile.SetValues, and then saves
' g_PointItem. The caller must set the public flags and m_intHeaderColor before the form loads,
' because Load and every dialog launch read them.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports EMReportToolUtil.Common
Imports emReportTool.FileEntry

Public Class frmListEquipment
    Private Const csScreenTitle As String = "収集ファイル情報一覧・登録"
    ''' <summary>
    ''' Each constant is matched anywhere inside the upper-cased data-type text, not as a whole
    ''' value.
    ''' </summary>
    Private Const m_strLOG As String = "LOGDATA"
    Private Const m_strCALC As String = "CALCDATA"
    ''' <summary>
    ''' Set from outside through pintResultButton; after each frmEntryEq dialog, 2 means cancel and
    ''' leaves the grid untouched.
    ''' </summary>
    Private mintResultButton As Integer
    ''' <summary>
    ''' Reset to 0 in Load and set to 1 by any add, edit or delete; btnClose_Click saves only when
    ''' it is not 0.
    ''' </summary>
    Private m_UpdateFlag As Integer
    Private mobjTool As frmTool
    ''' <summary>
    ''' Shared with frmEntryEq as the record being edited: mGetGridData fills it before the dialog,
    ''' and mSetGridData writes it into the row afterwards.
    ''' </summary>
    Public g_EntryItem As stcEntryItem
    ''' <summary>
    ''' Stays Nothing when loading failed, which tells btnClose_Click to skip saving points.
    ''' </summary>
    Public g_PointItem(,) As String

    ''' <summary>
    ''' When True, grid columns 8 and 9 are hidden and column 11 shows a file category taken from
    ''' column 9.
    ''' </summary>
    Public m_blnPROChangeFlag As Boolean
    ''' <summary>
    ''' 1 selects the standard header and footer images and 2 selects the blue set; it is also
    ''' passed on to frmEntryEq.
    ''' </summary>
    Public m_intHeaderColor As Integer
    ''' <summary>
    ''' These two flags are copied unchanged to frmEntryEq before each add or edit dialog.
    ''' </summary>
    Public m_blnPROLimitFlag As Boolean
    Public m_binFTPEnabled As Boolean
    Public m_intFtpPoint As Integer
    ''' <summary>
    ''' Running count of rows marked for FTP; Load, add, edit and delete each adjust it.
    ''' </summary>
    Public m_intFTPCount As Integer
    ''' <summary>
    ''' Holds whether the row being edited was FTP-marked before the dialog, so mSetGridData changes
    ''' m_intFTPCount only when the mark actually changes.
    ''' </summary>
    Public bPlus As Boolean
    ''' <summary>
    ''' Passed to the clsPoints constructor both when points are loaded and when they are saved.
    ''' </summary>
    Public m_intPointCount As Integer

    ''' <summary>
    ''' Used together with RemoveMenu in Load to take the Close command out of the window's system
    ''' menu.
    ''' </summary>
    <DllImport("USER32.DLL", EntryPoint:="GetSystemMenu")> _
    Private Shared Function GetSystemMenu(ByVal hWnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    End Function

    <DllImport("USER32.DLL", EntryPoint:="RemoveMenu")> _
    Private Shared Function RemoveMenu(ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    End Function

    ''' <summary>
    ''' The Win32 SC_CLOSE command id; MF_BYCOMMAND (0) makes RemoveMenu treat it as a command id
    ''' rather than a position.
    ''' </summary>
    Private Shared SC_CLOSE As Integer = 61536
    Private Shared MF_BYCOMMAND As Integer = 0

    ''' <summary>
    ''' ボタン処理結果（1 = OK, 2 = Cancel）
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property pintResultButton() As Integer
        Get
            Return mintResultButton
        End Get
        Set(ByVal Value As Integer)
            mintResultButton = Value
        End Set
    End Property


    ''' <summary>
    ''' 更新フラグを返す。（0=更新無し 1=更新された）
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property pintUpdateFlag() As Integer
        Get
            Return m_UpdateFlag
        End Get
    End Property
    ''' <summary>
    ''' 親フォームへの参照
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property pobjTool() As frmTool
        Get
            Return mobjTool
        End Get
        Set(ByVal value As frmTool)
            mobjTool = value
        End Set
    End Property
    ''' <summary>
    ''' フォームロード時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmListEquipment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim blnDono As Boolean = True
        Dim intHwnd As IntPtr
        Dim i As Integer
        Dim clsPt As clsPoints
        'ボタンの形を丸くする
        Dim myPath As New System.Drawing.Drawing2D.GraphicsPath()
        ' One 50x50 ellipse at offset 5,5 is the shape, and each button gets its own Region built
        ' from it, which makes the buttons round.
        myPath.AddEllipse(New Rectangle(5, 5, 50, 50))

        btnAdd.Region = New Region(myPath)
        btnModfiy.Region = New Region(myPath)
        btnDelete.Region = New Region(myPath)
        btnClose.Region = New Region(myPath)

        '画面の色目を変更
        Call subDispChange()

        Me.Text = basMain.GetFormTitle

        '画面タイトルをセット
        lbScreenTitle.Parent = PictureBox2
        lbScreenTitle.Text = csScreenTitle

        '▽2011.05.19 Add 不具合対応
        Try
            ' Failure to load points does not stop the form: an error code or an exception clears
            ' g_PointItem, so the grid stays usable and no points are written back on close.
            clsPt = New clsPoints(m_intPointCount)
            i = clsPt.GetPoints(Me.g_PointItem)
            If i <> 0 Then
                MessageBox.Show("ポイント情報は連動して変更されません。", "Pointentry.ini読込みエラー", _
                 MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                g_PointItem = Nothing
            End If
        Catch ex As Exception
            'ポイントエラーでもスキップ
            g_PointItem = Nothing
        Finally
            clsPt = Nothing
        End Try
        '△2011.05.19 Add

        ' システムメニューの「閉じる」を無効化
        intHwnd = GetSystemMenu(Me.Handle, 0)
        ' With Close removed from the system menu, the form is normally left through btnClose,
        ' which runs the save path.
        RemoveMenu(intHwnd, SC_CLOSE, MF_BYCOMMAND)

        ' A freshly loaded form starts unchanged, so closing it straight away saves nothing.
        m_UpdateFlag = 0

        ' グリッドのクリア
        gridEquipment.Rows.Clear()

        ' An empty entry file still gets the column layout for the changed mode before returning,
        ' because later adds rely on it.
        If basMain.gEntryFile.Count = 0 Then
            If m_blnPROChangeFlag = True Then
                gridEquipment.Columns(8).Visible = False
                gridEquipment.Columns(9).Visible = False
                gridEquipment.Columns(11).Visible = True

            End If

            Exit Sub
        End If


        Dim intCount As Integer
        Dim j As Integer = 0
        Dim intRowNo As Integer

        intCount = basMain.gEntryFile.Count
        If intCount = 0 Then
            Exit Sub
        End If


        ' Recounted from scratch here, since only the rows loaded below contribute.
        m_intFTPCount = 0


        Try

            For j = 0 To intCount - 1

                ' Row numbers are shown with four digits, e.g. j = 0 gives "0001", and the rest
                ' are numbered from there.
                intRowNo = gridEquipment.Rows.Add()
                With gridEquipment.Rows(intRowNo)
                    .Cells(0).Value = Format(j + 1, "0000")
                    .Cells(1).Value = basMain.gEntryItem(j, 1)
                    .Cells(2).Value = basMain.gEntryItem(j, 2)
                    .Cells(3).Value = basMain.gEntryItem(j, 3)
                    ' Entry column 4 holds the FTP flag: 1 puts the "レ" mark in the cell and
                    ' counts the row, any other number leaves it blank, and a non-numeric value
                    ' leaves the cell unset.
                    If IsNumeric(basMain.gEntryItem(j, 4)) Then
                        If basMain.gEntryItem(j, 4) = 1 Then
                            .Cells(4).Value = "レ"
                            m_intFTPCount = m_intFTPCount + 1
                        Else
                            .Cells(4).Value = ""
                        End If
                    End If
                    .Cells(5).Value = basMain.gEntryItem(j, 5)
                    .Cells(6).Value = basMain.gEntryItem(j, 6)
                    ' The grid order differs from the entry order: entry column 8 goes to grid
                    ' column 7, entries 9 and 10 go to columns 8 and 9, and entry 7 goes to column
                    ' 10; btnClose_Click reverses this mapping.
                    .Cells(7).Value = basMain.gEntryItem(j, 8)

                    ' Columns 8 and 9 are filled in both modes so their values survive a save even
                    ' while hidden.
                    Select Case m_blnPROChangeFlag
                        Case False
                            .Cells(8).Value = basMain.gEntryItem(j, 9)
                            .Cells(9).Value = basMain.gEntryItem(j, 10)
                            gridEquipment.Columns(11).Visible = False
                        Case True
                            .Cells(8).Value = basMain.gEntryItem(j, 9)
                            .Cells(9).Value = basMain.gEntryItem(j, 10)
                            gridEquipment.Columns(8).Visible = False
                            gridEquipment.Columns(9).Visible = False
                            If m_blnPROChangeFlag = True Then
                                gridEquipment.Columns(11).Visible = True
                                Dim m_strDataType As String = basMain.gEntryItem(j, 10).ToUpper
                                ' Example: a type whose upper-case form contains LOGDATA shows
                                ' 実測ファイル, one containing CALCDATA shows 演算ファイル, and anything else
                                ' gives an empty cell; LOGDATA is tested first.
                                If m_strDataType Like "*" & m_strLOG & "*" Then
                                    .Cells(11).Value = "実測ファイル"
                                ElseIf m_strDataType Like "*" & m_strCALC & "*" Then
                                    .Cells(11).Value = "演算ファイル"
                                Else
                                    .Cells(11).Value = ""
                                End If
                            End If

                    End Select

                    .Cells(10).Value = basMain.gEntryItem(j, 7)

                End With

            Next

        Catch ex As Exception
            ' An exception stops filling at the failing row, and the rows already added remain in
            ' the grid.
            MessageBox.Show(vbCrLf & ex.Message, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    Private Sub frmListEquipment_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A close that arrives with a Cancel result goes through the same save logic as the close
        ' button, which then sets the result to OK.
        If Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
            btnClose_Click(Me, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' 閉じるボタン。
    ''' 更新があれば保存し、画面を閉じる。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        Dim intReturn As Integer = 0
        Dim intCount As Integer = 0
        Dim objPt As clsPoints
        Dim intPtCnt As Integer

        ' Nothing was changed, so the form closes without writing the entry file or the points.
        If m_UpdateFlag = 0 Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If

        Dim intRowCount As Integer = gridEquipment.RowCount
        ' The table width comes from gEntryFile.DeviceItem, and the loop below writes indexes 0 to
        ' 10, so it needs DeviceItem to be at least 11.
        Dim intColCount As Integer = basMain.gEntryFile.DeviceItem
        Dim strPoints(,) As String = Nothing

        Try

            If intRowCount <> 0 Then
                ' Each grid row becomes one table row; with an empty grid the table stays Nothing
                ' and is passed to SetValues as it is.
                ReDim strPoints(intRowCount - 1, intColCount - 1)
                For intCount = 0 To intRowCount - 1
                    strPoints(intCount, 0) = gridEquipment.Rows(intCount).Cells(0).Value
                    strPoints(intCount, 1) = gridEquipment.Rows(intCount).Cells(1).Value
                    strPoints(intCount, 2) = gridEquipment.Rows(intCount).Cells(2).Value
                    strPoints(intCount, 3) = gridEquipment.Rows(intCount).Cells(3).Value
                    ' The mark turns back into the stored flag: "レ" gives "1", and anything else,
                    ' including an unset cell, gives "0".
                    If gridEquipment.Rows(intCount).Cells(4).Value = "レ" Then
                        strPoints(intCount, 4) = "1"
                    Else
                        strPoints(intCount, 4) = "0"
                    End If
                    strPoints(intCount, 5) = gridEquipment.Rows(intCount).Cells(5).Value
                    strPoints(intCount, 6) = gridEquipment.Rows(intCount).Cells(6).Value
                    ' This reverses the mapping in Load: grid column 10 goes to index 7, and grid
                    ' columns 7, 8 and 9 go to indexes 8, 9 and 10.
                    strPoints(intCount, 7) = gridEquipment.Rows(intCount).Cells(10).Value
                    strPoints(intCount, 8) = gridEquipment.Rows(intCount).Cells(7).Value
                    strPoints(intCount, 9) = gridEquipment.Rows(intCount).Cells(8).Value
                    strPoints(intCount, 10) = gridEquipment.Rows(intCount).Cells(9).Value
                Next

            End If

            'タグファイルの上書き保存

            intReturn = basMain.gEntryFile.SetValues(strPoints)
            ' A nonzero return shows gEntryFile's own message, but the close still goes on.
            If intReturn <> 0 Then
                MessageBox.Show(basMain.gEntryFile.ErrMessage, "終了", _
                       MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        '▽2011.05.19 Add 不具合対応
        Try
            ' Kept in its own Try so that a failure saving the entry file does not stop the points
            ' from being saved, and the other way round.
            If Not Me.g_PointItem Is Nothing Then
                objPt = New clsPoints(m_intPointCount)
                intReturn = objPt.SetPoints(Me.g_PointItem)
                If intReturn <> 0 Then
                    MessageBox.Show(objPt.ErrMessage, "終了", _
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            objPt = Nothing
        End Try
        '△2011.05.19 Add
        m_UpdateFlag = 1

        strPoints = Nothing

        ' The dialog ends through its result (OK, so FormClosing does not save again); the caller
        ' reads pintUpdateFlag before it disposes the form.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' 新規登録時の「追加」ﾎﾞﾀﾝ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        ' Rows.Count is also the number of the next row, so a new entry gets No = count + 1.
        Dim intCount As Integer = gridEquipment.Rows.Count
        Dim intIndex As Integer
        Dim blnDono As Boolean = True

        ' Up to 2001 rows are allowed: with 2000 rows the add goes ahead and the message below
        ' reports the limit, and with 2001 rows the button refuses at once.
        If intCount >= 2001 Then
            MessageBox.Show("収集ファイルの追加は最大" & 2001 & "件までです。", "収集ファイル情報", _
            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            ' Starts from a cleared record so that no values from an earlier edit leak into the
            ' new row.
            g_EntryItem.Initialize()
            g_EntryItem.No = intCount + 1
            ' Each flag is copied to the dialog's default instance before it opens, because the
            ' dialog reads them while it is shown.
            Select Case m_blnPROChangeFlag
                Case False
                    frmEntryEq.m_blnPROChangeFlag = False
                Case True
                    frmEntryEq.m_blnPROChangeFlag = True
            End Select
            '▽2011.05.18 Add 不具合対応 FTP設定の制限
            Select Case m_blnPROLimitFlag
                Case False
                    frmEntryEq.m_blnPROLimitFlag = False
                Case True
                    frmEntryEq.m_blnPROLimitFlag = True
            End Select
            Select Case m_binFTPEnabled
                Case False
                    frmEntryEq.m_binFTPEnabled = False
                Case True
                    frmEntryEq.m_binFTPEnabled = True
            End Select
            frmEntryEq.m_intHeaderColor = m_intHeaderColor
            '△2011.05.18 Add
            frmEntryEq.penFormType = frmEntryEq.enumFormType.FormType_AddNew
            ' The default instance is shown modally and then disposed, so each launch starts from
            ' a new frmEntryEq.
            frmEntryEq.ShowDialog()
            frmEntryEq.Dispose()
            ' On cancel no row is added and m_UpdateFlag stays as it was.
            If mintResultButton = 2 Then
                Exit Sub
            Else

                ' A new row had no FTP mark before, so clearing bPlus lets mSetGridData add 1 to
                ' m_intFTPCount when the new entry is FTP-enabled.
                bPlus = False

                intIndex = gridEquipment.Rows.Add()
                mSetGridData(intIndex, g_EntryItem)
                m_UpdateFlag = 1
                intCount = gridEquipment.Rows.Count
                ' Tells the user right away once the add has brought the grid to the limit.
                If intCount >= 2001 Then
                    MessageBox.Show("収集ファイルの追加は最大" & 2001 & "件までです。", "収集ファイル情報", _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' 編集ﾎﾞﾀﾝ処理（編集対象の行はフォーカスで識別）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnModfiy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModfiy.Click
        Dim blnDono As Boolean = True
        Dim intRowIndex As Integer

        ' Without a row there is no CurrentRow to edit.
        If gridEquipment.Rows.Count < 1 Then
            MessageBox.Show("編集データがありません。", "収集ファイル情報", _
               MessageBoxButtons.OK)

            Exit Sub
        End If

        Try
            Select Case m_blnPROChangeFlag
                Case False
                    frmEntryEq.m_blnPROChangeFlag = False
                Case True
                    frmEntryEq.m_blnPROChangeFlag = True
            End Select

            '▽2011.05.18 Add 不具合対応 FTP設定の制限
            Select Case m_blnPROLimitFlag
                Case False
                    frmEntryEq.m_blnPROLimitFlag = False
                Case True
                    frmEntryEq.m_blnPROLimitFlag = True
            End Select
            Select Case m_binFTPEnabled
                Case False
                    frmEntryEq.m_binFTPEnabled = False
                Case True
                    frmEntryEq.m_binFTPEnabled = True
            End Select
            '△2011.05.18 Add

            ' フォーカスされている行のみが対象
            intRowIndex = gridEquipment.CurrentRow.Index
            ' Loads the focused row into g_EntryItem, which also sets bPlus from the row's current
            ' FTP mark.
            mGetGridData(intRowIndex, g_EntryItem)
            frmEntryEq.m_intHeaderColor = m_intHeaderColor
            frmEntryEq.penFormType = frmEntryEq.enumFormType.FormType_Modfiy
            ' The dialog is given the grid itself as its point list.
            frmEntryEq.poPointList = gridEquipment
            frmEntryEq.ShowDialog()
            frmEntryEq.Dispose()
            If mintResultButton = 2 Then
                Exit Sub
            Else
                mSetGridData(intRowIndex, g_EntryItem)
                m_UpdateFlag = 1

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' 編集ボタン処理（編集対象の行は行ダブルクリックで識別（従来の仕方））
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gridEquipment_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)


        ' This double-click handler edits the current row without copying the flags or the header
        ' color and without giving the grid to the dialog.
        If gridEquipment.Rows.Count < 1 Then
            Exit Sub
        End If

        Try

            ' ダブルクリックされた行のみが対象
            Dim intRowIndex As Integer = gridEquipment.CurrentRow.Index
            mGetGridData(intRowIndex, g_EntryItem)
            frmEntryEq.penFormType = frmEntryEq.enumFormType.FormType_Modfiy
            frmEntryEq.ShowDialog()
            frmEntryEq.Dispose()
            If mintResultButton = 2 Then
                Exit Sub
            Else
                mSetGridData(intRowIndex, g_EntryItem)
                m_UpdateFlag = 1

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
    ''' <summary>
    ''' 削除ボタン処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim m_row As DataGridViewRow
        Dim m_intToolNo As Integer

        If gridEquipment.Rows.Count < 1 Then
            Exit Sub
        End If
        ' フォーカスされている行のみが対象
        Dim intRowIndex As Integer = gridEquipment.CurrentRow.Index
        ' OK deletes the row; Cancel leaves the grid and the flags unchanged.
        If MessageBox.Show("選択中の収集ファイル情報を削除します。" & vbCrLf & _
                            "該当ファイルに含まれるタグはすべて収集不可となります。" & vbCrLf & _
                              "削除してよろしいですか？", _
                           "収集ファイル情報" & "　削除", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) _
                                                     = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If


        Try

            ' A marked row leaving the grid reduces the FTP count by one.
            If gridEquipment.Rows(gridEquipment.CurrentRow.Index).Cells(4).Value <> "" Then
                m_intFTPCount = m_intFTPCount - 1
            End If
            'ファイルの削除
            gridEquipment.Rows.RemoveAt(intRowIndex)
            m_UpdateFlag = 1


            '削除後のタグNo.付け直し
            m_intToolNo = 1
            ' Renumbers every row from 0001 so the numbers stay continuous; with three rows,
            ' deleting the second turns the old 0003 into 0002.
            For Each m_row In gridEquipment.Rows
                m_row.Cells(0).Value = Format(m_intToolNo, "0000")

                m_intToolNo = m_intToolNo + 1
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' グリッドデータをパラメータ構造体へ設定
    ''' </summary>
    ''' <param name="inRow">現在のグリッドの行インデックス</param>
    ''' <param name="inData">設定先データ</param>
    ''' <remarks></remarks>
    Private Sub mGetGridData(ByVal inRow As Integer, ByRef inData As stcEntryItem)

        Try
            inData.Initialize()
            ' The record fields follow the grid column order, so FolderTrans, FileTrans and
            ' FolderSave come from columns 7, 8 and 9, and Password comes from column 10.
            inData.No = gridEquipment.Item(0, inRow).Value
            inData.EqName = gridEquipment.Item(1, inRow).Value
            inData.FileType = gridEquipment.Item(2, inRow).Value
            ' A blank or non-numeric cycle is replaced by 1 before the dialog opens.
            If IsNumeric(gridEquipment.Item(3, inRow).Value) = False Then
                inData.Cycle = 1
            Else
                inData.Cycle = gridEquipment.Item(3, inRow).Value
            End If
            ' Any non-blank mark counts as FTP-enabled; bPlus records this state before the edit.
            If Trim(gridEquipment.Item(4, inRow).Value) <> "" Then
                inData.FTPFlag = 1
                bPlus = True
            Else
                inData.FTPFlag = 0
                bPlus = False
            End If


            ' An exception while copying is shown as a message, and the record is left partly
            ' filled.
            inData.IPAddr = gridEquipment.Item(5, inRow).Value
            inData.UserName = gridEquipment.Item(6, inRow).Value

            inData.FolderTrans = gridEquipment.Item(7, inRow).Value
            inData.FileTrans = gridEquipment.Item(8, inRow).Value
            inData.FolderSave = gridEquipment.Item(9, inRow).Value
            inData.Password = gridEquipment.Item(10, inRow).Value

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    ''' <summary>
    ''' パラメータ構造体のデータをグリッドへ設定
    ''' </summary>
    ''' <param name="inRow">現在のグリッドの行インデックス</param>
    ''' <param name="inData">設定元データ</param>
    ''' <remarks></remarks>
    Private Sub mSetGridData(ByVal inRow As Integer, ByRef inData As stcEntryItem)
        Dim strDataType As String
        Try

            ' The values are read from the g_EntryItem field rather than from inData; every caller
            ' passes g_EntryItem, so both are the same record.
            gridEquipment.Rows(inRow).Cells(0).Value = Format(g_EntryItem.No, "0000")
            gridEquipment.Rows(inRow).Cells(1).Value = g_EntryItem.EqName
            gridEquipment.Rows(inRow).Cells(2).Value = g_EntryItem.FileType
            gridEquipment.Rows(inRow).Cells(3).Value = g_EntryItem.Cycle
            ' Example: a row that was not marked (bPlus False) and is saved with FTPFlag 1 adds 1
            ' to the count, and a marked row (bPlus True) saved with 0 subtracts 1; an unchanged
            ' mark leaves the count as it is.
            If g_EntryItem.FTPFlag = 1 Then
                gridEquipment.Rows(inRow).Cells(4).Value = "レ"
                If bPlus = False Then
                    m_intFTPCount = m_intFTPCount + 1
                End If
            Else
                gridEquipment.Rows(inRow).Cells(4).Value = ""
                If bPlus = True Then
                    m_intFTPCount = m_intFTPCount - 1
                End If
            End If

            gridEquipment.Rows(inRow).Cells(5).Value = g_EntryItem.IPAddr
            gridEquipment.Rows(inRow).Cells(6).Value = g_EntryItem.UserName

            gridEquipment.Rows(inRow).Cells(7).Value = g_EntryItem.FolderTrans
            gridEquipment.Rows(inRow).Cells(8).Value = g_EntryItem.FileTrans
            gridEquipment.Rows(inRow).Cells(9).Value = g_EntryItem.FolderSave
            gridEquipment.Rows(inRow).Cells(10).Value = g_EntryItem.Password

            ' Uses the same category rule as Load, now taken from grid column 9, so an edit
            ' refreshes the category shown.
            If m_blnPROChangeFlag = True Then
                gridEquipment.Columns(11).Visible = True
                strDataType = UCase(gridEquipment.Rows(inRow).Cells(9).Value)
                If strDataType Like "*" & m_strLOG & "*" Then
                    gridEquipment.Rows(inRow).Cells(11).Value = "実測ファイル"
                ElseIf strDataType Like "*" & m_strCALC & "*" Then
                    gridEquipment.Rows(inRow).Cells(11).Value = "演算ファイル"
                Else
                    gridEquipment.Rows(inRow).Cells(11).Value = ""
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", _
               MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' 画面の色目を変更する処理
    ''' </summary>
    ''' <remarks></remarks>
    Sub subDispChange()
        ' Any value other than 1 or 2 keeps the images set in the designer.
        Select Case m_intHeaderColor
            Case 1

                PictureBox2.Image = My.Resources.Resources.EMRTOP

                PictureBox1.Image = My.Resources.Resources.EMRDOWN


            Case 2
                PictureBox2.Image = My.Resources.Resources.EMRTOP_blue
                PictureBox1.Image = My.Resources.Resources.EMRDOWN_blue

        End Select

    End Sub


    ''' <summary>
    ''' セル編集時処理(ダブルクリック)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub gridEquipment_CellDoubleClick_1(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridEquipment.CellDoubleClick
        Dim blnDono As Boolean = True

        ' A negative row index means the header was double-clicked, and that is ignored.
        If e.RowIndex >= 0 Then
            If gridEquipment.Rows.Count < 1 Then
                MessageBox.Show("編集データがありません。", "収集ファイル情報", _
                   MessageBoxButtons.OK)

                Exit Sub
            End If

            Try
                Select Case m_blnPROChangeFlag
                    Case False
                        frmEntryEq.m_blnPROChangeFlag = False
                    Case True
                        frmEntryEq.m_blnPROChangeFlag = True
                End Select
                '▽2011.05.18 Add 不具合対応 FTP設定の制限
                Select Case m_blnPROLimitFlag
                    Case False
                        frmEntryEq.m_blnPROLimitFlag = False
                    Case True
                        frmEntryEq.m_blnPROLimitFlag = True
                End Select
                Select Case m_binFTPEnabled
                    Case False
                        frmEntryEq.m_binFTPEnabled = False
                    Case True
                        frmEntryEq.m_binFTPEnabled = True
                End Select
                '△2011.05.18 Add
                ' フォーカスされている行のみが対象
                Dim intRowIndex As Integer = gridEquipment.CurrentRow.Index
                ' Apart from how it is started, this is the same flow as btnModfiy_Click: load the
                ' focused row, show the dialog, and write the row back unless the result is 2.
                mGetGridData(intRowIndex, g_EntryItem)
                frmEntryEq.m_intHeaderColor = m_intHeaderColor
                frmEntryEq.penFormType = frmEntryEq.enumFormType.FormType_Modfiy
                frmEntryEq.poPointList = gridEquipment
                frmEntryEq.ShowDialog()
                frmEntryEq.Dispose()
                If mintResultButton = 2 Then
                    Exit Sub
                Else
                    mSetGridData(intRowIndex, g_EntryItem)
                    m_UpdateFlag = 1

                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", _
                   MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub
End Class
