' Keeps a fixed table of ROW_DATA + 1 report page layouts in memory and loads and saves it as
' pagelayout.ini in the application folder, using Shift-JIS. GetPages reads each line that starts
' with "page=" into the next Page slot in file order, parsing the point groups through AddEx, and
' keeps every other line as Comment text. SetPages turns each slot back into a line and rewrites
' the file with the Comment text first. The page editing methods clear, insert, copy or delete
' slots by shifting array entries and setting PageNo to index + 1, so the table never changes
' size. RemoveAt drops points by number from every page; the public methods return status codes
' and leave details in ErrMessage and ErrNumber.
Option Strict Off
Option Explicit On

Imports System.IO
Imports VB = Microsoft.VisualBasic
Public Class clsPages
    Implements IDisposable
    ''' <summary>
    ''' Set once Dispose has run; no reader or writer outlives a call, because each one is closed in
    ''' its method's Finally.
    ''' </summary>
    Protected disposed As Boolean = False

    ''' <summary>
    ''' Only lines whose first five characters match this exactly, in case as well, are page
    ''' records; every other line goes into m_Comment.
    ''' </summary>
    Private Const PAGE_DATA As String = "page="
    ''' <summary>
    ''' Index of the last fixed field, PointCount, so each page line holds COL_DATA + 1 = 30 fixed
    ''' fields before any point groups.
    ''' </summary>
    Private Const COL_DATA As Integer = 29
    ''' <summary>
    ''' Upper bound of Page, giving 100 pages. The same value is the success count from
    ''' m_GetPagesValue and the exception code of the public methods.
    ''' </summary>
    Private Const ROW_DATA As Integer = 99
    ''' <summary>
    ''' Fields per point, in the order No, Unit, DecimalPoint, Digit, Calculate, SumMove; point k
    ''' (from 0) uses indexes COL_DATA + 6k + 1 to COL_DATA + 6k + 6.
    ''' </summary>
    Private Const COL_POINT As Integer = 6
    Private Const PAGEFILENAME As String = "pagelayout.ini"

    ''' <summary>
    ''' No method resizes this array, and after any shift or clear, slot i has PageNo i + 1.
    ''' </summary>
    Public Page() As stcLoggerPage

    Private m_ErrNumber As Integer
    Private m_ErrMessage As String

    ''' <summary>
    ''' Holds non-page lines in read order, each ending with vbCrLf, so SetPages can write them back
    ''' as they are.
    ''' </summary>
    Private m_Comment As String

    Public ReadOnly Property ErrNumber() As Integer
        Get
            ErrNumber = m_ErrNumber
        End Get
    End Property

    Public ReadOnly Property ErrMessage() As String
        Get
            ErrMessage = m_ErrMessage
        End Get
    End Property
    Public Sub New()
        'コンストラクタ
        InitializeValues()
    End Sub

    Private Sub InitializeValues()
        'イニシャラス

        m_ErrNumber = 0
        m_ErrMessage = ""
        m_Comment = ""
        ' The 100 slots start as default structures, with PageNo 0 and no points, until GetPages
        ' fills or clears every one.
        ReDim Page(ROW_DATA)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        If Not disposed Then

        End If

        Me.disposed = True

    End Sub

    '　Disposeの実装
    Public Sub Dispose() Implements IDisposable.Dispose

        Dispose(True)

        GC.SuppressFinalize(Me)

    End Sub
    Public Property Comment() As String
        Get
            Comment = m_Comment
        End Get
        Set(ByVal Value As String)
            m_Comment = Value
        End Set
    End Property

    Public ReadOnly Property PageCount() As Integer
        Get
            ' Gives 100 for the whole life of the instance, since Page is only sized here.
            PageCount = UBound(Page) + 1
        End Get
    End Property

    Public ReadOnly Property PageMax() As Integer
        Get
            PageMax = ROW_DATA + 1
        End Get
    End Property

    Public ReadOnly Property PageItemMax() As Integer
        Get
            ' 30, the count of fixed fields on a page line, not counting point groups.
            PageItemMax = COL_DATA + 1
        End Get
    End Property

    Public Function GetPages() As Integer
        GetPages = 1
        Dim wRetCode As Integer = 0

        Try

            ' m_GetPagesValue returns -1 when the file is missing, when it has no page lines, and
            ' when an exception occurs. All three get the "not found" message here, which replaces
            ' any exception text.
            wRetCode = m_GetPagesValue()
            If wRetCode = -1 Then
                m_ErrMessage = "pagelayout.iniが見つかりません"
                For i As Integer = 0 To ROW_DATA
                    m_ClearPage(i)
                Next
            Else
                ' Success needs exactly ROW_DATA + 1 page lines. Any other count, or no file,
                ' leaves every page blank, as ClearPage leaves one, and returns 1 with ErrMessage
                ' set. Return codes in these public methods: 0 success, 1 handled failure,
                ' ROW_DATA if an exception reaches this level.
                If wRetCode <> ROW_DATA Then
                    m_ErrMessage = "件数不一致"
                    For i As Integer = 0 To ROW_DATA
                        m_ClearPage(i)
                    Next
                Else
                    GetPages = 0
                End If
            End If
        Catch ex As Exception
            GetPages = ROW_DATA
        Finally

        End Try

    End Function

    ''' <summary>
    ''' An inputEMType of 4 writes through m_ChangeString_Pro, which limits ReportTypeD to 15, 30 or
    ''' 60; any other value, the default included, uses m_CreateString.
    ''' </summary>
    Public Function SetPages(Optional inputEMType As Integer = -1) As Integer
        SetPages = 1
        Dim wRetCode As Integer = 0
        Try
            wRetCode = m_SetPagesValues(inputEMType)
            ' m_SetPagesValues returns 1 when a line can't be built and ROW_DATA on an exception;
            ' both leave this function returning 1.
            If wRetCode <> 0 Then GoTo SetPagesExit
            SetPages = 0
        Catch ex As Exception
            m_ErrMessage = ex.Message
            m_ErrNumber = VB.Err.Number
            SetPages = ROW_DATA
        Finally

        End Try
SetPagesExit:
    End Function

    ''' <summary>
    ''' Removes every point whose No equals lpPointNumber from all pages. Returns the number
    ''' removed, or -1 on failure; e.g. two pages that each hold point 5 make RemoveAt(5) return 2.
    ''' </summary>
    Public Function RemoveAt(ByVal lpPointNumber As Integer) As Integer

        Try
            RemoveAt = 0

            ' RemoveAt itself is passed as lpCount by reference, so the removal count lands in the
            ' return value unless the call fails.
            If m_SelectPointDelete(Page, lpPointNumber, RemoveAt) <> 0 Then
                RemoveAt = -1
            End If
        Catch ex As Exception
            RemoveAt = -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Appends one point to page index. Non-numeric No becomes the point's 1-based position,
    ''' non-numeric DecimalPoint becomes 2 and an empty Digit becomes 1.
    ''' </summary>
    Public Sub Add(ByRef index As Integer, ByRef lpNo As String, ByRef lpUnit As String, ByRef lpDecimal As String, ByRef lpDigit As String, ByRef lpCalculate As String, ByRef lpSumMove As Integer)

        Dim u As Integer = index

        ' Grows the array to upper bound PointCount, which opens a slot at index PointCount. This
        ' relies on PointCount matching the points already stored.
        ReDim Preserve Page(u).PointData(Page(u).PointCount)
        Dim dwIndex As Integer = Page(u).PointCount

        If IsNumeric(lpNo) Then
            Page(u).PointData(dwIndex).No = lpNo
        Else
            Page(u).PointData(dwIndex).No = Page(index).PointCount + 1
        End If

        Page(u).PointData(dwIndex).Unit = lpUnit

        If IsNumeric(lpDecimal) Then
            Page(u).PointData(dwIndex).DecimalPoint = lpDecimal
        Else
            Page(u).PointData(dwIndex).DecimalPoint = 2
        End If

        If lpDigit <> "" Then
            Page(u).PointData(dwIndex).Digit = lpDigit
        Else
            Page(u).PointData(dwIndex).Digit = 1
        End If

        Dim tmpSymbol As String = lpCalculate

        ' Maps the stored codes 1 to 4 and 0 to their symbol strings and leaves symbols as they
        ' are. Because the argument is ByRef, the mapped text goes back to the caller's variable.
        Select Case tmpSymbol
            Case "×"
                lpCalculate = "×"
            Case "÷"
                lpCalculate = "÷"
            Case "＋"
                lpCalculate = "＋"
            Case "－"
                lpCalculate = "－"
            Case "使用しない"
                lpCalculate = "使用しない"
            Case 1 '<-2010.01.18 iniファイルで記録の方法変更
                lpCalculate = "×"
            Case 2
                lpCalculate = "÷"
            Case 3
                lpCalculate = "＋"
            Case 4
                lpCalculate = "－"
            Case 0
                lpCalculate = "使用しない"
            Case Else

        End Select
        If IsNumeric(lpSumMove) Then
            Page(u).PointData(dwIndex).SumMove = lpSumMove
        Else
            Page(u).PointData(dwIndex).SumMove = 0
        End If

        Page(u).PointCount = Page(u).PointCount + 1
    End Sub

    ''' <summary>
    ''' m_ClearPage reports a position outside 0 to ROW_DATA as ROW_DATA from its own Catch, and
    ''' this wrapper then returns 1.
    ''' </summary>
    Public Function ClearPage(ByRef lpPosition As Integer) As Integer

        ClearPage = 1
        Dim wRetCode As Integer = 0

        Try
            wRetCode = m_ClearPage(lpPosition)
            If wRetCode <> 0 Then GoTo ClearPageExit
            ClearPage = 0
        Catch ex As Exception
            ClearPage = ROW_DATA
        Finally

        End Try

ClearPageExit:
    End Function

    ''' <summary>
    ''' Deletes the page at lpPosition; later pages move up one slot and the last slot is cleared,
    ''' so the page count stays the same.
    ''' </summary>
    Public Function RemovePage(ByRef lpPosition As Integer) As Integer
        RemovePage = 1
        Dim wRetCode As Integer = 0

        Try
            wRetCode = m_DeletePage(lpPosition)
            If wRetCode <> 0 Then GoTo RemovePageExit
            RemovePage = 0
        Catch ex As Exception
            RemovePage = ROW_DATA
        Finally

        End Try

RemovePageExit:
    End Function

    ''' <summary>
    ''' Inserts a cleared page at lpPosition; the page in the last slot is dropped to make room.
    ''' </summary>
    Public Function AddNewPage(ByRef lpPosition As Integer) As Integer
        AddNewPage = 1
        Dim wRetCode As Integer = 0

        Try
            wRetCode = m_AddPage(lpPosition)
            If wRetCode <> 0 Then GoTo AddNewPageExit
            AddNewPage = 0
        Catch ex As Exception
            AddNewPage = ROW_DATA
        Finally

        End Try

