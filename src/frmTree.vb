' Keeps a tree view of groups and items in step with the database tables Dirs and Fils, and routes
' menu commands to the dialogs that add, edit or remove entries. Each node's Name is a prefix plus
' a database id (for example "Dir3" or "Fil42"), and getNodeType and getNodeNumber read the kind
' and the id back from that name. The menu handlers write the shared fields inputAction,
' selectedGrpIndex and selectedItemIndex before opening a dialog, and addToTree, editTree and
' removeTree read the same fields, so those fields must be set before any of these methods is
' called. Double-clicking an item acts on it according to its image index, and search results
' select nodes by name.
Partial Public Class frmTree
    Inherits System.Windows.Forms.Form

    'Clipboard vars
    Dim pasteNode As TreeNode

    Friend WithEvents trvMain As Windows.Forms.TreeView
    Friend WithEvents mnuClearSep As Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuClearSearch As Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtFind As Windows.Forms.ToolStripTextBox
    ''' <summary>
    ''' Each entry other than the fixed texts exposes a tID member that holds a node Name, which
    ''' cmbResults_SelectedIndexChanged uses to look up the node.
    ''' </summary>
    Friend WithEvents cmbResults As Windows.Forms.ToolStripComboBox
    Friend WithEvents cmbType As Windows.Forms.ToolStripComboBox

    ''' <summary>
    ''' Sets qDELETED back to 0 on the matching row, choosing the Dirs or Fils table from the node's
    ''' name; for example "Dir5" updates dirID 5. Only the database changes here, and the tree is
    ''' left as it is.
    ''' </summary>
    Private Sub undeleteNode(tNode As TreeNode)
        Try
            Dim mySQL As String = ""
            If getNodeType(tNode.Name) = "D" Then
                mySQL = "UPDATE Dirs SET qDELETED = 0 WHERE dirID = " & getNodeNumber(tNode.Name)
            Else 'is file
                mySQL = "UPDATE Fils SET qDELETED = 0  WHERE filID = " & getNodeNumber(tNode.Name)
            End If
            ' myCmd and myRst are shared, so each statement replaces the CommandText of the
            ' previous one.
            myCmd.CommandText = mySQL
            myRst = myCmd.Execute()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the shared fields for adding a group and then opens the group dialog, which reads
    ''' them.
    ''' </summary>
    Private Sub mnuAddGroups(sender As Object, e As EventArgs) Handles mnuMainAddGroup.Click
        Try
            inputAction = tAction.addGroup
            ' With nothing selected the root Nodes(0) becomes the target, so a click never works
            ' on a null selection.
            If trvMain.SelectedNode Is Nothing Then
                trvMain.SelectedNode = trvMain.Nodes(0)
            End If

            ' Groups can only nest under a group, so the selected group's id becomes the parent id
            ' in selectedGrpIndex.
            If getNodeType(trvMain.SelectedNode.Name) = "D" Then
                selectedGrpIndex = getNodeNumber(trvMain.SelectedNode.Name)
                frmManageGroups.ShowDialog()
            Else
                MsgBox("Cannot create group under item.")
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the new node from itemName and the given image index, and uses the next index as the
    ''' selected image. For a group the node takes the id lastDirID, so lastDirID must hold the new
    ''' group's id when this runs, and it is then moved one ahead.
    ''' </summary>
    Public Sub addToTree(tImageIndex As Integer)
        Try
            If inputAction = tAction.addGroup Then
                Dim nNode As New TreeNode
                nNode.Name = "Dir" & lastDirID
                nNode.Text = itemName
                nNode.ImageIndex = tImageIndex
                nNode.SelectedImageIndex = tImageIndex + 1
                nNode.Tag = getDirTag(lastDirID)
                ' Find searches every level (True) for the parent group. If no node has that name,
                ' indexing (0) throws, the catch logs the error and the tree stays unchanged.
                trvMain.Nodes.Find("Dir" & selectedGrpIndex, True)(0).Nodes.Add(nNode)
                lastDirID += 1
            ElseIf inputAction = tAction.addItem Then
                Dim nNode As New TreeNode
                ' getLastFilTag supplies the tag array, and its first element is the id that forms
                ' the name; for example an id of "42" gives "Fil42".
                Dim tTag() As String = getLastFilTag()
                nNode.Name = "Fil" & tTag(0).ToString
                nNode.Text = itemName
                nNode.Tag = tTag
                nNode.ImageIndex = tImageIndex
                nNode.SelectedImageIndex = tImageIndex + 1
                trvMain.Nodes.Find("Dir" & selectedGrpIndex, True)(0).Nodes.Add(nNode)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the addItem branch of addToTree but does not check inputAction, so the
    ''' caller decides that an item is being added.
    ''' </summary>
    Public Sub addWebToTree(tIndex As Integer)
        Try
            Dim nNode As New TreeNode
            Dim tTag() As String = getLastFilTag()

            nNode.Name = "Fil" & tTag(0).ToString
            nNode.Text = itemName
            nNode.Tag = tTag
            nNode.ImageIndex = tIndex
            nNode.SelectedImageIndex = tIndex + 1
            trvMain.Nodes.Find("Dir" & selectedGrpIndex, True)(0).Nodes.Add(nNode)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Same as addWebToTree, except that the image index is always tImageIndex.Img and its
    ''' successor.
    ''' </summary>
    Public Sub addImagetoTree()
        Try
            Dim nNode As New TreeNode
            Dim tTag() As String = getLastFilTag()

            nNode.Name = "Fil" & tTag(0).ToString
            nNode.Text = itemName
            nNode.Tag = tTag
            nNode.ImageIndex = tImageIndex.Img
            nNode.SelectedImageIndex = tImageIndex.Img + 1
            trvMain.Nodes.Find("Dir" & selectedGrpIndex, True)(0).Nodes.Add(nNode)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Records what is being edited in the shared fields and then opens the dialog that fits the
    ''' node's kind.
    ''' </summary>
    Private Sub mnuMainEditItem_Click(sender As Object, e As EventArgs) Handles mnuMainEditItem.Click
        Try
            If trvMain.SelectedNode Is Nothing Then
                MsgBox("Please select element to edit.")
                Exit Sub
            End If

            ' "Dir0" is the root group, and it cannot be edited.
            If trvMain.SelectedNode.Name = "Dir0" Then
                MsgBox("Cannot edit root.")
                Exit Sub
            End If


            If getNodeType(trvMain.SelectedNode.Name) = "D" Then
                inputAction = tAction.editGroup
                selectedGrpIndex = getNodeNumber(trvMain.SelectedNode.Name)
                selectedItemIndex = 0
                frmManageGroups.ShowDialog()
            Else
                inputAction = tAction.editItem
                ' An item's group is its parent node, so the parent's id goes into
                ' selectedGrpIndex and the item's own id into selectedItemIndex.
                selectedGrpIndex = getNodeNumber(trvMain.SelectedNode.Parent.Name)
                selectedItemIndex = getNodeNumber(trvMain.SelectedNode.Name)
                ' The image index serves as the item kind; an index that matches no case opens
                ' nothing. The image form opens with Show, so it does not block, while the others
                ' are modal.
                Select Case trvMain.SelectedNode.ImageIndex
                    Case tImageIndex.Item
                        frmManageItems.ShowDialog()
                    Case tImageIndex.WebItem
                        frmManageWebItems.ShowDialog()
                    Case tImageIndex.Img
                        frmManageImages.Show()
                    Case tImageIndex.App
                        frmManageAppItems.ShowDialog()
                    Case tImageIndex.Note
                        frmManageNotes.ShowDialog()
                    Case tImageIndex.Email
                        frmManageEmails.ShowDialog()
                    Case Else

                End Select
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Applies an edit made in a dialog: the node's text is set from itemName and its Tag is
    ''' reloaded from the database by id.
    ''' </summary>
    Public Sub editTree()
        Try
            If inputAction = tAction.editGroup Then
                Dim eNode As TreeNode
                eNode = trvMain.Nodes.Find("Dir" & selectedGrpIndex, True)(0)
                eNode.Text = itemName
                eNode.Tag = getDirTag(selectedGrpIndex)
            ElseIf inputAction = tAction.editItem Then
                ' Items are found by "Fil" plus selectedItemIndex; for example id 7 looks up
                ' "Fil7" anywhere in the tree.
                trvMain.Nodes.Find("Fil" & selectedItemIndex, True)(0).Text = itemName
                trvMain.Nodes.Find("Fil" & selectedItemIndex, True)(0).Tag = getFilTag(selectedItemIndex)
            End If
            ' Refresh redraws the tree so that the new text shows at once.
            trvMain.Refresh()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same routing as the edit handler but sets the remove actions, so the dialog that
    ''' opens performs a delete.
    ''' </summary>
    Private Sub mnuDeleteMain_Click(sender As Object, e As EventArgs) Handles mnuDeleteMain.Click

        Try
            If trvMain.SelectedNode Is Nothing Then
                MsgBox("Please select the element to delete")
                Exit Sub
            End If

            ' Deleting the root "Dir0" is refused, because every other node hangs from it.
            If trvMain.SelectedNode.Name = "Dir0" Then
                MsgBox("Cannot delete root item.")
                Exit Sub
            End If


            If getNodeType(trvMain.SelectedNode.Name) = "D" Then   'case of folder item
                inputAction = tAction.removeGroup
                selectedGrpIndex = getNodeNumber(trvMain.SelectedNode.Name)
                selectedItemIndex = 0
                frmManageGroups.ShowDialog()
            Else  'is not a folder item
                inputAction = tAction.removeItem
                selectedGrpIndex = getNodeNumber(trvMain.SelectedNode.Parent.Name)
                selectedItemIndex = getNodeNumber(trvMain.SelectedNode.Name)
                Select Case trvMain.SelectedNode.ImageIndex
                    Case tImageIndex.Item
                        frmManageItems.ShowDialog()
                    Case tImageIndex.WebItem
                        frmManageWebItems.ShowDialog()
                    Case tImageIndex.Img
                        frmManageImages.Show()
                    Case tImageIndex.App
                        frmManageAppItems.ShowDialog()
                    Case tImageIndex.Note
                        frmManageNotes.ShowDialog()
                    Case tImageIndex.Email
                        frmManageEmails.ShowDialog()
                    Case Else

                End Select

            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    ''' <summary>
    ''' Remove drops the node together with all of its child nodes from the view; the database is
    ''' not touched here.
    ''' </summary>
    Public Sub removeTree()
        Try
            If inputAction = tAction.removeGroup Then
                trvMain.Nodes.Find("Dir" & selectedGrpIndex, True)(0).Remove
            ElseIf inputAction = tAction.removeItem Then
                trvMain.Nodes.Find("Fil" & selectedItemIndex, True)(0).Remove
            End If
            ' The recycle view is reloaded only when a form of that type is already open, so a
            ' view on screen shows the newly deleted entry.
            If Application.OpenForms.OfType(Of frmViewRecycle).Any Then
                frmViewRecycle.loadFullTree()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' When an item is selected the new item goes into that item's parent group; for example,
    ''' selecting Fil7 under Dir3 sets selectedGrpIndex to 3.
    ''' </summary>
    Private Sub SimpleItemToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles mnuMainSimple.Click
        Try
            inputAction = tAction.addItem
            If trvMain.SelectedNode Is Nothing Then
                trvMain.SelectedNode = trvMain.Nodes(0)
            End If
            selectedGrpIndex = getNodeNumber(If(getNodeType(trvMain.SelectedNode.Name) = "D", trvMain.SelectedNode, trvMain.SelectedNode.Parent).Name)
            frmManageItems.ShowDialog()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuAddContact_Click(sender As Object, e As EventArgs)
        Try
            inputAction = tAction.addItem
            If trvMain.SelectedNode Is Nothing Then
                trvMain.SelectedNode = trvMain.Nodes(0)
            End If
            selectedGrpIndex = getNodeNumber(trvMain.SelectedNode.Name)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the group the same way but opens the web item form without blocking.
    ''' </summary>
    Private Sub WebsiteListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuMainWebsite.Click
        Try
            inputAction = tAction.addItem
            If trvMain.SelectedNode Is Nothing Then
                trvMain.SelectedNode = trvMain.Nodes(0)
            End If
            selectedGrpIndex = getNodeNumber(If(getNodeType(trvMain.SelectedNode.Name) = "D", trvMain.SelectedNode, trvMain.SelectedNode.Parent).Name)
            frmManageWebItems.Show()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the group the same way, and the image form opens without blocking.
    ''' </summary>
    Private Sub ImageItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuMainImage.Click
        Try
            inputAction = tAction.addItem
            If trvMain.SelectedNode Is Nothing Then
                trvMain.SelectedNode = trvMain.Nodes(0)
            End If
            selectedGrpIndex = getNodeNumber(If(getNodeType(trvMain.SelectedNode.Name) = "D", trvMain.SelectedNode, trvMain.SelectedNode.Parent).Name)
            frmManageImages.Show()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' The application item form opens without blocking after the target group has been resolved.
    ''' </summary>
    Private Sub mnuFileItem_Click(sender As Object, e As EventArgs) Handles mnuMainFile.Click
        Try
            inputAction = tAction.addItem
            If trvMain.SelectedNode Is Nothing Then
                trvMain.SelectedNode = trvMain.Nodes(0)
            End If
            selectedGrpIndex = getNodeNumber(If(getNodeType(trvMain.SelectedNode.Name) = "D", trvMain.SelectedNode, trvMain.SelectedNode.Parent).Name)
            frmManageAppItems.Show()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Walks from tNode through each following sibling and stores each node's current Index as
    ''' customSort. For example, a node at index 2 with two siblings after it leads to three updates
    ''' (2, 3, 4). Siblings before tNode are not rewritten, so callers pass the first node whose
    ''' position changed. An exception stops the walk, so later siblings keep their old values, and
    ''' the error is also written to errLogFile.
    ''' </summary>
    Private Sub updateCustomSort(tNode As TreeNode)
        Try
            Dim cNode As TreeNode = tNode
            Do While cNode IsNot Nothing
                Dim mySql As String
                'Rebuild Sort
                If getNodeType(cNode.Name) = "D" Then   'case of folder item
                    mySql = "Update Dirs SET  customSort = " & cNode.Index & " WHERE Dirs.dirID = " & getNodeNumber(cNode.Name)
                Else  'is not a folder item
                    mySql = "Update Fils SET customSort = " & cNode.Index & " WHERE Fils.filID = " & getNodeNumber(cNode.Name)
                End If
                myCmd.CommandText = mySql
                myRst = myCmd.Execute
                cNode = cNode.NextNode
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Hiding only minimises the window; NotifyIcon_DoubleClick brings it back through showWindow.
    ''' </summary>
    Private Sub mnuHide_Click(sender As Object, e As EventArgs) Handles mnuHide.Click
        Try
            WindowState = FormWindowState.Minimized
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Sub mnuOptions_Click(sender As Object, e As EventArgs) Handles mnuOptions.Click
        Try
            ' The wait cursor stays while the modal dialog is open and is reset once ShowDialog
            ' returns.
            Me.Cursor = Cursors.WaitCursor
            frmOptions.Tag = 0
            frmOptions.ShowDialog()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            frmAbout.ShowDialog()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Close starts the form's normal closing sequence, so closing handlers elsewhere still run.
    ''' </summary>
    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try

    End Sub

