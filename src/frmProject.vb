' Runs a window of to-do lists. Each list is a group box on pnlContainer holding a check-box grid
' and a status strip, built by addBox with DataGrid0, GroupBox0 and StatusStrip0 as templates. On
' load, loadControls makes one box per TDList row, loadGrids fills each grid from TDItems in
' rowPosition order, and the saved window size is read from OPTIONS. Mouse and drag handlers let
' rows be dragged within and between lists, and let tree nodes be dropped on a row, which links
' them in TDAccess; the row context menu adds items, removes items and opens those links. Box
' geometry, captions, row names, done states and order are written back only by saveItems.
' Handlers share the current box through tGroupbox and its numeric suffix in activeBox, and all
' queries go through myCmd and the shared recordset fields.
Imports System.ComponentModel
Imports System.Threading

Public Class frmProject
#Region "variables "

    ''' <summary>
    ''' nGroupbox, nDataGrid, nResizeControl and nStatusStrip hold the controls addBox is building;
    ''' after each call they refer to the most recently created box.
    ''' </summary>
    Dim nGroupbox As GroupBox
    Dim nDataGrid As DataGridView
    Dim tDataGrid As DataGridView
    Dim nResizeControl As ResizeableControl
    ''' <summary>
    ''' The group box that menu and item actions work on. addBox sets it to the box it created, and
    ''' toFront and mouseDownDataGrid set it to the box the user pressed on; mnuRemoveBox,
    ''' mnuUpdate, AddListItem and RemoveListItem all act on it.
    ''' </summary>
    Dim tGroupbox As GroupBox
    Dim nStatusStrip As StatusStrip

    ''' <summary>
    ''' Incremented once per addBox call, for both loaded and new boxes; a new box takes it as its
    ''' name suffix, so the third box made gets GroupBox3, DataGrid3 and the caption List 3.
    ''' </summary>
    Dim boxCount As Integer = 0
    ''' <summary>
    ''' Numeric suffix of the active box, taken from control names with Mid(name, 9) because
    ''' GroupBox and DataGrid are both eight letters, so GroupBox12 gives 12. AddListItem and
    ''' RemoveListItem look up DataGrid &amp; activeBox inside tGroupbox, so both must name the same
    ''' box.
    ''' </summary>
    Dim activeBox As Integer
    ''' <summary>
    ''' Row under the pointer at the last mouse down in any grid, or -1; it is the source row of a
    ''' drag and is removed from its grid on drop.
    ''' </summary>
    Dim allIndex As Integer
    ''' <summary>
    ''' Row under the drop point in the target grid, or -1 when the drop lands below the last row.
    ''' </summary>
    Dim allDragIndex As Integer
    ''' <summary>
    ''' Zone around the mouse-down point that the pointer must leave, with the left button held,
    ''' before a row drag starts; Rectangle.Empty means no drag may start.
    ''' </summary>
    Dim allDragRect As Rectangle

#End Region