AddNewPageExit:
    End Function

    ''' <summary>
    ''' Inserts a copy of lpBasePage at lpPosition, shifting later pages down and dropping the last
    ''' one, as AddNewPage does.
    ''' </summary>
    Public Function InsertCopyPage(ByRef lpPosition As Integer, ByRef lpBasePage As Integer) As Integer
        InsertCopyPage = 1
        Dim wRetCode As Integer = 0

        Try
            wRetCode = m_AddPage(lpPosition, lpBasePage)
            If wRetCode <> 0 Then GoTo InsertCopyPageExit
            InsertCopyPage = 0
        Catch ex As Exception
            InsertCopyPage = ROW_DATA
        Finally

        End Try

InsertCopyPageExit:
    End Function

    ''' <summary>
    ''' Returns ROW_DATA when exactly ROW_DATA + 1 page lines parse, -1 for a missing file or an
    ''' exception, and otherwise the number of pages read. A file with more page lines than slots
    ''' indexes past Page, so the exception path returns -1.
    ''' </summary>
    Private Function m_GetPagesValue() As Integer

        Dim sr As StreamReader = Nothing

        Dim szTarget As String = My.Application.Info.DirectoryPath & "\" & PAGEFILENAME
        Dim tmp As String = ""
        Dim dwPagesCount As Integer = -1
        Dim dwRow As Integer = 0
        Dim dwCol As Integer = 0
        Dim dwDelCount As Integer = 0

        Try

            Dim row As Integer
            Dim dwIndex As Integer

            ' When the file is missing, dwPagesCount keeps its starting value of -1 and Page is
            ' left untouched.
            If File.Exists(szTarget) Then

                Dim data(,) As String = Nothing

                ReDim data(ROW_DATA, COL_DATA)

                Dim s() As String = Nothing

                m_Comment = ""

                dwPagesCount = 0

                sr = New StreamReader(szTarget, System.Text.Encoding.GetEncoding("Shift-JIS"))

                Do While Not sr.EndOfStream

                    tmp = sr.ReadLine
                    If Mid(tmp, 1, Len(PAGE_DATA)) = PAGE_DATA Then

                        tmp = Mid(tmp, Len(PAGE_DATA) + 1)
                        ' Fields are split on every comma, so a text field such as PageTitle that
                        ' contains a comma shifts all later fields.
                        s = Split(tmp, ",")
                        ' Needs at least 30 fields. The GoTo leaves through Finally, which returns
                        ' the count of pages already read; e.g. a short fourth line returns 3.
                        If UBound(s) < COL_DATA Then
                            m_ErrMessage = "PageNo:" & dwPagesCount + 1 & "…ページ情報が不正です"
                            GoTo GetPagesExit
                        End If
                        'pagelayout.iniに記録されてるページ情報を格納
                        With Page(dwPagesCount)
                            ' Each numeric field falls back to the same default m_ClearPage uses
                            ' when the text isn't numeric, so a damaged value still loads.
                            If IsNumeric(s(0)) Then
                                .PageNo = s(0)
                            Else
                                .PageNo = dwPagesCount + 1
                            End If

                            If IsNumeric(s(1)) Then
                                .Enabled = s(1)
                            Else
                                .Enabled = 0
                            End If

                            If IsNumeric(s(2)) Then
                                .Auto = s(2)
                            Else
                                .Auto = 0
                            End If

                            If IsNumeric(s(3)) Then
                                .Printed = s(3)
                            Else
                                .Printed = 0
                            End If

                            .PageTitle = s(4)
                            If IsNumeric(s(5)) Then
                                .IDDisplay = s(5)
                            Else
                                .IDDisplay = 0
                            End If
                            If IsNumeric(s(6)) Then
                                .ReportType = s(6)
                            Else
                                .ReportType = 0
                            End If
                            If IsNumeric(s(7)) Then
                                .CsvCycle = s(7)
                            Else
                                .CsvCycle = 60
                            End If
                            .FuncName1 = s(8)
                            .FuncName2 = s(9)
                            .FuncName3 = s(10)
                            .FuncName4 = s(11)
                            .TempFilePath = s(12)
                            If IsNumeric(s(13)) Then
                                .TitleRow = s(13)
                            Else
                                .TitleRow = 1
                            End If

                            If IsNumeric(s(14)) Then
                                .TitleCol = s(14)
                            Else
                                .TitleCol = 1
                            End If

                            If IsNumeric(s(15)) Then
                                .TimeRow = s(15)
                            Else
                                .TimeRow = 1
                            End If

                            If IsNumeric(s(16)) Then
                                .TimeCol = s(16)
                            Else
                                .TimeCol = 1
                            End If
                            ' An empty DataRow or DataCol reads as 0, the same value
                            ' m_CreateString writes as empty, so these fields survive a round
                            ' trip.
                            If s(17) = "" Then
                                .DataRow = 0
                            ElseIf IsNumeric(s(17)) Then
                                .DataRow = s(17)
                            Else
                                .DataRow = 0
                            End If

                            If s(18) = "" Then
                                .DataCol = 0
                            ElseIf IsNumeric(s(18)) Then
                                .DataCol = s(18)
                            Else
                                .DataCol = 0
                            End If

                            If IsNumeric(s(19)) Then
                                .FindingRow = s(19)
                            Else
                                .FindingRow = 1
                            End If

                            If IsNumeric(s(20)) Then
                                .FindingCol = s(20)
                            Else
                                .FindingCol = 1
                            End If

                            If IsNumeric(s(21)) Then
                                .DateDataRow = s(21)
                            Else
                                .DateDataRow = 1
                            End If

                            If IsNumeric(s(22)) Then
                                .DateDataCOl = s(22)
                            Else
                                .DateDataCOl = 1
                            End If

                            If IsNumeric(s(23)) Then
                                .CollectionDataRow = s(23)
                            Else
                                .CollectionDataRow = 1
                            End If

                            If IsNumeric(s(24)) Then
                                .CollectionDataCol = s(24)
                            Else
                                .CollectionDataCol = 1
                            End If

                            If IsNumeric(s(25)) Then
                                .StatisticsDataRow = s(25)
                            Else
                                .StatisticsDataRow = 1
                            End If

                            If IsNumeric(s(26)) Then
                                .StatisticsDataCol = s(26)
                            Else
                                .StatisticsDataCol = 1
                            End If

                            If IsNumeric(s(27)) Then
                                .ReportTypeD = s(27)
                            Else
                                .ReportTypeD = 60
                            End If

                            .PageSheetName = s(28)

                            ' The declared PointCount is kept only so it can be compared with the
                            ' number of point groups actually found.
                            If IsNumeric(s(COL_DATA)) Then
                                .PointCount = s(COL_DATA)
                            Else
                                .PointCount = 0
                            End If

                            ' Fields past COL_DATA must come in whole groups of six. For example,
                            ' 42 fields give UBound 41, which is 12 extra fields and 2 points; 40
                            ' fields give 10 extra and are rejected.
                            If UBound(s) > COL_DATA Then
                                dwRow = UBound(s) - COL_DATA
                                If ((dwRow) Mod COL_POINT) <> 0 Then
                                    m_ErrMessage = "PageNo:" & dwPagesCount + 1 & "…ポイント情報が不正です"
                                    GoTo GetPagesExit
                                End If

                                dwRow = dwRow \ COL_POINT

                                dwIndex = .PointCount
                                ' PointCount is reset because AddEx appends at PointCount and
                                ' increments it, which rebuilds the count from the groups
                                ' themselves.
                                .PointCount = 0

                                For row = 0 To dwRow - 1
                                    With Page(dwPagesCount)
                                        ' AddEx takes No, DecimalPoint, Calculate and SumMove as
                                        ' Integer, so an empty or non-numeric value in one of
                                        ' those fields raises a conversion exception and the whole
                                        ' read returns -1.
                                        AddEx(dwPagesCount, s(COL_DATA + (row * COL_POINT) + 1), s(COL_DATA + (row * COL_POINT) + 2), s(COL_DATA + (row * COL_POINT) + 3), s(COL_DATA + (row * COL_POINT) + 4), s(COL_DATA + (row * COL_POINT) + 5), s(COL_DATA + (row * COL_POINT) + 6))

                                    End With
                                Next row
                                ' A declared count that differs from the parsed one only shows a
                                ' message box with both values; the parsed points stay and reading
                                ' goes on.
                                If dwIndex <> dwRow Then
                                    MsgBox("j:" & dwIndex & vbCrLf & "dwIndex:" & dwRow)
                                End If

                            Else
                                ' A page with no point fields gets count 0; its old PointData is
                                ' left in place, but IsPointData returns False when the count is
                                ' 0.
                                Page(dwPagesCount).PointCount = 0
                            End If

                        End With

                        dwPagesCount = dwPagesCount + 1
                    Else
                        ' Non-page lines are collected wherever they appear, so on save they all
                        ' move ahead of the page lines.
                        m_Comment = m_Comment & tmp & vbCrLf
                    End If
                Loop

                ' Turns the count into the last filled index: 100 page lines give 99, matching
                ' ROW_DATA, and a file with no page lines gives -1.
                dwPagesCount = dwPagesCount - 1

            Else

            End If
            GoTo GetPagesExit

        Catch ex As Exception

            m_ErrMessage = ex.Message
            m_ErrNumber = VB.Err.Number
            dwPagesCount = -1


        Finally
            If sr IsNot Nothing Then
                sr.Close()
                sr.Dispose()
            End If
            ' The return value is set here, so every exit, including the GoTo jumps, returns
            ' dwPagesCount as it stood.
            m_GetPagesValue = dwPagesCount
        End Try
GetPagesExit:
    End Function

    ''' <summary>
    ''' All lines are built before the file is opened, so a failure while building one leaves the
    ''' existing file untouched and returns 1.
    ''' </summary>
    Private Function m_SetPagesValues(Optional inputEMType As Integer = -1) As Integer
        m_SetPagesValues = 1
        Dim sw As StreamWriter = Nothing
        Dim szTarget As String = My.Application.Info.DirectoryPath & "\" & PAGEFILENAME

        Dim szDate(ROW_DATA) As String
        Dim dwRow As Integer = 0  ''23.04.06

        Try

            For dwRow = 0 To ROW_DATA
                If inputEMType = 4 Then
                    szDate(dwRow) = m_ChangeString_Pro(dwRow)
                Else
                    szDate(dwRow) = m_CreateString(dwRow)
                End If

                If szDate(dwRow) = "" Then
                    m_ErrMessage = "PageNo:" & dwRow + 1 & "…文字列の生成に失敗しました"
                    GoTo SetPagesExit
                End If
            Next    ' 23.04.06

            ' False overwrites the file instead of appending to it.
            sw = New StreamWriter(szTarget, False, System.Text.Encoding.GetEncoding("Shift-JIS"))

            sw.Write(m_Comment)
            ' Writes one "page=" line per slot, each joined by vbCrLf, with a final line break
            ' after the last.
            sw.WriteLine(Join(szDate, vbCrLf))

            m_SetPagesValues = 0

        Catch ex As Exception
            m_SetPagesValues = ROW_DATA

        Finally

            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
        End Try
SetPagesExit:
    End Function

    ''' <summary>
    ''' Builds the page line for slot Index in the field order m_GetPagesValue reads. Returns an
    ''' empty string on an exception, which SetPages treats as a failure.
    ''' </summary>
    Private Function m_CreateString(ByRef Index As Integer) As String
        m_CreateString = ""
        Dim n As Integer = 0
        Dim szDate(COL_DATA) As String
        Dim i As Integer = Index

        Try
            With Page(i)

                szDate(0) = .PageNo
                szDate(1) = .Enabled
                szDate(2) = .Auto
                szDate(3) = .Printed
                szDate(4) = .PageTitle
                szDate(5) = .IDDisplay
                szDate(6) = .ReportType
                szDate(7) = .CsvCycle
                szDate(8) = .FuncName1
                szDate(9) = .FuncName2
                szDate(10) = .FuncName3
                szDate(11) = .FuncName4
                szDate(12) = .TempFilePath
                szDate(13) = .TitleRow
                szDate(14) = .TitleCol
                szDate(15) = .TimeRow
                szDate(16) = .TimeCol
                ' A DataRow or DataCol of 0 is written as an empty field, which the reader turns
                ' back into 0.
                If .DataRow = 0 Then
                    szDate(17) = ""
                Else
                    szDate(17) = .DataRow
                End If
                If .DataCol = 0 Then
                    szDate(18) = ""
                Else
                    szDate(18) = .DataCol
                End If
                szDate(19) = .FindingRow
                szDate(20) = .FindingCol
                szDate(21) = .DateDataRow
                szDate(22) = .DateDataCOl
                szDate(23) = .CollectionDataRow
                szDate(24) = .CollectionDataCol
                szDate(25) = .StatisticsDataRow
                szDate(26) = .StatisticsDataCol
                szDate(27) = .ReportTypeD

                szDate(28) = .PageSheetName
                szDate(COL_DATA) = .PointCount
                ' With Option Strict Off, True converts to -1, so PointCount And -1 is PointCount
                ' itself. For example, 3 points with IsPointData True give 3, which is nonzero, so
                ' the points are written.
                If .PointCount And .IsPointData Then
                    For n = 0 To .PointCount - 1
                        ' Each point widens the array by six; with 2 points the last index becomes
                        ' 41, so the line has 42 fields, matching what the reader expects.
                        ReDim Preserve szDate(COL_DATA + ((n + 1) * COL_POINT))
                        szDate(COL_DATA + (n * COL_POINT) + 1) = .PointData(n).No
                        szDate(COL_DATA + (n * COL_POINT) + 2) = .PointData(n).Unit
                        szDate(COL_DATA + (n * COL_POINT) + 3) = .PointData(n).DecimalPoint
                        szDate(COL_DATA + (n * COL_POINT) + 4) = .PointData(n).Digit
                        szDate(COL_DATA + (n * COL_POINT) + 5) = .PointData(n).Calculate
                        szDate(COL_DATA + (n * COL_POINT) + 6) = .PointData(n).SumMove
                    Next n
                End If
            End With

            m_CreateString = PAGE_DATA & Join(szDate, ",")

        Catch ex As Exception
            m_ErrMessage = ex.Message
            m_ErrNumber = VB.Err.Number
            m_CreateString = ""
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Matches m_CreateString field for field except ReportTypeD, which is written as 60 unless it
    ''' is already 15, 30 or 60.
    ''' </summary>
    Public Function m_ChangeString_Pro(ByRef Index As Integer) As String
        m_ChangeString_Pro = ""
        Dim n As Integer = 0
        Dim szDate(COL_DATA) As String
        Dim i As Integer = Index

        Try
            With Page(i)

                szDate(0) = .PageNo
                szDate(1) = .Enabled
                szDate(2) = .Auto
                szDate(3) = .Printed
                szDate(4) = .PageTitle
                szDate(5) = .IDDisplay
                szDate(6) = .ReportType
                szDate(7) = .CsvCycle
                szDate(8) = .FuncName1
                szDate(9) = .FuncName2
                szDate(10) = .FuncName3
                szDate(11) = .FuncName4
                szDate(12) = .TempFilePath
                szDate(13) = .TitleRow
                szDate(14) = .TitleCol
                szDate(15) = .TimeRow
                szDate(16) = .TimeCol
                If .DataRow = 0 Then
                    szDate(17) = ""
                Else
                    szDate(17) = .DataRow
                End If
                If .DataCol = 0 Then
                    szDate(18) = ""
                Else
                    szDate(18) = .DataCol
                End If
                szDate(19) = .FindingRow
                szDate(20) = .FindingCol
                szDate(21) = .DateDataRow
                szDate(22) = .DateDataCOl
                szDate(23) = .CollectionDataRow
                szDate(24) = .CollectionDataCol
                szDate(25) = .StatisticsDataRow
                szDate(26) = .StatisticsDataCol
                ' For example, a stored 45 or 0 is saved as 60; the value held in memory isn't
                ' changed.
                Select Case .ReportTypeD
                    Case 15, 30, 60
                        szDate(27) = .ReportTypeD
                    Case Else
                        szDate(27) = 60
                End Select

                szDate(28) = .PageSheetName
                szDate(COL_DATA) = .PointCount
                If .PointCount And .IsPointData Then
                    For n = 0 To .PointCount - 1
                        ReDim Preserve szDate(COL_DATA + ((n + 1) * COL_POINT))
                        szDate(COL_DATA + (n * COL_POINT) + 1) = .PointData(n).No
                        szDate(COL_DATA + (n * COL_POINT) + 2) = .PointData(n).Unit
                        szDate(COL_DATA + (n * COL_POINT) + 3) = .PointData(n).DecimalPoint
                        szDate(COL_DATA + (n * COL_POINT) + 4) = .PointData(n).Digit
                        szDate(COL_DATA + (n * COL_POINT) + 5) = .PointData(n).Calculate
                        szDate(COL_DATA + (n * COL_POINT) + 6) = .PointData(n).SumMove
                    Next n
                End If
            End With

            m_ChangeString_Pro = PAGE_DATA & Join(szDate, ",")

        Catch ex As Exception
            m_ErrMessage = ex.Message
            m_ErrNumber = VB.Err.Number
            m_ChangeString_Pro = ""
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Returns True when UBound succeeds on szArray, and False when it throws, for example on
    ''' Nothing.
    ''' </summary>
    Private Function m_IsArray(ByRef szArray As String(,)) As Boolean
        m_IsArray = False
        Dim dwTmp As Integer = 0
        Try
            dwTmp = UBound(szArray)
            m_IsArray = True

        Catch ex As Exception
            m_IsArray = False

        Finally

        End Try
    End Function

    ''' <summary>
    ''' Scans every page in tDummy and removes each point with No equal to lpPointNo, counting
    ''' removals in lpCount. Returns 0 on success and -99 on an exception. tDummy is passed by
    ''' reference, so the changes land in the caller's array.
    ''' </summary>
    Private Function m_SelectPointDelete(ByRef tDummy() As stcLoggerPage, ByRef lpPointNo As Integer, ByRef lpCount As Integer) As Integer

        m_SelectPointDelete = 1

        Dim dwPageCount As Integer = 0
        Dim dwPointCount As Integer = 0
        Dim dwIndex As Integer = 0
        Dim dwRows As Integer = 0

        Try

            lpCount = 0

            For dwPageCount = 0 To UBound(tDummy)

                With tDummy(dwPageCount)

                    If .IsPointData Then

                        ' dwRows follows the page's current point count as removals shrink it.
                        dwRows = .PointCount

                        For dwPointCount = 0 To .PointCount - 1
                            ' The bound was fixed when the loop began, so it stops at the count
                            ' that is left after removals.
                            If dwPointCount >= .PointCount Then Exit For
                            If .PointData(dwPointCount).No = lpPointNo Then

                                ' The Or result is 0 only when both operands are 0, that is, when
                                ' the page's single point is the match; its array is released and
                                ' the count goes to 0.
                                If (dwPointCount Or (.PointCount - 1)) = 0 Then '配列数1(0)のとき
                                    .PointData = Nothing
                                    .PointCount = dwPointCount
                                    lpCount = lpCount + 1
                                    Exit For
                                End If

                                If dwPointCount = (.PointCount - 1) Then '一番最後の場合
                                    dwRows = dwRows - 1
                                    ' The new upper bound equals the new count, so the array keeps
                                    ' one slot past PointCount. Readers go by PointCount, and the
                                    ' next Add or AddEx redims to PointCount and writes into that
                                    ' slot.
                                    ReDim Preserve .PointData(dwRows)
                                    .PointCount = dwRows
                                    lpCount = lpCount + 1
                                    Exit For
                                End If

                                ' Otherwise later points move up one slot before the array shrinks
                                ' by one, and the point moved into this slot is checked next.
                                For dwIndex = dwPointCount To .PointCount - 2
                                    .PointData(dwIndex) = .PointData(dwIndex + 1)
                                Next dwIndex

                                dwRows = dwRows - 1
                                ReDim Preserve .PointData(dwRows)
                                .PointCount = dwRows
                                lpCount = lpCount + 1
                                dwPointCount = dwPointCount - 1

                            End If
                        Next dwPointCount
                    End If

                End With

            Next dwPageCount

            m_SelectPointDelete = 0
            GoTo m_SelectPointDeleteExit

        Catch ex As Exception
            m_SelectPointDelete = -99
        Finally

        End Try

