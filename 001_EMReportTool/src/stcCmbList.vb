Option Explicit On
Option Strict On
''' <summary>
''' A read-only name and ID pair, set only through the constructor; a default instance has Name
''' Nothing and Id 0.
''' </summary>
Public Structure stcCmbList
    Private sName As String
    Private intID As Integer

    Public Sub New(ByVal name As String, ByVal id As Integer)
        sName = name
        intID = id
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return sName
        End Get
    End Property
    Public ReadOnly Property Id() As Integer
        Get
            Return intID
        End Get
    End Property

End Structure
