' Stands in for the log server that Options > Errors > Send Log uploads to (modSendLog.sendLog,
' ftp://logs.example/errlog<computer id>-<time>.txt): a small FTP receiver that takes the commands
' FtpWebRequest sends for an upload and stores each uploaded file in a folder.
' Usage: mono FtpReceiver.exe <folder> [port]   (port 21 by default; listens on all local addresses)
Module FtpReceiver

    Function Main(args As String()) As Integer
        Dim folder As String = args(0)
        Dim port As Integer = If(args.Length > 1, CInt(args(1)), 21)
        Directory.CreateDirectory(folder)
        Dim listener As New TcpListener(IPAddress.Any, port)
        listener.Start()
        Console.WriteLine("FtpReceiver: port " & port & ", folder " & folder)
        Do
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    Serve(client, folder)
                Catch ex As Exception
                    Console.WriteLine(ex.ToString())
                End Try
            End Using
        Loop
    End Function

    ' One control connection: answers each command until QUIT or until the client closes it.
    Private Sub Serve(client As TcpClient, folder As String)
        Dim reader As New StreamReader(client.GetStream())
        Dim writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
        Dim passive As TcpListener = Nothing
        writer.WriteLine("220 FtpReceiver ready")
        Do
            Dim line As String = reader.ReadLine()
            If line Is Nothing Then Exit Do
            Console.WriteLine("> " & line)
            Dim verb As String = line.Split(" "c)(0).ToUpperInvariant()
            Dim arg As String = If(line.Length > verb.Length, line.Substring(verb.Length + 1), "")
            Select Case verb
                Case "USER" : writer.WriteLine("331 Password required")
                ' Any password is accepted, where a real FTP server checks the login before
                ' answering 230.
                Case "PASS" : writer.WriteLine("230 Logged in")
                Case "PWD" : writer.WriteLine("257 ""/"" is the current directory")
                ' The path is acknowledged but never kept, so every upload lands directly in the
                ' one folder whatever directory the client changed to.
                Case "CWD" : writer.WriteLine("250 Directory changed")
                Case "OPTS", "TYPE" : writer.WriteLine("200 OK")
                Case "PASV", "EPSV"
                    Dim local As IPEndPoint = CType(client.Client.LocalEndPoint, IPEndPoint)
                    passive = New TcpListener(local.Address, 0)
                    passive.Start()
                    Dim p As Integer = CType(passive.LocalEndpoint, IPEndPoint).Port
                    If verb = "EPSV" Then
                        writer.WriteLine("229 Entering Extended Passive Mode (|||" & p & "|)")
                    Else
                        writer.WriteLine("227 Entering Passive Mode (" & local.Address.ToString().Replace("."c, ","c) & "," & (p \ 256) & "," & (p Mod 256) & ")")
                    End If
                Case "STOR"
                    writer.WriteLine("150 Opening data connection")
                    ' Path.GetFileName keeps only the last part of the STOR argument, so a
                    ' client-given folder path cannot place the file outside the folder.
                    Dim target As String = Path.Combine(folder, Path.GetFileName(arg))
                    Using data As TcpClient = passive.AcceptTcpClient(), file As FileStream = IO.File.Create(target)
                        data.GetStream().CopyTo(file)
                    End Using
                    passive.Stop()
                    Console.WriteLine("stored " & target)
                    writer.WriteLine("226 Transfer complete")
                Case "QUIT"
                    writer.WriteLine("221 Bye")
                    Exit Do
                ' PORT (active mode) also ends here with 502, unlike a full FTP server, which
                ' accepts it; a client must use PASV or EPSV.
                Case Else : writer.WriteLine("502 Command not implemented")
            End Select
        Loop
    End Sub

End Module
