Imports braleLix
Imports braleLix.Tests.GroupNoteTests

''' <summary>
''' Drag and drop on and from the main tree. A drag is started by raising the source tree's ItemDrag,
''' whose DoDragDrop runs Mono's drag loop; inside that loop the target's DragDrop is raised with
''' what the drag carries and the screen point of the target, and Escape ends the loop as it ends a
''' user's drag.
''' </summary>
<Collection("Program")>
Public Class DragDropTests

    ''' <summary>The screen point of a node (made visible), as a drop on it reports.</summary>
    Private Shared Function At(node As TreeNode) As Point
        Return Run(Function()
                       node.EnsureVisible()
                       Return node.TreeView.PointToScreen(New Point(node.Bounds.X + 2, node.Bounds.Y + node.Bounds.Height \ 2))
                   End Function)
    End Function

    ''' <summary>Drags node out of its tree and drops it on target at the screen point p.</summary>
    Private Shared Sub Drag(node As TreeNode, target As Control, p As Point)
        Run(Sub()
                Dim source As TreeView = node.TreeView
                f.BeginInvoke(Sub()
                                  Raise(target, "OnDragDrop", New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move))
                                  ' Escape (WM_KEYDOWN, VK_ESCAPE) posted to the source ends the drag loop.
                                  PostMessage(source.Handle, &H100, New IntPtr(27))
                              End Sub)
                Raise(source, "OnItemDrag", New ItemDragEventArgs(MouseButtons.Left, node))
            End Sub)
    End Sub

    <Fact>
    Public Sub ItemMovesToAnotherGroupAndTakesItsPlaceThere()
        Dim g1 As Integer = AddGroup("Dir0", Unique("from")), g2 As Integer = AddGroup("Dir0", Unique("to"))
        ' b is stored first, so only customSort can put a before it after a reload.
        Dim b As Integer = AddNote("Dir" & g2, Unique("b"), "b")
        Dim a As Integer = AddNote("Dir" & g1, Unique("a"), "a")

        ' Dropped on a group: the end of that group.
        Drag(Node("Fil" & a), f.trvMain, At(Node("Dir" & g2)))
        Assert.Equal(g2, CInt(Q("SELECT ParentID FROM Fils WHERE filID = " & a)))
        Assert.Equal({"Fil" & b, "Fil" & a}, Children("Dir" & g2))

        ' Dropped on an item: that item's place.
        Drag(Node("Fil" & a), f.trvMain, At(Node("Fil" & b)))
        Run(Sub() f.loadFullTree())
        Assert.Equal({"Fil" & a, "Fil" & b}, Children("Dir" & g2))
        Assert.Empty(Children("Dir" & g1))
    End Sub

    <Fact>
    Public Sub GroupMovesWithItsContentAndNotIntoItself()
        Dim g1 As Integer = AddGroup("Dir0", Unique("moved")), g2 As Integer = AddGroup("Dir0", Unique("target"))
        Dim s As Integer = AddGroup("Dir" & g1, Unique("sub"))
        Dim i As Integer = AddNote("Dir" & s, Unique("i"), "i")

        Drag(Node("Dir" & g1), f.trvMain, At(Node("Dir" & g2)))
        Assert.Equal(g2 & "|2", Q("SELECT ParentID & '|' & tLevel FROM Dirs WHERE dirID = " & g1))
        Assert.Equal(3, CInt(Q("SELECT tLevel FROM Dirs WHERE dirID = " & s)))
        ' A group dropped into its own subgroup stays.
        Drag(Node("Dir" & g2), f.trvMain, At(Node("Dir" & s)))
        Assert.Equal(0, CInt(Q("SELECT ParentID FROM Dirs WHERE dirID = " & g2)))

        Run(Sub() f.loadFullTree())
        Assert.Equal("Dir" & s, Run(Function() Node("Fil" & i).Parent.Name))
        Assert.Equal("Dir" & g1, Run(Function() Node("Dir" & s).Parent.Name))
        Assert.Equal("Dir" & g2, Run(Function() Node("Dir" & g1).Parent.Name))
    End Sub

    <Fact>
    Public Sub DeletedItemDraggedFromTheBinIsRestored()
        Dim g As Integer = AddGroup("Dir0", Unique("bin"))
        Dim id As Integer = AddNote("Dir" & g, Unique("del"), "text")
        Dim n = Open(Of frmManageNotes)("Fil" & id, f.mnuDeleteMain)
        Run(Sub() n.btnOK.PerformClick())
        Done()
        Run(Sub() f.mnuRecycle.PerformClick())
        Dim bin = CType(WaitForm("frmViewRecycle"), frmViewRecycle)

        Drag(Run(Function() bin.trvRecycle.Nodes.Find("Fil" & id, True)(0)), f.trvMain, At(Node("Dir" & g)))
        Assert.Equal(0, CInt(Q("SELECT qDELETED FROM Fils WHERE filID = " & id)))
        Assert.Equal("Dir" & g, Run(Function() Node("Fil" & id).Parent.Name))
        Assert.Empty(Run(Function() bin.trvRecycle.Nodes.Find("Fil" & id, True)))
        Run(Sub() bin.Close())
    End Sub

    <Fact>
    Public Sub TextDroppedOnAnItemBecomesANewItemOfItsGroup()
        Dim g As Integer = AddGroup("Dir0", Unique("text"))
        Dim target As Point = At(Node("Fil" & AddNote("Dir" & g, Unique("on"), "x")))
        Dim text As String = Unique("dropped ")
        Post(Sub() Raise(f.trvMain, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Text, text), 0, target.X, target.Y, DragDropEffects.Copy, DragDropEffects.Copy)))
        Dim pre = CType(WaitForm("frmPreDragDrop"), frmPreDragDrop)
        Assert.True(Run(Function() pre.rdoBasic.Checked))
        Post(Sub() pre.btnOK.PerformClick())
        Dim item = CType(WaitForm("frmManageItems"), frmManageItems)
        Assert.Equal(text, Run(Function() item.txtValue.Text))
        Run(Sub() item.btnOK.PerformClick())
        Done()

        Dim id As Integer = CInt(Q("SELECT filID FROM Fils WHERE filValue = '" & text & "'"))
        Assert.Equal(g, CInt(Q("SELECT ParentID FROM Fils WHERE filID = " & id)))
        Assert.Equal("Dir" & g, Run(Function() Node("Fil" & id).Parent.Name))
    End Sub

    <Fact>
    Public Sub ImageDroppedOnTheTreeIsOfferedAsAnImageItem()
        Dim target As Point = At(Node("Dir" & AddGroup("Dir0", Unique("image"))))
        ' What the capture viewer's drag of its picture carries.
        Post(Sub() Raise(f.trvMain, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Bitmap, New Bitmap(8, 8)), 0, target.X, target.Y, DragDropEffects.Copy, DragDropEffects.Copy)))
        Dim pre = CType(WaitForm("frmPreDragDrop"), frmPreDragDrop)
        Dim asImage As Boolean = Run(Function() pre.rdoImage.Checked)
        Run(Sub() pre.btnCancel.PerformClick())
        Done()
        Assert.True(asImage)
    End Sub

    <Fact>
    Public Sub TreeItemDraggedOntoAFastFormButtonAndAProjectRowIsLinked()
        Dim id As Integer = AddNote("Dir0", Unique("link"), "linked")
        Dim fast As frmQuickInfo = ScreensTests.OpenFastForm(7)
        Drag(Node("Fil" & id), fast.Button1, Run(Function() fast.Button1.PointToScreen(New Point(5, 5))))
        Run(Sub()
                fast.mnuSave.PerformClick()
                fast.Close()
            End Sub)
        Assert.Equal(id, CInt(Q("SELECT Slot1ID FROM QuickInfo WHERE ID = 7")))

        Dim p As frmProject = ScreensTests.OpenProject()
        Dim grid As DataGridView = Run(Function()
                                           p.mnuAddBox.PerformClick()
                                           Return ScreensTests.NewestBox(p).Controls.OfType(Of DataGridView).First()
                                       End Function)
        Dim row As Rectangle = Run(Function() grid.GetRowDisplayRectangle(0, False))
        Drag(Node("Fil" & id), grid, Run(Function() grid.PointToScreen(New Point(row.X + 100, row.Y + 5))))
        Assert.Equal(Run(Function() CStr(grid.Rows(0).Cells(3).Value) & "|" & CStr(grid.Rows(0).Cells(2).Value)),
                     Q("SELECT itemID & '|' & listID FROM TDAccess WHERE tKey = 'Fil" & id & "'"))
        Run(Sub() p.mnuExit.PerformClick())
    End Sub
End Class
