' Runs a grid of 25 shortcut buttons on a quick-info form. Each button stores a shortcut to a tree
' item in its Tag as five fields joined by Chr(187): item number, group index, display name,
' content and an action code. Items are assigned by dragging a node from frmTree onto a button, or
' moved between buttons by shift-dragging. Clicking a button pastes, opens, views, reads or mails
' the stored content according to the action code, and hovering shows a tooltip built from the
' same fields. Menu handlers rename or clear the form's QuickInfo row keyed by tQuickForm, toggle
' the title bar, and choose how many rows and columns of the TableLayoutPanel are visible, while
' button reassignments and row or column changes raise the shared tUpdate flag.
Partial Public Class frmQuickInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raises the shared resized flag once, when the user finishes a resize drag, rather than on
    ''' every intermediate size change.
    ''' </summary>
    Private Sub frmQuickInfo_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Try

            resized = True

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the new name to the QuickInfo row for tQuickForm, passes it to
    ''' frmTree.SetCheckedForm, and shows it as the window title.
    ''' </summary>
    Private Sub mnuRename_Click(sender As Object, e As EventArgs) Handles mnuRename.Click
        Try

            ' Blank or whitespace-only input and the placeholder text itself are both refused with
            ' a message.
            If Trim(txtRename.Text) <> "" And txtRename.Text <> "Enter new name..." Then
                frmTree.SetCheckedForm(txtRename.Text)
                ' Single quotes are doubled so the name stays one SQL literal; It's mine becomes
                ' 'It''s mine'. tQuickForm is appended as a bare number.
                Dim strSQL As String = "UPDATE QuickInfo SET QuickName = " &
                        "'" & Replace(txtRename.Text, "'", "''") & "' " &
                        "WHERE (QuickInfo.ID = " & tQuickForm & ")"
                myCmd.CommandText = strSQL
                myRst = myCmd.Execute
                ' Renaming also restores the control box and re-checks mnuMove, so a form whose
                ' title was hidden becomes titled again.
                ControlBox = True
                mnuMove.Checked = True
                formName = txtRename.Text
                Me.Text = formName
                ' Finishes the rename through mnuRenClose's own click handler.
                mnuRenClose.PerformClick()
            Else
                MsgBox("Name cannot be blank.")
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the rename box takes the same path as clicking the rename item, validation
    ''' included.
    ''' </summary>
    Private Sub txtRename_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRename.KeyDown
        Try

            If e.KeyCode = Keys.Enter Then
                mnuRename.PerformClick()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Prefills the rename box with the current title each time the menu opens; while mnuMove hides
    ''' the title, the box starts empty.
    ''' </summary>
    Private Sub mnuRename_DropDownOpened(sender As Object, e As EventArgs) Handles mnuRename.DropDownOpened
        Try

            txtRename.Text = Me.Text
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds each button's tooltip on hover from its Tag; the five console lines only echo the raw
    ''' Tag and its fields and do not affect the tooltip.
    ''' </summary>
    Private Sub Button1_MouseHover(sender As Object, e As EventArgs) Handles Button1.MouseHover, Button2.MouseHover, Button3.MouseHover, Button4.MouseHover, Button5.MouseHover, Button6.MouseHover, Button7.MouseHover, Button8.MouseHover, Button9.MouseHover, Button10.MouseHover, Button11.MouseHover, Button12.MouseHover, Button13.MouseHover, Button14.MouseHover, Button15.MouseHover, Button16.MouseHover, Button17.MouseHover, Button18.MouseHover, Button19.MouseHover, Button20.MouseHover, Button21.MouseHover, Button22.MouseHover, Button23.MouseHover, Button24.MouseHover, Button25.MouseHover
        Try
            Dim tPrefix As String = ""
            Dim tToolTip As String
            Dim tExtra As String = ""
            Console.WriteLine(DirectCast(sender, Button).Tag)
            Console.WriteLine("0 = " & getSplit(DirectCast(sender, Button).Tag, 0))
            Console.WriteLine("1 = " & getSplit(DirectCast(sender, Button).Tag, 1))
            Console.WriteLine("2 = " & getSplit(DirectCast(sender, Button).Tag, 2))
            Console.WriteLine("3 = " & getSplit(DirectCast(sender, Button).Tag, 3))
            Console.WriteLine("4 = " & getSplit(DirectCast(sender, Button).Tag, 4))
            ' An unassigned button carries "0" as its display name, so it shows "Empty" and the
            ' rest is skipped.
            If getSplit(DirectCast(sender, Button).Tag, 2) = "0" Then
                Tips.SetToolTip(sender, "Empty")
                Exit Try
            End If
            ' Field 4 picks the prefix, and codes other than 0 to 4 and 7 leave it empty. For
            ' example, the Tag 12»0»Report»report.docx»3 gives "OPEN: Report".
            Select Case getSplit(DirectCast(sender, Button).Tag, 4)
                Case 0
                    tPrefix = "PASTE: "
                Case 1
                    tPrefix = "LINK: "
                Case 2
                    tPrefix = "VIEW: "
                Case 3
                    tPrefix = "OPEN: "
                Case 4
                    tPrefix = "READ: "
                Case 7
                    tPrefix = "EMAIL: "
            End Select
            tToolTip = getSplit(DirectCast(sender, Button).Tag, 2)
            ' With tShowToolTip on, the content field is appended: "OPEN: Report : report.docx".
            If tShowToolTip = True Then tExtra = " : " & getSplit(DirectCast(sender, Button).Tag, 3)
            Tips.SetToolTip(sender, tPrefix & tToolTip & tExtra)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Records the pressed button as fromButton so the drop and format-mode code can refer to the
    ''' button last pressed.
    ''' </summary>
    Private Sub Button1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown, Button2.MouseDown, Button3.MouseDown, Button4.MouseDown, Button5.MouseDown, Button6.MouseDown, Button7.MouseDown, Button8.MouseDown, Button9.MouseDown, Button10.MouseDown, Button11.MouseDown, Button12.MouseDown, Button13.MouseDown, Button14.MouseDown, Button15.MouseDown, Button16.MouseDown, Button17.MouseDown, Button18.MouseDown, Button19.MouseDown, Button20.MouseDown, Button21.MouseDown, Button22.MouseDown, Button23.MouseDown, Button24.MouseDown, Button25.MouseDown
        Try
            fromButton = DirectCast(sender, Button)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button9.Click, Button10.Click, Button11.Click, Button12.Click, Button13.Click, Button14.Click, Button15.Click, Button16.Click, Button17.Click, Button18.Click, Button19.Click, Button20.Click, Button21.Click, Button22.Click, Button23.Click, Button24.Click, Button25.Click
        Try
            Dim t As String
            Dim sTag As String
            Dim sFind As String
            ' In format mode a click only selects the button as fromButton and runs no action.
            If mnuFormatMode.Checked = True Then
                fromButton = DirectCast(sender, Button)
                Exit Try
            End If
            sTag = DirectCast(sender, Button).Tag
            sFind = "Fil" & getSplit(DirectCast(sender, Button).Tag, 0)
            ' Item number 0 marks an unassigned button. The method exits here, before the wait
            ' cursor is set, so nothing needs restoring.
            If getSplit(sTag, 0) = 0 Then Exit Sub
            ' Item nodes are keyed "Fil" plus the item number, for example "Fil12". If none
            ' matches, the user is told, but the action below still runs from the Tag's own copy
            ' of the content.
            If frmTree.trvMain.Nodes.Find(sFind, True).Count = 0 Then
                MessageBox.Show(Me, "This item has been deleted from the main list.", "Item Deleted from Main List", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                frmTree.trvMain.SelectedNode = frmTree.trvMain.Nodes.Find(sFind, True)(0)
            End If

            Cursor = Cursors.WaitCursor

            ' Code 0 copies the content to the clipboard and remembers the button name in
            ' tButtonName. Codes 1 and 3 pass the content to startDocument, 2 and 4 open the
            ' images or notes dialog, and 7 opens a mailto: link.
            t = getSplit(sTag, 4)
            If t = "0" Then
                tButtonName = DirectCast(sender, Button).Name

                Dim tText As String = getSplit(sTag, 3)
                Clipboard.Clear()
                Clipboard.SetText(tText)
            ElseIf t = "1" Or t = "3" Then
                Dim tLink As String = getSplit(sTag, 3)
                startDocument(tLink)
            ElseIf t = "2" Then
                ' Sets the shared edit state (inputAction, group from field 1 and item from field
                ' 0) before the modal dialog is shown. The notes branch does the same.
                inputAction = tAction.editItem
                selectedGrpIndex = getSplit(sTag, 1)
                selectedItemIndex = getSplit(sTag, 0)
                frmManageImages.ShowDialog()
            ElseIf t = "4" Then
                inputAction = tAction.editItem
                selectedGrpIndex = getSplit(sTag, 1)
                selectedItemIndex = getSplit(sTag, 0)
                frmManageNotes.ShowDialog()
            ElseIf t = "7" Then
                Dim tLink As String = getSplit(sTag, 3)
                ' The content is wrapped in a mailto: URI and then opened through startDocument
                ' like a link.
                startDocument(String.Format("mailto:{0}", tLink))
            End If

            ' Statistics are updated for the item number after each action on an assigned button.
            ' If an exception occurs first, the catch only restores the cursor.
            frmTree.updateStatistics(getSplit(sTag, 0))
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub Button1_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Button1.DragEnter, Button2.DragEnter, Button3.DragEnter, Button4.DragEnter, Button5.DragEnter, Button6.DragEnter, Button7.DragEnter, Button8.DragEnter, Button9.DragEnter, Button10.DragEnter, Button11.DragEnter, Button12.DragEnter, Button13.DragEnter, Button14.DragEnter, Button15.DragEnter, Button16.DragEnter, Button17.DragEnter, Button18.DragEnter, Button19.DragEnter, Button20.DragEnter, Button21.DragEnter, Button22.DragEnter, Button23.DragEnter, Button24.DragEnter, Button25.DragEnter
        Try

            ' Drops are shown as copies: the effect is Copy when the source allows it and None
            ' otherwise.
            e.Effect = e.AllowedEffect And DragDropEffects.Copy
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The shared draggedFrom flag separates two kinds of drop. A shift-drag from another button
    ''' moves that button's assignment here, and anything else assigns the node selected in frmTree.
    ''' </summary>
    Private Sub Button1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Button1.DragDrop, Button2.DragDrop, Button3.DragDrop, Button4.DragDrop, Button5.DragDrop, Button6.DragDrop, Button7.DragDrop, Button8.DragDrop, Button9.DragDrop, Button10.DragDrop, Button11.DragDrop, Button12.DragDrop, Button13.DragDrop, Button14.DragDrop, Button15.DragDrop, Button16.DragDrop, Button17.DragDrop, Button18.DragDrop, Button19.DragDrop, Button20.DragDrop, Button21.DragDrop, Button22.DragDrop, Button23.DragDrop, Button24.DragDrop, Button25.DragDrop
        Try
            Dim t As Integer
            If draggedFrom = tDragSource.Button Then
                Dim b As Button = DirectCast(sender, Button)
                ' Dropping a button onto itself changes nothing.
                If b Is fromButton Then Exit Sub
                ' Mid from position 7 strips the "Button" prefix, so "Button12" yields "12", the
                ' label an emptied button shows.
                Dim ft As String = Mid(fromButton.Name, 7)
                Dim c1 As Color = b.ForeColor
                Dim c2 As Color = b.BackColor
                Dim f1 As Font = b.Font
                ' The target takes over the source's Tag, label, colors and font, and its own
                ' previous Tag and label are discarded. Its old colors and font pass to the
                ' source, which is reset to the empty Tag and its number.
                b.Tag = fromButton.Tag
                b.Text = fromButton.Text
                b.ForeColor = fromButton.ForeColor
                b.BackColor = fromButton.BackColor
                b.Font = fromButton.Font
                fromButton.Tag = "0" & Chr(187) & "0" & Chr(187) & "0" & Chr(187) & "0" & Chr(187) & "0"
                fromButton.Text = ft
                fromButton.ForeColor = c1
                fromButton.BackColor = c2
                fromButton.Font = f1
                draggedFrom = tDragSource.None
                tUpdate = True
                Exit Sub
            End If
            ' Maps the node's icon index to the action code: 3 to 0 paste, 5 to 1 link, 7 to 2
            ' view, 9 to 3 open, 11 to 4 read, and 17 to 7 email. Any other index leaves t at 0,
            ' which makes the item a paste.
            Select Case frmTree.mySelectedNode.ImageIndex
                Case 3
                    t = 0
                Case 5
                    t = 1
                Case 7
                    t = 2
                Case 9
                    t = 3
                Case 11
                    t = 4
                Case 17
                    t = 7
            End Select
            ' Nodes that getNodeType classifies as "D" are refused, and every other node becomes
            ' the button's item.
            If getNodeType(frmTree.mySelectedNode.Name) <> "D" Then
                ' Builds the five-field Tag from the number getNodeNumber reads from the node
                ' name, group 0, the node text, element 3 of the node's Tag as content, and the
                ' action code.
                DirectCast(sender, Button).Tag = getNodeNumber(frmTree.mySelectedNode.Name) & Chr(187) & 0 & Chr(187) & frmTree.mySelectedNode.Text & Chr(187) & frmTree.mySelectedNode.Tag(3).ToString & Chr(187) & t
                DirectCast(sender, Button).Text = frmTree.mySelectedNode.Text
                tUpdate = True
            Else
                MessageBox.Show(Me, "Only items allowed.", "Only items allowed.", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub Button1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseMove, Button2.MouseMove, Button3.MouseMove, Button4.MouseMove, Button5.MouseMove, Button6.MouseMove, Button7.MouseMove, Button8.MouseMove, Button9.MouseMove, Button10.MouseMove, Button11.MouseMove, Button12.MouseMove, Button13.MouseMove, Button14.MouseMove, Button15.MouseMove, Button16.MouseMove, Button17.MouseMove, Button18.MouseMove, Button19.MouseMove, Button20.MouseMove, Button21.MouseMove, Button22.MouseMove, Button23.MouseMove, Button24.MouseMove, Button25.MouseMove
        Try

            ' A button-to-button drag starts only with the left button held and Shift down, so
            ' plain clicks are unaffected. draggedFrom and fromButton are set first because the
            ' drop handler reads them.
            If e.Button = Windows.Forms.MouseButtons.Left And My.Computer.Keyboard.ShiftKeyDown Then
                draggedFrom = tDragSource.Button
                fromButton = DirectCast(sender, Button)
                fromButton.DoDragDrop(fromButton, DragDropEffects.Copy Or DragDropEffects.Move)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each column item carries its count in Tag. Choosing one unchecks its siblings, stores the
    ''' count in tCols, checks the chosen item and lays out the grid again.
    ''' </summary>
    Private Sub mnuC1_Click(sender As Object, e As EventArgs) Handles mnuC1.Click, mnuC2.Click, mnuC3.Click, mnuC4.Click, mnuC5.Click
        Try
            tUpdate = True
            uncheckAll(mnuCols)
            tCols = DirectCast(sender, ToolStripMenuItem).Tag
            DirectCast(sender, ToolStripMenuItem).Checked = True
            setPanelCols()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the check mark on every item of the given dropdown, so only the item checked
    ''' afterwards stays checked.
    ''' </summary>
    Private Sub uncheckAll(mnuParent As ToolStripMenuItem)
        Try
            For Each sibling As ToolStripMenuItem In mnuParent.DropDownItems
                sibling.Checked = False
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Checks whichever column item's Tag equals tCols. It clears no other check marks.
    ''' </summary>
    Private Sub SetCols()
        Try
            For Each Itm As ToolStripMenuItem In mnuCols.DropDownItems
                If Itm.Tag = tCols Then Itm.Checked = True
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Row counterpart of the column handler, storing the count in tRows.
    ''' </summary>
    Private Sub mnuR1_Click(sender As Object, e As EventArgs) Handles mnuR1.Click, mnuR2.Click, mnuR3.Click, mnuR4.Click, mnuR5.Click
        Try
            tUpdate = True
            uncheckAll(mnuRows)
            tRows = DirectCast(sender, ToolStripMenuItem).Tag
            DirectCast(sender, ToolStripMenuItem).Checked = True
            setPanelRows()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Row counterpart of SetCols, matching on tRows.
    ''' </summary>
    Private Sub SetRows()
        Try
            For Each Itm As ToolStripMenuItem In mnuRows.DropDownItems
                If Itm.Tag = tRows Then Itm.Checked = True
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Collapses all five rows to 1 pixel, then gives the first tRows rows equal percentages. For
    ''' example, tRows 3 gives rows 0 to 2 a height of 33 (100/3 rounded) and leaves rows 3 and 4 at
    ''' 1 pixel.
    ''' </summary>
    Private Sub setPanelRows()
        Try
            For n = 0 To 4
                TableLayoutPanel1.RowStyles(n).SizeType = SizeType.Absolute
                TableLayoutPanel1.RowStyles(n).Height = 1
            Next
            For n = 0 To 4
                If tRows >= n + 1 Then
                    TableLayoutPanel1.RowStyles(n).SizeType = SizeType.Percent
                    TableLayoutPanel1.RowStyles(n).Height = CInt(100 / tRows)
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The ten columns are used in pairs, pair k being columns 2k and 2k+1. All pairs start at
    ''' width 0 absolute, and a pair is shown when k is below tCols.
    ''' </summary>
    Private Sub setPanelCols()
        Try

            For n = 0 To 9
                TableLayoutPanel1.ColumnStyles(n).SizeType = SizeType.Absolute
                TableLayoutPanel1.ColumnStyles(n).Width = 0
            Next
            ' n/2 is the pair index, so tCols 3 shows columns 0 to 5.
            For n = 0 To 9 Step 2
                If tCols > n / 2 Then
                    TableLayoutPanel1.ColumnStyles(n).SizeType = SizeType.Percent
                    TableLayoutPanel1.ColumnStyles(n + 1).SizeType = SizeType.Percent
                    ' Division happens before multiplication: tCols 3 gives (100/3)*2, about 66.7,
                    ' which CInt rounds to 67 for every visible column.
                    TableLayoutPanel1.ColumnStyles(n).Width = CInt(100 / tCols * 2)
                    TableLayoutPanel1.ColumnStyles(n + 1).Width = CInt(100 / tCols * 2)
                End If
            Next
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form; a failure here goes to the console only, not to errLogFile.
    ''' </summary>
    Private Sub mnuClose_Click(sender As Object, e As EventArgs) Handles mnuClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Toggles between showing the title (from formName) with the control box and hiding both;
    ''' mnuMove's check mark records which state is active.
    ''' </summary>
    Private Sub mnuMove_Click(sender As Object, e As EventArgs) Handles mnuMove.Click
        Try
            If mnuMove.Checked = False Then
                mnuMove.Checked = True
                Me.Text = formName
                ControlBox = True
            Else
                mnuMove.Checked = False
                Me.Text = ""
                ControlBox = False
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, resets the form's stored name, its fast-form menu entry and title, and
    ''' empties all 25 buttons.
    ''' </summary>
    Private Sub mnuClear_Click(sender As Object, e As EventArgs) Handles mnuClear.Click
        Try
            If MessageBox.Show(Me, "Do you want to clear all the data on this form?", "Clear Data on Form?", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                ' The default name is "Form " plus the form number, for example "Form 2" for
                ' tQuickForm 2.
                Dim tName As String = "Form " & tQuickForm.ToString
                Dim strSQL As String = "UPDATE QuickInfo SET QuickName = " &
                                       "'" & tName & "' " &
                                       "WHERE (QuickInfo.ID = " & tQuickForm & ")"
                myCmd.CommandText = strSQL
                myRst = myCmd.Execute
                ' Menu entries are indexed from 0 and matched as tQuickForm - 1, so form 2 updates
                ' entry 1.
                frmTree.mnuFastForms.DropDownItems(tQuickForm - 1).Text = tName
                formName = tName
                Me.Text = formName
                ' Each button gets its number as its label, the empty Tag that the click and hover
                ' handlers treat as unassigned, a light gray background, black text and Arial 10.
                For n = 1 To 25
                    ' Buttons are found by name among the panel's direct children only, and the
                    ' first match is used.
                    Dim tBtn As Button = TableLayoutPanel1.Controls.Find("Button" & n, False)(0)
                    tBtn.Text = n
                    tBtn.Tag = "0" & Chr(187) & "0" & Chr(187) & "0" & Chr(187) & "0" & Chr(187) & "0"
                    tBtn.BackColor = Color.FromArgb(240, 240, 240)
                    tBtn.ForeColor = Color.FromArgb(0, 0, 0)
                    tBtn.Font = New Font("Arial", 10, FontStyle.Regular)
                Next
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub
End Class
