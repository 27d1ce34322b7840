' A dialog that adds, edits, soft-deletes or restores one item row in the Fils table, with the
' action picked by the shared inputAction value set before it opens. On load, initVars fills the
' name and value boxes from the selected tree node, the recycle view's selected node, or the last
' dragged text. OK validates the name, writes through the shared myCmd, mirrors the change in
' frmTree, calls backToPlace and closes. Closing defers Dispose. Drag-and-drop handlers on both
' boxes let dropped text replace their contents.
Imports System.ComponentModel

Public Class frmManageItems

    ''' <summary>
    ''' Set True only while the Load handler runs and back to False when it finishes; nothing else
    ''' in this form reads it.
    ''' </summary>
    Public formLoad As Boolean

#Region "Validating data"

    ''' <summary>
    ''' Cancel touches neither the database nor the tree, but the Closing handler still schedules
    ''' disposal.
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
    ''' Only the name is required; the value may be empty. For example, a name of "   " trims to
    ''' length 0, so the message shows and False is returned.
    ''' </summary>
    Private Function validateForm() As Boolean

        validateForm = True

        If Len(Trim(txtName.Text)) = 0 Then
            MsgBox("Enter item name.")
            validateForm = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' The database write runs before the tree update. Because the DB methods rethrow, a failed
    ''' write skips the tree change, backToPlace and Close, so the dialog stays open. Restore does
    ''' no database work here; that is left to frmTree.restoreItem.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If (validateForm()) Then
                Select Case inputAction
                    Case tAction.addItem
                        addItemDB()
                        frmTree.addToTree(3) 'Basic item image
                    ' A dropped-text add is saved exactly like a plain add, and addItemDB then
                    ' switches inputAction to addItem.
                    Case tAction.addClip
                        addItemDB()
                        frmTree.addToTree(3) 'Basic item image
                    Case tAction.editItem
                        editItemDB()
                        frmTree.editTree()
                    Case tAction.addClipEdit
                        editItemDB()
                        frmTree.editTree()
                    Case tAction.removeItem
                        removeItemDB()
                        frmTree.removeTree()
                    Case tAction.restore
                        frmTree.restoreItem(selectedGrpIndex)
                End Select

                backToPlace()
                Me.Close()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a new row under the group selectedGrpIndex. Single quotes are doubled so they
    ''' survive the SQL literal, so it's becomes it''s.
    ''' </summary>
    Private Sub addItemDB()

        Try
            itemName = txtName.Text
            ' itemValue keeps the doubled-quote text, while itemName keeps the raw text and is
            ' escaped only inside the statement.
            itemValue = Replace(txtValue.Text, "'", "''")
            inputAction = tAction.addItem
            Dim strTemp As String = "INSERT INTO Fils ( parentID, filLabel, filValue) VALUES ( " & selectedGrpIndex & ",'" & Replace(itemName, "'", "''") & "','" & itemValue & "')"
            myCmd.CommandText = strTemp
            myRst = myCmd.Execute()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            ' Rethrown so btnOK_Click's catch skips the tree update and leaves the form open.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites both the label and the value of the row selectedItemIndex in one UPDATE. Unlike
    ''' addItemDB, both globals keep the raw unescaped text.
    ''' </summary>
    Private Sub editItemDB()

        Try
            ' An addClipEdit save is recorded afterwards as a plain edit.
            inputAction = tAction.editItem
            itemName = txtName.Text
            itemValue = txtValue.Text
            'merge both 'Item Value' and 'Item Name' in 1 step...

            Dim strTemp As String = ""
            strTemp = "UPDATE Fils SET filLabel = '" & Replace(txtName.Text, "'", "''") & "' , filValue = '" & Replace(txtValue.Text, "'", "''") & "'  WHERE filID = " & selectedItemIndex
            myCmd.CommandText = strTemp
            myRst = myCmd.Execute()
            'must update favorites in event... [favorites] saved & referenced by [fav_label] upon startup...
            updateFavoriteLabel(txtName.Text, "Fil", selectedItemIndex)
            'treeview will update in 'editTree' function...

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Marks the row deleted with a qDELETED flag of -1 and keeps it in the table, so the recycle
    ''' view can still list it for the restore action.
    ''' </summary>
    Private Sub removeItemDB()
        '12.09.2023 ::: no need to supply inputAction enumeration/value when deleting = leave as is...
        Try
            Dim strTemp As String = "UPDATE Fils SET qDELETED = -1 WHERE filID = " & selectedItemIndex
            myCmd.CommandText = strTemp
            myRst = myCmd.Execute()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            Throw
        End Try

    End Sub


    ''' <summary>
    ''' Disposal is posted with BeginInvoke rather than called here, so it runs after the close has
    ''' finished.
    ''' </summary>
    Private Sub frmManageItems_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            ' Disposed once the dialog's message loop has ended: Mono never leaves the loop of a
            ' form disposed while it closes.
            BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

#End Region


