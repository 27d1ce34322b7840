' Stand-in for JRO.JetEngine of Microsoft Jet and Replication Objects (JRO), which compacts a Jet
' database into a new file. Here the database is an SQLite file (see stubs/ADODB), compacted with
' VACUUM INTO. As Jet does, it refuses a destination that exists.
Imports Mono.Data.Sqlite

Public Class JetEngine
    Public Sub CompactDatabase(SourceConnection As String, DestConnection As String)
        Using tConn As New SqliteConnection("Data Source=" & getDataSource(SourceConnection) & ";FailIfMissing=True")
            tConn.Open()
            If IO.File.Exists(getDataSource(DestConnection)) Then Throw New IO.IOException("Database already exists.")
            Using cmd As New SqliteCommand("VACUUM INTO ?", tConn)
                cmd.Parameters.Add(New SqliteParameter With {.Value = getDataSource(DestConnection)})
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' The path after "Data Source=", trimmed; backslashes are folder separators.
    ''' </summary>
    Private Function getDataSource(tConnStr As String) As String
        For Each tPart As String In tConnStr.Split(";"c)
            If tPart.Trim().StartsWith("Data Source", StringComparison.OrdinalIgnoreCase) Then
                Return tPart.Substring(tPart.IndexOf("="c) + 1).Trim().Replace("\", "/")
            End If
        Next
        Return ""
    End Function
End Class
