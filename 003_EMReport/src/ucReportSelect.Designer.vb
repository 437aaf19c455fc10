<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucReportSelect
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.gbReportSelect = New System.Windows.Forms.GroupBox
        Me.grPage = New System.Windows.Forms.DataGridView
        Me.txCsv = New System.Windows.Forms.TextBox
        Me.lbCsv = New System.Windows.Forms.Label
        Me.cmbRepType = New System.Windows.Forms.ComboBox
        Me.lbRepType = New System.Windows.Forms.Label
        Me.lbPage = New System.Windows.Forms.Label
        Me.dsReportSelect = New System.Data.DataSet
        Me.ReportPage = New System.Data.DataTable
        Me.clmOutput = New System.Data.DataColumn
        Me.clmFLD1 = New System.Data.DataColumn
        Me.clmFLD2 = New System.Data.DataColumn
        Me.clmFLD3 = New System.Data.DataColumn
        Me.clmFLD4 = New System.Data.DataColumn
        Me.clmFLD5 = New System.Data.DataColumn
        Me.clmFLD6 = New System.Data.DataColumn
        Me.clmFLD7 = New System.Data.DataColumn
        Me.clmFLD8 = New System.Data.DataColumn
        Me.clmFLD9 = New System.Data.DataColumn
        Me.clmFLD10 = New System.Data.DataColumn
        Me.clmFLD11 = New System.Data.DataColumn
        Me.clmFLD12 = New System.Data.DataColumn
        Me.clmFLD13 = New System.Data.DataColumn
        Me.clmFLD14 = New System.Data.DataColumn
        Me.clmFLD15 = New System.Data.DataColumn
        Me.clmFLD16 = New System.Data.DataColumn
        Me.clmFLD17 = New System.Data.DataColumn
        Me.clmFLD18 = New System.Data.DataColumn
        Me.gbReportSelect.SuspendLayout()
        CType(Me.grPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsReportSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbReportSelect
        '
        Me.gbReportSelect.Controls.Add(Me.grPage)
        Me.gbReportSelect.Controls.Add(Me.txCsv)
        Me.gbReportSelect.Controls.Add(Me.lbCsv)
        Me.gbReportSelect.Controls.Add(Me.cmbRepType)
        Me.gbReportSelect.Controls.Add(Me.lbRepType)
        Me.gbReportSelect.Controls.Add(Me.lbPage)
        Me.gbReportSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbReportSelect.ForeColor = System.Drawing.Color.Black
        Me.gbReportSelect.Location = New System.Drawing.Point(0, 0)
        Me.gbReportSelect.Name = "gbReportSelect"
        Me.gbReportSelect.Size = New System.Drawing.Size(453, 422)
        Me.gbReportSelect.TabIndex = 0
        Me.gbReportSelect.TabStop = False
        Me.gbReportSelect.Text = "対象レポートの指定"
        '
        'grPage
        '
        Me.grPage.AllowUserToAddRows = False
        Me.grPage.AllowUserToDeleteRows = False
        Me.grPage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grPage.BackgroundColor = System.Drawing.SystemColors.ScrollBar
        Me.grPage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.grPage.Location = New System.Drawing.Point(70, 44)
        Me.grPage.Name = "grPage"
        Me.grPage.RowHeadersVisible = False
        Me.grPage.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.grPage.RowTemplate.Height = 21
        Me.grPage.Size = New System.Drawing.Size(366, 360)
        Me.grPage.TabIndex = 16
        '
        'txCsv
        '
        Me.txCsv.Enabled = False
        Me.txCsv.Location = New System.Drawing.Point(253, 19)
        Me.txCsv.Name = "txCsv"
        Me.txCsv.Size = New System.Drawing.Size(143, 19)
        Me.txCsv.TabIndex = 15
        Me.txCsv.Visible = False
        '
        'lbCsv
        '
        Me.lbCsv.AutoSize = True
        Me.lbCsv.Enabled = False
        Me.lbCsv.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lbCsv.Location = New System.Drawing.Point(150, 22)
        Me.lbCsv.Name = "lbCsv"
        Me.lbCsv.Size = New System.Drawing.Size(98, 12)
        Me.lbCsv.TabIndex = 14
        Me.lbCsv.Text = "標準CSVファイル名"
        Me.lbCsv.Visible = False
        '
        'cmbRepType
        '
        Me.cmbRepType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRepType.FormattingEnabled = True
        Me.cmbRepType.Items.AddRange(New Object() {"日報", "月報", "年報"})
        Me.cmbRepType.Location = New System.Drawing.Point(69, 18)
        Me.cmbRepType.Name = "cmbRepType"
        Me.cmbRepType.Size = New System.Drawing.Size(68, 20)
        Me.cmbRepType.TabIndex = 13
        '
        'lbRepType
        '
        Me.lbRepType.AutoSize = True
        Me.lbRepType.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbRepType.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lbRepType.Location = New System.Drawing.Point(31, 22)
        Me.lbRepType.Name = "lbRepType"
        Me.lbRepType.Size = New System.Drawing.Size(29, 12)
        Me.lbRepType.TabIndex = 12
        Me.lbRepType.Text = "種別"
        '
        'lbPage
        '
        Me.lbPage.AutoSize = True
        Me.lbPage.ForeColor = System.Drawing.SystemColors.MenuText
        Me.lbPage.Location = New System.Drawing.Point(2, 43)
        Me.lbPage.Margin = New System.Windows.Forms.Padding(0)
        Me.lbPage.Name = "lbPage"
        Me.lbPage.Size = New System.Drawing.Size(59, 12)
        Me.lbPage.TabIndex = 17
        Me.lbPage.Text = "対象ページ"
        '
        'dsReportSelect
        '
        Me.dsReportSelect.DataSetName = "ReportSelect"
        Me.dsReportSelect.Tables.AddRange(New System.Data.DataTable() {Me.ReportPage})
        '
        'ReportPage
        '
        Me.ReportPage.Columns.AddRange(New System.Data.DataColumn() {Me.clmOutput, Me.clmFLD1, Me.clmFLD2, Me.clmFLD3, Me.clmFLD4, Me.clmFLD5, Me.clmFLD6, Me.clmFLD7, Me.clmFLD8, Me.clmFLD9, Me.clmFLD10, Me.clmFLD11, Me.clmFLD12, Me.clmFLD13, Me.clmFLD14, Me.clmFLD15, Me.clmFLD16, Me.clmFLD17, Me.clmFLD18})
        Me.ReportPage.Constraints.AddRange(New System.Data.Constraint() {New System.Data.UniqueConstraint("Constraint1", New String() {"ページ番号"}, True)})
        Me.ReportPage.PrimaryKey = New System.Data.DataColumn() {Me.clmFLD1}
        Me.ReportPage.TableName = "ReportPage"
        '
        'clmOutput
        '
        Me.clmOutput.Caption = "出力"
        Me.clmOutput.ColumnName = "出力"
        Me.clmOutput.DataType = GetType(Boolean)
        Me.clmOutput.DefaultValue = False
        '
        'clmFLD1
        '
        Me.clmFLD1.AllowDBNull = False
        Me.clmFLD1.Caption = "ページ番号"
        Me.clmFLD1.ColumnName = "ページ番号"
        Me.clmFLD1.DataType = GetType(Integer)
        Me.clmFLD1.ReadOnly = True
        '
        'clmFLD2
        '
        Me.clmFLD2.Caption = "有効指定"
        Me.clmFLD2.ColumnName = "有効指定"
        Me.clmFLD2.DataType = GetType(Boolean)
        Me.clmFLD2.ReadOnly = True
        '
        'clmFLD3
        '
        Me.clmFLD3.ColumnName = "自動作成"
        Me.clmFLD3.DataType = GetType(Boolean)
        '
        'clmFLD4
        '
        Me.clmFLD4.ColumnName = "自動印刷"
        Me.clmFLD4.DataType = GetType(Boolean)
        '
        'clmFLD5
        '
        Me.clmFLD5.ColumnName = "ポイントID表示"
        Me.clmFLD5.DataType = GetType(Boolean)
        '
        'clmFLD6
        '
        Me.clmFLD6.ColumnName = "ページタイトル"
        '
        'clmFLD7
        '
        Me.clmFLD7.ColumnName = "レポートタイプ"
        Me.clmFLD7.DataType = GetType(Short)
        '
        'clmFLD8
        '
        Me.clmFLD8.ColumnName = "CSVデータ周期"
        Me.clmFLD8.DataType = GetType(Integer)
        '
        'clmFLD9
        '
        Me.clmFLD9.ColumnName = "統計情報"
        Me.clmFLD9.DataType = GetType(Integer)
        '
        'clmFLD10
        '
        Me.clmFLD10.ColumnName = "テンプレートファイルパス"
        '
        'clmFLD11
        '
        Me.clmFLD11.ColumnName = "タイトル埋め込み行"
        Me.clmFLD11.DataType = GetType(Integer)
        '
        'clmFLD12
        '
        Me.clmFLD12.ColumnName = "対象日時埋め込み行"
        Me.clmFLD12.DataType = GetType(Integer)
        '
        'clmFLD13
        '
        Me.clmFLD13.ColumnName = "データ埋め込み行"
        Me.clmFLD13.DataType = GetType(Integer)
        '
        'clmFLD14
        '
        Me.clmFLD14.ColumnName = "ポイント数"
        Me.clmFLD14.DataType = GetType(Integer)
        '
        'clmFLD15
        '
        Me.clmFLD15.ColumnName = "ポイントNo"
        Me.clmFLD15.DataType = GetType(Integer)
        '
        'clmFLD16
        '
        Me.clmFLD16.ColumnName = "表示単位"
        '
        'clmFLD17
        '
        Me.clmFLD17.ColumnName = "有効小数桁"
        Me.clmFLD17.DataType = GetType(Integer)
        '
        'clmFLD18
        '
        Me.clmFLD18.ColumnName = "桁移動"
        Me.clmFLD18.DataType = GetType(Integer)
        '
        'ucReportSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbReportSelect)
        Me.Name = "ucReportSelect"
        Me.Size = New System.Drawing.Size(453, 422)
        Me.gbReportSelect.ResumeLayout(False)
        Me.gbReportSelect.PerformLayout()
        CType(Me.grPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsReportSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbReportSelect As System.Windows.Forms.GroupBox
    Friend WithEvents dsReportSelect As System.Data.DataSet
    Friend WithEvents lbPage As System.Windows.Forms.Label
    Friend WithEvents grPage As System.Windows.Forms.DataGridView
    Friend WithEvents txCsv As System.Windows.Forms.TextBox
    Friend WithEvents lbCsv As System.Windows.Forms.Label
    Friend WithEvents cmbRepType As System.Windows.Forms.ComboBox
    Friend WithEvents lbRepType As System.Windows.Forms.Label
    Friend WithEvents ReportPage As System.Data.DataTable
    Friend WithEvents clmOutput As System.Data.DataColumn
    Friend WithEvents clmFLD1 As System.Data.DataColumn
    Friend WithEvents clmFLD2 As System.Data.DataColumn
    Friend WithEvents clmFLD3 As System.Data.DataColumn
    Friend WithEvents clmFLD4 As System.Data.DataColumn
    Friend WithEvents clmFLD5 As System.Data.DataColumn
    Friend WithEvents clmFLD6 As System.Data.DataColumn
    Friend WithEvents clmFLD7 As System.Data.DataColumn
    Friend WithEvents clmFLD8 As System.Data.DataColumn
    Friend WithEvents clmFLD9 As System.Data.DataColumn
    Friend WithEvents clmFLD10 As System.Data.DataColumn
    Friend WithEvents clmFLD11 As System.Data.DataColumn
    Friend WithEvents clmFLD12 As System.Data.DataColumn
    Friend WithEvents clmFLD13 As System.Data.DataColumn
    Friend WithEvents clmFLD14 As System.Data.DataColumn
    Friend WithEvents clmFLD15 As System.Data.DataColumn
    Friend WithEvents clmFLD16 As System.Data.DataColumn
    Friend WithEvents clmFLD17 As System.Data.DataColumn
    Friend WithEvents clmFLD18 As System.Data.DataColumn

End Class
