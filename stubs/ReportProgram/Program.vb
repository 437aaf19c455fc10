' Stand-in for the two outside programs that 003_EMReport starts: the report program
' EMReport_AUTO.EXE (collects the files, totals the days and makes the Excel reports) and the
' day-data editor EMREPORT_Edit.exe. Neither is rebuilt: under either name this program appends
' the arguments it was started with, one run a line, to <its name>.log beside itself and exits 0.
Module Program
    Function Main(ByVal args() As String) As Integer
        Dim exePath As String = Environment.GetCommandLineArgs()(0)
        Dim logPath As String = IO.Path.ChangeExtension(exePath, ".log")
        IO.File.AppendAllText(logPath, String.Join(" ", args) & Environment.NewLine)
        Return 0
    End Function
End Module
