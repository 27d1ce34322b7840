<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProject
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProject))
        Me.cmsActions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAccess = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.pnlContainer = New System.Windows.Forms.Panel()
        Me.GroupBox0 = New System.Windows.Forms.GroupBox()
        Me.cmsGroupBox = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuRemoveBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnaUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtName = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCloseUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip0 = New System.Windows.Forms.StatusStrip()
        Me.lblItemAdded = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.SetAlarmToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblNotify = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataGrid0 = New System.Windows.Forms.DataGridView()
        Me.chkDone = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.txtValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.listID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.itemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddBox = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsActions.SuspendLayout()
        Me.pnlContainer.SuspendLayout()
        Me.GroupBox0.SuspendLayout()
        Me.cmsGroupBox.SuspendLayout()
        Me.StatusStrip0.SuspendLayout()
        CType(Me.DataGrid0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsActions
        '
        Me.cmsActions.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsActions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAccess, Me.ToolStripSeparator2})
        Me.cmsActions.Name = "cmsActions"
        Me.cmsActions.Size = New System.Drawing.Size(116, 32)
        '
        'mnuAccess
        '
        Me.mnuAccess.Name = "mnuAccess"
        Me.mnuAccess.Size = New System.Drawing.Size(115, 22)
        Me.mnuAccess.Text = "Access"
        Me.mnuAccess.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(112, 6)
        '
        'pnlContainer
        '
        Me.pnlContainer.AutoScroll = True
        Me.pnlContainer.Controls.Add(Me.GroupBox0)
        Me.pnlContainer.Controls.Add(Me.MenuStrip1)
        Me.pnlContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContainer.Location = New System.Drawing.Point(0, 0)
        Me.pnlContainer.Name = "pnlContainer"
        Me.pnlContainer.Size = New System.Drawing.Size(653, 400)
        Me.pnlContainer.TabIndex = 3
        '
        'GroupBox0
        '
        Me.GroupBox0.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox0.ContextMenuStrip = Me.cmsGroupBox
        Me.GroupBox0.Controls.Add(Me.StatusStrip0)
        Me.GroupBox0.Controls.Add(Me.DataGrid0)
        Me.GroupBox0.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.GroupBox0.Location = New System.Drawing.Point(162, 52)
        Me.GroupBox0.Name = "GroupBox0"
        Me.GroupBox0.Padding = New System.Windows.Forms.Padding(7, 20, 7, 7)
        Me.GroupBox0.Size = New System.Drawing.Size(271, 265)
        Me.GroupBox0.TabIndex = 3
        Me.GroupBox0.TabStop = False
        Me.GroupBox0.Text = "Wash Car"
        Me.GroupBox0.Visible = False
        '
        'cmsGroupBox
        '
        Me.cmsGroupBox.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRemoveBox, Me.mnaUpdate})
        Me.cmsGroupBox.Name = "cmsGroupBox"
        Me.cmsGroupBox.Size = New System.Drawing.Size(160, 58)
        Me.cmsGroupBox.Text = "Group Box "
        '
        'mnuRemoveBox
        '
        Me.mnuRemoveBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRemoveBox.Name = "mnuRemoveBox"
        Me.mnuRemoveBox.Size = New System.Drawing.Size(159, 22)
        Me.mnuRemoveBox.Text = "Remove List"
        '
        'mnaUpdate
        '
        Me.mnaUpdate.AutoSize = False
        Me.mnaUpdate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.txtName, Me.ToolStripSeparator8, Me.mnuUpdate, Me.ToolStripSeparator6, Me.mnuCloseUpdate})
        Me.mnaUpdate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnaUpdate.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.mnaUpdate.Name = "mnaUpdate"
        Me.mnaUpdate.Size = New System.Drawing.Size(170, 22)
        Me.mnaUpdate.Text = "Edit List Name"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.logo2
        Me.ToolStripMenuItem4.Margin = New System.Windows.Forms.Padding(1, 10, 1, 10)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem4.Text = "Name"
        '
        'txtName
        '
        Me.txtName.AutoSize = False
        Me.txtName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(170, 25)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Margin = New System.Windows.Forms.Padding(0, 10, 0, 10)
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(227, 6)
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUpdate.Image = My.Resources.Resources.logo2
        Me.mnuUpdate.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.Size = New System.Drawing.Size(230, 22)
        Me.mnuUpdate.Text = "Update"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(227, 6)
        '
        'mnuCloseUpdate
        '
        Me.mnuCloseUpdate.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.mnuCloseUpdate.Name = "mnuCloseUpdate"
        Me.mnuCloseUpdate.Size = New System.Drawing.Size(230, 22)
        Me.mnuCloseUpdate.Text = "Close"
        '
        'StatusStrip0
        '
        Me.StatusStrip0.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblItemAdded, Me.ToolStripSplitButton1, Me.lblNotify})
        Me.StatusStrip0.Location = New System.Drawing.Point(7, 236)
        Me.StatusStrip0.Name = "StatusStrip0"
        Me.StatusStrip0.Size = New System.Drawing.Size(257, 22)
        Me.StatusStrip0.TabIndex = 3
        Me.StatusStrip0.Text = "StatusStrip1"
        '
        'lblItemAdded
        '
        Me.lblItemAdded.Name = "lblItemAdded"
        Me.lblItemAdded.Size = New System.Drawing.Size(72, 17)
        Me.lblItemAdded.Text = "Item Added:"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetAlarmToolStripMenuItem})
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(16, 20)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton1"
        '
        'SetAlarmToolStripMenuItem
        '
        Me.SetAlarmToolStripMenuItem.Name = "SetAlarmToolStripMenuItem"
        Me.SetAlarmToolStripMenuItem.Size = New System.Drawing.Size(125, 22)
        Me.SetAlarmToolStripMenuItem.Text = "Set Alarm"
        '
        'lblNotify
        '
        Me.lblNotify.Image = CType(resources.GetObject("lblNotify.Image"), System.Drawing.Image)
        Me.lblNotify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNotify.Name = "lblNotify"
        Me.lblNotify.Size = New System.Drawing.Size(41, 17)
        Me.lblNotify.Text = "      "
        '
        'DataGrid0
        '
        Me.DataGrid0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid0.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkDone, Me.txtValue, Me.listID, Me.itemID})
        Me.DataGrid0.ContextMenuStrip = Me.cmsActions
        Me.DataGrid0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid0.Location = New System.Drawing.Point(7, 42)
        Me.DataGrid0.Name = "DataGrid0"
        Me.DataGrid0.RowHeadersVisible = False
        Me.DataGrid0.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.DataGrid0.RowTemplate.Height = 35
        Me.DataGrid0.Size = New System.Drawing.Size(257, 216)
        Me.DataGrid0.TabIndex = 2
        '
        'chkDone
        '
        Me.chkDone.FalseValue = "False"
        Me.chkDone.HeaderText = "Done"
        Me.chkDone.Name = "chkDone"
        Me.chkDone.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.chkDone.TrueValue = "True"
        Me.chkDone.Width = 50
        '
        'txtValue
        '
        Me.txtValue.HeaderText = "Value"
        Me.txtValue.Name = "txtValue"
        Me.txtValue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.txtValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.txtValue.Width = 180
        '
        'listID
        '
        Me.listID.HeaderText = "listID"
        Me.listID.Name = "listID"
        Me.listID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.listID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'itemID
        '
        Me.itemID.HeaderText = "itemID"
        Me.itemID.Name = "itemID"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions, Me.mnuSave})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(653, 25)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddBox, Me.ToolStripSeparator4, Me.mnuTopMost, Me.ToolStripSeparator1, Me.mnuExit})
        Me.mnuOptions.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(66, 21)
        Me.mnuOptions.Text = "Options"
        '
        'mnuAddBox
        '
        Me.mnuAddBox.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAddBox.Name = "mnuAddBox"
        Me.mnuAddBox.Size = New System.Drawing.Size(180, 22)
        Me.mnuAddBox.Text = "Add Box"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(177, 6)
        '
        'mnuTopMost
        '
        Me.mnuTopMost.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuTopMost.Name = "mnuTopMost"
        Me.mnuTopMost.Size = New System.Drawing.Size(180, 22)
        Me.mnuTopMost.Text = "Keep On Top"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(180, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuSave
        '
        Me.mnuSave.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(47, 21)
        Me.mnuSave.Text = "Save"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "drag handle.png")
        Me.ImageList.Images.SetKeyName(1, "cONTACTWSGO1.png")
        '
        'mnuRemove
        '
        Me.mnuRemove.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRemove.Name = "mnuRemove"
        Me.mnuRemove.Size = New System.Drawing.Size(171, 22)
        Me.mnuRemove.Text = "Remove list item"
        '
        'mnuAdd
        '
        Me.mnuAdd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAdd.Name = "mnuAdd"
        Me.mnuAdd.Size = New System.Drawing.Size(171, 22)
        Me.mnuAdd.Text = "Add list item"
        '
        'frmProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(653, 400)
        Me.Controls.Add(Me.pnlContainer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmProject"
        Me.Text = "Project Manager"
        Me.TopMost = True
        Me.cmsActions.ResumeLayout(False)
        Me.pnlContainer.ResumeLayout(False)
        Me.pnlContainer.PerformLayout()
        Me.GroupBox0.ResumeLayout(False)
        Me.GroupBox0.PerformLayout()
        Me.cmsGroupBox.ResumeLayout(False)
        Me.StatusStrip0.ResumeLayout(False)
        Me.StatusStrip0.PerformLayout()
        CType(Me.DataGrid0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmsActions As ContextMenuStrip
    Friend WithEvents pnlContainer As Panel
    Friend WithEvents GroupBox0 As GroupBox
    Friend WithEvents DataGrid0 As DataGridView
    Friend WithEvents mnuAccess As ToolStripMenuItem
    Friend WithEvents cmsGroupBox As ContextMenuStrip
    Friend WithEvents mnuRemoveBox As ToolStripMenuItem
    Friend WithEvents mnaUpdate As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents txtName As ToolStripTextBox
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents mnuUpdate As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents mnuCloseUpdate As ToolStripMenuItem
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents mnuOptions As ToolStripMenuItem
    Friend WithEvents mnuAddBox As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents mnuTopMost As ToolStripMenuItem
    Friend WithEvents chkDone As DataGridViewCheckBoxColumn
    Friend WithEvents txtValue As DataGridViewTextBoxColumn
    Friend WithEvents listID As DataGridViewTextBoxColumn
    Friend WithEvents itemID As DataGridViewTextBoxColumn
    Friend WithEvents ImageList As ImageList
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuExit As ToolStripMenuItem
    Friend WithEvents StatusStrip0 As StatusStrip
    Friend WithEvents lblItemAdded As ToolStripStatusLabel
    Friend WithEvents ToolStripSplitButton1 As ToolStripSplitButton
    Friend WithEvents SetAlarmToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblNotify As ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuRemove As ToolStripMenuItem
    Friend WithEvents mnuAdd As ToolStripMenuItem
    Friend WithEvents mnuSave As ToolStripMenuItem
End Class
