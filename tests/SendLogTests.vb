Imports System.Net.Sockets

<Collection("Program")>
Public Class SendLogTests
    <Fact>
    Public Sub SendLogUploadsTheErrorLogWithTheMessage()
        ' A new folder for each run, so the one errlog file found at the end can only come from
        ' this send.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ftp-" & Guid.NewGuid().ToString("N"))
        Dim exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FtpReceiver.exe")
        ' Starts the FTP receiver under mono with the folder to write into and port 21.
        ' WaitForPort then blocks until the receiver accepts connections.
        Dim receiver As Process = Process.Start("mono", """" & exe & """ """ & folder & """ 21")
        Dim marker As String = "logged error " & Guid.NewGuid().ToString("N")
        Dim options As braleLix.frmOptions = Nothing
        Try
            WaitForPort(21)
            ' The marker goes through the program's own open log writer. Finding it in the
            ' received file shows that the log's content was uploaded, not just a file with that
            ' name.
            Run(Sub() braleLix.modDatabase.errLogFile.WriteLine(marker))
            Post(Sub() AppSession.MainForm.mnuOptions.PerformClick())
            options = CType(WaitForm("frmOptions"), braleLix.frmOptions)
            ' A click clears the placeholder, the user types, and a click to edit keeps the text.
            Run(Sub()
                    options.tbpOptions.SelectedTab = options.tbpErrors
                    Raise(options.txtMessage, "OnClick", EventArgs.Empty)
                    Assert.Equal("", options.txtMessage.Text)
                    options.txtMessage.Text = "message from the user"
                    Raise(options.txtMessage, "OnClick", EventArgs.Empty)
                End Sub)
            ' The click is posted rather than run, because the send ends in a message box that
            ' WaitForm must find while it is still open.
            Post(Sub() options.btnSend.PerformClick())
            Dim box As Form = WaitForm("MessageBoxForm")
            Run(Sub() box.Close())
            ' The log stays open for the Catch blocks that write to it after the send.
            Run(Sub() braleLix.modDatabase.errLogFile.WriteLine("after the send"))

            Dim files As String() = Directory.GetFiles(folder, "errlog*.txt")
            Assert.Single(files)
            Dim text As String = File.ReadAllText(files(0))
            Assert.Contains(marker, text)
            Assert.Contains("message from the user", text)
        Finally
            ' Cancel closes the options form, so the next test in the collection starts without
            ' it.
            If options IsNot Nothing Then Run(Sub() options.btnCancel.PerformClick())
            receiver.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Tries up to 100 times, 100 ms apart (about ten seconds), and returns at the first connection
    ''' that succeeds. A refused connection raises SocketException and is retried. If the port never
    ''' opens, the loop simply ends and the test fails at its later checks.
    ''' </summary>
    Private Shared Sub WaitForPort(port As Integer)
        For i As Integer = 1 To 100
            Try
                Using c As New TcpClient("127.0.0.1", port)
                    Return
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub
End Class
