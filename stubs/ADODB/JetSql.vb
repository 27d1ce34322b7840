' Stand-in for the Jet SQL dialect of Microsoft Jet (Access .mdb) that the program sends through
' ADO: rewrites it into the SQLite dialect. Text inside '...' literals is never changed.
Imports System.Globalization

Friend Module JetSql
    Friend Const dateFormat As String = "yyyy-MM-dd HH:mm:ss"

    Private Enum tk
        Space
        Str
        Dte
        Num
        Word
        Ident
        Other
    End Enum

    ''' <summary>
    ''' TOP n becomes LIMIT n, DELETE x FROM becomes DELETE FROM, &amp; joins text with NULL read as
    ''' '', [T]![c] becomes [T].[c], Now() and MID() become datetime() and substr(), True and
    ''' False become -1 and 0, #date# becomes the stored date text, a number glued to a keyword is
    ''' parted, and a table-qualified column left of = in SET loses its table.
    ''' </summary>
    Friend Function rewrite(tSQL As String) As String
        Dim kinds As New List(Of tk), texts As New List(Of String)
        Dim p As Integer = 0
        While p < tSQL.Length
            Dim c As Char = tSQL(p), q As Integer = p + 1, kind As tk = tk.Other
            If Char.IsWhiteSpace(c) Then
                While q < tSQL.Length AndAlso Char.IsWhiteSpace(tSQL(q)) : q += 1 : End While
                kind = tk.Space
            ElseIf c = "'"c Then
                ' A doubled quote stays inside the literal.
                Do
                    q = tSQL.IndexOf("'"c, q) + 1
                    If q = 0 Then q = tSQL.Length : Exit Do
                    If q < tSQL.Length AndAlso tSQL(q) = "'"c Then q += 1 Else Exit Do
                Loop
                kind = tk.Str
            ElseIf c = "#"c Then
                q = tSQL.IndexOf("#"c, q) + 1
                kind = tk.Dte
            ElseIf Char.IsDigit(c) Then
                While q < tSQL.Length AndAlso (Char.IsDigit(tSQL(q)) OrElse tSQL(q) = "."c) : q += 1 : End While
                kind = tk.Num
            ElseIf c = "["c Then
                q = tSQL.IndexOf("]"c, q) + 1
                kind = tk.Ident
            ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                While q < tSQL.Length AndAlso (Char.IsLetterOrDigit(tSQL(q)) OrElse tSQL(q) = "_"c) : q += 1 : End While
                kind = tk.Word
            End If
            Dim tText As String = tSQL.Substring(p, q - p)
            ' T.c, [T]![c] and T.* are one identifier.
            If (kind = tk.Word OrElse kind = tk.Ident OrElse tText = "*") AndAlso texts.Count >= 2 AndAlso
                    (texts(texts.Count - 1) = "." OrElse texts(texts.Count - 1) = "!") AndAlso
                    (kinds(kinds.Count - 2) = tk.Word OrElse kinds(kinds.Count - 2) = tk.Ident) Then
                texts(texts.Count - 2) &= "." & tText
                kinds(kinds.Count - 2) = tk.Ident
                texts.RemoveAt(texts.Count - 1) : kinds.RemoveAt(kinds.Count - 1)
            Else
                kinds.Add(kind) : texts.Add(tText)
            End If
            p = q
        End While

        Dim limit As String = "", firstWord As String = "", inSet As Boolean = False, depth As Integer = 0
        For i As Integer = 0 To texts.Count - 1
            Dim tUpper As String = texts(i).ToUpperInvariant()
            If kinds(i) = tk.Space OrElse kinds(i) = tk.Str Then Continue For
            If firstWord = "" Then firstWord = tUpper
            If texts(i) = "(" Then depth += 1
            If texts(i) = ")" Then depth -= 1
            Select Case kinds(i)
                Case tk.Dte
                    Dim tDate As Date
                    If Not Date.TryParse(texts(i).Trim("#"c), CultureInfo.GetCultureInfo("en-US"), DateTimeStyles.None, tDate) Then tDate = Date.Parse(texts(i).Trim("#"c))
                    texts(i) = "'" & tDate.ToString(dateFormat, CultureInfo.InvariantCulture) & "'"
                Case tk.Num
                    If i + 1 < texts.Count AndAlso kinds(i + 1) = tk.Word Then texts(i) &= " "
                Case tk.Word
                    Select Case tUpper
                        Case "TRUE" : texts(i) = "-1"
                        Case "FALSE" : texts(i) = "0"
                        Case "MID" : texts(i) = "substr"
                        Case "NOW"
                            If nextAt(kinds, i) < texts.Count AndAlso texts(nextAt(kinds, i)) = "(" Then
                                texts(i) = "datetime('now','localtime')"
                                Dim j As Integer = nextAt(kinds, i)
                                texts(j) = "" : texts(nextAt(kinds, j)) = ""
                            End If
                        Case "TOP"
                            Dim j As Integer = nextAt(kinds, i)
                            limit = " LIMIT " & texts(j)
                            texts(i) = "" : texts(j) = ""
                        Case "DELETE"
                            Dim j As Integer = nextAt(kinds, i)
                            While j < texts.Count AndAlso texts(j).ToUpperInvariant() <> "FROM"
                                texts(j) = "" : j += 1
                            End While
                            texts(i) = "DELETE "
                        Case "SET"
                            inSet = (firstWord = "UPDATE")
                        Case "WHERE"
                            If depth = 0 Then inSet = False
                    End Select
                Case tk.Ident
                    If inSet AndAlso texts(i).Contains(".") AndAlso nextAt(kinds, i) < texts.Count AndAlso texts(nextAt(kinds, i)) = "=" Then
                        texts(i) = texts(i).Substring(texts(i).LastIndexOf("."c) + 1)
                    End If
                Case tk.Other
                    If texts(i) = "&" Then
                        texts(i) = "||"
                        Dim j As Integer = i - 1
                        While kinds(j) = tk.Space : j -= 1 : End While
                        If Not texts(j).StartsWith("IFNULL(") Then texts(j) = "IFNULL(" & texts(j) & ",'')"
                        j = nextAt(kinds, i)
                        texts(j) = "IFNULL(" & texts(j) & ",'')"
                    End If
            End Select
        Next
        Return String.Concat(texts).TrimEnd() & limit
    End Function

    ''' <summary>
    ''' The index of the next token after i that is not white space.
    ''' </summary>
    Private Function nextAt(kinds As List(Of tk), i As Integer) As Integer
        Dim j As Integer = i + 1
        While j < kinds.Count AndAlso kinds(j) = tk.Space : j += 1 : End While
        Return j
    End Function
End Module
