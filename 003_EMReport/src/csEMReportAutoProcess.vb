''' <summary>
''' Builds a command line of slash switches from its settings and starts EMReport_AUTO.EXE from the
''' application's base directory, optionally waiting for it to finish. Callers set the properties,
''' or reset them with ClearParam, and then call Execute. GetParamString turns each value that is
''' set into a switch, and the two-object Execute overload joins the strings of two instances with a
''' /Next switch into one launch. Waiting happens in 100 ms slices with DoEvents between them, so a
''' Windows Forms caller keeps processing messages while the child runs. The started process is kept
''' in poProcess so that WaitForExit can wait for it later.
''' </summary>
Public Class csEMReportAutoProcess

    Private cExeName As String = "EMReport_AUTO.EXE"
    ''' <summary>
    ''' Upper bound in milliseconds for each WaitForExit slice; smaller values check HasExited more
    ''' often, and larger ones let the UI stall longer between DoEvents calls.
    ''' </summary>
    Private cProcessWaitTime As Integer = 100

    ''' <summary>
    ''' Values start at 1 so that 0, the Nothing value of an enum, means not set to GetParamString.
    ''' </summary>
    Public Enum enParamKind
        ParamKind_Day = 1
        ParamKind_Month = 2
        ParamKind_Year = 3
        ParamKind_CSV = 4
    End Enum

    ''' <summary>
    ''' Chooses the date format of /From and /To, separately from meParamKind, which chooses /Kind.
    ''' </summary>
    Private meParamFromToKind As enParamKind
    Private mdParamFrom As Date
    Private mdParamTo As Date
    Private meParamKind As enParamKind
    Private mbParamSkipReport As Boolean
    Private mbParamPrint As Boolean
    Private msParamOutPath As String
    Private msParamCsvName As String
    Private mbParamSkipRecv As Boolean
    Private mbParamDoRecv As Boolean

    Public Property peParamFromToKind() As enParamKind
        Get
            peParamFromToKind = meParamFromToKind
        End Get
        Set(ByVal Value As enParamKind)
            meParamFromToKind = Value
        End Set
    End Property

    Public Property pdParamFrom() As Date
        Get
            pdParamFrom = mdParamFrom
        End Get
        Set(ByVal Value As Date)
            mdParamFrom = Value
        End Set
    End Property

    Public Property pdParamTo() As Date
        Get
            pdParamTo = mdParamTo
        End Get
        Set(ByVal Value As Date)
            mdParamTo = Value
        End Set
    End Property

    Public Property peParamKind() As enParamKind
        Get
            peParamKind = meParamKind
        End Get
        Set(ByVal Value As enParamKind)
            meParamKind = Value
        End Set
    End Property

    Public Property pbParamSkipReport() As Boolean
        Get
            pbParamSkipReport = mbParamSkipReport
        End Get
        Set(ByVal Value As Boolean)
            mbParamSkipReport = Value
        End Set
    End Property

    Public Property pbParamPrint() As Boolean
        Get
            pbParamPrint = mbParamPrint
        End Get
        Set(ByVal Value As Boolean)
            mbParamPrint = Value
        End Set
    End Property

    Public Property psParamOutPath() As String
        Get
            psParamOutPath = msParamOutPath
        End Get
        Set(ByVal Value As String)
            msParamOutPath = Value
        End Set
    End Property

    Public Property psParamCsvName() As String
        Get
            psParamCsvName = msParamCsvName
        End Get
        Set(ByVal Value As String)
            msParamCsvName = Value
        End Set
    End Property

    Public Property pbParamSkipRecv() As Boolean
        Get
            pbParamSkipRecv = mbParamSkipRecv
        End Get
        Set(ByVal Value As Boolean)
            mbParamSkipRecv = Value
        End Set
    End Property

    Public Property pbParamDoRecv() As Boolean
        Get
            pbParamDoRecv = mbParamDoRecv
        End Get
        Set(ByVal Value As Boolean)
            mbParamDoRecv = Value
        End Set
    End Property

    Private mbParamAuto As Boolean
    Public Property pbParamAuto() As Boolean
        Get
            pbParamAuto = mbParamAuto
        End Get
        Set(ByVal Value As Boolean)
            mbParamAuto = Value
        End Set
    End Property

    Private msParamPage As String
    Public Property psParamPage() As String
        Get
            psParamPage = msParamPage
        End Get
        Set(ByVal Value As String)
            msParamPage = Value
        End Set
    End Property

    Private moProcess As Process
    Public ReadOnly Property poProcess() As Process
        Get
            poProcess = moProcess
        End Get
    End Property


    Public Sub Execute(ByVal inWaitForExit As Boolean)
        Dim sExePath As String = System.AppDomain.CurrentDomain.BaseDirectory & cExeName
        Dim sParam As String = GetParamString()
        moProcess = System.Diagnostics.Process.Start(sExePath, sParam)
        If inWaitForExit = True Then
            ' HasExited is checked before each DoEvents, so a process that has already ended
            ' returns at once; WaitForExit with a timeout keeps the loop from spinning.
            Do
                If moProcess.HasExited Then Exit Do
                System.Windows.Forms.Application.DoEvents()
                moProcess.WaitForExit(cProcessWaitTime)
            Loop
        End If
    End Sub

    Public Sub Execute(ByVal inWaitForExit As Boolean, _
                       ByVal inEMReportAutoProcess1 As csEMReportAutoProcess, _
                       ByVal inEMReportAutoProcess2 As csEMReportAutoProcess)
        Dim sExePath As String = System.AppDomain.CurrentDomain.BaseDirectory & cExeName

        Dim sParam As String = ""
        If inEMReportAutoProcess1 Is Nothing = False Then
            sParam &= inEMReportAutoProcess1.GetParamString()
        End If
        If inEMReportAutoProcess2 Is Nothing = False Then
            ' The separator is added only when the first object produced text, so a missing or
            ' empty first object yields just the second string. Example: " /Kind:D" and " /Kind:M"
            ' become " /Kind:D /Next  /Kind:M", with a double space because each string begins
            ' with one.
            If sParam <> "" Then sParam &= " /Next "
            sParam &= inEMReportAutoProcess2.GetParamString()
        End If


        ' Only the two passed objects' strings are used, not this instance's own parameters; the
        ' started process is still stored in this instance's poProcess.
        moProcess = System.Diagnostics.Process.Start(sExePath, sParam)
        If inWaitForExit = True Then
            Do
                If moProcess.HasExited Then Exit Do
                System.Windows.Forms.Application.DoEvents()
                moProcess.WaitForExit(cProcessWaitTime)
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Returns immediately when Execute has never been called; otherwise it waits on the last
    ''' started process with the same DoEvents loop as Execute.
    ''' </summary>
    Public Sub WaitForExit()
        If moProcess Is Nothing Then Exit Sub

        Do
            If moProcess.HasExited Then Exit Do
            System.Windows.Forms.Application.DoEvents()
            moProcess.WaitForExit(cProcessWaitTime)
        Loop
    End Sub


    ''' <summary>
    ''' Each switch is written with a leading space, so a non-empty result starts with a space and
    ''' an object with nothing set returns an empty string.
    ''' </summary>
    Public Function GetParamString() As String
        GetParamString = ""
        ' Comparing an enum with Nothing compares it with 0, so an unset kind writes no /Kind;
        ' values outside 1 to 4 also write nothing.
        If meParamKind <> Nothing Then
            Select Case meParamKind
                Case enParamKind.ParamKind_Day
                    GetParamString &= " /Kind:D"
                Case enParamKind.ParamKind_Month
                    GetParamString &= " /Kind:M"
                Case enParamKind.ParamKind_Year
                    GetParamString &= " /Kind:Y"
                Case enParamKind.ParamKind_CSV
                    GetParamString &= " /Kind:C"
            End Select
        End If
        ' Nothing for a Date is the default Date value, so /From is omitted until a date is
        ' assigned.
        If mdParamFrom <> Nothing Then
            If meParamFromToKind <> Nothing Then
                ' Month gives yyyy-M and year gives yyyy, with no zero padding. Day and CSV both
                ' write the full yyyy-M-d date, which is also the fallback when no from/to kind is
                ' set.
                Select Case meParamFromToKind
                    Case enParamKind.ParamKind_Day
                        GetParamString &= " /From:" & Format(mdParamFrom, "yyyy-M-d")
                    Case enParamKind.ParamKind_Month
                        GetParamString &= " /From:" & Format(mdParamFrom, "yyyy-M")
                    Case enParamKind.ParamKind_Year
                        GetParamString &= " /From:" & Format(mdParamFrom, "yyyy")
                    Case enParamKind.ParamKind_CSV
                        GetParamString &= " /From:" & Format(mdParamFrom, "yyyy-M-d")
                End Select
            Else
                GetParamString &= " /From:" & Format(mdParamFrom, "yyyy-M-d")
            End If
        End If
        If mdParamTo <> Nothing Then
            If meParamFromToKind <> Nothing Then
                Select Case meParamFromToKind
                    Case enParamKind.ParamKind_Day
                        GetParamString &= " /To:" & Format(mdParamTo, "yyyy-M-d")
                    Case enParamKind.ParamKind_Month
                        GetParamString &= " /To:" & Format(mdParamTo, "yyyy-M")
                    Case enParamKind.ParamKind_Year
                        GetParamString &= " /To:" & Format(mdParamTo, "yyyy")
                    Case enParamKind.ParamKind_CSV
                        GetParamString &= " /To:" & Format(mdParamTo, "yyyy-M-d")
                End Select
            Else
                GetParamString &= " /To:" & Format(mdParamTo, "yyyy-M-d")
            End If
        End If
        ' Boolean switches are written only when True, so their value is always 1; False and unset
        ' both omit the switch.
        If mbParamSkipReport = True Then GetParamString &= " /SkipReport:" & IIf(mbParamSkipReport = True, "1", "0")
        If mbParamPrint = True Then GetParamString &= " /Print:" & IIf(mbParamPrint = True, "1", "0")
        ' A String compared with Nothing treats Nothing as empty, so both Nothing and "" omit the
        ' switch; non-empty values are appended as given.
        If msParamOutPath <> Nothing Then GetParamString &= " /OutPath:" & msParamOutPath
        If msParamCsvName <> Nothing Then GetParamString &= " /CsvName:" & msParamCsvName
        If mbParamSkipRecv = True Then GetParamString &= " /SkipRecv:" & IIf(mbParamSkipRecv = True, "1", "0")
        If mbParamDoRecv = True Then GetParamString &= " /DoRecv:" & IIf(mbParamDoRecv = True, "1", "0")
        If mbParamAuto = True Then GetParamString &= " /Auto:" & IIf(mbParamAuto = True, "1", "0")
        If msParamPage <> Nothing Then GetParamString &= " /Page:" & msParamPage
    End Function

    ''' <summary>
    ''' Setting each field to Nothing gives 0 for the enums, the default Date, False for the flags
    ''' and Nothing for the strings, which are exactly the states GetParamString treats as unset.
    ''' </summary>
    Public Sub ClearParam()
        meParamFromToKind = Nothing
        mdParamFrom = Nothing
        mdParamTo = Nothing
        meParamKind = Nothing
        mbParamSkipReport = Nothing
        mbParamPrint = Nothing
        msParamOutPath = Nothing
        msParamCsvName = Nothing
        mbParamSkipRecv = Nothing
        mbParamDoRecv = Nothing
        mbParamAuto = Nothing
        msParamPage = Nothing
    End Sub

    ''' <summary>
    ''' Starts from cleared parameters so that a new object produces an empty parameter string.
    ''' </summary>
    Public Sub New()
        ClearParam()
    End Sub
End Class
