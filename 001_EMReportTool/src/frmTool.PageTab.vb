' Handlers for the page-layout tab of the tool form, which keep the page-settings object gPageFile
' in step with the tab's controls. The page selector numPg2_Page is 1-based and gPageFile.Page is
' indexed from 0, so every handler subtracts 1, and a selector value of 0 makes them return
' without writing anything. After each edit the handlers call mChangedTagPagesText(1). After
' inserting, copying or deleting a page they call numPg2_Page_ValueChanged directly so the
' controls are reloaded for the current page. Saving checks all 100 page slots before anything is
' written.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class frmTool
	Inherits System.Windows.Forms.Form

	'ファイラーのフィルタ

#Region " タブ選択処理・変数 "
#End Region

	'================================================================================
	'  機能   : 関数定義(ページ設定 : フォルダ名)
	'
	'  機能説明 : フォルダ名に'\'を加える
	'  返り値 :
	'
	'  備考 :
	'================================================================================
    Private Function mFolderName(ByRef inFolderName As String) As String

        ' Returns the folder with exactly one trailing backslash added when it is missing, for
        ' example "C:\data" becomes "C:\data\", while "C:\data\" is returned unchanged. An empty
        ' string stays empty so that no bare "\" is produced. The ByRef argument is only read,
        ' never changed.
        Dim OutFolderName As String = ""

        If inFolderName = "" Then
            OutFolderName = ""
        ElseIf Microsoft.VisualBasic.Right(inFolderName, 1) <> "\" Then
            OutFolderName = inFolderName & "\"
        Else
            OutFolderName = inFolderName
        End If

        mFolderName = OutFolderName
    End Function

