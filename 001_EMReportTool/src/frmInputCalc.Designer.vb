<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputCalc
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txCalString = New System.Windows.Forms.TextBox()
        Me.gbTenKey = New System.Windows.Forms.GroupBox()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnSpace = New System.Windows.Forms.Button()
        Me.btnPoint = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.btnDiv = New System.Windows.Forms.Button()
        Me.btnMul = New System.Windows.Forms.Button()
        Me.btnMinus = New System.Windows.Forms.Button()
        Me.btnPlus = New System.Windows.Forms.Button()
        Me.btnCheck = New System.Windows.Forms.Button()
        Me.gbTagRef = New System.Windows.Forms.GroupBox()
        Me.btnTagDiv = New System.Windows.Forms.Button()
        Me.btnTagMul = New System.Windows.Forms.Button()
        Me.btnTagMinus = New System.Windows.Forms.Button()
        Me.btnTagPlus = New System.Windows.Forms.Button()
        Me.btnTag = New System.Windows.Forms.Button()
        Me.gridTag = New System.Windows.Forms.DataGridView()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbTagNoTitle = New System.Windows.Forms.Label()
        Me.lbTagNo = New System.Windows.Forms.Label()
        Me.lbTagID = New System.Windows.Forms.Label()
        Me.lbTagIDTitle = New System.Windows.Forms.Label()
        Me.lbTagName = New System.Windows.Forms.Label()
        Me.lbTagNameTitle = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbScreenTitle = New System.Windows.Forms.Label()
        Me.btnEqu = New System.Windows.Forms.Button()
        Me.btnNeq = New System.Windows.Forms.Button()
        Me.btnBel = New System.Windows.Forms.Button()
        Me.btnAbo = New System.Windows.Forms.Button()
        Me.btnLeqq = New System.Windows.Forms.Button()
        Me.btnGeqq = New System.Windows.Forms.Button()
        Me.gbComparison = New System.Windows.Forms.GroupBox()
        Me.gbTenKey.SuspendLayout()
        Me.gbTagRef.SuspendLayout()
        CType(Me.gridTag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbComparison.SuspendLayout()
        Me.SuspendLayout()
        '
        'txCalString
        '
        Me.txCalString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txCalString.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txCalString.HideSelection = False
        Me.txCalString.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txCalString.Location = New System.Drawing.Point(14, 122)
        Me.txCalString.Name = "txCalString"
        Me.txCalString.Size = New System.Drawing.Size(597, 26)
        Me.txCalString.TabIndex = 0
        Me.txCalString.Text = "([TAG:0001] + [TAG:0002]) * 1000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'gbTenKey
        '
        Me.gbTenKey.Controls.Add(Me.btnDel)
        Me.gbTenKey.Controls.Add(Me.btnSpace)
        Me.gbTenKey.Controls.Add(Me.btnPoint)
        Me.gbTenKey.Controls.Add(Me.btn0)
        Me.gbTenKey.Controls.Add(Me.btn7)
        Me.gbTenKey.Controls.Add(Me.btn8)
        Me.gbTenKey.Controls.Add(Me.btn9)
        Me.gbTenKey.Controls.Add(Me.btn4)
        Me.gbTenKey.Controls.Add(Me.btn5)
        Me.gbTenKey.Controls.Add(Me.btn6)
        Me.gbTenKey.Controls.Add(Me.btn1)
        Me.gbTenKey.Controls.Add(Me.btn2)
        Me.gbTenKey.Controls.Add(Me.btn3)
        Me.gbTenKey.Controls.Add(Me.btnEnd)
        Me.gbTenKey.Controls.Add(Me.btnStart)
        Me.gbTenKey.Controls.Add(Me.btnDiv)
        Me.gbTenKey.Controls.Add(Me.btnMul)
        Me.gbTenKey.Controls.Add(Me.btnMinus)
        Me.gbTenKey.Controls.Add(Me.btnPlus)
        Me.gbTenKey.Location = New System.Drawing.Point(361, 154)
        Me.gbTenKey.Name = "gbTenKey"
        Me.gbTenKey.Size = New System.Drawing.Size(250, 174)
        Me.gbTenKey.TabIndex = 2
        Me.gbTenKey.TabStop = False
        Me.gbTenKey.Text = "四則演算"
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(197, 18)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(39, 30)
        Me.btnDel.TabIndex = 4
        Me.btnDel.Tag = " "
        Me.btnDel.Text = "DEL"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnSpace
        '
        Me.btnSpace.Location = New System.Drawing.Point(197, 126)
        Me.btnSpace.Name = "btnSpace"
        Me.btnSpace.Size = New System.Drawing.Size(39, 30)
        Me.btnSpace.TabIndex = 18
        Me.btnSpace.Tag = " "
        Me.btnSpace.Text = "SPC"
        Me.btnSpace.UseVisualStyleBackColor = True
        '
        'btnPoint
        '
        Me.btnPoint.Location = New System.Drawing.Point(107, 126)
        Me.btnPoint.Name = "btnPoint"
        Me.btnPoint.Size = New System.Drawing.Size(39, 30)
        Me.btnPoint.TabIndex = 16
        Me.btnPoint.Tag = "."
        Me.btnPoint.Text = "．"
        Me.btnPoint.UseVisualStyleBackColor = True
        '
        'btn0
        '
        Me.btn0.Location = New System.Drawing.Point(17, 126)
        Me.btn0.Name = "btn0"
        Me.btn0.Size = New System.Drawing.Size(84, 30)
        Me.btn0.TabIndex = 15
        Me.btn0.Tag = "0"
        Me.btn0.Text = "０"
        Me.btn0.UseVisualStyleBackColor = True
        '
        'btn7
        '
        Me.btn7.Location = New System.Drawing.Point(17, 18)
        Me.btn7.Name = "btn7"
        Me.btn7.Size = New System.Drawing.Size(39, 30)
        Me.btn7.TabIndex = 0
        Me.btn7.Tag = "7"
        Me.btn7.Text = "７"
        Me.btn7.UseVisualStyleBackColor = True
        '
        'btn8
        '
        Me.btn8.Location = New System.Drawing.Point(62, 18)
        Me.btn8.Name = "btn8"
        Me.btn8.Size = New System.Drawing.Size(39, 30)
        Me.btn8.TabIndex = 1
        Me.btn8.Tag = "8"
        Me.btn8.Text = "８"
        Me.btn8.UseVisualStyleBackColor = True
        '
        'btn9
        '
        Me.btn9.Location = New System.Drawing.Point(107, 18)
        Me.btn9.Name = "btn9"
        Me.btn9.Size = New System.Drawing.Size(39, 30)
        Me.btn9.TabIndex = 2
        Me.btn9.Tag = "9"
        Me.btn9.Text = "９"
        Me.btn9.UseVisualStyleBackColor = True
        '
        'btn4
        '
        Me.btn4.Location = New System.Drawing.Point(17, 54)
        Me.btn4.Name = "btn4"
        Me.btn4.Size = New System.Drawing.Size(39, 30)
        Me.btn4.TabIndex = 5
        Me.btn4.Tag = "4"
        Me.btn4.Text = "４"
        Me.btn4.UseVisualStyleBackColor = True
        '
        'btn5
        '
        Me.btn5.Location = New System.Drawing.Point(62, 54)
        Me.btn5.Name = "btn5"
        Me.btn5.Size = New System.Drawing.Size(39, 30)
        Me.btn5.TabIndex = 6
        Me.btn5.Tag = "5"
        Me.btn5.Text = "５"
        Me.btn5.UseVisualStyleBackColor = True
        '
        'btn6
        '
        Me.btn6.Location = New System.Drawing.Point(107, 54)
        Me.btn6.Name = "btn6"
        Me.btn6.Size = New System.Drawing.Size(39, 30)
        Me.btn6.TabIndex = 7
        Me.btn6.Tag = "6"
        Me.btn6.Text = "６"
        Me.btn6.UseVisualStyleBackColor = True
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(17, 90)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(39, 30)
        Me.btn1.TabIndex = 10
        Me.btn1.Tag = "1"
        Me.btn1.Text = "１"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Location = New System.Drawing.Point(62, 90)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(39, 30)
        Me.btn2.TabIndex = 11
        Me.btn2.Tag = "2"
        Me.btn2.Text = "２"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'btn3
        '
        Me.btn3.Location = New System.Drawing.Point(107, 90)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(39, 30)
        Me.btn3.TabIndex = 12
        Me.btn3.Tag = "3"
        Me.btn3.Text = "３"
        Me.btn3.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(197, 90)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(39, 30)
        Me.btnEnd.TabIndex = 14
        Me.btnEnd.Tag = ")"
        Me.btnEnd.Text = "）"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(197, 54)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(39, 30)
        Me.btnStart.TabIndex = 9
        Me.btnStart.Tag = "("
        Me.btnStart.Text = "（"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'btnDiv
        '
        Me.btnDiv.Location = New System.Drawing.Point(152, 18)
        Me.btnDiv.Name = "btnDiv"
        Me.btnDiv.Size = New System.Drawing.Size(39, 30)
        Me.btnDiv.TabIndex = 3
        Me.btnDiv.Tag = "/"
        Me.btnDiv.Text = "÷"
        Me.btnDiv.UseVisualStyleBackColor = True
        '
        'btnMul
        '
        Me.btnMul.Location = New System.Drawing.Point(152, 54)
        Me.btnMul.Name = "btnMul"
        Me.btnMul.Size = New System.Drawing.Size(39, 30)
        Me.btnMul.TabIndex = 8
        Me.btnMul.Tag = "*"
        Me.btnMul.Text = "×"
        Me.btnMul.UseVisualStyleBackColor = True
        '
        'btnMinus
        '
        Me.btnMinus.Location = New System.Drawing.Point(152, 90)
        Me.btnMinus.Name = "btnMinus"
        Me.btnMinus.Size = New System.Drawing.Size(39, 30)
        Me.btnMinus.TabIndex = 13
        Me.btnMinus.Tag = "-"
        Me.btnMinus.Text = "－"
        Me.btnMinus.UseVisualStyleBackColor = True
        '
        'btnPlus
        '
        Me.btnPlus.Location = New System.Drawing.Point(152, 126)
        Me.btnPlus.Name = "btnPlus"
        Me.btnPlus.Size = New System.Drawing.Size(39, 30)
        Me.btnPlus.TabIndex = 17
        Me.btnPlus.Tag = "+"
        Me.btnPlus.Text = "＋"
        Me.btnPlus.UseVisualStyleBackColor = True
        '
        'btnCheck
        '
        Me.btnCheck.Location = New System.Drawing.Point(482, 506)
        Me.btnCheck.Name = "btnCheck"
        Me.btnCheck.Size = New System.Drawing.Size(129, 30)
        Me.btnCheck.TabIndex = 3
        Me.btnCheck.Text = "演算式チェック"
        Me.btnCheck.UseVisualStyleBackColor = True
        '
        'gbTagRef
        '
        Me.gbTagRef.Controls.Add(Me.btnTagDiv)
        Me.gbTagRef.Controls.Add(Me.btnTagMul)
        Me.gbTagRef.Controls.Add(Me.btnTagMinus)
        Me.gbTagRef.Controls.Add(Me.btnTagPlus)
        Me.gbTagRef.Controls.Add(Me.btnTag)
        Me.gbTagRef.Controls.Add(Me.gridTag)
        Me.gbTagRef.Location = New System.Drawing.Point(14, 154)
        Me.gbTagRef.Name = "gbTagRef"
        Me.gbTagRef.Size = New System.Drawing.Size(342, 389)
        Me.gbTagRef.TabIndex = 1
        Me.gbTagRef.TabStop = False
        Me.gbTagRef.Text = "タグ参照"
        '
        'btnTagDiv
        '
        Me.btnTagDiv.Location = New System.Drawing.Point(237, 352)
        Me.btnTagDiv.Name = "btnTagDiv"
        Me.btnTagDiv.Size = New System.Drawing.Size(39, 30)
        Me.btnTagDiv.TabIndex = 5
        Me.btnTagDiv.Tag = "[TAG:%No%] / "
        Me.btnTagDiv.Text = "÷"
        Me.btnTagDiv.UseVisualStyleBackColor = True
        '
        'btnTagMul
        '
        Me.btnTagMul.Location = New System.Drawing.Point(192, 352)
        Me.btnTagMul.Name = "btnTagMul"
        Me.btnTagMul.Size = New System.Drawing.Size(39, 30)
        Me.btnTagMul.TabIndex = 4
        Me.btnTagMul.Tag = "[TAG:%No%] * "
        Me.btnTagMul.Text = "×"
        Me.btnTagMul.UseVisualStyleBackColor = True
        '
        'btnTagMinus
        '
        Me.btnTagMinus.Location = New System.Drawing.Point(147, 352)
        Me.btnTagMinus.Name = "btnTagMinus"
        Me.btnTagMinus.Size = New System.Drawing.Size(39, 30)
        Me.btnTagMinus.TabIndex = 3
        Me.btnTagMinus.Tag = "[TAG:%No%] - "
        Me.btnTagMinus.Text = "－"
        Me.btnTagMinus.UseVisualStyleBackColor = True
        '
        'btnTagPlus
        '
        Me.btnTagPlus.Location = New System.Drawing.Point(102, 352)
        Me.btnTagPlus.Name = "btnTagPlus"
        Me.btnTagPlus.Size = New System.Drawing.Size(39, 30)
        Me.btnTagPlus.TabIndex = 2
        Me.btnTagPlus.Tag = "[TAG:%No%] + "
        Me.btnTagPlus.Text = "＋"
        Me.btnTagPlus.UseVisualStyleBackColor = True
        '
        'btnTag
        '
        Me.btnTag.Location = New System.Drawing.Point(12, 352)
        Me.btnTag.Name = "btnTag"
        Me.btnTag.Size = New System.Drawing.Size(82, 30)
        Me.btnTag.TabIndex = 1
        Me.btnTag.Tag = "[TAG:%No%]"
        Me.btnTag.Text = "挿入"
        Me.btnTag.UseVisualStyleBackColor = True
        '
        'gridTag
        '
        Me.gridTag.AllowUserToAddRows = False
        Me.gridTag.AllowUserToDeleteRows = False
        Me.gridTag.AllowUserToResizeRows = False
        Me.gridTag.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridTag.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridTag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridTag.Location = New System.Drawing.Point(12, 19)
        Me.gridTag.Name = "gridTag"
        Me.gridTag.ReadOnly = True
        Me.gridTag.RowHeadersVisible = False
        Me.gridTag.RowTemplate.Height = 21
        Me.gridTag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridTag.Size = New System.Drawing.Size(319, 327)
        Me.gridTag.TabIndex = 0
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox2.Image = My.Resources.Resources.EMRDOWN
        Me.PictureBox2.Location = New System.Drawing.Point(0, 549)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(627, 33)
        Me.PictureBox2.TabIndex = 20
        Me.PictureBox2.TabStop = False
        '
        'btnSave
        '
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = My.Resources.Resources._01_button_save48px
        Me.btnSave.Location = New System.Drawing.Point(491, 33)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(60, 60)
        Me.btnSave.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnSave, "登録して閉じる")
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Image = My.Resources.Resources._02_button_syuryo48px
        Me.btnClose.Location = New System.Drawing.Point(552, 33)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(60, 60)
        Me.btnClose.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnClose, "変更を破棄して閉じる")
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = My.Resources.Resources.EMRTOP
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(627, 35)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'lbTagNoTitle
        '
        Me.lbTagNoTitle.AutoSize = True
        Me.lbTagNoTitle.Location = New System.Drawing.Point(12, 42)
        Me.lbTagNoTitle.Name = "lbTagNoTitle"
        Me.lbTagNoTitle.Size = New System.Drawing.Size(38, 12)
        Me.lbTagNoTitle.TabIndex = 6
        Me.lbTagNoTitle.Text = "タグNo."
        '
        'lbTagNo
        '
        Me.lbTagNo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbTagNo.Location = New System.Drawing.Point(58, 37)
        Me.lbTagNo.Name = "lbTagNo"
        Me.lbTagNo.Size = New System.Drawing.Size(64, 21)
        Me.lbTagNo.TabIndex = 7
        Me.lbTagNo.Text = "12"
        Me.lbTagNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbTagID
        '
        Me.lbTagID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbTagID.Location = New System.Drawing.Point(58, 60)
        Me.lbTagID.Name = "lbTagID"
        Me.lbTagID.Size = New System.Drawing.Size(311, 21)
        Me.lbTagID.TabIndex = 9
        Me.lbTagID.Text = "CAL12"
        Me.lbTagID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbTagIDTitle
        '
        Me.lbTagIDTitle.AutoSize = True
        Me.lbTagIDTitle.Location = New System.Drawing.Point(12, 65)
        Me.lbTagIDTitle.Name = "lbTagIDTitle"
        Me.lbTagIDTitle.Size = New System.Drawing.Size(33, 12)
        Me.lbTagIDTitle.TabIndex = 8
        Me.lbTagIDTitle.Text = "タグID"
        '
        'lbTagName
        '
        Me.lbTagName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbTagName.Location = New System.Drawing.Point(58, 84)
        Me.lbTagName.Name = "lbTagName"
        Me.lbTagName.Size = New System.Drawing.Size(311, 21)
        Me.lbTagName.TabIndex = 11
        Me.lbTagName.Text = "演算タグ12"
        Me.lbTagName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbTagNameTitle
        '
        Me.lbTagNameTitle.AutoSize = True
        Me.lbTagNameTitle.Location = New System.Drawing.Point(12, 89)
        Me.lbTagNameTitle.Name = "lbTagNameTitle"
        Me.lbTagNameTitle.Size = New System.Drawing.Size(34, 12)
        Me.lbTagNameTitle.TabIndex = 10
        Me.lbTagNameTitle.Text = "タグ名"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Silver
        Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox8.Location = New System.Drawing.Point(13, 111)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(598, 5)
        Me.GroupBox8.TabIndex = 12
        Me.GroupBox8.TabStop = False
        '
        'lbScreenTitle
        '
        Me.lbScreenTitle.AutoSize = True
        Me.lbScreenTitle.BackColor = System.Drawing.Color.Transparent
        Me.lbScreenTitle.Font = New System.Drawing.Font("MS UI Gothic", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbScreenTitle.ForeColor = System.Drawing.Color.Black
        Me.lbScreenTitle.Location = New System.Drawing.Point(10, 6)
        Me.lbScreenTitle.Name = "lbScreenTitle"
        Me.lbScreenTitle.Size = New System.Drawing.Size(79, 22)
        Me.lbScreenTitle.TabIndex = 24
        Me.lbScreenTitle.Text = "画面名"
        '
        'btnEqu
        '
        Me.btnEqu.Location = New System.Drawing.Point(16, 20)
        Me.btnEqu.Name = "btnEqu"
        Me.btnEqu.Size = New System.Drawing.Size(39, 30)
        Me.btnEqu.TabIndex = 25
        Me.btnEqu.Tag = "="
        Me.btnEqu.Text = "="
        Me.btnEqu.UseVisualStyleBackColor = True
        '
        'btnNeq
        '
        Me.btnNeq.Location = New System.Drawing.Point(16, 56)
        Me.btnNeq.Name = "btnNeq"
        Me.btnNeq.Size = New System.Drawing.Size(39, 30)
        Me.btnNeq.TabIndex = 26
        Me.btnNeq.Tag = "<>"
        Me.btnNeq.Text = "<>"
        Me.btnNeq.UseVisualStyleBackColor = True
        '
        'btnBel
        '
        Me.btnBel.Location = New System.Drawing.Point(61, 56)
        Me.btnBel.Name = "btnBel"
        Me.btnBel.Size = New System.Drawing.Size(39, 30)
        Me.btnBel.TabIndex = 27
        Me.btnBel.Tag = "<"
        Me.btnBel.Text = "<"
        Me.btnBel.UseVisualStyleBackColor = True
        '
        'btnAbo
        '
        Me.btnAbo.Location = New System.Drawing.Point(106, 56)
        Me.btnAbo.Name = "btnAbo"
        Me.btnAbo.Size = New System.Drawing.Size(39, 30)
        Me.btnAbo.TabIndex = 28
        Me.btnAbo.Tag = ">"
        Me.btnAbo.Text = ">"
        Me.btnAbo.UseVisualStyleBackColor = True
        '
        'btnLeqq
        '
        Me.btnLeqq.Location = New System.Drawing.Point(61, 20)
        Me.btnLeqq.Name = "btnLeqq"
        Me.btnLeqq.Size = New System.Drawing.Size(39, 30)
        Me.btnLeqq.TabIndex = 29
        Me.btnLeqq.Tag = "<="
        Me.btnLeqq.Text = "<="
        Me.btnLeqq.UseVisualStyleBackColor = True
        '
        'btnGeqq
        '
        Me.btnGeqq.Location = New System.Drawing.Point(106, 20)
        Me.btnGeqq.Name = "btnGeqq"
        Me.btnGeqq.Size = New System.Drawing.Size(39, 30)
        Me.btnGeqq.TabIndex = 30
        Me.btnGeqq.Tag = ">="
        Me.btnGeqq.Text = ">="
        Me.btnGeqq.UseVisualStyleBackColor = True
        '
        'gbComparison
        '
        Me.gbComparison.Controls.Add(Me.btnEqu)
        Me.gbComparison.Controls.Add(Me.btnGeqq)
        Me.gbComparison.Controls.Add(Me.btnNeq)
        Me.gbComparison.Controls.Add(Me.btnLeqq)
        Me.gbComparison.Controls.Add(Me.btnBel)
        Me.gbComparison.Controls.Add(Me.btnAbo)
        Me.gbComparison.Location = New System.Drawing.Point(362, 334)
        Me.gbComparison.Name = "gbComparison"
        Me.gbComparison.Size = New System.Drawing.Size(249, 156)
        Me.gbComparison.TabIndex = 31
        Me.gbComparison.TabStop = False
        Me.gbComparison.Text = "比較演算子"
        '
        'frmInputCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(627, 582)
        Me.Controls.Add(Me.gbComparison)
        Me.Controls.Add(Me.lbScreenTitle)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.btnCheck)
        Me.Controls.Add(Me.lbTagName)
        Me.Controls.Add(Me.lbTagNameTitle)
        Me.Controls.Add(Me.lbTagID)
        Me.Controls.Add(Me.lbTagIDTitle)
        Me.Controls.Add(Me.lbTagNo)
        Me.Controls.Add(Me.gbTenKey)
        Me.Controls.Add(Me.lbTagNoTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.gbTagRef)
        Me.Controls.Add(Me.txCalString)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmInputCalc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "EMREPORT"
        Me.gbTenKey.ResumeLayout(False)
        Me.gbTagRef.ResumeLayout(False)
        CType(Me.gridTag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbComparison.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txCalString As System.Windows.Forms.TextBox
    Friend WithEvents gbTenKey As System.Windows.Forms.GroupBox
    Friend WithEvents gbTagRef As System.Windows.Forms.GroupBox
    Friend WithEvents btnPoint As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnDiv As System.Windows.Forms.Button
    Friend WithEvents btnMul As System.Windows.Forms.Button
    Friend WithEvents btnMinus As System.Windows.Forms.Button
    Friend WithEvents btnPlus As System.Windows.Forms.Button
    Friend WithEvents gridTag As System.Windows.Forms.DataGridView
    Friend WithEvents btnTag As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnTagDiv As System.Windows.Forms.Button
    Friend WithEvents btnTagMul As System.Windows.Forms.Button
    Friend WithEvents btnTagMinus As System.Windows.Forms.Button
    Friend WithEvents btnTagPlus As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbTagNoTitle As System.Windows.Forms.Label
    Friend WithEvents lbTagNo As System.Windows.Forms.Label
    Friend WithEvents lbTagID As System.Windows.Forms.Label
    Friend WithEvents lbTagIDTitle As System.Windows.Forms.Label
    Friend WithEvents lbTagName As System.Windows.Forms.Label
    Friend WithEvents lbTagNameTitle As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSpace As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnCheck As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbScreenTitle As System.Windows.Forms.Label
    Friend WithEvents btnEqu As System.Windows.Forms.Button
    Friend WithEvents btnNeq As System.Windows.Forms.Button
    Friend WithEvents btnBel As System.Windows.Forms.Button
    Friend WithEvents btnAbo As System.Windows.Forms.Button
    Friend WithEvents btnLeqq As System.Windows.Forms.Button
    Friend WithEvents btnGeqq As System.Windows.Forms.Button
    Friend WithEvents gbComparison As System.Windows.Forms.GroupBox
End Class
