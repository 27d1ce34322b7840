Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as a user starts it (mainModule.Main on a thread of its own), and runs
''' test code on that thread: the forms' default instances belong to the thread that made them.
''' </summary>
Public Module AppSession
    Private uiThread As Thread
    Private mainWindow As Form
    Public ExitCode As Integer = -1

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
                    mainWindow.Invoke(Sub() AddHandler Application.Idle, Sub()
                                                                            If Form.ActiveForm IsNot Nothing AndAlso Form.ActiveForm.IsDisposed Then mainWindow.Activate()
                                                                        End Sub)
                End If
            End SyncLock
            Return CType(mainWindow, braleLix.frmTree)
        End Get
    End Property

    ''' <summary>Runs a on the program's thread and waits for it.</summary>
    Public Sub Run(a As Action)
        MainForm.Invoke(a)
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        Return CType(MainForm.Invoke(f), T)
    End Function

    ''' <summary>Starts a on the program's thread without waiting (a modal dialog blocks there).</summary>
    Public Sub Post(a As Action)
        MainForm.BeginInvoke(a)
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
            If mainWindow Is Nothing Then look() Else mainWindow.Invoke(look)
            If found IsNot Nothing Then Return found
            If Now > until Then Throw New TimeoutException("no form " & name)
            Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>Lets the program's thread handle what is queued (timers, posted calls).</summary>
    Public Sub Settle(Optional ms As Integer = 300)
        Thread.Sleep(ms)
        Run(Sub() Application.DoEvents())
    End Sub
End Module
