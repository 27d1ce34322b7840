''' <summary>
''' Shows the image file named by captureFileName in a picture box, owned by frmTree, and passes
''' that image on in several ways: copying it, opening the file externally, dragging it out, saving
''' it as a new clip or attaching it to the selected tree item. The Save and Update dropdowns share
''' tMenu and cmbLoad. Each Opening handler records its menu, reads frmTree's current selection into
''' selectedGrpIndex and a label, and sets inputAction. The ItemClicked and Closed handlers switch
''' AutoClose so the open dropdown survives clicks inside it. Most handlers write exceptions to the
''' console instead of showing them.
''' </summary>
Public Class frmViewCapture
    ''' <summary>
    ''' Set True while an Opening handler fills its menu from the tree and False at the end; an
    ''' exception in between skips the reset, leaving it True.
    ''' </summary>
    Public cmbLoad As Boolean

    Private Sub frmViewCapture_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Positions this form from frmTree with offsets 80 and 100, then makes frmTree the
            ' owner so this form stays in front of it.
            Call setInitLocation(Me, frmTree, 80, 100)
            Me.Owner = frmTree

            ' A missing or unreadable file goes to the Catch and leaves the picture box empty.
            pctCapture.Image = Image.FromFile(captureFileName)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnaSave_DropDownOpening(sender As Object, e As EventArgs) Handles mnaSave.DropDownOpening
        Try

            Dim tNode As TreeNode


            'turn off autosave
            cmbLoad = True
            ' Remembers which dropdown is open, so the shared ItemClicked and Closed handlers act
            ' on this one.
            tMenu = sender
            tMenu.DropDown.AutoClose = True

            ' A "D" node is a group and is used directly; any other node gives its parent, so
            ' selecting an item saves into that item's group. With no selection, SelectedNode is
            ' Nothing and the handler ends in the Catch.
            If getNodeType(frmTree.trvMain.SelectedNode.Name) = "D" Then

                tNode = frmTree.trvMain.SelectedNode
                selectedGrpIndex = getNodeNumber(tNode.Name)
            Else

                tNode = frmTree.trvMain.SelectedNode.Parent
                selectedGrpIndex = getNodeNumber(tNode.Name)
            End If

            ' Shows the target group's name in the menu before the user saves.
            mnuSelectedGroup.Text = tNode.Text
            cmbLoad = False

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Try

            Me.Dispose()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try
    End Sub


    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        Try
            Dim tImage As Image
            inputAction = tAction.addClip

            tImage = pctCapture.Image
            ' The image goes on the clipboard, replacing whatever the user had there, and to
            ' frmPreDragDrop as the data object a paste would give (Mono's X11 clipboard gives no
            ' image back).
            Clipboard.SetData(DataFormats.Bitmap, tImage)

            ' ShowDialog blocks, so the menu and this form close only after frmPreDragDrop has
            ' finished with the image.
            frmPreDragDrop.tdata = New DataObject(DataFormats.Bitmap, tImage)
            frmPreDragDrop.tPreSet = frmPreDragDrop.preSet.Image
            frmPreDragDrop.ShowDialog()

            mnuSave.DropDown.Close()
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try

    End Sub


    Private Sub mnuCopy_Click(sender As Object, e As EventArgs) Handles mnuCopy.Click
        Try

            ' Unlike Save, this leaves the form open.
            Clipboard.SetImage(pctCapture.Image)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try
    End Sub

    Private Sub txtName_KeyDown(sender As Object, e As KeyEventArgs)
        Try

            If e.KeyCode = Keys.Enter Then
                ' Lets Enter act exactly as the Save command.
                mnuSave.PerformClick()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try

    End Sub

    Private Sub mnuOpen_Click(sender As Object, e As EventArgs) Handles mnuOpen.Click
        Try

            Cursor = Cursors.WaitCursor
            ' The quotes keep a path containing spaces together as one argument.
            startDocument("""" & captureFileName & """")
            Cursor = Cursors.Default
        Catch ex As Exception
            ' Restores the cursor here too, so a failure in startDocument does not leave the wait
            ' cursor showing.
            Cursor = Cursors.Default
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try

    End Sub

    Private Sub openItem()
        Try

            ' The item number is set before any dialog opens; a node whose image index matches no
            ' case opens nothing.
            selectedItemIndex = getNodeNumber(frmTree.trvMain.SelectedNode.Name)
            Select Case frmTree.trvMain.SelectedNode.ImageIndex
                Case tImageIndex.Item
                    frmManageItems.ShowDialog()
                Case tImageIndex.WebItem
                    frmManageWebItems.ShowDialog()
                Case tImageIndex.Img
                    frmManageImages.ShowDialog()
                Case tImageIndex.App
                    frmManageAppItems.ShowDialog()
                Case tImageIndex.Note
                    frmManageNotes.ShowDialog()
                Case tImageIndex.Email
                    frmManageEmails.ShowDialog()

            End Select
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try
    End Sub


    Private Sub mnuUpdate_Click(sender As Object, e As EventArgs) Handles mnuUpdate.Click
        Try
            ' addClipEdit replaces the editItem value set when the menu opened, and the image goes
            ' through generalDragDropImage to whichever dialog openItem shows.
            inputAction = tAction.addClipEdit
            generalDragDropImage = pctCapture.Image
            openItem()
            mnaUpdate.DropDown.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try
    End Sub

    Private Sub mnaSave_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnaSave.DropDownItemClicked, mnaUpdate.DropDownItemClicked
        ' Turning AutoClose off after a click keeps the dropdown open for further choices; the
        ' Closed handler turns it back on.
        tMenu.DropDown.AutoClose = False
    End Sub

    Private Sub cmbKeyWords_DropDown(sender As Object, e As EventArgs)
        tMenu.DropDown.AutoClose = False
    End Sub

    Private Sub mnaSave_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnaSave.DropDownClosed, mnaUpdate.DropDownClosed
        tMenu.DropDown.AutoClose = True
    End Sub

    Private Sub mnuCloseSave_Click(sender As Object, e As EventArgs) Handles mnuCloseSave.Click
        mnaSave.DropDown.Close()
    End Sub

    Private Sub mnuCloseUpdate_Click(sender As Object, e As EventArgs) Handles mnuCloseUpdate.Click
        mnaUpdate.DropDown.Close()
    End Sub

    Private Sub pctCapture_DragEnter(sender As Object, e As DragEventArgs) Handles pctCapture.DragEnter
        Try

            ' Accepts whatever effect the drag source allows.
            e.Effect = e.AllowedEffect
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try
    End Sub

    Private Sub pctCapture_MouseDown(sender As Object, e As MouseEventArgs) Handles pctCapture.MouseDown

        ' Marks the drag as coming from this viewer before DoDragDrop starts.
        draggedFrom = tDragSource.CaptureViewer
        ' Under the Bitmap format by name: Mono lists a bare image only under its type name.
        pctCapture.DoDragDrop(New DataObject(DataFormats.Bitmap, pctCapture.Image), DragDropEffects.Copy Or DragDropEffects.Move)


    End Sub

    Private Sub mnaUpdate_DropDownOpening(sender As Object, e As EventArgs) Handles mnaUpdate.DropDownOpening
        Try
            Dim tNode As TreeNode

            'turn off autosave
            cmbLoad = True
            tMenu = sender
            tMenu.DropDown.AutoClose = True

            If getNodeType(frmTree.trvMain.SelectedNode.Name) = "D" Then

                tNode = frmTree.trvMain.SelectedNode
                selectedGrpIndex = getNodeNumber(tNode.Name)
                ' A group has no item to update, so the command is disabled and the label asks for
                ' a non-folder item.
                mnuSelectedItem.Text = "Select non folder item."
                mnuUpdate.Enabled = False
            Else

                tNode = frmTree.trvMain.SelectedNode
                ' For an item, the group index comes from its parent while the label shows the
                ' item itself.
                selectedGrpIndex = getNodeNumber(tNode.Parent.Name)
                mnuSelectedItem.Text = tNode.Text
                mnuUpdate.Enabled = True
            End If

            inputAction = tAction.editItem
            cmbLoad = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try
    End Sub


End Class
