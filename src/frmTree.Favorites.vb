' Handles the main tree form's menus, its favorites list and its item viewer. Selecting a tree
' node copies fields from the node's Tag array into the shared tooltipText, tooltipImage and
' tooltipIsImage values, and loadViewerData then shows them as either text or a picture. Favorites
' are rows in a Favorites table, reached through the shared myCmd and myRst. Adding a favorite
' checks for a duplicate and a size limit, opening the menu rebuilds it from the table, and
' clicking an entry selects the tree node whose Name matches. Copy and cut load the whole tree
' into frmCutPaste, and paste takes the result back.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports braleLix.modDatabase
Imports System.Collections.Generic
Imports Microsoft.Win32

Partial Public Class frmTree
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Node currently under the mouse in trvMain, set by trvMain_MouseMove.
    ''' </summary>
    Public thisNode As TreeNode
    ''' <summary>
    ''' Last node the mouse handler processed, so hovering within the same node does no repeat work.
    ''' </summary>
    Public previousNode As TreeNode

    Friend WithEvents mnaTerm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnaGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnaKeyWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFindTerm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnaItemType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pctClipImage As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Closes only the Group filter dropdown; the other filter menus are left as they are.
    ''' </summary>
    Private Sub mnuFilterClose_Click(sender As Object, e As EventArgs) Handles mnuFilterClose.Click
        Try
            mnaGroup.DropDown.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnaKeyWord_DropDownOpened(sender As Object, e As EventArgs) Handles mnaKeyWord.DropDownOpened
        Try
            ' formLoad is raised around the reset so that handlers which test formLoad, such as
            ' the favorites click handler, ignore the change.
            formLoad = True
            cmbKeyWords.SelectedIndex = 0
            formLoad = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuLocateRecent_Click(sender As Object, e As EventArgs)
        Try
            mnuMainFind.DropDown.Hide()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the keyword and category lists with formLoad raised, so selection changes made
    ''' during the reload are not treated as user choices.
    ''' </summary>
    Private Sub mnuReloadFind_Click(sender As Object, e As EventArgs)
        Try
            formLoad = True
            Call loadKeyWords()
            Call loadCategories()
            formLoad = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Works as a two-step toggle: the first click swaps the results combo for the find box and
    ''' renames the item to Close, and the next click closes the Term dropdown. The text is not set
    ''' back here.
    ''' </summary>
    Private Sub mnuFindTerm_Click(sender As Object, e As EventArgs) Handles mnuFindTerm.Click
        Try
            If mnuFindTerm.Text = "Close" Then
                mnaTerm.DropDown.Close()
            Else
                cmbResults.Visible = False
                txtFind.Visible = True
                mnuFindTerm.Text = "Close"
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub PasswordsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuPasswordGenerator.Click
        Try
            frmPassword.Show()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' In normal mode the node's Tag array is read as 3 = text or image path, 4 = item type, 6 =
    ''' note text and 1 = folder or root text; in clipboard mode Tag(2) holds the format and Tag(3)
    ''' the text or file path.
    ''' </summary>
    Private Sub trvMain_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles trvMain.AfterSelect
        Try
            If mnuClipboard.Checked = False Then
                Dim tid As Integer
                Dim ttype As String
                Dim titemtype As itemTypes
                ' Node names are a three-character type prefix followed by a number, so a node
                ' named "Dir12" gives tid 12 and ttype "D".
                tid = Mid(e.Node.Name, 4)
                ttype = Mid(e.Node.Name, 1, 1)
                titemtype = e.Node.Tag(4)

                ' Image index 1 marks a folder and -1 marks the root, and both override the type
                ' stored in Tag(4).
                If e.Node.ImageIndex = 1 Then
                    titemtype = itemTypes.folder
                End If
                If e.Node.ImageIndex = -1 Then
                    titemtype = itemTypes.root
                End If
                ' Statistics are updated only for user selections of numbered non-folder nodes;
                ' nodes selected while formLoad is set, nodes with number 0 and "D" nodes are
                ' skipped.
                If formLoad = False And tid <> 0 And ttype <> "D" Then
                    Call updateStatistics(tid)
                End If
                '-----------------------------
                If titemtype = itemTypes.image Then
                    tooltipIsImage = True
                    tooltipText = e.Node.Tag(3).ToString
                    ' Loads the image from the path stored in Tag(3), so an image item whose file
                    ' is missing ends in the Catch block and the viewer is not refreshed.
                    tooltipImage = Image.FromFile(e.Node.Tag(3).ToString)
                ElseIf titemtype = itemTypes.note Then
                    tooltipIsImage = False
                    tooltipText = e.Node.Tag(6).ToString()
                ElseIf titemtype = itemTypes.folder Then
                    tooltipIsImage = False
                    tooltipText = e.Node.Tag(1).ToString
                ElseIf titemtype = itemTypes.root Then
                    tooltipIsImage = False
                    tooltipText = e.Node.Tag(1).ToString
                Else
                    tooltipIsImage = False
                    tooltipText = e.Node.Tag(3).ToString()
                End If
            Else
                ' Any clipboard format other than "Text" is treated as an image file at the path
                ' in Tag(3).
                If CStr(e.Node.Tag(2)) = "Text" Then
                    tooltipIsImage = False
                    tooltipText = e.Node.Tag(3).ToString()
                Else
                    tooltipIsImage = True
                    tooltipText = e.Node.Tag(3).ToString
                    tooltipImage = Image.FromFile(e.Node.Tag(3).ToString)
                End If
            End If
            ' Shows whatever the branches above put into the shared tooltip values.
            Call loadViewerData()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    ''' <summary>
    ''' Joins the current date and time parts without zero padding, so the length varies. For
    ''' example, month 1 with day 12 and month 11 with day 2 both produce "112" for that stretch. On
    ''' failure the result is "000000000".
    ''' </summary>
    Private Function getNowID() As String
        Try
            getNowID = Now.Year.ToString & Now.Month.ToString & Now.Day.ToString _
                & Now.Hour.ToString & Now.Minute.ToString & Now.Second.ToString
        Catch ex As Exception
            getNowID = "000000000"
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Function
    Private Sub mnuOpenLocation_Click(sender As Object, e As EventArgs)
        Try
            ' The cursor is restored in both the normal and the error path, so it cannot stay
            ' stuck on the wait cursor.
            Me.Cursor = Cursors.WaitCursor
            startDocument(My.Computer.FileSystem.SpecialDirectories.MyDocuments _
                          & "\easyInfo\Captures\")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuFavorites_DropDownItemClicked(sender As System.Object, _
       e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles _
       mnuFavorites.DropDownItemClicked
        Try
            If formLoad = False Then
                Dim n As String
                ' The item's Tag is the node key built by mnuFavorites_DropDownOpening from tType
                ' and tID, such as "Dir12", and it is looked up across the whole tree.
                n = e.ClickedItem.Tag
                ' A favorite whose node no longer exists in the tree is ignored without any
                ' message.
                If trvMain.Nodes.Find(n, True).Count > 0 Then
                    trvMain.SelectedNode = trvMain.Nodes.Find(n, True)(0)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuArea_Click(sender As System.Object, e As System.EventArgs) Handles mnuScreenCapture.Click
        Try
            frmScreenCapture.Show()
            Me.WindowState = FormWindowState.Minimized
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuOrganizeFavorites_Click(sender As Object, e As EventArgs) Handles mnuOrganizeFavorites.Click
        Try
            frmOrganizeFavorites.Show()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the selected node as a favorite, keyed by its number and three-character type prefix.
    ''' </summary>
    Private Sub mnuAddtoFavorites_Click(sender As Object, e As EventArgs) Handles mnuAddtoFavorites.Click
        Try
            Dim nodeNumber As Integer = 0
            Dim nodetype As String
            Dim nodeLabel As String = ""
            Dim sSQL As String = ""
            Dim nfavs As Integer = 0

            ' There is no check for a missing selection; with nothing selected the handler ends in
            ' the Catch block.
            nodeNumber = getNodeNumber(trvMain.SelectedNode.Name)
            nodetype = Mid(trvMain.SelectedNode.Name, 1, 3)
            nodeLabel = trvMain.SelectedNode.Text
            ' Apostrophes are doubled so that the type and label can sit inside SQL string
            ' literals.
            sSQL = "SELECT tID From Favorites WHERE tID = " &
                 nodeNumber & " AND tType =  '" & Replace(nodetype, "'", "''") & "'"

            myCmd.CommandText = sSQL
            myRst = myCmd.Execute
            ' Any matching row means the node is already a favorite, so nothing is inserted.
            If myRst.EOF = False Then
                MsgBox("Item already in list")
                Exit Sub
            End If
            '********************************
            sSQL = "SELECT COUNT (*) FROM Favorites"
            myCmd.CommandText = sSQL
            myRst = myCmd.Execute()
            nfavs = myRst.Fields(0).Value

            ' Once the count reaches the nFavorites limit, rows with tFavorite 0 are deleted
            ' before the new row is added.
            If nfavs >= nFavorites Then
                sSQL = "DELETE tFavorite FROM Favorites WHERE tFavorite= 0"
                myCmd.CommandText = sSQL
                myRst = myCmd.Execute
            End If
            '***************************************
            sSQL = "INSERT INTO Favorites (tID, tType, tFavorite, tLabel, tItemType" _
                & " ) VALUES ( " & nodeNumber & ", '" & Replace(nodetype, "'", "''") & "', " & _
                nfavs + 1 & ",'" & Replace(nodeLabel, "'", "''") & "',3)"
            myCmd.CommandText = sSQL
            myRst = myCmd.Execute

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the menu from scratch on every opening, taking at most nFavorites rows in tOrder
    ''' order.
    ''' </summary>
    Private Sub mnuFavorites_DropDownOpening(sender As Object, e As EventArgs) Handles mnuFavorites.DropDownOpening
        Try
            Dim i As Integer = 0
            mnuFavorites.DropDownItems.Clear()

            ' tType & tID joins the type prefix and the number back into the node's Name, such as
            ' "Dir" and 12 giving "Dir12", and this is the key the click handler searches for.
            Dim Sql As String = "SELECT TOP " & nFavorites &
                " tType & tID, tLabel FROM Favorites ORDER BY  tOrder ASC"

            myCmd.CommandText = Sql
            myRst = myCmd.Execute()

            ' With no rows the menu stays empty after the Clear above.
            If myRst.EOF Then Exit Sub
            While Not myRst.EOF
                ' A row whose key is "Sep-1" becomes a disabled separator instead of a link to a
                ' node.
                If myRst.Fields(0).Value = "Sep-1" Then
                    mnuFavorites.DropDownItems.Add("-")
                    ' i follows the index of the item just added, which works only because the
                    ' list was cleared first and every row adds exactly one item.
                    mnuFavorites.DropDownItems(i).Tag = myRst.Fields(0).Value
                    mnuFavorites.DropDownItems(i).Enabled = False
                Else
                    mnuFavorites.DropDownItems.Add(myRst.Fields(1).Value)
                    mnuFavorites.DropDownItems(i).Tag = myRst.Fields(0).Value
                End If
                i += 1
                myRst.MoveNext()
            End While
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
    Public Sub showWindow()
        Try
            ' Restoring only applies to a minimized window, which also moves the app from the tray
            ' back to the taskbar.
            ' Under Mono a hidden window no longer reads as minimized, so a window hidden in the
            ' tray (frmTree_Resize) is recognised by Visible.
            If WindowState = FormWindowState.Minimized Or Not Visible Then
                ' Show comes first so that a window hidden in the tray is visible again before its
                ' state is restored and the tray icon is removed.
                Me.Show()
                WindowState = FormWindowState.Normal
                ShowInTaskbar = True
                NotifyIcon.Visible = False
            End If
            ' Searches only the top-level nodes for the root "Dir0", which is expanded whether or
            ' not the window had to be restored.
            trvMain.Nodes.Find("Dir0", False)(0).Expand()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Records the opened menu in tMenu and closes every other filter dropdown, so only one stays
    ''' open at a time.
    ''' </summary>
    Private Sub mnaLists_DropDownOpening(sender As Object, e As EventArgs) Handles mnaLists.DropDownOpening
        tMenu = sender
        closeotherMenus(tMenu.Name)
    End Sub
    ''' <summary>
    ''' Closes each of the five filter dropdowns whose name differs from tName; a name that matches
    ''' none of them closes all five.
    ''' </summary>
    Private Sub closeotherMenus(tName As String)
        If tName <> "mnaTerm" Then
            mnaTerm.DropDown.Close()
        End If
        If tName <> "mnaKeyWord" Then
            mnaKeyWord.DropDown.Close()
        End If
        If tName <> "mnaGroup" Then
            mnaGroup.DropDown.Close()
        End If
        If tName <> "mnaItemType" Then
            mnaItemType.DropDown.Close()
        End If
        If tName <> "mnaLists" Then
            mnaLists.DropDown.Close()
        End If
    End Sub
    Private Sub mnuProjectManager_Click(sender As Object, e As EventArgs) Handles mnuProjectManager.Click
        frmProject.Show()
    End Sub
    Private Sub mnuRecycle_Click(sender As Object, e As EventArgs) Handles mnuRecycle.Click
        frmViewRecycle.Show()
    End Sub
    Private Sub mnuEmailItem_Click(sender As Object, e As EventArgs) Handles mnuMainEmail.Click
        Try
            inputAction = tAction.addItem
            If trvMain.SelectedNode Is Nothing Then trvMain.SelectedNode = trvMain.Nodes.Item(0)
            ' Works out the target group: the selected node's own number if it is a "D" node,
            ' otherwise the number of its parent. With nothing selected the root is used.
            selectedGrpIndex = CStr(getNodeNumber(If(getNodeType(trvMain.SelectedNode.Name) = "D", trvMain.SelectedNode, trvMain.SelectedNode.Parent).Name))
            frmManageEmails.Show()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    Private Sub mnuMainPasteItem_Click(sender As System.Object, e As System.EventArgs) Handles mnuMainPasteItem.Click
        ' With nothing selected, the paste goes into the root.
        If trvMain.SelectedNode Is Nothing Then trvMain.SelectedNode = trvMain.Nodes.Item(0)
        ' A folder node takes the paste itself, while an item node passes it to its parent folder.
        If getNodeType(trvMain.SelectedNode.Name) = "D" Then
            selectedGrpIndex = getNodeNumber(trvMain.SelectedNode.Name)
        Else
            selectedGrpIndex = CStr(getNodeNumber(trvMain.SelectedNode.Parent.Name))
        End If
        inputAction = tAction.addClip
        ' The clipboard contents are handed over before the dialog opens, and ShowDialog blocks
        ' until the paste dialog is closed.
        frmPreDragDrop.tdata = Clipboard.GetDataObject
        frmPreDragDrop.ShowDialog()
    End Sub
    Private Sub trvMain_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles trvMain.MouseMove
        Try
            If tShowToolTip = False Then Exit Sub
            ' GetNodeAt returns Nothing over empty space, and that case exits before any Tag is
            ' read.
            thisNode = trvMain.GetNodeAt(e.X, e.Y)
            If thisNode Is Nothing Then Exit Sub
            If tFreezeTooltip Then Exit Sub
            If getNodeType(thisNode.Name) = "D" Then Exit Sub

            ' Comparing by reference means work is done only when the mouse enters a different
            ' node.
            If thisNode Is previousNode Then Exit Sub
            previousNode = thisNode
            Dim pos As Integer = 3
            If mnuClipboard.Checked Then pos = 2
            Len(thisNode.Tag(pos).ToString)

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    ''' <summary>
    ''' Fills the shared tooltip values for one node in the same way as the selection handler, and
    ''' also sets tooltipID from Tag(0).
    ''' </summary>
    Private Sub getToolTipData(thisNode As TreeNode)
        Select Case mnuClipboard.Checked
            Case False
                ' Folders and every non-image item type are shown as text; notes take Tag(6) and
                ' all others take Tag(3).
                If getNodeType(thisNode.Name) = "D" OrElse thisNode.Tag(4).ToString <> itemTypes.image Then
                    tooltipIsImage = False
                    If thisNode.Tag(4).ToString = itemTypes.note Then
                        tooltipText = thisNode.Tag(6).ToString
                    Else
                        tooltipText = thisNode.Tag(3).ToString
                    End If
                    tooltipID = thisNode.Tag(0).ToString
                ElseIf thisNode.Tag(4).ToString = itemTypes.image Then
                    tooltipIsImage = True
                    tooltipText = thisNode.Tag(3).ToString
                    tooltipImage = Image.FromFile(thisNode.Tag(3).ToString)
                    tooltipID = thisNode.Tag(0).ToString
                End If
            Case True
                If thisNode.Tag(2).ToString = "Text" Then
                    tooltipIsImage = False
                    tooltipText = thisNode.Tag(3).ToString
                    tooltipID = thisNode.Tag(0).ToString
                ElseIf thisNode.Tag(2).ToString = "Bitmap" Then
                    tooltipIsImage = True
                    tooltipText = thisNode.Tag(3).ToString
                    tooltipImage = Image.FromFile(thisNode.Tag(3).ToString)
                    tooltipID = thisNode.Tag(0).ToString
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Shows exactly one of the two viewer controls: the visible one is docked to fill the area and
    ''' the hidden one is undocked, so they never share the space.
    ''' </summary>
    Public Sub loadViewerData()
        If tooltipIsImage Then
            pctClipImage.Visible = True
            rtbText.Visible = False
            pctClipImage.Image = tooltipImage
            rtbText.Dock = DockStyle.None
            pctClipImage.Dock = DockStyle.Fill
        Else
            pctClipImage.Visible = False
            rtbText.Visible = True
            rtbText.Text = tooltipText
            pctClipImage.Dock = DockStyle.None
            rtbText.Dock = DockStyle.Fill
        End If
    End Sub
    Private Sub mnuClose_Click(sender As Object, e As EventArgs) Handles mnuClose.Click
        ContextMenuStrip.Close()
    End Sub

    ''' <summary>
    ''' Copy and cut differ only in the opType they set, which mnuPaste_Click later passes to
    ''' pasteToNode.
    ''' </summary>
    Private Sub mnuCopy_Click(sender As Object, e As EventArgs) Handles mnuCopy.Click
        opType = "Cop"
        ' Show followed by Hide makes the frmCutPaste instance load before its trees are filled,
        ' without leaving it on screen.
        frmCutPaste.Show()
        frmCutPaste.Hide()
        frmCutPaste.trvCutPaste.Nodes.Clear()
        frmCutPaste.trvFinal.Nodes.Clear()
        ' trvFinal is given a fresh root under the "Dir0" key before the work starts.
        frmCutPaste.trvFinal.Nodes.Add("Dir0", rootName)

        ' The whole main tree is cloned, so the nodes in frmCutPaste do not belong to trvMain; a
        ' TreeNode cannot sit in two TreeViews at once.
        frmCutPaste.trvCutPaste.Nodes.Add(trvMain.Nodes.Item(0).Clone)
        frmCutPaste.traverseTree()
        ' Greys out the main tree from its root after the copy has been handed over.
        greyoutNode(trvMain.Nodes.Item(0))
    End Sub

    Private Sub mnuCut_Click(sender As Object, e As EventArgs) Handles mnuCut.Click
        opType = "Cut"
        frmCutPaste.Show()
        frmCutPaste.Hide()
        frmCutPaste.trvCutPaste.Nodes.Clear()
        frmCutPaste.trvFinal.Nodes.Clear()
        frmCutPaste.trvFinal.Nodes.Add("Dir0", rootName)

        frmCutPaste.trvCutPaste.Nodes.Add(trvMain.Nodes.Item(0).Clone)
        frmCutPaste.traverseTree()
        greyoutNode(trvMain.Nodes.Item(0))
    End Sub

    Private Sub mnuPaste_Click(sender As Object, e As EventArgs) Handles mnuPaste.Click
        Dim tNode As TreeNode
        ' Clones the result root so that the node passed to pasteToNode is not still owned by
        ' trvFinal.
        tNode = frmCutPaste.trvFinal.Nodes(0).Clone
        pasteToNode(trvMain.SelectedNode, opType, tNode)
    End Sub
End Class
