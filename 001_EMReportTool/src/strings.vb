''' <summary>
''' Holds constants shared across the program. The private constructor and NotInheritable prevent
''' creating or deriving instances, so members are read as strings.TRACE_TITLE.
''' </summary>
Public NotInheritable Class strings
    '*******************************************************************************
    '* Description   : 共有定数モジュール
    '*******************************************************************************

    Private Sub New()

    End Sub

    '*******************************************************************************
    '* Description   : 処理種別定数
    '*******************************************************************************

    Public Const TRACE_TITLE As String = "EMReport Tool"

End Class
