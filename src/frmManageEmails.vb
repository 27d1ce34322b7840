' Dialog for adding, editing, soft-deleting or restoring one email entry in the Fils table and
' mirroring that change in frmTree's tree. On load it places itself relative to frmTree and fills
' its two fields according to inputAction, reading the selected node of frmTree or frmViewRecycle.
' On OK it validates, writes through the shared myCmd, updates frmTree, calls backToPlace and
' closes. The state it uses lives outside this class: inputAction, selectedGrpIndex,
' selectedItemIndex, itemName, itemValue, generalDragDroptext, myCmd and myRst. Both text boxes
' also accept dropped text.
Imports System.Reflection.Assembly
Imports System.Text.RegularExpressions

Public Class frmManageEmails
    ''' <summary>
    ''' Closing the form raises the Closing handler, which schedules the Dispose.
    ''' </summary>
    Private Sub btnCancel_Click( sender As Object,  e As EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Function validateForm() As Boolean
        Dim rVal As Boolean = True

        If (Len(Trim(txtName.Text)) = 0) Then
            MsgBox("Enter item name.")
            rVal = False
        ElseIf (Len(Trim(txtValue.Text)) = 0) Then
            MsgBox("Enter email.")
            rVal = False
        ElseIf (IsEmail(txtValue.Text) = False) Then
            MsgBox("Enter valid email.")
            rVal = False
        End If

        Return rVal
    End Function


    ''' <summary>
    ''' Validation runs for every action, including remove and restore, so an entry whose stored
    ''' value fails IsEmail cannot be removed or restored here. The database call comes before the
    ''' tree call, so if it throws, the Catch below logs the error and the tree, backToPlace and
    ''' Close are all skipped.
    ''' </summary>
    Private Sub btnOK_Click( sender As Object,  e As EventArgs) Handles btnOK.Click
        Try
            If (validateForm() = True) Then
                Select Case inputAction
                    Case tAction.addItem
                        ' addItemDB resets inputAction to addItem before addToTree runs, so the
                        ' addClip branch reaches the tree as an addItem. editItemDB does the same
                        ' with editItem.
                        addItemDB()
                        frmTree.addToTree(17)
                    Case tAction.addClip
                            addItemDB()
                            frmTree.addToTree(17)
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
                        ' Restore makes no database call here; frmTree.restoreItem does all the
                        ' work for the group in selectedGrpIndex.
                        frmTree.restoreItem(selectedGrpIndex)

                End Select

                backToPlace() : Me.Close()
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a row under the group selectedGrpIndex, typed as itemTypes.email. Single quotes are
    ''' doubled for SQL, so O'Brien becomes O''Brien. itemValue keeps the doubled form after this
    ''' method, while itemName keeps the raw text.
    ''' </summary>
    Private Sub addItemDB()
        Try
            itemName = txtName.Text
            itemValue = Replace(txtValue.Text, "'", "''")
            inputAction = tAction.addItem

            ' itemTypes.email is concatenated as its numeric value, not quoted.
            Dim SQL As String = "INSERT INTO Fils (parentID, filLabel, filValue, itemType) VALUES ( " &
               selectedGrpIndex & ",'" & Replace(itemName, "'", "''") & "','" & itemValue & "' , " & itemTypes.email & ")"

            myCmd.CommandText = SQL

            ' If Execute throws, the error is logged and passed on, so btnOK_Click leaves the tree
            ' as it was and the dialog open.
            myRst = myCmd.Execute

        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Unlike addItemDB, this stores itemName and itemValue without doubling quotes and escapes
    ''' only inside the SQL. The row is chosen by selectedItemIndex, not by the group.
    ''' </summary>
    Private Sub editItemDB()
        Try

            inputAction = tAction.editItem
            itemName = txtName.Text
            itemValue = txtValue.Text

            Dim SQL As String = ""

            SQL = "UPDATE Fils SET filLabel = '" & Replace(txtName.Text, "'", "''") & "' , filValue = '" & Replace(txtValue.Text, "'", "''") & "' " &
             " WHERE filID = " & selectedItemIndex

            myCmd.CommandText = SQL

            myRst = myCmd.Execute

            ' Runs only after the UPDATE succeeds. If Execute throws, the favourite label is left
            ' unchanged.
            Call updateFavoriteLabel(txtName.Text, "Fil", selectedItemIndex)

        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Flags the row with qDELETED = -1 instead of deleting it, so the row still exists for the
    ''' restore path.
    ''' </summary>
    Private Sub removeItemDB()
        Try
            Dim SQL As String = "UPDATE Fils SET qDELETED = -1 WHERE  " & _
                " filID = " & selectedItemIndex

            myCmd.CommandText = SQL

            myRst = myCmd.Execute

        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
            Throw
        End Try
    End Sub

    Private Sub frmManageEmails_Closing( sender As Object,  e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            ' Disposed once the dialog's message loop has ended: Mono never leaves the loop of a
            ' form disposed while it closes.
            BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub frmManageEmails_Load( sender As Object,  e As EventArgs) Handles MyBase.Load
        Try
            ' Positioning comes before initVars, so any exception from initVars leaves the form
            ' placed but with fields partly filled.
            setInitLocation(Me, frmTree, 80, 100)
            initVars()
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub


    ''' <summary>
    ''' addItem leaves both fields empty. Edit and remove read the label and Tag(3) of frmTree's
    ''' selected node; restore reads them from frmViewRecycle. With no selected node, the exception
    ''' is logged and the fields stay as they were.
    ''' </summary>
    Private Sub initVars()
        Try
            Me.AllowDrop = True
            txtValue.AllowDrop = True

            If inputAction = tAction.addItem Then

            ElseIf inputAction = tAction.addClip Then
                txtName.Text = "New eMail Item"
                txtValue.Text = generalDragDroptext
            ElseIf inputAction = tAction.editItem Then
                txtName.Text = frmTree.trvMain.SelectedNode.Text
                txtValue.Text = frmTree.trvMain.SelectedNode.Tag(3).ToString
            ElseIf inputAction = tAction.removeItem Then
                txtName.Text = frmTree.trvMain.SelectedNode.Text
                txtValue.Text = frmTree.trvMain.SelectedNode.Tag(3).ToString
                ' Remove and restore lock both fields, so OK acts on the record exactly as shown.
                txtName.Enabled = False
                txtValue.Enabled = False
            ElseIf inputAction = tAction.addClipEdit Then
                txtName.Text = frmTree.trvMain.SelectedNode.Text
                txtValue.Text = generalDragDroptext
            ElseIf inputAction = tAction.restore Then
                txtName.Text = frmViewRecycle.trvRecycle.SelectedNode.Text
                txtValue.Text = frmViewRecycle.trvRecycle.SelectedNode.Tag(3).ToString
                txtName.Enabled = False
                txtValue.Enabled = False
                btnOK.Text = "Restore"
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Function IsEmail(ByVal email As String) As Boolean
        Static emailExpression As Regex = _
                New Regex("^[_a-z0-9-]+(\.[a-z0-9-]+)*@[a-z0-9-]+(\.[a-z0-9-]+)*(\.[a-z]{2,})$", RegexOptions.IgnoreCase)
        Return emailExpression.IsMatch(email)
    End Function

    Private Sub txtName_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtName.DragEnter
        Try
            ' Only text drags are accepted. The Fixed3D border marks the box as a live target, and
            ' DragDrop or DragLeave restores FixedSingle.
            If e.Data.GetDataPresent(DataFormats.Text) Then
                If e.KeyState And 8 Then
                    ' CTRL is currently being held down
                    e.Effect = DragDropEffects.Copy
                Else
                    ' CTRL is not being held down
                    e.Effect = DragDropEffects.Move
                End If
                txtName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtName_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtName.DragDrop
        Try
            If e.Data.GetDataPresent(DataFormats.Text) Then
                ' GetData returns Object, and the assignment converts it to String implicitly.
                txtName.Text = e.Data.GetData(DataFormats.Text)
            End If
            ' The border is reset even when the dropped data holds no text.
            txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtName_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.DragLeave
        Try
            txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtValue_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtValue.DragEnter
        Try
            If e.Data.GetDataPresent(DataFormats.Text) Then
                ' The value box offers every effect and leaves the choice to the drag source,
                ' unlike the name box, which picks Copy or Move from the CTRL state.
                e.Effect = DragDropEffects.All
                txtValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End If
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtValue_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtValue.DragDrop
        Try
            If e.Data.GetDataPresent(DataFormats.Text) Then
                txtValue.Text = e.Data.GetData(DataFormats.Text)
            End If
            txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtValue_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.DragLeave
        Try
            txtValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Catch ex As Exception
            System.Console.WriteLine(ex.ToString, "Error")
            System.Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' GiveFeedback fires while txtValue is the drag source. Turning off the default cursors and
    ''' setting Cursors.Default keeps the plain arrow instead of the drop-effect cursors.
    ''' </summary>
    Private Sub txtValue_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles txtValue.GiveFeedback
        e.UseDefaultCursors = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

End Class
