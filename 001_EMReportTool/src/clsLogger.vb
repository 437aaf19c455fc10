''' <summary>
''' Holds report-tool settings in fields and mirrors them to the COMMON section of logger.ini, which
''' sits beside the executable, using the Win32 ANSI private-profile functions. The constructor runs
''' InitializeValues and then SetDefault, so a new instance holds built-in defaults before any file
''' access. GetValues overwrites the fields from the file, and SetValues writes them back. Both go
''' key by key through m_GetSelectionValue and m_SetSelectionValue, which build the file path the
''' same way. Both public methods return 0 on success and 99 when an exception is caught, leaving
''' the reason in ErrMessage and ErrNumber; the properties only expose the fields and never touch
''' the file.
''' </summary>
Public Class clsLogger
    Implements System.IDisposable

    '------------------------------------------------------------------------------
    '子メンバー変数
    '   m_ErrNumber         エラー番号                              [VB整数型]
    '   m_ErrMessage        エラーメッセージ                        [VB文字列]
    '   m_LogFilePath       ログ保存先パス名                        [VB文字列]
    '------------------------------------------------------------------------------

    Private m_ErrNumber As Integer
    ''' <summary>
    ''' ErrMessage and ErrNumber are also written by the two private ini helpers, so they report the
    ''' most recent failure of any step.
    ''' </summary>
    Private m_ErrMessage As String
    Private m_LogFilePath As String

    ''' <summary>
    ''' Each field from here on has a matching key constant below, except m_TemporaryFolder and
    ''' m_nam_Disp's neighbour rule noted there.
    ''' </summary>
    Private m_DataFilePath As String
    Private m_ReportOutput As String
    Private m_DailyPath As String
    Private m_OutputTime As String
    Private m_EndMonth As Integer
    Private m_EndDay As Integer
    Private m_EndHour As Integer
    Private m_YearTemplate As String
    Private m_MonthTemplate As String
    Private m_DayTemplate As String
    Private m_DayEndSwitch As Integer
    ''' <summary>
    ''' InitializeValues and SetDefault do not assign this field, so it stays 0 until GetValues runs
    ''' or the property is set.
    ''' </summary>
    Private m_OffSet As Integer

    ''' <summary>
    ''' GetValues and SetValues neither read nor write this field, so it keeps only what the
    ''' property sets and is Nothing until then.
    ''' </summary>
    Private m_TemporaryFolder As String
    Private m_nam_Disp As String


    'iniファイルのセクション,キー定数定義
    Private Const SEC_COMMON As String = "COMMON"
    ''' <summary>
    ''' All keys below live under SEC_COMMON and must appear in the file spelled exactly as here,
    ''' for example daylypath.
    ''' </summary>
    Private Const KEY_LOGPATH As String = "logpath"

    Private Const KEY_DATAFILE As String = "datafilepath"
    Private Const KEY_REPORT As String = "reportoutput"
    Private Const KEY_DAILYPATH As String = "daylypath"
    Private Const KEY_OUTPUTTIME As String = "outputtime"
    Private Const KEY_ENDMONTH As String = "yearendmonth"
    Private Const KEY_ENDDAY As String = "monthendday"
    Private Const KEY_ENDHOUR As String = "dayendhour"

    Private Const KEY_YEARTEMP As String = "yeartemplate"
    Private Const KEY_MONTHTEMP As String = "monthtemplate"
    Private Const KEY_DAYTEMP As String = "daytemplate"

    Private Const KEY_DAYSWITCH As String = "dayendswitch"
    Private Const KEY_NAMEDISP As String = "nameDisp"

    Private Const KEY_OFFSET As String = "offset"

    ''' <summary>
    ''' Joined to the executable's folder on every read and write, so the same file is used whatever
    ''' the current directory is.
    ''' </summary>
    Private Const INIFILENAME As String = "logger.ini"

    '------------------------------------------------------------------------------------------------
    'INIファイル読み込み
    '処理概要：
    'INIファイルのセクションからキーをもとに値を取得
    'パラメータ：
    'ByVal lpAppName　セクション名(値)　VB文字列
    'ByVal lpKeyName　キー名(値)　VB文字列
    'ByVal lpDefault　既定値　VB文字列
    'ByVal lpReturnedString　取得バッファ　VB文字列
    'ByVal lnSize　バッファサイズ
    'ByVal lpFileName　INIファイル名　VB文字列
    '------------------------------------------------------------------------------------------------
    Private Declare Function GetPrivateProfileString Lib "Kernel32.dll" _
           Alias "GetPrivateProfileStringA" _
           (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpAppName As String, _
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpKeyName As String, _
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpDefault As String, _
            ByVal lpReturnedString As String, _
            ByVal lnSize As Integer, _
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpFileName As String) As Integer
    '------------------------------------------------------------------------------------------------
    'INIファイル書き込み
    '処理概要：
    'INIファイルのセクションのキーに値を書き込み
    'パラメータ：
    'ByVal lpAppName　セクション名(値)　VB文字列
    'ByVal lpKeyName　キー名(値)　VB文字列
    'ByVal lpString 値(値,nullの場合削除) VB文字列
    'ByVal lpFileName　INIファイル名 VB文字列
    '------------------------------------------------------------------------------------------------
    Private Declare Function WritePrivateProfileString Lib "Kernel32.dll" _
           Alias "WritePrivateProfileStringA" _
           (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpAppName As String, _
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpKeyName As String, _
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpString As String, _
            <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpFileName As String) As Integer

    'Windows 9x/Meで異常終了の対処
    Public mblnProFlag As Boolean = False

    ''' <summary>
    ''' Holds the last failure; a later successful call does not clear it, and only InitializeValues
    ''' resets it.
    ''' </summary>
    ReadOnly Property ErrNumber() As Integer
        Get
            ErrNumber = m_ErrNumber
        End Get
    End Property

    ReadOnly Property ErrMessage() As String
        Get
            ErrMessage = m_ErrMessage
        End Get
    End Property

    Property LogFilePath() As String
        Get
            LogFilePath = m_LogFilePath
        End Get
        Set(ByVal Value As String)
            m_LogFilePath = Value
        End Set
    End Property

    Property DataFilePath() As String
        Get
            DataFilePath = m_DataFilePath
        End Get
        Set(ByVal value As String)
            m_DataFilePath = value
        End Set
    End Property

    Property ReportOutput() As String
        Get
            ReportOutput = m_ReportOutput
        End Get
        Set(ByVal value As String)
            m_ReportOutput = value
        End Set
    End Property

    Property DailyPath() As String
        Get
            DailyPath = m_DailyPath
        End Get
        Set(ByVal value As String)
            m_DailyPath = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text, so a value such as 0035 keeps its leading zeros through GetValues and
    ''' SetValues.
    ''' </summary>
    Property OutputTime() As String
        Get
            OutputTime = m_OutputTime
        End Get
        Set(ByVal value As String)
            m_OutputTime = value
        End Set
    End Property

    Property EndMonth() As Integer
        Get
            EndMonth = m_EndMonth
        End Get
        Set(ByVal value As Integer)
            m_EndMonth = value
        End Set
    End Property

    Property EndDay() As Integer
        Get
            EndDay = m_EndDay
        End Get
        Set(ByVal value As Integer)
            m_EndDay = value
        End Set
    End Property

    Property EndHour() As Integer
        Get
            EndHour = m_EndHour
        End Get
        Set(ByVal value As Integer)
            m_EndHour = value
        End Set
    End Property

    Property YearTemplate() As String
        Get
            YearTemplate = m_YearTemplate
        End Get
        Set(ByVal value As String)
            m_YearTemplate = value
        End Set
    End Property

    Property MonthTemplate() As String
        Get
            MonthTemplate = m_MonthTemplate
        End Get
        Set(ByVal value As String)
            m_MonthTemplate = value
        End Set
    End Property

    Property DayTemplate() As String
        Get
            DayTemplate = m_DayTemplate
        End Get
        Set(ByVal value As String)
            m_DayTemplate = value
        End Set
    End Property

    Property DayEndSwitch() As Integer
        Get
            DayEndSwitch = m_DayEndSwitch
        End Get
        Set(ByVal value As Integer)
            m_DayEndSwitch = value
        End Set
    End Property

    Property OffSet() As Integer
        Get
            OffSet = m_OffSet
        End Get
        Set(ByVal value As Integer)
            m_OffSet = value
        End Set
    End Property

    Property TemporaryFolder() As String
        Get
            TemporaryFolder = m_TemporaryFolder
        End Get
        Set(ByVal value As String)
            m_TemporaryFolder = value
        End Set
    End Property

    Property nam_Disp() As String
        Get
            nam_Disp = m_nam_Disp
        End Get
        Set(ByVal value As String)
            m_nam_Disp = value
        End Set
    End Property

    Public Sub New()

        ' No file is read here; callers must call GetValues to replace the defaults with file
        ' values.
        MyBase.New()

        '------------------------------------------------------------------------------
        '初期処理
        '------------------------------------------------------------------------------
        Call InitializeValues()
        '------------------------------------------------------------------------------

    End Sub

    '-------------------------------------------------------------------------------
    '変数の初期化処理
    '-------------------------------------------------------------------------------
    Private Sub InitializeValues()
        m_ErrNumber = 0
        m_ErrMessage = ""
        m_LogFilePath = ""
        m_DataFilePath = ""
        m_ReportOutput = ""
        m_DailyPath = ""
        m_OutputTime = ""
        m_EndMonth = 0
        m_EndDay = 0
        m_EndHour = 0
        m_YearTemplate = ""
        m_MonthTemplate = ""
        m_DayTemplate = ""
        m_DayEndSwitch = 0
        ' Assigning the integer 0 to this String field stores the text 0.
        m_nam_Disp = 0
        ' SetDefault reassigns most of the fields just cleared, so the values left after
        ' construction are its defaults.
        Call SetDefault()
    End Sub

    '-------------------------------------------------------------------------------
    ' iniファイル 初期化
    '-------------------------------------------------------------------------------
    Public Sub SetDefault()
        ' Can be called later to restore defaults in memory only; the file is unchanged unless
        ' SetValues follows, and m_OffSet and the error fields are left as they are.
        m_LogFilePath = ""
        m_DataFilePath = "DataFile"
        m_ReportOutput = "Output"
        m_OutputTime = "0035"
        m_DailyPath = "daylytemp"
        m_EndMonth = 12
        m_EndDay = 99
        m_EndHour = 0
        m_YearTemplate = "Year_Template.xls"
        m_MonthTemplate = "Month_Template.xls"
        m_DayTemplate = "Day_Template.xls"
        m_DayEndSwitch = 1
        m_nam_Disp = 0
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The class holds nothing to release here; the call only records that disposal happened.
        If Not Me.disposed Then

        End If
        Me.disposed = True
    End Sub
