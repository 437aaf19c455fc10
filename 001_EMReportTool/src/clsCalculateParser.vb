''' <summary>
''' Validates the syntax of one tag's calculation formula and throws clsException_SyntaxError with a
''' position and length at the first problem it finds. Initialize records the owning tag number and
''' the tag table. Through mMakeRefTag and the recursive mIsRefTag, it also collects every calculate
''' tag whose formula leads back to the owner. CheckSyntax resets the scan state and rejects
''' formulas that mix comparison operators with arithmetic or parentheses. It then walks the text
''' one token per recursive mCheckSyntax call, checking each token against the bit mask of allowed
''' types in meNextWordType and replacing that mask for the next token. Initialize must run before
''' CheckSyntax, because the tag table and the circular-reference list come from it.
''' </summary>
Public Class clsCalculateParser
    ''' <summary>
    ''' Column names read from tag table rows; the DataView row filters elsewhere spell the same
    ''' columns literally as [TagNo] and [TagType].
    ''' </summary>
    Private Const csFieldName_TagNo As String = "TagNo"
    Private Const csFieldName_TagType As String = "TagType"
    Private Const csFieldName_CalString As String = "CalString"

    ''' <summary>
    ''' A tag reference is written "[TAG:" + number + "]"; matching is done on upper-cased text, so
    ''' "[tag:5]" is accepted as well.
    ''' </summary>
    Private Const csStyleString_TagNo_Start As String = "[TAG:"
    Private Const csStyleString_TagNo_End As String = "]"
    Private Const csStyleString_Kakko_Start As String = "("
    Private Const csStyleString_Kakko_End As String = ")"
    ''' <summary>
    ''' Each character is a one-character arithmetic operator; the token scanner and
    ''' fncCalcSignCheck both walk this list.
    ''' </summary>
    Private Const csStyleString_OpeSign_List As String = "+-*/"
    Private Const csStyleString_SkipChar_List As String = " "
    ''' <summary>
    ''' A token whose first character is in this list is read as a constant, so a leading "." still
    ''' reaches mCheckSyntax_ConstValue and is rejected there rather than as an unknown word.
    ''' </summary>
    Private Const csStyleString_ConstValueChar_List As String = "0123456789."
    Private Const csStyleString_ConstValueInvalidStartChar_List As String = "."
    Private Const csStyleString_ConstValueInvalidEndChar_List As String = "."
    Private Const csStyleString_ConstValuePoint_Char As Char = "."

    ''' <summary>
    ''' Full-width relational signs; each is taken as a one-character token without the pairing
    ''' checks that fncSignCheck applies to the ASCII signs.
    ''' </summary>
    Private Const csStyleString_RelativeOperator_List = "＝≠＜＞≦≧"
    ''' <summary>
    ''' ASCII relational characters; fncSignCheck lets two of them form "&lt;=", "&gt;=" or
    ''' "&lt;&gt;".
    ''' </summary>
    Private Const csStyleString_RelativeOperato_Small_List As String = "=<>"
    Private Const csStyleString_ConstValueString_Equ As String = "="
    Private Const csStyleString_ConstValueString_Neq As String = "<>"
    Private Const csStyleString_ConstValueString_Abo As String = ">"
    Private Const csStyleString_ConstValueString_Bel As String = "<"
    Private Const csStyleString_ConstValueString_Geq As String = ">="
    Private Const csStyleString_ConstValueString_Leq As String = "<="

    ''' <summary>
    ''' Word forms of the comparisons, matched letter by letter in fncCalcCheck.
    ''' </summary>
    Private Const csStyleString_ConstValue_Equ As String = "EQU"
    Private Const csStyleString_ConstValue_Neq As String = "NEQ"
    Private Const csStyleString_ConstValue_Abo As String = "ABO"
    Private Const csStyleString_ConstValue_Bel As String = "BEL"
    Private Const csStyleString_ConstValue_Geq As String = "GEQ"
    Private Const csStyleString_ConstValue_Leq As String = "LEQ"
    ''' <summary>
    ''' First letters of the six word operators; a token starting with one of these goes to
    ''' fncCalcCheck, while any other letter falls through to the unknown-word error.
    ''' </summary>
    Private Const csStyleString_ConstValue_CalcHead As String = "ABEGLN"

    ''' <summary>
    ''' Inclusive range of tag numbers a formula may reference.
    ''' </summary>
    Private Const cnTagNo_Max As Integer = 2000
    Private Const cnTagNo_Min As Integer = 1
    ''' <summary>
    ''' Tag numbers whose formulas already lead back to the owning tag, keyed "K" + number so lookup
    ''' by key works; filled by Initialize and read by mCheckRefTag.
    ''' </summary>
    Private moRefTagNoList As New Collection
    ''' <summary>
    ''' Open-parenthesis depth during one scan; it must never go negative and must be zero at the
    ''' end.
    ''' </summary>
    Private mnkakkoNestCount As Integer = 0
    ''' <summary>
    ''' Offset of the current token in the formula; each mCheckSyntax call advances it, and it
    ''' doubles as the error position.
    ''' </summary>
    Private mnCheckPosIndex As Integer = 0
    ''' <summary>
    ''' Bit mask of token types allowed at the current position.
    ''' </summary>
    Private meNextWordType As enWordType

#Region "符号チェック用"
    Private Const mbSingleSign As Boolean = True
    ''' <summary>
    ''' Limit on ASCII relational signs per formula, enforced with mnSignCount inside fncSignCheck.
    ''' </summary>
    Private Const mnSignMaxCount As Integer = 1
    Private mnSignCount As Integer
    ''' <summary>
    ''' Finding any of these anywhere in the text marks the formula as a comparison in
    ''' fncCalcSignCheck, which then forbids arithmetic and parentheses.
    ''' </summary>
    Private m_strCalcSignList() As String = {"＝", "≠", "＜", "＞", "≦", "≧", "<=", ">=", "<>", "=", "<", ">"}
    Private m_strCalcList() As String = {"EQU", "NEQ", "BEL", "ABO", "LEQ", "GEQ"}
