' Reads PageLayout.INI from the application's base directory and turns each enabled PAGE= line of
' its [PAGE] section into a row of a caller-supplied DataTable. The layout class plugs into
' csTextFileRead by overriding its before-open, after-open and after-read hooks. Each hook does
' its own work and then hands on to the base hook. The table must be assigned before reading
' starts: the before-open hook cancels processing when the table is absent, and otherwise empties
' it, so each run replaces the previous contents. The remaining classes are the event-argument
' types passed to those hooks and the exception type used to report a bad setting value.
Imports System.IO
Public Class csEMR_PageLayout
    Inherits csTextFileRead

    Private Const cFileName As String = "PageLayout.INI"

    ''' <summary>
    ''' True once the [PAGE] header has been seen during the current read; only lines after it are
    ''' parsed.
    ''' </summary>
    Private mbPageSection As Boolean

    '出力テーブル
    Private moTable As DataTable
    ''' <summary>
    ''' Column names of this table must match the names written in ovAfterRead, otherwise the
    ''' assignment throws and is reported as an invalid setting value.
    ''' </summary>
    Public Property poTable() As DataTable
        Get
            poTable = moTable
        End Get
        Set(ByVal Value As DataTable)
            moTable = Value
        End Set
    End Property

    ''' <summary>
    ''' When no table is assigned, sets e.pbProcessCancel and returns without calling the base hook.
    ''' Otherwise it clears the existing rows so that rows from an earlier read do not accumulate.
    ''' </summary>
    Protected Friend Overrides Sub ovBeforeOpen(ByVal inSender As Object, ByVal e As csBeforeOpenEventArgs)
        If moTable Is Nothing Then
            e.pbProcessCancel = True
            Exit Sub
        End If

        moTable.Rows.Clear()

        MyBase.ovBeforeOpen(inSender, e)
    End Sub

    Protected Friend Overrides Sub ovAfterOpen(ByVal inSender As Object, ByVal e As csAfterOpenEventArgs)
        ' Resets section tracking so that a reopened file starts outside the [PAGE] section again.
        mbPageSection = False

        MyBase.ovAfterOpen(inSender, e)
    End Sub

    Protected Friend Overrides Sub ovAfterRead(ByVal inSender As Object, ByVal e As csAfterReadEventArgs)
        ' Each line is trimmed before testing, so indented headers and keys are still recognised;
        ' header matching uses ToUpper, so [page] and [Page] also open the section.
        Dim sData As String = Trim(e.psDataString)

        If sData.StartsWith("[") = True Then
            If sData.ToUpper = "[PAGE]" Then
                mbPageSection = True
            Else
                ' A different header after the section has started marks the end of the [PAGE]
                ' block and sets the read-cancel flag; headers met before [PAGE] are ignored.
                If mbPageSection = True Then e.pbReadCancel = True
            End If
        ElseIf mbPageSection = True Then
            ' Only keys spelled PAGE= in any case are parsed; other lines inside the section,
            ' including blank ones, go straight to the base hook.
            If Left(sData.ToUpper, 5) = "PAGE=" Then
                'データ処理
                Dim sAry As String() = sData.Substring(5).Split(New Char() {","c})
                ' Resizes the split fields to exactly 16 entries, indices 0 to 15. A line with
                ' fewer fields gets Nothing in the missing slots, and fields past the sixteenth
                ' are dropped.
                ReDim Preserve sAry(15)

                ' Field 1 is the enable flag. Val reads only the leading number, so "1" enables
                ' the page while "0" or text keeps the line out of the table.
                If Val(sAry(1)) = 1 Then
                    'データテーブルに出力
                    Dim sCol As String = ""
                    Dim sVal As String = ""
                    Dim orow As DataRow = moTable.NewRow
                    ' sCol and sVal are updated before every assignment, so when a conversion or a
                    ' missing column throws, the catch block can name the exact column and raw
                    ' value that failed.
                    Try
                        ' Worked example: PAGE=3,1,0,1,Daily gives page number 3, enabled True,
                        ' auto-create False, auto-print True and title "Daily"; the later fields
                        ' are padded by the ReDim.
                        sCol = "ページ番号"
                        sVal = sAry(0)
                        ' Val keeps only the leading numeric part, so "3" and "3abc" both give
                        ' page number 3.
                        orow.Item(sCol) = Val(sVal)

                        sCol = "有効指定"
                        sVal = sAry(1)
                        ' Flag columns become True only when the field's numeric value is exactly
                        ' 1; 0, 2 or any other number gives False.
                        orow.Item(sCol) = IIf(Val(sVal) = 1, True, False)
                        sCol = "自動作成"
                        sVal = sAry(2)
                        orow.Item(sCol) = IIf(Val(sVal) = 1, True, False)
                        sCol = "自動印刷"
                        sVal = sAry(3)
                        orow.Item(sCol) = IIf(Val(sVal) = 1, True, False)
                        sCol = "ページタイトル"
                        sVal = sAry(4)
                        ' Text fields such as the title and template path are stored as written.
                        ' Only the whole line was trimmed, so a space after a comma stays in the
                        ' value.
                        orow.Item(sCol) = sVal
                        sCol = "ポイントID表示"
                        sVal = sAry(5)
                        orow.Item(sCol) = IIf(Val(sVal) = 1, True, False)

                        sCol = "レポートタイプ"
                        sVal = sAry(6)
                        orow.Item(sCol) = Val(sVal)

                        sCol = "CSVデータ周期"
                        sVal = sAry(7)
                        orow.Item(sCol) = Val(sVal)
                        sCol = "統計情報"
                        sVal = sAry(8)
                        orow.Item(sCol) = Val(sVal)
                        sCol = "統計情報"
                        sVal = sAry(9)
                        orow.Item(sCol) = Val(sVal)
                        sCol = "統計情報"
                        sVal = sAry(10)
                        orow.Item(sCol) = Val(sVal)
                        sCol = "統計情報"
                        sVal = sAry(11)
                        orow.Item(sCol) = Val(sVal)

                        sCol = "テンプレートファイルパス"
                        sVal = sAry(12)
                        orow.Item(sCol) = sVal
                        sCol = "タイトル埋め込み行"
                        sVal = sAry(13)
                        orow.Item(sCol) = Val(sVal)
                        sCol = "対象日時埋め込み行"
                        sVal = sAry(14)
                        orow.Item(sCol) = Val(sVal)

                        sCol = "ポイント数"
                        sVal = sAry(15)
                        orow.Item(sCol) = Val(sVal)

                    Catch ex As Exception
                        ' The row is not added, and the throw leaves ovAfterRead before the base
                        ' hook runs for this line.
                        Throw New csExceptionMessage("ページ番号[" & sAry(0) & "]の" & sCol & "の設定値[" & sVal & "]が不正です。")
                    End Try

                    ' Added only after every column was filled, so a line with a bad value never
                    ' leaves a partial row.
                    moTable.Rows.Add(orow)

                    orow = Nothing
                End If
            End If
        End If

        ' Every line reaches the base hook unless a setting value was rejected above, including
        ' headers and skipped lines.
        MyBase.ovAfterRead(inSender, e)
    End Sub

    ''' <summary>
    ''' Uses ExecuteMode_OpenOnly and neither assigns a table nor calls Execute here, so poTable has
    ''' to be set before any read or the before-open hook cancels.
    ''' </summary>
    Public Sub New()
        MyBase.New(System.AppDomain.CurrentDomain.BaseDirectory & cFileName, csTextFileRead.enExecuteMode.ExecuteMode_OpenOnly)

    End Sub

    ''' <summary>
    ''' Assigns the table first and only then calls Execute, because ovBeforeOpen checks moTable;
    ''' swapping these two lines would cancel the read.
    ''' </summary>
    Public Sub New(ByVal inDataTable As DataTable)
        MyBase.New(System.AppDomain.CurrentDomain.BaseDirectory & cFileName, csTextFileRead.enExecuteMode.ExecuteMode_None)

        moTable = inDataTable
        Execute()
    End Sub