#Region "Search"
    ''' <summary>
    ''' The button's current Text tells which search state to undo. Clearing results switches back
    ''' to the find box, and the other two texts reload the whole tree and expand the root, with
    ''' "All Types" also resetting the type filter to its first entry.
    ''' </summary>
    Private Sub mnuClearSearch_Click(sender As Object, e As EventArgs) Handles mnuClearSearch.Click
        Try
            If mnuClearSearch.Text = "Clear Results" Then
                cmbResults.Visible = False
                txtFind.Visible = True
            ElseIf mnuClearSearch.Text = "All Categories" Then
                loadFullTree()
                trvMain.Nodes(0).Expand()
            ElseIf mnuClearSearch.Text = "All Types" Then
                loadFullTree()
                trvMain.Nodes(0).Expand()
                cmbType.SelectedIndex = 0
            End If
            ' Whatever mode was undone, the button and its separator are hidden until a search
            ' shows them again.
            mnuClearSearch.Visible = False
            mnuClearSep.Visible = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    Private Sub NotifyIcon_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon.DoubleClick
        Try
            showWindow()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' The fixed prompt and status texts are skipped. Any other entry selects its node by looking
    ''' up tID with a deep search, and picking "Clear Results" brings the find box back.
    ''' </summary>
    Private Sub cmbResults_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbResults.SelectedIndexChanged
        Try
            If cmbResults.Text <> "View Items Found" And cmbResults.Text <> "No Items Found" And cmbResults.Text <> "Clear Results" Then
                trvMain.SelectedNode = trvMain.Nodes.Find(cmbResults.SelectedItem.tID, True)(0)
            ElseIf cmbResults.Text = "Clear Results" Then
                cmbResults.Visible = False
                txtFind.Visible = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

#End Region

    Private Sub trvMain_NodeMouseHover(sender As Object, e As TreeNodeMouseHoverEventArgs)
    End Sub

    Private Sub trvMain_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvMain.NodeMouseDoubleClick
        nodeDoubleClick(e.Node)
    End Sub

    ''' <summary>
    ''' Only nodes whose selected node name contains "Fil" are handled, so double-clicking a group
    ''' does nothing here. The ids are taken from trvMain.SelectedNode and the kind from tNode,
    ''' which assumes the clicked node is also the selected one.
    ''' </summary>
    Public Sub nodeDoubleClick(tNode As TreeNode)
        Try
            If InStr(trvMain.SelectedNode.Name, "Fil") > 0 Then
                inputAction = tAction.editItem
                selectedGrpIndex = getNodeNumber(trvMain.SelectedNode.Parent.Name)
                selectedItemIndex = getNodeNumber(trvMain.SelectedNode.Name)
                Select Case tNode.ImageIndex
                    Case tImageIndex.Item
                        ' The node is kept in pasteNode and given a different selected image, so
                        ' resetPaste can undo that marking later.
                        pasteNode = tNode
                        pasteNode.SelectedImageIndex = 19
                        Dim mypassword As String = tNode.Tag(3).ToString
                        ' The fourth Tag element replaces the clipboard contents.
                        ' Clipboard.SetText throws on an empty string, and the catch then logs the
                        ' error.
                        Clipboard.Clear()
                        Clipboard.SetText(mypassword)
                    Case tImageIndex.WebItem, tImageIndex.App
                        ' Web and application items both open the fourth Tag element through
                        ' startDocument; email items prefix it with "mailto:" first.
                        startDocument(tNode.Tag(3).ToString)
                    Case tImageIndex.Img
                        frmManageImages.Show()
                    Case tImageIndex.Note
                        frmManageNotes.ShowDialog()
                    Case tImageIndex.Email
                        startDocument(String.Format("mailto:{0}", tNode.Tag(3).ToString))
                    Case Else

                End Select
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Undoes the change made in nodeDoubleClick by setting the remembered node's selected image to
    ''' 4 and dropping the reference, so a second call does nothing.
    ''' </summary>
    Public Sub resetPaste()
        Try
            If pasteNode IsNot Nothing Then
                pasteNode.SelectedImageIndex = 4
                pasteNode = Nothing

            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Adds one to timesUsed and sets lastUsed to the database's Now() for filID tIndex; an id with
    ''' no matching row changes nothing.
    ''' </summary>
    Public Sub updateStatistics(tIndex As Integer)
        Try
            Dim mySql As String = "UPDATE Fils SET  timesUsed = Fils.timesUsed + 1, lastUsed = Now() WHERE (Fils.filID = " & tIndex & ")"
            myCmd.CommandText = mySql
            myRst = myCmd.Execute
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

End Class
