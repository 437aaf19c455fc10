Partial Class frmTool
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTool))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbCommon = New System.Windows.Forms.TabPage
        Me.Label67 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.GroupBox18 = New System.Windows.Forms.GroupBox
        Me.btnPg1_Refer7 = New System.Windows.Forms.Button
        Me.txtPg1_TemporaryFolder = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.rdoTagNonShow = New System.Windows.Forms.RadioButton
        Me.rdoTagShow = New System.Windows.Forms.RadioButton
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.txtPg1_SaveFolder = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtPg1_OutPutFolder = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnPg1_Refer1 = New System.Windows.Forms.Button
        Me.btnPg1_Refer3 = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtPg1_ResultFolder = New System.Windows.Forms.TextBox
        Me.btnPg1_Refer2 = New System.Windows.Forms.Button
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.btnPg1_Edit3 = New System.Windows.Forms.Button
        Me.btnPg1_Edit2 = New System.Windows.Forms.Button
        Me.btnPg1_Edit1 = New System.Windows.Forms.Button
        Me.btnPg1_Refer5 = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnPg1_Refer6 = New System.Windows.Forms.Button
        Me.txtPg1_TempYear = New System.Windows.Forms.TextBox
        Me.txtPg1_TempDay = New System.Windows.Forms.TextBox
        Me.btnPg1_Refer4 = New System.Windows.Forms.Button
        Me.txtPg1_TempMonth = New System.Windows.Forms.TextBox
        Me.btnPg1_Exit = New System.Windows.Forms.Button
        Me.btnPg1_Save = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.opPg1_BeginningTime1 = New System.Windows.Forms.RadioButton
        Me.opPg1_BeginningTime0 = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.cmbPg1_DeadlineDay = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbPg1_DeadlineMonth = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmbPg1_DeadlineTime = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbPg1_TimeMinutes = New System.Windows.Forms.ComboBox
        Me.cmbPg1_TimeHour = New System.Windows.Forms.ComboBox
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.tbPageLayout = New System.Windows.Forms.TabPage
        Me.btnPg2_Edit = New System.Windows.Forms.Button
        Me.GroupBox20 = New System.Windows.Forms.GroupBox
        Me.rdPg2_SumMove18 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove17 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove16 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove15 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove14 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove13 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove12 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove11 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove10 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove09 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove08 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove07 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove06 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove05 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove04 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove03 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove02 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove01 = New System.Windows.Forms.RadioButton
        Me.rdPg2_SumMove00 = New System.Windows.Forms.RadioButton
        Me.GroupBox19 = New System.Windows.Forms.GroupBox
        Me.rdPg2_Calculate05 = New System.Windows.Forms.RadioButton
        Me.rdPg2_Calculate04 = New System.Windows.Forms.RadioButton
        Me.rdPg2_Calculate03 = New System.Windows.Forms.RadioButton
        Me.rdPg2_Calculate02 = New System.Windows.Forms.RadioButton
        Me.rdPg2_Calculate01 = New System.Windows.Forms.RadioButton
        Me.btnDelete = New System.Windows.Forms.Button
        Me.txtPageSheetName = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.cmbPg2_ReportTypeD = New System.Windows.Forms.ComboBox
        Me.pnlPg2_Printed = New System.Windows.Forms.Panel
        Me.ckPg2_AutomaticPrint = New System.Windows.Forms.CheckBox
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.gridPg2_MasterPoint = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.gridPg2_SelectPoint = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column13 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GroupBox21 = New System.Windows.Forms.GroupBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.numPg2_DataCol = New System.Windows.Forms.NumericUpDown
        Me.Label65 = New System.Windows.Forms.Label
        Me.numPg2_DataRow = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.numPg2_StatisticsDataCol = New System.Windows.Forms.NumericUpDown
        Me.numPg2_StatisticsDataRow = New System.Windows.Forms.NumericUpDown
        Me.numPg2_CollectionDataCol = New System.Windows.Forms.NumericUpDown
        Me.numPg2_CollectionDataRow = New System.Windows.Forms.NumericUpDown
        Me.numPg2_DateDataCol = New System.Windows.Forms.NumericUpDown
        Me.numPg2_DateDataRow = New System.Windows.Forms.NumericUpDown
        Me.numPg2_FindingCol = New System.Windows.Forms.NumericUpDown
        Me.numPg2_FindingRow = New System.Windows.Forms.NumericUpDown
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.numPg2_DateCol = New System.Windows.Forms.NumericUpDown
        Me.numPg2_DateRow = New System.Windows.Forms.NumericUpDown
        Me.numPg2_TitleCol = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.numPg2_TitleRow = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.btnPg2_Refer = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbPg2_Line4 = New System.Windows.Forms.ComboBox
        Me.cmbPg2_Line3 = New System.Windows.Forms.ComboBox
        Me.cmbPg2_Line2 = New System.Windows.Forms.ComboBox
        Me.cmbPg2_Line1 = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.opPg2_ReportTypeC = New System.Windows.Forms.RadioButton
        Me.pnlPg2_Cycle = New System.Windows.Forms.Panel
        Me.lblPg2_Cycle = New System.Windows.Forms.Label
        Me.cmbPg2_Cycle = New System.Windows.Forms.ComboBox
        Me.opPg2_ReportTypeY = New System.Windows.Forms.RadioButton
        Me.opPg2_ReportTypeM = New System.Windows.Forms.RadioButton
        Me.opPg2_ReportTypeD = New System.Windows.Forms.RadioButton
        Me.ckPg2_PointIDVisible = New System.Windows.Forms.CheckBox
        Me.txtPg2_TemplatFileName = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtPg2_PageTitle = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.ckPg2_AutomaticMaking = New System.Windows.Forms.CheckBox
        Me.ckPg2_Effective = New System.Windows.Forms.CheckBox
        Me.numPg2_Page = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.btnPg2_PageList = New System.Windows.Forms.Button
        Me.btnPg2_Delete = New System.Windows.Forms.Button
        Me.btnPg2_Insert = New System.Windows.Forms.Button
        Me.btnPg2_CopyBase = New System.Windows.Forms.Button
        Me.btnPg2_Copy = New System.Windows.Forms.Button
        Me.btnPg2_Exit = New System.Windows.Forms.Button
        Me.btnPg2_Save = New System.Windows.Forms.Button
        Me.tbPointSetting = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.btnPg3_EquipmentList = New System.Windows.Forms.Button
        Me.Label19 = New System.Windows.Forms.Label
        Me.cmbPg3_TagetEquipment = New System.Windows.Forms.ComboBox
        Me.ckPg3_TransferFile = New System.Windows.Forms.CheckBox
        Me.txtPg3_SaveFolder = New System.Windows.Forms.TextBox
        Me.txtPg3_IPAddress = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.txtPg3_Password = New System.Windows.Forms.TextBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.txtPg3_BaseFile = New System.Windows.Forms.TextBox
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.txtPg3_UserName = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.txtPg3_BaseFolder = New System.Windows.Forms.TextBox
        Me.txtPg3_Cycle = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.gridPg3_NewPointList = New System.Windows.Forms.DataGridView
        Me.clmDispTagType = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.clmDispProcType = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.clmDispTargetEquipment = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmDispConstValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtPg3_FileType = New System.Windows.Forms.TextBox
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.opPg3_PointType4 = New System.Windows.Forms.RadioButton
        Me.pnlPg3_PointType = New System.Windows.Forms.Panel
        Me.opPg3_PointValue4 = New System.Windows.Forms.RadioButton
        Me.opPg3_PointValue3 = New System.Windows.Forms.RadioButton
        Me.opPg3_PointValue1 = New System.Windows.Forms.RadioButton
        Me.opPg3_PointValue2 = New System.Windows.Forms.RadioButton
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.opPg3_PointType3 = New System.Windows.Forms.RadioButton
        Me.opPg3_PointType2 = New System.Windows.Forms.RadioButton
        Me.opPg3_PointType1 = New System.Windows.Forms.RadioButton
        Me.pnReport = New System.Windows.Forms.Panel
        Me.txtPg3_UnitName = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.txtPg3_PointName = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtPg3_PointID = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.txtPg3_Delete = New System.Windows.Forms.TextBox
        Me.txtPg3_Modify = New System.Windows.Forms.TextBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.numPg3_PointNo = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.btnPg3_Exit = New System.Windows.Forms.Button
        Me.btnPg3_Save = New System.Windows.Forms.Button
        Me.btnPg3_Delete = New System.Windows.Forms.Button
        Me.btnPg3_Copy = New System.Windows.Forms.Button
        Me.btnPg3_Paste = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblVer = New System.Windows.Forms.ToolStripStatusLabel
        Me.lbStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbScreenTitle = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.TabControl1.SuspendLayout()
        Me.tbCommon.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.tbPageLayout.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.pnlPg2_Printed.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.gridPg2_MasterPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.gridPg2_SelectPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox21.SuspendLayout()
        CType(Me.numPg2_DataCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_DataRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_StatisticsDataCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_StatisticsDataRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_CollectionDataCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_CollectionDataRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_DateDataCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_DateDataRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_FindingCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_FindingRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_DateCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_DateRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_TitleCol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numPg2_TitleRow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.pnlPg2_Cycle.SuspendLayout()
        CType(Me.numPg2_Page, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPointSetting.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        CType(Me.gridPg3_NewPointList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.pnlPg3_PointType.SuspendLayout()
        Me.pnReport.SuspendLayout()
        CType(Me.numPg3_PointNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tbCommon)
        Me.TabControl1.Controls.Add(Me.tbPageLayout)
        Me.TabControl1.Controls.Add(Me.tbPointSetting)
        Me.TabControl1.ItemSize = New System.Drawing.Size(150, 25)
        Me.TabControl1.Location = New System.Drawing.Point(0, 38)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1014, 585)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 1
        '
        'tbCommon
        '
        Me.tbCommon.AutoScroll = True
        Me.tbCommon.BackColor = System.Drawing.Color.Transparent
        Me.tbCommon.Controls.Add(Me.Label67)
        Me.tbCommon.Controls.Add(Me.Button1)
        Me.tbCommon.Controls.Add(Me.GroupBox18)
        Me.tbCommon.Controls.Add(Me.GroupBox16)
        Me.tbCommon.Controls.Add(Me.GroupBox15)
        Me.tbCommon.Controls.Add(Me.GroupBox14)
        Me.tbCommon.Controls.Add(Me.btnPg1_Exit)
        Me.tbCommon.Controls.Add(Me.btnPg1_Save)
        Me.tbCommon.Controls.Add(Me.GroupBox2)
        Me.tbCommon.Controls.Add(Me.GroupBox1)
        Me.tbCommon.Controls.Add(Me.GroupBox12)
        Me.tbCommon.Location = New System.Drawing.Point(4, 29)
        Me.tbCommon.Margin = New System.Windows.Forms.Padding(0)
        Me.tbCommon.Name = "tbCommon"
        Me.tbCommon.Size = New System.Drawing.Size(1006, 552)
        Me.tbCommon.TabIndex = 0
        Me.tbCommon.Text = "システム設定"
        Me.tbCommon.ToolTipText = "保存"
        Me.tbCommon.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Location = New System.Drawing.Point(8, 530)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(21, 12)
        Me.Label67.TabIndex = 8
        Me.Label67.Text = "　　"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(816, 74)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(170, 50)
        Me.Button1.TabIndex = 42
        Me.Button1.Text = "各種設定を切り替える場合は、このボタンをダブルクリックして、変更方法を確認してください。"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.btnPg1_Refer7)
        Me.GroupBox18.Controls.Add(Me.txtPg1_TemporaryFolder)
        Me.GroupBox18.Controls.Add(Me.Label64)
        Me.GroupBox18.Location = New System.Drawing.Point(20, 394)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(966, 56)
        Me.GroupBox18.TabIndex = 32
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "テンポラリフォルダ"
        '
        'btnPg1_Refer7
        '
        Me.btnPg1_Refer7.AutoSize = True
        Me.btnPg1_Refer7.Location = New System.Drawing.Point(854, 19)
        Me.btnPg1_Refer7.Name = "btnPg1_Refer7"
        Me.btnPg1_Refer7.Size = New System.Drawing.Size(47, 22)
        Me.btnPg1_Refer7.TabIndex = 23
        Me.btnPg1_Refer7.Text = "参照"
        Me.btnPg1_Refer7.UseVisualStyleBackColor = True
        '
        'txtPg1_TemporaryFolder
        '
        Me.txtPg1_TemporaryFolder.AcceptsReturn = True
        Me.txtPg1_TemporaryFolder.Location = New System.Drawing.Point(110, 21)
        Me.txtPg1_TemporaryFolder.Name = "txtPg1_TemporaryFolder"
        Me.txtPg1_TemporaryFolder.ReadOnly = True
        Me.txtPg1_TemporaryFolder.Size = New System.Drawing.Size(738, 19)
        Me.txtPg1_TemporaryFolder.TabIndex = 22
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(20, 26)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(83, 12)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "テンポラリフォルダ"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.rdoTagNonShow)
        Me.GroupBox16.Controls.Add(Me.rdoTagShow)
        Me.GroupBox16.Location = New System.Drawing.Point(697, 77)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(113, 121)
        Me.GroupBox16.TabIndex = 25
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "タグ名称"
        '
        'rdoTagNonShow
        '
        Me.rdoTagNonShow.AutoSize = True
        Me.rdoTagNonShow.Location = New System.Drawing.Point(21, 78)
        Me.rdoTagNonShow.Name = "rdoTagNonShow"
        Me.rdoTagNonShow.Size = New System.Drawing.Size(59, 16)
        Me.rdoTagNonShow.TabIndex = 8
        Me.rdoTagNonShow.Text = "非表示"
        Me.rdoTagNonShow.UseVisualStyleBackColor = True
        '
        'rdoTagShow
        '
        Me.rdoTagShow.AutoSize = True
        Me.rdoTagShow.Checked = True
        Me.rdoTagShow.Location = New System.Drawing.Point(21, 35)
        Me.rdoTagShow.Name = "rdoTagShow"
        Me.rdoTagShow.Size = New System.Drawing.Size(47, 16)
        Me.rdoTagShow.TabIndex = 7
        Me.rdoTagShow.TabStop = True
        Me.rdoTagShow.Text = "表示"
        Me.rdoTagShow.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.txtPg1_SaveFolder)
        Me.GroupBox15.Controls.Add(Me.Label10)
        Me.GroupBox15.Controls.Add(Me.txtPg1_OutPutFolder)
        Me.GroupBox15.Controls.Add(Me.Label11)
        Me.GroupBox15.Controls.Add(Me.btnPg1_Refer1)
        Me.GroupBox15.Controls.Add(Me.btnPg1_Refer3)
        Me.GroupBox15.Controls.Add(Me.Label12)
        Me.GroupBox15.Controls.Add(Me.txtPg1_ResultFolder)
        Me.GroupBox15.Controls.Add(Me.btnPg1_Refer2)
        Me.GroupBox15.Location = New System.Drawing.Point(20, 206)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(966, 73)
        Me.GroupBox15.TabIndex = 30
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "保存フォルダ"
        '
        'txtPg1_SaveFolder
        '
        Me.txtPg1_SaveFolder.Location = New System.Drawing.Point(110, 43)
        Me.txtPg1_SaveFolder.Name = "txtPg1_SaveFolder"
        Me.txtPg1_SaveFolder.ReadOnly = True
        Me.txtPg1_SaveFolder.Size = New System.Drawing.Size(738, 19)
        Me.txtPg1_SaveFolder.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 12)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "出力レポート"
        '
        'txtPg1_OutPutFolder
        '
        Me.txtPg1_OutPutFolder.Location = New System.Drawing.Point(110, 17)
        Me.txtPg1_OutPutFolder.Name = "txtPg1_OutPutFolder"
        Me.txtPg1_OutPutFolder.ReadOnly = True
        Me.txtPg1_OutPutFolder.Size = New System.Drawing.Size(737, 19)
        Me.txtPg1_OutPutFolder.TabIndex = 9
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 12)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "収集ファイル"
        '
        'btnPg1_Refer1
        '
        Me.btnPg1_Refer1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnPg1_Refer1.AutoSize = True
        Me.btnPg1_Refer1.Location = New System.Drawing.Point(853, 15)
        Me.btnPg1_Refer1.Name = "btnPg1_Refer1"
        Me.btnPg1_Refer1.Size = New System.Drawing.Size(47, 22)
        Me.btnPg1_Refer1.TabIndex = 10
        Me.btnPg1_Refer1.Text = "参照"
        Me.btnPg1_Refer1.UseVisualStyleBackColor = True
        '
        'btnPg1_Refer3
        '
        Me.btnPg1_Refer3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPg1_Refer3.Location = New System.Drawing.Point(562, 81)
        Me.btnPg1_Refer3.Name = "btnPg1_Refer3"
        Me.btnPg1_Refer3.Size = New System.Drawing.Size(47, 23)
        Me.btnPg1_Refer3.TabIndex = 12
        Me.btnPg1_Refer3.Text = "参照"
        Me.btnPg1_Refer3.UseVisualStyleBackColor = True
        Me.btnPg1_Refer3.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(22, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 16)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "日処理結果"
        Me.Label12.Visible = False
        '
        'txtPg1_ResultFolder
        '
        Me.txtPg1_ResultFolder.CausesValidation = False
        Me.txtPg1_ResultFolder.Location = New System.Drawing.Point(116, 82)
        Me.txtPg1_ResultFolder.Name = "txtPg1_ResultFolder"
        Me.txtPg1_ResultFolder.ReadOnly = True
        Me.txtPg1_ResultFolder.Size = New System.Drawing.Size(449, 19)
        Me.txtPg1_ResultFolder.TabIndex = 11
        Me.txtPg1_ResultFolder.Visible = False
        '
        'btnPg1_Refer2
        '
        Me.btnPg1_Refer2.AutoSize = True
        Me.btnPg1_Refer2.Location = New System.Drawing.Point(853, 40)
        Me.btnPg1_Refer2.Name = "btnPg1_Refer2"
        Me.btnPg1_Refer2.Size = New System.Drawing.Size(47, 22)
        Me.btnPg1_Refer2.TabIndex = 12
        Me.btnPg1_Refer2.Text = "参照"
        Me.btnPg1_Refer2.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.btnPg1_Edit3)
        Me.GroupBox14.Controls.Add(Me.btnPg1_Edit2)
        Me.GroupBox14.Controls.Add(Me.btnPg1_Edit1)
        Me.GroupBox14.Controls.Add(Me.btnPg1_Refer5)
        Me.GroupBox14.Controls.Add(Me.Label13)
        Me.GroupBox14.Controls.Add(Me.Label14)
        Me.GroupBox14.Controls.Add(Me.Label15)
        Me.GroupBox14.Controls.Add(Me.btnPg1_Refer6)
        Me.GroupBox14.Controls.Add(Me.txtPg1_TempYear)
        Me.GroupBox14.Controls.Add(Me.txtPg1_TempDay)
        Me.GroupBox14.Controls.Add(Me.btnPg1_Refer4)
        Me.GroupBox14.Controls.Add(Me.txtPg1_TempMonth)
        Me.GroupBox14.Location = New System.Drawing.Point(20, 288)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(966, 100)
        Me.GroupBox14.TabIndex = 31
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "標準テンプレート"
        '
        'btnPg1_Edit3
        '
        Me.btnPg1_Edit3.AutoSize = True
        Me.btnPg1_Edit3.Location = New System.Drawing.Point(906, 66)
        Me.btnPg1_Edit3.Name = "btnPg1_Edit3"
        Me.btnPg1_Edit3.Size = New System.Drawing.Size(47, 22)
        Me.btnPg1_Edit3.TabIndex = 21
        Me.btnPg1_Edit3.Text = "編集"
        Me.btnPg1_Edit3.UseVisualStyleBackColor = True
        '
        'btnPg1_Edit2
        '
        Me.btnPg1_Edit2.AutoSize = True
        Me.btnPg1_Edit2.Location = New System.Drawing.Point(906, 41)
        Me.btnPg1_Edit2.Name = "btnPg1_Edit2"
        Me.btnPg1_Edit2.Size = New System.Drawing.Size(47, 22)
        Me.btnPg1_Edit2.TabIndex = 18
        Me.btnPg1_Edit2.Text = "編集"
        Me.btnPg1_Edit2.UseVisualStyleBackColor = True
        '
        'btnPg1_Edit1
        '
        Me.btnPg1_Edit1.AutoSize = True
        Me.btnPg1_Edit1.Location = New System.Drawing.Point(905, 17)
        Me.btnPg1_Edit1.Name = "btnPg1_Edit1"
        Me.btnPg1_Edit1.Size = New System.Drawing.Size(48, 22)
        Me.btnPg1_Edit1.TabIndex = 15
        Me.btnPg1_Edit1.Text = "編集"
        Me.btnPg1_Edit1.UseVisualStyleBackColor = True
        '
        'btnPg1_Refer5
        '
        Me.btnPg1_Refer5.AutoSize = True
        Me.btnPg1_Refer5.Location = New System.Drawing.Point(853, 41)
        Me.btnPg1_Refer5.Name = "btnPg1_Refer5"
        Me.btnPg1_Refer5.Size = New System.Drawing.Size(47, 22)
        Me.btnPg1_Refer5.TabIndex = 17
        Me.btnPg1_Refer5.Text = "参照"
        Me.btnPg1_Refer5.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(21, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 12)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = m_strYearReport
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(21, 47)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = m_strMonthReport
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(21, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 12)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = m_strDayReport
        '
        'btnPg1_Refer6
        '
        Me.btnPg1_Refer6.AutoSize = True
        Me.btnPg1_Refer6.Location = New System.Drawing.Point(853, 17)
        Me.btnPg1_Refer6.Name = "btnPg1_Refer6"
        Me.btnPg1_Refer6.Size = New System.Drawing.Size(47, 22)
        Me.btnPg1_Refer6.TabIndex = 14
        Me.btnPg1_Refer6.Text = "参照"
        Me.btnPg1_Refer6.UseVisualStyleBackColor = True
        '
        'txtPg1_TempYear
        '
        Me.txtPg1_TempYear.AcceptsReturn = True
        Me.txtPg1_TempYear.Location = New System.Drawing.Point(109, 69)
        Me.txtPg1_TempYear.Name = "txtPg1_TempYear"
        Me.txtPg1_TempYear.ReadOnly = True
        Me.txtPg1_TempYear.Size = New System.Drawing.Size(738, 19)
        Me.txtPg1_TempYear.TabIndex = 19
        '
        'txtPg1_TempDay
        '
        Me.txtPg1_TempDay.Location = New System.Drawing.Point(109, 20)
        Me.txtPg1_TempDay.Name = "txtPg1_TempDay"
        Me.txtPg1_TempDay.ReadOnly = True
        Me.txtPg1_TempDay.Size = New System.Drawing.Size(738, 19)
        Me.txtPg1_TempDay.TabIndex = 13
        '
        'btnPg1_Refer4
        '
        Me.btnPg1_Refer4.AutoSize = True
        Me.btnPg1_Refer4.Location = New System.Drawing.Point(853, 66)
        Me.btnPg1_Refer4.Name = "btnPg1_Refer4"
        Me.btnPg1_Refer4.Size = New System.Drawing.Size(47, 22)
        Me.btnPg1_Refer4.TabIndex = 20
        Me.btnPg1_Refer4.Text = "参照"
        Me.btnPg1_Refer4.UseVisualStyleBackColor = True
        '
        'txtPg1_TempMonth
        '
        Me.txtPg1_TempMonth.Location = New System.Drawing.Point(109, 44)
        Me.txtPg1_TempMonth.Name = "txtPg1_TempMonth"
        Me.txtPg1_TempMonth.ReadOnly = True
        Me.txtPg1_TempMonth.Size = New System.Drawing.Size(738, 19)
        Me.txtPg1_TempMonth.TabIndex = 16
        '
        'btnPg1_Exit
        '
        Me.btnPg1_Exit.BackColor = System.Drawing.Color.Transparent
        Me.btnPg1_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPg1_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg1_Exit.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg1_Exit.Image = CType(resources.GetObject("btnPg1_Exit.Image"), System.Drawing.Image)
        Me.btnPg1_Exit.Location = New System.Drawing.Point(925, 3)
        Me.btnPg1_Exit.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPg1_Exit.Name = "btnPg1_Exit"
        Me.btnPg1_Exit.Size = New System.Drawing.Size(61, 61)
        Me.btnPg1_Exit.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.btnPg1_Exit, "終了")
        Me.btnPg1_Exit.UseVisualStyleBackColor = False
        '
        'btnPg1_Save
        '
        Me.btnPg1_Save.BackColor = System.Drawing.Color.Transparent
        Me.btnPg1_Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnPg1_Save.FlatAppearance.BorderSize = 0
        Me.btnPg1_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg1_Save.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg1_Save.Image = CType(resources.GetObject("btnPg1_Save.Image"), System.Drawing.Image)
        Me.btnPg1_Save.Location = New System.Drawing.Point(858, 3)
        Me.btnPg1_Save.Margin = New System.Windows.Forms.Padding(0)
        Me.btnPg1_Save.Name = "btnPg1_Save"
        Me.btnPg1_Save.Size = New System.Drawing.Size(61, 61)
        Me.btnPg1_Save.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me.btnPg1_Save, "保存")
        Me.btnPg1_Save.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.opPg1_BeginningTime1)
        Me.GroupBox2.Controls.Add(Me.opPg1_BeginningTime0)
        Me.GroupBox2.Location = New System.Drawing.Point(568, 77)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(123, 121)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "時系列の開始"
        '
        'opPg1_BeginningTime1
        '
        Me.opPg1_BeginningTime1.Appearance = System.Windows.Forms.Appearance.Button
        Me.opPg1_BeginningTime1.Location = New System.Drawing.Point(22, 69)
        Me.opPg1_BeginningTime1.Name = "opPg1_BeginningTime1"
        Me.opPg1_BeginningTime1.Size = New System.Drawing.Size(74, 34)
        Me.opPg1_BeginningTime1.TabIndex = 6
        Me.opPg1_BeginningTime1.Text = "１時から"
        Me.opPg1_BeginningTime1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opPg1_BeginningTime1.UseVisualStyleBackColor = True
        '
        'opPg1_BeginningTime0
        '
        Me.opPg1_BeginningTime0.Appearance = System.Windows.Forms.Appearance.Button
        Me.opPg1_BeginningTime0.Location = New System.Drawing.Point(22, 27)
        Me.opPg1_BeginningTime0.Name = "opPg1_BeginningTime0"
        Me.opPg1_BeginningTime0.Size = New System.Drawing.Size(74, 34)
        Me.opPg1_BeginningTime0.TabIndex = 5
        Me.opPg1_BeginningTime0.Text = "０時から"
        Me.opPg1_BeginningTime0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.opPg1_BeginningTime0.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox13)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbPg1_TimeMinutes)
        Me.GroupBox1.Controls.Add(Me.cmbPg1_TimeHour)
        Me.GroupBox1.Location = New System.Drawing.Point(20, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(542, 121)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "自動出力設定"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.cmbPg1_DeadlineDay)
        Me.GroupBox13.Controls.Add(Me.Label9)
        Me.GroupBox13.Controls.Add(Me.cmbPg1_DeadlineMonth)
        Me.GroupBox13.Controls.Add(Me.Label7)
        Me.GroupBox13.Controls.Add(Me.cmbPg1_DeadlineTime)
        Me.GroupBox13.Controls.Add(Me.Label4)
        Me.GroupBox13.Controls.Add(Me.Label3)
        Me.GroupBox13.Controls.Add(Me.Label6)
        Me.GroupBox13.Controls.Add(Me.Label8)
        Me.GroupBox13.Location = New System.Drawing.Point(298, 15)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(208, 99)
        Me.GroupBox13.TabIndex = 14
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "締め時"
        '
        'cmbPg1_DeadlineDay
        '
        Me.cmbPg1_DeadlineDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg1_DeadlineDay.FormattingEnabled = True
        Me.cmbPg1_DeadlineDay.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "末日"})
        Me.cmbPg1_DeadlineDay.Location = New System.Drawing.Point(69, 43)
        Me.cmbPg1_DeadlineDay.MaxDropDownItems = 29
        Me.cmbPg1_DeadlineDay.Name = "cmbPg1_DeadlineDay"
        Me.cmbPg1_DeadlineDay.Size = New System.Drawing.Size(89, 20)
        Me.cmbPg1_DeadlineDay.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(163, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "時"
        '
        'cmbPg1_DeadlineMonth
        '
        Me.cmbPg1_DeadlineMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg1_DeadlineMonth.FormattingEnabled = True
        Me.cmbPg1_DeadlineMonth.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"})
        Me.cmbPg1_DeadlineMonth.Location = New System.Drawing.Point(69, 68)
        Me.cmbPg1_DeadlineMonth.MaxDropDownItems = 12
        Me.cmbPg1_DeadlineMonth.Name = "cmbPg1_DeadlineMonth"
        Me.cmbPg1_DeadlineMonth.Size = New System.Drawing.Size(89, 20)
        Me.cmbPg1_DeadlineMonth.TabIndex = 4
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(164, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "日"
        '
        'cmbPg1_DeadlineTime
        '
        Me.cmbPg1_DeadlineTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg1_DeadlineTime.FormattingEnabled = True
        Me.cmbPg1_DeadlineTime.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbPg1_DeadlineTime.Location = New System.Drawing.Point(68, 17)
        Me.cmbPg1_DeadlineTime.MaxDropDownItems = 24
        Me.cmbPg1_DeadlineTime.Name = "cmbPg1_DeadlineTime"
        Me.cmbPg1_DeadlineTime.Size = New System.Drawing.Size(89, 20)
        Me.cmbPg1_DeadlineTime.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(164, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "月"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = m_strYearReport
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = m_strMonthReport
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = m_strDayReport
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(262, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "分"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(169, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "時"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "出力時刻"
        '
        'cmbPg1_TimeMinutes
        '
        Me.cmbPg1_TimeMinutes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg1_TimeMinutes.FormattingEnabled = True
        Me.cmbPg1_TimeMinutes.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cmbPg1_TimeMinutes.Location = New System.Drawing.Point(197, 32)
        Me.cmbPg1_TimeMinutes.MaxDropDownItems = 30
        Me.cmbPg1_TimeMinutes.Name = "cmbPg1_TimeMinutes"
        Me.cmbPg1_TimeMinutes.Size = New System.Drawing.Size(59, 20)
        Me.cmbPg1_TimeMinutes.TabIndex = 1
        '
        'cmbPg1_TimeHour
        '
        Me.cmbPg1_TimeHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg1_TimeHour.FormattingEnabled = True
        Me.cmbPg1_TimeHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cmbPg1_TimeHour.Location = New System.Drawing.Point(107, 32)
        Me.cmbPg1_TimeHour.MaxDropDownItems = 24
        Me.cmbPg1_TimeHour.Name = "cmbPg1_TimeHour"
        Me.cmbPg1_TimeHour.Size = New System.Drawing.Size(59, 20)
        Me.cmbPg1_TimeHour.TabIndex = 0
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Silver
        Me.GroupBox12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox12.Location = New System.Drawing.Point(10, 65)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(976, 3)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        '
        'tbPageLayout
        '
        Me.tbPageLayout.AutoScroll = True
        Me.tbPageLayout.Controls.Add(Me.btnPg2_Edit)
        Me.tbPageLayout.Controls.Add(Me.GroupBox20)
        Me.tbPageLayout.Controls.Add(Me.GroupBox19)
        Me.tbPageLayout.Controls.Add(Me.btnDelete)
        Me.tbPageLayout.Controls.Add(Me.txtPageSheetName)
        Me.tbPageLayout.Controls.Add(Me.Label63)
        Me.tbPageLayout.Controls.Add(Me.GroupBox17)
        Me.tbPageLayout.Controls.Add(Me.pnlPg2_Printed)
        Me.tbPageLayout.Controls.Add(Me.GroupBox7)
        Me.tbPageLayout.Controls.Add(Me.GroupBox6)
        Me.tbPageLayout.Controls.Add(Me.btnPg2_Refer)
        Me.tbPageLayout.Controls.Add(Me.GroupBox5)
        Me.tbPageLayout.Controls.Add(Me.GroupBox4)
        Me.tbPageLayout.Controls.Add(Me.ckPg2_PointIDVisible)
        Me.tbPageLayout.Controls.Add(Me.txtPg2_TemplatFileName)
        Me.tbPageLayout.Controls.Add(Me.Label24)
        Me.tbPageLayout.Controls.Add(Me.txtPg2_PageTitle)
        Me.tbPageLayout.Controls.Add(Me.Label18)
        Me.tbPageLayout.Controls.Add(Me.GroupBox3)
        Me.tbPageLayout.Controls.Add(Me.ckPg2_AutomaticMaking)
        Me.tbPageLayout.Controls.Add(Me.ckPg2_Effective)
        Me.tbPageLayout.Controls.Add(Me.numPg2_Page)
        Me.tbPageLayout.Controls.Add(Me.Label16)
        Me.tbPageLayout.Controls.Add(Me.btnPg2_PageList)
        Me.tbPageLayout.Controls.Add(Me.btnPg2_Delete)
        Me.tbPageLayout.Controls.Add(Me.btnPg2_Insert)
        Me.tbPageLayout.Controls.Add(Me.btnPg2_CopyBase)
        Me.tbPageLayout.Controls.Add(Me.btnPg2_Copy)
        Me.tbPageLayout.Controls.Add(Me.btnPg2_Exit)
        Me.tbPageLayout.Controls.Add(Me.btnPg2_Save)
        Me.tbPageLayout.Location = New System.Drawing.Point(4, 29)
        Me.tbPageLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.tbPageLayout.Name = "tbPageLayout"
        Me.tbPageLayout.Size = New System.Drawing.Size(1006, 552)
        Me.tbPageLayout.TabIndex = 1
        Me.tbPageLayout.Text = "ページレイアウト"
        Me.tbPageLayout.UseVisualStyleBackColor = True
        '
        'btnPg2_Edit
        '
        Me.btnPg2_Edit.AutoSize = True
        Me.btnPg2_Edit.Location = New System.Drawing.Point(488, 220)
        Me.btnPg2_Edit.Name = "btnPg2_Edit"
        Me.btnPg2_Edit.Size = New System.Drawing.Size(47, 25)
        Me.btnPg2_Edit.TabIndex = 50
        Me.btnPg2_Edit.Text = "編集"
        Me.btnPg2_Edit.UseVisualStyleBackColor = True
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove18)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove17)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove16)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove15)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove14)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove13)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove12)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove11)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove10)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove09)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove08)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove07)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove06)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove05)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove04)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove03)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove02)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove01)
        Me.GroupBox20.Controls.Add(Me.rdPg2_SumMove00)
        Me.GroupBox20.Location = New System.Drawing.Point(322, 28)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(109, 23)
        Me.GroupBox20.TabIndex = 49
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "合計桁移動"
        Me.GroupBox20.Visible = False
        '
        'rdPg2_SumMove18
        '
        Me.rdPg2_SumMove18.AutoSize = True
        Me.rdPg2_SumMove18.Location = New System.Drawing.Point(326, 33)
        Me.rdPg2_SumMove18.Name = "rdPg2_SumMove18"
        Me.rdPg2_SumMove18.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_SumMove18.TabIndex = 18
        Me.rdPg2_SumMove18.TabStop = True
        Me.rdPg2_SumMove18.Text = "-9"
        Me.rdPg2_SumMove18.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove17
        '
        Me.rdPg2_SumMove17.AutoSize = True
        Me.rdPg2_SumMove17.Location = New System.Drawing.Point(278, 32)
        Me.rdPg2_SumMove17.Name = "rdPg2_SumMove17"
        Me.rdPg2_SumMove17.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_SumMove17.TabIndex = 17
        Me.rdPg2_SumMove17.TabStop = True
        Me.rdPg2_SumMove17.Text = "-8"
        Me.rdPg2_SumMove17.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove16
        '
        Me.rdPg2_SumMove16.AutoSize = True
        Me.rdPg2_SumMove16.Location = New System.Drawing.Point(237, 33)
        Me.rdPg2_SumMove16.Name = "rdPg2_SumMove16"
        Me.rdPg2_SumMove16.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_SumMove16.TabIndex = 16
        Me.rdPg2_SumMove16.TabStop = True
        Me.rdPg2_SumMove16.Text = "-7"
        Me.rdPg2_SumMove16.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove15
        '
        Me.rdPg2_SumMove15.AutoSize = True
        Me.rdPg2_SumMove15.Location = New System.Drawing.Point(200, 33)
        Me.rdPg2_SumMove15.Name = "rdPg2_SumMove15"
        Me.rdPg2_SumMove15.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_SumMove15.TabIndex = 15
        Me.rdPg2_SumMove15.TabStop = True
        Me.rdPg2_SumMove15.Text = "-6"
        Me.rdPg2_SumMove15.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove14
        '
        Me.rdPg2_SumMove14.AutoSize = True
        Me.rdPg2_SumMove14.Location = New System.Drawing.Point(160, 32)
        Me.rdPg2_SumMove14.Name = "rdPg2_SumMove14"
        Me.rdPg2_SumMove14.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_SumMove14.TabIndex = 14
        Me.rdPg2_SumMove14.TabStop = True
        Me.rdPg2_SumMove14.Text = "-5"
        Me.rdPg2_SumMove14.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove13
        '
        Me.rdPg2_SumMove13.AutoSize = True
        Me.rdPg2_SumMove13.Location = New System.Drawing.Point(120, 33)
        Me.rdPg2_SumMove13.Name = "rdPg2_SumMove13"
        Me.rdPg2_SumMove13.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_SumMove13.TabIndex = 13
        Me.rdPg2_SumMove13.TabStop = True
        Me.rdPg2_SumMove13.Text = "-4"
        Me.rdPg2_SumMove13.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove12
        '
        Me.rdPg2_SumMove12.AutoSize = True
        Me.rdPg2_SumMove12.Location = New System.Drawing.Point(75, 33)
        Me.rdPg2_SumMove12.Name = "rdPg2_SumMove12"
        Me.rdPg2_SumMove12.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_SumMove12.TabIndex = 12
        Me.rdPg2_SumMove12.TabStop = True
        Me.rdPg2_SumMove12.Text = "-3"
        Me.rdPg2_SumMove12.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove11
        '
        Me.rdPg2_SumMove11.AutoSize = True
        Me.rdPg2_SumMove11.Location = New System.Drawing.Point(38, 33)
        Me.rdPg2_SumMove11.Name = "rdPg2_SumMove11"
        Me.rdPg2_SumMove11.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_SumMove11.TabIndex = 11
        Me.rdPg2_SumMove11.TabStop = True
        Me.rdPg2_SumMove11.Text = "-2"
        Me.rdPg2_SumMove11.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove10
        '
        Me.rdPg2_SumMove10.AutoSize = True
        Me.rdPg2_SumMove10.Location = New System.Drawing.Point(6, 33)
        Me.rdPg2_SumMove10.Name = "rdPg2_SumMove10"
        Me.rdPg2_SumMove10.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_SumMove10.TabIndex = 10
        Me.rdPg2_SumMove10.TabStop = True
        Me.rdPg2_SumMove10.Text = "-1"
        Me.rdPg2_SumMove10.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove09
        '
        Me.rdPg2_SumMove09.AutoSize = True
        Me.rdPg2_SumMove09.Location = New System.Drawing.Point(292, 19)
        Me.rdPg2_SumMove09.Name = "rdPg2_SumMove09"
        Me.rdPg2_SumMove09.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove09.TabIndex = 9
        Me.rdPg2_SumMove09.TabStop = True
        Me.rdPg2_SumMove09.Text = "0"
        Me.rdPg2_SumMove09.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove08
        '
        Me.rdPg2_SumMove08.AutoSize = True
        Me.rdPg2_SumMove08.Location = New System.Drawing.Point(264, 19)
        Me.rdPg2_SumMove08.Name = "rdPg2_SumMove08"
        Me.rdPg2_SumMove08.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove08.TabIndex = 8
        Me.rdPg2_SumMove08.TabStop = True
        Me.rdPg2_SumMove08.Text = "1"
        Me.rdPg2_SumMove08.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove07
        '
        Me.rdPg2_SumMove07.AutoSize = True
        Me.rdPg2_SumMove07.Location = New System.Drawing.Point(224, 19)
        Me.rdPg2_SumMove07.Name = "rdPg2_SumMove07"
        Me.rdPg2_SumMove07.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove07.TabIndex = 7
        Me.rdPg2_SumMove07.TabStop = True
        Me.rdPg2_SumMove07.Text = "2"
        Me.rdPg2_SumMove07.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove06
        '
        Me.rdPg2_SumMove06.AutoSize = True
        Me.rdPg2_SumMove06.Location = New System.Drawing.Point(194, 19)
        Me.rdPg2_SumMove06.Name = "rdPg2_SumMove06"
        Me.rdPg2_SumMove06.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove06.TabIndex = 6
        Me.rdPg2_SumMove06.TabStop = True
        Me.rdPg2_SumMove06.Text = "3"
        Me.rdPg2_SumMove06.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove05
        '
        Me.rdPg2_SumMove05.AutoSize = True
        Me.rdPg2_SumMove05.Location = New System.Drawing.Point(160, 19)
        Me.rdPg2_SumMove05.Name = "rdPg2_SumMove05"
        Me.rdPg2_SumMove05.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove05.TabIndex = 5
        Me.rdPg2_SumMove05.TabStop = True
        Me.rdPg2_SumMove05.Text = "4"
        Me.rdPg2_SumMove05.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove04
        '
        Me.rdPg2_SumMove04.AutoSize = True
        Me.rdPg2_SumMove04.Location = New System.Drawing.Point(132, 19)
        Me.rdPg2_SumMove04.Name = "rdPg2_SumMove04"
        Me.rdPg2_SumMove04.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove04.TabIndex = 4
        Me.rdPg2_SumMove04.TabStop = True
        Me.rdPg2_SumMove04.Text = "5"
        Me.rdPg2_SumMove04.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove03
        '
        Me.rdPg2_SumMove03.AutoSize = True
        Me.rdPg2_SumMove03.Location = New System.Drawing.Point(103, 19)
        Me.rdPg2_SumMove03.Name = "rdPg2_SumMove03"
        Me.rdPg2_SumMove03.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove03.TabIndex = 3
        Me.rdPg2_SumMove03.TabStop = True
        Me.rdPg2_SumMove03.Text = "6"
        Me.rdPg2_SumMove03.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove02
        '
        Me.rdPg2_SumMove02.AutoSize = True
        Me.rdPg2_SumMove02.Location = New System.Drawing.Point(75, 19)
        Me.rdPg2_SumMove02.Name = "rdPg2_SumMove02"
        Me.rdPg2_SumMove02.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove02.TabIndex = 2
        Me.rdPg2_SumMove02.TabStop = True
        Me.rdPg2_SumMove02.Text = "7"
        Me.rdPg2_SumMove02.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove01
        '
        Me.rdPg2_SumMove01.AutoSize = True
        Me.rdPg2_SumMove01.Location = New System.Drawing.Point(38, 19)
        Me.rdPg2_SumMove01.Name = "rdPg2_SumMove01"
        Me.rdPg2_SumMove01.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove01.TabIndex = 1
        Me.rdPg2_SumMove01.TabStop = True
        Me.rdPg2_SumMove01.Text = "8"
        Me.rdPg2_SumMove01.UseVisualStyleBackColor = True
        '
        'rdPg2_SumMove00
        '
        Me.rdPg2_SumMove00.AutoSize = True
        Me.rdPg2_SumMove00.Location = New System.Drawing.Point(6, 19)
        Me.rdPg2_SumMove00.Name = "rdPg2_SumMove00"
        Me.rdPg2_SumMove00.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_SumMove00.TabIndex = 0
        Me.rdPg2_SumMove00.TabStop = True
        Me.rdPg2_SumMove00.Text = "9"
        Me.rdPg2_SumMove00.UseVisualStyleBackColor = True
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.rdPg2_Calculate05)
        Me.GroupBox19.Controls.Add(Me.rdPg2_Calculate04)
        Me.GroupBox19.Controls.Add(Me.rdPg2_Calculate03)
        Me.GroupBox19.Controls.Add(Me.rdPg2_Calculate02)
        Me.GroupBox19.Controls.Add(Me.rdPg2_Calculate01)
        Me.GroupBox19.Location = New System.Drawing.Point(306, 7)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(63, 18)
        Me.GroupBox19.TabIndex = 48
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "演算子"
        Me.GroupBox19.Visible = False
        '
        'rdPg2_Calculate05
        '
        Me.rdPg2_Calculate05.AutoSize = True
        Me.rdPg2_Calculate05.Location = New System.Drawing.Point(94, 14)
        Me.rdPg2_Calculate05.Name = "rdPg2_Calculate05"
        Me.rdPg2_Calculate05.Size = New System.Drawing.Size(76, 16)
        Me.rdPg2_Calculate05.TabIndex = 4
        Me.rdPg2_Calculate05.TabStop = True
        Me.rdPg2_Calculate05.Text = "使用しない"
        Me.rdPg2_Calculate05.UseVisualStyleBackColor = True
        '
        'rdPg2_Calculate04
        '
        Me.rdPg2_Calculate04.AutoSize = True
        Me.rdPg2_Calculate04.Location = New System.Drawing.Point(54, 31)
        Me.rdPg2_Calculate04.Name = "rdPg2_Calculate04"
        Me.rdPg2_Calculate04.Size = New System.Drawing.Size(29, 16)
        Me.rdPg2_Calculate04.TabIndex = 3
        Me.rdPg2_Calculate04.TabStop = True
        Me.rdPg2_Calculate04.Text = "-"
        Me.rdPg2_Calculate04.UseVisualStyleBackColor = True
        '
        'rdPg2_Calculate03
        '
        Me.rdPg2_Calculate03.AutoSize = True
        Me.rdPg2_Calculate03.Location = New System.Drawing.Point(6, 31)
        Me.rdPg2_Calculate03.Name = "rdPg2_Calculate03"
        Me.rdPg2_Calculate03.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_Calculate03.TabIndex = 2
        Me.rdPg2_Calculate03.TabStop = True
        Me.rdPg2_Calculate03.Text = "＋"
        Me.rdPg2_Calculate03.UseVisualStyleBackColor = True
        '
        'rdPg2_Calculate02
        '
        Me.rdPg2_Calculate02.AutoSize = True
        Me.rdPg2_Calculate02.Location = New System.Drawing.Point(54, 14)
        Me.rdPg2_Calculate02.Name = "rdPg2_Calculate02"
        Me.rdPg2_Calculate02.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_Calculate02.TabIndex = 1
        Me.rdPg2_Calculate02.TabStop = True
        Me.rdPg2_Calculate02.Text = "÷"
        Me.rdPg2_Calculate02.UseVisualStyleBackColor = True
        '
        'rdPg2_Calculate01
        '
        Me.rdPg2_Calculate01.AutoSize = True
        Me.rdPg2_Calculate01.Location = New System.Drawing.Point(6, 14)
        Me.rdPg2_Calculate01.Name = "rdPg2_Calculate01"
        Me.rdPg2_Calculate01.Size = New System.Drawing.Size(35, 16)
        Me.rdPg2_Calculate01.TabIndex = 0
        Me.rdPg2_Calculate01.TabStop = True
        Me.rdPg2_Calculate01.Text = "×"
        Me.rdPg2_Calculate01.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.AutoSize = True
        Me.btnDelete.Location = New System.Drawing.Point(537, 220)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(47, 25)
        Me.btnDelete.TabIndex = 11
        Me.btnDelete.Text = "クリア"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'txtPageSheetName
        '
        Me.txtPageSheetName.Location = New System.Drawing.Point(668, 222)
        Me.txtPageSheetName.Name = "txtPageSheetName"
        Me.txtPageSheetName.Size = New System.Drawing.Size(318, 19)
        Me.txtPageSheetName.TabIndex = 12
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(589, 222)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(82, 19)
        Me.Label63.TabIndex = 24
        Me.Label63.Text = "ページシート名："
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.cmbPg2_ReportTypeD)
        Me.GroupBox17.Location = New System.Drawing.Point(15, 173)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(120, 43)
        Me.GroupBox17.TabIndex = 6
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "日報出力周期"
        '
        'cmbPg2_ReportTypeD
        '
        Me.cmbPg2_ReportTypeD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg2_ReportTypeD.FormattingEnabled = True
        Me.cmbPg2_ReportTypeD.Items.AddRange(New Object() {"1分", "5分", "10分", "15分", "30分", "60分"})
        Me.cmbPg2_ReportTypeD.Location = New System.Drawing.Point(21, 17)
        Me.cmbPg2_ReportTypeD.Name = "cmbPg2_ReportTypeD"
        Me.cmbPg2_ReportTypeD.Size = New System.Drawing.Size(80, 20)
        Me.cmbPg2_ReportTypeD.TabIndex = 2
        '
        'pnlPg2_Printed
        '
        Me.pnlPg2_Printed.Controls.Add(Me.ckPg2_AutomaticPrint)
        Me.pnlPg2_Printed.Location = New System.Drawing.Point(219, 31)
        Me.pnlPg2_Printed.Name = "pnlPg2_Printed"
        Me.pnlPg2_Printed.Size = New System.Drawing.Size(97, 25)
        Me.pnlPg2_Printed.TabIndex = 22
        '
        'ckPg2_AutomaticPrint
        '
        Me.ckPg2_AutomaticPrint.AutoSize = True
        Me.ckPg2_AutomaticPrint.Location = New System.Drawing.Point(2, 3)
        Me.ckPg2_AutomaticPrint.Name = "ckPg2_AutomaticPrint"
        Me.ckPg2_AutomaticPrint.Size = New System.Drawing.Size(72, 16)
        Me.ckPg2_AutomaticPrint.TabIndex = 3
        Me.ckPg2_AutomaticPrint.Text = "自動印刷"
        Me.ckPg2_AutomaticPrint.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.Panel2)
        Me.GroupBox7.Controls.Add(Me.Panel1)
        Me.GroupBox7.Controls.Add(Me.Label35)
        Me.GroupBox7.Controls.Add(Me.Label34)
        Me.GroupBox7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(15, 248)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox7.Size = New System.Drawing.Size(971, 298)
        Me.GroupBox7.TabIndex = 21
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "表示タグ選択"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(648, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 12)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "詳細設定"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.gridPg2_MasterPoint)
        Me.Panel2.Location = New System.Drawing.Point(4, 28)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(374, 267)
        Me.Panel2.TabIndex = 2
        '
        'gridPg2_MasterPoint
        '
        Me.gridPg2_MasterPoint.AllowDrop = True
        Me.gridPg2_MasterPoint.AllowUserToAddRows = False
        Me.gridPg2_MasterPoint.AllowUserToDeleteRows = False
        Me.gridPg2_MasterPoint.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridPg2_MasterPoint.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridPg2_MasterPoint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridPg2_MasterPoint.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn19})
        Me.gridPg2_MasterPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridPg2_MasterPoint.Location = New System.Drawing.Point(0, 0)
        Me.gridPg2_MasterPoint.Name = "gridPg2_MasterPoint"
        Me.gridPg2_MasterPoint.ReadOnly = True
        Me.gridPg2_MasterPoint.RowHeadersVisible = False
        Me.gridPg2_MasterPoint.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridPg2_MasterPoint.RowTemplate.Height = 21
        Me.gridPg2_MasterPoint.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridPg2_MasterPoint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridPg2_MasterPoint.Size = New System.Drawing.Size(374, 267)
        Me.gridPg2_MasterPoint.TabIndex = 15
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn16.HeaderText = "No."
        Me.DataGridViewTextBoxColumn16.MaxInputLength = 4
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Visible = False
        Me.DataGridViewTextBoxColumn16.Width = 30
        '
        'DataGridViewTextBoxColumn18
        '
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridViewTextBoxColumn18.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn18.HeaderText = "タグ名称"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn18.Width = 190
        '
        'DataGridViewTextBoxColumn22
        '
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.DataGridViewTextBoxColumn22.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn22.HeaderText = "収集ファイル名"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn22.Visible = False
        Me.DataGridViewTextBoxColumn22.Width = 5
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn23.HeaderText = "ファイルタイプ"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        Me.DataGridViewTextBoxColumn23.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn23.Visible = False
        Me.DataGridViewTextBoxColumn23.Width = 5
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        DataGridViewCellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn17.HeaderText = "タグID"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 190
        '
        'DataGridViewTextBoxColumn19
        '
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DataGridViewTextBoxColumn19.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn19.HeaderText = "単位"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn19.Width = 70
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.gridPg2_SelectPoint)
        Me.Panel1.Location = New System.Drawing.Point(383, 28)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(584, 267)
        Me.Panel1.TabIndex = 2
        '
        'gridPg2_SelectPoint
        '
        Me.gridPg2_SelectPoint.AllowDrop = True
        Me.gridPg2_SelectPoint.AllowUserToAddRows = False
        Me.gridPg2_SelectPoint.AllowUserToDeleteRows = False
        Me.gridPg2_SelectPoint.AllowUserToResizeRows = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridPg2_SelectPoint.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gridPg2_SelectPoint.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridPg2_SelectPoint.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column7, Me.Column8, Me.Column2, Me.Column4, Me.Column5, Me.Column6, Me.Column9, Me.Column10, Me.Column11, Me.Column13})
        Me.gridPg2_SelectPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gridPg2_SelectPoint.Location = New System.Drawing.Point(0, 0)
        Me.gridPg2_SelectPoint.Name = "gridPg2_SelectPoint"
        Me.gridPg2_SelectPoint.RowHeadersVisible = False
        Me.gridPg2_SelectPoint.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridPg2_SelectPoint.RowTemplate.Height = 21
        Me.gridPg2_SelectPoint.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridPg2_SelectPoint.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridPg2_SelectPoint.Size = New System.Drawing.Size(584, 267)
        Me.gridPg2_SelectPoint.TabIndex = 16
        '
        'Column1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.HeaderText = "No."
        Me.Column1.MaxInputLength = 4
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Visible = False
        Me.Column1.Width = 30
        '
        'Column3
        '
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column3.HeaderText = "タグ名称"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 190
        '
        'Column7
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column7.HeaderText = "収集ファイル名"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Visible = False
        Me.Column7.Width = 5
        '
        'Column8
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column8.HeaderText = "ファイルタイプ"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Visible = False
        Me.Column8.Width = 5
        '
        'Column2
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(223, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column2.HeaderText = "タグID"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 190
        '
        'Column4
        '
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column4.HeaderText = "単位"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 75
        '
        'Column5
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column5.HeaderText = "小数桁"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 62
        '
        'Column6
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column6.HeaderText = "係数"
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 62
        '
        'Column9
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle11
        Me.Column9.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Column9.HeaderText = "演算子"
        Me.Column9.Name = "Column9"
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column9.Width = 70
        '
        'Column10
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.Black
        Me.Column10.DefaultCellStyle = DataGridViewCellStyle18
        Me.Column10.HeaderText = "定数値"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 70
        '
        'Column11
        '
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Black
        Me.Column11.DefaultCellStyle = DataGridViewCellStyle19
        Me.Column11.HeaderText = "収集ファイル名"
        Me.Column11.Name = "Column11"
        Me.Column11.ReadOnly = True
        Me.Column11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column11.Width = 110
        '
        'Column13
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column13.DefaultCellStyle = DataGridViewCellStyle20
        Me.Column13.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.Column13.HeaderText = "合計移動桁"
        Me.Column13.Name = "Column13"
        Me.Column13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(96, 10)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(205, 13)
        Me.Label35.TabIndex = 1
        Me.Label35.Text = "タグマスタ"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(331, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(551, 63)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "表示タグ"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label34.Visible = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.GroupBox21)
        Me.GroupBox6.Controls.Add(Me.Label37)
        Me.GroupBox6.Controls.Add(Me.Label30)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.Label32)
        Me.GroupBox6.Controls.Add(Me.Label29)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.numPg2_DateCol)
        Me.GroupBox6.Controls.Add(Me.numPg2_DateRow)
        Me.GroupBox6.Controls.Add(Me.numPg2_TitleCol)
        Me.GroupBox6.Controls.Add(Me.Label28)
        Me.GroupBox6.Controls.Add(Me.numPg2_TitleRow)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(141, 98)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(689, 118)
        Me.GroupBox6.TabIndex = 7
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "表示レイアウト設定"
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label33)
        Me.GroupBox21.Controls.Add(Me.Label66)
        Me.GroupBox21.Controls.Add(Me.numPg2_DataCol)
        Me.GroupBox21.Controls.Add(Me.Label65)
        Me.GroupBox21.Controls.Add(Me.numPg2_DataRow)
        Me.GroupBox21.Controls.Add(Me.Label31)
        Me.GroupBox21.Controls.Add(Me.numPg2_StatisticsDataCol)
        Me.GroupBox21.Controls.Add(Me.numPg2_StatisticsDataRow)
        Me.GroupBox21.Controls.Add(Me.numPg2_CollectionDataCol)
        Me.GroupBox21.Controls.Add(Me.numPg2_CollectionDataRow)
        Me.GroupBox21.Controls.Add(Me.numPg2_DateDataCol)
        Me.GroupBox21.Controls.Add(Me.numPg2_DateDataRow)
        Me.GroupBox21.Controls.Add(Me.numPg2_FindingCol)
        Me.GroupBox21.Controls.Add(Me.numPg2_FindingRow)
        Me.GroupBox21.Controls.Add(Me.Label60)
        Me.GroupBox21.Controls.Add(Me.Label61)
        Me.GroupBox21.Controls.Add(Me.Label62)
        Me.GroupBox21.Controls.Add(Me.Label43)
        Me.GroupBox21.Controls.Add(Me.Label53)
        Me.GroupBox21.Controls.Add(Me.Label54)
        Me.GroupBox21.Controls.Add(Me.Label55)
        Me.GroupBox21.Controls.Add(Me.Label56)
        Me.GroupBox21.Controls.Add(Me.Label57)
        Me.GroupBox21.Controls.Add(Me.Label58)
        Me.GroupBox21.Controls.Add(Me.Label59)
        Me.GroupBox21.Location = New System.Drawing.Point(219, 4)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(462, 105)
        Me.GroupBox21.TabIndex = 51
        Me.GroupBox21.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(214, 19)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(18, 12)
        Me.Label33.TabIndex = 14
        Me.Label33.Text = "列"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.Location = New System.Drawing.Point(136, 19)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(18, 12)
        Me.Label66.TabIndex = 52
        Me.Label66.Text = "行"
        '
        'numPg2_DataCol
        '
        Me.numPg2_DataCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numPg2_DataCol.Location = New System.Drawing.Point(157, 14)
        Me.numPg2_DataCol.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_DataCol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_DataCol.Name = "numPg2_DataCol"
        Me.numPg2_DataCol.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_DataCol.TabIndex = 13
        Me.numPg2_DataCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_DataCol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(446, 47)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(17, 12)
        Me.Label65.TabIndex = 51
        Me.Label65.Text = "列"
        '
        'numPg2_DataRow
        '
        Me.numPg2_DataRow.BackColor = System.Drawing.Color.White
        Me.numPg2_DataRow.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numPg2_DataRow.Location = New System.Drawing.Point(79, 14)
        Me.numPg2_DataRow.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_DataRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_DataRow.Name = "numPg2_DataRow"
        Me.numPg2_DataRow.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_DataRow.TabIndex = 11
        Me.numPg2_DataRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_DataRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.Location = New System.Drawing.Point(27, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(56, 12)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "データ部："
        '
        'numPg2_StatisticsDataCol
        '
        Me.numPg2_StatisticsDataCol.Location = New System.Drawing.Point(389, 68)
        Me.numPg2_StatisticsDataCol.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_StatisticsDataCol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_StatisticsDataCol.Name = "numPg2_StatisticsDataCol"
        Me.numPg2_StatisticsDataCol.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_StatisticsDataCol.TabIndex = 50
        Me.numPg2_StatisticsDataCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_StatisticsDataCol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPg2_StatisticsDataRow
        '
        Me.numPg2_StatisticsDataRow.Location = New System.Drawing.Point(312, 69)
        Me.numPg2_StatisticsDataRow.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_StatisticsDataRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_StatisticsDataRow.Name = "numPg2_StatisticsDataRow"
        Me.numPg2_StatisticsDataRow.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_StatisticsDataRow.TabIndex = 49
        Me.numPg2_StatisticsDataRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_StatisticsDataRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPg2_CollectionDataCol
        '
        Me.numPg2_CollectionDataCol.Location = New System.Drawing.Point(390, 41)
        Me.numPg2_CollectionDataCol.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_CollectionDataCol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_CollectionDataCol.Name = "numPg2_CollectionDataCol"
        Me.numPg2_CollectionDataCol.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_CollectionDataCol.TabIndex = 48
        Me.numPg2_CollectionDataCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_CollectionDataCol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPg2_CollectionDataRow
        '
        Me.numPg2_CollectionDataRow.Location = New System.Drawing.Point(312, 41)
        Me.numPg2_CollectionDataRow.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_CollectionDataRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_CollectionDataRow.Name = "numPg2_CollectionDataRow"
        Me.numPg2_CollectionDataRow.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_CollectionDataRow.TabIndex = 47
        Me.numPg2_CollectionDataRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_CollectionDataRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPg2_DateDataCol
        '
        Me.numPg2_DateDataCol.Location = New System.Drawing.Point(157, 69)
        Me.numPg2_DateDataCol.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_DateDataCol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_DateDataCol.Name = "numPg2_DateDataCol"
        Me.numPg2_DateDataCol.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_DateDataCol.TabIndex = 46
        Me.numPg2_DateDataCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_DateDataCol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPg2_DateDataRow
        '
        Me.numPg2_DateDataRow.Location = New System.Drawing.Point(79, 69)
        Me.numPg2_DateDataRow.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_DateDataRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_DateDataRow.Name = "numPg2_DateDataRow"
        Me.numPg2_DateDataRow.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_DateDataRow.TabIndex = 45
        Me.numPg2_DateDataRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_DateDataRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPg2_FindingCol
        '
        Me.numPg2_FindingCol.Location = New System.Drawing.Point(157, 41)
        Me.numPg2_FindingCol.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_FindingCol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_FindingCol.Name = "numPg2_FindingCol"
        Me.numPg2_FindingCol.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_FindingCol.TabIndex = 44
        Me.numPg2_FindingCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_FindingCol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPg2_FindingRow
        '
        Me.numPg2_FindingRow.Location = New System.Drawing.Point(79, 41)
        Me.numPg2_FindingRow.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numPg2_FindingRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_FindingRow.Name = "numPg2_FindingRow"
        Me.numPg2_FindingRow.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_FindingRow.TabIndex = 43
        Me.numPg2_FindingRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_FindingRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(446, 74)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(17, 12)
        Me.Label60.TabIndex = 34
        Me.Label60.Text = "列"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(369, 74)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(17, 12)
        Me.Label61.TabIndex = 32
        Me.Label61.Text = "行"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(240, 74)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(75, 12)
        Me.Label62.TabIndex = 30
        Me.Label62.Text = "統計データ部："
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(214, 74)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(17, 12)
        Me.Label43.TabIndex = 24
        Me.Label43.Text = "列"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(214, 46)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(17, 12)
        Me.Label53.TabIndex = 19
        Me.Label53.Text = "列"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(369, 46)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(17, 12)
        Me.Label54.TabIndex = 27
        Me.Label54.Text = "行"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(136, 73)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(17, 12)
        Me.Label55.TabIndex = 22
        Me.Label55.Text = "行"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(136, 46)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(17, 12)
        Me.Label56.TabIndex = 17
        Me.Label56.Text = "行"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(240, 47)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(75, 12)
        Me.Label57.TabIndex = 25
        Me.Label57.Text = "収集データ部："
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(7, 74)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(75, 12)
        Me.Label58.TabIndex = 20
        Me.Label58.Text = "日時データ部："
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(26, 46)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(56, 12)
        Me.Label59.TabIndex = 15
        Me.Label59.Text = "見出し部："
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(660, 49)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(17, 12)
        Me.Label37.TabIndex = 29
        Me.Label37.Text = "列"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(196, 50)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(17, 12)
        Me.Label30.TabIndex = 9
        Me.Label30.Text = "列"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(196, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(17, 12)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "列"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(349, 20)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 12)
        Me.Label32.TabIndex = 12
        Me.Label32.Text = "行"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(118, 50)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 12)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "行"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(118, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 12)
        Me.Label26.TabIndex = 2
        Me.Label26.Text = "行"
        '
        'numPg2_DateCol
        '
        Me.numPg2_DateCol.Location = New System.Drawing.Point(139, 46)
        Me.numPg2_DateCol.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_DateCol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_DateCol.Name = "numPg2_DateCol"
        Me.numPg2_DateCol.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_DateCol.TabIndex = 8
        Me.numPg2_DateCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_DateCol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPg2_DateRow
        '
        Me.numPg2_DateRow.Location = New System.Drawing.Point(61, 46)
        Me.numPg2_DateRow.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.numPg2_DateRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_DateRow.Name = "numPg2_DateRow"
        Me.numPg2_DateRow.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_DateRow.TabIndex = 6
        Me.numPg2_DateRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_DateRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'numPg2_TitleCol
        '
        Me.numPg2_TitleCol.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.numPg2_TitleCol.Location = New System.Drawing.Point(139, 17)
        Me.numPg2_TitleCol.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numPg2_TitleCol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_TitleCol.Name = "numPg2_TitleCol"
        Me.numPg2_TitleCol.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_TitleCol.TabIndex = 3
        Me.numPg2_TitleCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_TitleCol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(5, 51)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 12)
        Me.Label28.TabIndex = 5
        Me.Label28.Text = "対象日時："
        '
        'numPg2_TitleRow
        '
        Me.numPg2_TitleRow.Location = New System.Drawing.Point(61, 18)
        Me.numPg2_TitleRow.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numPg2_TitleRow.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_TitleRow.Name = "numPg2_TitleRow"
        Me.numPg2_TitleRow.Size = New System.Drawing.Size(55, 19)
        Me.numPg2_TitleRow.TabIndex = 1
        Me.numPg2_TitleRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_TitleRow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(18, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(46, 12)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "タイトル："
        '
        'btnPg2_Refer
        '
        Me.btnPg2_Refer.AutoSize = True
        Me.btnPg2_Refer.Location = New System.Drawing.Point(439, 220)
        Me.btnPg2_Refer.Name = "btnPg2_Refer"
        Me.btnPg2_Refer.Size = New System.Drawing.Size(47, 25)
        Me.btnPg2_Refer.TabIndex = 10
        Me.btnPg2_Refer.Text = "参照"
        Me.btnPg2_Refer.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.cmbPg2_Line4)
        Me.GroupBox5.Controls.Add(Me.cmbPg2_Line3)
        Me.GroupBox5.Controls.Add(Me.cmbPg2_Line2)
        Me.GroupBox5.Controls.Add(Me.cmbPg2_Line1)
        Me.GroupBox5.Location = New System.Drawing.Point(836, 100)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(150, 116)
        Me.GroupBox5.TabIndex = 8
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "集計項目"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(11, 87)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(37, 12)
        Me.Label23.TabIndex = 6
        Me.Label23.Text = "４行目"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(11, 65)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 12)
        Me.Label22.TabIndex = 4
        Me.Label22.Text = "３行目"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(11, 42)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(37, 12)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "２行目"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(11, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 12)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "１行目"
        '
        'cmbPg2_Line4
        '
        Me.cmbPg2_Line4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg2_Line4.FormattingEnabled = True
        Me.cmbPg2_Line4.Items.AddRange(New Object() {"なし", "平均値", "合計", "最大値", "最小値", "最終値"})
        Me.cmbPg2_Line4.Location = New System.Drawing.Point(62, 84)
        Me.cmbPg2_Line4.Name = "cmbPg2_Line4"
        Me.cmbPg2_Line4.Size = New System.Drawing.Size(80, 20)
        Me.cmbPg2_Line4.TabIndex = 7
        '
        'cmbPg2_Line3
        '
        Me.cmbPg2_Line3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg2_Line3.FormattingEnabled = True
        Me.cmbPg2_Line3.Items.AddRange(New Object() {"なし", "平均値", "合計", "最大値", "最小値", "最終値"})
        Me.cmbPg2_Line3.Location = New System.Drawing.Point(62, 62)
        Me.cmbPg2_Line3.Name = "cmbPg2_Line3"
        Me.cmbPg2_Line3.Size = New System.Drawing.Size(80, 20)
        Me.cmbPg2_Line3.TabIndex = 5
        '
        'cmbPg2_Line2
        '
        Me.cmbPg2_Line2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg2_Line2.FormattingEnabled = True
        Me.cmbPg2_Line2.Items.AddRange(New Object() {"なし", "平均値", "合計", "最大値", "最小値", "最終値"})
        Me.cmbPg2_Line2.Location = New System.Drawing.Point(62, 39)
        Me.cmbPg2_Line2.Name = "cmbPg2_Line2"
        Me.cmbPg2_Line2.Size = New System.Drawing.Size(80, 20)
        Me.cmbPg2_Line2.TabIndex = 3
        '
        'cmbPg2_Line1
        '
        Me.cmbPg2_Line1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg2_Line1.FormattingEnabled = True
        Me.cmbPg2_Line1.Items.AddRange(New Object() {"なし", "平均値", "合計", "最大値", "最小値", "最終値"})
        Me.cmbPg2_Line1.Location = New System.Drawing.Point(62, 16)
        Me.cmbPg2_Line1.Name = "cmbPg2_Line1"
        Me.cmbPg2_Line1.Size = New System.Drawing.Size(80, 20)
        Me.cmbPg2_Line1.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.opPg2_ReportTypeC)
        Me.GroupBox4.Controls.Add(Me.pnlPg2_Cycle)
        Me.GroupBox4.Controls.Add(Me.opPg2_ReportTypeY)
        Me.GroupBox4.Controls.Add(Me.opPg2_ReportTypeM)
        Me.GroupBox4.Controls.Add(Me.opPg2_ReportTypeD)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 97)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(120, 73)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "レポート種別"
        '
        'opPg2_ReportTypeC
        '
        Me.opPg2_ReportTypeC.AutoSize = True
        Me.opPg2_ReportTypeC.Location = New System.Drawing.Point(79, 21)
        Me.opPg2_ReportTypeC.Margin = New System.Windows.Forms.Padding(0)
        Me.opPg2_ReportTypeC.Name = "opPg2_ReportTypeC"
        Me.opPg2_ReportTypeC.Size = New System.Drawing.Size(46, 16)
        Me.opPg2_ReportTypeC.TabIndex = 3
        Me.opPg2_ReportTypeC.TabStop = True
        Me.opPg2_ReportTypeC.Text = "CSV"
        Me.opPg2_ReportTypeC.UseVisualStyleBackColor = True
        Me.opPg2_ReportTypeC.Visible = False
        '
        'pnlPg2_Cycle
        '
        Me.pnlPg2_Cycle.Controls.Add(Me.lblPg2_Cycle)
        Me.pnlPg2_Cycle.Controls.Add(Me.cmbPg2_Cycle)
        Me.pnlPg2_Cycle.Enabled = False
        Me.pnlPg2_Cycle.Location = New System.Drawing.Point(81, 111)
        Me.pnlPg2_Cycle.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlPg2_Cycle.Name = "pnlPg2_Cycle"
        Me.pnlPg2_Cycle.Size = New System.Drawing.Size(48, 19)
        Me.pnlPg2_Cycle.TabIndex = 4
        Me.pnlPg2_Cycle.Visible = False
        '
        'lblPg2_Cycle
        '
        Me.lblPg2_Cycle.AutoSize = True
        Me.lblPg2_Cycle.Location = New System.Drawing.Point(5, 7)
        Me.lblPg2_Cycle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPg2_Cycle.Name = "lblPg2_Cycle"
        Me.lblPg2_Cycle.Size = New System.Drawing.Size(57, 12)
        Me.lblPg2_Cycle.TabIndex = 0
        Me.lblPg2_Cycle.Text = "データ周期"
        '
        'cmbPg2_Cycle
        '
        Me.cmbPg2_Cycle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg2_Cycle.FormattingEnabled = True
        Me.cmbPg2_Cycle.Items.AddRange(New Object() {"1分", "5分", "10分", "15分", "30分", "60分"})
        Me.cmbPg2_Cycle.Location = New System.Drawing.Point(85, 3)
        Me.cmbPg2_Cycle.MaxDropDownItems = 6
        Me.cmbPg2_Cycle.Name = "cmbPg2_Cycle"
        Me.cmbPg2_Cycle.Size = New System.Drawing.Size(63, 20)
        Me.cmbPg2_Cycle.TabIndex = 1
        '
        'opPg2_ReportTypeY
        '
        Me.opPg2_ReportTypeY.AutoSize = True
        Me.opPg2_ReportTypeY.Location = New System.Drawing.Point(22, 50)
        Me.opPg2_ReportTypeY.Margin = New System.Windows.Forms.Padding(0)
        Me.opPg2_ReportTypeY.Name = "opPg2_ReportTypeY"
        Me.opPg2_ReportTypeY.Size = New System.Drawing.Size(47, 16)
        Me.opPg2_ReportTypeY.TabIndex = 7
        Me.opPg2_ReportTypeY.TabStop = True
        Me.opPg2_ReportTypeY.Text = m_strYearReport
        Me.opPg2_ReportTypeY.UseVisualStyleBackColor = True
        '
        'opPg2_ReportTypeM
        '
        Me.opPg2_ReportTypeM.AutoSize = True
        Me.opPg2_ReportTypeM.Location = New System.Drawing.Point(22, 33)
        Me.opPg2_ReportTypeM.Margin = New System.Windows.Forms.Padding(0)
        Me.opPg2_ReportTypeM.Name = "opPg2_ReportTypeM"
        Me.opPg2_ReportTypeM.Size = New System.Drawing.Size(47, 16)
        Me.opPg2_ReportTypeM.TabIndex = 6
        Me.opPg2_ReportTypeM.TabStop = True
        Me.opPg2_ReportTypeM.Text = m_strMonthReport
        Me.opPg2_ReportTypeM.UseVisualStyleBackColor = True
        '
        'opPg2_ReportTypeD
        '
        Me.opPg2_ReportTypeD.AutoSize = True
        Me.opPg2_ReportTypeD.Location = New System.Drawing.Point(22, 16)
        Me.opPg2_ReportTypeD.Name = "opPg2_ReportTypeD"
        Me.opPg2_ReportTypeD.Size = New System.Drawing.Size(47, 16)
        Me.opPg2_ReportTypeD.TabIndex = 5
        Me.opPg2_ReportTypeD.TabStop = True
        Me.opPg2_ReportTypeD.Text = m_strDayReport
        Me.opPg2_ReportTypeD.UseVisualStyleBackColor = True
        '
        'ckPg2_PointIDVisible
        '
        Me.ckPg2_PointIDVisible.Location = New System.Drawing.Point(988, 289)
        Me.ckPg2_PointIDVisible.Name = "ckPg2_PointIDVisible"
        Me.ckPg2_PointIDVisible.Size = New System.Drawing.Size(10, 11)
        Me.ckPg2_PointIDVisible.TabIndex = 14
        Me.ckPg2_PointIDVisible.Text = "ポイントID　非表示"
        Me.ckPg2_PointIDVisible.UseVisualStyleBackColor = True
        Me.ckPg2_PointIDVisible.Visible = False
        '
        'txtPg2_TemplatFileName
        '
        Me.txtPg2_TemplatFileName.Location = New System.Drawing.Point(108, 223)
        Me.txtPg2_TemplatFileName.Name = "txtPg2_TemplatFileName"
        Me.txtPg2_TemplatFileName.ReadOnly = True
        Me.txtPg2_TemplatFileName.Size = New System.Drawing.Size(328, 19)
        Me.txtPg2_TemplatFileName.TabIndex = 9
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(18, 226)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(127, 16)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "優先テンプレート："
        '
        'txtPg2_PageTitle
        '
        Me.txtPg2_PageTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPg2_PageTitle.Location = New System.Drawing.Point(96, 74)
        Me.txtPg2_PageTitle.Name = "txtPg2_PageTitle"
        Me.txtPg2_PageTitle.Size = New System.Drawing.Size(890, 19)
        Me.txtPg2_PageTitle.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(13, 77)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 12)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "ページタイトル"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Silver
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox3.Location = New System.Drawing.Point(10, 65)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(976, 3)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        '
        'ckPg2_AutomaticMaking
        '
        Me.ckPg2_AutomaticMaking.AutoSize = True
        Me.ckPg2_AutomaticMaking.Location = New System.Drawing.Point(135, 35)
        Me.ckPg2_AutomaticMaking.Name = "ckPg2_AutomaticMaking"
        Me.ckPg2_AutomaticMaking.Size = New System.Drawing.Size(72, 16)
        Me.ckPg2_AutomaticMaking.TabIndex = 2
        Me.ckPg2_AutomaticMaking.Text = "自動作成"
        Me.ckPg2_AutomaticMaking.UseVisualStyleBackColor = True
        '
        'ckPg2_Effective
        '
        Me.ckPg2_Effective.AutoSize = True
        Me.ckPg2_Effective.Location = New System.Drawing.Point(135, 13)
        Me.ckPg2_Effective.Margin = New System.Windows.Forms.Padding(0)
        Me.ckPg2_Effective.Name = "ckPg2_Effective"
        Me.ckPg2_Effective.Size = New System.Drawing.Size(76, 16)
        Me.ckPg2_Effective.TabIndex = 1
        Me.ckPg2_Effective.Text = "有効にする"
        Me.ckPg2_Effective.UseVisualStyleBackColor = True
        '
        'numPg2_Page
        '
        Me.numPg2_Page.Location = New System.Drawing.Point(65, 14)
        Me.numPg2_Page.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.numPg2_Page.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPg2_Page.Name = "numPg2_Page"
        Me.numPg2_Page.Size = New System.Drawing.Size(60, 19)
        Me.numPg2_Page.TabIndex = 0
        Me.numPg2_Page.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg2_Page.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(12, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 12)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "ページ"
        '
        'btnPg2_PageList
        '
        Me.btnPg2_PageList.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btnPg2_PageList.BackgroundImage = CType(resources.GetObject("btnPg2_PageList.BackgroundImage"), System.Drawing.Image)
        Me.btnPg2_PageList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPg2_PageList.Location = New System.Drawing.Point(526, 11)
        Me.btnPg2_PageList.Name = "btnPg2_PageList"
        Me.btnPg2_PageList.Size = New System.Drawing.Size(48, 48)
        Me.btnPg2_PageList.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.btnPg2_PageList, "ページ一覧")
        Me.btnPg2_PageList.UseVisualStyleBackColor = True
        '
        'btnPg2_Delete
        '
        Me.btnPg2_Delete.FlatAppearance.BorderSize = 0
        Me.btnPg2_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg2_Delete.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg2_Delete.Image = CType(resources.GetObject("btnPg2_Delete.Image"), System.Drawing.Image)
        Me.btnPg2_Delete.Location = New System.Drawing.Point(858, 3)
        Me.btnPg2_Delete.Name = "btnPg2_Delete"
        Me.btnPg2_Delete.Size = New System.Drawing.Size(61, 61)
        Me.btnPg2_Delete.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.btnPg2_Delete, "削除")
        Me.btnPg2_Delete.UseVisualStyleBackColor = True
        '
        'btnPg2_Insert
        '
        Me.btnPg2_Insert.FlatAppearance.BorderSize = 0
        Me.btnPg2_Insert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg2_Insert.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPg2_Insert.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg2_Insert.Image = CType(resources.GetObject("btnPg2_Insert.Image"), System.Drawing.Image)
        Me.btnPg2_Insert.Location = New System.Drawing.Point(724, 3)
        Me.btnPg2_Insert.Name = "btnPg2_Insert"
        Me.btnPg2_Insert.Size = New System.Drawing.Size(61, 61)
        Me.btnPg2_Insert.TabIndex = 44
        Me.ToolTip1.SetToolTip(Me.btnPg2_Insert, "新規挿入")
        Me.btnPg2_Insert.UseVisualStyleBackColor = True
        '
        'btnPg2_CopyBase
        '
        Me.btnPg2_CopyBase.FlatAppearance.BorderSize = 0
        Me.btnPg2_CopyBase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg2_CopyBase.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPg2_CopyBase.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg2_CopyBase.Image = CType(resources.GetObject("btnPg2_CopyBase.Image"), System.Drawing.Image)
        Me.btnPg2_CopyBase.Location = New System.Drawing.Point(590, 3)
        Me.btnPg2_CopyBase.Name = "btnPg2_CopyBase"
        Me.btnPg2_CopyBase.Size = New System.Drawing.Size(61, 61)
        Me.btnPg2_CopyBase.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.btnPg2_CopyBase, "コピー")
        Me.btnPg2_CopyBase.UseVisualStyleBackColor = True
        '
        'btnPg2_Copy
        '
        Me.btnPg2_Copy.FlatAppearance.BorderSize = 0
        Me.btnPg2_Copy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg2_Copy.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPg2_Copy.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg2_Copy.Image = CType(resources.GetObject("btnPg2_Copy.Image"), System.Drawing.Image)
        Me.btnPg2_Copy.Location = New System.Drawing.Point(657, 3)
        Me.btnPg2_Copy.Name = "btnPg2_Copy"
        Me.btnPg2_Copy.Size = New System.Drawing.Size(61, 61)
        Me.btnPg2_Copy.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me.btnPg2_Copy, "ページ挿入")
        Me.btnPg2_Copy.UseVisualStyleBackColor = True
        '
        'btnPg2_Exit
        '
        Me.btnPg2_Exit.FlatAppearance.BorderSize = 0
        Me.btnPg2_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg2_Exit.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg2_Exit.Image = CType(resources.GetObject("btnPg2_Exit.Image"), System.Drawing.Image)
        Me.btnPg2_Exit.Location = New System.Drawing.Point(925, 3)
        Me.btnPg2_Exit.Name = "btnPg2_Exit"
        Me.btnPg2_Exit.Size = New System.Drawing.Size(61, 61)
        Me.btnPg2_Exit.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me.btnPg2_Exit, "終了")
        Me.btnPg2_Exit.UseVisualStyleBackColor = True
        '
        'btnPg2_Save
        '
        Me.btnPg2_Save.FlatAppearance.BorderSize = 0
        Me.btnPg2_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg2_Save.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg2_Save.Image = CType(resources.GetObject("btnPg2_Save.Image"), System.Drawing.Image)
        Me.btnPg2_Save.Location = New System.Drawing.Point(791, 3)
        Me.btnPg2_Save.Name = "btnPg2_Save"
        Me.btnPg2_Save.Size = New System.Drawing.Size(61, 61)
        Me.btnPg2_Save.TabIndex = 46
        Me.ToolTip1.SetToolTip(Me.btnPg2_Save, "保存")
        Me.btnPg2_Save.UseVisualStyleBackColor = True
        '
        'tbPointSetting
        '
        Me.tbPointSetting.AutoScroll = True
        Me.tbPointSetting.Controls.Add(Me.GroupBox11)
        Me.tbPointSetting.Controls.Add(Me.GroupBox10)
        Me.tbPointSetting.Controls.Add(Me.txtPg3_FileType)
        Me.tbPointSetting.Controls.Add(Me.GroupBox9)
        Me.tbPointSetting.Controls.Add(Me.pnReport)
        Me.tbPointSetting.Controls.Add(Me.txtPg3_Delete)
        Me.tbPointSetting.Controls.Add(Me.txtPg3_Modify)
        Me.tbPointSetting.Controls.Add(Me.GroupBox8)
        Me.tbPointSetting.Controls.Add(Me.numPg3_PointNo)
        Me.tbPointSetting.Controls.Add(Me.Label36)
        Me.tbPointSetting.Controls.Add(Me.btnPg3_Exit)
        Me.tbPointSetting.Controls.Add(Me.btnPg3_Save)
        Me.tbPointSetting.Controls.Add(Me.btnPg3_Delete)
        Me.tbPointSetting.Controls.Add(Me.btnPg3_Copy)
        Me.tbPointSetting.Controls.Add(Me.btnPg3_Paste)
        Me.tbPointSetting.Location = New System.Drawing.Point(4, 29)
        Me.tbPointSetting.Margin = New System.Windows.Forms.Padding(0)
        Me.tbPointSetting.Name = "tbPointSetting"
        Me.tbPointSetting.Size = New System.Drawing.Size(1006, 552)
        Me.tbPointSetting.TabIndex = 2
        Me.tbPointSetting.Text = "データタグ設定"
        Me.tbPointSetting.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox11.Controls.Add(Me.btnPg3_EquipmentList)
        Me.GroupBox11.Controls.Add(Me.Label19)
        Me.GroupBox11.Controls.Add(Me.cmbPg3_TagetEquipment)
        Me.GroupBox11.Controls.Add(Me.ckPg3_TransferFile)
        Me.GroupBox11.Controls.Add(Me.txtPg3_SaveFolder)
        Me.GroupBox11.Controls.Add(Me.txtPg3_IPAddress)
        Me.GroupBox11.Controls.Add(Me.Label47)
        Me.GroupBox11.Controls.Add(Me.txtPg3_Password)
        Me.GroupBox11.Controls.Add(Me.Label51)
        Me.GroupBox11.Controls.Add(Me.txtPg3_BaseFile)
        Me.GroupBox11.Controls.Add(Me.Label50)
        Me.GroupBox11.Controls.Add(Me.Label46)
        Me.GroupBox11.Controls.Add(Me.txtPg3_UserName)
        Me.GroupBox11.Controls.Add(Me.Label49)
        Me.GroupBox11.Controls.Add(Me.txtPg3_BaseFolder)
        Me.GroupBox11.Controls.Add(Me.txtPg3_Cycle)
        Me.GroupBox11.Controls.Add(Me.Label45)
        Me.GroupBox11.Controls.Add(Me.Label52)
        Me.GroupBox11.Controls.Add(Me.Label48)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 71)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox11.Size = New System.Drawing.Size(993, 73)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "収集ファイル定義情報"
        '
        'btnPg3_EquipmentList
        '
        Me.btnPg3_EquipmentList.Location = New System.Drawing.Point(518, 17)
        Me.btnPg3_EquipmentList.Name = "btnPg3_EquipmentList"
        Me.btnPg3_EquipmentList.Size = New System.Drawing.Size(107, 23)
        Me.btnPg3_EquipmentList.TabIndex = 3
        Me.btnPg3_EquipmentList.Text = "ファイル情報一覧"
        Me.btnPg3_EquipmentList.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(15, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 12)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "収集ファイル名"
        '
        'cmbPg3_TagetEquipment
        '
        Me.cmbPg3_TagetEquipment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPg3_TagetEquipment.FormattingEnabled = True
        Me.cmbPg3_TagetEquipment.Location = New System.Drawing.Point(141, 18)
        Me.cmbPg3_TagetEquipment.Name = "cmbPg3_TagetEquipment"
        Me.cmbPg3_TagetEquipment.Size = New System.Drawing.Size(168, 20)
        Me.cmbPg3_TagetEquipment.TabIndex = 1
        '
        'ckPg3_TransferFile
        '
        Me.ckPg3_TransferFile.AutoSize = True
        Me.ckPg3_TransferFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ckPg3_TransferFile.Enabled = False
        Me.ckPg3_TransferFile.Location = New System.Drawing.Point(587, 131)
        Me.ckPg3_TransferFile.Name = "ckPg3_TransferFile"
        Me.ckPg3_TransferFile.Size = New System.Drawing.Size(106, 16)
        Me.ckPg3_TransferFile.TabIndex = 11
        Me.ckPg3_TransferFile.TabStop = False
        Me.ckPg3_TransferFile.Text = "ファイル転送対象"
        Me.ckPg3_TransferFile.UseVisualStyleBackColor = False
        Me.ckPg3_TransferFile.Visible = False
        '
        'txtPg3_SaveFolder
        '
        Me.txtPg3_SaveFolder.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPg3_SaveFolder.Location = New System.Drawing.Point(442, 45)
        Me.txtPg3_SaveFolder.Name = "txtPg3_SaveFolder"
        Me.txtPg3_SaveFolder.ReadOnly = True
        Me.txtPg3_SaveFolder.Size = New System.Drawing.Size(183, 19)
        Me.txtPg3_SaveFolder.TabIndex = 6
        Me.txtPg3_SaveFolder.TabStop = False
        '
        'txtPg3_IPAddress
        '
        Me.txtPg3_IPAddress.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPg3_IPAddress.Location = New System.Drawing.Point(141, 46)
        Me.txtPg3_IPAddress.Name = "txtPg3_IPAddress"
        Me.txtPg3_IPAddress.ReadOnly = True
        Me.txtPg3_IPAddress.Size = New System.Drawing.Size(167, 19)
        Me.txtPg3_IPAddress.TabIndex = 5
        Me.txtPg3_IPAddress.TabStop = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(326, 48)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(88, 12)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "保存先フォルダ名"
        '
        'txtPg3_Password
        '
        Me.txtPg3_Password.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPg3_Password.Location = New System.Drawing.Point(210, 132)
        Me.txtPg3_Password.Name = "txtPg3_Password"
        Me.txtPg3_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPg3_Password.ReadOnly = True
        Me.txtPg3_Password.Size = New System.Drawing.Size(10, 19)
        Me.txtPg3_Password.TabIndex = 15
        Me.txtPg3_Password.TabStop = False
        Me.txtPg3_Password.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Location = New System.Drawing.Point(15, 48)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(51, 12)
        Me.Label51.TabIndex = 16
        Me.Label51.Text = "IPアドレス"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPg3_BaseFile
        '
        Me.txtPg3_BaseFile.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPg3_BaseFile.Location = New System.Drawing.Point(761, 45)
        Me.txtPg3_BaseFile.Name = "txtPg3_BaseFile"
        Me.txtPg3_BaseFile.ReadOnly = True
        Me.txtPg3_BaseFile.Size = New System.Drawing.Size(182, 19)
        Me.txtPg3_BaseFile.TabIndex = 7
        Me.txtPg3_BaseFile.TabStop = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(129, 132)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(52, 12)
        Me.Label50.TabIndex = 14
        Me.Label50.Text = "パスワード"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label50.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(647, 48)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(87, 12)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "転送元ファイル名"
        '
        'txtPg3_UserName
        '
        Me.txtPg3_UserName.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPg3_UserName.Location = New System.Drawing.Point(89, 131)
        Me.txtPg3_UserName.Name = "txtPg3_UserName"
        Me.txtPg3_UserName.ReadOnly = True
        Me.txtPg3_UserName.Size = New System.Drawing.Size(20, 19)
        Me.txtPg3_UserName.TabIndex = 13
        Me.txtPg3_UserName.TabStop = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(4, 131)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(57, 12)
        Me.Label49.TabIndex = 12
        Me.Label49.Text = "ユーザー名"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPg3_BaseFolder
        '
        Me.txtPg3_BaseFolder.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPg3_BaseFolder.Location = New System.Drawing.Point(760, 18)
        Me.txtPg3_BaseFolder.Name = "txtPg3_BaseFolder"
        Me.txtPg3_BaseFolder.ReadOnly = True
        Me.txtPg3_BaseFolder.Size = New System.Drawing.Size(183, 19)
        Me.txtPg3_BaseFolder.TabIndex = 4
        Me.txtPg3_BaseFolder.TabStop = False
        '
        'txtPg3_Cycle
        '
        Me.txtPg3_Cycle.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtPg3_Cycle.Location = New System.Drawing.Point(442, 18)
        Me.txtPg3_Cycle.Name = "txtPg3_Cycle"
        Me.txtPg3_Cycle.ReadOnly = True
        Me.txtPg3_Cycle.Size = New System.Drawing.Size(38, 19)
        Me.txtPg3_Cycle.TabIndex = 2
        Me.txtPg3_Cycle.TabStop = False
        Me.txtPg3_Cycle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(646, 22)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(88, 12)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "転送元フォルダ名"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(490, 21)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(17, 12)
        Me.Label52.TabIndex = 10
        Me.Label52.Text = "分"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(326, 22)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(53, 12)
        Me.Label48.TabIndex = 8
        Me.Label48.Text = "収集周期"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.gridPg3_NewPointList)
        Me.GroupBox10.Location = New System.Drawing.Point(8, 147)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(993, 402)
        Me.GroupBox10.TabIndex = 15
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "タグ一覧"
        '
        'gridPg3_NewPointList
        '
        Me.gridPg3_NewPointList.AllowUserToAddRows = False
        Me.gridPg3_NewPointList.AllowUserToDeleteRows = False
        Me.gridPg3_NewPointList.AllowUserToResizeRows = False
        Me.gridPg3_NewPointList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridPg3_NewPointList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.gridPg3_NewPointList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.gridPg3_NewPointList.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridPg3_NewPointList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.gridPg3_NewPointList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridPg3_NewPointList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmDispTagType, Me.clmDispProcType, Me.clmDispTargetEquipment, Me.clmDispConstValue})
        Me.gridPg3_NewPointList.Location = New System.Drawing.Point(6, 22)
        Me.gridPg3_NewPointList.Name = "gridPg3_NewPointList"
        Me.gridPg3_NewPointList.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.gridPg3_NewPointList.RowHeadersVisible = False
        Me.gridPg3_NewPointList.RowHeadersWidth = 60
        Me.gridPg3_NewPointList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle22.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gridPg3_NewPointList.RowsDefaultCellStyle = DataGridViewCellStyle22
        Me.gridPg3_NewPointList.RowTemplate.Height = 21
        Me.gridPg3_NewPointList.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridPg3_NewPointList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridPg3_NewPointList.Size = New System.Drawing.Size(980, 374)
        Me.gridPg3_NewPointList.TabIndex = 84
        '
        'clmDispTagType
        '
        Me.clmDispTagType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.clmDispTagType.HeaderText = "タイプ"
        Me.clmDispTagType.Items.AddRange(New Object() {"瞬時値", "差分値", "デマンド値", "定数値", "演算式", "積算値"})
        Me.clmDispTagType.Name = csGridFieldName_DispTagType
        '
        'clmDispProcType
        '
        Me.clmDispProcType.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        Me.clmDispProcType.HeaderText = "種別"
        Me.clmDispProcType.Items.AddRange(New Object() {"正時値", "平均値", "最大値", "最小値"})
        Me.clmDispProcType.Name = csGridFieldName_DispProcType
        '
        'clmDispTargetEquipment
        '
        Me.clmDispTargetEquipment.HeaderText = "収集ファイル名"
        Me.clmDispTargetEquipment.Name = csGridFieldName_DispTargetEquipment
        '
        'clmDispConstValue
        '
        Me.clmDispConstValue.HeaderText = "定数値"
        Me.clmDispConstValue.Name = csGridFieldName_DispConstValue
        Me.clmDispConstValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'txtPg3_FileType
        '
        Me.txtPg3_FileType.Location = New System.Drawing.Point(193, 45)
        Me.txtPg3_FileType.Name = "txtPg3_FileType"
        Me.txtPg3_FileType.Size = New System.Drawing.Size(100, 19)
        Me.txtPg3_FileType.TabIndex = 33
        Me.txtPg3_FileType.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.opPg3_PointType4)
        Me.GroupBox9.Controls.Add(Me.pnlPg3_PointType)
        Me.GroupBox9.Controls.Add(Me.Label42)
        Me.GroupBox9.Controls.Add(Me.opPg3_PointType3)
        Me.GroupBox9.Controls.Add(Me.opPg3_PointType2)
        Me.GroupBox9.Controls.Add(Me.opPg3_PointType1)
        Me.GroupBox9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox9.Location = New System.Drawing.Point(193, 8)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(51, 30)
        Me.GroupBox9.TabIndex = 82
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ポイントタイプ"
        Me.GroupBox9.Visible = False
        '
        'opPg3_PointType4
        '
        Me.opPg3_PointType4.AutoSize = True
        Me.opPg3_PointType4.Location = New System.Drawing.Point(349, 24)
        Me.opPg3_PointType4.Name = "opPg3_PointType4"
        Me.opPg3_PointType4.Size = New System.Drawing.Size(73, 16)
        Me.opPg3_PointType4.TabIndex = 6
        Me.opPg3_PointType4.TabStop = True
        Me.opPg3_PointType4.Text = "定数値(3)"
        Me.opPg3_PointType4.UseVisualStyleBackColor = True
        '
        'pnlPg3_PointType
        '
        Me.pnlPg3_PointType.Controls.Add(Me.opPg3_PointValue4)
        Me.pnlPg3_PointType.Controls.Add(Me.opPg3_PointValue3)
        Me.pnlPg3_PointType.Controls.Add(Me.opPg3_PointValue1)
        Me.pnlPg3_PointType.Controls.Add(Me.opPg3_PointValue2)
        Me.pnlPg3_PointType.Controls.Add(Me.Label44)
        Me.pnlPg3_PointType.Location = New System.Drawing.Point(7, 46)
        Me.pnlPg3_PointType.Name = "pnlPg3_PointType"
        Me.pnlPg3_PointType.Size = New System.Drawing.Size(384, 39)
        Me.pnlPg3_PointType.TabIndex = 5
        '
        'opPg3_PointValue4
        '
        Me.opPg3_PointValue4.AutoSize = True
        Me.opPg3_PointValue4.Location = New System.Drawing.Point(312, 10)
        Me.opPg3_PointValue4.Name = "opPg3_PointValue4"
        Me.opPg3_PointValue4.Size = New System.Drawing.Size(73, 16)
        Me.opPg3_PointValue4.TabIndex = 3
        Me.opPg3_PointValue4.Text = "最小値(3)"
        Me.opPg3_PointValue4.UseVisualStyleBackColor = True
        '
        'opPg3_PointValue3
        '
        Me.opPg3_PointValue3.AutoSize = True
        Me.opPg3_PointValue3.Location = New System.Drawing.Point(235, 10)
        Me.opPg3_PointValue3.Name = "opPg3_PointValue3"
        Me.opPg3_PointValue3.Size = New System.Drawing.Size(73, 16)
        Me.opPg3_PointValue3.TabIndex = 2
        Me.opPg3_PointValue3.Text = "最大値(2)"
        Me.opPg3_PointValue3.UseVisualStyleBackColor = True
        '
        'opPg3_PointValue1
        '
        Me.opPg3_PointValue1.AutoSize = True
        Me.opPg3_PointValue1.Location = New System.Drawing.Point(88, 10)
        Me.opPg3_PointValue1.Name = "opPg3_PointValue1"
        Me.opPg3_PointValue1.Size = New System.Drawing.Size(73, 16)
        Me.opPg3_PointValue1.TabIndex = 1
        Me.opPg3_PointValue1.Text = "正時値(0)"
        Me.opPg3_PointValue1.UseVisualStyleBackColor = True
        '
        'opPg3_PointValue2
        '
        Me.opPg3_PointValue2.AutoSize = True
        Me.opPg3_PointValue2.Location = New System.Drawing.Point(162, 10)
        Me.opPg3_PointValue2.Name = "opPg3_PointValue2"
        Me.opPg3_PointValue2.Size = New System.Drawing.Size(73, 16)
        Me.opPg3_PointValue2.TabIndex = 1
        Me.opPg3_PointValue2.Text = "平均値(1)"
        Me.opPg3_PointValue2.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(17, 13)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(65, 12)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "瞬時値処理"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(60, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(31, 12)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "タイプ"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'opPg3_PointType3
        '
        Me.opPg3_PointType3.AutoSize = True
        Me.opPg3_PointType3.Location = New System.Drawing.Point(257, 24)
        Me.opPg3_PointType3.Name = "opPg3_PointType3"
        Me.opPg3_PointType3.Size = New System.Drawing.Size(86, 16)
        Me.opPg3_PointType3.TabIndex = 3
        Me.opPg3_PointType3.Text = "デマンド値(2)"
        Me.opPg3_PointType3.UseVisualStyleBackColor = True
        '
        'opPg3_PointType2
        '
        Me.opPg3_PointType2.AutoSize = True
        Me.opPg3_PointType2.Location = New System.Drawing.Point(178, 24)
        Me.opPg3_PointType2.Name = "opPg3_PointType2"
        Me.opPg3_PointType2.Size = New System.Drawing.Size(73, 16)
        Me.opPg3_PointType2.TabIndex = 2
        Me.opPg3_PointType2.Text = "差分値(1)"
        Me.opPg3_PointType2.UseVisualStyleBackColor = True
        '
        'opPg3_PointType1
        '
        Me.opPg3_PointType1.AutoSize = True
        Me.opPg3_PointType1.Location = New System.Drawing.Point(97, 24)
        Me.opPg3_PointType1.Name = "opPg3_PointType1"
        Me.opPg3_PointType1.Size = New System.Drawing.Size(73, 16)
        Me.opPg3_PointType1.TabIndex = 1
        Me.opPg3_PointType1.Text = "瞬時値(0)"
        Me.opPg3_PointType1.UseVisualStyleBackColor = True
        '
        'pnReport
        '
        Me.pnReport.Controls.Add(Me.txtPg3_UnitName)
        Me.pnReport.Controls.Add(Me.Label41)
        Me.pnReport.Controls.Add(Me.Label40)
        Me.pnReport.Controls.Add(Me.txtPg3_PointName)
        Me.pnReport.Controls.Add(Me.Label39)
        Me.pnReport.Controls.Add(Me.txtPg3_PointID)
        Me.pnReport.Controls.Add(Me.Label38)
        Me.pnReport.Location = New System.Drawing.Point(250, 16)
        Me.pnReport.Name = "pnReport"
        Me.pnReport.Size = New System.Drawing.Size(32, 23)
        Me.pnReport.TabIndex = 83
        '
        'txtPg3_UnitName
        '
        Me.txtPg3_UnitName.Location = New System.Drawing.Point(130, 56)
        Me.txtPg3_UnitName.Name = "txtPg3_UnitName"
        Me.txtPg3_UnitName.Size = New System.Drawing.Size(112, 19)
        Me.txtPg3_UnitName.TabIndex = 25
        Me.txtPg3_UnitName.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(420, 6)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(75, 12)
        Me.Label41.TabIndex = 27
        Me.Label41.Text = "対象ファイル名"
        Me.Label41.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(72, 56)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(29, 12)
        Me.Label40.TabIndex = 24
        Me.Label40.Text = "単位"
        Me.Label40.Visible = False
        '
        'txtPg3_PointName
        '
        Me.txtPg3_PointName.Location = New System.Drawing.Point(130, 31)
        Me.txtPg3_PointName.Name = "txtPg3_PointName"
        Me.txtPg3_PointName.Size = New System.Drawing.Size(209, 19)
        Me.txtPg3_PointName.TabIndex = 23
        Me.txtPg3_PointName.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(36, 31)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 12)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "ポイント名称"
        Me.Label39.Visible = False
        '
        'txtPg3_PointID
        '
        Me.txtPg3_PointID.Location = New System.Drawing.Point(130, 6)
        Me.txtPg3_PointID.Name = "txtPg3_PointID"
        Me.txtPg3_PointID.Size = New System.Drawing.Size(147, 19)
        Me.txtPg3_PointID.TabIndex = 21
        Me.txtPg3_PointID.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(49, 6)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(52, 12)
        Me.Label38.TabIndex = 20
        Me.Label38.Text = "ポイントID"
        Me.Label38.Visible = False
        '
        'txtPg3_Delete
        '
        Me.txtPg3_Delete.BackColor = System.Drawing.Color.White
        Me.txtPg3_Delete.Location = New System.Drawing.Point(165, 20)
        Me.txtPg3_Delete.Name = "txtPg3_Delete"
        Me.txtPg3_Delete.Size = New System.Drawing.Size(10, 19)
        Me.txtPg3_Delete.TabIndex = 81
        Me.txtPg3_Delete.TabStop = False
        Me.txtPg3_Delete.Visible = False
        '
        'txtPg3_Modify
        '
        Me.txtPg3_Modify.BackColor = System.Drawing.Color.White
        Me.txtPg3_Modify.Location = New System.Drawing.Point(151, 20)
        Me.txtPg3_Modify.Name = "txtPg3_Modify"
        Me.txtPg3_Modify.Size = New System.Drawing.Size(10, 19)
        Me.txtPg3_Modify.TabIndex = 80
        Me.txtPg3_Modify.TabStop = False
        Me.txtPg3_Modify.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Silver
        Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox8.Location = New System.Drawing.Point(10, 65)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(976, 3)
        Me.GroupBox8.TabIndex = 8
        Me.GroupBox8.TabStop = False
        '
        'numPg3_PointNo
        '
        Me.numPg3_PointNo.Location = New System.Drawing.Point(70, 20)
        Me.numPg3_PointNo.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.numPg3_PointNo.Name = "numPg3_PointNo"
        Me.numPg3_PointNo.Size = New System.Drawing.Size(66, 19)
        Me.numPg3_PointNo.TabIndex = 0
        Me.numPg3_PointNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numPg3_PointNo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(16, 23)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(38, 12)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "タグNo."
        '
        'btnPg3_Exit
        '
        Me.btnPg3_Exit.FlatAppearance.BorderSize = 0
        Me.btnPg3_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg3_Exit.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg3_Exit.Image = CType(resources.GetObject("btnPg3_Exit.Image"), System.Drawing.Image)
        Me.btnPg3_Exit.Location = New System.Drawing.Point(925, 3)
        Me.btnPg3_Exit.Name = "btnPg3_Exit"
        Me.btnPg3_Exit.Size = New System.Drawing.Size(61, 61)
        Me.btnPg3_Exit.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.btnPg3_Exit, "終了")
        Me.btnPg3_Exit.UseVisualStyleBackColor = True
        '
        'btnPg3_Save
        '
        Me.btnPg3_Save.FlatAppearance.BorderSize = 0
        Me.btnPg3_Save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg3_Save.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg3_Save.Image = CType(resources.GetObject("btnPg3_Save.Image"), System.Drawing.Image)
        Me.btnPg3_Save.Location = New System.Drawing.Point(791, 3)
        Me.btnPg3_Save.Name = "btnPg3_Save"
        Me.btnPg3_Save.Size = New System.Drawing.Size(61, 61)
        Me.btnPg3_Save.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.btnPg3_Save, "保存")
        Me.btnPg3_Save.UseVisualStyleBackColor = True
        '
        'btnPg3_Delete
        '
        Me.btnPg3_Delete.FlatAppearance.BorderSize = 0
        Me.btnPg3_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg3_Delete.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg3_Delete.Image = CType(resources.GetObject("btnPg3_Delete.Image"), System.Drawing.Image)
        Me.btnPg3_Delete.Location = New System.Drawing.Point(858, 3)
        Me.btnPg3_Delete.Name = "btnPg3_Delete"
        Me.btnPg3_Delete.Size = New System.Drawing.Size(61, 61)
        Me.btnPg3_Delete.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.btnPg3_Delete, "削除")
        Me.btnPg3_Delete.UseVisualStyleBackColor = True
        '
        'btnPg3_Copy
        '
        Me.btnPg3_Copy.FlatAppearance.BorderSize = 0
        Me.btnPg3_Copy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg3_Copy.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg3_Copy.Image = CType(resources.GetObject("btnPg3_Copy.Image"), System.Drawing.Image)
        Me.btnPg3_Copy.Location = New System.Drawing.Point(657, 3)
        Me.btnPg3_Copy.Name = "btnPg3_Copy"
        Me.btnPg3_Copy.Size = New System.Drawing.Size(61, 61)
        Me.btnPg3_Copy.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.btnPg3_Copy, "コピー")
        Me.btnPg3_Copy.UseVisualStyleBackColor = True
        '
        'btnPg3_Paste
        '
        Me.btnPg3_Paste.FlatAppearance.BorderSize = 0
        Me.btnPg3_Paste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPg3_Paste.ForeColor = System.Drawing.SystemColors.Control
        Me.btnPg3_Paste.Image = CType(resources.GetObject("btnPg3_Paste.Image"), System.Drawing.Image)
        Me.btnPg3_Paste.Location = New System.Drawing.Point(724, 3)
        Me.btnPg3_Paste.Name = "btnPg3_Paste"
        Me.btnPg3_Paste.Size = New System.Drawing.Size(61, 61)
        Me.btnPg3_Paste.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.btnPg3_Paste, "貼り付け")
        Me.btnPg3_Paste.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.EMRDOWN
        Me.PictureBox2.Location = New System.Drawing.Point(0, 622)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1014, 23)
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblVer})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 646)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1014, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "sbStatus"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(150, 17)
        Me.ToolStripStatusLabel1.Text = "EMREPORT NEO 設定ツール"
        '
        'lblVer
        '
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(25, 17)
        Me.lblVer.Text = "Ver."
        '
        'lbStatusLabel
        '
        Me.lbStatusLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lbStatusLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbStatusLabel.Name = "lbStatusLabel"
        Me.lbStatusLabel.Size = New System.Drawing.Size(997, 17)
        Me.lbStatusLabel.Spring = True
        Me.lbStatusLabel.Text = "lbStatusBar"
        Me.lbStatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lbScreenTitle.TabIndex = 7
        Me.lbScreenTitle.Text = "画面名"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.EMRTOP
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(1014, 35)
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        '
        'frmTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1014, 668)
        Me.Controls.Add(Me.lbScreenTitle)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmTool"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EMREPORT NEO"
        Me.TabControl1.ResumeLayout(False)
        Me.tbCommon.ResumeLayout(False)
        Me.tbCommon.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.tbPageLayout.ResumeLayout(False)
        Me.tbPageLayout.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.pnlPg2_Printed.ResumeLayout(False)
        Me.pnlPg2_Printed.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.gridPg2_MasterPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.gridPg2_SelectPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        CType(Me.numPg2_DataCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_DataRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_StatisticsDataCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_StatisticsDataRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_CollectionDataCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_CollectionDataRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_DateDataCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_DateDataRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_FindingCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_FindingRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_DateCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_DateRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_TitleCol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numPg2_TitleRow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.pnlPg2_Cycle.ResumeLayout(False)
        Me.pnlPg2_Cycle.PerformLayout()
        CType(Me.numPg2_Page, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPointSetting.ResumeLayout(False)
        Me.tbPointSetting.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.gridPg3_NewPointList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.pnlPg3_PointType.ResumeLayout(False)
        Me.pnlPg3_PointType.PerformLayout()
        Me.pnReport.ResumeLayout(False)
        Me.pnReport.PerformLayout()
        CType(Me.numPg3_PointNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
