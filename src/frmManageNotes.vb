Imports System.ComponentModel

''' <summary>
''' A dialog for one note in the Fils table, run the same way as frmManageGroups. inputAction
''' selects insert, update, flag as deleted or restore. selectedGrpIndex is the parent group of a
''' new note, and selectedItemIndex is the note being edited, removed or restored. The clip actions
''' fill the text from generalDragDroptext and then go through the addItem or editItem path.
''' </summary>
Public Class frmManageNotes

#Region "Validating data"

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Function validateForm() As Boolean

        validateForm = True

        ' A name of only spaces fails; the note text may be empty.
        If Len(Trim(txtName.Text)) = 0 Then
            MsgBox("Enter item name.")
            validateForm = False
        End If

    End Function

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If (validateForm()) Then
                ' addClip shares the insert with addItem, and addClipEdit shares the update with
                ' editItem. The DB step runs first, and a rethrown failure skips the tree step,
                ' backToPlace and Close.
                Select Case inputAction
                    Case tAction.addItem, tAction.addClip
                        addItemDB()
                        frmTree.addToTree(11) 'Note image
                    Case tAction.editItem, tAction.addClipEdit
                        editItemDB()
                        frmTree.editTree()
                    Case tAction.removeItem
                        removeItemDB()
                        frmTree.removeTree()
                    Case tAction.restore
                        ' Restore writes nothing here and passes selectedGrpIndex, not
                        ' selectedItemIndex, to restoreItem.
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

    Private Sub addItemDB()
        Try
            itemName = txtName.Text
            ' addToTree adds a node only for addItem, so addClip is stored as addItem.
            inputAction = tAction.addItem
            ' The note's text lives in longNote; filValue stays an empty string.
            Dim tCmd As ADODB.Command = newCommand("INSERT INTO Fils (parentID, filLabel, filValue, itemType, longNote) VALUES (?, ?, '', 4, ?)")
            ' selectedGrpIndex is the group the note goes under.
            tCmd.Parameters.Append(tCmd.CreateParameter("parentID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(selectedGrpIndex)))
            tCmd.Parameters.Append(tCmd.CreateParameter("filLabel", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtName.Text))
            ' The size is the text length plus 1, so it is never zero: empty text gives 1, and a
            ' 500-character note gives 501.
            tCmd.Parameters.Append(tCmd.CreateParameter("longNote", ADODB.DataTypeEnum.adLongVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtValue.Text) + 1, txtValue.Text))
            myRst = tCmd.Execute()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
            Throw
        End Try
    End Sub

    Private Sub editItemDB()
        Try
            ' editTree updates a node only for editItem, so addClipEdit is stored as editItem.
            inputAction = tAction.editItem
            itemName = txtName.Text
            Dim tCmd As ADODB.Command = newCommand("UPDATE Fils SET filLabel = ?, longNote = ? WHERE filID = ?")
            tCmd.Parameters.Append(tCmd.CreateParameter("filLabel", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtName.Text))
            tCmd.Parameters.Append(tCmd.CreateParameter("longNote", ADODB.DataTypeEnum.adLongVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(txtValue.Text) + 1, txtValue.Text))
            ' The note is found by its own id, selectedItemIndex, while the insert uses the group
            ' id.
            tCmd.Parameters.Append(tCmd.CreateParameter("filID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(selectedItemIndex)))
            myRst = tCmd.Execute()
            updateFavoriteLabel(txtName.Text, "Fil", selectedItemIndex)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
            Throw
        End Try
    End Sub

    Private Sub removeItemDB()
        Try
            ' As with groups, a removed note is only flagged with qDELETED = -1 and its row stays.
            Dim tCmd As ADODB.Command = newCommand("UPDATE Fils SET qDELETED = -1 WHERE filID = ?")
            tCmd.Parameters.Append(tCmd.CreateParameter("filID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(selectedItemIndex)))
            myRst = tCmd.Execute()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
            Throw
        End Try
    End Sub

    Private Sub frmManageNotes_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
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

    Private Sub frmManageNotes_Load(sender As Object, e As EventArgs) Handles Me.Load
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
            ' A new clip note reads nothing from the database: the dragged text becomes its body,
            ' and the user can still rename it before OK. A plain addItem also reads nothing and
            ' opens with both boxes as the designer left them.
            If inputAction = tAction.addClip Then
                txtName.Text = "New Note Item"
                txtValue.Text = generalDragDroptext
            ElseIf inputAction <> tAction.addItem Then
                ' The note is read by selectedItemIndex: some callers (Fast Forms, recycle bin)
                ' open it without selecting it in the tree.
                Dim tCmd As ADODB.Command = newCommand("SELECT filLabel, longNote FROM Fils WHERE filID = ?")
                ' selectedItemIndex must name an existing row, since the fields are read with no
                ' EOF check.
                tCmd.Parameters.Append(tCmd.CreateParameter("filID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, CInt(selectedItemIndex)))
                myRst = tCmd.Execute()
                txtName.Text = CStr(myRst.Fields(0).Value)
                ' A NULL longNote leaves txtValue unchanged instead of failing in CStr.
                If Not IsDBNull(myRst.Fields(1).Value) Then txtValue.Text = CStr(myRst.Fields(1).Value)

                ' addClipEdit keeps the stored label but replaces the stored text with the dragged
                ' text, which OK then writes over longNote.
                If inputAction = tAction.addClipEdit Then
                    txtValue.Text = generalDragDroptext
                ElseIf inputAction = tAction.removeItem Or inputAction = tAction.restore Then
                    ' Remove and restore only confirm: the name is disabled and the text
                    ' read-only, so it can still be selected and copied.
                    txtName.Enabled = False
                    txtValue.ReadOnly = True
                End If
                If inputAction = tAction.restore Then btnOK.Text = "Restore"
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

#End Region

End Class
