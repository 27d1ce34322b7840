Public Class frmCutPaste
    Private Sub mnuTraverse_Click(sender As Object, e As EventArgs) Handles mnuTraverse.Click
        ' Absolute Level of the deepest node under the root. It is -1 when the root has no
        ' children, so neither loop runs.
        Dim maxL As Integer = GetDeepestNodeLevel(trvCutPaste.Nodes.Item(0))
        ' Each pass walks the whole tree but acts only on nodes at level i. The work is therefore
        ' depth times node count.
        For i = maxL To 0 Step -1
            '
            ' * loose nodes first
            '
            traverseLevelI(trvCutPaste.Nodes.Item(0), i)
        Next
        ' Runs only after every file pass, so in trvFinal all loose files come before any folder.
        For i = maxL To 0 Step -1
            '
            ' * then dirs if checked
            '
            traverseLevelDirs(trvCutPaste.Nodes.Item(0), i)
        Next
    End Sub

    ''' <summary>
    ''' Same two passes as mnuTraverse_Click; keep both in step.
    ''' </summary>
    Public Sub traverseTree()
        Dim maxL As Integer = GetDeepestNodeLevel(trvCutPaste.Nodes.Item(0))
        For i = maxL To 0 Step -1
            '
            ' * loose nodes first
            '
            traverseLevelI(trvCutPaste.Nodes.Item(0), i)
        Next
        For i = maxL To 0 Step -1
            '
            ' * then dirs if checked and no parent checked
            '
            traverseLevelDirs(trvCutPaste.Nodes.Item(0), i)
        Next
    End Sub

    Public Function GetDeepestNodeLevel(ByVal tNode As TreeNode) As Integer
        GetDeepestNodeLevel = -1
        For Each n As TreeNode In tNode.Nodes
            Dim L As Integer = DigInNodes(n)
            If L > GetDeepestNodeLevel Then GetDeepestNodeLevel = L
        Next
    End Function

    Private Function DigInNodes(ByVal n As TreeNode) As Integer
        DigInNodes = n.Level

        For Each m As TreeNode In n.Nodes
            Dim L As Integer = DigInNodes(m)
            If L > DigInNodes Then DigInNodes = L
        Next
    End Function

    Private Sub traverseLevelI(ByVal tNode As TreeNode, ByVal I As Integer)
        ' A failure ends the rest of this pass. Only this outer catch writes to errLogFile; the
        ' nested catches write to the console only.
        Try
            For Each n As TreeNode In tNode.Nodes
                If n.Level = I Then
                    loneNodes(n)
                End If
                rectraverseLevelI(n, I)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub rectraverseLevelI(ByVal n As TreeNode, ByVal I As Integer)
        Try
            For Each m As TreeNode In n.Nodes
                If m.Level = I Then
                    loneNodes(m)
                End If
                rectraverseLevelI(m, I)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    '
    ' * used to insert a single object that is not start of tree into the tree
    '
    Private Sub loneNodes(ByVal tnode As TreeNode)
        If tnode.Checked Then
            If getNodeType(tnode.Name) = "F" Then
                ' Level is at least 1 here, so Parent is never Nothing. A checked folder anywhere
                ' above already holds this node in its clone.
                Dim tP As TreeNode = tnode.Parent
                Do While tP IsNot Nothing AndAlso Not tP.Checked : tP = tP.Parent : Loop
                If tP Is Nothing Then
                    trvFinal.Nodes.Item(0).Nodes.Add(tnode.Clone)
                End If
            End If
        End If
    End Sub

    Private Sub traverseLevelDirs(ByVal tNode As TreeNode, ByVal I As Integer)
        Try
            For Each n As TreeNode In tNode.Nodes
                If n.Level = I Then
                    If getNodeType(n.Name) = "D" Then
                        uncheckedDirs(n)
                    End If
                End If
                rectraverseLevelDirs(n, I)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub rectraverseLevelDirs(ByVal n As TreeNode, ByVal I As Integer)
        Try
            For Each m As TreeNode In n.Nodes
                If m.Level = I Then
                    If getNodeType(m.Name) = "D" Then
                        uncheckedDirs(m)
                    End If
                End If
                rectraverseLevelDirs(m, I)
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    '
    ' * used to insert a directory with its children into the tree
    '
    Private Sub uncheckedDirs(ByVal tnode As TreeNode)
        '
        ' * if a dir is checked the object need only be moved up one time
        ' * check each prior node back for Checked
        '
        Dim tP As TreeNode = tnode
        Dim P As Boolean = False
        ' Relies on the root being named "Dir0". If no ancestor has that name, Parent becomes
        ' Nothing and the caller's catch ends the pass. The walk starts at the parent, so tnode's
        ' own check does not count.
        Do While tP.Name <> "Dir0"
            tP = tP.Parent
            If tP.Checked Then
                P = True
                Exit Do
            End If
        Loop
        If tnode.Checked Then
            '
            ' * move the node up one position, or to level 0
            '
            If Not P Then
                ' Clone copies the whole subtree, so checked nodes below come along with it. This
                ' is why checked ancestors are excluded above.
                trvFinal.Nodes.Item(0).Nodes.Add(tnode.Clone)
            Else
                '
                ' * node is already inserted with its checked parent
                '
            End If
        Else
        End If
    End Sub

End Class
