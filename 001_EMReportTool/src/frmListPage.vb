' Shows the pages from basMain.gPageFile in a grid and lets the user pick one, handing the chosen
' page number back through pintPageNo. The caller sets m_intHeaderColor before the form loads. A
' cell click stores the row's page number and closes the form with OK. The round close button, or
' any close that ends in Cancel, resets the number to 0.
Option Strict On
Option Explicit On

Imports System.Drawing.Drawing2D

Public Class frmListPage

    Private Const csScreenTitle As String = "ページ一覧"
    ''' <summary>
    ''' Read only once, in Load through subDispChange, so changing it after the form is shown has no
    ''' effect.
    ''' </summary>
    Public m_intHeaderColor As Integer
    ''' <summary>
    ''' 0 means no page was chosen.
    ''' </summary>
    Private m_PageNo As Integer

    ' 選択されたページNo
    Public ReadOnly Property pintPageNo() As Integer
        Get
            Return m_PageNo
        End Get
    End Property

    Private Sub frmListPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ReportType indexes 0 to 3 into astrPageType, and Enabled, Auto and Printed index 0 or 1
        ' into astrYesNo. A value out of range throws, which the Catch reports, leaving the grid
        ' partly filled.
        Dim astrPageType() As String = New String() {"日報", "月報", "年報", "CSV"}
        Dim astrYesNo() As String = New String() {"", "○"}
        Dim i As Integer
        Dim RowIdx As Integer
        Dim path As GraphicsPath
        '画面表示
        subDispChange()
        ' Apprication名のセット
        Me.Text = basMain.GetFormTitle()
        ' Titleラベルの配置
        lbScreenTitle.Parent = PictureBox2
        ' Titleのセット
        lbScreenTitle.Text = csScreenTitle
        Try

            ' データグリッドの初期化
            Me.gridListPage.Rows.Clear()
            ' Leaving here also skips the circular region setup below, so with no pages btnClose
            ' keeps its rectangular shape.
            If basMain.gPageFile.PageCount = 0 Then Exit Sub

            ' データ読込・表示
            For i = 0 To basMain.gPageFile.PageCount - 1
                ' Untitled pages are skipped, so grid rows do not line up with page indexes, and
                ' column 0 carries the PageNo that the click handler reads.
                If basMain.gPageFile.Page(i).PageTitle = "" Then Continue For

                ' Rowの追加
                RowIdx = Me.gridListPage.Rows.Add()
                ' ページ
                gridListPage.Item(0, RowIdx).Value = basMain.gPageFile.Page(i).PageNo
                ' 種別
                gridListPage.Item(1, RowIdx).Value = astrPageType(basMain.gPageFile.Page(i).ReportType)
                ' ページタイトル
                gridListPage.Item(2, RowIdx).Value = basMain.gPageFile.Page(i).PageTitle
                ' 有効
                gridListPage.Item(3, RowIdx).Value = astrYesNo(basMain.gPageFile.Page(i).Enabled)
                ' 自動
                gridListPage.Item(4, RowIdx).Value = astrYesNo(basMain.gPageFile.Page(i).Auto)
                ' 印刷
                gridListPage.Item(5, RowIdx).Value = astrYesNo(basMain.gPageFile.Page(i).Printed)
            Next i

            ' 選択の解除
            If Me.gridListPage.RowCount > 0 Then
                Me.gridListPage.Rows(0).Selected = False
            End If

            '閉じるの〇ボタン
            path = New GraphicsPath
            ' Clips btnClose to a 45-pixel circle, so clicks in its corners do not reach the
            ' button.
            path.AddEllipse(New Rectangle(5, 5, 45, 45))
            btnClose.Region = New Region(path)

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmListPage_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clears any page number picked earlier, so a cancelled dialog always reports 0.
        If Me.DialogResult = Windows.Forms.DialogResult.Cancel Then
            m_PageNo = 0
            Me.Hide()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        m_PageNo = 0
        ' Setting DialogResult closes the modal form, which runs FormClosing with Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub gridListPage_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridListPage.CellClick
        ' Header clicks arrive with RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Try
            If Me.gridListPage.RowCount > 0 Then
                ' If the conversion fails, the error is swallowed and the previous m_PageNo
                ' remains, yet OK is still returned.
                m_PageNo = CType(Me.gridListPage.CurrentRow.Cells(0).Value, Integer)
            Else
                m_PageNo = 0
            End If
        Catch ex As Exception

        End Try

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' 画面色切替
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subDispChange()
        ' A value other than 1 or 2 leaves the designer images in place.
        Select Case m_intHeaderColor
            Case 1
                Me.PictureBox2.Image = My.Resources.EMRTOP
                Me.PictureBox1.Image = My.Resources.EMRDOWN
            Case 2
                Me.PictureBox2.Image = My.Resources.EMRTOP_blue
                Me.PictureBox1.Image = My.Resources.EMRDOWN_blue
        End Select
    End Sub


End Class
