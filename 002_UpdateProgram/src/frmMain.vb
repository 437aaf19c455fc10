' Drives a one-click update of an installed EMREPORT NEO. It reads the install path and version
' from the registry and stops if the version already matches. It then backs up the TEMPLATE folder
' and Clone files into UpdateBackup under the current directory, refreshes the TEMPLATE settings
' and copies the new executable from the File subfolder. Finally it records the new version in the
' registry. Progress and errors go to the lstLog list.
Imports Microsoft.Win32

Public Class frmMain

    Private Sub cmdExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExec.Click

        Dim mstrCurrentVer As String = "1.03.05"
        Dim lngProgNumber As Long
        lngProgNumber = 0

        Dim bUpdateMasterError As Boolean
        Dim strBackupPath As String
        Dim strInstallPath As String
        Dim strInstallVer As String
        Dim strSourcePath As String = System.IO.Directory.GetCurrentDirectory()

        'レジストリーソフトウエアへのアクセス・キーオープン
        Dim liVALTENO As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\VALTENO\EMREPORT NEO", True)

        Try
            'インストールディレクトリの定義を取得
            If liVALTENO Is Nothing Then
                MsgBox("当アプリケーションは、既にEMREPORT_NEOがインストール済みのコンピュータのみ使用可能です")
                Return
            End If
            ' Path and Version come from the key opened writable above, which the success branch
            ' later updates.
            strInstallPath = CType(liVALTENO.GetValue("Path"), String)
            strInstallVer = CType(liVALTENO.GetValue("Version"), String)
            '現在のバージョン表示
            If strInstallVer = "" Then
                ' A missing Version value gives Nothing, which compares equal to an empty string
                ' in Visual Basic, so it is treated as a pre-1.03.02 install.
                lstLog.Items.Add(System.DateTime.Now & " : 現在インストールされているバージョンは1.03.02以前のバージョンです。")
                lstLog.Items.Add(System.DateTime.Now & " : 最新版へのアップデートを行います。")
            ElseIf strInstallVer <> mstrCurrentVer Then
                lstLog.Items.Add(System.DateTime.Now & " : 現在インストールされているバージョンは" & strInstallVer & "です。")
                lstLog.Items.Add(System.DateTime.Now & " : 最新版へのアップデートを行います。")
            ElseIf strInstallVer = mstrCurrentVer Then
                ' An install already at 1.03.05 stops here without backup or copying; any other
                ' recorded version, such as 1.03.04, takes the branch above and is updated.
                lstLog.Items.Add(System.DateTime.Now & " : 既に最新バージョンがインストールされています。")
                Return
            End If

            '更新対象のファイルをバックアップする場所を作成
            If Not System.IO.Directory.Exists(strSourcePath & "\UpdateBackup") Then
                ' The INI and EXE subfolders are created only together with UpdateBackup itself;
                ' strSourcePath has no trailing separator, hence the leading backslash.
                System.IO.Directory.CreateDirectory(strSourcePath & "\UpdateBackup")
                System.IO.Directory.CreateDirectory(strSourcePath & "\UpdateBackup\INI\")
                System.IO.Directory.CreateDirectory(strSourcePath & "\UpdateBackup\EXE\")
                If Not System.IO.Directory.Exists(strSourcePath & "\UpdateBackup") Then
                    lstLog.Items.Add(System.DateTime.Now & " : バックアップフォルダの作成に失敗しました。")
                    Return
                End If
            End If

            lstLog.Items.Add(System.DateTime.Now & " : 処理を開始します。")

            ' strBackupPath ends with a separator because the modules append names directly; the
            ' TEMPLATE copy below overwrites files left by an earlier backup.
            strBackupPath = strSourcePath & "\UpdateBackup\"
            'テンプレートフォルダをバックアップする
            My.Computer.FileSystem.CopyDirectory(strInstallPath & "\TEMPLATE", _
                                                 strBackupPath & "TEMPLATE", _
                                                 True)

            If Not System.IO.Directory.Exists(strBackupPath & "TEMPLATE") Then
                lstLog.Items.Add(System.DateTime.Now & " : テンプレートフォルダのバックアップに失敗しました。")
                Return
            End If

            bUpdateMasterError = False

            ' The flag comes back True when a required ini file is missing or its backup or update
            ' failed.
            basFileCopy.mainProcINI(bUpdateMasterError, strInstallPath, strBackupPath)

            If bUpdateMasterError Then
                Return
            End If

            bUpdateMasterError = False

            basBackup.exeBackup(lngProgNumber, strInstallPath, strBackupPath)

            If lngProgNumber = -1 Then
                Return
            End If

            ' This sets lngProgNumber to 1, which makes mainProcEXE copy the executable.
            basIniRW.iniRead(lngProgNumber, strInstallPath & "Logger.ini")

            basFileCopy.mainProcEXE(lngProgNumber, _
                                    strInstallPath, _
                                    strSourcePath & "\File\", _
                                    mstrCurrentVer)

            ' mainProcEXE takes the number by value, so it still holds what iniRead set; Version
            ' is written only here, so a run that throws earlier keeps the old version and a rerun
            ' repeats the update.
            If lngProgNumber <> -1 Then
                lstLog.Items.Add(System.DateTime.Now & " : アップデート処理が完了しました。")
                liVALTENO.SetValue("Version", mstrCurrentVer)
            Else
                lstLog.Items.Add(System.DateTime.Now & " : アップデート処理中にエラーが発生しました。")
            End If

        Catch ex As Exception
            ' Any exception from the copies ends the run here, skipping the registry version
            ' write.
            lstLog.Items.Add(System.DateTime.Now & " : アップデート処理中にエラーが発生しました。")
            lstLog.Items.Add(System.DateTime.Now & " : エラー内容 [" & ex.Message & "]")
        Finally
            If liVALTENO IsNot Nothing Then
                liVALTENO.Close()
            End If
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstLog.Items.Add(" ")
        lstLog.Items.Add(" **** EMREPORT NEO アップデートプログラム ***** ")
        lstLog.Items.Add(" ")
        lstLog.Items.Add("当プログラムは、EMREPORT NEOのバージョンアップを自動で行います。")
        lstLog.Items.Add(" ")
        lstLog.Items.Add("画面下部の「実行」ボタンを押下し処理を開始して下さい。")
        lstLog.Items.Add(" ")
    End Sub

End Class
