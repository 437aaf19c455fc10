Imports Aladdin.HASP

Module basHASP_Module
    'Vendor code
    Public Const sDefVendorCode As String = "<HASP_VENDOR_CODE>"

    ''' <summary>
    ''' Checks that a key answering to the vendor code is present by logging in and then logging out
    ''' at once. The outcome is written to lResult: 1 if both login and logout succeed, -1 if either
    ''' fails.
    ''' </summary>
    Public Function HASP_Login(ByRef lResult As Long, ByVal sVendorCode As String) As Long
        Dim MyFeautreDefault As HaspFeature
        Dim MyHASP As Hasp

        Dim Status As HaspStatus

        'Default Feature : 0
        MyFeautreDefault = HaspFeature.Default
        MyHASP = New Hasp(MyFeautreDefault)

        Status = MyHASP.Login(sVendorCode)

        If Status <> HaspStatus.StatusOk Then
            lResult = -1
            Exit Function
        Else
            lResult = 1

            '-------------------------------------------------------------------------------
            ' Logout from key. 
            '-------------------------------------------------------------------------------
            Status = MyHASP.Logout()
            If Status <> HaspStatus.StatusOk Then
                lResult = -1
                Exit Function
            Else
                lResult = 1
            End If
        End If

    End Function

    ''' <summary>
    ''' Logs in with the vendor code, reads 48 bytes from offset 0 of the key file obtained with
    ''' GetFile(&amp;HFFF4), hands them back in byReturn, and logs out. lResult ends at 1 only if
    ''' login, read and logout all succeed.
    ''' </summary>
    Public Function HASP_Read(ByRef lResult As Long, ByVal sVendorCode As String, ByRef byReturn() As Byte) As Long
        Dim MyFeautreDefault As HaspFeature
        Dim MyHASP As Hasp

        Dim Status As HaspStatus

        Dim MyFile As HaspFile
        Dim Data() As Byte
        Dim FilePos As Integer
        Dim BufLen As Integer

        'Default Feature : 0
        MyFeautreDefault = HaspFeature.Default
        MyHASP = New Hasp(MyFeautreDefault)

        Status = MyHASP.Login(sVendorCode)


        '00H～2FHの領域を利用する
        FilePos = 0
        ' 48 bytes covers offsets 0x00 through 0x2F inclusive, since 0x2F is 47.
        BufLen = 48
        ReDim Data(0 To BufLen - 1)

        MyFile = MyHASP.GetFile(&HFFF4)

        ' If login failed, byReturn is left untouched, so callers must check lResult before using
        ' it.
        If Status <> HaspStatus.StatusOk Then
            lResult = -1
            Exit Function
        Else
            lResult = 1

            If MyFile.IsLoggedIn() = False Then
                lResult = -1
            End If

            '-------------------------------------------------------------------------------
            ' Read data from hasp
            '-------------------------------------------------------------------------------
            MyFile.FilePos = FilePos
            Status = MyFile.Read(Data, 0, Data.Length)
            If Status <> HaspStatus.StatusOk Then
                lResult = -1
                Exit Function
            Else
                lResult = 1

                ' byReturn is assigned before logout, so a caller can receive the data even when
                ' lResult then ends as -1 because logout failed.
                byReturn = Data

                '-------------------------------------------------------------------------------
                ' Logout from key. 
                '-------------------------------------------------------------------------------
                Status = MyHASP.Logout()
                If Status <> HaspStatus.StatusOk Then
                    lResult = -1
                    Exit Function
                Else
                    lResult = 1
                End If
            End If
        End If

    End Function


End Module
