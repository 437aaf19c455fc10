' Loads and saves the device list kept in FileEntry.ini next to the executable, encoded as
' Shift-JIS. A read splits the file on CRLF and turns each line starting with "device=" into one
' record of 11 comma-separated fields; all other lines are kept as a comment block. A save
' overwrites the file with that comment block followed by one "device=" line per record. The
' public GetValues, SetValues and SearchFileType wrap private workers and reduce their results to
' a small code, while details go to ErrMessage and ErrNumber. Comment links a read to a later
' save: the comment written back is the one from the last read unless it is set by hand.
Option Explicit On
Option Strict On

Public Class clsEntry : Implements IDisposable
    Protected disposed As Boolean = False

    Private Const DEVICE_DATA As String = "device="
    ''' <summary>
    ''' Highest field index, so each record holds 11 fields (0 to 10), the same number DeviceItem
    ''' reports.
    ''' </summary>
    Private Const COL_DEVICE As Integer = 10
    ''' <summary>
    ''' Highest record index, so at most 1000 records (0 to 999) are kept, matching DeviceMaxCount.
    ''' </summary>
    Private Const ROW_DEVICE As Integer = 999
    Private Const DEVICEFILENAME As String = "FileEntry.ini"
    Private m_ErrNumber As Integer
    Private m_ErrMessage As String
    Private m_Comment As String 'コメント文字列
    ''' <summary>
    ''' Set only by a completed read, so a missing file or a failed read leaves the previous count.
    ''' </summary>
    Private m_RecordCount As Integer = 0


#Region "ErrNumber　プロパティ　読み込み専用"
    Public ReadOnly Property ErrNumber() As Integer
        Get
            Return m_ErrNumber
        End Get
    End Property
#End Region

#Region "ErrMessage　プロパティ　読み込み専用"
    Public ReadOnly Property ErrMessage() As String
        Get
            Return m_ErrMessage
        End Get
    End Property
#End Region

    Public Sub New()
        Me.InitializeValues()
    End Sub

#Region "初期化"
    Private Sub InitializeValues()
        m_ErrNumber = 0
        m_ErrMessage = ""
        m_Comment = ""

    End Sub
#End Region

#Region "解放"
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposed Then
            '終了処理
        End If
        disposed = True
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        ' ファイナライザは呼び出されません
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "コメント"
    Public Property Comment() As String
        Get
            Return m_Comment
        End Get
        Set(ByVal Value As String)
            m_Comment = Value
        End Set
    End Property
#End Region

#Region "デバイスに設定の最大数"
    Public ReadOnly Property DeviceMaxCount() As Integer
        Get
            Return 1000
        End Get
    End Property
