Public Class frmSortDirs

    ''' <summary>
    ''' True: the user reorders folders and OK writes customSort. False: the user picks a folder and
    ''' OK hands it to frmTree.nodeClipboardToTarget.
    ''' </summary>
    Public formSort As Boolean

    Private Sub frmSortDirs_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The folders come from Dirs, not from trvMain: in the clipboard view trvMain holds clips.
            Dim myStringArray() As String = {"0"}
            trvDirs.Nodes.Clear()
            trvDirs.Nodes.Add("Dir0", rootName).Tag = myStringArray
            myCmd.CommandText = "SELECT dirID, dirName, ParentID FROM Dirs WHERE qDELETED = 0 ORDER BY tLevel, customSort"
            myRst = myCmd.Execute()
            Do Until myRst.EOF
                ' Parents come first (tLevel order); a folder whose parent is missing is left out.
                Dim tParents() As TreeNode = trvDirs.Nodes.Find("Dir" & myRst.Fields(2).Value, True)
                If tParents.Length > 0 Then
                    myStringArray = {CStr(myRst.Fields(0).Value)}
                    tParents(0).Nodes.Add("Dir" & myRst.Fields(0).Value, CStr(myRst.Fields(1).Value)).Tag = myStringArray
                End If
                myRst.MoveNext()
            Loop
            trvDirs.ExpandAll()
            trvDirs.SelectedNode = trvDirs.Nodes(0)

            btnUp.Visible = formSort
            btnDown.Visible = formSort
            If formSort Then
                Me.Text = "Sort Folders"
            Else
                ' The caller reads nodeClipboardToTarget after OK, so it starts at the root.
                frmTree.nodeClipboardToTarget = trvDirs.Nodes(0)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected folder tStep places among its siblings.
    ''' </summary>
    Private Sub moveNode(tStep As Integer)
        Dim tNode As TreeNode = trvDirs.SelectedNode
        If tNode Is Nothing OrElse tNode.Parent Is Nothing Then Exit Sub
        Dim tParent As TreeNode = tNode.Parent
        Dim newIndex As Integer = tNode.Index + tStep
        If newIndex < 0 Or newIndex >= tParent.Nodes.Count Then Exit Sub
        tNode.Remove()
        tParent.Nodes.Insert(newIndex, tNode)
        trvDirs.SelectedNode = tNode
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        moveNode(-1)
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        moveNode(1)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If formSort Then
                ' Each folder's position among its sibling folders becomes its customSort.
                CallSortRecursive(trvDirs.Nodes(0))
                frmTree.treeReSorted = True
            Else
                ' Only the Name ("Dir" & dirID) is read by the caller.
                frmTree.nodeClipboardToTarget = trvDirs.SelectedNode
            End If
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            Console.WriteLine(ex.ToString(), "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString())
        End Try
    End Sub

End Class
