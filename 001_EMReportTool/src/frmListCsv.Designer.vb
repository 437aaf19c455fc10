<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListCsv
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnClose = New System.Windows.Forms.Button
        Me.grpBase1 = New System.Windows.Forms.GroupBox
        Me.txtDataColumn1 = New System.Windows.Forms.TextBox
        Me.txtDataRow1 = New System.Windows.Forms.TextBox
        Me.txtDateColumn1 = New System.Windows.Forms.TextBox
        Me.txtPointIDRow = New System.Windows.Forms.TextBox
        Me.txtDateFormula1 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFileNameFormula1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtKesoku1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTypeName1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.grpBase1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(480, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(102, 36)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'grpBase1
        '
        Me.grpBase1.Controls.Add(Me.txtDataColumn1)
        Me.grpBase1.Controls.Add(Me.txtDataRow1)
        Me.grpBase1.Controls.Add(Me.txtDateColumn1)
        Me.grpBase1.Controls.Add(Me.txtPointIDRow)
        Me.grpBase1.Controls.Add(Me.txtDateFormula1)
        Me.grpBase1.Controls.Add(Me.Label9)
        Me.grpBase1.Controls.Add(Me.Label11)
        Me.grpBase1.Controls.Add(Me.Label10)
        Me.grpBase1.Controls.Add(Me.Label8)
        Me.grpBase1.Controls.Add(Me.Label7)
        Me.grpBase1.Controls.Add(Me.Label6)
        Me.grpBase1.Controls.Add(Me.Label5)
        Me.grpBase1.Controls.Add(Me.txtFileNameFormula1)
        Me.grpBase1.Controls.Add(Me.Label4)
        Me.grpBase1.Controls.Add(Me.Label3)
        Me.grpBase1.Controls.Add(Me.txtKesoku1)
        Me.grpBase1.Controls.Add(Me.Label2)
        Me.grpBase1.Controls.Add(Me.txtTypeName1)
        Me.grpBase1.Controls.Add(Me.Label1)
        Me.grpBase1.Location = New System.Drawing.Point(5, 50)
        Me.grpBase1.Name = "grpBase1"
        Me.grpBase1.Size = New System.Drawing.Size(568, 87)
        Me.grpBase1.TabIndex = 1
        Me.grpBase1.TabStop = False
        Me.grpBase1.Visible = False
        '
        'txtDataColumn1
        '
        Me.txtDataColumn1.Location = New System.Drawing.Point(493, 63)
        Me.txtDataColumn1.Name = "txtDataColumn1"
        Me.txtDataColumn1.Size = New System.Drawing.Size(46, 19)
        Me.txtDataColumn1.TabIndex = 17
        Me.txtDataColumn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDataRow1
        '
        Me.txtDataRow1.Location = New System.Drawing.Point(424, 63)
        Me.txtDataRow1.Name = "txtDataRow1"
        Me.txtDataRow1.Size = New System.Drawing.Size(46, 19)
        Me.txtDataRow1.TabIndex = 15
        Me.txtDataRow1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDateColumn1
        '
        Me.txtDateColumn1.Location = New System.Drawing.Point(233, 62)
        Me.txtDateColumn1.Name = "txtDateColumn1"
        Me.txtDateColumn1.Size = New System.Drawing.Size(46, 19)
        Me.txtDateColumn1.TabIndex = 12
        Me.txtDateColumn1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPointIDRow
        '
        Me.txtPointIDRow.Location = New System.Drawing.Point(80, 62)
        Me.txtPointIDRow.Name = "txtPointIDRow"
        Me.txtPointIDRow.Size = New System.Drawing.Size(46, 19)
        Me.txtPointIDRow.TabIndex = 9
        Me.txtPointIDRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDateFormula1
        '
        Me.txtDateFormula1.Location = New System.Drawing.Point(374, 37)
        Me.txtDateFormula1.Name = "txtDateFormula1"
        Me.txtDateFormula1.Size = New System.Drawing.Size(176, 19)
        Me.txtDateFormula1.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(337, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 12)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "収集データ開始"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(542, 66)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "列"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(473, 66)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 12)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "行"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(282, 65)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "列目"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(172, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "日時データ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(129, 65)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "行目"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 12)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "ポイントID"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFileNameFormula1
        '
        Me.txtFileNameFormula1.Location = New System.Drawing.Point(103, 37)
        Me.txtFileNameFormula1.Name = "txtFileNameFormula1"
        Me.txtFileNameFormula1.Size = New System.Drawing.Size(176, 19)
        Me.txtFileNameFormula1.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(315, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "日時書式"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ファイル名書式"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKesoku1
        '
        Me.txtKesoku1.BackColor = System.Drawing.Color.White
        Me.txtKesoku1.Location = New System.Drawing.Point(375, 11)
        Me.txtKesoku1.Name = "txtKesoku1"
        Me.txtKesoku1.Size = New System.Drawing.Size(175, 19)
        Me.txtKesoku1.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(304, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "欠測文字列"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTypeName1
        '
        Me.txtTypeName1.Location = New System.Drawing.Point(55, 11)
        Me.txtTypeName1.Name = "txtTypeName1"
        Me.txtTypeName1.Size = New System.Drawing.Size(224, 19)
        Me.txtTypeName1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "タイプ名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(1, 48)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(591, 558)
        Me.FlowLayoutPanel1.TabIndex = 24
        '
        'frmListCsv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.ClientSize = New System.Drawing.Size(594, 607)
        Me.ControlBox = False
        Me.Controls.Add(Me.grpBase1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.btnClose)
        Me.MaximizeBox = False
        Me.Name = "frmListCsv"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "定義済みCSVファイルタイプ"
        Me.grpBase1.ResumeLayout(False)
        Me.grpBase1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents grpBase1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDataRow1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDateColumn1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPointIDRow As System.Windows.Forms.TextBox
    Friend WithEvents txtDateFormula1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFileNameFormula1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtKesoku1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTypeName1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDataColumn1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
End Class
