<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScreenCapture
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreenCapture))
        Me.btnTakeCapture = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDelay = New System.Windows.Forms.Button()
        Me.ContextMenuTimer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuDelay0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelay1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelay2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelay3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelay4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelay5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelay10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.timerCapture = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuTimer.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTakeCapture
        '
        Me.btnTakeCapture.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnTakeCapture.Image = CType(resources.GetObject("btnTakeCapture.Image"), System.Drawing.Image)
        Me.btnTakeCapture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTakeCapture.Location = New System.Drawing.Point(3, 3)
        Me.btnTakeCapture.Name = "btnTakeCapture"
        Me.btnTakeCapture.Size = New System.Drawing.Size(130, 67)
        Me.btnTakeCapture.TabIndex = 0
        Me.btnTakeCapture.Text = "Screen Capture"
        Me.btnTakeCapture.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTakeCapture.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(137, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(76, 67)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDelay
        '
        Me.btnDelay.ContextMenuStrip = Me.ContextMenuTimer
        Me.btnDelay.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnDelay.Location = New System.Drawing.Point(217, 3)
        Me.btnDelay.Name = "btnDelay"
        Me.btnDelay.Size = New System.Drawing.Size(76, 67)
        Me.btnDelay.TabIndex = 2
        Me.btnDelay.Text = "Delay"
        Me.btnDelay.UseVisualStyleBackColor = True
        '
        'ContextMenuTimer
        '
        Me.ContextMenuTimer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDelay0, Me.mnuDelay1, Me.mnuDelay2, Me.mnuDelay3, Me.mnuDelay4, Me.mnuDelay5, Me.mnuDelay10})
        Me.ContextMenuTimer.Name = "ContextMenuStrip1"
        Me.ContextMenuTimer.Size = New System.Drawing.Size(134, 158)
        '
        'mnuDelay0
        '
        Me.mnuDelay0.Checked = True
        Me.mnuDelay0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuDelay0.Name = "mnuDelay0"
        Me.mnuDelay0.Size = New System.Drawing.Size(133, 22)
        Me.mnuDelay0.Tag = "0"
        Me.mnuDelay0.Text = "No Delay"
        '
        'mnuDelay1
        '
        Me.mnuDelay1.Name = "mnuDelay1"
        Me.mnuDelay1.Size = New System.Drawing.Size(133, 22)
        Me.mnuDelay1.Tag = "1"
        Me.mnuDelay1.Text = "1 Second"
        '
        'mnuDelay2
        '
        Me.mnuDelay2.Name = "mnuDelay2"
        Me.mnuDelay2.Size = New System.Drawing.Size(133, 22)
        Me.mnuDelay2.Tag = "2"
        Me.mnuDelay2.Text = "2 Seconds"
        '
        'mnuDelay3
        '
        Me.mnuDelay3.Name = "mnuDelay3"
        Me.mnuDelay3.Size = New System.Drawing.Size(133, 22)
        Me.mnuDelay3.Tag = "3"
        Me.mnuDelay3.Text = "3 Seconds"
        '
        'mnuDelay4
        '
        Me.mnuDelay4.Name = "mnuDelay4"
        Me.mnuDelay4.Size = New System.Drawing.Size(133, 22)
        Me.mnuDelay4.Tag = "4"
        Me.mnuDelay4.Text = "4 Seconds"
        '
        'mnuDelay5
        '
        Me.mnuDelay5.Name = "mnuDelay5"
        Me.mnuDelay5.Size = New System.Drawing.Size(133, 22)
        Me.mnuDelay5.Tag = "5"
        Me.mnuDelay5.Text = "5 Seconds"
        '
        'mnuDelay10
        '
        Me.mnuDelay10.Name = "mnuDelay10"
        Me.mnuDelay10.Size = New System.Drawing.Size(133, 22)
        Me.mnuDelay10.Tag = "10"
        Me.mnuDelay10.Text = "10 Seconds"
        '
        'timerCapture
        '
        Me.timerCapture.Interval = 1
        '
        'frmScreenCapture
        '
        Me.AcceptButton = Me.btnTakeCapture
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 74)
        Me.Controls.Add(Me.btnDelay)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnTakeCapture)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmScreenCapture"
        Me.Text = "Screen Capture"
        Me.TopMost = True
        Me.ContextMenuTimer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnTakeCapture As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnDelay As System.Windows.Forms.Button
    Friend WithEvents ContextMenuTimer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDelay0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelay1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelay2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelay3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelay4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelay5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelay10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timerCapture As System.Windows.Forms.Timer
End Class
