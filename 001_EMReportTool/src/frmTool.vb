' Declares the constants, Win32 system-menu imports and form-level fields of a designer-generated
' partial Windows Forms settings window. The fields hold drag-and-drop state for data grids, the
' row and value captured around a grid edit, and flags and counters, some of them public so code
' outside the form can read or set them.
#Region "importing"

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Security.Cryptography
Imports Microsoft.Win32

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTool
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

#Region "Const declaration"
    Const csScreenTitle As String = "設定ツール"
    ''' <summary>
    ''' Uses the file-dialog filter format of a description, a bar, then semicolon-separated
    ''' patterns, so both .xls and .xlsx files match.
    ''' </summary>
    Const mcFilterString As String = "Excel File(*.xls;*.xlsx)|*.xls;*.xlsx"
    Const mcMonthEndDay_LastDay As Integer = 28     '月末日設定（末日固定）
    Const mcPointListColumn As Integer = 16         'データグリッド内の列数

    Const m_intDataRowNull As Integer = 1           'データ無しの時の処理

    Const m_strLOG As String = "LOGDATA"                    'カレントセルの表示文字が"LOGDATA"の時
    Const m_strCALC As String = "CALCDATA"                  'カレントセルの表示文字が"CALCDATA"の時
    ''' <summary>
    ''' Text of a row-filter condition that keeps rows whose TagNo is not zero.
    ''' </summary>
    Const m_strBlank As String = " TagNo <> 0"
#End Region

#Region "Private declarations"

    'メニュー操作用
    Private Declare Function GetSystemMenu Lib "USER32.DLL" (ByVal hWnd As IntPtr, ByVal bRevert As Integer) As IntPtr
    ''' <summary>
    ''' With GetSystemMenu called with bRevert 0, RemoveMenu can take items off the window's system
    ''' menu, by position or by command id depending on wFlags.
    ''' </summary>
    Private Declare Function RemoveMenu Lib "USER32.DLL" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    ''' <summary>
    ''' Declared As Object, so calls made through it are late-bound and resolved at run time.
    ''' </summary>
    Private m_ExcelObject As Object
    Private mSelectedIndex As Integer()         'ドラッグ時に選択中の行番号を保持
    Private mGrid As System.Windows.Forms.DataGridView      'ドラッグ＆ドロップ対象のグリッド（編集中）を保持
    ''' <summary>
    ''' WithEvents lets handlers bind to this grid's events with Handles clauses.
    ''' </summary>
    Private WithEvents DataGridDrag As DataGridView
    Private mRows As DataGridViewSelectedRowCollection
    Private msItems_TagType() As String
    Private mnValues_TagType() As Integer
    Private m_blnOperationFlag As Boolean       '動作所見トリガーフラグ
    Private m_blnPROChangeFlag As Boolean       'データ収録器の一覧を切り替える（プルダウンの内容）
    Private m_intSelectmode As Integer
    Private m_blnPROLimitFlag As Boolean        'データ収録器のプルダウン表示(全部表示するか、5つまでか）
    Public m_binSelectModePRO As Boolean        'データ収録器リストの表示タイプ(TRUE;全部表示)
    Public m_binFTPEnabled As Boolean           '有効フラグ
    Public m_intSelectModeTAG As Integer        '選択したデータ収録器の数を格納する
    Public m_intFTPPoint As Integer             'FTPポイント番号（０，１，２，３）
    Public m_blnIntegratedFlag As Boolean       '統合データファイルの有無
    Public m_blnLastValueFlag As Boolean        '前回値フラグ
    Public m_blnCalcDispFlag As Boolean         '演算設定表示フラグ
    Dim m_PointTagEntry As Object

    Dim moNowCurrentRow As DataGridViewRow          'マウスアップ時のカレント行を保持
    Dim msBeforeEditValue As String                '選択されていた値を保持
#End Region

End Class
