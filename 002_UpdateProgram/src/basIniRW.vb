''' <summary>
''' Adds an offset entry to an INI file in place. iniRead loads every line as Shift_JIS into an
''' array and passes it to iniWrite. iniWrite derives the offset from the dayendswitch line, turns a
''' zero dayendswitch into one, and rewrites the file with the offset line placed before [Install].
''' Files that already contain offset anywhere are left unchanged.
''' </summary>
Module basIniRW

    Public Function iniRead(ByRef lResult As Long, ByVal sIniPath As String) As Long
        Dim sTemp(0) As String
        Dim lNumber As Long
        Dim lIniRWResult As Long
        lNumber = 0

        'iniファイル読み込み
        Try
            ' For an empty file, sTemp keeps one Nothing element, so iniWrite's IndexOf throws and
            ' returns -1; lResult here then stays as the caller set it.
            Dim sr As New IO.StreamReader(sIniPath, _
                                          System.Text.Encoding.GetEncoding("Shift_JIS"))

            'すべてのInfileの読み込み
            'ファイル文末かどうかの確認( Peek = -1 )
            While sr.Peek() > -1
                'ファイルの1行読み込み
                ReDim Preserve sTemp(lNumber)
                sTemp(lNumber) = sr.ReadLine()
                lNumber += 1

            End While
            'ファイルクローズ
            sr.Close()


            'INIファイル書き込み
            Call iniWrite(lIniRWResult, sIniPath, sTemp)

        Catch
            lResult = -1
            Exit Function

        End Try

        If lIniRWResult = 1 Then
            lResult = 1
        End If

    End Function

    Public Function iniWrite(ByRef lResult As Long, ByVal sIniPath As String, ByVal sTemp() As String) As Long
        Dim i As Long

        '************************************************************************************************
        'INI書き込み
        '************************************************************************************************
        Dim bNewInfoFLG As Boolean
        bNewInfoFLG = True

        Dim sDayendSwitch As String = ""
        Dim sInsertText As String = ""

        Try
            For i = 0 To UBound(sTemp)
                ' Only the last character is taken. For example, "dayendswitch=0" gives
                ' "offset=0", because sInsertText is built before the Replace, while the line
                ' itself becomes "dayendswitch=1"; Replace changes every 0 in the line. The
                ' comparison with 0 is numeric, so a non-digit last character throws into the
                ' Catch.
                If sTemp(i).IndexOf("dayendswitch") <> -1 Then
                    'offset追加のためのフラグ
                    sDayendSwitch = Trim(Right(sTemp(i), 1))
                    sInsertText = "offset=" + sDayendSwitch
                    'アンコンバート閾値が「ゼロ」の場合は「１」に書き換える
                    If sDayendSwitch = 0 Then
                        sTemp(i) = sTemp(i).Replace("0", "1")
                    End If
                End If

                ' Any line containing offset, even inside another key, marks the file as done.
                ' This makes repeated runs skip the rewrite, and the dayendswitch change is then
                ' discarded too.
                If sTemp(i).IndexOf("offset") <> -1 Then
                    bNewInfoFLG = False
                End If
            Next i

            If bNewInfoFLG = False Then
                '追加処理済みのスルー
                lResult = 1
                Exit Function
            End If

            Dim myFile As New IO.StreamWriter(sIniPath, False, System.Text.Encoding.GetEncoding("Shift_JIS"))
            For i = 0 To UBound(sTemp)
                '書き込む条件は、データ種別のものだけで、追加データもここで書き込ませる
                If sTemp(i).IndexOf("[Install]") <> -1 Then
                    myFile.WriteLine(sInsertText)
                End If
                myFile.WriteLine(sTemp(i))
            Next i
            myFile.Close()

        Catch
            lResult = -1
            Exit Function
        End Try

        lResult = 1

    End Function
End Module
