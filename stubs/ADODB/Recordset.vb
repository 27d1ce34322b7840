' Stand-in for ADODB.Recordset, ADODB.Fields and ADODB.Field of Microsoft ADO over Jet. The rows
' of the SQLite result are copied into memory when the query runs. Values come back as Jet gave
' them: NULL as DBNull.Value, Yes/No columns as Boolean, date columns as DateTime and whole
' numbers as Integer where they fit.
Imports System.Globalization
Imports Mono.Data.Sqlite

Public Class Recordset
    Friend tNames As New List(Of String)
    Friend tRows As New List(Of Object())
    Friend tPos As Integer

    ''' <summary>
    ''' Stored only; unlike ADO, the cursor location has no effect in this stub.
    ''' </summary>
    Public Property CursorLocation As CursorLocationEnum

    ''' <summary>
    ''' CursorType, LockType and Options are ignored here: every query is read fully into memory and
    ''' nothing is written back, while ADO uses them to choose cursor and locking.
    ''' </summary>
    Public Sub Open(Source As String, ActiveConnection As Connection, CursorType As CursorTypeEnum, LockType As LockTypeEnum, Options As Integer)
        load(Source, ActiveConnection, Nothing)
    End Sub

    Friend Sub load(tSQL As String, tConn As Connection, tParams As Parameters)
        tNames.Clear()
        tRows.Clear()
        tPos = 0
        Using cmd As New SqliteCommand(JetSql.rewrite(tSQL), tConn.sqlConn)
            If tParams IsNot Nothing Then
                For Each tParam As Parameter In tParams
                    cmd.Parameters.Add(New SqliteParameter With {.Value = toSqlite(tParam.Value)})
                Next
            End If
            Using rdr As SqliteDataReader = cmd.ExecuteReader()
                For i As Integer = 0 To rdr.FieldCount - 1
                    tNames.Add(rdr.GetName(i))
                Next
                While rdr.Read()
                    Dim tRow(rdr.FieldCount - 1) As Object
                    For i As Integer = 0 To rdr.FieldCount - 1
                        tRow(i) = fromSqlite(rdr.GetValue(i), rdr.GetDataTypeName(i))
                    Next
                    tRows.Add(tRow)
                End While
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Jet stores True as -1; dates are kept as text that sorts and compares in date order.
    ''' </summary>
    Private Shared Function toSqlite(tValue As Object) As Object
        If tValue Is Nothing Then Return DBNull.Value
        If TypeOf tValue Is Boolean Then Return If(CBool(tValue), -1, 0)
        If TypeOf tValue Is Date Then Return CDate(tValue).ToString(JetSql.dateFormat, CultureInfo.InvariantCulture)
        Return tValue
    End Function

    Private Shared Function fromSqlite(tValue As Object, tDeclared As String) As Object
        If IsDBNull(tValue) Then Return tValue
        If String.Equals(tDeclared, "YESNO", StringComparison.OrdinalIgnoreCase) Then Return CLng(tValue) <> 0
        If String.Equals(tDeclared, "DATETIME", StringComparison.OrdinalIgnoreCase) AndAlso TypeOf tValue Is String Then
            Return Date.ParseExact(CStr(tValue), JetSql.dateFormat, CultureInfo.InvariantCulture)
        End If
        If TypeOf tValue Is Long AndAlso CLng(tValue) >= Integer.MinValue AndAlso CLng(tValue) <= Integer.MaxValue Then Return CInt(tValue)
        Return tValue
    End Function

    Public ReadOnly Property EOF As Boolean
        Get
            Return tPos >= tRows.Count
        End Get
    End Property

    Public Sub MoveNext()
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        tPos += 1
    End Sub

    Public Sub MoveFirst()
        tPos = 0
    End Sub

    Public Sub MoveLast()
        If tRows.Count = 0 Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        tPos = tRows.Count - 1
    End Sub

    Public ReadOnly Property Fields As Fields
        Get
            Return New Fields(Me)
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Object) As Field
        Get
            Return Fields(Index)
        End Get
    End Property
End Class

Public Class Fields
    Private tRst As Recordset

    Friend Sub New(rst As Recordset)
        tRst = rst
    End Sub

    ''' <summary>
    ''' By position, or by name without regard to case (the first column of that name).
    ''' </summary>
    Default Public ReadOnly Property Item(Index As Object) As Field
        Get
            Dim i As Integer
            If TypeOf Index Is String Then
                i = tRst.tNames.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & CStr(Index))
            Else
                i = CInt(Index)
            End If
            If tRst.EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            ' Each access builds a new Field holding the current row's value, so setting its Value
            ' changes no row, unlike an updatable ADO recordset.
            Return New Field With {.Value = tRst.tRows(tRst.tPos)(i)}
        End Get
    End Property
End Class

Public Class Field
    Public Property Value As Object
End Class
