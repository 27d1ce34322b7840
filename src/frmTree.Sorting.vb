Partial Public Class frmTree
    Inherits System.Windows.Forms.Form

    Public qSelected As Boolean
    Public treeReSorted As Boolean

    Private Const ScrollRegion As Single = 20

    Public nodeClipboardToTarget As TreeNode

    Friend WithEvents mnuSelectItems As ToolStripMenuItem
    Friend WithEvents mnuByText As ToolStripMenuItem
    Friend WithEvents mnuCustom As ToolStripMenuItem
    Friend WithEvents mnuType As ToolStripMenuItem
    Friend WithEvents mnaWithSelected As ToolStripMenuItem
    Friend WithEvents mnuFilterSelected As ToolStripMenuItem
    Friend WithEvents mnuResetFilter As ToolStripMenuItem


    Private Sub mnuExitClipboard_Click(sender As Object, e As EventArgs) Handles mnuExitClipboard.Click


        Dim mysql As String
        ' With no WHERE clause, every OPTIONS row gets the current sort settings.
        mysql = "UPDATE OPTIONS SET iniSortParameter = " & iniSortParameter &
            ", iniSortDirection = " & iniSortDirection
        myCmd.CommandText = mysql
        myRst = myCmd.Execute

        mnuClipboard.PerformClick()

    End Sub

    Private Sub mnuSaveCliptoMain_Click(sender As Object, e As EventArgs) Handles mnuSaveCliptoMain.Click


        Dim theNode As TreeNode = trvMain.SelectedNode    ' get selected node that is clipboardtext or clipboardimage
        ' then save contents in regular text box and save 
        If theNode Is Nothing Then        ' if nothing selected then do nothing
            Exit Sub
        End If
        ' Tag(2) holds the item type and Tag(3) its content: a file path that is loaded as an
        ' image for "Bitmap", otherwise the text itself.
        ' The clip is already in the Clipboard table: the capture timer passes this write over.
        donotProcess = True
        If theNode.Tag(2) = "Bitmap" Then     ' .NET Clipboard for image
            Clipboard.SetImage(Image.FromFile(theNode.Tag(3).ToString))
            draggedFrom = tDragSource.ClipboardImage
        Else
            Clipboard.SetText(theNode.Tag(3).ToString)      ' .NET Clipboard for text
            draggedFrom = tDragSource.ClipboardText
        End If


        frmSortDirs.formSort = False
        frmSortDirs.Text = "Choose Destination Folder"
        If frmSortDirs.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' The destination dialog leaves nodeClipboardToTarget set on OK; its Name gives the target
        ' group index.
        selectedGrpIndex = getNodeNumber(nodeClipboardToTarget.Name)

        inputAction = tAction.addClip

        ' This must come after the SetImage or SetText call above, so the pre-drop review gets the
        ' content just placed on the clipboard.
        frmPreDragDrop.tdata = Clipboard.GetDataObject()  ' *** save the current clipboard object for pre-drop review.

        frmPreDragDrop.ShowDialog()


    End Sub

    Private Sub lblItems_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub checkSortOptions(ByVal theTreeSort As Integer)

        mnuByText.Checked = False
        mnuType.Checked = False
        mnuCustom.Checked = False

        ' After all three checks are cleared, a value matching no case leaves every sort item
        ' unchecked.
        If theTreeSort = TreeSort.Name Then
            mnuByText.Checked = True
        ElseIf theTreeSort = TreeSort.Type Then
            mnuType.Checked = True
        ElseIf theTreeSort = TreeSort.Custom Then
            mnuCustom.Checked = True

        End If


    End Sub

    Private Sub mnuByText_Click(sender As Object, e As EventArgs) Handles mnuByText.Click
        tTreeSort = TreeSort.Name       ' name
        checkSortOptions(tTreeSort)  ' name
        trvMain.TreeViewNodeSorter = New NodeSorter()

    End Sub

    Private Sub mnuType_Click(sender As Object, e As EventArgs) Handles mnuType.Click
        tTreeSort = TreeSort.Type ' type
        checkSortOptions(tTreeSort) 'type
        trvMain.TreeViewNodeSorter = New NodeSorter()
    End Sub

    Private Sub mnuCustom_Click(sender As Object, e As EventArgs) Handles mnuCustom.Click
        tTreeSort = TreeSort.Custom 'custom
        checkSortOptions(tTreeSort) 'custom
        trvMain.TreeViewNodeSorter = New NodeSorter()
    End Sub

    Private Sub mnuSortDirectories_Click(sender As Object, e As EventArgs) Handles mnuSortDirectories.Click

        frmSortDirs.formSort = True

        frmSortDirs.ShowDialog()
        If treeReSorted Then
            ' The tree is reloaded only when the dialog flagged a change, and the flag is cleared
            ' so the next call does not reload again.
            loadFullTree()
            treeReSorted = False

        End If

    End Sub

    Private Sub mnuMainOrganize_DropDownOpened(sender As Object, e As EventArgs) Handles mnuMainOrganize.DropDownOpened
        ' qSelected only ever becomes True here and is cleared again when the menu closes, so each
        ' opening rescans the tree from its first root.
        CallRecursiveSelected(trvMain.Nodes(0))
        If qSelected Then
            mnaWithSelected.Enabled = True
        Else
            mnaWithSelected.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' A checked node ends the search for its branch, so the nodes below it are not visited.
    ''' </summary>
    Private Sub FindRecursiveSelected(ByVal n As TreeNode)
        Try
            Dim tn As TreeNode
            If n.Checked = True Then
                qSelected = True
                Exit Sub
            Else
                For Each tn In n.Nodes
                    FindRecursiveSelected(tn)
                Next
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' The root node passed in is not tested itself; only its descendants are checked, and the scan
    ''' stops once qSelected is True.
    ''' </summary>
    Private Sub CallRecursiveSelected(ByVal tNode As TreeNode)
        ' Call the procedure using the parent node the selected node.
        Try

            Dim tn As TreeNode

            If qSelected = True Then
                Exit Sub
            End If
            For Each tn In tNode.Nodes

                FindRecursiveSelected(tn)

            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuMainOrganize_DropDownClosed(sender As Object, e As EventArgs) Handles mnuMainOrganize.DropDownClosed
        qSelected = False     ' reset in case no selections are remained
        mnaWithSelected.Enabled = False

    End Sub

    Private Sub mnuFilterSelected_Click(sender As Object, e As EventArgs) Handles mnuFilterSelected.Click
        Filter()
        mnuSelectItems.PerformClick()   ' reset back to select display
        mnuResetFilter.Visible = True
        mnuFilterSelected.Enabled = False

    End Sub

    Private Sub mnuResetFilter_Click(sender As Object, e As EventArgs) Handles mnuResetFilter.Click
        ' The tree is reloaded first, and then the filter flags are cleared in both Dirs and Fils.
        loadFullTree()

        Dim mysql As String
        mysql = "UPDATE Dirs SET filter = False"
        myCmd.CommandText = mysql
        myRst = myCmd.Execute()
        mysql = "UPDATE Fils SET filter = False"
        myCmd.CommandText = mysql
        myRst = myCmd.Execute()
        mnuFilterSelected.Enabled = True
        mnuResetFilter.Visible = False


    End Sub

    Private Sub frmTree_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Cursor = Cursors.WaitCursor

    End Sub

    Private Sub lblViewerUp_Click(sender As Object, e As EventArgs) Handles lblViewerUp.Click
        ' scrolling up in preview (region up)

        If TableLayoutPanel1.RowStyles(1).Height <= 0.0 Then
            Exit Sub
        End If
        ' Each click shrinks row 1 by 20, down to 0.
        TableLayoutPanel1.RowStyles(1).Height = Math.Max(0, TableLayoutPanel1.RowStyles(1).Height - ScrollRegion)


    End Sub

    Private Sub lblViewerDown_Click(sender As Object, e As EventArgs) Handles lblViewerDown.Click

        ' Row 1 grows only while rows 0, 1 and 3 together still fit the panel after it. For example,
        ' 100+50+200 in a 400 panel passes and row 1 becomes 70, making the total 370.
        If (TableLayoutPanel1.RowStyles(0).Height + TableLayoutPanel1.RowStyles(3).Height + TableLayoutPanel1.RowStyles(1).Height + ScrollRegion > TableLayoutPanel1.Height) Then    ' buttons
            Console.WriteLine("Exit sub")
            Exit Sub
        End If
        TableLayoutPanel1.RowStyles(1).Height = TableLayoutPanel1.RowStyles(1).Height + ScrollRegion


    End Sub

    Private Sub frmTree_Leave(sender As Object, e As EventArgs)

    End Sub

    Public Class NodeSorter
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) _
            As Integer Implements IComparer.Compare


            Dim tx As TreeNode = TryCast(x, TreeNode)
            Dim ty As TreeNode = TryCast(y, TreeNode)
            Dim result As Integer

            ' Name sorts by the node text, Custom by customSort in Tag(5), Type by Tag(2).
            ' Assigning a new sorter makes the TreeView sort again.
            If tTreeSort = TreeSort.Name Then
                result = tx.Text.CompareTo(ty.Text)
            ElseIf tTreeSort = TreeSort.Custom Then
                result = CInt(tx.Tag(5)).CompareTo(CInt(ty.Tag(5)))
            Else
                result = CStr(tx.Tag(2)).CompareTo(CStr(ty.Tag(2)))       ' v2.4.106    changed from index 1 (name) to (2) for type.
            End If

            Return result

        End Function ' Compare

    End Class ' NodeSorter

    Public Structure APOINT

        Public X As Integer
        Public Y As Integer

        Sub New(ByVal X As Integer, ByVal Y As Integer)
            Me.X = X
            Me.Y = Y
        End Sub

    End Structure

End Class
