Partial Public Class frmTree
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When SWP_NOSIZE and SWP_NOMOVE are both set in uFlags, X, Y, cx and cy are ignored, so only
    ''' the z-order changes.
    ''' </summary>
    Private Declare Function SetWindowPos Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOMOVE As Integer = &H2
    Private Shared ReadOnly HWND_TOPMOST As New IntPtr(-1)
    Private Shared ReadOnly HWND_NOTOPMOST As New IntPtr(-2)

    Private Sub frmTree_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time ShowInTaskbar changes (tray and back); it runs once.
        Static loaded As Boolean
        If loaded Then Exit Sub
        loaded = True
        Try
            ' formLoad keeps the SelectedIndexChanged and AfterSelect handlers quiet while the
            ' lists and the tree are filled.
            formLoad = True

            Dim tPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo"
            My.Computer.FileSystem.CreateDirectory(tPath & "\Images")
            My.Computer.FileSystem.CreateDirectory(tPath & "\Captures")
            ' Every Catch writes to this log, so it is opened before anything else; FormClosing
            ' closes and deletes it.
            errLogFile = New IO.StreamWriter(tPath & "\errLogFile.txt", True)

            dbInit()
            getHotKey()
            getCounters()

            ' The window size frmTree_FormClosing stored.
            myCmd.CommandText = "SELECT fWidth, fHeight FROM Options"
            myRst = myCmd.Execute()
            Me.Width = myRst(0).Value
            Me.Height = myRst(1).Value

            ' The settings getHotKey read, applied as the Options dialog applies them.
            trvMain.Font = appFont
            trvMain.ShowNodeToolTips = tShowToolTip
            mnuFavorites.Visible = (bShowFavorites <> 0)
            setViewerHeight(tViewerHeight)
            checkSortOptions(tTreeSort)

            ' Replaces the Designer's placeholder root.
            loadFullTree()
            trvMain.Nodes(0).Expand()

            loadKeyWords()
            loadCategories()
            loadType()
            For i As Integer = 1 To 10
                loadQuickNames(i)
            Next
            ' Under Mono the open menu sees the search boxes' keys before they do, so the menus
            ' and the boxes are both hooked (findBox_PreviewKeyDown).
            AddHandler mnaTerm.DropDown.PreviewKeyDown, AddressOf findBox_PreviewKeyDown
            AddHandler txtFind.TextBox.PreviewKeyDown, AddressOf findBox_PreviewKeyDown
            AddHandler mnaFindClipboardItem.DropDown.PreviewKeyDown, AddressOf findBox_PreviewKeyDown
            AddHandler txtFindClipboard.TextBox.PreviewKeyDown, AddressOf findBox_PreviewKeyDown

            formLoad = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The whole tree: loadTreeByCategory without its category filter.
    ''' </summary>
    Public Sub loadFullTree()
        Try
            Dim strIgnoreArchives As String = ""
            If qHideArchives <> 0 Then
                strIgnoreArchives = " qArchive = False AND "
            End If
            Me.trvMain.Nodes.Clear()

            Me.trvMain.Nodes.Add("Dir0", rootName, 0, 0)
            Dim myStringArray() As String = {"0", rootName, "0", "0", "0", "0", "0"}
            Me.trvMain.Nodes.Item(0).Tag = myStringArray

            loadDirsCategory("Select * , CATEGORIES.qArchive FROM DIRS INNER Join CATEGORIES On DIRS.Category = CATEGORIES.catID  WHERE " & strIgnoreArchives & " (qDELETED = 0) ORDER BY tLevel, customSort")
            ' Items whose group is not in the tree (deleted or hidden archive) find no parent and
            ' are left out.
            loadFilsCategory("SELECT Fils.filLabel, Fils.filValue, Fils.ParentID, Fils.filID, Fils.itemType, Fils.longNote, Fils.customSort FROM Fils WHERE (qDELETED = 0) ORDER BY parentID, customSort")
            getFilNumber("SELECT COUNT(Fils.filID) FROM Fils WHERE (qDELETED = 0)")
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub getFilNumber(tSQL As String)
        Try
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            lblItemsNumber.Text = CStr(myRst.Fields(0).Value)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Public Sub loadCategories()
        Try
            cmbCategory.Items.Clear()
            ' tID -1 is the unfiltered entry cmbCategory_SelectedIndexChanged looks for.
            cmbCategory.Items.Add(New tDirEntries("All Categories", CStr(-1)))
            myCmd.CommandText = "SELECT CategoryName, catID FROM Categories ORDER BY CategoryName"
            myRst = myCmd.Execute
            Do Until myRst.EOF
                cmbCategory.Items.Add(New tDirEntries(CStr(myRst.Fields(0).Value), CStr(myRst.Fields(1).Value)))
                myRst.MoveNext()
            Loop
            ' Callers set formLoad, so this does not reload the tree.
            cmbCategory.SelectedIndex = 0
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Called by the item and group dialogs opened from the recycle bin; tGroup is the group the
    ''' restored entry belongs to.
    ''' </summary>
    Public Sub restoreItem(tGroup As Integer)
        restoreNode(frmViewRecycle.trvRecycle.SelectedNode)
    End Sub

    ''' <summary>
    ''' Puts a node of the recycle bin back: the dialogs restore the bin's selected node, a drop
    ''' from the bin the dragged one.
    ''' </summary>
    Private Sub restoreNode(tNode As TreeNode)
        Try
            undeleteNode(tNode)
            loadFullTree()
            trvMain.Nodes(0).Expand()
            ' The entry shows again only if its group is in the tree.
            If trvMain.Nodes.Find(tNode.Name, True).Count > 0 Then
                trvMain.Nodes.Find(tNode.Name, True)(0).EnsureVisible()
            End If
            If Application.OpenForms.OfType(Of frmViewRecycle).Any Then
                frmViewRecycle.loadFullTree()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the caption of the Fast Forms entry whose Tag is tID to QuickInfo.QuickName.
    ''' </summary>
    Public Sub loadQuickNames(tID As Integer)
        Try
            Dim tCmd As ADODB.Command = newCommand("SELECT QuickName FROM QuickInfo WHERE ID = ?")
            tCmd.Parameters.Append(tCmd.CreateParameter("ID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, tID))
            myRst = tCmd.Execute
            If myRst.EOF Then Exit Sub
            For Each tItem As ToolStripItem In mnuFastForms.DropDownItems
                If CStr(tItem.Tag) = CStr(tID) Then tItem.Text = CStr(myRst.Fields(0).Value)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Checking a child raises AfterCheck for it, which checks its own children in turn.
    ''' </summary>
    Private Sub setChecked(tNode As TreeNode)
        For Each n As TreeNode In tNode.Nodes
            If Not n.Checked Then n.Checked = True
        Next
    End Sub

    Private Sub unCheck(tNode As TreeNode)
        For Each n As TreeNode In tNode.Nodes
            If n.Checked Then n.Checked = False
        Next
    End Sub

    Private Sub txtFind_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFind.KeyDown
        Dim tCnt As Integer

        Try
            If e.KeyCode = Keys.Enter Then
                cmbResults.Items.Clear()
                cmbResults.Visible = True
                Dim searchText As String = "%" & txtFind.Text & "%"

                ' Each result carries the node name as tID, which cmbResults_SelectedIndexChanged
                ' looks up in the tree.
                Dim tCmd As ADODB.Command = newCommand("SELECT dirID, dirName FROM Dirs WHERE (qDELETED = 0) AND (dirName LIKE ?) ORDER BY dirName")
                tCmd.Parameters.Append(tCmd.CreateParameter("dirName", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(searchText), searchText))
                myRst = tCmd.Execute
                Do Until myRst.EOF
                    cmbResults.Items.Add(New tDirEntries(CStr(myRst.Fields("dirName").Value), "Dir" & myRst.Fields("dirID").Value))
                    myRst.MoveNext()
                Loop

                tCmd = newCommand("SELECT filID, filLabel FROM Fils WHERE (qDELETED = 0) AND ((filLabel LIKE ?) OR (filValue LIKE ?)) ORDER BY filLabel")
                tCmd.Parameters.Append(tCmd.CreateParameter("filLabel", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(searchText), searchText))
                tCmd.Parameters.Append(tCmd.CreateParameter("filValue", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Len(searchText), searchText))
                myRst = tCmd.Execute
                Do Until myRst.EOF
                    cmbResults.Items.Add(New tDirEntries(CStr(myRst.Fields("filLabel").Value), "Fil" & myRst.Fields("filID").Value))
                    myRst.MoveNext()
                Loop

                If cmbResults.Items.Count = 0 Then
                    cmbResults.Items.Add("No Items Found")
                    cmbResults.Items.Add("Clear Results")
                    cmbResults.SelectedIndex = 0
                Else
                    cmbResults.Items.Add("View Items Found")
                    cmbResults.Items.Add("Clear Results")
                    tCnt = cmbResults.FindString("View Items Found")
                    cmbResults.SelectedIndex = tCnt
                End If
                txtFind.Visible = False
                mnuClearSearch.Text = "Clear Results"
                mnuClearSep.Visible = True
                mnuClearSearch.Visible = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Under Mono an open drop-down menu pre-processes the keys, and the box does again, and both
    ''' take Enter as a click on the box that closes the menu. Marked as an input key at both,
    ''' Enter reaches the box's KeyDown handler.
    ''' </summary>
    Private Sub findBox_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)
        If e.KeyCode = Keys.Enter And (txtFind.Focused Or txtFindClipboard.Focused) Then e.IsInputKey = True
    End Sub

    ''' <summary>
    ''' Minimizing moves the window to the tray; showWindow undoes exactly this.
    ''' </summary>
    Private Sub frmTree_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Try
            If WindowState = FormWindowState.Minimized Then
                NotifyIcon.Visible = True
                ShowInTaskbar = False
                Me.Hide()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A group or item is dragged as its node (Copy for the Fast Forms buttons and the Project
    ''' manager rows, Move within this tree); the buttons read mySelectedNode.
    ''' </summary>
    Private Sub trvMain_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles trvMain.ItemDrag
        Try
            ' The clipboard view holds clips, not groups and items.
            If mnuClipboard.Checked Then Exit Sub
            draggedFrom = tDragSource.Tree
            mySelectedNode = CType(e.Item, TreeNode)
            ' DoDragDrop returns when the drop is over, so a later drop from outside is not taken
            ' for this one.
            DoDragDrop(e.Item, DragDropEffects.Copy Or DragDropEffects.Move)
            draggedFrom = tDragSource.None
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Takes a node (from this tree or the recycle bin) as a move, and text, an image or files as
    ''' a copy.
    ''' </summary>
    Private Sub trvMain_DragOver(sender As Object, e As DragEventArgs) Handles trvMain.DragEnter, trvMain.DragOver
        Try
            If mnuClipboard.Checked Then
                e.Effect = DragDropEffects.None
            ElseIf e.Data.GetDataPresent(GetType(TreeNode)) Then
                e.Effect = e.AllowedEffect And DragDropEffects.Move
            ElseIf e.Data.GetDataPresent(DataFormats.Text) Or e.Data.GetDataPresent(DataFormats.Bitmap) Or e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = e.AllowedEffect And DragDropEffects.Copy
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A node from the bin is restored, a node of this tree moved to the target; anything else
    ''' becomes a new item of the target group through frmPreDragDrop, as a paste does.
    ''' </summary>
    Private Sub trvMain_DragDrop(sender As Object, e As DragEventArgs) Handles trvMain.DragDrop
        Try
            ' DragEventArgs carries screen coordinates. Below the last node the root is the target.
            Dim tTarget As TreeNode = trvMain.GetNodeAt(trvMain.PointToClient(New Point(e.X, e.Y)))
            If tTarget Is Nothing Then tTarget = trvMain.Nodes(0)

            If e.Data.GetDataPresent(GetType(TreeNode)) Then
                Dim tNode As TreeNode = CType(e.Data.GetData(GetType(TreeNode)), TreeNode)
                If draggedFrom = tDragSource.Bin Then
                    restoreNode(tNode)
                ElseIf draggedFrom = tDragSource.Tree Then
                    moveNode(tNode, tTarget)
                End If
            Else
                ' A drop on an item goes into that item's group.
                If getNodeType(tTarget.Name) <> "D" Then tTarget = tTarget.Parent
                selectedGrpIndex = CStr(getNodeNumber(tTarget.Name))
                inputAction = tAction.addClip
                frmPreDragDrop.tdata = e.Data
                If e.Data.GetDataPresent(DataFormats.Bitmap) Or e.Data.GetDataPresent(DataFormats.FileDrop) Then
                    frmPreDragDrop.tPreSet = frmPreDragDrop.preSet.Image
                Else
                    frmPreDragDrop.tPreSet = frmPreDragDrop.preSet.Basic
                End If
                frmPreDragDrop.ShowDialog()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Dropped on a group, the node goes to the end of that group; dropped on an item, it takes
    ''' that item's place among its siblings. Stored: ParentID, tLevel of every group it carries,
    ''' and customSort of its new siblings (updateCustomSort), which loadFullTree orders by.
    ''' </summary>
    Private Sub moveNode(tNode As TreeNode, tTarget As TreeNode)
        Try
            ' A group does not go into itself or below itself, and the root stays.
            Dim cNode As TreeNode = tTarget
            Do While cNode IsNot Nothing
                If cNode Is tNode Then Exit Sub
                cNode = cNode.Parent
            Loop
            If tNode.Parent Is Nothing Then Exit Sub

            tNode.Remove()
            If getNodeType(tTarget.Name) = "D" Then
                tTarget.Nodes.Add(tNode)
            Else
                tTarget.Parent.Nodes.Insert(tTarget.Index, tNode)
            End If

            Dim tCmd As ADODB.Command
            If getNodeType(tNode.Name) = "D" Then
                tCmd = newCommand("UPDATE Dirs SET ParentID = ? WHERE dirID = ?")
            Else
                tCmd = newCommand("UPDATE Fils SET ParentID = ? WHERE filID = ?")
            End If
            tCmd.Parameters.Append(tCmd.CreateParameter("ParentID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, getNodeNumber(tNode.Parent.Name)))
            tCmd.Parameters.Append(tCmd.CreateParameter("ID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, getNodeNumber(tNode.Name)))
            tCmd.Execute()
            storeLevel(tNode)
            updateCustomSort(tNode.Parent.FirstNode)
            tNode.EnsureVisible()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' tLevel is a group's depth (top groups 1, as frmManageGroups stores it); loadFullTree adds
    ''' groups in tLevel order, so a moved group and the groups inside it need their new depth.
    ''' </summary>
    Private Sub storeLevel(tNode As TreeNode)
        If getNodeType(tNode.Name) <> "D" Then Exit Sub
        Dim tCmd As ADODB.Command = newCommand("UPDATE Dirs SET tLevel = ? WHERE dirID = ?")
        tCmd.Parameters.Append(tCmd.CreateParameter("tLevel", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, tNode.Level))
        tCmd.Parameters.Append(tCmd.CreateParameter("dirID", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 4, getNodeNumber(tNode.Name)))
        tCmd.Execute()
        For Each n As TreeNode In tNode.Nodes
            storeLevel(n)
        Next
    End Sub

End Class
