''' <summary>
''' Records which tag number and field held invalid data, alongside the message.
''' </summary>
Public Class clsException_DataTagInvalid
    Inherits ApplicationException

    ''' <summary>
    ''' Passes the message to ApplicationException, so Message returns it unchanged, then stores the
    ''' tag number and field name through the protected setters.
    ''' </summary>
    Public Sub New(ByVal inMessage As String, ByVal inTagNo As Integer, ByVal inFieldName As String)
        MyBase.New(inMessage)
        pnTagNo = inTagNo
        psFieldName = inFieldName
    End Sub

    ''' <summary>
    ''' Anyone can read it, but only this class or a subclass can change it after construction.
    ''' </summary>
    Public Property pnTagNo() As Integer
        Get
            Return mnTagNo
        End Get
        Protected Set(ByVal value As Integer)
            mnTagNo = value
        End Set
    End Property
    Private mnTagNo As Integer

    ''' <summary>
    ''' Holds whatever string the caller passed, including Nothing; like pnTagNo, only this class or
    ''' a subclass can set it.
    ''' </summary>
    Public Property psFieldName() As String
        Get
            Return msFieldName
        End Get
        Protected Set(ByVal value As String)
            msFieldName = value
        End Set
    End Property
    Private msFieldName As String
End Class
