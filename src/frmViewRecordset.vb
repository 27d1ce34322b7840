''' <summary>
''' Runs a SQL query through the shared command and copies the first four fields of each returned
''' row into the grid as strings; any error is written to the console instead of being raised.
''' </summary>
Public Class frmViewRecordset

    Public Sub PopulateGrid(strSQL As String)

        Try
            ' Passing an empty string prompts the user to type the query.
            If strSQL = "" Then
                strSQL = InputBox("Input SQL")
            End If
            Dim rowCounter As Integer = 0
            With myCmd
                .CommandText = strSQL
                myRst = .Execute
                ' EOF straight after Execute means no rows came back, so the grid is left
                ' unchanged.
                If Not myRst.EOF Then

                    myRst.MoveFirst()
                    With tGrid
                        Do While Not myRst.EOF
                            .Rows.Add()

                            ' The query needs at least four columns; with fewer, the field access
                            ' throws and control jumps to the catch block.
                            .Rows(rowCounter).Cells(0).Value = CStr(myRst.Fields(0).Value)
                            .Rows(rowCounter).Cells(1).Value = CStr(myRst.Fields(1).Value)
                            .Rows(rowCounter).Cells(2).Value = CStr(myRst.Fields(2).Value)
                            .Rows(rowCounter).Cells(3).Value = CStr(myRst.Fields(3).Value)
                            rowCounter += 1
                            myRst.MoveNext()
                        Loop
                    End With
                End If
            End With

        Catch ex As Exception
            Dim st As StackTrace = New StackTrace(True)
            st = New StackTrace(ex, True)

            System.Console.WriteLine(ex.ToString() + " Line: " & st.GetFrame(0).GetFileLineNumber().ToString)

        End Try


    End Sub



    Private Function checkDBNull(ByVal tValue As Microsoft.VisualBasic.VariantType)
        ' Turns a database null into an empty string; any other value is returned unchanged.
        If IsDBNull(tValue) Then
            Return ""
        Else
            Return tValue
        End If
    End Function
End Class
