Imports System.ComponentModel
Imports System.Windows.Forms
Public Class frmManageWebItems

    ''' <summary>
    ''' Only closes the form; the Closing handler then disposes it, so nothing entered is saved.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Returns True unless a box is blank after trimming. The name is checked first, so only one
    ''' message is shown. For example, a name of "   " gives Len(Trim(...)) = 0, shows "Enter item
    ''' name." and returns False without checking the address.
    ''' </summary>
    Private Function validateForm() As Boolean
        validateForm = True
        If Len(Trim(txtName.Text)) = 0 Then
            MsgBox("Enter item name.")
            validateForm = False
        ElseIf Len(Trim(txtValue.Text)) = 0 Then
            MsgBox("Enter website address.")
            validateForm = False
        End If
    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' The database write runs before the tree update. The DB helpers rethrow on failure,
            ' so a failed write reaches the Catch below: the tree stays unchanged and the form
            ' stays open.
            If validateForm() Then
                Select Case inputAction
                    ' A dropped clip and a typed item take the same insert path; they differ only
                    ' in how initVars filled the boxes.
                    Case tAction.addClip
                        addItemDB()
                        frmTree.addWebToTree(5)
                    Case tAction.addItem
                        addItemDB()
                        frmTree.addWebToTree(5)
                    Case tAction.addClipEdit
                        editItemDB()
                        frmTree.editTree()
                    Case tAction.editItem
                        editItemDB()
                        frmTree.editTree()
                    Case tAction.removeItem
                        removeItemDB()
                        frmTree.removeTree()
                    Case tAction.restore
                        ' Restore runs no SQL here and hands the group index to frmTree.
                        frmTree.restoreItem(selectedGrpIndex)
                End Select
                ' Reached only after validation and the chosen action succeed, so a blank field
                ' keeps the dialog open.
                backToPlace()
                Me.Close()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub


    Private Sub addItemDB()
        Try
            ' These shared fields keep the entered name and address after the form closes.
            itemName = txtName.Text
            itemValue = txtValue.Text
            ' Sets the shared action to addItem, so an addClip request is recorded as addItem from
            ' here on.
            inputAction = tAction.addItem
            ' Single quotes are doubled to stay inside the SQL literals, so O'Brien becomes
            ' 'O''Brien'. CInt turns the group index into a bare number, and itemType is always 1
            ' for items added here.
            Dim sql As String = "INSERT INTO Fils (parentID, filLabel, filValue, itemType) VALUES ( " & CInt(selectedGrpIndex) & ",'" & Replace(itemName, "'", "''") & "','" & Replace(itemValue, "'", "''") & "' , 1)"
            With myCmd
                .CommandText = sql
                myRst = .Execute()
            End With
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            ' Rethrown so btnOK_Click skips the tree update and does not close.
            Throw
        End Try
    End Sub

    Private Sub editItemDB()
        Try
            ' An addClipEdit request is likewise recorded as editItem.
            inputAction = tAction.editItem
            itemName = txtName.Text
            itemValue = txtValue.Text
            Dim sql As String
            sql = ""
            ' Both label and address are rewritten for the row whose filID is the selected item
            ' index, with quotes doubled as in addItemDB.
            sql = "UPDATE Fils SET " &
                "filLabel = '" & Replace(txtName.Text, "'", "''") & "' , " &
                "filValue = '" & Replace(txtValue.Text, "'", "''") & "' " &
                " WHERE filID = " & CInt(selectedItemIndex)
            With myCmd
                .CommandText = sql
                myRst = .Execute()
            End With
            ' Runs only if the UPDATE did not throw, so the favourite label follows the stored
            ' name.
            updateFavoriteLabel(txtName.Text, "Fil", selectedItemIndex)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            Throw
        End Try
    End Sub

    Private Sub removeItemDB()
        Try
            Dim sql As String
            ' The row is kept and only flagged with qDELETED = -1 instead of being removed.
            sql = "UPDATE Fils SET qDELETED = -1" & " WHERE   filID = " & CInt(selectedItemIndex)
            With myCmd
                .CommandText = sql
                myRst = .Execute()
            End With
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            Throw
        End Try
    End Sub

    Private Sub frmManageWebItems_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        Try
            ' Closing the form disposes it, so a closed instance cannot be shown again.
            ' Disposed once the dialog's message loop has ended: Mono never leaves the loop of a
            ' form disposed while it closes.
            BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub frmManageWebItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Positions the dialog relative to frmTree before the boxes are filled.
            setInitLocation(Me, frmTree, 80, 100)
            initVars()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub initVars()
        Try
            Me.AllowDrop = True
            txtValue.AllowDrop = True
            ' For addItem both boxes stay empty for the user to type in.
            If Not inputAction = tAction.addItem Then
                If inputAction = tAction.addClip Then
                    txtName.Text = "New Website Item"
                    ' A clip drop prefills the address from the shared drag text under a default
                    ' name.
                    txtValue.Text = generalDragDroptext
                ElseIf inputAction = tAction.editItem Then
                    ' Tag is indexed at 3 for the stored address, so the selected node must carry
                    ' that tag. If no node is selected, the exception is caught and logged and the
                    ' boxes keep what they had.
                    txtName.Text = frmTree.trvMain.SelectedNode.Text
                    txtValue.Text = frmTree.trvMain.SelectedNode.Tag(3).ToString
                ElseIf inputAction = tAction.removeItem Then
                    txtName.Text = frmTree.trvMain.SelectedNode.Text
                    txtValue.Text = frmTree.trvMain.SelectedNode.Tag(3).ToString
                    ' Removal and restore disable both boxes, so the user only confirms the shown
                    ' values.
                    txtName.Enabled = False
                    txtValue.Enabled = False
                ElseIf inputAction = tAction.addClipEdit Then
                    txtName.Text = frmTree.trvMain.SelectedNode.Text
                    txtValue.Text = generalDragDroptext
                ElseIf inputAction = tAction.restore Then
                    ' Restore reads from the recycle tree, not the main tree.
                    txtName.Text = frmViewRecycle.trvRecycle.SelectedNode.Text
                    txtValue.Text = frmViewRecycle.trvRecycle.SelectedNode.Tag(3).ToString
                    txtName.Enabled = False
                    txtValue.Enabled = False
                    btnOK.Text = "Restore"
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtName_DragEnter(sender As Object, e As DragEventArgs) Handles txtName.DragEnter
        Try
            If (e.Data.GetDataPresent(DataFormats.Text)) Then
                ' Bit 8 of KeyState is the Ctrl key, so dragging with Ctrl held copies and
                ' otherwise moves. The 3D border marks the box as a drop target until the drop or
                ' a leave resets it.
                If (e.KeyState And 8) = 8 Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.Move
                End If
                txtName.BorderStyle = BorderStyle.Fixed3D
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtName_DragDrop(sender As Object, e As DragEventArgs) Handles txtName.DragDrop
        Try
            If (e.Data.GetDataPresent(DataFormats.Text)) Then
                ' GetData returns an Object that is converted implicitly to the box's text,
                ' replacing whatever was there.
                txtName.Text = e.Data.GetData(DataFormats.Text)
            End If
            ' Reset even when no text arrived, so the highlight never sticks after a drop.
            txtName.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtName_DragLeave(sender As Object, e As EventArgs) Handles txtName.DragLeave
        Try
            txtName.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtValue_DragEnter(sender As Object, e As DragEventArgs) Handles txtValue.DragEnter
        Try
            If (e.Data.GetDataPresent(DataFormats.Text)) Then
                ' The address box offers every effect whatever keys are held, unlike the name box.
                e.Effect = DragDropEffects.All
                txtValue.BorderStyle = BorderStyle.Fixed3D
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtValue_DragDrop(sender As Object, e As DragEventArgs) Handles txtValue.DragDrop
        Try
            If (e.Data.GetDataPresent(DataFormats.Text)) Then
                txtValue.Text = e.Data.GetData(DataFormats.Text)
            End If
            txtValue.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtValue_DragLeave(sender As Object, e As EventArgs) Handles txtValue.DragLeave
        ' Logs each time a drag leaves the address box, before the border is reset.
        Console.WriteLine("--drag leave value-------------------")
        Try
            txtValue.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtValue_GiveFeedback(sender As Object, e As GiveFeedbackEventArgs) Handles txtValue.GiveFeedback
        ' GiveFeedback is raised on the drag source; turning off the default cursors and setting
        ' the arrow hides the usual copy/move cursor while dragging from this box.
        e.UseDefaultCursors = False
        Cursor.Current = Cursors.Default
    End Sub
End Class
