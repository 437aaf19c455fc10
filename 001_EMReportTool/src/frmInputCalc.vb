''' <summary>
''' Lets the user edit the calculation expression of one tag, taken from a DataTable the caller
''' passes in through poTagList and pnTagNo. The caller must also set the public fields for header
''' colour, comparison-button visibility and the highest selectable TagNo before the form loads. On
''' load, the tag's stored expression has its comparison codes turned into symbols and is shown, and
''' a grid lists tags that can be inserted. Keypad, tag and delete buttons edit the text at the
''' caret, and any text change marks the form as modified. Save runs the parser's syntax check,
''' turns the symbols back into codes, writes the result into the same DataTable row and exposes it
''' through psCalculateString and pbUpdateCalculate.
''' </summary>
Public Class frmInputCalc

    ''' <summary>
    ''' Number of the tag whose expression is edited. It must be set before the form loads, because
    ''' Load looks the row up by it and throws if it is absent.
    ''' </summary>
    Public Property pnTagNo() As Integer
        Get
            Return mnTagNo
        End Get
        Set(ByVal value As Integer)
            mnTagNo = value
        End Set
    End Property
    ''' <summary>
    ''' Table holding every tag row. The form reads it, filters it for the grid and writes the saved
    ''' expression back into it. DataTable is a reference type, so the caller's table sees that
    ''' write.
    ''' </summary>
    Public Property poTagList() As DataTable
        Get
            Return moTagList
        End Get
        Set(ByVal value As DataTable)
            moTagList = value
        End Set
    End Property
    ''' <summary>
    ''' Expression in code form, such as GEQ instead of &gt;=, as last saved. It stays Nothing until
    ''' a save succeeds.
    ''' </summary>
    Public ReadOnly Property psCalculateString() As String
        Get
            Return msCalculateString
        End Get
    End Property
    ''' <summary>
    ''' True only after Save has written an expression into the table. Load resets it to False, so a
    ''' Close without saving leaves it False.
    ''' </summary>
    Public ReadOnly Property pbUpdateCalculate() As Boolean
        Get
            Return mbUpdateCalculate
        End Get
    End Property

    ''' <summary>
    ''' Modes applied by mSetScreenStatus. Disable turns editing off; Input and Update both enable
    ''' it and differ only in whether mbUpdate is set.
    ''' </summary>
    Private Enum enScreenStatus
        ScreenStatus_Disable
        ScreenStatus_Input
        ScreenStatus_Update
    End Enum

    '------------------------------------------------------------------------------
    '   パラメータ設定項目名称
    '------------------------------------------------------------------------------
    Private Const csFieldName_TagNo = "TagNo"
    Private Const csFieldName_TagID = "TagID"
    Private Const csFieldName_TagName = "TagName"
    Private Const csFieldName_TagType = "TagType"
    Private Const csFieldName_CalString = "CalString"

    Private Const csScreenTitle = "演算式の設定"

    '------------------------------------------------------------------------------
    '   比較演算子
    '------------------------------------------------------------------------------
    Private Const csStyleString_ConstValueString_Equ As String = "="
    Private Const csStyleString_ConstValueString_Neq As String = "<>"
    Private Const csStyleString_ConstValueString_Abo As String = ">"
    Private Const csStyleString_ConstValueString_Bel As String = "<"
    Private Const csStyleString_ConstValueString_Geq As String = ">="
    Private Const csStyleString_ConstValueString_Leq As String = "<="

    Private Const csStyleString_ConstValueLargeString_Equ As String = "＝"
    Private Const csStyleString_ConstValueLargeString_Neq As String = "≠"
    Private Const csStyleString_ConstValueLargeString_Abo As String = "＞"
    Private Const csStyleString_ConstValueLargeString_Bel As String = "＜"
    Private Const csStyleString_ConstValueLargeString_Geq As String = "≧"
    Private Const csStyleString_ConstValueLargeString_Leq As String = "≦"

    Private Const csStyleString_ConstValue_Equ As String = "EQU"
    Private Const csStyleString_ConstValue_Neq As String = "NEQ"
    Private Const csStyleString_ConstValue_Abo As String = "ABO"
    Private Const csStyleString_ConstValue_Bel As String = "BEL"
    Private Const csStyleString_ConstValue_Geq As String = "GEQ"
    Private Const csStyleString_ConstValue_Leq As String = "LEQ"

    ''' <summary>
    ''' Symbols converted to codes on save. The order matters: the two-character ASCII operators
    ''' &lt;=, &gt;= and &lt;&gt; come before the single =, &lt; and &gt;. Otherwise "A&lt;=B" would
    ''' first become "A&lt;EQUB" instead of "ALEQB".
    ''' </summary>
    Private m_strCalcSignList() As String = {csStyleString_ConstValueLargeString_Equ, csStyleString_ConstValueLargeString_Neq, csStyleString_ConstValueLargeString_Bel, _
                                             csStyleString_ConstValueLargeString_Abo, csStyleString_ConstValueLargeString_Leq, csStyleString_ConstValueLargeString_Geq, _
                                             csStyleString_ConstValueString_Leq, csStyleString_ConstValueString_Geq, csStyleString_ConstValueString_Neq, _
                                             csStyleString_ConstValueString_Equ, csStyleString_ConstValueString_Bel, csStyleString_ConstValueString_Abo}
    ''' <summary>
    ''' Codes converted back to ASCII symbols when the stored expression is loaded. They never
    ''' overlap each other, so their order does not affect the result.
    ''' </summary>
    Private m_strCalcList() As String = {csStyleString_ConstValue_Equ, csStyleString_ConstValue_Neq, csStyleString_ConstValue_Bel, _
                                         csStyleString_ConstValue_Abo, csStyleString_ConstValue_Leq, csStyleString_ConstValue_Geq}

    ''' <summary>
    ''' Set while the text has unsaved changes; it decides whether Close asks for confirmation.
    ''' </summary>
    Private mbUpdate As Boolean
    ''' <summary>
    ''' Syntax checker, created in Load after the screen is filled. FormClosing releases it.
    ''' </summary>
    Private moParser As clsCalculateParser

    ''' <summary>
    ''' Header image choice read by subDispChange: 1 for yellow, 2 for blue, anything else keeps the
    ''' designer images.
    ''' </summary>
    Public m_intHeaderColor As Integer
    ''' <summary>
    ''' When not True, the comparison operator buttons are hidden and the keypad group is shortened.
    ''' </summary>
    Public m_blnOpeFlag As Boolean
    ''' <summary>
    ''' Upper bound on TagNo for rows listed in the grid. Left at 0, only rows with TagNo 0 or below
    ''' would be listed.
    ''' </summary>
    Public m_intMaxTag As Integer

    Private mnTagNo As Integer
    Private moTagList As DataTable

    Private msCalculateString As String
    Private mbUpdateCalculate As Boolean

    <System.Runtime.InteropServices.DllImport("USER32.DLL", EntryPoint:="GetSystemMenu")> _
    Private Shared Function GetSystemMenu(ByVal hWnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    End Function
    <System.Runtime.InteropServices.DllImport("USER32.DLL", EntryPoint:="RemoveMenu")> _
    Private Shared Function RemoveMenu(ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    End Function

    ''' <summary>
    ''' Win32 system-menu command for Close, and the flag telling RemoveMenu that its position
    ''' argument is a command ID.
    ''' </summary>
    Private Shared SC_CLOSE As Integer = &HF060
    Private Shared MF_BYCOMMAND As Integer = &H0

    '==============================================================================
    '
    '       機能　：　フォーム初期化処理
    '
    '==============================================================================
    Private Sub frmInputCalc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure here, including the tag not being found, disables editing and shows the
        ' message instead of letting the form fail to open.
        Try

            ' Both steps read the public fields, so the caller must set them before showing the
            ' form.
            Call subDispChange()
            Call subWindowSizeChange()

            Me.Text = basMain.GetFormTitle
            lbScreenTitle.Parent = PictureBox1
            lbScreenTitle.Text = csScreenTitle

            'EMボタンによるタグの設定時に、XボタンからのCloseを無効にする
            Dim hMenu As IntPtr = GetSystemMenu(Handle, 0)
            RemoveMenu(hMenu, SC_CLOSE, MF_BYCOMMAND)

            ' Filling the text box raises TextChanged, which switches the screen to Update. The
            ' following Input status resets mbUpdate, so an untouched form closes without a
            ' confirmation prompt. Swapping these two calls would make every Close ask for
            ' confirmation.
            Call mInitScreen(mnTagNo)
            Call mSetScreenStatus(enScreenStatus.ScreenStatus_Input)

            ' The parser is created after mInitScreen, so if the tag is missing this line is never
            ' reached.
            moParser = New clsCalculateParser
            Call moParser.Initialize(mnTagNo, moTagList)

            ''    ボタンを丸にする
            Dim gp As New System.Drawing.Drawing2D.GraphicsPath()
            ' Both buttons are clipped to the same 50-by-50 circle, offset 5 pixels from their
            ' top-left corner.
            gp.AddEllipse(New Rectangle(5, 5, 50, 50))
            btnSave.Region = New Region(gp)
            btnClose.Region = New Region(gp)
            gp = Nothing

            mbUpdateCalculate = False

        Catch inEx As Exception
            Call mSetScreenStatus(enScreenStatus.ScreenStatus_Disable)
            MessageBox.Show(inEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '==============================================================================
    '
    '       機能　：　テンキーボタンクリック処理
    '
    '==============================================================================
    Private Sub btnTenKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click, btnPoint.Click, btnSpace.Click, btnPlus.Click, btnMinus.Click, btnMul.Click, btnDiv.Click, btnStart.Click, btnEnd.Click, btnEqu.Click, btnNeq.Click, btnBel.Click, btnAbo.Click, btnLeqq.Click, btnGeqq.Click
        ' Shared by every keypad button: each button's Tag holds the text it inserts, read through
        ' late binding on sender.
        Try
            Dim nDispPos As Integer
            ' The caret is saved before the deletion. Removing the selection starts at
            ' SelectionStart, so inserting at the saved position puts the new text where the
            ' selection was. For example, in "1+23" with "23" selected (start 2, length 2),
            ' pressing a key whose tag is "5" gives "1+" and then "1+5", with the caret at 3.
            nDispPos = txCalString.SelectionStart
            If txCalString.SelectionLength <> 0 Then
                ' Text is passed ByRef as a property, so VB writes the edited string back into
                ' txCalString.Text when the call returns.
                Call mDeleteCalString(txCalString.Text, txCalString.Text, txCalString.SelectionStart, txCalString.SelectionLength)
            End If

            Call mInsertCalString(txCalString.Text, txCalString.Text, sender.tag, nDispPos)

            ' Assigning Text resets the caret, so it is placed again just after the inserted text.
            txCalString.SelectionStart = nDispPos + sender.tag.Length
            txCalString.Focus()
        Catch inEx As Exception
            MessageBox.Show(inEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '==============================================================================
    '
    '       機能　：　Ｄｅｌボタンクリック処理
    '
    '==============================================================================
    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        ' Works like Backspace. It removes the selection if there is one, otherwise the single
        ' character before the caret. For example, in "12+3" with the caret at 3, the "+" at index
        ' 2 is removed, giving "123" with the caret at 2. At position 0 with no selection, nothing
        ' changes.
        Try
            Dim nDispPos As Integer
            nDispPos = txCalString.SelectionStart
            If txCalString.SelectionLength <> 0 Then
                Call mDeleteCalString(txCalString.Text, txCalString.Text, txCalString.SelectionStart, txCalString.SelectionLength)
            ElseIf nDispPos > 0 Then
                Call mDeleteCalString(txCalString.Text, txCalString.Text, txCalString.SelectionStart - 1, 1)
                nDispPos -= 1
            End If
            txCalString.SelectionStart = nDispPos
            txCalString.Focus()
        Catch inEx As Exception
            MessageBox.Show(inEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '==============================================================================
    '
    '       機能　：　タグの挿入関係ボタンクリック処理
    '
    '==============================================================================
    Private Sub btnTag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTag.Click, btnTagPlus.Click, btnTagMinus.Click, btnTagMul.Click, btnTagDiv.Click
        Try
            Dim rowBuf As DataGridViewRow
            Dim sOpeString As String
            Dim stBuf As String
            ' The button's Tag is a template in which %No% is replaced by each selected row's
            ' TagNo.
            sOpeString = sender.tag
            stBuf = ""
            For Each rowBuf In gridTag.SelectedRows
                ' Each new piece is prepended, so the pieces end up in the reverse of the order in
                ' which SelectedRows enumerates the rows.
                stBuf = sOpeString.Replace("%No%", rowBuf.Cells(csFieldName_TagNo).Value.ToString) & stBuf
            Next
            If gridTag.SelectedRows.Count > 1 Then
                ' With two or more rows, the joined text loses its last three characters. The
                ' templates of the multi-row buttons must therefore end with exactly three
                ' characters that should not follow the final tag. With one row, the template is
                ' inserted whole.
                stBuf = stBuf.Substring(0, stBuf.Length - 3)
            End If

            ' The tag text is spliced in at the caret the same way as in btnTenKey_Click,
            ' replacing any selection.
            Dim nDispPos As Integer
            nDispPos = txCalString.SelectionStart
            If txCalString.SelectionLength <> 0 Then
                Call mDeleteCalString(txCalString.Text, txCalString.Text, txCalString.SelectionStart, txCalString.SelectionLength)
            End If

            Call mInsertCalString(txCalString.Text, txCalString.Text, stBuf, nDispPos)

            txCalString.SelectionStart = nDispPos + stBuf.Length
            txCalString.Focus()
        Catch inEx As Exception
            MessageBox.Show(inEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '==============================================================================
    '
    '       機能　：　タグリストの選択変更時処理
    '
    '==============================================================================
    Private Sub gridTag_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridTag.SelectionChanged
        Try
            ' The operator-joining buttons are enabled only when at least two rows are selected.
            ' That matches the trimming in btnTag_Click, which applies only to multi-row output.
            If gridTag.SelectedRows.Count > 1 Then
                btnTagPlus.Enabled = True
                btnTagMinus.Enabled = True
                btnTagMul.Enabled = True
                btnTagDiv.Enabled = True
            Else
                btnTagPlus.Enabled = False
                btnTagMinus.Enabled = False
                btnTagMul.Enabled = False
                btnTagDiv.Enabled = False
            End If
        Catch inEx As Exception
            MessageBox.Show(inEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '==============================================================================
    '
    '       機能　：　閉じるボタンクリック処理
    '
    '==============================================================================
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Try
            Dim enRet As DialogResult
            Dim sMsg As String
            sMsg = ""
            ' Confirmation is asked only when the text changed since load. Declining leaves the
            ' form open with the edits intact.
            If mbUpdate Then
                sMsg = "変更を破棄して画面を閉じます。よろしいですか？"
                enRet = MessageBox.Show(sMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If enRet = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            Close()
        Catch inEx As Exception
            MessageBox.Show(inEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '==============================================================================
    '
    '       機能　：　保存ボタンクリック処理
    '
    '==============================================================================
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            '   構文チェック
            Dim bRet As Boolean
            ' Nothing is written or closed unless the parser accepts the text. mCheckCalString has
            ' already shown the error and selected its span.
            bRet = mCheckCalString()
            If bRet = True Then
                ' The stored form uses codes, not symbols, so the conversion happens before both
                ' the table write and the property value.
                msCalculateString = fncOutputCalcChange(txCalString.Text, m_strCalcSignList)
                Call mSetCalString(mnTagNo, msCalculateString)
                Close()
            End If
        Catch inEx As Exception
            MessageBox.Show(inEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '==============================================================================
    '
    '       機能　：　演算式テキストの内容変更処理
    '
    '==============================================================================
    Private Sub txCalString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txCalString.TextChanged
        Try
            ' Any change marks the form as modified, whether it was typed or made by the buttons'
            ' Text assignments.
            Call mSetScreenStatus(enScreenStatus.ScreenStatus_Update)
        Catch inEx As Exception
            MessageBox.Show(inEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    '==============================================================================
    '
    '       機能　：　フォームクローズ処理
    '
    '==============================================================================
    Private Sub frmInputCalc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close path, including Save and confirmed Close.
        moParser = Nothing
    End Sub

    '==============================================================================
    '
    '       機能　：　演算式チェックボタンクリック処理
    '
    '==============================================================================
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        ' mCheckCalString reports its own errors, so this handler only shows the success message.
        ' Anything else thrown here is ignored.
        Try
            Dim bRet As Boolean
            bRet = mCheckCalString()
            If bRet = True Then
                MessageBox.Show("エラーはありません", btnCheck.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch exs As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking a row inserts the selected tags as if btnTag were pressed, using btnTag's
    ''' own template.
    ''' </summary>
    Private Sub gridTag_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridTag.DoubleClick
        Dim gridView As DataGridView = DirectCast(sender, DataGridView)
        ' Nothing is inserted when the grid has no current row.
        If gridView.CurrentRow Is Nothing Then
            Exit Sub
        End If
        Call btnTag_Click(btnTag, Nothing)

        gridView = Nothing
    End Sub

    '==============================================================================
    '
    '       機能　：　初期データー画面設定処理
    '
    '       引数　：　inTagNo        処理対象のタグNo
    '       説明　：  引数のタグNo用の初期データーを設定する。
    '
    '==============================================================================
    Private Sub mInitScreen(ByVal inTagNo As Integer)
        Dim dvwTagList As DataView
        Dim colBuf As DataGridViewColumn
        Dim hedBuf As DataGridViewColumn
        Dim buf As String

        ' Row filter for the edited tag. For example, tag 12 gives "[TagNo] = 12".
        dvwTagList = New DataView(moTagList, "[TagNo] = " & inTagNo, "", DataViewRowState.CurrentRows)
        If (dvwTagList.Count > 0) Then
            '   タグ内容表示
            lbTagNo.Text = dvwTagList.Item(0).Row(csFieldName_TagNo)
            lbTagID.Text = dvwTagList.Item(0).Row(csFieldName_TagID)
            lbTagName.Text = dvwTagList.Item(0).Row(csFieldName_TagName)
            ' The stored expression holds codes, which are turned into ASCII symbols for editing.
            ' For example, "A GEQ B" is shown as "A >= B".
            txCalString.Text = fncInputCalcChange(dvwTagList.Item(0).Row(csFieldName_CalString), m_strCalcList)
        Else
            lbTagNo.Text = ""
            lbTagID.Text = ""
            lbTagName.Text = ""
            txCalString.Text = ""
            ' The labels and text are cleared before throwing, so the disabled screen shows no
            ' stale data.
            Throw New Exception("指定のタグが見つかりません")
        End If
        dvwTagList = Nothing

        '   演算対象のタグリストの設定
        buf = "[" & csFieldName_TagNo & "]" & " <= "

        buf = buf & m_intMaxTag.ToString
        gridTag.DataSource = New DataView(moTagList, csFieldName_TagType & " <> " & clsDataManage_DataTag.enTagType.TagType_None & " AND " & buf, csFieldName_TagNo & " ASC", DataViewRowState.CurrentRows)
        ' Only the number, ID and name columns stay visible; the other table columns are hidden.
        For Each colBuf In gridTag.Columns
            Select Case colBuf.Name
                Case csFieldName_TagNo, csFieldName_TagID, csFieldName_TagName
                    colBuf.Visible = True
                Case Else
                    colBuf.Visible = False
            End Select
        Next
        hedBuf = gridTag.Columns(csFieldName_TagNo)
        hedBuf.HeaderText = "No."
        hedBuf.Width = 53
        hedBuf.ReadOnly = True
        ' Pads the tag number to four digits, so 7 is shown as 0007.
        hedBuf.DefaultCellStyle.Format = "0000"
        hedBuf.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        hedBuf.DefaultCellStyle.BackColor = Color.FromArgb(160, 160, 192)
        hedBuf.DisplayIndex = 0
        hedBuf = Nothing
        hedBuf = gridTag.Columns(csFieldName_TagID)
        hedBuf.HeaderText = "タグID"
        hedBuf.Width = 100
        hedBuf.ReadOnly = True
        hedBuf = Nothing
        hedBuf = gridTag.Columns(csFieldName_TagName)
        hedBuf.HeaderText = "タグ名"
        hedBuf.Width = 200
        hedBuf.ReadOnly = True
        hedBuf = Nothing
    End Sub

    '==============================================================================
    '
    '       機能　：　画面コントール設定処理
    '
    '       引数　：　inScreenStatus        画面の状態
    '       説明　：  引数の状態により画面上のコントールの活性／非活性を切り作える。
    '
    '==============================================================================
    Private Sub mSetScreenStatus(ByVal inScreenStatus As enScreenStatus)
        ' Only the Update case sets mbUpdate. The Disable and Input cases both clear it, so
        ' entering either discards the modified flag.
        Select Case inScreenStatus
            Case enScreenStatus.ScreenStatus_Disable
                gbTenKey.Enabled = False
                gbTagRef.Enabled = False
                txCalString.Enabled = False
                btnSave.Enabled = False
                mbUpdate = False
            Case enScreenStatus.ScreenStatus_Input
                gbTenKey.Enabled = True
                gbTagRef.Enabled = True
                txCalString.Enabled = True
                btnSave.Enabled = True
                mbUpdate = False
            Case enScreenStatus.ScreenStatus_Update
                gbTenKey.Enabled = True
                gbTagRef.Enabled = True
                txCalString.Enabled = True
                btnSave.Enabled = True
                mbUpdate = True
        End Select
    End Sub

    ''' <summary>
    ''' Callers pass txCalString.Text as both arguments, so the result replaces the box's text.
    ''' String.Insert throws if the position exceeds the text length.
    ''' </summary>
    Private Sub mInsertCalString(ByRef inAfterCalString As String, ByVal inBeforeCalString As String, ByVal inInsertString As String, ByVal inInsertPos As Integer)
        inAfterCalString = inBeforeCalString.Insert(inInsertPos, inInsertString)
    End Sub
    ''' <summary>
    ''' String.Remove throws if the range runs past the end of the text, so callers pass the current
    ''' selection or the single character before the caret.
    ''' </summary>
    Private Sub mDeleteCalString(ByRef inAfterCalString As String, ByVal inBeforeCalString As String, ByVal inStartPos As Integer, ByVal inLength As Integer)
        inAfterCalString = inBeforeCalString.Remove(inStartPos, inLength)
    End Sub

    '==============================================================================
    '
    '       機能　：　演算式設定処理
    '
    '==============================================================================
    Private Sub mSetCalString(ByVal inTagNo As Integer, ByVal inCalString As String)
        Dim dvwTagList As DataView
        ' The row is found with the same filter as mInitScreen. Setting the column changes the
        ' caller's DataTable directly, and only then is pbUpdateCalculate raised.
        dvwTagList = New DataView(moTagList, "[TagNo] = " & inTagNo, "", DataViewRowState.CurrentRows)
        If (dvwTagList.Count > 0) Then
            '   演算式の設定
            dvwTagList.Item(0).Row(csFieldName_CalString) = inCalString
            mbUpdateCalculate = True
        Else
            Throw New Exception("指定のタグが見つかりません")
        End If
        dvwTagList = Nothing
    End Sub

    '==============================================================================
    '
    '       機能　：　演算式チェック処理
    '
    '==============================================================================
    Private Function mCheckCalString() As Boolean
        Dim bRet As Boolean
        bRet = True
        Try
            ' The parser signals a syntax error by throwing clsException_SyntaxError; returning
            ' normally means the text is accepted.
            moParser.CheckSyntax(txCalString.Text)
        Catch inTEx As clsException_SyntaxError
            ' A start index of -1 means the error carries no position. Otherwise the offending
            ' span is selected so the user sees where it is.
            If inTEx.pnPosStartIndex <> -1 Then
                txCalString.SelectionStart = inTEx.pnPosStartIndex
                txCalString.SelectionLength = inTEx.pnPosLength
                txCalString.Focus()
            End If
            MessageBox.Show(inTEx.Message, "構文エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRet = False
        Catch inEx As Exception
            MessageBox.Show(inEx.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            bRet = False
        End Try
        Return bRet
    End Function

    '==============================================================================
    '
    '       機能　：　画面表示の変更処理
    '
    '==============================================================================
    Private Sub subDispChange()

        ' Values other than 1 or 2 leave the images set in the designer.
        Select Case m_intHeaderColor
            Case 1
                '上段の帯黄色
                PictureBox1.Image = My.Resources.EMRTOP

                '下段の帯黄色
                PictureBox2.Image = My.Resources.EMRDOWN
            Case 2
                '上段の帯青色
                PictureBox1.Image = My.Resources.EMRTOP_blue

                '下段の帯青色
                PictureBox2.Image = My.Resources.EMRDOWN_blue
        End Select
    End Sub

    '==============================================================================
    '
    '       機能　：　画面サイズの変更処理
    '
    '==============================================================================
    Private Sub subWindowSizeChange()

        ' Without the flag, the comparison group and its six buttons are hidden and the keypad
        ' group is set to height 336.
        If Not m_blnOpeFlag = True Then

            'サイズ変更
            gbTenKey.Height = 336
            '比較演算子GroupBoxの非表示
            gbComparison.Visible = False

            '比較演算子ボタンの非表示
            btnAbo.Visible = False
            btnBel.Visible = False
            btnEqu.Visible = False
            btnGeqq.Visible = False
            btnLeqq.Visible = False
            btnNeq.Visible = False
        Else
            '比較演算子GroupBoxの表示
            gbComparison.Visible = True

            '比較演算子ボタンの表示
            btnAbo.Visible = True
            btnBel.Visible = True
            btnEqu.Visible = True
            btnGeqq.Visible = True
            btnLeqq.Visible = True
            btnNeq.Visible = True

        End If

    End Sub

    '==============================================================================
    '
    '       機能　：　演算式の出力変換処理
    '
    '       説明　：  比較演算子の記号をコードに置き換える。
    '
    '==============================================================================
    Private Function fncOutputCalcChange(ByVal InputString As String, ByVal InputCalc() As String) As String
        ' Runs on save. The whole text is first upper-cased, then every symbol in InputCalc is
        ' replaced by its code in list order. For example, "a<=b" becomes "A<=B" and then "ALEQB".
        Dim sCalc As String
        Dim sRet As String = InputString
        ' Upper-casing applies to the whole expression, including tag references, not only to the
        ' comparison codes.
        sRet = fncSignChange(sRet)
        For Each sCalc In InputCalc
            ' Full-width and ASCII forms of the same operator map to one code, so either input is
            ' stored the same way.
            Select Case sCalc
                Case csStyleString_ConstValueLargeString_Equ, csStyleString_ConstValueString_Equ
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValue_Equ)
                Case csStyleString_ConstValueLargeString_Neq, csStyleString_ConstValueString_Neq
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValue_Neq)
                Case csStyleString_ConstValueLargeString_Bel, csStyleString_ConstValueString_Bel
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValue_Bel)
                Case csStyleString_ConstValueLargeString_Leq, csStyleString_ConstValueString_Leq
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValue_Leq)
                Case csStyleString_ConstValueLargeString_Abo, csStyleString_ConstValueString_Abo
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValue_Abo)
                Case csStyleString_ConstValueLargeString_Geq, csStyleString_ConstValueString_Geq
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValue_Geq)
            End Select
        Next
        Return sRet
    End Function

    '==============================================================================
    '
    '       機能　：　比較演算子コードの大文字変換処理
    '
    '==============================================================================
    Private Function fncSignChange(ByVal InputString As String) As String
        Dim nPos As Integer
        Dim nStart As Integer
        Dim nEnd As Integer
        Dim sBefore As String
        Dim sSign As String
        Dim sAfter As String
        ' Everything after this works on the already upper-cased copy.
        Dim sRet As String = InputString.ToUpper

        nPos = 0
        ' Each block locates the first occurrence of one code and rebuilds the string around it
        ' with that code upper-cased. Because the text is already upper case, the returned value
        ' is the upper-cased input.
        nPos = sRet.IndexOf(csStyleString_ConstValue_Abo)
        If nPos <> -1 Then
            nStart = sRet.IndexOf(csStyleString_ConstValue_Abo)
            nEnd = nStart + csStyleString_ConstValue_Abo.Length
            sBefore = sRet.Substring(0, nStart)
            sSign = sRet.Substring(nStart, csStyleString_ConstValue_Abo.Length).ToUpper
            sAfter = sRet.Substring(nEnd)
            sRet = sBefore & sSign & sAfter
        End If

        nPos = sRet.IndexOf(csStyleString_ConstValue_Bel)
        If nPos <> -1 Then
            nStart = sRet.IndexOf(csStyleString_ConstValue_Bel)
            nEnd = nStart + csStyleString_ConstValue_Bel.Length
            sBefore = sRet.Substring(0, nStart)
            sSign = sRet.Substring(nStart, csStyleString_ConstValue_Bel.Length).ToUpper
            sAfter = sRet.Substring(nEnd)
            sRet = sBefore & sSign & sAfter
        End If

        nPos = sRet.IndexOf(csStyleString_ConstValue_Equ)
        If nPos <> -1 Then
            nStart = sRet.IndexOf(csStyleString_ConstValue_Equ)
            nEnd = nStart + csStyleString_ConstValue_Equ.Length
            sBefore = sRet.Substring(0, nStart)
            sSign = sRet.Substring(nStart, csStyleString_ConstValue_Equ.Length).ToUpper
            sAfter = sRet.Substring(nEnd)
            sRet = sBefore & sSign & sAfter
        End If

        nPos = sRet.IndexOf(csStyleString_ConstValue_Geq)
        If nPos <> -1 Then
            nStart = sRet.IndexOf(csStyleString_ConstValue_Geq)
            nEnd = nStart + csStyleString_ConstValue_Geq.Length
            sBefore = sRet.Substring(0, nStart)
            sSign = sRet.Substring(nStart, csStyleString_ConstValue_Geq.Length).ToUpper
            sAfter = sRet.Substring(nEnd)
            sRet = sBefore & sSign & sAfter
        End If

        nPos = sRet.IndexOf(csStyleString_ConstValue_Leq)
        If nPos <> -1 Then
            nStart = sRet.IndexOf(csStyleString_ConstValue_Leq)
            nEnd = nStart + csStyleString_ConstValue_Leq.Length
            sBefore = sRet.Substring(0, nStart)
            sSign = sRet.Substring(nStart, csStyleString_ConstValue_Leq.Length).ToUpper
            sAfter = sRet.Substring(nEnd)
            sRet = sBefore & sSign & sAfter
        End If

        nPos = sRet.IndexOf(csStyleString_ConstValue_Neq)
        If nPos <> -1 Then
            nStart = sRet.IndexOf(csStyleString_ConstValue_Neq)
            nEnd = nStart + csStyleString_ConstValue_Neq.Length
            sBefore = sRet.Substring(0, nStart)
            sSign = sRet.Substring(nStart, csStyleString_ConstValue_Neq.Length).ToUpper
            sAfter = sRet.Substring(nEnd)
            sRet = sBefore & sSign & sAfter
        End If

        Return sRet
    End Function

    '==============================================================================
    '
    '       機能　：　演算式の入力変換処理
    '
    '       説明　：  比較演算子のコードを記号に置き換える。
    '
    '==============================================================================
    Private Function fncInputCalcChange(ByVal InputString As String, ByVal InputCalc() As String) As String
        ' Runs on load with the code list. String.Replace is case-sensitive, so only upper-case
        ' codes are turned into symbols and lowercase ones stay as text.
        Dim sCalc As String
        Dim sRet As String = InputString
        ' The six codes share no letters in overlapping positions, so each Replace affects only
        ' its own code whatever the list order.
        For Each sCalc In InputCalc
            Select Case sCalc
                Case csStyleString_ConstValue_Equ
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValueString_Equ)
                Case csStyleString_ConstValue_Neq
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValueString_Neq)
                Case csStyleString_ConstValue_Bel
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValueString_Bel)
                Case csStyleString_ConstValue_Leq
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValueString_Leq)
                Case csStyleString_ConstValue_Abo
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValueString_Abo)
                Case csStyleString_ConstValue_Geq
                    sRet = sRet.Replace(sCalc, csStyleString_ConstValueString_Geq)
            End Select
        Next
        Return sRet
    End Function

End Class
