<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryEq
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
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEqName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbFileType = New System.Windows.Forms.ComboBox()
        Me.btnDetail = New System.Windows.Forms.Button()
        Me.ckTransfer = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.opCycle6 = New System.Windows.Forms.RadioButton()
        Me.opCycle5 = New System.Windows.Forms.RadioButton()
        Me.opCycle4 = New System.Windows.Forms.RadioButton()
        Me.opCycle3 = New System.Windows.Forms.RadioButton()
        Me.opCycle2 = New System.Windows.Forms.RadioButton()
        Me.opCycle1 = New System.Windows.Forms.RadioButton()
        Me.grpFTPInfo = New System.Windows.Forms.GroupBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTransferFolder = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSaveFolder = New System.Windows.Forms.TextBox()
        Me.btnRefer = New System.Windows.Forms.Button()
        Me.txtTransferFile = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.txtFileType = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbScreenTitle = New System.Windows.Forms.Label()
        Me.txtTargetNme = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grFileType = New System.Windows.Forms.GroupBox()
        Me.rbCalcData = New System.Windows.Forms.RadioButton()
        Me.rbLogData = New System.Windows.Forms.RadioButton()
        Me.pnSave = New System.Windows.Forms.Panel()
        Me.pnFileType = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.opCycleNEO_3 = New System.Windows.Forms.RadioButton()
        Me.opCycleNEO_2 = New System.Windows.Forms.RadioButton()
        Me.opCycleNEO_1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.grpFTPInfo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.grFileType.SuspendLayout()
        Me.pnSave.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(403, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "対象ファイル"
        Me.Label1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "収集ファイル名"
        '
        'txtEqName
        '
        Me.txtEqName.Location = New System.Drawing.Point(85, 73)
        Me.txtEqName.Name = "txtEqName"
        Me.txtEqName.Size = New System.Drawing.Size(235, 19)
        Me.txtEqName.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(146, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ファイルタイプ"
        Me.Label3.Visible = True
        '
        'cmbFileType
        '
        Me.cmbFileType.FormattingEnabled = True
        Me.cmbFileType.Location = New System.Drawing.Point(226, 44)
        Me.cmbFileType.Name = "cmbFileType"
        Me.cmbFileType.Size = New System.Drawing.Size(103, 20)
        Me.cmbFileType.TabIndex = 2
        Me.cmbFileType.Visible = True
        '
        'btnDetail
        '
        Me.btnDetail.Location = New System.Drawing.Point(332, 42)
        Me.btnDetail.Name = "btnDetail"
        Me.btnDetail.Size = New System.Drawing.Size(96, 24)
        Me.btnDetail.TabIndex = 3
        Me.btnDetail.Text = "定義済タイプ詳細"
        Me.btnDetail.UseVisualStyleBackColor = True
        Me.btnDetail.Visible = True
        '
        'ckTransfer
        '
        Me.ckTransfer.AutoSize = True
        Me.ckTransfer.Location = New System.Drawing.Point(329, 73)
        Me.ckTransfer.Name = "ckTransfer"
        Me.ckTransfer.Size = New System.Drawing.Size(106, 16)
        Me.ckTransfer.TabIndex = 1
        Me.ckTransfer.Text = "ファイル転送対象"
        Me.ckTransfer.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.opCycle6)
        Me.GroupBox1.Controls.Add(Me.opCycle5)
        Me.GroupBox1.Controls.Add(Me.opCycle4)
        Me.GroupBox1.Controls.Add(Me.opCycle3)
        Me.GroupBox1.Controls.Add(Me.opCycle2)
        Me.GroupBox1.Controls.Add(Me.opCycle1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 105)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(353, 43)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "収集周期"
        '
        'opCycle6
        '
        Me.opCycle6.Checked = True
        Me.opCycle6.Location = New System.Drawing.Point(292, 18)
        Me.opCycle6.Name = "opCycle6"
        Me.opCycle6.Size = New System.Drawing.Size(55, 16)
        Me.opCycle6.TabIndex = 5
        Me.opCycle6.TabStop = True
        Me.opCycle6.Text = "６０分"
        Me.opCycle6.UseVisualStyleBackColor = True
        '
        'opCycle5
        '
        Me.opCycle5.AutoSize = True
        Me.opCycle5.Location = New System.Drawing.Point(230, 18)
        Me.opCycle5.Name = "opCycle5"
        Me.opCycle5.Size = New System.Drawing.Size(51, 16)
        Me.opCycle5.TabIndex = 4
        Me.opCycle5.Text = "３０分"
        Me.opCycle5.UseVisualStyleBackColor = True
        '
        'opCycle4
        '
        Me.opCycle4.AutoSize = True
        Me.opCycle4.Location = New System.Drawing.Point(173, 18)
        Me.opCycle4.Name = "opCycle4"
        Me.opCycle4.Size = New System.Drawing.Size(51, 16)
        Me.opCycle4.TabIndex = 3
        Me.opCycle4.Text = "１５分"
        Me.opCycle4.UseVisualStyleBackColor = True
        '
        'opCycle3
        '
        Me.opCycle3.AutoSize = True
        Me.opCycle3.Location = New System.Drawing.Point(116, 18)
        Me.opCycle3.Name = "opCycle3"
        Me.opCycle3.Size = New System.Drawing.Size(51, 16)
        Me.opCycle3.TabIndex = 2
        Me.opCycle3.Text = "１０分"
        Me.opCycle3.UseVisualStyleBackColor = True
        '
        'opCycle2
        '
        Me.opCycle2.AutoSize = True
        Me.opCycle2.Location = New System.Drawing.Point(63, 18)
        Me.opCycle2.Name = "opCycle2"
        Me.opCycle2.Size = New System.Drawing.Size(43, 16)
        Me.opCycle2.TabIndex = 1
        Me.opCycle2.Text = "５分"
        Me.opCycle2.UseVisualStyleBackColor = True
        '
        'opCycle1
        '
        Me.opCycle1.AutoSize = True
        Me.opCycle1.Location = New System.Drawing.Point(6, 18)
        Me.opCycle1.Name = "opCycle1"
        Me.opCycle1.Size = New System.Drawing.Size(43, 16)
        Me.opCycle1.TabIndex = 0
        Me.opCycle1.Text = "１分"
        Me.opCycle1.UseVisualStyleBackColor = True
        '
        'grpFTPInfo
        '
        Me.grpFTPInfo.Controls.Add(Me.txtPassword)
        Me.grpFTPInfo.Controls.Add(Me.Label8)
        Me.grpFTPInfo.Controls.Add(Me.txtTransferFolder)
        Me.grpFTPInfo.Controls.Add(Me.Label6)
        Me.grpFTPInfo.Controls.Add(Me.txtUserName)
        Me.grpFTPInfo.Controls.Add(Me.Label5)
        Me.grpFTPInfo.Controls.Add(Me.txtIPAddress)
        Me.grpFTPInfo.Controls.Add(Me.Label4)
        Me.grpFTPInfo.Location = New System.Drawing.Point(12, 154)
        Me.grpFTPInfo.Name = "grpFTPInfo"
        Me.grpFTPInfo.Size = New System.Drawing.Size(381, 141)
        Me.grpFTPInfo.TabIndex = 5
        Me.grpFTPInfo.TabStop = False
        Me.grpFTPInfo.Text = "FTP設定"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(103, 76)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(150, 19)
        Me.txtPassword.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(45, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 12)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "パスワード"
        '
        'txtTransferFolder
        '
        Me.txtTransferFolder.Location = New System.Drawing.Point(103, 102)
        Me.txtTransferFolder.Name = "txtTransferFolder"
        Me.txtTransferFolder.Size = New System.Drawing.Size(259, 19)
        Me.txtTransferFolder.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 105)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 12)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "転送元フォルダ"
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(103, 51)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(125, 19)
        Me.txtUserName.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 12)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "ユーザー名"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(103, 26)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(125, 19)
        Me.txtIPAddress.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(46, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "IPアドレス"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(2, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 12)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "保存先フォルダ"
        '
        'txtSaveFolder
        '
        Me.txtSaveFolder.BackColor = System.Drawing.SystemColors.Window
        Me.txtSaveFolder.Location = New System.Drawing.Point(84, 27)
        Me.txtSaveFolder.Name = "txtSaveFolder"
        Me.txtSaveFolder.Size = New System.Drawing.Size(302, 19)
        Me.txtSaveFolder.TabIndex = 7
        '
        'btnRefer
        '
        Me.btnRefer.Enabled = False
        Me.btnRefer.Location = New System.Drawing.Point(384, 136)
        Me.btnRefer.Name = "btnRefer"
        Me.btnRefer.Size = New System.Drawing.Size(75, 24)
        Me.btnRefer.TabIndex = 13
        Me.btnRefer.Text = "参照"
        Me.btnRefer.UseVisualStyleBackColor = True
        Me.btnRefer.Visible = False
        '
        'txtTransferFile
        '
        Me.txtTransferFile.Location = New System.Drawing.Point(84, 2)
        Me.txtTransferFile.Name = "txtTransferFile"
        Me.txtTransferFile.Size = New System.Drawing.Size(259, 19)
        Me.txtTransferFile.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "転送元ファイル"
        '
        'btnSave
        '
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources._01_button_save48px
        Me.btnSave.Location = New System.Drawing.Point(316, 355)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 60)
        Me.btnSave.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnSave, "保存")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources._02_button_syuryo48px
        Me.btnClose.Location = New System.Drawing.Point(372, 355)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 60)
        Me.btnClose.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnClose, "閉じる")
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'txtFileType
        '
        Me.txtFileType.Location = New System.Drawing.Point(357, 327)
        Me.txtFileType.Name = "txtFileType"
        Me.txtFileType.Size = New System.Drawing.Size(115, 19)
        Me.txtFileType.TabIndex = 8
        Me.txtFileType.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox1.Image = My.Resources.Resources.EMRDOWN
        Me.PictureBox1.Location = New System.Drawing.Point(0, 355)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(432, 56)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BackgroundImage = My.Resources.Resources.EMRTOP
        Me.Panel1.Controls.Add(Me.lbScreenTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(432, 35)
        Me.Panel1.TabIndex = 8
        '
        'lbScreenTitle
        '
        Me.lbScreenTitle.AutoSize = True
        Me.lbScreenTitle.BackColor = System.Drawing.Color.Transparent
        Me.lbScreenTitle.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbScreenTitle.ForeColor = System.Drawing.Color.Black
        Me.lbScreenTitle.Location = New System.Drawing.Point(10, 6)
        Me.lbScreenTitle.Name = "lbScreenTitle"
        Me.lbScreenTitle.Size = New System.Drawing.Size(79, 22)
        Me.lbScreenTitle.TabIndex = 25
        Me.lbScreenTitle.Text = "画面名"
        '
        'txtTargetNme
        '
        Me.txtTargetNme.Location = New System.Drawing.Point(85, 44)
        Me.txtTargetNme.Name = "txtTargetNme"
        Me.txtTargetNme.ReadOnly = True
        Me.txtTargetNme.Size = New System.Drawing.Size(57, 19)
        Me.txtTargetNme.TabIndex = 0
        Me.txtTargetNme.TabStop = False
        Me.txtTargetNme.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "No"
        '
        'grFileType
        '
        Me.grFileType.Controls.Add(Me.rbCalcData)
        Me.grFileType.Controls.Add(Me.rbLogData)
        Me.grFileType.Location = New System.Drawing.Point(12, 301)
        Me.grFileType.Name = "grFileType"
        Me.grFileType.Size = New System.Drawing.Size(241, 43)
        Me.grFileType.TabIndex = 16
        Me.grFileType.TabStop = False
        Me.grFileType.Text = "ファイルの種類"
        '
        'rbCalcData
        '
        Me.rbCalcData.AutoSize = True
        Me.rbCalcData.Location = New System.Drawing.Point(97, 18)
        Me.rbCalcData.Name = "rbCalcData"
        Me.rbCalcData.Size = New System.Drawing.Size(81, 16)
        Me.rbCalcData.TabIndex = 1
        Me.rbCalcData.TabStop = True
        Me.rbCalcData.Text = "演算ファイル"
        Me.rbCalcData.UseVisualStyleBackColor = True
        '
        'rbLogData
        '
        Me.rbLogData.AutoSize = True
        Me.rbLogData.Location = New System.Drawing.Point(6, 18)
        Me.rbLogData.Name = "rbLogData"
        Me.rbLogData.Size = New System.Drawing.Size(81, 16)
        Me.rbLogData.TabIndex = 0
        Me.rbLogData.TabStop = True
        Me.rbLogData.Text = "実測ファイル"
        Me.rbLogData.UseVisualStyleBackColor = True
        '
        'pnSave
        '
        Me.pnSave.Controls.Add(Me.Label7)
        Me.pnSave.Controls.Add(Me.Label9)
        Me.pnSave.Controls.Add(Me.txtSaveFolder)
        Me.pnSave.Controls.Add(Me.txtTransferFile)
        Me.pnSave.Location = New System.Drawing.Point(12, 304)
        Me.pnSave.Name = "pnSave"
        Me.pnSave.Size = New System.Drawing.Size(401, 48)
        Me.pnSave.TabIndex = 17
        '
        'pnFileType
        '
        Me.pnFileType.Location = New System.Drawing.Point(12, 301)
        Me.pnFileType.Name = "pnFileType"
        Me.pnFileType.Size = New System.Drawing.Size(339, 46)
        Me.pnFileType.TabIndex = 18
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.opCycleNEO_3)
        Me.GroupBox2.Controls.Add(Me.opCycleNEO_2)
        Me.GroupBox2.Controls.Add(Me.opCycleNEO_1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 99)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(190, 43)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "収集周期"
        '
        'opCycleNEO_3
        '
        Me.opCycleNEO_3.Checked = True
        Me.opCycleNEO_3.Location = New System.Drawing.Point(131, 18)
        Me.opCycleNEO_3.Name = "opCycleNEO_3"
        Me.opCycleNEO_3.Size = New System.Drawing.Size(55, 16)
        Me.opCycleNEO_3.TabIndex = 5
        Me.opCycleNEO_3.TabStop = True
        Me.opCycleNEO_3.Text = "６０分"
        Me.opCycleNEO_3.UseVisualStyleBackColor = True
        '
        'opCycleNEO_2
        '
        Me.opCycleNEO_2.AutoSize = True
        Me.opCycleNEO_2.Location = New System.Drawing.Point(69, 18)
        Me.opCycleNEO_2.Name = "opCycleNEO_2"
        Me.opCycleNEO_2.Size = New System.Drawing.Size(51, 16)
        Me.opCycleNEO_2.TabIndex = 4
        Me.opCycleNEO_2.Text = "３０分"
        Me.opCycleNEO_2.UseVisualStyleBackColor = True
        '
        'opCycleNEO_1
        '
        Me.opCycleNEO_1.AutoSize = True
        Me.opCycleNEO_1.Location = New System.Drawing.Point(12, 18)
        Me.opCycleNEO_1.Name = "opCycleNEO_1"
        Me.opCycleNEO_1.Size = New System.Drawing.Size(51, 16)
        Me.opCycleNEO_1.TabIndex = 3
        Me.opCycleNEO_1.Text = "１５分"
        Me.opCycleNEO_1.UseVisualStyleBackColor = True
        '
        'frmEntryEq
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(432, 411)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnSave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.grFileType)
        Me.Controls.Add(Me.pnFileType)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtTargetNme)
        Me.Controls.Add(Me.txtFileType)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpFTPInfo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ckTransfer)
        Me.Controls.Add(Me.cmbFileType)
        Me.Controls.Add(Me.txtEqName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnRefer)
        Me.Controls.Add(Me.btnDetail)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmEntryEq"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EMREPORT"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpFTPInfo.ResumeLayout(False)
        Me.grpFTPInfo.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grFileType.ResumeLayout(False)
        Me.grFileType.PerformLayout()
        Me.pnSave.ResumeLayout(False)
        Me.pnSave.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtTargetNme As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEqName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbFileType As System.Windows.Forms.ComboBox
    Friend WithEvents btnDetail As System.Windows.Forms.Button
    Friend WithEvents ckTransfer As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents opCycle1 As System.Windows.Forms.RadioButton
    Friend WithEvents opCycle6 As System.Windows.Forms.RadioButton
    Friend WithEvents opCycle5 As System.Windows.Forms.RadioButton
    Friend WithEvents opCycle4 As System.Windows.Forms.RadioButton
    Friend WithEvents opCycle3 As System.Windows.Forms.RadioButton
    Friend WithEvents opCycle2 As System.Windows.Forms.RadioButton
    Friend WithEvents grpFTPInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTransferFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSaveFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnRefer As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtTransferFile As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtFileType As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbScreenTitle As System.Windows.Forms.Label
    Friend WithEvents grFileType As System.Windows.Forms.GroupBox
    Friend WithEvents rbCalcData As System.Windows.Forms.RadioButton
    Friend WithEvents rbLogData As System.Windows.Forms.RadioButton
    Friend WithEvents pnSave As System.Windows.Forms.Panel
    Friend WithEvents pnFileType As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents opCycleNEO_3 As System.Windows.Forms.RadioButton
    Friend WithEvents opCycleNEO_2 As System.Windows.Forms.RadioButton
    Friend WithEvents opCycleNEO_1 As System.Windows.Forms.RadioButton
End Class
