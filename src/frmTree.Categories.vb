' Builds and drives the main folder-and-item tree from the database, either for one category or
' for all of them, and handles the form's menus, combo boxes and closing. loadTreeByCategory
' clears the tree, adds the root node and then calls loadDirsCategory and loadFilsCategory in that
' order. The folder pass fills strDirList, which the item queries then read, so the folder pass
' must run first. Every node's Name is "Dir" or "Fil" plus its database ID, and Tag holds a
' seven-element string array; the keyword combo and Find lookups depend on that naming. The
' handlers share the form-wide myCmd, myRst and myConn objects, so each query replaces the
' previous recordset.
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports System.ComponentModel

Partial Public Class frmTree
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Windows virtual-key code for the Ctrl key.
    ''' </summary>
    Public Const VK_CONTROL As Integer = 17
    ''' <summary>
    ''' While True, both combo box SelectedIndexChanged handlers return at once, so filling the
    ''' combos does not reload the tree or move the selection.
    ''' </summary>
    Public formLoad As Boolean

    ''' <summary>
    ''' Node under the pointer at the last mouse-down, or Nothing if the press was on empty tree
    ''' space.
    ''' </summary>
    Public mySelectedNode As TreeNode

    ''' <summary>
    ''' Comma-separated dirIDs from the last loadDirsCategory run, e.g. "4,9,12", pasted into the IN
    ''' (...) clauses of the item queries.
    ''' </summary>
    Private strDirList As String

    ''' <summary>
    ''' Toggled by Ctrl+click on an item node; the status label shows which state is active.
    ''' </summary>
    Public tFreezeTooltip As Boolean

    Private Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As IntPtr, ByVal id As Integer) As Int32

    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmbCategory As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmbKeyWords As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblFreezeStatus As System.Windows.Forms.ToolStripStatusLabel

    ''' <summary>
    ''' Disposing the NotifyIcon removes its tray icon at once instead of leaving it until the
    ''' pointer passes over it. UnregisterHotKey then frees hotkey ids 1 and 2 for this window
    ''' handle.
    ''' </summary>
    Private Sub frmTree_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        Try
            NotifyIcon.Dispose()
            myConn.Close()

            UnregisterHotKey(Me.Handle, 1)
            UnregisterHotKey(Me.Handle, 2)

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    Private Sub loadTreeByCategory(tCategory As String)
        Try
            'load categories and after each category load the items

            Dim strIgnoreArchives As String = ""
            ' When archives are hidden, this prefix is placed after WHERE; its trailing AND joins
            ' it to the remaining conditions.
            If qHideArchives <> 0 Then

                strIgnoreArchives = " qArchive = False AND "
            End If
            ' The root is the only top-level node, named "Dir0", so folders whose parentID is 0
            ' attach to it by the same Find lookup as any other folder.
            Me.trvMain.Nodes.Clear()

            'Displays the root element
            Me.trvMain.Nodes.Add("Dir0", rootName, 0, 0)
            'fill rootdir nodes
            Dim myStringArray(6) As String
            ' The root Tag matches the folder Tag layout: ID 0, name in slot 1, zero in the rest,
            ' including the archive flag in slot 6.
            myStringArray(0) = "0"
            myStringArray(1) = rootName
            myStringArray(2) = "0"
            myStringArray(3) = "0"
            myStringArray(4) = "0"
            myStringArray(5) = "0"
            myStringArray(6) = "0"


            Me.trvMain.Nodes.Item(0).Tag = myStringArray

            'load folders
            loadDirsCategory("Select * , CATEGORIES.qArchive FROM DIRS INNER Join CATEGORIES On DIRS.Category = CATEGORIES.catID  WHERE " & strIgnoreArchives & " (qDELETED = 0)  And (Category = " & CLng(Val(tCategory)) & ") ORDER BY tLevel")
            'load items
            loadFilsCategory("SELECT Fils.filLabel, Fils.filValue, Fils.ParentID, Fils.filID, Fils.itemType, Fils.longNote, Fils.customSort FROM Fils WHERE Fils.ParentID IN (" & strDirList & ") AND (qDELETED = 0) ORDER BY parentID")
            ' Uses the same strDirList, so the count covers only undeleted items inside the
            ' folders just loaded.
            getFilNumber("SELECT COUNT(Fils.filID) FROM Fils WHERE Fils.ParentID IN (" & strDirList & ") AND (qDELETED = 0)")
        Catch ex As Exception

            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub


    'Displays the child dirs and recursively runs itself to display sub children
    Private Sub loadDirsCategory(tSQL As String)
        Try
            Dim currParent As TreeNode
            'clear dirlist for getting file list on loadmain tree

            strDirList = ""

            myCmd.CommandText = tSQL
            myRst = myCmd.Execute()
            Do Until myRst.EOF = True
                ' The ID is appended before the archive test below, so skipped archived folders
                ' still appear in strDirList; their items are then dropped in loadFilsCategory
                ' because no parent node exists for them.
                strDirList &= myRst.Fields("dirID").Value & ","
                ' An empty Then branch skips the row: with archives hidden, a folder whose
                ' qArchive is -1 (the Jet value for True) gets no node.
                If qHideArchives = 1 And CInt(myRst.Fields("qArchive").Value) = -1 Then

                Else
                    ' Runs in one pass with no recursion: a row attaches only if its parent node
                    ' already exists. The query's ORDER BY tLevel is meant to deliver parents
                    ' before children; a row whose parent is not in the tree yet is dropped
                    ' silently.
                    If Me.trvMain.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True).Count > 0 Then
                        currParent = Me.trvMain.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True)(0)

                        Dim newNode As New TreeNode
                        newNode.Name = "Dir" & myRst.Fields("dirID").Value
                        newNode.Text = myRst.Fields("dirName").Value
                        newNode.ImageIndex = 1
                        newNode.SelectedImageIndex = 2
                        Dim myStringArray(6) As String
                        ' Slots 0 to 5 are taken by column position from "Select *", so they
                        ' follow the DIRS table's column order. Slot 6 holds the archive flag as
                        ' an integer string.
                        myStringArray(0) = myRst.Fields(0).Value
                        myStringArray(1) = myRst.Fields(1).Value
                        myStringArray(2) = myRst.Fields(2).Value
                        myStringArray(3) = myRst.Fields(3).Value
                        myStringArray(4) = myRst.Fields(4).Value
                        myStringArray(5) = myRst.Fields(5).Value
                        myStringArray(6) = CInt(myRst.Fields("qArchive").Value)


                        newNode.Tag = myStringArray
                        currParent.Nodes.Add(newNode)

                    End If
                End If
                myRst.MoveNext()
            Loop
            'strip last , off strDir




            If Len(strDirList) > 0 Then
                ' Removes the trailing comma, e.g. "4,9,12," becomes "4,9,12". If no rows came
                ' back, the list stays empty.
                strDirList = Strings.Left(strDirList, Len(strDirList) - 1)
            End If
        Catch ex As Exception

            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)
        End Try
    End Sub

    'Load files for the full tree
    Private Sub loadFilsCategory(tSQL As String)
        Try
            Dim currParent As TreeNode
            myCmd.CommandText = tSQL
            myRst = myCmd.Execute()
            Do Until myRst.EOF = True

                ' Only IndexOutOfRangeException is handled per row: it is logged to the console
                ' and the loop moves on. Any other error ends the whole load in the outer Catch.
                Try
                    ' Items whose folder has no node (another category, an archived folder, or a
                    ' dropped folder) are skipped.
                    If Me.trvMain.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True).Count > 0 Then
                        currParent = Me.trvMain.Nodes.Find("Dir" & myRst.Fields("parentID").Value, True)(0)

                        Dim newNode As New TreeNode
                        newNode.Name = "Fil" & myRst.Fields("filID").Value

                        newNode.Text = myRst.Fields("filLabel").Value
                        Dim tNote As String
                        ' Null notes and values become empty strings so the Tag array never holds
                        ' DBNull.
                        If IsDBNull(myRst.Fields("longNote").Value) Then
                            tNote = ""
                        Else
                            tNote = myRst.Fields("longNote").Value
                        End If
                        Dim tValue As String

                        If IsDBNull(myRst.Fields("filValue").Value) Then
                            tValue = ""
                        Else
                            tValue = myRst.Fields("filValue").Value
                        End If
                        Dim myStringArray(6) As String
                        ' Item Tag layout: ID, parent ID, label, value, item type, custom sort,
                        ' note. This differs from the folder layout, so readers of Tag must check
                        ' the node type first.
                        myStringArray(0) = myRst.Fields("filID").Value
                        myStringArray(1) = myRst.Fields("parentID").Value
                        myStringArray(2) = myRst.Fields("filLabel").Value
                        myStringArray(3) = tValue
                        myStringArray(4) = myRst.Fields("itemType").Value
                        myStringArray(5) = myRst.Fields("customSort").Value
                        myStringArray(6) = tNote

                        newNode.Tag = myStringArray

                        ' Each item type uses an image pair: normal image first, then selected
                        ' image at the next index, e.g. a web address uses 5 and 6. An itemType
                        ' not listed keeps the tree's default image.
                        Select Case myRst.Fields("itemType").Value
                            Case tItemGroupType.GeneralItem
                                newNode.ImageIndex = 3
                                newNode.SelectedImageIndex = 4
                            Case tItemGroupType.WebAddressItem
                                newNode.ImageIndex = 5
                                newNode.SelectedImageIndex = 6
                            Case tItemGroupType.Photo
                                newNode.ImageIndex = 7
                                newNode.SelectedImageIndex = 8
                            Case tItemGroupType.App
                                newNode.ImageIndex = 9
                                newNode.SelectedImageIndex = 10
                            Case tItemGroupType.NoteItem
                                newNode.ImageIndex = 11
                                newNode.SelectedImageIndex = 12
                            Case tItemGroupType.ToDoItem
                                newNode.ImageIndex = 13
                                newNode.SelectedImageIndex = 14
                            Case tItemGroupType.AccountItem
                                newNode.ImageIndex = 15
                                newNode.SelectedImageIndex = 16
                            Case tItemGroupType.EmailItem
                                newNode.ImageIndex = 17
                                newNode.SelectedImageIndex = 18
                        End Select
                        currParent.Nodes.Add(newNode)
                    End If
                    ' MoveNext runs inside the inner Try, so a successful row and a failing row
                    ' each advance the cursor once.
                    myRst.MoveNext()
                Catch ex As IndexOutOfRangeException
                    Dim st As New StackTrace(ex, True)
                    Console.WriteLine(ex.ToString & " Line: " & st.GetFrame(0).GetFileLineNumber.ToString, "Error")
                    myRst.MoveNext()
                End Try


            Loop

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try

    End Sub


    Private Sub cmbCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategory.SelectedIndexChanged
        Try
            ' Ignored while the form is loading its controls.
            If formLoad = True Then Exit Sub

            ' tID is read late-bound from the selected item. -1 means every category and rebuilds
            ' the full tree; any other value, e.g. "3", filters the tree through CLng(Val("3")) =
            ' 3.
            If CInt(cmbCategory.SelectedItem.tID) = -1 Then
                loadFullTree()
                trvMain.Nodes.Item(0).Expand()
            Else
                loadTreeByCategory(cmbCategory.SelectedItem.tID)
                Me.trvMain.Nodes.Item(0).Expand()
                ' A filtered view shows the "All Categories" menu entry and its separator as a way
                ' back to the full tree.
                mnuClearSearch.Text = "All Categories"
                mnuClearSep.Visible = True
                mnuClearSearch.Visible = True

            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try
    End Sub

    Public Sub loadKeyWords()

        'tool strip combo box
        Try
            Dim strSQL As String = ""

            cmbKeyWords.Items.Clear()
            ' Each key has the form "Dir<id>///<category>///<parentID>", e.g. "Dir12///3///5". The
            ' part before the first "///" equals the tree node Name, which is what lets selection
            ' find the node.
            strSQL = "SELECT 'Dir' & [dirID] & '///' & [Dirs]![Category] & '///' & [Dirs]![ParentID] AS tIndex, Dirs.dirName FROM Dirs WHERE (qDELETED = 0)"


            myCmd.CommandText = strSQL
            myRst = myCmd.Execute()
            'load dirs
            Do Until myRst.EOF = True
                cmbKeyWords.Items.Add(New tDirEntries(myRst.Fields(1).Value, myRst.Fields(0).Value))
                myRst.MoveNext()
            Loop

            ' Item keys have the form "Fil<id>///<value>///<parentID>". Since the value sits in
            ' the middle, only the first piece is reliable for lookups.
            strSQL = "SELECT 'Fil' & [filID] & '///' & [Fils]![filValue] & '///' & [Fils]![ParentID] AS tIndex, filLabel FROM Fils WHERE(qDELETED = 0) ORDER BY ParentID "
            myCmd.CommandText = strSQL
            myRst = myCmd.Execute()
            'load data items, itemName, value
            Do Until myRst.EOF = True
                cmbKeyWords.Items.Add(New tDirEntries(myRst.Fields(1).Value, myRst.Fields(0).Value))
                myRst.MoveNext()
            Loop
            ' Sorting is turned on after all rows are added, so folders and items end up mixed in
            ' one sorted list.
            cmbKeyWords.Sorted = True
            ' Setting index 0 raises SelectedIndexChanged, which returns early if formLoad is
            ' True. On an empty list this line throws, and the Catch logs it.
            Me.cmbKeyWords.SelectedIndex = 0


        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try

    End Sub

    Private Sub cmbKeyWords_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKeyWords.SelectedIndexChanged
        If formLoad = True Then Exit Sub
        Try
            Dim strItemType As String = ""

            If formLoad = False Then
                ' For example, "Fil7///abc///5" gives "Fil7". Find searches all levels by Name; if
                ' the node is not in the current, possibly filtered, tree, the selection stays as
                ' it was.
                strItemType = Split(cmbKeyWords.SelectedItem.tID, "///")(0)
                If Me.trvMain.Nodes.Find(strItemType, True).Count > 0 Then
                    Me.trvMain.SelectedNode = Me.trvMain.Nodes.Find(strItemType, True)(0)
                End If

            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try
    End Sub

    Private Sub trvMain_MouseDown(sender As Object, e As MouseEventArgs) Handles trvMain.MouseDown
        Try

            ' Stored in a public field so other code can see which node was right-clicked, even
            ' though a right-click does not change SelectedNode.
            mySelectedNode = Me.trvMain.GetNodeAt(e.X, e.Y)
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try
    End Sub

    Private Sub mnuCategories_Click(sender As Object, e As EventArgs) Handles mnuCategories.Click
        Try
            frmManageCategories.ShowDialog()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' A height of 0 collapses row 2 to zero pixels. Any other value, e.g. 30, makes the row a
    ''' 30-percent share, which TableLayoutPanel divides in proportion among all percent-sized rows.
    ''' </summary>
    Public Sub setViewerHeight(tHeight As Integer)
        If tHeight = 0 Then
            TableLayoutPanel1.RowStyles(2) = New RowStyle(SizeType.Absolute, 0)
        Else
            TableLayoutPanel1.RowStyles(2) = New RowStyle(SizeType.Percent, tHeight)
        End If

    End Sub
    Private Sub trvMain_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trvMain.NodeMouseClick

        Try
            ' Tooltip data is refreshed before the Ctrl test, so even a freeze-toggling click
            ' updates it.
            getToolTipData(e.Node)
            If Control.ModifierKeys = Keys.Control Then
                ' Ctrl+click on a folder returns before the selection line, so the folder is not
                ' selected and the freeze state stays the same.
                Select Case getNodeType(e.Node.Name)

                    Case "D"

                        Exit Sub
                End Select
                If tFreezeTooltip = False Then

                    tFreezeTooltip = True
                    lblFreezeStatus.Text = "Ctrl + Click to Continue"
                    lblFreezeStatus.ForeColor = Color.Crimson
                    ' A new Font object is built from the current one on each toggle, changing
                    ' only its style.
                    lblFreezeStatus.Font = New Font(lblFreezeStatus.Font, FontStyle.Bold)

                Else

                    tFreezeTooltip = False
                    lblFreezeStatus.Text = "Ctrl + Click to Freeze"
                    lblFreezeStatus.ForeColor = Color.DimGray
                    lblFreezeStatus.Font = New Font(lblFreezeStatus.Font, FontStyle.Regular)

                End If

            End If
            Me.trvMain.SelectedNode = e.Node
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try
    End Sub


    Private Sub mnuAddNote_Click(sender As Object, e As EventArgs) Handles mnuMainNote.Click
        Try
            inputAction = tAction.addItem
            ' With nothing selected, the root is used, so selectedGrpIndex comes from "Dir0".
            If Me.trvMain.SelectedNode Is Nothing Then
                Me.trvMain.SelectedNode = Me.trvMain.Nodes(0)
            End If
            ' The new note goes into a folder: a selected folder is used as is, while a selected
            ' item uses its parent. For example, "Fil7" under "Dir5" gives getNodeNumber("Dir5").
            selectedGrpIndex = getNodeNumber(If(getNodeType(Me.trvMain.SelectedNode.Name) = "D", Me.trvMain.SelectedNode, Me.trvMain.SelectedNode.Parent).Name)
            frmManageNotes.Show()

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Clears all ten quick-form menu checks; the click handler then checks exactly one, which
    ''' SetCheckedForm relies on.
    ''' </summary>
    Public Sub unCheckAll()
        Try
            mnuForm1.Checked = False
            mnuForm2.Checked = False
            mnuForm3.Checked = False
            mnuForm4.Checked = False
            mnuForm5.Checked = False
            mnuForm6.Checked = False
            mnuForm7.Checked = False
            mnuForm8.Checked = False
            mnuForm9.Checked = False
            mnuForm10.Checked = False

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try
    End Sub

    Private Sub Form1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuForm1.Click, mnuForm2.Click, mnuForm3.Click, mnuForm4.Click, mnuForm5.Click, mnuForm6.Click, mnuForm7.Click, mnuForm8.Click, mnuForm9.Click, mnuForm10.Click
        Try
            ' Clicking the item that is already checked does nothing, so the open quick-info form
            ' is not reloaded.
            If DirectCast(sender, ToolStripMenuItem).Checked = True Then Exit Sub

            ' An open quick-info form is closed first so it is shown again with the newly chosen
            ' form's data.
            If System.Windows.Forms.Application.OpenForms.OfType(Of frmQuickInfo).Any Then
                frmQuickInfo.Close()
            End If

            unCheckAll()

            DirectCast(sender, ToolStripMenuItem).Checked = True
            ' Tag holds the form number. tQuickForm, the loaded quick names and tQuickName are all
            ' set before Show, so the form has them when it opens.
            tQuickForm = CInt(DirectCast(sender, ToolStripMenuItem).Tag)
            'load qucikname strings
            loadQuickNames(CInt(DirectCast(sender, ToolStripMenuItem).Tag))
            tQuickName = DirectCast(sender, ToolStripMenuItem).Text
            frmQuickInfo.Show()
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Renames the first checked quick-form menu item; if none is checked, nothing changes.
    ''' </summary>
    Public Sub SetCheckedForm(newName As String)
        Try
            If mnuForm1.Checked Then
                mnuForm1.Text = newName
            ElseIf mnuForm2.Checked Then
                mnuForm2.Text = newName
            ElseIf mnuForm3.Checked Then
                mnuForm3.Text = newName
            ElseIf mnuForm4.Checked Then
                mnuForm4.Text = newName
            ElseIf mnuForm5.Checked Then
                mnuForm5.Text = newName
            ElseIf mnuForm6.Checked Then
                mnuForm6.Text = newName
            ElseIf mnuForm7.Checked Then
                mnuForm7.Text = newName
            ElseIf mnuForm8.Checked Then
                mnuForm8.Text = newName
            ElseIf mnuForm9.Checked Then
                mnuForm9.Text = newName
            ElseIf mnuForm10.Checked Then
                mnuForm10.Text = newName
            End If
        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")
            errLogFile.WriteLine(ex.ToString)

        End Try
    End Sub
    Private Sub frmTree_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Cursor = Cursors.WaitCursor
        Me.SuspendLayout()


        Try
            ' Opens the connection again on its own, so the options update runs on an open
            ' connection whatever state myConn was left in.
            myConn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " & _
                       Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & _
                       "\Easy Keep Lite.mdb")

            myCmd.ActiveConnection = myConn
            myCmd.CommandType = ADODB.CommandTypeEnum.adCmdText

            Dim strSQL As String = ""

            'save form location and options
            strSQL = "UPDATE Options Set tBackup = " & qBackup & " , fWidth = " & Me.Width & " , fHeight = " & Me.Height & " , tTreeSort = " & tTreeSort

            myCmd.CommandText = strSQL
            myRst = myCmd.Execute()
            numberofClips()
            ' The log writer is closed before its file is deleted. From here on, errors reach only
            ' the console, which is why this Catch does not write to errLogFile.
            errLogFile.Close()
            Dim tPath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\easyInfo\errLogFile.txt"
            If My.Computer.FileSystem.FileExists(tPath) = True Then
                My.Computer.FileSystem.DeleteFile(tPath)

            End If
            myConn.Close()

            ' Layout and cursor are restored only when every step succeeds; after an error, the
            ' wait cursor stays set.
            Me.ResumeLayout()
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Console.WriteLine(ex.ToString, "Error")
            Console.WriteLine("---------------------")

        End Try


    End Sub

End Class
