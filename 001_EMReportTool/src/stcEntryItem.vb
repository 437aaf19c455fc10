Option Explicit On
Option Strict On
''' <summary>
'''FileEntry.ini読込みエントリーの構造体定義
''' </summary>
''' <remarks></remarks>
Public Structure stcEntryItem


    ''' <summary>エントリーNo.</summary>
    Private newNo As Integer

    ''' <summary>機器名</summary>
    Private newEqName As String

    ''' <summary>ファイルタイプ</summary>
    Private newFileType As String

    ''' <summary>FTP転送フラグ</summary>
    Private newFTPFlage As Integer

    ''' <summary>読出し周期</summary>
    Private newCycle As Integer

    ''' <summary>IPアドレス</summary>
    Private newIPAddr As String

    ''' <summary>ユーザー名</summary>
    Private newUserName As String

    ''' <summary>パスワード</summary>
    Private newPassword As String

    ''' <summary>転送元フォルダパス</summary>
    Private newFolderTrans As String

    ''' <summary>データファイル名</summary>
    Private newFileTrans As String

    ''' <summary>転送先フォルダパス</summary>
    Private newFolderSave As String

    ''' <summary>エントリーNo.</summary>
    Public Property No() As Integer
        Set(ByVal value As Integer)
            ' Every property here passes straight through to its field with no validation, so any
            ' value, including a negative number or Nothing, is stored as given.
            newNo = value
        End Set
        Get
            ' As a value type, assigning an entry to another variable copies every field, so
            ' setting a property on the copy leaves the original unchanged. An array element, by
            ' contrast, is changed in place.
            Return newNo
        End Get
    End Property

    ''' <summary>FTP転送フラグ</summary>
    Public Property FTPFlag() As Integer
        Set(ByVal value As Integer)
            ' The flag is kept as an Integer rather than a Boolean, and Initialize gives it a
            ' starting value of 1.
            newFTPFlage = value
        End Set
        Get
            Return newFTPFlage
        End Get
    End Property

    ''' <summary>読出し周期</summary>
    Public Property Cycle() As Integer
        Set(ByVal value As Integer)
            newCycle = value
        End Set
        Get
            Return newCycle
        End Get
    End Property

    ''' <summary>機器名</summary>
    Public Property EqName() As String
        Set(ByVal value As String)
            newEqName = value
        End Set
        Get
            Return newEqName
        End Get
    End Property

    ''' <summary>ファイルタイプ</summary>
    Public Property FileType() As String
        Set(ByVal value As String)
            newFileType = value
        End Set
        Get
            Return newFileType
        End Get
    End Property

    ''' <summary>IPアドレス</summary>
    Public Property IPAddr() As String
        Set(ByVal value As String)
            newIPAddr = value
        End Set
        Get
            Return newIPAddr
        End Get
    End Property

    ''' <summary>ユーザー名</summary>
    Public Property UserName() As String
        Set(ByVal value As String)
            newUserName = value
        End Set
        Get
            Return newUserName
        End Get
    End Property

    ''' <summary>パスワード</summary>
    Public Property Password() As String
        Set(ByVal value As String)
            newPassword = value
        End Set
        Get
            Return newPassword
        End Get
    End Property

    ''' <summary>転送元フォルダパス</summary>
    Public Property FolderTrans() As String
        Set(ByVal value As String)
            newFolderTrans = value
        End Set
        Get
            Return newFolderTrans
        End Get
    End Property

    ''' <summary>データファイル名</summary>
    Public Property FileTrans() As String
        Set(ByVal value As String)
            newFileTrans = value
        End Set
        Get
            Return newFileTrans
        End Get
    End Property

    ''' <summary>転送先フォルダパス</summary>
    Public Property FolderSave() As String
        Set(ByVal value As String)
            newFolderSave = value
        End Set
        Get
            Return newFolderSave
        End Get
    End Property

    ''' <summary>初期化処理</summary>
    Public Sub Initialize()

        ' Because this is a structure, New stcEntryItem() leaves the strings as Nothing and the
        ' numbers at 0. Calling Initialize instead gives empty strings and sets FTPFlag and Cycle
        ' to 1, so code that tests for "" or relies on those defaults needs Initialize first.
        newNo = 0
        newEqName = ""
        newFileType = ""
        ' FTPFlag and Cycle are the only fields not reset to zero or empty; both start at 1.
        newFTPFlage = 1
        newCycle = 1
        newIPAddr = ""
        newUserName = ""
        newPassword = ""
        newFolderTrans = ""
        newFileTrans = ""
        newFolderSave = ""

    End Sub
End Structure
