''' <summary>
''' Keeps the list of measurement points (tags) in the inherited poDataTable and moves it to and
''' from two text files in the psPath folder. PointEntry.ini holds one comma-separated "point=" line
''' per tag, and Calculate.ini holds each calculation tag's formula under key CAL plus the tag
''' number. Read clears the table and parses every point line, fetching formulas only for
''' calculation tags; if no line mentions BlankTag, it first appends a blank-tag line and parses the
''' file again. Write rewrites PointEntry.ini in TagNo order, updates Calculate.ini row by row, and
''' finishes with the fixed blank-tag line. The IsCheck functions validate single field texts, whole
''' rows by tag type and duplicate IDs; IsCheck runs them over a table and throws at the first bad
''' row.
''' </summary>
Public Class clsDataManage_DataTag
    Inherits clsDataManage
    '**********************************************************************************
    '　Enumeration定数
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' タグタイプ
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum enTagType
        ''' <summary>
        ''' These numbers are what the TagType field of a point line carries. IsCheckTagType admits
        ''' -99 to 5, and the readers turn an empty field into TagType_None (-99), the same value
        ''' the blank-tag line writes.
        ''' </summary>
        TagType_None = -99          '設定なし
        TagType_Auto = -1           '自動設定ポイント
        TagType_PresentValue = 0    '瞬時値ポイント
        TagType_DiffValue = 1       '積算値ポイント
        TagType_Demand = 2          '記録値ポイント
        TagType_ConstValue = 3      '定数ポイント
        TagType_Calculate = 4       '演算ポイント
        TagType_Integrated = 5      'マニュアル積算

    End Enum
    ''' <summary>
    ''' 瞬時値処理タイプ
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum enProcType
        ''' <summary>
        ''' An empty ProcType field is read as ProcType_None (-1), and IsCheckProcType admits -1 to
        ''' 3. pWriteMakeData writes a ProcType only for PresentValue rows, and in PRO mode also for
        ''' Auto rows, where it derives 0 to 3 from the TagID suffix.
        ''' </summary>
        ProcType_None = -1
        ProcType_Value = 0          'そのまま
        ProcType_Average = 1        '平均値
        ProcType_Max = 2            '最大値
        ProcType_Min = 3            '最小値
    End Enum
    '**********************************************************************************
    '　項目名定数
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' ポイントNo.
    ''' </summary>
    ''' <remarks></remarks>
    Public Const csFieldName_TagNo As String = "TagNo"
    ''' <summary>
    ''' ポイントID
    ''' </summary>
    ''' <remarks></remarks>
    Public Const csFieldName_TagID As String = "TagID"
    ''' <summary>
    ''' ポイント名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const csFieldName_TagName As String = "TagName"
    ''' <summary>
    ''' 単位
    ''' </summary>
    ''' <remarks></remarks>
    Public Const csFieldName_Unit As String = "Unit"
    ''' <summary>
    ''' タグタイプ
    ''' </summary>
    ''' <remarks></remarks>
    Public Const csFieldName_TagType As String = "TagType"
    ''' <summary>
    ''' 瞬時値処理タイプ
    ''' </summary>
    ''' <remarks></remarks>
    Public Const csFieldName_ProcType As String = "ProcType"
    ''' <summary>
    ''' 定数値
    ''' </summary>
    ''' <remarks></remarks>
    Public Const csFieldName_ConstValue As String = "ConstValue"
    ''' <summary>
    ''' 対象ファイル名(ポイントエントリー、演算設定とクロスチェックするアプリケーション)
    ''' </summary>
    ''' <remarks>Excelについては、シート名まで指定できる。</remarks>
    Public Const csFieldName_TargetEquipment As String = "TargetEquipment"
    ''' <summary>
    ''' 演算式(TagID形式)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const csFieldName_CalString As String = "CalString"
    ''' <summary>
    ''' ポイントエントリーファイル読込文字列
    ''' </summary>
    ''' <remarks></remarks>
    Private Const csFileName_PointEntry As String = "PointEntry.ini"
    ''' <summary>
    ''' 演算ファイル読込文字列
    ''' </summary>
    ''' <remarks></remarks>
    Private Const csFileName_Calculate As String = "Calculate.ini"
    '**********************************************************************************
    '　プロパティー
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' フィールド定義一覧
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property psColumnDefineList() As String()
        Get
            ' Nine "name:type" entries, indexes 0 to 8; each name before the colon matches a
            ' csFieldName constant, which is how mReadLine and pWriteMakeData address the columns.
            ' Write reads column 1 and pWriteMakeData column 0 by position, matching the TagID and
            ' TagNo entries at those places in this list.
            Dim aryString_Return(8) As String

            aryString_Return(0) = "TagNo:System.Int32"
            aryString_Return(1) = "TagID:System.String"
            aryString_Return(2) = "TagName:System.String"
            aryString_Return(3) = "Unit:System.String"
            aryString_Return(4) = "TagType:System.Int32"
            aryString_Return(5) = "ProcType:System.Int32"
            aryString_Return(6) = "ConstValue:System.Double"
            aryString_Return(7) = "TargetEquipment:System.String"
            aryString_Return(8) = "CalString:System.String"

            Return aryString_Return
        End Get
    End Property
    ''' <summary>
    ''' キー定義一覧
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides ReadOnly Property psKeyNameList() As String()
        Get
            ' TagNo is the only key name handed to the base class; IsCheckDuplex and the
            ' Calculate.ini keys also tell rows apart by TagNo.
            Dim aryString_Return(0) As String

            aryString_Return(0) = csFieldName_TagNo

            Return aryString_Return
        End Get
    End Property
    ''' <summary>
    ''' Folder holding PointEntry.ini and Calculate.ini. Nothing here gives it a default, so it must
    ''' be set before any file method runs, because both path builders call EndsWith on it.
    ''' </summary>
    Private msPath As String
    ''' <summary>
    ''' パスプロパティー
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property psPath() As String
        Get
            Return Me.msPath
        End Get
        Set(ByVal Value As String)
            Me.msPath = Value
        End Set
    End Property
    '**********************************************************************************
    '　ファイル形式定数
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' データ行ヘッダ文字列
    ''' </summary>
    ''' <remarks></remarks>
    Private Const csHeaderString As String = "point="
    ''' <summary>
    ''' データ行の最大項目インデックス
    ''' </summary>
    ''' <remarks></remarks>
    Private Const cnPointData_MaxIndex As Integer = 7
    ''' <summary>
    ''' Positions of the fields once "point=" is cut off and the rest is split on commas. The file
    ''' puts TargetEquipment (6) before ConstValue (7), the reverse of the column list, so the
    ''' readers and pWriteMakeData follow this order, not the column order.
    ''' </summary>
    Private Const cnPointDataIndex_TagNo As Integer = 0
    Private Const cnPointDataIndex_TagID As Integer = 1
    Private Const cnPointDataIndex_TagName As Integer = 2
    Private Const cnPointDataIndex_Unit As Integer = 3
    Private Const cnPointDataIndex_TagType As Integer = 4
    Private Const cnPointDataIndex_ProcType As Integer = 5
    Private Const cnPointDataIndex_TargetEquipment As Integer = 6
    Private Const cnPointDataIndex_ConstValue As Integer = 7
    ''' <summary>
    ''' 演算ファイルのセクション名
    ''' </summary>
    ''' <remarks></remarks>
    Private Const csHeaderString_Calculate As String = "CAL"
    ''' <summary>
    ''' 演算ファイルのキー接頭文字列
    ''' </summary>
    ''' <remarks></remarks>
    Private Const csSection_Cal As String = "CAL"
    ''' <summary>
    ''' PRO形式で書き込むかどうか
    ''' </summary>
    ''' <remarks></remarks>
    Public m_blnPROType As Boolean
    '**********************************************************************************
    '  メソッド
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' ポイントエントリーファイルのフルパス取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFileName_PointEntry() As String
        ' A backslash is added only when psPath lacks one, so the folders D:\pt and D:\pt\ both
        ' give D:\pt\PointEntry.ini.
        Dim sPath_Return As String
        sPath_Return = Me.psPath
        If sPath_Return.EndsWith("\") = False Then
            sPath_Return = sPath_Return & "\"
        End If
        sPath_Return = sPath_Return & csFileName_PointEntry

        Return sPath_Return
    End Function
    ''' <summary>
    ''' 演算ファイルのフルパス取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFileName_Calculate() As String
        ' Uses the same joining rule as GetFileName_PointEntry; mGetCalString and pWriteCalculate
        ' both reach Calculate.ini through this path.
        Dim sPath_Return As String
        sPath_Return = Me.psPath
        If sPath_Return.EndsWith("\") = False Then
            sPath_Return = sPath_Return & "\"
        End If
        sPath_Return = sPath_Return & csFileName_Calculate

        Return sPath_Return
    End Function
    ''' <summary>
    ''' ファイル読込
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Read()
        ' Set when any line contains the text BlankTag anywhere. It decides whether the file is
        ' read once, or appended to and read again.
        Dim bIniReadFlg As Boolean = False

        '#Region "PointEntry.ini読込"
        Dim sr As System.IO.StreamReader
        Dim sWork As String
        Dim sLine As String
        Dim sLines() As String
        Dim nLineNo As Integer


        '前データクリア
        poDataTable.Rows.Clear()

        'ファイル読込
        sr = New System.IO.StreamReader(GetFileName_PointEntry(), System.Text.Encoding.Default)
        ' Reads the whole file at once with the system default code page, the same encoding that
        ' Write and subIniChange use, so text written by this class reads back with the same code
        ' page.
        sWork = sr.ReadToEnd()
        sr.Close()
        '改行単位に分割
        sLines = sWork.Split(Chr(10))
        ' Splitting on LF alone leaves the CR of a CRLF line at its end. That CR falls into the
        ' last field, ConstValue, where IsCheckConstValue's empty test trims it and Val stops
        ' before it. Lines are counted from 1 for the error messages.
        nLineNo = 1

        For Each sLine In sLines
            ' Each line becomes a row before the BlankTag test, so a file that already has a blank
            ' tag is fully loaded by this first pass. A line that fails validation throws and ends
            ' the read, leaving the rows added so far in the table.
            mReadLineini(nLineNo, sLine)
            nLineNo = nLineNo + 1
            ' The match is on a substring, so a TagName or TargetEquipment containing BlankTag
            ' also counts as the blank tag being present.
            If sLine.Contains("BlankTag") = True Then
                bIniReadFlg = True
            End If
        Next
        '#End Region


        '#Region "読込iniファイル無し"
        'INIファイルの読込内容にブランクタグなし
        If bIniReadFlg = False Then
            '初期化し記述を追加
            Call subIniChange()
            '前データクリア
            poDataTable.Rows.Clear()

            'ファイル読込
            sr = New System.IO.StreamReader(GetFileName_PointEntry(), System.Text.Encoding.Default)
            ' The first pass already filled the table, which was cleared just above. The file is
            ' read again so that the appended blank-tag line (TagNo 0, TagType -99) becomes a row
            ' along with all the others.
            sWork = sr.ReadToEnd()
            sr.Close()
            '改行単位に分割
            sLines = sWork.Split(Chr(10))
            nLineNo = 1

            For Each sLine In sLines
                ' The second pass uses mReadLine, which parses a line the same way as
                ' mReadLineini.
                mReadLine(nLineNo, sLine)
                nLineNo = nLineNo + 1
            Next

        End If
        '#End Region

    End Sub
    ''' <summary>
    ''' 1行読込実行
    ''' </summary>
    ''' <param name="inLineNo"></param>
    ''' <param name="inLineData"></param>
    ''' <remarks></remarks>
    Private Sub mReadLine(ByVal inLineNo As Integer, ByVal inLineData As String)
        Dim bRet As Boolean
        Dim sCalString As String

        ' Only lines whose first six characters, lower-cased, equal "point=" are data; shorter
        ' lines, the [POINT] header and empty lines return with no effect. Example:
        ' "point=0000,BlankTag,ブランクタグ,,-99,,," splits into eight fields and gives TagNo 0, TagType
        ' -99, ProcType -1 from its empty field, and an empty CalString.
        If inLineData.Length >= csHeaderString.Length Then
            If inLineData.Substring(0, csHeaderString.Length).ToLower = csHeaderString Then
                '#Region "データ行"
                Dim sLineData_Sub As String
                Dim drAdd As DataRow
                Dim sDatas() As String


                ' Only the prefix was lower-cased for the test; cutting by its length keeps the
                ' rest of the line in its original case.
                sLineData_Sub = inLineData.Substring(Len(csHeaderString))
                '項目分割
                sDatas = sLineData_Sub.Split(","c)
                '項目数チェック
                If sDatas.GetUpperBound(0) < cnPointData_MaxIndex Then
                    ' Fewer than eight fields (seven commas) cannot be mapped by index, so the
                    ' line is rejected. Fields beyond index 7 are ignored.
                    Throw New Exception("%LineNo%行目の形式が不正です。".Replace("%LineNo%", inLineNo.ToString))
                End If

                '内容チェック
                bRet = IsCheckTagNo(sDatas(cnPointDataIndex_TagNo))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If

                ' The TagID field goes through IsCheckTagName, which forbids the same two
                ' characters, comma and double quote, as IsCheckTagID.
                bRet = IsCheckTagName(sDatas(cnPointDataIndex_TagID))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckTagName(sDatas(cnPointDataIndex_TagName))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckUnit(sDatas(cnPointDataIndex_Unit))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                ' TagType and ProcType may be empty; otherwise they must be Int32 values in -99..5
                ' and -1..3.
                bRet = IsCheckTagType(sDatas(cnPointDataIndex_TagType))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckProcType(sDatas(cnPointDataIndex_ProcType))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                ' ConstValue may be empty; otherwise it must pass the Double check.
                bRet = IsCheckConstValue(sDatas(cnPointDataIndex_ConstValue))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckTargetEquipment(sDatas(cnPointDataIndex_TargetEquipment))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If


                '行追加
                drAdd = poDataTable.NewRow()

                ' Conversion drops the padding, so "0012" becomes 12; pWriteMakeData restores four
                ' digits on write.
                drAdd.Item(csFieldName_TagNo) = Convert.ToInt32(sDatas(cnPointDataIndex_TagNo))
                drAdd.Item(csFieldName_TagID) = sDatas(cnPointDataIndex_TagID)
                drAdd.Item(csFieldName_TagName) = sDatas(cnPointDataIndex_TagName)
                drAdd.Item(csFieldName_Unit) = sDatas(cnPointDataIndex_Unit)

                '未指定は設定なしで追加
                If sDatas(cnPointDataIndex_TagType) <> "" Then
                    ' Empty TagType and ProcType fields become the None values, since the checks
                    ' above let empty fields through without a number.
                    drAdd.Item(csFieldName_TagType) = Convert.ToInt32(sDatas(cnPointDataIndex_TagType))
                Else
                    drAdd.Item(csFieldName_TagType) = enTagType.TagType_None
                End If

                If sDatas(cnPointDataIndex_ProcType) <> "" Then
                    drAdd.Item(csFieldName_ProcType) = Convert.ToInt32(sDatas(cnPointDataIndex_ProcType))
                Else
                    drAdd.Item(csFieldName_ProcType) = enProcType.ProcType_None
                End If

                ' Val takes the leading number and stops at the first character that cannot
                ' continue it, such as a trailing CR.
                drAdd.Item(csFieldName_ConstValue) = Val(sDatas(cnPointDataIndex_ConstValue))
                drAdd.Item(csFieldName_TargetEquipment) = sDatas(cnPointDataIndex_TargetEquipment)
                '演算ポイントの場合だけ演算ファイル読込み
                If drAdd.Item(csFieldName_TagType) = enTagType.TagType_Calculate Then
                    ' Only calculation rows look up Calculate.ini, one lookup per row; every other
                    ' row gets an empty CalString, so the column is set for each row read.
                    sCalString = mGetCalString(CInt(drAdd.Item(csFieldName_TagNo)))
                    drAdd.Item(csFieldName_CalString) = sCalString
                Else
                    drAdd.Item(csFieldName_CalString) = ""
                End If

                ' Rows are added in file order; Write sorts by TagNo, so this order does not
                ' affect output.
                poDataTable.Rows.Add(drAdd)
                drAdd = Nothing
                '#End Region
            Else
                Return
            End If
        Else
            Return
        End If
    End Sub
    ''' <summary>
    ''' 演算一覧から指定No.の演算を取得し返す
    ''' </summary>
    ''' <param name="inTagNo">タグNo.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mGetCalString(ByVal inTagNo As Integer) As String
        ' The key is "CAL" plus the unpadded tag number, so tag 12 is looked up as CAL12 in
        ' section CAL, the same key pWriteCalculate builds. The empty string is passed as the
        ' default value for the lookup.
        Dim sReturn_Data As String

        Dim sPath As String
        Dim sSection As String
        Dim skey As String

        sPath = GetFileName_Calculate()
        sSection = csHeaderString_Calculate
        skey = csSection_Cal & inTagNo.ToString()
        sReturn_Data = clsProFile.ReadProFile(sPath, sSection, skey, "")

        Return sReturn_Data
    End Function
    ''' <summary>
    ''' ファイルに書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Write()
        ' PointEntry.ini is opened for overwrite (append False), so rows removed from the table
        ' disappear from the file. The readers skip the "[POINT]" header written next because it
        ' lacks the point= prefix.
        Dim sr As IO.StreamWriter

        sr = New System.IO.StreamWriter(GetFileName_PointEntry(), False, System.Text.Encoding.Default)
        sr.NewLine = vbCrLf         'Windowsと同じ改行（clsPointsはCRLFで分割する）
        sr.WriteLine("[POINT]")

        Dim drv As DataRowView
        Dim sLine As String

        ' The view covers current rows only, sorted by TagNo, so deleted rows are not written and
        ' lines come out in ascending number whatever the table order.
        For Each drv In New DataView(poDataTable, "", "TagNo ASC", DataViewRowState.CurrentRows)
            ' Column 1 is TagID. Rows whose TagID is BlankTag are left out here because the fixed
            ' blank-tag line is appended after the loop.
            If drv.Row(1) <> "BlankTag" Then
                sLine = pWriteMakeData(drv)
                sr.WriteLine(sLine)
                ' Calculate.ini is updated for each written row: the formula key is written for
                ' calculation rows and removed for other rows. Rows not written here, such as
                ' deleted ones, keep whatever key they had.
                pWriteCalculate(drv)
            End If
        Next
        ' Fixed blank tag: TagNo 0, TagType -99, all other fields empty. Read looks for this line,
        ' so a file written here loads in a single pass.
        sr.WriteLine("point=0000,BlankTag,ブランクタグ,,-99,,,")

        sr.Close()
        sr = Nothing
    End Sub
    ''' <summary>
    ''' 書込行作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function pWriteMakeData(ByVal inRow As DataRowView) As String
        ' Builds one point line in file field order: TagNo padded to four digits, TagID, TagName,
        ' Unit, TagType, ProcType, TargetEquipment and ConstValue, always eight fields. Example
        ' with m_blnPROType False: TagNo 12, TagID A, TagName B, Unit kWh, TagType 0, ProcType 1,
        ' TargetEquipment f.csv gives "point=0012,A,B,kWh,0,1,f.csv,", with ConstValue empty
        ' because the row is not a constant.
        Dim sReturn_Data As String
        sReturn_Data = csHeaderString

        ' TagNo 7 becomes 0007. IsCheckTagNo caps tag numbers at 2000, so four digits hold every
        ' accepted number.
        sReturn_Data = sReturn_Data & Format(inRow(csFieldName_TagNo), "0000")
        sReturn_Data = sReturn_Data & "," & inRow(csFieldName_TagID).ToString()
        sReturn_Data = sReturn_Data & "," & inRow(csFieldName_TagName).ToString()
        sReturn_Data = sReturn_Data & "," & inRow(csFieldName_Unit).ToString()

        'PRO(m_blnPROType = True)か、それ以外(m_blnPROType = False)で書換え (1288対応)
        '使わないものは、デフォルト値そのまま
        Select Case m_blnPROType = True
            Case False
                'TagType
                sReturn_Data = sReturn_Data & ","
                ' TagType is written as stored unless it is None, which leaves the field empty.
                ' The next step appends TagType again whenever column 0, TagNo, compares equal to
                ' "0", so a TagNo 0 row of type None ends up with -99 in this field.
                If inRow(csFieldName_TagType) <> enTagType.TagType_None Then
                    sReturn_Data = sReturn_Data & inRow(csFieldName_TagType).ToString()
                End If
                'ブランクタグの[常に0]変換
                '2010/02/前の条件式にtagtype None以外と言う設定が入っていたため、0L上書きできないと言う現象がおきていた。旧の条件式は消した。
                If inRow(0) = "0" Then
                    'サイズ追加
                    sReturn_Data = sReturn_Data & inRow(csFieldName_TagType).ToString()
                End If
                'ProcType
                sReturn_Data = sReturn_Data & ","
                ' ProcType is written only for PresentValue rows whose ProcType is not None; for
                ' every other type the field stays empty whatever the column holds.
                Select Case inRow(csFieldName_TagType)
                    Case enTagType.TagType_PresentValue
                        If inRow(csFieldName_ProcType) <> enProcType.ProcType_None Then
                            sReturn_Data = sReturn_Data & inRow(csFieldName_ProcType).ToString()
                        End If
                End Select
                '対象ファイル名
                '瞬時・積算・記録・自動処理・合計瞬時で出力
                sReturn_Data = sReturn_Data & ","
                ' TargetEquipment is written for PresentValue, DiffValue, Demand, Auto and
                ' Integrated. Constant and calculation tags leave it empty, and their row checks
                ' do not require one.
                Select Case inRow(csFieldName_TagType)
                    Case enTagType.TagType_PresentValue _
                        , enTagType.TagType_DiffValue _
                        , enTagType.TagType_Demand _
                        , enTagType.TagType_Auto _
                        , enTagType.TagType_Integrated
                        sReturn_Data = sReturn_Data & inRow(csFieldName_TargetEquipment).ToString()
                End Select
                'ConstValue
                sReturn_Data = sReturn_Data & ","
                ' ConstValue is written only for constant tags, as Double.ToString; all other
                ' types get an empty last field.
                Select Case inRow(csFieldName_TagType)
                    Case enTagType.TagType_ConstValue
                        sReturn_Data = sReturn_Data & inRow(csFieldName_ConstValue).ToString()
                End Select

            ' PRO mode keeps the same layout, but an Auto tag (-1) is written with TagType 0 and a
            ' ProcType taken from its TagID. Read therefore loads such a line as a PresentValue
            ' row, because the file no longer holds -1.
            Case True
                '使わないものは、デフォルト値そのまま
                'TagType
                sReturn_Data = sReturn_Data & ","
                If inRow(csFieldName_TagType) <> enTagType.TagType_None Then
                    ' Auto is written as 0, other types keep their own number, and None leaves the
                    ' field empty.
                    If inRow(csFieldName_TagType) = enTagType.TagType_Auto Then
                        sReturn_Data = sReturn_Data & "" & 0
                    Else
                        sReturn_Data = sReturn_Data & inRow(csFieldName_TagType).ToString()
                    End If
                End If
                'ブランクタグの[常に0]変換
                If inRow(0) = "0" Then
                    'サイズ追加
                    sReturn_Data = sReturn_Data & inRow(csFieldName_TagType).ToString()

                End If
                'ProcType
                Dim sworkstring As String
                sReturn_Data = sReturn_Data & ","
                Select Case inRow(csFieldName_TagType)
                    Case enTagType.TagType_PresentValue
                        If inRow(csFieldName_ProcType) <> enProcType.ProcType_None Then
                            sReturn_Data = sReturn_Data & inRow(csFieldName_ProcType).ToString()
                        End If
                    ' For Auto, ProcType comes from the upper-cased TagID suffix: MAX gives 2, MIN
                    ' 3, AVR 1 and anything else 0, which are the enProcType values Max, Min,
                    ' Average and Value. Example: TagID flow_max becomes FLOW_MAX, so the line
                    ' carries TagType 0 and ProcType 2.
                    Case enTagType.TagType_Auto
                        '自動処理の場合
                        sworkstring = inRow(csFieldName_TagID).ToString().ToUpper()
                        If sworkstring Like "*MAX" Then
                            sReturn_Data = sReturn_Data & "" & 2
                        ElseIf sworkstring Like "*MIN" Then
                            sReturn_Data = sReturn_Data & "" & 3
                        ElseIf sworkstring Like "*AVR" Then
                            sReturn_Data = sReturn_Data & "" & 1
                        Else
                            sReturn_Data = sReturn_Data & "" & 0
                        End If
                End Select
                '対象ファイル名
                '瞬時・積算・記録・自動処理・合計瞬時で出力
                sReturn_Data = sReturn_Data & ","
                Select Case inRow(csFieldName_TagType)
                    Case enTagType.TagType_PresentValue _
                        , enTagType.TagType_DiffValue _
                        , enTagType.TagType_Demand _
                        , enTagType.TagType_Auto _
                        , enTagType.TagType_Integrated
                        sReturn_Data = sReturn_Data & inRow(csFieldName_TargetEquipment).ToString()
                End Select
                'ConstValue
                sReturn_Data = sReturn_Data & ","
                Select Case inRow(csFieldName_TagType)
                    Case enTagType.TagType_ConstValue
                        sReturn_Data = sReturn_Data & inRow(csFieldName_ConstValue).ToString()
                End Select
        End Select

        ' The line carries no line ending; Write adds CRLF through WriteLine.
        Return sReturn_Data
    End Function
    ''' <summary>
    ''' CALファイルの書込
    ''' </summary>
    ''' <param name="inRow"></param>
    ''' <remarks></remarks>
    Private Sub pWriteCalculate(ByVal inRow As DataRowView)
        ' Keeps Calculate.ini in step with one written row. A calculation row stores CalString
        ' under key CAL plus TagNo (tag 12 uses CAL12) in section CAL; any other type has that key
        ' deleted, so a tag that stops being a calculation loses its old formula.
        Dim sPath As String
        Dim sSection As String
        Dim skey As String

        sPath = GetFileName_Calculate()
        sSection = csHeaderString_Calculate
        skey = csSection_Cal & inRow(csFieldName_TagNo).ToString()
        If inRow(csFieldName_TagType) = enTagType.TagType_Calculate Then
            '演算ポイントの場合だけ書き込み
            clsProFile.WriteProFile(sPath, sSection, skey, inRow(csFieldName_CalString).ToString())
        Else
            clsProFile.DeleteProFileKey(sPath, sSection, skey)
        End If

    End Sub
    '**********************************************************************************
    '　チェック
    '----------------------------------------------------------------------------------
    ''' <summary>
    ''' ポイントNo
    ''' </summary>
    ''' <param name="inData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Const cnCheckConst_TagNo_MinValue As Integer = 0
    Private Const cnCheckConst_TagNo_MaxValue As Integer = 2000
    ''' <summary>
    ''' Clears poCheckException, then requires a non-empty value, then an Int32 from 0 to 2000. The
    ''' range test is skipped when the first test fails, so only the first failing test runs.
    ''' </summary>
    Public Function IsCheckTagNo(ByVal inData As String) As Boolean
        Dim bRet As Boolean
        Dim sName As String
        Dim bReturn As Boolean

        sName = "ポイントNo"
        bReturn = True
        poCheckException = Nothing

        bRet = pIsCheckNotNull(sName, inData)
        If bRet = False Then
            bReturn = False
        Else
            bRet = pIsCheckInt32(sName, inData, cnCheckConst_TagNo_MinValue, cnCheckConst_TagNo_MaxValue)
            If bRet = False Then
                bReturn = False
            End If
        End If

        Return bReturn
    End Function
    ''' <summary>
    ''' ポイントID
    ''' </summary>
    ''' <param name="inData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Const csCheckConst_TagID_InvalidChar As String = ","""
    ''' <summary>
    ''' Rejects text containing a comma or a double quote, the two characters of
    ''' csCheckConst_TagID_InvalidChar; a comma would split the value into extra fields on the next
    ''' read. No emptiness test is made here, because the row checks decide when an ID is required.
    ''' </summary>
    Public Function IsCheckTagID(ByVal inData As String) As Boolean
        Dim bRet As Boolean
        Dim sName As String
        Dim bReturn As Boolean

        sName = "ポイントID"
        bReturn = True
        poCheckException = Nothing

        bRet = pIsCheckInvalidChar(sName, inData, csCheckConst_TagID_InvalidChar)
        If bRet = False Then
            bReturn = False
        End If

        Return bReturn
    End Function
    ''' <summary>
    ''' ポイント名称
    ''' </summary>
    ''' <param name="inData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Const csCheckConst_TagName_InvalidChar As String = ","""
    ''' <summary>
    ''' Uses the same forbidden characters as IsCheckTagID; the readers also apply it to the TagID
    ''' field.
    ''' </summary>
    Public Function IsCheckTagName(ByVal inData As String) As Boolean
        Dim bRet As Boolean
        Dim sName As String
        Dim bReturn As Boolean

        sName = "ポイント名"
        bReturn = True
        poCheckException = Nothing

        bRet = pIsCheckInvalidChar(sName, inData, csCheckConst_TagName_InvalidChar)
        If bRet = False Then
            bReturn = False
        End If

        Return bReturn
    End Function
    ''' <summary>
    ''' 単位
    ''' </summary>
    ''' <param name="inData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Const csCheckConst_Unit_InvalidChar As String = ","""
    ''' <summary>
    ''' Unit text is written as its own comma field, so the same two characters are forbidden.
    ''' </summary>
    Public Function IsCheckUnit(ByVal inData As String) As Boolean
        Dim bRet As Boolean
        Dim sName As String
        Dim bReturn As Boolean

        sName = "単位"
        bReturn = True
        poCheckException = Nothing

        bRet = pIsCheckInvalidChar(sName, inData, csCheckConst_Unit_InvalidChar)
        If bRet = False Then
            bReturn = False
        End If

        Return bReturn
    End Function
    ''' <summary>
    ''' ポイントタイプ
    ''' </summary>
    ''' <param name="inData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Const cnCheckConst_TagType_MinValue As Integer = -99
    Private Const cnCheckConst_TagType_MaxValue As Integer = 5
    ''' <summary>
    ''' Blank or all-space text passes without a number; anything else must be an Int32 from -99
    ''' (TagType_None) to 5 (TagType_Integrated).
    ''' </summary>
    Public Function IsCheckTagType(ByVal inData As String) As Boolean
        Dim bRet As Boolean
        Dim sName As String
        Dim bReturn As Boolean

        sName = "ポイントタイプ"
        bReturn = True
        poCheckException = Nothing

        If inData.Trim() = "" Then
            '空の場合チェックOK
        Else
            bRet = pIsCheckInt32(sName, inData, cnCheckConst_TagType_MinValue, cnCheckConst_TagType_MaxValue)
            If bRet = False Then
                bReturn = False
            End If
        End If

        Return bReturn
    End Function
    ''' <summary>
    ''' 瞬時値処理タイプ
    ''' </summary>
    ''' <param name="inData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Const cnCheckConst_ProcType_MinValue As Integer = -1
    Private Const cnCheckConst_ProcType_MaxValue As Integer = 3
    ''' <summary>
    ''' Blank passes; anything else must be an Int32 from -1 (ProcType_None) to 3 (ProcType_Min).
    ''' </summary>
    Public Function IsCheckProcType(ByVal inData As String) As Boolean
        Dim bRet As Boolean
        Dim sName As String
        Dim bReturn As Boolean

        sName = "瞬時値処理タイプ"
        bReturn = True
        poCheckException = Nothing

        If inData.Trim() = "" Then
            '空の場合チェックOK
        Else
            bRet = pIsCheckInt32(sName, inData, cnCheckConst_ProcType_MinValue, cnCheckConst_ProcType_MaxValue)
            If bRet = False Then
                bReturn = False
            End If
        End If
        Return bReturn
    End Function
    ''' <summary>
    ''' 定数値
    ''' </summary>
    ''' <param name="inData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Const cnCheckConst_ConstValue_MinValue As Double = -1.7976931348623157E+308
    Private Const cnCheckConst_ConstValue_MaxValue As Double = 1.7976931348623157E+308

    ''' <summary>
    ''' Blank passes. The bounds span the full Double range, so they exclude no finite Double.
    ''' </summary>
    Public Function IsCheckConstValue(ByVal inData As String) As Boolean
        Dim bRet As Boolean
        Dim sName As String
        Dim bReturn As Boolean
        sName = "定数値"
        bReturn = True
        poCheckException = Nothing

        If inData.Trim() = "" Then
            '空の場合チェックOK
        Else
            bRet = pIsCheckDouble(sName, inData, cnCheckConst_ConstValue_MinValue, cnCheckConst_ConstValue_MaxValue)
            If bRet = False Then
                bReturn = False
            End If
        End If

        Return bReturn
    End Function
    ''' <summary>
    ''' 対象ファイル名
    ''' </summary>
    ''' <param name="inData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Const csCheckConst_TargetEquipment_InvalidChar As String = ","""
    ''' <summary>
    ''' TargetEquipment is written as its own comma field, so comma and double quote are forbidden
    ''' here too.
    ''' </summary>
    Public Function IsCheckTargetEquipment(ByVal inData As String) As Boolean
        Dim bRet As Boolean
        Dim sName As String
        Dim bReturn As Boolean

        sName = "対象ファイル名"
        bReturn = True
        poCheckException = Nothing

        bRet = pIsCheckInvalidChar(sName, inData, csCheckConst_TargetEquipment_InvalidChar)
        If bRet = False Then
            bReturn = False
        End If

        Return bReturn
    End Function

    ''' <summary>
    ''' 演算式オブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private moParser As clsCalculateParser
    ''' <summary>
    ''' 1行チェック
    ''' </summary>
    ''' <param name="inRow">チェックする行</param>
    ''' <param name="inTagNameNullCheck">タグ名NullOK設定</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsCheckRow(ByVal inRow As DataRow, ByVal inTagNameNullCheck As Boolean) As Boolean
        Dim bRet As Boolean
        Dim sKey As String
        Dim bReturn As Boolean

        sKey = "" '一行の場合、キーは使用しない
        ' Dispatches to one check per tag type; TagType_Integrated and any value without a case
        ' pass. When inTagNameNullCheck is True, TagName is required for typed rows and must be
        ' empty for None rows.
        bReturn = True
        poCheckException = Nothing

        Select Case inRow.Item(csFieldName_TagType)

            Case enTagType.TagType_None
                bRet = mIsCheckTagType_None(inRow, inTagNameNullCheck)
                If bRet = False Then
                    bReturn = False
                End If

            Case enTagType.TagType_PresentValue
                bRet = mIsCheckTagType_PresentValue(inRow, inTagNameNullCheck)
                If bRet = False Then
                    bReturn = False
                End If

            Case enTagType.TagType_DiffValue
                bRet = mIsCheckTagType_DiffValue(inRow, inTagNameNullCheck)
                If bRet = False Then
                    bReturn = False
                End If

            Case enTagType.TagType_Demand
                bRet = mIsCheckTagType_Demand(inRow, inTagNameNullCheck)
                If bRet = False Then
                    bReturn = False
                End If

            Case enTagType.TagType_ConstValue
                bRet = mIsCheckTagType_ConstValue(inRow, inTagNameNullCheck)
                If bRet = False Then
                    bReturn = False
                End If

            Case enTagType.TagType_Calculate
                bRet = mIsCheckTagType_Calculate(inRow, inTagNameNullCheck)
                If bRet = False Then
                    bReturn = False
                End If
            Case enTagType.TagType_Auto
                bRet = mIsCheckTagType_Auto(inRow, inTagNameNullCheck)
                If bRet = False Then
                    bReturn = False
                End If
        End Select

        Return bReturn
    End Function
    ''' <summary>
    ''' 1行チェック タグタイプ：None
    ''' </summary>
    ''' <param name="inRow">チェックする行</param>
    ''' <param name="inTagNameNullCheck">タグ名NullOK設定</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mIsCheckTagType_None(ByVal inRow As DataRow, ByVal inTagNameNullCheck As Boolean) As Boolean
        ' A row with no type must carry no settings: TagID, Unit, TargetEquipment and CalString
        ' empty and ProcType None. TagName counts only when inTagNameNullCheck is True, and
        ' ConstValue is not looked at. The first non-empty field stops the checks, and every
        ' failure gives the same message.
        Dim bReturn As Boolean

        bReturn = True

        If inRow(csFieldName_TagID).ToString() <> "" Then
            poCheckException = New Exception("タグタイプの選択が必要です。")
            bReturn = False
        ElseIf (inTagNameNullCheck = True AndAlso inRow(csFieldName_TagName).ToString() <> "") Then
            poCheckException = New Exception("タグタイプの選択が必要です。")
            bReturn = False
        ElseIf inRow(csFieldName_Unit).ToString() <> "" Then
            poCheckException = New Exception("タグタイプの選択が必要です。")
            bReturn = False
        ElseIf inRow(csFieldName_ProcType) <> enProcType.ProcType_None Then
            poCheckException = New Exception("タグタイプの選択が必要です。")
            bReturn = False
        ElseIf inRow(csFieldName_TargetEquipment).ToString() <> "" Then
            poCheckException = New Exception("タグタイプの選択が必要です。")
            bReturn = False
        ElseIf inRow(csFieldName_CalString).ToString() <> "" Then
            poCheckException = New Exception("タグタイプの選択が必要です。")
            bReturn = False
        End If

        Return bReturn
    End Function
    ''' <summary>
    ''' 1行チェック タグタイプ：PresentValue
    ''' </summary>
    ''' <param name="inRow">チェックする行</param>
    ''' <param name="inTagNameNullCheck">タグ名NullOK設定</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mIsCheckTagType_PresentValue(ByVal inRow As DataRow, ByVal inTagNameNullCheck As Boolean) As Boolean
        ' Needs a TagID, a TagName when flagged, a ProcType other than None and a TargetEquipment;
        ' the first missing item sets the message.
        Dim bReturn As Boolean

        bReturn = True

        If inRow(csFieldName_TagID).ToString() = "" Then
            poCheckException = New Exception("タグIDがありません。")
            bReturn = False
        ElseIf (inTagNameNullCheck = True AndAlso inRow(csFieldName_TagName).ToString() = "") Then
            poCheckException = New Exception("タグ名がありません。")
            bReturn = False
        ElseIf inRow(csFieldName_ProcType) = enProcType.ProcType_None Then
            poCheckException = New Exception("種別がありません。")
            bReturn = False
        ElseIf inRow(csFieldName_TargetEquipment).ToString() = "" Then
            poCheckException = New Exception("収集ファイル名がありません。")
            bReturn = False
        End If
        Return bReturn
    End Function
    ''' <summary>
    ''' 1行チェック タグタイプ：DiffValue
    ''' </summary>
    ''' <param name="inRow">チェックする行</param>
    ''' <param name="inTagNameNullCheck">タグ名NullOK設定</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mIsCheckTagType_DiffValue(ByVal inRow As DataRow, ByVal inTagNameNullCheck As Boolean) As Boolean
        ' Has the same requirements as PresentValue except the ProcType requirement.
        Dim bReturn As Boolean

        bReturn = True

        If inRow(csFieldName_TagID).ToString() = "" Then
            poCheckException = New Exception("タグIDがありません。")
            bReturn = False
        ElseIf (inTagNameNullCheck = True AndAlso inRow(csFieldName_TagName).ToString() = "") Then
            poCheckException = New Exception("タグ名がありません。")
            bReturn = False
        ElseIf inRow(csFieldName_TargetEquipment).ToString() = "" Then
            poCheckException = New Exception("収集ファイル名がありません。")
            bReturn = False
        End If
        Return bReturn
    End Function
    ''' <summary>
    ''' 1行チェック タグタイプ：Demand
    ''' </summary>
    ''' <param name="inRow">チェックする行</param>
    ''' <param name="inTagNameNullCheck">タグ名NullOK設定</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mIsCheckTagType_Demand(ByVal inRow As DataRow, ByVal inTagNameNullCheck As Boolean) As Boolean
        ' Has the same requirements as DiffValue.
        Dim bReturn As Boolean

        bReturn = True

        If inRow(csFieldName_TagID).ToString() = "" Then
            poCheckException = New Exception("タグIDがありません。")
            bReturn = False
        ElseIf (inTagNameNullCheck = True AndAlso inRow(csFieldName_TagName).ToString() = "") Then
            poCheckException = New Exception("タグ名がありません。")
            bReturn = False
        ElseIf inRow(csFieldName_TargetEquipment).ToString() = "" Then
            poCheckException = New Exception("収集ファイル名がありません。")
            bReturn = False
        End If
        Return bReturn
    End Function
    ''' <summary>
    ''' 1行チェック タグタイプ：ConstValue
    ''' </summary>
    ''' <param name="inRow">チェックする行</param>
    ''' <param name="inTagNameNullCheck">タグ名NullOK設定</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mIsCheckTagType_ConstValue(ByVal inRow As DataRow, ByVal inTagNameNullCheck As Boolean) As Boolean
        ' Only TagID and, when flagged, TagName are required; the value itself was already checked
        ' by IsCheckConstValue.
        Dim bReturn As Boolean

        bReturn = True

        If inRow(csFieldName_TagID).ToString() = "" Then
            poCheckException = New Exception("タグIDがありません。")
            bReturn = False
        ElseIf (inTagNameNullCheck = True AndAlso inRow(csFieldName_TagName).ToString() = "") Then
            poCheckException = New Exception("タグ名がありません。")
            bReturn = False
        End If
        Return bReturn
    End Function
    ''' <summary>
    ''' 1行チェック タグタイプ：Calculate
    ''' </summary>
    ''' <param name="inRow">チェックする行</param>
    ''' <param name="inTagNameNullCheck">タグ名NullOK設定</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mIsCheckTagType_Calculate(ByVal inRow As DataRow, ByVal inTagNameNullCheck As Boolean) As Boolean
        ' Requires a TagID, a TagName when flagged and a formula. Syntax is checked only while
        ' IsCheck has created moParser (inCalStringCheck True); any parser exception becomes a
        ' False result with the parser's message in brackets.
        Dim bReturn As Boolean

        bReturn = True

        If inRow(csFieldName_TagID).ToString() = "" Then
            poCheckException = New Exception("タグIDがありません。")
            bReturn = False
        ElseIf (inTagNameNullCheck = True AndAlso inRow(csFieldName_TagName).ToString() = "") Then
            poCheckException = New Exception("タグ名がありません。")
            bReturn = False
        ElseIf inRow(csFieldName_CalString).ToString() = "" Then
            poCheckException = New Exception("演算式がありません。")
            bReturn = False
        ElseIf moParser Is Nothing = False Then
            Try
                moParser.Initialize(CInt(inRow(csFieldName_TagNo)), inRow.Table)
                moParser.CheckSyntax(CStr(inRow(csFieldName_CalString)))
            Catch ex As Exception
                poCheckException = New Exception("演算式が不正です。" & "(" & ex.Message & ")")
                bReturn = False
            End Try
        End If

        Return bReturn
    End Function
    ''' <summary>
    ''' 1行チェック タグタイプ：自動処理
    ''' </summary>
    ''' <param name="inRow">チェックする行</param>
    ''' <param name="inTagNameNullCheck">タグ名NullOK設定</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mIsCheckTagType_Auto(ByVal inRow As DataRow, ByVal inTagNameNullCheck As Boolean) As Boolean
        Dim bReturn As Boolean
        Dim bCheck As Boolean
        Dim sWorkstring As String
        ' Requires a TagID and, when flagged, a TagName before the remaining tests.
        bReturn = True

        If inRow(csFieldName_TagID).ToString() = "" Then
            poCheckException = New Exception("タグIDがありません。")
            bReturn = False
        ElseIf (inTagNameNullCheck = True AndAlso inRow(csFieldName_TagName).ToString() = "") Then
            poCheckException = New Exception("タグ名がありません。")
            bReturn = False
        Else
            If (inRow(csFieldName_TagType).ToString() = -1) Then
                sWorkstring = inRow(csFieldName_TagID).ToString().ToUpper()
                If sWorkstring Like "*MAX" Then
                    bCheck = True
                ElseIf sWorkstring Like "*MIN" Then
                    bCheck = True
                ElseIf sWorkstring Like "*AVR" Then
                    bCheck = True
                Else
                    bCheck = True
                End If

                If bCheck = False Then
                    poCheckException = New Exception("タグIDが正しくありません。")
                    bReturn = False
                    Return bReturn
                End If
            End If

            ' Auto rows must name a TargetEquipment, which pWriteMakeData writes for them.
            If (inRow(csFieldName_TargetEquipment).ToString() = "") Then
                poCheckException = New Exception("収集ファイル名がありません。")
                bReturn = False
            End If
        End If
        Return bReturn
    End Function
    ''' <summary>
    ''' タグID、収集ファイル名が重複していないか確認する
    ''' </summary>
    ''' <param name="inRow"></param>
    ''' <param name="inTable">対象のデータテーブル</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsCheckDuplex(ByVal inRow As DataRow, Optional ByVal inTable As DataTable = Nothing) As Boolean
        Dim tableTarget As DataTable
        Dim sSelect As String
        Dim dvCheck As DataView
        Dim bReturn As Boolean

        ' Compares against other rows (different TagNo) in inTable, or in poDataTable when no
        ' table is given. PresentValue, DiffValue and Demand clash only when both TagID and
        ' TargetEquipment match; calculation and constant tags clash on TagID alone. None returns
        ' True at once, and Auto and Integrated are not compared.
        If inTable Is Nothing Then
            tableTarget = Me.poDataTable
        Else
            tableTarget = inTable
        End If

        bReturn = True
        poCheckException = Nothing

        Select Case inRow(csFieldName_TagType)
            Case enTagType.TagType_None
                Return True

            Case enTagType.TagType_PresentValue, enTagType.TagType_DiffValue, enTagType.TagType_Demand
                ' Single quotes are doubled so an ID such as A'B stays inside the RowFilter string
                ' literal. Example: tag 7 with TagID P1 and file a.csv, against tag 3 holding the
                ' same pair, builds the filter TagNo <> 7 and TagID = 'P1' and TargetEquipment =
                ' 'a.csv', which finds one row, and the message names 0003.
                sSelect = "TagNo <> " & inRow(csFieldName_TagNo).ToString() _
                    & " and " & csFieldName_TagID & " = '" & inRow(csFieldName_TagID).ToString().Replace("'", "''") & "'" _
                    & " and " & csFieldName_TargetEquipment & " = '" & inRow(csFieldName_TargetEquipment).ToString().Replace("'", "''") & "'"
                dvCheck = New DataView(tableTarget, sSelect, "", DataViewRowState.CurrentRows)

                If dvCheck.Count > 0 Then
                    poCheckException = New Exception("タグNo.%TagNo%のタグID、収集ファイル名と重複しています。".Replace("%TagNo%", Format(dvCheck(0)(csFieldName_TagNo), "0000")))
                    bReturn = False
                End If

            ' TargetEquipment plays no part here, so two calculation or constant tags may not
            ' share an ID even with different files.
            Case enTagType.TagType_Calculate, enTagType.TagType_ConstValue
                sSelect = "TagNo <> " & inRow(csFieldName_TagNo).ToString() _
                    & " and " & csFieldName_TagID & " = '" & inRow(csFieldName_TagID).ToString().Replace("'", "''") & "'"
                dvCheck = New DataView(tableTarget, sSelect, "", DataViewRowState.CurrentRows)

                If dvCheck.Count > 0 Then
                    poCheckException = New Exception("タグNo.%TagNo%のタグIDと重複しています。".Replace("%TagNo%", Format(dvCheck(0)(csFieldName_TagNo), "0000")))
                    bReturn = False
                End If

        End Select

        Return bReturn
    End Function
    ''' <summary>
    ''' データテーブル全体のチェック
    ''' </summary>
    ''' <param name="inCalStringCheck">演算式チェックの有無</param>
    ''' <param name="inTagNameNullCheck">タグ名null不許可の有無</param>
    ''' <param name="inTable">チェックするデータテーブル</param>
    ''' <param name="inCheckMaxPoint">最大ポイント数を超えるデータでチェックを打ち切るかどうかを示す値</param>
    ''' <param name="inTagMaxCount">最大ポイント数</param>
    ''' <remarks></remarks>
    Public Overloads Sub IsCheck(ByVal inCalStringCheck As Boolean, ByVal inTagNameNullCheck As Boolean _
                        , Optional ByVal inTable As DataTable = Nothing, Optional ByVal inCheckMaxPoint As Boolean = False _
                        , Optional ByVal inTagMaxCount As Integer = 1000)
        ' Validates each row of inTable, or of poDataTable by default, and throws
        ' clsException_DataTagInvalid at the first failure with the message, the TagNo and a field
        ' name. Returning normally means every checked row passed.
        Dim tableTarget As DataTable
        Dim currowt As DataRow
        Dim bRet As Boolean
        Dim sMsg As String

        If inTable Is Nothing Then
            tableTarget = Me.poDataTable
        Else
            tableTarget = inTable
        End If


        ' moParser exists only while this loop runs, so the formula syntax check in
        ' mIsCheckTagType_Calculate happens only for rows checked through here with
        ' inCalStringCheck True.
        If inCalStringCheck = True Then
            moParser = New clsCalculateParser()
        Else
            moParser = Nothing
        End If

        ' With inCheckMaxPoint, the loop stops at the first row in table order whose TagNo exceeds
        ' inTagMaxCount (default 1000), so rows after it are not checked even if their numbers are
        ' lower.
        For Each currowt In tableTarget.Rows
            'もし最大値を超えるポイントであればチェックを打ち切る
            If inCheckMaxPoint AndAlso inTagMaxCount < CInt(currowt.Item(csFieldName_TagNo)) Then
                Exit For
            End If
            Dim sWork As String
            sWork = currowt(csFieldName_TagNo).ToString()
            ' TagNo 0 is the blank tag and skips every check.
            If sWork <> "0" Then
                'Noチェック
                bRet = IsCheckTagNo(currowt.Item(csFieldName_TagNo).ToString())
                If bRet = False Then
                    Throw New clsException_DataTagInvalid(poCheckException.Message, -1, csFieldName_TagNo)
                End If

                'IDチェック
                bRet = IsCheckTagID(currowt.Item(csFieldName_TagID).ToString())
                If bRet = False Then
                    sMsg = ("タグNo.%TagNo%のタグ設定が不正です。" & poCheckException.Message).Replace("%TagNo%", Format(currowt.Item(csFieldName_TagNo), "0000"))
                    Throw New clsException_DataTagInvalid(sMsg, CInt(currowt.Item(csFieldName_TagNo)), csFieldName_TagID)
                End If

                'Tag名チェック
                bRet = IsCheckTagName(currowt.Item(csFieldName_TagName).ToString())
                If bRet = False Then
                    sMsg = ("タグNo.%TagNo%のタグ設定が不正です。" & poCheckException.Message).Replace("%TagNo%", Format(currowt.Item(csFieldName_TagNo), "0000"))
                    Throw New clsException_DataTagInvalid(sMsg, CInt(currowt.Item(csFieldName_TagNo)), csFieldName_TagID)
                End If

                '単位チェック
                bRet = IsCheckUnit(currowt.Item(csFieldName_Unit).ToString())
                If bRet = False Then
                    sMsg = ("タグNo.%TagNo%のタグ設定が不正です。" & poCheckException.Message).Replace("%TagNo%", Format(currowt.Item(csFieldName_TagNo), "0000"))
                    Throw New clsException_DataTagInvalid(sMsg, CInt(currowt.Item(csFieldName_TagNo)), csFieldName_TagID)
                End If

                'タグタイプチェック
                bRet = IsCheckTagType(currowt.Item(csFieldName_TagType).ToString())
                If bRet = False Then
                    sMsg = ("タグNo.%TagNo%のタグ設定が不正です。" & poCheckException.Message).Replace("%TagNo%", Format(currowt.Item(csFieldName_TagNo), "0000"))
                    Throw New clsException_DataTagInvalid(sMsg, CInt(currowt.Item(csFieldName_TagNo)), csFieldName_TagID)
                End If

                '処理タイプチェック
                bRet = IsCheckProcType(currowt.Item(csFieldName_ProcType).ToString())
                If bRet = False Then
                    sMsg = ("タグNo.%TagNo%のタグ設定が不正です。" & poCheckException.Message).Replace("%TagNo%", Format(currowt.Item(csFieldName_TagNo), "0000"))
                    Throw New clsException_DataTagInvalid(sMsg, CInt(currowt.Item(csFieldName_TagNo)), csFieldName_TagID)
                End If

                'ターゲット設備チェック
                bRet = IsCheckTargetEquipment(currowt.Item(csFieldName_TargetEquipment).ToString())
                If bRet = False Then
                    sMsg = ("タグNo.%TagNo%のタグ設定が不正です。" & poCheckException.Message).Replace("%TagNo%", Format(currowt.Item(csFieldName_TagNo), "0000"))
                    Throw New clsException_DataTagInvalid(sMsg, CInt(currowt.Item(csFieldName_TagNo)), csFieldName_TagID)
                End If

                '定数値チェック
                bRet = IsCheckConstValue(currowt.Item(csFieldName_ConstValue).ToString())
                If bRet = False Then
                    sMsg = ("タグNo.%TagNo%のタグ設定が不正です。" & poCheckException.Message).Replace("%TagNo%", Format(currowt.Item(csFieldName_TagNo), "0000"))
                    Throw New clsException_DataTagInvalid(sMsg, CInt(currowt.Item(csFieldName_TagNo)), csFieldName_TagID)
                End If

                '各フィールド間の論理チェック
                bRet = IsCheckRow(currowt, inTagNameNullCheck)
                If bRet = False Then
                    sMsg = ("タグNo.%TagNo%のタグ設定が不正です。" & poCheckException.Message).Replace("%TagNo%", Format(currowt.Item(csFieldName_TagNo), "0000"))
                    Throw New clsException_DataTagInvalid(sMsg, CInt(currowt.Item(csFieldName_TagNo)), csFieldName_TagID)
                End If

                'タグID、収集ファイル名の重複チェック
                bRet = IsCheckDuplex(currowt)
                If bRet = False Then
                    sMsg = ("タグNo.%TagNo%のタグ設定が不正です。" & poCheckException.Message).Replace("%TagNo%", Format(currowt.Item(csFieldName_TagNo), "0000"))
                    Throw New clsException_DataTagInvalid(sMsg, CInt(currowt.Item(csFieldName_TagNo)), csFieldName_TagID)
                End If
            End If
        Next
        ' With the parser dropped, later direct calls to IsCheckRow skip the formula syntax check.
        moParser = Nothing
    End Sub
    ''' <summary>
    ''' Appends the blank-tag line to PointEntry.ini (append True) without touching existing lines.
    ''' The leading CRLF makes the line start fresh even when the file's last line has no line
    ''' ending; any empty line this leaves is ignored by the readers.
    ''' </summary>
    Public Sub subIniChange()
        Dim sr As IO.StreamWriter

        Dim sWork As String
        Dim sLine As String

        sr = New System.IO.StreamWriter(GetFileName_PointEntry(), True, System.Text.Encoding.Default)
        sr.NewLine = vbCrLf         'Windowsと同じ改行（clsPointsはCRLFで分割する）

        sWork = "BlankTag"

        sLine = vbCrLf & "point=0000,BlankTag,ブランクタグ,,-99,,,"

        sr.WriteLine(sLine)

        sr.Close()
        sr = Nothing
    End Sub
    ''' <summary>
    ''' Parses a point line the same way mReadLine does; Read uses it for the first pass, before it
    ''' knows whether the file contains a blank tag.
    ''' </summary>
    Private Sub mReadLineini(ByVal inLineNo As Integer, ByVal inLineData As String)
        Dim bRet As Boolean
        Dim sCalString As String

        ' A line shorter than point= or with another prefix adds nothing, so the header and empty
        ' lines pass through.
        If inLineData.Length >= csHeaderString.Length Then
            If inLineData.Substring(0, csHeaderString.Length).ToLower = csHeaderString Then
                '#Region "データ行"
                Dim sLineData_Sub As String
                Dim drAdd As DataRow
                Dim sDatas() As String


                sLineData_Sub = inLineData.Substring(Len(csHeaderString))
                '項目分割
                sDatas = sLineData_Sub.Split(","c)
                '項目数チェック
                If sDatas.GetUpperBound(0) < cnPointData_MaxIndex Then
                    ' The line is rejected when it splits into fewer than the eight fields indexed
                    ' 0 to 7.
                    Throw New Exception("%LineNo%行目の形式が不正です。".Replace("%LineNo%", inLineNo.ToString))
                End If

                '内容チェック
                bRet = IsCheckTagNo(sDatas(cnPointDataIndex_TagNo))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If

                bRet = IsCheckTagName(sDatas(cnPointDataIndex_TagID))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckTagName(sDatas(cnPointDataIndex_TagName))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckUnit(sDatas(cnPointDataIndex_Unit))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckTagType(sDatas(cnPointDataIndex_TagType))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckProcType(sDatas(cnPointDataIndex_ProcType))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckConstValue(sDatas(cnPointDataIndex_ConstValue))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If
                bRet = IsCheckTargetEquipment(sDatas(cnPointDataIndex_TargetEquipment))
                If bRet = False Then
                    Throw New Exception("%LineNo%行目の読込データが不正です。".Replace("%LineNo%", inLineNo.ToString) & poCheckException.Message)
                End If


                '行追加
                drAdd = poDataTable.NewRow()

                ' The padded text such as "0005" becomes 5.
                drAdd.Item(csFieldName_TagNo) = Convert.ToInt32(sDatas(cnPointDataIndex_TagNo))
                drAdd.Item(csFieldName_TagID) = sDatas(cnPointDataIndex_TagID)
                drAdd.Item(csFieldName_TagName) = sDatas(cnPointDataIndex_TagName)
                drAdd.Item(csFieldName_Unit) = sDatas(cnPointDataIndex_Unit)

                '未指定は設定なしで追加
                If sDatas(cnPointDataIndex_TagType) <> "" Then
                    drAdd.Item(csFieldName_TagType) = Convert.ToInt32(sDatas(cnPointDataIndex_TagType))
                Else
                    drAdd.Item(csFieldName_TagType) = enTagType.TagType_None
                End If

                If sDatas(cnPointDataIndex_ProcType) <> "" Then
                    drAdd.Item(csFieldName_ProcType) = Convert.ToInt32(sDatas(cnPointDataIndex_ProcType))
                Else
                    drAdd.Item(csFieldName_ProcType) = enProcType.ProcType_None
                End If

                ' Val reads only the leading number of the last field, ignoring a trailing CR.
                drAdd.Item(csFieldName_ConstValue) = Val(sDatas(cnPointDataIndex_ConstValue))
                drAdd.Item(csFieldName_TargetEquipment) = sDatas(cnPointDataIndex_TargetEquipment)
                '演算ポイントの場合だけ演算ファイル読込み
                If drAdd.Item(csFieldName_TagType) = enTagType.TagType_Calculate Then
                    ' Only calculation rows fetch their formula from Calculate.ini by key CAL plus
                    ' TagNo.
                    sCalString = mGetCalString(CInt(drAdd.Item(csFieldName_TagNo)))
                    drAdd.Item(csFieldName_CalString) = sCalString
                Else
                    drAdd.Item(csFieldName_CalString) = ""
                End If

                ' The row joins the table, which Read cleared before this pass.
                poDataTable.Rows.Add(drAdd)
                drAdd = Nothing
                '#End Region
            Else
                Return
            End If
        Else
            Return
        End If
    End Sub

End Class
