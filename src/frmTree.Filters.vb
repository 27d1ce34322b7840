' This form part switches the main tree between the full item tree and a clipboard list, and
' rebuilds the tree from database rows picked either by a stored filter flag or by item type.
' Filter first writes each checked node's flag to the database through flagCheckedNodes,
' nodesRecursive and updateFilter, then loadTreeByFilter reloads the tree from flagged rows,
' directories through loadDirsFilter before items through loadFilsFilter. Every query reuses the
' shared myCmd and myRst objects, so each Execute replaces the previous recordset. Nodes are keyed
' "Dir" or "Fil" plus the row ID and carry a seven-string array in Tag. Each method catches its
' own errors and writes them to the console and errLogFile.
Partial Public Class frmTree
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the tID of the selected type-combo entry, where -1 means all types and reloads the
    ''' full tree.
    ''' </summary>
    Dim filterType As Integer

    ''' <summary>
    ''' Image list for the full tree; ImageList1 is used in clipboard view, and its images 3 and 4
    ''' mark ascending and descending sort on the sort menu items.
    ''' </summary>
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuMainFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMainTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPasswordGenerator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuScreenCapture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtbText As System.Windows.Forms.RichTextBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents mnuClipBoardOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortByDate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortByValue As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortByType As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shows the row count returned by the type-filter COUNT query.
    ''' </summary>
    Friend WithEvents lblItemsNumber As System.Windows.Forms.ToolStripStatusLabel


    ''' <summary>
    ''' Rebuilds the tree as the clipboard list. iniSortParameter picks the sort field (0 date, 1
    ''' value, 2 type) and iniSortDirection the order (1 gives sortASC 1 with image 3, 0 gives -1
    ''' with image 4); for example 1 and 0 sort by value descending and mark mnuSortByValue with
    ''' image 4. Any other value leaves groupBy and sortASC as they were and marks no menu item.
    ''' </summary>
    Public Sub loadClipboard()

        trvMain.Nodes.Clear()

        ' All three icons are cleared first so only the active sort item ends up marked.
        mnuSortByValue.Image = Nothing
        mnuSortByDate.Image = Nothing
        mnuSortByType.Image = Nothing

        Dim tSorter As clipNodeSorter = New clipNodeSorter

        If iniSortParameter = 0 Then
            groupBy = "clipDate"
            If iniSortDirection = 1 Then
                sortASC = 1
                mnuSortByDate.Image = ImageList1.Images(3)
            ElseIf iniSortDirection = 0 Then
                sortASC = -1
                mnuSortByDate.Image = ImageList1.Images(4)
            End If
        ElseIf iniSortParameter = 1 Then
            groupBy = "clipValue"
            If iniSortDirection = 1 Then
                sortASC = 1
                mnuSortByValue.Image = ImageList1.Images(3)
            ElseIf iniSortDirection = 0 Then
                sortASC = -1
                mnuSortByValue.Image = ImageList1.Images(4)
            End If
        ElseIf iniSortParameter = 2 Then
            groupBy = "clipType"
            If iniSortDirection = 1 Then
                sortASC = 1
                mnuSortByType.Image = ImageList1.Images(3)
            ElseIf iniSortDirection = 0 Then
                sortASC = -1
                mnuSortByType.Image = ImageList1.Images(4)
            End If
        End If

        ' The sorter is attached before loadGroup and loadItems so the nodes they add are placed
        ' in sorted order.
        tSorter.groupBy = groupBy
        tSorter.sortASC = sortASC
        trvMain.TreeViewNodeSorter = tSorter

        loadGroup()
        loadItems()

        ' The sorter is detached afterwards so nodes later added to the tree keep their insertion
        ' order.
        trvMain.TreeViewNodeSorter = Nothing

    End Sub
    ''' <summary>
    ''' Toggles between views: Checked means the clipboard view is showing, so a click while checked
    ''' returns to the full tree and a click while unchecked opens the clipboard list.
    ''' </summary>
    Private Sub ViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuClipboard.Click
        Try
            ' Layout is suspended while the tree is cleared and refilled, and resumed once the
            ' menus are switched.
            trvMain.SuspendLayout()
            If mnuClipboard.Checked = True Then

                mnuClipboard.Checked = False
                ' The full-tree image list is restored before loadFullTree so the node image
                ' indices it sets point into the right list.
                trvMain.ImageList = ImageList
                loadFullTree()
                trvMain.ContextMenuStrip = ContextMenuStrip
                mnuMainSave.Visible = True
                mnuMainOrganize.Visible = True
                mnuMainFind.Visible = True
                mnuMainTools.Visible = True
                mnuClipBoardOptions.Visible = False
            Else
                mnuClipboard.Checked = True
                tShowToolTip = True
                ' Clipboard nodes use ImageList1, which loadClipboard also uses for the
                ' sort-direction icons.
                trvMain.ImageList = ImageList1
                loadClipboard()
                ' In clipboard view the tree has no context menu and only the clipboard options
                ' menu is shown; the save, organize, find and tools menus are hidden.
                trvMain.ContextMenuStrip = Nothing
                mnuMainSave.Visible = False
                mnuMainOrganize.Visible = False
                mnuMainFind.Visible = False
                mnuMainTools.Visible = False
                mnuClipBoardOptions.Visible = True
                rtbText.Clear()
            End If
            trvMain.ResumeLayout()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the tree with only rows whose filter column is True and that are not deleted, under
    ''' a fresh root node.
    ''' </summary>
    Private Sub loadTreeByFilter()
        Try
            Dim tSQL As String = ""

            ' When archives are hidden the condition ends in AND so it joins the clauses that
            ' follow; with qHideArchives = 1 the WHERE reads qArchive = False AND (qDELETED = 0)
            ' And (filter = True).
            If qHideArchives <> 0 Then
                tSQL = " qArchive = False AND "
            End If

            trvMain.Nodes.Clear()
            ' The root is keyed "Dir0" with image 0 for both states; rows whose parent node is not
            ' in the tree are placed under it.
            trvMain.Nodes.Add("Dir0", rootName, 0, 0)

            ' The root Tag follows the seven-string layout of directory nodes, with ID 0.
            Dim kNode() As String = {"0", rootName, "0", "0", "0", "0", "0"}
            trvMain.Nodes(0).Tag = kNode

            ' Ordering by tLevel adds parent directories before their children, so Find can locate
            ' each child's parent node.
            loadDirsFilter("Select * , CATEGORIES.qArchive FROM DIRS INNER Join CATEGORIES On DIRS.Category = CATEGORIES.catID  WHERE " & tSQL & " (qDELETED = 0)  And (filter = True) ORDER BY tLevel")
            ' Items load after all directories so their parent directory nodes already exist.
            loadFilsFilter("Select Fils.filLabel, Fils.filValue, Fils.ParentID, Fils.filID, Fils.itemType, Fils.longNote, Fils.filID, Fils.customSort FROM Fils WHERE (filter = True) And (qDELETED = 0) ORDER BY parentID")
            getFilNumber("Select COUNT(Fils.filID) FROM Fils WHERE (filter = True) And (qDELETED = 0)")

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one node per directory row under the node keyed "Dir" plus its parentID, searched
    ''' through the whole tree; if that parent was filtered out or is absent, the node goes under
    ''' the root instead.
    ''' </summary>
    Private Sub loadDirsFilter(ByVal tSQL As String)
        Try
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            Dim mNode As TreeNode
            Do While Not myRst.EOF
                ' Archived rows are skipped when qHideArchives is 1; a true qArchive converts to
                ' -1 through CInt.
                If qHideArchives = 1 And CInt(myRst.Fields("qArchive").Value) = -1 Then
                Else
                    If trvMain.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True).Count > 0 Then
                        mNode = trvMain.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True)(0)
                        Dim nNode As TreeNode
                        nNode = New TreeNode

                        nNode.Name = "Dir" & myRst.Fields("dirID").Value
                        nNode.Text = CStr(myRst.Fields("dirName").Value)
                        nNode.ImageIndex = 1
                        nNode.SelectedImageIndex = 2
                        ' Tag holds the first six columns by position plus qArchive as "-1" or
                        ' "0", so it depends on the column order that Select * returns from DIRS.
                        Dim tDir() As String = {CStr(myRst.Fields(0).Value), CStr(myRst.Fields(1).Value), CStr(myRst.Fields(2).Value), CStr(myRst.Fields(3).Value), CStr(myRst.Fields(4).Value), CStr(myRst.Fields(5).Value), CStr(CInt(myRst.Fields("qArchive").Value))}
                        nNode.Tag = tDir
                        mNode.Nodes.Add(nNode)
                    Else
                        mNode = trvMain.Nodes.Find("Dir0", True)(0)
                        Dim nNode As TreeNode
                        nNode = New TreeNode
                        nNode.Name = "Dir" & myRst.Fields("dirID").Value
                        nNode.Text = CStr(myRst.Fields("dirName").Value)
                        nNode.ImageIndex = 1
                        nNode.SelectedImageIndex = 2
                        Dim tDir() As String = {CStr(myRst.Fields(0).Value), CStr(myRst.Fields(1).Value), CStr(myRst.Fields(2).Value), CStr(myRst.Fields(3).Value), CStr(myRst.Fields(4).Value), CStr(myRst.Fields(5).Value), CStr(CInt(myRst.Fields("qArchive").Value))}
                        nNode.Tag = tDir
                        mNode.Nodes.Add(nNode)
                    End If
                End If
                myRst.MoveNext()
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one node per item row under its parent directory node, or under the root when the
    ''' parent is not in the tree.
    ''' </summary>
    Private Sub loadFilsFilter(ByVal tSQL As String)
        Try
            Dim tItemType As Object
            Dim tValue As String = ""
            Dim tMemo As String = ""

            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            Dim mNode As TreeNode
            Do While Not myRst.EOF
                Try
                    If trvMain.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True).Count > 0 Then
                        mNode = trvMain.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True)(0)
                    Else
                        mNode = trvMain.Nodes.Find("Dir0", True)(0)
                    End If

                    Dim nNode As TreeNode
                    nNode = New TreeNode
                    nNode.Name = "Fil" & myRst.Fields("filID").Value
                    nNode.Text = CStr(myRst.Fields("filLabel").Value)

                    ' A null longNote or filValue becomes an empty string so the CStr calls for
                    ' the Tag array do not fail on DBNull.
                    If IsDBNull(myRst.Fields("longNote").Value) Then
                        tMemo = ""
                    Else
                        tMemo = CStr(myRst.Fields("longNote").Value)
                    End If

                    If IsDBNull(myRst.Fields("filValue").Value) Then
                        tValue = ""
                    Else
                        tValue = CStr(myRst.Fields("filValue").Value)
                    End If

                    ' Item Tag layout: ID, parent ID, label, value, item type, custom sort, memo.
                    Dim tFil() As String = {CStr(myRst.Fields("filID").Value), CStr(myRst.Fields("parentID").Value), CStr(myRst.Fields("filLabel").Value), tValue,
                    CStr(myRst.Fields("itemType").Value), CStr(myRst.Fields("customSort").Value), tMemo}
                    nNode.Tag = tFil

                    tItemType = myRst.Fields("itemType").Value

                    ' Each item type gets an unselected and a selected image pair; a type not
                    ' listed here leaves the node's image indices unset.
                    Select Case tItemType
                        Case tItemGroupType.GeneralItem
                            nNode.ImageIndex = 3
                            nNode.SelectedImageIndex = 4
                        Case tItemGroupType.WebAddressItem
                            nNode.ImageIndex = 5
                            nNode.SelectedImageIndex = 6
                        Case tItemGroupType.Photo
                            nNode.ImageIndex = 7
                            nNode.SelectedImageIndex = 8
                        Case tItemGroupType.App
                            nNode.ImageIndex = 9
                            nNode.SelectedImageIndex = 10
                        Case tItemGroupType.NoteItem
                            nNode.ImageIndex = 11
                            nNode.SelectedImageIndex = 12
                        Case tItemGroupType.ToDoItem
                            nNode.ImageIndex = 13
                            nNode.SelectedImageIndex = 14
                        Case tItemGroupType.AccountItem
                            nNode.ImageIndex = 15
                            nNode.SelectedImageIndex = 16
                        Case tItemGroupType.EmailItem
                            nNode.ImageIndex = 17
                            nNode.SelectedImageIndex = 18
                    End Select
                    mNode.Nodes.Add(nNode)

                    myRst.MoveNext()
                Catch ex As System.IndexOutOfRangeException
                    Dim st As New StackTrace(ex, True)
                    ' Frame 0 of the exception's stack trace gives the file line number where it
                    ' was thrown.
                    Console.WriteLine(ex.ToString & " Line: " & st.GetFrame(0).GetFileLineNumber.ToString, "Error")
                    myRst.MoveNext()
                End Try
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk that flags the node itself before visiting its children.
    ''' </summary>
    Private Sub nodesRecursive(ByVal n As TreeNode)
        Try
            Dim mNode As TreeNode
            updateFilter(n)
            For Each mNode In n.Nodes
                nodesRecursive(mNode)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Sets filter = True for a checked node only; unchecked nodes are left unchanged in the
    ''' database, so flags set by earlier runs stay set.
    ''' </summary>
    Private Sub updateFilter(ByVal tnd As TreeNode)
        Try
            Console.WriteLine("update filter " & tnd.Text)
            If tnd.Checked Then
                ' A getNodeType result of "D" updates Dirs; any other result updates Fils, using
                ' the ID from getNodeNumber on the node name.
                If getNodeType(tnd.Name) = "D" Then
                    Dim tSQL As String = "UPDATE Dirs SET filter = True WHERE (Dirs.dirID = " & getNodeNumber(tnd.Name) & ")"
                    myCmd.CommandText = tSQL
                    myRst = myCmd.Execute
                Else
                    Dim tSQL As String = "UPDATE Fils SET filter = True WHERE (Fils.filID = " & getNodeNumber(tnd.Name) & ")"
                    myCmd.CommandText = tSQL
                    myRst = myCmd.Execute
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Walks every subtree below the given node; the node itself is not flagged.
    ''' </summary>
    Private Sub flagCheckedNodes(ByVal tNode As TreeNode)
        Try
            Dim n As TreeNode

            For Each n In tNode.Nodes
                nodesRecursive(n)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Flags must be written before the reload, because loadTreeByFilter selects only rows with
    ''' filter = True.
    ''' </summary>
    Private Sub Filter()
        Try
            flagCheckedNodes(trvMain.Nodes.Item(0))
            loadTreeByFilter()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub frmTree_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Alt+C toggles the clipboard view, Alt+S and Alt+P click the screen capture and
            ' password generator items, and Escape calls resetPaste.
            If e.Alt AndAlso e.KeyCode = Keys.C Then
                mnuClipboard.PerformClick()
            ElseIf e.Alt AndAlso e.KeyCode = Keys.S Then
                mnuScreenCapture.PerformClick()
            ElseIf e.Alt AndAlso e.KeyCode = Keys.P Then
                mnuPasswordGenerator.PerformClick()
            ElseIf e.KeyCode = Keys.Escape Then
                resetPaste()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each entry pairs a display name with the type ID as a string; -1 stands for all types, and
    ''' IDs 5 and 6 are not offered.
    ''' </summary>
    Private Sub loadType()
        Try
            cmbType.Items.Add(New tDirEntries("All Types", CStr(-1)))
            cmbType.Items.Add(New tDirEntries("Basic", CStr(0)))
            cmbType.Items.Add(New tDirEntries("Website", CStr(1)))
            cmbType.Items.Add(New tDirEntries("Image", CStr(2)))
            cmbType.Items.Add(New tDirEntries("File", CStr(3)))
            cmbType.Items.Add(New tDirEntries("Note", CStr(4)))
            cmbType.Items.Add(New tDirEntries("Email", CStr(7)))
            ' Selecting index 0 raises SelectedIndexChanged, which the formLoad check ignores
            ' while the form is loading.
            cmbType.SelectedIndex = 0
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        Try
            ' Changes are ignored while formLoad is set, so filling the combo does not rebuild the
            ' tree.
            If formLoad Then
            Else
                ' SelectedItem is an Object, so tID is read by late binding and converted to
                ' Integer.
                filterType = cmbType.SelectedItem.tID

                ' "All Types" reloads the full tree with the root expanded and skips the type
                ' query.
                If filterType = -1 Then
                    loadFullTree()
                    trvMain.Nodes.Item(0).Expand()
                    Exit Sub
                End If

                ' Builds a flat list of every non-deleted item of the selected type, with no
                ' directory nodes.
                Dim tSQL As String = "SELECT * FROM Fils WHERE itemType = " & filterType & "AND (qDELETED = 0) "
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute

                trvMain.Nodes.Clear()
                trvMain.Nodes.Add("Dir0", rootName, 0, 0)

                Dim kNode() As String = {"0", rootName, "0", "0", "0", "0", "0"}
                trvMain.Nodes(0).Tag = kNode


                Dim tValue As String = ""
                Dim tMemo As String = ""

                Do While Not myRst.EOF

                    Dim nNode As TreeNode
                    nNode = New TreeNode
                    nNode.Name = "Fil" & myRst.Fields("filID").Value
                    nNode.Text = CStr(myRst.Fields("filLabel").Value)

                    If IsDBNull(myRst.Fields("longNote").Value) Then
                        tMemo = ""
                    Else
                        tMemo = CStr(myRst.Fields("longNote").Value)
                    End If

                    If IsDBNull(myRst.Fields("filValue").Value) Then
                        tValue = ""
                    Else
                        tValue = CStr(myRst.Fields("filValue").Value)
                    End If

                    Dim tFil() As String = {CStr(myRst.Fields("filID").Value), CStr(myRst.Fields("parentID").Value), CStr(myRst.Fields("filLabel").Value), tValue,
                    CStr(myRst.Fields("itemType").Value), CStr(myRst.Fields("customSort").Value), tMemo}
                    nNode.Tag = tFil

                    ' The image pair is chosen from filterType rather than the row's itemType; the
                    ' query returns only rows of that type, so both agree.
                    Select Case filterType
                        Case tItemGroupType.GeneralItem
                            nNode.ImageIndex = 3
                            nNode.SelectedImageIndex = 4
                        Case tItemGroupType.WebAddressItem
                            nNode.ImageIndex = 5
                            nNode.SelectedImageIndex = 6
                        Case tItemGroupType.Photo
                            nNode.ImageIndex = 7
                            nNode.SelectedImageIndex = 8
                        Case tItemGroupType.App
                            nNode.ImageIndex = 9
                            nNode.SelectedImageIndex = 10
                        Case tItemGroupType.NoteItem
                            nNode.ImageIndex = 11
                            nNode.SelectedImageIndex = 12
                        Case tItemGroupType.ToDoItem
                            nNode.ImageIndex = 13
                            nNode.SelectedImageIndex = 14
                        Case tItemGroupType.AccountItem
                            nNode.ImageIndex = 15
                            nNode.SelectedImageIndex = 16
                        Case tItemGroupType.EmailItem
                            nNode.ImageIndex = 17
                            nNode.SelectedImageIndex = 18
                    End Select

                    ' Every item is added straight under the root, found by a search that does not
                    ' descend into children.
                    trvMain.Nodes.Find("Dir0", False)(0).Nodes.Add(nNode)
                    myRst.MoveNext()
                Loop

                ' The count comes from a second query with the same conditions, and its single
                ' column fills lblItemsNumber.
                tSQL = "SELECT COUNT(filID) FROM Fils WHERE itemType = " & filterType & "AND (qDELETED = 0) "
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
                lblItemsNumber.Text = CStr(myRst.Fields(0).Value)


                trvMain.Nodes.Item(0).Expand()

                ' The clear-search menu is relabeled "All Types" and shown, along with its
                ' separator.
                mnuClearSearch.Text = "All Types"
                mnuClearSep.Visible = True
                mnuClearSearch.Visible = True

            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub
End Class
