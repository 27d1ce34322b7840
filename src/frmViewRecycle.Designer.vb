<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmViewRecycle
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Recycle Items")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewRecycle))
        Me.trvRecycle = New System.Windows.Forms.TreeView()
        Me.cmsRecycle = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsRecycle.SuspendLayout()
        Me.SuspendLayout()
        '
        'trvRecycle
        '
        Me.trvRecycle.ContextMenuStrip = Me.cmsRecycle
        Me.trvRecycle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvRecycle.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.trvRecycle.ItemHeight = 25
        Me.trvRecycle.LineColor = System.Drawing.Color.DimGray
        Me.trvRecycle.Location = New System.Drawing.Point(0, 0)
        Me.trvRecycle.Name = "trvRecycle"
        TreeNode1.Name = "Dir0"
        TreeNode1.Text = "Recycle Items"
        Me.trvRecycle.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.trvRecycle.Size = New System.Drawing.Size(297, 426)
        Me.trvRecycle.TabIndex = 0
        '
        'cmsRecycle
        '
        Me.cmsRecycle.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuDelete, Me.mnuDeleteAll})
        Me.cmsRecycle.Name = "cmsRecycle"
        Me.cmsRecycle.Size = New System.Drawing.Size(125, 70)
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(124, 22)
        Me.mnuOpen.Text = "Open"
        '
        'mnuDelete
        '
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(124, 22)
        Me.mnuDelete.Text = "Delete"
        '
        'mnuDeleteAll
        '
        Me.mnuDeleteAll.Name = "mnuDeleteAll"
        Me.mnuDeleteAll.Size = New System.Drawing.Size(124, 22)
        Me.mnuDeleteAll.Text = "Delete All"
        '
        'frmViewRecycle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(297, 426)
        Me.Controls.Add(Me.trvRecycle)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmViewRecycle"
        Me.Text = "Recycle Items"
        Me.TopMost = True
        Me.cmsRecycle.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents trvRecycle As TreeView
    Friend WithEvents cmsRecycle As ContextMenuStrip
    Friend WithEvents mnuOpen As ToolStripMenuItem
    Friend WithEvents mnuDelete As ToolStripMenuItem
    Friend WithEvents mnuDeleteAll As ToolStripMenuItem
End Class
