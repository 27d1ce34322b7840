' Converts a string into one of the casing styles in StringCase, and can then run a regex
' replacement on the converted text. The first Rename overload picks a conversion for each case.
' The word-based mixed cases call it again for each word. Every loop-based case builds its result
' in one shared field.
#Region " Imports "

Imports System.Text.RegularExpressions

#End Region

''' <summary>
''' String Renamer:
''' Change a string Case.
''' </summary>
Public Class StringRenamer

#Region "Enums"

    ''' <summary>
    ''' Specifies the possible string cases.
    ''' </summary>
    Public Enum StringCase As Short
        Lower
        Upper
        Title
        Word
        Camel_Lower
        Camel_Upper
        Mixed_TitleLower
        Mixed_TitleUpper
        Mixed_Word_Lower
        Mixed_Word_Upper
        Toggle
        Inverted
    End Enum

#End Region

#Region " Private Methods / Fields "

    ''' <summary>
    ''' Result buffer shared by every call; each loop-based case resets it before appending.
    ''' </summary>
    Private Shared output As String = String.Empty

#End Region

#Region " Shared Methods "

    Public Shared Function Rename(ByVal Text As String, ByVal sCase As StringCase) As String

        Select Case sCase

            Case StringCase.Lower
                Return Text.ToLower

            Case StringCase.Upper
                Return Text.ToUpper

            ' Needs at least one character, since First() throws on an empty string; "hELLO wORLD"
            ' gives "Hello world".
            Case StringCase.Title
                Return Char.ToUpper(Text.First()) & Text.Substring(1).ToLower

            ' Lowering first matters because ToTitleCase leaves all-capital words as they are;
            ' "HELLO WORLD" gives "Hello World".
            Case StringCase.Word
                Return Globalization.CultureInfo.InvariantCulture.TextInfo.ToTitleCase(Text.ToLower)

            ' "hello world" becomes "Hello World", then "HelloWorld", loses its first letter as
            ' "elloWorld", and regains it lowered as "helloWorld".
            Case StringCase.Camel_Lower
                Return Char.ToLower(Text.First()) & _
                Globalization.CultureInfo.InvariantCulture.TextInfo.ToTitleCase(Text.ToLower).Replace(" ", String.Empty).Substring(1)

            Case StringCase.Camel_Upper
                Return Char.ToUpper(Text.First()) & _
                Globalization.CultureInfo.InvariantCulture.TextInfo.ToTitleCase(Text.ToLower).Replace(" ", String.Empty).Substring(1)

            Case StringCase.Mixed_TitleLower
                output = String.Empty
                ' Characters are taken in pairs; at odd length the last index has no partner,
                ' Text(i + 1) throws, and the catch adds the lone character, so "abcde" gives
                ' "aBcDe".
                For i As Integer = 0 To Text.Length - 1 Step 2
                    Try : output &= Char.ToLower(Text(i)) & Char.ToUpper(Text(i + 1))
                    Catch ex As IndexOutOfRangeException : output &= Char.ToLower(Text(i))
                    End Try
                Next

                Return output

            Case StringCase.Mixed_TitleUpper
                output = String.Empty
                For i As Integer = 0 To Text.Length - 1 Step 2
                    Try : output &= Char.ToUpper(Text(i)) & Char.ToLower(Text(i + 1))
                    Catch ex As IndexOutOfRangeException : output &= Char.ToUpper(Text(i))
                    End Try
                Next

                Return output

            Case StringCase.Mixed_Word_Lower
                output = String.Empty
                ' Split with no arguments splits on whitespace, and a space follows every word,
                ' including the last: "ab cd" gives "aB cD ". The recursive call resets the shared
                ' buffer, but the left side of &= is read before Rename runs, so earlier words
                ' survive.
                For Each w As String In Text.Split
                    output &= Rename(w, StringCase.Mixed_TitleLower) & " "
                Next

                Return output

            Case StringCase.Mixed_Word_Upper
                output = String.Empty
                For Each w As String In Text.Split
                    output &= Rename(w, StringCase.Mixed_TitleUpper) & " "
                Next

                Return output

            Case StringCase.Toggle
                output = String.Empty
                For Each w As String In Text.Split
                    ' Consecutive spaces yield an empty word, which stays empty.
                    ' Example: "hello" becomes "hELLO ".
                    output &= If(w = "", "", Char.ToLower(w.First) & w.Substring(1).ToUpper) & " "
                Next

                Return output

            Case StringCase.Inverted
                output = String.Empty
                ' Characters that are not lowercase, digits and symbols included, go through
                ' ToLower, which leaves non-letters unchanged.
                For Each c As Char In Text
                    If Char.IsLower(c) Then
                        output += Char.ToUpper(c)
                    Else
                        output += Char.ToLower(c)
                    End If
                Next

                Return output
        End Select

        ' Reached only for a StringCase value outside the listed members.
        Return Nothing

    End Function

    Public Shared Function Rename(ByVal Text As String, ByVal sCase As StringCase,
          ByVal FindWhat As Regex, ByVal ReplaceWith As String, ByVal RegExIgnoreCase As RegexOptions) As String

        ' The pattern is rebuilt from FindWhat's text, so only the options passed in apply, not
        ' those FindWhat was built with.
        Return Regex.Replace(input:=Rename(Text, sCase), pattern:=FindWhat.ToString(),
                             replacement:=ReplaceWith, options:=RegExIgnoreCase)

    End Function

#End Region

End Class
