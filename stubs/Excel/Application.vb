' Stand-in for Excel's automation object, which 001_EMReportTool creates with
' CreateObject("Excel.Application") to check and edit its report templates. Excel is a host
' program that these machines lack; this holds only the members that 001 calls. Opening a
' workbook reads its real sheet names (.xls or .xlsx, through ExcelDataReader), so the template
' checks are real. Showing a workbook for editing is Excel's own work and is not rebuilt: when
' the application is made visible, each open workbook and its selected sheet are appended to
' Excel.log beside this assembly.

''' <summary>The Excel application.</summary>
Public Class Application
    Private mblnVisible As Boolean

    Public ReadOnly Property Workbooks As New Workbooks()

    Public Property DisplayAlerts As Boolean = True

    Public Property Visible As Boolean
        Get
            Return mblnVisible
        End Get
        Set(ByVal value As Boolean)
            mblnVisible = value
            If value Then
                Dim sLog As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Application).Assembly.Location), "Excel.log")
                For Each oBook As Workbook In Workbooks.Items
                    IO.File.AppendAllText(sLog, oBook.FullName & vbTab & oBook.ActiveSheetName & Environment.NewLine)
                Next
            End If
        End Set
    End Property

    Public Sub Quit()
        For Each oBook As Workbook In Workbooks.Items.ToArray()
            oBook.Close()
        Next
    End Sub
End Class

''' <summary>The open workbooks.</summary>
Public Class Workbooks
    Friend ReadOnly Items As New List(Of Workbook)

    Public Function Open(ByVal Filename As String) As Workbook
        Dim oBook As New Workbook(Me, Filename)
        Items.Add(oBook)
        Return oBook
    End Function
End Class

''' <summary>An open workbook and its sheets, in file order.</summary>
Public Class Workbook
    Private ReadOnly mBooks As Workbooks

    Public ReadOnly Property FullName As String
    Public ReadOnly Property Worksheets As New List(Of Worksheet)
    Friend Property ActiveSheetName As String

    Friend Sub New(ByVal books As Workbooks, ByVal path As String)
        mBooks = books
        FullName = IO.Path.GetFullPath(path)
        Using oStream As IO.Stream = IO.File.Open(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            Using oReader = ExcelDataReader.ExcelReaderFactory.CreateReader(oStream)
                Do
                    Worksheets.Add(New Worksheet(Me, oReader.Name))
                Loop While oReader.NextResult()
            End Using
        End Using
        ActiveSheetName = Worksheets(0).Name
    End Sub

    Public Sub Close()
        mBooks.Items.Remove(Me)
    End Sub
End Class

''' <summary>A sheet of a workbook.</summary>
Public Class Worksheet
    Private ReadOnly mBook As Workbook

    Public ReadOnly Property Name As String

    Friend Sub New(ByVal book As Workbook, ByVal sheetName As String)
        mBook = book
        Name = sheetName
    End Sub

    Public Sub [Select]()
        mBook.ActiveSheetName = Name
    End Sub
End Class
