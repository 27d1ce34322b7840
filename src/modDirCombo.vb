''' <summary>
''' Pairs a name with an ID string; ToString returns only the name, so displayed text shows the
''' name.
''' </summary>
Module modDirCombo

    Public Class tDirEntries
        Public tID As String
        Public tName As String

        Public Sub New(s As String, i As String)
            Me.tName = s
            Me.tID = i
        End Sub

        Public Overrides Function ToString() As String
            Return Me.tName
        End Function
    End Class


End Module
