' Stand-in for ADODB.Connection of Microsoft ADO over the Jet engine (.mdb). Here the file named by
' "Data Source=" is an SQLite database opened through Mono.Data.Sqlite. A missing file is built
' from the SQL script of the same base name (".sql") in the program's folder, as the installed
' empty database would have been there.
Imports System.IO
Imports Mono.Data.Sqlite

Public Class Connection
    Friend sqlConn As SqliteConnection

    Public Sub Open(ConnectionString As String, Optional UserID As String = "", Optional Password As String = "", Optional Options As Integer = -1)
        Dim tPath As String = getDataSource(ConnectionString)
        Dim tScript As String = ""
        If Not File.Exists(tPath) Then
            tScript = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileNameWithoutExtension(tPath) & ".sql"))
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(tPath)))
        End If
        sqlConn = New SqliteConnection("Data Source=" & tPath)
        sqlConn.Open()
        If tScript <> "" Then
            Using cmd As New SqliteCommand(tScript, sqlConn)
                cmd.ExecuteNonQuery()
            End Using
        End If
    End Sub

    Public Sub Close()
        sqlConn.Close()
    End Sub

    ''' <summary>
    ''' The path after "Data Source=", trimmed; backslashes are folder separators.
    ''' </summary>
    Friend Shared Function getDataSource(tConnStr As String) As String
        For Each tPart As String In tConnStr.Split(";"c)
            If tPart.Trim().StartsWith("Data Source", StringComparison.OrdinalIgnoreCase) Then
                Return tPart.Substring(tPart.IndexOf("="c) + 1).Trim().Replace("\", "/")
            End If
        Next
        Return ""
    End Function
End Class
