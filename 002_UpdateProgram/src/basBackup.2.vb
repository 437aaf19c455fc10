''' <summary>
''' Backs up the Clone executables and ini files from an installation folder into the EXE and INI
''' subfolders of a backup folder. exeBackup runs the copy only when the program number is 1,
''' returns the count of programs handled, and then sets bBackupError from this module's private
''' bError flag.
''' </summary>
Module basBackup

    Private bError As Boolean

    ' エラー管理
    Public bBackupError As Boolean

    ' -------------------------------------------------------------
    ' 機能      : ファイルバックアップ処理
    ' -------------------------------------------------------------
    Public Function exeBackup(ByVal lngProgNumber As Long, _
                              ByVal token As String, _
                              ByVal strBackupDestPath As String) As Long

        Dim lngExecProgNumber As Long
        lngExecProgNumber = 0

        ' 更新処理を行う実行ファイル数をカウント
        If lngProgNumber = 1 Then
            ' Program number 1 yields 1; any other value skips the copy and returns 0.
            lngExecProgNumber = exeCloneCAL(token, strBackupDestPath)
        End If

        exeBackup = lngExecProgNumber
        ' エラーフラグ解除
        bBackupError = False

        If bError = True Then
            bBackupError = True
        End If

    End Function

    ' -------------------------------------------------------------
    ' 機能      : 代行入力処理
    ' -------------------------------------------------------------
    Private Function exeCloneCAL(ByVal token As String, _
                                 ByVal strBackupDestPath As String) As Long

        exeCloneCAL = 0

        Call copyFile(token, strBackupDestPath)

        exeCloneCAL = 1

    End Function

    ' -------------------------------------------------------------
    ' 機能      : ファイルコピー処理
    ' -------------------------------------------------------------
    Private Sub copyFile(ByVal token As String, _
                         ByVal strBackupDestPath As String)

        Dim strFileName As String

        ' Paths are joined by plain concatenation, so token and strBackupDestPath must end with a
        ' separator.
        strFileName = Dir(token & "Clone*.exe")

        Do Until strFileName = ""

            FileCopy(token & strFileName, strBackupDestPath & "EXE\" & strFileName)
            ' Dir() continues the last pattern and returns an empty string when no files remain;
            ' the .ini search below restarts it, so this loop must finish first.
            strFileName = Dir()
        Loop

        strFileName = Dir(token & "Clone*.ini")

        Do Until strFileName = ""

            FileCopy(token & strFileName, strBackupDestPath & "INI\" & strFileName)
            strFileName = Dir()
        Loop

    End Sub

End Module
