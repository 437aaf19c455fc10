Option Explicit On 

''' <summary>
''' Reads and rewrites the point table in PointEntry.ini beside the executable. Public methods
''' return 0 on success, 1 on a handled failure and 99 on an exception, and ErrMessage holds the
''' reason.
''' </summary>
Public Class clsPoints
    Implements IDisposable

    ' To detect redundant calls
    Protected disposed As Boolean = False


    Private Const POINT_DATA As String = "point="
    ''' <summary>
    ''' This is the highest column index, so each point has eight fields (0 to 7).
    ''' </summary>
    Private Const COL_POINT As Integer = 7
    ''' <summary>
    ''' This is the highest row index, not a count: 2000 gives 2001 rows.
    ''' </summary>
    Private ROW_POINT As Integer = 2000
    Private Const POINTFILENAME = "PointEntry.ini"

    '初期値
    Private m_ErrNumber As Integer
    Private m_ErrMessage As String
    Private m_Comment As String
    Private m_Tail As String        '件数外の最終行（BlankTag）

    Public ReadOnly Property ErrNumber() As Integer
        Get
            Return m_ErrNumber
        End Get
    End Property

    Public ReadOnly Property ErrMessage() As String
        Get
            Return m_ErrMessage
        End Get
    End Property

    '----------------------------------------------


    Public Sub New()
        InitializeValues()
    End Sub

    ''' <summary>
    ''' inPointCount becomes the highest row index, so 10 gives 11 rows.
    ''' </summary>
    Public Sub New(ByVal inPointCount As Integer)

        InitializeValues()

        ROW_POINT = inPointCount

    End Sub

    Private Sub InitializeValues()

        m_ErrNumber = 0
        m_ErrMessage = ""
        m_Comment = ""

    End Sub

    ''' <summary>
    ''' Nothing is held that needs releasing; the flag only records that Dispose ran.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposed Then
            '一度だけ実行する解放処理を記述します
        End If
        Me.disposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub


    '----------------------

    Public Property Comment() As String
        Get
            Return m_Comment
        End Get
        Set(ByVal Value As String)
            m_Comment = Value
        End Set

    End Property

    Public ReadOnly Property PointItemMax() As Integer
        Get
            Return COL_POINT + 1
        End Get
    End Property
    Public ReadOnly Property PointMax() As Integer
        Get
            Return ROW_POINT + 1
        End Get
    End Property

    Public Function GetPoints(ByRef szResult(,) As String) As Integer

        Dim rc As Integer = 1
        Dim lRes As Integer = 0

        szResult = Nothing
        ' The array gets rows 0..ROW_POINT and columns 0..COL_POINT, and the caller's earlier
        ' array is discarded.
        ReDim szResult(ROW_POINT, COL_POINT)
        Try
            lRes = m_GetPointsValue(szResult)
            If lRes = -1 Then
                Exit Try
            End If
            ' The line counter must equal ROW_POINT exactly, so a shorter or longer file is
            ' rejected as a count mismatch.
            If lRes <> ROW_POINT Then
                '件数不一致
                m_ErrMessage = "件数不一致"
                Exit Try
            End If
            rc = 0
            Exit Try

        Catch ex As Exception
            m_ErrMessage = ex.Message
            m_ErrNumber = Err.Number
            rc = 99
        Finally
            GetPoints = rc
        End Try
    End Function

    Public Function SetPoints(ByRef szValues(,) As String) As Integer

        Dim rc As Integer = 1

        Try
            If m_SetPointsValue(szValues) <> 0 Then
                Exit Try
            End If

            rc = 0
            Exit Try

        Catch ex As Exception
            m_ErrMessage = ex.Message
            m_ErrNumber = Err.Number
            rc = 99
        Finally
            SetPoints = rc
        End Try

    End Function

    ''' <summary>
    ''' Returns the processed line count minus one, or -1 on failure. Comment lines and point lines
    ''' both advance the row index, so a point's row equals its line position.
    ''' </summary>
    Private Function m_GetPointsValue(ByRef szValues(,) As String) As Integer

        Dim rc As Integer = -1

        Dim sr As System.IO.StreamReader = Nothing

        Dim strFile As String = My.Application.Info.DirectoryPath & "\" & POINTFILENAME

        Dim szTmp As String = ""
        Dim lJ As Integer = 0
        Dim lAX As Integer = 0
        Dim lAY As Integer = 0

        Dim szGetValue As String()

        Dim szW As String()
        szW = Nothing
        szGetValue = Nothing

        Try
            If Not (System.IO.File.Exists(strFile)) Then
                m_ErrMessage = POINTFILENAME & "が見つかりません"
                Exit Try
            End If
            ' At least one non-point line is required. With none, trimming the final CRLF asks Mid
            ' for length -2, which throws and makes the read return -1.
            m_Comment = ""
            'clsDataManage_DataTagと同じANSI(Encoding.Default)にしないと日本語が文字化けする
            sr = New System.IO.StreamReader(strFile, System.Text.Encoding.Default)

            szTmp = sr.ReadToEnd()
            szW = Split(szTmp, vbCrLf)
            szTmp = ""
            ' The last two split pieces are not rows: the closing line (BlankTag), kept as m_Tail,
            ' and the empty piece after the final CRLF.
            For lJ = 0 To UBound(szW) - 2 '最後2つは空欄

                szTmp = szW(lJ)

                If Mid(szTmp, 1, Len(POINT_DATA)) = POINT_DATA Then
                    ' point data
                    szTmp = Mid(szTmp, Len(POINT_DATA) + 1)
                    ' A point line needs at least eight comma-separated fields. Fewer throws out
                    ' of range and the read fails, and extra fields are ignored.
                    szGetValue = Split(szTmp, ",")
                    For lAY = 0 To COL_POINT
                        szValues(lAX, lAY) = szGetValue(lAY)
                    Next
                    lAX = lAX + 1
                Else
                    'comment
                    m_Comment = m_Comment & szTmp & vbCrLf
                    lAX = lAX + 1
                End If

            Next

            'メッセージの最後にできる改行を取る
            m_Comment = Mid(m_Comment, 1, Len(m_Comment) - Len(vbCrLf))
            m_Tail = szW(UBound(szW) - 1)

            ' For example, 2001 processed lines return 2000, which matches the default ROW_POINT.
            rc = lAX - 1
            Exit Try

        Catch ex As Exception
            m_ErrMessage = ex.Message
            m_ErrNumber = Err.Number
            rc = -1
        Finally
            If sr IsNot Nothing Then
                sr.Close()
                sr.Dispose()
            End If
            m_GetPointsValue = rc
        End Try

    End Function

    ''' <summary>
    ''' The file must already exist. It is rewritten with the header lines and the closing line it
    ''' holds now, and between them the point lines of rows 0..ROW_POINT that hold data, so
    ''' szValues needs that many rows and eight columns.
    ''' </summary>
    Private Function m_SetPointsValue(ByRef szValues(,) As String) As Integer

        Dim rc As Integer = 1
        Dim sw As System.IO.StreamWriter = Nothing

        Dim strPath As String = My.Application.Info.DirectoryPath & "\" & POINTFILENAME

        Dim lAX As Integer = 0
        Dim lAY As Integer = 0
        Dim szTmp As String = ""
        Dim szW As Integer = 0
        Dim szSetData() As String

        szSetData = Nothing
        ReDim szSetData(7)

        Try
            If Not (System.IO.File.Exists(strPath)) Then
                Exit Try
            End If
            ' The comment and last lines are written back as the file holds them now.
            Dim szRead(ROW_POINT, COL_POINT) As String
            If m_GetPointsValue(szRead) = -1 Then Exit Try
            'clsDataManage_DataTagと同じANSI(Encoding.Default)にしないと日本語が文字化けする
            sw = New System.IO.StreamWriter(strPath, False, System.Text.Encoding.Default)

            sw.Write(m_Comment & vbCrLf)

            ' Lines are written in batches. The first write comes after 101 lines (szW reaches
            ' 100), later writes every 101 lines, and the remainder is written at the final row.
            For lAX = 0 To ROW_POINT
                For lAY = 0 To COL_POINT
                    szSetData(lAY) = szValues(lAX, lAY)
                Next
                ' Fields are joined with commas and are not quoted, so a value containing a comma
                ' or line break reads back as different fields.
                ' Rows of comment lines hold no data and are not written.
                If szSetData(0) IsNot Nothing Then szTmp = szTmp & POINT_DATA & Join(szSetData, ",") & vbCrLf

                '結合数が100になるか最終データの場合書き込み
                If szW >= 100 Then
                    sw.Write(szTmp)
                    szTmp = ""
                    szW = 0
                ElseIf lAX = ROW_POINT Then
                    sw.Write(szTmp)
                    szTmp = ""
                    szW = 0
                Else
                    szW = szW + 1
                End If

            Next
            sw.Write(m_Tail & vbCrLf)
            rc = 0
            Exit Try

        Catch ex As Exception
            m_ErrMessage = ex.Message
            m_ErrNumber = Err.Number
            rc = 99
        Finally
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            m_SetPointsValue = rc
        End Try

    End Function

End Class
