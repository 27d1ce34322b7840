Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as a user starts it (mainModule.Main on a thread of its own), and runs
''' test code on that thread: the forms' default instances belong to the thread that made them.
''' Test code reaches that thread as a window message, as a user's click does, so the message loop
''' that dispatches it (a dialog's too) sees what it did: a dialog closed ends its loop. Mono runs
''' Invoke's calls inside its wait for the next message instead, where a dialog that is closed and
''' then disposed leaves its loop running for good.
''' </summary>
Public Module AppSession
    Private uiThread As Thread
    Private mainWindow As Form
    Private calls As CallBox
    Public ExitCode As Integer = -1

    ''' <summary>A window of the program's thread that runs the calls posted to it.</summary>
    Private Class CallBox
        Inherits NativeWindow
        Public ReadOnly Queue As New Concurrent.ConcurrentQueue(Of Action)

        Public Sub New()
            ' Mono will not make a window without a caption.
            CreateHandle(New CreateParams With {.Caption = ""})
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            Dim a As Action = Nothing
            If m.Msg = &H400 AndAlso Queue.TryDequeue(a) Then a() Else MyBase.WndProc(m)
        End Sub
    End Class

    Public ReadOnly Property MainForm As braleLix.frmTree
        Get
            SyncLock GetType(AppSession)
                If uiThread Is Nothing Then
                    uiThread = New Thread(Sub() ExitCode = braleLix.mainModule.Main())
                    uiThread.SetApartmentState(ApartmentState.STA)
                    uiThread.IsBackground = True
                    uiThread.Start()
                    mainWindow = WaitForm("frmTree", 60)
                    ' Under Mono, Invoke runs on the caller's thread until frmTree_Load has ended.
                    Do Until mainWindow.InvokeRequired : Thread.Sleep(50) : Loop
                    ' Xvfb has no window manager to activate the main window again when a dialog
                    ' closes; Mono would then make new drop-downs for the disposed dialog.
                    Dim started As IAsyncResult = mainWindow.BeginInvoke(Sub()
                                                                              calls = New CallBox()
                                                                              AddHandler Application.Idle, Sub()
                                                                                                               If Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm.IsDisposed Then mainWindow.Activate()
                                                                                                           End Sub
                                                                          End Sub)
                    If Not started.AsyncWaitHandle.WaitOne(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("the program's thread does not answer")
                End If
            End SyncLock
            Return CType(mainWindow, braleLix.frmTree)
        End Get
    End Property

    ''' <summary>Runs a on the program's thread and waits for it (a minute at most).</summary>
    Public Sub Run(a As Action)
        If Thread.CurrentThread Is uiThread Then
            a()
            Return
        End If
        Dim done As New ManualResetEventSlim()
        Dim failure As Exception = Nothing
        Post(Sub()
                 Try
                     a()
                 Catch ex As Exception
                     failure = ex
                 End Try
                 done.Set()
             End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("the program's thread does not answer")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = f())
        Return result
    End Function

    ''' <summary>Starts a on the program's thread without waiting (a modal dialog blocks there).</summary>
    Public Sub Post(a As Action)
        Dim program As braleLix.frmTree = MainForm ' started on first use
        calls.Queue.Enqueue(a)
        PostMessage(calls.Handle, &H400, IntPtr.Zero)
    End Sub

    ''' <summary>Waits until an open form of that name (or type name) is shown.</summary>
    Public Function WaitForm(name As String, Optional seconds As Integer = 20) As Form
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Dim found As Form = Nothing
            Dim look As Action = Sub()
                                     For Each f As Form In Application.OpenForms
                                         If (f.Name = name OrElse f.GetType().Name = name) AndAlso f.Visible Then found = f
                                     Next
                                 End Sub
            If calls Is Nothing Then look() Else Run(look)
            If found IsNot Nothing Then Return found
            If Now > until Then Throw New TimeoutException("no form " & name)
            Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>Posts a window message to the window's thread, as the system posts one.</summary>
    Public Sub PostMessage(window As IntPtr, message As Integer, wParam As IntPtr)
        Dim swf As Reflection.Assembly = GetType(Control).Assembly
        Dim msg As Type = swf.GetType("System.Windows.Forms.Msg")
        swf.GetType("System.Windows.Forms.XplatUI").GetMethod("PostMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing).
            Invoke(Nothing, {window, [Enum].ToObject(msg, message), wParam, IntPtr.Zero})
    End Sub

    ''' <summary>Raises an event of a control or menu item through its protected On... method.</summary>
    Public Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Lets the program's thread handle what is queued (timers, posted calls).</summary>
    Public Sub Settle(Optional ms As Integer = 300)
        Thread.Sleep(ms)
        Run(Sub() Application.DoEvents())
    End Sub

    ''' <summary>
    ''' When the tests end, the program ends as Exit ends it, so no window, drop-down or loop of it is
    ''' left to the test host's own end.
    ''' </summary>
    Public Sub EndProgram()
        If uiThread Is Nothing Then Return
        Post(Sub() CType(mainWindow, braleLix.frmTree).mnuExit.PerformClick())
        If Not uiThread.Join(TimeSpan.FromSeconds(30)) Then Throw New TimeoutException("the program did not end on Exit: a window or loop a test opened is still open")
    End Sub
End Module

''' <summary>Every test class is in this collection, which ends the program after the last test.</summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramEnd)
End Class

Public Class ProgramEnd
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        EndProgram()
    End Sub
End Class