m_SelectPointDeleteExit:

    End Function

    ''' <summary>
    ''' Shifts pages lpPosition to ROW_DATA - 1 down one slot, dropping the last page, then fills
    ''' lpPosition with a cleared page or with the saved copy of lpBasePage.
    ''' </summary>
    Private Function m_AddPage(ByVal lpPosition As Integer, Optional ByVal lpBasePage As Integer = -1) As Integer

        m_AddPage = 1

        Dim dwPageCount As Integer = 0
        Dim tDummy As stcLoggerPage

        Try

            If lpBasePage <> -1 Then
                ' The base page is copied before the shift, because the shift overwrites
                ' Page(lpBasePage) whenever lpBasePage is at or after lpPosition. Structure
                ' assignment copies the fields; the point array is copied too, so the copy has
                ' points of its own.
                tDummy = Page(lpBasePage)
                If tDummy.PointData IsNot Nothing Then tDummy.PointData = tDummy.PointData.Clone()
            End If


            ' Inserting at the last slot needs no shift; the page there is simply replaced.
            If lpPosition <> ROW_DATA Then

                ' Runs from the end backwards so each page is moved before the slot it comes from
                ' is overwritten. For example, inserting at 3 moves 98 to 99 first and 3 to 4
                ' last, and the page now at 4 gets PageNo 5.
                For dwPageCount = ROW_DATA - 1 To lpPosition Step -1

                    ' Structure assignment copies the fields but shares the PointData array, so
                    ' neighbouring slots point at one array until one of them is cleared or
                    ' replaced.
                    Page(dwPageCount + 1) = Page(dwPageCount)
                    Page(dwPageCount + 1).PageNo = dwPageCount + 2
                Next dwPageCount

            End If


            If lpBasePage = -1 Then
                ' m_ClearPage erases only its own slot's array reference, so the page shifted out
                ' of lpPosition keeps its points.
                If m_ClearPage(lpPosition) <> 0 Then GoTo m_AddPageExit
            Else
                Page(lpPosition) = tDummy
                Page(lpPosition).PageNo = lpPosition + 1
            End If

            m_AddPage = 0
            GoTo m_AddPageExit


        Catch ex As Exception
            m_AddPage = ROW_DATA
            m_ErrMessage = ex.Message
            m_ErrNumber = VB.Err.Number
        Finally

        End Try

