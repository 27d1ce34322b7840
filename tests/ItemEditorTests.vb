Imports System.Reflection
Imports braleLix
Imports braleLix.modDatabase

''' <summary>
''' The item editors (basic, website, file, image, e-mail) and Paste New in Place, opened from the
''' main window's menus as a user opens them.
''' </summary>
<Collection("Program")>
Public Class ItemEditorTests
    Private ReadOnly T As frmTree = AppSession.MainForm

    <Theory>
    <InlineData("mnuMainSimple", "frmManageItems", 3, 0, "it's a secret")>
    <InlineData("mnuMainWebsite", "frmManageWebItems", 5, 1, "https://example.com/")>
    <InlineData("mnuMainFile", "frmManageAppItems", 9, 3, "/tmp")>
    <InlineData("mnuMainEmail", "frmManageEmails", 17, 7, "joe@example.com")>
    Public Sub ItemIsAddedEditedDeletedAndRestored(menu As String, editor As String, icon As Integer, itemType As Integer, value As String)
        ' Guid "N" format gives 32 hex digits with no hyphens, so each run and each data row gets
        ' its own label, which ItemNode's Single lookup needs because two nodes with the same text
        ' would make it throw.
        Dim name As String = editor & " " & Guid.NewGuid().ToString("N")
        ' Save > New > kind, with the name and the value dropped on the editor's boxes.
        Dim ed As Form = Open(editor, Sub()
                                         ' The root is selected before the menu click so the new
                                         ' item lands directly under it, which is why its parent
                                         ' is later expected to be "Dir0" and its stored ParentID
                                         ' 0.
                                         T.trvMain.SelectedNode = T.trvMain.Nodes(0)
                                         ' The InlineData row carries only the menu's name as a
                                         ' string, so MenuItem fetches the menu object by
                                         ' reflection before it is clicked.
                                         MenuItem(menu).PerformClick()
                                     End Sub)
        Run(Sub()
                ' The text goes in through DropText rather than a Text assignment, so the editor's
                ' own drag-and-drop handling is what fills the box; the two asserts after it check
                ' that the drops really landed.
                DropText(Box(ed, "txtName"), name)
                DropText(Box(ed, "txtValue"), value)
                Assert.Equal(name, Box(ed, "txtName").Text)
                Assert.Equal(value, Box(ed, "txtValue").Text)
            End Sub)
        ' Ok returns only once the main window is enabled again, so the ItemNode lookup on the
        ' next line sees the saved node.
        Ok(ed)
        Dim node As TreeNode = ItemNode(name)
        ' Tree node names are "Fil" or "Dir" followed by the row id, so Substring(3) leaves the id
        ' used in the Fils queries; for example "Fil42" gives "42".
        Dim id As String = node.Name.Substring(3)
        Run(Sub()
                Assert.Equal("Dir0", node.Parent.Name)
                Assert.Equal(icon, node.ImageIndex)
                T.trvMain.SelectedNode = node
                ' Selecting the node puts the stored value into the viewer box, so this checks
                ' that what was dropped is what was saved.
                Assert.Equal(value, T.rtbText.Text)
            End Sub)
        ' FilRow turns Long fields into Integer, which lets the expected array hold plain Integers
        ' such as itemType and the root's ParentID of 0.
        Assert.Equal({CObj(itemType), value, 0}, FilRow(id, "itemType, filValue, ParentID"))

        ' Edit from the right-click menu.
        ed = Open(editor, Sub()
                              T.trvMain.SelectedNode = node
                              ' The right-click Edit reopens the same editor filled from the
                              ' stored row; the asserts below check both boxes before the name is
                              ' changed.
                              T.mnuEditRClick.PerformClick()
                          End Sub)
        Run(Sub()
                Assert.Equal(name, Box(ed, "txtName").Text)
                Assert.Equal(value, Box(ed, "txtValue").Text)
                Box(ed, "txtName").Text = name & " 2"
            End Sub)
        Ok(ed)
        ' The node reference taken before the edit is still the node in the tree, so its Text
        ' changes in place rather than the node being replaced.
        Assert.Equal(name & " 2", Run(Function() node.Text))
        Assert.Equal(name & " 2", FilRow(id, "filLabel")(0))

        ' Delete sends it to the recycle bin.
        ed = Open(editor, Sub()
                              T.trvMain.SelectedNode = node
                              T.mnuDeleteMain.PerformClick()
                          End Sub)
        ' Delete reuses the editor as a confirmation with the name box disabled; clicking OK there
        ' is what moves the row to the recycle bin.
        Assert.False(Run(Function() Box(ed, "txtName").Enabled))
        Ok(ed)
        Assert.Equal(True, FilRow(id, "qDELETED")(0))
        ' Find with searchAllChildren True searches the whole tree, so an empty result means the
        ' deleted node is gone from every level.
        Assert.Empty(Run(Function() T.trvMain.Nodes.Find("Fil" & id, True)))

        ' Tools > Recycle Bin, Restore.
        Run(Sub() T.mnuRecycle.PerformClick())
        ' WaitForm returns a plain Form; the cast gives access to the bin's own tree and Open
        ' menu.
        Dim bin As frmViewRecycle = CType(WaitForm("frmViewRecycle"), frmViewRecycle)
        ed = Open(editor, Sub()
                              ' Indexing (0) throws if the deleted item is not in the bin's tree,
                              ' so this line also checks that the delete reached the bin.
                              bin.trvRecycle.SelectedNode = bin.trvRecycle.Nodes.Find("Fil" & id, True)(0)
                              bin.mnuOpen.PerformClick()
                          End Sub)
        Ok(ed)
        Run(Sub() bin.Close())
        Assert.Equal(False, FilRow(id, "qDELETED")(0))
        ' The restored node is looked up anywhere in the tree and must carry the same icon the
        ' kind had when it was first added.
        Assert.Equal(icon, Run(Function() T.trvMain.Nodes.Find("Fil" & id, True)(0).ImageIndex))
    End Sub

    <Fact>
    Public Sub EmailEditorRefusesAnEmptyNameAndAnAddressItsCheckRejects()
        Dim name As String = "mail " & Guid.NewGuid().ToString("N")
        Dim ed = CType(Open("frmManageEmails", Sub()
                                                   T.trvMain.SelectedNode = T.trvMain.Nodes(0)
                                                   T.mnuMainEmail.PerformClick()
                                               End Sub), frmManageEmails)
        Run(Sub() ed.txtValue.Text = "me@example.com")
        ' With an address but an empty name, the name message is the one OK shows, so the name is
        ' checked before the address.
        Assert.Equal("Enter item name.", Refused(ed.btnOK))
        Run(Sub()
                ed.txtName.Text = name
                ' An address whose domain part has no dot is what the check below rejects.
                ed.txtValue.Text = "joe@examplecom"
            End Sub)
        Assert.Equal("Enter valid email.", Refused(ed.btnOK))
        ' After each refusal the editor stays open, so the corrected value can be entered and OK
        ' clicked again.
        Assert.True(Run(Function() ed.Visible))
        ' A two-letter mailbox, capitals and a long top-level domain make a valid address.
        Run(Sub() ed.txtValue.Text = "Me@Example.museum")
        Ok(ed)
        ' 7 is the same itemType the e-mail row of the Theory expects.
        Assert.Equal({CObj(7), "Me@Example.museum"}, FilRow(ItemNode(name).Name.Substring(3), "itemType, filValue"))
    End Sub

    <Fact>
    Public Sub DoubleClickCopiesABasicValueAndStartsAFile()
        ' The file item points at a shell script that creates this marker file, so the marker
        ' appearing proves the double-click started the file.
        Dim marker As String = Path.Combine(Path.GetTempPath(), "started-" & Guid.NewGuid().ToString("N"))
        Dim script As String = marker & ".sh"
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "touch '" & marker & "'" & vbLf)
        ' The script must be executable to be started directly; WaitForExit makes sure chmod has
        ' finished before the item is created.
        Process.Start("chmod", "+x " & script).WaitForExit()
        Dim basic As TreeNode = AddItem("mnuMainSimple", "frmManageItems", "secret value")
        Dim app As TreeNode = AddItem("mnuMainFile", "frmManageAppItems", script)

        Run(Sub()
                T.trvMain.SelectedNode = basic
                ' nodeDoubleClick is called directly with the node instead of simulating mouse
                ' clicks on the tree.
                T.nodeDoubleClick(basic)
                Assert.Equal("secret value", Clipboard.GetText())
                ' The node's SelectedImageIndex is pinned to 19 after the copy and to 4 once
                ' Escape is raised on the main form.
                Assert.Equal(19, basic.SelectedImageIndex)
                Raise(T, "OnKeyDown", New KeyEventArgs(Keys.Escape))
                Assert.Equal(4, basic.SelectedImageIndex)

                T.trvMain.SelectedNode = app
                T.nodeDoubleClick(app)
            End Sub)
        Dim until As Date = Now.AddSeconds(10)
        ' The started process runs on its own, so the test polls every 100 ms and gives up after
        ' 10 seconds; the assert after the loop reports a timeout.
        Do Until File.Exists(marker) OrElse Now > until : Threading.Thread.Sleep(100) : Loop
        Assert.True(File.Exists(marker))
        ' Selecting an item counts a use.
        Assert.Equal(1, FilRow(app.Name.Substring(3), "timesUsed")(0))
    End Sub

    <Fact>
    Public Sub ImageLoadedFromAFileIsStoredAsPngAndShownAgainAfterReload()
        ' SavePicture writes a solid 40x30 PNG, so any pixel such as (5, 5) shows the colour after
        ' the round trip through the editor and the stored file.
        Dim source As String = SavePicture(Color.Red)
        Dim name As String = "image " & Guid.NewGuid().ToString("N")
        Dim ed = CType(Open("frmManageImages", Sub()
                                                   T.trvMain.SelectedNode = T.trvMain.Nodes(0)
                                                   T.mnuMainImage.PerformClick()
                                               End Sub), frmManageImages)
        ' Load: the file dialog.
        Post(Sub() ed.mnuGetImage.PerformClick())
        ' The file dialog shows up as a form whose type name is DialogForm; the full path typed
        ' into its focused box plus Open picks the file without browsing.
        Dim dialog As Form = WaitForm("DialogForm")
        Run(Sub()
                dialog.ActiveControl.Text = source
                dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
            End Sub)
        Settle()
        ' The stored file is named by the current second, so waiting for a new second keeps this
        ' save from reusing a name taken earlier in the same second.
        NextSecond()
        Run(Sub()
                Assert.NotNull(ed.tPictureBox.Image)
                ed.txtName.Text = name
                ed.btnOK.PerformClick()
            End Sub)
        Dim id As String = ItemNode(name).Name.Substring(3)
        Dim stored As Object() = FilRow(id, "itemType, filValue")
        ' The image editor stores itemType 2 and puts the path of the saved PNG in filValue, not
        ' the picture itself.
        Assert.Equal(2, stored(0))
        Assert.StartsWith(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "easyInfo", "Images"), CStr(stored(1)))
        ' Using disposes the image, so the test does not keep the stored file open.
        Using png As Image = Image.FromFile(CStr(stored(1)))
            Assert.Equal(Color.Red.ToArgb(), CType(png, Bitmap).GetPixel(5, 5).ToArgb())
        End Using

        Run(Sub()
                ' loadFullTree rebuilds the nodes from the database, so the node is found again by
                ' name and the picture shown must come from the stored file.
                T.loadFullTree()
                T.trvMain.SelectedNode = T.trvMain.Nodes.Find("Fil" & id, True)(0)
                Assert.True(T.pctClipImage.Visible)
                Assert.Equal(Color.Red.ToArgb(), CType(T.pctClipImage.Image, Bitmap).GetPixel(5, 5).ToArgb())
            End Sub)

        ' Edit, Copy: the stored picture goes to the clipboard.
        ed = CType(Open("frmManageImages", Sub() T.mnuMainEditItem.PerformClick()), frmManageImages)
        Run(Sub()
                ' The clipboard is cleared first so ContainsImage can only be true because of this
                ' Copy.
                Clipboard.Clear()
                ed.mnuCopyImage.PerformClick()
                Assert.True(Clipboard.ContainsImage())
                ' Cancel closes the editor without writing the row again.
                ed.btnCancel.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub ImageFileDroppedOnTheEditorIsStoredOnceItHasAName()
        Dim source As String = SavePicture(Color.Blue)
        Dim name As String = "dropped " & Guid.NewGuid().ToString("N")
        Dim ed = CType(Open("frmManageImages", Sub()
                                                   T.trvMain.SelectedNode = T.trvMain.Nodes(0)
                                                   T.mnuMainImage.PerformClick()
                                               End Sub), frmManageImages)
        NextSecond()
        ' The FileDrop data holds a one-element path array, as a file dragged from a file manager
        ' would.
        Run(Sub() Drop(ed.tPictureBox, New DataObject(DataFormats.FileDrop, New String() {source})))
        ' Without a name the dialog stays open with its picture.
        Refused(ed.btnOK)
        Run(Sub()
                Assert.True(ed.Visible)
                Assert.NotNull(ed.tPictureBox.Image)
                ' Once the refusal's message box is closed, naming the item and clicking OK again
                ' stores the picture that was dropped before.
                ed.txtName.Text = name
                ed.btnOK.PerformClick()
            End Sub)
        ' The stored path is read back from filValue and the PNG it names must be the blue source
        ' picture.
        Using png As Image = Image.FromFile(CStr(FilRow(ItemNode(name).Name.Substring(3), "filValue")(0)))
            Assert.Equal(Color.Blue.ToArgb(), CType(png, Bitmap).GetPixel(5, 5).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub PasteNewInPlaceMakesTheChosenKindOfItem()
        ' The GUID makes the URL unique, which matters because every pasted website gets the same
        ' default label.
        Dim url As String = "https://example.org/" & Guid.NewGuid().ToString("N")
        ' With nothing selected the paste goes into the root.
        Run(Sub()
                Clipboard.SetText(url)
                ' Clearing the selection is what sends the paste to the root.
                T.trvMain.SelectedNode = Nothing
            End Sub)
        ' Paste New in Place first shows frmPreDragDrop, where the kind of the new item is chosen.
        Dim pre = CType(Open("frmPreDragDrop", Sub() T.mnuMainPasteItem.PerformClick()), frmPreDragDrop)
        Dim ed = CType(Open("frmManageWebItems", Sub()
                                                     ' Choosing Website and OK opens the web editor with
                                                     ' the clipboard text already in its value box, as
                                                     ' the next assert checks.
                                                     pre.rdoWebsite.Checked = True
                                                     pre.btnOK.PerformClick()
                                                 End Sub), frmManageWebItems)
        Run(Sub() Assert.Equal(url, ed.txtValue.Text))
        Ok(ed)
        ' All pasted websites share the label "New Website Item", so the value is passed as well
        ' to pick out this node.
        Dim node As TreeNode = ItemNode("New Website Item", url)
        Assert.Equal({CObj(1), url}, FilRow(node.Name.Substring(3), "itemType, filValue"))

        ' Mono's X11 clipboard gives no image back (Clipboard.GetImage is Nothing), so the image
        ' is handed to the dialog as the data object the clipboard would give (frmViewCapture's Save).
        Dim name As String = "pasted " & Guid.NewGuid().ToString("N")
        pre = CType(Open("frmPreDragDrop", Sub()
                                               ' These module-level values and the form's tdata and
                                               ' tPreSet are set before ShowDialog so the dialog
                                               ' opens already holding the image; ShowDialog
                                               ' blocks, which is why this runs inside Open's
                                               ' posted opener.
                                               selectedGrpIndex = "0"
                                               inputAction = tAction.addClip
                                               ' A 20x20 green bitmap, so pixel (5, 5) lies inside
                                               ' it when the stored PNG is checked.
                                               Dim bmp As New Bitmap(20, 20)
                                               Graphics.FromImage(bmp).Clear(Color.Green)
                                               With Global.braleLix.My.MyProject.Forms.frmPreDragDrop
                                                   .tdata = New DataObject(DataFormats.Bitmap, bmp)
                                                   .tPreSet = frmPreDragDrop.preSet.Image
                                                   .ShowDialog()
                                               End With
                                           End Sub), frmPreDragDrop)
        ' OK on the chooser opens the image editor with the pasted picture.
        Dim img = CType(Open("frmManageImages", Sub() pre.btnOK.PerformClick()), frmManageImages)
        NextSecond()
        Run(Sub()
                img.txtName.Text = name
                img.btnOK.PerformClick()
            End Sub)
        Using png As Image = Image.FromFile(CStr(FilRow(ItemNode(name).Name.Substring(3), "filValue")(0)))
            Assert.Equal(Color.Green.ToArgb(), CType(png, Bitmap).GetPixel(5, 5).ToArgb())
        End Using
    End Sub

    ''' <summary>Starts open (which blocks while a dialog is up) and returns the form it shows.</summary>
    Private Function Open(formName As String, opener As Action) As Form
        ' Post returns without waiting, because an opener that calls ShowDialog does not return
        ' until the dialog closes; WaitForm then picks up the dialog by its type name.
        Post(opener)
        Return WaitForm(formName)
    End Function

    ''' <summary>Clicks OK; the main window is usable again afterwards.</summary>
    Private Sub Ok(ed As Form)
        Run(Sub() CType(Box(ed, "btnOK"), Button).PerformClick())
        ' Settle lets the work queued by OK finish, and an enabled main window shows that no modal
        ' dialog is left over it.
        Settle()
        Assert.True(Run(Function() T.Enabled))
    End Sub

    ''' <summary>Clicks OK, returns the text of the message box that refuses it and closes the box.</summary>
    Private Function Refused(ok As Button) As String
        ' The click is posted because the message box blocks the click handler until it is closed.
        Post(Sub() ok.PerformClick())
        Dim box As Form = WaitForm("MessageBoxForm")
        Return Run(Function()
                       box.Close()
                       ' The message text is read by reflection from the message box form's
                       ' non-public msgbox_text field; the Form object stays reachable after
                       ' Close, so the field can still be read.
                       Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                   End Function)
    End Function

    Private Function AddItem(menu As String, editor As String, value As String) As TreeNode
        Dim name As String = editor & " " & Guid.NewGuid().ToString("N")
        Dim ed As Form = Open(editor, Sub()
                                         T.trvMain.SelectedNode = T.trvMain.Nodes(0)
                                         MenuItem(menu).PerformClick()
                                     End Sub)
        Run(Sub()
                Box(ed, "txtName").Text = name
                Box(ed, "txtValue").Text = value
            End Sub)
        Ok(ed)
        Return ItemNode(name)
    End Function

    Private Function ItemNode(name As String, Optional value As String = Nothing) As TreeNode
        ' Only the root's direct children are searched; Single throws on zero or several matches,
        ' and when a value is given it is compared with Tag(3) of each node.
        Return Run(Function() T.trvMain.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = name AndAlso (value Is Nothing OrElse n.Tag(3).ToString() = value)))
    End Function

    Private Function MenuItem(name As String) As ToolStripMenuItem
        ' The menu items are reached as non-public instance properties of frmTree by name, so a
        ' wrong name fails here with a null reference.
        Return CType(GetType(frmTree).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(T), ToolStripMenuItem)
    End Function

    Private Shared Function Box(f As Form, name As String) As Control
        ' Find searches nested controls, and (0) throws if no control has that name.
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Function FilRow(id As String, columns As String) As Object()
        Return Run(Function()
                       Dim c As New ADODB.Command
                       c.ActiveConnection = myConn
                       ' CInt turns the id into a number before it is joined into the query, so an
                       ' id that is not numeric fails here.
                       c.CommandText = "SELECT " & columns & " FROM Fils WHERE filID = " & CInt(id)
                       Dim r As ADODB.Recordset = c.Execute()
                       ' One field is read per name in the comma list, for example "itemType,
                       ' filValue" gives two; each Long is turned into Integer so it compares
                       ' equal to Integer literals in the asserts.
                       Return Enumerable.Range(0, columns.Split(","c).Length).Select(Function(i) If(TypeOf r.Fields(i).Value Is Long, CInt(r.Fields(i).Value), r.Fields(i).Value)).ToArray()
                   End Function)
    End Function

    Private Shared Function SavePicture(c As Color) As String
        Dim file As String = Path.Combine(Path.GetTempPath(), "pic-" & Guid.NewGuid().ToString("N") & ".png")
        Using bmp As New Bitmap(40, 30)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(c)
            End Using
            bmp.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ''' <summary>Pictures are named by the second they are saved in (getNowID): one save a second.</summary>
    Private Shared Sub NextSecond()
        Dim s As Integer = Now.Second
        ' It sleeps in 20 ms steps until the seconds value changes, so it waits at most about one
        ' second.
        Do While Now.Second = s : Threading.Thread.Sleep(20) : Loop
    End Sub

    Private Shared Sub DropText(target As Control, text As String)
        ' DragEnter is raised before DragDrop, as a real drag does, so the control can accept the
        ' data first.
        Raise(target, "OnDragEnter", DragArgs(target, New DataObject(DataFormats.Text, text)))
        Drop(target, New DataObject(DataFormats.Text, text))
    End Sub

    ''' <summary>Data dropped on a control, as a drag from another window hands it on.</summary>
    Private Shared Sub Drop(target As Control, data As DataObject)
        Raise(target, "OnDragDrop", DragArgs(target, data))
    End Sub

    Private Shared Function DragArgs(target As Control, data As DataObject) As DragEventArgs
        ' DragEventArgs takes screen coordinates, so the point (5, 5) inside the control is
        ' converted with PointToScreen.
        Dim p As Point = target.PointToScreen(New Point(5, 5))
        ' Key state 0, Copy or Move allowed, and Copy as the chosen effect.
        Return New DragEventArgs(data, 0, p.X, p.Y, DragDropEffects.Copy Or DragDropEffects.Move, DragDropEffects.Copy)
    End Function
End Class
