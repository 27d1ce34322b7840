''' <summary>
''' Edits the Favorites table as a list. Load reads every row into favRow objects in tOrder order.
''' The buttons move, rename, remove or insert separators in the list only, and OK replaces the
''' whole table with the list's rows. Nothing reaches the database until OK, and Cancel closes with
''' the table unchanged.
''' </summary>
Public Class frmOrganizeFavorites

    ''' <summary>
    ''' One row of Favorites; the list shows the label, or a line for a separator.
    ''' </summary>
    Private Class favRow
        ''' <summary>
        ''' The five fields match the Favorites columns read at Load and written back at OK. tOrder
        ''' is not kept, since the list position stands for it.
        ''' </summary>
        Public tID As Integer, tType As String, tFavorite As Integer, tLabel As String, tItemType As Integer
        Public Overrides Function ToString() As String
            If tType = "Sep" Then Return "------------------------"
            Return tLabel
        End Function
    End Class

    Private Sub frmOrganizeFavorites_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            lstFavorites.Items.Clear()
            myCmd.CommandText = "SELECT tID, tType, tFavorite, tLabel, tItemType FROM Favorites ORDER BY tOrder ASC"
            myRst = myCmd.Execute()
            Do Until myRst.EOF
                ' The field values go straight into the typed members, so a NULL column fails the
                ' conversion and ends the load in the Catch, keeping only the rows read so far.
                lstFavorites.Items.Add(New favRow With {.tID = myRst.Fields(0).Value, .tType = myRst.Fields(1).Value,
                    .tFavorite = myRst.Fields(2).Value, .tLabel = myRst.Fields(3).Value, .tItemType = myRst.Fields(4).Value})
                myRst.MoveNext()
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected row tStep places.
    ''' </summary>
    Private Sub moveRow(tStep As Integer)
        Dim i As Integer = lstFavorites.SelectedIndex
        ' Nothing selected, or a move past either end, does nothing: with 4 rows, Down on index 3
        ' gives 4, which is not below Count.
        If i < 0 Or i + tStep < 0 Or i + tStep >= lstFavorites.Items.Count Then Exit Sub
        Dim tRow As Object = lstFavorites.Items(i)
        lstFavorites.Items.RemoveAt(i)
        ' Removing first shifts the later rows up, yet i + tStep still lands right: Down on index
        ' 1 removes it and inserts at 2, after the row that was at 2.
        lstFavorites.Items.Insert(i + tStep, tRow)
        lstFavorites.SelectedIndex = i + tStep
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        moveRow(-1)
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        moveRow(1)
    End Sub

    Private Sub btnRename_Click(sender As Object, e As EventArgs) Handles btnRename.Click
        Dim i As Integer = lstFavorites.SelectedIndex
        If i < 0 Then Exit Sub
        Dim tRow As favRow = lstFavorites.Items(i)
        Dim tLabel As String = InputBox("New name:", "Rename", tRow.tLabel)
        ' InputBox returns an empty string when cancelled, so Cancel and a blank name both leave
        ' the label as it was.
        If Len(Trim(tLabel)) = 0 Then Exit Sub
        tRow.tLabel = tLabel
        ' Setting the item again makes the list show the new text.
        lstFavorites.Items(i) = tRow
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If lstFavorites.SelectedIndex >= 0 Then lstFavorites.Items.RemoveAt(lstFavorites.SelectedIndex)
    End Sub

    Private Sub btnSeparator_Click(sender As Object, e As EventArgs) Handles btnSeparator.Click
        ' A separator is a "Sep" row with tID -1, placed below the selected row or at the end. Its
        ' label "-" makes the lists that add tLabel as an item (Easy Access > Favorites) show a line.
        Dim i As Integer = lstFavorites.SelectedIndex + 1
        ' With nothing selected, SelectedIndex is -1, so i is 0 and the separator is appended.
        If i = 0 Then i = lstFavorites.Items.Count
        ' tFavorite is Count + 1, taken before the insert: with 5 rows it is 6.
        lstFavorites.Items.Insert(i, New favRow With {.tID = -1, .tType = "Sep", .tFavorite = lstFavorites.Items.Count + 1, .tLabel = "-", .tItemType = 0})
        lstFavorites.SelectedIndex = i
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Favorites has no key of its own, so the table is written again from the list: the rows
    ''' in list order, tOrder 0, 1, 2 ...
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' The table is emptied before the inserts. Close runs only after every row is written,
            ' so a failure leaves the dialog open.
            newCommand("DELETE FROM Favorites").Execute()
            ' Each row is written with tOrder = i, its list position, so Load's ORDER BY tOrder
            ' brings back this order.
            For i As Integer = 0 To lstFavorites.Items.Count - 1
                Dim tRow As favRow = lstFavorites.Items(i)
                Dim tCmd As ADODB.Command = newCommand("INSERT INTO Favorites (tID, tType, tFavorite, tLabel, tItemType, tOrder) VALUES (?, ?, ?, ?, ?, ?)")
                tCmd.Parameters.Append(tCmd.CreateParameter("tID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, tRow.tID))
                tCmd.Parameters.Append(tCmd.CreateParameter("tType", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, tRow.tType))
                tCmd.Parameters.Append(tCmd.CreateParameter("tFavorite", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, tRow.tFavorite))
                tCmd.Parameters.Append(tCmd.CreateParameter("tLabel", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, tRow.tLabel))
                tCmd.Parameters.Append(tCmd.CreateParameter("tItemType", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, tRow.tItemType))
                tCmd.Parameters.Append(tCmd.CreateParameter("tOrder", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, i))
                tCmd.Execute()
            Next
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

End Class
