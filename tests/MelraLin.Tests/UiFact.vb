Imports System.Threading
Imports Xunit
Imports Xunit.Abstractions
Imports Xunit.Sdk

''' <summary>
''' A test that makes forms. It runs on an STA thread of its own, whose synchronization context posts
''' to a control made there, and that thread pumps its messages until the test has ended: the forms'
''' background workers report back into it (Mono's WindowsFormsSynchronizationContext posts to the
''' first thread that ever made one, which need not be pumping).
''' </summary>
<AttributeUsage(AttributeTargets.Method)>
<XunitTestCaseDiscoverer("MelraLin.Tests.UiTestCase", "MelraLin.Tests")>
Public Class UiFactAttribute
    Inherits FactAttribute
End Class

Public Class UiTestCase
    Inherits XunitTestCase
    Implements IXunitTestCaseDiscoverer

    Private ReadOnly _sink As IMessageSink

    <Runtime.InteropServices.DllImport("libc", EntryPoint:="_exit")>
    Private Shared Sub ExitProcess(ByVal status As Integer)
    End Sub

    ''' <summary>
    ''' At exit Mono 6.8 aborts the threads still running, which now and then fails an assertion and
    ''' hangs in its crash report after every result is in: the test host ends at once instead.
    ''' </summary>
    Shared Sub New()
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() ExitProcess(Environment.ExitCode)
        End If
    End Sub

    <Obsolete("For the test runner's deserializer")>
    Public Sub New()
    End Sub

    Public Sub New(ByVal sink As IMessageSink)
        _sink = sink
    End Sub

    Private Sub New(ByVal sink As IMessageSink, ByVal options As ITestFrameworkDiscoveryOptions, ByVal method As ITestMethod)
        MyBase.New(sink, options.MethodDisplayOrDefault(), options.MethodDisplayOptionsOrDefault(), method)
    End Sub

    Public Function Discover(ByVal options As ITestFrameworkDiscoveryOptions, ByVal method As ITestMethod, ByVal attribute As IAttributeInfo) As IEnumerable(Of IXunitTestCase) Implements IXunitTestCaseDiscoverer.Discover
        Return {New UiTestCase(_sink, options, method)}
    End Function

    Public Overrides Function RunAsync(ByVal sink As IMessageSink, ByVal bus As IMessageBus, ByVal args As Object(), ByVal aggregator As ExceptionAggregator, ByVal cts As CancellationTokenSource) As Task(Of RunSummary)
        Dim result As New TaskCompletionSource(Of RunSummary)
        Dim th As New Thread(
            Sub()
                ' Message loops keep this thread's context rather than putting Mono's own in its place.
                WindowsFormsSynchronizationContext.AutoInstall = False
                Using host As New Control()
                    host.CreateControl()
                    SynchronizationContext.SetSynchronizationContext(New ControlContext(host))
                    Dim run As Task(Of RunSummary) = RunHere(sink, bus, args, aggregator, cts)
                    Do Until run.IsCompleted
                        Application.DoEvents()
                        Thread.Sleep(5)
                    Loop
                    If run.IsFaulted Then result.SetException(run.Exception.InnerExceptions) Else result.SetResult(run.Result)
                End Using
            End Sub) With {.IsBackground = True}
        th.SetApartmentState(ApartmentState.STA)
        th.Start()
        Return result.Task
    End Function

    Private Function RunHere(ByVal sink As IMessageSink, ByVal bus As IMessageBus, ByVal args As Object(), ByVal aggregator As ExceptionAggregator, ByVal cts As CancellationTokenSource) As Task(Of RunSummary)
        Return MyBase.RunAsync(sink, bus, args, aggregator, cts)
    End Function

    Private Class ControlContext
        Inherits SynchronizationContext
        Private ReadOnly _host As Control
        Public Sub New(ByVal host As Control)
            _host = host
        End Sub
        Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
            _host.BeginInvoke(d, state)
        End Sub
    End Class

End Class
