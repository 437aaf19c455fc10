''' <summary>
''' Updates an installation's TEMPLATE settings files and its main executable. mainProcINI first
''' saves the current TEMPLATE .ini and .old files (or only the master file) under the backup
''' folder. It then overwrites them with the copies shipped in the EMREPORT_NEO\TEMPLATE subfolder
''' of the same installation. mainProcEXE copies conFrmMenuVer from the update source into the
''' install folder when the program number is 1, and copies the public bError flag into bCopyError.
''' Copy failures are not caught here; they reach the caller as exceptions.
''' </summary>
Module basFileCopy

    Public strLogPath As String
    Public bError As Boolean

    ' エラー管理
    Public bCopyError As Boolean

    ' 更新対象の実行ファイルを管理する定数
    Private Const conFrmMenuVer As String = "EMREPORT_NEO.exe"
    ' -------------------------------------------------------------
    ' 機能      : iniファイルの更新処理（共通処理）
    ' -------------------------------------------------------------
    Public Function mainProcINI(ByVal blnUpdateMasterOnly As Boolean, _
                                ByVal strSourcePath As String, _
                                ByVal strBackupDestPath As String) As Boolean

        ' 変数定義
        Dim strDestPath As String
        Dim strFileName As String

        ' Both paths are built by concatenation, so strSourcePath must end with a separator; from
        ' here on strSourcePath is reused as the folder holding the new files.
        strDestPath = strSourcePath & "TEMPLATE\"
        strSourcePath = strSourcePath & "EMREPORT_NEO\TEMPLATE\"


        If blnUpdateMasterOnly = False Then
            ' The backups run before the overwrite below so the previous .ini and .old files can
            ' be restored; each new Dir pattern restarts the enumeration.
            strFileName = Dir(strDestPath & "*.ini", vbArchive)
            Do Until strFileName = ""
                Call FileCopy(strDestPath & strFileName, strBackupDestPath & "TEMPLATE\" & strFileName)
                strFileName = Dir()
            Loop

            strFileName = Dir(strDestPath & "*.old", vbArchive)
            Do Until strFileName = ""
                Call FileCopy(strDestPath & strFileName, strBackupDestPath & "TEMPLATE\" & strFileName)
                strFileName = Dir()
            Loop

            ' 設定ファイル(*.ini)のコピー
            strFileName = Dir(strSourcePath & "*.ini", vbArchive)


            ' Each shipped .ini replaces the file of the same name in TEMPLATE, and the pair of
            ' paths is written to the console.
            Do Until strFileName = ""

                System.Console.WriteLine(strSourcePath & strFileName & " -> " & strDestPath & strFileName)

                Call FileCopy(strSourcePath & strFileName, strDestPath & strFileName)

                strFileName = Dir()

            Loop

            ' 設定ファイル(*.old)のコピー
            strFileName = Dir(strSourcePath & "*.old", vbArchive)
            Do Until strFileName = ""

                System.Console.WriteLine(strSourcePath & strFileName & " -> " & strDestPath & strFileName)

                Call FileCopy(strSourcePath & strFileName, strDestPath & strFileName)

                strFileName = Dir()

            Loop

        Else
            ' Master-only mode saves and replaces just MASTER_ORCA_FILE_NAME, again backing it up
            ' first; the backup lands in the backup root, not its TEMPLATE subfolder.
            Call FileCopy(strDestPath & MASTER_ORCA_FILE_NAME, strBackupDestPath & MASTER_ORCA_FILE_NAME)

            ' 設定ファイル(マスタファイル)のコピー
            Call FileCopy(strSourcePath & "" & MASTER_ORCA_FILE_NAME, strDestPath & MASTER_ORCA_FILE_NAME)

            System.Console.WriteLine(strSourcePath & MASTER_ORCA_FILE_NAME & " -> " & strDestPath & MASTER_ORCA_FILE_NAME)
        End If

        ' Always True once reached, since no path here returns False.
        mainProcINI = True

    End Function

    ' -------------------------------------------------------------
    ' 機能      : ファイルコピー処理本体
    ' -------------------------------------------------------------
    Public Function implCopyFile(ByVal blnUpdateMasterOnly As Boolean, _
                                 ByVal token As String, _
                                 ByVal strDestPath As String, _
                                 ByVal strBackupDestPath As String, _
                                 ByVal strFileBodyName As String, _
                                 ByVal strSourceFileName As String, _
                                 ByVal strFileName As String) As Boolean

    End Function

    ' -------------------------------------------------------------
    ' 機能      : maxファイルの更新処理（共通処理）
    ' -------------------------------------------------------------
    Public Function mainProcEXE(ByVal lngProgNumber As Long, _
                                ByVal strDestPath As String, _
                                ByVal strSourcePath As String, _
                                ByVal strVer As String) As Long

        Dim lngExecProgNumber As Long
        lngExecProgNumber = 0

        If lngProgNumber = 1 Then
            lngExecProgNumber = exeCopyEXE(strDestPath, strSourcePath, strVer)
        End If
        ' Returns 1 after the executable copy, otherwise 0.
        mainProcEXE = lngExecProgNumber

        'エラーフラグ解除
        bCopyError = False

        If bError = True Then
            bCopyError = True
        End If

    End Function

    ' -------------------------------------------------------------
    ' 機能      : ファイルコピー処理
    ' -------------------------------------------------------------
    Private Function exeCopyEXE(ByVal strDestPath As String, _
                                ByVal strSourcePath As String, _
                                ByVal strVer As String) As Long

        ' Source and destination folders need trailing separators; the file keeps its name at the
        ' destination.
        Call FileCopy(strSourcePath & conFrmMenuVer, strDestPath & conFrmMenuVer)
        exeCopyEXE = 1

    End Function
End Module
