Imports braleLix
Imports braleLix.modDatabase

''' <summary>
''' Screen Capture (its toolbar, the area frame and the capture viewer), the global hot key and the
''' file item's "..." button, driven as a user drives them.
''' </summary>
<Collection("Program")>
Public Class CaptureTests
    ''' <summary>
    ''' AppSession.MainForm starts the program on first use, so every test in the "Program"
    ''' collection drives the same running program and its shared state.
    ''' </summary>
    Private ReadOnly T As frmTree = AppSession.MainForm
    ''' <summary>
    ''' Tests find their capture by comparing this folder's file list before and after, which holds
    ''' only because AppSession turns off parallel test runs.
    ''' </summary>
    Private ReadOnly captures As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "easyInfo", "Captures")

    <Fact>
    Public Sub DesktopCaptureIsSavedAsPngAndShown()
        Dim before As String() = Directory.GetFiles(captures)
        ' Mode 1 leads straight to a full-desktop capture here, while the area tests pass 0 and
        ' get the frame.
        Dim bar As frmScreenCapture = OpenCaptureBar(1)
        ' With no Captures folder the save fails: the toolbar comes back for another try.
        Directory.Move(captures, captures & "-away")
        ' The Finally puts the folder back even if the assertion fails, so later tests still find
        ' it.
        Try
            Run(Sub() bar.btnTakeCapture.PerformClick())
            ' Sleeping 1.5 s and then running DoEvents lets the failed save and the toolbar's
            ' return be handled before Visible is read.
            Settle(1500)
            Assert.True(Run(Function() bar.Visible))
        Finally
            Directory.Move(captures & "-away", captures)
        End Try
        Run(Sub() bar.btnTakeCapture.PerformClick())
        Dim view = CType(WaitForm("frmViewCapture"), frmViewCapture)
        ' Single fails unless exactly one new file appeared, so the failed attempt above must not
        ' have left a file behind.
        Dim saved As String = Directory.GetFiles(captures).Except(before).Single()
        Assert.Equal(".png", Path.GetExtension(saved))
        Using img As Image = Image.FromFile(saved)
            Assert.Equal(Screen.PrimaryScreen.Bounds.Size, img.Size)
        End Using
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, Run(Function() view.pctCapture.Image.Size))
        ' Replace with no item selected in the tree: the menu opens and asks for an item.
        Run(Sub()
                T.trvMain.SelectedNode = Nothing
                view.mnaUpdate.ShowDropDown()
                view.mnaUpdate.HideDropDown()
                ' The first node is selected again and the viewer closed, so later tests start
                ' with a selected node and no viewer open.
                T.trvMain.SelectedNode = T.trvMain.Nodes(0)
                view.mnuExit.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub AreaCaptureSavesTheInsideOfTheFrameTheUserSized()
        Dim before As String() = Directory.GetFiles(captures)
        Dim area As frmScreenArea = OpenAreaFrame(OpenCaptureBar(0))
        ' Drag the right edge 100 px further right, move the pointer into the frame (the first move
        ' still draws the edge's highlight, the next clears it) and right-click there.
        Dim frame As Rectangle = Run(Function()
                                         ' r is the frame shape itself, and its edges are read in
                                         ' the ShapeContainer's coordinates, which are the ones
                                         ' the mouse events below use.
                                         Dim r = area.rctCutOut
                                         Dim y As Integer = r.Top + r.Height \ 2
                                         ' The events are raised through the container's protected
                                         ' On... methods, so no real pointer is needed; x = Right
                                         ' - 2 lies on the right edge, inside its border.
                                         Mouse(area.ShapeContainer1, "OnMouseMove", MouseButtons.None, r.Right - 2, y)
                                         Mouse(area.ShapeContainer1, "OnMouseDown", MouseButtons.Left, r.Right - 2, y)
                                         Mouse(area.ShapeContainer1, "OnMouseMove", MouseButtons.Left, r.Right + 100, y)
                                         Mouse(area.ShapeContainer1, "OnMouseUp", MouseButtons.Left, r.Right + 100, y)
                                         Mouse(area.ShapeContainer1, "OnMouseMove", MouseButtons.None, r.Left + 31, y)
                                         Mouse(area.ShapeContainer1, "OnMouseMove", MouseButtons.None, r.Left + 30, y)
                                         ' A right-click inside the shape makes the container show
                                         ' that shape's own ContextMenuStrip, which is checked as
                                         ' ContextMenuStrip1 below.
                                         Mouse(area.ShapeContainer1, "OnMouseUp", MouseButtons.Right, r.Left + 30, y)
                                         ' The bounds are copied on the program's thread after the
                                         ' drag, before the capture can hide or change the frame.
                                         Return New Rectangle(r.Left, r.Top, r.Width, r.Height)
                                     End Function)
        ' The frame is expected to start 147 px wide, so the drag must add exactly 100.
        Assert.Equal(147 + 100, frame.Width)
        Assert.True(Run(Function() area.ContextMenuStrip1.Visible))
        ' The frozen screen is read before the capture so both sides of the pixel comparison come
        ' from the same image.
        Dim frozen = CType(Run(Function() area.BackgroundImage), Bitmap)
        Run(Sub() area.mnuCaptureArea.PerformClick())
        Dim view = CType(WaitForm("frmViewCapture"), frmViewCapture)
        Dim saved As String = Directory.GetFiles(captures).Except(before).Single()
        ' What lies inside the border, as the frozen screen shows it: no menu, no edge highlight.
        Dim inside As Rectangle = Rectangle.Inflate(frame, -rctBorder, -rctBorder)
        Using img As New Bitmap(saved)
            Assert.Equal(inside.Size, img.Size)
            For x As Integer = 0 To img.Width - 1
                For y As Integer = 0 To img.Height - 1
                    ' The first differing pixel fails the test and names its offset inside the
                    ' capture.
                    If img.GetPixel(x, y) <> frozen.GetPixel(inside.X + x, inside.Y + y) Then Assert.Fail("differs at " & x & "," & y)
                Next
            Next
        End Using
        Assert.Equal(inside.Size, Run(Function() view.pctCapture.Image.Size))
        ' Settle lets the hiding of the frame and the re-enabling of the main window be handled
        ' before they are checked.
        Settle()
        Run(Sub()
                Assert.False(area.Visible)
                Assert.True(T.Enabled)
                view.mnuExit.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub AreaCancelTakesNoCaptureAndBringsTheToolbarBack()
        Dim before As String() = Directory.GetFiles(captures)
        Dim bar As frmScreenCapture = OpenCaptureBar(0)
        Dim area As frmScreenArea = OpenAreaFrame(bar)
        Run(Sub()
                ' The right-click at (Left + 30, Top + 30) falls inside the frame and opens its
                ' menu, so Cancel is reached as a user reaches it.
                Mouse(area.ShapeContainer1, "OnMouseUp", MouseButtons.Right, area.rctCutOut.Left + 30, area.rctCutOut.Top + 30)
                area.mnuCancel.PerformClick()
            End Sub)
        Settle()
        Run(Sub()
                Assert.False(area.Visible)
                Assert.True(bar.Visible)
                Assert.True(bar.Enabled)
                Assert.True(T.Enabled)
                bar.btnCancel.PerformClick()
            End Sub)
        ' The file list must be unchanged, element by element, so no capture was written.
        Assert.Equal(before, Directory.GetFiles(captures))
    End Sub

    <Fact>
    Public Sub ViewerSavesTheCaptureAsAnImageItemInTheSelectedItemsGroup()
        Dim groupName As String = GroupNoteTests.Unique("capgroup")
        Dim group As Integer = GroupNoteTests.AddGroup("Dir0", groupName)
        Dim note As Integer = GroupNoteTests.AddNote("Dir" & group, GroupNoteTests.Unique("capnote"), "t")
        ' Tree keys are "Dir" plus a group id and "Fil" plus an item id; Find searches every
        ' level, and (0) throws if the note is missing.
        Run(Sub() T.trvMain.SelectedNode = T.trvMain.Nodes.Find("Fil" & note, True)(0))
        Dim bar As frmScreenCapture = OpenCaptureBar(1)
        Run(Sub() bar.btnTakeCapture.PerformClick())
        Dim view = CType(WaitForm("frmViewCapture"), frmViewCapture)
        ' New > Save.
        Run(Sub() view.mnaSave.ShowDropDown())
        ' The Save menu names the group of the selected note, not the note.
        Assert.Equal(groupName, Run(Function() view.mnuSelectedGroup.Text))
        ' A click on Save closes the menu, then saves.
        Post(Sub()
                 view.mnaSave.HideDropDown()
                 view.mnuSave.PerformClick()
             End Sub)
        Dim pre = CType(WaitForm("frmPreDragDrop"), frmPreDragDrop)
        ' Post again, since OK leads on to the image editor, which also blocks the thread until it
        ' closes.
        Post(Sub() pre.btnOK.PerformClick())
        Dim editor = CType(WaitForm("frmManageImages"), frmManageImages)
        Dim name As String = GroupNoteTests.Unique("captured")
        Run(Sub()
                Assert.Equal(Screen.PrimaryScreen.Bounds.Size, editor.tPictureBox.Image.Size)
                editor.txtName.Text = name
                editor.btnOK.PerformClick()
            End Sub)
        GroupNoteTests.Done()
        Assert.False(Run(Function() view.Visible))
        ' The image item's ParentID must be the group made above.
        Assert.Equal(group, CInt(GroupNoteTests.Q("SELECT ParentID FROM Fils WHERE itemType = 2 AND filLabel = '" & name & "'")))
    End Sub

    <Fact>
    Public Sub HotKeyMadeByOptionsShowsTheHiddenWindow()
        Dim oldKey As String = Run(Function() thotKey1)
        ' The old shortCut object is kept to show that applying Options replaces it, and the old
        ' key to restore it at the end.
        Dim oldHotKey As shortCut = Run(Function() hk1)
        Try
            ' F7 is picked when the key is already F6, so Apply always makes a real change.
            SetHotKeyInOptions(If(oldKey = "F6", "F7", "F6"))
            Assert.NotSame(oldHotKey, Run(Function() hk1))
            ' Tools > Hide minimises and frmTree_Resize puts the window in the tray; without a
            ' window manager (plain xvfb) nothing is minimised, so the tray state is set as
            ' frmTree_Resize sets it.
            Run(Sub()
                    T.mnuHide.PerformClick()
                    T.NotifyIcon.Visible = True
                    T.ShowInTaskbar = False
                    T.Hide()
                End Sub)
            ' Alt+key: the system sends WM_HOTKEY to the hot key's window.
            Run(Sub() PostMessage(hk1.Handle, &H312, New IntPtr(1)))
            Settle()
            Run(Sub()
                    Assert.True(T.Visible)
                    Assert.False(T.NotifyIcon.Visible)
                End Sub)
        Finally
            SetHotKeyInOptions(oldKey)
        End Try
    End Sub

    Private Sub SetHotKeyInOptions(key As String)
        ' Settling first lets pending messages finish before Options opens; Post is used because
        ' Options is modal.
        Settle()
        Post(Sub() T.mnuOptions.PerformClick())
        Dim o = CType(WaitForm("frmOptions"), frmOptions)
        Run(Sub()
                ' If key were not in the list, FindStringExact would give -1 and the selection
                ' would be cleared.
                o.cmbKey1.SelectedIndex = o.cmbKey1.FindStringExact(key)
                o.btnApply.PerformClick()
                Assert.False(o.Visible)
                Assert.Equal(key, thotKey1)
            End Sub)
    End Sub

    <Fact>
    Public Sub FileItemLocationButtonPicksAFileOrAFolder()
        ' Each run gets its own temporary folder, so the picked file's path cannot clash with an
        ' earlier run.
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), GroupNoteTests.Unique("pick"))).FullName
        Dim file As String = Path.Combine(folder, "notes.txt")
        IO.File.WriteAllText(file, "x")
        Post(Sub()
                 T.trvMain.SelectedNode = T.trvMain.Nodes(0)
                 ' Post is used because the file-item editor opens modally.
                 T.mnuMainFile.PerformClick()
             End Sub)
        Dim ed = CType(WaitForm("frmManageAppItems"), frmManageAppItems)
        PickInFileDialog(ed, file)
        Assert.Equal(file, Run(Function() ed.txtValue.Text))
        ' The file name left as the placeholder picks the folder it stands in.
        PickInFileDialog(ed, Path.Combine(folder, "Folder Selection."))
        Assert.Equal(folder, Run(Function() ed.txtValue.Text))
        Run(Sub() ed.btnCancel.PerformClick())
    End Sub

    ''' <summary>Clicks "...", types the name into the open-file dialog and clicks Open.</summary>
    Private Sub PickInFileDialog(ed As frmManageAppItems, name As String)
        Post(Sub() ed.btnLocation.PerformClick())
        ' The open-file dialog is found by its form type name, since it is not one of the
        ' program's own forms.
        Dim dlg As Form = WaitForm("DialogForm")
        Run(Sub()
                ' Each Single throws unless the dialog has exactly one matching box and one Open
                ' button.
                dlg.Controls.OfType(Of ComboBox).Single(Function(c) c.Text = "Folder Selection.").Text = name
                dlg.Controls.OfType(Of Button).Single(Function(b) b.Text = "Open").PerformClick()
            End Sub)
        ' Settle lets the dialog close and txtValue update before the caller reads it.
        Settle()
    End Sub

    ''' <summary>Opens the toolbar as Tools > Screen Capture does, in the given capture mode.</summary>
    Private Function OpenCaptureBar(mode As Integer) As frmScreenCapture
        Run(Sub()
                ' The capture mode is set before the toolbar is shown, so the toolbar starts in
                ' that mode.
                screenClipMode = mode
                ' The toolbar is opened through the project's default form instance on the
                ' program's thread, as the program's own code reaches it.
                Global.braleLix.My.MyProject.Forms.frmScreenCapture.Show()
                T.WindowState = FormWindowState.Minimized
            End Sub)
        Return CType(WaitForm("frmScreenCapture"), frmScreenCapture)
    End Function

    ''' <summary>Takes an area capture from the toolbar and reads the instructions shown first.</summary>
    Private Function OpenAreaFrame(bar As frmScreenCapture) As frmScreenArea
        Run(Sub() bar.btnTakeCapture.PerformClick())
        ' An instructions message titled "Screen Capture" comes first; the frame appears only
        ' after its OK.
        Dim msg = CType(WaitForm("frmMessage"), frmMessage)
        Assert.Equal("Screen Capture", Run(Function() msg.Text))
        Run(Sub() msg.btnOK.PerformClick())
        Return CType(WaitForm("frmScreenArea"), frmScreenArea)
    End Function

    Private Shared Sub Mouse(c As Control, method As String, button As MouseButtons, x As Integer, y As Integer)
        ' One click and a wheel delta of 0; Raise finds the On... overload by the MouseEventArgs
        ' type.
        Raise(c, method, New MouseEventArgs(button, 1, x, y, 0))
    End Sub
End Class
