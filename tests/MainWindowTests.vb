Imports braleLix
Imports braleLix.modDatabase
Imports braleLix.Tests.GroupNoteTests

''' <summary>
''' The main window's own jobs as a user does them: the tree and its count, the viewer, the
''' filters and searches, the lists, sorting, Select Items, pin on top, the tray, Options' OK,
''' the tools it opens and what Exit stores.
''' </summary>
<Collection("Program")>
Public Class MainWindowTests

    ''' <summary>
    ''' Opens a list of Find > Lists as the pointer resting on it does and returns its entries (text, tag).
    ''' </summary>
    Private Shared Function Entries(menu As ToolStripMenuItem) As String()
        ' The Find menu and then Lists are opened first so the list has an open parent; MouseEnter
        ' on the list is what fills and shows it.
        Return Run(Function()
                       f.mnuMainFind.ShowDropDown()
                       f.mnaLists.ShowDropDown()
                       Raise(menu, "OnMouseEnter", EventArgs.Empty)
                       Assert.True(menu.DropDown.Visible)
                       ' Entries come back as "text|tag" so one Contains can check both the label
                       ' and the node name it points to.
                       Return menu.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text & "|" & CStr(i.Tag)).ToArray()
                   End Function)
    End Function

    <Fact>
    Public Sub TreeShowsGroupsWithTheirItemsAndTheItemCount()
        Dim group As Integer = AddGroup("Dir0", Unique("tree"))
        Dim item As Integer = AddBasic("Dir" & group, Unique("item"), "v")
        Dim gone As Integer = AddBasic("Dir" & group, Unique("gone"), "v")
        ' The row is marked deleted straight in the table, so the tree has to be reloaded before
        ' the check.
        Q("UPDATE Fils SET qDELETED = -1 WHERE filID = " & gone)
        Run(Sub() f.loadFullTree())
        ' Only the kept item is left under the folder; the deleted one is not loaded.
        Assert.Equal({"Fil" & item}, Children("Dir" & group))
        Assert.Equal("Dir0", Run(Function() Node("Dir" & group).Parent.Name))
        ' The count label must equal the number of rows not marked deleted.
        Assert.Equal(CStr(Q("SELECT COUNT(*) FROM Fils WHERE qDELETED = 0")), Run(Function() f.lblItemsNumber.Text))
    End Sub

    <Fact>
    Public Sub NewItemWithAnItemSelectedGoesIntoThatItemsFolder()
        Dim group As Integer = AddGroup("Dir0", Unique("new"))
        Dim item As Integer = AddBasic("Dir" & group, Unique("sibling"), "v")
        ' If the new item's filID equals the folder's dirID, another item is added and used
        ' instead, so the two ids differ.
        If item = group Then item = AddBasic("Dir" & group, Unique("sibling"), "v")
        Dim name As String = Unique("added")
        ' Passing an item node as the parent is what has an item selected when the new item is
        ' added.
        AddBasic("Fil" & item, name, "v")
        Assert.Equal(group, CInt(Q("SELECT ParentID FROM Fils WHERE filLabel = '" & name & "'")))
        ' The new item is appended as the last node of the folder that holds the selected item.
        Assert.Equal(name, Run(Function() Node("Dir" & group).LastNode.Text))
    End Sub

    <Fact>
    Public Sub SelectedItemIsShownInTheViewerAndItsUseCounted()
        Dim item As Integer = AddBasic("Dir0", Unique("shown"), "shown value")
        Dim png As String = Path.Combine(Path.GetTempPath(), Unique("viewer") & ".png")
        Using bmp As New Bitmap(8, 8)
            Graphics.FromImage(bmp).Clear(Color.Red)
            bmp.Save(png, Imaging.ImageFormat.Png)
        End Using
        ' The picture row is inserted straight into Fils with itemType 2, the PNG path as value
        ' and ParentID 0 for the root, and the tree is then reloaded to show it.
        Q("INSERT INTO Fils (ParentID, filLabel, filValue, itemType) VALUES (0, '" & Unique("pic") & "', '" & png & "', 2)")
        Dim picture As Integer = CInt(Q("SELECT filID FROM Fils WHERE filValue = '" & png & "'"))
        Run(Sub() f.loadFullTree())

        Run(Sub() f.trvMain.SelectedNode = Node("Fil" & item))
        Assert.Equal("shown value", Run(Function() f.rtbText.Text))
        Assert.Equal(1, CInt(Q("SELECT timesUsed FROM Fils WHERE filID = " & item)))
        ' lastUsed is checked within a minute either side of now.
        Assert.InRange(CDate(Q("SELECT lastUsed FROM Fils WHERE filID = " & item)), Now.AddMinutes(-1), Now.AddMinutes(1))

        ' Reached from the keyboard or a list, not by a click: Copy takes the picture just shown.
        Run(Sub()
                f.trvMain.SelectedNode = Node("Fil" & picture)
                Assert.True(f.pctClipImage.Visible)
                Assert.False(f.rtbText.Visible)
                ' The clipboard is cleared so ContainsImage can only be true because of this Copy.
                Clipboard.Clear()
                f.mnuViewerCopy.PerformClick()
                Assert.True(Clipboard.ContainsImage())
            End Sub)
    End Sub

    <Fact>
    Public Sub ViewerSaveStoresTheEditedTextForViewAndCopyButNotForAFolder()
        Dim item As Integer = AddBasic("Dir0", Unique("save"), "before")
        Dim note As Integer = AddNote("Dir0", Unique("saveNote"), "note before")
        Run(Sub()
                f.trvMain.SelectedNode = Node("Fil" & item)
                f.rtbText.Text = "it's after"
                ' Save writes the viewer's text back to the selected item, and Copy then copies
                ' the edited text.
                f.mnuSave.PerformClick()
                f.mnuViewerCopy.PerformClick()
                Assert.Equal("it's after", Clipboard.GetText())
                f.trvMain.SelectedNode = Node("Fil" & note)
                f.rtbText.Text = "note after"
                ' For a note the saved text goes to longNote, not filValue, as the assert below
                ' checks.
                f.mnuSave.PerformClick()
            End Sub)
        Assert.Equal("it's after", Q("SELECT filValue FROM Fils WHERE filID = " & item))
        Assert.Equal("note after", Q("SELECT longNote FROM Fils WHERE filID = " & note))
        ' View right after Save shows the saved text.
        Post(Sub() f.mnuViewerView.PerformClick())
        ' The viewer opened by View must show the text just saved for the note.
        Dim viewer = CType(WaitForm("frmClipViewer"), frmClipViewer)
        Assert.Equal("note after", Run(Function() viewer.txtValue.Text))
        Run(Sub() viewer.Close())
        Done()
        Run(Sub()
                f.trvMain.SelectedNode = Node("Fil" & item)
                ' Selecting the item again shows the saved text in the viewer.
                Assert.Equal("it's after", f.rtbText.Text)
            End Sub)
        ' A folder's Tag holds its dirID and level, not an item's id and type: Save writes nothing.
        Dim group As Integer = AddGroup("Dir0", Unique("saveGroup"))
        Dim oops As String = Unique("oops")
        Run(Sub()
                f.trvMain.SelectedNode = Node("Dir" & group)
                f.rtbText.Text = oops
                f.mnuSave.PerformClick()
                ' The folder node's Tag(3) is left unchanged, and the query after this block finds
                ' no Fils row with the text.
                Assert.NotEqual(oops, CStr(Node("Dir" & group).Tag(3)))
            End Sub)
        Assert.Equal(0, CInt(Q("SELECT COUNT(*) FROM Fils WHERE filValue = '" & oops & "'")))
    End Sub

    <Fact>
    Public Sub CategoryFilterShowsOnlyItsFoldersUntilCleared()
        Dim category As String = Unique("cat")
        ' qArchive 0 keeps this category visible, unlike the -1 category that
        ' OptionsOkReachesTheMainWindow hides.
        Q("INSERT INTO Categories (CategoryName, qArchive) VALUES ('" & category & "', 0)")
        Dim catID As Integer = CInt(Q("SELECT catID FROM Categories WHERE CategoryName = '" & category & "'"))
        Dim inside As Integer = AddGroup("Dir0", Unique("in"))
        Dim outside As Integer = AddGroup("Dir0", Unique("out"))
        Dim item As Integer = AddBasic("Dir" & inside, Unique("item"), "v")
        Q("UPDATE Dirs SET Category = " & catID & " WHERE dirID = " & inside)
        Run(Sub()
                ' loadCategories refills the combo so the new category is in it; selecting it is
                ' what applies the filter.
                f.loadCategories()
                f.cmbCategory.SelectedItem = f.cmbCategory.Items.Cast(Of modDirCombo.tDirEntries).First(Function(c) c.tName = category)
            End Sub)
        ' Only the folder in the category is left under the root, holding its item, and the count
        ' label drops to 1.
        Assert.Equal({"Dir" & inside}, Children("Dir0"))
        Assert.Equal({"Fil" & item}, Children("Dir" & inside))
        Assert.Equal("1", Run(Function() f.lblItemsNumber.Text))
        ' While a filter is on, the clear button reads "All Categories"; clicking it brings the
        ' other folder back and hides the button.
        Assert.Equal("All Categories", Run(Function() f.mnuClearSearch.Text))

        Run(Sub() f.mnuClearSearch.PerformClick())
        Assert.NotNull(Node("Dir" & outside))
        Assert.False(Run(Function() f.mnuClearSearch.Available))
    End Sub

    <Fact>
    Public Sub LookupSelectsTheChosenKeyword()
        Dim name As String = Unique("keyword")
        Dim group As Integer = AddGroup("Dir0", Unique("look"))
        Dim item As Integer = AddBasic("Dir" & group, name, "v")
        ' The keyword list is filled when the program starts (frmTree_Load).
        Run(Sub()
                ' formLoad is set True only around loadKeyWords and set back at once, so the later
                ' selection handlers run as usual.
                f.formLoad = True
                f.loadKeyWords()
                f.formLoad = False
                f.trvMain.SelectedNode = f.trvMain.Nodes(0)
                ' Opening the keyword menu is raised first, then choosing an entry in the combo
                ' selects that item's node.
                Raise(f.mnaKeyWord, "OnDropDownOpened", EventArgs.Empty)
                f.cmbKeyWords.SelectedItem = f.cmbKeyWords.Items.Cast(Of modDirCombo.tDirEntries).First(Function(k) k.tName = name)
            End Sub)
        Assert.Equal("Fil" & item, Run(Function() f.trvMain.SelectedNode.Name))
    End Sub

    <Fact>
    Public Sub TypeFilterListsOnlyThatTypeUntilCleared()
        Dim group As Integer = AddGroup("Dir0", Unique("type"))
        Dim note As Integer = AddNote("Dir" & group, Unique("typeNote"), "n")
        Dim basic As Integer = AddBasic("Dir" & group, Unique("typeBasic"), "b")
        ' Choosing the "Note" type shows notes straight under the root and hides folders and other
        ' kinds.
        Run(Sub() f.cmbType.SelectedItem = f.cmbType.Items.Cast(Of modDirCombo.tDirEntries).First(Function(t) t.tName = "Note"))
        Assert.Equal("Dir0", Run(Function() Node("Fil" & note).Parent.Name))
        Assert.Null(Node("Fil" & basic))
        Assert.Null(Node("Dir" & group))
        ' The count label then equals the number of notes not marked deleted.
        Assert.Equal(CStr(Q("SELECT COUNT(*) FROM Fils WHERE itemType = 4 AND qDELETED = 0")), Run(Function() f.lblItemsNumber.Text))

        Run(Sub() f.mnuClearSearch.PerformClick())
        Assert.Equal("Dir" & group, Run(Function() Node("Fil" & basic).Parent.Name))
        ' Clearing restores the tree and sets the type combo back to "All Types".
        Assert.Equal("All Types", Run(Function() f.cmbType.Text))
    End Sub

    <Fact>
    Public Sub FindListsWhatMatchesAndSelectsTheChosenResult()
        Dim word As String = Unique("find")
        ' The folder's label contains the word and the item holds it only in its value, so the
        ' search covers both.
        Dim group As Integer = AddGroup("Dir0", word & " folder")
        Dim item As Integer = AddBasic("Dir" & group, Unique("labelled"), "value with " & word)
        Run(Sub()
                f.mnuFindTerm.PerformClick()
                f.txtFind.Text = word
                ' Enter is raised on the TextBox inside the ToolStripTextBox, where the key
                ' handler sits.
                Raise(f.txtFind.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            End Sub)
        ' Results list the folder first and then the item; tID holds the node name each one
        ' selects.
        Assert.Equal({"Dir" & group, "Fil" & item}, Run(Function() f.cmbResults.Items.OfType(Of modDirCombo.tDirEntries).Select(Function(r) r.tID).ToArray()))
        Assert.Equal("View Items Found", Run(Function() f.cmbResults.Text))
        ' Choosing result 1, the item, selects its node in the tree.
        Run(Sub() f.cmbResults.SelectedIndex = 1)
        Assert.Equal("Fil" & item, Run(Function() f.trvMain.SelectedNode.Name))

        Run(Sub() f.mnuClearSearch.PerformClick())
        ' After clearing, the results combo is hidden and the search box is back.
        Assert.False(Run(Function() f.cmbResults.Available))
        Assert.True(Run(Function() f.txtFind.Available))
    End Sub

    <Fact>
    Public Sub ListsOfFavoritesRecentAndFrequentSelectTheirItem()
        Dim name As String = Unique("listed")
        Dim item As Integer = AddBasic("Dir0", name, "v")
        Run(Sub()
                f.trvMain.SelectedNode = Node("Fil" & item)
                f.mnuAddtoFavorites.PerformClick()
            End Sub)
        ' Add to Favorites stores a Favorites row with the node's label, tType "Fil" and the
        ' item's id.
        Assert.Equal(name, Q("SELECT tLabel FROM Favorites WHERE tType = 'Fil' AND tID = " & item))
        ' A very high use count makes sure the item is listed in Frequent.
        Q("UPDATE Fils SET timesUsed = 1000000 WHERE filID = " & item)

        For Each list As ToolStripMenuItem In {f.mnaMainFavorites, f.mnaMainRecent, f.mnaMainFrequent}
            Assert.Contains(name & "|Fil" & item, Entries(list))
            Run(Sub()
                    ' The root is selected before each click, so a selected item afterwards can
                    ' only come from the list.
                    f.trvMain.SelectedNode = f.trvMain.Nodes(0)
                    list.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = name).PerformClick()
                    ' The drop-downs are closed innermost first so the next Entries call opens
                    ' them from a closed state.
                    list.HideDropDown()
                    f.mnaLists.HideDropDown()
                    f.mnuMainFind.HideDropDown()
                End Sub)
            Assert.Equal("Fil" & item, Run(Function() f.trvMain.SelectedNode.Name))
        Next
    End Sub

    <Fact>
    Public Sub SortMenuOrdersTheItemsAndChecksTheChoice()
        Dim group As Integer = AddGroup("Dir0", Unique("sort"))
        ' The "b " and "a " prefixes make sorting by text put a before b, the reverse of the
        ' custom order.
        Dim b As Integer = AddBasic("Dir" & group, Unique("b "), "v")
        Dim a As Integer = AddBasic("Dir" & group, Unique("a "), "v")
        ' Their own order (customSort) puts b before a.
        Run(Sub()
                ' Tag(5) holds the custom sort position; it is changed on the nodes only, not in
                ' the database.
                Node("Fil" & b).Tag(5) = "1"
                Node("Fil" & a).Tag(5) = "2"
            End Sub)
        Try
            Assert.Equal({"Fil" & b, "Fil" & a}, Children("Dir" & group))
            Run(Sub() f.mnuByText.PerformClick())
            Assert.Equal({"Fil" & a, "Fil" & b}, Children("Dir" & group))
            ' The three sort items act as one choice: only the last one clicked stays checked.
            Assert.Equal({True, False, False}, Run(Function() {f.mnuByText.Checked, f.mnuType.Checked, f.mnuCustom.Checked}))
            Run(Sub() f.mnuType.PerformClick())
            Assert.Equal({False, True, False}, Run(Function() {f.mnuByText.Checked, f.mnuType.Checked, f.mnuCustom.Checked}))
            Run(Sub() f.mnuCustom.PerformClick())
            Assert.Equal({"Fil" & b, "Fil" & a}, Children("Dir" & group))
            Assert.Equal({False, False, True}, Run(Function() {f.mnuByText.Checked, f.mnuType.Checked, f.mnuCustom.Checked}))
            ' Choosing Custom also sets tTreeSort to TreeSort.Custom.
            Assert.Equal(TreeSort.Custom, Run(Function() tTreeSort))
        Finally
            ' The other tests expect the stored order.
            Run(Sub()
                    ' The sorter is removed and the tree reloaded even if an assert fails, so
                    ' later tests see the stored order.
                    f.trvMain.TreeViewNodeSorter = Nothing
                    f.trvMain.Sorted = False
                    f.loadFullTree()
                    f.trvMain.Nodes(0).Expand()
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub SelectedItemsAreDeletedOrFilteredUntilTheFilterIsReset()
        Dim kept As Integer = AddGroup("Dir0", Unique("kept"))
        Dim keptItem As Integer = AddBasic("Dir" & kept, Unique("keptItem"), "v")
        Dim other As Integer = AddGroup("Dir0", Unique("other"))
        Dim deleted As Integer = AddBasic("Dir" & other, Unique("deleted"), "v")

        Run(Sub()
                ' Select Items turns on the tree's checkboxes, and Delete All turns them off
                ' again.
                f.mnuSelectItems.PerformClick()
                Assert.True(f.trvMain.CheckBoxes)
                Node("Fil" & deleted).Checked = True
                f.mnuDeleteAll.PerformClick()
                Assert.False(f.trvMain.CheckBoxes)
            End Sub)
        ' The deleted flag is only checked as non-zero, and the node is gone from the tree.
        Assert.NotEqual(0, CInt(Q("SELECT qDELETED FROM Fils WHERE filID = " & deleted)))
        Assert.Null(Node("Fil" & deleted))

        ' Ticking a folder ticks what it holds; Filter shows only what is ticked.
        Run(Sub()
                f.mnuSelectItems.PerformClick()
                ' Ticking a folder ticks what it holds, as the next assert checks.
                Node("Dir" & kept).Checked = True
                Assert.True(Node("Fil" & keptItem).Checked)
                f.mnuFilterSelected.PerformClick()
            End Sub)
        Assert.Equal({"Dir" & kept}, Children("Dir0"))
        Assert.Equal({"Fil" & keptItem}, Children("Dir" & kept))
        ' Filter leaves only the ticked folder and its one item, so the count label reads 1.
        Assert.Equal("1", Run(Function() f.lblItemsNumber.Text))
        Assert.True(Run(Function() f.mnuResetFilter.Available))

        Run(Sub() f.mnuResetFilter.PerformClick())
        Assert.NotNull(Node("Dir" & other))
        ' Reset clears the filter column on every row of both Dirs and Fils.
        Assert.Equal(0, CInt(Q("SELECT COUNT(*) FROM Dirs WHERE filter <> 0")) + CInt(Q("SELECT COUNT(*) FROM Fils WHERE filter <> 0")))
        Assert.False(Run(Function() f.mnuResetFilter.Available))
    End Sub

    <Fact>
    Public Sub CopyAndCutPasteTheSelectedItemsIntoTheChosenFolder()
        Dim source As Integer = AddGroup("Dir0", Unique("from"))
        Dim target As Integer = AddGroup("Dir0", Unique("to"))
        Dim copied As String = Unique("copied"), moved As String = Unique("moved")
        Dim copiedID As Integer = AddBasic("Dir" & source, copied, "c")
        Dim movedID As Integer = AddBasic("Dir" & source, moved, "m")
        ' Each job pairs a menu item with the node to tick; the copy runs first, then the cut.
        For Each job In {(f.mnuCopy, "Fil" & copiedID), (f.mnuCut, "Fil" & movedID)}
            Run(Sub()
                    f.mnuSelectItems.PerformClick()
                    Node(job.Item2).Checked = True
                    job.Item1.PerformClick()
                    f.trvMain.SelectedNode = Node("Dir" & target)
                    f.mnuPaste.PerformClick()
                    ' Select Items is clicked again so checkboxes are off before the next job.
                    f.mnuSelectItems.PerformClick()
                End Sub)
        Next
        ' The copy adds a second row with the same label, while the cut changes the moved row's
        ' ParentID.
        Assert.Equal(2, CInt(Q("SELECT COUNT(*) FROM Fils WHERE filLabel = '" & copied & "'")))
        Assert.Equal(target, CInt(Q("SELECT ParentID FROM Fils WHERE filID = " & movedID)))
        ' The source folder keeps only the original of the copied item.
        Assert.Equal({"Fil" & copiedID}, Children("Dir" & source))
        Assert.Equal({copied, moved}, Run(Function() Node("Dir" & target).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()))
        ' The pasted copy stands for its new row.
        Dim copyID As Integer = CInt(Q("SELECT MAX(filID) FROM Fils WHERE filLabel = '" & copied & "'"))
        Assert.Equal({"Fil" & copyID, "Fil" & movedID}, Children("Dir" & target))
    End Sub

    <Fact>
    Public Sub PastedFolderKeepsTheDepthOfItsFoldersAndATickedItemInsideOnce()
        Dim source As Integer = AddGroup("Dir0", Unique("srcdir"))
        Dim inner As String = Unique("inner")
        Dim innerID As Integer = AddGroup("Dir" & source, inner)
        Dim item As String = Unique("item")
        Dim itemID As Integer = AddBasic("Dir" & innerID, item, "v")
        Dim target As Integer = AddGroup("Dir0", Unique("dest"))
        ' The lambda returns the tLevel of two folders, to compare the depths after each paste.
        Dim depths = Function(a As Integer, b As Integer) {CInt(Q("SELECT tLevel FROM Dirs WHERE dirID = " & a)), CInt(Q("SELECT tLevel FROM Dirs WHERE dirID = " & b))}
        ' Copy, then cut: the folder ticked, the folder inside it not, the item inside that ticked again.
        For Each job In {f.mnuCopy, f.mnuCut}
            Run(Sub()
                    f.mnuSelectItems.PerformClick()
                    Node("Dir" & source).Checked = True
                    ' Ticking the outer folder ticks what it holds; the inner folder is then
                    ' unticked and its item ticked again.
                    Node("Dir" & innerID).Checked = False
                    Node("Fil" & itemID).Checked = True
                    job.PerformClick()
                    f.trvMain.SelectedNode = Node("Dir" & target)
                    f.mnuPaste.PerformClick()
                    f.mnuSelectItems.PerformClick()
                End Sub)
            If job Is f.mnuCopy Then
                ' The ticked item must be copied only once, so two rows carry its label.
                Assert.Equal(2, CInt(Q("SELECT COUNT(*) FROM Fils WHERE filLabel = '" & item & "'")))
                ' The newest folder under the target is the outer copy, at level 2, and the newest
                ' folder with the inner name is the inner copy, one level deeper.
                Assert.Equal({2, 3}, depths(CInt(Q("SELECT MAX(dirID) FROM Dirs WHERE ParentID = " & target)), CInt(Q("SELECT MAX(dirID) FROM Dirs WHERE dirName = '" & inner & "'"))))
            End If
        Next
        ' Cut moved the folder itself one level down.
        Assert.Equal({2, 3}, depths(source, innerID))
    End Sub

    <Fact>
    Public Sub ViewerUpShrinksTheViewerDownToNothing()
        Run(Sub()
                ' Row 1 of the layout holds the viewer; its height is set to 10, and clicking
                ' lblViewerUp must bring it down to 0.
                Dim row As RowStyle = f.TableLayoutPanel1.RowStyles(1)
                Dim saved As Single = row.Height
                row.Height = 10
                Raise(f.lblViewerUp, "OnClick", EventArgs.Empty)
                Assert.Equal(0.0F, row.Height)
                ' The saved height is put back so later tests have the viewer visible.
                row.Height = saved
            End Sub)
    End Sub

    <Fact>
    Public Sub PinOnTopTogglesTopMost()
        Run(Sub()
                ' Each click on the pin button flips TopMost.
                f.btnOnTop.PerformClick()
                Assert.True(f.TopMost)
                f.btnOnTop.PerformClick()
                Assert.False(f.TopMost)
            End Sub)
    End Sub

    <Fact>
    Public Sub TrayIconBringsTheHiddenWindowBackInWorkingOrder()
        Dim item As Integer = AddBasic("Dir0", Unique("tray"), "v")
        Try
            ' Tools > Hide minimises and frmTree_Resize then puts the window in the tray like this;
            ' without a window manager (plain xvfb) a window is never minimised, so the tray state
            ' is set here as frmTree_Resize sets it.
            Run(Sub()
                    f.NotifyIcon.Visible = True
                    f.ShowInTaskbar = False
                    f.Hide()
                    Raise(f.NotifyIcon, "OnDoubleClick", EventArgs.Empty)
                End Sub)
            ' Settle lets the work queued by the double-click finish before the window state is
            ' checked.
            Settle()
            Run(Sub()
                    Assert.True(f.Visible)
                    Assert.Equal(FormWindowState.Normal, f.WindowState)
                    Assert.False(f.NotifyIcon.Visible)
                    ' The tray icon is hidden again and the window is back in the taskbar.
                    Assert.True(f.ShowInTaskbar)
                    f.trvMain.SelectedNode = Node("Fil" & item)
                End Sub)
            ' Selecting still counts a use: under Mono each change of ShowInTaskbar raises Load again.
            Assert.Equal(1, CInt(Q("SELECT timesUsed FROM Fils WHERE filID = " & item)))
        Finally
            ' A failure here is kept from spreading to the other tests.
            Run(Sub() f.formLoad = False)
        End Try
    End Sub

    <Fact>
    Public Sub OptionsOkReachesTheMainWindow()
        Dim category As String = Unique("archive")
        ' qArchive -1 marks the category as an archive, which the Hide Archives choice below
        ' hides.
        Q("INSERT INTO Categories (CategoryName, qArchive) VALUES ('" & category & "', -1)")
        Dim archived As Integer = AddGroup("Dir0", Unique("archived"))
        Q("UPDATE Dirs SET Category = " & CInt(Q("SELECT catID FROM Categories WHERE CategoryName = '" & category & "'")) & " WHERE dirID = " & archived)
        ' The root name and the tree font are kept so the Finally block can put them back.
        Dim root As String = Run(Function() rootName)
        Dim font As Font = Run(Function() f.trvMain.Font)
        Try
            Dim o = Open(Of frmOptions)("Dir0", f.mnuOptions)
            ' The font dialog starts at size 14, so accepting it at once applies that size.
            Run(Sub() o.FontDialog.Font = New Font(FontFamily.GenericSansSerif, 14))
            Post(Sub() o.btnFont.PerformClick())
            Dim d As Form = WaitForm("DialogForm")
            Run(Sub() d.AcceptButton.PerformClick())
            Run(Sub()
                    o.cmbShowToolTip.SelectedIndex = 1
                    o.cmbShowFavorites.SelectedIndex = 1
                    o.cmbHideArchives.SelectedIndex = 1
                    o.txtRoot.Text = "My Things"
                    o.btnApply.PerformClick()
                End Sub)
            Done()
            Run(Sub()
                    Assert.Equal(14, CInt(f.trvMain.Font.Size))
                    Assert.True(f.trvMain.ShowNodeToolTips)
                    Assert.True(f.mnuFavorites.Available)
                    Assert.Equal("My Things", f.trvMain.Nodes(0).Text)
                End Sub)
            ' Once Hide Archives is on, the folder in the archive category is not in the tree.
            Assert.Null(Node("Dir" & archived))
        Finally
            Dim o = Open(Of frmOptions)("Dir0", f.mnuOptions)
            Run(Sub()
                    ' Options is opened again to turn Hide Archives off and restore the root name;
                    ' the font is set back on the tree directly.
                    o.cmbHideArchives.SelectedIndex = 0
                    o.txtRoot.Text = root
                    o.btnApply.PerformClick()
                    f.trvMain.Font = font
                End Sub)
            Done()
        End Try
        ' The archived folder is back once the options are restored.
        Assert.NotNull(Node("Dir" & archived))
    End Sub

    <Fact>
    Public Sub ProjectManagerAndAFastFormOpen()
        Dim p As Form = ScreensTests.OpenProject()
        Run(Sub() p.Close())
        ' Fast Forms sit behind their licence: Form 2 opened as its menu handler opens it.
        Dim q As Form = ScreensTests.OpenFastForm(2)
        Run(Sub() q.Close())
    End Sub

    <Fact>
    Public Sub ExitStoresTheWindowSizeAndTheSortChoiceAndTheNextStartOpensAtThatSize()
        Dim size As Size = Run(Function() f.Size)
        Run(Sub()
                ' A size that differs from the current one makes the stored and reloaded values
                ' easy to check.
                f.Size = New Size(640, 480)
                ' What closing the main window runs, then the next start's Load in a new window: it
                ' opens the connection and the log again, for the other tests.
                Raise(f, "OnFormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
                ' Using disposes the second window once its size has been checked.
                Using nextStart As New frmTree()
                    Raise(nextStart, "OnLoad", EventArgs.Empty)
                    Assert.Equal(New Size(640, 480), nextStart.Size)
                End Using
                ' The main window's size is set back for the other tests.
                f.Size = size
            End Sub)
        ' The Access & operator joins width, height and sort in one string, e.g. "640|480|2" when
        ' the sort value is 2.
        Assert.Equal("640|480|" & CInt(Run(Function() tTreeSort)), Q("SELECT fWidth & '|' & fHeight & '|' & tTreeSort FROM Options"))
    End Sub
End Class
