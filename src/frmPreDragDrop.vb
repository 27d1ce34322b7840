''' <summary>
''' Lets the user pick which kind of item dropped data should become, then opens the matching
''' management dialog. The caller sets tdata, tNode and tPreSet before showing the form, and Load
''' checks the radio button for tPreSet. OK puts the dropped text, and for images a picture, into
''' the shared values generalDragDroptext and generalDragDropImage before opening the chosen dialog.
''' Closing the form clears those values and draggedFrom, so each drop starts empty.
''' </summary>
Public Class frmPreDragDrop
    Public tdata As IDataObject
    ''' <summary>
    ''' When draggedFrom is ClipboardText, element 3 of this node's Tag is read as the image file
    ''' path.
    ''' </summary>
    Public tNode As TreeNode
    Public notDragged As Boolean
    Public tPreSet As preSet
    Enum preSet
        Basic
        Email
        Website
        Note
        File
        Image
    End Enum
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            ' Text is read from the drop only when none is set yet; a value of only spaces counts
            ' as empty.
            If Len(Trim(generalDragDroptext)) = 0 Then
                generalDragDroptext = CType(tdata.GetData(DataFormats.Text), String)
            End If
            If rdoBasic.Checked = True Then
                frmManageItems.ShowDialog()
            ElseIf rdoEmail.Checked = True Then
                frmManageEmails.ShowDialog()
            ElseIf rdoWebsite.Checked = True Then
                frmManageWebItems.ShowDialog()
            ElseIf rdoNote.Checked = True Then
                frmManageNotes.ShowDialog()
            ElseIf rdoFile.Checked = True Then
                frmManageAppItems.ShowDialog()
            ElseIf rdoImage.Checked = True Then
                ' For a clipboard-text source the image comes from the node's stored path, not
                ' from tdata.
                If draggedFrom = tDragSource.ClipboardText Then
                    generalDragDropImage = Image.FromFile(tNode.Tag(3).ToString)
                Else
                    If tdata.GetDataPresent(DataFormats.Bitmap) Then
                        generalDragDropImage = CType(tdata.GetData(DataFormats.Bitmap), Image)
                    ElseIf tdata.GetDataPresent(DataFormats.FileDrop) Then
                        Dim filenames As String() = CType(tdata.GetData(DataFormats.FileDrop), String())
                        ' If several image files are dropped, each is loaded in turn and the last
                        ' match is kept; other extensions are skipped.
                        For Each filename As String In filenames
                            ' Uppercasing makes the extension test case-insensitive.
                            If UCase(filename).EndsWith(".GIF") Or UCase(filename).EndsWith(".JPG") Or UCase(filename).EndsWith(".BMP") Or UCase(filename).EndsWith(".PNG") Then
                                tImagePath = filename
                                generalDragDropImage = New Bitmap(tImagePath)
                            End If
                        Next filename
                    End If
                End If
                frmManageImages.ShowDialog()
            End If
            ' Runs after the chosen dialog returns, which fires Closed and resets the shared
            ' values.
            Me.Close()
        Catch ex As System.Exception
            ' On any error the form stays open and the exception goes to the console and the error
            ' log.
            System.Console.WriteLine("Error: " & ex.ToString)
            System.Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmPreDragDrop_Load(sender As Object, e As EventArgs) Handles Me.Load
        setInitLocation(Me, frmTree, 100, 100)
        Select Case tPreSet
            Case preSet.Basic
                rdoBasic.Checked = True
            Case preSet.Email
                rdoEmail.Checked = True
            Case preSet.Website
                rdoWebsite.Checked = True
            Case preSet.File
                rdoFile.Checked = True
            Case preSet.Image
                rdoImage.Checked = True
            Case preSet.Note
                rdoNote.Checked = True
        End Select
    End Sub

    Private Sub frmPreDragDrop_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Cleared so a later drop does not reuse this drop's text, image or source.
        generalDragDroptext = ""
        generalDragDropImage = Nothing
        draggedFrom = tDragSource.None
    End Sub
End Class
