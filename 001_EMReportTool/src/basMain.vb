Option Strict On
Option Explicit On
Imports System.IO

''' <summary>
''' Startup state lives in module-level globals so that other code can reach the loaded logger and
''' definition data once Main has filled them.
''' </summary>
Module basMain
    '---------------------------------------------------------------------------------------------------
    ''' <summary>ログ管理クラスの定義</summary>
    '''<remarks></remarks>
    '---------------------------------------------------------------------------------------------------
    Public gLogger As clsLogger

    '---------------------------------------------------------------------------------------------------
    ''' <summary>ページ定義ファイルクラスの定義</summary>
    '''<remarks></remarks>
    '---------------------------------------------------------------------------------------------------
    Public gPageFile As clsPages

    '---------------------------------------------------------------------------------------------------
    ''' <summary>エントリ定義ファイルクラスの定義</summary>
    '''<remarks></remarks>
    '---------------------------------------------------------------------------------------------------
    Public gEntryFile As clsEntry

    '---------------------------------------------------------------------------------------------------
    ''' <summary>ファールタイプクラスの定義</summary>
    '''<remarks></remarks>
    '---------------------------------------------------------------------------------------------------
    Public gFileType As clsFileType

    '---------------------------------------------------------------------------------------------------
    ''' <summary>データタグクラスの定義</summary>
    '''<remarks></remarks>
    '---------------------------------------------------------------------------------------------------
    Public gDataTag As clsDataManage_DataTag


    ''' <summary>
    ''' Declared without bounds; Main passes it to gEntryFile.GetValues during startup.
    ''' </summary>
    Public gEntryItem(,) As String

    ''' <summary>
    ''' This is a mutable public field that defaults to the plain title, and GetFormTitle returns
    ''' whatever it holds at call time. The other title strings are alternatives held alongside it.
    ''' </summary>
    Public csFormTitle As String = "EMREPORT"
    Public csFormTitleTELVATEC As String = "EMREPORT NEO for TELVATEC"
    Public csFormTitleNEO As String = "EMREPORT NEO"
    Public csFormTitlePRO As String = "EMREPORT PRO"
    Public csFormTitleSANKI As String = "EMREPORT for SANKI"

    '---------------------------------------------------------------------------------------------------
    ''' <summary>暗号化</summary> 
    ''' <param name="SrcPath">暗号化するファイルのフルパス</param> 
    ''' <param name="DistPath">暗号化後のファイルのフルパス</param> 
    ''' <param name="Secret">暗号解読用パスフレーズ</param> 
    ''' <returns> 0:Success
    '''          -1:SrcFile Error
    '''          -2:DistFile Error
    '''          -3:Secret Error  
    ''' </returns>
    ''' <remarks>Rinjadel 複号用dll</remarks>
    '---------------------------------------------------------------------------------------------------
    Public Declare Function EncryptFile Lib "rijn.dll" (ByVal SrcPath As String, ByVal DistPath As String, ByVal Secret As String) As Long

    '---------------------------------------------------------------------------------------------------
    ''' <summary>複号</summary> 
    ''' <param name="SrcPath">複号するファイルのフルパス</param> 
    ''' <param name="DistPath">複号後のファイルのフルパス</param> 
    ''' <param name="Secret">暗号解読用パスフレーズ</param> 
    ''' <returns> 0:Success
    '''          -1:SrcFile Error
    '''          -2:DistFile Error
    '''          -3:Secret Error
    ''' </returns>
    ''' <remarks>Rinjadel 複号用dll</remarks>
    '---------------------------------------------------------------------------------------------------
    Public Declare Function DecryptFile Lib "rijn.dll" (ByVal SrcPath As String, ByVal DistPath As String, ByVal Secret As String) As Long

    Public Function GetFormTitle() As String
        Return csFormTitle
    End Function

    '---------------------------------------------------------------------------------------------------
    '''<summary>
    '''     アプリ実行時に起動される処理
    '''</summary>
    '''<param></param>
    '''<return></return>
    '''<remarks></remarks>
    '---------------------------------------------------------------------------------------------------
    <STAThread()>
    Public Sub Main()
        ' Holds each loader's status code; every loader below treats any nonzero value as failure.
        Dim ret As Integer
        Try
            ' GetProcessesByName includes this process, so an upper bound above 0 means at least
            ' two processes share the name. For example, one earlier copy gives two entries and
            ' UBound 1, so this copy exits via End.
            If UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0 Then
                MessageBox.Show("このアプリケーションを複数起動する事はできません。", "起動エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If

            ' Decrypts FT.ini from the executable's folder into FileType.ini, a relative path
            ' resolved against the current working directory. A nonzero result only shows a
            ' message, and startup continues.
            If DecryptFile(My.Application.Info.DirectoryPath & "\FT.ini", "FileType.ini", "<DECRYPT_PASSPHRASE>") <> 0 Then
                MsgBox("データ復号化に失敗しました。")
            End If

            '=================================================================
            'ログ初期値取得
            '=================================================================
            gLogger = New clsLogger()
            ' Each loader below follows the same pattern: construct it, load it, and on a nonzero
            ' return name the ini that failed and terminate with End. The logger loads first.
            ret = gLogger.GetValues()
            If ret <> 0 Then
                MessageBox.Show("iniファイルが指定の位置に存在しません。" & vbCrLf &
                            "確認した後、再起動して下さい。", "Logger.ini読込みエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If

            '=================================================================
            'ページ定義ファイル読込み
            '=================================================================
            gPageFile = New clsPages()
            ret = gPageFile.GetPages()
            If ret <> 0 Then
                MessageBox.Show("iniファイルが指定の位置に存在しません。" & vbCrLf &
                            "確認した後、再起動して下さい。", "PageLayout.ini読込みエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If

            '=================================================================
            'データタグファイルの存在チェック
            '=================================================================
            gDataTag = New clsDataManage_DataTag
            ' The data-tag loader is given the startup folder before Read. Its result is not
            ' checked, so startup goes on regardless.
            gDataTag.psPath = Application.StartupPath
            gDataTag.Read()

            '=================================================================
            'ファイルタイプ値取得
            '=================================================================
            gFileType = New clsFileType()
            ret = gFileType.GetValues()
            If ret <> 0 Then
                MessageBox.Show("iniファイルが指定の位置に存在しません。" & vbCrLf &
                            "確認した後、再起動して下さい。", "FT.ini読込みエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If
            '=================================================================
            'エントリー定義値取得
            '=================================================================
            gEntryFile = New clsEntry()
            ret = gEntryFile.GetValues(gEntryItem)
            If ret <> 0 Then
                MessageBox.Show("iniファイルが指定の位置に存在しません。" & vbCrLf &
                            "確認した後、再起動して下さい。", "FileEntry.ini読込みエラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            End If
        Catch ex As Exception
            ' Any exception during startup, including one from the decryption DLL call, shows its
            ' message and then ends the process.
            MessageBox.Show(ex.Message, "起動エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End Try

        Try
            ' Visual styles are enabled before the form is created so that its controls pick them
            ' up.
            Application.EnableVisualStyles()

            Dim frmTool As New frmTool()

            ' Blocks until the main form closes. An exception escaping the message loop is shown
            ' with its stack trace, and control then falls through to the deletion below.
            Application.Run(frmTool)

        Catch ex As Exception
            MessageBox.Show(ex.Message + ex.StackTrace)
        End Try

        ' Removes the decrypted copy once the form has closed. Every End above terminates at once,
        ' so paths that exit early never reach this deletion.
        If File.Exists("FileType.ini") = True Then
            File.Delete("FileType.ini")
        End If

    End Sub

End Module
