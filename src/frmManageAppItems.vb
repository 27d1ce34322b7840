' Provides a dialog for adding, editing, removing or restoring a file or folder item in frmTree's
' tree, with a name box and a location box. On load, initVars fills and locks the controls
' according to the shared inputAction. On OK, validateForm checks both boxes, then addItemDB,
' editItemDB or removeItemDB writes to the Fils table through the shared myCmd before the matching
' frmTree method updates the tree. The indexes, the command object and the drop text are shared
' state, so inputAction and the selection must be set before the form is shown. Both boxes also
' accept dropped text.
Imports System.ComponentModel

Public Class frmManageAppItems

#Region "Form - To/From"

    'Closes the form
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            ' Closing goes through frmManageAppItems_Closing, which queues disposal, so this path
            ' makes no database or tree change.
            Me.Close()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

#End Region

#Region "User Inputs-PROCESS"
    '-------------User Inputs-------------
    'Validate form entries
    Private Function validateForm() As Boolean
        Try
            ' Starts True and each failed check sets it False; whitespace-only input such as "   "
            ' trims to length 0 and fails.
            validateForm = True

            'ENSURE A NAME IS ENTERED
            If Len(Trim(txtName.Text)) = 0 Then
                MsgBox("Enter item name.")
                validateForm = False
                ' Leaving here shows at most one message, so a blank name hides a blank location
                ' until the next click.
                Exit Function
            End If

            'ENSURE THE APPLICATION LOCATION IS SPECIFIED.
            If Len(Trim(txtValue.Text)) = 0 Then
                MsgBox("Enter file location.")
                validateForm = False
            End If

        Catch ex As Exception
            ' An unexpected error counts as invalid, so btnOK_Click does nothing.
            validateForm = False
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try

    End Function

#End Region

#Region "DB Operations"

    'Processes user input after clicking the OK button
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If validateForm() = True Then
                ' Each case writes the database before touching the tree. A write that throws
                ' lands in the Catch below, which skips the tree update, backToPlace and Close, so
                ' the dialog stays open. restore runs no database code here and leaves the work to
                ' frmTree.restoreItem.
                Select Case inputAction

                    Case tAction.addItem
                        addItemDB()
                        frmTree.addWebToTree(9)

                    Case tAction.addClip
                        addItemDB()
                        frmTree.addWebToTree(9)

                    Case tAction.editItem
                        editItemDB()
                        frmTree.editTree()

                    Case tAction.removeItem
                        removeItemDB()
                        frmTree.removeTree()

                    Case tAction.addClipEdit
                        editItemDB()
                        frmTree.editTree()

                    Case tAction.restore
                        frmTree.restoreItem(CInt(selectedGrpIndex))

                End Select
                ' Reached after every valid submission, restore included.
                backToPlace()
                Me.Close()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    'Adds item to database
    Private Sub addItemDB()
        Try
            'Insert a record and say what is inserted...
            itemName = txtName.Text
            itemValue = txtValue.Text
            ' Resets inputAction to addItem even when called for addClip, so anything reading it
            ' afterward sees addItem.
            inputAction = tAction.addItem

            ' Doubling single quotes keeps the text inside the SQL literals: Bob's Files becomes
            ' 'Bob''s Files'. The new row's parent is selectedGrpIndex.
            Dim sSQL As String = "INSERT INTO Fils (parentID, filLabel, filValue, itemType) VALUES ( " & selectedGrpIndex & ",'" & Replace(itemName, "'", "''") & "','" & Replace(itemValue, "'", "''") & "' , 3)"
            myCmd.CommandText = sSQL
            myRst = myCmd.Execute()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            ' Rethrowing is what lets btnOK_Click skip the tree update and keep the dialog open.
            Throw
        End Try
    End Sub

    'Updates item in the database
    Private Sub editItemDB()
        Try
            ' As in addItemDB, inputAction ends as editItem even when the call came from
            ' addClipEdit.
            inputAction = tAction.editItem

            itemName = txtName.Text
            itemValue = txtValue.Text

            'update and say what is updated...
            Dim sSQL As String = ""
            sSQL = "UPDATE Fils SET filLabel = '" & Replace(txtName.Text, "'", "''") & "' , filValue = '" & Replace(txtValue.Text, "'", "''") & "'  WHERE filID = " & selectedItemIndex
            myCmd.CommandText = sSQL
            myRst = myCmd.Execute()

            ' Keeps a favorite's label in step with the new name, keyed by "Fil" and the item ID;
            ' it is reached only if the UPDATE did not throw.
            Call updateFavoriteLabel(txtName.Text, "Fil", CInt(selectedItemIndex))

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            Throw
        End Try

    End Sub

    'Removes item from Db
    Private Sub removeItemDB()
        Try

            'Mark the item as deleted (qDELETED = -1) to not show it in the list.
            Dim sSQL = "UPDATE Fils SET qDELETED = -1 WHERE filID = " & selectedItemIndex
            myCmd.CommandText = sSQL
            myRst = myCmd.Execute()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

            ' Rethrown so the tree node is not removed when the update fails.
            Throw
        End Try
    End Sub

#End Region

