' Uploads the error log from the user's Documents folder to an FTP server and shows the server's
' status in a message box. It shares the errLogFile writer with the rest of the program. It closes
' that writer so the file can be read, then opens it again in append mode.
Imports System.Net
Imports System.IO
Imports System.Text

Module modSendLog
    Public Sub sendLog()
        Try
            ' Closing first writes out any buffered entries and frees the file for ReadAllText.
            errLogFile.Close()
            Dim tPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\easyInfo\errLogFile.txt"
            Dim contents As String
            ' Nothing is uploaded when there is no log file.
            If Not File.Exists(tPath) Then
                Return
            End If

            contents = File.ReadAllText(tPath, System.Text.Encoding.UTF8)
            ' Every Catch goes on writing to the log, so it is opened again once it has been read.
            errLogFile = New StreamWriter(tPath, True)
            Dim encoder As New UTF8Encoding()
            Dim data() As Byte = encoder.GetBytes(contents)

            ' The remote file name joins the computer ID and the value from getNowID.
            Dim request As FtpWebRequest = FtpWebRequest.Create("ftp://logs.example/errlog" + frmAbout.GetComputerID + "-" + getNowID() + ".txt")
            request.Method = WebRequestMethods.Ftp.UploadFile
            ' The length is set from the UTF-8 byte count before the request stream is opened.
            request.ContentLength = data.Length
            request.Credentials = New NetworkCredential("<ftp-user>", "<ftp-password>")

            Using stream As Stream = request.GetRequestStream
                stream.Write(data, 0, data.Length)
            End Using

            ' GetResponse finishes the upload and returns the server's status text.
            Dim r As FtpWebResponse = request.GetResponse
            MsgBox(String.Format("Upload File Complete, status {0}", r.StatusDescription.ToString))
            r.Close()
        Catch ex As Exception
            ' Failures only go to the console, and the line after them marks that no log was sent.
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---no log------------------")
        End Try

    End Sub


End Module
