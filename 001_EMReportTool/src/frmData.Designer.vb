<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmData
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblEnableFTP As System.Windows.Forms.Label
    Friend WithEvents txtFTPEnabled As System.Windows.Forms.TextBox
    Friend WithEvents txtCalcEnabled As System.Windows.Forms.TextBox
    Friend WithEvents lblCalc As System.Windows.Forms.Label
    Friend WithEvents txtMaxTagPg As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFTPMax As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblEnableFTP = New System.Windows.Forms.Label()
        Me.txtFTPEnabled = New System.Windows.Forms.TextBox()
        Me.txtCalcEnabled = New System.Windows.Forms.TextBox()
        Me.lblCalc = New System.Windows.Forms.Label()
        Me.txtMaxTagPg = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFTPMax = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblEnableFTP
        '
        Me.lblEnableFTP.AutoSize = True
        Me.lblEnableFTP.Location = New System.Drawing.Point(12, 18)
        Me.lblEnableFTP.Name = "lblEnableFTP"
        Me.lblEnableFTP.Size = New System.Drawing.Size(46, 12)
        Me.lblEnableFTP.TabIndex = 0
        Me.lblEnableFTP.Text = "FEnable"
        '
        'txtFTPEnabled
        '
        Me.txtFTPEnabled.Location = New System.Drawing.Point(99, 15)
        Me.txtFTPEnabled.Name = "txtFTPEnabled"
        Me.txtFTPEnabled.Size = New System.Drawing.Size(89, 19)
        Me.txtFTPEnabled.TabIndex = 1
        '
        'txtCalcEnabled
        '
        Me.txtCalcEnabled.Location = New System.Drawing.Point(99, 41)
        Me.txtCalcEnabled.Name = "txtCalcEnabled"
        Me.txtCalcEnabled.Size = New System.Drawing.Size(89, 19)
        Me.txtCalcEnabled.TabIndex = 3
        '
        'lblCalc
        '
        Me.lblCalc.AutoSize = True
        Me.lblCalc.Location = New System.Drawing.Point(12, 44)
        Me.lblCalc.Name = "lblCalc"
        Me.lblCalc.Size = New System.Drawing.Size(47, 12)
        Me.lblCalc.TabIndex = 2
        Me.lblCalc.Text = "CEnable"
        '
        'txtMaxTagPg
        '
        Me.txtMaxTagPg.Location = New System.Drawing.Point(99, 66)
        Me.txtMaxTagPg.Name = "txtMaxTagPg"
        Me.txtMaxTagPg.Size = New System.Drawing.Size(89, 19)
        Me.txtMaxTagPg.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "PgMax"
        '
        'txtFTPMax
        '
        Me.txtFTPMax.Location = New System.Drawing.Point(99, 91)
        Me.txtFTPMax.Name = "txtFTPMax"
        Me.txtFTPMax.Size = New System.Drawing.Size(89, 19)
        Me.txtFTPMax.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "FMax"
        '
        'frmData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(207, 126)
        Me.Controls.Add(Me.txtFTPMax)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtMaxTagPg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCalcEnabled)
        Me.Controls.Add(Me.lblCalc)
        Me.Controls.Add(Me.txtFTPEnabled)
        Me.Controls.Add(Me.lblEnableFTP)
        Me.Name = "frmData"
        Me.Text = "Data"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
