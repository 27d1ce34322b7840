' Lets a user add, edit, remove or restore an image item, where each item is a row in the Fils
' table whose filValue holds the path of an image file under the user's Documents folder. Images
' come in by drag and drop, the clipboard or a file dialog, and each source path shows the image
' in tPictureBox through setPictureBoxMode. The picture box's Tag is a two-string array set up in
' Load before initVars runs: element 0 holds a file path and element 1 records the source (0 none,
' 1 in-memory image, 2 file chosen in the dialog). btnOK reads that source flag to decide whether
' to save the bitmap as PNG or copy the chosen file, writes the row, then updates the tree in
' frmTree through its methods.
Imports System.ComponentModel
Imports System.IO
Imports ADODB
Public Class frmManageImages

    Private Sub PictureBox_DragDrop(sender As Object, e As DragEventArgs) Handles tPictureBox.DragDrop
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The source is marked as in-memory before the data format is checked, so any drop
            ' leads btnOK to save the displayed bitmap as PNG rather than copy a file.
            tPictureBox.Tag(1) = 1
            If (e.Data.GetDataPresent(DataFormats.Bitmap)) Then
                Dim tImage As Image
                tImage = e.Data.GetData(DataFormats.Bitmap)
                setPictureBoxMode(tImage)
                tPictureBox.Image = e.Data.GetData(DataFormats.Bitmap)
            ElseIf (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
                Dim files As String()
                Dim file As String
                files = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
                For Each file In files
                    ' The UCase comparison makes the extension test case-insensitive. When several
                    ' files are dropped, each matching one replaces the previous, so the last
                    ' match stays shown and in tImagePath.
                    If UCase(file).EndsWith(".GIF") Or UCase(file).EndsWith(".JPG") Or UCase(file).EndsWith(".BMP") Or UCase(file).EndsWith(".PNG") Then
                        tImagePath = file
                        Dim tImage As Image = New Bitmap(tImagePath)
                        setPictureBoxMode(tImage)
                        tPictureBox.Image = tImage
                    End If
                Next file
            End If
            ' Removes the highlight border that DragEnter drew for bitmap data.
            tPictureBox.BorderStyle = BorderStyle.None

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuPasteImage_Click(sender As Object, e As EventArgs) Handles mnuPasteImage.Click
        Try
            If My.Computer.Clipboard.ContainsImage() Then
                Dim img As Image = My.Computer.Clipboard.GetImage
                setPictureBoxMode(img)
                tPictureBox.Image = img
                tPictureBox.Tag(1) = 1
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuGetImage_Click(sender As Object, e As EventArgs) Handles mnuGetImage.Click
        Try
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                Dim myBmp As Image = Image.FromFile(OpenFileDialog1.FileName)
                setPictureBoxMode(myBmp)
                tPictureBox.Image = myBmp
                ' Source 2 makes btnOK copy the file at Tag(0) instead of re-encoding the
                ' displayed image.
                tPictureBox.Tag(1) = 2
                tPictureBox.Tag(0) = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub PictureBox_DragEnter(sender As Object, e As DragEventArgs) Handles tPictureBox.DragEnter
        Try
            e.Data.GetFormats()
            If (e.Data.GetDataPresent(DataFormats.Bitmap)) Then
                ' KeyState bit 8 is the Ctrl key, so holding Ctrl turns the drag into a copy and
                ' otherwise it is a move.
                If (e.KeyState And 8) = 8 Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.Move
                End If
                tPictureBox.BorderStyle = BorderStyle.FixedSingle
            ElseIf (e.Data.GetDataPresent(DataFormats.FileDrop) Or draggedFrom = tDragSource.ClipboardText) Then
                e.Effect = DragDropEffects.All

            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    Private Sub PictureBox_DragLeave(sender As Object, e As EventArgs) Handles tPictureBox.DragLeave
        Try
            tPictureBox.BorderStyle = BorderStyle.None
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub PictureBox_QueryContinueDrag(sender As Object, e As QueryContinueDragEventArgs) Handles tPictureBox.QueryContinueDrag
        Try
            ' When this box is the drag source and the drop happens without Ctrl, the move is
            ' completed by clearing the local image.
            If e.Action = DragAction.Drop AndAlso (e.KeyState And 8) <> 8 Then
                tPictureBox.Image = Nothing
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub initVars()
        Try
            ' For addItem nothing is set here, so the empty Tag that Load created stays in place
            ' with source 0.
            If inputAction <> tAction.addItem Then
                If inputAction = tAction.addClip Or inputAction = tAction.addClipEdit Then
                    ' Replaces Tag with a new array that has an empty path and in-memory source,
                    ' so btnOK saves generalDragDropImage as a new PNG.
                    Dim a(1) As String
                    a(0) = ""
                    a(1) = 1
                    If inputAction = tAction.addClip Then
                        txtName.Text = "New Image Item"
                    Else
                        ' addClipEdit keeps the selected node's label but still shows the dragged
                        ' image rather than the stored one.
                        txtName.Text = frmTree.trvMain.SelectedNode.Text
                    End If
                    setPictureBoxMode(generalDragDropImage)
                    tPictureBox.Image = generalDragDropImage
                    tPictureBox.Tag = a
                ElseIf inputAction = tAction.editItem Then
                    'load the stored image
                    txtName.Text = frmTree.trvMain.SelectedNode.Text
                    loadImages()
                ElseIf inputAction = tAction.removeItem Then
                    txtName.Text = frmTree.trvMain.SelectedNode.Text
                    loadImages()
                    txtName.Enabled = False

                ElseIf inputAction = tAction.restore Then
                    ' Restore relies on loadImages for the label and turns off renaming, dropping
                    ' and changes to the image, so OK can only restore the item.
                    loadImages()
                    txtName.Enabled = False
                    btnOK.Text = "Restore"
                    tPictureBox.Enabled = False

                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub frmManageImages_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            setInitLocation(Me, frmTree, 80, 100)
            ' Tag must exist before initVars and the drop or menu handlers index Tag(0) and
            ' Tag(1). Otherwise those accesses fail and are only logged.
            Dim a(1) As String
            a(0) = ""
            a(1) = 0
            tPictureBox.Tag = a
            tPictureBox.AllowDrop = True
            ' With the table layout as parent and a transparent back colour, the layout's
            ' background shows around images that do not fill the box.
            tPictureBox.Parent = TableLayoutPanel1
            TableLayoutPanel1.BackColor = Color.Transparent
            initVars()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub loadImages()
        Try
            Dim tSQL As String
            ' selectedItemIndex is the filID of the item currently chosen in the tree.
            tSQL = "SELECT filLabel, filValue FROM Fils WHERE filID = " & selectedItemIndex

            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
            Dim tImage As Image
            ' filValue is a file path, so the image is read from disk and a missing file ends the
            ' load in the catch with the box left empty.
            tImage = New Bitmap(CStr(myRst.Fields(1).Value))
            setPictureBoxMode(tImage)
            tPictureBox.Image = tImage

            ' Storing the path lets Copy, Open and Clear work on the stored file. The source flag
            ' keeps the value it had, which is 0 after Load.
            tPictureBox.Tag(0) = myRst.Fields(1).Value
            txtName.Text = myRst.Fields(0).Value
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    Private Sub setPictureBoxMode(tImage As Image)
        Try
            ' An image that is smaller than the box in both dimensions is centred at its real
            ' size, and anything else is zoomed to fit while keeping its aspect ratio. In a
            ' 300x300 box, a 200x100 image is centred, and a 400x100 image is zoomed.
            If tImage.Width < tPictureBox.Width AndAlso tImage.Height < tPictureBox.Height Then
                tPictureBox.SizeMode = PictureBoxSizeMode.CenterImage
            Else
                tPictureBox.SizeMode = PictureBoxSizeMode.Zoom
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    Private Sub insertImageDB(tPath As String)
        Try
            Dim tSQL As String = ""

            tSQL = "INSERT INTO Fils (filLabel , filValue, itemType, ParentID) "
            ' Single quotes in the label and path are doubled so they stay inside the SQL string
            ' literals. itemType 2 marks the row as an image, and it is placed under the group in
            ' selectedGrpIndex.
            tSQL = tSQL & "VALUES ('" & Replace(txtName.Text, "'", "''") & "','" & Replace(tPath, "'", "''") & "', 2, " & selectedGrpIndex & ")"

            myCmd.CommandText = tSQL
            myRst = myCmd.Execute

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            ' Re-throwing makes btnOK stop before it writes the file or changes the tree, and the
            ' dialog stays open.
            Throw
        End Try
    End Sub
    Private Sub editImageDB(tPath As String)
        Try

            Dim tSQL As String

            tSQL = "UPDATE Fils SET "
            tSQL = tSQL & "filLabel = '" & Replace(txtName.Text, "'", "''") & "',"
            ' Each edit points the row at a newly named file, and the previous file is left on
            ' disk.
            tSQL = tSQL & " filValue = '" & Replace(tPath, "'", "''") & "' WHERE filID = " & selectedItemIndex

            myCmd.CommandText = tSQL
            myRst = myCmd.Execute
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            Throw
        End Try
    End Sub


    Private Function validateForm() As Boolean
        Dim tReturn As Boolean = True
        ' Check validity of the label
        If Len(Trim(txtName.Text)) = 0 Then
            MsgBox("Etner item name.")
            tReturn = False

        End If

        Return tReturn
    End Function
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            Dim fSouce As String
            Dim fDestination As String
            Dim tSQL As String = ""

            If inputAction = tAction.addItem Or inputAction = tAction.addClip Then
                If validateForm() Then
                    ' The database row is inserted before the file is written, so if the save or
                    ' copy fails the row already points at a path that does not exist.
                    If tPictureBox.Tag(1) = 1 Then
                        fDestination = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/easyInfo/Images/" & getNowID() & ".png"
                        insertImageDB(fDestination)
                        itemValue = fDestination
                        tPictureBox.Image.Save(fDestination, System.Drawing.Imaging.ImageFormat.Png)
                        itemName = txtName.Text
                        frmTree.addImagetoTree()
                    ElseIf tPictureBox.Tag(1) = 2 Then
                        fDestination = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/easyInfo/Images/" & getNowID() & ".png"
                        fSouce = tPictureBox.Tag(0)
                        insertImageDB(fDestination)
                        itemValue = fDestination
                        ' The chosen file is copied byte for byte to the .png destination path
                        ' without being re-encoded.
                        My.Computer.FileSystem.CopyFile((fSouce), fDestination)
                        itemName = txtName.Text
                        frmTree.addImagetoTree()
                    End If
                Else
                    ' A failed check leaves the dialog open for correction.
                    Exit Sub
                End If

            ElseIf inputAction = tAction.editItem Or inputAction = tAction.addClipEdit Then
                If validateForm() Then
                    Call updateFavoriteLabel(txtName.Text, "Fil", selectedItemIndex)
                    ' The image being shown is always saved again under a new name, even when only
                    ' the label changed.
                    fDestination = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "/easyInfo/Images/" & getNowID() & ".png"

                    editImageDB(fDestination)
                    tPictureBox.Image.Save(fDestination, System.Drawing.Imaging.ImageFormat.Png)
                    itemName = txtName.Text
                    itemValue = fDestination
                    ' addClipEdit is turned into editItem before editTree runs, so the tree
                    ' handles it as an ordinary edit.
                    inputAction = tAction.editItem
                    frmTree.editTree()
                Else
                    Exit Sub
                End If
            ElseIf inputAction = tAction.removeItem Then
                ' Removal is a soft delete that sets a flag, and the row and the image file both
                ' stay in place.
                tSQL = "UPDATE Fils SET qDELETED = -1 WHERE filID = " & selectedItemIndex
                myCmd.CommandText = tSQL
                myRst = myCmd.Execute
                frmTree.removeTree()
            ElseIf inputAction = tAction.restore Then
                frmTree.restoreItem(selectedGrpIndex)
            End If
            ' This point is reached only when nothing earlier threw. Any exception lands in the
            ' catch, which leaves the dialog open.
            backToPlace()
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub


    Private Sub CopyImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuCopyImage.Click
        Try
            ' The clipboard gets the file at Tag(0) read again from disk, not the image being
            ' displayed.
            Clipboard.SetImage(Image.FromFile(tPictureBox.Tag(0)))
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub frmManageImages_Closing(sender As Object, e As EventArgs) Handles MyBase.Closing
        Try
            ' Disposed once the dialog's message loop has ended: Mono never leaves the loop of a
            ' form disposed while it closes.
            BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub ClearImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuClearImage.Click
        Try
            ' For a stored item, Tag(0) is its image file in Documents, so clearing the box also
            ' deletes that file from disk. Tag(0) itself is not reset.
            Dim imagepath As String = tPictureBox.Tag(0)
            tPictureBox.Image = Nothing
            If imagepath <> "" Then
                My.Computer.FileSystem.DeleteFile(imagepath)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub loadClip(tImagePath As String)
        Try
            ' Unlike the other loaders, this one leaves the size mode and Tag unchanged.
            Dim tMyBitmap As Image = New Bitmap(tImagePath)
            tPictureBox.Image = tMyBitmap
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuOpenFile_Click(sender As Object, e As EventArgs) Handles mnuOpenFile.Click
        Try

            ' Opens the file only when a path is recorded, so images from a drop or paste, which
            ' have no path, are not opened.
            If Len(tPictureBox.Tag(0)) > 0 Then
                startDocument(tPictureBox.Tag(0))
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub imgContextMenuStrip_Opening(sender As Object, e As CancelEventArgs) Handles imgContextMenuStrip.Opening
        ' Open, Copy and Clear act only on an image that is present, so they are enabled only
        ' while the box shows one.
        If tPictureBox.Image Is Nothing Then
            mnuOpenFile.Enabled = False
            mnuCopyImage.Enabled = False
            mnuClearImage.Enabled = False
        Else
            mnuOpenFile.Enabled = True
            mnuCopyImage.Enabled = True
            mnuClearImage.Enabled = True
        End If
    End Sub
End Class
