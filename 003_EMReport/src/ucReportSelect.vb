' A user control for choosing a report type (day, month, year or CSV) and showing the pages
' enabled for that type. On load it selects the first type, hands the ReportPage table to
' csEMR_PageLayout, then binds a filtered view of that table to the grid, showing only the output
' and page title columns. Changing the combo re-filters the grid's view, enables the CSV file name
' box only for CSV, and raises evReportTypeChange so other panels can follow. Load failures are
' shown in a message box and exposed through pbLoadError.
Option Explicit On

Imports System.ComponentModel

Public Class ucReportSelect

    'レポートタイプ
    Enum enReportType
        ''' <summary>
        ''' Values 0 to 3 are used directly as the combo's SelectedIndex and as the レポートタイプ value in
        ''' row filters, so the combo items must stay in this order.
        ''' </summary>
        ReportType_Day      '日報
        ReportType_Month    '月報
        ReportType_Year     '年報
        ReportType_CSV      'CSV
    End Enum
    '列定数
    Private Const csPageLayout As String = "PageLayout.ini"
    ''' <summary>
    ''' Paired by position with csDisplayWidth: 出力 gets width 45 and ページタイトル gets 308. A field added
    ''' here without a width at the same position makes mSetOutputPage index past the end of the
    ''' width array.
    ''' </summary>
    Private Const csDisplayField As String = "出力,ページタイトル"
    Private Const csDisplayWidth As String = "45,308"
    '変更通知
    Public Event evReportTypeChange(ByVal inSender As Object, ByVal e As csReportTypeChangeEventArgs)
    Public Class csReportTypeChangeEventArgs
        Inherits System.EventArgs

        Private meReportType As enReportType
        Public ReadOnly Property peReportType() As enReportType
            Get
                Return meReportType
            End Get
        End Property

        Public Sub New(ByVal inReportType As enReportType)
            meReportType = inReportType
        End Sub

    End Class
    'エラー検出
    Private mbLoadError As Boolean
    Public ReadOnly Property pbLoadError() As Boolean
        Get
            Return mbLoadError
        End Get
    End Property
    '選択中の種別
    Public Property peReportType() As enReportType
        Get
            ' The index is returned as the enum unchecked; with nothing selected this is -1, which
            ' is not a member.
            Return cmbRepType.SelectedIndex()
        End Get
        Set(ByVal Value As enReportType)
            cmbRepType.SelectedIndex = Value
        End Set
    End Property
    'ユーザー設定CSVファイル名
    Public Property psCsvFileName() As String
        Get
            Return txCsv.Text
        End Get
        Set(ByVal value As String)
            txCsv.Text = value
        End Set
    End Property
    '全ページ情報ビュー（設定用：指定なしページも含む）
    Public ReadOnly Property poReportPageAll() As DataTable
        Get
            ' Returns the table itself, with rows of every type, including those not marked
            ' enabled.
            Return dsReportSelect.Tables("ReportPage")
        End Get
    End Property
    '有効ページ情報ビュー（参照用：指定されたレポートタイプの有効指定されたページのみ）
    Public ReadOnly Property poReportPage() As DataView
        Get
            ' A new view on each call, filtered by the current combo index; it is separate from
            ' the view bound to the grid.
            Dim loView As DataView = New DataView(dsReportSelect.Tables("ReportPage"))

            loView.RowFilter = "[レポートタイプ] = " & cmbRepType.SelectedIndex.ToString & " AND [有効指定] = 1"

            Return loView
        End Get
    End Property
    '全コントロールの有効化
    Public Sub SetEnabled(ByVal inEnabled As Boolean)
        Dim loControl As Control
        For Each loControl In Me.Controls
            loControl.Enabled = inEnabled
        Next

        If inEnabled Then
            ' Re-runs the type change handler so the grid filter, the CSV box state and the change
            ' event match the current selection once controls are enabled again.
            Call cmbRepType_SelectedIndexChanged(cmbRepType, Nothing)
        End If
    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：   起動処理
    ' 履歴：   09/09/04 作成
    '------------------------------------------------------------------------------
    Private Sub ucReportSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            mbLoadError = False
            ' Skips table loading when the control is shown in the designer.
            If Me.DesignMode Then Exit Sub
            ' This fires SelectedIndexChanged before the grid has a data source, so the handler
            ' skips filtering but still raises the change event.
            cmbRepType.SelectedIndex = 0
            ' Must run before mSetOutputPage, which builds its view over this table and binds it
            ' to the grid.
            Call mReadReport()      '[ReportPage]テーブル作成
            Call mSetOutputPage()   '出力する指定ページの読込み
        Catch ex As Exception
            ' Lets the host check pbLoadError after loading instead of relying on the message box.
            mbLoadError = True
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：   レポートタイプ変更
    ' 履歴：   09/09/04 作成
    ' 　　:    09/09/05 レポートタイプ毎の指定ページに変更
    '------------------------------------------------------------------------------
    Private Sub cmbRepType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRepType.SelectedIndexChanged
        Dim loDataView As DataView
        Try
            'タイプ別の指定ページを参照
            If Not grPage.DataSource Is Nothing Then
                ' Assumes the data source is the DataView set in mSetOutputPage.
                loDataView = grPage.DataSource
                loDataView.RowFilter = "[レポートタイプ] = " & cmbRepType.SelectedIndex.ToString & " AND [有効指定] = 1"
            End If
            'CSVファイル名設定
            Select Case cmbRepType.Text
                ' Compares the item's display text, not the enum, so the CSV item must read
                ' exactly "CSV".
                Case "CSV"
                    lbCsv.ForeColor = Color.Black
                    txCsv.ReadOnly = False
                Case Else
                    lbCsv.ForeColor = Color.Gray
                    txCsv.ReadOnly = True
            End Select
            '他のパネルに変更通知
            RaiseEvent evReportTypeChange(Me, New csReportTypeChangeEventArgs(peReportType))
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：   対象ページ
    ' 履歴：   09/09/04 作成
    '------------------------------------------------------------------------------
    Private Sub mSetOutputPage()
        Dim liNul As Integer
        Dim loCol As DataGridViewColumn
        Dim loDisplayField As String
        Dim lsDisiplayField() As String
        Dim lsDisplayWidth() As String
        Dim loDataView As DataView = New DataView(dsReportSelect.Tables("ReportPage"))

        loDataView.RowFilter = "[レポートタイプ] = " & cmbRepType.SelectedIndex.ToString & " AND [有効指定] = 1"
        ' Binding generates grid columns from the view, which the loop below then hides or shows.
        grPage.DataSource = loDataView
        '表示項目を配列化
        lsDisiplayField = csDisplayField.Split(",")
        lsDisplayWidth = csDisplayWidth.Split(",")
        '書式設定
        grPage.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        grPage.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font(grPage.ColumnHeadersDefaultCellStyle.Font, FontStyle.Bold)
        '指定列のみ表示
        For Each loCol In grPage.Columns
            loCol.Visible = False
            ' Counts the position in the field list so the matching width is taken, e.g. ページタイトル
            ' at position 1 gets 308.
            liNul = 0
            For Each loDisplayField In lsDisiplayField
                If loCol.Name = loDisplayField Then
                    loCol.Visible = True
                    loCol.Width = Convert.ToInt32(lsDisplayWidth(liNul))
                    loCol.DefaultCellStyle.ForeColor = Color.Black
                    ' The 出力 column stays white while other shown columns get a light blue
                    ' background.
                    If loDisplayField <> "出力" Then
                        loCol.DefaultCellStyle.BackColor = Color.FromArgb(192, 192, 255)
                    Else
                        loCol.DefaultCellStyle.BackColor = Color.White
                    End If
                    Exit For
                End If
                liNul = liNul + 1
            Next
        Next
    End Sub

    '-------------------------------------------------------------------------------
    ' 機能：  対象ページの読込み
    ' メモ:   2009/08/31
    ' 履歴：   09/09/04 作成
    '------------------------------------------------------------------------------
    Private Sub mReadReport()
        ' Only the constructor call matters here, since it receives the table; the instance is
        ' released on the next line.
        Dim loReportPage As New csEMR_PageLayout(dsReportSelect.Tables("ReportPage"))
        loReportPage = Nothing
    End Sub

End Class
