<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreDragDrop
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
        Me.rdoBasic = New System.Windows.Forms.RadioButton()
        Me.rdoEmail = New System.Windows.Forms.RadioButton()
        Me.rdoWebsite = New System.Windows.Forms.RadioButton()
        Me.rdoNote = New System.Windows.Forms.RadioButton()
        Me.rdoFile = New System.Windows.Forms.RadioButton()
        Me.rdoImage = New System.Windows.Forms.RadioButton()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rdoBasic
        '
        Me.rdoBasic.AutoSize = True
        Me.rdoBasic.Checked = True
        Me.rdoBasic.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rdoBasic.Location = New System.Drawing.Point(12, 21)
        Me.rdoBasic.Name = "rdoBasic"
        Me.rdoBasic.Size = New System.Drawing.Size(84, 21)
        Me.rdoBasic.TabIndex = 0
        Me.rdoBasic.TabStop = True
        Me.rdoBasic.Text = "Basic Item"
        Me.rdoBasic.UseVisualStyleBackColor = True
        '
        'rdoEmail
        '
        Me.rdoEmail.AutoSize = True
        Me.rdoEmail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rdoEmail.Location = New System.Drawing.Point(12, 54)
        Me.rdoEmail.Name = "rdoEmail"
        Me.rdoEmail.Size = New System.Drawing.Size(86, 21)
        Me.rdoEmail.TabIndex = 1
        Me.rdoEmail.Text = "Email Item"
        Me.rdoEmail.UseVisualStyleBackColor = True
        '
        'rdoWebsite
        '
        Me.rdoWebsite.AutoSize = True
        Me.rdoWebsite.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rdoWebsite.Location = New System.Drawing.Point(12, 87)
        Me.rdoWebsite.Name = "rdoWebsite"
        Me.rdoWebsite.Size = New System.Drawing.Size(101, 21)
        Me.rdoWebsite.TabIndex = 2
        Me.rdoWebsite.Text = "Website Item"
        Me.rdoWebsite.UseVisualStyleBackColor = True
        '
        'rdoNote
        '
        Me.rdoNote.AutoSize = True
        Me.rdoNote.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rdoNote.Location = New System.Drawing.Point(12, 120)
        Me.rdoNote.Name = "rdoNote"
        Me.rdoNote.Size = New System.Drawing.Size(84, 21)
        Me.rdoNote.TabIndex = 3
        Me.rdoNote.Text = "Note Item"
        Me.rdoNote.UseVisualStyleBackColor = True
        '
        'rdoFile
        '
        Me.rdoFile.AutoSize = True
        Me.rdoFile.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rdoFile.Location = New System.Drawing.Point(12, 153)
        Me.rdoFile.Name = "rdoFile"
        Me.rdoFile.Size = New System.Drawing.Size(74, 21)
        Me.rdoFile.TabIndex = 4
        Me.rdoFile.Text = "File Item"
        Me.rdoFile.UseVisualStyleBackColor = True
        '
        'rdoImage
        '
        Me.rdoImage.AutoSize = True
        Me.rdoImage.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rdoImage.Location = New System.Drawing.Point(12, 186)
        Me.rdoImage.Name = "rdoImage"
        Me.rdoImage.Size = New System.Drawing.Size(91, 21)
        Me.rdoImage.TabIndex = 5
        Me.rdoImage.Text = "Image Item"
        Me.rdoImage.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnOK.Location = New System.Drawing.Point(12, 232)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(101, 42)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(119, 232)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(101, 42)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmPreDragDrop
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(235, 295)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.rdoImage)
        Me.Controls.Add(Me.rdoFile)
        Me.Controls.Add(Me.rdoNote)
        Me.Controls.Add(Me.rdoWebsite)
        Me.Controls.Add(Me.rdoEmail)
        Me.Controls.Add(Me.rdoBasic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPreDragDrop"
        Me.Text = "Item Type "
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rdoBasic As System.Windows.Forms.RadioButton
    Friend WithEvents rdoEmail As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWebsite As System.Windows.Forms.RadioButton
    Friend WithEvents rdoNote As System.Windows.Forms.RadioButton
    Friend WithEvents rdoFile As System.Windows.Forms.RadioButton
    Friend WithEvents rdoImage As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
