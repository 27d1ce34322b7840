Imports System.Reflection
Imports braleLix
Imports braleLix.Tests.GroupNoteTests

''' <summary>
''' Fast Forms (frmQuickInfo), the Project manager (frmProject) and Options (frmOptions), driven as a
''' user drives them. Each Fast Forms test uses a form number of its own.
''' </summary>
<Collection("Program")>
Public Class ScreensTests

#Region "Fast Forms"

    ''' <summary>
    ''' Puts a basic item on Button1 and a note on Button2 of Fast Form 4, then checks that clicking
    ''' a basic item's button copies its value to the clipboard and selects its tree node, that
    ''' clicking a note's button opens the note, and that each click raises the item's timesUsed in
    ''' Fils.
    ''' </summary>
    <Fact>
    Public Sub FastFormButtonActsOnItsItemAndCountsTheUse()
        ' An 8-character random suffix keeps labels and values unique, so rows left in the shared
        ' database by other runs or tests can't match these assertions.
        Dim id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        ' AddBasic returns the new row's ID, and prefixing it with Fil gives the tree node's Name;
        ' NodeID later strips those three letters to get the number back.
        Dim basic As TreeNode = Node("Fil" & AddBasic("Dir0", "ffBasic" & id, "ffValue" & id))
        Dim note As TreeNode = Node("Fil" & AddNote("Dir0", "ffNote" & id, "note text " & id))
        ' Form number 4 is used only by this test, so its saved buttons can't clash with the other
        ' Fast Form tests, which use 5, 6 and 7.
        Dim q As frmQuickInfo = OpenFastForm(4)
        Run(Sub()
                ' DropNode sets the main form's selected node and drag source before raising the
                ' drop, as a real drag from the tree would.
                DropNode(q.Button1, basic)
                DropNode(q.Button2, note)
                q.Button1.PerformClick()
                Assert.Equal("ffValue" & id, Clipboard.GetText())
                Assert.Same(basic, AppSession.MainForm.trvMain.SelectedNode)
            End Sub)
        ' The count is read after the first click, so the next check is an exact step of one
        ' rather than an absolute number.
        Dim used As Integer = CInt(GroupNoteTests.Q("SELECT timesUsed FROM Fils WHERE filID = " & NodeID(basic)))
        Run(Sub() q.Button1.PerformClick())
        Assert.Equal(used + 1, CInt(GroupNoteTests.Q("SELECT timesUsed FROM Fils WHERE filID = " & NodeID(basic))))

        ' The note's click opens frmManageNotes, so the click is posted rather than run, and the
        ' test waits for that window and drives it.
        Post(Sub() q.Button2.PerformClick())
        Dim notes = CType(WaitForm("frmManageNotes"), frmManageNotes)
        Run(Sub()
                Assert.Equal("ffNote" & id, notes.txtName.Text)
                Assert.Equal("note text " & id, notes.txtValue.Text)
                notes.btnCancel.PerformClick()
            End Sub)
        ' Settle lets the cancel finish before Fils is read. The note row is new, so any count
        ' above zero shows that the click was counted.
        Settle()
        Assert.True(CInt(GroupNoteTests.Q("SELECT timesUsed FROM Fils WHERE filID = " & NodeID(note))) > 0)
        Run(Sub() q.mnuClose.PerformClick())
    End Sub

    ''' <summary>
    ''' Formats Fast Form 5 in Format Mode, saves it, and checks on a newly opened instance that the
    ''' label, item link, colours, font, copied format, empty label and the R3/C2 layout choices all
    ''' came back.
    ''' </summary>
    <Fact>
    Public Sub FastFormSavesButtonsFormatAndLayoutAndShowsThemWhenOpenedAgain()
        Dim id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim basic As TreeNode = Node("Fil" & AddBasic("Dir0", "ffSaved" & id, "v" & id))
        Dim q As frmQuickInfo = OpenFastForm(5)
        Run(Sub()
                DropNode(q.Button1, basic)
                ' Turning Format Mode on also enables the Customize menu.
                q.mnuFormatMode.PerformClick()
                Assert.True(q.mnaCustomize.Enabled)
                ' In Format Mode a click only picks the button.
                q.Button1.PerformClick()
                ' The label goes into txtLabel first, and mnuLabRen then applies it to the button
                ' just picked, Button1.
                q.txtLabel.Text = "Label" & id
                q.mnuLabRen.PerformClick()
            End Sub)
        ' Zero shows that the Format Mode click on Button1 was not counted as a use.
        Assert.Equal(0, CInt(GroupNoteTests.Q("SELECT timesUsed FROM Fils WHERE filID = " & NodeID(basic))))
        ' The colour is set on ColorDialog1 while its window is open and before OK, so the form
        ' reads it when the dialog returns.
        PickInDialog(Sub() q.mnuBackColor.PerformClick(), Sub() q.ColorDialog1.Color = Color.FromArgb(255, 200, 30, 40))
        ' Cancel leaves the colour as it was (the dialog still holds the last colour picked).
        Dim fore As Integer = Run(Function() q.Button1.ForeColor.ToArgb())
        CancelDialog(Sub() q.mnuForeColor.PerformClick())
        Assert.Equal(fore, Run(Function() q.Button1.ForeColor.ToArgb()))
        ' Fore colour gets a value different from the back colour, so the checks after reopening
        ' can tell the two apart.
        PickInDialog(Sub() q.mnuForeColor.PerformClick(), Sub() q.ColorDialog1.Color = Color.FromArgb(255, 10, 20, 250))
        ' Cancelling here must keep the back colour picked earlier, even though ColorDialog1 now
        ' holds the fore colour.
        CancelDialog(Sub() q.mnuBackColor.PerformClick())
        PickInDialog(Sub() q.mnuFont.PerformClick(), Sub() q.FontDialog1.Font = New Font("DejaVu Sans", 14, FontStyle.Bold))
        Run(Sub()
                ' Copy Format takes the picked Button1's format; clicking Button2 in Format Mode
                ' picks it, and Paste Format gives it the same colours and font, as the loop after
                ' reopening checks.
                q.mnuCopyFormat.PerformClick()
                q.Button2.PerformClick()
                q.mnuPasteFormat.PerformClick()
                ' The effect of these two layout choices shows up after reopening as
                ' RowStyles(3).Height = 1 and ColumnStyles(4).Width = 0.
                q.mnuR3.PerformClick()
                q.mnuC2.PerformClick()
                ' A button whose label is empty keeps its place in the saved fields.
                q.Button3.Text = ""
                ' Saving also leaves Format Mode, which is why the menu item reads unchecked.
                q.mnuSave.PerformClick()
                Assert.False(q.mnuFormatMode.Checked)
                q.mnuClose.PerformClick()
            End Sub)

        ' Reopening number 5 must build a new instance, so every check below reads what was saved,
        ' not state left on the old form.
        Dim q2 As frmQuickInfo = OpenFastForm(5)
        Run(Sub()
                Assert.NotSame(q, q2)
                Assert.Equal("Label" & id, q2.Button1.Text)
                ' Part 0 of a button's Tag, as split by getSplit, is the linked item's ID as text;
                ' "0" means no item, as the later tests show.
                Assert.Equal(CStr(NodeID(basic)), q2.getSplit(CStr(q2.Button1.Tag), 0))
                For Each b As Button In {q2.Button1, q2.Button2}
                    Assert.Equal(Color.FromArgb(255, 200, 30, 40).ToArgb(), b.BackColor.ToArgb())
                    Assert.Equal(Color.FromArgb(255, 10, 20, 250).ToArgb(), b.ForeColor.ToArgb())
                    Assert.Equal(14, CInt(b.Font.Size))
                    Assert.True(b.Font.Bold)
                Next
                ' Button2 was never given an item of its own, so its text is its own number.
                Assert.Equal("2", q2.Button2.Text)
                ' Button3's emptied label stays empty rather than turning back into its number,
                ' and it keeps the default back colour that untouched Button4 has.
                Assert.Equal("", q2.Button3.Text)
                Assert.Equal(q2.Button4.BackColor, q2.Button3.BackColor)
                Assert.True(q2.mnuR3.Checked)
                Assert.True(q2.mnuC2.Checked)
                Assert.Equal(1.0F, q2.TableLayoutPanel1.RowStyles(3).Height)
                Assert.Equal(0.0F, q2.TableLayoutPanel1.ColumnStyles(4).Width)
                ' Format Mode is off after reopening, so a click uses the item again and copies
                ' its value.
                q2.Button1.PerformClick()
                Assert.Equal("v" & id, Clipboard.GetText())
                q2.mnuClose.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Renames Fast Form 6, checks that a blank name is refused, then clears the whole form and
    ''' checks that the default name and an empty slot reach QuickInfo.
    ''' </summary>
    <Fact>
    Public Sub FastFormRenameNamesItsMenuItemAndClearAllEmptiesTheForm()
        Dim id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim basic As TreeNode = Node("Fil" & AddBasic("Dir0", "ffClear" & id, "v" & id))
        Dim t = AppSession.MainForm
        Dim q As frmQuickInfo = OpenFastForm(6)
        Run(Sub()
                q.txtRename.Text = "Name " & id
                q.mnuRename.PerformClick()
                ' Rename changes both the form's caption and its entry in the main form's Fast
                ' Forms menu.
                Assert.Equal("Name " & id, q.Text)
                Assert.Equal("Name " & id, t.mnuForm6.Text)
                ' At the next start the menu takes the name from the database.
                t.mnuForm6.Text = ""
                t.loadQuickNames(6)
                Assert.Equal("Name " & id, t.mnuForm6.Text)
            End Sub)
        ' A blank name is refused.
        Post(Sub()
                 ' The name holds only spaces, so it counts as blank and brings up a message box.
                 q.txtRename.Text = "  "
                 q.mnuRename.PerformClick()
             End Sub)
        ' Posting the rename let the test reach that message box; once it is closed, QuickInfo
        ' still holds the earlier name.
        ClickButton(WaitForm("MessageBoxForm"), "OK")
        Assert.Equal("Name " & id, CStr(GroupNoteTests.Q("SELECT QuickName FROM QuickInfo WHERE ID = 6")))

        Run(Sub()
                ' An item is saved on Button3 first, so Clear All has something in the database to
                ' empty.
                DropNode(q.Button3, basic)
                q.mnuSave.PerformClick()
            End Sub)
        Post(Sub() q.mnuClear.PerformClick())
        ' Clear All asks for confirmation, and Yes lets it go ahead.
        ClickButton(WaitForm("MessageBoxForm"), "Yes")
        Run(Sub()
                ' Clearing puts back the default name "Form 6", the button number as its text, and
                ' ID 0 in its Tag.
                Assert.Equal("Form 6", t.mnuForm6.Text)
                Assert.Equal("3", q.Button3.Text)
                Assert.Equal("0", q.getSplit(CStr(q.Button3.Tag), 0))
                q.mnuSave.PerformClick()
                q.mnuClose.PerformClick()
            End Sub)
        ' After the Save that follows, QuickInfo holds the default name and Slot3ID 0, the empty
        ' slot.
        Assert.Equal("Form 6", CStr(GroupNoteTests.Q("SELECT QuickName FROM QuickInfo WHERE ID = 6")))
        Assert.Equal(0, CInt(GroupNoteTests.Q("SELECT Slot3ID FROM QuickInfo WHERE ID = 6")))
    End Sub

    ''' <summary>
    ''' Clear Item and Reset Format are shown to be stored at once: after them the form is closed
    ''' with no further Save, and the reopened form still shows their effect.
    ''' </summary>
    <Fact>
    Public Sub FastFormClearItemAndResetFormatTakeEffectWithoutSave()
        Dim id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim basic As TreeNode = Node("Fil" & AddBasic("Dir0", "ffReset" & id, "v" & id))
        Dim q As frmQuickInfo = OpenFastForm(7)
        Run(Sub()
                DropNode(q.Button4, basic)
                DropNode(q.Button5, basic)
                ' Button5 gets a red back colour and everything is saved first, so Reset Format
                ' has a saved colour to undo.
                q.Button5.BackColor = Color.Red
                q.mnuSave.PerformClick()
                q.mnuFormatMode.PerformClick()
                ' In Format Mode the click only picks Button4; Clear Item then empties it, leaving
                ' its number as text.
                q.Button4.PerformClick()
                q.mnuClearItem.PerformClick()
                Assert.Equal("4", q.Button4.Text)
                q.Button5.PerformClick()
                ' Paste Format before any Copy Format changes nothing.
                q.mnuPasteFormat.PerformClick()
                ' Reset Format puts back the button's default back colour; the same ARGB value is
                ' expected again after reopening.
                q.mnuResetFormat.PerformClick()
                Assert.Equal(Color.FromArgb(-986896).ToArgb(), q.Button5.BackColor.ToArgb())
                ' Format Mode is switched off and the form closed without another Save.
                q.mnuFormatMode.PerformClick()
                q.mnuClose.PerformClick()
            End Sub)
        Dim q2 As frmQuickInfo = OpenFastForm(7)
        Run(Sub()
                Assert.Equal("4", q2.Button4.Text)
                Assert.Equal("0", q2.getSplit(CStr(q2.Button4.Tag), 0))
                Assert.Equal("ffReset" & id, q2.Button5.Text)
                Assert.Equal(CStr(NodeID(basic)), q2.getSplit(CStr(q2.Button5.Tag), 0))
                Assert.Equal(Color.FromArgb(-986896).ToArgb(), q2.Button5.BackColor.ToArgb())
                q2.mnuClose.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Opens Fast Form n as frmTree.Categories.vb Form1ToolStripMenuItem_Click does.</summary>
    Friend Shared Function OpenFastForm(n As Integer) As frmQuickInfo
        ' All steps run on the UI thread, and the window that appears is found afterwards by
        ' WaitForm.
        Run(Sub()
                Dim t = AppSession.MainForm
                ' Any frmQuickInfo still open is closed through the My.Forms default instance, so
                ' the Show below gets a new instance for form n.
                If Application.OpenForms.OfType(Of frmQuickInfo).Any Then Global.braleLix.My.MyProject.Forms.frmQuickInfo.Close()
                ' Only the chosen menu entry is left checked. DropDownItems(n - 1) makes form
                ' numbers start at 1, so form 4 is the fourth item.
                t.unCheckAll()
                Dim mnu = CType(t.mnuFastForms.DropDownItems(n - 1), ToolStripMenuItem)
                mnu.Checked = True
                ' tQuickForm and tQuickName are module-level values set before Show, in the same
                ' order as the menu handler named above.
                modDatabase.tQuickForm = n
                t.loadQuickNames(n)
                modDatabase.tQuickName = mnu.Text
                Global.braleLix.My.MyProject.Forms.frmQuickInfo.Show()
            End Sub)
        Return CType(WaitForm("frmQuickInfo"), frmQuickInfo)
    End Function

#End Region

#Region "Project manager"

    ''' <summary>
    ''' Builds a list with two rows, ticks one as done, renames, moves and resizes its box, reorders
    ''' the rows and widens the form, then reopens the Project manager and checks that all of it was
    ''' saved.
    ''' </summary>
    <Fact>
    Public Sub ProjectListIsSavedWithItsRowsAndComesBack()
        Dim id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim p As frmProject = OpenProject()
        Dim box As GroupBox = Nothing, grid As DataGridView = Nothing
        Dim listID As Integer
        Run(Sub()
                p.mnuAddBox.PerformClick()
                ' A new list starts with one empty row, and its box's Tag holds the listID used to
                ' find it again after reopening.
                box = NewestBox(p)
                grid = box.Controls.OfType(Of DataGridView).First()
                listID = CInt(box.Tag)
                Assert.Equal(1, grid.Rows.Count)
                ' Column 1 holds the item's name, column 0 is Done, and another test reads the
                ' item's ID from column 3.
                grid.Rows(0).Cells(1).Value = "first " & id
            End Sub)
        ' RowMenu does its own Run and Settle, so it is called between Run blocks rather than
        ' inside one.
        RowMenu(p, grid, 0, "Add Item")
        Run(Sub()
                Assert.Equal(2, grid.Rows.Count)
                grid.Rows(1).Cells(1).Value = "second " & id
                ' Done is ticked: the name is struck out.
                grid.CurrentCell = grid(0, 1)
                grid.Rows(1).Cells(0).Value = True
                Assert.True(grid.Rows(1).Cells(1).Style.Font.Strikeout)

                ' A left press on the box's title at (60, 6) picks the box, so Update then renames
                ' it from txtName.
                Press(box, MouseButtons.Left, 60, 6)
                p.txtName.Text = "List " & id
                p.mnuUpdate.PerformClick()
                Assert.Equal("List " & id, box.Text)
            End Sub)
        ' The box is moved by its title and resized at its bottom-right corner.
        Dim width As Integer = Run(Function() p.Width + 40)
        Dim before As Rectangle = Run(Function() box.Bounds)
        ' The first drag, from the title, moves the box by (30, 20); the second starts 2 pixels
        ' inside its bottom-right corner and grows it by (25, 15). For example, a box at (10, 10)
        ' of size 200×100 ends at (40, 30) with size 225×115.
        DragWithMouse(box, New Point(60, 6), New Size(30, 20))
        DragWithMouse(box, New Point(box.Width - 2, box.Height - 2), New Size(25, 15))
        Dim after As Rectangle = Run(Function() box.Bounds)
        Assert.Equal(New Rectangle(before.X + 30, before.Y + 20, before.Width + 25, before.Height + 15), after)
        ' The second row is dragged above the first.
        Run(Sub()
                ' DragRow drops row 1 onto row 0 of the same grid, so the second item now comes
                ' first.
                DragRow(grid, 1, grid, 0)
                Assert.Equal("second " & id, grid.Rows(0).Cells(1).Value)
                p.Width += 40
                p.mnuSave.PerformClick()
                p.mnuExit.PerformClick()
            End Sub)

        Dim p2 As frmProject = OpenProject()
        Run(Sub()
                Assert.NotSame(p, p2)
                Assert.Equal(width, p2.Width)
                ' The list is found by its listID Tag, because lists made by other tests may also
                ' be on the panel.
                Dim box2 As GroupBox = p2.pnlContainer.Controls.OfType(Of GroupBox).Single(Function(b) CStr(b.Tag) = CStr(listID))
                Dim grid2 As DataGridView = box2.Controls.OfType(Of DataGridView).First()
                Assert.Equal("List " & id, box2.Text)
                Assert.Equal(after, box2.Bounds)
                Assert.Equal(2, grid2.Rows.Count)
                Assert.Equal("second " & id, grid2.Rows(0).Cells(1).Value)
                ' Done comes back ticked: the column's TrueValue, as a tick puts it there.
                Assert.Equal(True, grid2.Rows(0).Cells(0).Value)
                Assert.True(grid2.Rows(0).Cells(1).Style.Font.Strikeout)
                Assert.Equal("first " & id, grid2.Rows(1).Cells(1).Value)
                ' The row left undone reads back as False.
                Assert.Equal(False, grid2.Rows(1).Cells(0).Value)
                p2.mnuExit.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Shows that Add Item and Remove Item write to TDItems at once, that the last row of a list
    ''' can't be removed, and that Remove List deletes the list and its items from the database.
    ''' </summary>
    <Fact>
    Public Sub ProjectRemoveItemKeepsOneRowAndRemoveListDeletesIt()
        Dim p As frmProject = OpenProject()
        Dim box As GroupBox = Nothing, grid As DataGridView = Nothing
        Dim listID As Integer
        Run(Sub()
                p.mnuAddBox.PerformClick()
                box = NewestBox(p)
                grid = box.Controls.OfType(Of DataGridView).First()
                listID = CInt(box.Tag)
            End Sub)
        RowMenu(p, grid, 0, "Add Item")
        ' Add Item has already written a second TDItems row, before any Save.
        Assert.Equal(2, CInt(GroupNoteTests.Q("SELECT COUNT(*) FROM TDItems WHERE listID = " & listID)))
        RowMenu(p, grid, 1, "Remove Item")
        Assert.Equal(1, Run(Function() grid.Rows.Count))
        ' The last row stays.
        RowMenu(p, grid, 0, "Remove Item")
        Assert.Equal(1, Run(Function() grid.Rows.Count))
        ' The database keeps that last row too.
        Assert.Equal(1, CInt(GroupNoteTests.Q("SELECT COUNT(*) FROM TDItems WHERE listID = " & listID)))

        Run(Sub()
                ' A right press on the box's title picks it for Remove List.
                Press(box, MouseButtons.Right, 60, 6)
                p.mnuRemoveBox.PerformClick()
                Assert.True(box.IsDisposed)
            End Sub)
        ' Removing the list deletes its TDList row and all of its TDItems rows without a Save.
        Assert.Equal(0, CInt(GroupNoteTests.Q("SELECT COUNT(*) FROM TDList WHERE listID = " & listID)))
        Assert.Equal(0, CInt(GroupNoteTests.Q("SELECT COUNT(*) FROM TDItems WHERE listID = " & listID)))
        Run(Sub() p.mnuExit.PerformClick())
    End Sub

    ''' <summary>
    ''' Drags the only row of one new list onto another list and checks, after Save, that the item's
    ''' listID in TDItems now points at the target list.
    ''' </summary>
    <Fact>
    Public Sub ProjectRowDraggedOntoAnotherListMovesThere()
        Dim p As frmProject = OpenProject()
        Dim moved As String = Guid.NewGuid().ToString("N")
        Dim itemID As Integer, listA As Integer
        Run(Sub()
                p.mnuAddBox.PerformClick()
                Dim gridA As DataGridView = NewestBox(p).Controls.OfType(Of DataGridView).First()
                ' The grid's own Tag gives the listID that TDItems is checked against at the end.
                listA = CInt(gridA.Tag)
                p.mnuAddBox.PerformClick()
                Dim gridB As DataGridView = NewestBox(p).Controls.OfType(Of DataGridView).First()
                gridB.Rows(0).Cells(1).Value = moved
                ' Column 3 holds the row's itemID in TDItems.
                itemID = CInt(gridB.Rows(0).Cells(3).Value)
                DragRow(gridB, 0, gridA, 0)
                ' The moved row goes above row 0 of list A, so A holds its own empty row plus the
                ' moved one, and B is left with no rows.
                Assert.Equal(2, gridA.Rows.Count)
                Assert.Equal(moved, gridA.Rows(0).Cells(1).Value)
                Assert.Equal(0, gridB.Rows.Count)
                p.mnuSave.PerformClick()
                p.mnuExit.PerformClick()
            End Sub)
        Assert.Equal(listA, CInt(GroupNoteTests.Q("SELECT listID FROM TDItems WHERE itemID = " & itemID)))
    End Sub

    ''' <summary>
    ''' Drops a tree item onto a project row and checks that the link is stored in TDAccess, and
    ''' that choosing it from the row's menu selects the item and copies its value.
    ''' </summary>
    <Fact>
    Public Sub ProjectRowLinkedToATreeItemSelectsIt()
        Dim id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim basic As TreeNode = Node("Fil" & AddBasic("Dir0", "prjLink" & id, "linked " & id))
        Dim p As frmProject = OpenProject()
        Dim grid As DataGridView = Nothing
        Run(Sub()
                p.mnuAddBox.PerformClick()
                grid = NewestBox(p).Controls.OfType(Of DataGridView).First()
                ' The drop point is 100 pixels right and 5 down inside row 0, turned into screen
                ' coordinates because DragEventArgs carries screen points.
                Dim r0 As Rectangle = grid.GetRowDisplayRectangle(0, False)
                Dim target As Point = grid.PointToScreen(New Point(r0.X + 100, r0.Y + 5))
                ' Selecting the root first means the later check can only pass if the link itself
                ' selected the item.
                AppSession.MainForm.trvMain.SelectedNode = AppSession.MainForm.trvMain.Nodes(0)
                Raise(grid, "OnDragDrop", New DragEventArgs(New DataObject(basic), 0, target.X, target.Y, DragDropEffects.Copy, DragDropEffects.Copy))
            End Sub)
        ' Linking writes one TDAccess row keyed by the node's Name.
        Assert.Equal(1, CInt(GroupNoteTests.Q("SELECT COUNT(*) FROM TDAccess WHERE tKey = '" & basic.Name & "'")))
        ' The linked item's label appears as an entry in the row's menu.
        RowMenu(p, grid, 0, "prjLink" & id)
        Run(Sub()
                Assert.Same(basic, AppSession.MainForm.trvMain.SelectedNode)
                Assert.Equal("linked " & id, Clipboard.GetText())
                p.mnuExit.PerformClick()
            End Sub)
    End Sub

    Friend Shared Function OpenProject() As frmProject
        ' The Project manager is opened from the main form's menu, and WaitForm then finds its
        ' window by type name.
        Run(Sub() AppSession.MainForm.mnuProjectManager.PerformClick())
        Return CType(WaitForm("frmProject"), frmProject)
    End Function

    ''' <summary>The box Add Box made last (the highest listID).</summary>
    Friend Shared Function NewestBox(p As frmProject) As GroupBox
        ' GroupBox0 is left out; of the rest, the box with the highest numeric Tag is the newest.
        ' Last throws when no other box is on the panel.
        Return p.pnlContainer.Controls.OfType(Of GroupBox).Where(Function(b) b.Name <> "GroupBox0").OrderBy(Function(b) CInt(b.Tag)).Last()
    End Function

    ''' <summary>Presses on a row and drops it on a row of the same or another list.</summary>
    Private Sub DragRow(from As DataGridView, row As Integer, onto As DataGridView, ontoRow As Integer)
        ' Only the press happens on the source grid; the drop is then raised on the target with
        ' the DataGridViewRow itself as data and Move as the effect, at a screen point 100 right
        ' and 5 down inside the target row.
        Dim r As Rectangle = from.GetRowDisplayRectangle(row, False)
        Press(from, MouseButtons.Left, r.X + 100, r.Y + 5)
        r = onto.GetRowDisplayRectangle(ontoRow, False)
        Dim target As Point = onto.PointToScreen(New Point(r.X + 100, r.Y + 5))
        Raise(onto, "OnDragDrop", New DragEventArgs(New DataObject(from.Rows(row)), 0, target.X, target.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    ''' <summary>Right-clicks a row and clicks the item of that caption in the menu that opens.</summary>
    Private Sub RowMenu(p As frmProject, grid As DataGridView, row As Integer, caption As String)
        Run(Sub()
                Dim r As Rectangle = grid.GetRowDisplayRectangle(row, False)
                Press(grid, MouseButtons.Right, r.X + 100, r.Y + 5)
                ' The right button's WM_CONTEXTMENU opens the grid's menu.
                Dim sp As Point = grid.PointToScreen(New Point(r.X + 100, r.Y + 5))
                ' The lParam packs the screen point with Y in the high word and X in the low word,
                ' so (300, 200) becomes (200 << 16) Or 300. The message goes straight to Control's
                ' non-public WndProc through reflection.
                Dim m As Message = Message.Create(grid.Handle, &H7B, grid.Handle, New IntPtr((sp.Y << 16) Or sp.X))
                GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {m})
                ' The item is looked up by caption among cmsActions' items, and First throws if
                ' none matches.
                ClickMenuItem(p.cmsActions, p.cmsActions.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = caption))
            End Sub)
        ' Settle after the Run lets the menu action's follow-on work finish before the caller
        ' reads the grid or the database.
        Settle()
    End Sub

    ''' <summary>Points at a menu item and clicks it, so that its strip raises ItemClicked.</summary>
    Private Sub ClickMenuItem(strip As ToolStrip, item As ToolStripItem)
        ' The centre of the item's bounds, for example bounds (2, 26, 120, 22), give the point
        ' (62, 37).
        Dim c As New Point(item.Bounds.X + item.Bounds.Width \ 2, item.Bounds.Y + item.Bounds.Height \ 2)
        ' The move comes first so the pointer is over the item when the press and release follow.
        Raise(strip, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, c.X, c.Y, 0))
        Raise(strip, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, c.X, c.Y, 0))
        Raise(strip, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, c.X, c.Y, 0))
    End Sub

    ''' <summary>Presses and drags with the real pointer, as ResizeableControl reads it.</summary>
    Private Sub DragWithMouse(c As Control, at As Point, by As Size)
        Run(Sub()
                ' The cursor is placed in screen space while the events carry client coordinates,
                ' at the start point and again at the end point moved by the size.
                Cursor.Position = c.PointToScreen(at)
                Raise(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0))
                Cursor.Position = c.PointToScreen(at) + by
                Raise(c, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, at.X + by.Width, at.Y + by.Height, 0))
                Raise(c, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, at.X + by.Width, at.Y + by.Height, 0))
            End Sub)
        ' The pointer moves on the X server too; its own events are let through before going on.
        Settle()
    End Sub

#End Region

#Region "Options"

    ''' <summary>
    ''' Changes a value on each Options tab, applies them, checks what is used at once, then reloads
    ''' through getHotKey to check what the next start would read; the Options row is put back
    ''' afterwards.
    ''' </summary>
    <Fact>
    Public Sub OptionsOkStoresEachTabAndTheNextStartReadsItBack()
        ' Here the suffix is 6 characters, and it only has to make the root name unique.
        Dim id As String = Guid.NewGuid().ToString("N").Substring(0, 6)
        ' The whole Options row is kept and written back in Finally, so the tests that follow
        ' start from the same settings even when an assertion fails.
        Dim saved As Object() = OptionsRow()
        Try
            Dim o As frmOptions = OpenOptions()
            Run(Sub()
                    ' Choosing F9 in cmbKey1 fills txtHotkey2 with the same key straight away.
                    o.cmbKey1.SelectedIndex = o.cmbKey1.FindStringExact("F9")
                    Assert.Equal("F9", o.txtHotkey2.Text)
                    o.txtRoot.Text = "Root" & id
                    o.cmbShowFavorites.SelectedIndex = 1
                    o.txtnFavorites.Text = "7"
                    o.cmbShowToolTip.SelectedIndex = 0
                    o.cmbHideArchives.SelectedIndex = 1
                    o.cmbSortParameter.SelectedIndex = 1
                    o.cmbSortDirection.SelectedIndex = 1
                    o.txtClipItems.Text = "25"
                    o.cmbScreenArea.SelectedIndex = 1
                    o.cmbColors.SelectedIndex = o.cmbColors.FindStringExact("Navy")
                    o.cmbBorder.SelectedIndex = 2
                    ' c1 and c2 each hold a symbol in their Tag; unticking one and ticking the
                    ' other shows up in passwordSymbols below.
                    o.c1.Checked = False
                    o.c2.Checked = True
                End Sub)
            PickInDialog(Sub() o.btnFont.PerformClick(), Sub() o.FontDialog.Font = New Font("DejaVu Serif", 11))
            Run(Sub()
                    o.btnApply.PerformClick()
                    ' Apply hides the dialog rather than leaving it open.
                    Assert.False(o.Visible)
                    Assert.Equal("Root" & id, AppSession.MainForm.trvMain.Nodes(0).Text)
                    ' The favourites count is in use at once.
                    Assert.Equal(7, CInt(modDatabase.nFavorites))
                    ' What the next start reads.
                    modDatabase.getHotKey()
                    ' getHotKey has reloaded the module values from the Options row, so these
                    ' checks read the database, not values the dialog set directly.
                    Assert.Equal("F9", modDatabase.thotKey1)
                    Assert.Equal("Root" & id, modDatabase.rootName)
                    Assert.Equal("DejaVu Serif", modDatabase.tFont)
                    Assert.Equal(11, modDatabase.tFontSize)
                    Assert.NotEqual(0, CInt(modDatabase.bShowFavorites))
                    Assert.Equal(7, CInt(modDatabase.nFavorites))
                    Assert.False(modDatabase.tShowToolTip)
                    Assert.Equal(1, CInt(modDatabase.qHideArchives))
                    Assert.Equal(1, CInt(modDatabase.iniSortParameter))
                    Assert.Equal(1, CInt(modDatabase.iniSortDirection))
                    Assert.Equal(25, CInt(modDatabase.maxClipItems))
                    Assert.Equal(1, CInt(modDatabase.screenClipMode))
                    Assert.Equal("Navy", modDatabase.rctColorName)
                    ' Border index 2 reads back as 3, so the stored value is not the index itself.
                    Assert.Equal(3, CInt(modDatabase.rctBorder))
                    ' passwordSymbols is a comma-separated list with one entry per ticked box's
                    ' Tag.
                    Dim symbols As String() = Split(modDatabase.tPasswordSymbols, ",")
                    Assert.DoesNotContain(CStr(o.c1.Tag), symbols)
                    Assert.Contains(CStr(o.c2.Tag), symbols)
                End Sub)
        Finally
            ' RestoreOptions also reloads the main form's tree and display settings from the
            ' restored row.
            RestoreOptions(saved)
        End Try
    End Sub

    ''' <summary>
    ''' Changes settings in Options and cancels, checking that the live changes are undone and that
    ''' the Options row is exactly as before.
    ''' </summary>
    <Fact>
    Public Sub OptionsExitLeavesTheSettingsAsTheyWere()
        Dim saved As Object() = OptionsRow()
        Dim t = AppSession.MainForm
        ' The favourites visibility and the root text are taken before opening, to compare with
        ' after Cancel.
        Dim favoritesShown As Boolean = Run(Function() t.mnuFavorites.Available)
        Dim root As String = Run(Function() t.trvMain.Nodes(0).Text)
        Dim o As frmOptions = OpenOptions()
        Run(Sub()
                o.txtRoot.Text = "not kept"
                o.txtnFavorites.Text = "3"
                ' The index chosen is the opposite of the current state; the menu already changes
                ' while the dialog is open, and Cancel must undo that.
                o.cmbShowFavorites.SelectedIndex = If(favoritesShown, 0, 1)
                Assert.NotEqual(favoritesShown, t.mnuFavorites.Available)
                o.btnCancel.PerformClick()
                Assert.Equal(favoritesShown, t.mnuFavorites.Available)
                Assert.Equal(root, t.trvMain.Nodes(0).Text)
                Assert.Equal(root, modDatabase.rootName)
            End Sub)
        ' Assert.Equal compares the two arrays value by value, over all 28 columns.
        Assert.Equal(saved, OptionsRow())
    End Sub

    ''' <summary>
    ''' Makes a backup, adds an item, restores the backup and checks the item is gone, which shows
    ''' that the restore replaced the database's contents.
    ''' </summary>
    <Fact>
    Public Sub OptionsBackupAndRestoreCopyTheDatabase()
        Dim id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim home As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        ' The backup file lies at a fixed place under the user's documents folder.
        Dim backup As String = Path.Combine(home, "easyInfo", "EasyAcess_Backup.mdb")
        Dim o As frmOptions = OpenOptions()
        Run(Sub() o.tbpOptions.SelectedTab = o.tbpBackups)
        Post(Sub() o.btnBackupNow.PerformClick())
        ' CloseMessage returns the message box's text, which tells which outcome was reported.
        Assert.Equal("Backup successful.", CloseMessage())
        Assert.True(File.Exists(backup))
        Run(Sub() o.btnCancel.PerformClick())

        AddBasic("Dir0", "afterBackup" & id, "v")
        ' The item is in the database before the restore, so its absence afterwards comes from the
        ' restore alone.
        Assert.Equal(1, CInt(GroupNoteTests.Q("SELECT COUNT(*) FROM Fils WHERE filLabel = 'afterBackup" & id & "'")))
        o = OpenOptions()
        Run(Sub() o.tbpOptions.SelectedTab = o.tbpBackups)
        Post(Sub() o.btnRestoreBackup.PerformClick())
        Assert.Equal("Backup restored.", CloseMessage())
        Assert.Equal(0, CInt(GroupNoteTests.Q("SELECT COUNT(*) FROM Fils WHERE filLabel = 'afterBackup" & id & "'")))
        Run(Sub() o.btnCancel.PerformClick())
    End Sub

    <Fact>
    Public Sub OptionsExportWritesEveryItemWithItsGroup()
        Dim id As String = Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The value holds a comma and a double quote, to check how export writes them.
        AddBasic("Dir0", "exp" & id, "a,b""c")
        Dim o As frmOptions = OpenOptions()
        Run(Sub() o.tbpOptions.SelectedTab = o.tbpBackups)
        Post(Sub() o.btnExport.PerformClick())
        Assert.Equal("Data Exported.", CloseMessage())
        Run(Sub() o.btnCancel.PerformClick())
        Dim lines As String() = File.ReadAllLines(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "easyInfo", "EasyAccess_Backup.csv"))
        ' The expected line has four quoted fields: an empty first field, the label, the value
        ' with its comma written as {comma} and its quote doubled, and an empty last field.
        Assert.Contains("""" & """,""exp" & id & """,""a{comma}b""""c"",""""", lines)
        ' Export writes one line per Fils row, with no header line.
        Assert.Equal(CInt(GroupNoteTests.Q("SELECT COUNT(*) FROM Fils")), lines.Length)
    End Sub

    <Fact>
    Public Sub OptionsImagesTabShowsTheFolderSizes()
        Dim images As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "easyInfo", "Images")
        ' An upper bound of 1572863 makes a 1572864-byte file, exactly 1.5 MB, so the Images
        ' folder is not empty.
        File.WriteAllBytes(Path.Combine(images, "size-" & Guid.NewGuid().ToString("N") & ".png"), New Byte(1572863) {})
        ' Folder size is the byte total over 1024², rounded to 2 places, with " MB" added; a
        ' folder holding only that file gives "1.5 MB".
        Dim expected As String = Math.Round(Directory.GetFiles(images).Sum(Function(f) New FileInfo(f).Length) / 1024 ^ 2, 2) & " MB"
        Dim captures As String = Path.Combine(Path.GetDirectoryName(images), "Captures")
        ' Captures sits next to Images and is measured the same way, so the folder must exist for
        ' GetFiles to succeed.
        Dim expectedCaptures As String = Math.Round(Directory.GetFiles(captures).Sum(Function(f) New FileInfo(f).Length) / 1024 ^ 2, 2) & " MB"
        Dim o As frmOptions = OpenOptions()
        Run(Sub()
                o.tbpOptions.SelectedTab = o.tbpImages
                Assert.Equal(expected, o.lblCopiedSize.Text)
                Assert.Equal(expectedCaptures, o.lblCaptureSize.Text)
                o.btnCancel.PerformClick()
            End Sub)
    End Sub

    Friend Shared Function OpenOptions() As frmOptions
        ' An Options dialog closed just before leaves its modal loop only when the thread is free.
        Settle()
        ' Options opens modally, so the menu click is posted and WaitForm then finds the window.
        Post(Sub() AppSession.MainForm.mnuOptions.PerformClick())
        Return CType(WaitForm("frmOptions"), frmOptions)
    End Function

    ''' <summary>
    ''' Order matters: OptionsRow reads the fields by position and RestoreOptions pairs each name
    ''' with the value at the same position, so these 28 names match the 28 used in both.
    ''' </summary>
    Private Const optionColumns As String = "hotKey1, hotKey2, tPaste, maxClipItems, fontName, fontSize, showToolTip, tBackup, nFavorite, bShowFavorite, screenClip, qBiWeek, qHideArchives, iniSortParameter, iniSortDirection, rctColorName, rctBorder, viewerHeight, passwordSymbols, tTreeSort, rootName, qDividerHeight, fWidth, fHeight, qFormW, qFormH, prjWidth, prjHeight"

    Private Function OptionsRow() As Object()
        Return Run(Function()
                       Dim r = modDatabase.newCommand("SELECT " & optionColumns & " FROM Options WHERE ID = 1").Execute()
                       ' The values are read by position, 0 to 27, in the column order above.
                       Return Enumerable.Range(0, 28).Select(Function(i) r.Fields(i).Value).ToArray()
                   End Function)
    End Function

    ''' <summary>Writes the Options row back and reads it as the start does.</summary>
    Private Sub RestoreOptions(row As Object())
        Run(Sub()
                ' Splitting on ", " gives back the 28 column names.
                Dim names As String() = optionColumns.Split({", "}, StringSplitOptions.None)
                ' Each column gets a positional ? parameter, and the values are appended below in
                ' the same order.
                Dim cmd = modDatabase.newCommand("UPDATE Options SET " & String.Join(", ", names.Select(Function(n) n & " = ?")) & " WHERE ID = 1")
                For i As Integer = 0 To 27
                    cmd.Parameters.Append(cmd.CreateParameter(names(i), Value:=row(i)))
                Next
                cmd.Execute()
                ' Once the row is back, the module values are reloaded, and the favourites menu,
                ' tool tips, font and tree are set from them as at start, undoing what Apply
                ' changed on screen.
                modDatabase.getHotKey()
                Dim t = AppSession.MainForm
                t.mnuFavorites.Visible = (modDatabase.bShowFavorites <> 0)
                t.trvMain.ShowNodeToolTips = modDatabase.tShowToolTip
                t.trvMain.Font = modDatabase.appFont
                t.loadFullTree()
                t.trvMain.Nodes(0).Expand()
            End Sub)
    End Sub

#End Region

#Region "Helpers"

    Private Function NodeID(node As TreeNode) As Integer
        ' Strips the three-letter Fil prefix from the node's Name to get the item ID.
        Return CInt(Run(Function() node.Name.Substring(3)))
    End Function

    ''' <summary>A tree node dropped on a control, as trvMain's drag hands it on.</summary>
    Private Sub DropNode(target As Control, node As TreeNode)
        ' These two values are the state a real tree drag leaves, which the drop target reads
        ' along with the DataObject.
        AppSession.MainForm.mySelectedNode = node
        modDatabase.draggedFrom = tDragSource.Tree
        Dim p As Point = target.PointToScreen(New Point(5, 5))
        ' The drop lands 5 pixels inside the target's top-left corner, given in screen
        ' coordinates.
        Raise(target, "OnDragDrop", New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.Copy))
    End Sub

    Private Sub Press(c As Control, button As MouseButtons, x As Integer, y As Integer)
        ' A press is a down and an up at the same client point, with a click count of 1.
        Raise(c, "OnMouseDown", New MouseEventArgs(button, 1, x, y, 0))
        Raise(c, "OnMouseUp", New MouseEventArgs(button, 1, x, y, 0))
    End Sub

    ''' <summary>Opens a colour or font dialog, makes the choice in it and presses its OK.</summary>
    Private Sub PickInDialog(open As Action, choose As Action)
        ' The dialog is modal, so opening it is posted; the choice is made on the dialog component
        ' while its window is up, OK closes it, and Settle lets the caller's handler read the
        ' result.
        Post(open)
        Dim dlg As Form = WaitForm("DialogForm")
        Run(choose)
        ClickButton(dlg, "OK")
        Settle()
    End Sub

    Private Sub CancelDialog(open As Action)
        Post(open)
        ' No extra Settle is needed here, because ClickButton already settles.
        ClickButton(WaitForm("DialogForm"), "Cancel")
    End Sub

    ''' <summary>Closes the message box that is open and returns its text.</summary>
    Private Function CloseMessage() As String
        ' The message box is found by its window's type name.
        Dim box As Form = WaitForm("MessageBoxForm")
        Dim text As String = Run(Function() box.Text)
        ClickButton(box, "OK")
        Return text
    End Function

    Private Sub ClickButton(f As Form, caption As String)
        ' The mnemonic ampersand is dropped before comparing, so "&OK" matches "OK"; First throws
        ' if no button matches.
        Run(Sub() AllControls(f).OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = caption).PerformClick())
        Settle()
    End Sub

    Private Function AllControls(c As Control) As IEnumerable(Of Control)
        ' Depth-first: each control is followed by all of its descendants before its next sibling.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

#End Region

End Class
