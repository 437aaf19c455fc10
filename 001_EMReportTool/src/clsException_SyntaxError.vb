''' <summary>
''' An exception that can carry the position of a syntax error in some text as a start index and a
''' length, both read-only. The message-only constructor records -1 for both to mean that no
''' position is known.
''' </summary>
Public Class clsException_SyntaxError : Inherits Exception

    Private mnPosStartIndex As Integer
    Private mnPosLength As Integer


    '---------------------------------------------------------------------------
    ' Public Constructor
    Public Sub New(ByVal inMessage As String)
        Me.New(inMessage, -1, -1)
    End Sub

    Public Sub New(ByVal inMessage As String, _
                   ByVal inPosStartIndex As Integer, _
                   ByVal inPosLength As Integer)

        MyBase.New(inMessage)
        Me.mnPosStartIndex = inPosStartIndex
        Me.mnPosLength = inPosLength

    End Sub

    Public ReadOnly Property pnPosStartIndex() As Integer
        Get

            Return mnPosStartIndex

        End Get
    End Property

    Public ReadOnly Property pnPosLength() As Integer
        Get

            Return mnPosLength

        End Get
    End Property

End Class