#End Region

    Public ReadOnly Property DeviceItem() As Integer
        Get
            Return 11
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.m_RecordCount
        End Get
    End Property

    Public Function GetValues(ByRef szValues(,) As String) As Integer
        Const FUNCTION_NAME As String = "GetValues"
        Dim returnValue As Integer = 1
        Dim iResult As Integer = 0
        Try
            iResult = m_GetDeviceValues(szValues)
            ' The worker returns the last record index, -1 when no record was found or the file is
            ' missing, and -99 on an exception. Only -99 gives 1 here (Finally still runs after
            ' Exit Function), so a missing file still returns 0 with szValues left Nothing.
            If iResult < -1 Then Exit Function
            returnValue = 0
        Catch ex As Exception
            returnValue = 99
        Finally
            GetValues = returnValue
        End Try

    End Function

    Public Function SetValues(ByRef szValues(,) As String) As Integer
        Const FUNCTION_NAME As String = "SetValues"
        Dim returnValue As Integer = 1
        Dim iResult As Integer = 0
        Try
            iResult = m_SetDeviceValues(szValues)
            ' Any nonzero worker result, including its 99 for a failed write, is returned as 1.
            If iResult <> 0 Then Exit Function
            returnValue = 0
        Catch ex As Exception
            returnValue = 99
        Finally
            SetValues = returnValue
        End Try
    End Function

    Public Function SearchFileType(ByVal inEquipmentName As String, _
                                 ByRef szValues(,) As String, _
                                 ByRef outFileType As String) As Integer
        Const FUNCTION_NAME As String = "GetValues"
        Dim returnValue As Integer = 1
        Dim iResult As Integer = 0
        Try
            iResult = m_SearchFileType(inEquipmentName, szValues, outFileType)
            ' Returns 0 only when a matching row was found. No match and a caught error both come
            ' back as 1, and outFileType is then left unchanged.
            If iResult <> 0 Then Exit Function
            returnValue = 0
        Catch ex As Exception
            returnValue = 99
        Finally
            SearchFileType = returnValue
        End Try

    End Function


    Private Function m_GetDeviceValues(ByRef szValues(,) As String) As Integer
        Const FUNCTION_NAME As String = "m_GetAllValues"
        Dim returnValue As Integer = -1
        Dim sr As IO.StreamReader = Nothing
        Dim strFilePath As String = My.Application.Info.DirectoryPath & "\" & DEVICEFILENAME

        Dim iRows As Integer = 0
        Dim iCols As Integer = 0
        Dim iLoop As Integer = 0
        Dim strDevice As String = ""
        Dim sBuf() As String = Nothing 'テキスト読み込み
        Dim sData() As String = Nothing
        Dim strAllData As String = ""
        ' Cleared first, so a missing file hands the caller Nothing rather than old data.
        szValues = Nothing
        sBuf = Nothing
        Dim szTmpValues(,) As String = Nothing

        Try
            If IO.File.Exists(strFilePath) = False Then
                m_ErrMessage = "FileEntry.iniが見つかりません"
                Exit Try
            End If
            sr = New IO.StreamReader(strFilePath, System.Text.Encoding.GetEncoding("Shift-JIS"))

            ReDim sData(COL_DEVICE)
            ReDim szTmpValues(COL_DEVICE, 0)
            m_Comment = ""

            '全行読み込む
            strAllData = sr.ReadToEnd
            'データを行ごとに分けて配列に格納
            sBuf = Split(strAllData, vbCrLf, , CompareMethod.Binary)
            strAllData = ""
            For iRows = 0 To UBound(sBuf)
                ' A line is a record only when "device=" starts at its first character; everything
                ' after the prefix is the field list.
                If Mid(sBuf(iRows), 1, Len(DEVICE_DATA)) = DEVICE_DATA Then
                    strDevice = Mid(sBuf(iRows), Len(DEVICE_DATA) + 1)
                    sData = Split(strDevice, ",", , CompareMethod.Binary)
                    ' Records grow along the last dimension because ReDim Preserve can resize only
                    ' that one. The array is turned into record-by-field order further down.
                    ReDim Preserve szTmpValues(COL_DEVICE, iCols)
                    For iLoop = 0 To COL_DEVICE
                        ' A device line with fewer than 11 fields makes sData(iLoop) go out of
                        ' range, which ends the read with -99. Fields beyond the eleventh are
                        ' ignored.
                        szTmpValues(iLoop, iCols) = sData(iLoop)
                    Next
                    iCols += 1
                    strDevice = ""
                Else
                    ' Lines that are not records, blank ones included, go into the comment in file
                    ' order, so after a save they all come before the device lines.
                    m_Comment = m_Comment & sBuf(iRows) & vbCrLf
                End If
            Next
            ' With more than 1000 records the extras are dropped and ErrMessage notes it, but the
            ' read still succeeds with 1000 records.
            If UBound(szTmpValues, 2) > ROW_DEVICE Then
                ReDim Preserve szTmpValues(COL_DEVICE, ROW_DEVICE)
                iCols = ROW_DEVICE + 1
                m_ErrMessage = "収集ファイルが1000件を超えています"
            End If
            If iCols = 0 Then

            End If
            ' With no device line the temporary array still has one column, so szValues gets one
            ' row of Nothing fields while Count is 0. Callers must go by Count or the return
            ' value, not the array bound.
            ReDim szValues(UBound(szTmpValues, 2), COL_DEVICE)
            For iRows = 0 To UBound(szValues, 1)
                For iLoop = 0 To COL_DEVICE
                    szValues(iRows, iLoop) = szTmpValues(iLoop, iRows)
                Next
            Next
            szTmpValues = Nothing
            ' Drops the line end added after the last comment line. Example: the lines "a",
            ' "device=…" and "" (a file ending in CRLF) collect "a" CRLF CRLF, and "a" CRLF is
            ' kept.
            If Len(m_Comment) >= Len(vbCrLf) Then m_Comment = Mid(m_Comment, 1, Len(m_Comment) - Len(vbCrLf))

            ' Last record index, so 3 records give 2 and none gives -1.
            returnValue = (iCols - 1)
            m_RecordCount = iCols
        Catch ex As Exception
            returnValue = -99
            m_ErrMessage = ex.Message
            m_ErrNumber = Err.Number
        Finally
            If sr IsNot Nothing Then
                sr.Close()
                sr.Dispose()
            End If
            m_GetDeviceValues = returnValue
        End Try
    End Function

    Private Function m_SetDeviceValues(ByRef szValues(,) As String) As Integer
        Const FUNCTION_NAME As String = "m_SetDeviceValues"
        Dim returnValue As Integer = 1
        Dim sw As IO.StreamWriter = Nothing
        Dim strFilePath As String = My.Application.Info.DirectoryPath & "\" & DEVICEFILENAME
        Dim strDevice As String = ""
        Dim iItem As Integer = 0
        Dim iRows As Integer = 0
        Dim szTmpValues() As String = Nothing
        ReDim szTmpValues(COL_DEVICE)

        Try
            ' False overwrites the whole file, so the comment and all records are rewritten on
            ' each save.
            sw = New IO.StreamWriter(strFilePath, False, System.Text.Encoding.GetEncoding("Shift-JIS"))
            ' The read splits on CRLF, which is also the line end off Windows.
            sw.NewLine = vbCrLf
            ' The comment is written with no line end added, so the first device line follows
            ' straight after its last character.
            sw.Write(m_Comment)

            ' With no records only the comment is written, and the call counts as a success.
            If IsNothing(szValues) = True Then
                returnValue = 0
                Exit Try
            End If

            For iRows = 0 To UBound(szValues, 1)
                For iItem = 0 To COL_DEVICE
                    szTmpValues(iItem) = szValues(iRows, iItem)
                Next
                ' Fields are joined with plain commas and no quoting, so a field holding a comma
                ' would read back as extra fields.
                strDevice = DEVICE_DATA & Join(szTmpValues, ",")
                sw.WriteLine(strDevice)

            Next

            returnValue = 0

        Catch ex As Exception
            returnValue = 99
            m_ErrMessage = ex.Message
            m_ErrNumber = Err.Number
        Finally
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            m_SetDeviceValues = returnValue
        End Try

    End Function

    Private Function m_SearchFileType(ByVal inName As String, _
                                 ByRef szValues(,) As String, _
                                 ByRef outFileType As String) As Integer
        Const FUNCTION_NAME As String = "m_SearchEquipmentName"
        Dim returnValue As Integer = 1
        Dim iRows As Integer = 0
        ' If szValues is Nothing, UBound throws, and the Catch turns that into 99.
        Try
            ' The first row whose field 1 equals the name wins, and its field 2 is returned. The
            ' loop runs to the last row, at most index 999.
            For iRows = 0 To Math.Min(UBound(szValues, 1), ROW_DEVICE)
                If szValues(iRows, 1) = inName Then
                    outFileType = szValues(iRows, 2)
                    returnValue = 0
                    Exit For
                End If
            Next iRows

        Catch ex As Exception
            returnValue = 99
            m_ErrMessage = ex.Message
            m_ErrNumber = Err.Number

        Finally
            m_SearchFileType = returnValue
        End Try

    End Function


End Class
