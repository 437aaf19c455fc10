''' <summary>
''' Holds program-wide limits for channels, pages and definition-file rows and columns, the
''' check-mark character read as a ticked box, a title constant, and the two button results a dialog
''' can report.
''' </summary>
Module basCommon
    Public Const MaxPointCount As Integer = 2001        'チャンネルの最大数
    Public Const MaxPointColumn As Integer = 8          '定義用のCSV読込時の列最大カラム
    Public Const MaxPageCount As Integer = 100          'ページの最大数
    Public Const MaxPageColumn As Integer = 5           'ページ定義ファイルのカラム数
    Public Const MaxPagePointCount As Integer = 500     'ページに描画するデータポイントの最大数
    Public Const MaxFileType As Integer = 2001          'ファイルタイプ定義ファイル
    Public Const MarkChecked As String = "レ"           'チェックボックスON扱い文字「レ」
    Public Const MaxPageRow As Integer = 9999           'ページ定義ファイルの行最大数
    Public Const MaxPageCol As Integer = 999            'ページ定義ファイルの列最大数

    ''' <summary>EMREPORT TOOL-NEOの定数タイトル名</summary>
    Public Const strTitleName As String = "NEO"

    ''' <summary>
    ''' Values start at 1, so an enum variable left at its default of 0 matches neither button.
    ''' </summary>
    Public Enum enumResultButton
        enButtonSave = 1
        enButtonClose = 2
    End Enum
End Module
