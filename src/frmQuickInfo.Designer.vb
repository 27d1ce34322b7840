Partial Class frmQuickInfo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuickInfo))
        Me.ContextMenuStrip_1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuR1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuR3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuR4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuR5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCols = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuC1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuC2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuC3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuC4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuC5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnaRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnulabelRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtRename = New System.Windows.Forms.ToolStripTextBox()
        Me.Separator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRenClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ITEMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFormatMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnaCustomize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLabel = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSetItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtLabel = New System.Windows.Forms.ToolStripTextBox()
        Me.Separator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLabRen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLabelClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBackColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuForeColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFont = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCopyFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPasteFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResetFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPosition = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCloseCustomize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip_1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip_1
        '
        Me.ContextMenuStrip_1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormToolStripMenuItem, Me.ToolStripSeparator4, Me.mnuMove, Me.FormSizeToolStripMenuItem, Me.mnaRename, Me.mnuClear, Me.ToolStripSeparator6, Me.ITEMToolStripMenuItem, Me.ToolStripSeparator5, Me.mnuFormatMode, Me.mnaCustomize, Me.mnuClearItem, Me.Separator3, Me.mnuSave, Me.ToolStripSeparator9, Me.mnuClose})
        Me.ContextMenuStrip_1.Name = "ContextMenuStrip"
        Me.ContextMenuStrip_1.Size = New System.Drawing.Size(181, 350)
        '
        'FormToolStripMenuItem
        '
        Me.FormToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.FormToolStripMenuItem.Name = "FormToolStripMenuItem"
        Me.FormToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FormToolStripMenuItem.Text = "FORM"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(177, 6)
        '
        'mnuMove
        '
        Me.mnuMove.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mnuMove.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnuMove.Name = "mnuMove"
        Me.mnuMove.Size = New System.Drawing.Size(180, 22)
        Me.mnuMove.Text = "Move"
        '
        'FormSizeToolStripMenuItem
        '
        Me.FormSizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRows, Me.Separator1, Me.mnuCols})
        Me.FormSizeToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.FormSizeToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.FormSizeToolStripMenuItem.Name = "FormSizeToolStripMenuItem"
        Me.FormSizeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.FormSizeToolStripMenuItem.Text = "Resize"
        '
        'mnuRows
        '
        Me.mnuRows.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuR1, Me.mnuR2, Me.mnuR3, Me.mnuR4, Me.mnuR5})
        Me.mnuRows.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuRows.Name = "mnuRows"
        Me.mnuRows.Size = New System.Drawing.Size(126, 22)
        Me.mnuRows.Text = "Rows  "
        '
        'mnuR1
        '
        Me.mnuR1.Name = "mnuR1"
        Me.mnuR1.Size = New System.Drawing.Size(83, 22)
        Me.mnuR1.Tag = "1"
        Me.mnuR1.Text = "1"
        '
        'mnuR2
        '
        Me.mnuR2.Name = "mnuR2"
        Me.mnuR2.Size = New System.Drawing.Size(83, 22)
        Me.mnuR2.Tag = "2"
        Me.mnuR2.Text = "2"
        '
        'mnuR3
        '
        Me.mnuR3.Name = "mnuR3"
        Me.mnuR3.Size = New System.Drawing.Size(83, 22)
        Me.mnuR3.Tag = "3"
        Me.mnuR3.Text = "3"
        '
        'mnuR4
        '
        Me.mnuR4.Name = "mnuR4"
        Me.mnuR4.Size = New System.Drawing.Size(83, 22)
        Me.mnuR4.Tag = "4"
        Me.mnuR4.Text = "4"
        '
        'mnuR5
        '
        Me.mnuR5.Name = "mnuR5"
        Me.mnuR5.Size = New System.Drawing.Size(83, 22)
        Me.mnuR5.Tag = "5"
        Me.mnuR5.Text = "5"
        '
        'Separator1
        '
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(123, 6)
        '
        'mnuCols
        '
        Me.mnuCols.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuC1, Me.mnuC2, Me.mnuC3, Me.mnuC4, Me.mnuC5})
        Me.mnuCols.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuCols.Name = "mnuCols"
        Me.mnuCols.Size = New System.Drawing.Size(126, 22)
        Me.mnuCols.Text = "Columns"
        '
        'mnuC1
        '
        Me.mnuC1.Name = "mnuC1"
        Me.mnuC1.Size = New System.Drawing.Size(83, 22)
        Me.mnuC1.Tag = "1"
        Me.mnuC1.Text = "1"
        '
        'mnuC2
        '
        Me.mnuC2.Name = "mnuC2"
        Me.mnuC2.Size = New System.Drawing.Size(83, 22)
        Me.mnuC2.Tag = "2"
        Me.mnuC2.Text = "2"
        '
        'mnuC3
        '
        Me.mnuC3.Name = "mnuC3"
        Me.mnuC3.Size = New System.Drawing.Size(83, 22)
        Me.mnuC3.Tag = "3"
        Me.mnuC3.Text = "3"
        '
        'mnuC4
        '
        Me.mnuC4.Name = "mnuC4"
        Me.mnuC4.Size = New System.Drawing.Size(83, 22)
        Me.mnuC4.Tag = "4"
        Me.mnuC4.Text = "4"
        '
        'mnuC5
        '
        Me.mnuC5.Name = "mnuC5"
        Me.mnuC5.Size = New System.Drawing.Size(83, 22)
        Me.mnuC5.Tag = "5"
        Me.mnuC5.Text = "5"
        '
        'mnaRename
        '
        Me.mnaRename.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnulabelRename, Me.Separator14, Me.txtRename, Me.Separator15, Me.mnuRename, Me.ToolStripSeparator1, Me.mnuRenClose})
        Me.mnaRename.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mnaRename.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.mnaRename.Name = "mnaRename"
        Me.mnaRename.Size = New System.Drawing.Size(180, 22)
        Me.mnaRename.Text = "Rename"
        '
        'mnulabelRename
        '
        Me.mnulabelRename.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnulabelRename.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.mnulabelRename.Name = "mnulabelRename"
        Me.mnulabelRename.Size = New System.Drawing.Size(230, 22)
        Me.mnulabelRename.Text = "Rename Form"
        '
        'Separator14
        '
        Me.Separator14.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Separator14.Name = "Separator14"
        Me.Separator14.Size = New System.Drawing.Size(227, 6)
        '
        'txtRename
        '
        Me.txtRename.AutoSize = False
        Me.txtRename.BackColor = System.Drawing.SystemColors.Menu
        Me.txtRename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRename.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRename.Name = "txtRename"
        Me.txtRename.Size = New System.Drawing.Size(170, 25)
        Me.txtRename.Text = "Enter new name..."
        '
        'Separator15
        '
        Me.Separator15.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Separator15.Name = "Separator15"
        Me.Separator15.Size = New System.Drawing.Size(227, 6)
        '
        'mnuRename
        '
        Me.mnuRename.AutoSize = False
        Me.mnuRename.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuRename.Name = "mnuRename"
        Me.mnuRename.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuRename.Size = New System.Drawing.Size(230, 30)
        Me.mnuRename.Text = "Click to Rename"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(227, 6)
        '
        'mnuRenClose
        '
        Me.mnuRenClose.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnuRenClose.Name = "mnuRenClose"
        Me.mnuRenClose.Size = New System.Drawing.Size(230, 22)
        Me.mnuRenClose.Text = "Close"
        '
        'mnuClear
        '
        Me.mnuClear.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mnuClear.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.mnuClear.Name = "mnuClear"
        Me.mnuClear.Size = New System.Drawing.Size(180, 22)
        Me.mnuClear.Text = "Clear All"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(177, 6)
        '
        'ITEMToolStripMenuItem
        '
        Me.ITEMToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ITEMToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.ITEMToolStripMenuItem.Name = "ITEMToolStripMenuItem"
        Me.ITEMToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ITEMToolStripMenuItem.Text = "ITEM"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(177, 6)
        '
        'mnuFormatMode
        '
        Me.mnuFormatMode.CheckOnClick = True
        Me.mnuFormatMode.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mnuFormatMode.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnuFormatMode.Name = "mnuFormatMode"
        Me.mnuFormatMode.Size = New System.Drawing.Size(180, 22)
        Me.mnuFormatMode.Text = "Format Mode"
        '
        'mnaCustomize
        '
        Me.mnaCustomize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLabel, Me.Separator9, Me.mnuColor, Me.Separator8, Me.mnuFont, Me.ToolStripSeparator7, Me.mnuCopyFormat, Me.mnuPasteFormat, Me.mnuResetFormat, Me.ToolStripSeparator3, Me.mnuPosition, Me.ToolStripSeparator8, Me.mnuCloseCustomize})
        Me.mnaCustomize.Enabled = False
        Me.mnaCustomize.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mnaCustomize.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.mnaCustomize.Name = "mnaCustomize"
        Me.mnaCustomize.Size = New System.Drawing.Size(180, 22)
        Me.mnaCustomize.Text = "Customize"
        '
        'mnuLabel
        '
        Me.mnuLabel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblSetItem, Me.Separator6, Me.txtLabel, Me.Separator7, Me.mnuLabRen, Me.ToolStripSeparator2, Me.mnuLabelClose})
        Me.mnuLabel.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuLabel.Name = "mnuLabel"
        Me.mnuLabel.Size = New System.Drawing.Size(170, 22)
        Me.mnuLabel.Text = "Name"
        '
        'lblSetItem
        '
        Me.lblSetItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetItem.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.lblSetItem.Name = "lblSetItem"
        Me.lblSetItem.Size = New System.Drawing.Size(230, 22)
        Me.lblSetItem.Text = "Rename Item"
        '
        'Separator6
        '
        Me.Separator6.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.Separator6.Name = "Separator6"
        Me.Separator6.Size = New System.Drawing.Size(227, 6)
        '
        'txtLabel
        '
        Me.txtLabel.AutoSize = False
        Me.txtLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.txtLabel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(170, 25)
        Me.txtLabel.Text = "Enter Item Label..."
        '
        'Separator7
        '
        Me.Separator7.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Separator7.Name = "Separator7"
        Me.Separator7.Size = New System.Drawing.Size(227, 6)
        '
        'mnuLabRen
        '
        Me.mnuLabRen.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuLabRen.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuLabRen.Name = "mnuLabRen"
        Me.mnuLabRen.Size = New System.Drawing.Size(230, 22)
        Me.mnuLabRen.Text = "Click to Rename"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(227, 6)
        '
        'mnuLabelClose
        '
        Me.mnuLabelClose.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuLabelClose.Name = "mnuLabelClose"
        Me.mnuLabelClose.Size = New System.Drawing.Size(230, 22)
        Me.mnuLabelClose.Text = "Close"
        '
        'Separator9
        '
        Me.Separator9.Name = "Separator9"
        Me.Separator9.Size = New System.Drawing.Size(167, 6)
        '
        'mnuColor
        '
        Me.mnuColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBackColor, Me.Separator12, Me.mnuForeColor})
        Me.mnuColor.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuColor.Name = "mnuColor"
        Me.mnuColor.Size = New System.Drawing.Size(170, 22)
        Me.mnuColor.Text = "Color"
        '
        'mnuBackColor
        '
        Me.mnuBackColor.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuBackColor.Name = "mnuBackColor"
        Me.mnuBackColor.Size = New System.Drawing.Size(137, 22)
        Me.mnuBackColor.Text = "Backcolor"
        '
        'Separator12
        '
        Me.Separator12.Name = "Separator12"
        Me.Separator12.Size = New System.Drawing.Size(134, 6)
        '
        'mnuForeColor
        '
        Me.mnuForeColor.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuForeColor.Name = "mnuForeColor"
        Me.mnuForeColor.Size = New System.Drawing.Size(137, 22)
        Me.mnuForeColor.Text = "Font Color"
        '
        'Separator8
        '
        Me.Separator8.Name = "Separator8"
        Me.Separator8.Size = New System.Drawing.Size(167, 6)
        '
        'mnuFont
        '
        Me.mnuFont.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuFont.Name = "mnuFont"
        Me.mnuFont.Size = New System.Drawing.Size(170, 22)
        Me.mnuFont.Text = "Font"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(167, 6)
        '
        'mnuCopyFormat
        '
        Me.mnuCopyFormat.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnuCopyFormat.Name = "mnuCopyFormat"
        Me.mnuCopyFormat.Size = New System.Drawing.Size(170, 22)
        Me.mnuCopyFormat.Text = "Copy Format"
        '
        'mnuPasteFormat
        '
        Me.mnuPasteFormat.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.mnuPasteFormat.Name = "mnuPasteFormat"
        Me.mnuPasteFormat.Size = New System.Drawing.Size(170, 22)
        Me.mnuPasteFormat.Text = "Paste Format"
        '
        'mnuResetFormat
        '
        Me.mnuResetFormat.Margin = New System.Windows.Forms.Padding(0, 2, 0, 5)
        Me.mnuResetFormat.Name = "mnuResetFormat"
        Me.mnuResetFormat.Size = New System.Drawing.Size(170, 22)
        Me.mnuResetFormat.Text = "Reset Format"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(167, 6)
        '
        'mnuPosition
        '
        Me.mnuPosition.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuPosition.Name = "mnuPosition"
        Me.mnuPosition.Size = New System.Drawing.Size(170, 22)
        Me.mnuPosition.Text = "Change Position"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(167, 6)
        '
        'mnuCloseCustomize
        '
        Me.mnuCloseCustomize.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuCloseCustomize.Name = "mnuCloseCustomize"
        Me.mnuCloseCustomize.Size = New System.Drawing.Size(170, 22)
        Me.mnuCloseCustomize.Text = "Close"
        '
        'mnuClearItem
        '
        Me.mnuClearItem.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mnuClearItem.Margin = New System.Windows.Forms.Padding(0, 2, 0, 5)
        Me.mnuClearItem.Name = "mnuClearItem"
        Me.mnuClearItem.Size = New System.Drawing.Size(180, 22)
        Me.mnuClearItem.Text = "Clear Item"
        '
        'Separator3
        '
        Me.Separator3.Name = "Separator3"
        Me.Separator3.Size = New System.Drawing.Size(177, 6)
        '
        'mnuSave
        '
        Me.mnuSave.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mnuSave.Margin = New System.Windows.Forms.Padding(0, 5, 0, 2)
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(180, 22)
        Me.mnuSave.Text = "Save"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(177, 6)
        '
        'mnuClose
        '
        Me.mnuClose.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.mnuClose.Image = CType(resources.GetObject("mnuClose.Image"), System.Drawing.Image)
        Me.mnuClose.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(180, 22)
        Me.mnuClose.Text = "Exit"
        '
        'Button21
        '
        Me.Button21.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button21, 2)
        Me.Button21.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button21.Location = New System.Drawing.Point(395, 3)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(99, 27)
        Me.Button21.TabIndex = 0
        Me.Button21.Text = "21"
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button17, 2)
        Me.Button17.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button17.Location = New System.Drawing.Point(297, 36)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(92, 27)
        Me.Button17.TabIndex = 1
        Me.Button17.Text = "17"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 10
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.TableLayoutPanel1.Controls.Add(Me.Button10, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button13, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button8, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button7, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button15, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button25, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button20, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button18, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button14, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button19, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button22, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button16, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button24, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button12, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button11, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button23, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Button17, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Button21, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(497, 166)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Button10
        '
        Me.Button10.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button10, 2)
        Me.Button10.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button10.Location = New System.Drawing.Point(101, 135)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(92, 28)
        Me.Button10.TabIndex = 30
        Me.Button10.Text = "10"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button13, 2)
        Me.Button13.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button13.Location = New System.Drawing.Point(199, 69)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(92, 27)
        Me.Button13.TabIndex = 29
        Me.Button13.Text = "13"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button8, 2)
        Me.Button8.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button8.Location = New System.Drawing.Point(101, 69)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(92, 27)
        Me.Button8.TabIndex = 28
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button7, 2)
        Me.Button7.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button7.Location = New System.Drawing.Point(101, 36)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(92, 27)
        Me.Button7.TabIndex = 27
        Me.Button7.Text = "7"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button1, 2)
        Me.Button1.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 27)
        Me.Button1.TabIndex = 26
        Me.Button1.Text = "1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button5, 2)
        Me.Button5.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button5.Location = New System.Drawing.Point(3, 135)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(92, 28)
        Me.Button5.TabIndex = 25
        Me.Button5.Text = "5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button15, 2)
        Me.Button15.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button15.Location = New System.Drawing.Point(199, 135)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(92, 28)
        Me.Button15.TabIndex = 24
        Me.Button15.Text = "15"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button25, 2)
        Me.Button25.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button25.Location = New System.Drawing.Point(395, 135)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(99, 28)
        Me.Button25.TabIndex = 23
        Me.Button25.Text = "25"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button20, 2)
        Me.Button20.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button20.Location = New System.Drawing.Point(297, 135)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(92, 28)
        Me.Button20.TabIndex = 22
        Me.Button20.Text = "20"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button18, 2)
        Me.Button18.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button18.Location = New System.Drawing.Point(297, 69)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(92, 27)
        Me.Button18.TabIndex = 21
        Me.Button18.Text = "18"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button14, 2)
        Me.Button14.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button14.Location = New System.Drawing.Point(199, 102)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(92, 27)
        Me.Button14.TabIndex = 20
        Me.Button14.Text = "14"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button6, 2)
        Me.Button6.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button6.Location = New System.Drawing.Point(101, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(92, 27)
        Me.Button6.TabIndex = 19
        Me.Button6.Text = "6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button19, 2)
        Me.Button19.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button19.Location = New System.Drawing.Point(297, 102)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(92, 27)
        Me.Button19.TabIndex = 18
        Me.Button19.Text = "19"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button22, 2)
        Me.Button22.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button22.Location = New System.Drawing.Point(395, 36)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(99, 27)
        Me.Button22.TabIndex = 17
        Me.Button22.Text = "22"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button16, 2)
        Me.Button16.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button16.Location = New System.Drawing.Point(297, 3)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(92, 27)
        Me.Button16.TabIndex = 16
        Me.Button16.Text = "16"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button2, 2)
        Me.Button2.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button2.Location = New System.Drawing.Point(3, 36)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 27)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button24, 2)
        Me.Button24.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button24.Location = New System.Drawing.Point(395, 102)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(99, 27)
        Me.Button24.TabIndex = 14
        Me.Button24.Text = "24"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button4, 2)
        Me.Button4.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button4.Location = New System.Drawing.Point(3, 102)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(92, 27)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button12, 2)
        Me.Button12.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button12.Location = New System.Drawing.Point(199, 36)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(92, 27)
        Me.Button12.TabIndex = 12
        Me.Button12.Text = "12"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button11, 2)
        Me.Button11.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button11.Location = New System.Drawing.Point(199, 3)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(92, 27)
        Me.Button11.TabIndex = 11
        Me.Button11.Text = "11"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button23, 2)
        Me.Button23.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button23.Location = New System.Drawing.Point(395, 69)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(99, 27)
        Me.Button23.TabIndex = 10
        Me.Button23.Text = "23"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button9, 2)
        Me.Button9.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button9.Location = New System.Drawing.Point(101, 102)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(92, 27)
        Me.Button9.TabIndex = 9
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.AllowDrop = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.Button3, 2)
        Me.Button3.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.Button3.Location = New System.Drawing.Point(3, 69)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(92, 27)
        Me.Button3.TabIndex = 8
        Me.Button3.Text = "3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Tips
        '
        Me.Tips.AutomaticDelay = 100
        Me.Tips.AutoPopDelay = 2000
        Me.Tips.InitialDelay = 100
        Me.Tips.ReshowDelay = 20
        Me.Tips.ShowAlways = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "newpindown1.png")
        Me.ImageList1.Images.SetKeyName(1, "pinned1.png")
        '
        'frmQuickInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(497, 166)
        Me.ContextMenuStrip = Me.ContextMenuStrip_1
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Name = "frmQuickInfo"
        Me.RightToLeftLayout = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.ContextMenuStrip_1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
