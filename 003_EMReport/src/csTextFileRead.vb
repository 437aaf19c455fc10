' Reads a Shift_JIS text file line by line and wraps each step in an overridable method that
' raises the matching event: open, each read, end of data and close. Handlers can inspect the
' reader, cancel the whole run, or discard a line. uOpen must run before uRead. uRead returns
' Nothing at end of file or when a line is discarded, and Execute loops until that Nothing and
' then calls uClose. The reader, row count, file name and cancel flag are fields shared by all
' steps, and a cancel from any before- or after-handler closes the file and throws
' csExceptionCancel.
Imports System.Text

''' <summary>
''' テキストファイル読込クラス(Ver.2.0)
''' </summary>
''' <remarks>
''' Ver.2.0として、基底クラスはifBaseFileReadInterfaceとし、イベント処理を定義
''' </remarks>
''' <summary>
''' ユーザ操作によるキャンセル例外
''' </summary>
''' <remarks></remarks>
Public Class csExceptionCancel
    Inherits ApplicationException

    ''' <summary>
    ''' Holds the text given to the constructor. Message returns it instead of the base text,
    ''' because the base constructor is called implicitly with no message.
    ''' </summary>
    Private msMessage As String
    Public Overrides ReadOnly Property Message() As String
        Get
            Return msMessage
        End Get
    End Property

    Public Sub New(ByVal inMessage As String)
        msMessage = inMessage
    End Sub
End Class
#Region " テキストファイル読込クラス "
Public Class csTextFileRead
    Implements ifBaseFileReadInterface

    ''' <summary>
    ''' Chooses what the file-name constructor does: None only stores the name, OpenOnly calls uOpen
    ''' so the caller drives uRead, and Execute reads the whole file before the constructor returns.
    ''' </summary>
    Public Enum enExecuteMode
        ExecuteMode_None = 0
        ExecuteMode_OpenOnly = 1
        ExecuteMode_Execute = 2
    End Enum
#Region " メンバ "
    ''' <summary>
    ''' Counts the lines ReadLine has returned since the last uOpen, including empty lines. It is
    ''' reset to 0 on each open and by both constructors.
    ''' </summary>
    Private mnRowCount As Long
    ''' <summary>
    ''' IO.StreamReaderオブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private moReader As IO.StreamReader
    Private msFileName As String
    ''' <summary>
    ''' Set to True by any handler cancel in uOpen or uRead. No shown code sets it back to False, so
    ''' it stays True for the rest of the object's life.
    ''' </summary>
    Private mbProcessCancel As Boolean = False

#End Region
#Region " Interface "
    Public Event evBeforeOpen(ByVal inSender As Object, ByVal e As csBeforeOpenEventArgs) Implements ifBaseFileReadInterface.evBeforeOpen
    Public Event evAfterOpen(ByVal inSender As Object, ByVal e As csAfterOpenEventArgs) Implements ifBaseFileReadInterface.evAfterOpen
    Public Event evBeforeClose(ByVal inSender As Object, ByVal e As csBeforeCloseEventArgs) Implements ifBaseFileReadInterface.evBeforeClose
    Public Event evAfterClose(ByVal inSender As Object, ByVal e As csAfterCloseEventArgs) Implements ifBaseFileReadInterface.evAfterClose
    Public Event evEndOfRead(ByVal inSender As Object, ByVal e As csEndOfReadEventArgs) Implements ifBaseFileReadInterface.evEndOfRead
    Public Event evBeforeRead(ByVal inSender As Object, ByVal e As csBeforeReadEventArgs) Implements ifBaseFileReadInterface.evBeforeRead
    Public Event evAfterRead(ByVal inSender As Object, ByVal e As csAfterReadEventArgs) Implements ifBaseFileReadInterface.evAfterRead

#End Region
#Region " Property "
    Public ReadOnly Property pnRowCount() As Long Implements ifBaseFileReadInterface.pnRowCount
        Get
            Return mnRowCount
        End Get
    End Property

    Public ReadOnly Property poReader() As IO.StreamReader Implements ifBaseFileReadInterface.poReader
        Get
            Return moReader
        End Get
    End Property

    Public Property psFileName() As String Implements ifBaseFileReadInterface.psFileName
        Get
            Return msFileName
        End Get
        Set(ByVal value As String)
            msFileName = value
        End Set
    End Property

    Public ReadOnly Property pbProcessCancel() As Boolean Implements ifBaseFileReadInterface.pbProcessCancel
        Get
            Return mbProcessCancel
        End Get
    End Property