#Region "Initialize"

    ''' <summary>
    ''' initVars runs after positioning, and the width is copied from frmTree last, so the dialog
    ''' always matches the tree form's width whatever the action.
    ''' </summary>
    Private Sub frmManageItems_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            formLoad = True
            setInitLocation(Me, frmTree, 80, 100)

            Call initVars()

            ''11.19.2023 ::: set to width of 'frmTree' so looks pretty whether open from 'editClip' or [treeView]...
            Me.Width = frmTree.Width

            formLoad = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    ''' <summary>
    ''' For addItem, the boxes keep their designer contents. Column 3 of a node's Tag holds the item
    ''' value. If the relevant tree has no selected node, the exception is logged and the form still
    ''' opens with only some fields filled.
    ''' </summary>
    Private Sub initVars()
        Try
            '************************************************************
            'Check Global Vars to see if need to be set
            '************************************************************
            If inputAction <> tAction.addItem Then
                ' A dropped-text add gets a default name, and the dragged text becomes the value.
                If inputAction = tAction.addClip Then
                    txtName.Text = "New Basic Item"
                    txtValue.Text = generalDragDroptext


                ElseIf inputAction = tAction.editItem Then
                    txtName.Text = frmTree.trvMain.SelectedNode.Text
                    txtValue.Text = frmTree.trvMain.SelectedNode.Tag(3).ToString
                ElseIf inputAction = tAction.removeItem Then
                    txtName.Text = frmTree.trvMain.SelectedNode.Text
                    txtValue.Text = frmTree.trvMain.SelectedNode.Tag(3).ToString
                    ' The remove and restore cases lock both boxes so OK acts on exactly the item
                    ' shown.
                    txtName.Enabled = False
                    txtValue.Enabled = False
                ElseIf inputAction = tAction.addClipEdit Then    ' Event supports an edit text name which is generated when the Drag and Drop produces the Simple Text Item with a space at the end
                    'provides option(Cancel/Save) to insert Simple Text Item into existing record without having to supply an edit name.
                    txtName.Text = frmTree.trvMain.SelectedNode.Text
                    ' Keeps the existing node name but puts the newly dragged text in place of the
                    ' stored value.
                    txtValue.Text = generalDragDroptext

                ElseIf inputAction = tAction.restore Then
                    ' Restore reads the recycle view's selection, not frmTree's.
                    txtName.Text = frmViewRecycle.trvRecycle.SelectedNode.Text
                    txtValue.Text = frmViewRecycle.trvRecycle.SelectedNode.Tag(3).ToString
                    txtName.Enabled = False
                    txtValue.Enabled = False

                    ' The relabel is the only visual cue that OK will restore rather than save.
                    btnOK.Text = "Restore"
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

#End Region


#Region "Handle Drag and Drop Txt Name"

    ''' <summary>
    ''' KeyState bit 8 is the Ctrl key, so Ctrl-drag offers Copy and any other drag offers Move.
    ''' Non-text data leaves Effect unset, so the drop is refused. The 3D border highlights the
    ''' target.
    ''' </summary>
    Private Sub txtName_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtName.DragEnter
        Try
            If (e.Data.GetDataPresent(DataFormats.Text)) Then
                If ((e.KeyState And 8) = 8) Then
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

    ''' <summary>
    ''' A drop replaces the whole box text rather than inserting at the caret, and the border is
    ''' reset even if the data is not text.
    ''' </summary>
    Private Sub txtName_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtName.DragDrop
        Try
            If (e.Data.GetDataPresent(DataFormats.Text)) Then
                txtName.Text = CStr(e.Data.GetData(DataFormats.Text))
            End If
            txtName.BorderStyle = BorderStyle.FixedSingle

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Restores the normal border when a drag leaves without dropping.
    ''' </summary>
    Private Sub txtName_DragLeave(sender As Object, e As EventArgs) Handles txtName.DragLeave
        Try
            txtName.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

#End Region


#Region "Handle Drag and Drop Txt Value"

    ''' <summary>
    ''' Same rules as the name box: Ctrl gives Copy, otherwise Move, and only text is accepted.
    ''' </summary>
    Private Sub txtValue_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtValue.DragEnter
        Try
            If (e.Data.GetDataPresent(DataFormats.Text)) Then
                If ((e.KeyState And 8) = 8) Then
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

    ''' <summary>
    ''' Replaces the whole value text with the dropped text and clears the highlight.
    ''' </summary>
    Private Sub txtValue_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles txtValue.DragDrop
        Try
            If (e.Data.GetDataPresent(DataFormats.Text)) Then
                txtValue.Text = CStr(e.Data.GetData(DataFormats.Text))
            End If
            txtValue.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the highlight when the drag leaves the value box without dropping.
    ''' </summary>
    Private Sub txtValue_DragLeave(sender As Object, e As EventArgs) Handles txtValue.DragLeave
        Try
            txtValue.BorderStyle = BorderStyle.FixedSingle
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

#End Region

End Class
