<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCutPaste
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Items")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Items")
        Me.trvCutPaste = New System.Windows.Forms.TreeView()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuTraverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.trvFinal = New System.Windows.Forms.TreeView()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'trvCutPaste
        '
        Me.trvCutPaste.CheckBoxes = True
        Me.trvCutPaste.Dock = System.Windows.Forms.DockStyle.Top
        Me.trvCutPaste.Location = New System.Drawing.Point(0, 24)
        Me.trvCutPaste.Name = "trvCutPaste"
        TreeNode1.Name = "Dir0"
        TreeNode1.Text = "Items"
        Me.trvCutPaste.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.trvCutPaste.Size = New System.Drawing.Size(354, 254)
        Me.trvCutPaste.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTraverse})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(354, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuTraverse
        '
        Me.mnuTraverse.Name = "mnuTraverse"
        Me.mnuTraverse.Size = New System.Drawing.Size(60, 20)
        Me.mnuTraverse.Text = "traverse"
        '
        'trvFinal
        '
        Me.trvFinal.Location = New System.Drawing.Point(0, 284)
        Me.trvFinal.Name = "trvFinal"
        TreeNode2.Name = "Dir0"
        TreeNode2.Text = "Items"
        Me.trvFinal.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2})
        Me.trvFinal.Size = New System.Drawing.Size(354, 251)
        Me.trvFinal.TabIndex = 2
        '
        'frmCutPaste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 527)
        Me.Controls.Add(Me.trvFinal)
        Me.Controls.Add(Me.trvCutPaste)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmCutPaste"
        Me.ShowInTaskbar = False
        Me.Text = "frmCutPaste"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents trvCutPaste As TreeView
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents mnuTraverse As ToolStripMenuItem
    Friend WithEvents trvFinal As TreeView
End Class
