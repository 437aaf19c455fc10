''' <summary>
''' Reads file-type definitions from FileType.ini in the executable's directory through the Win32
''' ANSI profile functions and keeps them in the public TypeInfo array. GetValues first collects the
''' section names that pass a name check. It then reads seven keys from each kept section, drops
''' sections with an empty machinery name, stores the rest in file order and sets TypeCount to their
''' number. TypeInfo is Nothing until a load succeeds, and Dispose clears it again together with the
''' count and error fields. Any failing step ends the load early, and GetValues then returns a
''' nonzero value.
''' </summary>
Public Class clsFileType : Implements IDisposable
    Protected disposed As Boolean = False
    Private Declare Function GetPrivateProfileString Lib "Kernel32.dll" Alias "GetPrivateProfileStringA" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpAppName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpKeyName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal lnSize As Integer, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpFileName As String) As Integer
    Private Declare Function GetPrivateProfileSectionNames Lib "Kernel32.dll" Alias "GetPrivateProfileSectionNamesA" (ByVal lpszReturnBuffer As String, ByVal nSize As Integer, ByVal byvallpFileName As String) As Integer

    ''' <summary>
    ''' Filled by GetValues with one entry per kept section. Numeric fields are 0 when their key is
    ''' missing or not numeric.
    ''' </summary>
    Public TypeInfo() As tTypeInfomation 'データ格納用配列
    Public Structure tTypeInfomation
        Public Section As String
        Public TypeName As String
        Public NameFormat As String
        Public IDRow As Integer
        Public DateCol As Integer
        Public DateFormat As String
        Public DataRow As Integer
        Public DataCol As Integer
    End Structure

    Private Const SEC_NAME As String = "CSV"
    Private Const MINCOUNT As Integer = 1
    Private Const MAXCOUNT As Integer = 32
    ''' <summary>
    ''' Highest item index: TypeItemCount reports TYPEITEM + 1 = 7, the number of keys read per
    ''' section.
    ''' </summary>
    Private Const TYPEITEM As Integer = 6
    Private Const KEY_TYPENAME As String = "Machinery_name"
    Private Const KEY_NAMEFORMAT As String = "File_name_format"
    Private Const KEY_IDROW As String = "ID_Gyou_number"
    Private Const KEY_DATECOL As String = "Date_Retsu_number"
    Private Const KEY_DATEFORMAT As String = "Date_format"
    Private Const KEY_DATAROW As String = "Data_Origin_Gyou_number"
    Private Const KEY_DATACOL As String = "Data_Origin_Retsu_number"
    Private Const TYPEFILENAME As String = "FileType.ini"
    Private m_ErrNumber As Integer
    Private m_ErrMessage As String
    Private m_TypeCount As Integer 'データ件数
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

    Public Sub New()
        ' InitializeValues overwrites this -1 right away, so a new object reports TypeCount 0.
        Me.m_TypeCount = -1
        Me.InitializeValues()
    End Sub

#Region "初期化"
    Private Sub InitializeValues()
        m_ErrNumber = 0
        m_ErrMessage = ""
        m_TypeCount = 0
        ' Nothing, not an empty array, until a load succeeds, so UBound on it would throw.
        TypeInfo = Nothing
    End Sub
#End Region

#Region "解放"
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposed Then
            '終了処理
            Me.InitializeValues()
        End If
        disposed = True
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        ' ファイナライザは呼び出されません
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "データ総数"
    Public ReadOnly Property TypeCount() As Integer
        Get
            Return Me.m_TypeCount
        End Get
    End Property
#End Region

#Region "1データの項目数"
    Public ReadOnly Property TypeItemCount() As Integer
        Get
            Return TYPEITEM + 1
        End Get
    End Property
#End Region
    Public Function GetValues() As Integer
        Const FUNCTION_NAME As String = "GetValues"
        Dim returnValue As Integer = 1
        Try
            returnValue = Me.m_GetAllValues
        Catch ex As Exception
            returnValue = 99
        Finally
            GetValues = returnValue
        End Try
    End Function

    Private Function m_GetAllValues() As Integer
        Const FUNCTION_NAME As String = "m_GetAllValues"
        Dim returnValue As Integer = 1
        Dim iResult As Integer = 0
        Dim strSecName() As String = Nothing
        Try
            iResult = Me.m_GetAllSection(strSecName)
            ' The Integer is used as a Boolean, so any nonzero step result exits, and Finally
            ' returns the initial 1. A missing file takes this path too.
            If iResult Then Exit Function
            iResult = Me.m_GetAllKeys(strSecName)
            If iResult Then Exit Function

            ' An empty kept list leaves TypeInfo with bound -1, which gives a count of 0.
            m_TypeCount = (UBound(TypeInfo) + 1)
            returnValue = 0
        Catch ex As Exception
            returnValue = -99
        Finally
            m_GetAllValues = returnValue
        End Try
    End Function

    Private Function m_GetAllSection(ByRef szValues() As String) As Integer
        Const FUNCTION_NAME As String = "m_getAllSection"
        Dim returnValue As Integer = 1
        Dim szStrList As String = ""
        Dim iRow As Integer = 0
        Dim szSec() As String = Nothing
        Dim iCount As Integer = 0
        Dim iIndex As Integer
        Dim strFilePath As String = My.Application.Info.DirectoryPath & "\" & TYPEFILENAME
        Dim flgError As Boolean = False
        szValues = Nothing
        szSec = Nothing
        Try
            If IO.File.Exists(strFilePath) = False Then
                m_ErrMessage = strFilePath & "が見つかりません"
                Exit Try
            End If
            ' The API writes the names into this 1024-character buffer as null-separated strings
            ' ending in two nulls. Everything from that double null on is cut off below.
            szStrList = Space(1024)
            iCount = GetPrivateProfileSectionNames(szStrList, Len(szStrList), strFilePath)

            If szStrList <> "" Then
                szStrList = Mid(szStrList, 1, (InStr(1, szStrList, vbNullChar & vbNullChar, CompareMethod.Binary) - 1))
                szSec = Split(szStrList, vbNullChar, , CompareMethod.Binary)
            End If

            ' iIndex starts at the last index and drops by one for each rejected name, so it ends
            ' as the last index of the kept list.
            iIndex = UBound(szSec)
            For iRow = 0 To UBound(szSec)
                flgError = False
                ' Only the length of SEC_NAME is used: the first three characters are not
                ' compared, and the rest rejects a name only when it is a number outside 1 to 32.
                ' Examples: CSV5 is kept, CSV40 and CSV are dropped, and Other is kept because
                ' "er" is not numeric.
                If Len(szSec(iRow)) > Len(SEC_NAME) Then
                    szStrList = Mid(szSec(iRow), (Len(SEC_NAME) + 1))
                    If IsNumeric(szStrList) Then
                        iCount = CInt(szStrList)
                        If iCount < MINCOUNT Or iCount > MAXCOUNT Then
                            flgError = True
                        End If
                    End If
                Else
                    flgError = True
                End If
                If flgError = True Then
                    szSec(iRow) = ""
                    iIndex = (iIndex - 1)
                End If
            Next
            ' If nothing was kept, iIndex is -1 and ReDim gives an empty array, which the later
            ' steps carry through to a count of 0.
            ReDim szValues(iIndex)
            iIndex = 0
            For iRow = 0 To UBound(szSec)
                If szSec(iRow) <> "" Then
                    szValues(iIndex) = szSec(iRow)
                    iIndex = (iIndex + 1)
                End If
            Next

            returnValue = 0
        Catch ex As Exception
            returnValue = -99
            m_ErrMessage = ex.Message
            m_ErrNumber = Err.Number
        Finally
            m_GetAllSection = returnValue
        End Try
    End Function

    Private Function m_GetAllKeys(ByRef szSection() As String) As Integer
        Const FUNCTION_NAME As String = "m_getAllKeys"
        Dim returnValue As Integer = 1
        Dim iCount As Integer = 0
        Dim strCount As String = ""
        Dim strKey As String
        Dim iArray As Integer = 0
        Dim iTmpCount As Integer
        Dim sTmpData() As tTypeInfomation
        Dim iCnt As Integer
        Dim iLoop As Integer

        iTmpCount = 0
        strCount = ""
        iArray = 0
        ' One slot per kept section. Entries whose TypeName stays empty are filtered out
        ' afterwards.
        ReDim sTmpData(UBound(szSection))


        Try
            iTmpCount = UBound(sTmpData)
            For iCount = 0 To UBound(sTmpData)
                iCnt = iCount

                sTmpData(iCnt).Section = szSection(iCount)
                sTmpData(iCnt).TypeName = m_GetSelectionValue(szSection(iCount), KEY_TYPENAME)
                ' iTmpCount counts down from the last slot index, so it ends as the last index of
                ' the entries that have a type name.
                If sTmpData(iCnt).TypeName = "" Then
                    iTmpCount = (iTmpCount - 1)
                End If
                sTmpData(iCnt).NameFormat = m_GetSelectionValue(szSection(iCount), KEY_NAMEFORMAT)
                strCount = m_GetSelectionValue(szSection(iCount), KEY_IDROW)
                ' Numeric keys fall back to 0 when missing or not numeric.
                If IsNumeric(strCount) Then
                    sTmpData(iCnt).IDRow = CInt(strCount)
                Else
                    sTmpData(iCnt).IDRow = 0
                End If
                strCount = m_GetSelectionValue(szSection(iCount), KEY_DATECOL)
                If IsNumeric(strCount) Then
                    sTmpData(iCnt).DateCol = CInt(strCount)
                Else
                    sTmpData(iCnt).DateCol = 0
                End If
                sTmpData(iCnt).DateFormat = m_GetSelectionValue(szSection(iCount), KEY_DATEFORMAT)
                strCount = m_GetSelectionValue(szSection(iCount), KEY_DATAROW)
                If IsNumeric(strCount) Then
                    sTmpData(iCnt).DataRow = CInt(strCount)
                Else
                    sTmpData(iCnt).DataRow = 0
                End If
                strCount = m_GetSelectionValue(szSection(iCount), KEY_DATACOL)
                If IsNumeric(strCount) Then
                    sTmpData(iCnt).DataCol = CInt(strCount)
                Else
                    sTmpData(iCnt).DataCol = 0
                End If
            Next

            ' TypeInfo is replaced only after every section was read, so a failure in the loop
            ' leaves the previous data in place.
            Erase TypeInfo
            ReDim TypeInfo(iTmpCount)
            iTmpCount = 0
            For iLoop = 0 To UBound(sTmpData)
                If sTmpData(iLoop).TypeName <> "" Then
                    TypeInfo(iTmpCount) = sTmpData(iLoop)
                    iTmpCount = (iTmpCount + 1)
                End If
            Next

            returnValue = 0
        Catch ex As Exception
            returnValue = 99
            ' Errors here set no ErrMessage or ErrNumber, so the caller sees only the result code.
            Exit Try

        Finally
            m_GetAllKeys = returnValue
        End Try
    End Function

    Private Function m_GetSelectionValue(ByRef lpSection As String, ByRef lpKey As String) As String
        Dim iReadCount As Integer = 0
        Dim strBuff As String = ""
        Dim strFilePath As String = My.Application.Info.DirectoryPath & "\" & TYPEFILENAME

        Try
            strBuff = Space(256)
            ' Passing Nothing as the default makes a missing key come back as an empty string, and
            ' values longer than the 256-character buffer are cut off. The ByVal string buffer of
            ' a Declare is copied back after the call, which is how the API's text reaches
            ' strBuff.
            iReadCount = GetPrivateProfileString(lpSection, lpKey, Nothing, strBuff, Len(strBuff), strFilePath)
            ' Keeps only the text before the first null character the API wrote.
            strBuff = Mid(strBuff, 1, InStr(strBuff, vbNullChar, CompareMethod.Binary) - 1)

        Catch ex As Exception
            strBuff = ""
            m_ErrMessage = ex.Message
            m_ErrNumber = Err.Number

        Finally
            m_GetSelectionValue = strBuff
        End Try
    End Function
End Class
