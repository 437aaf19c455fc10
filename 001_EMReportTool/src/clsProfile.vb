' Wraps the Windows ANSI profile-string functions so callers can read, write and delete INI
' entries by file, section and key. Every member is Shared and the class keeps no state, so calls
' need no order. Write results from the API are discarded, so callers learn nothing of failures.
Option Explicit On 
Imports System.Runtime.InteropServices

Public Class clsProFile

    Private Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" _
        Alias "WritePrivateProfileStringA" ( _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpAppName As String, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpString As String, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) _
        As Integer

    ''' <summary>
    ''' The returned string is marshalled by reference so the API fills the caller's preallocated
    ''' buffer in place.
    ''' </summary>
    Private Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" _
        Alias "GetPrivateProfileStringA" ( _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpAppName As String, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpKeyName As String, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpDefault As String, _
        <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpReturnedString As String, _
        ByVal nSize As Integer, _
        <MarshalAs(UnmanagedType.LPStr)> ByVal lpFileName As String) _
        As Integer

    Private Const cnBufferSize As Integer = 4096

    Public Shared Function ReadProFile( _
            ByVal inFileName As String, _
            ByVal inSection As String, _
            ByVal inKey As String, _
            ByVal inDefault As String) As String

        Dim lastLen As Integer
        Dim result As String = ""
        Dim szBuff As String

        ' Values longer than this buffer come back truncated to fit.
        szBuff = New String(Chr(0), cnBufferSize)
        lastLen = GetPrivateProfileString( _
                 inSection, inKey, inDefault, szBuff, _
            szBuff.Length, inFileName)
        ' A zero count, such as an empty value with an empty default, gives an empty string, while
        ' a missing key with a non-empty default gives that default.
        If lastLen > 0 Then
            ' The API null-terminates the text, so the first null marks its end.
            result = szBuff.Substring(0, szBuff.IndexOf(vbNullChar))
        End If

        Return result
    End Function

    Public Shared Sub WriteProFile( _
            ByVal inFileName As String, _
             ByVal inSection As String, _
            ByVal inKey As String, _
            ByVal inData As String)

        WritePrivateProfileString( _
            inSection, inKey, inData, inFileName)
    End Sub

    Public Shared Sub DeleteProFileKey( _
            ByVal inFileName As String, _
            ByVal inSection As String, _
            ByVal inKey As String)

        ' Passing Nothing as the value removes the key.
        WritePrivateProfileString( _
            inSection, inKey, Nothing, inFileName)

    End Sub

    Public Shared Sub DeleteProFileSection( _
            ByVal inFileName As String, _
            ByVal inSection As String)

        ' Passing Nothing as the key removes the whole section.
        WritePrivateProfileString( _
            inSection, Nothing, Nothing, inFileName)

    End Sub
End Class
