' Backs the format context menu for this form's quick-info buttons: clearing a slot, relabelling
' it, changing its colours and font, resetting, copying and pasting a format, and saving. Most
' handlers act on the shared fromButton field, which must already point at the button the menu was
' opened for. Clear and Reset write directly to the QuickInfo row keyed by tQuickForm through
' myCmd, with the slot number taken from the button's name. Records in the Custom columns hold
' values separated by Chr(187). Handlers with a Try block send errors to the console and to
' errLogFile instead of raising them.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports ADODB
Imports System.Drawing.Text
Imports Microsoft.Win32
Imports System.Management
Partial Public Class frmQuickInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plain pair of integer X and Y coordinates, whose constructor sets both.
    ''' </summary>
    Structure APOINT
        Public X As Integer
        Public Y As Integer

        Public Sub New(ByVal X As Integer, ByVal Y As Integer)
            Me.X = X
            Me.Y = Y
        End Sub
    End Structure
    Private Sub mnuClearItem_Click(sender As Object, e As EventArgs) Handles mnuClearItem.Click
        Try
            ' The slot number is the button's name from its seventh character on; for example, six
            ' leading characters followed by "12" give "12". A non-numeric remainder makes CInt
            ' below throw, and the Catch handles it.
            Dim sText As String = Mid(fromButton.Name, 7)
            ' The cleared record holds the slot number as the caption, then the back and fore
            ' colours as ARGB integers (the same values Reset applies), the font name Arial and a
            ' trailing 0.
            Dim sCustom As String = sText & Chr(187) & "-986896" & Chr(187) & "-16777216" & Chr(187) & "Arial" & Chr(187) & "0"
            ' For slot 12 this sets Slot12ID to 0 and Custom12 to the cleared record, but only in
            ' the row whose ID is tQuickForm.
            Dim strSQL As String = "UPDATE QuickInfo Set Slot" & CInt(sText) & "ID = " & 0 & ", Custom" & CInt(sText) & " = '" & sCustom & "' WHERE (QuickInfo.ID = " & tQuickForm & ")"

            myCmd.CommandText = strSQL
            myRst = myCmd.Execute()

            ' The Tag gets five zero fields with the same Chr(187) separator that the database
            ' record uses.
            fromButton.Tag = "0" & Chr(187) & "0" & Chr(187) & "0" & Chr(187) & "0" & Chr(187) & "0"
            fromButton.Text = sText

            fromButton.Font = New Font("Arial", 10, FontStyle.Regular)
            ' The target is released, so a later handler that runs before fromButton is set again
            ' has no button to act on.
            fromButton = Nothing

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            ' The log write is started without being awaited, so the handler returns before it
            ' finishes.
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub mnuLabRen_Click(sender As Object, e As EventArgs) Handles mnuLabRen.Click
        Try
            ' A blank or whitespace-only label is rejected, and the button keeps its caption.
            If Trim(txtLabel.Text) = "" Then
                MsgBox("Please Enter a Value")
                Exit Sub
            End If
            ' Only the caption changes here; tUpdate records that there is unsaved work, and
            ' nothing is written to the database in this handler.
            fromButton.Text = txtLabel.Text
            tUpdate = True
            ' Runs mnuLabelClose_Click, which closes the label drop-down.
            mnuLabelClose.PerformClick()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try

    End Sub

    Private Sub mnuBackColor_Click(sender As Object, e As EventArgs) Handles mnuBackColor.Click

        Try
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                ' AllowFullOpen is set after the dialog has returned, so it takes effect the next
                ' time a colour dialog is shown.
                ColorDialog1.AllowFullOpen = True
                fromButton.BackColor = ColorDialog1.Color
                tUpdate = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub mnuForeColor_Click(sender As Object, e As EventArgs) Handles mnuForeColor.Click

        Try
            If ColorDialog1.ShowDialog() = DialogResult.OK Then
                ColorDialog1.AllowFullOpen = True
                fromButton.ForeColor = ColorDialog1.Color
                tUpdate = True
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub txtLabel_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLabel.KeyDown
        Try
            ' Pressing Enter commits the label the same way mnuLabRen does, but closes the
            ' drop-down directly.
            If e.KeyCode = Keys.Enter Then
                If Trim(txtLabel.Text) = "" Then
                    MsgBox("Please Enter a Value")
                    Exit Sub
                End If
                fromButton.Text = txtLabel.Text
                tUpdate = True
                mnuLabel.DropDown.Close()
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub mnuLabel_DropDownOpening(sender As Object, e As EventArgs) Handles mnuLabel.DropDownOpening
        Try
            ' tMenu records which drop-down is open, so that clicking into its text box can turn
            ' AutoClose off. Each opening sets AutoClose back to True.
            tMenu = sender
            tMenu.DropDown.AutoClose = True
            txtLabel.Text = fromButton.Text

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub mnaRename_DropDownOpened(sender As Object, e As EventArgs) Handles mnaRename.DropDownOpened
        Try
            ' The rename box starts with the current formName.
            txtRename.Text = formName

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub mnuReset_Click(sender As Object, e As EventArgs) Handles mnuResetFormat.Click

        Try
            ' These are the same defaults that Clear stores, but here the button keeps its
            ' caption.
            fromButton.BackColor = Color.FromArgb(-986896)
            fromButton.ForeColor = Color.FromArgb(-16777216)
            fromButton.Font = New Font("Arial", 10, FontStyle.Regular)

            Dim index As Integer = CInt(Mid(fromButton.Name, 7))
            ' This record has six fields (the button's caption, colours, font name, size 10, 0),
            ' one more than the cleared record. Quotes in the caption and the font name are doubled
            ' to keep the SQL literal intact.
            Dim sCustom As String = Replace(fromButton.Text, "'", "''") & Chr(187) & CStr(-986896) & Chr(187) & CStr(-16777216) & Chr(187) & Replace(tFont, "'", "''") & Chr(187) & CStr(10) & Chr(187) & CStr(0)
            Dim mySQL As String
            ' Only the Custom column is updated, so the slot's ID column stays as it was.
            mySQL = "Update QuickInfo Set QuickInfo.Custom" & index & " = '" & sCustom & "' WHERE(((QuickInfo.ID) = " & tQuickForm & "))"

            myCmd.CommandText = mySQL
            myRst = myCmd.Execute()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub mnaRename_DropDownOpening(sender As Object, e As EventArgs) Handles mnaRename.DropDownOpening
        Try
            tMenu = sender
            tMenu.DropDown.AutoClose = True

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub txtRename_Click(sender As Object, e As EventArgs) Handles txtRename.Click
        ' While the user is typing, the drop-down no longer closes by itself; mnuRenClose closes
        ' it, and the next opening restores AutoClose.
        tMenu.DropDown.AutoClose = False
    End Sub

    Private Sub mnuRenClose_Click(sender As Object, e As EventArgs) Handles mnuRenClose.Click
        mnaRename.DropDown.Close()
    End Sub

    Private Sub txtLabel_Click(sender As Object, e As EventArgs) Handles txtLabel.Click
        tMenu.DropDown.AutoClose = False
    End Sub

    Private Sub mnuLabelClose_Click(sender As Object, e As EventArgs) Handles mnuLabelClose.Click
        mnuLabel.DropDown.Close()
    End Sub

    Private Sub mnuPosition_Click(sender As Object, e As EventArgs) Handles mnuPosition.Click
        MsgBox("Press SHIFT and Drag to move item to new position")
    End Sub

    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        ' Format mode is switched off first, because ContextMenuStrip_1_Closing keeps the menu
        ' open for as long as that item is checked.
        If mnuFormatMode.Checked = True Then mnuFormatMode.Checked = False

        updateQuickInfoDB()

    End Sub

    Private Sub mnuFormatMode_Click(sender As Object, e As EventArgs) Handles mnuFormatMode.Click
        ' The Customize submenu is usable only while format mode is checked.
        If mnuFormatMode.Checked = True Then
            mnaCustomize.Enabled = True
        Else
            mnaCustomize.Enabled = False
        End If
    End Sub

    Private Sub mnuFont_Click(sender As Object, e As EventArgs) Handles mnuFont.Click
        ' The dialog opens on the button's current font.
        FontDialog1.Font = fromButton.Font
        If FontDialog1.ShowDialog Then fromButton.Font = FontDialog1.Font
    End Sub

    Private Sub mnuCopyFormat_Click(sender As Object, e As EventArgs) Handles mnuCopyFormat.Click
        ' Only a reference is kept, so paste applies the source button's format as it is at paste
        ' time. Before a copy tempButton is Nothing and paste changes nothing.
        tempButton = fromButton

    End Sub

    Private Sub mnuPasteFormat_Click(sender As Object, e As EventArgs) Handles mnuPasteFormat.Click
        Try
            ' Only the back colour, fore colour and font are copied; the caption and Tag stay the
            ' same.
            fromButton.BackColor = tempButton.BackColor
            fromButton.ForeColor = tempButton.ForeColor
            fromButton.Font = tempButton.Font
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLineAsync(ex.ToString)
        End Try
    End Sub

    Private Sub ContextMenuStrip_1_Closing(sender As Object, e As ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip_1.Closing
        ' While format mode is on, every attempt to close the context menu is cancelled, so
        ' several edits can be made in a row without reopening it.
        If mnuFormatMode.Checked = True Then
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub mnuCloseCustomize_Click(sender As Object, e As EventArgs) Handles mnuCloseCustomize.Click
        mnaCustomize.DropDown.Close()

    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Even this close is cancelled while format mode is checked, because of the Closing
        ' handler.
        ContextMenuStrip_1.Close()
    End Sub

End Class