#Region "Form Load and Closing"

    'Things to do when Form is closing
    Private Sub frmManageAppItems_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            ' Disposing on Closing means this instance is never shown again. Cancel's Close also
            ' ends here.
            ' Disposed once the dialog's message loop has ended: Mono never leaves the loop of a
            ' form disposed while it closes.
            BeginInvoke(New MethodInvoker(AddressOf Dispose))

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    'Things to do when form is loading
    Private Sub frmManageAppItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The form is placed relative to frmTree with the offsets 80 and 100 before its boxes
            ' are filled.
            setInitLocation(Me, frmTree, 80, 100)
            initVars()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    'Initialize form text values
    Private Sub initVars()
        Try
            ' For addItem the boxes keep their designer values. If a needed SelectedNode is
            ' Nothing, the resulting exception is logged and the boxes stay unfilled.
            If inputAction = tAction.addItem Then
            ElseIf inputAction = tAction.addClip Then
                txtName.Text = "New File Item"
                txtValue.Text = generalDragDroptext

            ElseIf inputAction = tAction.editItem Then
                txtName.Text = frmTree.trvMain.SelectedNode.Text
                ' Element 3 of the node's Tag supplies the location shown for editing.
                txtValue.Text = frmTree.trvMain.SelectedNode.Tag(3).ToString

            ElseIf inputAction = tAction.removeItem Then
                txtName.Text = frmTree.trvMain.SelectedNode.Text
                txtValue.Text = frmTree.trvMain.SelectedNode.Tag(3).ToString

                ' The disabled boxes still pass validateForm because they were filled from the
                ' node, so OK can confirm the removal.
                txtName.Enabled = False
                txtValue.Enabled = False
            ElseIf inputAction = tAction.addClip Then
                txtName.Text = "New File Item"
                txtValue.Text = generalDragDroptext
            ElseIf inputAction = tAction.addClipEdit Then
                txtName.Text = frmTree.trvMain.SelectedNode.Text
                ' addClipEdit keeps the node's name but takes the location from the shared drop
                ' text.
                txtValue.Text = generalDragDroptext
            ElseIf inputAction = tAction.restore Then
                ' Restore reads from frmViewRecycle's tree, not frmTree.
                txtName.Text = frmViewRecycle.trvRecycle.SelectedNode.Text
                txtValue.Text = frmViewRecycle.trvRecycle.SelectedNode.Tag(3).ToString

                txtName.Enabled = False
                txtValue.Enabled = False

                btnOK.Text = "Restore Item"
                ' The location button is disabled because the restored item's location cannot be
                ' changed here.
                btnLocation.Enabled = False
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

#End Region

#Region "Drag and Drop Inputs"

    'To detect drag events on Name KPA - NAME
    Private Sub txtName_DragEnter(sender As Object, e As DragEventArgs) Handles txtName.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.Text) Then
                ' KeyState bit 8 is the Ctrl key, so a Ctrl-drag copies and a plain drag moves.
                If (e.KeyState And 8) = 8 Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.Move
                End If
                ' The 3D border marks the active drop target; DragDrop and DragLeave set it back
                ' to FixedSingle.
                txtName.BorderStyle = BorderStyle.Fixed3D
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    'Dropping text - into NAME KPA - NAME
    Private Sub txtName_DragDrop(sender As Object, e As DragEventArgs) Handles txtName.DragDrop
        Try
            If e.Data.GetDataPresent(DataFormats.Text) Then
                ' Dropped text replaces the box's content rather than appending to it.
                txtName.Text = e.Data.GetData(DataFormats.Text)
            End If

            ' Reset outside the If so the border returns even when the drop carried no text.
            txtName.BorderStyle = BorderStyle.FixedSingle

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    'To detect drag events on Name KPA - NAME
    Private Sub txtName_DragLeave(sender As Object, e As EventArgs) Handles txtName.DragLeave
        Try
            txtName.BorderStyle = BorderStyle.FixedSingle

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    'To detect drag events on value KPA - VALUE
    Private Sub txtValue_DragEnter(sender As Object, e As DragEventArgs) Handles txtValue.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.Text) Then
                ' Uses the same Ctrl rule as the name box.
                If (e.KeyState And 8) = 8 Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.Move
                End If
                txtValue.BorderStyle = BorderStyle.Fixed3D
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    'Dropping text - into value KPA - VALUE
    Private Sub txtValue_DragDrop(sender As Object, e As DragEventArgs) Handles txtValue.DragDrop
        Try
            If e.Data.GetDataPresent(DataFormats.Text) Then
                ' A dropped path replaces the location; validateForm still rejects it later if it
                ' is blank.
                txtValue.Text = e.Data.GetData(DataFormats.Text)
            End If

            txtValue.BorderStyle = BorderStyle.FixedSingle

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    'To detect drag events on value KPA - VALUE
    Private Sub txtValue_DragLeave(sender As Object, e As EventArgs) Handles txtValue.DragLeave
        Try
            txtValue.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    'Opens the file/folder dialog to select a location to add to the tree.
    Private Sub btnLocation_Click(sender As Object, e As EventArgs) Handles btnLocation.Click
        Try
            Dim MyFileFolderDialog As New FileFolderDialog
            ' The location text is replaced with SelectedPath once the dialog closes with OK.
            If MyFileFolderDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            txtValue.Text = MyFileFolderDialog.SelectedPath

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try

    End Sub
#End Region

End Class
