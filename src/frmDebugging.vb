' Lists the error log in a grid, one row per line split at "///" into error and type; Button1
' resets the log to the current time, and Button2 reloads it.
Imports System.IO
Imports System.Text

Public Class frmDebugging

    Private Sub frmDebugging_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadGrid()
    End Sub

    Private Sub loadGrid()
        ' OpenOrCreate leaves an empty log if none exists, so only the end row shows.
        Dim fs As New FileStream(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\errorLog.txt", FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim sr As New StreamReader(fs)
        Dim line As String

        Do
            line = sr.ReadLine()
            If line Is Nothing Then
                dgvError.Rows.Add(line, "end of log")
            Else

                ' "Disk full///IO" gives "Disk full" and "IO"; parts after a second "///" are
                ' dropped.
                Dim error1 As String = Split(line, "///")(0)
                Dim errorType As String
                Try
                    errorType = Split(line, "///")(1)
                Catch
                    errorType = ""
                End Try

                dgvError.Rows.Add(error1, errorType)
            End If
        Loop While line IsNot Nothing

        fs.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Create truncates the file, discarding every earlier entry.
        Dim fs As New FileStream(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\errorLog.txt", FileMode.Create, FileAccess.Write)
        Dim bytes = New UTF8Encoding(True).GetBytes(CStr(DateTime.Now))
        fs.Write(bytes, 0, bytes.Length)

        fs.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Clearing first keeps the reload from duplicating rows.
        dgvError.Rows.Clear()
        loadGrid()
    End Sub
End Class
