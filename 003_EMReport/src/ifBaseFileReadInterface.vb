' Declares a contract for reading a file through a StreamReader, with open, read and close steps
' each paired with before and after events, plus a row count and a cancel flag.
Option Strict On
Option Explicit On 

Imports System.IO
Public Interface ifBaseFileReadInterface

    Event evBeforeOpen(inSender As Object, ByVal e As csBeforeOpenEventArgs)
    Event evAfterOpen(inSender As Object, ByVal e As csAfterOpenEventArgs)

    Event evBeforeRead(inSender As Object, ByVal e As csBeforeReadEventArgs)
    Event evAfterRead(inSender As Object, ByVal e As csAfterReadEventArgs)
    Event evEndOfRead(inSender As Object, ByVal e As csEndOfReadEventArgs)


    Event evBeforeClose(inSender As Object, ByVal e As csBeforeCloseEventArgs)
    Event evAfterClose(inSender As Object, ByVal e As csAfterCloseEventArgs)


    Property psFileName() As String
    ReadOnly Property poReader() As StreamReader
    ReadOnly Property pnRowCount() As Long

    ReadOnly Property pbProcessCancel() As Boolean


    ''' <summary>
    ''' Execute sits beside the separate uOpen, uRead and uClose steps, and the interface itself
    ''' fixes no call order between them.
    ''' </summary>
    Sub Execute()
    Sub uOpen()
    Function uRead() As String
    Sub uClose()

End Interface
