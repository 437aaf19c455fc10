''' <summary>
''' Defines a base for table-backed data holders. On construction, the derived class's column list
''' and key list become the columns and primary key of a single DataTable, which is exposed through
''' poDataTable. The protected check functions validate a text value for a named field. Each returns
''' True when the value passes; on failure it stores a message naming the field in poCheckException
''' and returns False. poCheckException is written only on failure, so after a passing check it
''' still holds the previous failure. Read and Write do nothing here and are left for derived
''' classes to override.
''' </summary>
Public MustInherit Class clsDataManage
    Public ReadOnly Property poDataTable() As DataTable
        Get
            Return moDataTable
        End Get
    End Property
    ''' <summary>
    ''' This initializer creates the table before the constructor body calls mDefineColumn, so the
    ''' columns and key can be added to it there.
    ''' </summary>
    Private moDataTable As DataTable = New DataTable()

    Protected MustOverride ReadOnly Property psColumnDefineList() As String()
    Protected MustOverride ReadOnly Property psKeyNameList() As String()

    Public Overridable Sub Read()
        '書式は　#1を参照
    End Sub

    Public Overridable Sub Write()
        '書式は　#1を参照
    End Sub

    Public Property poCheckException() As Exception
        Get
            Return moCheckException
        End Get
        Protected Set(ByVal value As Exception)
            moCheckException = value
        End Set
    End Property
    Private moCheckException As Exception

    ''' <summary>
    ''' Exit Function leaves with the Boolean default of False, so every failing branch returns
    ''' False. Both bounds are inclusive: with a range of 1 to 10, "10" passes and "0" fails with
    ''' the range message.
    ''' </summary>
    Protected Function pIsCheckInt32(ByVal inFieldName As String, ByVal inData As String, ByVal inMinValue As Integer, ByVal inMaxValue As Integer) As Boolean
        Dim lnValue As Int32 '変換後の数値
        Dim lIsCheckOK As Boolean = True

        '数値変換して有効範囲かチェックする。　数値変換できなかった場合　エラー

        '数値型にキャストできるか？
        If IsNumeric(inData) = False Then
            poCheckException = New Exception("%FieldName%に文字は指定できません".Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
            Exit Function
        End If

        ' A point anywhere in the text is rejected as a decimal before any conversion is tried.
        If inData.IndexOf(".") >= 0 Then
            poCheckException = New Exception("%FieldName%に小数は指定できません".Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
            Exit Function
        End If

        ' Text that passes IsNumeric but cannot be read as an Int32 is rejected here as well.
        If Int32.TryParse(inData, lnValue) = False Then
            ' A value such as "99999999999" passes IsNumeric and has no point, but it is too large
            ' for Int32. It therefore ends here with the character message, not the range message.
            poCheckException = New Exception("%FieldName%に文字は指定できません".Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
            Exit Function
        End If

        '有効範囲か？
        If lnValue < inMinValue Then
            poCheckException = New Exception(("%FieldName%の有効範囲は" & inMinValue.ToString & "から" & inMaxValue.ToString & "です").Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
            Exit Function
        End If

        If lnValue > inMaxValue Then
            poCheckException = New Exception(("%FieldName%の有効範囲は" & inMinValue.ToString & "から" & inMaxValue.ToString & "です").Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
            Exit Function
        End If

        Return lIsCheckOK
    End Function

    Protected Function pIsCheckDouble(ByVal inFieldName As String, ByVal inData As String, ByVal inMinValue As Double, ByVal inMaxValue As Double) As Boolean
        Dim lnValue As Double '変換後の数値
        Dim lIsCheckOK As Boolean = True

        '数値変換して有効範囲かチェックする。　数値変換できなかった場合　エラー

        '数値型にキャストできるか？
        If IsNumeric(inData) = False Then
            poCheckException = New Exception("%FieldName%に文字は指定できません".Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
            Exit Function
        End If

        ' As in the integer check, any point fails, so "1.5" is rejected even though a Double
        ' could hold it.
        If inData.IndexOf(".") >= 0 Then
            poCheckException = New Exception("%FieldName%に小数は指定できません".Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
            Exit Function
        End If

        ' The conversion is reached only after IsNumeric has accepted the text.
        lnValue = Convert.ToDouble(inData)

        '有効範囲か？
        If lnValue < inMinValue Then
            poCheckException = New Exception(("%FieldName%の有効範囲は" & inMinValue.ToString & "から" & inMaxValue.ToString & "です").Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
            Exit Function
        End If

        If lnValue > inMaxValue Then
            poCheckException = New Exception(("%FieldName%の有効範囲は" & inMinValue.ToString & "から" & inMaxValue.ToString & "です").Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
            Exit Function
        End If

        Return lIsCheckOK
    End Function

    Protected Function pIsCheckInvalidChar(ByVal inFieldName As String, ByVal inData As String, ByVal inInvalidCharList As String) As Boolean
        Dim lIsCheckOK As Boolean = True
        ' Characters are tried in the order of inInvalidCharList, and only the first one found is
        ' reported. With the list "<>" and the data "a>b<", the message names '<'.
        For Each lChar As Char In inInvalidCharList.ToCharArray
            If inData.IndexOf(lChar) >= 0 Then
                poCheckException = New Exception(("%FieldName%に'" & lChar.ToString & "'は指定できません").Replace("%FieldName%", inFieldName))
                lIsCheckOK = False
                Exit For
            End If
        Next
        Return lIsCheckOK
    End Function

    Protected Function pIsCheckChar(ByVal inFieldName As String, ByVal inData As String, ByVal inCharList As String) As Boolean
        Dim lIsCheckOK As Boolean = True
        ' Every data character must occur in inCharList. Empty data passes because the loop never
        ' runs.
        For Each lChar As Char In inData.ToCharArray
            If inCharList.IndexOf(lChar) < 0 Then
                poCheckException = New Exception(("%FieldName%に'" & lChar.ToString & "'は使用できません").Replace("%FieldName%", inFieldName))
                lIsCheckOK = False
                Exit For
            End If
        Next

        Return lIsCheckOK
    End Function

    ''' <summary>
    ''' No return type is declared, so the Boolean result comes back as Object. Text made only of
    ''' spaces counts as empty.
    ''' </summary>
    Protected Function pIsCheckNotNull(ByVal inFieldName As String, ByVal inData As String)
        Dim lIsCheckOK As Boolean = True
        If inData.Trim = "" Then
            poCheckException = New Exception("%FieldName%は必須です".Replace("%FieldName%", inFieldName))
            lIsCheckOK = False
        End If

        Return lIsCheckOK
    End Function

    Private Sub mDefineColumn()
        Try
            '各カラムを定義する
            Dim lsColDef() As String '書式　<FieldName>:<Type>　　　例：  TagNo:System.Int32　
            For Each lColDef As String In psColumnDefineList
                ' "TagNo:System.Int32" splits into a name and a type name. "Name" alone gives one
                ' element, and ReDim Preserve adds an empty slot for the type.
                lsColDef = lColDef.Split(":")
                ReDim Preserve lsColDef(1)

                '未指定の場合　Type=String
                If lsColDef(1) = "" Then
                    lsColDef(1) = "System.String"
                End If

                ' Type.GetType resolves the type name given after the colon.
                poDataTable.Columns.Add(lsColDef(0), Type.GetType(lsColDef(1)))
            Next

            '主キー定義
            Dim lColumnList() As DataColumn
            Dim i As Integer = 0
            ' An empty key list has an upper bound of -1, so no primary key is set.
            If psKeyNameList.GetUpperBound(0) >= 0 Then
                ReDim lColumnList(psKeyNameList.GetUpperBound(0))
                i = 0
                For Each ls As String In psKeyNameList
                    ' Key columns are looked up by name, so each key name must match a column
                    ' defined by the loop above.
                    lColumnList(i) = poDataTable.Columns(ls)
                    i += 1
                Next
                poDataTable.PrimaryKey = lColumnList
            End If
        Catch exp As Exception
            Throw exp
        End Try
    End Sub

    Public Sub New()
        ' The derived class's column and key lists are read here, during construction, which fixes
        ' the table's shape when the object is created.
        mDefineColumn()
    End Sub
End Class