#Region " IDisposable Support "

    ' 重複する呼び出しを検出するために宣言されます。

    Protected disposed As Boolean = False

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Repeated calls to Dispose just set the flag again.
        GC.SuppressFinalize(Me)
    End Sub

    'iniファイルの値読み込み
    Public Function GetValues() As Integer
        ' The Finally returns this: 0 when every read completes, 99 when the Catch runs.
        Dim intStatus As Integer = 1
        Dim strWork As String = ""

        Try
            ' Text keys are copied as returned, so a key missing from the file replaces the
            ' SetDefault value with an empty string rather than keeping it.
            m_LogFilePath = m_GetSelectionValue(SEC_COMMON, KEY_LOGPATH)
            m_DataFilePath = m_GetSelectionValue(SEC_COMMON, KEY_DATAFILE)
            m_ReportOutput = m_GetSelectionValue(SEC_COMMON, KEY_REPORT)

            ' A numeric key falls back to its SetDefault value when the text is not numeric, and a
            ' missing key counts as non-numeric because it comes back empty. Example:
            ' outputtime=0100 is kept as 0100, while 12:30 gives 0035.
            strWork = m_GetSelectionValue(SEC_COMMON, KEY_OUTPUTTIME)
            If IsNumeric(strWork) Then
                m_OutputTime = strWork
            Else
                m_OutputTime = "0035"
            End If

            strWork = m_GetSelectionValue(SEC_COMMON, KEY_ENDMONTH)
            If IsNumeric(strWork) Then
                ' CInt rounds fractional text to even, so 12.5 gives 12. Text too large for
                ' Integer throws, which jumps to the Catch and leaves every later field unread.
                m_EndMonth = CInt(strWork)
            Else
                m_EndMonth = 12
            End If

            strWork = m_GetSelectionValue(SEC_COMMON, KEY_ENDDAY)
            If IsNumeric(strWork) Then
                m_EndDay = CInt(strWork)
            Else
                m_EndDay = 99
            End If

            strWork = m_GetSelectionValue(SEC_COMMON, KEY_ENDHOUR)
            If IsNumeric(strWork) Then
                m_EndHour = CInt(strWork)
            Else
                m_EndHour = 0
            End If

            m_YearTemplate = m_GetSelectionValue(SEC_COMMON, KEY_YEARTEMP)
            m_MonthTemplate = m_GetSelectionValue(SEC_COMMON, KEY_MONTHTEMP)
            m_DayTemplate = m_GetSelectionValue(SEC_COMMON, KEY_DAYTEMP)

            strWork = m_GetSelectionValue(SEC_COMMON, KEY_DAYSWITCH)
            If IsNumeric(strWork) Then
                m_DayEndSwitch = CInt(strWork)
            Else
                m_DayEndSwitch = 1
            End If

            ' An empty offset, whether missing or blank, is seeded from the day-end switch and
            ' written back, so later reads find a value. Example: with dayendswitch=2 and no
            ' offset key, the file gains offset=2 and OffSet becomes 2. With offset=abc, OffSet
            ' becomes 1.
            If (m_GetSelectionValue(SEC_COMMON, KEY_OFFSET) = Nothing) Or (m_GetSelectionValue(SEC_COMMON, KEY_OFFSET) = "") Then

                ' The write's status is not checked, so m_OffSet is set on the next line even if
                ' the file could not be updated.
                Call m_SetSelectionValue(SEC_COMMON, KEY_OFFSET, m_DayEndSwitch)
                m_OffSet = m_DayEndSwitch
            Else
                strWork = m_GetSelectionValue(SEC_COMMON, KEY_OFFSET)
                If IsNumeric(strWork) Then
                    m_OffSet = CInt(strWork)
                Else
                    m_OffSet = 1
                End If
            End If

            ' As with the other text keys, a missing daylypath yields an empty string rather than
            ' daylytemp.
            m_DailyPath = m_GetSelectionValue(SEC_COMMON, KEY_DAILYPATH)

            ' A missing nameDisp replaces the default text 0 with an empty string.
            m_nam_Disp = m_GetSelectionValue(SEC_COMMON, KEY_NAMEDISP)

            intStatus = 0
        Catch e As Exception
            intStatus = 99
            '------------------------------------------------------------------------------
            'エラーの場合は、エラー情報を設定
            m_ErrMessage = e.Message
            ' Inside a VB Catch block, Err is filled from the caught exception, so this records
            ' that exception's number.
            m_ErrNumber = Err.Number
            '------------------------------------------------------------------------------
        Finally
            GetValues = intStatus
        End Try
    End Function

    'iniファイル保存
    Public Function SetValues() As Integer
        Dim intStatus As Integer = 1
        Dim intTemp As Integer = 0
        Dim intRet As Integer = 0

        Try
            '設定保存
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_LOGPATH, m_LogFilePath)

            intRet = m_SetSelectionValue(SEC_COMMON, KEY_DATAFILE, m_DataFilePath)
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_REPORT, m_ReportOutput)

            ' OutputTime is written as held, without the numeric check GetValues applies, so text
            ' set through the property is saved unchanged.
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_OUTPUTTIME, m_OutputTime)

            If IsNumeric(m_EndMonth) Then
                intTemp = CInt(m_EndMonth)
            Else
                intTemp = 12
            End If
            ' The Integer argument is converted to decimal text for the String parameter, so an
            ' EndMonth of 12 is written as yearendmonth=12.
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_ENDMONTH, intTemp)

            If IsNumeric(m_EndDay) Then
                intTemp = CInt(m_EndDay)
            Else
                intTemp = 99
            End If
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_ENDDAY, intTemp)

            If IsNumeric(m_EndHour) Then
                intTemp = CInt(m_EndHour)
            Else
                intTemp = 0
            End If
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_ENDHOUR, intTemp)

            intRet = m_SetSelectionValue(SEC_COMMON, KEY_YEARTEMP, m_YearTemplate)
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_MONTHTEMP, m_MonthTemplate)
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_DAYTEMP, m_DayTemplate)

            If IsNumeric(m_DayEndSwitch) Then
                intTemp = CInt(m_DayEndSwitch)
            Else
                intTemp = 1
            End If
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_DAYSWITCH, intTemp)

            If IsNumeric(m_OffSet) Then
                intTemp = CInt(m_OffSet)
            Else
                intTemp = 1
            End If
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_OFFSET, intTemp)

            intRet = m_SetSelectionValue(SEC_COMMON, KEY_DAILYPATH, m_DailyPath)
            ' Every key in SetValues goes to the COMMON section; the profile API creates the file
            ' or section if it is absent.
            intRet = m_SetSelectionValue(SEC_COMMON, KEY_NAMEDISP, m_nam_Disp)

            intStatus = 0
        Catch e As Exception
            intStatus = 99
            '------------------------------------------------------------------------------
            'エラーの場合は、エラー情報を設定
            m_ErrMessage = e.Message
            m_ErrNumber = Err.Number
            '------------------------------------------------------------------------------
        Finally
            SetValues = intStatus
        End Try
    End Function

    'INIファイルに保存されている値を取得する
    Private Function m_GetSelectionValue(ByRef lpSection As String, _
                                         ByRef lpKey As String) As String
        Dim intStatus As Integer = 0
        Dim strFileName As String
        ' The API fills this 256-character buffer and returns the count of characters copied,
        ' excluding the terminating null. A value longer than 255 characters therefore comes back
        ' cut to 255.
        Dim ch As String = ""
        ' Built the same way as in m_SetSelectionValue, so reads and writes always target one
        ' file.
        strFileName = My.Application.Info.DirectoryPath & "\" & INIFILENAME

        Try
            '文字列バッファを256バイト用意して初期化
            ch = Space(256)

            '値を取得
            intStatus = GetPrivateProfileString(lpSection, lpKey, vbNullString, ch, Len(ch), strFileName)
            '値が取得できなかった場合
            If intStatus = 0 Then
                'Nullを返す
                ch = ""
                ' A missing key copies the empty default and returns 0, and so does a key whose
                ' value is blank. Both cases end here with an empty string.
                Exit Try
            End If

            '戻り値を文字列から切り出して返す
            ch = Mid(ch, 1, InStr(ch, Chr(0)) - 1)

        Catch e As Exception
            'Nullを返す
            ch = ""
            '------------------------------------------------------------------------------
            'エラーの場合は、エラー情報を設定
            m_ErrMessage = e.Message
            m_ErrNumber = Err.Number
            '------------------------------------------------------------------------------
        Finally
            ' Whatever path was taken, ch is returned as the text up to the first null. For
            ' example, Output followed by a null and padding spaces yields Output; absence or an
            ' error yields an empty string.
            m_GetSelectionValue = ch
        End Try
    End Function

    '値をINIファイルに保存
    Private Function m_SetSelectionValue(ByRef lpSection As String, _
                                         ByRef lpKey As String, _
                                         ByRef lpValue As String) As Integer
        ' Returns 0 on success, 1 when the API reports failure, and 99 when an exception is
        ' caught.
        Dim intStatus As Integer = 1
        Dim strFileName As String
        Dim lngRet As Integer = 0
        strFileName = My.Application.Info.DirectoryPath & "\" & INIFILENAME

        Try
            lngRet = WritePrivateProfileString(lpSection, lpKey, lpValue, strFileName)
            ' On a zero return only ErrMessage is set, so ErrNumber may still hold the number from
            ' an earlier failure.
            If lngRet = 0 Then
                m_ErrMessage = "値の保存に失敗しました"
                Exit Try
            End If
            intStatus = 0
        Catch e As Exception
            intStatus = 99
            '------------------------------------------------------------------------------
            'エラーの場合は、エラー情報を設定
            m_ErrMessage = e.Message
            m_ErrNumber = Err.Number
            '------------------------------------------------------------------------------
        Finally
            m_SetSelectionValue = intStatus
        End Try
    End Function
#End Region


End Class