#End Region
#Region "イベント処理"
    ''' <summary>
    ''' ファイルオープン前処理
    ''' </summary>
    ''' <param name="inSender"> イベントの実行元オブジェクト</param>
    ''' <param name="e">ファイルオープン前イベント オブジェクト</param>
    ''' <remarks>イベント処理前にコールされる</remarks>
    Protected Friend Overridable Sub ovBeforeOpen(ByVal inSender As Object, ByVal e As csBeforeOpenEventArgs)
        RaiseEvent evBeforeOpen(inSender, e)
    End Sub

    ''' <summary>
    ''' ファイルオープン後処理
    ''' </summary>
    ''' <param name="inSender">イベントの実行元オブジェクト</param>
    ''' <param name="e">ファイルオープン後イベント オブジェクト</param>
    ''' <remarks>イベント処理後にコールされる</remarks>
    Protected Friend Overridable Sub ovAfterOpen(ByVal inSender As Object, ByVal e As csAfterOpenEventArgs)
        RaiseEvent evAfterOpen(inSender, e)
    End Sub

    ''' <summary>
    ''' ファイルクローズ前処理
    ''' </summary>
    ''' <param name="inSender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Friend Overridable Sub ovBeforeClose(ByVal inSender As Object, ByVal e As csBeforeCloseEventArgs)
        RaiseEvent evBeforeClose(inSender, e)
    End Sub

    ''' <summary>
    ''' ファイルクローズ後処理
    ''' </summary>
    ''' <param name="inSender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Friend Overridable Sub ovAfterClose(ByVal inSender As Object, ByVal e As csAfterCloseEventArgs)
        RaiseEvent evAfterClose(inSender, e)
    End Sub

    ''' <summary>
    ''' データ読込前処理
    ''' </summary>
    ''' <param name="inSender">イベントの実行元オブジェクト</param>
    ''' <param name="e">データ読込前イベント オブジェクト</param>
    ''' <remarks>イベント処理前にコールされる</remarks>
    Protected Friend Overridable Sub ovBeforeRead(ByVal inSender As Object, ByVal e As csBeforeReadEventArgs)
        RaiseEvent evBeforeRead(inSender, e)
    End Sub

    ''' <summary>
    ''' データ読込後処理
    ''' </summary>
    ''' <param name="inSender">イベントの実行元オブジェクト</param>
    ''' <param name="e">データ読込後イベント オブジェクト</param>
    ''' <remarks>イベント処理後にコールされる</remarks>
    Protected Friend Overridable Sub ovAfterRead(ByVal inSender As Object, ByVal e As csAfterReadEventArgs)
        ' Unlike the other raisers, this passes Me as the sender instead of inSender. Every shown
        ' call passes Me anyway, so the two agree here.
        RaiseEvent evAfterRead(Me, e)
    End Sub

    ''' <summary>
    ''' データ読込終了処理
    ''' </summary>
    ''' <param name="inSender">イベントの実行元オブジェクト</param>
    ''' <param name="e">データ読込終了イベント オブジェクト</param>
    ''' <remarks>次の行データが読み込めないときにコールされる</remarks>
    Protected Friend Overridable Sub ovEndOfRead(ByVal inSender As Object, ByVal e As csEndOfReadEventArgs)
        RaiseEvent evEndOfRead(inSender, e)
    End Sub

    ''' <summary>
    ''' テキストファイルオープン
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub uOpen() Implements ifBaseFileReadInterface.uOpen
        Dim o As csBeforeOpenEventArgs
        Dim m As csAfterOpenEventArgs
        Try

            'ファイルオープン前処理 ------------------------
            o = New csBeforeOpenEventArgs(msFileName)
            ' A handler can set pbProcessCancel on o to stop before the file is touched. In that
            ' case the catch recognises the cancel by its type, and its uClose only acts on a
            ' reader left over from an earlier open.
            ovBeforeOpen(Me, o)
            If o.pbProcessCancel Then
                mbProcessCancel = True
                o = Nothing
                Throw New csExceptionCancel("処理をキャンセルしました。")
            End If
            o = Nothing

            'ファイルオープン
            moReader = New IO.StreamReader(msFileName, System.Text.Encoding.GetEncoding("Shift_JIS"))
            mnRowCount = 0

            'ファイルオープン後処理 ------------------------
            m = New csAfterOpenEventArgs(msFileName, moReader)
            ' The after-open args carry the live reader, so a handler may read lines ahead (for
            ' example, a header) before uRead is called. Lines read that way are not counted in
            ' pnRowCount.
            ovAfterOpen(Me, m)
            m = Nothing

        Catch ex As Exception
            ' A cancel, or an exception of a handler (o or m is still set), is passed on after
            ' the file is closed. A failure to open is reported under one of these two messages,
            ' which depends only on whether the file name is empty.
            If TypeOf ex Is csExceptionCancel OrElse o IsNot Nothing OrElse m IsNot Nothing Then
                uClose()
                Throw
            End If
            moReader = Nothing
            If msFileName = "" Then
                Throw New csExceptionMessage("ファイル名を設定してください。")
            Else
                Throw New csExceptionMessage("ファイルが見つかりません。(" & msFileName & ")")
            End If
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' テキストファイル読込(1行)
    ''' </summary>
    ''' <returns>行データ</returns>
    ''' <remarks>EOFを読み込んだ場合にevEndOfReadイベントを発生する。</remarks>
    Public Function uRead() As String Implements ifBaseFileReadInterface.uRead
        Dim m As csAfterReadEventArgs
        Dim s As String = Nothing
        Try

            'データ読込前処理 ------------------------------
            Dim r As csBeforeReadEventArgs = New csBeforeReadEventArgs(msFileName, moReader, mnRowCount)
            ' mnRowCount here is the number of lines already returned, so it is 0 before the first
            ' line.
            ovBeforeRead(Me, r)
            If r.pbProcessCancel Then
                mbProcessCancel = True
                r = Nothing
                uClose()
                Throw New csExceptionCancel("処理をキャンセルしました。")
            End If
            r = Nothing

            '１行データ取得
            s = moReader.ReadLine()

            'データ無し(EOFを読込)
            If s Is Nothing Then
                Dim oEndOfReadArg As csEndOfReadEventArgs = New csEndOfReadEventArgs(msFileName, moReader)
                ovEndOfRead(Me, oEndOfReadArg)
                oEndOfReadArg = Nothing
            Else
                mnRowCount += 1

                'データ読込後処理 ------------------------
                m = New csAfterReadEventArgs(msFileName, moReader, CStr(mnRowCount), s)
                ' Empty lines skip evAfterRead. For a file with lines "a", "", "b", handlers see
                ' rows 1 and 3 while pnRowCount still reaches 3, and for row 2 the flags below
                ' come from args no handler saw.
                If s <> "" Then
                    ovAfterRead(Me, m)
                End If
                ' A discarded line returns Nothing, which the caller cannot tell apart from end of
                ' file. Execute's loop therefore stops at the first discarded line and closes the
                ' file.
                If m.pbReadCancel Then
                    s = Nothing
                End If
                If m.pbProcessCancel Then
                    mbProcessCancel = True
                    m = Nothing
                    ' The file is closed before the throw. The catch below then calls uClose
                    ' again, which does nothing because moReader is already Nothing.
                    uClose()
                    Throw New csExceptionCancel("処理をキャンセルしました。")
                End If
                m = Nothing

            End If

        Catch ex As Exception
            ' A reader that is Nothing is reported as not opened, unless a cancel closed it. Any
            ' other error closes the file first and then rethrows the original exception.
            If moReader Is Nothing AndAlso Not TypeOf ex Is csExceptionCancel Then
                Throw New csExceptionMessage("ファイルをオープンしていません。")
            Else
                uClose()
                Throw ex
            End If
        Finally
        End Try
        Return s
    End Function

    ''' <summary>
    ''' テキストファイルクローズ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub uClose() Implements ifBaseFileReadInterface.uClose
        Dim e As csAfterCloseEventArgs
        Try
            ' The Nothing check means repeated calls do nothing and raise no events, which the
            ' catch blocks in uOpen and uRead rely on.
            If Not moReader Is Nothing Then
                'クローズ前処理-----------------------------
                Dim b As csBeforeCloseEventArgs = New csBeforeCloseEventArgs(msFileName, moReader)
                ovBeforeClose(Me, b)
                b = Nothing

                'クローズ処理
                moReader.Close()
                ' Cleared before the after-close event, so even if that handler throws, the object
                ' already counts as closed and a later uRead reports that the file is not open.
                moReader = Nothing

                'クローズ後処理-----------------------------
                e = New csAfterCloseEventArgs(msFileName)
                ovAfterClose(Me, e)
                e = Nothing
            End If
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Opens the file, reads every line through uRead so all read events fire, then closes. The
    ''' loop ends on end of file or on the first discarded line. Cancels and handler failures from
    ''' uOpen and uRead have already closed the file before they reach this method.
    ''' </summary>
    Public Sub Execute() Implements ifBaseFileReadInterface.Execute

        Try

            uOpen()

            While Not (uRead() Is Nothing)
            End While

            uClose()

        Catch ex As Exception
            '呼び出し元でハンドリング
            Throw (ex)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Leaves the object unopened with an empty file name. psFileName must be set before uOpen, or
    ''' uOpen throws the message asking for a file name.
    ''' </summary>
    Public Sub New()
        mnRowCount = 0
        moReader = Nothing
        msFileName = ""
    End Sub

    Public Sub New(ByVal inFileName As String, Optional ByVal inExecuteMode As enExecuteMode = enExecuteMode.ExecuteMode_Execute)
        mnRowCount = 0
        moReader = Nothing
        msFileName = inFileName
        ' This runs inside the constructor, so handlers added with AddHandler afterwards see none
        ' of the events. Only overrides of the ov methods in a derived class are reached, and they
        ' run before the derived constructor body.
        If inExecuteMode = enExecuteMode.ExecuteMode_Execute Then
            Execute()
        ElseIf inExecuteMode = enExecuteMode.ExecuteMode_OpenOnly Then
            uOpen()
        End If
    End Sub

End Class
#End Region
