' Stand-in for the HASP dongle's .NET API (a licence device that this machine does not have).
' It holds only the members that 001_EMReportTool calls. No key is ever present: Login always
' answers KeyNotFound, so the licence check in frmTool_Load refuses, as it does on a machine
' without the dongle. No setting, file or date changes that.

''' <summary>Result codes of the key calls.</summary>
Public Enum HaspStatus
    StatusOk = 0
    KeyNotFound = 1
    NotLoggedIn = 2
End Enum

''' <summary>A licensed feature of the key.</summary>
Public Class HaspFeature
    Public Shared ReadOnly Property [Default]() As HaspFeature
        Get
            Return New HaspFeature()
        End Get
    End Property
End Class

''' <summary>A session with the key. No key is present, so no session ever opens.</summary>
Public Class Hasp
    Public Sub New(ByVal feature As HaspFeature)
    End Sub

    Public Function Login(ByVal vendorCode As String) As HaspStatus
        Return HaspStatus.KeyNotFound
    End Function

    Public Function Logout() As HaspStatus
        Return HaspStatus.NotLoggedIn
    End Function

    Public Function GetFile(ByVal fileId As Integer) As HaspFile
        Return New HaspFile()
    End Function
End Class

''' <summary>A memory file of the key, readable only in an open session.</summary>
Public Class HaspFile
    Public Property FilePos As Integer

    Public Function IsLoggedIn() As Boolean
        Return False
    End Function

    Public Function Read(ByVal buffer As Byte(), ByVal offset As Integer, ByVal length As Integer) As HaspStatus
        Return HaspStatus.NotLoggedIn
    End Function
End Class
