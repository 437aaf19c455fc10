<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEMReport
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEMReport))
        Me.imImage48 = New System.Windows.Forms.ImageList(Me.components)
        Me.lbFTP = New System.Windows.Forms.Label()
        Me.ckFTP_Retrans = New System.Windows.Forms.CheckBox()
        Me.lbSime = New System.Windows.Forms.Label()
        Me.lbMake = New System.Windows.Forms.Label()
        Me.ckMake_Print = New System.Windows.Forms.CheckBox()
        Me.lbLABEL1 = New System.Windows.Forms.Label()
        Me.dtStartDate = New System.Windows.Forms.DateTimePicker()
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me.lbLABEL2 = New System.Windows.Forms.Label()
        Me.lbPos = New System.Windows.Forms.Label()
        Me.txPos = New System.Windows.Forms.TextBox()
        Me.btnRefPos = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btcallEdit = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnExec = New System.Windows.Forms.Button()
        Me.tbtnFTP = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbtnSime = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbtnMake = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbScreenTitle = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnOutputClear = New System.Windows.Forms.Button()
        Me.ucRepSel = New EMReport.ucReportSelect()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imImage48
        '
        Me.imImage48.ImageStream = CType(resources.GetObject("imImage48.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imImage48.TransparentColor = System.Drawing.Color.Transparent
        Me.imImage48.Images.SetKeyName(0, "")
        Me.imImage48.Images.SetKeyName(1, "")
        Me.imImage48.Images.SetKeyName(2, "")
        Me.imImage48.Images.SetKeyName(3, "")
        Me.imImage48.Images.SetKeyName(4, "Windows Folder.ico")
        Me.imImage48.Images.SetKeyName(5, "CD1.ico")
        Me.imImage48.Images.SetKeyName(6, "CD2.ico")
        Me.imImage48.Images.SetKeyName(7, "Clock.ico")
        Me.imImage48.Images.SetKeyName(8, "Closed Folder green.ico")
        Me.imImage48.Images.SetKeyName(9, "Closed Folder grey.ico")
        Me.imImage48.Images.SetKeyName(10, "Closed Folder light grey.ico")
        Me.imImage48.Images.SetKeyName(11, "Closed Folder yellow.ico")
        Me.imImage48.Images.SetKeyName(12, "Closed Folder.ico")
        Me.imImage48.Images.SetKeyName(13, "Control Panel2.ico")
        Me.imImage48.Images.SetKeyName(14, "Control Panel3.ico")
        Me.imImage48.Images.SetKeyName(15, "Control Panel.ico")
        Me.imImage48.Images.SetKeyName(16, "Documents & Settings Folder.ico")
        Me.imImage48.Images.SetKeyName(17, "email.ico")
        Me.imImage48.Images.SetKeyName(18, "Hard Drive blue.ico")
        Me.imImage48.Images.SetKeyName(19, "Hard Drive green.ico")
        Me.imImage48.Images.SetKeyName(20, "Hard Drive light blue.ico")
        Me.imImage48.Images.SetKeyName(21, "Internet Explorer.ico")
        Me.imImage48.Images.SetKeyName(22, "Media Player2.ico")
        Me.imImage48.Images.SetKeyName(23, "Media Player 2003.ico")
        Me.imImage48.Images.SetKeyName(24, "Media Player.ico")
        Me.imImage48.Images.SetKeyName(25, "Music.ico")
        Me.imImage48.Images.SetKeyName(26, "My Computer2.ico")
        Me.imImage48.Images.SetKeyName(27, "My Computer.ico")
        Me.imImage48.Images.SetKeyName(28, "My Documents2.ico")
        Me.imImage48.Images.SetKeyName(29, "My Documents.ico")
        Me.imImage48.Images.SetKeyName(30, "My Downloads.ico")
        Me.imImage48.Images.SetKeyName(31, "My Music2.ico")
        Me.imImage48.Images.SetKeyName(32, "My Music3.ico")
        Me.imImage48.Images.SetKeyName(33, "My Music4.ico")
        Me.imImage48.Images.SetKeyName(34, "My Music.ico")
        Me.imImage48.Images.SetKeyName(35, "My Pictures2.ico")
        Me.imImage48.Images.SetKeyName(36, "My Pictures3.ico")
        Me.imImage48.Images.SetKeyName(37, "My Pictures4.ico")
        Me.imImage48.Images.SetKeyName(38, "My Pictures.ico")
        Me.imImage48.Images.SetKeyName(39, "Open Folder green.ico")
        Me.imImage48.Images.SetKeyName(40, "Open Folder grey.ico")
        Me.imImage48.Images.SetKeyName(41, "Open Folder light grey.ico")
        Me.imImage48.Images.SetKeyName(42, "Open Folder yellow.ico")
        Me.imImage48.Images.SetKeyName(43, "Open Folder.ico")
        Me.imImage48.Images.SetKeyName(44, "Program Files Folder.ico")
        Me.imImage48.Images.SetKeyName(45, "Recycle Bin Empty2.ico")
        Me.imImage48.Images.SetKeyName(46, "Recycle Bin Empty3.ico")
        Me.imImage48.Images.SetKeyName(47, "Recycle Bin Empty4.ico")
        Me.imImage48.Images.SetKeyName(48, "Recycle Bin Empty.ico")
        Me.imImage48.Images.SetKeyName(49, "Recycle Bin Full2.ico")
        Me.imImage48.Images.SetKeyName(50, "Recycle Bin Full3.ico")
        Me.imImage48.Images.SetKeyName(51, "Recycle Bin Full4.ico")
        Me.imImage48.Images.SetKeyName(52, "Recycle Bin Full.ico")
        Me.imImage48.Images.SetKeyName(53, "Software.ico")
        Me.imImage48.Images.SetKeyName(54, "Windows Explorer.ico")
        Me.imImage48.Images.SetKeyName(55, "CD Drive2.ico")
        Me.imImage48.Images.SetKeyName(56, "CD Drive3.ico")
        Me.imImage48.Images.SetKeyName(57, "CD Drive.ico")
        Me.imImage48.Images.SetKeyName(58, "Connections.ico")
        Me.imImage48.Images.SetKeyName(59, "Desktop.ico")
        Me.imImage48.Images.SetKeyName(60, "Download Drive2.ico")
        Me.imImage48.Images.SetKeyName(61, "Download Drive.ico")
        Me.imImage48.Images.SetKeyName(62, "Dreamweaver.ico")
        Me.imImage48.Images.SetKeyName(63, "Favourites2.ico")
        Me.imImage48.Images.SetKeyName(64, "Favourites.ico")
        Me.imImage48.Images.SetKeyName(65, "Floppy2.ico")
        Me.imImage48.Images.SetKeyName(66, "Floppy Drive2.ico")
        Me.imImage48.Images.SetKeyName(67, "Floppy Drive3.ico")
        Me.imImage48.Images.SetKeyName(68, "Floppy Drive.ico")
        Me.imImage48.Images.SetKeyName(69, "Floppy.ico")
        Me.imImage48.Images.SetKeyName(70, "Games2.ico")
        Me.imImage48.Images.SetKeyName(71, "Games3.ico")
        Me.imImage48.Images.SetKeyName(72, "Games.ico")
        Me.imImage48.Images.SetKeyName(73, "Globe.ico")
        Me.imImage48.Images.SetKeyName(74, "Hardware.ico")
        Me.imImage48.Images.SetKeyName(75, "Help.ico")
        Me.imImage48.Images.SetKeyName(76, "Modem.ico")
        Me.imImage48.Images.SetKeyName(77, "My Computer 3.ico")
        Me.imImage48.Images.SetKeyName(78, "My Documents3.ico")
        Me.imImage48.Images.SetKeyName(79, "My Games Stuff2.ico")
        Me.imImage48.Images.SetKeyName(80, "My Games Stuff3.ico")
        Me.imImage48.Images.SetKeyName(81, "My Games Stuff.ico")
        Me.imImage48.Images.SetKeyName(82, "My Stuff2.ico")
        Me.imImage48.Images.SetKeyName(83, "My Stuff.ico")
        Me.imImage48.Images.SetKeyName(84, "My Videos2.ico")
        Me.imImage48.Images.SetKeyName(85, "My Videos3.ico")
        Me.imImage48.Images.SetKeyName(86, "My Videos.ico")
        Me.imImage48.Images.SetKeyName(87, "Network.ico")
        Me.imImage48.Images.SetKeyName(88, "Photoshop2.ico")
        Me.imImage48.Images.SetKeyName(89, "Photoshop.ico")
        Me.imImage48.Images.SetKeyName(90, "Printer.ico")
        Me.imImage48.Images.SetKeyName(91, "Recent Documents.ico")
        Me.imImage48.Images.SetKeyName(92, "Run2.ico")
        Me.imImage48.Images.SetKeyName(93, "Run.ico")
        Me.imImage48.Images.SetKeyName(94, "Search.ico")
        Me.imImage48.Images.SetKeyName(95, "Shortcut Arrow2.ico")
        Me.imImage48.Images.SetKeyName(96, "Shortcut Arrow3.ico")
        Me.imImage48.Images.SetKeyName(97, "Shortcut Arrow.ico")
        Me.imImage48.Images.SetKeyName(98, "Video.ico")
        Me.imImage48.Images.SetKeyName(99, "Windows Explorer2.ico")
        Me.imImage48.Images.SetKeyName(100, "Windows Explorer3.ico")
        '
        'lbFTP
        '
        Me.lbFTP.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbFTP.Location = New System.Drawing.Point(31, 6)
        Me.lbFTP.Name = "lbFTP"
        Me.lbFTP.Size = New System.Drawing.Size(109, 10)
        Me.lbFTP.TabIndex = 3
        Me.lbFTP.Text = "収集データ転送"
        Me.lbFTP.Visible = False
        '
        'ckFTP_Retrans
        '
        Me.ckFTP_Retrans.AutoSize = True
        Me.ckFTP_Retrans.Location = New System.Drawing.Point(34, 95)
        Me.ckFTP_Retrans.Name = "ckFTP_Retrans"
        Me.ckFTP_Retrans.Size = New System.Drawing.Size(115, 16)
        Me.ckFTP_Retrans.TabIndex = 3
        Me.ckFTP_Retrans.Text = "収集ファイル上書き"
        Me.ckFTP_Retrans.UseVisualStyleBackColor = True
        '
        'lbSime
        '
        Me.lbSime.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbSime.Location = New System.Drawing.Point(201, 6)
        Me.lbSime.Name = "lbSime"
        Me.lbSime.Size = New System.Drawing.Size(77, 10)
        Me.lbSime.TabIndex = 5
        Me.lbSime.Text = "データ作成"
        Me.lbSime.Visible = False
        '
        'lbMake
        '
        Me.lbMake.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbMake.Location = New System.Drawing.Point(380, 6)
        Me.lbMake.Name = "lbMake"
        Me.lbMake.Size = New System.Drawing.Size(85, 10)
        Me.lbMake.TabIndex = 6
        Me.lbMake.Text = "ファイル出力"
        Me.lbMake.Visible = False
        '
        'ckMake_Print
        '
        Me.ckMake_Print.AutoSize = True
        Me.ckMake_Print.Location = New System.Drawing.Point(373, 96)
        Me.ckMake_Print.Name = "ckMake_Print"
        Me.ckMake_Print.Size = New System.Drawing.Size(95, 16)
        Me.ckMake_Print.TabIndex = 4
        Me.ckMake_Print.Text = "レポートの印刷"
        Me.ckMake_Print.UseVisualStyleBackColor = True
        '
        'lbLABEL1
        '
        Me.lbLABEL1.AutoSize = True
        Me.lbLABEL1.Location = New System.Drawing.Point(17, 376)
        Me.lbLABEL1.Name = "lbLABEL1"
        Me.lbLABEL1.Size = New System.Drawing.Size(63, 12)
        Me.lbLABEL1.TabIndex = 11
        Me.lbLABEL1.Text = "対象の期間"
        '
        'dtStartDate
        '
        Me.dtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtStartDate.Location = New System.Drawing.Point(101, 373)
        Me.dtStartDate.Name = "dtStartDate"
        Me.dtStartDate.Size = New System.Drawing.Size(106, 19)
        Me.dtStartDate.TabIndex = 8
        '
        'dtEndDate
        '
        Me.dtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtEndDate.Location = New System.Drawing.Point(245, 373)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(115, 19)
        Me.dtEndDate.TabIndex = 9
        '
        'lbLABEL2
        '
        Me.lbLABEL2.AutoSize = True
        Me.lbLABEL2.Location = New System.Drawing.Point(218, 376)
        Me.lbLABEL2.Name = "lbLABEL2"
        Me.lbLABEL2.Size = New System.Drawing.Size(17, 12)
        Me.lbLABEL2.TabIndex = 14
        Me.lbLABEL2.Text = "～"
        '
        'lbPos
        '
        Me.lbPos.AutoSize = True
        Me.lbPos.Location = New System.Drawing.Point(17, 346)
        Me.lbPos.Name = "lbPos"
        Me.lbPos.Size = New System.Drawing.Size(78, 12)
        Me.lbPos.TabIndex = 16
        Me.lbPos.Text = "レポート出力先"
        '
        'txPos
        '
        Me.txPos.Location = New System.Drawing.Point(101, 343)
        Me.txPos.Name = "txPos"
        Me.txPos.ReadOnly = True
        Me.txPos.Size = New System.Drawing.Size(260, 19)
        Me.txPos.TabIndex = 17
        Me.txPos.TabStop = False
        '
        'btnRefPos
        '
        Me.btnRefPos.Location = New System.Drawing.Point(367, 341)
        Me.btnRefPos.Name = "btnRefPos"
        Me.btnRefPos.Size = New System.Drawing.Size(51, 23)
        Me.btnRefPos.TabIndex = 6
        Me.btnRefPos.Text = "参照"
        Me.btnRefPos.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnOutputClear)
        Me.Panel1.Controls.Add(Me.btcallEdit)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnExec)
        Me.Panel1.Controls.Add(Me.ucRepSel)
        Me.Panel1.Controls.Add(Me.tbtnFTP)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.tbtnSime)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.tbtnMake)
        Me.Panel1.Controls.Add(Me.txPos)
        Me.Panel1.Controls.Add(Me.ckFTP_Retrans)
        Me.Panel1.Controls.Add(Me.btnRefPos)
        Me.Panel1.Controls.Add(Me.ckMake_Print)
        Me.Panel1.Controls.Add(Me.lbPos)
        Me.Panel1.Controls.Add(Me.dtStartDate)
        Me.Panel1.Controls.Add(Me.lbLABEL2)
        Me.Panel1.Controls.Add(Me.dtEndDate)
        Me.Panel1.Controls.Add(Me.lbLABEL1)
        Me.Panel1.Controls.Add(Me.lbFTP)
        Me.Panel1.Controls.Add(Me.lbMake)
        Me.Panel1.Controls.Add(Me.lbSime)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(512, 452)
        Me.Panel1.TabIndex = 23
        '
        'btcallEdit
        '
        Me.btcallEdit.Location = New System.Drawing.Point(368, 423)
        Me.btcallEdit.Name = "btcallEdit"
        Me.btcallEdit.Size = New System.Drawing.Size(109, 23)
        Me.btcallEdit.TabIndex = 12
        Me.btcallEdit.Text = "日データ編集"
        Me.btcallEdit.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.BackgroundImage = My.Resources.Resources.btn_stop
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Location = New System.Drawing.Point(426, 367)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(55, 55)
        Me.btnCancel.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.btnCancel, "終了")
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnExec
        '
        Me.btnExec.BackgroundImage = My.Resources.Resources.btn_exe
        Me.btnExec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExec.FlatAppearance.BorderSize = 0
        Me.btnExec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExec.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnExec.ForeColor = System.Drawing.SystemColors.Control
        Me.btnExec.Location = New System.Drawing.Point(367, 368)
        Me.btnExec.Name = "btnExec"
        Me.btnExec.Size = New System.Drawing.Size(53, 53)
        Me.btnExec.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.btnExec, "実行")
        Me.btnExec.UseVisualStyleBackColor = True
        '
        'tbtnFTP
        '
        Me.tbtnFTP.Appearance = System.Windows.Forms.Appearance.Button
        Me.tbtnFTP.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tbtnFTP.BackgroundImage = My.Resources.Resources.Gr_File_off
        Me.tbtnFTP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbtnFTP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbtnFTP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.tbtnFTP.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbtnFTP.ForeColor = System.Drawing.Color.White
        Me.tbtnFTP.Location = New System.Drawing.Point(34, 6)
        Me.tbtnFTP.Name = "tbtnFTP"
        Me.tbtnFTP.Size = New System.Drawing.Size(90, 80)
        Me.tbtnFTP.TabIndex = 0
        Me.tbtnFTP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tbtnFTP.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.ImageIndex = 1
        Me.Label2.ImageList = Me.imImage48
        Me.Label2.Location = New System.Drawing.Point(151, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 32)
        Me.Label2.TabIndex = 22
        '
        'tbtnSime
        '
        Me.tbtnSime.Appearance = System.Windows.Forms.Appearance.Button
        Me.tbtnSime.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tbtnSime.BackgroundImage = My.Resources.Resources.Gr_Syu_off
        Me.tbtnSime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbtnSime.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbtnSime.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.tbtnSime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbtnSime.ForeColor = System.Drawing.Color.White
        Me.tbtnSime.Location = New System.Drawing.Point(209, 6)
        Me.tbtnSime.Name = "tbtnSime"
        Me.tbtnSime.Size = New System.Drawing.Size(90, 80)
        Me.tbtnSime.TabIndex = 1
        Me.tbtnSime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tbtnSime.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImageIndex = 1
        Me.Label1.ImageList = Me.imImage48
        Me.Label1.Location = New System.Drawing.Point(327, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 32)
        Me.Label1.TabIndex = 21
        '
        'tbtnMake
        '
        Me.tbtnMake.Appearance = System.Windows.Forms.Appearance.Button
        Me.tbtnMake.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.tbtnMake.BackgroundImage = My.Resources.Resources.Gr_Repo_off
        Me.tbtnMake.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.tbtnMake.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tbtnMake.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.tbtnMake.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbtnMake.ForeColor = System.Drawing.Color.White
        Me.tbtnMake.Location = New System.Drawing.Point(386, 6)
        Me.tbtnMake.Name = "tbtnMake"
        Me.tbtnMake.Size = New System.Drawing.Size(90, 80)
        Me.tbtnMake.TabIndex = 2
        Me.tbtnMake.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tbtnMake.UseVisualStyleBackColor = False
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
        Me.lbScreenTitle.TabIndex = 26
        Me.lbScreenTitle.Text = "画面名"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(230, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(265, 26)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "各バージョンを切り替える方法はここで確認してください"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox1.Image = My.Resources.Resources.EMRTOP
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(512, 35)
        Me.PictureBox1.TabIndex = 24
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PictureBox2.Image = My.Resources.Resources.EMRDOWN
        Me.PictureBox2.Location = New System.Drawing.Point(0, 487)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(512, 42)
        Me.PictureBox2.TabIndex = 25
        Me.PictureBox2.TabStop = False
        '
        'btnOutputClear
        '
        Me.btnOutputClear.Location = New System.Drawing.Point(426, 341)
        Me.btnOutputClear.Name = "btnOutputClear"
        Me.btnOutputClear.Size = New System.Drawing.Size(51, 23)
        Me.btnOutputClear.TabIndex = 7
        Me.btnOutputClear.Text = "クリア"
        Me.btnOutputClear.UseVisualStyleBackColor = True
        '
        'ucRepSel
        '
        Me.ucRepSel.Location = New System.Drawing.Point(30, 120)
        Me.ucRepSel.Name = "ucRepSel"
        Me.ucRepSel.peReportType = EMReport.ucReportSelect.enReportType.ReportType_Day
        Me.ucRepSel.psCsvFileName = ""
        Me.ucRepSel.Size = New System.Drawing.Size(447, 212)
        Me.ucRepSel.TabIndex = 5
        '
        'frmEMReport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 529)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lbScreenTitle)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEMReport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EMREPORT NEO 手動実行"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbtnFTP As System.Windows.Forms.CheckBox
    Friend WithEvents tbtnSime As System.Windows.Forms.CheckBox
    Friend WithEvents tbtnMake As System.Windows.Forms.CheckBox
    Friend WithEvents lbFTP As System.Windows.Forms.Label
    Friend WithEvents ckFTP_Retrans As System.Windows.Forms.CheckBox
    Friend WithEvents lbSime As System.Windows.Forms.Label
    Friend WithEvents lbMake As System.Windows.Forms.Label
    Friend WithEvents ckMake_Print As System.Windows.Forms.CheckBox
    Friend WithEvents lbLABEL1 As System.Windows.Forms.Label
    Friend WithEvents dtStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbLABEL2 As System.Windows.Forms.Label
    Friend WithEvents lbPos As System.Windows.Forms.Label
    Friend WithEvents txPos As System.Windows.Forms.TextBox
    Friend WithEvents btnRefPos As System.Windows.Forms.Button
    Friend WithEvents btnExec As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents imImage48 As System.Windows.Forms.ImageList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents ucRepSel As ucReportSelect
    Friend WithEvents lbScreenTitle As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btcallEdit As System.Windows.Forms.Button
    Friend WithEvents btnOutputClear As System.Windows.Forms.Button
End Class
