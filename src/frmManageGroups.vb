Imports System.ComponentModel

''' <summary>
''' A dialog for one group in the Dirs table. The shared inputAction picks whether OK inserts,
''' renames, flags as deleted or restores it. selectedGrpIndex names the group, or the parent of a
''' new one. Each action writes the database first and then updates frmTree to match, and
''' backToPlace runs last.
''' </summary>
Public Class frmManageGroups

    ''' <summary>
    ''' The ParentID of the group being edited, removed or restored; removeGroup moves the tree
    ''' selection there once the group's node is gone.
    ''' </summary>
    Private tParentID As Integer

#Region "Validating data"

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            ' Close is all this does; the Closing handler below queues the Dispose.
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Trim makes a name of only spaces count as empty. On False the message has already been shown
    ''' and btnOK_Click leaves the dialog open.
    ''' </summary>
    Private Function validateForm() As Boolean

        validateForm = True

        If Len(Trim(txtName.Text)) = 0 Then
            MsgBox("Enter group name.")
            validateForm = False
        End If

    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If (validateForm()) Then
                ' The database step comes first in each case, so the globals it sets are in place
                ' for the frmTree call. The DB methods log and rethrow, so a failed write lands in
                ' the Catch below and skips the tree update, backToPlace and Close.
                Select Case inputAction
                    Case tAction.addGroup
                        addGroupDB()
                        frmTree.addToTree(1) 'Group image
                    Case tAction.editGroup
                        editGroupDB()
                        frmTree.editTree()
                    Case tAction.removeGroup
                        removeGroupDB()
                        frmTree.removeTree()
                        ' The group's node is gone, so backToPlace selects its parent.
                        selectedGrpIndex = tParentID
                    ' Restore writes nothing here; only frmTree.restoreItem is called, with the
                    ' group's own id.
                    Case tAction.restore
                        frmTree.restoreItem(selectedGrpIndex)
                End Select

                backToPlace()
                Me.Close()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' The combo box holds tDirEntries whose tID is the catID as text, so CInt turns it back into a
    ''' number. With no item selected, the cast gives Nothing and reading tID throws.
    ''' </summary>
    Private Function selectedCategory() As Integer
        selectedCategory = CInt(CType(cmbCategory.SelectedItem, tDirEntries).tID)
    End Function

    Private Sub addGroupDB()
        Try
            itemName = txtName.Text
            ' selectedGrpIndex is the parent here; the new group sits one level below it.
            Dim tLevel As Integer = frmTree.trvMain.Nodes.Find("Dir" & selectedGrpIndex, True)(0).Level + 1
            ' customSort and filter start at 0 for every new group. The four placeholders take
            ' name, category, parent and level in that order, because ADO matches ? parameters by
            ' position.
            Dim tCmd As ADODB.Command = newCommand("INSERT INTO Dirs (dirName, Category, ParentID, tLevel, customSort, filter ) VALUES (?, ?, ?, ?, 0, 0)")
            tCmd.Parameters.Append(tCmd.CreateParameter("dirName", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtName.Text))
            tCmd.Parameters.Append(tCmd.CreateParameter("Category", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, selectedCategory()))
            tCmd.Parameters.Append(tCmd.CreateParameter("ParentID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(selectedGrpIndex)))
            tCmd.Parameters.Append(tCmd.CreateParameter("tLevel", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, tLevel))
            myRst = tCmd.Execute()
            ' addToTree names the new node after lastDirID, so it must hold the new row's id.
            myCmd.CommandText = "SELECT TOP 1 dirID FROM Dirs ORDER BY dirID DESC"
            myRst = myCmd.Execute
            lastDirID = myRst.Fields(0).Value
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
            Throw
        End Try
    End Sub

    Private Sub editGroupDB()
        Try
            itemName = txtName.Text
            ' Only name and category change; ParentID and tLevel stay, so an edited group keeps
            ' its place in the tree.
            Dim tCmd As ADODB.Command = newCommand("UPDATE Dirs SET dirName = ?, Category = ? WHERE dirID = ?")
            tCmd.Parameters.Append(tCmd.CreateParameter("dirName", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtName.Text))
            tCmd.Parameters.Append(tCmd.CreateParameter("Category", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, selectedCategory()))
            tCmd.Parameters.Append(tCmd.CreateParameter("dirID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(selectedGrpIndex)))
            myRst = tCmd.Execute()
            updateFavoriteLabel(txtName.Text, "Dir", selectedGrpIndex)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
            Throw
        End Try
    End Sub

    Private Sub removeGroupDB()
        Try
            ' The row is flagged rather than deleted, so the recycle bin can restore it.
            Dim tCmd As ADODB.Command = newCommand("UPDATE Dirs SET qDELETED = -1 WHERE dirID = ?")
            ' selectedGrpIndex is the group itself here, unlike in addGroupDB, where it is the
            ' parent.
            tCmd.Parameters.Append(tCmd.CreateParameter("dirID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(selectedGrpIndex)))
            myRst = tCmd.Execute()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
            Throw
        End Try
    End Sub

    Private Sub frmManageGroups_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            ' Disposed once the dialog's message loop has ended: Mono never leaves the loop of a
            ' form disposed while it closes.
            BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

#End Region


#Region "Initialize"

    Private Sub frmManageGroups_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            setInitLocation(Me, frmTree, 80, 100)
            Call initVars()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Sub initVars()
        Try
            Dim tCategory As Integer = 13   'default category of new groups
            ' Each category becomes a tDirEntries built from its name and id, in name order. Its
            ' tID holds the id as text, which the loop at the end compares with CStr(tCategory).
            myCmd.CommandText = "SELECT catID, CategoryName FROM Categories ORDER BY CategoryName"
            myRst = myCmd.Execute
            Do While Not myRst.EOF
                cmbCategory.Items.Add(New tDirEntries(CStr(myRst.Fields(1).Value), CStr(myRst.Fields(0).Value)))
                myRst.MoveNext()
            Loop

            ' Every action but addGroup works on the group selectedGrpIndex names.
            If inputAction <> tAction.addGroup Then
                ' The group's row supplies its name, its category for the combo box and its
                ' ParentID, which btnOK_Click uses after a removal. selectedGrpIndex must name an
                ' existing row, since Fields is read with no EOF check.
                Dim tCmd As ADODB.Command = newCommand("SELECT dirName, Category, ParentID FROM Dirs WHERE dirID = ?")
                tCmd.Parameters.Append(tCmd.CreateParameter("dirID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(selectedGrpIndex)))
                myRst = tCmd.Execute()
                txtName.Text = CStr(myRst.Fields(0).Value)
                tCategory = CInt(myRst.Fields(1).Value)
                tParentID = CInt(myRst.Fields(2).Value)
                ' Remove and restore only confirm, so name and category are locked; edit leaves
                ' both open.
                If inputAction = tAction.removeGroup Or inputAction = tAction.restore Then
                    txtName.Enabled = False
                    cmbCategory.Enabled = False
                End If
                If inputAction = tAction.restore Then btnOK.Text = "Restore"
            End If

            ' Selects the entry whose id equals tCategory: the group's own category, or 13 when
            ' adding. If no entry matches, nothing is selected and selectedCategory throws when OK
            ' is pressed.
            For Each tEntry As tDirEntries In cmbCategory.Items
                If tEntry.tID = CStr(tCategory) Then cmbCategory.SelectedItem = tEntry
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

#End Region

End Class