#Region "ページタブのイベント"
	''' <summary>
	''' Opens the file dialog for a template file, starting from the path already in the text box so
	''' the user lands next to the current file.
	''' </summary>
	Private Sub btnPg2_Refer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg2_Refer.Click
		OpenFileDialog1.Title = "テンプレートファイル"
		OpenFileDialog1.Filter = mcFilterString
		OpenFileDialog1.CheckFileExists = True

		'ファイルが設定されているかどうか
		If Trim(txtPg2_TemplatFileName.Text) = "" Then
			' With no path entered, the dialog starts in the application's own folder.
			OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
			OpenFileDialog1.FileName = ""
		Else
			Dim strDirectoryName As String = Path.GetDirectoryName(txtPg2_TemplatFileName.Text)
			Dim strFileName As String = Path.GetFileName(txtPg2_TemplatFileName.Text)

			OpenFileDialog1.InitialDirectory = strDirectoryName
			OpenFileDialog1.FileName = strFileName
		End If

		If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' Writing the chosen path into the text box raises its TextChanged handler, which
			' stores it as the page's TempFilePath.
			txtPg2_TemplatFileName.Text = OpenFileDialog1.FileName
		End If
	End Sub

	''' <summary>
	''' Remembers the current 1-based page number as the source page for a later copy. The button
	''' style is refreshed so the copy command reflects the new source.
	''' </summary>
	Private Sub btnPg2_CopyBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg2_CopyBase.Click
		m_CopyPageNo = CInt(numPg2_Page.Value)
		Call mTabPage2_SetButtonStyle()
	End Sub

	Private Sub btnPg2_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg2_Copy.Click
		Dim lRet As Integer = 0

		' The prompt shows the source page as three digits, for example page 7 shows as "007".
		' Inserting pushes the last page out, and that is why the user is warned that page 100
		' will be removed.
		If MessageBox.Show(Format(m_CopyPageNo, "000") & "ページを挿入します。" & vbCrLf & "100ページ目が自動的に削除されますが、よろしいですか？", "複写", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then Exit Sub

		' Both arguments are converted to 0-based indexes. The copy of the source page
		' m_CopyPageNo is inserted at the current page. With page 5 shown and source page 2
		' remembered, the call is InsertCopyPage(4, 1).
		lRet = gPageFile.InsertCopyPage(CInt(numPg2_Page.Value - 1), m_CopyPageNo - 1)

		' A nonzero return means the insert failed, and gPageFile.ErrMessage holds the reason. The
		' reload below still runs either way.
		If lRet <> 0 Then
			MessageBox.Show(vbCrLf & gPageFile.ErrMessage, "挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End If

		Call numPg2_Page_ValueChanged(Me, New System.EventArgs)
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Inserts an empty page at the current position after the user confirms. Later pages shift
	''' down by one, so the last page is lost.
	''' </summary>
	Private Sub btnPg2_Insert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg2_Insert.Click
		Dim lRet As Integer = 0

		If MessageBox.Show("新規ページを挿入します。" & vbCrLf & "100ページ目が自動的に削除されますが、よろしいですか？", "空頁挿入", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then Exit Sub

        lRet = gPageFile.AddNewPage(CInt(numPg2_Page.Value - 1))

		If lRet <> 0 Then
			MessageBox.Show("新規ページの挿入時にエラーが発生しました。" & vbCrLf & gPageFile.ErrMessage, "空頁挿入", MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End If

		Call numPg2_Page_ValueChanged(Me, New System.EventArgs)
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Yes removes the page and closes the gap, No only empties the page and keeps the numbering,
	''' and Cancel does nothing.
	''' </summary>
	Private Sub btnPg2_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg2_Delete.Click
		Dim answer As DialogResult
		Dim lRet As Integer = 0

		answer = MessageBox.Show("対象ページを削除します。" & vbCrLf & "残りのページを詰めますか？", "ページ削除", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
		If answer = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

		If answer = System.Windows.Forms.DialogResult.No Then
			' ClearPage keeps the page slot, so every other page keeps its number.
			lRet = gPageFile.ClearPage(CInt(numPg2_Page.Value - 1))

			If lRet <> 0 Then
				MessageBox.Show(vbCrLf & gPageFile.ErrMessage, "削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If

		Else
			' RemovePage takes the slot out, so the pages after it move up by one.
			lRet = gPageFile.RemovePage(CInt(numPg2_Page.Value - 1))

			If lRet <> 0 Then
				MessageBox.Show(vbCrLf & gPageFile.ErrMessage, "削除", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If
		End If

		Call numPg2_Page_ValueChanged(Me, New System.EventArgs)
		Call mChangedTagPagesText(1)
	End Sub

	Private Sub btnPg2_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPg2_Save.Click
		Dim InIndex As Integer
		Dim lRet As Integer = 0

		Try
			' Checks all 100 page slots, indexes 0 to 99. The first slot for which
			' mTabPage2_CheckedData returns True stops the save before the confirmation prompt
			' appears.
			For InIndex = 0 To 99
				If mTabPage2_CheckedData(InIndex) = True Then Exit Sub
			Next
		Catch ex As Exception
			' An exception during checking is reported and also stops the save, so nothing is
			' written.
			MessageBox.Show("チェック処理中にエラーが発生しました。" & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
			Exit Sub
		End Try

		If MessageBox.Show("ページレイアウト設定を保存します。" & vbCrLf & "よろしいですか？", "設定保存", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

		' The save uses the current mode in m_intSelectmode. The controls are reloaded and the
		' tab's change marks cleared only when it returns 0.
		lRet = mTabPage2_Save(m_intSelectmode)

		If lRet = 0 Then
			Call numPg2_Page_ValueChanged(Me, New System.EventArgs)
			Call mClearTabPagesText(1)
		End If
	End Sub

	''' <summary>
	''' The title is copied to the page only when the text box has been validated, not on every
	''' keystroke.
	''' </summary>
	Private Sub txtPg2_PageTitle_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPg2_PageTitle.Validated
		If numPg2_Page.Value = 0 Then Exit Sub
		gPageFile.Page(CInt(numPg2_Page.Value - 1)).PageTitle = txtPg2_PageTitle.Text
		Call mChangedTagPagesText(1)
	End Sub

	Private Sub txtPg2_PageTitle_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPg2_PageTitle.KeyPress
		' Typed double quotes and commas are replaced with a null character, so they never reach
		' the title text.
		If e.KeyChar = """"c Or e.KeyChar = "," Then e.KeyChar = vbNullChar
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' The page's flags are stored as 1 for checked and 0 for unchecked, not as Boolean values.
	''' </summary>
	Private Sub ckPg2_Effective_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPg2_Effective.CheckedChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If ckPg2_Effective.Checked = True Then
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).Enabled = 1
		Else
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).Enabled = 0
		End If
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Turning automatic creation off also disables the automatic-print panel, because that panel
	''' applies only when the page is created automatically.
	''' </summary>
	Private Sub ckPg2_AutomaticMaking_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPg2_AutomaticMaking.CheckedChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If ckPg2_AutomaticMaking.Checked = True Then
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).Auto = 1
			pnlPg2_Printed.Enabled = True
		Else
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).Auto = 0
			pnlPg2_Printed.Enabled = False
		End If
		Call mChangedTagPagesText(1)
	End Sub

	Private Sub ckPg2_AutomaticPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPg2_AutomaticPrint.CheckedChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If ckPg2_AutomaticPrint.Checked = True Then
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).Printed = 1
		Else
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).Printed = 0
		End If
		Call mChangedTagPagesText(1)
	End Sub

	Private Sub ckPg2_PointIDVisible_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckPg2_PointIDVisible.CheckedChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If ckPg2_PointIDVisible.Checked = True Then
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).IDDisplay = 1
		Else
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).IDDisplay = 0
		End If
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Selecting this report type stores 0. When a data row count is entered, this type also
	''' enables the cycle panel.
	''' </summary>
	Private Sub opPg2_ReportTypeD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeD.CheckedChanged
		If numPg2_Page.Value = 0 Then Exit Sub

		'帳票種類の設定
		gPageFile.Page(CInt(numPg2_Page.Value - 1)).ReportType = 0

		Dim InDataRow As Integer
		' Runs only when a data row count is present. The text test lets a blank box whose value
		' is still 0 be treated as entered.
		If numPg2_DataRow.Text <> "" Or numPg2_DataRow.Value <> 0 Then
			' InDataRow is still 0 when passed here, and the result is used only for the 9999
			' limit check below.
			InDataRow = StatisticsDataRow(CInt(numPg2_DataRow.Value), InDataRow)
			If opPg2_ReportTypeD.Checked = True Then
				pnlPg2_Cycle.Enabled = True

				If CStr(numPg2_DataRow.Value) = "" Or numPg2_DataRow.Value = 0 Then
					' With no data row count, the statistics row is recomputed from a count of 1.
					numPg2_StatisticsDataRow.Value = StatisticsDataRow(1, numPg2_StatisticsDataRow.Value)
				Else
					' If the computed statistics row would pass 9999, the user is told to reduce
					' the data rows. The handler then returns early, leaving the statistics row,
					' the combo state and the change mark as they were.
					If InDataRow > 9999 Then
						MsgBox("統計データの行数が上限を超えます。" & vbCrLf & "データ部の行数を小さくしてください。", MsgBoxStyle.OkOnly, "エラー")
						Exit Sub
					Else
						numPg2_StatisticsDataRow.Value = StatisticsDataRow(CInt(numPg2_DataRow.Value), numPg2_StatisticsDataRow.Value)
					End If
				End If
			End If
		End If

		' The combo for this report type's options is usable only while this option is selected.
		' Each report-type handler repeats this rule, so the combo follows whichever option
		' changed.
		If opPg2_ReportTypeD.Checked = True Then
			cmbPg2_ReportTypeD.Enabled = True
		ElseIf opPg2_ReportTypeD.Checked = False Then
			cmbPg2_ReportTypeD.Enabled = False
		End If
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Same flow as the first report type, but it stores 1 and disables the cycle panel. ReportType
	''' is written only when this option becomes checked.
	''' </summary>
	Private Sub opPg2_ReportTypeM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeM.CheckedChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If opPg2_ReportTypeM.Checked = True Then gPageFile.Page(CInt(numPg2_Page.Value - 1)).ReportType = 1
		Dim InDataRow As Integer
		If numPg2_DataRow.Text <> "" Or numPg2_DataRow.Value <> 0 Then
			InDataRow = StatisticsDataRow(CInt(numPg2_DataRow.Value), InDataRow)
			If opPg2_ReportTypeM.Checked = True Then
				pnlPg2_Cycle.Enabled = False

				If CStr(numPg2_DataRow.Value) = "" Or numPg2_DataRow.Value = 0 Then
					numPg2_StatisticsDataRow.Value = StatisticsDataRow(1, numPg2_StatisticsDataRow.Value)
				Else
					If InDataRow > 9999 Then
						MsgBox("統計データの行数が上限を超えます。" & vbCrLf & "データ部の行数を小さくしてください。", MsgBoxStyle.OkOnly, "エラー")
						Exit Sub
					Else
						numPg2_StatisticsDataRow.Value = StatisticsDataRow(CInt(numPg2_DataRow.Value), numPg2_StatisticsDataRow.Value)
					End If
				End If
			End If
		End If

		If opPg2_ReportTypeD.Checked = True Then
			cmbPg2_ReportTypeD.Enabled = True
		ElseIf opPg2_ReportTypeD.Checked = False Then
			cmbPg2_ReportTypeD.Enabled = False
		End If
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Same flow again, storing 2 and disabling the cycle panel.
	''' </summary>
	Private Sub opPg2_ReportTypeY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeY.CheckedChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If opPg2_ReportTypeY.Checked = True Then gPageFile.Page(CInt(numPg2_Page.Value - 1)).ReportType = 2
		Dim InDataRow As Integer
		If numPg2_DataRow.Text <> "" Or numPg2_DataRow.Value <> 0 Then
			InDataRow = StatisticsDataRow(CInt(numPg2_DataRow.Value), InDataRow)
			If opPg2_ReportTypeY.Checked = True Then
				pnlPg2_Cycle.Enabled = False

				If CStr(numPg2_DataRow.Value) = "" Or numPg2_DataRow.Value = 0 Then
					numPg2_StatisticsDataRow.Value = StatisticsDataRow(1, numPg2_StatisticsDataRow.Value)
				Else
					If InDataRow > 9999 Then
						MsgBox("統計データの行数が上限を超えます。" & vbCrLf & "データ部の行数を小さくしてください。", MsgBoxStyle.OkOnly, "エラー")
						Exit Sub
					Else
						numPg2_StatisticsDataRow.Value = StatisticsDataRow(CInt(numPg2_DataRow.Value), numPg2_StatisticsDataRow.Value)
					End If
				End If
			End If
		End If

		If opPg2_ReportTypeD.Checked = True Then
			cmbPg2_ReportTypeD.Enabled = True
		ElseIf opPg2_ReportTypeD.Checked = False Then
			cmbPg2_ReportTypeD.Enabled = False
		End If
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Stores 3 and enables the cycle panel. While this type is selected, automatic print cannot be
	''' changed; leaving this type re-enables the checkbox and disables the cycle panel. There is no
	''' data row or statistics row handling in this handler.
	''' </summary>
	Private Sub opPg2_ReportTypeC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opPg2_ReportTypeC.CheckedChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If opPg2_ReportTypeC.Checked = True Then
            gPageFile.Page(CInt(numPg2_Page.Value - 1)).ReportType = 3
			pnlPg2_Cycle.Enabled = True
			ckPg2_AutomaticPrint.Enabled = False
		Else
			pnlPg2_Cycle.Enabled = False
			ckPg2_AutomaticPrint.Enabled = True
		End If

		If opPg2_ReportTypeD.Checked = True Then
			cmbPg2_ReportTypeD.Enabled = True
		ElseIf opPg2_ReportTypeD.Checked = False Then
			cmbPg2_ReportTypeD.Enabled = False
		End If
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Maps the list position to a CSV cycle value: positions 0 to 5 give 1, 5, 10, 15, 30 and 60.
	''' Position 3, for example, stores 15, and any later position also stores 60. Clearing the
	''' selection, which gives index -1, leaves the stored value unchanged.
	''' </summary>
	Private Sub cmbPg2_Cycle_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPg2_Cycle.SelectedIndexChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If cmbPg2_Cycle.SelectedIndex <> -1 Then
			Select Case cmbPg2_Cycle.SelectedIndex
				Case 0
					gPageFile.Page(CInt(numPg2_Page.Value - 1)).CsvCycle = 1
				Case 1
					gPageFile.Page(CInt(numPg2_Page.Value - 1)).CsvCycle = 5
				Case 2
					gPageFile.Page(CInt(numPg2_Page.Value - 1)).CsvCycle = 10
				Case 3
					gPageFile.Page(CInt(numPg2_Page.Value - 1)).CsvCycle = 15
				Case 4
					gPageFile.Page(CInt(numPg2_Page.Value - 1)).CsvCycle = 30
				Case 5
					gPageFile.Page(CInt(numPg2_Page.Value - 1)).CsvCycle = 60
				Case Else
					gPageFile.Page(CInt(numPg2_Page.Value - 1)).CsvCycle = 60
			End Select
		End If
		Call mChangedTagPagesText(1)
	End Sub

	Private Sub cmbPg2_Line1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPg2_Line1.SelectedIndexChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If cmbPg2_Line1.SelectedIndex <> -1 Then
			' Stores the selected list position as text, so the third item, at index 2, is saved
			' as "2" rather than as the item's caption.
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).FuncName1 = CStr(cmbPg2_Line1.SelectedIndex)
		End If
		Call mChangedTagPagesText(1)
	End Sub

	Private Sub cmbPg2_Line2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPg2_Line2.SelectedIndexChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If cmbPg2_Line2.SelectedIndex <> -1 Then
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).FuncName2 = CStr(cmbPg2_Line2.SelectedIndex)
		End If
		Call mChangedTagPagesText(1)
	End Sub

	Private Sub cmbPg2_Line3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPg2_Line3.SelectedIndexChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If cmbPg2_Line3.SelectedIndex <> -1 Then
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).FuncName3 = CStr(cmbPg2_Line3.SelectedIndex)
		End If
		Call mChangedTagPagesText(1)
	End Sub

	Private Sub cmbPg2_Line4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPg2_Line4.SelectedIndexChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		If cmbPg2_Line4.SelectedIndex <> -1 Then
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).FuncName4 = CStr(cmbPg2_Line4.SelectedIndex)
		End If
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Fires on every change to the text, whether typed or set by the browse button.
	''' </summary>
	Private Sub txtPg2_TemplatFileName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPg2_TemplatFileName.TextChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		gPageFile.Page(CInt(numPg2_Page.Value - 1)).TempFilePath = txtPg2_TemplatFileName.Text
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' A cleared box is reset to 1. The value first drops to 0 under a temporary minimum of 0.
	''' Raising the minimum back to 1 then forces a real change, so the box shows 1 again and
	''' ValueChanged stores it, even when the old value was already 1.
	''' </summary>
	Private Sub numPg2_TitleRow_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPg2_TitleRow.LostFocus
		If numPg2_TitleRow.Text = "" Then
			numPg2_TitleRow.Minimum = 0
			numPg2_TitleRow.Value = numPg2_TitleRow.Minimum
			numPg2_TitleRow.Minimum = 1
			numPg2_TitleRow.Value = numPg2_TitleRow.Minimum
		End If
	End Sub

	''' <summary>
	''' Every change to the title row, including the reset to 1, is written to the page.
	''' </summary>
	Private Sub numPg2_TitleRow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPg2_TitleRow.ValueChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		gPageFile.Page(CInt(numPg2_Page.Value - 1)).TitleRow = CInt(numPg2_TitleRow.Value)
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Same reset to 1 for a cleared title column box.
	''' </summary>
	Private Sub numPg2_TitleCol_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPg2_TitleCol.LostFocus
		If numPg2_TitleCol.Text = "" Then
			numPg2_TitleCol.Minimum = 0
			numPg2_TitleCol.Value = numPg2_TitleCol.Minimum
			numPg2_TitleCol.Minimum = 1
			numPg2_TitleCol.Value = numPg2_TitleCol.Minimum
		End If
	End Sub

	Private Sub numPg2_TitleCol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPg2_TitleCol.ValueChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		gPageFile.Page(CInt(numPg2_Page.Value - 1)).TitleCol = CInt(numPg2_TitleCol.Value)
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' Same reset to 1 for a cleared date row box.
	''' </summary>
	Private Sub numPg2_DateRow_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPg2_DateRow.LostFocus
		If numPg2_DateRow.Text = "" Then
			numPg2_DateRow.Minimum = 0
			numPg2_DateRow.Value = numPg2_DateRow.Minimum
			numPg2_DateRow.Minimum = 1
			numPg2_DateRow.Value = numPg2_DateRow.Minimum
		End If
	End Sub

	''' <summary>
	''' The date row is stored in the page's TimeRow field.
	''' </summary>
	Private Sub numPg2_DateRow_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPg2_DateRow.ValueChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		gPageFile.Page(CInt(numPg2_Page.Value - 1)).TimeRow = CInt(numPg2_DateRow.Value)
		Call mChangedTagPagesText(1)
	End Sub


	''' <summary>
	''' Same reset to 1 for a cleared date column box.
	''' </summary>
	Private Sub numPg2_DateCol_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPg2_DateCol.LostFocus
		If numPg2_DateCol.Text = "" Then
			numPg2_DateCol.Minimum = 0
			numPg2_DateCol.Value = numPg2_DateCol.Minimum
			numPg2_DateCol.Minimum = 1
			numPg2_DateCol.Value = numPg2_DateCol.Minimum
		End If
	End Sub

	''' <summary>
	''' The date column is stored in the page's TimeCol field.
	''' </summary>
	Private Sub numPg2_DateCol_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPg2_DateCol.ValueChanged
		If numPg2_Page.Value = 0 Then Exit Sub
		gPageFile.Page(CInt(numPg2_Page.Value - 1)).TimeCol = CInt(numPg2_DateCol.Value)
		Call mChangedTagPagesText(1)
	End Sub

	''' <summary>
	''' While the data row box has focus it is shaded light blue, and the row boxes tied to it are
	''' shaded light cyan.
	''' </summary>
	Private Sub numPg2_DataRow_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles numPg2_DataRow.GotFocus
		numPg2_DataRow.BackColor = Color.LightBlue
		numPg2_FindingRow.BackColor = Color.LightCyan
		numPg2_DateDataRow.BackColor = Color.LightCyan
		numPg2_CollectionDataRow.BackColor = Color.LightCyan
		numPg2_StatisticsDataRow.BackColor = Color.LightCyan
	End Sub

	Private Sub numPg2_DataRow_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numPg2_DataRow.LostFocus
		' A cleared data row box stores 0 in the page. The minimum is lowered to -1 so that 0 is
		' an allowed value, and the text is blanked again so the box stays empty instead of
		' showing 0.
		If numPg2_DataRow.Text = "" Then
			gPageFile.Page(CInt(numPg2_Page.Value - 1)).DataRow = 0
			numPg2_DataRow.Minimum = -1
			numPg2_DataRow.Value = 0
			numPg2_DataRow.Text = ""
		End If

		' All five highlighted boxes return to white, undoing the shading set when the box gained
		' focus.
		numPg2_DataRow.BackColor = Color.White
		numPg2_FindingRow.BackColor = Color.White
		numPg2_DateDataRow.BackColor = Color.White
		numPg2_CollectionDataRow.BackColor = Color.White
		numPg2_StatisticsDataRow.BackColor = Color.White
	End Sub
#End Region

End Class