End Class

''' <summary>
''' Passed to the before-open hook; pbProcessCancel starts False, and setting it to True is how
''' ovBeforeOpen above asks to abort.
''' </summary>
Public Class csBeforeOpenEventArgs
    Inherits EventArgs
    Public Sub New(ByVal inFileName As String)
        msFileName = inFileName
        mbProcessCancel = False
    End Sub

    Private msFileName As String
    Public Property psFileName() As String
        Get
            psFileName = msFileName
        End Get
        Set(ByVal Value As String)
            msFileName = Value
        End Set
    End Property

    Private mbProcessCancel As Boolean
    Public Property pbProcessCancel() As Boolean
        Get
            pbProcessCancel = mbProcessCancel
        End Get
        Set(ByVal Value As Boolean)
            mbProcessCancel = Value
        End Set
    End Property
End Class

Public Class csAfterOpenEventArgs
    Inherits EventArgs
    Public Sub New(ByVal inFileName As String, ByVal inReader As StreamReader)
        msFileName = inFileName
        moReader = inReader
    End Sub

    Private msFileName As String
    Public ReadOnly Property psFileName() As String
        Get
            psFileName = msFileName
        End Get
    End Property

    Private moReader As StreamReader
    Public ReadOnly Property poReader() As StreamReader
        Get
            poReader = moReader
        End Get
    End Property
