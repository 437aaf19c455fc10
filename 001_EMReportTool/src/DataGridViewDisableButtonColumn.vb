' Provides a DataGridView button column whose cells can be greyed out one by one. The column makes
' the disable-button cell its template, so the grid builds its cells from that template. The cell
' keeps an Enabled flag and carries it through Clone. In Paint it either hands off to the normal
' button drawing or draws a disabled button with grey text itself.
Imports System.Drawing
Imports System.Windows.Forms

Public Class DataGridViewDisableButtonColumn : Inherits DataGridViewButtonColumn

    Public Sub New()
        MyBase.CellTemplate = New DataGridViewDisableButtonCell()
    End Sub

End Class

Public Class DataGridViewDisableButtonCell

    Inherits DataGridViewButtonCell

    Private enabledValue As Boolean
    Public Property Enabled() As Boolean
        Get
            Return enabledValue
        End Get
        Set(ByVal value As Boolean)
            enabledValue = value
        End Set
    End Property

    ' ボタンが押せるかどうかの状態を他のDataGridViewDisableButtonCellにコピーさせる
    Public Overrides Function Clone() As Object
        ' The base Clone creates an instance of the runtime type, so this cast holds. It does not
        ' know enabledValue, though, and without the next line every copy would come back enabled
        ' from the constructor.
        Dim dataGridViewCell As DataGridViewDisableButtonCell = CType(MyBase.Clone(), DataGridViewDisableButtonCell)
        dataGridViewCell.Enabled = Me.Enabled
        Return dataGridViewCell
    End Function

    Public Sub New()
        ' Cells start enabled, so they look like plain buttons until Enabled is set to False.
        Me.enabledValue = True
    End Sub

    ' イベントハンドラ
    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, _
        ByVal clipBounds As System.Drawing.Rectangle, _
        ByVal cellBounds As System.Drawing.Rectangle, _
        ByVal rowIndex As Integer, _
        ByVal elementState As System.Windows.Forms.DataGridViewElementStates, _
        ByVal value As Object, _
        ByVal formattedValue As Object, _
        ByVal errorText As String, _
        ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, _
        ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, _
        ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)

        ' Enabled cells go straight to the base painter. Only the disabled case draws by hand, and
        ' it honours each requested paint part separately.
        If Not enabledValue Then

            ' バックグラウンド描画

            If (paintParts And DataGridViewPaintParts.Background) = DataGridViewPaintParts.Background Then
                Dim cellBackground As SolidBrush
                cellBackground = New SolidBrush(cellStyle.BackColor)
                graphics.FillRectangle(cellBackground, cellBounds)
                cellBackground.Dispose()
            End If

            ' 境界線描画

            If (paintParts And DataGridViewPaintParts.Border) = DataGridViewPaintParts.Border Then
                Me.PaintBorder(graphics, clipBounds, cellBounds, cellStyle, advancedBorderStyle)
            End If

            ' ボタン描画

            Dim r As Rectangle = cellBounds
            ' BorderWidths gives the left and top widths in X and Y and the right and bottom
            ' widths in Width and Height. r is shifted by the first pair and shrunk by the second.
            Dim bwidths As Rectangle = Me.BorderWidths(advancedBorderStyle)
            r.X += bwidths.X
            r.Y += bwidths.Y
            r.Height -= bwidths.Height
            r.Width -= bwidths.Width
            ButtonRenderer.DrawButton(graphics, r, System.Windows.Forms.VisualStyles.PushButtonState.Disabled)

            ' セルの内容(テキスト or イメージ)を描画

            If TypeOf Me.FormattedValue Is String Then

                ' Falls back from the cell style to the column default, then to the grid's row
                ' default, then to the style passed to Paint.
                Dim cotentFont As Font = Me.Style.Font
                If cotentFont Is Nothing Then
                    ' Both fallbacks read from Me.DataGridView, so the cell must belong to a grid
                    ' here.
                    cotentFont = Me.DataGridView.Columns(Me.ColumnIndex).DefaultCellStyle.Font
                End If
                If cotentFont Is Nothing Then
                    cotentFont = Me.DataGridView.RowsDefaultCellStyle.Font
                End If
                If cotentFont Is Nothing Then
                    cotentFont = cellStyle.Font
                End If
                ' Only string content is drawn. It comes from the cell's own FormattedValue, not
                ' the formattedValue argument, and is drawn in the system grey-text colour.
                TextRenderer.DrawText(graphics, CStr(Me.FormattedValue), cotentFont, r, SystemColors.GrayText)
            End If

        Else
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
        End If

    End Sub


End Class
