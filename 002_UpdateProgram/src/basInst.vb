' Runs external setup programs found beside this executable and waits for each to finish. install
' launches installer\EMREPORT NEO.msi and installHASP launches other\HASPUserSetup.exe, both
' through one shared Process field. lProcID holds the started process id and acts as a guard:
' while it is non-zero, both functions return without starting anything and leave lResult
' unchanged. The Exited handler, raised on frmMain's thread, puts lProcID back to 0.
Option Strict Off

Imports System
Imports System.Diagnostics
Module basInst

    Private pProcess As Process
    Private sProcName As String
    Private lProcID As Long
    Private bDebugModeFLG As Boolean

    Public Function install(ByRef lResult As Long) As Long
        Try
            pProcess = New System.Diagnostics.Process

            '二重起動のチェック
            If lProcID = 0 Then
                'イベントハンドラの追加
                AddHandler pProcess.Exited, AddressOf Exited
                'Exitedイベントが発生するようにする
                pProcess.EnableRaisingEvents = True
                'これを指定しないとExitedイベントハンドラは
                'アプリケーションのメイン スレッドで実行されない
                pProcess.SynchronizingObject = frmMain
                '実行ファイルのパスを指定
                pProcess.StartInfo.FileName = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\installer\EMREPORT NEO.msi"

                pProcess.Start()

                lProcID = pProcess.Id

                ' WaitForExit blocks the calling thread until the setup closes, and the exit code
                ' is not read, so lResult becomes 1 whatever the setup returns.
                pProcess.WaitForExit()

                lResult = 1
            End If

        Catch ex As System.ComponentModel.Win32Exception
            ' Only Win32Exception, such as a missing setup file, is caught and turned into -1;
            ' other exceptions reach the caller after the Finally runs. The message box appears
            ' only when bDebugModeFLG is True.
            If bDebugModeFLG Then
                Dim ex2 As New System.Exception
                ex2 = ex.GetBaseException
                MsgBox(ex2.Message)
            End If
            lResult = -1
            Exit Function
        Finally
            ' Dispose runs on every path, including when the guard skipped the start, because a
            ' new Process is created on every call.
            pProcess.Dispose()
        End Try

    End Function

    Private Sub Exited(ByVal sender As Object, ByVal e As EventArgs)
        '二重起動のチェック用のIDを0に戻す
        lProcID = 0
    End Sub

    Public Function installHASP(ByRef lResult As Long) As Long
        Try
            ' Follows the same sequence as install and shares pProcess and lProcID, so a setup
            ' still marked as running blocks this one too; it attaches Exited, not ExitedHASP.
            pProcess = New System.Diagnostics.Process

            '二重起動のチェック
            If lProcID = 0 Then
                'イベントハンドラの追加
                AddHandler pProcess.Exited, AddressOf Exited
                'Exitedイベントが発生するようにする
                pProcess.EnableRaisingEvents = True
                'これを指定しないとExitedイベントハンドラは
                'アプリケーションのメイン スレッドで実行されない
                pProcess.SynchronizingObject = frmMain
                '実行ファイルのパスを指定
                pProcess.StartInfo.FileName = System.IO.Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\other\HASPUserSetup.exe"

                pProcess.Start()

                lProcID = pProcess.Id

                pProcess.WaitForExit()

                lResult = 1
            End If

        Catch ex As System.ComponentModel.Win32Exception
            If bDebugModeFLG Then
                Dim ex2 As New System.Exception
                ex2 = ex.GetBaseException
                MsgBox(ex2.Message)
            End If
            lResult = -1
            Exit Function

        Finally
            pProcess.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Resets the same guard as Exited and also adds a completion line to frmMain.lstLog.
    ''' </summary>
    Private Sub ExitedHASP(ByVal sender As Object, ByVal e As EventArgs)
        '二重起動のチェック用のIDを0に戻す
        lProcID = 0
        frmMain.lstLog.Items.Add(System.DateTime.Now & " : " & "EMREPORT NEOのインストールが正常に終了しました。")

    End Sub
End Module
