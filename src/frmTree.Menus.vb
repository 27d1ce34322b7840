' Menu, toolbar and search handlers for the tree window. The Favorites, Recent and Frequent
' drop-downs are filled from database queries, and each entry is tagged with a node key that one
' shared click handler looks up in trvMain. Other handlers cancel cut or copy, toggle checkbox
' selection, switch the always-on-top state through SetWindowPos and TopMost, write text edited in
' rtbText back to the Fils or Clipboard table, and rebuild the tree under a new sort field and
' direction. All database work reuses the shared myCmd command and myRst recordset, so each
' handler overwrites whatever the previous one left there. Most handlers catch exceptions and
' write them to the console, and in most cases also to errLogFile.
Partial Public Class frmTree
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The affected nodes are collected while opType still names the pending operation, then opType
    ''' becomes "Can" and the selection state is reset. Any other opType value skips straight to the
    ''' reset.
    ''' </summary>
    Private Sub mnuCancelCopyPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCancelCopyPaste.Click

        If opType = "Cut" Then
            getCut(trvMain.Nodes(0)) ' rebuild cut nodes to copy
        ElseIf opType = "Cop" Then
            Call getChecked(trvMain.Nodes(0))
        End If
        opType = "Can"
        greyoutNode(trvMain.Nodes(0)) ' remove grey out from all nodes
        uncheckChecked()
        trvMain.CheckBoxes = False
        mnuSelectItems.Checked = False
        mnuFilterSelected.Text = "Filter"
        trvMain.Nodes(0).Expand()

    End Sub

    Private Sub mnaMainFavorites_DropDownOpening(sender As Object, e As EventArgs) Handles mnaMainFavorites.DropDownOpening
        Dim x As Integer = 0

        Try
            mnaMainFavorites.DropDown.Items.Clear()
            ' TOP nFavorites caps the list. The first column joins tType and tID with the
            ' database's & operator into a node key: tType "Fil" and tID 12 give "Fil12", the same
            ' form Recent and Frequent build and Nodes.Find searches for.
            Dim mySQL As String = "SELECT TOP " & nFavorites & " tType & tID, tLabel FROM Favorites" & " ORDER BY  tOrder ASC"
            myCmd.CommandText = mySQL
            myRst = myCmd.Execute
            ' With no rows, the drop-down stays empty because it was cleared above.
            If myRst.EOF Then Exit Sub
            Do Until myRst.EOF
                mnaMainFavorites.DropDown.Items.Add(myRst.Fields(1).Value)
                ' Items(x) is the row just added, because the list was cleared first and x counts
                ' additions; the third row lands at x = 2. Its Tag carries the node key that the
                ' shared click handler searches for.
                mnaMainFavorites.DropDown.Items(x).Tag = myRst.Fields(0).Value
                x = x + 1
                myRst.MoveNext()
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves all three drop-downs. Find with True searches every level of the tree,
    ''' and a key with no matching node, such as one not currently loaded, leaves the selection
    ''' unchanged.
    ''' </summary>
    Private Sub mnaMainFavorites_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles mnaMainFavorites.DropDownItemClicked, mnaMainFrequent.DropDownItemClicked, mnaMainRecent.DropDownItemClicked
        Dim tKey As String = e.ClickedItem.Tag
        If trvMain.Nodes.Find(tKey, True).Count > 0 Then
            trvMain.SelectedNode = trvMain.Nodes.Find(tKey, True)(0)
        End If
    End Sub

    Private Sub mnaMainRecent_DropDownOpening(sender As Object, e As EventArgs) Handles mnaMainRecent.DropDownOpening
        Dim x As Integer = 0
        Dim mySQL As String

        Try
            mnaMainRecent.DropDown.Items.Clear()
            ' Lists the ten most recently used items that are not deleted, newest first, with keys
            ' built as 'Fil' plus filID. Errors in this handler go to the console only.
            mySQL = "SELECT TOP 10 " & "'Fil'" & " & filID, filLabel FROM Fils WHERE (qDELETED = 0)" & " ORDER BY lastUsed DESC"
            myCmd.CommandText = mySQL
            myRst = myCmd.Execute

            Do Until myRst.EOF
                mnaMainRecent.DropDown.Items.Add(myRst.Fields(1).Value)
                mnaMainRecent.DropDown.Items(x).Tag = myRst.Fields(0).Value
                x = x + 1
                myRst.MoveNext()
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Sub mnaMainFrequent_DropDownOpening(sender As Object, e As EventArgs) Handles mnaMainFrequent.DropDownOpening
        Dim x As Integer = 0
        Dim mySQL As String

        Try
            mnaMainFrequent.DropDown.Items.Clear()
            ' Same as the Recent list, but ranked by timesUsed, so the ten most-used items come
            ' first.
            mySQL = "SELECT TOP 10 " & "'Fil'" & " & filID, filLabel FROM Fils WHERE (qDELETED = 0)" & " ORDER BY timesUsed DESC"
            myCmd.CommandText = mySQL
            myRst = myCmd.Execute

            Do Until myRst.EOF
                mnaMainFrequent.DropDown.Items.Add(myRst.Fields(1).Value)
                mnaMainFrequent.DropDown.Items(x).Tag = myRst.Fields(0).Value
                x = x + 1
                myRst.MoveNext()
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    Private Sub mnuSelectItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSelectItems.Click
        Try
            ' The checkboxes follow the menu item's Checked state. Hiding them also expands the
            ' root node again.
            If mnuSelectItems.Checked = True Then
                trvMain.CheckBoxes = True
            Else
                trvMain.CheckBoxes = False
                trvMain.Nodes(0).Expand()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each node the user checks or unchecks is passed on individually to setChecked or unCheck.
    ''' </summary>
    Private Sub trvMain_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles trvMain.AfterCheck
        If e.Node.Checked = True Then
            setChecked(e.Node)
        Else
            unCheck(e.Node)
        End If
    End Sub

    Private Sub lblName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Calling Show and then Hide loads frmCutPaste without leaving it visible, so its tree
        ' views exist before they are cleared and filled.
        frmCutPaste.Show()
        frmCutPaste.Hide()
        frmCutPaste.trvCutPaste.Nodes.Clear()
        frmCutPaste.trvFinal.Nodes.Clear()
        frmCutPaste.trvFinal.Nodes.Add("Dir0", "Items")
        ' trvFinal starts with a single root keyed "Dir0". trvCutPaste receives a clone of
        ' trvMain's whole root, so changes made there do not touch trvMain's nodes.
        frmCutPaste.trvCutPaste.Nodes.Add(trvMain.Nodes(0).Clone)

    End Sub

    Private Sub mnuDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeleteAll.Click
        ' Checked nodes are collected before deleteChecked runs.
        getChecked(trvMain.Nodes(0))
        deleteChecked()

        ' If selection mode is still on, PerformClick runs mnuSelectItems' own click handling to
        ' leave it.
        If mnuSelectItems.Checked Then
            mnuSelectItems.PerformClick()
        End If

    End Sub

    Private Sub mnuFilterType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilterType.Click
        mnaItemType.DropDown.Close()
    End Sub

    Private Sub mnuKeywordClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKeywordClose.Click
        mnaKeyWord.DropDown.Close()
    End Sub

    Private Sub mnaGroup_DropDownOpened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnaGroup.DropDownOpened
        ' formLoad is raised only while the category combo is reset to its first entry, and it is
        ' cleared immediately afterwards.
        formLoad = True
        cmbCategory.SelectedIndex = 0
        formLoad = False
    End Sub

    ''' <summary>
    ''' This item, mnuDelete_Click and mnuPasteItem_Click only forward to the main menu items, so
    ''' the edit, delete and paste logic lives in one place.
    ''' </summary>
    Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuMainEditItem.PerformClick()
    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuDeleteMain.PerformClick()
    End Sub

    Private Sub mnuPasteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        mnuMainPasteItem.PerformClick()
    End Sub

    Private Sub mnuCloseLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCloseLists.Click
        mnaLists.DropDown.Close()
    End Sub

    Private Sub btnOnTop_Click(sender As Object, e As EventArgs) Handles btnOnTop.Click
        ' btnOnTop.Tag holds the state, 1 for on top and 0 for not, and the image switches between
        ' entries 20 and 21 to match.
        If btnOnTop.Tag = 0 Then
            btnOnTop.Tag = 1
            btnOnTop.Image = ImageList.Images(20)
            makeOnTop()
        Else
            btnOnTop.Tag = 0
            btnOnTop.Image = ImageList.Images(21)
            undoOnTop()
        End If
    End Sub

    Private Sub makeOnTop()
        ' Combining SWP_NOMOVE and SWP_NOSIZE changes only the Z-order, so the zero position and
        ' size arguments are ignored.
        Dim wFlags As Integer = SWP_NOMOVE Or SWP_NOSIZE
        ' Where user32 or its entry point is missing the call throws; TopMost alone then keeps
        ' the window on top.
        Try
            SetWindowPos(Me.Handle, HWND_TOPMOST, 0, 0, 0, 0, wFlags)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
        ' TopMost is set whether or not SetWindowPos succeeded.
        Me.TopMost = True
    End Sub

    Private Sub undoOnTop()
        Dim wFlags As Integer = SWP_NOMOVE Or SWP_NOSIZE

        ' Unwinds in the reverse order of makeOnTop: TopMost is cleared first, then HWND_NOTOPMOST
        ' is applied.
        Me.TopMost = False
        Try
            SetWindowPos(Me.Handle, HWND_NOTOPMOST, 0, 0, 0, 0, wFlags)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    Private Sub frmTree_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Whenever the window is activated while the on-top state is on, makeOnTop runs again to
        ' reassert it.
        If btnOnTop.Tag = 1 Then makeOnTop()
    End Sub


    ''' <summary>
    ''' The clicked menu item's Tag holds the viewer height. The height is applied, the viewer data
    ''' is reloaded, the item is checked, and the height is then stored.
    ''' </summary>
    Private Sub mnu20_Click(sender As Object, e As EventArgs)
        Call setViewerHeight(CInt(CType(sender, ToolStripMenuItem).Tag))
        Call loadViewerData()
        CType(sender, ToolStripMenuItem).Checked = True

        viewerDB(CType(sender, ToolStripMenuItem).Tag)
    End Sub

    Private Sub viewerDB(tTag As Object)
        Dim mySQL As String

        ' The Tag is placed into the SQL as is, so a Tag of 20 gives "UPDATE Options SET
        ' viewerHeight = 20". With no WHERE clause, every Options row is updated.
        mySQL = "UPDATE Options SET viewerHeight = " & tTag

        myCmd.CommandText = mySQL
        myRst = myCmd.Execute

    End Sub


    Private Sub mnuViewerView_Click(sender As Object, e As EventArgs) Handles mnuViewerView.Click

        ' tTreeToolTip records which tree the viewer was opened from: the clipboard tree when
        ' mnuClipboard is checked, otherwise this one.
        If mnuClipboard.Checked Then
            tTreeToolTip = "frmClipboardTree"
        Else
            tTreeToolTip = "frmTree"
        End If

        If tooltipIsImage Then
            frmClipViewer.tType = "Bitmap"
        Else
            frmClipViewer.tType = "Text"
        End If

        frmClipViewer.tID = tooltipID
        frmClipViewer.tValue = tooltipText
        ' ShowDialog blocks until the viewer is closed, so the tooltip values passed in above stay
        ' fixed while it is open.
        frmClipViewer.ShowDialog()

    End Sub

    Private Sub mnuViewerCopy_Click(sender As Object, e As EventArgs) Handles mnuViewerCopy.Click
        Try
            If tooltipIsImage Then
                ' For images, tooltipText holds a file path that is loaded from disk. For text,
                ' the editor's current contents are copied rather than tooltipText, so unsaved
                ' edits are included. A missing file is caught and logged.
                Clipboard.SetImage(Image.FromFile(tooltipText))
            Else
                Clipboard.SetText(rtbText.Text)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuEditRClick_Click(sender As Object, e As EventArgs) Handles mnuEditRClick.Click
        mnuMainEditItem.PerformClick()
    End Sub

    Private Sub mnuDeleteRClick_Click(sender As Object, e As EventArgs) Handles mnuDeleteRClick.Click
        mnuDeleteMain.PerformClick()
    End Sub

    Private Sub mnuPasteRClick_Click(sender As Object, e As EventArgs) Handles mnuPasteRClick.Click
        mnuMainPasteItem.PerformClick()
    End Sub

    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        Dim mySQL As String
        Dim tval As String

        ' Single quotes are doubled so the text fits inside a quoted SQL literal; it's becomes
        ' it''s.
        tval = Replace(rtbText.Text, "'", "''")

        Try
            Dim nodeType As itemTypes
            Dim nodeID As Integer

            If mnuClipboard.Checked = False Then
                ' Folders and the root ("Dir" names, as trvMain_AfterSelect tells them) hold a dirID
                ' and a level there: nothing is written.
                If Mid(trvMain.SelectedNode.Name, 1, 1) = "D" Then Exit Sub
                ' The node Tag is an array: index 0 is the id, 3 the value, 4 the item type and 6
                ' the long note.
                nodeType = CInt(trvMain.SelectedNode.Tag(4))
                nodeID = CInt(trvMain.SelectedNode.Tag(0))
                ' Notes write longNote, images write nothing, and every other type writes
                ' filValue.
                If nodeType = itemTypes.note Then
                    mySQL = "UPDATE Fils SET longNote = '" & tval & "' WHERE filID = " & nodeID
                    myCmd.CommandText = mySQL
                    myRst = myCmd.Execute
                    ' The node's cached Tag entry and tooltipText are updated to match the
                    ' database without reloading the tree.
                    trvMain.SelectedNode.Tag(6) = rtbText.Text
                    tooltipText = rtbText.Text
                ElseIf nodeType <> itemTypes.image Then
                    mySQL = "UPDATE Fils SET filValue = '" & tval & "' WHERE filID = " & nodeID
                    myCmd.CommandText = mySQL
                    myRst = myCmd.Execute
                    trvMain.SelectedNode.Tag(3) = rtbText.Text
                    tooltipText = rtbText.Text
                End If
            Else
                ' In clipboard mode the node Name is the clipID itself. A name that is not numeric
                ' makes CInt throw, and the exception is logged with nothing written.
                nodeID = CInt(trvMain.SelectedNode.Name)
                mySQL = "UPDATE Clipboard SET clipValue = '" & tval & "' WHERE clipID = " & nodeID
                myCmd.CommandText = mySQL
                myRst = myCmd.Execute
                trvMain.SelectedNode.Tag(3) = rtbText.Text
            End If
            ' Reached on every path that neither exits nor throws, including the image case where
            ' nothing was written.
            updateControl = True

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuSortByDate_Click(sender As Object, e As EventArgs) Handles mnuSortByDate.Click
        Try
            trvMain.Nodes.Clear()
            ' The tree is emptied and its sorter removed before reloading, so loadGroup and
            ' loadItems fill it in the order produced by the new settings.
            trvMain.TreeViewNodeSorter = Nothing
            iniSortParameter = 0
            groupBy = "clipDate"
            mnuSortByValue.Image = Nothing
            mnuSortByDate.Image = Nothing
            mnuSortByType.Image = Nothing
            ' Each click flips the direction. With sortASC at 1, it becomes -1, iniSortDirection
            ' becomes 0 and the item shows image 4; the next click returns 1, 1 and image 3.
            ' sortASC is shared by all three sort items, so switching field also flips direction.
            If sortASC = 1 Then
                sortASC = -1
                iniSortDirection = 0
                mnuSortByDate.Image = ImageList1.Images(4)
            Else
                sortASC = 1
                iniSortDirection = 1
                mnuSortByDate.Image = ImageList1.Images(3)
            End If
            loadGroup()
            trvMain.TreeViewNodeSorter = Nothing
            loadItems()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Identical to sorting by date except iniSortParameter 1, groupBy "clipValue", and the arrow
    ''' on this item.
    ''' </summary>
    Private Sub mnuSortByValue_Click(sender As Object, e As EventArgs) Handles mnuSortByValue.Click
        Try
            trvMain.Nodes.Clear()
            trvMain.TreeViewNodeSorter = Nothing
            iniSortParameter = 1
            groupBy = "clipValue"
            mnuSortByValue.Image = Nothing
            mnuSortByDate.Image = Nothing
            mnuSortByType.Image = Nothing
            If sortASC = 1 Then
                sortASC = -1
                iniSortDirection = 0
                mnuSortByValue.Image = ImageList1.Images(4)
            Else
                sortASC = 1
                iniSortDirection = 1
                mnuSortByValue.Image = ImageList1.Images(3)
            End If
            loadGroup()
            trvMain.TreeViewNodeSorter = Nothing
            loadItems()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Identical to sorting by date except iniSortParameter 2, groupBy "clipType", and the arrow on
    ''' this item.
    ''' </summary>
    Private Sub mnuSortByType_Click(sender As Object, e As EventArgs) Handles mnuSortByType.Click
        Try
            trvMain.Nodes.Clear()
            trvMain.TreeViewNodeSorter = Nothing
            iniSortParameter = 2
            groupBy = "clipType"
            mnuSortByValue.Image = Nothing
            mnuSortByDate.Image = Nothing
            mnuSortByType.Image = Nothing
            If sortASC = 1 Then
                sortASC = -1
                iniSortDirection = 0
                mnuSortByType.Image = ImageList1.Images(4)
            Else
                sortASC = 1
                iniSortDirection = 1
                mnuSortByType.Image = ImageList1.Images(3)
            End If
            loadGroup()
            trvMain.TreeViewNodeSorter = Nothing
            loadItems()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub txtFindClipboard_GotFocus(sender As Object, e As EventArgs) Handles txtFindClipboard.GotFocus
        Try
            ' Focus clears the box, whether it holds the placeholder or an earlier term.
            txtFindClipboard.Text = ""
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub txtFindClipboard_LostFocus(sender As Object, e As EventArgs) Handles txtFindClipboard.LostFocus
        Try
            ' Losing focus always restores the placeholder, so a typed term survives only if Enter
            ' is pressed before focus leaves.
            txtFindClipboard.Text = "Type search term..."
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub cmbClipboardResults_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbClipboardResults.SelectedIndexChanged
        Try
            ' Any entry other than the three fixed captions is a search hit whose tID is the node
            ' key. If no node has that key, indexing the empty Find result throws and the
            ' exception is logged. "View Items Found" and "No Items Found" do nothing.
            If cmbClipboardResults.Text <> "View Items Found" And cmbClipboardResults.Text <> "No Items Found" And cmbClipboardResults.Text <> "Clear Results" Then
                trvMain.SelectedNode = trvMain.Nodes.Find(cmbClipboardResults.SelectedItem.tID, True)(0)
                Me.Select()
            ElseIf cmbClipboardResults.Text = "Clear Results" Then
                cmbClipboardResults.Visible = False
                txtFindClipboard.Visible = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub mnuFindClipboardItem_Click(sender As Object, e As EventArgs) Handles mnuFindClipboardItem.Click
        Try
            ' The item's caption doubles as its state. "Close" closes the drop-down; any other
            ' caption, such as "Clear Results" set after a search, swaps the results back for the
            ' search box and sets the caption to "Close".
            If mnuFindClipboardItem.Text = "Close" Then
                mnaFindClipboardItem.DropDown.Close()
            Else
                cmbClipboardResults.Visible = False
                txtFindClipboard.Visible = True
                mnuFindClipboardItem.Text = "Close"
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub txtFindClipboard_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFindClipboard.KeyDown
        Dim tCnt As Integer

        Try
            ' Only the Enter key runs a search.
            If e.KeyCode = Keys.Enter Then
                cmbClipboardResults.Items.Clear()
                cmbClipboardResults.Visible = True
                Dim searchText As String = Replace(txtFindClipboard.Text, "'", "''")
                ' The term is matched anywhere in the name, value or date. MID(clipValue,1,25)
                ' supplies the first 25 characters of the value as each result's label.
                Dim mySQL As String = "Select clipID, clipName, clipDate, clipValue, MID(clipValue,1,25) as clipValue25 From Clipboard Where (clipName Like '%" & searchText & "%') OR(clipValue Like '%" & searchText & "%') OR (clipDate Like '%" & searchText & "%') ORDER BY clipValue"

                myCmd.CommandText = mySQL
                myRst = myCmd.Execute
                Do Until myRst.EOF
                    Try
                        ' A row whose label or id cannot be cast to String, such as a Null field,
                        ' is skipped and reported on the console only.
                        cmbClipboardResults.Items.Add(New tDirEntries(CType(myRst.Fields("clipValue25").Value, String), CType(myRst.Fields("clipID").Value, String)))
                    Catch ex As InvalidCastException
                        Dim st As New StackTrace(ex, True)
                        Console.WriteLine(ex.ToString & " Line: " & st.GetFrame(0).GetFileLineNumber().ToString, "Error")
                    End Try
                    myRst.MoveNext()
                Loop

                ' The fixed captions are appended after the hits. With three hits, "View Items
                ' Found" lands at index 3 and "Clear Results" at 4, so SelectedIndex becomes 3.
                ' The change handler ignores these captions, so selecting one moves no node.
                If cmbClipboardResults.Items.Count = 0 Then
                    cmbClipboardResults.Items.Add("No Items Found")
                    cmbClipboardResults.Items.Add("Clear Results")
                    cmbClipboardResults.SelectedIndex = 0
                Else
                    cmbClipboardResults.Items.Add("View Items Found")
                    cmbClipboardResults.Items.Add("Clear Results")
                    tCnt = cmbClipboardResults.FindString("View Items Found")
                    cmbClipboardResults.SelectedIndex = tCnt
                End If
                ' The search box is replaced by the results combo, and the menu caption becomes
                ' "Clear Results" so that the next click takes the reset branch.
                txtFindClipboard.Visible = False
                mnuFindClipboardItem.Text = "Clear Results"
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub
End Class
