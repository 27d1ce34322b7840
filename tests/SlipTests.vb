Imports braleLix
Imports braleLix.modDatabase
Imports braleLix.Tests.GroupNoteTests

''' <summary>
''' Repair, cut/copy and paste of notes, the recycle bin's groups, a clicked folder, the "\"
''' password symbol and a saved capture.
''' </summary>
<Collection("Program")>
Public Class SlipTests

    <Fact>
    Public Sub RepairCompactsTheLiveDatabaseAndTheProgramGoesOn()
        ' The live database file in the user's application-data folder. Its size on disk is
        ' compared before and after the repair.
        Dim live As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Easy Keep Lite.mdb")
        ' Space left free by a large deleted note, which compacting gives back.
        Dim big As String = Unique("big")
        ' A very large note inserted and deleted at once leaves dead space in the file. The check
        ' below expects compacting to shrink the file by more than 300,000 bytes.
        Q("INSERT INTO Fils (ParentID, filLabel, filValue, longNote) VALUES (0, '" & big & "', '', '" & New String("x"c, 400000) & "')")
        Q("DELETE FROM Fils WHERE filLabel = '" & big & "'")
        Dim before As Long = New FileInfo(live).Length
        Dim o As frmOptions = ScreensTests.OpenOptions()
        Run(Sub()
                ' The Designer keeps the Repair button hidden (Visible = False), so its Click is raised.
                Raise(o.btnRepairDB, "OnClick", EventArgs.Empty)
                o.btnCancel.PerformClick()
            End Sub)
        Assert.True(New FileInfo(live).Length < before - 300000)
        ' The repair's temporary copy, tmp1.mdb under easyInfo, must be gone afterwards.
        Assert.False(File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "easyInfo", "tmp1.mdb")))
        ' Adding a note after the repair and reading it back shows the program still works against
        ' the compacted file.
        Dim id As Integer = AddNote("Dir0", Unique("afterRepair"), "still kept")
        ' The check reads the note text from Tag(6) of the note's tree node.
        Assert.Equal("still kept", Run(Function() CStr(Node("Fil" & id).Tag(6))))
    End Sub

    <Fact>
    Public Sub CutAndCopyPasteKeepTheNotesText()
        ' Builds two folders under the root, a group inside the source folder, and two notes: one
        ' inside the group and one directly in the source folder.
        Dim source As Integer = AddGroup("Dir0", Unique("from"))
        Dim target As Integer = AddGroup("Dir0", Unique("to"))
        Dim groupName As String = Unique("group")
        Dim group As Integer = AddGroup("Dir" & source, groupName)
        Dim inner As String = Unique("inner"), lone As String = Unique("lone")
        Dim innerID As Integer = AddNote("Dir" & group, inner, "inner text")
        Dim loneID As Integer = AddNote("Dir" & source, lone, "lone text")

        ' Cut moves the rows; the group's note comes along.
        Paste(f.mnuCut, target, "Dir" & group, "Fil" & loneID)
        ' One joined row checks three things: the group's new parent is the target, the inner note
        ' is still under the group, and its text survived. For target 12 and group 34 the row
        ' reads "12|34|inner text".
        Assert.Equal(target & "|" & group & "|inner text", Q("SELECT Dirs.ParentID & '|' & Fils.ParentID & '|' & longNote FROM Fils, Dirs WHERE dirID = " & group & " AND filID = " & innerID))
        Assert.Equal(target & "|lone text", Q("SELECT ParentID & '|' & longNote FROM Fils WHERE filID = " & loneID))

        ' Copy back makes new rows under the source folder.
        Paste(f.mnuCopy, source, "Dir" & group, "Fil" & loneID)
        ' Copies are new rows with new IDs, so they are looked up by parent and label rather than
        ' by the old IDs.
        Assert.Equal("lone text", Q("SELECT longNote FROM Fils WHERE ParentID = " & source & " AND filLabel = '" & lone & "'"))
        ' The copied inner note is reached through its copied group, which is matched by name
        ' under the source folder.
        Assert.Equal("inner text", Q("SELECT longNote FROM Fils INNER JOIN Dirs ON Fils.ParentID = Dirs.dirID WHERE Dirs.ParentID = " & source & " AND dirName = '" & groupName & "' AND filLabel = '" & inner & "'"))
    End Sub

    ''' <summary>Select Items, the boxes ticked, Cut or Copy, the target folder selected, Paste.</summary>
    Private Sub Paste(cutOrCopy As ToolStripMenuItem, target As Integer, ParamArray names As String())
        Run(Sub()
                ' Select Items is clicked once before the boxes are ticked and once after Paste,
                ' switching the tree's selection mode on and then off again.
                f.mnuSelectItems.PerformClick()
                For Each n As String In names
                    ' Find with searchAllChildren True searches every depth. (0) takes the first
                    ' match, which relies on the "Dir"/"Fil" plus ID names being unique.
                    f.trvMain.Nodes.Find(n, True)(0).Checked = True
                Next
                cutOrCopy.PerformClick()
                ' The target folder is selected between Cut or Copy and Paste, in the order a user
                ' would do it.
                f.trvMain.SelectedNode = f.trvMain.Nodes.Find("Dir" & target, True)(0)
                f.mnuPaste.PerformClick()
                f.mnuSelectItems.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub DeletedGroupHoldsItsItemsInTheBinAndTakesThemAlong()
        Dim group As Integer = AddGroup("Dir0", Unique("binGroup"))
        Dim note As Integer = AddNote("Dir" & group, Unique("binNote"), "t")
        ' A row with no value (NULL) is listed like the others.
        Q("UPDATE Fils SET filValue = NULL WHERE filID = " & note)
        Run(Sub()
                f.mnuSelectItems.PerformClick()
                f.trvMain.Nodes.Find("Dir" & group, True)(0).Checked = True
                ' Delete All on the checked group sends it to the recycle bin, and the bin form is
                ' then opened.
                f.mnuDeleteAll.PerformClick()
                f.mnuRecycle.PerformClick()
            End Sub)
        Dim bin = CType(WaitForm("frmViewRecycle"), frmViewRecycle)
        Run(Sub()
                ' In the bin, the note is still listed under its group's node, not on its own.
                Assert.Equal("Dir" & group, bin.trvRecycle.Nodes.Find("Fil" & note, True)(0).Parent.Name)
                bin.trvRecycle.SelectedNode = bin.trvRecycle.Nodes.Find("Dir" & group, True)(0)
                ' Deleting the group from the bin must remove both the group row and its note row,
                ' as the two counts of zero check.
                bin.mnuDelete.PerformClick()
                bin.Close()
            End Sub)
        Assert.Equal(0, CInt(Q("SELECT COUNT(*) FROM Dirs WHERE dirID = " & group)))
        Assert.Equal(0, CInt(Q("SELECT COUNT(*) FROM Fils WHERE filID = " & note)))
    End Sub

    <Fact>
    Public Sub ClickedFolderAtLevelTwoIsShownInTheViewer()
        Dim name As String = Unique("level2")
        ' A level-one folder under the root and a level-two folder under it. The inner call's
        ' returned ID serves as the parent.
        Dim folder As Integer = AddGroup("Dir" & AddGroup("Dir0", Unique("level1")), name)
        Run(Sub()
                ' Selecting the root first means any later change of selection must come from the
                ' click handler.
                f.trvMain.SelectedNode = f.trvMain.Nodes(0)
                Dim node As TreeNode = f.trvMain.Nodes.Find("Dir" & folder, True)(0)
                ' The mouse click goes through the tree's protected OnNodeMouseClick, so the
                ' form's own handling runs. It must select the node and show the folder name as
                ' the text.
                Raise(f.trvMain, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0))
                Assert.Same(node, f.trvMain.SelectedNode)
                Assert.Equal(name, f.rtbText.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub BackslashPasswordSymbolIsStoredAsItsCharacterCode()
        ' The current symbols are kept so that Finally can restore both the Options row and the
        ' variable.
        Dim saved As String = Run(Function() tPasswordSymbols)
        Dim o As frmOptions = ScreensTests.OpenOptions()
        Try
            Run(Sub()
                    o.tbpOptions.SelectedTab = o.tbpPasswords
                    ' Ticks only the check box whose caption is a backslash and clears all the
                    ' others.
                    For Each c As CheckBox In o.grpPasswords.Controls.OfType(Of CheckBox)()
                        c.Checked = (c.Text = "\")
                    Next
                    o.btnApply.PerformClick()
                End Sub)
            ' The stored value is a character code, so Chr of it gives back "\". Both the table
            ' and the in-memory variable are checked.
            Assert.Equal("\", Chr(CInt(Q("SELECT passwordSymbols FROM Options WHERE ID = 1"))))
            Assert.Equal("\", Chr(CInt(Run(Function() tPasswordSymbols))))
        Finally
            Run(Sub()
                    DataTests.Exec("UPDATE Options SET passwordSymbols = ? WHERE ID = 1", saved)
                    tPasswordSymbols = saved
                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub CaptureSavedAsNewItemLandsInTheSelectedGroup()
        Dim groupName As String = Unique("capture")
        Dim group As Integer = AddGroup("Dir0", groupName)
        Dim note As Integer = AddNote("Dir" & group, Unique("selected"), "t")
        ' A blank 30x20 PNG saved in easyInfo/Captures, where the viewer reads captures from.
        Dim png As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "easyInfo", "Captures", Unique("cap") & ".png")
        Using bmp As New Bitmap(30, 20)
            bmp.Save(png, Imaging.ImageFormat.Png)
        End Using
        ' Shown as frmScreenCapture shows a capture, with an item inside the group selected.
        Run(Sub()
                ' Selecting a note inside the group makes that group the one the Save menu offers.
                f.trvMain.SelectedNode = f.trvMain.Nodes.Find("Fil" & note, True)(0)
                captureFileName = png
                Global.braleLix.My.MyProject.Forms.frmViewCapture.Show()
            End Sub)
        Dim viewer = CType(WaitForm("frmViewCapture"), frmViewCapture)
        Run(Sub() viewer.mnaSave.ShowDropDown())
        ' Opening the Save drop-down must label mnuSelectedGroup with the group's name.
        Assert.Equal(groupName, Run(Function() viewer.mnuSelectedGroup.Text))
        ' New > Save (mnuSave_Click); Mono's clipboard gives no image back, so the image goes to
        ' frmPreDragDrop as the data object the clipboard would give.
        Post(Sub()
                 viewer.mnaSave.HideDropDown()
                 ' The addClip action with the Image preset makes frmPreDragDrop treat the data
                 ' object as an image clip.
                 inputAction = tAction.addClip
                 With Global.braleLix.My.MyProject.Forms.frmPreDragDrop
                     .tdata = New DataObject(DataFormats.Bitmap, viewer.pctCapture.Image)
                     .tPreSet = frmPreDragDrop.preSet.Image
                     ' ShowDialog blocks inside the posted call, so the test finds the form and
                     ' clicks OK from outside. viewer.Close runs only after the dialog returns.
                     .ShowDialog()
                 End With
                 viewer.Close()
             End Sub)
        Dim pre = CType(WaitForm("frmPreDragDrop"), frmPreDragDrop)
        Post(Sub() pre.btnOK.PerformClick())
        ' OK on the preset form leads to the image editor, where the new item gets its name.
        Dim editor = CType(WaitForm("frmManageImages"), frmManageImages)
        Dim name As String = Unique("captured")
        Run(Sub()
                editor.txtName.Text = name
                editor.btnOK.PerformClick()
            End Sub)
        Done()
        ' The saved item's parent must be the group, not the root and not the selected note.
        Assert.Equal(group, CInt(Q("SELECT ParentID FROM Fils WHERE filLabel = '" & name & "'")))
    End Sub
End Class