End Class

Public Class csBeforeReadEventArgs
    Inherits EventArgs
    Public Sub New(ByVal inFileName As String, ByVal inReader As StreamReader, ByVal inRowCount As Long)
        msFileName = inFileName
        moReader = inReader
        mnRowCount = inRowCount
        mbProcessCancel = False
    End Sub

    Private msFileName As String
    Public ReadOnly Property psFileName() As String
        Get
            psFileName = msFileName
        End Get
    End Property

    Private moReader As StreamReader
    Public ReadOnly Property poReader() As StreamReader
        Get
            poReader = moReader
        End Get
    End Property

    Private mnRowCount As Long
    Public ReadOnly Property pnRowCount() As Long
        Get
            pnRowCount = mnRowCount
        End Get
    End Property

    Private mbProcessCancel As Boolean
    Public Property pbProcessCancel() As Boolean
        Get
            pbProcessCancel = mbProcessCancel
        End Get
        Set(ByVal Value As Boolean)
            mbProcessCancel = Value
        End Set
    End Property
End Class

''' <summary>
''' Carries one line read from the file. psDataString is writable, both cancel flags start False,
''' and pbReadCancel is what ovAfterRead sets at the end of the [PAGE] block.
''' </summary>
Public Class csAfterReadEventArgs
    Inherits EventArgs
    Public Sub New(ByVal inFileName As String, ByVal inReader As StreamReader, ByVal inRowCount As String, ByVal inDataString As String)
        msFileName = inFileName
        moReader = inReader
        ' inRowCount arrives as a String but is stored in a Long field, so it is converted on
        ' assignment and a non-numeric value throws here.
        mnRowCount = inRowCount
        msDataString = inDataString
        mbProcessCancel = False
        mbReadCancel = False
    End Sub

    Private msFileName As String
    Public ReadOnly Property psFileName() As String
        Get
            psFileName = msFileName
        End Get
    End Property

    Private moReader As StreamReader
    Public ReadOnly Property poReader() As StreamReader
        Get
            poReader = moReader
        End Get
    End Property

    Private mnRowCount As Long
    Public ReadOnly Property pnRowCount() As Long
        Get
            pnRowCount = mnRowCount
        End Get
    End Property

    Private msDataString As String
    Public Property psDataString() As String
        Get
            psDataString = msDataString
        End Get
        Set(ByVal Value As String)
            msDataString = Value
        End Set
    End Property

    Private mbProcessCancel As Boolean
    Public Property pbProcessCancel() As Boolean
        Get
            pbProcessCancel = mbProcessCancel
        End Get
        Set(ByVal Value As Boolean)
            mbProcessCancel = Value
        End Set
    End Property


    Private mbReadCancel As Boolean
    Public Property pbReadCancel() As Boolean
        Get
            pbReadCancel = mbReadCancel
        End Get
        Set(ByVal Value As Boolean)
            mbReadCancel = Value
        End Set
    End Property

End Class

Public Class csEndOfReadEventArgs
    Inherits EventArgs
    Public Sub New(ByVal inFileName As String, ByVal inReader As StreamReader)
        msFileName = inFileName
        moReader = inReader
    End Sub

    Private msFileName As String
    Public ReadOnly Property psFileName() As String
        Get
            psFileName = msFileName
        End Get
    End Property

    Private moReader As StreamReader
    Public ReadOnly Property poReader() As StreamReader
        Get
            poReader = moReader
        End Get
    End Property

End Class

Public Class csBeforeCloseEventArgs
    Inherits EventArgs
    Public Sub New(ByVal inFileName As String, ByVal inReader As StreamReader)
        msFileName = inFileName
        moReader = inReader
    End Sub

    Private msFileName As String
    Public ReadOnly Property psFileName() As String
        Get
            psFileName = msFileName
        End Get
    End Property

    Private moReader As StreamReader
    Public ReadOnly Property poReader() As StreamReader
        Get
            poReader = moReader
        End Get
    End Property
End Class

Public Class csAfterCloseEventArgs
    Inherits EventArgs
    Public Sub New(ByVal inFileName As String)
        msFileName = inFileName
    End Sub

    Private msFileName As String
    Public ReadOnly Property psFileName() As String
        Get
            psFileName = msFileName
        End Get
    End Property
End Class

Public Class csExceptionMessage
    Inherits ApplicationException
    ''' <summary>
    ''' The base constructor gets no message, so the text is kept in this class's own field and
    ''' returned through the overridden Message.
    ''' </summary>
    Public Sub New(ByVal inMessage As String)
        msMessage = inMessage
    End Sub

    Private msMessage As String
    Public Overrides ReadOnly Property Message() As String
        Get
            Message = msMessage
        End Get
    End Property

End Class
