Imports braleLix
Imports braleLix.Tests.GroupNoteTests

''' <summary>
''' About, the capture message, the password generator, Organize Favorites, Sort Folders, the
''' destination folder of a saved clip and the viewer, each reached as the user reaches it.
''' </summary>
<Collection("Program")>
Public Class SmallFormsTests

    ''' <summary>
    ''' A shortcut to the program's default form instances, so each test opens the same form object
    ''' the program itself shows.
    ''' </summary>
    Private Shared ReadOnly Property Forms As Global.braleLix.My.MyProject.MyForms
        Get
            Return Global.braleLix.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>Switches between the main list and the clipboard view as mnuClipboard's handler does.</summary>
    Private Shared Sub ToggleClipboardView()
        ' The handler is private, so reflection finds it (NonPublic, Instance) and invokes it on
        ' the main form with mnuClipboard as the sender. The tests call it a second time in
        ' Finally to return to the main list.
        Run(Sub() GetType(frmTree).GetMethod("ViewToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(f, {f.mnuClipboard, EventArgs.Empty}))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndTheComputerID()
        Post(Sub() f.mnuAbout.PerformClick())
        Dim about = CType(WaitForm("frmAbout"), frmAbout)
        ' The version label must contain the main program's assembly version.
        Assert.Contains(GetType(frmTree).Assembly.GetName().Version.ToString(), Run(Function() about.lblVersion.Text))
        Run(Sub() about.btnOK.PerformClick())
        Done()

        ' The ID must start with the machine name stripped down to letters and digits, followed by
        ' a hyphen: "my-pc_1" gives "mypc1-". A second call must return the same ID.
        Dim id As String = frmAbout.GetComputerID()
        Assert.StartsWith(New String(Environment.MachineName.Where(Function(c) Char.IsLetterOrDigit(c)).ToArray()) & "-", id)
        Assert.Equal(id, frmAbout.GetComputerID())
    End Sub

    <Fact>
    Public Sub AreaCaptureStartsWithTheCaptureInstructions()
        ' Screen Capture opened as mnuArea_Click (frmTree.Favorites.vb) does, then Take Capture in area mode.
        Run(Sub() modDatabase.screenClipMode = 0)
        Post(Sub()
                 Forms.frmScreenCapture.Show()
                 ' The main form is minimized as the menu path does. The last assertion checks
                 ' that it is still visible once the capture form closes.
                 f.WindowState = FormWindowState.Minimized
                 Forms.frmScreenCapture.btnTakeCapture.PerformClick()
             End Sub)
        Dim message = CType(WaitForm("frmMessage"), frmMessage)
        Assert.Equal("Screen Capture", Run(Function() message.Text))
        Assert.Contains("Capture (Alt+C)", Run(Function() message.lblMessage.Text))
        Run(Sub() message.btnOK.PerformClick())
        Dim area = CType(WaitForm("frmScreenArea"), frmScreenArea)
        ' Cancel in the area selector returns to frmScreenCapture, which the test then closes
        ' itself.
        Run(Sub() area.mnuCancel.PerformClick())
        Dim capture As Form = WaitForm("frmScreenCapture")
        Run(Sub() capture.Close())
        ' Settle lets pending UI work finish before the main form is checked.
        Settle()
        Assert.True(Run(Function() f.Visible))
    End Sub

    <Fact>
    Public Sub PasswordIsMadeOfLettersDigitsAndTheAllowedSymbolsAndCopied()
        Dim saved As String = Run(Function() modDatabase.tPasswordSymbols)
        Run(Sub() modDatabase.tPasswordSymbols = "35,64")   ' # and @, as the Passwords tab stores them
        Run(Sub() Forms.frmPassword.Show())                 ' as PasswordsToolStripMenuItem_Click does
        Dim gen = CType(WaitForm("frmPassword"), frmPassword)
        Dim seen As String = ""
        ' Twenty 40-character passwords give 800 characters, enough for both allowed symbols to
        ' appear. Each password must contain only letters, digits, # and @.
        For i As Integer = 1 To 20
            Dim pw As String = Run(Function()
                                       ' The length is set again before each Generate.
                                       gen.nudLength.Value = 40
                                       gen.btnGenerate.PerformClick()
                                       Return gen.txtPassword.Text
                                   End Function)
            Assert.Matches("^[A-Za-z0-9#@]{40}$", pw)
            seen &= pw
        Next
        Assert.Contains("#", seen)
        Assert.Contains("@", seen)

        Run(Sub() gen.btnCopy.PerformClick())
        ' Copy must put exactly the password on screen onto the clipboard.
        Assert.Equal(Run(Function() gen.txtPassword.Text), Run(Function() Clipboard.GetText()))
        Run(Sub()
                gen.btnClose.PerformClick()
                ' Puts back the symbols saved at the start, for later tests.
                modDatabase.tPasswordSymbols = saved
            End Sub)
    End Sub

    <Fact>
    Public Sub OrganizedFavoritesAreListedInThatOrderWithThoseLabels()
        Dim ids As New List(Of Integer)
        ' Each new folder is selected and added to Favorites in turn, so ids holds A, B, C in that
        ' order.
        For Each name As String In {"favA", "favB", "favC"}
            Dim id As Integer = AddGroup("Dir0", Unique(name))
            Run(Sub()
                    f.trvMain.SelectedNode = f.trvMain.Nodes.Find("Dir" & id, True)(0)
                    f.mnuAddtoFavorites.PerformClick()
                End Sub)
            ids.Add(id)
        Next
        Dim renamed As String = Unique("renamed")

        Run(Sub() f.mnuOrganizeFavorites.PerformClick())
        Dim org = CType(WaitForm("frmOrganizeFavorites"), frmOrganizeFavorites)
        ' Gives the list index of the favorite row of type "Dir" with this ID. The rows' tType and
        ' tID are read late-bound, and FindIndex returns -1 when no row matches.
        Dim rowOf = Function(id As Integer) Run(Function() org.lstFavorites.Items.Cast(Of Object).ToList().FindIndex(Function(r) CStr(r.tType) = "Dir" AndAlso CInt(r.tID) = id))
        Run(Sub()
                ' Only A, B and C stay (the lists show the first nFavorites rows); B goes above A.
                For i As Integer = org.lstFavorites.Items.Count - 1 To 0 Step -1
                    org.lstFavorites.SelectedIndex = i
                    If Not ids.Take(2).Contains(CInt(CObj(org.lstFavorites.Items(i)).tID)) Then org.btnRemove.PerformClick()
                Next
                org.lstFavorites.SelectedIndex = rowOf(ids(1))
                ' Moving B up puts it first. Separator then adds a divider after it, above A, and
                ' A is selected for renaming.
                org.btnUp.PerformClick()
                org.btnSeparator.PerformClick()
                org.lstFavorites.SelectedIndex = rowOf(ids(0))
            End Sub)
        ' Posted, because Rename opens an input box. The box is found by its plain type name
        ' "Form"; its only text box takes the new label and its AcceptButton confirms it.
        Post(Sub() org.btnRename.PerformClick())
        Dim box As Form = WaitForm("Form")
        Run(Sub()
                box.Controls.OfType(Of TextBox).First().Text = renamed
                CType(box.AcceptButton, Button).PerformClick()
            End Sub)
        Settle()
        Run(Sub() org.btnOK.PerformClick())
        Done()

        ' The Favorites rows in tOrder order, each as tType & tID: B, then the separator stored as
        ' "Sep" with ID -1, then A.
        Dim expected As String() = {"Dir" & ids(1), "Sep-1", "Dir" & ids(0)}
        Assert.Equal(expected, Run(Function()
                                       modDatabase.myCmd.CommandText = "SELECT tType & tID FROM Favorites ORDER BY tOrder"
                                       Dim r = modDatabase.myCmd.Execute()
                                       Dim rows As New List(Of String)
                                       ' Reads the recordset row by row until EOF, collecting the
                                       ' first field.
                                       Do Until r.EOF : rows.Add(CStr(r.Fields(0).Value)) : r.MoveNext() : Loop
                                       Return rows.ToArray()
                                   End Function))
        ' The status-bar drop-down and Easy Access > Favorites.
        For Each list As ToolStripDropDownItem In {CType(f.mnuFavorites, ToolStripDropDownItem), f.mnaMainFavorites}
            Dim items = Run(Function()
                                ' Each drop-down is opened before its items are read, as a user
                                ' would open it, and closed again before the next one.
                                list.ShowDropDown()
                                Dim shown = list.DropDownItems.Cast(Of ToolStripItem).ToList()
                                list.HideDropDown()
                                Return shown
                            End Function)
            Assert.Equal(3, items.Count)
            Assert.Equal(Run(Function() Node("Dir" & ids(1)).Text), items(0).Text)
            Assert.IsType(Of ToolStripSeparator)(items(1))
            Assert.Equal(renamed, items(2).Text)
        Next
    End Sub

    <Fact>
    Public Sub SortFoldersReloadsTheTreeInTheNewOrder()
        Dim parent As Integer = AddGroup("Dir0", Unique("sort"))
        Dim first As Integer = AddGroup("Dir" & parent, Unique("first"))
        Dim second As Integer = AddGroup("Dir" & parent, Unique("second"))

        ' Posted, because Sort Folders opens a dialog that the test must find.
        Post(Sub() f.mnuSortDirectories.PerformClick())
        Dim sorter = CType(WaitForm("frmSortDirs"), frmSortDirs)
        Run(Sub()
                sorter.trvDirs.SelectedNode = sorter.trvDirs.Nodes.Find("Dir" & second, True)(0)
                ' Moving second up and confirming must store customSort 0 for second and 1 for
                ' first, and reload the tree with second listed first.
                sorter.btnUp.PerformClick()
                sorter.btnOK.PerformClick()
            End Sub)
        Done()

        Assert.Equal("0|1", Q("SELECT a.customSort & '|' & b.customSort FROM Dirs a, Dirs b WHERE a.dirID = " & second & " AND b.dirID = " & first))
        Assert.Equal({"Dir" & second, "Dir" & first}, Run(Function() Node("Dir" & parent).Nodes.Cast(Of TreeNode).Select(Function(n) n.Name).ToArray()))
    End Sub

    <Fact>
    Public Sub SavedClipGoesIntoTheChosenDestinationFolder()
        Dim target As Integer = AddGroup("Dir0", Unique("dest"))
        Dim text As String = Unique("clip ")
        Run(Sub() Clipboard.SetText(text))
        ' Waits 800 ms so the clipboard timer has time to store the text.
        Settle(800)   ' timerClipboard stores the clip
        ToggleClipboardView()
        Try
            ' The clipboard view groups its clips, so the clip is searched for among the children
            ' of the top nodes and matched by Tag(3), its value.
            Run(Sub() f.trvMain.SelectedNode = f.trvMain.Nodes.Cast(Of TreeNode).SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)).First(Function(n) CStr(n.Tag(3)) = text))
            ' Cancel in the destination dialog saves nothing.
            Post(Sub() f.mnuSaveCliptoMain.PerformClick())
            ' The destination chooser reuses frmSortDirs.
            Dim cancelled = CType(WaitForm("frmSortDirs"), frmSortDirs)
            Run(Sub() cancelled.btnCancel.PerformClick())
            Settle()
            ' No visible frmPreDragDrop after Cancel shows that the save stopped at the chooser.
            Assert.False(Run(Function() Application.OpenForms.OfType(Of frmPreDragDrop).Any(Function(p) p.Visible)))
            Post(Sub() f.mnuSaveCliptoMain.PerformClick())
            Dim chooser = CType(WaitForm("frmSortDirs"), frmSortDirs)
            Assert.Equal("Choose Destination Folder", Run(Function() chooser.Text))
            Run(Sub()
                    chooser.trvDirs.SelectedNode = chooser.trvDirs.Nodes.Find("Dir" & target, True)(0)
                    chooser.btnOK.PerformClick()
                End Sub)
            Dim pre = CType(WaitForm("frmPreDragDrop"), frmPreDragDrop)
            Post(Sub()
                     ' Saving as a note leads to the note editor, whose OK stores the note.
                     pre.rdoNote.Checked = True
                     pre.btnOK.PerformClick()
                 End Sub)
            Dim note = CType(WaitForm("frmManageNotes"), frmManageNotes)
            Run(Sub() note.btnOK.PerformClick())
            Done()
        Finally
            ' Switched back even when the test fails, so later tests start in the main list.
            ToggleClipboardView()
        End Try

        ' The new note is found by its text, then its parent is checked in the table and in the
        ' tree.
        Dim id As Integer = CInt(Q("SELECT filID FROM Fils WHERE longNote = '" & text & "'"))
        Assert.Equal(target.ToString(), CStr(Q("SELECT ParentID FROM Fils WHERE filID = " & id)))
        Assert.Equal("Dir" & target, Run(Function() Node("Fil" & id).Parent.Name))
    End Sub

    <Fact>
    Public Sub ViewerViewShowsTheSelectedItemsTextOrImage()
        Dim id As Integer = AddNote("Dir0", Unique("view"), "text to view")
        Run(Sub() f.trvMain.SelectedNode = f.trvMain.Nodes.Find("Fil" & id, True)(0))
        Post(Sub() f.mnuViewerView.PerformClick())
        Dim viewer = CType(WaitForm("frmClipViewer"), frmClipViewer)
        ' Only a visible txtValue counts. If it is hidden, Nothing is compared and the check
        ' fails.
        Assert.Equal("text to view", Run(Function() If(viewer.txtValue.Visible, viewer.txtValue.Text, Nothing)))
        Run(Sub() viewer.Close())
        Done()

        ' An image clip, clicked in the clipboard view. Mono's Clipboard.GetImage gives Nothing, so
        ' the clip is stored as timerClipboard stores one: a row and easyInfo/Images/<id>.png.
        Dim png As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "easyInfo", "Images", Unique("clip") & ".png")
        Using bmp As New Bitmap(31, 17)
            bmp.Save(png, Imaging.ImageFormat.Png)
        End Using
        ' clipValue holds the PNG path, which is how Tag(3) identifies the clip below.
        Q("INSERT INTO Clipboard (clipName, clipDate, clipValue, clipType) VALUES ('image', Now(), '" & png & "', 'Bitmap')")
        ToggleClipboardView()
        Try
            Run(Sub()
                    Dim clip As TreeNode = f.trvMain.Nodes.Cast(Of TreeNode).SelectMany(Function(g) g.Nodes.Cast(Of TreeNode)).First(Function(n) CStr(n.Tag(3)) = png)
                    f.trvMain.SelectedNode = clip
                    ' The click is raised as well, so the form's click handling for the clip runs
                    ' before Viewer View.
                    Raise(f.trvMain, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(clip, MouseButtons.Left, 1, 0, 0))
                End Sub)
            Post(Sub() f.mnuViewerView.PerformClick())
            viewer = CType(WaitForm("frmClipViewer"), frmClipViewer)
            ' An image clip must appear in a visible picValue at the saved 31x17 size. Size.Empty
            ' stands for a hidden picture box and fails the check.
            Assert.Equal(New Size(31, 17), Run(Function() If(viewer.picValue.Visible, viewer.picValue.Image.Size, Size.Empty)))
            Run(Sub() viewer.Close())
            Done()
        Finally
            ToggleClipboardView()
        End Try
    End Sub
End Class
