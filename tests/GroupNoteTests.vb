Imports braleLix

''' <summary>
''' Folders and notes as a user keeps them: the main window's menus, the recycle bin, Paste New in
''' Place and a Fast Forms button, checked against Dirs/Fils and the tree.
''' </summary>
<Collection("Program")>
Public Class GroupNoteTests
    ''' <summary>
    ''' Every helper and test reaches the main window through this property, so they all act on the
    ''' one form that AppSession holds.
    ''' </summary>
    Friend Shared ReadOnly Property f As frmTree
        Get
            Return AppSession.MainForm
        End Get
    End Property

    Friend Shared Function Unique(prefix As String) As String
        ' The "N" format gives 32 hex digits with no hyphens, and 8 of them are kept, for example
        ' "top" & "3f2a9c1e". Rows are later found by exact name, so names must not repeat in the
        ' shared database.
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>The first field of the first row, or Nothing.</summary>
    Friend Shared Function Q(sql As String) As Object
        ' Every query reuses modDatabase's single command object and only replaces its text. The
        ' result is the first field of the first row, or Nothing when there is no row, which
        ' Assert.Null relies on.
        Return Run(Function()
                       modDatabase.myCmd.CommandText = sql
                       Dim r = modDatabase.myCmd.Execute()
                       Return If(r.EOF, Nothing, r.Fields(0).Value)
                   End Function)
    End Function

    Friend Shared Function Node(name As String) As TreeNode
        ' Searching all children finds a node at any depth. FirstOrDefault gives Nothing for a
        ' node that is absent, for example after a delete.
        Return Run(Function() f.trvMain.Nodes.Find(name, True).FirstOrDefault())
    End Function

    Friend Shared Function Children(name As String) As String()
        ' This throws if the named node is not in the tree.
        Return Run(Function() Node(name).Nodes.Cast(Of TreeNode).Select(Function(n) n.Name).ToArray())
    End Function

    ''' <summary>Selects the node, starts the menu item (its dialog blocks) and returns the dialog.</summary>
    Friend Shared Function Open(Of T As Form)(nodeName As String, item As ToolStripItem) As T
        ' The node is selected first because the menu item acts on the selected node.
        Run(Sub() f.trvMain.SelectedNode = f.trvMain.Nodes.Find(nodeName, True)(0))
        Post(Sub() item.PerformClick())
        ' The dialog is found by the type's name, so T must be the form class that the menu item
        ' opens.
        Return CType(WaitForm(GetType(T).Name), T)
    End Function

    ''' <summary>After a dialog's OK: the main window is usable again (no modal loop left behind).</summary>
    Friend Shared Sub Done()
        Settle()
        ' The check is made after Settle, so a dialog still closing does not count as a window
        ' left disabled.
        Assert.True(Run(Function() f.Enabled))
    End Sub

    Friend Shared Function AddGroup(parent As String, name As String) As Integer
        ' The parent is a node name such as "Dir0" for the root. The new dirID is looked up by
        ' name, which is why callers pass names from Unique.
        Dim g = Open(Of frmManageGroups)(parent, f.mnuMainAddGroup)
        Run(Sub()
                g.txtName.Text = name
                g.btnOK.PerformClick()
            End Sub)
        Done()
        Return CInt(Q("SELECT dirID FROM Dirs WHERE dirName = '" & name & "'"))
    End Function

    Friend Shared Function AddBasic(parent As String, name As String, value As String) As Integer
        ' A basic item is made through mnuMainSimple, and its filID is found through filLabel.
        Dim ed = Open(Of frmManageItems)(parent, f.mnuMainSimple)
        Run(Sub()
                ed.txtName.Text = name
                ed.txtValue.Text = value
                ed.btnOK.PerformClick()
            End Sub)
        Done()
        Return CInt(Q("SELECT filID FROM Fils WHERE filLabel = '" & name & "'"))
    End Function

    Friend Shared Function AddNote(parent As String, name As String, text As String) As Integer
        ' A note is made through mnuMainNote. Its text goes into txtValue, and its filID is found
        ' through the label.
        Dim n = Open(Of frmManageNotes)(parent, f.mnuMainNote)
        Run(Sub()
                n.txtName.Text = name
                n.txtValue.Text = text
                n.btnOK.PerformClick()
            End Sub)
        Done()
        Return CInt(Q("SELECT filID FROM Fils WHERE filLabel = '" & name & "'"))
    End Function

    ''' <summary>Opens the recycle bin, selects the entry and confirms its Open dialog.</summary>
    Friend Shared Sub RestoreFromBin(Of T As Form)(nodeName As String)
        Run(Sub() f.mnuRecycle.PerformClick())
        ' The bin opens as its own form, which is waited for by name before its tree is used.
        Dim bin = CType(WaitForm("frmViewRecycle"), frmViewRecycle)
        Run(Sub() bin.trvRecycle.SelectedNode = bin.trvRecycle.Nodes.Find(nodeName, True)(0))
        ' Open is posted because it opens the entry's edit dialog. Confirming that dialog's
        ' AcceptButton restores the entry.
        Post(Sub() bin.mnuOpen.PerformClick())
        Dim d = WaitForm(GetType(T).Name)
        Run(Sub() CType(d.AcceptButton, Button).PerformClick())
        Done()
        ' A restored entry must no longer be listed in the bin.
        Assert.Empty(Run(Function() bin.trvRecycle.Nodes.Find(nodeName, True)))
        Run(Sub() bin.Close())
    End Sub

    <Fact>
    Public Sub NewFolderIsStoredUnderTheSelectedFolder()
        Dim top As String = Unique("top"), child As String = Unique("child")
        Dim topID As Integer = AddGroup("Dir0", top)
        Dim childID As Integer = AddGroup("Dir" & topID, child)

        Assert.NotEqual(0, topID)
        ' A folder under the root gets ParentID 0 and tLevel 1, and each level below adds 1.
        Assert.Equal("0|1", Q("SELECT ParentID & '|' & tLevel FROM Dirs WHERE dirID = " & topID))
        Assert.Equal(topID & "|2", Q("SELECT ParentID & '|' & tLevel FROM Dirs WHERE dirID = " & childID))
        Dim childNode As TreeNode = Node("Dir" & childID)
        Assert.Equal(child, Run(Function() childNode.Text))
        Assert.Equal("Dir" & topID, Run(Function() childNode.Parent.Name))
        Assert.Equal("Dir0", Run(Function() childNode.Parent.Parent.Name))
    End Sub

    <Fact>
    Public Sub EditFolderStoresNameCategoryAndFavoriteLabel()
        Dim id As Integer = AddGroup("Dir0", Unique("old"))
        Dim category As String = Unique("cat"), name As String = Unique("new")
        Q("INSERT INTO Categories (CategoryName, qArchive) VALUES ('" & category & "', 0)")
        Run(Sub()
                f.trvMain.SelectedNode = f.trvMain.Nodes.Find("Dir" & id, True)(0)
                ' The folder is made a favorite before the rename, so the check below shows the
                ' favorite's label following the new name.
                f.mnuAddtoFavorites.PerformClick()
            End Sub)

        Dim g = Open(Of frmManageGroups)("Dir" & id, f.mnuMainEditItem)
        Run(Sub()
                g.txtName.Text = name
                ' The new category is picked by name from the entries the dialog loaded.
                g.cmbCategory.SelectedItem = g.cmbCategory.Items.Cast(Of modDirCombo.tDirEntries).First(Function(c) c.tName = category)
                g.btnOK.PerformClick()
            End Sub)
        Done()

        Assert.Equal(name & "|" & category, Q("SELECT dirName & '|' & CategoryName FROM Dirs INNER JOIN Categories ON Dirs.Category = Categories.catID WHERE dirID = " & id))
        Assert.Equal(name, Run(Function() Node("Dir" & id).Text))
        Assert.Equal(name, Q("SELECT tLabel FROM Favorites WHERE tType = 'Dir' AND tID = " & id))
    End Sub

    <Fact>
    Public Sub CategoryIsAddedAndItsDeleteMovesItsFoldersAndReloadsTheTree()
        Dim id As Integer = AddGroup("Dir0", Unique("catdir"))
        Dim category As String = Unique("cat")
        Dim c = Open(Of frmManageCategories)("Dir0", f.mnuCategories)
        ' Right-click > New: type the name (its last key), OK. Opened again, OK waits for a new name.
        Run(Sub()
                ' The New entry of the context menu takes the name. The key event stands for its
                ' last typed key.
                c.ContextMenuCategory.Show(c.dgvCategories, New Point(10, 10))
                c.mnuNewCategory.ShowDropDown()
                c.txtNewName.Text = category
                Raise(c.txtNewName, "OnKeyDown", New KeyEventArgs(Keys.A))
                c.mnuOK.PerformClick()
                c.mnuNewCategory.HideDropDown()
                ' Reopening the New entry after OK must leave OK disabled until a new name is
                ' typed.
                c.mnuNewCategory.ShowDropDown()
                Assert.False(c.mnuOK.Enabled)
                c.ContextMenuCategory.Close()
                c.btnCancel.PerformClick()
            End Sub)
        Done()
        Dim catID As Integer = CInt(Q("SELECT catID FROM Categories WHERE CategoryName = '" & category & "'"))
        ' The category is given to the folder directly in the table, after the dialog is closed.
        Q("UPDATE Dirs SET Category = " & catID & " WHERE dirID = " & id)
        Dim folder As TreeNode = Node("Dir" & id)
        ' Delete, with no other change, then close.
        c = Open(Of frmManageCategories)("Dir0", f.mnuCategories)
        Run(Sub()
                ' The current cell is put on the row whose first cell holds catID, so Delete acts
                ' on that category.
                c.dgvCategories.CurrentCell = c.dgvCategories.Rows.Cast(Of DataGridViewRow).Single(Function(r) CInt(r.Cells(0).Value) = catID).Cells(2)
                c.mnuDelete.PerformClick()
                c.btnCancel.PerformClick()
            End Sub)
        Done()
        Assert.Null(Q("SELECT catID FROM Categories WHERE catID = " & catID))
        ' The folders of a deleted category are moved to category 13.
        Assert.Equal(13, CInt(Q("SELECT Category FROM Dirs WHERE dirID = " & id)))
        ' The tree was loaded again on close.
        Assert.Null(Run(Function() folder.TreeView))
    End Sub

    <Fact>
    Public Sub DeletedFolderGoesToTheBinAndComesBack()
        Dim id As Integer = AddGroup("Dir0", Unique("bin"))
        Dim g = Open(Of frmManageGroups)("Dir" & id, f.mnuDeleteMain)
        Run(Sub() g.btnOK.PerformClick())
        Done()
        ' A deleted folder keeps its row with a nonzero qDELETED and disappears from the tree.
        Assert.NotEqual(0L, CLng(Q("SELECT qDELETED FROM Dirs WHERE dirID = " & id)))
        Assert.Null(Node("Dir" & id))

        RestoreFromBin(Of frmManageGroups)("Dir" & id)
        Assert.Equal(0L, CLng(Q("SELECT qDELETED FROM Dirs WHERE dirID = " & id)))
        Assert.NotNull(Node("Dir" & id))
    End Sub

    <Fact>
    Public Sub NoteTextIsKeptInLongNoteThroughEditDeleteAndRestore()
        Dim groupID As Integer = AddGroup("Dir0", Unique("notes"))
        Dim first As String = "first line" & vbCrLf & "second line"
        Dim id As Integer = AddNote("Dir" & groupID, Unique("note"), first)
        ' Notes have itemType 4, and their text, including CRLF, is kept in longNote.
        Assert.Equal("4|" & first, Q("SELECT itemType & '|' & longNote FROM Fils WHERE filID = " & id))
        Assert.Equal(11, Run(Function() Node("Fil" & id).ImageIndex))
        Run(Sub() f.trvMain.SelectedNode = Node("Fil" & id))
        ' Carriage returns are stripped from both texts, since rtbText may hold the line break
        ' without CR.
        Assert.Equal(first.Replace(vbCr, ""), Run(Function() f.rtbText.Text.Replace(vbCr, "")))

        ' A double-click opens the note with its text.
        Post(Sub() f.nodeDoubleClick(f.trvMain.SelectedNode))
        Dim n = CType(WaitForm("frmManageNotes"), frmManageNotes)
        Assert.Equal(first, Run(Function() n.txtValue.Text))
        Run(Sub()
                n.txtValue.Text = "edited text"
                n.btnOK.PerformClick()
            End Sub)
        Done()
        Assert.Equal("edited text", Q("SELECT longNote FROM Fils WHERE filID = " & id))
        Run(Sub() f.trvMain.SelectedNode = Node("Fil" & id))
        Assert.Equal("edited text", Run(Function() f.rtbText.Text))

        ' Delete opens the note dialog, and its OK confirms the delete.
        n = Open(Of frmManageNotes)("Fil" & id, f.mnuDeleteMain)
        Run(Sub() n.btnOK.PerformClick())
        Done()
        Assert.NotEqual(0L, CLng(Q("SELECT qDELETED FROM Fils WHERE filID = " & id)))
        Assert.Null(Node("Fil" & id))

        RestoreFromBin(Of frmManageNotes)("Fil" & id)
        ' After the restore, qDELETED is back to 0 and the edited text is kept.
        Assert.Equal("0|edited text", Q("SELECT qDELETED & '|' & longNote FROM Fils WHERE filID = " & id))
        Assert.Equal("Dir" & groupID, Run(Function() Node("Fil" & id).Parent.Name))
    End Sub

    <Fact>
    Public Sub PasteNewInPlaceMakesANoteOfTheClipboardText()
        Dim groupID As Integer = AddGroup("Dir0", Unique("paste"))
        Dim text As String = Unique("pasted text ")
        Run(Sub() Clipboard.SetText(text))
        ' Paste New in Place asks for the kind of item in frmPreDragDrop. Choosing a note opens
        ' the note dialog with the clipboard text.
        Dim pre = Open(Of frmPreDragDrop)("Dir" & groupID, f.mnuMainPasteItem)
        Post(Sub()
                 pre.rdoNote.Checked = True
                 pre.btnOK.PerformClick()
             End Sub)
        Dim n = CType(WaitForm("frmManageNotes"), frmManageNotes)
        Assert.Equal(text, Run(Function() n.txtValue.Text))
        Run(Sub() n.btnOK.PerformClick())
        Done()

        ' The new note is found by its type and text, which the unique suffix makes distinct.
        Dim id As Integer = CInt(Q("SELECT filID FROM Fils WHERE itemType = 4 AND longNote = '" & text & "'"))
        Assert.Equal("Dir" & groupID, Run(Function() Node("Fil" & id).Parent.Name))
    End Sub

    <Fact>
    Public Sub FastFormsButtonEditsTheNote()
        Dim id As Integer = AddNote("Dir0", Unique("fast"), "before")
        Run(Sub()
                ' The selected node and the drag source are set as trvMain's drag would set them
                ' before the drop on the button.
                f.mySelectedNode = f.trvMain.Nodes.Find("Fil" & id, True)(0)
                modDatabase.draggedFrom = tDragSource.Tree
            End Sub)
        Dim fast As frmQuickInfo = ScreensTests.OpenFastForm(9)
        ' The tree node dropped on the button, as trvMain's drag hands it on.
        Run(Sub() Raise(fast.Button1, "OnDragDrop", New DragEventArgs(New DataObject(f.mySelectedNode), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Post(Sub() fast.Button1.PerformClick())
        Dim n = CType(WaitForm("frmManageNotes"), frmManageNotes)
        Assert.Equal("before", Run(Function() n.txtValue.Text))
        Run(Sub()
                n.txtValue.Text = "after"
                n.btnOK.PerformClick()
            End Sub)
        Done()
        Run(Sub() fast.Close())

        Assert.Equal("after", Q("SELECT longNote FROM Fils WHERE filID = " & id))
        ' The node's Tag(6) carries the note text, and it is updated without reloading the tree.
        Assert.Equal("after", Run(Function() CStr(Node("Fil" & id).Tag(6))))
    End Sub

    <Fact>
    Public Sub EmptyNameIsRefused()
        ' The counts taken before the refusals must match those taken after, so no row is added.
        Dim folders As Long = CLng(Q("SELECT COUNT(*) FROM Dirs"))
        Dim notes As Long = CLng(Q("SELECT COUNT(*) FROM Fils"))
        Refuse(Open(Of frmManageGroups)("Dir0", f.mnuMainAddGroup))
        Refuse(Open(Of frmManageNotes)("Dir0", f.mnuMainNote))
        Assert.Equal(folders, CLng(Q("SELECT COUNT(*) FROM Dirs")))
        Assert.Equal(notes, CLng(Q("SELECT COUNT(*) FROM Fils")))
    End Sub

    ''' <summary>OK with a blank name shows a message box and leaves the dialog open.</summary>
    Private Sub Refuse(dialog As Form)
        ' Two spaces make a name that is blank once trimmed.
        Run(Sub() dialog.Controls.Find("txtName", True)(0).Text = "  ")
        Post(Sub() CType(dialog.AcceptButton, Button).PerformClick())
        ' The message box is waited for by its form name and then closed.
        Dim box As Form = WaitForm("MessageBoxForm")
        Run(Sub() box.Close())
        Assert.True(Run(Function() dialog.Visible))
        ' Cancel closes the still-open dialog, and Done checks that the main window is usable
        ' again.
        Run(Sub() CType(dialog.CancelButton, Button).PerformClick())
        Done()
    End Sub
End Class
