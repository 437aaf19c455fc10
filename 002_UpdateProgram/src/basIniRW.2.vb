''' <summary>
''' Holds shared update timestamps and the settings-reading routines; iniRead sets the program
''' number to 1 whatever path it is given.
''' </summary>
Module basIniRW

    ' -------------------------------------------------------------
    ' 機能      : バックアップファイル作成開始時刻
    ' 機能      : コピー開始時刻
    ' -------------------------------------------------------------
    Public copyStartTime As Date
    Public updateDate As String

    ' -------------------------------------------------------------
    ' 機能      : iniファイルからレジストリのパスの取得
    ' -------------------------------------------------------------
    Public Sub updateDatePath(ByVal strUpdateDatePath As String)

    End Sub

    Public Sub iniRead(ByRef lngProgNumber As Long, _
                       ByVal strDestPath As String)

        ' Assigned through ByRef, so the caller's variable becomes 1.
        lngProgNumber = 1

    End Sub

End Module
