Partial Class frmTool
    Inherits System.Windows.Forms.Form

    Friend WithEvents rdPg2_Calculate03 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_Calculate02 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox20 As System.Windows.Forms.GroupBox
    Friend WithEvents rdPg2_SumMove00 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove09 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove08 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove07 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove06 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove05 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove04 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove03 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove02 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove01 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove18 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove17 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove16 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove15 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove14 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove13 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove12 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove11 As System.Windows.Forms.RadioButton
    Friend WithEvents rdPg2_SumMove10 As System.Windows.Forms.RadioButton
    Friend WithEvents btnPg2_Edit As System.Windows.Forms.Button
    Friend WithEvents gridPg3_NewPointList As System.Windows.Forms.DataGridView
    Friend WithEvents lbScreenTitle As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents GroupBox21 As System.Windows.Forms.GroupBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents clmDispTagType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents clmDispProcType As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents clmDispTargetEquipment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmDispConstValue As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Shared SC_CLOSE As Integer = &HF060
    Private Shared MF_BYCOMMAND As Integer = &H0

End Class
