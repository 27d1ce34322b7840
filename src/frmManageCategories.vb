' Lets the user rename categories, flag them as archived, add new ones and delete them, working on
' the Categories table through the shared myCmd and myRst objects. Load fills the grid while
' loadForm is set, so CellValueChanged ignores those values. Adds and deletes are written to the
' database at once, but renames and archive flags are written only when OK is pressed, which then
' reloads frmTree's category list. A delete or a user edit sets qChanged, and Closing then reloads
' the whole tree before the form disposes itself.
Imports System.ComponentModel
Public Class frmManageCategories

    ''' <summary>
    ''' Starts True so grid events raised before Load finishes are not taken as user edits.
    ''' </summary>
    Dim loadForm As Boolean = True
    Dim info As DataGridView.HitTestInfo
    ''' <summary>
    ''' Set by a delete or by a user edit after loading; read only in Closing.
    ''' </summary>
    Dim qChanged As Boolean

    Private Sub frmManageCategories_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            setInitLocation(Me, frmTree, 80, 100)
            ' Overrides the vertical position from setInitLocation, so the form opens at the
            ' pointer's screen height.
            Top = MousePosition.Y
            loadForm = True
            loadGrid()
            loadForm = False

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    Private Sub loadGrid()
        Try
            Dim MySql As String

            ' Category 13 is where deleteItem moves orphaned folders, so it is kept out of the
            ' grid and cannot be renamed or deleted here.
            MySql = "SELECT * FROM Categories WHERE catID <> 13"

            myCmd.CommandText = MySql
            myRst = myCmd.Execute


            ' Starts at 0 and follows the index of each appended row, so this expects an empty
            ' grid.
            Dim dgvRow As Integer
            With dgvCategories
                Do While Not myRst.EOF
                    .Rows.Add()
                    ' Grid columns are id, archive flag, name, taken from fields 0, 2 and 1. The
                    ' UPDATE in btnOK_Click writes them back in this same order.
                    .Rows(dgvRow).Cells(0).Value = myRst.Fields(0).Value
                    .Rows(dgvRow).Cells(1).Value = myRst.Fields(2).Value
                    .Rows(dgvRow).Cells(2).Value = myRst.Fields(1).Value
                    dgvRow = dgvRow + 1
                    myRst.MoveNext()
                Loop
            End With

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
    Private Function ValidateGrid() As Boolean
        Try
            Dim i As Integer = 0
            For i = 0 To dgvCategories.RowCount() - 1
                ' Only the name column is checked. The first blank row shows the message and
                ' stops, so with rows 0 to 2 and row 1 blank, row 2 is never looked at.
                If dgvCategories.Rows.Item(i).Cells(2).Value = "" Then
                    MsgBox("Please enter all categories.")
                    Return False
                End If
            Next

            Return True
        Catch ex As Exception
            ' An exception counts as invalid, so btnOK_Click writes nothing.
            ValidateGrid = False
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Function

    Private Sub frmManageCategories_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            ' Cancel also passes through here, so deletes already committed still refresh the
            ' tree.
            If qChanged Then
                frmTree.loadFullTree()
            End If
            ' Disposed once the dialog's message loop has ended: Mono never leaves the loop of a
            ' form disposed while it closes.
            BeginInvoke(New MethodInvoker(AddressOf Dispose))
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Try
            ' Pending renames and archive edits are dropped, because only OK writes them.
            Me.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            Dim MySql As String = ""
            Dim i As Integer


            If ValidateGrid() Then
                With dgvCategories
                    For i = 0 To .RowCount - 1

                        ' The & "" turns a Nothing cell into text before Replace, and doubled
                        ' quotes store Kid's as 'Kid''s'. CInt turns a checked box into -1 and an
                        ' unchecked one into 0.
                        MySql = "UPDATE Categories Set  CategoryName = '" & Replace(.Rows.Item(i).Cells(2).Value & "", "'", "''") & "', qArchive = " & CInt(.Rows.Item(i).Cells(1).Value) & " WHERE  (Categories.catID = " & CInt(.Rows.Item(i).Cells(0).Value) & ")"
                        myCmd.CommandText = MySql
                        myRst = myCmd.Execute
                    Next
                End With


                ' formLoad is held True only for the duration of the reload of the combo's
                ' categories.
                frmTree.cmbCategory.Items.Clear()
                frmTree.formLoad = True
                frmTree.loadCategories()
                frmTree.formLoad = False
                ' Closing runs next and reloads the full tree if qChanged is set.
                Me.Close()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuOK_Click(sender As Object, e As EventArgs) Handles mnuOK.Click
        Try
            ' Whitespace-only names are rejected here.
            If Trim(txtNewName.Text) <> "" Then

                ' Inserted at once, with only the name given.
                Dim MySql As String = "INSERT INTO Categories (CategoryName) VALUES ('" + Replace(txtNewName.Text, "'", "''") + "')"

                myCmd.CommandText = MySql
                myRst = myCmd.Execute

                ' Reads back the new id as the highest catID, which holds only if nothing else
                ' inserted a row since the INSERT.
                MySql = "SELECT TOP 1 catID FROM Categories ORDER BY catID DESC"

                myCmd.CommandText = MySql
                myRst = myCmd.Execute


                ' The new row starts unarchived and shows the name as typed, not the escaped form.
                dgvCategories.Rows.Add(New Object() {myRst.Fields(0).Value, False, txtNewName.Text})


            Else
                MsgBox("Category name cannot be blank")
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtNewName_Click(sender As Object, e As EventArgs) Handles txtNewName.Click
        Try
            ' Clicking clears the placeholder and disables OK until a key is pressed.
            txtNewName.Text = ""
            mnuOK.Enabled = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtNewName_Leave(sender As Object, e As EventArgs) Handles txtNewName.Leave
        Try
            ' The placeholder comes back whenever focus leaves, replacing any typed text.
            txtNewName.Text = "Enter new category..."
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click
        Try


            ' With no current row, this throws and the catch skips the delete.
            Dim tRowIndex As Integer = dgvCategories.CurrentRow.Index
            deleteItem(tRowIndex, dgvCategories.Rows.Item(tRowIndex).Cells(0).Value)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub deleteItem(tRowIndex As Integer, catID As Integer)

        Try
            ' Folders move category, so the tree is loaded again when the form closes.
            qChanged = True
            ' The grid row goes first, so it disappears even if the statements below fail.
            dgvCategories.Rows.RemoveAt(tRowIndex)
            ' Folders are moved to category 13 before the delete, so none is left pointing at the
            ' removed id.
            Dim MySql As String = "UPDATE Dirs SET Category = 13 WHERE (Dirs.Category = " & catID & ")"

            myCmd.CommandText = MySql
            myRst = myCmd.Execute

            MySql = "DELETE FROM Categories WHERE catID = " & catID



            myCmd.CommandText = MySql
            myRst = myCmd.Execute

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub dgvCategories_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCategories.CellContentClick
        Try
            ' Commits the checkbox on click, so CellValueChanged fires now rather than when the
            ' cell loses focus.
            If e.ColumnIndex = 1 Then
                dgvCategories.CommitEdit(DataGridViewDataErrorContexts.Commit)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub dgvCategories_MouseDown(sender As Object, e As MouseEventArgs) Handles dgvCategories.MouseDown
        Try

            ' Keeps the hit-test result of the latest press on the grid.
            info = dgvCategories.HitTest(e.X, e.Y)

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub txtNewName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNewName.KeyDown
        Try
            ' KeyDown runs before the key reaches Text, so this state reflects the text as it was
            ' before this keystroke.
            If Len(txtNewName.Text) = 0 Then
                mnuOK.Enabled = False
            Else
                mnuOK.Enabled = True
            End If

            If e.KeyCode = Keys.Enter Then
                ' Enter goes through the menu item, so it does nothing while OK is disabled.
                mnuOK.PerformClick()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuNewCategory_DropDownOpening(sender As Object, e As EventArgs) Handles mnuNewCategory.DropDownOpening
        Try
            txtNewName.Text = "Enter new category..."
            ' OK waits for a name typed in place of the placeholder.
            mnuOK.Enabled = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuSetFont_Click(sender As Object, e As EventArgs) Handles mnuSetFont.Click
        Try
            FontDialog.FontMustExist = True
            If FontDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim myFont As Font = FontDialog.Font
            ' Only direct children of TableLayoutPanel1 are changed.
            For Each ctrl As Control In TableLayoutPanel1.Controls
                If TypeOf ctrl Is TextBox Or TypeOf ctrl Is Button Then
                    ctrl.Font = myFont
                ElseIf TypeOf ctrl Is DataGridView Then
                    Dim cDGV As DataGridView = CType(ctrl, DataGridView)
                    ' The font is set per existing row, so rows added later keep the grid's own
                    ' font.
                    For Each row As DataGridViewRow In cDGV.Rows
                        row.DefaultCellStyle.Font = New Font(myFont, myFont.Style)
                    Next
                End If
            Next

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub dgvCategories_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCategories.CellValueChanged
        Try
            If Not loadForm Then
                ' Any user edit, archive box or name, marks the tree for reload on closing.
                qChanged = True
                Dim dgvCheckBox As Boolean = CType(dgvCategories.Rows(e.RowIndex).Cells(1).EditedFormattedValue, Boolean)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuArchived_Click(sender As Object, e As EventArgs) Handles mnuArchived.Click
        ' Archived folders are shown or hidden elsewhere, not on this form.
        MsgBox("Show or hide archived folders from Tools->Options->Privacy.")
    End Sub
End Class
