<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmScreenArea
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
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCaptureArea = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWhite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBlack = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOrange = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNudge = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseLeftRightUpDownKeysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.rctCutOut = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCaptureArea, Me.mnuCancel, Me.ToolStripSeparator1, Me.mnuColor, Me.mnuNudge})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 138)
        '
        'mnuCaptureArea
        '
        Me.mnuCaptureArea.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCaptureArea.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.mnuCaptureArea.Name = "mnuCaptureArea"
        Me.mnuCaptureArea.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCaptureArea.Size = New System.Drawing.Size(180, 22)
        Me.mnuCaptureArea.Text = "Capture"
        '
        'mnuCancel
        '
        Me.mnuCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCancel.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.mnuCancel.Name = "mnuCancel"
        Me.mnuCancel.Size = New System.Drawing.Size(180, 22)
        Me.mnuCancel.Text = "Cancel"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'mnuColor
        '
        Me.mnuColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWhite, Me.mnuBlack, Me.mnuOrange})
        Me.mnuColor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuColor.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.mnuColor.Name = "mnuColor"
        Me.mnuColor.Size = New System.Drawing.Size(180, 22)
        Me.mnuColor.Text = "Color"
        '
        'mnuWhite
        '
        Me.mnuWhite.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.mnuWhite.Name = "mnuWhite"
        Me.mnuWhite.Size = New System.Drawing.Size(180, 22)
        Me.mnuWhite.Text = "White"
        '
        'mnuBlack
        '
        Me.mnuBlack.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.mnuBlack.Name = "mnuBlack"
        Me.mnuBlack.Size = New System.Drawing.Size(180, 22)
        Me.mnuBlack.Text = "Black"
        '
        'mnuOrange
        '
        Me.mnuOrange.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.mnuOrange.Name = "mnuOrange"
        Me.mnuOrange.Size = New System.Drawing.Size(180, 22)
        Me.mnuOrange.Text = "Orange"
        '
        'mnuNudge
        '
        Me.mnuNudge.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UseLeftRightUpDownKeysToolStripMenuItem})
        Me.mnuNudge.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNudge.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.mnuNudge.Name = "mnuNudge"
        Me.mnuNudge.Size = New System.Drawing.Size(180, 22)
        Me.mnuNudge.Text = "Nudge"
        '
        'UseLeftRightUpDownKeysToolStripMenuItem
        '
        Me.UseLeftRightUpDownKeysToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UseLeftRightUpDownKeysToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.UseLeftRightUpDownKeysToolStripMenuItem.Name = "UseLeftRightUpDownKeysToolStripMenuItem"
        Me.UseLeftRightUpDownKeysToolStripMenuItem.Size = New System.Drawing.Size(244, 22)
        Me.UseLeftRightUpDownKeysToolStripMenuItem.Text = "Use left, right, up, down keys"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.rctCutOut})
        Me.ShapeContainer1.Size = New System.Drawing.Size(401, 293)
        Me.ShapeContainer1.TabIndex = 1
        Me.ShapeContainer1.TabStop = False
        '
        'rctCutOut
        '
        Me.rctCutOut.BorderColor = System.Drawing.Color.Orange
        Me.rctCutOut.BorderStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.rctCutOut.BorderWidth = 4
        Me.rctCutOut.ContextMenuStrip = Me.ContextMenuStrip1
        Me.rctCutOut.Location = New System.Drawing.Point(66, 109)
        Me.rctCutOut.Name = "rctCutOut"
        Me.rctCutOut.Size = New System.Drawing.Size(147, 135)
        '
        'frmScreenArea
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(401, 293)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmScreenArea"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "frmArea"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents mnuCaptureArea As ToolStripMenuItem
    Friend WithEvents mnuCancel As ToolStripMenuItem
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents rctCutOut As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuColor As ToolStripMenuItem
    Friend WithEvents mnuWhite As ToolStripMenuItem
    Friend WithEvents mnuBlack As ToolStripMenuItem
    Friend WithEvents mnuOrange As ToolStripMenuItem
    Friend WithEvents mnuNudge As ToolStripMenuItem
    Friend WithEvents UseLeftRightUpDownKeysToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