m_AddPageExit:

    End Function

    ''' <summary>
    ''' Moves pages lpPosition + 1 to ROW_DATA up one slot, renumbers them and clears the last slot.
    ''' For example, deleting 5 moves 6 into 5 with PageNo 6, and slot 99 becomes a blank page 100.
    ''' </summary>
    Private Function m_DeletePage(ByVal lpPosition As Integer) As Integer

        m_DeletePage = 1

        Dim dwPageCount As Integer = 0

        Try

            ' A position at or past ROW_DATA skips the shift, so any index beyond the end only
            ' clears the last page.
            If lpPosition < ROW_DATA Then

                For dwPageCount = lpPosition To ROW_DATA - 1
                    Page(dwPageCount) = Page(dwPageCount + 1)
                    Page(dwPageCount).PageNo = dwPageCount + 1
                Next dwPageCount

            End If

            If m_ClearPage(ROW_DATA) <> 0 Then GoTo m_DeletePageExit

            m_DeletePage = 0

        Catch ex As Exception
            m_DeletePage = ROW_DATA
            m_ErrMessage = ex.Message
            m_ErrNumber = VB.Err.Number
        Finally

        End Try
m_DeletePageExit:

    End Function

    ''' <summary>
    ''' Resets slot Index to blank defaults with PageNo Index + 1. Returns 0, or ROW_DATA when Index
    ''' is outside the array.
    ''' </summary>
    Private Function m_ClearPage(ByVal Index As Integer) As Integer

        m_ClearPage = 1

        Dim i As Integer = Index

        Try

            With Page(i)
                .PageNo = Index + 1
                .Enabled = 0 '使用初期disable。使用
                .Auto = 0    'Autoスタート。0：しない、1：する
                .Printed = 0    'プリント初期
                .PageTitle = ""
                .IDDisplay = 0
                .ReportType = 0
                .CsvCycle = 60
                ' Assigning 0 to these String fields stores the text "0" under Option Strict Off.
                .FuncName1 = 0
                .FuncName2 = 0
                .FuncName3 = 0
                .FuncName4 = 0
                .TempFilePath = ""
                .TitleRow = 1
                .TitleCol = 1
                .TimeRow = 1
                .TimeCol = 1
                .DataRow = 1
                .DataCol = 1
                .PointCount = 0
                ' With DataRow and DataCol at 1, these give FindingRow 1, FindingCol 2,
                ' DateDataRow 4, DateDataCOl 1, CollectionDataRow 4 and CollectionDataCol 2.
                .FindingRow = .DataRow '<-2010.01.18 
                .FindingCol = .DataCol + 1  '<-2010.01.18 
                .DateDataRow = .DataRow + 3   '<-2010.01.18 
                .DateDataCOl = .DataCol   '<-2010.01.18 
                .CollectionDataRow = .DataRow + 3   '<-2010.01.18 
                .CollectionDataCol = .DataCol + 1    '<-2010.01.18 
                .StatisticsDataCol = .DataCol + 1
                .ReportTypeD = 60   '<-2011 03 04　マクロID(60,30,15)間隔
                .PageSheetName = ""   '<-2016 07 13 シート名追加

                ' This must follow the ReportType and ReportTypeD assignments; with 0 and 60 it
                ' gives 1 + 24 × 1 + 3 = 28.
                .StatisticsDataRow = fncStatisticsDataRowCalc(.ReportType, .ReportTypeD)

                ' Sets this slot's PointData to Nothing without touching an array another slot may
                ' share after a shift.
                Erase .PointData

            End With

            m_ClearPage = 0

        Catch ex As Exception
            m_ClearPage = ROW_DATA
            m_ErrMessage = ex.Message
            m_ErrNumber = VB.Err.Number
        End Try

    End Function

    ''' <summary>
    ''' Appends a point for the file reader. Values are stored as given, with no defaults; the
    ''' Integer Calculate code ends up in the String field as its digits.
    ''' </summary>
    Private Sub AddEx(ByVal Index As Integer, ByRef lpNo As Integer, ByRef lpUnit As String, ByRef lpDecimal As Integer, ByRef lpDigit As String, ByRef lpCalculate As Integer, ByRef lpSumMove As Integer)

        Dim i As Integer = Index

        ReDim Preserve Page(i).PointData(Page(i).PointCount)
        Dim dwIndex As Integer = Page(i).PointCount

        Page(i).PointData(dwIndex).No = lpNo
        Page(i).PointData(dwIndex).Unit = lpUnit
        Page(i).PointData(dwIndex).DecimalPoint = lpDecimal
        Page(i).PointData(dwIndex).Digit = lpDigit
        Page(i).PointData(dwIndex).Calculate = lpCalculate
        Page(i).PointData(dwIndex).SumMove = lpSumMove

        Page(i).PointCount = Page(i).PointCount + 1
    End Sub

    ''' <summary>
    ''' Gives the statistics start row for a report type: 1 for types other than 0, 1 and 2; 35 for
    ''' type 1; 16 for type 2; and for type 0, 1 + 24 × (60 / inTypeDayKind) + 3.
    ''' </summary>
    Public Function fncStatisticsDataRowCalc(ByVal inReportType As Integer, ByVal inTypeDayKind As Integer) As Integer
        Dim outRow As Integer
        outRow = 1
        '1-31(日計算は後ほど処理)
        Dim intMonth As Integer: intMonth = 31
        '1-12、(月)
        Dim intYear As Integer: intYear = 12
        '日間隔：月間隔：年間隔
        Dim intTypeDayKindRowDay As Integer: intTypeDayKindRowDay = 24
        Dim intTypeDayKindRowWeek As Integer: intTypeDayKindRowWeek = 60
        Dim intTypeInt As Integer: intTypeInt = 3

        Select Case inReportType
            Case 0      '日
                ' The / division is floating point and the result is converted back to Integer.
                ' inTypeDayKind 60, 30 and 15 give 28, 52 and 100; a value of 0 makes the sum
                ' infinite and the conversion overflows.
                outRow = outRow + intTypeDayKindRowDay * (intTypeDayKindRowWeek / inTypeDayKind) + intTypeInt
            Case 1      '月
                outRow = outRow + intMonth + intTypeInt
            Case 2      '年
                outRow = outRow + intYear + intTypeInt
        End Select

        fncStatisticsDataRowCalc = outRow
    End Function
    ''' <summary>
    ''' One point as stored in the six point fields of a page line.
    ''' </summary>
    Structure stcPointData
        Dim No As Integer
        Dim Unit As String
        Dim DecimalPoint As Integer
        Dim Digit As String
        Dim Calculate As String
        Dim FixNumber As Integer
        Dim SumMove As Integer

    End Structure
    ''' <summary>
    ''' One page; the fields from PageNo to PointCount line up with the 30 fixed fields of a page
    ''' line in the same order.
    ''' </summary>
    Structure stcLoggerPage
        Dim PageNo As Integer
        Dim Enabled As Integer
        Dim Auto As Integer
        Dim Printed As Integer
        Dim PageTitle As String
        Dim IDDisplay As Integer
        Dim ReportType As Integer
        Dim CsvCycle As Integer
        Dim FuncName1 As String
        Dim FuncName2 As String
        Dim FuncName3 As String
        Dim FuncName4 As String
        Dim TempFilePath As String
        Dim TitleRow As Integer
        Dim TitleCol As Integer
        Dim TimeRow As Integer
        Dim TimeCol As Integer
        Dim DataRow As Integer
        Dim DataCol As Integer
        Dim FindingRow As Integer
        Dim FindingCol As Integer
        Dim DateDataRow As Integer
        Dim DateDataCOl As Integer
        Dim CollectionDataRow As Integer
        Dim CollectionDataCol As Integer
        Dim StatisticsDataRow As Integer
        Dim StatisticsDataCol As Integer
        Dim ReportTypeD As Integer
        Dim PageSheetName As String
        Dim PointCount As Integer
        Dim PointData() As stcPointData

        ''' <summary>
        ''' True only when PointCount is nonzero and PointData(0) can be read. A PointData of
        ''' Nothing throws, which is caught and gives False.
        ''' </summary>
        Public Function IsPointData() As Boolean
            IsPointData = False
            Dim dwTmp As Integer = 0
            Try
                If PointCount = 0 Then Exit Function
                dwTmp = PointData(0).No
                IsPointData = True
            Catch ex As Exception
                IsPointData = False
                Err.Clear()
            Finally

            End Try
        End Function

    End Structure

End Class
