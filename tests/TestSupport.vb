Imports System.Reflection

''' <summary>Reaches the private members of the programs' forms, as their own handlers do.</summary>
Friend Module Reach
    Private Const cFlags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    Friend Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf target Is Type, DirectCast(target, Type), target.GetType())
        Dim m As MethodInfo = t.GetMethods(cFlags).First(Function(x) x.Name = name AndAlso x.GetParameters().Length = args.Length)
        Try
            Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    ''' <summary>Raises a control event through its handler, as a click does.</summary>
    Friend Sub Click(ByVal form As Object, ByVal handler As String)
        CallPrivate(form, handler, form, EventArgs.Empty)
    End Sub

    Friend Function GetPrivate(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, cFlags).GetValue(target)
    End Function

    Friend Sub SetPrivate(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType().GetField(name, cFlags).SetValue(target, value)
    End Sub

    ''' <summary>The folder the tests and the programs' copies run from.</summary>
    Friend ReadOnly Property BinDir As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory
        End Get
    End Property

    ''' <summary>A file of the repository, such as a program's shipped data file.</summary>
    Friend Function RepoFile(ByVal relativePath As String) As String
        Return Path.GetFullPath(Path.Combine(BinDir, "..", "..", relativePath))
    End Function

    ''' <summary>Puts a part's shipped data files next to the programs, as its build does.</summary>
    Friend Sub ShipData(ByVal partFolder As String, ByVal ParamArray names() As String)
        For Each name As String In names
            File.Copy(RepoFile(partFolder & "/src/" & name), Path.Combine(BinDir, name), True)
        Next
    End Sub
End Module

''' <summary>
''' Answers each MessageBox that the code shows while it lives, in order, and keeps the texts shown.
''' A MessageBox under Mono is a modal form, so a timer running inside its loop closes it.
''' </summary>
Friend Class MessageBoxAnswers
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly mAnswers As Queue(Of DialogResult)
    Private WithEvents mTimer As New Timer With {.Interval = 20}

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        mAnswers = New Queue(Of DialogResult)(answers)
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Texts.Add(CStr(GetPrivate(f, "msgbox_text")))
                f.DialogResult = If(mAnswers.Count > 0, mAnswers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class

''' <summary>Acts once on the first modal dialog of type T that the code opens.</summary>
Friend Class FormDriver(Of T As Form)
    Implements IDisposable

    Private ReadOnly mAction As Action(Of T)
    Private WithEvents mTimer As New Timer With {.Interval = 20}

    Public Sub New(ByVal action As Action(Of T))
        mAction = action
        mTimer.Start()
    End Sub

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
        If f Is Nothing Then Exit Sub
        mTimer.Stop()
        mAction(f)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
