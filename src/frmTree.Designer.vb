<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTree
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTree))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Items")
        Me.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuPasteRClick = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditRClick = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteRClick = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator31 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddtoFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOrganizeFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.timerClipboard = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuMainSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainSimple = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainNote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainPasteItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainEditItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator28 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDeleteMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainOrganize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainAddGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCategories = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuByText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCustom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSortDirectories = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSelectItems = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnaWithSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilterSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCancelCopyPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResetFilter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainFind = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnaTerm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtFind = New System.Windows.Forms.ToolStripTextBox()
        Me.cmbResults = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFindTerm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnaKeyWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblPinKeyWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbKeyWords = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuKeywordClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnaGroup = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblPinCategory = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbCategory = New System.Windows.Forms.ToolStripComboBox()
        Me.Separator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilterClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnaItemType = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblPinType = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbType = New System.Windows.Forms.ToolStripComboBox()
        Me.Separator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilterType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClearSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnaLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnaMainFavorites = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator30 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnaMainRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnaMainFrequent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbMainFrequent = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainLocateFrequent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCloseLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFastForms = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuForm10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuScreenCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPasswordGenerator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepAddons = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecycle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProjectManager = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClipBoardOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortByDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortByValue = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSortByType = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnaFindClipboardItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtFindClipboard = New System.Windows.Forms.ToolStripTextBox()
        Me.cmbClipboardResults = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFindClipboardItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveCliptoMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExitClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnOnTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.btnOptions = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewerView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewerCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.mnuFavorites = New System.Windows.Forms.ToolStripDropDownButton()
        Me.sep3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblViewer = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblViewerUp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblViewerDown = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.lblFreezeStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sep1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblItems = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblItemsNumber = New System.Windows.Forms.ToolStripStatusLabel()
        Me.rtbText = New System.Windows.Forms.RichTextBox()
        Me.pctClipImage = New System.Windows.Forms.PictureBox()
        Me.trvMain = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pctImage = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        CType(Me.pctClipImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ContextMenuStrip
        '
        Me.ContextMenuStrip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPasteRClick, Me.mnuEditRClick, Me.mnuDeleteRClick, Me.ToolStripSeparator31, Me.mnuAddtoFavorites, Me.mnuOrganizeFavorites, Me.Separator10, Me.mnuClose})
        Me.ContextMenuStrip.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ContextMenuStrip.Name = "ContextMenuStrip"
        Me.ContextMenuStrip.Size = New System.Drawing.Size(186, 187)
        '
        'mnuPasteRClick
        '
        Me.mnuPasteRClick.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnuPasteRClick.Name = "mnuPasteRClick"
        Me.mnuPasteRClick.Size = New System.Drawing.Size(185, 22)
        Me.mnuPasteRClick.Text = "Paste New in Place"
        '
        'mnuEditRClick
        '
        Me.mnuEditRClick.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.mnuEditRClick.Name = "mnuEditRClick"
        Me.mnuEditRClick.Size = New System.Drawing.Size(185, 22)
        Me.mnuEditRClick.Text = "&Edit"
        '
        'mnuDeleteRClick
        '
        Me.mnuDeleteRClick.Margin = New System.Windows.Forms.Padding(0, 3, 0, 5)
        Me.mnuDeleteRClick.Name = "mnuDeleteRClick"
        Me.mnuDeleteRClick.Size = New System.Drawing.Size(185, 22)
        Me.mnuDeleteRClick.Text = "&Delete"
        '
        'ToolStripSeparator31
        '
        Me.ToolStripSeparator31.Name = "ToolStripSeparator31"
        Me.ToolStripSeparator31.Size = New System.Drawing.Size(182, 6)
        '
        'mnuAddtoFavorites
        '
        Me.mnuAddtoFavorites.Margin = New System.Windows.Forms.Padding(0, 5, 0, 3)
        Me.mnuAddtoFavorites.Name = "mnuAddtoFavorites"
        Me.mnuAddtoFavorites.Size = New System.Drawing.Size(185, 22)
        Me.mnuAddtoFavorites.Text = "Add to Favorites"
        '
        'mnuOrganizeFavorites
        '
        Me.mnuOrganizeFavorites.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnuOrganizeFavorites.Name = "mnuOrganizeFavorites"
        Me.mnuOrganizeFavorites.Size = New System.Drawing.Size(185, 22)
        Me.mnuOrganizeFavorites.Text = "Organize Favorites"
        '
        'Separator10
        '
        Me.Separator10.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.Separator10.Name = "Separator10"
        Me.Separator10.Size = New System.Drawing.Size(182, 6)
        '
        'mnuClose
        '
        Me.mnuClose.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(185, 22)
        Me.mnuClose.Text = "Close"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "items9.png")
        Me.ImageList.Images.SetKeyName(1, "folder10.png")
        Me.ImageList.Images.SetKeyName(2, "folderSelect.png")
        Me.ImageList.Images.SetKeyName(3, "file10.png")
        Me.ImageList.Images.SetKeyName(4, "fileSelect.png")
        Me.ImageList.Images.SetKeyName(5, "website.png")
        Me.ImageList.Images.SetKeyName(6, "websitesel.png")
        Me.ImageList.Images.SetKeyName(7, "blankImage13.png")
        Me.ImageList.Images.SetKeyName(8, "blankImageSel.png")
        Me.ImageList.Images.SetKeyName(9, "filetype.png")
        Me.ImageList.Images.SetKeyName(10, "filetypesel.png")
        Me.ImageList.Images.SetKeyName(11, "longnote3.png")
        Me.ImageList.Images.SetKeyName(12, "longnote1sel.png")
        Me.ImageList.Images.SetKeyName(13, "Contact.png")
        Me.ImageList.Images.SetKeyName(14, "ContactSel.png")
        Me.ImageList.Images.SetKeyName(15, "agenda1.png")
        Me.ImageList.Images.SetKeyName(16, "agendaSelect.png")
        Me.ImageList.Images.SetKeyName(17, "emails.png")
        Me.ImageList.Images.SetKeyName(18, "emailsSel.png")
        Me.ImageList.Images.SetKeyName(19, "fileSelectPaste.png")
        Me.ImageList.Images.SetKeyName(20, "pinned1.png")
        Me.ImageList.Images.SetKeyName(21, "newpindown1.png")
        '
        'timerClipboard
        '
        Me.timerClipboard.Enabled = True
        Me.timerClipboard.Interval = 200
        '
        'NotifyIcon
        '
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Easy Access"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.mnuMain, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusStrip1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.trvMain, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(433, 568)
        Me.TableLayoutPanel1.TabIndex = 13
        '
        'mnuMain
        '
        Me.mnuMain.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainSave, Me.mnuMainOrganize, Me.mnuMainFind, Me.mnuMainTools, Me.mnuClipBoardOptions, Me.btnOnTop})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(433, 25)
        Me.mnuMain.TabIndex = 13
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuMainSave
        '
        Me.mnuMainSave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.mnuMainPasteItem, Me.ToolStripSeparator24, Me.mnuMainEditItem, Me.ToolStripSeparator28, Me.mnuDeleteMain, Me.ToolStripSeparator3, Me.mnuExit})
        Me.mnuMainSave.Name = "mnuMainSave"
        Me.mnuMainSave.Size = New System.Drawing.Size(47, 21)
        Me.mnuMainSave.Text = "&Save"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainSimple, Me.mnuMainEmail, Me.mnuMainWebsite, Me.mnuMainNote, Me.mnuMainFile, Me.mnuMainImage})
        Me.ToolStripMenuItem2.Margin = New System.Windows.Forms.Padding(0, 5, 0, 2)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(185, 22)
        Me.ToolStripMenuItem2.Text = "&New"
        '
        'mnuMainSimple
        '
        Me.mnuMainSimple.Image = CType(resources.GetObject("mnuMainSimple.Image"), System.Drawing.Image)
        Me.mnuMainSimple.Margin = New System.Windows.Forms.Padding(0, 5, 0, 2)
        Me.mnuMainSimple.Name = "mnuMainSimple"
        Me.mnuMainSimple.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D1), System.Windows.Forms.Keys)
        Me.mnuMainSimple.Size = New System.Drawing.Size(166, 22)
        Me.mnuMainSimple.Text = "Basic"
        '
        'mnuMainEmail
        '
        Me.mnuMainEmail.Image = CType(resources.GetObject("mnuMainEmail.Image"), System.Drawing.Image)
        Me.mnuMainEmail.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.mnuMainEmail.Name = "mnuMainEmail"
        Me.mnuMainEmail.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D2), System.Windows.Forms.Keys)
        Me.mnuMainEmail.Size = New System.Drawing.Size(166, 22)
        Me.mnuMainEmail.Text = "Email"
        '
        'mnuMainWebsite
        '
        Me.mnuMainWebsite.Image = CType(resources.GetObject("mnuMainWebsite.Image"), System.Drawing.Image)
        Me.mnuMainWebsite.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.mnuMainWebsite.Name = "mnuMainWebsite"
        Me.mnuMainWebsite.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D3), System.Windows.Forms.Keys)
        Me.mnuMainWebsite.Size = New System.Drawing.Size(166, 22)
        Me.mnuMainWebsite.Text = "Website"
        '
        'mnuMainNote
        '
        Me.mnuMainNote.Image = CType(resources.GetObject("mnuMainNote.Image"), System.Drawing.Image)
        Me.mnuMainNote.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.mnuMainNote.Name = "mnuMainNote"
        Me.mnuMainNote.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D4), System.Windows.Forms.Keys)
        Me.mnuMainNote.Size = New System.Drawing.Size(166, 22)
        Me.mnuMainNote.Text = "Note"
        '
        'mnuMainFile
        '
        Me.mnuMainFile.Image = CType(resources.GetObject("mnuMainFile.Image"), System.Drawing.Image)
        Me.mnuMainFile.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.mnuMainFile.Name = "mnuMainFile"
        Me.mnuMainFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D5), System.Windows.Forms.Keys)
        Me.mnuMainFile.Size = New System.Drawing.Size(166, 22)
        Me.mnuMainFile.Text = "File"
        '
        'mnuMainImage
        '
        Me.mnuMainImage.Image = CType(resources.GetObject("mnuMainImage.Image"), System.Drawing.Image)
        Me.mnuMainImage.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnuMainImage.Name = "mnuMainImage"
        Me.mnuMainImage.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D6), System.Windows.Forms.Keys)
        Me.mnuMainImage.Size = New System.Drawing.Size(166, 22)
        Me.mnuMainImage.Text = "Image"
        '
        'mnuMainPasteItem
        '
        Me.mnuMainPasteItem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnuMainPasteItem.Name = "mnuMainPasteItem"
        Me.mnuMainPasteItem.Size = New System.Drawing.Size(185, 22)
        Me.mnuMainPasteItem.Text = "&Paste New in Place"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(182, 6)
        '
        'mnuMainEditItem
        '
        Me.mnuMainEditItem.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuMainEditItem.Name = "mnuMainEditItem"
        Me.mnuMainEditItem.Size = New System.Drawing.Size(185, 22)
        Me.mnuMainEditItem.Text = "&Edit"
        '
        'ToolStripSeparator28
        '
        Me.ToolStripSeparator28.Name = "ToolStripSeparator28"
        Me.ToolStripSeparator28.Size = New System.Drawing.Size(182, 6)
        '
        'mnuDeleteMain
        '
        Me.mnuDeleteMain.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuDeleteMain.Name = "mnuDeleteMain"
        Me.mnuDeleteMain.Size = New System.Drawing.Size(185, 22)
        Me.mnuDeleteMain.Text = "&Delete"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(182, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Image = CType(resources.GetObject("mnuExit.Image"), System.Drawing.Image)
        Me.mnuExit.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(185, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuMainOrganize
        '
        Me.mnuMainOrganize.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainAddGroup, Me.mnuCategories, Me.ToolStripSeparator16, Me.mnuSort, Me.ToolStripSeparator21, Me.mnuSelectItems, Me.mnaWithSelected, Me.mnuResetFilter})
        Me.mnuMainOrganize.Name = "mnuMainOrganize"
        Me.mnuMainOrganize.Size = New System.Drawing.Size(73, 21)
        Me.mnuMainOrganize.Text = "&Organize"
        '
        'mnuMainAddGroup
        '
        Me.mnuMainAddGroup.Margin = New System.Windows.Forms.Padding(0, 5, 0, 1)
        Me.mnuMainAddGroup.Name = "mnuMainAddGroup"
        Me.mnuMainAddGroup.Size = New System.Drawing.Size(155, 22)
        Me.mnuMainAddGroup.Text = "New Folder"
        '
        'mnuCategories
        '
        Me.mnuCategories.Image = CType(resources.GetObject("mnuCategories.Image"), System.Drawing.Image)
        Me.mnuCategories.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnuCategories.Name = "mnuCategories"
        Me.mnuCategories.Size = New System.Drawing.Size(155, 22)
        Me.mnuCategories.Text = "Categories"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(152, 6)
        '
        'mnuSort
        '
        Me.mnuSort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSortList, Me.ToolStripSeparator4, Me.mnuSortDirectories})
        Me.mnuSort.Image = CType(resources.GetObject("mnuSort.Image"), System.Drawing.Image)
        Me.mnuSort.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuSort.Name = "mnuSort"
        Me.mnuSort.Size = New System.Drawing.Size(155, 22)
        Me.mnuSort.Text = "Sort"
        '
        'mnuSortList
        '
        Me.mnuSortList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuByText, Me.mnuType, Me.mnuCustom})
        Me.mnuSortList.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuSortList.Name = "mnuSortList"
        Me.mnuSortList.Size = New System.Drawing.Size(147, 22)
        Me.mnuSortList.Text = "Sort List"
        '
        'mnuByText
        '
        Me.mnuByText.Checked = True
        Me.mnuByText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuByText.Margin = New System.Windows.Forms.Padding(0, 5, 0, 3)
        Me.mnuByText.Name = "mnuByText"
        Me.mnuByText.Size = New System.Drawing.Size(120, 22)
        Me.mnuByText.Text = "Name"
        '
        'mnuType
        '
        Me.mnuType.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.mnuType.Name = "mnuType"
        Me.mnuType.Size = New System.Drawing.Size(120, 22)
        Me.mnuType.Text = "Type"
        '
        'mnuCustom
        '
        Me.mnuCustom.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnuCustom.Name = "mnuCustom"
        Me.mnuCustom.Size = New System.Drawing.Size(120, 22)
        Me.mnuCustom.Text = "Custom"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(144, 6)
        '
        'mnuSortDirectories
        '
        Me.mnuSortDirectories.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuSortDirectories.Name = "mnuSortDirectories"
        Me.mnuSortDirectories.Size = New System.Drawing.Size(147, 22)
        Me.mnuSortDirectories.Text = "Sort Folders"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(152, 6)
        '
        'mnuSelectItems
        '
        Me.mnuSelectItems.CheckOnClick = True
        Me.mnuSelectItems.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnuSelectItems.Name = "mnuSelectItems"
        Me.mnuSelectItems.Size = New System.Drawing.Size(155, 22)
        Me.mnuSelectItems.Text = "Select Items"
        '
        'mnaWithSelected
        '
        Me.mnaWithSelected.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCopy, Me.mnuDeleteAll, Me.mnuPaste, Me.ToolStripSeparator26, Me.mnuFilterSelected, Me.ToolStripSeparator13, Me.mnuCancelCopyPaste})
        Me.mnaWithSelected.Enabled = False
        Me.mnaWithSelected.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnaWithSelected.Name = "mnaWithSelected"
        Me.mnaWithSelected.Size = New System.Drawing.Size(155, 22)
        Me.mnaWithSelected.Text = "With Selected"
        '
        'mnuCut
        '
        Me.mnuCut.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.Size = New System.Drawing.Size(114, 22)
        Me.mnuCut.Text = "Cut"
        '
        'mnuCopy
        '
        Me.mnuCopy.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.Size = New System.Drawing.Size(114, 22)
        Me.mnuCopy.Text = "Copy"
        '
        'mnuDeleteAll
        '
        Me.mnuDeleteAll.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.mnuDeleteAll.Name = "mnuDeleteAll"
        Me.mnuDeleteAll.Size = New System.Drawing.Size(114, 22)
        Me.mnuDeleteAll.Text = "Delete"
        '
        'mnuPaste
        '
        Me.mnuPaste.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.Size = New System.Drawing.Size(114, 22)
        Me.mnuPaste.Text = "Paste"
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(111, 6)
        '
        'mnuFilterSelected
        '
        Me.mnuFilterSelected.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.mnuFilterSelected.Name = "mnuFilterSelected"
        Me.mnuFilterSelected.Size = New System.Drawing.Size(114, 22)
        Me.mnuFilterSelected.Text = "Filter"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(111, 6)
        '
        'mnuCancelCopyPaste
        '
        Me.mnuCancelCopyPaste.Margin = New System.Windows.Forms.Padding(0, 3, 0, 5)
        Me.mnuCancelCopyPaste.Name = "mnuCancelCopyPaste"
        Me.mnuCancelCopyPaste.Size = New System.Drawing.Size(114, 22)
        Me.mnuCancelCopyPaste.Text = "Cancel"
        '
        'mnuResetFilter
        '
        Me.mnuResetFilter.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnuResetFilter.Name = "mnuResetFilter"
        Me.mnuResetFilter.Size = New System.Drawing.Size(155, 22)
        Me.mnuResetFilter.Text = "Reset Filter"
        Me.mnuResetFilter.Visible = False
        '
        'mnuMainFind
        '
        Me.mnuMainFind.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnaTerm, Me.ToolStripSeparator5, Me.mnaKeyWord, Me.ToolStripSeparator7, Me.mnaGroup, Me.ToolStripSeparator6, Me.mnaItemType, Me.mnuClearSep, Me.mnuClearSearch, Me.ToolStripSeparator27, Me.mnaLists, Me.ToolStripMenuItem31})
        Me.mnuMainFind.Image = CType(resources.GetObject("mnuMainFind.Image"), System.Drawing.Image)
        Me.mnuMainFind.Name = "mnuMainFind"
        Me.mnuMainFind.Size = New System.Drawing.Size(105, 21)
        Me.mnuMainFind.Text = "&Easy Access"
        '
        'mnaTerm
        '
        Me.mnaTerm.AutoSize = False
        Me.mnaTerm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator2, Me.txtFind, Me.cmbResults, Me.ToolStripSeparator8, Me.mnuFindTerm})
        Me.mnaTerm.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnaTerm.ForeColor = System.Drawing.Color.Black
        Me.mnaTerm.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnaTerm.Name = "mnaTerm"
        Me.mnaTerm.Size = New System.Drawing.Size(179, 30)
        Me.mnaTerm.Tag = "1"
        Me.mnaTerm.Text = "&Find"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem1.Text = "Type Search Term"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(227, 22)
        '
        'txtFind
        '
        Me.txtFind.AutoSize = False
        Me.txtFind.BackColor = System.Drawing.SystemColors.Menu
        Me.txtFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFind.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(170, 25)
        Me.txtFind.Text = "Type search term..."
        '
        'cmbResults
        '
        Me.cmbResults.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbResults.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmbResults.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbResults.Name = "cmbResults"
        Me.cmbResults.Size = New System.Drawing.Size(170, 25)
        Me.cmbResults.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.AutoSize = False
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(227, 22)
        '
        'mnuFindTerm
        '
        Me.mnuFindTerm.AutoSize = False
        Me.mnuFindTerm.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFindTerm.Name = "mnuFindTerm"
        Me.mnuFindTerm.Size = New System.Drawing.Size(295, 35)
        Me.mnuFindTerm.Text = "Close"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(146, 6)
        '
        'mnaKeyWord
        '
        Me.mnaKeyWord.AutoSize = False
        Me.mnaKeyWord.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblPinKeyWord, Me.ToolStripSeparator19, Me.cmbKeyWords, Me.ToolStripSeparator9, Me.mnuKeywordClose})
        Me.mnaKeyWord.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnaKeyWord.ForeColor = System.Drawing.Color.Black
        Me.mnaKeyWord.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnaKeyWord.Name = "mnaKeyWord"
        Me.mnaKeyWord.Size = New System.Drawing.Size(179, 30)
        Me.mnaKeyWord.Tag = "2"
        Me.mnaKeyWord.Text = "Lookup"
        '
        'lblPinKeyWord
        '
        Me.lblPinKeyWord.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPinKeyWord.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.lblPinKeyWord.Name = "lblPinKeyWord"
        Me.lblPinKeyWord.Size = New System.Drawing.Size(230, 22)
        Me.lblPinKeyWord.Text = "Choose Keyword"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.AutoSize = False
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(227, 22)
        '
        'cmbKeyWords
        '
        Me.cmbKeyWords.BackColor = System.Drawing.SystemColors.Menu
        Me.cmbKeyWords.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKeyWords.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmbKeyWords.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbKeyWords.Name = "cmbKeyWords"
        Me.cmbKeyWords.Size = New System.Drawing.Size(170, 25)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.AutoSize = False
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(227, 22)
        '
        'mnuKeywordClose
        '
        Me.mnuKeywordClose.AutoSize = False
        Me.mnuKeywordClose.BackColor = System.Drawing.SystemColors.Control
        Me.mnuKeywordClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnuKeywordClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuKeywordClose.Name = "mnuKeywordClose"
        Me.mnuKeywordClose.Size = New System.Drawing.Size(295, 30)
        Me.mnuKeywordClose.Text = "Close"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.AutoSize = False
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(146, 6)
        '
        'mnaGroup
        '
        Me.mnaGroup.AutoSize = False
        Me.mnaGroup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblPinCategory, Me.ToolStripSeparator18, Me.cmbCategory, Me.Separator13, Me.mnuFilterClose})
        Me.mnaGroup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.mnaGroup.ForeColor = System.Drawing.Color.Black
        Me.mnaGroup.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnaGroup.Name = "mnaGroup"
        Me.mnaGroup.Size = New System.Drawing.Size(179, 30)
        Me.mnaGroup.Tag = "3"
        Me.mnaGroup.Text = "Category"
        '
        'lblPinCategory
        '
        Me.lblPinCategory.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.lblPinCategory.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.lblPinCategory.Name = "lblPinCategory"
        Me.lblPinCategory.Size = New System.Drawing.Size(230, 22)
        Me.lblPinCategory.Text = "Choose Category"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.AutoSize = False
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(227, 22)
        '
        'cmbCategory
        '
        Me.cmbCategory.BackColor = System.Drawing.SystemColors.Control
        Me.cmbCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategory.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmbCategory.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCategory.Name = "cmbCategory"
        Me.cmbCategory.Size = New System.Drawing.Size(170, 25)
        '
        'Separator13
        '
        Me.Separator13.AutoSize = False
        Me.Separator13.Name = "Separator13"
        Me.Separator13.Size = New System.Drawing.Size(227, 22)
        '
        'mnuFilterClose
        '
        Me.mnuFilterClose.AutoSize = False
        Me.mnuFilterClose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.mnuFilterClose.Name = "mnuFilterClose"
        Me.mnuFilterClose.Size = New System.Drawing.Size(295, 30)
        Me.mnuFilterClose.Text = "Close"
        Me.mnuFilterClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.AutoSize = False
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(146, 6)
        '
        'mnaItemType
        '
        Me.mnaItemType.AutoSize = False
        Me.mnaItemType.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblPinType, Me.ToolStripSeparator20, Me.cmbType, Me.Separator12, Me.mnuFilterType})
        Me.mnaItemType.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnaItemType.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnaItemType.Name = "mnaItemType"
        Me.mnaItemType.Size = New System.Drawing.Size(179, 30)
        Me.mnaItemType.Tag = "4"
        Me.mnaItemType.Text = "Type"
        '
        'lblPinType
        '
        Me.lblPinType.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPinType.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.lblPinType.Name = "lblPinType"
        Me.lblPinType.Size = New System.Drawing.Size(230, 22)
        Me.lblPinType.Text = "Choose Tpye"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.AutoSize = False
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(227, 22)
        '
        'cmbType
        '
        Me.cmbType.BackColor = System.Drawing.SystemColors.Control
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmbType.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(170, 25)
        '
        'Separator12
        '
        Me.Separator12.AutoSize = False
        Me.Separator12.Name = "Separator12"
        Me.Separator12.Size = New System.Drawing.Size(227, 22)
        '
        'mnuFilterType
        '
        Me.mnuFilterType.AutoSize = False
        Me.mnuFilterType.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFilterType.Name = "mnuFilterType"
        Me.mnuFilterType.Size = New System.Drawing.Size(295, 30)
        Me.mnuFilterType.Text = "Close"
        '
        'mnuClearSep
        '
        Me.mnuClearSep.Name = "mnuClearSep"
        Me.mnuClearSep.Size = New System.Drawing.Size(146, 6)
        Me.mnuClearSep.Visible = False
        '
        'mnuClearSearch
        '
        Me.mnuClearSearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuClearSearch.ForeColor = System.Drawing.Color.Black
        Me.mnuClearSearch.Image = CType(resources.GetObject("mnuClearSearch.Image"), System.Drawing.Image)
        Me.mnuClearSearch.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuClearSearch.Name = "mnuClearSearch"
        Me.mnuClearSearch.Size = New System.Drawing.Size(149, 22)
        Me.mnuClearSearch.Text = "Clear Search"
        Me.mnuClearSearch.Visible = False
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(146, 6)
        '
        'mnaLists
        '
        Me.mnaLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnaMainFavorites, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21, Me.ToolStripSeparator30, Me.mnaMainRecent, Me.mnaMainFrequent, Me.ToolStripSeparator35, Me.mnuCloseLists, Me.ToolStripMenuItem28, Me.ToolStripMenuItem4})
        Me.mnaLists.Margin = New System.Windows.Forms.Padding(0, 5, 0, 10)
        Me.mnaLists.Name = "mnaLists"
        Me.mnaLists.Size = New System.Drawing.Size(149, 22)
        Me.mnaLists.Tag = "5"
        Me.mnaLists.Text = "Lists"
        '
        'mnaMainFavorites
        '
        Me.mnaMainFavorites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem32})
        Me.mnaMainFavorites.Image = CType(resources.GetObject("mnaMainFavorites.Image"), System.Drawing.Image)
        Me.mnaMainFavorites.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnaMainFavorites.Name = "mnaMainFavorites"
        Me.mnaMainFavorites.Size = New System.Drawing.Size(201, 22)
        Me.mnaMainFavorites.Text = "Favorites"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem32.Text = "Favorites"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(201, 22)
        Me.ToolStripMenuItem20.Text = "Add to Favorites"
        Me.ToolStripMenuItem20.Visible = False
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(201, 22)
        Me.ToolStripMenuItem21.Text = "Show Selected Folder"
        Me.ToolStripMenuItem21.Visible = False
        '
        'ToolStripSeparator30
        '
        Me.ToolStripSeparator30.Name = "ToolStripSeparator30"
        Me.ToolStripSeparator30.Size = New System.Drawing.Size(198, 6)
        Me.ToolStripSeparator30.Visible = False
        '
        'mnaMainRecent
        '
        Me.mnaMainRecent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem33})
        Me.mnaMainRecent.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnaMainRecent.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnaMainRecent.Name = "mnaMainRecent"
        Me.mnaMainRecent.Size = New System.Drawing.Size(201, 22)
        Me.mnaMainRecent.Text = "Most Recent"
        '
        'ToolStripMenuItem33
        '
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        Me.ToolStripMenuItem33.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem33.Text = "Most Recent"
        '
        'mnaMainFrequent
        '
        Me.mnaMainFrequent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem26, Me.ToolStripSeparator33, Me.cmbMainFrequent, Me.ToolStripSeparator34, Me.mnuMainLocateFrequent})
        Me.mnaMainFrequent.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnaMainFrequent.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnaMainFrequent.Name = "mnaMainFrequent"
        Me.mnaMainFrequent.Size = New System.Drawing.Size(201, 22)
        Me.mnaMainFrequent.Text = "Most Frequent"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem26.Margin = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem26.Text = "Pick Frequent"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.AutoSize = False
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(227, 22)
        '
        'cmbMainFrequent
        '
        Me.cmbMainFrequent.BackColor = System.Drawing.SystemColors.Control
        Me.cmbMainFrequent.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMainFrequent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbMainFrequent.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMainFrequent.Name = "cmbMainFrequent"
        Me.cmbMainFrequent.Size = New System.Drawing.Size(170, 25)
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.AutoSize = False
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(227, 22)
        '
        'mnuMainLocateFrequent
        '
        Me.mnuMainLocateFrequent.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuMainLocateFrequent.Margin = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.mnuMainLocateFrequent.Name = "mnuMainLocateFrequent"
        Me.mnuMainLocateFrequent.Size = New System.Drawing.Size(230, 22)
        Me.mnuMainLocateFrequent.Text = "Close"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(198, 6)
        '
        'mnuCloseLists
        '
        Me.mnuCloseLists.AutoSize = False
        Me.mnuCloseLists.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.mnuCloseLists.Name = "mnuCloseLists"
        Me.mnuCloseLists.Size = New System.Drawing.Size(201, 30)
        Me.mnuCloseLists.Text = "Close"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem29, Me.ToolStripSeparator36, Me.ToolStripMenuItem30})
        Me.ToolStripMenuItem28.Margin = New System.Windows.Forms.Padding(0, 12, 0, 5)
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(201, 22)
        Me.ToolStripMenuItem28.Text = "Select Items"
        Me.ToolStripMenuItem28.Visible = False
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(149, 22)
        Me.ToolStripMenuItem29.Text = "Select Mode"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(146, 6)
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(149, 22)
        Me.ToolStripMenuItem30.Text = "Cancel"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(201, 22)
        Me.ToolStripMenuItem4.Text = " "
        Me.ToolStripMenuItem4.Visible = False
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(149, 22)
        Me.ToolStripMenuItem31.Text = "Close"
        Me.ToolStripMenuItem31.Visible = False
        '
        'mnuMainTools
        '
        Me.mnuMainTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFastForms, Me.mnuScreenCapture, Me.mnuPasswordGenerator, Me.mnuClipboard, Me.sepAddons, Me.mnuProjectManager, Me.mnuOptions, Me.mnuRecycle, Me.mnuHide, Me.Separator1, Me.mnuAbout})
        Me.mnuMainTools.Name = "mnuMainTools"
        Me.mnuMainTools.Size = New System.Drawing.Size(51, 21)
        Me.mnuMainTools.Text = "&Tools"
        '
        'mnuFastForms
        '
        Me.mnuFastForms.CheckOnClick = True
        Me.mnuFastForms.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuForm1, Me.mnuForm2, Me.mnuForm3, Me.mnuForm4, Me.mnuForm5, Me.mnuForm6, Me.mnuForm7, Me.mnuForm8, Me.mnuForm9, Me.mnuForm10})
        Me.mnuFastForms.Image = CType(resources.GetObject("mnuFastForms.Image"), System.Drawing.Image)
        Me.mnuFastForms.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.mnuFastForms.Name = "mnuFastForms"
        Me.mnuFastForms.Size = New System.Drawing.Size(239, 22)
        Me.mnuFastForms.Text = "Fast Forms"
        Me.mnuFastForms.Visible = False
        '
        'mnuForm1
        '
        Me.mnuForm1.Name = "mnuForm1"
        Me.mnuForm1.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm1.Tag = "1"
        Me.mnuForm1.Text = "Form 1"
        '
        'mnuForm2
        '
        Me.mnuForm2.Name = "mnuForm2"
        Me.mnuForm2.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm2.Tag = "2"
        Me.mnuForm2.Text = "Form 2"
        '
        'mnuForm3
        '
        Me.mnuForm3.Name = "mnuForm3"
        Me.mnuForm3.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm3.Tag = "3"
        Me.mnuForm3.Text = "Form 3"
        '
        'mnuForm4
        '
        Me.mnuForm4.Name = "mnuForm4"
        Me.mnuForm4.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm4.Tag = "4"
        Me.mnuForm4.Text = "Form 4"
        '
        'mnuForm5
        '
        Me.mnuForm5.Name = "mnuForm5"
        Me.mnuForm5.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm5.Tag = "5"
        Me.mnuForm5.Text = "Form 5"
        '
        'mnuForm6
        '
        Me.mnuForm6.Name = "mnuForm6"
        Me.mnuForm6.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm6.Tag = "6"
        Me.mnuForm6.Text = "Form 6"
        '
        'mnuForm7
        '
        Me.mnuForm7.Name = "mnuForm7"
        Me.mnuForm7.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm7.Tag = "7"
        Me.mnuForm7.Text = "Form 7"
        '
        'mnuForm8
        '
        Me.mnuForm8.Name = "mnuForm8"
        Me.mnuForm8.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm8.Tag = "8"
        Me.mnuForm8.Text = "Form 8"
        '
        'mnuForm9
        '
        Me.mnuForm9.Name = "mnuForm9"
        Me.mnuForm9.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm9.Tag = "9"
        Me.mnuForm9.Text = "Form 9"
        '
        'mnuForm10
        '
        Me.mnuForm10.Name = "mnuForm10"
        Me.mnuForm10.Size = New System.Drawing.Size(124, 22)
        Me.mnuForm10.Tag = "10"
        Me.mnuForm10.Text = "Form 10"
        '
        'mnuScreenCapture
        '
        Me.mnuScreenCapture.Image = CType(resources.GetObject("mnuScreenCapture.Image"), System.Drawing.Image)
        Me.mnuScreenCapture.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.mnuScreenCapture.Name = "mnuScreenCapture"
        Me.mnuScreenCapture.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuScreenCapture.Size = New System.Drawing.Size(239, 22)
        Me.mnuScreenCapture.Text = "Screen Capture"
        Me.mnuScreenCapture.Visible = False
        '
        'mnuPasswordGenerator
        '
        Me.mnuPasswordGenerator.Image = CType(resources.GetObject("mnuPasswordGenerator.Image"), System.Drawing.Image)
        Me.mnuPasswordGenerator.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.mnuPasswordGenerator.Name = "mnuPasswordGenerator"
        Me.mnuPasswordGenerator.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPasswordGenerator.Size = New System.Drawing.Size(239, 22)
        Me.mnuPasswordGenerator.Text = "Password Generator"
        Me.mnuPasswordGenerator.Visible = False
        '
        'mnuClipboard
        '
        Me.mnuClipboard.Image = CType(resources.GetObject("mnuClipboard.Image"), System.Drawing.Image)
        Me.mnuClipboard.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.mnuClipboard.Name = "mnuClipboard"
        Me.mnuClipboard.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuClipboard.Size = New System.Drawing.Size(239, 22)
        Me.mnuClipboard.Text = "Clipboard"
        '
        'sepAddons
        '
        Me.sepAddons.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.sepAddons.Name = "sepAddons"
        Me.sepAddons.Size = New System.Drawing.Size(236, 6)
        Me.sepAddons.Visible = False
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = CType(resources.GetObject("mnuOptions.Image"), System.Drawing.Image)
        Me.mnuOptions.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(239, 22)
        Me.mnuOptions.Text = "Options"
        '
        'mnuProjectManager
        '
        Me.mnuProjectManager.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.mnuProjectManager.Name = "mnuProjectManager"
        Me.mnuProjectManager.Size = New System.Drawing.Size(239, 22)
        Me.mnuProjectManager.Text = "Project Manager"
        '
        'mnuRecycle
        '
        Me.mnuRecycle.Image = CType(resources.GetObject("mnuRecycle.Image"), System.Drawing.Image)
        Me.mnuRecycle.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.mnuRecycle.Name = "mnuRecycle"
        Me.mnuRecycle.Size = New System.Drawing.Size(239, 22)
        Me.mnuRecycle.Text = "Recycle Bin"
        '
        'mnuHide
        '
        Me.mnuHide.Image = CType(resources.GetObject("mnuHide.Image"), System.Drawing.Image)
        Me.mnuHide.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.mnuHide.Name = "mnuHide"
        Me.mnuHide.Size = New System.Drawing.Size(239, 22)
        Me.mnuHide.Text = "Hide"
        '
        'Separator1
        '
        Me.Separator1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.Separator1.Name = "Separator1"
        Me.Separator1.Size = New System.Drawing.Size(236, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuAbout.Margin = New System.Windows.Forms.Padding(0, 3, 0, 6)
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(239, 22)
        Me.mnuAbout.Text = "About"
        '
        'mnuClipBoardOptions
        '
        Me.mnuClipBoardOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SortToolStripMenuItem, Me.mnaFindClipboardItem, Me.mnuSaveCliptoMain, Me.ToolStripSeparator15, Me.mnuExitClipboard})
        Me.mnuClipBoardOptions.Name = "mnuClipBoardOptions"
        Me.mnuClipBoardOptions.Size = New System.Drawing.Size(66, 21)
        Me.mnuClipBoardOptions.Text = "Options"
        Me.mnuClipBoardOptions.Visible = False
        '
        'SortToolStripMenuItem
        '
        Me.SortToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSortByDate, Me.mnuSortByValue, Me.mnuSortByType})
        Me.SortToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SortToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 5, 0, 3)
        Me.SortToolStripMenuItem.Name = "SortToolStripMenuItem"
        Me.SortToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.SortToolStripMenuItem.Text = "Sort"
        '
        'mnuSortByDate
        '
        Me.mnuSortByDate.Image = CType(resources.GetObject("mnuSortByDate.Image"), System.Drawing.Image)
        Me.mnuSortByDate.Name = "mnuSortByDate"
        Me.mnuSortByDate.Size = New System.Drawing.Size(124, 22)
        Me.mnuSortByDate.Text = "By Date"
        '
        'mnuSortByValue
        '
        Me.mnuSortByValue.Name = "mnuSortByValue"
        Me.mnuSortByValue.Size = New System.Drawing.Size(124, 22)
        Me.mnuSortByValue.Text = "By Value"
        '
        'mnuSortByType
        '
        Me.mnuSortByType.Name = "mnuSortByType"
        Me.mnuSortByType.Size = New System.Drawing.Size(124, 22)
        Me.mnuSortByType.Text = "By Type"
        '
        'mnaFindClipboardItem
        '
        Me.mnaFindClipboardItem.AutoSize = False
        Me.mnaFindClipboardItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripSeparator1, Me.txtFindClipboard, Me.cmbClipboardResults, Me.ToolStripSeparator10, Me.mnuFindClipboardItem})
        Me.mnaFindClipboardItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnaFindClipboardItem.ForeColor = System.Drawing.Color.Black
        Me.mnaFindClipboardItem.Margin = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.mnaFindClipboardItem.Name = "mnaFindClipboardItem"
        Me.mnaFindClipboardItem.Size = New System.Drawing.Size(179, 30)
        Me.mnaFindClipboardItem.Text = "Find"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Margin = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(230, 22)
        Me.ToolStripMenuItem6.Text = "Type Search Term"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(227, 22)
        '
        'txtFindClipboard
        '
        Me.txtFindClipboard.AutoSize = False
        Me.txtFindClipboard.BackColor = System.Drawing.SystemColors.Menu
        Me.txtFindClipboard.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFindClipboard.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFindClipboard.Name = "txtFindClipboard"
        Me.txtFindClipboard.Size = New System.Drawing.Size(170, 25)
        Me.txtFindClipboard.Text = "Type search term..."
        '
        'cmbClipboardResults
        '
        Me.cmbClipboardResults.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClipboardResults.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.cmbClipboardResults.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbClipboardResults.Name = "cmbClipboardResults"
        Me.cmbClipboardResults.Size = New System.Drawing.Size(170, 25)
        Me.cmbClipboardResults.Visible = False
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.AutoSize = False
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(227, 22)
        '
        'mnuFindClipboardItem
        '
        Me.mnuFindClipboardItem.AutoSize = False
        Me.mnuFindClipboardItem.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFindClipboardItem.Name = "mnuFindClipboardItem"
        Me.mnuFindClipboardItem.Size = New System.Drawing.Size(295, 35)
        Me.mnuFindClipboardItem.Text = "Close"
        '
        'mnuSaveCliptoMain
        '
        Me.mnuSaveCliptoMain.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.mnuSaveCliptoMain.Name = "mnuSaveCliptoMain"
        Me.mnuSaveCliptoMain.Size = New System.Drawing.Size(175, 22)
        Me.mnuSaveCliptoMain.Text = "Save to Main List"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(172, 6)
        '
        'mnuExitClipboard
        '
        Me.mnuExitClipboard.Image = CType(resources.GetObject("mnuExitClipboard.Image"), System.Drawing.Image)
        Me.mnuExitClipboard.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.mnuExitClipboard.Name = "mnuExitClipboard"
        Me.mnuExitClipboard.Size = New System.Drawing.Size(175, 22)
        Me.mnuExitClipboard.Text = "Exit Clipboard"
        '
        'btnOnTop
        '
        Me.btnOnTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOnTop.Image = CType(resources.GetObject("btnOnTop.Image"), System.Drawing.Image)
        Me.btnOnTop.Margin = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.btnOnTop.Name = "btnOnTop"
        Me.btnOnTop.Size = New System.Drawing.Size(28, 21)
        Me.btnOnTop.Tag = "0"
        Me.btnOnTop.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOptions, Me.sep2, Me.mnuFavorites, Me.sep3, Me.lblViewer, Me.lblViewerUp, Me.lblViewerDown})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 545)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(433, 23)
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'btnOptions
        '
        Me.btnOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuViewerView, Me.mnuViewerCopy})
        Me.btnOptions.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.btnOptions.Image = CType(resources.GetObject("btnOptions.Image"), System.Drawing.Image)
        Me.btnOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOptions.Margin = New System.Windows.Forms.Padding(5, 2, 5, 0)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(86, 21)
        Me.btnOptions.Text = "Options"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(180, 22)
        Me.mnuSave.Text = "Save"
        '
        'mnuViewerView
        '
        Me.mnuViewerView.Name = "mnuViewerView"
        Me.mnuViewerView.Size = New System.Drawing.Size(180, 22)
        Me.mnuViewerView.Text = "View "
        '
        'mnuViewerCopy
        '
        Me.mnuViewerCopy.Name = "mnuViewerCopy"
        Me.mnuViewerCopy.Size = New System.Drawing.Size(180, 22)
        Me.mnuViewerCopy.Text = "Copy"
        '
        'sep2
        '
        Me.sep2.Enabled = False
        Me.sep2.Name = "sep2"
        Me.sep2.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.sep2.Size = New System.Drawing.Size(12, 18)
        Me.sep2.Text = "|"
        '
        'mnuFavorites
        '
        Me.mnuFavorites.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFavorites.Image = CType(resources.GetObject("mnuFavorites.Image"), System.Drawing.Image)
        Me.mnuFavorites.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.mnuFavorites.ImageTransparentColor = System.Drawing.Color.Maroon
        Me.mnuFavorites.Margin = New System.Windows.Forms.Padding(5, 2, 5, 0)
        Me.mnuFavorites.Name = "mnuFavorites"
        Me.mnuFavorites.Size = New System.Drawing.Size(89, 21)
        Me.mnuFavorites.Text = "Favorites"
        '
        'sep3
        '
        Me.sep3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sep3.Name = "sep3"
        Me.sep3.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.sep3.Size = New System.Drawing.Size(13, 18)
        Me.sep3.Text = "|"
        '
        'lblViewer
        '
        Me.lblViewer.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblViewer.Margin = New System.Windows.Forms.Padding(0, 3, 5, 2)
        Me.lblViewer.Name = "lblViewer"
        Me.lblViewer.Size = New System.Drawing.Size(81, 18)
        Me.lblViewer.Text = "Viewer Area:"
        '
        'lblViewerUp
        '
        Me.lblViewerUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lblViewerUp.Image = CType(resources.GetObject("lblViewerUp.Image"), System.Drawing.Image)
        Me.lblViewerUp.Margin = New System.Windows.Forms.Padding(5, 3, 2, 2)
        Me.lblViewerUp.Name = "lblViewerUp"
        Me.lblViewerUp.Size = New System.Drawing.Size(16, 18)
        Me.lblViewerUp.Text = "ToolStripStatusLabel1"
        '
        'lblViewerDown
        '
        Me.lblViewerDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lblViewerDown.Image = CType(resources.GetObject("lblViewerDown.Image"), System.Drawing.Image)
        Me.lblViewerDown.Margin = New System.Windows.Forms.Padding(2, 3, 5, 2)
        Me.lblViewerDown.Name = "lblViewerDown"
        Me.lblViewerDown.Size = New System.Drawing.Size(16, 18)
        Me.lblViewerDown.Text = "ToolStripStatusLabel1"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 328)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.StatusStrip2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.rtbText)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pctClipImage)
        Me.SplitContainer1.Size = New System.Drawing.Size(427, 194)
        Me.SplitContainer1.SplitterDistance = 25
        Me.SplitContainer1.TabIndex = 16
        '
        'StatusStrip2
        '
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblFreezeStatus, Me.sep1, Me.lblItems, Me.lblItemsNumber})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 3)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(427, 22)
        Me.StatusStrip2.SizingGrip = False
        Me.StatusStrip2.TabIndex = 0
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'lblFreezeStatus
        '
        Me.lblFreezeStatus.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!)
        Me.lblFreezeStatus.ForeColor = System.Drawing.Color.DimGray
        Me.lblFreezeStatus.Margin = New System.Windows.Forms.Padding(15, 3, 5, 2)
        Me.lblFreezeStatus.Name = "lblFreezeStatus"
        Me.lblFreezeStatus.Size = New System.Drawing.Size(133, 17)
        Me.lblFreezeStatus.Text = "Ctrl + Click to Freeze"
        '
        'sep1
        '
        Me.sep1.Name = "sep1"
        Me.sep1.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.sep1.Size = New System.Drawing.Size(20, 17)
        Me.sep1.Text = "|"
        '
        'lblItems
        '
        Me.lblItems.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItems.Margin = New System.Windows.Forms.Padding(5, 3, 5, 2)
        Me.lblItems.Name = "lblItems"
        Me.lblItems.Size = New System.Drawing.Size(46, 17)
        Me.lblItems.Text = "Items: "
        '
        'lblItemsNumber
        '
        Me.lblItemsNumber.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemsNumber.Name = "lblItemsNumber"
        Me.lblItemsNumber.Size = New System.Drawing.Size(15, 17)
        Me.lblItemsNumber.Text = "0"
        '
        'rtbText
        '
        Me.rtbText.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbText.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.rtbText.Location = New System.Drawing.Point(146, 50)
        Me.rtbText.Name = "rtbText"
        Me.rtbText.Size = New System.Drawing.Size(170, 141)
        Me.rtbText.TabIndex = 1
        Me.rtbText.Text = ""
        '
        'pctClipImage
        '
        Me.pctClipImage.Location = New System.Drawing.Point(79, 75)
        Me.pctClipImage.Name = "pctClipImage"
        Me.pctClipImage.Size = New System.Drawing.Size(203, 108)
        Me.pctClipImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctClipImage.TabIndex = 0
        Me.pctClipImage.TabStop = False
        '
        'trvMain
        '
        Me.trvMain.AllowDrop = True
        Me.trvMain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.trvMain.ContextMenuStrip = Me.ContextMenuStrip
        Me.trvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trvMain.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(177, Byte))
        Me.trvMain.ImageIndex = 0
        Me.trvMain.ImageList = Me.ImageList
        Me.trvMain.ItemHeight = 28
        Me.trvMain.Location = New System.Drawing.Point(3, 28)
        Me.trvMain.Name = "trvMain"
        TreeNode1.Name = "Dir0"
        TreeNode1.Tag = ""
        TreeNode1.Text = "Items"
        Me.trvMain.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.trvMain.SelectedImageIndex = 0
        Me.trvMain.ShowNodeToolTips = True
        Me.trvMain.Size = New System.Drawing.Size(427, 294)
        Me.trvMain.TabIndex = 14
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder10.png")
        Me.ImageList1.Images.SetKeyName(1, "type1.png")
        Me.ImageList1.Images.SetKeyName(2, "Find-3.png")
        Me.ImageList1.Images.SetKeyName(3, "sortUp.png")
        Me.ImageList1.Images.SetKeyName(4, "sortDown.png")
        '
        'pctImage
        '
        Me.pctImage.Location = New System.Drawing.Point(12, 578)
        Me.pctImage.Name = "pctImage"
        Me.pctImage.Size = New System.Drawing.Size(14, 14)
        Me.pctImage.TabIndex = 19
        Me.pctImage.TabStop = False
        '
        'frmTree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 568)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.pctImage)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(300, 400)
        Me.Name = "frmTree"
        Me.Text = "Easy Access"
        Me.TopMost = True
        Me.ContextMenuStrip.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        CType(Me.pctClipImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuPasteRClick As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditRClick As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteRClick As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAddtoFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOrganizeFavorites As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents timerClipboard As System.Windows.Forms.Timer
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuMainPasteItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuDeleteMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCategories As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSortList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSortDirectories As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCancelCopyPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblPinKeyWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuKeywordClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblPinCategory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Separator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilterClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblPinType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Separator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFilterType As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCloseLists As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnaFindClipboardItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtFindClipboard As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cmbClipboardResults As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFindClipboardItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveCliptoMain As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExitClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents btnOptions As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewerView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewerCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sep2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sep3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblViewer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblViewerUp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblViewerDown As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents StatusStrip2 As System.Windows.Forms.StatusStrip
    Friend WithEvents sep1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblItems As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pctImage As System.Windows.Forms.PictureBox
    Friend WithEvents mnuProjectManager As System.Windows.Forms.ToolStripMenuItem
End Class
