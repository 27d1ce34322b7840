' Shows the records flagged as deleted (qDELETED = -1) as a tree, so they can be restored through
' the editor forms or removed from the database for good. Loading builds a root node named "Dir0",
' adds directory nodes and then file nodes, and hangs each node under the node named "Dir" plus
' its parentID, or under the root when no such node exists. Each node's Tag holds its record's
' columns as a string array. Every query goes through the shared myCmd and myRst, so each Execute
' replaces the previous recordset.
Imports System.Windows.Forms

Public Class frmViewRecycle

    Private Sub frmViewRecycle_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Using frmTree's image list makes the ImageIndex values set below pick the same icons
            ' as in that tree.
            trvRecycle.ImageList = frmTree.ImageList
            loadFullTree()
            setInitLocation(Me, frmTree, 80, 100)

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Public Sub loadFullTree()
        Try

            trvRecycle.Nodes.Clear()
            ' The "Dir0" name lets any record whose parentID is 0 be found by the same "Dir" plus
            ' id lookup used for every other parent.
            trvRecycle.Nodes.Add("Dir0", "Items")

            Dim dataRoot As String()
            ' Seven entries match the seven-element Tag arrays that loadDirs gives directory
            ' nodes.
            dataRoot = {"0", "0", "0", "0", "0", "0", "0"}
            trvRecycle.Nodes(0).Tag = dataRoot

            ' Ordering by tLevel lets a parent at a lower level be in the tree before its children
            ' are read; a deleted directory whose parent was not found lands under the root
            ' instead.
            loadDirs("SELECT DIRS.*, CATEGORIES.qArchive FROM DIRS INNER JOIN CATEGORIES ON DIRS.Category = CATEGORIES.catID WHERE qDELETED = -1 ORDER BY tLevel")
            ' Files load after all directories so that their parent directory nodes can already be
            ' found.
            loadFils("SELECT * FROM Fils WHERE qDELETED = -1 ORDER BY parentID")
            trvRecycle.Nodes(0).Expand()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Sub loadDirs(ByVal tSQL As String)
        Dim tParent As Windows.Forms.TreeNode

        Try


            myCmd.CommandText = tSQL
            myRst = myCmd.Execute

            With myRst
                Do While Not myRst.EOF

                    ' Find with True searches every level of the tree, so a parentID of 12 matches
                    ' the node named "Dir12" wherever it sits.
                    If trvRecycle.Nodes.Find("Dir" & .Fields("parentID").Value, True).Length > 0 Then
                        tParent = trvRecycle.Nodes.Find("Dir" & .Fields("parentID").Value, True)(0)
                    Else
                        tParent = trvRecycle.Nodes.Find("Dir0", True)(0)
                    End If

                    Dim trvDir As Windows.Forms.TreeNode = New Windows.Forms.TreeNode
                    ' The "Dir" prefix plus the id is the key that Find, getNodeNumber and
                    ' Mid(name, 4) rely on.
                    trvDir.Name = "Dir" & .Fields("dirID").Value
                    trvDir.Text = CStr(.Fields("dirName").Value)
                    trvDir.ImageIndex = 1
                    trvDir.SelectedImageIndex = 2

                    Dim dataNode As String()
                    ' The first six values are taken by column position from DIRS.*, so their
                    ' meaning depends on the table's column order. CInt turns qArchive into a
                    ' number before it becomes text, so a True value is stored as "-1".
                    dataNode = {CStr(.Fields(0).Value), CStr(.Fields(1).Value), CStr(.Fields(2).Value), CStr(.Fields(3).Value), CStr(.Fields(4).Value), CStr(.Fields(5).Value), CStr(CInt(.Fields("qArchive").Value))}
                    trvDir.Tag = dataNode

                    tParent.Nodes.Add(trvDir)
                    .MoveNext()
                Loop
            End With
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Sub loadFils(ByVal tSQL As String)
        Dim tParent As Windows.Forms.TreeNode
        Dim tNotes As String = ""

        Try

            myCmd.CommandText = tSQL
            myRst = myCmd.Execute()

            Do While Not myRst.EOF
                If trvRecycle.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True).Length > 0 Then
                    tParent = trvRecycle.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True)(0)
                Else
                    tParent = trvRecycle.Nodes(0)
                End If

                Dim trvFil As Windows.Forms.TreeNode = New Windows.Forms.TreeNode
                ' "Fil" is three characters long like "Dir", so Mid(name, 4) yields the id for
                ' both kinds of node.
                trvFil.Name = "Fil" & myRst.Fields("filID").Value
                trvFil.Text = myRst.Fields("filLabel").Value

                ' Assigning DBNull to a String would throw, so a null note becomes an empty
                ' string; filValue gets the same treatment below.
                If IsDBNull(myRst.Fields("longNote").Value) Then
                    tNotes = ""
                Else
                    tNotes = myRst.Fields("longNote").Value
                End If
                Dim tValue As String = ""
                If Not IsDBNull(myRst.Fields("filValue").Value) Then
                    tValue = myRst.Fields("filValue").Value
                End If

                Dim dataNode As String()
                ' File Tag layout: id, parent id, label, value, item type, custom sort, notes.
                dataNode = {CStr(myRst.Fields("filID").Value), CStr(myRst.Fields("parentID").Value), CStr(myRst.Fields("filLabel").Value), tValue,
                        CStr(myRst.Fields("itemType").Value), CStr(myRst.Fields("customSort").Value), tNotes}
                trvFil.Tag = dataNode

                ' An item type with no matching Case keeps the default image index of 0.
                Select Case (myRst.Fields("itemType").Value)
                    Case tItemGroupType.GeneralItem
                        trvFil.ImageIndex = 3
                        trvFil.SelectedImageIndex = 4

                    Case tItemGroupType.WebAddressItem
                        trvFil.ImageIndex = 5
                        trvFil.SelectedImageIndex = 6

                    Case tItemGroupType.Photo
                        trvFil.ImageIndex = 7
                        trvFil.SelectedImageIndex = 8

                    Case tItemGroupType.App
                        trvFil.ImageIndex = 9
                        trvFil.SelectedImageIndex = 10

                    Case tItemGroupType.NoteItem
                        trvFil.ImageIndex = 11
                        trvFil.SelectedImageIndex = 12

                    Case tItemGroupType.ToDoItem
                        trvFil.ImageIndex = 13
                        trvFil.SelectedImageIndex = 14

                    Case tItemGroupType.AccountItem
                        trvFil.ImageIndex = 15
                        trvFil.SelectedImageIndex = 16

                    Case tItemGroupType.EmailItem
                        trvFil.ImageIndex = 17
                        trvFil.SelectedImageIndex = 18

                End Select

                tParent.Nodes.Add(trvFil)
                myRst.MoveNext()

            Loop

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Sub trvRecycle_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles trvRecycle.ItemDrag
        Try
            If e.Button = MouseButtons.Left Then
                ' Records that the drag started in this window, so the drop handler elsewhere can
                ' tell.
                draggedFrom = tDragSource.Bin
                DoDragDrop(e.Item, DragDropEffects.All)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Sub mnuOpen_Click(sender As Object, e As EventArgs) Handles mnuOpen.Click
        Try

            ' Set before any form opens, so the forms can read it as shared state.
            inputAction = tAction.restore

            ' For a directory, only the group index changes and selectedItemIndex keeps its
            ' earlier value. For a file, the group comes from its parent node.
            If getNodeType(trvRecycle.SelectedNode.Name) = "D" Then
                selectedGrpIndex = getNodeNumber(trvRecycle.SelectedNode.Name)
            Else
                selectedGrpIndex = getNodeNumber(trvRecycle.SelectedNode.Parent.Name)
                selectedItemIndex = getNodeNumber(trvRecycle.SelectedNode.Name)
            End If
            ' The form is picked by icon: image index 1 is the directory icon set in loadDirs. A
            ' file whose icon matches no Case opens nothing.
            Select Case trvRecycle.SelectedNode.ImageIndex
                Case 1 'Group
                    frmManageGroups.ShowDialog()
                Case tImageIndex.Item
                    frmManageItems.ShowDialog()
                Case tImageIndex.WebItem
                    frmManageWebItems.ShowDialog()
                Case tImageIndex.Img
                    ' This form opens modeless, unlike the others, so the handler returns at once.
                    frmManageImages.Show()
                Case tImageIndex.App
                    frmManageAppItems.ShowDialog()
                Case tImageIndex.Note
                    frmManageNotes.ShowDialog()
                Case tImageIndex.Email
                    frmManageEmails.ShowDialog()

            End Select


        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click
        Try

            Dim tNode As TreeNode = trvRecycle.SelectedNode
            ' Nothing selected means there is nothing to delete.
            If tNode Is Nothing Then
                Exit Sub
            End If

            selectedGrpIndex = getNodeNumber(trvRecycle.SelectedNode.Parent.Name)
            selectedItemIndex = getNodeNumber(trvRecycle.SelectedNode.Name)

            ' The database rows go first, because removeFromDB walks the node's children, which
            ' must still be in the tree.
            removeFromDB(tNode)
            trvRecycle.Nodes.Find(tNode.Name, True)(0).Remove()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Sub deleteRecursive(ByVal n As TreeNode)
        Dim tSQL As String
        Try
            ' The first letter tells a directory from a file, and Mid from position 4 skips the
            ' prefix; for example, "Fil27" deletes filID 27.
            If Mid(n.Name, 1, 1) = "D" Then
                tSQL = "DELETE * FROM Dirs WHERE dirID = " & CInt(Mid(n.Name, 4))
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
            Else
                tSQL = "DELETE * FROM Fils WHERE filID = " & CInt(Mid(n.Name, 4))
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
            End If

            ' Each node's row is deleted before those of its descendants, and the whole subtree is
            ' visited.
            For Each subNode As TreeNode In n.Nodes
                deleteRecursive(subNode)
            Next

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub removeFromDB(ByVal tNode As TreeNode)
        Dim tSQL As String

        Try
            ' Descendants are deleted first, then the node itself, so every row under the selected
            ' node goes.
            For Each n As TreeNode In tNode.Nodes
                deleteRecursive(n)
            Next

            If Mid(tNode.Name, 1, 1) = "D" Then
                tSQL = "DELETE * FROM Dirs WHERE dirID = " & CInt(Mid(tNode.Name, 4))
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
            Else
                tSQL = "DELETE * FROM Fils WHERE filID = " & CInt(Mid(tNode.Name, 4))
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Sub mnuDeleteAll_Click(sender As Object, e As EventArgs) Handles mnuDeleteAll.Click
        ' Deletes every row with any nonzero qDeleted, not just the -1 rows the tree loads. There
        ' is no Try block here, so a database error goes up to the caller.
        Dim tSQL As String = "DELETE * FROM Dirs WHERE qDeleted <> 0"
        myCmd.CommandText = tSQL
        myRst = myCmd.Execute

        tSQL = "DELETE * FROM Fils WHERE qDeleted <> 0"
        myCmd.CommandText = tSQL
        myRst = myCmd.Execute

        trvRecycle.Nodes.Clear()
        ' The root is put back under the same "Dir0" name, so the tree looks like an empty load.
        trvRecycle.Nodes.Add("Dir0", "Items")

    End Sub

    Private Sub frmViewRecycle_ChangeUICues(sender As Object, e As UICuesEventArgs) Handles MyBase.ChangeUICues

    End Sub
End Class