#Region "Controls and Project"

    ''' <summary>
    ''' Builds one list box. With qNew True it creates a fresh list and stores it in TDList;
    ''' otherwise it reads the current row of myRst, which loadControls positions on a TDList
    ''' record, so in that branch myRst must not be re-queried before its fields are read. Styling
    ''' is copied from the template controls.
    ''' </summary>
    Private Sub addBox(qNew As Boolean)
        Dim tempWidth As Integer = 20

        Try
            pnlContainer.SuspendLayout()
            boxCount += 1

            nDataGrid = New DataGridView ' create new data gridview for groupbox
            'SUB:-      new gridview name
            If qNew = True Then
                nDataGrid.Name = "DataGrid" & Convert.ToString(boxCount)
            Else
                ' A loaded grid takes the suffix of the stored box name in field 2, so GroupBox4
                ' yields DataGrid4 and matches the lookups that use activeBox.
                nDataGrid.Name = "DataGrid" & Mid(myRst(2).Value, 9)
            End If

            nDataGrid.Dock = DataGrid0.Dock
            nDataGrid.AllowDrop = True

            nDataGrid.Font = DataGrid0.Font
            nDataGrid.ContextMenuStrip = cmsActions
            nDataGrid.Dock = DataGrid0.Dock
            nDataGrid.ColumnHeadersHeightSizeMode = DataGrid0.ColumnHeadersHeightSizeMode
            nDataGrid.RowHeadersVisible = DataGrid0.RowHeadersVisible
            nDataGrid.DefaultCellStyle = DataGrid0.DefaultCellStyle
            nDataGrid.RowTemplate.Height = DataGrid0.RowTemplate.Height
            nDataGrid.AllowUserToAddRows = False

            ' Column order is fixed and is relied on by index everywhere: 0 is the Done check box,
            ' 1 is Name, 2 is the hidden listID and 3 is the hidden itemID.
            Dim chkDoneCol As New DataGridViewCheckBoxColumn
            chkDoneCol.Name = "chkDone" & Convert.ToString(boxCount)
            chkDoneCol.HeaderText = "Done"
            chkDoneCol.Width = 80
            ' TrueValue and FalseValue make the cell hold Boolean values, which CellValueChanged
            ' compares to True; NullValue only sets how an empty cell is drawn.
            chkDoneCol.FalseValue = False
            chkDoneCol.TrueValue = True
            chkDoneCol.DefaultCellStyle.NullValue = False
            chkDoneCol.Resizable = DataGridViewTriState.False
            nDataGrid.Columns.Add(chkDoneCol)

            Dim txtValueCol As New DataGridViewTextBoxColumn
            txtValueCol.Name = "txtValue" & Convert.ToString(boxCount)
            txtValueCol.HeaderText = "Name"
            txtValueCol.MaxInputLength = 50 ' limit input to 50
            ' A new list sizes Name from the txtValue template column less 20, so a width of 200
            ' becomes 180; a loaded list uses the width in field 9 of its TDList row.
            If qNew = True Then
                txtValueCol.Width = txtValue.Width - tempWidth
            Else
                txtValueCol.Width = myRst(9).Value
            End If

            nDataGrid.Columns.Add(txtValueCol)

            Dim listIDCol As New DataGridViewTextBoxColumn
            listIDCol.Name = "listID" & Convert.ToString(boxCount)
            listIDCol.Width = tempWidth
            listIDCol.Visible = False
            nDataGrid.Columns.Add(listIDCol)

            Dim itemIDCol As New DataGridViewTextBoxColumn
            itemIDCol.Name = "itemID" & Convert.ToString(boxCount)
            itemIDCol.Width = tempWidth
            itemIDCol.Visible = False
            nDataGrid.Columns.Add(itemIDCol)

            ' Wire up event handlers for the DataGridView.
            AddHandler nDataGrid.DragOver, AddressOf dragOverDataGrid
            ' Every list grid shares these handlers, which find their grid and box through sender,
            ' so one set of handlers serves any number of boxes.
            AddHandler nDataGrid.DragDrop, AddressOf dragDropDataGrid
            AddHandler nDataGrid.CellMouseDown, AddressOf handleRightClick
            AddHandler nDataGrid.MouseDown, AddressOf mouseDownDataGrid
            AddHandler nDataGrid.MouseMove, AddressOf mouseMoveDataGrid
            AddHandler nDataGrid.CellContentClick, AddressOf CellContentClick
            AddHandler nDataGrid.CellValueChanged, AddressOf CellValueChanged
            AddHandler nDataGrid.GiveFeedback, AddressOf dragGiveFeedBack

            nGroupbox = New GroupBox
            nGroupbox.ContextMenuStrip = cmsGroupBox

            If qNew = True Then
                nGroupbox.Name = "GroupBox" & Convert.ToString(boxCount)
                nGroupbox.Text = "List " & Convert.ToString(boxCount)
                nGroupbox.Left = 10
                nGroupbox.Top = 50
                nGroupbox.Height = GroupBox0.Height
                nGroupbox.Width = GroupBox0.Width

                ' The new listID is read back as the highest listID in TDList, so this relies on
                ' IDs increasing with each insert; the ID becomes the Tag of both the box and its
                ' grid.
                Dim action2 As String = "INSERT INTO TDList (qDone, tName, Value2, posX, posY, tWidth, tHeight) VALUES (0, '" & nGroupbox.Name & "','" & nGroupbox.Text & "',10, 10, " & GroupBox0.Width & "," & GroupBox0.Height & ")"
                myCmd.CommandText = action2
                myRst = myCmd.Execute
                action2 = "SELECT TOP 1 listID FROM TDList ORDER BY listID DESC"
                myCmd.CommandText = action2
                myRst = myCmd.Execute
                nGroupbox.Tag = myRst(0).Value

            Else
                ' A loaded box restores its ID, name, caption, position and size from fields 0 and
                ' 2 to 7 of the current TDList row.
                nGroupbox.Tag = myRst(0).Value
                nGroupbox.Name = myRst(2).Value
                nGroupbox.Text = myRst(3).Value
                nGroupbox.Left = myRst(4).Value
                nGroupbox.Top = myRst(5).Value
                nGroupbox.Width = myRst(6).Value
                nGroupbox.Height = myRst(7).Value
            End If

            ' The grid carries the listID too, because loadGrids, AddListItem and saveItems read
            ' it from the grid rather than from its box.
            nDataGrid.Tag = nGroupbox.Tag

            nStatusStrip = New StatusStrip
            If qNew = True Then
                ' The strip name must end in the box suffix, because dragDropDataGrid finds the
                ' strip by StatusStrip & activeBox.
                nStatusStrip.Name = "StatusStrip" & Convert.ToString(boxCount)
            Else
                nStatusStrip.Name = "StatusStrip" & Mid(myRst(2).Value, 9)
            End If

            Dim lblRows = New ToolStripStatusLabel()
            lblRows.Name = "lblNotify" & Convert.ToString(boxCount)
            lblRows.Text = ""
            lblRows.Image = ImageList.Images(1)

            nStatusStrip.Items.Add(lblRows)
            nStatusStrip.Dock = StatusStrip0.Dock
            nStatusStrip.Font = DataGrid0.Font

            nGroupbox.BackColor = GroupBox0.BackColor
            nGroupbox.Padding = GroupBox0.Padding
            nGroupbox.Font = GroupBox0.Font
            nGroupbox.AllowDrop = True
            nGroupbox.Visible = True
            AddHandler nGroupbox.MouseDown, AddressOf toFront

            nResizeControl = New ResizeableControl(nGroupbox)
            ' pnlContainer.Controls is the collection that loadGrids and saveItems walk, so a box
            ' exists for them only once it is added here.
            pnlContainer.Controls.Add(nGroupbox)
            nGroupbox.Controls.Add(nDataGrid)
            nGroupbox.Controls.Add(nStatusStrip)

            If qNew = True Then
                ' Only a new box is raised above the others, so it shows at 10,50 on top of any
                ' list already there.
                nGroupbox.BringToFront()
            End If
            tGroupbox = nGroupbox
            ' A new list starts with one row, stored by Add Item so that Save finds its itemID.
            If qNew = True Then activeBox = boxCount : AddListItem()

            pnlContainer.ResumeLayout()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Starts a row drag once the left button is held and the pointer has left the allDragRect set
    ''' by mouseDownDataGrid. The dragged data is the DataGridViewRow at allIndex, which
    ''' dragDropDataGrid reads back by type. A press off any row leaves allDragRect empty, so no
    ''' drag starts.
    ''' </summary>
    Private Sub mouseMoveDataGrid(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim grid As DataGridView = CType(sender, DataGridView)
            If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
                If allDragRect <> Rectangle.Empty AndAlso Not allDragRect.Contains(e.X, e.Y) Then
                    ' Ok begin the drag drop operation.
                    grid.DoDragDrop(grid.Rows(allIndex), DragDropEffects.Move)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ' This event handler sets the drop cursor.
    Private Sub dragGiveFeedBack(sender As Object, e As System.Windows.Forms.GiveFeedbackEventArgs)
        Try
            ' Turning off the default cursors lets the handler set Cursor.Current itself: the
            ' first ImageList image during a move, and the default arrow for any other effect,
            ' such as the Copy of a tree node.
            e.UseDefaultCursors = False
            Dim bmp As Bitmap = CType(ImageList.Images(0), Bitmap)
            If (e.Effect And DragDropEffects.Move) = DragDropEffects.Move Then
                ' One cursor serves every feedback event of this window.
                Static dragCursor As New Cursor(bmp.GetHicon())
                Cursor.Current = dragCursor
            Else
                Cursor.Current = Cursors.Default
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Records where a possible drag begins and makes this grid's box current, so tGroupbox and
    ''' activeBox follow the last grid pressed with either button.
    ''' </summary>
    Private Sub mouseDownDataGrid(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Try
            Dim grid As DataGridView = CType(sender, DataGridView)
            tGroupbox = CType(grid.Parent, GroupBox)

            activeBox = Mid(grid.Name, 9)
            ' HitTest gives -1 for the header or the empty area below the rows.
            allIndex = grid.HitTest(e.X, e.Y).RowIndex
            ' With a DragSize of 4 by 4 and a press at 100,60, the rectangle covers x 98 to 101
            ' and y 58 to 61, so moving the pointer to x 102 starts the drag.
            If allIndex > -1 Then
                ' Remember the point where the mouse down occurred. 
                ' The DragSize indicates the size that the mouse can move 
                ' before a drag event should be started.                
                Dim dragSize As Size = SystemInformation.DragSize
                ' Create a rectangle using the DragSize, with the mouse position 
                ' being at the center of the rectangle.
                allDragRect = New Rectangle(New Point(e.X - (dragSize.Width / 2),
                                                    e.Y - (dragSize.Height / 2)),
                                          dragSize)
            Else
                ' Reset the rectangle if the mouse is not over a row of the grid.
                allDragRect = Rectangle.Empty
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' A right click on a data row makes that cell current before the context menu opens, so
    ''' cmsActions_Opening and RemoveListItem work on the clicked row rather than the one selected
    ''' before; clicks on the header, row -1, are ignored.
    ''' </summary>
    Private Sub handleRightClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        Try
            Dim grid As DataGridView = CType(sender, DataGridView)
            If e.Button = MouseButtons.Right And e.RowIndex >= 0 Then grid.CurrentCell = grid(e.ColumnIndex, e.RowIndex)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the effect that dragDropDataGrid later tests; with the effect left at None, the grid
    ''' refuses the drop.
    ''' </summary>
    Private Sub dragOverDataGrid(sender As Object, e As System.Windows.Forms.DragEventArgs)
        Try
            ' A tree node is copied onto the grid; anything else is a row being moved.
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Handles both kinds of drop on a grid. A tree-node drop writes a TDAccess link for the row
    ''' under the pointer, and a row drop moves the dragged row to that position, possibly from
    ''' another list's grid.
    ''' </summary>
    Private Sub dragDropDataGrid(sender As Object, e As System.Windows.Forms.DragEventArgs)
        Try
            Dim grid As DataGridView = CType(sender, DataGridView)
            Dim gBox As GroupBox = CType(grid.Parent, GroupBox)
            Dim cPoint As Point
            Dim nStatus As ToolStripStatusLabel
            Dim SQLString As String

            ' The target box becomes the active one, taken from the suffix of the grid's parent
            ' name.
            activeBox = Mid((grid.Parent).Name, 9)

            nStatus = CType(CType(gBox.Controls.Find("StatusStrip" & activeBox, True)(0), StatusStrip).Items(0), ToolStripStatusLabel)

            ' e.X and e.Y are screen coordinates, so they are converted to the grid's client space
            ' before HitTest.
            cPoint = grid.PointToClient(New Point(e.X, e.Y))
            allDragIndex = grid.HitTest(cPoint.X, cPoint.Y).RowIndex


            ' A dropped tree node is linked to the item in the target row.
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
                Dim nNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                ' Cells 3 and 2 of the target row supply the itemID and listID, and quotes in the
                ' node name and text are doubled for the SQL literal. The link is stored at once,
                ' not on save.
                SQLString = "INSERT INTO TDAccess (itemID, listID, tKey, tName) VALUES ( " & grid.Rows(allDragIndex).Cells(3).Value & ", " & grid.Rows(allDragIndex).Cells(2).Value & ", '" & Replace(nNode.Name, "'", "''") & "','" & Replace(nNode.Text, "'", "''") & "')"
                myCmd.CommandText = SQLString
                myRst = myCmd.Execute
                ' The status shows a one-based row number, so a drop on row index 0 reads "added
                ' to row 1".
                nStatus.Text = nNode.Text & " added to row " & allDragIndex + 1

            ElseIf e.Effect = DragDropEffects.Move And allDragIndex >= 0 Then
                Dim row As DataGridViewRow = DirectCast(e.Data.GetData(GetType(DataGridViewRow)), DataGridViewRow)
                ' The row is removed from its own grid (this one or another list's) before it is
                ' inserted, because a DataGridViewRow that still belongs to a grid cannot be inserted
                ' into one. The new order and list reach TDItems only when the user saves.
                row.DataGridView.Rows.RemoveAt(allIndex)
                ' allIndex is the row's index in its source grid, and removing the row first
                ' shifts indexes within the same grid: moving row 0 onto row 2 of A,B,C,D gives
                ' B,C,A,D.
                grid.Rows.Insert(allDragIndex, row)
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Boxes must exist before loadGrids, which walks them and reads each grid's listID Tag; the
    ''' saved height and width from OPTIONS are applied afterwards.
    ''' </summary>
    Private Sub frmProject_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Try
            loadControls()
            loadGrids()

            Dim action As String = "SELECT prjHeight, prjWidth FROM OPTIONS"
            myCmd.CommandText = action
            myRst = myCmd.Execute()

            Me.Height = myRst(0).Value
            Me.Width = myRst(1).Value

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    ''' <summary>
    ''' An empty TDList gets one new list, so the window is never blank; otherwise there is one box
    ''' per row, in table order. addBox(False) reads the fields of the row myRst points at, and
    ''' MoveNext follows each call.
    ''' </summary>
    Private Sub loadControls()
        Try
            pnlContainer.SuspendLayout()
            Dim action As String = ""
            action = "SELECT * FROM TDList"
            myCmd.CommandText = action
            myRst = myCmd.Execute()

            If myRst.EOF Then
                addBox(True)
            Else
                Do While myRst.EOF = False
                    addBox(False)
                    myRst.MoveNext()
                Loop
            End If

            pnlContainer.ResumeLayout()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try

    End Sub

    ''' <summary>
    ''' Refills every list grid except the GroupBox0 template from TDItems, using the grid's Tag as
    ''' the listID and rowPosition, which saveItems writes, for order. Results go to myRst1, while
    ''' myRst keeps the row it last held.
    ''' </summary>
    Private Sub loadGrids()
        Dim tempGrid As DataGridView
        Dim tempName As Integer
        Dim listID As Integer

        Dim action As String
        Dim dataCount As Integer = 0

        Try
            dataCount = 0
            pnlContainer.SuspendLayout()
            For Each ctrl As Control In pnlContainer.Controls
                If TypeOf (ctrl) Is GroupBox And ctrl.Name <> "GroupBox0" Then
                    Dim gBox As GroupBox = CType(ctrl, GroupBox)
                    tempName = Mid(gBox.Name, 9)

                    tempGrid = CType(gBox.Controls.Find("DataGrid" & tempName, True)(0), DataGridView)
                    listID = tempGrid.Tag
                    Dim iStyle = tempGrid.DefaultCellStyle.Font
                    action = "SELECT * FROM TDItems WHERE listID = " & listID & " ORDER BY rowPosition"
                    myCmd.CommandText = action
                    myRst1 = myCmd.Execute()
                    dataCount = 0
                    tempGrid.Rows.Clear() ' The first row addBox stored for a new list comes back from TDItems.

                    Do While myRst1.EOF = False
                        tempGrid.Rows.Add()
                        ' Field 3 is the done flag: any nonzero value checks the box and strikes
                        ' out the name, and zero leaves it regular. Fields 2, 1 and 0 fill Name,
                        ' listID and itemID, and dataCount indexes the row just added because the
                        ' rows were cleared first.
                        tempGrid.Rows(dataCount).Cells(0).Value = (CInt(myRst1(3).Value) <> 0)

                        Dim currentStyle As System.Drawing.FontStyle
                        If CInt(myRst1(3).Value) = 0 Then
                            currentStyle = FontStyle.Regular
                        Else
                            currentStyle = FontStyle.Strikeout
                        End If
                        tempGrid.Rows(dataCount).Cells(1).Value = myRst1(2).Value
                        ' Each name cell gets its own Font built from the grid's default font
                        ' family and size, the same way CellValueChanged restyles it on a click.
                        tempGrid.Rows(dataCount).Cells(1).Style.Font = New Font(iStyle.FontFamily, iStyle.Size, currentStyle)
                        tempGrid.Rows(dataCount).Cells(2).Value = myRst1(1).Value
                        tempGrid.Rows(dataCount).Cells(3).Value = myRst1(0).Value
                        dataCount += 1
                        myRst1.MoveNext()
                    Loop
                End If
            Next
            pnlContainer.ResumeLayout()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Pressing on a box's own area raises it and makes it the active box for the group-box and
    ''' item menus.
    ''' </summary>
    Private Sub toFront(Sender As Object, e As MouseEventArgs)
        Try
            Dim gBox As GroupBox = Sender
            gBox.BringToFront()
            tGroupbox = CType(Sender, GroupBox)
            activeBox = Mid(tGroupbox.Name, 9)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the whole window state back. For each list box it stores position, size, caption and
    ''' Name column width in TDList, then every row's list, name, done flag and position in TDItems
    ''' by itemID, and finally the window size in OPTIONS. The form is disabled with a wait cursor
    ''' throughout and restored on both the normal and error paths.
    ''' </summary>
    Private Sub saveItems()

        Me.Enabled = False
        Me.SuspendLayout()
        Me.Cursor = Cursors.WaitCursor
        Dim action As String = ""
        Dim tempGroupbox As GroupBox
        Dim listID As Integer
        Dim tGrid As DataGridView
        Dim gName As Integer
        Dim crsr As Integer = 0

        Try
            For Each ctrl As Control In pnlContainer.Controls

                If TypeOf (ctrl) Is GroupBox Then
                    tempGroupbox = ctrl
                    listID = tempGroupbox.Tag
                    gName = Mid(tempGroupbox.Name, 9)
                    tGrid = tempGroupbox.Controls("DataGrid" & gName)
                    listID = tGrid.Tag
                    ' The GroupBox0 template is skipped here, though the grid lookup above still
                    ' runs for it and finds DataGrid0.
                    If tempGroupbox.Name <> "GroupBox0" Then
                        ' Quotes in the caption are doubled for the SQL literal; the WHERE clause
                        ' keys on the box Tag set by addBox.
                        action = "UPDATE TDList SET posX = " & tempGroupbox.Left & ", posY = " & tempGroupbox.Top & ", tWidth = " & tempGroupbox.Width & ", tHeight = " & tempGroupbox.Height & ", Value2 = '" & Replace(tempGroupbox.Text, "'", "''") & "', col2 =  " & tGrid.Columns(1).Width & "  WHERE listID = " & tempGroupbox.Tag
                        myCmd.CommandText = action
                        myRst = myCmd.Execute()
                        System.Threading.Thread.Sleep(50)
                        crsr = 0
                        ' Rows are written in display order with rowPosition equal to their index,
                        ' so dragged rows keep their new order after loadGrids; rows moved in from
                        ' another list are stored with this grid's listID.
                        Do While crsr <= tGrid.RowCount - 1
                            ' The loop reads each row through CurrentRow, so each row is made
                            ' current in turn, and CurrentCell is cleared afterwards.
                            tGrid.CurrentCell = tGrid.Rows(crsr).Cells(1)
                            action = "UPDATE TDItems SET listId = " & listID & ", tName = '" & Replace(Convert.ToString(tGrid.CurrentRow.Cells(1).Value), "'", "''") & "', qDone = " & tGrid.CurrentRow.Cells(0).Value & " , rowPosition = " & crsr & " WHERE itemID = " & tGrid.CurrentRow.Cells(3).Value
                            myCmd.CommandText = action
                            myRst = myCmd.Execute()
                            System.Threading.Thread.Sleep(50)
                            crsr = crsr + 1
                        Loop
                        tGrid.CurrentCell = Nothing
                    End If
                    tempGroupbox.Focus()
                End If
            Next
            action = "UPDATE OPTIONS SET prjWidth = " & Me.Width & ", prjHeight = " & Me.Height
            myCmd.CommandText = action
            myRst = myCmd.Execute()
            Me.Cursor = Cursors.Default
            Me.ResumeLayout()
            Me.Enabled = True
            mnuOptions.Select()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            Me.Cursor = Cursors.Default
            Me.ResumeLayout()
            Me.Enabled = True
        End Try
    End Sub

#End Region


#Region "Popup menu and other menus "

    ''' <summary>
    ''' Deletes the active list and everything keyed to its listID from TDList, TDItems and
    ''' TDAccess, then disposes its box, which also takes it off the panel so saveItems and
    ''' loadGrids no longer see it.
    ''' </summary>
    Private Sub mnuRemoveBox_Click(sender As Object, e As EventArgs) Handles mnuRemoveBox.Click
        Try
            Dim action As String = "DELETE FROM TDList WHERE listID = " & CInt(tGroupbox.Tag)
            myCmd.CommandText = action
            myRst = myCmd.Execute()
            System.Threading.Thread.Sleep(100)
            action = "DELETE FROM TDItems WHERE listID = " & CInt(tGroupbox.Tag)
            myCmd.CommandText = action
            myRst = myCmd.Execute()
            System.Threading.Thread.Sleep(100)
            action = "DELETE FROM TDAccess WHERE listID = " & CInt(tGroupbox.Tag)
            myCmd.CommandText = action
            myRst = myCmd.Execute()
            tGroupbox.Dispose()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Renames the active box from txtName; the new caption reaches TDList only on save.
    ''' </summary>
    Private Sub mnuUpdate_Click(sender As Object, e As EventArgs) Handles mnuUpdate.Click
        Try
            tGroupbox.Text = txtName.Text
            mnaUpdate.DropDown.Hide()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuCloseUpdate_Click(sender As Object, e As EventArgs) Handles mnuCloseUpdate.Click
        Try
            mnaUpdate.DropDown.Close()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Leaves AutoClose off after each close, so the next opening also stays open until closed in
    ''' code.
    ''' </summary>
    Private Sub mnaUpdate_DropDownClosed(sender As Object, e As EventArgs) Handles mnaUpdate.DropDownClosed
        Try
            mnaUpdate.DropDown.AutoClose = False
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the text box clears it and holds the rename drop-down open while the user types, so
    ''' it closes only through the Hide and Close calls in mnuUpdate and mnuCloseUpdate.
    ''' </summary>
    Private Sub txtName_Click(sender As Object, e As EventArgs) Handles txtName.Click
        Try
            mnaUpdate.DropDown.AutoClose = False
            txtName.Text = ""
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' A check-box edit is committed on the click itself, so CellValueChanged fires at once instead
    ''' of when the cell loses focus.
    ''' </summary>
    Private Sub CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        Try
            ' Stop editing
            Dim dg As DataGridView = CType(sender, DataGridView)
            dg.CommitEdit(DataGridViewDataErrorContexts.Commit)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Restyles the Name cell when the Done column changes: checked gives strikeout and unchecked
    ''' gives regular, matching loadGrids. Changes in other columns return at once, and the value is
    ''' read from the current cell and row.
    ''' </summary>
    Private Sub CellValueChanged(sender As Object, e As DataGridViewCellEventArgs)
        Try
            Dim gridBox As DataGridView = CType(sender, DataGridView)
            Dim inew As Font
            Dim cell As DataGridViewCell
            inew = gridBox.DefaultCellStyle.Font
            Dim currentStyle As System.Drawing.FontStyle

            If e.ColumnIndex > 0 Then Return
            If gridBox.CurrentCell.Value = True Then
                currentStyle = FontStyle.Strikeout
            Else
                currentStyle = FontStyle.Regular
            End If
            cell = gridBox.CurrentRow.Cells(1)
            cell.Style.Font = New Font(inew.FontFamily, inew.Size, currentStyle)

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuAddBox_Click(sender As Object, e As EventArgs) Handles mnuAddBox.Click
        Try
            addBox(True)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the check mark and keeps the window above other windows while it is checked.
    ''' </summary>
    Private Sub mnuTopMost_Click(sender As Object, e As EventArgs) Handles mnuTopMost.Click
        Try
            If mnuTopMost.Checked = True Then
                mnuTopMost.Checked = False
                Me.TopMost = False

            Else
                mnuTopMost.Checked = True
                Me.TopMost = True
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the row menu each time it opens: Add Item, Remove Item and a separator at indexes 0
    ''' to 2, then one entry per TDAccess link of the current row, sorted by name, captioned with
    ''' tName and tagged with tKey. With no current row the menu does not open.
    ''' </summary>
    Private Sub cmsActions_Opening(sender As Object, e As CancelEventArgs) Handles cmsActions.Opening

        Dim grid As DataGridView = CType(Me.cmsActions.SourceControl, DataGridView)

        If grid.CurrentRow Is Nothing Then
            e.Cancel = True
            Return
        End If

        ' Cells 2 and 3 hold the listID and itemID, so a link shows only on the row it was dropped
        ' on.
        Dim listID As Integer = grid.CurrentRow.Cells(2).Value
        Dim itemID As Integer = grid.CurrentRow.Cells(3).Value

        Try
            cmsActions.Items.Clear()

            cmsActions.Items.Add("Add Item")
            cmsActions.Items.Add("Remove Item")
            cmsActions.Items.Add("-")
            Dim action2 As String = "SELECT tKey , tName FROM TDAccess WHERE itemID = " & itemID & " AND listID = " & listID & " ORDER BY tName "
            myCmd.CommandText = action2
            myRst = myCmd.Execute()
            If myRst.EOF Then
                Exit Sub
            End If

            Dim dataCount As Integer
            ' Linked entries start at index 3, after the three fixed entries.
            dataCount = 3

            Do While myRst.EOF() = False
                cmsActions.Items.Add(myRst(1).Value)
                cmsActions.Items(dataCount).Tag = myRst(0).Value
                dataCount = dataCount + 1
                myRst.MoveNext()
            Loop
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Fixed entries are recognised by their text. Any other entry carries a tree key in Tag, and
    ''' its node in frmTree is selected, then expanded if its name starts with D or otherwise passed
    ''' to frmTree.nodeDoubleClick.
    ''' </summary>
    Private Sub cmsActions_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cmsActions.ItemClicked

        Try
            If e.ClickedItem.Text = "Add Item" Then
                AddListItem()
            ElseIf e.ClickedItem.Text = "Remove Item" Then
                RemoveListItem()
            Else
                Dim tN As TreeNode
                tN = frmTree.trvMain.Nodes.Find(e.ClickedItem.Tag, True)(0)
                frmTree.trvMain.SelectedNode = tN
                If Mid(tN.Name, 1, 1) = "D" Then
                    frmTree.trvMain.SelectedNode.Expand()
                Else
                    frmTree.nodeDoubleClick(tN)
                End If
            End If

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Appends a row to the active grid after storing it in TDItems with an empty name and not
    ''' done, taking the new itemID as the highest in the table. The row shows Step N, where N is
    ''' the row count before adding, so a grid with two rows gets Step 2; that name is stored only
    ''' by saveItems.
    ''' </summary>
    Private Sub AddListItem()
        Try
            Dim myGrid As DataGridView = tGroupbox.Controls("DataGrid" & activeBox)
            Dim action2 As String = "INSERT INTO TDItems (listID, tName , qDone) VALUES (" & myGrid.Tag & ", '', 0)"
            myCmd.CommandText = action2
            myRst = myCmd.Execute()
            action2 = "SELECT TOP 1 itemID FROM TDItems ORDER BY itemID DESC"
            myCmd.CommandText = action2
            myRst = myCmd.Execute()
            Dim row = New String() {False, "Step " & myGrid.RowCount, myGrid.Tag, myRst(0).Value}
            myGrid.Rows.Add(row)
            myGrid.Refresh()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current row of the active grid and deletes its TDItems record by the itemID in
    ''' cell 3. A grid with one row or none is left alone, so this menu never removes a list's last
    ''' item.
    ''' </summary>
    Private Sub RemoveListItem()
        Try
            Dim action2 As String = ""
            Dim grid As DataGridView
            grid = tGroupbox.Controls.Find("DataGrid" & activeBox, False)(0)
            Dim itemID As Integer

            If grid.Rows.Count <= 1 Then
                Exit Sub
            End If
            If grid.CurrentRow.Index >= 0 Then
                ' The itemID is read before the row is removed from the grid, since afterwards
                ' CurrentRow refers to another row.
                itemID = grid.CurrentRow.Cells(3).Value
                grid.Rows.Remove(grid.CurrentRow)
                action2 = "DELETE * FROM TDItems WHERE itemID = " & itemID
                myCmd.CommandText = action2
                myRst = myCmd.Execute()
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub


#End Region

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        Try
            ' Save only calls saveItems, which restores the form on its own error path.
            saveItems()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
        End Try
    End Sub
End Class
