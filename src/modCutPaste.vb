''' <summary>
''' Moves and copies branches of the main tree view, together with the Dirs and Fils database rows
''' behind them. A branch is cloned into a hidden holding tree, and checked nodes are recoloured by
''' opType. On paste, each node of the held branch is written under the folder selected in the main
''' tree: a copy inserts new rows, and a cut updates the existing rows to point at their new parent.
''' The module-wide listofChecked collects checked nodes during a gather pass. Removal, unchecking
''' and soft deletion then work through that list, so a gather must come before each of them. Folder
''' nodes are told from item nodes by getNodeType returning "D", and row ids come from getNodeNumber
''' on node names or from Tag(0).
''' </summary>
Module modCutPaste
    ''' <summary>
    ''' Holds the nodes gathered by getChecked or getCut; removeChecked, uncheckChecked and
    ''' deleteChecked work through it, and the last two of these empty it.
    ''' </summary>
    Public listofChecked = New List(Of TreeNode)
    ''' <summary>
    ''' Read by the recolouring routines: "Cut" greys checked nodes, "Cop" turns them blue and "Can"
    ''' returns them to black, while any other value leaves colours as they are.
    ''' </summary>
    Public opType As String
    ''' <summary>
    ''' The original node handed to copyNodeToTree, kept while its clone sits in the holding tree.
    ''' </summary>
    Public cutCopyNode As TreeNode
    ''' <summary>
    ''' Set by pasteToNode to the target it was given, but the database writes take their parent id
    ''' and depth from trvMain.SelectedNode instead.
    ''' </summary>
    Public pasteAtNode As TreeNode

    Private listofchildren As String

    ''' <summary>
    ''' Recursive worker for greyoutNode: it recolours n when n is checked, then visits every
    ''' descendant. Unchecked nodes keep their colour, but their children are still visited, so a
    ''' checked node inside an unchecked folder is still marked. Errors here go only to the console.
    ''' </summary>
    Public Sub subGreyoutNode(ByVal n As TreeNode)
        Try
            If n.Checked Then
                If opType = "Cut" Then
                    n.ForeColor = Color.DarkGray
                ElseIf opType = "Cop" Then
                    n.ForeColor = Color.Blue
                ElseIf opType = "Can" Then
                    n.ForeColor = Color.Black
                End If
            End If
            For Each tNode As TreeNode In n.Nodes
                subGreyoutNode(tNode)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Entry point of the recolouring pass, with the same rule as subGreyoutNode, except that
    ''' errors are also written to errLogFile. The grey colour set here is what getCut later looks
    ''' for.
    ''' </summary>
    Public Sub greyoutNode(tNode As TreeNode)
        Try
            If tNode.Checked Then
                If opType = "Cut" Then
                    tNode.ForeColor = Color.DarkGray
                ElseIf opType = "Cop" Then
                    tNode.ForeColor = Color.Blue
                ElseIf opType = "Can" Then
                    tNode.ForeColor = Color.Black
                End If
            End If
            For Each chNode As TreeNode In tNode.Nodes
                subGreyoutNode(chNode)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Stores tNode as cutCopyNode and rebuilds the holding tree on frmCutPaste. The tree gets an
    ''' "Items" root keyed "Dir0", plus a deep clone of tNode beside it (TreeNode.Clone copies the
    ''' child nodes).
    ''' </summary>
    Public Sub copyNodeToTree(tNode As TreeNode)
        Try
            cutCopyNode = tNode
            ' Show followed by Hide leaves the holding form loaded but not on screen before its
            ' tree is filled.
            frmCutPaste.Show()
            frmCutPaste.Hide()
            frmCutPaste.trvCutPaste.Nodes.Clear()
            frmCutPaste.trvCutPaste.Nodes.Add("Dir0", "Items")
            frmCutPaste.trvCutPaste.Nodes.Add(tNode.Clone)
            Console.WriteLine("Nodes Copied............")
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Pastes the children of thePasteNode below trvMain.SelectedNode, which must already be the
    ''' target folder, because every database write reads its parent id and depth from it.
    ''' tOperation picks the path: "Cut" repoints existing rows and moves the nodes, "Cop" inserts
    ''' new rows and reloads the tree, and any other value only runs the final uncheck.
    ''' </summary>
    Public Sub pasteToNode(tNode As TreeNode, tOperation As String, thePasteNode As TreeNode)
        Dim tpNode As TreeNode = thePasteNode.FirstNode

        Try
            pasteAtNode = tNode

            If tOperation = "Cut" Then
                ' The database is updated first: each top-level held node, and recursively its
                ' branch, is updated to sit under the target.
                While tpNode IsNot Nothing
                    cutPasteToDB(tpNode)
                    tpNode = tpNode.NextNode
                End While
                ' The original nodes in the main tree, recognised as checked and grey, are then
                ' collected, removed and cleared from listofChecked before the held clones are
                ' added under the target.
                getCut(frmTree.trvMain.Nodes(0))
                removeChecked()
                uncheckChecked()
                tpNode = thePasteNode.FirstNode
                While tpNode IsNot Nothing
                    ' Clone copies Checked and ForeColor, so the new nodes arrive checked and
                    ' grey; the gather at the end of this method finds them and resets them.
                    frmTree.trvMain.SelectedNode.Nodes.Add(tpNode.Clone)
                    tpNode = tpNode.NextNode
                End While

            ElseIf tOperation = "Cop" Then
                ' Each top-level held node is inserted, with its whole branch, by copyToDB.
                While tpNode IsNot Nothing

                    copyToDB(tpNode)
                    tpNode = tpNode.NextNode
                End While
                ' The copies are new rows: the tree is loaded again so that their nodes carry the new
                ' ids, and the folder pasted into stays selected.
                frmTree.loadFullTree()
                frmTree.trvMain.Nodes(0).Expand()
                ' Find searches every level for a node with the target's name, and its first match
                ' becomes the selection again; if nothing matches, indexing the empty result
                ' throws and the catch logs it.
                frmTree.trvMain.SelectedNode = frmTree.trvMain.Nodes.Find(tNode.Name, True)(0)
                getChecked(frmTree.trvMain.Nodes(0))
                uncheckChecked()
            End If
            ' Runs for every operation: each checked node still in the tree is unchecked, turned
            ' black and dropped from listofChecked.
            getChecked(frmTree.trvMain.Nodes(0))
            uncheckChecked()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts tNode as a new row under the selected folder, then hands its children to subCopyToDB
    ''' with the id they should hang from. That id is the new dirID when tNode is a folder, or the
    ''' selected folder's number when tNode is an item.
    ''' </summary>
    Public Sub copyToDB(ByVal tNode As TreeNode)
        Dim tstring As String = ""
        Dim newtNode As Integer
        Dim parentID As Integer


        Try
            Dim nodetype As String = getNodeType(tNode.Name)
            If nodetype = "D" Then
                ' Folder tags are read as Tag(1) for the name, Tag(2) for the category and Tag(5)
                ' for the sort order; the conversions to Integer throw on non-numeric text and end
                ' in the catch.
                Dim altName As String = tNode.Tag(1).ToString
                Dim altCat As Integer = tNode.Tag(2).ToString
                parentID = getNodeNumber(frmTree.trvMain.SelectedNode.Name)
                ' The depth below the folder pasted into (tNode.Level in the pasted branch, 1 at its top).
                Dim nodeLevel As Integer = frmTree.trvMain.SelectedNode.Level + tNode.Level
                Dim nodeSort As Integer = tNode.Tag(5).ToString
                Dim tFilter As Boolean = False
                Dim tFavorite As Integer = 0
                Dim qDeleted As Boolean = False
                ' Quotes in the name are doubled so it stays inside its SQL literal, and filter
                ' and qDeleted are concatenated as Boolean text.
                tstring = "INSERT INTO Dirs ( dirName, Category, ParentID, tLevel, customSort, filter, tFavorite, qDeleted ) " _
                & "VALUES ('" & Replace(altName, "'", "''") & "'," & altCat & "," & parentID & "," & nodeLevel & "," & nodeSort _
                & "," & tFilter & "," & tFavorite & "," & qDeleted & ")"
                myCmd.CommandText = tstring
                myRst = myCmd.Execute
                ' The new row's id is taken as the highest dirID in Dirs, read straight after the
                ' insert.
                tstring = "SELECT TOP 1 dirID FROM Dirs ORDER BY dirID DESC"
                myCmd.CommandText = tstring
                myRst = myCmd.Execute
                newtNode = myRst.Fields(0).Value
            Else
                Dim altName As String = tNode.Tag(2).ToString
                ' For an item, newtNode is the selected folder's number, so any child nodes of the
                ' item are inserted under that same folder.
                newtNode = getNodeNumber(frmTree.trvMain.SelectedNode.Name)
                Dim tPath As String = tNode.Tag(3).ToString
                Dim itemType As Integer = tNode.Tag(4).ToString
                Dim longNote As String
                ' Note items carry their note text (Tag(6)) into longNote.
                If itemType = itemTypes.note Then
                    longNote = tNode.Tag(6).ToString
                Else
                    longNote = ""
                End If
                ' Tag(3) goes into filValue while the tPath column is written empty; lastUsed,
                ' timesUsed, customSort, Filter and qDeleted start at fixed values.
                tstring = "INSERT INTO Fils ( ParentID, filLabel, filValue, itemType, lastUsed, timesUsed, tPath, customSort, longNote, Filter, qDeleted ) " _
               & "VALUES (" & newtNode & ",'" & Replace(altName, "'", "''") & "','" & Replace(tPath, "'", "''") & "'," & itemType & ",#01/01/2000#, 0, '', 0,'" & Replace(longNote, "'", "''") & "', 0, 0)"
            End If
            myCmd.CommandText = tstring
            myRst = myCmd.Execute

            ' A failure in one child's call is caught inside that call, so this loop carries on
            ' with the next sibling.
            For Each n As TreeNode In tNode.Nodes

                subCopyToDB(n, newtNode)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Recursive form of copyToDB, where parentID arrives as the id that n hangs from. For a
    ''' folder, it is replaced by the new row's id before the children are visited; for an item it
    ''' stays, so the item's children go to the same parent.
    ''' </summary>
    Public Sub subCopyToDB(ByVal n As TreeNode, ByVal parentID As Integer)
        Dim tstring As String = ""

        Try
            Dim nodetype As String = getNodeType(n.Name)
            If nodetype = "D" Then
                Dim altName As String = n.Tag(1).ToString
                Dim altCat As Integer = n.Tag(2).ToString
                ' Example: with the target at Level 2 and n a grandchild of the held top node
                ' (n.Level 3), tLevel is 5.
                Dim nodeLevel As Integer = frmTree.trvMain.SelectedNode.Level + n.Level
                Dim nodeSort As Integer = n.Tag(5).ToString
                Dim tFilter As Boolean = False
                Dim tFavorite As Integer = 0
                Dim qDeleted As Boolean = False
                tstring = "INSERT INTO Dirs ( dirName, Category, ParentID, tLevel, customSort, filter, tFavorite, qDeleted ) " _
                & "VALUES ('" & Replace(altName, "'", "''") & "'," & altCat & "," & parentID & "," & nodeLevel & "," & nodeSort _
                & "," & tFilter & "," & tFavorite & "," & qDeleted & ")"
                myCmd.CommandText = tstring
                myRst = myCmd.Execute
                tstring = "SELECT TOP 1 dirID FROM Dirs ORDER BY dirID DESC"
                myCmd.CommandText = tstring
                myRst = myCmd.Execute
                ' Reassigning the ByVal parameter changes only this call's copy, so siblings in
                ' the caller keep their own parent.
                parentID = myRst.Fields(0).Value
            Else
                Dim altName As String = n.Tag(2).ToString
                Dim tPath As String = n.Tag(3).ToString
                Dim itemType As Integer = n.Tag(4).ToString
                Dim longNote As String
                If itemType = itemTypes.note Then
                    longNote = n.Tag(6).ToString
                Else
                    longNote = ""
                End If
                tstring = "INSERT INTO Fils ( ParentID, filLabel, filValue, itemType, lastUsed, timesUsed, tPath, customSort, longNote, Filter, qDeleted ) " _
               & "VALUES (" & parentID & ",'" & Replace(altName, "'", "''") & "','" & Replace(tPath, "'", "''") & "'," & itemType & ", #01/01/2000#, 0, '', 0,'" & Replace(longNote, "'", "''") & "', 0, 0)"
            End If
            myCmd.CommandText = tstring
            myRst = myCmd.Execute

            For Each chNode As TreeNode In n.Nodes

                subCopyToDB(chNode, parentID)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Moves an existing row rather than creating one: the row named by Tag(0) is rewritten with
    ''' the selected folder as its ParentID, its depth below that folder and the node's current tag
    ''' values. Its children then go to subCutPasteToDB with the folder's own id, or, for an item,
    ''' with the selected folder's number.
    ''' </summary>
    Public Sub cutPasteToDB(ByVal tNode As TreeNode)
        Dim tstring As String = ""
        Dim newtNode As Integer
        Dim parentID As Integer
        Dim tempDir As Integer

        Try
            Dim nodetype As String = getNodeType(tNode.Name)
            If nodetype = "D" Then
                tempDir = tNode.Tag(0).ToString
                ' Children of a moved folder keep this folder as their parent, because the
                ' folder's id does not change.
                parentID = tempDir
                Dim altName As String = tNode.Tag(1).ToString
                Dim altCat As Integer = tNode.Tag(2).ToString
                newtNode = getNodeNumber(frmTree.trvMain.SelectedNode.Name)
                ' The depth below the folder pasted into (tNode.Level in the pasted branch, 1 at its top).
                Dim nodeLevel As Integer = frmTree.trvMain.SelectedNode.Level + tNode.Level
                Dim nodeSort As Integer = tNode.Tag(5).ToString
                Dim tFilter As Boolean = False
                Dim tFavorite As Integer = 0
                Dim qDeleted As Boolean = False
                ' Besides the parent and depth, the update rewrites the name, category and sort
                ' from the tags and sets filter, tFavorite and qDeleted to False, 0 and False.
                tstring = "UPDATE Dirs SET dirName = '" & Replace(altName, "'", "''") & "', Category = " & altCat & ", " _
                          & " ParentID = " & newtNode & ", tLevel = " & nodeLevel & ", customSort = " _
                          & nodeSort & ", filter = " & tFilter & ", tFavorite = " & tFavorite & ", qDeleted  = " _
                     & qDeleted & " WHERE dirID = " & tempDir

            Else
                tempDir = tNode.Tag(0).ToString
                Dim altName As String = tNode.Tag(2).ToString
                newtNode = getNodeNumber(frmTree.trvMain.SelectedNode.Name)
                parentID = newtNode
                Dim tPath As String = tNode.Tag(3).ToString
                Dim itemType As Integer = tNode.Tag(4).ToString()
                Dim longNote As String
                If itemType = itemTypes.note Then
                    longNote = tNode.Tag(6).ToString
                Else
                    longNote = ""
                End If
                Dim customSort As Integer = tNode.Tag(5).ToString
                ' Items are matched on filID; the update sets ParentID, label, value, type, sort
                ' and note and leaves the other columns as they were.
                tstring = "UPDATE Fils SET ParentID = " & newtNode & ", filLabel = '" & Replace(altName, "'", "''") _
                  & "',  filValue = '" & Replace(tPath, "'", "''") & "', itemType = " & itemType & ", customSort  = " _
                  & customSort & ", longNote = '" & Replace(longNote, "'", "''") & "' WHERE filID = " & tempDir

            End If
            myCmd.CommandText = tstring
            myRst = myCmd.Execute

            For Each n As TreeNode In tNode.Nodes

                subCutPasteToDB(n, parentID)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Example: pasting into folder 7 a folder with Tag(0) 12 that holds item 30 sets Dirs row 12
    ''' to ParentID 7 in cutPasteToDB, then sets Fils row 30 to ParentID 12 here. A nested folder
    ''' takes over tDir for its own children, while an item passes tDir on unchanged.
    ''' </summary>
    Public Sub subCutPasteToDB(ByVal n As TreeNode, ByVal tDir As Integer)
        Dim tstring As String = ""

        Try
            Dim nodetype As String = getNodeType(n.Name)
            If nodetype = "D" Then
                Dim tempDir As Integer = n.Tag(0).ToString
                Dim altName As String = n.Tag(1).ToString
                Dim altCat As Integer = n.Tag(2).ToString
                Dim nodeLevel As Integer = frmTree.trvMain.SelectedNode.Level + n.Level
                Dim nodeSort As Integer = n.Tag(5).ToString
                Dim tFilter As Boolean = False
                Dim tFavorite As Integer = 0
                Dim qDeleted As Boolean = False
                tstring = "UPDATE Dirs SET dirName = '" & Replace(altName, "'", "''") & "', Category = " & altCat & ", " _
                          & " ParentID = " & tDir & ", tLevel = " & nodeLevel & ", customSort = " _
                          & nodeSort & ", filter = " & tFilter & ", tFavorite = " & tFavorite & ", qDeleted  = " _
                     & qDeleted & " WHERE dirID = " & tempDir

                myCmd.CommandText = tstring
                myRst = myCmd.Execute

                tDir = tempDir
            Else
                Dim tempDir As Integer = n.Tag(0).ToString
                Dim altName As String = n.Tag(2).ToString
                Dim tPath As String = n.Tag(3).ToString
                Dim itemType As Integer = n.Tag(4).ToString
                Dim longNote As String
                If itemType = itemTypes.note Then
                    longNote = n.Tag(6).ToString
                Else
                    longNote = ""
                End If
                Dim customSort As Integer = n.Tag(5).ToString
                tstring = "UPDATE Fils SET ParentID = " & tDir & ", filLabel = '" & Replace(altName, "'", "''") _
                  & "',  filValue = '" & Replace(tPath, "'", "''") & "', itemType = " & itemType & ", customSort  = " _
                  & customSort & ", longNote  = '" & Replace(longNote, "'", "''") & "' WHERE filID = " & tempDir

                myCmd.CommandText = tstring
                myRst = myCmd.Execute
            End If
            For Each chNode As TreeNode In n.Nodes

                subCutPasteToDB(chNode, tDir)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Adds every checked descendant of n in depth-first order, without testing n itself; a checked
    ''' node inside a checked folder is listed along with the folder.
    ''' </summary>
    Public Sub subGetChecked(ByVal n As TreeNode)
        Try
            For Each ttnode As TreeNode In n.Nodes

                If ttnode.Checked Then

                    listofChecked.Add(ttnode)
                End If
                subGetChecked(ttnode)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    ''' <summary>
    ''' Same walk as subGetChecked, starting from the top node, with errors also logged; nothing is
    ''' cleared first, so new entries add to whatever listofChecked already holds.
    ''' </summary>
    Public Sub getChecked(ByVal tNode As TreeNode)
        Try
            For Each ttnode As TreeNode In tNode.Nodes

                If ttnode.Checked Then

                    listofChecked.Add(ttnode)
                End If
                subGetChecked(ttnode)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Detaches each listed node from its tree without touching the database, and leaves the list
    ''' full for uncheckChecked.
    ''' </summary>
    Private Sub removeChecked()
        Dim tNode As TreeNode = Nothing
        For Each tNode In listofChecked

            tNode.Remove()
        Next

    End Sub
    ''' <summary>
    ''' Unchecks and blackens every listed node, including nodes already removed, then empties the
    ''' list so the next gather starts fresh.
    ''' </summary>
    Public Sub uncheckChecked()
        For Each l As TreeNode In listofChecked
            l.Checked = False
            l.ForeColor = Color.Black
        Next
        listofChecked.clear()
    End Sub

    ''' <summary>
    ''' Marks each listed node's row as deleted by setting qDELETED to -1, choosing Dirs or Fils by
    ''' node type and taking the id from the node name. It then removes the node and empties the
    ''' list, so descendant rows are marked only when those descendants were listed themselves.
    ''' </summary>
    Public Sub deleteChecked()
        Dim tNode As TreeNode = Nothing
        Dim tstring As String = ""
        For Each tNode In listofChecked
            If getNodeType(tNode.Name) = "D" Then
                tstring = "UPDATE Dirs SET qDELETED = -1 WHERE   dirID = " & getNodeNumber(tNode.Name)
            Else
                tstring = "UPDATE Fils SET qDELETED = -1 WHERE   filID = " & getNodeNumber(tNode.Name)
            End If
            myCmd.CommandText = tstring
            myRst = myCmd.Execute
            tNode.Remove()
        Next
        listofChecked.clear()
    End Sub
    ''' <summary>
    ''' Like subGetChecked, but lists only nodes that are both checked and DarkGray, the colour
    ''' greyoutNode gives under opType "Cut"; checked nodes marked for copying are passed over.
    ''' </summary>
    Public Sub subGetCut(ByVal n As TreeNode)
        Try
            For Each ttnode As TreeNode In n.Nodes

                If ttnode.Checked AndAlso ttnode.ForeColor = Color.DarkGray Then

                    listofChecked.Add(ttnode)
                End If
                subGetCut(ttnode)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    ''' <summary>
    ''' Entry point of the cut gather that pasteToNode runs before removal; errors are also logged
    ''' here.
    ''' </summary>
    Public Sub getCut(ByVal tNode As TreeNode)
        Try
            For Each ttnode As TreeNode In tNode.Nodes

                If ttnode.Checked AndAlso ttnode.ForeColor = Color.DarkGray Then

                    listofChecked.Add(ttnode)
                End If
                subGetCut(ttnode)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

End Module
