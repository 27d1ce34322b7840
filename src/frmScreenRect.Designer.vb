<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmScreenRect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScreenRect))
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.sstMove = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmsOption = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNudge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.sstMove.SuspendLayout()
        Me.cmsOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOptions
        '
        Me.btnOptions.BackColor = System.Drawing.Color.White
        Me.btnOptions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnOptions.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOptions.FlatAppearance.BorderSize = 2
        Me.btnOptions.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOptions.Image = CType(resources.GetObject("btnOptions.Image"), System.Drawing.Image)
        Me.btnOptions.Location = New System.Drawing.Point(0, 0)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(36, 33)
        Me.btnOptions.TabIndex = 1
        Me.btnOptions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnOptions.UseVisualStyleBackColor = False
        '
        'sstMove
        '
        Me.sstMove.AutoSize = False
        Me.sstMove.BackColor = System.Drawing.Color.White
        Me.sstMove.Dock = System.Windows.Forms.DockStyle.None
        Me.sstMove.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sstMove.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.sstMove.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.sstMove.Location = New System.Drawing.Point(33, 0)
        Me.sstMove.Name = "sstMove"
        Me.sstMove.Size = New System.Drawing.Size(371, 33)
        Me.sstMove.TabIndex = 2
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 28)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'cmsOption
        '
        Me.cmsOption.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCapture, Me.mnuCancel, Me.ToolStripSeparator2, Me.mnuMove, Me.mnuNudge, Me.ToolStripSeparator1, Me.mnuHide})
        Me.cmsOption.Name = "cmsOption"
        Me.cmsOption.Size = New System.Drawing.Size(181, 148)
        '
        'mnuCapture
        '
        Me.mnuCapture.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCapture.Name = "mnuCapture"
        Me.mnuCapture.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCapture.Size = New System.Drawing.Size(180, 22)
        Me.mnuCapture.Text = "Capture"
        '
        'mnuCancel
        '
        Me.mnuCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuCancel.Name = "mnuCancel"
        Me.mnuCancel.Size = New System.Drawing.Size(180, 22)
        Me.mnuCancel.Text = "Cancel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'mnuMove
        '
        Me.mnuMove.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMove.Name = "mnuMove"
        Me.mnuMove.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mnuMove.Size = New System.Drawing.Size(180, 22)
        Me.mnuMove.Text = "Move"
        '
        'mnuNudge
        '
        Me.mnuNudge.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUp, Me.mnuDown, Me.mnuLeft, Me.mnuRight})
        Me.mnuNudge.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuNudge.Name = "mnuNudge"
        Me.mnuNudge.Size = New System.Drawing.Size(180, 22)
        Me.mnuNudge.Text = "Move One Step"
        '
        'mnuUp
        '
        Me.mnuUp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuUp.Image = CType(resources.GetObject("mnuUp.Image"), System.Drawing.Image)
        Me.mnuUp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuUp.Name = "mnuUp"
        Me.mnuUp.Size = New System.Drawing.Size(184, 26)
        Me.mnuUp.Text = "Up"
        '
        'mnuDown
        '
        Me.mnuDown.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuDown.Image = CType(resources.GetObject("mnuDown.Image"), System.Drawing.Image)
        Me.mnuDown.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuDown.Name = "mnuDown"
        Me.mnuDown.Size = New System.Drawing.Size(184, 26)
        Me.mnuDown.Text = "Down"
        '
        'mnuLeft
        '
        Me.mnuLeft.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLeft.Image = CType(resources.GetObject("mnuLeft.Image"), System.Drawing.Image)
        Me.mnuLeft.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.mnuLeft.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuLeft.Name = "mnuLeft"
        Me.mnuLeft.Size = New System.Drawing.Size(184, 26)
        Me.mnuLeft.Text = "Left"
        '
        'mnuRight
        '
        Me.mnuRight.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRight.Image = CType(resources.GetObject("mnuRight.Image"), System.Drawing.Image)
        Me.mnuRight.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuRight.Name = "mnuRight"
        Me.mnuRight.Size = New System.Drawing.Size(184, 26)
        Me.mnuRight.Text = "Right"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'mnuHide
        '
        Me.mnuHide.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuHide.Name = "mnuHide"
        Me.mnuHide.Size = New System.Drawing.Size(180, 22)
        Me.mnuHide.Text = "Hide"
        '
        'frmScreenRect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(416, 223)
        Me.ControlBox = False
        Me.Controls.Add(Me.sstMove)
        Me.Controls.Add(Me.btnOptions)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.KeyPreview = True
        Me.Name = "frmScreenRect"
        Me.TopMost = True
        Me.sstMove.ResumeLayout(False)
        Me.sstMove.PerformLayout()
        Me.cmsOption.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOptions As Button
    Friend WithEvents sstMove As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents cmsOption As ContextMenuStrip
    Friend WithEvents mnuMove As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuCapture As ToolStripMenuItem
    Friend WithEvents mnuCancel As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuHide As ToolStripMenuItem
    Friend WithEvents mnuNudge As ToolStripMenuItem
    Friend WithEvents mnuLeft As ToolStripMenuItem
    Friend WithEvents mnuRight As ToolStripMenuItem
    Friend WithEvents mnuUp As ToolStripMenuItem
    Friend WithEvents mnuDown As ToolStripMenuItem
End Class
