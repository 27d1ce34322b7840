<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmManageCategories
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmManageCategories))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.dgvCategories = New System.Windows.Forms.DataGridView()
        Me.ContextMenuCategory = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuNewCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtNewName = New System.Windows.Forms.ToolStripTextBox()
        Me.Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOK = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSetFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.FontDialog = New System.Windows.Forms.FontDialog()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmArchive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmCat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mnuArchived = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuCategory.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnOK, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvCategories, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 86.41686!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.58314!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(281, 427)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'btnOK
        '
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOK.Location = New System.Drawing.Point(3, 381)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(134, 43)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'dgvCategories
        '
        Me.dgvCategories.AllowUserToAddRows = False
        Me.dgvCategories.AllowUserToResizeColumns = False
        Me.dgvCategories.AllowUserToResizeRows = False
        Me.dgvCategories.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCategories.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCategories.ColumnHeadersHeight = 50
        Me.dgvCategories.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCategories.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.clmArchive, Me.clmCat})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvCategories, 2)
        Me.dgvCategories.ContextMenuStrip = Me.ContextMenuCategory
        Me.dgvCategories.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCategories.Location = New System.Drawing.Point(3, 3)
        Me.dgvCategories.Name = "dgvCategories"
        Me.dgvCategories.RowHeadersVisible = False
        Me.dgvCategories.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.dgvCategories.RowTemplate.Height = 40
        Me.dgvCategories.Size = New System.Drawing.Size(275, 363)
        Me.dgvCategories.TabIndex = 1
        '
        'ContextMenuCategory
        '
        Me.ContextMenuCategory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNewCategory, Me.mnuDelete, Me.ToolStripSeparator1, Me.mnuSetFont, Me.mnuArchived})
        Me.ContextMenuCategory.Name = "ContextMenuStrip"
        Me.ContextMenuCategory.Size = New System.Drawing.Size(181, 142)
        '
        'mnuNewCategory
        '
        Me.mnuNewCategory.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.Separator1, Me.txtNewName, Me.Separator2, Me.mnuOK})
        Me.mnuNewCategory.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNewCategory.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnuNewCategory.Name = "mnuNewCategory"
        Me.mnuNewCategory.Size = New System.Drawing.Size(180, 22)
        Me.mnuNewCategory.Text = "New"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem1.Text = "New Cateogry"
        '
        'Separator1
        '
        Me.Separator1.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(227, 6)
        '
        'txtNewName
        '
        Me.txtNewName.AutoSize = False
        Me.txtNewName.BackColor = System.Drawing.SystemColors.Menu
        Me.txtNewName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNewName.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewName.Name = "txtNewName"
        Me.txtNewName.Size = New System.Drawing.Size(170, 25)
        Me.txtNewName.Text = "Enter new category..."
        '
        'Separator2
        '
        Me.Separator2.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Separator2.Name = "Separator2"
        Me.Separator2.Size = New System.Drawing.Size(227, 6)
        '
        'mnuOK
        '
        Me.mnuOK.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuOK.Name = "mnuOK"
        Me.mnuOK.Size = New System.Drawing.Size(230, 22)
        Me.mnuOK.Text = "OK"
        '
        'mnuDelete
        '
        Me.mnuDelete.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDelete.Margin = New System.Windows.Forms.Padding(0, 2, 0, 5)
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(180, 22)
        Me.mnuDelete.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'mnuSetFont
        '
        Me.mnuSetFont.Name = "mnuSetFont"
        Me.mnuSetFont.Size = New System.Drawing.Size(180, 22)
        Me.mnuSetFont.Text = "Set Font"
        Me.mnuSetFont.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(143, 381)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(135, 43)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'clmArchive
        '
        Me.clmArchive.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.clmArchive.HeaderText = "Include in Archived"
        Me.clmArchive.Name = "clmArchive"
        Me.clmArchive.Width = 70
        '
        'clmCat
        '
        Me.clmCat.HeaderText = "Category"
        Me.clmCat.Name = "clmCat"
        Me.clmCat.Width = 180
        '
        'mnuArchived
        '
        Me.mnuArchived.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mnuArchived.Image = CType(resources.GetObject("mnuArchived.Image"), System.Drawing.Image)
        Me.mnuArchived.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuArchived.Name = "mnuArchived"
        Me.mnuArchived.Size = New System.Drawing.Size(180, 22)
        Me.mnuArchived.Text = "Archived"
        '
        'frmManageCategories
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(305, 454)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmManageCategories"
        Me.Text = "Manage Categories"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvCategories, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuCategory.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnOK As Button
    Friend WithEvents dgvCategories As DataGridView
    Friend WithEvents btnCancel As Button
    Friend WithEvents ContextMenuCategory As ContextMenuStrip
    Friend WithEvents mnuNewCategory As ToolStripMenuItem
    Friend WithEvents mnuDelete As ToolStripMenuItem
    Friend WithEvents txtNewName As ToolStripTextBox
    Friend WithEvents mnuOK As ToolStripMenuItem
    Friend WithEvents Separator1 As ToolStripSeparator
    Friend WithEvents Separator2 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuSetFont As ToolStripMenuItem
    Friend WithEvents FontDialog As FontDialog
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents clmArchive As DataGridViewCheckBoxColumn
    Friend WithEvents clmCat As DataGridViewTextBoxColumn
    Friend WithEvents mnuArchived As ToolStripMenuItem
End Class
