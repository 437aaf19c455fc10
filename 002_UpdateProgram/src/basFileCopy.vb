''' <summary>
''' Installs the new program files and backs up the settings files. mainProcEXE copies executables,
''' the versioned manual PDF and five DLLs from the update source folder into the install folder,
''' overwriting what is there. mainProcINI first checks that the INI files exist in the install
''' folder. Only when the four required ones are all present does it copy each of them into the INI
''' subfolder of the backup folder. Both functions report through ByRef flags and log lines in
''' frmMain.lstLog rather than through their return values.
''' </summary>
Module basFileCopy


    ''' <summary>
    ''' Any exception from any of the eleven copies jumps to the Catch. Files copied before the
    ''' failure stay overwritten while later ones keep their old contents. Every source file, DLLs
    ''' included, must exist in sFilePath.
    ''' </summary>
    Public Function mainProcEXE(ByRef lResult As Long, ByVal sTargetPath As String, ByVal sFilePath As String, ByVal sTargetVersion As String) As Long
        Try
            System.IO.File.Copy(sFilePath & "EMReport_Auto.exe", sTargetPath & "EMReport_Auto.exe", True)

            System.IO.File.Copy(sFilePath & "EMReport.exe", sTargetPath & "EMReport.exe", True)

            System.IO.File.Copy(sFilePath & "EMReport_Tool.exe", sTargetPath & "EMReport_Tool.exe", True)

            System.IO.File.Copy(sFilePath & "EMReport_Task.exe", sTargetPath & "EMReport_Task.exe", True)

            System.IO.File.Copy(sFilePath & "EMReport_Edit.exe", sTargetPath & "EMReport_Edit.exe", True)

            ' The manual's name embeds the version, e.g. sTargetVersion "1.2" gives "EMREPORT
            ' NEO_Ver1.2 操作説明書.pdf" in both folders; a PDF named for another version is left where
            ' it is.
            System.IO.File.Copy(sFilePath & "EMREPORT NEO_Ver" & sTargetVersion & " 操作説明書.pdf", sTargetPath & "EMREPORT NEO_Ver" & sTargetVersion & " 操作説明書.pdf", True)

            System.IO.File.Copy(sFilePath & "hasp_net_windows.dll", sTargetPath & "hasp_net_windows.dll", True)
            System.IO.File.Copy(sFilePath & "hasp_windows_70513.dll", sTargetPath & "hasp_windows_70513.dll", True)
            System.IO.File.Copy(sFilePath & "haspdnert.dll", sTargetPath & "haspdnert.dll", True)
            System.IO.File.Copy(sFilePath & "haspdnert_x64.dll", sTargetPath & "haspdnert_x64.dll", True)
            System.IO.File.Copy(sFilePath & "office.dll", sTargetPath & "office.dll", True)


        Catch
            lResult = -1
            Exit Function
        End Try

        ' Success becomes 1 only if the caller did not pass in -1, so a failure already recorded
        ' in the same variable survives a clean copy.
        If lResult <> -1 Then
            lResult = 1
        End If

    End Function

    ''' <summary>
    ''' bErrFLG ends True when a required INI file is missing or its backup cannot be confirmed;
    ''' Calculate.ini and FT.ini are optional and only produce log lines.
    ''' </summary>
    Public Function mainProcINI(ByRef bErrFLG As Boolean, ByVal sInstallPathValue As String, ByVal sBackupFolder As String) As Long
        bErrFLG = False

        If System.IO.File.Exists(sInstallPathValue & "Logger.ini") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "Logger.iniが所定のフォルダに存在しません")
            bErrFLG = True
        End If

        If System.IO.File.Exists(sInstallPathValue & "pagelayout.ini") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "pagelayout.iniが所定のフォルダに存在しません")
            bErrFLG = True
        End If

        If System.IO.File.Exists(sInstallPathValue & "PointEntry.ini") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "PointEntry.iniが所定のフォルダに存在しません")
            bErrFLG = True
        End If

        If System.IO.File.Exists(sInstallPathValue & "FileEntry.ini") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "FileEntry.iniが所定のフォルダに存在しません")
            bErrFLG = True
        End If

        ' A missing Calculate.ini or FT.ini is logged but does not set bErrFLG.
        If System.IO.File.Exists(sInstallPathValue & "Calculate.ini") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "Calculate.iniが所定のフォルダに存在しません")
        End If

        If System.IO.File.Exists(sInstallPathValue & "FT.ini") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "FT.iniが所定のフォルダに存在しません")
        End If

        ' If any required file is missing, nothing is backed up at all, not even the files that do
        ' exist.
        If bErrFLG = True Then
            'システムファイルコピーへ
        Else
            bErrFLG = False

            ' Copies of the required files are not guarded, so a missing INI subfolder under
            ' sBackupFolder throws to the caller rather than being logged.
            System.IO.File.Copy(sInstallPathValue & "Logger.ini", sBackupFolder & "INI\Logger.ini", True)
            If System.IO.File.Exists(sBackupFolder & "\INI\Logger.ini") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "Logger.iniのバックアップに失敗しました")
                bErrFLG = True
            End If

            System.IO.File.Copy(sInstallPathValue & "PageLayout.ini", sBackupFolder & "INI\PageLayout.ini", True)
            If System.IO.File.Exists(sBackupFolder & "\INI\PageLayout.ini") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "PageLayout.iniのバックアップに失敗しました")
                bErrFLG = True
            End If

            System.IO.File.Copy(sInstallPathValue & "PointEntry.ini", sBackupFolder & "INI\PointEntry.ini", True)
            If System.IO.File.Exists(sBackupFolder & "\INI\PointEntry.ini") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "PointEntry.iniのバックアップに失敗しました")
                bErrFLG = True
            End If

            System.IO.File.Copy(sInstallPathValue & "FileEntry.ini", sBackupFolder & "INI\FileEntry.ini", True)
            If System.IO.File.Exists(sBackupFolder & "\INI\FileEntry.ini") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "FileEntry.iniのバックアップに失敗しました")
                bErrFLG = True
            End If

            ' Optional files are copied only when present, but the check below runs regardless. An
            ' absent Calculate.ini is therefore logged twice, as missing and as a failed backup,
            ' unless an earlier backup already sits in the folder.
            If System.IO.File.Exists(sInstallPathValue & "Calculate.ini") Then System.IO.File.Copy(sInstallPathValue & "Calculate.ini", sBackupFolder & "INI\Calculate.ini", True)
            If System.IO.File.Exists(sBackupFolder & "\INI\Calculate.ini") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "Calculate.iniのバックアップに失敗しました")
            End If

            If System.IO.File.Exists(sInstallPathValue & "FT.ini") Then System.IO.File.Copy(sInstallPathValue & "FT.ini", sBackupFolder & "INI\FT.ini", True)
            If System.IO.File.Exists(sBackupFolder & "\INI\FT.ini") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "FT.iniのバックアップに失敗しました")
            End If

        End If


    End Function

End Module
