<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmOptions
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.FontDialog = New System.Windows.Forms.FontDialog()
    Me.tbpErrors = New System.Windows.Forms.TabPage()
    Me.GroupBox17 = New System.Windows.Forms.GroupBox()
    Me.btnRepairDB = New System.Windows.Forms.Button()
    Me.GroupBox13 = New System.Windows.Forms.GroupBox()
    Me.txtMessage = New System.Windows.Forms.TextBox()
    Me.btnSend = New System.Windows.Forms.Button()
    Me.tbpBackups = New System.Windows.Forms.TabPage()
    Me.GroupBox12 = New System.Windows.Forms.GroupBox()
    Me.btnViewExport = New System.Windows.Forms.Button()
    Me.btnExport = New System.Windows.Forms.Button()
    Me.GroupBox11 = New System.Windows.Forms.GroupBox()
    Me.btnRestoreBackup = New System.Windows.Forms.Button()
    Me.btnViewBackup = New System.Windows.Forms.Button()
    Me.btnBackupNow = New System.Windows.Forms.Button()
    Me.tbpPrivacy = New System.Windows.Forms.TabPage()
    Me.GroupBox6 = New System.Windows.Forms.GroupBox()
    Me.cmbHideArchives = New System.Windows.Forms.ComboBox()
    Me.GroupBox5 = New System.Windows.Forms.GroupBox()
    Me.cmbShowToolTip = New System.Windows.Forms.ComboBox()
    Me.tbpClipboard = New System.Windows.Forms.TabPage()
    Me.pnlClipBoard = New System.Windows.Forms.Panel()
    Me.GroupBox14 = New System.Windows.Forms.GroupBox()
    Me.cmbSortDirection = New System.Windows.Forms.ComboBox()
    Me.cmbSortParameter = New System.Windows.Forms.ComboBox()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.txtClipItems = New System.Windows.Forms.MaskedTextBox()
    Me.tbpGeneral = New System.Windows.Forms.TabPage()
    Me.GroupBox18 = New System.Windows.Forms.GroupBox()
    Me.txtRoot = New System.Windows.Forms.TextBox()
    Me.GroupBox16 = New System.Windows.Forms.GroupBox()
    Me.txtHotkey2 = New System.Windows.Forms.TextBox()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.lblFont = New System.Windows.Forms.Label()
    Me.btnFont = New System.Windows.Forms.Button()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.cmbKey1 = New System.Windows.Forms.ComboBox()
    Me.tbpOptions = New System.Windows.Forms.TabControl()
    Me.tbpFavorites = New System.Windows.Forms.TabPage()
    Me.pnlFavorites = New System.Windows.Forms.Panel()
    Me.GroupBox7 = New System.Windows.Forms.GroupBox()
    Me.btnOrganize = New System.Windows.Forms.Button()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.txtnFavorites = New System.Windows.Forms.MaskedTextBox()
    Me.GroupBox8 = New System.Windows.Forms.GroupBox()
    Me.cmbShowFavorites = New System.Windows.Forms.ComboBox()
    Me.tbpImages = New System.Windows.Forms.TabPage()
    Me.GroupBox10 = New System.Windows.Forms.GroupBox()
    Me.lblCaptureSize = New System.Windows.Forms.Label()
    Me.lblCopiedSize = New System.Windows.Forms.Label()
    Me.btnOpenScreenCaptures = New System.Windows.Forms.Button()
    Me.btnOpenImageLocation = New System.Windows.Forms.Button()
    Me.tbpScreenShot = New System.Windows.Forms.TabPage()
    Me.pnlScreenCapture = New System.Windows.Forms.Panel()
    Me.GroupBox9 = New System.Windows.Forms.GroupBox()
    Me.cmbScreenArea = New System.Windows.Forms.ComboBox()
    Me.GroupBox15 = New System.Windows.Forms.GroupBox()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.cmbColors = New System.Windows.Forms.ComboBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.cmbBorder = New System.Windows.Forms.ComboBox()
    Me.tbpPasswords = New System.Windows.Forms.TabPage()
    Me.pnlPasswords = New System.Windows.Forms.Panel()
    Me.grpPasswords = New System.Windows.Forms.GroupBox()
    Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
    Me.mnuCheckAllPswd = New System.Windows.Forms.ToolStripMenuItem()
    Me.mnuClearAllPswd = New System.Windows.Forms.ToolStripMenuItem()
    Me.lblSymbols = New System.Windows.Forms.Label()
    Me.c28 = New System.Windows.Forms.CheckBox()
    Me.c27 = New System.Windows.Forms.CheckBox()
    Me.c26 = New System.Windows.Forms.CheckBox()
    Me.c25 = New System.Windows.Forms.CheckBox()
    Me.c24 = New System.Windows.Forms.CheckBox()
    Me.c23 = New System.Windows.Forms.CheckBox()
    Me.c22 = New System.Windows.Forms.CheckBox()
    Me.c21 = New System.Windows.Forms.CheckBox()
    Me.c20 = New System.Windows.Forms.CheckBox()
    Me.c19 = New System.Windows.Forms.CheckBox()
    Me.c18 = New System.Windows.Forms.CheckBox()
    Me.c17 = New System.Windows.Forms.CheckBox()
    Me.c16 = New System.Windows.Forms.CheckBox()
    Me.c15 = New System.Windows.Forms.CheckBox()
    Me.c14 = New System.Windows.Forms.CheckBox()
    Me.c13 = New System.Windows.Forms.CheckBox()
    Me.c12 = New System.Windows.Forms.CheckBox()
    Me.c11 = New System.Windows.Forms.CheckBox()
    Me.c10 = New System.Windows.Forms.CheckBox()
    Me.c9 = New System.Windows.Forms.CheckBox()
    Me.c8 = New System.Windows.Forms.CheckBox()
    Me.c7 = New System.Windows.Forms.CheckBox()
    Me.c6 = New System.Windows.Forms.CheckBox()
    Me.c5 = New System.Windows.Forms.CheckBox()
    Me.c4 = New System.Windows.Forms.CheckBox()
    Me.c3 = New System.Windows.Forms.CheckBox()
    Me.c2 = New System.Windows.Forms.CheckBox()
    Me.c1 = New System.Windows.Forms.CheckBox()
    Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
    Me.btnApply = New System.Windows.Forms.Button()
    Me.tbpErrors.SuspendLayout()
    Me.GroupBox17.SuspendLayout()
    Me.GroupBox13.SuspendLayout()
    Me.tbpBackups.SuspendLayout()
    Me.GroupBox12.SuspendLayout()
    Me.GroupBox11.SuspendLayout()
    Me.tbpPrivacy.SuspendLayout()
    Me.GroupBox6.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.tbpClipboard.SuspendLayout()
    Me.pnlClipBoard.SuspendLayout()
    Me.GroupBox14.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.tbpGeneral.SuspendLayout()
    Me.GroupBox18.SuspendLayout()
    Me.GroupBox16.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.tbpOptions.SuspendLayout()
    Me.tbpFavorites.SuspendLayout()
    Me.pnlFavorites.SuspendLayout()
    Me.GroupBox7.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox8.SuspendLayout()
    Me.tbpImages.SuspendLayout()
    Me.GroupBox10.SuspendLayout()
    Me.tbpScreenShot.SuspendLayout()
    Me.pnlScreenCapture.SuspendLayout()
    Me.GroupBox9.SuspendLayout()
    Me.GroupBox15.SuspendLayout()
    Me.tbpPasswords.SuspendLayout()
    Me.pnlPasswords.SuspendLayout()
    Me.grpPasswords.SuspendLayout()
    Me.ContextMenuStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'btnCancel
    '
    Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnCancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.btnCancel.Location = New System.Drawing.Point(185, 405)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(160, 40)
    Me.btnCancel.TabIndex = 18
    Me.btnCancel.Text = "Exit"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'FontDialog
    '
    Me.FontDialog.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.FontDialog.FontMustExist = True
    '
    'tbpErrors
    '
    Me.tbpErrors.Controls.Add(Me.GroupBox17)
    Me.tbpErrors.Controls.Add(Me.GroupBox13)
    Me.tbpErrors.Location = New System.Drawing.Point(4, 48)
    Me.tbpErrors.Name = "tbpErrors"
    Me.tbpErrors.Padding = New System.Windows.Forms.Padding(3)
    Me.tbpErrors.Size = New System.Drawing.Size(330, 335)
    Me.tbpErrors.TabIndex = 5
    Me.tbpErrors.Text = "Errors"
    Me.tbpErrors.UseVisualStyleBackColor = True
    '
    'GroupBox17
    '
    Me.GroupBox17.Controls.Add(Me.btnRepairDB)
    Me.GroupBox17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox17.Location = New System.Drawing.Point(15, 183)
    Me.GroupBox17.Name = "GroupBox17"
    Me.GroupBox17.Size = New System.Drawing.Size(291, 85)
    Me.GroupBox17.TabIndex = 26
    Me.GroupBox17.TabStop = False
    Me.GroupBox17.Text = "Compact and Repair Database"
    Me.GroupBox17.Visible = False
    '
    'btnRepairDB
    '
    Me.btnRepairDB.Location = New System.Drawing.Point(25, 33)
    Me.btnRepairDB.Name = "btnRepairDB"
    Me.btnRepairDB.Size = New System.Drawing.Size(238, 32)
    Me.btnRepairDB.TabIndex = 0
    Me.btnRepairDB.Text = "Repair Database"
    Me.btnRepairDB.UseVisualStyleBackColor = True
    Me.btnRepairDB.Visible = False
    '
    'GroupBox13
    '
    Me.GroupBox13.Controls.Add(Me.txtMessage)
    Me.GroupBox13.Controls.Add(Me.btnSend)
    Me.GroupBox13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox13.Location = New System.Drawing.Point(15, 18)
    Me.GroupBox13.Name = "GroupBox13"
    Me.GroupBox13.Size = New System.Drawing.Size(291, 146)
    Me.GroupBox13.TabIndex = 25
    Me.GroupBox13.TabStop = False
    Me.GroupBox13.Text = "Send Error Log"
    '
    'txtMessage
    '
    Me.txtMessage.Location = New System.Drawing.Point(25, 24)
    Me.txtMessage.Multiline = True
    Me.txtMessage.Name = "txtMessage"
    Me.txtMessage.Size = New System.Drawing.Size(238, 69)
    Me.txtMessage.TabIndex = 1
    Me.txtMessage.Text = "Add message here..."
    '
    'btnSend
    '
    Me.btnSend.Location = New System.Drawing.Point(25, 99)
    Me.btnSend.Name = "btnSend"
    Me.btnSend.Size = New System.Drawing.Size(238, 32)
    Me.btnSend.TabIndex = 0
    Me.btnSend.Text = "Send Log"
    Me.btnSend.UseVisualStyleBackColor = True
    '
    'tbpBackups
    '
    Me.tbpBackups.Controls.Add(Me.GroupBox12)
    Me.tbpBackups.Controls.Add(Me.GroupBox11)
    Me.tbpBackups.Location = New System.Drawing.Point(4, 48)
    Me.tbpBackups.Name = "tbpBackups"
    Me.tbpBackups.Padding = New System.Windows.Forms.Padding(3)
    Me.tbpBackups.Size = New System.Drawing.Size(330, 335)
    Me.tbpBackups.TabIndex = 4
    Me.tbpBackups.Text = "Backups"
    Me.tbpBackups.UseVisualStyleBackColor = True
    '
    'GroupBox12
    '
    Me.GroupBox12.Controls.Add(Me.btnViewExport)
    Me.GroupBox12.Controls.Add(Me.btnExport)
    Me.GroupBox12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox12.Location = New System.Drawing.Point(15, 180)
    Me.GroupBox12.Name = "GroupBox12"
    Me.GroupBox12.Size = New System.Drawing.Size(291, 112)
    Me.GroupBox12.TabIndex = 26
    Me.GroupBox12.TabStop = False
    Me.GroupBox12.Text = "Export to Text FIle"
    '
    'btnViewExport
    '
    Me.btnViewExport.Location = New System.Drawing.Point(22, 62)
    Me.btnViewExport.Name = "btnViewExport"
    Me.btnViewExport.Size = New System.Drawing.Size(241, 32)
    Me.btnViewExport.TabIndex = 1
    Me.btnViewExport.Text = "Open File"
    Me.btnViewExport.UseVisualStyleBackColor = True
    '
    'btnExport
    '
    Me.btnExport.Location = New System.Drawing.Point(22, 24)
    Me.btnExport.Name = "btnExport"
    Me.btnExport.Size = New System.Drawing.Size(241, 32)
    Me.btnExport.TabIndex = 0
    Me.btnExport.Text = "Export Now"
    Me.btnExport.UseVisualStyleBackColor = True
    '
    'GroupBox11
    '
    Me.GroupBox11.Controls.Add(Me.btnRestoreBackup)
    Me.GroupBox11.Controls.Add(Me.btnViewBackup)
    Me.GroupBox11.Controls.Add(Me.btnBackupNow)
    Me.GroupBox11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox11.Location = New System.Drawing.Point(15, 18)
    Me.GroupBox11.Name = "GroupBox11"
    Me.GroupBox11.Size = New System.Drawing.Size(291, 152)
    Me.GroupBox11.TabIndex = 25
    Me.GroupBox11.TabStop = False
    Me.GroupBox11.Text = "Backup"
    '
    'btnRestoreBackup
    '
    Me.btnRestoreBackup.Location = New System.Drawing.Point(22, 100)
    Me.btnRestoreBackup.Name = "btnRestoreBackup"
    Me.btnRestoreBackup.Size = New System.Drawing.Size(251, 32)
    Me.btnRestoreBackup.TabIndex = 0
    Me.btnRestoreBackup.Text = "Restore Backup"
    Me.btnRestoreBackup.UseVisualStyleBackColor = True
    '
    'btnViewBackup
    '
    Me.btnViewBackup.Location = New System.Drawing.Point(22, 62)
    Me.btnViewBackup.Name = "btnViewBackup"
    Me.btnViewBackup.Size = New System.Drawing.Size(251, 32)
    Me.btnViewBackup.TabIndex = 1
    Me.btnViewBackup.Text = "View Backup"
    Me.btnViewBackup.UseVisualStyleBackColor = True
    '
    'btnBackupNow
    '
    Me.btnBackupNow.Location = New System.Drawing.Point(22, 24)
    Me.btnBackupNow.Name = "btnBackupNow"
    Me.btnBackupNow.Size = New System.Drawing.Size(251, 32)
    Me.btnBackupNow.TabIndex = 0
    Me.btnBackupNow.Text = "Backup Now"
    Me.btnBackupNow.UseVisualStyleBackColor = True
    '
    'tbpPrivacy
    '
    Me.tbpPrivacy.Controls.Add(Me.GroupBox6)
    Me.tbpPrivacy.Controls.Add(Me.GroupBox5)
    Me.tbpPrivacy.Location = New System.Drawing.Point(4, 48)
    Me.tbpPrivacy.Name = "tbpPrivacy"
    Me.tbpPrivacy.Padding = New System.Windows.Forms.Padding(3)
    Me.tbpPrivacy.Size = New System.Drawing.Size(330, 335)
    Me.tbpPrivacy.TabIndex = 2
    Me.tbpPrivacy.Text = "Privacy"
    Me.tbpPrivacy.UseVisualStyleBackColor = True
    '
    'GroupBox6
    '
    Me.GroupBox6.Controls.Add(Me.cmbHideArchives)
    Me.GroupBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox6.Location = New System.Drawing.Point(15, 97)
    Me.GroupBox6.Name = "GroupBox6"
    Me.GroupBox6.Size = New System.Drawing.Size(291, 73)
    Me.GroupBox6.TabIndex = 28
    Me.GroupBox6.TabStop = False
    Me.GroupBox6.Text = "Hide Archived Folders "
    '
    'cmbHideArchives
    '
    Me.cmbHideArchives.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbHideArchives.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.cmbHideArchives.FormattingEnabled = True
    Me.cmbHideArchives.Items.AddRange(New Object() {"No", "Yes"})
    Me.cmbHideArchives.Location = New System.Drawing.Point(33, 28)
    Me.cmbHideArchives.Name = "cmbHideArchives"
    Me.cmbHideArchives.Size = New System.Drawing.Size(118, 28)
    Me.cmbHideArchives.TabIndex = 0
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.cmbShowToolTip)
    Me.GroupBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox5.Location = New System.Drawing.Point(15, 18)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(291, 73)
    Me.GroupBox5.TabIndex = 23
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "Show Item Tool Tip"
    '
    'cmbShowToolTip
    '
    Me.cmbShowToolTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbShowToolTip.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.cmbShowToolTip.FormattingEnabled = True
    Me.cmbShowToolTip.Items.AddRange(New Object() {"No", "Yes"})
    Me.cmbShowToolTip.Location = New System.Drawing.Point(33, 28)
    Me.cmbShowToolTip.Name = "cmbShowToolTip"
    Me.cmbShowToolTip.Size = New System.Drawing.Size(118, 28)
    Me.cmbShowToolTip.TabIndex = 0
    '
    'tbpClipboard
    '
    Me.tbpClipboard.Controls.Add(Me.pnlClipBoard)
    Me.tbpClipboard.Location = New System.Drawing.Point(4, 48)
    Me.tbpClipboard.Name = "tbpClipboard"
    Me.tbpClipboard.Padding = New System.Windows.Forms.Padding(3)
    Me.tbpClipboard.Size = New System.Drawing.Size(330, 335)
    Me.tbpClipboard.TabIndex = 1
    Me.tbpClipboard.Text = "Clipboard"
    Me.tbpClipboard.UseVisualStyleBackColor = True
    '
    'pnlClipBoard
    '
    Me.pnlClipBoard.Controls.Add(Me.GroupBox14)
    Me.pnlClipBoard.Controls.Add(Me.GroupBox3)
    Me.pnlClipBoard.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlClipBoard.Location = New System.Drawing.Point(3, 3)
    Me.pnlClipBoard.Name = "pnlClipBoard"
    Me.pnlClipBoard.Size = New System.Drawing.Size(324, 200)
    Me.pnlClipBoard.TabIndex = 39
    '
    'GroupBox14
    '
    Me.GroupBox14.Controls.Add(Me.cmbSortDirection)
    Me.GroupBox14.Controls.Add(Me.cmbSortParameter)
    Me.GroupBox14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox14.Location = New System.Drawing.Point(15, 92)
    Me.GroupBox14.Name = "GroupBox14"
    Me.GroupBox14.Size = New System.Drawing.Size(280, 73)
    Me.GroupBox14.TabIndex = 31
    Me.GroupBox14.TabStop = False
    Me.GroupBox14.Text = "Initial Sort"
    '
    'cmbSortDirection
    '
    Me.cmbSortDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbSortDirection.FormattingEnabled = True
    Me.cmbSortDirection.Items.AddRange(New Object() {"A - Z", "Z - A"})
    Me.cmbSortDirection.Location = New System.Drawing.Point(127, 28)
    Me.cmbSortDirection.Name = "cmbSortDirection"
    Me.cmbSortDirection.Size = New System.Drawing.Size(58, 25)
    Me.cmbSortDirection.TabIndex = 1
    '
    'cmbSortParameter
    '
    Me.cmbSortParameter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbSortParameter.FormattingEnabled = True
    Me.cmbSortParameter.Items.AddRange(New Object() {"Date", "Text", "Type"})
    Me.cmbSortParameter.Location = New System.Drawing.Point(33, 28)
    Me.cmbSortParameter.Name = "cmbSortParameter"
    Me.cmbSortParameter.Size = New System.Drawing.Size(76, 25)
    Me.cmbSortParameter.TabIndex = 0
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.txtClipItems)
    Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox3.Location = New System.Drawing.Point(15, 13)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(280, 73)
    Me.GroupBox3.TabIndex = 30
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Clipboard Items Stored"
    '
    'txtClipItems
    '
    Me.txtClipItems.Location = New System.Drawing.Point(33, 28)
    Me.txtClipItems.Mask = "###"
    Me.txtClipItems.Name = "txtClipItems"
    Me.txtClipItems.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
    Me.txtClipItems.Size = New System.Drawing.Size(81, 25)
    Me.txtClipItems.TabIndex = 0
    '
    'tbpGeneral
    '
    Me.tbpGeneral.Controls.Add(Me.GroupBox18)
    Me.tbpGeneral.Controls.Add(Me.GroupBox16)
    Me.tbpGeneral.Controls.Add(Me.GroupBox4)
    Me.tbpGeneral.Controls.Add(Me.GroupBox1)
    Me.tbpGeneral.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.tbpGeneral.Location = New System.Drawing.Point(4, 48)
    Me.tbpGeneral.Name = "tbpGeneral"
    Me.tbpGeneral.Padding = New System.Windows.Forms.Padding(3)
    Me.tbpGeneral.Size = New System.Drawing.Size(330, 335)
    Me.tbpGeneral.TabIndex = 0
    Me.tbpGeneral.Text = "General"
    Me.tbpGeneral.UseVisualStyleBackColor = True
    '
    'GroupBox18
    '
    Me.GroupBox18.Controls.Add(Me.txtRoot)
    Me.GroupBox18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox18.Location = New System.Drawing.Point(18, 251)
    Me.GroupBox18.Name = "GroupBox18"
    Me.GroupBox18.Size = New System.Drawing.Size(291, 74)
    Me.GroupBox18.TabIndex = 26
    Me.GroupBox18.TabStop = False
    Me.GroupBox18.Text = "Root Item"
    '
    'txtRoot
    '
    Me.txtRoot.Location = New System.Drawing.Point(25, 34)
    Me.txtRoot.Name = "txtRoot"
    Me.txtRoot.Size = New System.Drawing.Size(164, 25)
    Me.txtRoot.TabIndex = 0
    '
    'GroupBox16
    '
    Me.GroupBox16.Controls.Add(Me.txtHotkey2)
    Me.GroupBox16.Controls.Add(Me.Label7)
    Me.GroupBox16.Controls.Add(Me.Label6)
    Me.GroupBox16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox16.Location = New System.Drawing.Point(18, 92)
    Me.GroupBox16.Name = "GroupBox16"
    Me.GroupBox16.Size = New System.Drawing.Size(291, 74)
    Me.GroupBox16.TabIndex = 25
    Me.GroupBox16.TabStop = False
    Me.GroupBox16.Text = "Paste Item"
    '
    'txtHotkey2
    '
    Me.txtHotkey2.Enabled = False
    Me.txtHotkey2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.txtHotkey2.Location = New System.Drawing.Point(135, 24)
    Me.txtHotkey2.Name = "txtHotkey2"
    Me.txtHotkey2.Size = New System.Drawing.Size(48, 27)
    Me.txtHotkey2.TabIndex = 12
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.Location = New System.Drawing.Point(94, 32)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(19, 20)
    Me.Label7.TabIndex = 10
    Me.Label7.Text = "+"
    Me.Label7.UseWaitCursor = True
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.Label6.Location = New System.Drawing.Point(20, 32)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(75, 20)
    Me.Label6.TabIndex = 8
    Me.Label6.Text = "CONTROL"
    Me.Label6.UseWaitCursor = True
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.lblFont)
    Me.GroupBox4.Controls.Add(Me.btnFont)
    Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox4.Location = New System.Drawing.Point(18, 169)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(291, 74)
    Me.GroupBox4.TabIndex = 23
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Main Font"
    '
    'lblFont
    '
    Me.lblFont.AutoSize = True
    Me.lblFont.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.lblFont.Location = New System.Drawing.Point(21, 32)
    Me.lblFont.Name = "lblFont"
    Me.lblFont.Size = New System.Drawing.Size(53, 20)
    Me.lblFont.TabIndex = 3
    Me.lblFont.Text = "Label8"
    '
    'btnFont
    '
    Me.btnFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnFont.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.btnFont.Location = New System.Drawing.Point(223, 24)
    Me.btnFont.Name = "btnFont"
    Me.btnFont.Size = New System.Drawing.Size(52, 31)
    Me.btnFont.TabIndex = 2
    Me.btnFont.Text = "Font"
    Me.btnFont.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.cmbKey1)
    Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox1.Location = New System.Drawing.Point(18, 18)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(291, 74)
    Me.GroupBox1.TabIndex = 20
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Window from Tray"
    Me.GroupBox1.UseWaitCursor = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.Label1.Location = New System.Drawing.Point(20, 32)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(33, 20)
    Me.Label1.TabIndex = 7
    Me.Label1.Text = "ALT"
    Me.Label1.UseWaitCursor = True
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(94, 32)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(19, 20)
    Me.Label2.TabIndex = 6
    Me.Label2.Text = "+"
    Me.Label2.UseWaitCursor = True
    '
    'cmbKey1
    '
    Me.cmbKey1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbKey1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.cmbKey1.FormattingEnabled = True
    Me.cmbKey1.Items.AddRange(New Object() {"F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8", "F9", "F10", "F11", "F12"})
    Me.cmbKey1.Location = New System.Drawing.Point(135, 29)
    Me.cmbKey1.Name = "cmbKey1"
    Me.cmbKey1.Size = New System.Drawing.Size(54, 28)
    Me.cmbKey1.TabIndex = 5
    Me.cmbKey1.UseWaitCursor = True
    '
    'tbpOptions
    '
    Me.tbpOptions.CausesValidation = False
    Me.tbpOptions.Controls.Add(Me.tbpGeneral)
    Me.tbpOptions.Controls.Add(Me.tbpFavorites)
    Me.tbpOptions.Controls.Add(Me.tbpPrivacy)
    Me.tbpOptions.Controls.Add(Me.tbpBackups)
    Me.tbpOptions.Controls.Add(Me.tbpImages)
    Me.tbpOptions.Controls.Add(Me.tbpClipboard)
    Me.tbpOptions.Controls.Add(Me.tbpScreenShot)
    Me.tbpOptions.Controls.Add(Me.tbpPasswords)
    Me.tbpOptions.Controls.Add(Me.tbpErrors)
    Me.tbpOptions.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.tbpOptions.Location = New System.Drawing.Point(12, 12)
    Me.tbpOptions.Multiline = True
    Me.tbpOptions.Name = "tbpOptions"
    Me.tbpOptions.SelectedIndex = 0
    Me.tbpOptions.Size = New System.Drawing.Size(338, 387)
    Me.tbpOptions.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
    Me.tbpOptions.TabIndex = 23
    '
    'tbpFavorites
    '
    Me.tbpFavorites.Controls.Add(Me.pnlFavorites)
    Me.tbpFavorites.Location = New System.Drawing.Point(4, 48)
    Me.tbpFavorites.Name = "tbpFavorites"
    Me.tbpFavorites.Size = New System.Drawing.Size(330, 335)
    Me.tbpFavorites.TabIndex = 7
    Me.tbpFavorites.Text = "Favorites"
    Me.tbpFavorites.UseVisualStyleBackColor = True
    '
    'pnlFavorites
    '
    Me.pnlFavorites.Controls.Add(Me.GroupBox7)
    Me.pnlFavorites.Controls.Add(Me.GroupBox2)
    Me.pnlFavorites.Controls.Add(Me.GroupBox8)
    Me.pnlFavorites.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlFavorites.Location = New System.Drawing.Point(0, 0)
    Me.pnlFavorites.Name = "pnlFavorites"
    Me.pnlFavorites.Size = New System.Drawing.Size(330, 271)
    Me.pnlFavorites.TabIndex = 41
    '
    'GroupBox7
    '
    Me.GroupBox7.Controls.Add(Me.btnOrganize)
    Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox7.Location = New System.Drawing.Point(15, 178)
    Me.GroupBox7.Name = "GroupBox7"
    Me.GroupBox7.Size = New System.Drawing.Size(277, 78)
    Me.GroupBox7.TabIndex = 34
    Me.GroupBox7.TabStop = False
    Me.GroupBox7.Text = "Organize Favorites"
    '
    'btnOrganize
    '
    Me.btnOrganize.Location = New System.Drawing.Point(38, 28)
    Me.btnOrganize.Name = "btnOrganize"
    Me.btnOrganize.Size = New System.Drawing.Size(147, 32)
    Me.btnOrganize.TabIndex = 0
    Me.btnOrganize.Text = "Organize Favorites"
    Me.btnOrganize.UseVisualStyleBackColor = True
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.txtnFavorites)
    Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox2.Location = New System.Drawing.Point(15, 93)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(277, 78)
    Me.GroupBox2.TabIndex = 33
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Number of Favorites"
    '
    'txtnFavorites
    '
    Me.txtnFavorites.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.txtnFavorites.Location = New System.Drawing.Point(38, 28)
    Me.txtnFavorites.Mask = "##"
    Me.txtnFavorites.Name = "txtnFavorites"
    Me.txtnFavorites.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
    Me.txtnFavorites.Size = New System.Drawing.Size(89, 25)
    Me.txtnFavorites.TabIndex = 1
    '
    'GroupBox8
    '
    Me.GroupBox8.Controls.Add(Me.cmbShowFavorites)
    Me.GroupBox8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox8.Location = New System.Drawing.Point(15, 13)
    Me.GroupBox8.Name = "GroupBox8"
    Me.GroupBox8.Size = New System.Drawing.Size(277, 73)
    Me.GroupBox8.TabIndex = 32
    Me.GroupBox8.TabStop = False
    Me.GroupBox8.Text = "Show Favorites"
    '
    'cmbShowFavorites
    '
    Me.cmbShowFavorites.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbShowFavorites.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.cmbShowFavorites.FormattingEnabled = True
    Me.cmbShowFavorites.Items.AddRange(New Object() {"No", "Yes"})
    Me.cmbShowFavorites.Location = New System.Drawing.Point(38, 28)
    Me.cmbShowFavorites.Name = "cmbShowFavorites"
    Me.cmbShowFavorites.Size = New System.Drawing.Size(89, 28)
    Me.cmbShowFavorites.TabIndex = 0
    '
    'tbpImages
    '
    Me.tbpImages.Controls.Add(Me.GroupBox10)
    Me.tbpImages.Location = New System.Drawing.Point(4, 48)
    Me.tbpImages.Name = "tbpImages"
    Me.tbpImages.Padding = New System.Windows.Forms.Padding(3)
    Me.tbpImages.Size = New System.Drawing.Size(330, 335)
    Me.tbpImages.TabIndex = 6
    Me.tbpImages.Text = "Images"
    Me.tbpImages.UseVisualStyleBackColor = True
    '
    'GroupBox10
    '
    Me.GroupBox10.Controls.Add(Me.lblCaptureSize)
    Me.GroupBox10.Controls.Add(Me.lblCopiedSize)
    Me.GroupBox10.Controls.Add(Me.btnOpenScreenCaptures)
    Me.GroupBox10.Controls.Add(Me.btnOpenImageLocation)
    Me.GroupBox10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox10.Location = New System.Drawing.Point(17, 18)
    Me.GroupBox10.Name = "GroupBox10"
    Me.GroupBox10.Size = New System.Drawing.Size(291, 122)
    Me.GroupBox10.TabIndex = 26
    Me.GroupBox10.TabStop = False
    Me.GroupBox10.Text = "Manage Images"
    '
    'lblCaptureSize
    '
    Me.lblCaptureSize.AutoSize = True
    Me.lblCaptureSize.Location = New System.Drawing.Point(157, 77)
    Me.lblCaptureSize.Name = "lblCaptureSize"
    Me.lblCaptureSize.Size = New System.Drawing.Size(39, 17)
    Me.lblCaptureSize.TabIndex = 3
    Me.lblCaptureSize.Text = "N / A"
    '
    'lblCopiedSize
    '
    Me.lblCopiedSize.AutoSize = True
    Me.lblCopiedSize.Location = New System.Drawing.Point(157, 40)
    Me.lblCopiedSize.Name = "lblCopiedSize"
    Me.lblCopiedSize.Size = New System.Drawing.Size(39, 17)
    Me.lblCopiedSize.TabIndex = 2
    Me.lblCopiedSize.Text = "N / A"
    '
    'btnOpenScreenCaptures
    '
    Me.btnOpenScreenCaptures.Location = New System.Drawing.Point(25, 69)
    Me.btnOpenScreenCaptures.Name = "btnOpenScreenCaptures"
    Me.btnOpenScreenCaptures.Size = New System.Drawing.Size(126, 32)
    Me.btnOpenScreenCaptures.TabIndex = 1
    Me.btnOpenScreenCaptures.Text = "Screen Captures"
    Me.btnOpenScreenCaptures.UseVisualStyleBackColor = True
    '
    'btnOpenImageLocation
    '
    Me.btnOpenImageLocation.Location = New System.Drawing.Point(25, 32)
    Me.btnOpenImageLocation.Name = "btnOpenImageLocation"
    Me.btnOpenImageLocation.Size = New System.Drawing.Size(126, 32)
    Me.btnOpenImageLocation.TabIndex = 0
    Me.btnOpenImageLocation.Text = "Copied Images"
    Me.btnOpenImageLocation.UseVisualStyleBackColor = True
    '
    'tbpScreenShot
    '
    Me.tbpScreenShot.Controls.Add(Me.pnlScreenCapture)
    Me.tbpScreenShot.Location = New System.Drawing.Point(4, 48)
    Me.tbpScreenShot.Name = "tbpScreenShot"
    Me.tbpScreenShot.Size = New System.Drawing.Size(330, 335)
    Me.tbpScreenShot.TabIndex = 10
    Me.tbpScreenShot.Text = "Screen Capture"
    Me.tbpScreenShot.UseVisualStyleBackColor = True
    '
    'pnlScreenCapture
    '
    Me.pnlScreenCapture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.pnlScreenCapture.Controls.Add(Me.GroupBox9)
    Me.pnlScreenCapture.Controls.Add(Me.GroupBox15)
    Me.pnlScreenCapture.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlScreenCapture.Location = New System.Drawing.Point(0, 0)
    Me.pnlScreenCapture.Name = "pnlScreenCapture"
    Me.pnlScreenCapture.Size = New System.Drawing.Size(330, 200)
    Me.pnlScreenCapture.TabIndex = 36
    '
    'GroupBox9
    '
    Me.GroupBox9.Controls.Add(Me.cmbScreenArea)
    Me.GroupBox9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox9.Location = New System.Drawing.Point(15, 13)
    Me.GroupBox9.Name = "GroupBox9"
    Me.GroupBox9.Size = New System.Drawing.Size(280, 73)
    Me.GroupBox9.TabIndex = 31
    Me.GroupBox9.TabStop = False
    Me.GroupBox9.Text = "Capture Screen Area"
    '
    'cmbScreenArea
    '
    Me.cmbScreenArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbScreenArea.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.cmbScreenArea.FormattingEnabled = True
    Me.cmbScreenArea.Items.AddRange(New Object() {"Capture Area", "Capture Desktop"})
    Me.cmbScreenArea.Location = New System.Drawing.Point(18, 28)
    Me.cmbScreenArea.Name = "cmbScreenArea"
    Me.cmbScreenArea.Size = New System.Drawing.Size(168, 25)
    Me.cmbScreenArea.TabIndex = 0
    '
    'GroupBox15
    '
    Me.GroupBox15.Controls.Add(Me.Label3)
    Me.GroupBox15.Controls.Add(Me.cmbColors)
    Me.GroupBox15.Controls.Add(Me.Label4)
    Me.GroupBox15.Controls.Add(Me.cmbBorder)
    Me.GroupBox15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.GroupBox15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.GroupBox15.Location = New System.Drawing.Point(15, 92)
    Me.GroupBox15.Name = "GroupBox15"
    Me.GroupBox15.Size = New System.Drawing.Size(280, 86)
    Me.GroupBox15.TabIndex = 28
    Me.GroupBox15.TabStop = False
    Me.GroupBox15.Text = "Rectangle Border"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(15, 34)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(40, 17)
    Me.Label3.TabIndex = 5
    Me.Label3.Text = "Color"
    '
    'cmbColors
    '
    Me.cmbColors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbColors.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.cmbColors.FormattingEnabled = True
    Me.cmbColors.Items.AddRange(New Object() {"Black", "White", "Silver", "Orange", "Yellow", "Green", "Blue", "Teal", "Navy", "Fuchsia"})
    Me.cmbColors.Location = New System.Drawing.Point(61, 37)
    Me.cmbColors.Name = "cmbColors"
    Me.cmbColors.Size = New System.Drawing.Size(76, 25)
    Me.cmbColors.TabIndex = 4
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(143, 34)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(42, 17)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "Width"
    '
    'cmbBorder
    '
    Me.cmbBorder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbBorder.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.cmbBorder.FormattingEnabled = True
    Me.cmbBorder.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
    Me.cmbBorder.Location = New System.Drawing.Point(191, 34)
    Me.cmbBorder.Name = "cmbBorder"
    Me.cmbBorder.Size = New System.Drawing.Size(42, 25)
    Me.cmbBorder.TabIndex = 1
    '
    'tbpPasswords
    '
    Me.tbpPasswords.Controls.Add(Me.pnlPasswords)
    Me.tbpPasswords.Location = New System.Drawing.Point(4, 48)
    Me.tbpPasswords.Name = "tbpPasswords"
    Me.tbpPasswords.Size = New System.Drawing.Size(330, 335)
    Me.tbpPasswords.TabIndex = 9
    Me.tbpPasswords.Text = "Passwords"
    Me.tbpPasswords.UseVisualStyleBackColor = True
    '
    'pnlPasswords
    '
    Me.pnlPasswords.Controls.Add(Me.grpPasswords)
    Me.pnlPasswords.Dock = System.Windows.Forms.DockStyle.Top
    Me.pnlPasswords.Location = New System.Drawing.Point(0, 0)
    Me.pnlPasswords.Name = "pnlPasswords"
    Me.pnlPasswords.Size = New System.Drawing.Size(330, 324)
    Me.pnlPasswords.TabIndex = 40
    '
    'grpPasswords
    '
    Me.grpPasswords.ContextMenuStrip = Me.ContextMenuStrip1
    Me.grpPasswords.Controls.Add(Me.lblSymbols)
    Me.grpPasswords.Controls.Add(Me.c28)
    Me.grpPasswords.Controls.Add(Me.c27)
    Me.grpPasswords.Controls.Add(Me.c26)
    Me.grpPasswords.Controls.Add(Me.c25)
    Me.grpPasswords.Controls.Add(Me.c24)
    Me.grpPasswords.Controls.Add(Me.c23)
    Me.grpPasswords.Controls.Add(Me.c22)
    Me.grpPasswords.Controls.Add(Me.c21)
    Me.grpPasswords.Controls.Add(Me.c20)
    Me.grpPasswords.Controls.Add(Me.c19)
    Me.grpPasswords.Controls.Add(Me.c18)
    Me.grpPasswords.Controls.Add(Me.c17)
    Me.grpPasswords.Controls.Add(Me.c16)
    Me.grpPasswords.Controls.Add(Me.c15)
    Me.grpPasswords.Controls.Add(Me.c14)
    Me.grpPasswords.Controls.Add(Me.c13)
    Me.grpPasswords.Controls.Add(Me.c12)
    Me.grpPasswords.Controls.Add(Me.c11)
    Me.grpPasswords.Controls.Add(Me.c10)
    Me.grpPasswords.Controls.Add(Me.c9)
    Me.grpPasswords.Controls.Add(Me.c8)
    Me.grpPasswords.Controls.Add(Me.c7)
    Me.grpPasswords.Controls.Add(Me.c6)
    Me.grpPasswords.Controls.Add(Me.c5)
    Me.grpPasswords.Controls.Add(Me.c4)
    Me.grpPasswords.Controls.Add(Me.c3)
    Me.grpPasswords.Controls.Add(Me.c2)
    Me.grpPasswords.Controls.Add(Me.c1)
    Me.grpPasswords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.grpPasswords.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.grpPasswords.Location = New System.Drawing.Point(15, 13)
    Me.grpPasswords.Name = "grpPasswords"
    Me.grpPasswords.Size = New System.Drawing.Size(300, 294)
    Me.grpPasswords.TabIndex = 30
    Me.grpPasswords.TabStop = False
    Me.grpPasswords.Text = "Allowed Symbols in Passwords"
    '
    'ContextMenuStrip1
    '
    Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCheckAllPswd, Me.mnuClearAllPswd})
    Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
    Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 61)
    '
    'mnuCheckAllPswd
    '
    Me.mnuCheckAllPswd.Margin = New System.Windows.Forms.Padding(0, 5, 0, 3)
    Me.mnuCheckAllPswd.Name = "mnuCheckAllPswd"
    Me.mnuCheckAllPswd.Size = New System.Drawing.Size(124, 22)
    Me.mnuCheckAllPswd.Text = "Check All"
    '
    'mnuClearAllPswd
    '
    Me.mnuClearAllPswd.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
    Me.mnuClearAllPswd.Name = "mnuClearAllPswd"
    Me.mnuClearAllPswd.Size = New System.Drawing.Size(124, 22)
    Me.mnuClearAllPswd.Text = "Clear All"
    '
    'lblSymbols
    '
    Me.lblSymbols.AutoSize = True
    Me.lblSymbols.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.lblSymbols.Location = New System.Drawing.Point(19, 257)
    Me.lblSymbols.Name = "lblSymbols"
    Me.lblSymbols.Size = New System.Drawing.Size(56, 21)
    Me.lblSymbols.TabIndex = 28
    Me.lblSymbols.Text = "Label5"
    Me.lblSymbols.Visible = False
    '
    'c28
    '
    Me.c28.AutoSize = True
    Me.c28.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c28.Location = New System.Drawing.Point(244, 124)
    Me.c28.Name = "c28"
    Me.c28.Size = New System.Drawing.Size(32, 24)
    Me.c28.TabIndex = 27
    Me.c28.Tag = "39"
    Me.c28.Text = "'"
    Me.c28.UseVisualStyleBackColor = True
    '
    'c27
    '
    Me.c27.AutoSize = True
    Me.c27.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c27.Location = New System.Drawing.Point(244, 93)
    Me.c27.Name = "c27"
    Me.c27.Size = New System.Drawing.Size(35, 24)
    Me.c27.TabIndex = 26
    Me.c27.Tag = "34"
    Me.c27.Text = """"
    Me.c27.UseVisualStyleBackColor = True
    '
    'c26
    '
    Me.c26.AutoSize = True
    Me.c26.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c26.Location = New System.Drawing.Point(244, 62)
    Me.c26.Name = "c26"
    Me.c26.Size = New System.Drawing.Size(35, 24)
    Me.c26.TabIndex = 25
    Me.c26.Tag = "42"
    Me.c26.Text = "*"
    Me.c26.UseVisualStyleBackColor = True
    '
    'c25
    '
    Me.c25.AutoSize = True
    Me.c25.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c25.Location = New System.Drawing.Point(244, 31)
    Me.c25.Name = "c25"
    Me.c25.Size = New System.Drawing.Size(38, 24)
    Me.c25.TabIndex = 24
    Me.c25.Tag = "61"
    Me.c25.Text = "="
    Me.c25.UseVisualStyleBackColor = True
    '
    'c24
    '
    Me.c24.AutoSize = True
    Me.c24.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c24.Location = New System.Drawing.Point(244, 219)
    Me.c24.Name = "c24"
    Me.c24.Size = New System.Drawing.Size(34, 24)
    Me.c24.TabIndex = 23
    Me.c24.Tag = "45"
    Me.c24.Text = "-"
    Me.c24.UseVisualStyleBackColor = True
    '
    'c23
    '
    Me.c23.AutoSize = True
    Me.c23.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c23.Location = New System.Drawing.Point(164, 219)
    Me.c23.Name = "c23"
    Me.c23.Size = New System.Drawing.Size(38, 24)
    Me.c23.TabIndex = 22
    Me.c23.Tag = "43"
    Me.c23.Text = "+"
    Me.c23.UseVisualStyleBackColor = True
    '
    'c22
    '
    Me.c22.AutoSize = True
    Me.c22.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c22.Location = New System.Drawing.Point(164, 188)
    Me.c22.Name = "c22"
    Me.c22.Size = New System.Drawing.Size(34, 24)
    Me.c22.TabIndex = 21
    Me.c22.Tag = "92"
    Me.c22.Text = "\"
    Me.c22.UseVisualStyleBackColor = True
    '
    'c21
    '
    Me.c21.AutoSize = True
    Me.c21.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c21.Location = New System.Drawing.Point(164, 157)
    Me.c21.Name = "c21"
    Me.c21.Size = New System.Drawing.Size(34, 24)
    Me.c21.TabIndex = 20
    Me.c21.Tag = "47"
    Me.c21.Text = "/"
    Me.c21.UseVisualStyleBackColor = True
    '
    'c20
    '
    Me.c20.AutoSize = True
    Me.c20.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c20.Location = New System.Drawing.Point(164, 124)
    Me.c20.Name = "c20"
    Me.c20.Size = New System.Drawing.Size(41, 24)
    Me.c20.TabIndex = 19
    Me.c20.Tag = "37"
    Me.c20.Text = "%"
    Me.c20.UseVisualStyleBackColor = True
    '
    'c19
    '
    Me.c19.AutoSize = True
    Me.c19.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c19.Location = New System.Drawing.Point(164, 93)
    Me.c19.Name = "c19"
    Me.c19.Size = New System.Drawing.Size(36, 24)
    Me.c19.TabIndex = 18
    Me.c19.Tag = "36"
    Me.c19.Text = "$"
    Me.c19.UseVisualStyleBackColor = True
    '
    'c18
    '
    Me.c18.AutoSize = True
    Me.c18.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c18.Location = New System.Drawing.Point(164, 62)
    Me.c18.Name = "c18"
    Me.c18.Size = New System.Drawing.Size(42, 24)
    Me.c18.TabIndex = 17
    Me.c18.Tag = "64"
    Me.c18.Text = "@"
    Me.c18.UseVisualStyleBackColor = True
    '
    'c17
    '
    Me.c17.AutoSize = True
    Me.c17.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c17.Location = New System.Drawing.Point(164, 31)
    Me.c17.Name = "c17"
    Me.c17.Size = New System.Drawing.Size(38, 24)
    Me.c17.TabIndex = 16
    Me.c17.Tag = "126"
    Me.c17.Text = "~"
    Me.c17.UseVisualStyleBackColor = True
    '
    'c16
    '
    Me.c16.AutoSize = True
    Me.c16.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c16.Location = New System.Drawing.Point(244, 188)
    Me.c16.Name = "c16"
    Me.c16.Size = New System.Drawing.Size(32, 24)
    Me.c16.TabIndex = 15
    Me.c16.Tag = "96"
    Me.c16.Text = "`"
    Me.c16.UseVisualStyleBackColor = True
    '
    'c15
    '
    Me.c15.AutoSize = True
    Me.c15.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c15.Location = New System.Drawing.Point(91, 219)
    Me.c15.Name = "c15"
    Me.c15.Size = New System.Drawing.Size(32, 24)
    Me.c15.TabIndex = 14
    Me.c15.Tag = "124"
    Me.c15.Text = "|"
    Me.c15.UseVisualStyleBackColor = True
    '
    'c14
    '
    Me.c14.AutoSize = True
    Me.c14.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c14.Location = New System.Drawing.Point(91, 188)
    Me.c14.Name = "c14"
    Me.c14.Size = New System.Drawing.Size(35, 24)
    Me.c14.TabIndex = 13
    Me.c14.Tag = "63"
    Me.c14.Text = "?"
    Me.c14.UseVisualStyleBackColor = True
    '
    'c13
    '
    Me.c13.AutoSize = True
    Me.c13.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c13.Location = New System.Drawing.Point(91, 157)
    Me.c13.Name = "c13"
    Me.c13.Size = New System.Drawing.Size(32, 24)
    Me.c13.TabIndex = 12
    Me.c13.Tag = "46"
    Me.c13.Text = "."
    Me.c13.UseVisualStyleBackColor = True
    '
    'c12
    '
    Me.c12.AutoSize = True
    Me.c12.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c12.Location = New System.Drawing.Point(91, 125)
    Me.c12.Name = "c12"
    Me.c12.Size = New System.Drawing.Size(32, 24)
    Me.c12.TabIndex = 11
    Me.c12.Tag = "44"
    Me.c12.Text = ","
    Me.c12.UseVisualStyleBackColor = True
    '
    'c11
    '
    Me.c11.AutoSize = True
    Me.c11.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c11.Location = New System.Drawing.Point(91, 94)
    Me.c11.Name = "c11"
    Me.c11.Size = New System.Drawing.Size(38, 24)
    Me.c11.TabIndex = 10
    Me.c11.Tag = "94"
    Me.c11.Text = "^"
    Me.c11.UseVisualStyleBackColor = True
    '
    'c10
    '
    Me.c10.AutoSize = True
    Me.c10.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c10.Location = New System.Drawing.Point(91, 63)
    Me.c10.Name = "c10"
    Me.c10.Size = New System.Drawing.Size(32, 24)
    Me.c10.TabIndex = 9
    Me.c10.Tag = "59"
    Me.c10.Text = ";"
    Me.c10.UseVisualStyleBackColor = True
    '
    'c9
    '
    Me.c9.AutoSize = True
    Me.c9.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c9.Location = New System.Drawing.Point(91, 32)
    Me.c9.Name = "c9"
    Me.c9.Size = New System.Drawing.Size(32, 24)
    Me.c9.TabIndex = 8
    Me.c9.Tag = "58"
    Me.c9.Text = ":"
    Me.c9.UseVisualStyleBackColor = True
    '
    'c8
    '
    Me.c8.AutoSize = True
    Me.c8.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c8.Location = New System.Drawing.Point(244, 157)
    Me.c8.Name = "c8"
    Me.c8.Size = New System.Drawing.Size(37, 24)
    Me.c8.TabIndex = 7
    Me.c8.Tag = "35"
    Me.c8.Text = "#"
    Me.c8.UseVisualStyleBackColor = True
    '
    'c7
    '
    Me.c7.AutoSize = True
    Me.c7.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c7.Location = New System.Drawing.Point(23, 219)
    Me.c7.Name = "c7"
    Me.c7.Size = New System.Drawing.Size(33, 24)
    Me.c7.TabIndex = 6
    Me.c7.Tag = "93"
    Me.c7.Text = "]"
    Me.c7.UseVisualStyleBackColor = True
    '
    'c6
    '
    Me.c6.AutoSize = True
    Me.c6.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c6.Location = New System.Drawing.Point(23, 188)
    Me.c6.Name = "c6"
    Me.c6.Size = New System.Drawing.Size(33, 24)
    Me.c6.TabIndex = 5
    Me.c6.Tag = "91"
    Me.c6.Text = "["
    Me.c6.UseVisualStyleBackColor = True
    '
    'c5
    '
    Me.c5.AutoSize = True
    Me.c5.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c5.Location = New System.Drawing.Point(23, 157)
    Me.c5.Name = "c5"
    Me.c5.Size = New System.Drawing.Size(33, 24)
    Me.c5.TabIndex = 4
    Me.c5.Tag = "41"
    Me.c5.Text = ")"
    Me.c5.UseVisualStyleBackColor = True
    '
    'c4
    '
    Me.c4.AutoSize = True
    Me.c4.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c4.Location = New System.Drawing.Point(23, 126)
    Me.c4.Name = "c4"
    Me.c4.Size = New System.Drawing.Size(33, 24)
    Me.c4.TabIndex = 3
    Me.c4.Tag = "40"
    Me.c4.Text = "("
    Me.c4.UseVisualStyleBackColor = True
    '
    'c3
    '
    Me.c3.AutoSize = True
    Me.c3.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c3.Location = New System.Drawing.Point(23, 95)
    Me.c3.Name = "c3"
    Me.c3.Size = New System.Drawing.Size(33, 24)
    Me.c3.TabIndex = 2
    Me.c3.Tag = "125"
    Me.c3.Text = "}"
    Me.c3.UseVisualStyleBackColor = True
    '
    'c2
    '
    Me.c2.AutoSize = True
    Me.c2.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c2.Location = New System.Drawing.Point(23, 64)
    Me.c2.Name = "c2"
    Me.c2.Size = New System.Drawing.Size(33, 24)
    Me.c2.TabIndex = 1
    Me.c2.Tag = "123"
    Me.c2.Text = "{"
    Me.c2.UseVisualStyleBackColor = True
    '
    'c1
    '
    Me.c1.AutoSize = True
    Me.c1.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.c1.Location = New System.Drawing.Point(23, 33)
    Me.c1.Name = "c1"
    Me.c1.Size = New System.Drawing.Size(33, 24)
    Me.c1.TabIndex = 0
    Me.c1.Tag = "33"
    Me.c1.Text = "!"
    Me.c1.UseVisualStyleBackColor = True
    '
    'ColorDialog1
    '
    Me.ColorDialog1.SolidColorOnly = True
    '
    'btnApply
    '
    Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.btnApply.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
    Me.btnApply.Location = New System.Drawing.Point(12, 405)
    Me.btnApply.Name = "btnApply"
    Me.btnApply.Size = New System.Drawing.Size(160, 40)
    Me.btnApply.TabIndex = 24
    Me.btnApply.Text = "OK"
    Me.btnApply.UseVisualStyleBackColor = False
    '
    'frmOptions
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(363, 467)
    Me.Controls.Add(Me.btnApply)
    Me.Controls.Add(Me.tbpOptions)
    Me.Controls.Add(Me.btnCancel)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Name = "frmOptions"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Options"
    Me.TopMost = True
    Me.tbpErrors.ResumeLayout(False)
    Me.GroupBox17.ResumeLayout(False)
    Me.GroupBox13.ResumeLayout(False)
    Me.GroupBox13.PerformLayout()
    Me.tbpBackups.ResumeLayout(False)
    Me.GroupBox12.ResumeLayout(False)
    Me.GroupBox11.ResumeLayout(False)
    Me.tbpPrivacy.ResumeLayout(False)
    Me.GroupBox6.ResumeLayout(False)
    Me.GroupBox5.ResumeLayout(False)
    Me.tbpClipboard.ResumeLayout(False)
    Me.pnlClipBoard.ResumeLayout(False)
    Me.GroupBox14.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.tbpGeneral.ResumeLayout(False)
    Me.GroupBox18.ResumeLayout(False)
    Me.GroupBox18.PerformLayout()
    Me.GroupBox16.ResumeLayout(False)
    Me.GroupBox16.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.tbpOptions.ResumeLayout(False)
    Me.tbpFavorites.ResumeLayout(False)
    Me.pnlFavorites.ResumeLayout(False)
    Me.GroupBox7.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox8.ResumeLayout(False)
    Me.tbpImages.ResumeLayout(False)
    Me.GroupBox10.ResumeLayout(False)
    Me.GroupBox10.PerformLayout()
    Me.tbpScreenShot.ResumeLayout(False)
    Me.pnlScreenCapture.ResumeLayout(False)
    Me.GroupBox9.ResumeLayout(False)
    Me.GroupBox15.ResumeLayout(False)
    Me.GroupBox15.PerformLayout()
    Me.tbpPasswords.ResumeLayout(False)
    Me.pnlPasswords.ResumeLayout(False)
    Me.grpPasswords.ResumeLayout(False)
    Me.grpPasswords.PerformLayout()
    Me.ContextMenuStrip1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
  Friend WithEvents tbpErrors As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
  Friend WithEvents txtMessage As System.Windows.Forms.TextBox
  Friend WithEvents btnSend As System.Windows.Forms.Button
  Friend WithEvents tbpBackups As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
  Friend WithEvents btnViewExport As System.Windows.Forms.Button
  Friend WithEvents btnExport As System.Windows.Forms.Button
  Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
  Friend WithEvents btnRestoreBackup As System.Windows.Forms.Button
  Friend WithEvents btnViewBackup As System.Windows.Forms.Button
  Friend WithEvents btnBackupNow As System.Windows.Forms.Button
  Friend WithEvents tbpPrivacy As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents cmbShowToolTip As System.Windows.Forms.ComboBox
  Friend WithEvents tbpClipboard As System.Windows.Forms.TabPage
  Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents btnFont As System.Windows.Forms.Button
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents cmbKey1 As System.Windows.Forms.ComboBox
  Friend WithEvents tbpOptions As System.Windows.Forms.TabControl
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents cmbHideArchives As System.Windows.Forms.ComboBox
  Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
  Friend WithEvents btnApply As System.Windows.Forms.Button
  Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents lblFont As System.Windows.Forms.Label
  Friend WithEvents tbpImages As System.Windows.Forms.TabPage
  Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
  Friend WithEvents lblCaptureSize As System.Windows.Forms.Label
  Friend WithEvents lblCopiedSize As System.Windows.Forms.Label
  Friend WithEvents btnOpenScreenCaptures As System.Windows.Forms.Button
  Friend WithEvents btnOpenImageLocation As System.Windows.Forms.Button
  Friend WithEvents txtHotkey2 As System.Windows.Forms.TextBox
  Friend WithEvents tbpFavorites As System.Windows.Forms.TabPage
  Friend WithEvents tbpPasswords As System.Windows.Forms.TabPage
  Friend WithEvents tbpScreenShot As System.Windows.Forms.TabPage
  Friend WithEvents pnlClipBoard As System.Windows.Forms.Panel
  Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
  Friend WithEvents cmbSortDirection As System.Windows.Forms.ComboBox
  Friend WithEvents cmbSortParameter As System.Windows.Forms.ComboBox
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents txtClipItems As System.Windows.Forms.MaskedTextBox
  Friend WithEvents pnlScreenCapture As System.Windows.Forms.Panel
  Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
  Friend WithEvents cmbScreenArea As System.Windows.Forms.ComboBox
  Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents cmbColors As System.Windows.Forms.ComboBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents cmbBorder As System.Windows.Forms.ComboBox
  Friend WithEvents pnlFavorites As System.Windows.Forms.Panel
  Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
  Friend WithEvents btnOrganize As System.Windows.Forms.Button
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents txtnFavorites As System.Windows.Forms.MaskedTextBox
  Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
  Friend WithEvents cmbShowFavorites As System.Windows.Forms.ComboBox
  Friend WithEvents pnlPasswords As System.Windows.Forms.Panel
  Friend WithEvents grpPasswords As System.Windows.Forms.GroupBox
  Friend WithEvents c8 As System.Windows.Forms.CheckBox
  Friend WithEvents c7 As System.Windows.Forms.CheckBox
  Friend WithEvents c6 As System.Windows.Forms.CheckBox
  Friend WithEvents c5 As System.Windows.Forms.CheckBox
  Friend WithEvents c4 As System.Windows.Forms.CheckBox
  Friend WithEvents c3 As System.Windows.Forms.CheckBox
  Friend WithEvents c2 As System.Windows.Forms.CheckBox
  Friend WithEvents c1 As System.Windows.Forms.CheckBox
  Friend WithEvents c28 As System.Windows.Forms.CheckBox
  Friend WithEvents c27 As System.Windows.Forms.CheckBox
  Friend WithEvents c26 As System.Windows.Forms.CheckBox
  Friend WithEvents c25 As System.Windows.Forms.CheckBox
  Friend WithEvents c24 As System.Windows.Forms.CheckBox
  Friend WithEvents c23 As System.Windows.Forms.CheckBox
  Friend WithEvents c22 As System.Windows.Forms.CheckBox
  Friend WithEvents c21 As System.Windows.Forms.CheckBox
  Friend WithEvents c20 As System.Windows.Forms.CheckBox
  Friend WithEvents c19 As System.Windows.Forms.CheckBox
  Friend WithEvents c18 As System.Windows.Forms.CheckBox
  Friend WithEvents c17 As System.Windows.Forms.CheckBox
  Friend WithEvents c16 As System.Windows.Forms.CheckBox
  Friend WithEvents c15 As System.Windows.Forms.CheckBox
  Friend WithEvents c14 As System.Windows.Forms.CheckBox
  Friend WithEvents c13 As System.Windows.Forms.CheckBox
  Friend WithEvents c12 As System.Windows.Forms.CheckBox
  Friend WithEvents c11 As System.Windows.Forms.CheckBox
  Friend WithEvents c10 As System.Windows.Forms.CheckBox
  Friend WithEvents c9 As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox17 As GroupBox
  Friend WithEvents btnRepairDB As Button
  Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
  Friend WithEvents mnuCheckAllPswd As ToolStripMenuItem
  Friend WithEvents mnuClearAllPswd As ToolStripMenuItem
  Friend WithEvents lblSymbols As Label
  Friend WithEvents GroupBox18 As GroupBox
  Friend WithEvents txtRoot As TextBox
End Class