#End Region

    Private mnMyTagNo As Integer
    Private moTagList As DataTable
    Public ReadOnly Property pnMyTagNo As Integer
        Get
            Return mnMyTagNo
        End Get
    End Property
    Public ReadOnly Property poTagList As DataTable
        Get
            Return moTagList
        End Get
    End Property
    ''' <summary>
    ''' Values are distinct powers of two so several types can be ORed into one mask and tested with
    ''' And.
    ''' </summary>
    Public Enum enWordType
        ' 終端
        WordType_EOF = 1
        ' 演算記号（+-*/）
        WordType_OpeSign = 2
        ' 括弧開始
        WordType_KakkoStart = 4
        ' 括弧終了
        WordType_KakkoEnd = 8
        ' 定数
        WordType_ConstValue = 16
        ' タグ
        WordType_Tag = 32
    End Enum

    ''' <summary>
    ''' Clearing the list before rebuilding it keeps entries from an earlier Initialize on the same
    ''' instance from leaking into the next tag's checks.
    ''' </summary>
    Public Sub Initialize(ByVal inMyTagNo As Integer, ByVal inTagList As DataTable)
        mnMyTagNo = inMyTagNo
        moTagList = inTagList
        moRefTagNoList.Clear()
        mMakeRefTag(inMyTagNo)
    End Sub

    ''' <summary>
    ''' Returns normally only when the whole formula is valid. For example, "(1+[TAG:3]" passes
    ''' every token check but fails on the unclosed parenthesis, and "1+" fails the end-of-text
    ''' check.
    ''' </summary>
    Public Sub CheckSyntax(ByVal inCalString As String)
        If inCalString.Trim = "" Then
            Throw New clsException_SyntaxError("演算式がありません")
        End If
        Dim strMsg As String = ""
        ' Resetting depth, position, sign count and mask here lets one instance check several
        ' formulas in turn.
        mnkakkoNestCount = 0
        mnCheckPosIndex = 0
        mnSignCount = 0
        ' A formula may begin only with "(", a tag or a constant.
        meNextWordType = enWordType.WordType_KakkoStart Or enWordType.WordType_Tag Or enWordType.WordType_ConstValue
        '比較演算子、四則演算の混在チェック
        If Not fncCalcSignCheck(inCalString, strMsg) Then
            Throw New clsException_SyntaxError(strMsg, 0, 0)
        End If
        ' Scans from offset 0; when it returns, every character has been consumed and
        ' mnCheckPosIndex equals the formula length.
        mCheckSyntax(inCalString, mnCheckPosIndex)
        ' Example: "(1+2" leaves depth 1, so the error points at the last character.
        If mnkakkoNestCount > 0 Then
            Throw New clsException_SyntaxError("')'が必要です", inCalString.Length - 1, clsCalculateParser.enWordType.WordType_EOF)
        End If
        ' End of text is checked as an EOF token, which passes only if the last token was a tag, a
        ' constant or ")". In "1+", the mask after "+" lacks EOF, so the error lists constant or
        ' tag.
        mCheckSyntax_WordType(clsCalculateParser.enWordType.WordType_EOF, meNextWordType, inCalString.Length - 1, clsCalculateParser.enWordType.WordType_EOF)
    End Sub

    ''' <summary>
    ''' Parses a reference at inStartIndex, stores the number through ByRef inTagNo and returns the
    ''' token length including "]". Example: "[TAG:15]+1" from 0 finds "]" at 7, number text "15"
    ''' (length 7-5=2), and returns 8.
    ''' </summary>
    Private Function mCheckSyntax_TagNo(ByRef inTagNo As Integer, ByVal inCalString As String, Optional ByVal inStartIndex As Integer = 0, Optional ByVal inErrorPosIndex As Integer = -1) As Integer
        Dim intIndex As Integer
        Dim intTagNoIndex As Integer
        Dim strTagNo As String
        Dim strTarget As String
        Dim i2 As Integer

        strTarget = inCalString.Substring(inStartIndex).ToUpper
        If Not strTarget.StartsWith(csStyleString_TagNo_Start) Then
            Throw New clsException_SyntaxError("参照タグではありません", inErrorPosIndex, 1)
        End If

        ' The first "]" after the start closes the reference; everything between the prefix and it
        ' is taken as the number.
        intIndex = strTarget.IndexOf(csStyleString_TagNo_End)
        If intIndex = -1 Then
            Throw New clsException_SyntaxError("参照タグの終了文字 ']' が見つかりません", inErrorPosIndex, 1)
        End If

        intTagNoIndex = intIndex - csStyleString_TagNo_Start.Length
        strTagNo = strTarget.Substring(csStyleString_TagNo_Start.Length, intTagNoIndex)
        If Not IsNumeric(strTagNo) Then
            Throw New clsException_SyntaxError("タグ番号が数値ではありません", inErrorPosIndex, intIndex + 1)
        End If

        If strTagNo.IndexOf(csStyleString_ConstValuePoint_Char) <> -1 Then
            Throw New clsException_SyntaxError("タグ番号に小数は指定できません", inErrorPosIndex, intIndex + 1)
        End If

        ' Leading zeros are refused, so "[TAG:015]" fails even though it would convert to 15.
        If strTagNo.StartsWith("0") Then
            Throw New clsException_SyntaxError("タグ番号の最初の文字に'0'は使用できません", inErrorPosIndex, intIndex + 1)
        End If

        i2 = Convert.ToInt32(strTagNo)
        ' "[TAG:2001]" or "[TAG:0...]" is out of range here; the reported position is the current
        ' scan offset.
        If i2 < cnTagNo_Min Or i2 > cnTagNo_Max Then
            Throw New clsException_SyntaxError("参照可能なタグ番号の範囲は " & cnTagNo_Min.ToString & " ～ " & cnTagNo_Max.ToString & " です", mnCheckPosIndex, intIndex + 1)
        End If

        inTagNo = i2

        Return intIndex + 1
    End Function

    ''' <summary>
    ''' Collection.Add raises on a duplicate key and On Error Resume Next discards that, so a tag
    ''' reached through several paths is stored once.
    ''' </summary>
    Private Sub mAddRefTag(ByVal inTagNo As Integer)
        On Error Resume Next
        moRefTagNoList.Add(inTagNo, "K" & inTagNo.ToString)
    End Sub

    ''' <summary>
    ''' Rejects the owning tag itself and any tag already found to lead back to it.
    ''' </summary>
    Private Sub mCheckRefTag(ByVal inCheckTagNo As Integer, Optional ByVal inErrorPosIndex As Integer = -1, Optional ByVal inErrorPosLength As Integer = -1)
        If inCheckTagNo = mnMyTagNo Then
            Throw New clsException_SyntaxError("自己参照をすることは出来ません", inErrorPosIndex, inErrorPosLength)
        End If

        Try
            Dim i As Integer
            ' Item with an absent key raises, and the Catch then returns as "not circular"; when
            ' the key is present, control falls through to the throw.
            i = CType(moRefTagNoList.Item("K" & inCheckTagNo.ToString), Integer)
        Catch ex As Exception
            Exit Sub
        End Try
        Throw New clsException_SyntaxError("循環参照となるため、" & inCheckTagNo.ToString & "番のタグは演算式に指定できません", inErrorPosIndex, inErrorPosLength)
    End Sub

    ''' <summary>
    ''' Records each calculate tag other than the target whose formula reaches the target. Example:
    ''' tag 5 is "[TAG:7]*2", tag 7 is "[TAG:3]+1", and the target is 3. Tag 7 references 3
    ''' directly, and tag 5 reaches it through 7, so both are recorded and tag 3's formula may use
    ''' neither.
    ''' </summary>
    Private Sub mMakeRefTag(ByVal inTargetTagNo As Integer)
        Dim blnIsRefTag As Boolean

        For Each r As DataRowView In New DataView(Me.moTagList, "[TagNo] <> " & inTargetTagNo.ToString & " And [TagType] = " & clsDataManage_DataTag.enTagType.TagType_Calculate, "", DataViewRowState.CurrentRows)
            blnIsRefTag = mIsRefTag(inTargetTagNo, r)
            If blnIsRefTag Then
                mAddRefTag(CType(r.Item(csFieldName_TagNo), Integer))
            End If
        Next
    End Sub

    ''' <summary>
    ''' A tag counts as existing if a current row has that number and a type other than None. The
    ''' message pads the number with Format "0000", so 12 shows as "0012".
    ''' </summary>
    Private Sub mCheckTagExist(ByVal inTagNo As Integer, Optional ByVal inErrorPosIndex As Integer = -1, Optional ByVal inErrorPosLength As Integer = -1)
        Dim drv As New DataView(moTagList, "[TagNo] = " & inTagNo.ToString & " And [TagType] <> " & clsDataManage_DataTag.enTagType.TagType_None, "", DataViewRowState.CurrentRows)
        If drv.Count = 0 Then
            Throw New clsException_SyntaxError("タグNo.%TagNo%のタグは存在しません。".Replace("%TagNo%", Format(inTagNo, "0000")), inErrorPosIndex, inErrorPosLength)
        End If
    End Sub

    ''' <summary>
    ''' True when the row's formula references the target directly or through a chain of calculate
    ''' tags; each "[TAG:" occurrence is examined in turn until one leads to the target.
    ''' </summary>
    Private Function mIsRefTag(ByVal inTargetTagNo As Integer, ByVal inRow As DataRowView) As Boolean
        If inRow.Item(csFieldName_TagType) <> clsDataManage_DataTag.enTagType.TagType_Calculate Then
            Return False
        End If

        Dim blnIsRefTag As Boolean = False
        Dim strCalStr As String = inRow.Item(csFieldName_CalString).ToUpper
        Dim k As Integer
        Dim intTagNo As Integer
        Dim i As Integer = 0
        Do While i <= strCalStr.Length
            i = strCalStr.IndexOf(csStyleString_TagNo_Start, i)
            If i = -1 Then
                Exit Do
            End If
            Try
                ' Error position -1 is passed because any parse error is caught just below.
                k = mCheckSyntax_TagNo(intTagNo, strCalStr, i, -1)
            Catch ex As Exception
                ' A malformed reference is skipped: -1 marks no tag, and k = 1 moves the search
                ' on.
                intTagNo = -1
                k = 1
            End Try
            If intTagNo <> -1 Then
                ' 入力された演算式中の参照タグが見つかった
                If intTagNo = inTargetTagNo Then
                    ' 参照タグの内容に自タグが登録されていれば OK
                    blnIsRefTag = True
                    Exit Do
                Else
                    ' 自タグ以外のタグが見つかった
                    ' -> 再帰してチェックする
                    With New DataView(moTagList, "[TagNo] = " & intTagNo.ToString & " And [TagType] = " & clsDataManage_DataTag.enTagType.TagType_Calculate, "", DataViewRowState.CurrentRows)
                        If .Count > 0 Then
                            blnIsRefTag = mIsRefTag(inTargetTagNo, .Item(0))
                            If blnIsRefTag Then
                                Exit Do
                            End If
                        End If
                    End With
                End If
            End If
            ' k is the reference length from i, so the next search starts past it. Example: a
            ' reference at 4 with length 8 resumes the search at 13.
            i = i + (k + 1)
        Loop

        Return blnIsRefTag
    End Function

    ''' <summary>
    ''' Reads the longest run of digits and points from the start, validates it and returns its
    ''' length. Example: "12.5+3" reads "12.5" with one point and returns 4 after it parses as a
    ''' Double.
    ''' </summary>
    Private Function mCheckSyntax_ConstValue(ByVal inCalString As String, Optional ByVal inStartIndex As Integer = 0, Optional ByVal inErrorPosIndex As Integer = -1) As Integer
        Dim strTarget As String
        Dim strArray() As Char
        Dim intLength As Integer = 0
        Dim strReadString As String = ""
        strTarget = inCalString.Substring(inStartIndex).ToUpper
        strArray = strTarget.ToCharArray
        Dim c As Char
        Dim intPointCount As Integer = 0
        Dim iTmp As Integer
        Dim dTmp As Double

        '
        ' 定数の長さを計算する
        '
        For Each c In strArray
            ' The run stops at the first character outside the list, such as "+" or a space.
            If InStr(csStyleString_ConstValueChar_List, c) = 0 Then
                Exit For
            ElseIf c = csStyleString_ConstValuePoint_Char Then
                intPointCount = intPointCount + 1
            End If
            strReadString &= c
            intLength = intLength + 1
        Next
        ' "1.2.3" has two points and is rejected before any conversion.
        If intPointCount > 1 Then
            Throw New clsException_SyntaxError("定数に小数点が２つ以上あります", inErrorPosIndex, intLength)
        End If
        ' "." as the first character is refused here; a trailing point such as "5." is refused by
        ' the next check.
        If InStr(csStyleString_ConstValueInvalidStartChar_List, Left(strReadString, 1)) <> 0 Then
            Throw New clsException_SyntaxError("定数の開始に '.' は使用できません", inErrorPosIndex, intLength)
        End If
        If InStr(csStyleString_ConstValueInvalidEndChar_List, Right(strReadString, 1)) <> 0 Then
            Throw New clsException_SyntaxError("定数の最後に '.' は使用できません", inErrorPosIndex, intLength)
        End If

        '
        ' 定数をチェックする
        '
        If intPointCount = 0 Then
            Try
                iTmp = Convert.ToInt32(strReadString)
            Catch ex As Exception
                Dim strEx As String = "整数値の範囲は%Max%から%Min%までです"
                strEx = strEx.Replace("%Max%", Int32.MaxValue.ToString).Replace("%Min%", Int32.MinValue.ToString)
                Throw New clsException_SyntaxError(strEx, inErrorPosIndex, intLength)
            End Try
        Else
            Try
                dTmp = Convert.ToDouble(strReadString)
            Catch ex As Exception
                Dim strEx As String = "小数値の範囲は%Max%から%Min%までです"
                strEx = strEx.Replace("%Max%", Double.MaxValue.ToString).Replace("%Min%", Double.MinValue.ToString)
                Throw New clsException_SyntaxError(strEx, inErrorPosIndex, intLength)
            End Try
        End If
        Return intLength
    End Function

    ''' <summary>
    ''' Throws when the current token type is not in the allowed mask. Example: in "1 2", the mask
    ''' after "1" is EOF|OpeSign|KakkoEnd (1|2|8), and constant 16 And that mask is 0, so the second
    ''' number is rejected.
    ''' </summary>
    Private Sub mCheckSyntax_WordType(ByVal inNowWordType As clsCalculateParser.enWordType, ByVal inNextWordType As clsCalculateParser.enWordType, Optional ByVal inErrorPosIndex As Integer = -1, Optional ByVal inErrorLength As Integer = -1)
        If (inNowWordType And inNextWordType) = 0 Then
            Dim strError As String
            Dim strWord As String

            ' EOF gets its own message, about how the formula must end, instead of naming a
            ' following token.
            If inNowWordType <> clsCalculateParser.enWordType.WordType_EOF Then
                strError = "%Now%の前には%Next%が必要です"
                strWord = mCheckSyntax_WordTypeToString(inNowWordType)
                strError = strError.Replace("%Now%", strWord)
                strWord = mCheckSyntax_WordTypeListToString(inNextWordType)
                strError = strError.Replace("%Next%", strWord)

            Else
                strError = "演算式の最後は%Next%でなければいけません"
                strWord = mCheckSyntax_WordTypeListToString(inNextWordType)
                strError = strError.Replace("%Next%", strWord)
            End If
            Throw New clsException_SyntaxError(strError, inErrorPosIndex, inErrorLength)
        End If
    End Sub

    ''' <summary>
    ''' Turns a mask into readable text, naming only constant, tag and operator in that fixed order,
    ''' joined by the conjunction. Parenthesis and EOF bits add nothing, so
    ''' KakkoStart|Tag|ConstValue yields constant-or-tag.
    ''' </summary>
    Private Function mCheckSyntax_WordTypeListToString(ByVal inWordType As enWordType) As String
        Dim strList As String = ""
        If (inWordType And enWordType.WordType_ConstValue) <> 0 Then
            If strList <> "" Then
                strList = strList & "または"
            End If
            strList = strList & mCheckSyntax_WordTypeToString(enWordType.WordType_ConstValue)
        End If

        If (inWordType And enWordType.WordType_Tag) <> 0 Then
            If strList <> "" Then
                strList = strList & "または"
            End If
            strList = strList & mCheckSyntax_WordTypeToString(enWordType.WordType_Tag)
        End If

        If (inWordType And enWordType.WordType_OpeSign) <> 0 Then
            If strList <> "" Then
                strList = strList & "または"
            End If
            strList = strList & mCheckSyntax_WordTypeToString(enWordType.WordType_OpeSign)
        End If

        Return strList
    End Function

    ''' <summary>
    ''' EOF maps to empty text, and both parenthesis types share one label.
    ''' </summary>
    Private Function mCheckSyntax_WordTypeToString(ByVal inWordType As enWordType) As String
        Dim strWordType As String = ""

        Select Case inWordType
            Case enWordType.WordType_EOF
            Case enWordType.WordType_KakkoEnd
                strWordType = "「括弧」"
            Case enWordType.WordType_KakkoStart
                strWordType = "「括弧」"
            Case enWordType.WordType_OpeSign
                strWordType = "「演算記号」"
            Case enWordType.WordType_ConstValue
                strWordType = "「定数」"
            Case enWordType.WordType_Tag
                strWordType = "「タグ」"
        End Select

        Return strWordType
    End Function

    ''' <summary>
    ''' Checks the token at inCheckStartIndex, updates the mask and position, then calls itself for
    ''' the rest. Recursion depth therefore grows with the token count, and callers always pass
    ''' mnCheckPosIndex as the start.
    ''' </summary>
    Private Sub mCheckSyntax(ByVal inCalString As String, ByVal inCheckStartIndex As Integer)
        Dim blnResult As Boolean = True
        Dim intTagNo As Integer
        Dim intWordLength As Integer
        Dim strCheckTarget As String
        Dim strMsg As String = ""

        ' Base case: the position has passed the last character.
        If (mnCheckPosIndex + 1) > inCalString.Length Then
            Exit Sub
        End If
        ' Upper-casing lets "[tag:" and lower-case word operators match.
        strCheckTarget = inCalString.Substring(inCheckStartIndex).ToUpper
        intWordLength = 0
        ' Branch order decides how a token is read: space, tag, constant, arithmetic sign,
        ' full-width relational, ASCII relational, word operator, then parentheses. A space
        ' advances one character and leaves the mask alone, so "1 + 2" checks like "1+2".
        If InStr(csStyleString_SkipChar_List, strCheckTarget.Substring(0, 1)) <> 0 Then
            ' 無視文字（スペース）
            intWordLength = intWordLength + 1
        ElseIf strCheckTarget.StartsWith(csStyleString_TagNo_Start) Then
            ' 参照タグ
            intWordLength = mCheckSyntax_TagNo(intTagNo, strCheckTarget, 0, mnCheckPosIndex)
            ' Existence and circularity are checked before the grammar check, so a missing tag is
            ' reported even where a tag would not be allowed.
            mCheckTagExist(intTagNo, mnCheckPosIndex, intWordLength)
            mCheckRefTag(intTagNo, mnCheckPosIndex, intWordLength)
            mCheckSyntax_WordType(enWordType.WordType_Tag, meNextWordType, mnCheckPosIndex, intWordLength)
            ' After an operand, only the end, an operator or ")" may follow.
            meNextWordType = enWordType.WordType_EOF Or enWordType.WordType_OpeSign Or enWordType.WordType_KakkoEnd
        ElseIf InStr(csStyleString_ConstValueChar_List, strCheckTarget.Substring(0, 1)) <> 0 Then
            intWordLength = mCheckSyntax_ConstValue(strCheckTarget, 0, mnCheckPosIndex)
            mCheckSyntax_WordType(enWordType.WordType_ConstValue, meNextWordType, mnCheckPosIndex, intWordLength)
            meNextWordType = enWordType.WordType_EOF Or enWordType.WordType_OpeSign Or enWordType.WordType_KakkoEnd
        ElseIf InStr(csStyleString_OpeSign_List, strCheckTarget.Substring(0, 1)) <> 0 Then
            ' 四則演算記号
            intWordLength = intWordLength + 1
            mCheckSyntax_WordType(enWordType.WordType_OpeSign, meNextWordType, mnCheckPosIndex, intWordLength)
            meNextWordType = enWordType.WordType_KakkoStart Or enWordType.WordType_Tag Or enWordType.WordType_ConstValue
        ElseIf InStr(csStyleString_RelativeOperator_List, strCheckTarget.Substring(0, 1)) <> 0 Then
            '比較演算子
            intWordLength = intWordLength + 1
            ' Relational signs are treated as operators for the grammar, so an operand must come
            ' on both sides.
            mCheckSyntax_WordType(enWordType.WordType_OpeSign, meNextWordType, mnCheckPosIndex, intWordLength)
            meNextWordType = enWordType.WordType_KakkoStart Or enWordType.WordType_Tag Or enWordType.WordType_ConstValue
        ElseIf InStr(csStyleString_RelativeOperato_Small_List, strCheckTarget.Substring(0, 1)) <> 0 Then
            '比較演算子
            mCheckSyntax_WordType(enWordType.WordType_OpeSign, meNextWordType, mnCheckPosIndex, intWordLength)
            '比較記号のチェック(空白チェックも含む)
            blnResult = fncSignCheck(strCheckTarget, intWordLength, strMsg)
            ' fncSignCheck leaves intWordLength at 0 for a single sign or 1 for a two-character
            ' sign, so adding 1 gives 1 or 2; "<=3" consumes 2.
            intWordLength = intWordLength + 1
            If blnResult Then
                meNextWordType = enWordType.WordType_KakkoStart Or enWordType.WordType_Tag Or enWordType.WordType_ConstValue
            Else
                Throw New clsException_SyntaxError(strMsg, mnCheckPosIndex, 1)
            End If

        ElseIf InStr(csStyleString_ConstValue_CalcHead, strCheckTarget.Substring(0, 1)) <> 0 Then
            ' The grammar check runs with length 0; fncCalcCheck then sets the count to 2 for a
            ' full word, and adding 1 consumes three characters, as for "EQU5".
            mCheckSyntax_WordType(enWordType.WordType_OpeSign, meNextWordType, mnCheckPosIndex, intWordLength)
            blnResult = fncCalcCheck(strCheckTarget, intWordLength)
            intWordLength = intWordLength + 1
            If blnResult Then
                meNextWordType = enWordType.WordType_KakkoStart Or enWordType.WordType_Tag Or enWordType.WordType_ConstValue
            Else
                Throw New clsException_SyntaxError("単語が不明です", mnCheckPosIndex, 1)
            End If
        ElseIf strCheckTarget.StartsWith(csStyleString_Kakko_Start) Then
            ' The depth is raised before the grammar check, so a misplaced "(" still throws from
            ' that check.
            mnkakkoNestCount = mnkakkoNestCount + 1
            intWordLength = intWordLength + 1
            mCheckSyntax_WordType(enWordType.WordType_KakkoStart, meNextWordType, mnCheckPosIndex, intWordLength)
            meNextWordType = enWordType.WordType_KakkoStart Or enWordType.WordType_Tag Or enWordType.WordType_ConstValue
        ElseIf strCheckTarget.StartsWith(csStyleString_Kakko_End) Then
            ' A negative depth means ")" came without a matching "(", as in "1)".
            mnkakkoNestCount = mnkakkoNestCount - 1
            If mnkakkoNestCount < 0 Then
                Throw New clsException_SyntaxError("'('がありません。", mnCheckPosIndex, 1)
            End If
            intWordLength = intWordLength + 1
            mCheckSyntax_WordType(enWordType.WordType_KakkoEnd, meNextWordType, mnCheckPosIndex, intWordLength)
            meNextWordType = enWordType.WordType_EOF Or enWordType.WordType_OpeSign Or enWordType.WordType_KakkoEnd
        Else
            Throw New clsException_SyntaxError("単語が不明です", mnCheckPosIndex, 1)
        End If

        ' Moves past the whole token; the recursive call reads the next one from the new offset.
        mnCheckPosIndex = mnCheckPosIndex + intWordLength
        mCheckSyntax(inCalString, mnCheckPosIndex)

    End Sub

    ''' <summary>
    ''' True when the text starts with the full three-letter word for its first letter; inReadCount
    ''' ends at the last matched index, 2. "EQ" fails on length and "EQX" on the third letter.
    ''' Callers only pass text starting with A, B, E, G, L or N.
    ''' </summary>
    Private Function fncCalcCheck(ByVal inValueString As String, ByRef inReadCount As Integer) As Boolean

        Dim i As Integer = 0

        Select Case CType(inValueString.Substring(0, 1), Char)
            Case "A"
                For i = 0 To csStyleString_ConstValue_Abo.Length - 1
                    If i >= inValueString.Length OrElse inValueString.Substring(i, 1) <> csStyleString_ConstValue_Abo.Substring(i, 1) Then
                        Return False
                    End If
                    inReadCount = i
                Next
            Case "B"
                For i = 0 To csStyleString_ConstValue_Bel.Length - 1
                    If i >= inValueString.Length OrElse inValueString.Substring(i, 1) <> csStyleString_ConstValue_Bel.Substring(i, 1) Then
                        Return False
                    End If
                    inReadCount = i
                Next
            Case "E"
                For i = 0 To csStyleString_ConstValue_Equ.Length - 1
                    If i >= inValueString.Length OrElse inValueString.Substring(i, 1) <> csStyleString_ConstValue_Equ.Substring(i, 1) Then
                        Return False
                    End If
                    inReadCount = i
                Next
            Case "G"
                For i = 0 To csStyleString_ConstValue_Geq.Length - 1
                    If i >= inValueString.Length OrElse inValueString.Substring(i, 1) <> csStyleString_ConstValue_Geq.Substring(i, 1) Then
                        Return False
                    End If
                    inReadCount = i
                Next
            Case "L"
                For i = 0 To csStyleString_ConstValue_Leq.Length - 1
                    If i >= inValueString.Length OrElse inValueString.Substring(i, 1) <> csStyleString_ConstValue_Leq.Substring(i, 1) Then
                        Return False
                    End If
                    inReadCount = i
                Next
            Case "N"
                For i = 0 To csStyleString_ConstValue_Neq.Length - 1
                    If i >= inValueString.Length OrElse inValueString.Substring(i, 1) <> csStyleString_ConstValue_Neq.Substring(i, 1) Then
                        Return False
                    End If
                    inReadCount = i
                Next
        End Select
        Return True

    End Function

    ''' <summary>
    ''' Checks an ASCII relational sign at the start of the text and counts it against the limit.
    ''' Example: for "&lt;=5", index 1 is "=", so inReadCount becomes 1, and index 2 is "5", which
    ''' ends the scan with True. "&lt; =" fails on the space, and "=&lt;" fails outright.
    ''' </summary>
    Private Function fncSignCheck(ByVal inValueString As String, ByRef inReadCount As Integer, ByRef inMessage As String) As Boolean
        Dim intLen As Integer = inValueString.Length
        Dim iCnt As Integer
        Dim blnSpaceExist As Boolean       '空白有り判定フラグ
        Dim blnExistEquali As Boolean       '“＝”があるかどうかのフラグ
        Dim blnSignFlag As Boolean         '記号の数が制限を超えたかどうかのフラグ

        blnSpaceExist = False
        blnExistEquali = False
        blnSignFlag = False

        '演算子有効チェック
        Select Case CType(inValueString.Substring(0, 1), Char)

            '＝チェック
            Case "="c
                ' For "=", any relational character right after it, even past spaces, is an error,
                ' so "==" and "= <" fail; the first other character ends the scan.
                If intLen > 1 Then
                    For iCnt = 1 To intLen
                        '次にくる値が演算子ならエラー（2個連続で入力されているにも関わらずエラーチェックに引っかからない場合があるため）
                        If iCnt < inValueString.Length Then
                            If InStr(csStyleString_RelativeOperato_Small_List, inValueString.Substring(iCnt, 1)) <> 0 Then
                                inMessage = "比較演算子の入力が不適切です"
                                Return False
                            End If
                            If inValueString.Substring(iCnt, 1) = " " Then
                                blnSpaceExist = True
                            Else
                                Exit For
                            End If
                        End If
                    Next
                End If
                ' Every ASCII sign reaching a count step is counted, so "1=2=3" fails at its
                ' second "=" with a count of 2 against the limit of 1.
                mnSignCount = mnSignCount + 1
                If mnSignCount > mnSignMaxCount Then
                    blnSignFlag = True
                End If

            '＜チェック
            Case "<"c
                If intLen > 1 Then
                    For iCnt = 1 To intLen
                        If iCnt < inValueString.Length Then
                            '次にくる値が演算子なら
                            If InStr(csStyleString_RelativeOperato_Small_List, inValueString.Substring(iCnt, 1)) <> 0 Then
                                Select Case inValueString.Substring(iCnt, 1)
                                    Case ">"c, "="c
                                        If blnSpaceExist = True Then
                                            inMessage = "比較演算子の間に空白を入力することはできません"
                                            Return False
                                        End If
                                        ' After "<", one "=" or ">" is consumed; a further one, as
                                        ' in "<=>", fails because blnExistEquali is already set.
                                        If blnExistEquali = False Then
                                            inReadCount = inReadCount + 1
                                            blnExistEquali = True
                                        Else
                                            inMessage = "比較演算子の入力が不適切です"
                                            Return False
                                        End If
                                    Case Else
                                        If blnSpaceExist = True Then
                                            inMessage = "比較演算子の間に空白を入力することはできません"
                                        Else
                                            inMessage = "比較演算子の入力が不適切です"
                                        End If
                                        Return False
                                End Select
                            Else
                                If inValueString.Substring(iCnt, 1) = " " Then
                                    blnSpaceExist = True
                                Else
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
                mnSignCount = mnSignCount + 1
                If mnSignCount > mnSignMaxCount Then
                    blnSignFlag = True
                End If

            '＞チェック
            Case ">"c
                ' After ">", only "=" may follow, so "><" and ">>" fail.
                If intLen > 1 Then
                    For iCnt = 1 To intLen
                        If iCnt < inValueString.Length Then
                            '次にくる値が演算子なら
                            If InStr(csStyleString_RelativeOperato_Small_List, inValueString.Substring(iCnt, 1)) <> 0 Then
                                Select Case inValueString.Substring(iCnt, 1)
                                    Case "="c
                                        If blnSpaceExist = True Then
                                            inMessage = "比較演算子の間に空白を入力することはできません"
                                            Return False
                                        End If
                                        If blnExistEquali = False Then
                                            inReadCount = inReadCount + 1
                                            blnExistEquali = True
                                        Else
                                            inMessage = "比較演算子の入力が不適切です"
                                            Return False
                                        End If
                                    Case Else
                                        If blnSpaceExist = True Then
                                            inMessage = "比較演算子の間に空白を入力することはできません"
                                        Else
                                            inMessage = "比較演算子の入力が不適切です"
                                        End If
                                        Return False
                                End Select
                            Else
                                If inValueString.Substring(iCnt, 1) = " " Then
                                    blnSpaceExist = True
                                Else
                                    Exit For
                                End If
                            End If
                        End If
                    Next
                End If
                mnSignCount = mnSignCount + 1
                If mnSignCount > mnSignMaxCount Then
                    blnSignFlag = True
                End If
        End Select

        ' The limit is checked after the sign is validated, so a badly formed sign reports its own
        ' message first.
        If blnSignFlag Then
            inMessage = "比較演算子の入力は" & mnSignMaxCount & "つまでです"
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' True when the formula has no comparison operator. Otherwise False, with a message, if any
    ''' arithmetic sign or parenthesis appears. "[TAG:1]&gt;=10" passes, "[TAG:1]+1&gt;2" fails, and
    ''' so does "-1&lt;2", because "-" counts.
    ''' </summary>
    Public Function fncCalcSignCheck(ByVal inputString As String, ByRef returnMsg As String) As Boolean
        Dim blnCheck As Boolean = False     '比較演算子が含まれているかどうか
        Dim blncalc As Boolean = False      '四則演算記号が含まれているかどうかのフラグ
        Dim calcCnt As Integer
        Dim calcSignList() As String
        Dim iCnt As Integer
        '比較演算子のチェック
        For Each chkStr As String In m_strCalcSignList
            If inputString.Contains(chkStr) Then
                blnCheck = True
            End If
            If blnCheck Then Exit For
        Next

        '算出演算子のチェック
        For Each chkStr As String In m_strCalcList
            If inputString.Contains(chkStr) Then
                blnCheck = True
            End If
            If blnCheck Then Exit For
        Next

        '演算記号の無ければチェックを終了
        If blnCheck = False Then
            Return True
        End If

        '四則演算記号のチェック
        ReDim calcSignList(0)
        calcCnt = csStyleString_OpeSign_List.Length
        For iCnt = 0 To calcCnt - 1
            ReDim Preserve calcSignList(iCnt)
            calcSignList.SetValue(csStyleString_OpeSign_List.Substring(iCnt, 1), iCnt)
        Next

        calcCnt = calcSignList.Length
        ReDim Preserve calcSignList(calcCnt)
        calcSignList.SetValue(")", calcCnt)
        calcCnt = calcSignList.Length
        ReDim Preserve calcSignList(calcCnt)
        calcSignList.SetValue("(", calcCnt)

        ' The first listed sign found in the text decides the message and ends the check.
        For Each chkStr As String In calcSignList
            If inputString.Contains(chkStr) Then
                blncalc = True
            End If
            If blncalc Then
                Select Case chkStr
                    Case "+", "-", "*", "/"
                        returnMsg = "比較演算子を使用する場合は、四則演算を行うことが出来ません"
                        Return False
                    Case "(", ")"
                        returnMsg = "比較演算子を使用する場合は、括弧を使用することが出来ません"
                        Return False
                End Select
            End If
        Next

        Return True

    End Function
End Class
