Imports System.IO
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its user does, through its entry point (My.Application) on the test
''' process's UI thread, and hands back the main form once it is shown. Console output is captured
''' meanwhile.
''' </summary>
Friend Class ProgramRunner
    Implements IDisposable

    Public ReadOnly Console As New StringWriter()
    Private Shared ReadOnly runs As New Concurrent.BlockingCollection(Of String())()
    Private Shared ReadOnly ended As New AutoResetEvent(False)
    Private form As Form

    ' One thread runs the program each time: Mono's Windows Forms posts BackgroundWorker progress to
    ' the first UI thread of the process.
    Shared Sub New()
        Dim t As New Thread(Sub()
                                For Each args As String() In runs.GetConsumingEnumerable()
                                    GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {args})
                                    ended.Set()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub New(ParamArray args As String())
        System.Console.SetOut(TextWriter.Synchronized(Me.Console))
        runs.Add(args)
    End Sub

    Public Function MainForm(Of T As Form)() As T
        WaitFor(Function() Application.OpenForms.OfType(Of T)().Any(Function(f) f.Visible), 60)
        form = Application.OpenForms.OfType(Of T)().First(Function(f) f.Visible)
        Return CType(form, T)
    End Function

    ''' <summary>Runs the action on the form's UI thread and returns its result.</summary>
    Public Function OnUi(Of R)(action As Func(Of R)) As R
        Return CType(form.Invoke(action), R)
    End Function

    Public Sub OnUi(action As Action)
        form.Invoke(action)
    End Sub

    Public Shared Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10)
        Dim deadline As Date = Date.Now.AddSeconds(seconds)
        While Not condition()
            If Date.Now > deadline Then Throw New TimeoutException("condition not met in " & seconds & " s")
            Thread.Sleep(20)
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing AndAlso Not form.IsDisposed Then form.BeginInvoke(New Action(AddressOf form.Close))
        ended.WaitOne(10000)
        System.Console.SetOut(New StreamWriter(System.Console.OpenStandardOutput()) With {.AutoFlush = True})
    End Sub
End Class
