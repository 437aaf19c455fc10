''' <summary>
''' Backs up the installed programs before an update. Five fixed executables are copied with
''' overwrite from sTargetPath into the EXE subfolder of sBackupPath. Up to five optional DLLs are
''' then copied the same way and removed from sTargetPath once their backup is confirmed. Every copy
''' is followed by an existence check on the backup file; if the backup is missing, a timestamped
''' line goes to frmMain.lstLog, lResult is set to -1 and the routine carries on with the remaining
''' files. lResult is written only on failure, so the caller must set it beforehand and read it
''' afterwards.
''' </summary>
Module basBackup
    Public Function exeBackup(ByRef lResult As Long, ByVal sTargetPath As String, ByVal sBackupPath As String) As Long

        '実行ファイルのバックアップ
        System.IO.File.Copy(sTargetPath & "EMREPORT_Auto.exe", sBackupPath & "EXE\" & "EMREPORT_Auto.exe", True)
        ' No Try surrounds these copies, so a missing source executable or an absent EXE folder
        ' throws out of the function before this check is reached. Paths are joined by plain
        ' concatenation, so both folder arguments need a trailing separator.
        If System.IO.File.Exists(sBackupPath & "EXE\" & "EMREPORT_Auto.exe") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "EMREPORT_Auto.exeのバックアップに失敗しました")
            lResult = -1
        End If

        System.IO.File.Copy(sTargetPath & "EMREPORT_Tool.exe", sBackupPath & "EXE\" & "EMREPORT_Tool.exe", True)
        If System.IO.File.Exists(sBackupPath & "EXE\" & "EMREPORT_Tool.exe") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "EMREPORT_Tool.exeのバックアップに失敗しました")
            lResult = -1
        End If

        System.IO.File.Copy(sTargetPath & "EMReport.exe", sBackupPath & "EXE\" & "EMReport.exe", True)
        If System.IO.File.Exists(sBackupPath & "EXE\" & "EMReport.exe") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "EMReport.exeのバックアップに失敗しました")
            lResult = -1
        End If

        System.IO.File.Copy(sTargetPath & "EMREPORT_Edit.exe", sBackupPath & "EXE\" & "EMREPORT_Edit.exe", True)
        If System.IO.File.Exists(sBackupPath & "EXE\" & "EMREPORT_Edit.exe") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "EMREPORT_Edit.exeのバックアップに失敗しました")
            lResult = -1
        End If

        System.IO.File.Copy(sTargetPath & "EMReport_Task.exe", sBackupPath & "EXE\" & "EMReport_Task.exe", True)
        If System.IO.File.Exists(sBackupPath & "EXE\" & "EMReport_Task.exe") = False Then
            frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "EMReport_Task.exeのバックアップに失敗しました")
            lResult = -1
        End If

        ' The DLLs from here on are optional: each block runs only if the file exists in
        ' sTargetPath, so an install without it skips the block silently.
        If System.IO.File.Exists(sTargetPath & "hasp_net_windows.dll") = True Then
            'システムのバックアップ
            System.IO.File.Copy(sTargetPath & "hasp_net_windows.DLL", sBackupPath & "EXE\" & "hasp_net_windows.DLL", True)
            If System.IO.File.Exists(sBackupPath & "EXE\" & "hasp_net_windows.DLL") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "hasp_net_windows.DLLのバックアップに失敗しました")
                lResult = -1
            Else
                ' The installed DLL is deleted only after its backup is confirmed, so a failed
                ' backup leaves it in place.
                System.IO.File.Delete(sTargetPath & "hasp_net_windows.DLL")
            End If
        End If
        '古いハスピードライバの削除
        If System.IO.File.Exists(sTargetPath & "hasp_windows_70513.dll") = True Then
            System.IO.File.Copy(sTargetPath & "hasp_windows_70513.dll", sBackupPath & "EXE\" & "hasp_windows_70513.dll", True)
            If System.IO.File.Exists(sBackupPath & "EXE\" & "hasp_windows_70513.dll") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "hasp_windows_70513.dllのバックアップに失敗しました")
                lResult = -1
            Else
                System.IO.File.Delete(sTargetPath & "hasp_windows_70513.dll")
            End If
        End If
        '完了

        'ハスプライセンス認証ファイルバックアップ
        If (System.IO.File.Exists(sTargetPath & "haspdnert.dll") = True) Then
            System.IO.File.Copy(sTargetPath & "haspdnert.dll", sBackupPath & "EXE\" & "haspdnert.dll", True)
            If System.IO.File.Exists(sBackupPath & "EXE\" & "haspdnert.dll") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "haspdnert.dllのバックアップに失敗しました")
                lResult = -1
            Else
                System.IO.File.Delete(sTargetPath & "haspdnert.dll")
            End If
        End If

        If (System.IO.File.Exists(sTargetPath & "haspdnert_x64.dll") = True) Then
            System.IO.File.Copy(sTargetPath & "haspdnert_x64.dll", sBackupPath & "EXE\" & "haspdnert_x64.dll", True)
            If System.IO.File.Exists(sBackupPath & "EXE\" & "haspdnert_x64.dll") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "haspdnert_x64.dllのバックアップに失敗しました")
                lResult = -1
            Else
                System.IO.File.Delete(sTargetPath & "haspdnert_x64.dll")
            End If
        End If

        ' office.dll follows the same copy, verify and delete pattern; mainProcEXE later copies
        ' each of these DLLs back from the update source.
        If (System.IO.File.Exists(sTargetPath & "office.dll") = True) Then
            System.IO.File.Copy(sTargetPath & "office.dll", sBackupPath & "EXE\" & "office.dll", True)
            If System.IO.File.Exists(sBackupPath & "EXE\" & "office.dll") = False Then
                frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "office.dllのバックアップに失敗しました")
                lResult = -1
            Else
                System.IO.File.Delete(sTargetPath & "office.dll")
            End If
        End If

    End Function
End Module
